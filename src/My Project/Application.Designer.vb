Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Appbencher.Main
        End Sub
    End Class
End Namespace
