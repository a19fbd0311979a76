Public Class MainTests
    <Fact>
    Sub StartMakesMainWithItsResources()
        Dim app As New Global.Appbencher.My.MyApplication()
        GetType(Global.Appbencher.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim form = CType(GetType(Global.Appbencher.My.MyApplication).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), Main)
        Assert.NotNull(CType(form.Controls.Find("StartBtn", True)(0), Button).Image)
        Assert.NotNull(form.Icon)
    End Sub
End Class
