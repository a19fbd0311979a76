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
        'Declare
        Dim objProcess As System.Diagnostics.Process
        Dim objStartInfo As ProcessStartInfo
        Dim outputReader As System.IO.StreamReader
        Dim Temp As String

        objProcess = New System.Diagnostics.Process()
        objStartInfo = objProcess.StartInfo

        With objStartInfo
            .FileName = "cmd.exe"

            ' /c makes cmd.exe exit once the command ends, so the output stream closes and the
            ' read below can finish.
            .Arguments = "/c " & strCMD
            .UseShellExecute = False
            .RedirectStandardInput = True
            .RedirectStandardOutput = True
            .RedirectStandardError = False
            .CreateNoWindow = True
        End With

        objProcess.Start()

        outputReader = objProcess.StandardOutput

        ' This blocks until the command finishes. Only standard output is returned; error text is
        ' not included.
        Temp = outputReader.ReadToEnd

        objProcess.Close()

        Return Temp
    End Function

    Public Function JumpWeb(ByVal url As String)
        Dim x As IntPtr = IntPtr.Zero
        Dim y As String = "open"
        Dim z As String = ""
        Dim v As String = ""
        ShellExecute(x, y, url, z, v, 1)
    End Function
    Public Function CurrentMode()
        Dim re As Boolean

        re = False
        ' "device" plus two CRLF endings is 10 characters, so this is True only when the last
        ' listed entry's state is device.
        If Right(RunCmdAndReadOutput("adb devices"), 10).StartsWith("device") Then re = True
        Return re
    End Function
    Public Function Delay(ByVal sleep_ms As Integer)
        Dim Time_Out As Integer = Environment.TickCount
        ' A sleep_ms of zero or less returns at once.
        Do Until Environment.TickCount - Time_Out >= sleep_ms
            ' Event handlers can run during the wait.
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Function
End Module
