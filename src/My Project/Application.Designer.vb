Namespace My

    Partial Friend Class MyApplication

        ' MyType WindowsForms: the compiler's Sub Main runs this application, which opens Form1.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.blind_map.Form1
        End Sub

    End Class

End Namespace
