' Runs console commands through cmd.exe and returns their standard output, opens a target with the
' shell "open" verb, and waits while still pumping UI messages. CurrentMode builds on
' RunCmdAndReadOutput to judge adb device state from command text.
Imports System
Imports System.Windows.Forms
Imports System.Diagnostics
Imports System.Runtime.InteropServices

Module runCmd
Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" _
   (ByVal hwnd As IntPtr, ByVal lpOperation As String, _
    ByVal lpFile As String, ByVal lpParameters As String, _
    ByVal lpDirectory As String, ByVal nShowCmd As Integer) As IntPtr

    Public Function RunCmdAndReadOutput(ByVal strCMD As String) As String
        Dim objProcess As System.Diagnostics.Process
        Dim objStartInfo As ProcessStartInfo
        Dim output As String

        objProcess = New System.Diagnostics.Process()
        objStartInfo = objProcess.StartInfo

        With objStartInfo
            .FileName = "cmd.exe"

            ' The /c switch makes cmd exit after the command, so the output stream ends.
            .Arguments = "/c " & strCMD
            .UseShellExecute = False
            .RedirectStandardInput = True
            .RedirectStandardOutput = True
            .RedirectStandardError = False
            .CreateNoWindow = True
        End With

        objProcess.Start()

        ' Blocks until the process closes standard output; error text is not captured.
        output = objProcess.StandardOutput.ReadToEnd

        objProcess.Close()

        Return output
    End Function

    Public Function JumpWeb(ByVal url As String)
        ShellExecute(IntPtr.Zero, "open", url, "", "", 1)
    End Function
    Public Function CurrentMode()
        ' True only when the last ten output characters begin with "device"; shorter output is
        ' checked whole.
        Return Right(RunCmdAndReadOutput("adb devices"), 10).StartsWith("device")
    End Function
    Public Function Delay(ByVal sleep_ms As Integer)
        Dim startTick As Integer = Environment.TickCount
        ' Spins, calling DoEvents each pass so the form keeps responding; zero or negative
        ' sleep_ms returns at once.
        Do Until Environment.TickCount - startTick >= sleep_ms
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Function
End Module
