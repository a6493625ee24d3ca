''' <summary>
''' Job 12: Run PowerShell writes Sophia.ps1 beside the program and starts Windows PowerShell on it,
''' here the stand-in stubs/powershell, at the path the program names.
''' </summary>
Public Class RunTests
    Inherits FormTest

    Const Refusal As String = "Text output window is empty or is not a PowerShell script!" & vbCrLf & "Click 'Output PowerShell' button to create script with your radiobutton choices."
    ReadOnly Script As String = Path.Combine(Application.StartupPath, "Sophia.ps1")
    ReadOnly Log As String = Path.Combine(Folder, "powershell.log")

    ''' <summary>
    ''' Starts the program, puts the stand-in in its working folder where Shell looks for it, and
    ''' shows the Output tab.
    ''' </summary>
    Private Function StartWithPowerShell() As MainForm
        StartWithPowerShell = Start()
        File.Delete(Script)
        Dim standIn = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "powershell")
        Process.Start(New ProcessStartInfo("sh", "-c ""mkdir -p C:/Windows/SysNative/WindowsPowerShell/v1.0 && ln -s " & standIn & " C:/Windows/SysNative/WindowsPowerShell/v1.0/powershell.exe && ln -s " & standIn & " 'C:\Windows\SysNative\WindowsPowerShell\v1.0\powershell.exe'""") With {.UseShellExecute = False, .WorkingDirectory = Folder}).WaitForExit()
        StartWithPowerShell.tcon.SelectedTab = StartWithPowerShell.tpOutput
    End Function

    <Fact>
    Public Sub RunWritesTheScriptBesideTheProgramAndStartsPowerShellOnIt()
        Dim form = StartWithPowerShell()
        form.DefaultsToolStripMenuItem.PerformClick()
        form.btnOutput.PerformClick()

        form.btnRun.PerformClick()

        Assert.Equal(form.txtOutput.Text, File.ReadAllText(Script))
        ' The elevated PowerShell gets the policy and the script's full path. Mono's Shell drops the
        ' double quotes around that path, which Windows passes on.
        Assert.Equal("-ExecutionPolicy Unrestricted Start-Process powershell -Verb runAs -ArgumentList '-ExecutionPolicy Unrestricted -File \" & Application.StartupPath & "\Sophia.ps1\'" & vbLf, File.ReadAllText(Log))
        File.Delete(Script)
    End Sub

    <Fact>
    Public Sub RunRefusesAnEmptyOutputAndASelectionFile()
        Dim form = StartWithPowerShell()

        form.btnRun.PerformClick()
        form.btnOutputRb.PerformClick()
        form.btnRun.PerformClick()

        Assert.Equal({Refusal, Refusal}, Messages)
        Assert.False(File.Exists(Script))
        Assert.False(File.Exists(Log))
    End Sub
End Class
