<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.f_in = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ofd1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.c1_r = New System.Windows.Forms.TextBox()
        Me.c1_g = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.c1_b = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.c2_b = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.c2_g = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.c2_r = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.c1 = New System.Windows.Forms.PictureBox()
        Me.c2 = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.c1_mm = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.c2_mm = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.c3_mm = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.c3 = New System.Windows.Forms.PictureBox()
        Me.c3_b = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.c3_g = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.c3_r = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mokei = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.dai = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.sfd1 = New System.Windows.Forms.SaveFileDialog()
        Me.f_out = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.mono = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.mono_mm = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        CType(Me.c1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(61, 261)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "座標"
        Me.ToolTip1.SetToolTip(Me.Label2, "クリックした位置を表示します")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "画像ファイル(読み込みファイル)"
        '
        'f_in
        '
        Me.f_in.AllowDrop = True
        Me.f_in.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.f_in.Location = New System.Drawing.Point(230, 12)
        Me.f_in.Name = "f_in"
        Me.f_in.ReadOnly = True
        Me.f_in.Size = New System.Drawing.Size(492, 23)
        Me.f_in.TabIndex = 5
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(732, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(154, 32)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "画像ファイルを選択"
        Me.ToolTip1.SetToolTip(Me.Button2, "入力する画像ファイルを選択します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（bmp、jpg、png、tif、gif）")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ofd1
        '
        Me.ofd1.FileName = "OpenFileDialog1"
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button3.Location = New System.Drawing.Point(26, 83)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(233, 32)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "画像をクリックして色１を取得"
        Me.ToolTip1.SetToolTip(Me.Button3, "下に表示された画像をクリックして色１を設定します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（赤、青に近くない黒や緑が適当です）")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(327, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Red="
        '
        'c1_r
        '
        Me.c1_r.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c1_r.Location = New System.Drawing.Point(378, 88)
        Me.c1_r.Name = "c1_r"
        Me.c1_r.ReadOnly = True
        Me.c1_r.Size = New System.Drawing.Size(50, 23)
        Me.c1_r.TabIndex = 9
        Me.c1_r.Text = "136"
        '
        'c1_g
        '
        Me.c1_g.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c1_g.Location = New System.Drawing.Point(520, 88)
        Me.c1_g.Name = "c1_g"
        Me.c1_g.ReadOnly = True
        Me.c1_g.Size = New System.Drawing.Size(50, 23)
        Me.c1_g.TabIndex = 11
        Me.c1_g.Text = "136"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(451, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Green="
        '
        'c1_b
        '
        Me.c1_b.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c1_b.Location = New System.Drawing.Point(650, 88)
        Me.c1_b.Name = "c1_b"
        Me.c1_b.ReadOnly = True
        Me.c1_b.Size = New System.Drawing.Size(50, 23)
        Me.c1_b.TabIndex = 13
        Me.c1_b.Text = "136"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(594, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 16)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Blue="
        '
        'c2_b
        '
        Me.c2_b.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c2_b.Location = New System.Drawing.Point(651, 128)
        Me.c2_b.Name = "c2_b"
        Me.c2_b.ReadOnly = True
        Me.c2_b.Size = New System.Drawing.Size(50, 23)
        Me.c2_b.TabIndex = 20
        Me.c2_b.Text = "255"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(594, 131)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 16)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Blue="
        '
        'c2_g
        '
        Me.c2_g.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c2_g.Location = New System.Drawing.Point(521, 128)
        Me.c2_g.Name = "c2_g"
        Me.c2_g.ReadOnly = True
        Me.c2_g.Size = New System.Drawing.Size(50, 23)
        Me.c2_g.TabIndex = 18
        Me.c2_g.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(451, 131)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 16)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Green="
        '
        'c2_r
        '
        Me.c2_r.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c2_r.Location = New System.Drawing.Point(379, 128)
        Me.c2_r.Name = "c2_r"
        Me.c2_r.ReadOnly = True
        Me.c2_r.Size = New System.Drawing.Size(50, 23)
        Me.c2_r.TabIndex = 16
        Me.c2_r.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(327, 131)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 16)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Red="
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(26, 123)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(233, 32)
        Me.Button4.TabIndex = 14
        Me.Button4.Text = "画像をクリックして色２を取得"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'c1
        '
        Me.c1.BackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.c1.Location = New System.Drawing.Point(270, 90)
        Me.c1.Name = "c1"
        Me.c1.Size = New System.Drawing.Size(49, 24)
        Me.c1.TabIndex = 21
        Me.c1.TabStop = False
        '
        'c2
        '
        Me.c2.BackColor = System.Drawing.Color.Blue
        Me.c2.Location = New System.Drawing.Point(272, 129)
        Me.c2.Name = "c2"
        Me.c2.Size = New System.Drawing.Size(49, 24)
        Me.c2.TabIndex = 22
        Me.c2.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(712, 95)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 16)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "を高さ"
        '
        'c1_mm
        '
        Me.c1_mm.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c1_mm.Location = New System.Drawing.Point(767, 90)
        Me.c1_mm.Name = "c1_mm"
        Me.c1_mm.Size = New System.Drawing.Size(50, 23)
        Me.c1_mm.TabIndex = 24
        Me.c1_mm.Text = "1.2"
        Me.ToolTip1.SetToolTip(Me.c1_mm, "色１を模型で何mm盛り上げるかを設定します")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(828, 93)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 16)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "mmにする"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(828, 131)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 16)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "mmにする"
        '
        'c2_mm
        '
        Me.c2_mm.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c2_mm.Location = New System.Drawing.Point(767, 128)
        Me.c2_mm.Name = "c2_mm"
        Me.c2_mm.Size = New System.Drawing.Size(50, 23)
        Me.c2_mm.TabIndex = 27
        Me.c2_mm.Text = "0.7"
        Me.ToolTip1.SetToolTip(Me.c2_mm, "色２を模型で何mm盛り上げるかを設定します")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(712, 133)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 16)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "を高さ"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(828, 171)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 16)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "mmにする"
        '
        'c3_mm
        '
        Me.c3_mm.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c3_mm.Location = New System.Drawing.Point(767, 168)
        Me.c3_mm.Name = "c3_mm"
        Me.c3_mm.Size = New System.Drawing.Size(50, 23)
        Me.c3_mm.TabIndex = 38
        Me.c3_mm.Text = "1.7"
        Me.ToolTip1.SetToolTip(Me.c3_mm, "色３を模型で何mm盛り上げるかを設定します")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(712, 173)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 16)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "を高さ"
        '
        'c3
        '
        Me.c3.BackColor = System.Drawing.Color.Red
        Me.c3.Location = New System.Drawing.Point(272, 169)
        Me.c3.Name = "c3"
        Me.c3.Size = New System.Drawing.Size(49, 24)
        Me.c3.TabIndex = 36
        Me.c3.TabStop = False
        '
        'c3_b
        '
        Me.c3_b.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c3_b.Location = New System.Drawing.Point(651, 168)
        Me.c3_b.Name = "c3_b"
        Me.c3_b.ReadOnly = True
        Me.c3_b.Size = New System.Drawing.Size(50, 23)
        Me.c3_b.TabIndex = 35
        Me.c3_b.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(594, 171)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 16)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "Blue="
        '
        'c3_g
        '
        Me.c3_g.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c3_g.Location = New System.Drawing.Point(521, 168)
        Me.c3_g.Name = "c3_g"
        Me.c3_g.ReadOnly = True
        Me.c3_g.Size = New System.Drawing.Size(50, 23)
        Me.c3_g.TabIndex = 33
        Me.c3_g.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(451, 171)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(63, 16)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Green="
        '
        'c3_r
        '
        Me.c3_r.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c3_r.Location = New System.Drawing.Point(379, 168)
        Me.c3_r.Name = "c3_r"
        Me.c3_r.ReadOnly = True
        Me.c3_r.Size = New System.Drawing.Size(50, 23)
        Me.c3_r.TabIndex = 31
        Me.c3_r.Text = "255"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(327, 171)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(46, 16)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "Red="
        '
        'Button5
        '
        Me.Button5.Enabled = False
        Me.Button5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button5.Location = New System.Drawing.Point(26, 163)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(233, 32)
        Me.Button5.TabIndex = 29
        Me.Button5.Text = "画像をクリックして色３を取得"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(365, 233)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(220, 32)
        Me.Button1.TabIndex = 40
        Me.Button1.Text = "3Dプリンタ用STLファイルを作成"
        Me.ToolTip1.SetToolTip(Me.Button1, "3Dプリンタ出力用のSTLファイルを作成します")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(601, 261)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "処理状況"
        Me.ToolTip1.SetToolTip(Me.Label1, "処理の状況を表示します")
        '
        'mokei
        '
        Me.mokei.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mokei.Location = New System.Drawing.Point(417, 202)
        Me.mokei.Name = "mokei"
        Me.mokei.Size = New System.Drawing.Size(66, 23)
        Me.mokei.TabIndex = 43
        Me.mokei.Text = "150"
        Me.ToolTip1.SetToolTip(Me.mokei, "模型の長辺を何mmにするか設定します")
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(311, 205)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(103, 16)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "模型の長辺を"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(489, 205)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 16)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "mmにする"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(908, 205)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(76, 16)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "mmにする"
        '
        'dai
        '
        Me.dai.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dai.Location = New System.Drawing.Point(834, 202)
        Me.dai.Name = "dai"
        Me.dai.Size = New System.Drawing.Size(66, 23)
        Me.dai.TabIndex = 46
        Me.dai.Text = "0.2"
        Me.ToolTip1.SetToolTip(Me.dai, "模型の台座を何mmにするか設定します")
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(600, 205)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(229, 16)
        Me.Label22.TabIndex = 45
        Me.Label22.Text = "台座の厚み(背景の白色部分)を"
        '
        'sfd1
        '
        Me.sfd1.FileName = "blind_map_make.stl"
        Me.sfd1.Filter = "STLファイル|*.stl|すべてのファイル|*.*"
        '
        'f_out
        '
        Me.f_out.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.f_out.Location = New System.Drawing.Point(230, 51)
        Me.f_out.Name = "f_out"
        Me.f_out.ReadOnly = True
        Me.f_out.Size = New System.Drawing.Size(492, 23)
        Me.f_out.TabIndex = 49
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(21, 51)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(168, 16)
        Me.Label23.TabIndex = 48
        Me.Label23.Text = "STLファイル(出力ファイル)"
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button6.Location = New System.Drawing.Point(732, 46)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(154, 32)
        Me.Button6.TabIndex = 50
        Me.Button6.Text = "出力ファイルを指定"
        Me.ToolTip1.SetToolTip(Me.Button6, "出力するSTLファイルを指定します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（*.stl）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.Button6.UseVisualStyleBackColor = True
        '
        'mono
        '
        Me.mono.AutoSize = True
        Me.mono.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mono.Location = New System.Drawing.Point(26, 205)
        Me.mono.Name = "mono"
        Me.mono.Size = New System.Drawing.Size(108, 20)
        Me.mono.TabIndex = 51
        Me.mono.Text = "白色以外を"
        Me.ToolTip1.SetToolTip(Me.mono, "選択すると色１、２、３の設定を無視し、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "背景色の白色以外を一律に盛り上げます")
        Me.mono.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(190, 206)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(76, 16)
        Me.Label24.TabIndex = 53
        Me.Label24.Text = "mmにする"
        '
        'mono_mm
        '
        Me.mono_mm.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mono_mm.Location = New System.Drawing.Point(133, 203)
        Me.mono_mm.Name = "mono_mm"
        Me.mono_mm.Size = New System.Drawing.Size(50, 23)
        Me.mono_mm.TabIndex = 52
        Me.mono_mm.Text = "1.5"
        Me.ToolTip1.SetToolTip(Me.mono_mm, "色１，２，３の設定を無視し、背景色の白色以外を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一律に盛り上げる高さを設定します")
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(12, 276)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(970, 355)
        Me.Panel1.TabIndex = 54
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(185, 171)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(224, 131)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(35, 16)
        Me.Label25.TabIndex = 55
        Me.Label25.Text = "色２"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(224, 171)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(35, 16)
        Me.Label26.TabIndex = 56
        Me.Label26.Text = "色３"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(997, 644)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.mono_mm)
        Me.Controls.Add(Me.mono)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.f_out)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.dai)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.mokei)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.c3_mm)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.c3)
        Me.Controls.Add(Me.c3_b)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.c3_g)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.c3_r)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.c2_mm)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.c1_mm)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.c2)
        Me.Controls.Add(Me.c1)
        Me.Controls.Add(Me.c2_b)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.c2_g)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.c2_r)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.c1_b)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.c1_g)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.c1_r)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.f_in)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Name = "Form1"
        Me.Text = "画像からSTLファイルを作成  （Copyright © Example Mapping Office 2014）"
        CType(Me.c1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents f_in As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ofd1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c1_r As System.Windows.Forms.TextBox
    Friend WithEvents c1_g As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents c1_b As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents c2_b As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents c2_g As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents c1 As System.Windows.Forms.PictureBox
    Friend WithEvents c2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents c1_mm As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents c2_mm As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents c3_mm As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents c3 As System.Windows.Forms.PictureBox
    Friend WithEvents c3_b As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents c3_g As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents c3_r As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mokei As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents dai As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents f_out As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents c2_r As System.Windows.Forms.TextBox
    Friend WithEvents mono As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents mono_mm As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents sfd1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
End Class
