''' <summary>
''' A form that turns an image into an ASCII STL relief model. Clicking the picture copies a pixel's
''' colour into one of three colour slots, chosen beforehand with the slot buttons. Each slot
''' carries a height in mm. Button1_Click asks getcolor2 for a height for every pixel, which it
''' picks by matching the pixel's RGB proportions against the slots. It then writes the height field
''' as two triangles per grid cell, plus four side walls and a bottom built as a fan of triangles
''' from the base's centre. The generate button is enabled only while both the input and output
''' paths are non-blank, and getcolor2 reads the picture, slot and mono controls while it runs.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Holds 0 until one of Button3–Button5 sets it to 1, 2 or 3, so clicks on the picture before
    ''' that fill no slot.
    ''' </summary>
    Dim col_num As Integer
    '取得する色の番号

    '画像マップをクリックしたとき
    Private Sub PictureBox1_MouseDown1(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' Copies the clicked pixel into the slot chosen by col_num, filling its three channel
        ' boxes and its swatch.
        Dim bmp As Bitmap

        Dim pic_col As Color

        bmp = PictureBox1.Image
        ' Before an image is loaded the empty box has nothing to pick.
        If bmp Is Nothing Then Exit Sub

        ' The click's control coordinates go straight to GetPixel as bitmap pixel coordinates.
        pic_col = bmp.GetPixel(e.X, e.Y)

        If col_num = 1 Then
            c1_r.Text = pic_col.R
            c1_g.Text = pic_col.G
            c1_b.Text = pic_col.B

            ' The three-argument FromArgb makes the swatch fully opaque, whatever alpha the pixel
            ' had.
            c1.BackColor = Color.FromArgb(pic_col.R, pic_col.G, pic_col.B)
        ElseIf col_num = 2 Then
            c2_r.Text = pic_col.R
            c2_g.Text = pic_col.G
            c2_b.Text = pic_col.B

            c2.BackColor = Color.FromArgb(pic_col.R, pic_col.G, pic_col.B)
        ElseIf col_num = 3 Then
            c3_r.Text = pic_col.R
            c3_g.Text = pic_col.G
            c3_b.Text = pic_col.B

            c3.BackColor = Color.FromArgb(pic_col.R, pic_col.G, pic_col.B)
        End If

        ' The coordinate readout is updated even when no slot is selected.
        Label2.Text = e.X & ":" & e.Y

    End Sub

    '画像ファイル選択
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

        ' If the dialog is cancelled, f_in keeps its old text, and the block below reloads that
        ' file.
        If ofd1.ShowDialog() = DialogResult.OK Then

            f_in.Text = ofd1.FileName

        End If

        If Trim(f_in.Text) <> "" Then

            Dim img As Image

            Try
                ' The new image is loaded before the old one is disposed, so a file that fails to
                ' load leaves the previous picture shown.
                img = Image.FromFile(f_in.Text)
                ' The image it replaces is released, and with it its file.
                If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
                PictureBox1.Image = img
                Dim yoko As Integer
                Dim tate As Integer

                ' Label1 shows the picture box's size minus one, the same bounds that
                ' Button1_Click later uses for the pixel grid.
                tate = PictureBox1.Height - 1
                yoko = PictureBox1.Width - 1

                Label1.Text = yoko & " : " & tate

            Catch ex As Exception
                f_in.Text = ""
                MessageBox.Show("このファイルは画像でないか、このプログラムでは読み込めない形式です。", "ファイルを読み込めません")
            End Try

        End If


        ' The generate button is usable only when both an input path and an output path are
        ' non-blank. Button6_Click and f_in_DragDrop apply the same rule.
        If Trim(f_in.Text) = "" Or Trim(f_out.Text) = "" Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If

    End Sub

    '色１をクリック
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Button3–Button5 only choose which slot the next click on the picture fills.
        col_num = 1
    End Sub

    '色２をクリック
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        col_num = 2
    End Sub

    '色３をクリック
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        col_num = 3
    End Sub

    'ボタン1のクリック
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        '模型の大きさmm指定がされていないときの処理
        If Trim(mokei.Text) = "" Then
            ' Only blank text is rejected here; a non-numeric size or thickness passes and later
            ' reads as 0 through Val.
            MessageBox.Show("模型の長辺の長さをmm単位で指定してください。", "指定してください")
            Exit Sub
        End If

        '台座の厚さmm指定がされていないときの処理
        If Trim(dai.Text) = "" Then
            MessageBox.Show("台座の厚さをmm単位で指定してください。", "指定してください")
            Exit Sub
        End If

        '白色以外一律指定のときの処理
        If mono.Checked = True Then

            ' Val gives 0 for text that is not a number, so such a height is refused the same way
            ' as 0 or a negative value.
            If Val(mono_mm.Text) <= 0 Then
                MessageBox.Show("高さを指定してください。", "指定してください")
                Exit Sub
            End If

        Else

            '色１指定がされていないときの処理
            If Trim(c1_r.Text) = "" Then
                MessageBox.Show("色１は必ず指定してください。", "指定してください")
                Exit Sub
            End If
            If Trim(c1_g.Text) = "" Then
                MessageBox.Show("色１は必ず指定してください。", "指定してください")
                Exit Sub
            End If
            If Trim(c1_b.Text) = "" Then
                MessageBox.Show("色１は必ず指定してください。", "指定してください")
                Exit Sub
            End If
        End If

        '色２指定がされていないときの処理
        If Trim(c2_r.Text) = "" Or Trim(c2_g.Text) = "" Or Trim(c2_b.Text) = "" Then
            ' A colour left blank gets 999 in every channel, so the numeric sums and divisions in
            ' getcolor2 have a value. getcolor2 knows it by that value and never matches it.
            c2_r.Text = 999
            c2_g.Text = 999
            c2_b.Text = 999
        End If

        '色３指定がされていないときの処理
        If Trim(c3_r.Text) = "" Or Trim(c3_g.Text) = "" Or Trim(c3_b.Text) = "" Then
            c3_r.Text = 999
            c3_g.Text = 999
            c3_b.Text = 999
        End If

        ' Lets the form repaint any filled-in 999 values before the long run starts.
        Application.DoEvents()

        'ボタンの使用不可
        Button1.Enabled = False
        ' Inputs stay disabled for the whole run, because the DoEvents calls in the loops below
        ' would otherwise let a second click start another run or change a value mid-way.
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = False
        Button5.Enabled = False
        Button6.Enabled = False
        c1_r.Enabled = False
        c1_g.Enabled = False
        c1_b.Enabled = False
        c1_mm.Enabled = False
        c2_r.Enabled = False
        c2_g.Enabled = False
        c2_b.Enabled = False
        c2_mm.Enabled = False
        c3_r.Enabled = False
        c3_g.Enabled = False
        c3_b.Enabled = False
        c3_mm.Enabled = False
        mokei.Enabled = False
        dai.Enabled = False
        mono.Enabled = False
        mono_mm.Enabled = False
        f_in.Enabled = False
        f_out.Enabled = False

        Application.DoEvents()

        '画像の大きさを取得
        Dim tate As Integer
        Dim yoko As Integer

        ' The grid's bounds come from the picture box's size, not the bitmap's, and each bound is
        ' the highest index.
        tate = PictureBox1.Height - 1
        yoko = PictureBox1.Width - 1

        Label1.Text = yoko & " : " & tate

        ' One entry for each pixel of the image.
        Dim c(0 To yoko, 0 To tate) As Double
        ' Base thickness in mm, added under every height.
        Dim staatai As Double
        Dim chouhen_mm, yoko_mm As Double
        Dim stfnamedeta As String
        Dim stfnamedout As String
        Dim i As Integer 'ファイル用

        stfnamedout = f_out.Text

        'stlファイル書き込み
        i = FreeFile
        ' Any exception while classifying or writing lands in the Catch below; Finally closes the
        ' file and re-enables the form either way.
        Try
            FileOpen(i, stfnamedout, OpenMode.Output)

            Dim y As Integer
            Dim y_y, x, x_x As Integer
            Dim chouhen As Integer
            Dim w1, w2 As Double
            Dim hai As Double
            Dim w_y, w_y2 As Double
            Dim kousa_sya, kousa_sya2, kousa_sya3, kousa_sya4 As Double

            Dim pixel_mm, height_scale As Double
            Dim daiza_x, daiza_y, chusin_x, chusin_y As Double
            Dim stgazou As String
            '三角形１の座標（x、高さ、y）と頂点１からの差
            Dim ax1, adx2, adx3, ax2, ax3 As Double
            Dim az1, adz2, adz3, az2, az3 As Double
            Dim ay1, ady2, ady3, ay2, ay3 As Double
            '三角形２の座標（x、高さ、y）と頂点１からの差
            Dim bx1, bdx2, bdx3, bx2, bx3 As Double
            Dim bz1, bdz2, bdz3, bz2, bz3 As Double
            Dim by1, bdy2, bdy3, by2, by3 As Double

            '画像解析
            For y = 0 To tate
                stgazou = ""

                For x = 0 To yoko
                    ' Each entry receives the height in mm chosen for that pixel, or 0 for a
                    ' near-white pixel.
                    c(x, y) = getcolor2(x, y)

                Next x

                ' Progress is shown and the message queue pumped only every 50th row, so the
                ' window stays responsive without slowing each row.
                If y Mod 50 = 0 Then
                    Label1.Text = "処理1/3（画像解析中：" & tate + 1 & "行中" & y & "行）"
                    Application.DoEvents()
                End If

            Next y

            Label1.Text = "処理1/3（画像解析終了 X=" & yoko + 1 & " Y=" & tate & "）"
            Application.DoEvents()

            '板1の大きさなど
            x = yoko '画像の大きさ
            ' From here x and y are the highest column and row indices, not counts.
            y = tate

            chouhen_mm = Val(mokei.Text)   'mmに変換 '板には縦、横要素のどちらかがこの長さになる

            '長辺の画素数
            If x > y Then
                ' The longer side sets the scale, so that side of the model spans the size given
                ' in mokei.
                chouhen = x
            Else
                chouhen = y
            End If

            ' This leaves pixel_mm = mokei / chouhen, the mm step per pixel. Example: a 301 × 201
            ' image gives x = 300, y = 200 and chouhen = 300. With mokei 150, yoko_mm = 150 and
            ' pixel_mm = 0.5 mm.
            yoko_mm = chouhen_mm * x / chouhen

            pixel_mm = yoko_mm / x

            ' height_scale is 1 whenever yoko_mm is nonzero, so heights are not scaled.
            height_scale = yoko_mm / yoko_mm

            '台座の厚さ
            staatai = Val(dai.Text)

            '台座のxy座標
            daiza_x = Fix(pixel_mm * (x - 1) * 100 + 0.5) / 100
            ' daiza_x and daiza_y equal the rounded coordinates of the last mesh column and row,
            ' so the right and far walls line up with the surface edge.
            daiza_y = Fix(pixel_mm * (y - 1) * 100 + 0.5) / 100

            '台座の中心のxy座標
            chusin_x = Fix(daiza_x / 2 * 100 + 0.5) / 100
            ' Centre of the base, the shared apex of every bottom triangle written by the four
            ' wall loops.
            chusin_y = Fix(daiza_y / 2 * 100 + 0.5) / 100

            '高さを指定
            hai = 1

            '先頭に書き込む文
            stfnamedeta = "solid 3d_data"

            ' ASCII STL opens with a "solid" line and is closed by "endsolid" after all facets.
            PrintLine(i, stfnamedeta)

            Label1.Text = "処理2/3（模型データ作成中）"
            Application.DoEvents()

            ' Each cell joins grid points (x_x, y_y) to (x_x+1, y_y+1), so the cells span columns
            ' 0 to x-1 and rows 0 to y-1 of c.
            For y_y = 0 To y - 2 Step 1
                For x_x = 0 To x - 2 Step 1
                    '座標設定（左上）
                    ax1 = Fix(pixel_mm * x_x * 100 + 0.5) / 100
                    ' A vertex height is the base thickness plus the pixel's height, since
                    ' height_scale and hai are both 1.
                    az1 = Fix((staatai + c(x_x, y_y) * height_scale * hai) * 100 + 0.5) / 100
                    ay1 = Fix(pixel_mm * y_y * 100 + 0.5) / 100

                    '座標設定（左下）
                    ax2 = ax1
                    az2 = Fix((staatai + c(x_x, y_y + 1) * height_scale * hai) * 100 + 0.5) / 100
                    ay2 = Fix(pixel_mm * (y_y + 1) * 100 + 0.5) / 100

                    '座標設定（右上）
                    ax3 = Fix(pixel_mm * (x_x + 1) * 100 + 0.5) / 100
                    az3 = Fix((staatai + c(x_x + 1, y_y) * height_scale * hai) * 100 + 0.5) / 100
                    ay3 = ay1

                    '座標と法線の要素
                    adx2 = ax2 - ax1
                    ' The edge vectors keep the printed order (x, height, y), and the cross
                    ' product of edge 2 with edge 3 gives the normal. For a flat cell with pitch
                    ' p, edge 2 is (0,0,p) and edge 3 is (p,0,0), giving (0,p²,0), a normal
                    ' pointing up in the height axis.
                    adz2 = az2 - az1
                    ady2 = ay2 - ay1
                    adx3 = ax3 - ax1
                    adz3 = az3 - az1
                    ady3 = ay3 - ay1

                    '法線のベクトルを計算（x z y）
                    kousa_sya = adz2 * ady3 - ady2 * adz3
                    kousa_sya2 = ady2 * adx3 - adx2 * ady3

                    w1 = adx2 * adz3 - adz2 * adx3

                    'ベクトル計算
                    w_y = System.Math.Sqrt(kousa_sya ^ 2 + kousa_sya2 ^ 2 + w1 ^ 2)

                    '三角形２（右上、左下、右下）
                    bx1 = ax3
                    ' The second triangle shares the diagonal from top-right to bottom-left. On a
                    ' flat cell its edges (-p,0,p) and (0,0,p) also give the upward normal
                    ' (0,p²,0).
                    bz1 = az3
                    by1 = ay3
                    bx2 = ax2
                    bz2 = az2
                    by2 = ay2
                    bx3 = bx1
                    bz3 = Fix((staatai + c(x_x + 1, y_y + 1) * height_scale * hai) * 100 + 0.5) / 100
                    by3 = ay2

                    '座標と法線の要素
                    bdx2 = bx2 - bx1
                    bdz2 = bz2 - bz1
                    bdy2 = by2 - by1
                    bdx3 = bx3 - bx1
                    bdz3 = bz3 - bz1
                    bdy3 = by3 - by1

                    '法線のベクトルを計算（x z y）
                    kousa_sya3 = bdz2 * bdy3 - bdy2 * bdz3
                    kousa_sya4 = bdy2 * bdx3 - bdx2 * bdy3

                    w2 = bdx2 * bdz3 - bdz2 * bdx3

                    'ベクトル計算
                    w_y2 = System.Math.Sqrt(kousa_sya3 ^ 2 + kousa_sya4 ^ 2 + w2 ^ 2)

                    '書き込み既定文
                    stgazou = vbTab & "facet normal " & kousa_sya / w_y & " " & kousa_sya2 / w_y & " " & w1 / w_y & vbCrLf
                    ' Vertices are printed as x, height, y, the same component order as the
                    ' normal, so the model's up axis is the second coordinate.
                    stgazou += vbTab & vbTab & "outer loop" & vbCrLf
                    stgazou += vbTab & vbTab & vbTab & " vertex " & ax1 & " " & az1 & " " & ay1 & vbCrLf
                    stgazou += vbTab & vbTab & vbTab & " vertex " & ax2 & " " & az2 & " " & ay2 & vbCrLf
                    stgazou += vbTab & vbTab & vbTab & " vertex " & ax3 & " " & az3 & " " & ay3 & vbCrLf
                    stgazou += vbTab & vbTab & "endloop" & vbCrLf
                    stgazou += vbTab & "endfacet" & vbCrLf

                    stgazou += vbTab & "facet normal " & kousa_sya3 / w_y2 & " " & kousa_sya4 / w_y2 & " " & w2 / w_y2 & vbCrLf
                    stgazou += vbTab & vbTab & "outer loop" & vbCrLf
                    stgazou += vbTab & vbTab & vbTab & " vertex " & bx1 & " " & bz1 & " " & by1 & vbCrLf
                    stgazou += vbTab & vbTab & vbTab & " vertex " & bx2 & " " & bz2 & " " & by2 & vbCrLf
                    stgazou += vbTab & vbTab & vbTab & " vertex " & bx3 & " " & bz3 & " " & by3 & vbCrLf
                    stgazou += vbTab & vbTab & "endloop" & vbCrLf
                    stgazou += vbTab & "endfacet" & vbCrLf

                    ' Each cell's two facets are written in one PrintLine. PrintLine adds its own
                    ' line end after the text's final vbCrLf, which leaves a blank line between
                    ' cells.
                    PrintLine(i, stgazou)

                Next x_x

                If y_y Mod 50 = 0 Then
                    Label1.Text = "処理2/3（模型データ作成中：" & y & "行中" & y_y & "行）"
                    Application.DoEvents()
                End If

            Next y_y

            'x=0の側面と底面
            For y_y = 0 To y - 2 Step 1
                ' Left wall at x = 0. For each row step it writes two triangles between the
                ' surface heights and height 0, with a fixed outward normal of -1 0 0.
                ax1 = 0
                az1 = Fix((staatai + c(0, y_y) * height_scale * hai) * 100 + 0.5) / 100
                ay1 = Fix(pixel_mm * y_y * 100 + 0.5) / 100

                ax2 = 0
                az2 = 0
                ay2 = ay1

                ax3 = 0
                az3 = Fix((staatai + c(0, y_y + 1) * height_scale * hai) * 100 + 0.5) / 100
                ay3 = Fix(pixel_mm * (y_y + 1) * 100 + 0.5) / 100

                ' The second wall triangle shares the edge from the next row's top to the current
                ' row's bottom, which completes the quad down to height 0.
                bx1 = ax3
                bz1 = az3
                by1 = ay3
                bx2 = ax2
                bz2 = az2
                by2 = ay2
                bx3 = bx1
                bz3 = 0
                by3 = by1

                '書き込み既定文
                stgazou = vbTab & "facet normal -1 0 0" & vbCrLf
                stgazou += vbTab & vbTab & "outer loop" & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax1 & " " & az1 & " " & ay1 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax2 & " " & az2 & " " & ay2 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax3 & " " & az3 & " " & ay3 & vbCrLf
                stgazou += vbTab & vbTab & "endloop" & vbCrLf
                stgazou += vbTab & "endfacet" & vbCrLf

                stgazou += vbTab & "facet normal -1 0 0" & vbCrLf
                stgazou += vbTab & vbTab & "outer loop" & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx1 & " " & bz1 & " " & by1 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx2 & " " & bz2 & " " & by2 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx3 & " " & bz3 & " " & by3 & vbCrLf
                stgazou += vbTab & vbTab & "endloop" & vbCrLf
                stgazou += vbTab & "endfacet" & vbCrLf

                '底面書き込み
                stgazou += vbTab & "facet normal 0 -1 0" & vbCrLf
                stgazou += vbTab & vbTab & "outer loop" & vbCrLf
                ' The bottom is closed one triangle at a time, from the base's centre to each
                ' bottom edge segment of the wall, with a downward normal in the height axis.
                stgazou += vbTab & vbTab & vbTab & " vertex " & chusin_x & " 0 " & chusin_y & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx3 & " " & bz3 & " " & by3 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx2 & " " & bz2 & " " & by2 & vbCrLf
                stgazou += vbTab & vbTab & "endloop" & vbCrLf
                stgazou += vbTab & "endfacet" & vbCrLf

                PrintLine(i, stgazou)

            Next y_y

            Label1.Text = "処理3/3（模型データ作成中：左面作成）"
            Application.DoEvents()

            'x=最大の側面と底面
            For y_y = 0 To y - 2 Step 1
                ' Right wall at x = daiza_x. It uses column x-1, the last column the surface cells
                ' reach.
                ax1 = daiza_x
                az1 = Fix((staatai + c(x - 1, y_y) * height_scale * hai) * 100 + 0.5) / 100
                ay1 = Fix(pixel_mm * y_y * 100 + 0.5) / 100

                ax2 = ax1
                az2 = 0
                ay2 = Fix(pixel_mm * (y_y + 1) * 100 + 0.5) / 100

                ax3 = ax1
                az3 = 0
                ay3 = ay1

                bx1 = ax1
                bz1 = az1
                by1 = ay1
                bx2 = ax1
                bz2 = Fix((staatai + c(x - 1, y_y + 1) * height_scale * hai) * 100 + 0.5) / 100
                by2 = ay2
                bx3 = ax1
                bz3 = 0
                by3 = ay2

                '書き込み既定文
                stgazou = vbTab & "facet normal 1 0 0" & vbCrLf
                stgazou += vbTab & vbTab & "outer loop" & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax1 & " " & az1 & " " & ay1 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax2 & " " & az2 & " " & ay2 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax3 & " " & az3 & " " & ay3 & vbCrLf
                stgazou += vbTab & vbTab & "endloop" & vbCrLf
                stgazou += vbTab & "endfacet" & vbCrLf

                stgazou += vbTab & "facet normal 1 0 0" & vbCrLf
                stgazou += vbTab & vbTab & "outer loop" & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx1 & " " & bz1 & " " & by1 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx2 & " " & bz2 & " " & by2 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx3 & " " & bz3 & " " & by3 & vbCrLf
                stgazou += vbTab & vbTab & "endloop" & vbCrLf
                stgazou += vbTab & "endfacet" & vbCrLf

                '底面書き込み
                stgazou += vbTab & "facet normal 0 -1 0" & vbCrLf
                stgazou += vbTab & vbTab & "outer loop" & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & chusin_x & " 0 " & chusin_y & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax3 & " " & az3 & " " & ay3 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax2 & " " & az2 & " " & ay2 & vbCrLf
                stgazou += vbTab & vbTab & "endloop" & vbCrLf
                stgazou += vbTab & "endfacet" & vbCrLf

                PrintLine(i, stgazou)

            Next y_y

            Label1.Text = "処理3/3（模型データ作成中：右面作成）"
            Application.DoEvents()

            'y=0の側面と底面
            For x_x = 0 To x - 2 Step 1
                ' Front wall at y = 0, where the normal points along negative y, the third printed
                ' component.
                ax1 = Fix(pixel_mm * x_x * 100 + 0.5) / 100
                az1 = Fix((staatai + c(x_x, 0) * height_scale * hai) * 100 + 0.5) / 100
                ay1 = 0

                ax2 = Fix(pixel_mm * (x_x + 1) * 100 + 0.5) / 100
                az2 = 0
                ay2 = 0

                ax3 = ax1
                az3 = 0
                ay3 = 0

                bx1 = ax1
                bz1 = az1
                by1 = 0
                bx2 = ax2
                bz2 = Fix((staatai + c(x_x + 1, 0) * height_scale * hai) * 100 + 0.5) / 100
                by2 = 0
                bx3 = ax2
                bz3 = 0
                by3 = 0

                '書き込み既定文
                stgazou = vbTab & "facet normal 0 0 -1" & vbCrLf
                stgazou += vbTab & vbTab & "outer loop" & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax1 & " " & az1 & " " & ay1 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax2 & " " & az2 & " " & ay2 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax3 & " " & az3 & " " & ay3 & vbCrLf
                stgazou += vbTab & vbTab & "endloop" & vbCrLf
                stgazou += vbTab & "endfacet" & vbCrLf

                stgazou += vbTab & "facet normal 0 0 -1" & vbCrLf
                stgazou += vbTab & vbTab & "outer loop" & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx1 & " " & bz1 & " " & by1 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx2 & " " & bz2 & " " & by2 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx3 & " " & bz3 & " " & by3 & vbCrLf
                stgazou += vbTab & vbTab & "endloop" & vbCrLf
                stgazou += vbTab & "endfacet" & vbCrLf

                '底面書き込み
                stgazou += vbTab & "facet normal 0 -1 0" & vbCrLf
                stgazou += vbTab & vbTab & "outer loop" & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & chusin_x & " 0 " & chusin_y & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax3 & " " & az3 & " " & ay3 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax2 & " " & az2 & " " & ay2 & vbCrLf
                stgazou += vbTab & vbTab & "endloop" & vbCrLf
                stgazou += vbTab & "endfacet" & vbCrLf

                PrintLine(i, stgazou)

            Next x_x

            Label1.Text = "処理3/3（模型データ作成中：奥面作成）"
            Application.DoEvents()

            'y=最大の側面と底面
            For x_x = 0 To x - 2 Step 1
                ' Far wall at y = daiza_y, using row y-1, the last row the surface cells reach.
                ax1 = Fix(pixel_mm * x_x * 100 + 0.5) / 100
                az1 = Fix((staatai + c(x_x, y - 1) * height_scale * hai) * 100 + 0.5) / 100
                ay1 = daiza_y

                ax2 = ax1
                az2 = 0
                ay2 = ay1

                ax3 = Fix(pixel_mm * (x_x + 1) * 100 + 0.5) / 100
                az3 = Fix((staatai + c(x_x + 1, y - 1) * height_scale * hai) * 100 + 0.5) / 100
                ay3 = ay1

                bx1 = ax3
                bz1 = az3
                by1 = ay1
                bx2 = ax2
                bz2 = 0
                by2 = ay1
                bx3 = ax3
                bz3 = 0
                by3 = ay1

                '書き込み既定文
                stgazou = vbTab & "facet normal 0 0 1" & vbCrLf
                stgazou += vbTab & vbTab & "outer loop" & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax1 & " " & az1 & " " & ay1 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax2 & " " & az2 & " " & ay2 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & ax3 & " " & az3 & " " & ay3 & vbCrLf
                stgazou += vbTab & vbTab & "endloop" & vbCrLf
                stgazou += vbTab & "endfacet" & vbCrLf

                stgazou += vbTab & "facet normal 0 0 1" & vbCrLf
                stgazou += vbTab & vbTab & "outer loop" & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx1 & " " & bz1 & " " & by1 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx2 & " " & bz2 & " " & by2 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx3 & " " & bz3 & " " & by3 & vbCrLf
                stgazou += vbTab & vbTab & "endloop" & vbCrLf
                stgazou += vbTab & "endfacet" & vbCrLf

                '底面書き込み
                stgazou += vbTab & "facet normal 0 -1 0" & vbCrLf
                stgazou += vbTab & vbTab & "outer loop" & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & chusin_x & " 0 " & chusin_y & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx3 & " " & bz3 & " " & by3 & vbCrLf
                stgazou += vbTab & vbTab & vbTab & " vertex " & bx2 & " " & bz2 & " " & by2 & vbCrLf
                stgazou += vbTab & vbTab & "endloop" & vbCrLf
                stgazou += vbTab & "endfacet" & vbCrLf

                PrintLine(i, stgazou)
            Next x_x


            Label1.Text = "処理3/3（模型データ作成中：前面作成）"
            Application.DoEvents()

            '最後に書き込む文
            stgazou = "endsolid"

            ' Written only when every wall loop has finished; an exception skips it and leaves the
            ' file without the closing line.
            PrintLine(i, stgazou)

            Label1.Text = "処理終了　" & x + 1 & "×" & y + 1 & "：STLファイルを作成しました。" & vbCrLf
            Application.DoEvents()
        Catch ex As Exception
            ' A height that is not a number, for one, ends the run here with its message.
            MessageBox.Show(ex.Message, "STLファイルを作成できません")
            ' Leaving here skips the completion message below, but Finally still runs first.
            Exit Sub
        Finally
            ' Closes the handle from FreeFile on every path, so the output file is not left open
            ' after an error.
            FileClose(i)

            'グレーアウトを戻す
            Button1.Enabled = True
            Button2.Enabled = True
            Button6.Enabled = True
            ' The colour controls come back only outside mono mode, matching the state
            ' mono_CheckedChanged sets.
            If mono.Checked = False Then
                Button3.Enabled = True
                Button4.Enabled = True
                Button5.Enabled = True
                c1_r.Enabled = True
                c1_g.Enabled = True
                c1_b.Enabled = True
                c1_mm.Enabled = True
                c2_r.Enabled = True
                c2_g.Enabled = True
                c2_b.Enabled = True
                c2_mm.Enabled = True
                c3_r.Enabled = True
                c3_g.Enabled = True
                c3_b.Enabled = True
                c3_mm.Enabled = True
            End If
            mokei.Enabled = True
            dai.Enabled = True
            mono.Enabled = True
            mono_mm.Enabled = True
            f_in.Enabled = True
            f_out.Enabled = True

            Application.DoEvents()
        End Try

        ' Reached only when the Try block finished without an exception.
        MessageBox.Show("STLファイルを作成しました。", "作成終了")

    End Sub

    '座標の色から高さを返す（HSB・RGB対比）

    Function getcolor(x As Integer, y As Integer) As Double

        ' Classifies by hue: the slot whose swatch hue is nearest the pixel's hue gives the
        ' height. When colour 1 is not strictly nearer than colour 2, colour 2 wins if it is
        ' strictly nearer than colour 3, then colour 3 if it is strictly nearer than colour 1, and
        ' otherwise colour 1. The near-white and mono rules match getcolor2.
        Dim bmp As Bitmap
        Dim pic_col As Color
        Dim tyousei As Double
        Dim stcolor_H1, stcolor_H2, stcolor_H3 As Double
        Dim stcolor_H4 As Double
        Dim stcolor_S1, stcolor_S2, stcolor_S3 As Double
        Dim stcolor_S4 As Double
        Dim stcolor_B1, stcolor_B2, stcolor_B3 As Double
        Dim stcolor_B4 As Double

        Dim st_c1, st_c2, st_c3 As Double

        bmp = PictureBox1.Image

        pic_col = bmp.GetPixel(x, y)

        ' In mono mode no slot comparison takes place; only the near-white test and mono_mm
        ' decide.
        If mono.Checked = True Then
            st_c1 = 99999
            st_c2 = 99999
            st_c3 = 99999
        Else
            'HSB対比
            stcolor_H1 = Math.Abs(pic_col.GetHue() - c1.BackColor.GetHue())
            stcolor_H2 = Math.Abs(pic_col.GetHue() - c2.BackColor.GetHue())
            stcolor_H3 = Math.Abs(pic_col.GetHue() - c3.BackColor.GetHue())
            stcolor_H4 = Math.Abs(pic_col.GetHue() - Color.White.GetHue())

            stcolor_S1 = Math.Abs(pic_col.GetSaturation() - c1.BackColor.GetSaturation())
            stcolor_S2 = Math.Abs(pic_col.GetSaturation() - c2.BackColor.GetSaturation())
            stcolor_S3 = Math.Abs(pic_col.GetSaturation() - c3.BackColor.GetSaturation())
            stcolor_S4 = Math.Abs(pic_col.GetSaturation() - Color.White.GetSaturation())
            stcolor_B1 = Math.Abs(pic_col.GetBrightness() - c1.BackColor.GetBrightness())
            stcolor_B2 = Math.Abs(pic_col.GetBrightness() - c2.BackColor.GetBrightness())
            stcolor_B3 = Math.Abs(pic_col.GetBrightness() - c3.BackColor.GetBrightness())
            stcolor_B4 = Math.Abs(pic_col.GetBrightness() - Color.White.GetBrightness())

            'RGB対比
            st_c1 = Math.Sqrt((Math.Sqrt((c1_r.Text - pic_col.R) ^ 2 + (c1_g.Text - pic_col.G) ^ 2)) ^ 2 + (c1_b.Text - pic_col.B) ^ 2)
            st_c2 = Math.Sqrt((Math.Sqrt((c2_r.Text - pic_col.R) ^ 2 + (c2_g.Text - pic_col.G) ^ 2)) ^ 2 + (c2_b.Text - pic_col.B) ^ 2)
            st_c3 = Math.Sqrt((Math.Sqrt((c3_r.Text - pic_col.R) ^ 2 + (c3_g.Text - pic_col.G) ^ 2)) ^ 2 + (c3_b.Text - pic_col.B) ^ 2)

            '比較
            If (x = 231) And (y = 1) Then
                Debugger.Break()
            End If
            If (x = 6) And (y = 0) Then
                Debugger.Break()
            End If
            If (x = 308) And (y = 2) Then
                Debugger.Break()
            End If

        End If

        ' tyousei is the sum of how far each channel falls short of 255. Pixel (240,250,255) gives
        ' 15+5+0 = 20, at most 50, so it is treated as white and gets height 0.
        tyousei = 255 - pic_col.R + (255 - pic_col.G) + (255 - pic_col.B)

        If tyousei <= 50 Then
            getcolor = 0
        ElseIf mono.Checked = True Then
            getcolor = mono_mm.Text
        ElseIf stcolor_H1 < stcolor_H2 Then
            If stcolor_H1 < stcolor_H3 Then
                getcolor = c1_mm.Text
            ElseIf stcolor_H2 < stcolor_H3 Then
                getcolor = c2_mm.Text
            Else
                getcolor = c3_mm.Text
            End If
        ElseIf stcolor_H2 < stcolor_H3 Then
            getcolor = c2_mm.Text
        ElseIf stcolor_H3 < stcolor_H1 Then
            getcolor = c3_mm.Text
        Else
            getcolor = c1_mm.Text
        End If

    End Function

    '座標の色から高さを返す（RGB比率対比）
    Function getcolor2(x As Integer, y As Integer) As Double

        ' Classifies by colour proportions, ignoring brightness. Each slot's channels and the
        ' pixel's channels are divided by their own sums, and a slot scores the dot product of the
        ' two proportion vectors. The highest score selects that slot's height.
        Dim bmp As Bitmap
        Dim pic_col As Color
        Dim tyousei As Double
        Dim t1goukei, t2goukei, t3goukei As Double
        Dim pic_goukei As Double
        Dim t1r2, t2r2, t3r2 As Double
        Dim t1g2, t2g2, t3g2 As Double
        Dim t1b2, t2b2, t3b2 As Double

        Dim st_c1, st_c2, st_c3 As Double

        bmp = PictureBox1.Image

        pic_col = bmp.GetPixel(x, y)

        If mono.Checked = True Then
            st_c1 = 99999
            st_c2 = 99999
            st_c3 = 99999
        Else
            ' Slot proportions, e.g. (255,0,0) gives (1,0,0). A black slot (sum 0) would divide by
            ' zero, so it gets equal thirds instead.
            t1goukei = Val(c1_r.Text) + Val(c1_g.Text) + Val(c1_b.Text)

            If t1goukei = 0 Then
                t1r2 = 0.33333
                t1g2 = 0.33333
                t1b2 = 0.33333
            Else
                t1r2 = c1_r.Text / t1goukei
                t1g2 = c1_g.Text / t1goukei
                t1b2 = c1_b.Text / t1goukei
            End If

            pic_goukei = Val(pic_col.R) + Val(pic_col.G) + Val(pic_col.B)

            ' A black pixel has no proportions. Colour 1 scores 1, and the divisor becomes 1 so
            ' colours 2 and 3 score 0 (or -1), which makes colour 1 win for black.
            If pic_goukei = 0 Then
                st_c1 = 1
                pic_goukei = 1
            Else
                ' Example: pixel (200,50,50) has sum 300 and proportions (0.667,0.167,0.167).
                ' Against a red slot (1,0,0) it scores 0.667; against a grey slot (thirds) it
                ' scores about 0.333.
                st_c1 = pic_col.R / pic_goukei * t1r2 + pic_col.G / pic_goukei * t1g2 + pic_col.B / pic_goukei * t1b2
            End If

            t2goukei = Val(c2_r.Text) + Val(c2_g.Text) + Val(c2_b.Text)

            ' A black colour 2 or 3 falls back to equal thirds as colour 1 does.
            If t2goukei = 0 Then
                t2r2 = 0.33333
                t2g2 = 0.33333
                t2b2 = 0.33333
            Else
                t2r2 = c2_r.Text / t2goukei
                t2g2 = c2_g.Text / t2goukei
                t2b2 = c2_b.Text / t2goukei
            End If

            ' pic_goukei is never 0 here, since the black case above reset it to 1.
            st_c2 = pic_col.R / pic_goukei * t2r2 + pic_col.G / pic_goukei * t2g2 + pic_col.B / pic_goukei * t2b2
            ' A colour left blank (999 in each channel, from Button1_Click) scores below any other.
            If t2goukei = 999 * 3 Then st_c2 = -1

            t3goukei = Val(c3_r.Text) + Val(c3_g.Text) + Val(c3_b.Text)
            If t3goukei = 0 Then
                t3r2 = 0.33333
                t3g2 = 0.33333
                t3b2 = 0.33333
            Else
                t3r2 = c3_r.Text / t3goukei
                t3g2 = c3_g.Text / t3goukei
                t3b2 = c3_b.Text / t3goukei
            End If

            st_c3 = pic_col.R / pic_goukei * t3r2 + pic_col.G / pic_goukei * t3g2 + pic_col.B / pic_goukei * t3b2
            If t3goukei = 999 * 3 Then st_c3 = -1
        End If

        ' Near-white pixels get 0 before any slot is consulted, whatever the scores or mono
        ' setting.
        tyousei = 255 - pic_col.R + (255 - pic_col.G) + (255 - pic_col.B)

        If tyousei <= 50 Then
            getcolor2 = 0
        ElseIf mono.Checked = True Then
            getcolor2 = mono_mm.Text
        ElseIf st_c1 >= st_c2 Then
            If st_c1 >= st_c3 Then
                ' Ties go to the lower-numbered slot: colour 1 wins when it equals the best score,
                ' and colour 2 wins over an equal colour 3.
                getcolor2 = c1_mm.Text
            Else
                getcolor2 = c3_mm.Text
            End If
        ElseIf st_c2 >= st_c3 Then
            getcolor2 = c2_mm.Text
        ElseIf st_c1 >= st_c3 Then
            getcolor2 = c1_mm.Text
        Else
            getcolor2 = c3_mm.Text
        End If

    End Function

    '出力ファイル指定
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click

        ' If the dialog is cancelled, the previous output path stays in place.
        If sfd1.ShowDialog() = DialogResult.OK Then

            f_out.Text = sfd1.FileName
        End If

        ' Same enable rule as Button2_Click, so the generate button tracks whichever path was set
        ' last.
        If Trim(f_in.Text) = "" Or Trim(f_out.Text) = "" Then

            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If

    End Sub

    Private Sub mono_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles mono.CheckedChanged
        ' Mono mode disables every slot control, because heights then come only from mono_mm.
        ' Button1_Click's Finally restores the same set under the same condition.
        If mono.Checked = True Then
            Button3.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = False
            c1_r.Enabled = False
            c1_g.Enabled = False
            c1_b.Enabled = False
            c1_mm.Enabled = False
            c2_r.Enabled = False
            c2_g.Enabled = False
            c2_b.Enabled = False
            c2_mm.Enabled = False
            c3_r.Enabled = False
            c3_g.Enabled = False
            c3_b.Enabled = False
            c3_mm.Enabled = False
        Else
            Button3.Enabled = True
            Button4.Enabled = True
            Button5.Enabled = True
            c1_r.Enabled = True
            c1_g.Enabled = True
            c1_b.Enabled = True
            c1_mm.Enabled = True
            c2_r.Enabled = True
            c2_g.Enabled = True
            c2_b.Enabled = True
            c2_mm.Enabled = True
            c3_r.Enabled = True
            c3_g.Enabled = True
            c3_b.Enabled = True
            c3_mm.Enabled = True
        End If
    End Sub

    Private Sub f_in_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles f_in.DragDrop

        ' Only file drops are handled; other data skips straight to the load and enable steps with
        ' f_in unchanged.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ドロップされたすべてのファイル名を取得する
            Dim fileName As String() = _
                CType(e.Data.GetData(DataFormats.FileDrop), String())

            For Each f As String In fileName
                'ファイルでないときは、受け入れない
                If Not System.IO.File.Exists(f) Then
                    ' A dropped path that is not an existing file ends the handler at once, so no
                    ' image load or button update happens.
                    Return
                End If

                ' With several files dropped, f_in ends up holding the last one.
                f_in.Text = f

            Next f
            'ドロップ効果を指定
            e.Effect = DragDropEffects.Copy
        End If

        If Trim(f_in.Text) <> "" Then

            Dim img As Image

            Try
                ' Same load, release and size readout as Button2_Click, so a change to one should
                ' be made in both.
                img = Image.FromFile(f_in.Text)
                If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
                PictureBox1.Image = img
                Dim yoko As Integer
                Dim tate As Integer

                tate = PictureBox1.Height - 1
                yoko = PictureBox1.Width - 1

                Label1.Text = yoko & " : " & tate

            Catch ex As Exception
                f_in.Text = ""
                MessageBox.Show("このファイルは画像でないか、このプログラムでは読み込めない形式です。", "ファイルを読み込めません")
            End Try

        End If


        If Trim(f_in.Text) = "" Or Trim(f_out.Text) = "" Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If


    End Sub

    Private Sub f_in_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles f_in.DragEnter

        ' Only file drops get the Copy effect; anything else keeps no effect, and the control
        ' refuses that drop.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ドラッグ中に表示するアイコンの種類を決定する
            e.Effect = DragDropEffects.Copy
        End If

    End Sub
End Class
