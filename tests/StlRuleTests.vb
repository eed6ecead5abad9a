''' <summary>The rules that 3Dプリンタ用STLファイルを作成 rests on, seen in the file it writes.</summary>
Public Class StlRuleTests

    <Fact>
    Public Sub EachPixelRisesByTheHeightOfTheColourItMatches()
        ' 11 pixels wide at 150 mm: 15 mm a pixel, on a 0.2 mm base.
        Using form = NewForm()
            Dim stl = Ready(form, MakeImage(NewFolder(), 11, 6,
                Pixel(2, 2, Color.Red), Pixel(4, 2, Color.Blue), Pixel(6, 2, Color.Black), Pixel(8, 2, Color.FromArgb(240, 240, 240)), Pixel(2, 4, Color.FromArgb(40, 40, 60))))
            Dim heights = Function(row As Integer) As Double()
                              Press(form, form.Button1)
                              Dim vertices = FormDriver.Vertices(stl)
                              Return {2, 4, 6, 8}.Select(Function(x) Math.Round(HeightAt(vertices, x * 15, row * 15), 2)).ToArray()
                          End Function

            ' Red takes colour 3's 1.7 mm, blue colour 2's 0.7, black colour 1's 1.2; near white stays.
            Assert.Equal({1.9, 0.9, 1.4, 0.2}, heights(2))

            form.mono.Checked = True
            Assert.Equal({1.7, 1.7, 1.7, 0.2}, heights(2))

            ' With colour 1 green, a black colour 2 counts as equal thirds, as a black colour 1 does, and takes the bluish grey.
            form.mono.Checked = False
            form.c1_r.Text = "0" : form.c1_g.Text = "160" : form.c1_b.Text = "0"
            form.c2_r.Text = "0" : form.c2_g.Text = "0" : form.c2_b.Text = "0"
            Assert.Equal(0.9, heights(4)(0))

            ' With colours 2 and 3 left blank, red can only take colour 1's 1.2 mm.
            form.c2_r.Text = "" : form.c3_r.Text = ""
            Assert.Equal(1.4, heights(2)(0))
        End Using
    End Sub

    <Fact>
    Public Sub Button1RefusesMissingSettingsAndFillsBlankColours()
        Using form = NewForm()
            Dim stl = Ready(form, MakeImage(NewFolder(), 5, 4, Pixel(1, 1, Color.Black)))
            Dim refusals As New List(Of Tuple(Of Control, String, String)) From {
                Tuple.Create(Of Control, String, String)(form.mokei, "", "模型の長辺の長さをmm単位で指定してください。"),
                Tuple.Create(Of Control, String, String)(form.dai, " ", "台座の厚さをmm単位で指定してください。"),
                Tuple.Create(Of Control, String, String)(form.c1_g, "", "色１は必ず指定してください。")}
            For Each refusal In refusals
                Dim kept = refusal.Item1.Text
                refusal.Item1.Text = refusal.Item2
                Assert.Contains("指定してください: " & refusal.Item3, Press(form, form.Button1))
                refusal.Item1.Text = kept
            Next

            form.mono.Checked = True
            form.mono_mm.Text = "0"
            Assert.Contains("指定してください: 高さを指定してください。", Press(form, form.Button1))
            Assert.False(File.Exists(stl))

            form.mono.Checked = False
            form.c2_b.Text = ""
            form.c3_r.Text = ""
            Assert.Contains("作成終了: STLファイルを作成しました。", Press(form, form.Button1))
            Assert.Equal(Enumerable.Repeat("999", 6), {form.c2_r.Text, form.c2_g.Text, form.c2_b.Text, form.c3_r.Text, form.c3_g.Text, form.c3_b.Text})

            ' A height that is not a number stops the run with its message; the file is closed and the form is usable again.
            form.c1_mm.Text = "abc"
            Dim said = Press(form, form.Button1)
            Assert.Contains(said, Function(s) s.StartsWith("STLファイルを作成できません: "))
            Assert.DoesNotContain("作成終了: STLファイルを作成しました。", said)
            Assert.True(form.Button1.Enabled AndAlso form.c1_mm.Enabled AndAlso form.f_out.Enabled)
            form.c1_mm.Text = "1.2"
            Assert.Contains("作成終了: STLファイルを作成しました。", Press(form, form.Button1))
            Assert.EndsWith("endsolid", File.ReadAllText(stl).TrimEnd())
        End Using
    End Sub

    <Fact>
    Public Sub TheLongSideIsMokeiAndTheGroundSitsOnTheBase()
        Using form = NewForm()
            Dim stl = Ready(form, MakeImage(NewFolder(), 8, 5))
            form.mokei.Text = "100"
            form.dai.Text = "0.35"
            Press(form, form.Button1)

            Dim vertices = FormDriver.Vertices(stl)
            Assert.Equal(Math.Round(100 * 6 / 7, 2), vertices.Max(Function(v) v(0)), 3)
            Assert.Equal(0, vertices.Min(Function(v) v(1)), 3)
            Assert.Equal(0.35, vertices.Max(Function(v) v(1)), 3)

            ' A photo wider than 2561 pixels is scaled the same way.
            form.f_in.Text = MakeImage(NewFolder(), 2600, 3)
            Press(form, form.Button2)
            Press(form, form.Button1)
            Assert.Equal(Math.Round(100 * 2598 / 2599, 2), FormDriver.Vertices(stl).Max(Function(v) v(0)), 3)
        End Using
    End Sub

End Class
