''' <summary>
''' Tests the Main form and the runCmd helpers by running them against programs in the repository's
''' stubs folder instead of a real adb. Each "package version a b" line that a test writes to the
''' temp phone file decides which apps Main finds installed and what timings it reports, and
''' deleting that file makes the device vanish. The shared constructor puts the stubs folder first
''' on PATH and points ADB_PHONE at that file, and the instance constructor moves the working folder
''' into stubs before each test. Because all tests share the one phone file and process environment,
''' each test rewrites the file before relying on it.
''' </summary>
Public Class MainTests
    ''' <summary>
    ''' Four levels up from the test output folder, which these tests treat as the repository root
    ''' holding stubs and tests.
    ''' </summary>
    Shared ReadOnly Root As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
    Shared ReadOnly Stubs As String = IO.Path.Combine(Root, "stubs")
    Shared ReadOnly Phone As String = IO.Path.Combine(IO.Path.GetTempPath(), "appbench-phone.txt")
    ''' <summary>
    ''' The last two numbers are summed and shown in seconds: 812 + 830 = 1642, which appears as
    ''' "1.642" in the report.
    ''' </summary>
    Const Wx = "com.tencent.mm 8.0.1 812 830"
    Const Qq = "com.tencent.mobileqq 8.9.28 1020 1045"
    Const Tb = "com.taobao.taobao 10.18.10 1530 1562"
    Shared ReadOnly AllTen As String() = {Wx, Qq, Tb, "com.jingdong.app.mall 11.6.4 1204 1230", "com.baidu.netdisk 12.1.0 990 1010",
        "com.netease.cloudmusic 8.9.50 905 921", "com.xunmeng.pinduoduo 6.50.0 1300 1322", "com.taobao.idlefish 7.8.0 1150 1170",
        "tv.danmaku.bili 7.20.0 1110 1133", "com.sina.weibo 13.2.1 987 1002"}

    ''' <summary>
    ''' Runs once per test process, and child processes inherit both variables, so every adb call
    ''' Main makes resolves in stubs and reads the phone file.
    ''' </summary>
    Shared Sub New()
        Environment.SetEnvironmentVariable("PATH", Stubs & IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("ADB_PHONE", Phone)
    End Sub

    Sub New()
        ' A new instance is made for each test, so the working folder changed at the end of the
        ' folder test is reset for the next one.
        Environment.CurrentDirectory = Stubs
    End Sub

    ''' <summary>Puts these apps on the stand-in phone, then shows Main, which runs its Load.</summary>
    Private Function ShowMainWith(ParamArray apps() As String) As Main
        IO.File.WriteAllLines(Phone, apps)
        Dim form As New Main()
        form.Show()
        Return form
    End Function

    ''' <summary>Runs action, and returns the text of the message box that it opens, closing the box.</summary>
    Private Function TextOfBoxOpenedBy(action As Action) As String
        Dim text As String = Nothing
        ' A WinForms timer ticks only while messages are pumped, which the modal box does while
        ' action is still running. It checks every 200 ms for an open form with a private
        ' msgbox_text field. If no such form opens, Nothing is returned.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each form As Form In Application.OpenForms
                                       Dim field = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       If field IsNot Nothing Then
                                           text = field.GetValue(form)
                                           timer.Stop()
                                           form.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return text
    End Function

    <Fact>
    Sub StartMakesMainWithItsResources()
        Dim app As New Global.Appbencher.My.MyApplication()
        ' Calls the same protected factory the application start uses, so the form is built with
        ' its resources loaded.
        GetType(Global.Appbencher.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim form = CType(GetType(Global.Appbencher.My.MyApplication).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), Main)
        Assert.NotNull(CType(form.Controls.Find("StartBtn", True)(0), Button).Image)
        Assert.NotNull(form.Icon)
    End Sub

    <Fact>
    Sub AdbFilesAreLookedForInTheCurrentFolder()
        For Each file In {"AdbWinApi.dll", "adb.exe", "AdbWinUsbApi.dll"}
            Assert.Equal(file, Dir(file))
        Next
        Environment.CurrentDirectory = IO.Path.GetTempPath()
        Assert.Equal("", Dir("adb.exe"))
    End Sub

    <Fact>
    Sub CurrentModeSeesADeviceOnlyWhileOneIsAttached()
        IO.File.WriteAllLines(Phone, {Wx})
        Assert.True(runCmd.CurrentMode())
        IO.File.Delete(Phone)
        Assert.False(runCmd.CurrentMode())
    End Sub

    <Fact>
    Sub CommandOutputIsReadWhateverErrorTextComesWithIt()
        ' Writes 100000 bytes to stderr before stdout. The 10 second wait makes a blocked read
        ' fail the test instead of hanging it.
        Dim run = Threading.Tasks.Task.Run(Function() runCmd.RunCmdAndReadOutput("bash -c ""head -c 100000 /dev/zero >&2; echo done"""))
        Assert.True(run.Wait(10000))
        Assert.Equal("done" & vbLf, run.Result)
    End Sub

    <Fact>
    Sub LoadTicksTheInstalledAppsWithTheirVersions()
        Using form = ShowMainWith(Wx, Qq)
            Assert.True(form.wx.Checked)
            Assert.Equal("微信[8.0.1]", form.wx.Text)
            Assert.Equal("QQ[8.9.28]", form.qq.Text)
            Assert.False(form.bd.Checked)
            Assert.False(form.bd.Enabled)
            Assert.Equal("百度盘[未安装]", form.bd.Text)
            Assert.Equal("完整测试：否", form.wholetest.Text)
        End Using
    End Sub

    <Fact>
    Sub StartReportsEachTickedAppWithItsTimeAndTheTotal()
        Using form = ShowMainWith(Wx, Qq, Tb)
            ' With tb unticked, only wx and qq are timed: 1.642 + 2.065 gives the total 3.707.
            form.tb.Checked = False
            Dim start As Action = AddressOf CType(form.Controls.Find("StartBtn", True)(0), Button).PerformClick
            Dim report = TextOfBoxOpenedBy(start)
            Assert.Matches("^测试时间：\d{4}/\d\d/\d\d/ \d\d:\d\d:\d\d\r\n", report)
            Assert.EndsWith(vbCrLf & "完整测试：否" & vbCrLf & vbCrLf & "微信[8.0.1]：1.642" & vbCrLf & "QQ[8.9.28]：2.065" & vbCrLf & vbCrLf & "总计：3.707", report)
            ' With no device, the next start reports failure and leaves the app choices visible.
            IO.File.Delete(Phone)
            Assert.StartsWith("测试失败！", TextOfBoxOpenedBy(start))
            Assert.True(form.GroupBoxItem.Visible)
        End Using
    End Sub

    <Fact>
    Sub TickingAnAppTurnsTheFullTestLabel()
        Using form = ShowMainWith(AllTen)
            Assert.Equal("完整测试：是", form.wholetest.Text)
            form.xy.Checked = False
            Assert.Equal("完整测试：否", form.wholetest.Text)
            Assert.Equal(Color.Red, form.wholetest.ForeColor)
            form.xy.Checked = True
            Assert.Equal("完整测试：是", form.wholetest.Text)
            Assert.Equal(Color.LimeGreen, form.wholetest.ForeColor)
        End Using
    End Sub

    <Fact>
    Sub LinksHandTheirPagesToTheBrowser()
        Dim urls = IO.Path.Combine(IO.Path.GetTempPath(), "appbench-urls.txt")
        IO.File.Delete(urls)
        ' Both variables are inherited by the browser script, which the test expects to append
        ' each URL it opens to the urls file.
        Environment.SetEnvironmentVariable("URLS", urls)
        Environment.SetEnvironmentVariable("BROWSER", IO.Path.Combine(Root, "tests", "browser"))
        ' OnClick is protected, so reflection is used to raise a click without a mouse.
        Dim onClick = GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using form = ShowMainWith(Wx)
            onClick.Invoke(form.Label5, {EventArgs.Empty})
            onClick.Invoke(form.Label1, {EventArgs.Empty})
        End Using
        Dim waited = Stopwatch.StartNew()
        ' The browser runs as its own process and may finish after the form is disposed, so this
        ' polls for up to 10 seconds.
        Do Until IO.File.Exists(urls) AndAlso IO.File.ReadAllLines(urls).Length = 2 OrElse waited.ElapsedMilliseconds > 10000
            Threading.Thread.Sleep(100)
        Loop
        ' Sorted because the two launches may finish in either order.
        Assert.Equal({"https://profile.example/user", "https://www.maker.example/"}, IO.File.ReadAllLines(urls).OrderBy(Function(url) url))
    End Sub
End Class
