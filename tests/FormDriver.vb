' Windows Forms runs on one thread here, so the tests do not run in parallel.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user does: shows it, presses its buttons and answers the dialogs they open.
''' </summary>
Friend Module FormDriver

    Function NewForm() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>A folder of the test's own, for its images and STL files.</summary>
    Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "blindmap-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>Saves a white PNG of the given size with the given pixels coloured.</summary>
    Function MakeImage(folder As String, width As Integer, height As Integer, ParamArray pixels() As Tuple(Of Integer, Integer, Color)) As String
        Dim file = Path.Combine(folder, "map.png")
        Using bmp As New Bitmap(width, height)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
            End Using
            For Each p In pixels
                bmp.SetPixel(p.Item1, p.Item2, p.Item3)
            Next
            bmp.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    Function Pixel(x As Integer, y As Integer, colour As Color) As Tuple(Of Integer, Integer, Color)
        Return Tuple.Create(x, y, colour)
    End Function

    ''' <summary>
    ''' Runs a button press while a timer closes every dialog it opens: a file dialog is so
    ''' cancelled and a message box confirmed. Returns "caption: text" of each dialog.
    ''' </summary>
    Function Press(form As Form1, button As Button) As List(Of String)
        Dim seen As New List(Of String)
        Dim textField = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each open In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form AndAlso f.Visible).ToList()
                        seen.Add(open.Text & ": " & If(textField.DeclaringType.IsInstanceOfType(open), textField.GetValue(open), ""))
                        open.Close()
                    Next
                End Sub
            timer.Start()
            button.PerformClick()
        End Using
        Return seen
    End Function

    ''' <summary>Calls a control's protected On… method, the way Windows Forms raises the event.</summary>
    Sub Raise(target As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    ''' <summary>
    ''' Loads the image with 画像ファイルを選択 and sets the output file with 出力ファイルを指定, each
    ''' dialog cancelled so the path already typed is kept. Returns the output path.
    ''' </summary>
    Function Ready(form As Form1, image As String) As String
        form.f_in.Text = image
        Press(form, form.Button2)
        form.f_out.Text = Path.Combine(Path.GetDirectoryName(image), "model.stl")
        Press(form, form.Button6)
        Return form.f_out.Text
    End Function

    ''' <summary>The STL's vertices as (x, height, y), in the order the file writes them.</summary>
    Function Vertices(stl As String) As List(Of Double())
        Return File.ReadAllLines(stl).Select(Function(l) l.Trim()).Where(Function(l) l.StartsWith("vertex")).
            Select(Function(l) l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Skip(1).Select(Function(v) Double.Parse(v, Globalization.CultureInfo.InvariantCulture)).ToArray()).ToList()
    End Function

    ''' <summary>The top height at the grid point (x, y) in mm: the highest vertex there.</summary>
    Function HeightAt(vertices As List(Of Double()), x As Double, y As Double) As Double
        Return vertices.Where(Function(v) Math.Abs(v(0) - x) < 0.001 AndAlso Math.Abs(v(2) - y) < 0.001).Max(Function(v) v(1))
    End Function

End Module
