''' <summary>
''' Measures how long selected Android apps take to launch on a device reached through adb, and
''' shows the times in a message box. On load, the form checks that the adb files are present and a
''' device is connected. It then ticks or disables one checkbox per app, depending on whether the
''' app's package appears in the device's third-party package list. Clicking start force-stops every
''' app and cold-starts each ticked app in turn, recording its time. The short names in testApp link
''' the checkboxes, the array slots and the GetAct table, so the three must stay in the same order.
''' </summary>
Public Class Main
    ''' <summary>
    ''' Position here is the index used for timeDura and appResult; each name also needs a matching
    ''' Case in GetAct, or its package resolves to "null".
    ''' </summary>
    Dim testApp As New List(Of String) From {"wx", "qq", "tb", "jd", "bd", "wyy", "pdd", "xy", "bili", "wb"}
    ''' <summary>
    ''' Launch time in seconds per app index (bounds 0 to 9, ten slots); an unchecked app is stored
    ''' as 0, so it adds nothing to the total.
    ''' </summary>
    Dim timeDura(9) As Double
    ''' <summary>
    ''' Report line per app index, or an empty string when skipped, so the final message can
    ''' concatenate all ten unconditionally.
    ''' </summary>
    Dim appResult(9) As String

    ''' <summary>
    ''' Blocks the calling thread, which here is the UI thread, so the form stays unresponsive for
    ''' the whole test run.
    ''' </summary>
    Private Declare Sub Sleep Lib "kernel32.DLL" (ByVal dwMilliseconds As Integer)

    ' Main的两个主函数：开始测试、查找修复组件
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Dir looks relative to the current directory, so the check passes only when the program
        ' is started from the folder holding the adb files.
        If Dir("AdbWinApi.dll") = "" Or Dir("adb.exe") = "" Or Dir("AdbWinUsbApi.dll") = "" Then
            MsgBox("ADB组件缺失！请解压后再运行，或检查主程序目录下的文件！", MsgBoxStyle.Critical, "错误")
            End
        End If
        ' A False CurrentMode is treated as "no device"; both answers end the program, and OK
        ' first opens a help page.
        If runCmd.CurrentMode = False Then
            Select Case MsgBox("未检测到设备！请正确开启手机USB调试，并同意调试授权（小米手机还要打开USB安全设置）！" & vbCrLf & vbCrLf & "若是ADB驱动问题请在设备管理器查看并安装驱动，点击'确定'查看教程，勿将此界面截屏反馈！" & vbCrLf, vbCritical, "warning")
                Case MsgBoxResult.Ok
                    runCmd.JumpWeb("https://tutorial.example/adb-driver")
                    End
                Case Else
                    End
            End Select
        End If
        ' One package listing is fetched once and reused; the Contains tests below are plain
        ' substring matches against the whole output.
        Dim appInfo = runCmd.RunCmdAndReadOutput("adb shell pm list package -3")
        ' An installed app starts ticked with its version appended to its label; a missing one is
        ' marked and disabled, so it can never be ticked and the run skips it.
        If appInfo.Contains(GetPkg(testApp(0))) Then
            wx.Checked = True
            wx.Text += GetVer(testApp(0))
        Else
            wx.Text += "[未安装]"
            wx.Enabled = False
        End If
        If appInfo.Contains(GetPkg(testApp(1))) Then
            qq.Checked = True
            qq.Text += GetVer(testApp(1))
        Else
            qq.Text += "[未安装]"
            qq.Enabled = False
        End If
        If appInfo.Contains(GetPkg(testApp(2))) Then
            tb.Checked = True
            tb.Text += GetVer(testApp(2))
        Else
            tb.Text += "[未安装]"
            tb.Enabled = False
        End If
        If appInfo.Contains(GetPkg(testApp(3))) Then
            jd.Checked = True
            jd.Text += GetVer(testApp(3))
        Else
            jd.Text += "[未安装]"
            jd.Enabled = False
        End If
        If appInfo.Contains(GetPkg(testApp(4))) Then
            bd.Checked = True
            bd.Text += GetVer(testApp(4))
        Else
            bd.Text += "[未安装]"
            bd.Enabled = False
        End If
        If appInfo.Contains(GetPkg(testApp(5))) Then
            wyy.Checked = True
            wyy.Text += GetVer(testApp(5))
        Else
            wyy.Text += "[未安装]"
            wyy.Enabled = False
        End If
        If appInfo.Contains(GetPkg(testApp(6))) Then
            pdd.Checked = True
            pdd.Text += GetVer(testApp(6))
        Else
            pdd.Text += "[未安装]"
            pdd.Enabled = False
        End If
        If appInfo.Contains(GetPkg(testApp(7))) Then
            xy.Checked = True
            xy.Text += GetVer(testApp(7))
        Else
            xy.Text += "[未安装]"
            xy.Enabled = False
        End If
        If appInfo.Contains(GetPkg(testApp(8))) Then
            bili.Checked = True
            bili.Text += GetVer(testApp(8))
        Else
            bili.Text += "[未安装]"
            bili.Enabled = False
        End If
        If appInfo.Contains(GetPkg(testApp(9))) Then
            wb.Checked = True
            wb.Text += GetVer(testApp(9))
        Else
            wb.Text += "[未安装]"
            wb.Enabled = False
        End If
        ' Full test means all ten boxes are ticked; a single missing app keeps this at "no" until
        ' the form is reloaded.
        If wx.Checked = True And pdd.Checked = True And qq.Checked = True And tb.Checked = True And jd.Checked = True And bd.Checked = True And wyy.Checked = True And xy.Checked = True And bili.Checked = True And wb.Checked = True Then
            wholetest.Text = "完整测试：是"
            wholetest.ForeColor = Color.LimeGreen
        Else
            wholetest.Text = "完整测试：否"
            wholetest.ForeColor = Color.Red
        End If
    End Sub
    ''' <summary>
    ''' One handler for all ten checkboxes; it re-applies the same all-ticked test as Main_Load
    ''' whenever any box changes.
    ''' </summary>
    Sub TestChecked(sender As Object, e As EventArgs) Handles wx.CheckedChanged, qq.CheckedChanged, tb.CheckedChanged, jd.CheckedChanged, bd.CheckedChanged, wyy.CheckedChanged, pdd.CheckedChanged, xy.CheckedChanged, bili.CheckedChanged, wb.CheckedChanged
        If wx.Checked = True And pdd.Checked = True And qq.Checked = True And tb.Checked = True And jd.Checked = True And bd.Checked = True And wyy.Checked = True And xy.Checked = True And bili.Checked = True And wb.Checked = True Then
            wholetest.Text = "完整测试：是"
            wholetest.ForeColor = Color.LimeGreen
        Else
            wholetest.Text = "完整测试：否"
            wholetest.ForeColor = Color.Red
        End If
    End Sub

    ' Main的常用函数部分：获取时间、版本、pkg，杀App进程
    Private Sub startBtn_Click(sender As Object, e As EventArgs) Handles StartBtn.Click
        GroupBoxItem.Visible = False
        runCmd.Delay(100)
        Try
            ' Stops every listed app, ticked or not, so each measured launch starts cold.
            For Each item In testApp
                KillAppProcess(item)
            Next
            ' Shell returns without waiting for adb, so this pause lets the ten force-stop
            ' commands finish before the first launch.
            Sleep(3000)
            ' wx
            If wx.Checked = True Then
                ' GetTime returns a String that is converted back to Double on assignment. The
                ' 2-second pauses around the kill let the app settle after launch, and let the
                ' stop finish before the next app starts.
                timeDura(0) = GetTime("wx")
                appResult(0) = wx.Text & "：" & timeDura(0) & vbCrLf
                Sleep(2000)
                KillAppProcess("wx")
                Sleep(2000)
            Else
                timeDura(0) = 0
                appResult(0) = ""
            End If
            ' qq
            If qq.Checked = True Then
                timeDura(1) = GetTime("qq")
                appResult(1) = qq.Text & "：" & timeDura(1) & vbCrLf
                Sleep(2000)
                KillAppProcess("qq")
                Sleep(2000)
            Else
                timeDura(1) = 0
                appResult(1) = ""
            End If
            ' tb
            If tb.Checked = True Then
                timeDura(2) = GetTime("tb")
                appResult(2) = tb.Text & "：" & timeDura(2) & vbCrLf
                Sleep(2000)
                KillAppProcess("tb")
                Sleep(2000)
            Else
                timeDura(2) = 0
                appResult(2) = ""
            End If
            ' jd
            If jd.Checked = True Then
                timeDura(3) = GetTime("jd")
                appResult(3) = jd.Text & "：" & timeDura(3) & vbCrLf
                Sleep(2000)
                KillAppProcess("jd")
                Sleep(2000)
            Else
                timeDura(3) = 0
                appResult(3) = ""
            End If
            ' bd
            If bd.Checked = True Then
                timeDura(4) = GetTime("bd")
                appResult(4) = bd.Text & "：" & timeDura(4) & vbCrLf
                Sleep(2000)
                KillAppProcess("bd")
                Sleep(2000)
            Else
                timeDura(4) = 0
                appResult(4) = ""
            End If
            ' wyy
            If wyy.Checked = True Then
                timeDura(5) = GetTime("wyy")
                appResult(5) = wyy.Text & "：" & timeDura(5) & vbCrLf
                Sleep(2000)
                KillAppProcess("wyy")
                Sleep(2000)
            Else
                timeDura(5) = 0
                appResult(5) = ""
            End If
            ' pdd
            If pdd.Checked = True Then
                timeDura(6) = GetTime("pdd")
                appResult(6) = pdd.Text & "：" & timeDura(6) & vbCrLf
                Sleep(2000)
                KillAppProcess("pdd")
                Sleep(2000)
            Else
                timeDura(6) = 0
                appResult(6) = ""
            End If
            ' xy
            If xy.Checked = True Then
                timeDura(7) = GetTime("xy")
                appResult(7) = xy.Text & "：" & timeDura(7) & vbCrLf
                Sleep(2000)
                KillAppProcess("xy")
                Sleep(2000)
            Else
                timeDura(7) = 0
                appResult(7) = ""
            End If
            ' bili
            If bili.Checked = True Then
                timeDura(8) = GetTime("bili")
                appResult(8) = bili.Text & "：" & timeDura(8) & vbCrLf
                Sleep(2000)
                KillAppProcess("bili")
                Sleep(2000)
            Else
                timeDura(8) = 0
                appResult(8) = ""
            End If
            ' wb
            If wb.Checked = True Then
                timeDura(9) = GetTime("wb")
                appResult(9) = wb.Text & "：" & timeDura(9) & vbCrLf
                Sleep(2000)
                KillAppProcess("wb")
                Sleep(2000)
            Else
                timeDura(9) = 0
                appResult(9) = ""
            End If
        Catch ex As Exception
            ' Output that GetTime cannot read, as when the device is gone or an app did not launch,
            ' ends the run here with the window shown again.
            GroupBoxItem.Visible = True
            MsgBox("测试失败！请检查设备连接及App能否正常启动！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "错误")
            Exit Sub
        End Try
        Dim total As Double = 0
        ' Example: wx 0.99 and qq 1.2 ticked, with the rest 0, gives a total of 2.19.
        For i = 0 To 9
            total += timeDura(i)
        Next
        GroupBoxItem.Visible = True
        Dim dateShow As String = "测试时间：" & Now.ToString("yyyy/MM/dd/ HH:mm:ss") & vbCrLf
        Dim testType As String = wholetest.Text & vbCrLf & vbCrLf
        MsgBox(dateShow & testType & appResult(0) & appResult(1) & appResult(2) & appResult(3) & appResult(4) & appResult(5) _
           & appResult(6) & appResult(7) & appResult(8) & appResult(9) & vbCrLf & "总计：" & total, MsgBoxStyle.OkOnly, "测试完成")
    End Sub

    ''' <summary>
    ''' Reads the versionName line from dumpsys through Windows findstr, strips spaces, the key and
    ''' line breaks, and brackets the rest. Example: "    versionName=8.0.1" plus CRLF becomes
    ''' "[8.0.1]".
    ''' </summary>
    Function GetVer(appShortName As String) As String
        Dim getverinfo As String = runCmd.RunCmdAndReadOutput("adb shell dumpsys package " & GetPkg(appShortName) & " | findstr ""versionName""")
        ' Removing every space also removes any spaces inside the version text itself.
        Dim getverStr As String = Replace(getverinfo, " ", "")
        GetVer = "[" & Replace(Replace(getverStr, "versionName=", ""), vbCrLf, "") & "]"
    End Function

    ''' <summary>
    ''' Maps a short name to the package/activity component that am start launches; any other name
    ''' yields "null".
    ''' </summary>
    Function GetAct(appShortName As String) As String
        GetAct = "null"
        Select Case appShortName
            Case "wx"
                GetAct = "com.tencent.mm/com.tencent.mm.ui.LauncherUI"
            Case "qq"
                GetAct = "com.tencent.mobileqq/com.tencent.mobileqq.activity.SplashActivity"
            Case "tb"
                GetAct = "com.taobao.taobao/com.taobao.tao.TBMainActivity"
            Case "jd"
                GetAct = "com.jingdong.app.mall/com.jingdong.app.mall.main.MainActivity"
            Case "bd"
                GetAct = "com.baidu.netdisk/com.baidu.netdisk.ui.WapLauncherActivity"
            Case "wyy"
                GetAct = "com.netease.cloudmusic/com.netease.cloudmusic.activity.LoadingActivity"
            Case "pdd"
                GetAct = "com.xunmeng.pinduoduo/com.xunmeng.pinduoduo.ui.activity.MainFrameActivity"
            Case "xy"
                GetAct = "com.taobao.idlefish/com.taobao.fleamarket.home.activity.MainActivity"
            Case "bili"
                GetAct = "tv.danmaku.bili/tv.danmaku.bili.MainActivityV2"
            Case "wb"
                GetAct = "com.sina.weibo/com.sina.weibo.MainTabActivity"
        End Select
    End Function
    Function GetPkg(appShortName As String) As String
        Dim getactStr() As String
        ' Example: "tv.danmaku.bili/tv.danmaku.bili.MainActivityV2" splits at "/" into the package
        ' "tv.danmaku.bili". For "null", which has no slash, the whole string is returned.
        getactStr = Split(GetAct(appShortName), "/")
        GetPkg = getactStr(0)
    End Function

    ''' <summary>
    ''' Launches with am start -W, which waits for the launch and prints timing lines, then keeps
    ''' only lines containing "Time" through Windows find.
    ''' </summary>
    Function GetTime(appShortName As String) As String
        Dim strArray() As String
        ' Splitting on ": " expects a TotalTime line followed by a WaitTime line. Element 1 then
        ' holds the total with the "WaitTime" label after it, and element 2 holds the wait value.
        strArray = Split(runCmd.RunCmdAndReadOutput("adb shell am start -W " & GetAct(appShortName) & " | find ""Time"""), ": ")
        ' Adds both millisecond values and converts the sum to seconds. Example: TotalTime 480 and
        ' WaitTime 510 give (480 + 510) / 1000 = 0.99. Any other output shape makes the index or
        ' CDbl throw, and startBtn_Click's Catch handles that.
        GetTime = (CDbl(Replace(strArray(1), "WaitTime", "")) + CDbl(strArray(2))) / 1000
    End Function
    ''' <summary>
    ''' Declared without a return type and never assigned, so it returns Nothing. Callers use it
    ''' only for its side effect.
    ''' </summary>
    Function KillAppProcess(appShortName As String)
        ' vbHide runs the console window hidden, and Shell does not wait for the command, which is
        ' why callers sleep afterwards.
        Shell("cmd /c adb shell am force-stop " & GetPkg(appShortName), vbHide)
    End Function

    ' 右下角的跳转提示
    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        ' Opens a web page through runCmd.JumpWeb when the label is clicked.
        runCmd.JumpWeb("https://profile.example/user")
    End Sub
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        ' Same as Label5, opening a different page.
        runCmd.JumpWeb("https://www.maker.example/")
    End Sub
End Class
