''' <summary>One test for each job a user does with Form1.</summary>
Public Class JobTests

    ''' <summary>
    ''' The caption and text of the dialog that refuses an unreadable file, in the "caption: text"
    ''' form that Press returns.
    ''' </summary>
    Private Const NotAnImage As String = "ファイルを読み込めません: このファイルは画像でないか、このプログラムでは読み込めない形式です。"

    <Fact>
    Public Sub Button2LoadsTheImageAndRefusesAFileThatIsNone()
        Dim folder = NewFolder()
        Using form = NewForm()
            form.f_in.Text = MakeImage(folder, 7, 5)
            ' A real PNG must load without that dialog appearing.
            Assert.DoesNotContain(NotAnImage, Press(form, form.Button2))
            Assert.Equal(New Size(7, 5), form.PictureBox1.Image.Size)
            ' The label shows the last pixel's coordinates, width − 1 and height − 1, so a 7 × 5
            ' image gives 6 : 4.
            Assert.Equal("6 : 4", form.Label1.Text)

            form.f_in.Text = Path.Combine(folder, "notes.png")
            File.WriteAllText(form.f_in.Text, "not an image")
            Assert.Contains(NotAnImage, Press(form, form.Button2))
            ' After the refusal, the rejected path is cleared from f_in.
            Assert.Equal("", form.f_in.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DroppingAFileOnFInLoadsIt()
        Dim image = MakeImage(NewFolder(), 4, 3)
        Dim data As New DataObject(DataFormats.FileDrop, New String() {image})
        Using form = NewForm()
            ' No effect is set on entry, so the Copy checked below must come from the form's
            ' DragEnter handling.
            Dim enter As New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
            Raise(form.f_in, "OnDragEnter", enter)
            Assert.Equal(DragDropEffects.Copy, enter.Effect)

            Raise(form.f_in, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.Copy))
            Assert.Equal(image, form.f_in.Text)
            Assert.Equal(New Size(4, 3), form.PictureBox1.Image.Size)
            ' A 4 × 3 image gives 3 : 2, by the same width − 1 and height − 1 rule.
            Assert.Equal("3 : 2", form.Label1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Button3ThenAClickOnTheImagePicksColour1()
        Dim picked = Color.FromArgb(10, 200, 30)
        Using form = NewForm()
            form.Button3.PerformClick()
            ' A click on the box before an image is loaded picks nothing.
            Raise(form.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 2, 1, 0))
            ' With no image loaded the click is ignored, so colour 1 keeps its starting red of
            ' 136.
            Assert.Equal("136", form.c1_r.Text)

            Ready(form, MakeImage(NewFolder(), 5, 4, Pixel(2, 1, picked)))
            ' The click at box point (2, 1) lands on the coloured pixel at (2, 1), as the label
            ' check below confirms.
            Raise(form.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 2, 1, 0))

            Assert.Equal({"10", "200", "30"}, {form.c1_r.Text, form.c1_g.Text, form.c1_b.Text})
            Assert.Equal(picked.ToArgb(), form.c1.BackColor.ToArgb())
            Assert.Equal("2:1", form.Label2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Button6EnablesButton1OnlyWhenBothPathsAreSet()
        Using form = NewForm()
            form.f_out.Text = Path.Combine(NewFolder(), "model.stl")
            Press(form, form.Button6)
            ' An output path alone is not enough while f_in is empty.
            Assert.False(form.Button1.Enabled)

            ' A path that does not exist still counts, since only a set f_in is needed.
            form.f_in.Text = "map.png"
            Press(form, form.Button6)
            Assert.True(form.Button1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub MonoDisablesTheColourInputsAndEnablesThemAgain()
        Using form = NewForm()
            ' These inputs are drawn from each of the three colour rows.
            Dim colourInputs As Control() = {form.Button3, form.c1_r, form.c1_mm, form.c2_g, form.c2_mm, form.c3_b, form.c3_mm}
            form.mono.Checked = True
            Assert.All(colourInputs, Sub(c) Assert.False(c.Enabled, c.Name))
            form.mono.Checked = False
            Assert.All(colourInputs, Sub(c) Assert.True(c.Enabled, c.Name))
        End Using
    End Sub

    <Fact>
    Public Sub Button1WritesTheStlFile()
        ' 11 pixels wide at 150 mm: 15 mm a pixel. Pixel (3, 2) has colour 1's grey.
        Using form = NewForm()
            Dim stl = Ready(form, MakeImage(NewFolder(), 11, 6, Pixel(3, 2, Color.FromArgb(136, 136, 136))))

            Assert.Contains("作成終了: STLファイルを作成しました。", Press(form, form.Button1))
            Assert.StartsWith("処理終了", form.Label1.Text)
            ' The run disables these controls while it works, and they must be enabled again once
            ' it ends.
            Assert.True(form.Button1.Enabled AndAlso form.Button2.Enabled AndAlso form.c1_mm.Enabled AndAlso form.mokei.Enabled)

            Dim text = File.ReadAllText(stl)
            Assert.StartsWith("solid", text)
            Assert.EndsWith("endsolid", text.TrimEnd())
            Assert.DoesNotContain("""", text)
            Dim vertices = FormDriver.Vertices(stl)
            ' Pixel (3, 2) sits at 3 × 15 = 45 and 2 × 15 = 30 mm, and its height of 1.4 mm is the
            ' 0.2 mm base plus colour 1's 1.2 mm.
            Assert.Equal(1.4, HeightAt(vertices, 45, 30), 3)
            ' The white pixel (1, 1) matches no colour and stays at the 0.2 mm base.
            Assert.Equal(0.2, HeightAt(vertices, 15, 15), 3)
        End Using
    End Sub

End Class
