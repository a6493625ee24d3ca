''' <summary>
''' Jobs 1 to 9: the option tabs, the Options menu, the Output tab's outputs and its saves.
''' </summary>
Public Class MainFormTests
    Inherits FormTest

    ''' <summary>
    ''' The expected checked texts after Defaults list two rows per tab for eleven tabs, in tab and
    ''' row order, so entries 2*i and 2*i+1 belong to tab i, which the selection-file test depends
    ''' on.
    ''' </summary>
    Shared ReadOnly DefaultChoices As String() = {
        "DiagTrackService -Disable", "TailoredOffers -Disable", "FileExtensions -Show", "TaskbarSearch -Hide",
        "OneDriveApp -Uninstall", "OneDriveSync -Disable", "StorageSense -Enable", "Hibernation -Disable",
        "StartRecentApps -Hide", "StartTiles -Unpin", "CortanaApp -Uninstall", "BackgroundApps -Disable",
        "XboxGameBar -Disable", "GPUScheduling -Enable", "CleanupTask -Register", "TempTask -Register",
        "NetProtection -Enable", "PUAppsDetection -Enable", "CastToDevice -Hide", "ShareMenu -Hide",
        "PowerPlan -Balanced", "UpdateChannel -Stable"}

    ''' <summary>
    ''' These are the section markers of a selection file, one per option tab in tab order and then
    ''' the closing marker; Open refuses a file that lacks any of them.
    ''' </summary>
    Shared ReadOnly Markers As String() = {"<#privacy&telemetry#>", "<#ui&personal#>", "<#onedrive#>", "<#system#>",
        "<#start#>", "<#uwp#>", "<#gaming#>", "<#scheduled#>", "<#defender&security#>", "<#context#>", "<#other#>", "<#end#>"}

    <Fact>
    Public Sub StartBuildsEveryTabFromTheDataFiles()
        Dim form = Start()

        Dim privacy = Options(form, 0)
        ' Each row lists its choices and then None, so six buttons make two rows of two choices
        ' each.
        Assert.Equal({"DiagTrackService -Disable", "DiagTrackService -Enable", "None",
                      "TailoredOffers -Disable", "TailoredOffers -Enable", "None"}, privacy.Select(Function(r) r.Text))
        ' Tabs 1 to 9 have the same shape as tab 0: two rows, each with two choices and None.
        Assert.All(Enumerable.Range(1, 9), Sub(i) Assert.Equal(6, Options(form, i).Count))
        ' The last tab adds LeaveAlone to each row, giving eight buttons, so index 6 is the
        ' UpdateChannel row's LeaveAlone.
        Assert.Equal({"PowerPlan -High", "PowerPlan -Balanced", "LeaveAlone", "None",
                      "UpdateChannel -Stable", "UpdateChannel -Preview", "LeaveAlone", "None"}, Options(form, 10).Select(Function(r) r.Text))
        ' A tooltip joins the button's text and its description with a colon.
        Assert.Equal("DiagTrackService -Enable: Enables the connected user experiences and telemetry service", form.ToolTip1.GetToolTip(privacy(1)))
        Assert.Equal("LeaveAlone: Changes nothing", form.ToolTip1.GetToolTip(Options(form, 10)(6)))
        Assert.Empty(Messages)
        ' Starting checks nothing; defaults are applied only from the Defaults menu.
        Assert.Empty(Checked(form))
    End Sub

    <Fact>
    Public Sub MissingDataFilesAreNamedInOneMessageAndNoTabIsBuilt()
        ' Only data.txt is copied, so default.txt and tooltip.txt are both missing.
        Dim form = Start("data.txt")

        ' Both missing files are named in a single message, each line ending in CRLF, and the form
        ' is still shown.
        Assert.Equal({".\default.txt does not exist" & vbCrLf & ".\tooltip.txt does not exist" & vbCrLf}, Messages)
        Assert.True(form.Visible)
        ' With files missing, no radio button is built on either the first or the last tab.
        Assert.Empty(Options(form, 0))
        Assert.Empty(Options(form, 10))
    End Sub

    <Fact>
    Public Sub DefaultsChecksTheEntriesOfDefaultTxt()
        Dim form = Start()

        form.DefaultsToolStripMenuItem.PerformClick()

        ' default.txt names one choice for each of the 22 rows.
        Assert.Equal(DefaultChoices, Checked(form))
        Assert.Equal("Defaults loaded", form.tssl.Text)
    End Sub

    <Fact>
    Public Sub OpenChecksTheFileEntriesAndRefusesAFileWithoutAllMarkers()
        Dim form = Start()
        Dim selection = Path.Combine(Folder, "choice.txt")
        ' Builds a file that holds every marker in order, with quoted DiagTrackService -Enable in
        ' the first section and two entries in the last section, the first of them followed by a
        ' comma.
        File.WriteAllText(selection, String.Join(vbCrLf, Markers).Replace("<#ui&personal#>", """DiagTrackService -Enable""" & vbCrLf & "<#ui&personal#>").Replace("<#end#>", """PowerPlan -High""," & vbCrLf & """UpdateChannel -Preview""" & vbCrLf & "<#end#>"))
        Dim broken = Path.Combine(Folder, "broken.txt")
        ' Removing a single marker is enough to make the file refused.
        File.WriteAllText(broken, File.ReadAllText(selection).Replace("<#other#>", ""))

        AnswerFile(selection)
        form.OpenToolStripMenuItem.PerformClick()
        ' Rows that the file does not mention end up with nothing checked.
        Assert.Equal({"DiagTrackService -Enable", "PowerPlan -High", "UpdateChannel -Preview"}, Checked(form))
        Assert.Equal(selection & " loaded", form.tssl.Text)

        AnswerFile(broken)
        form.OpenToolStripMenuItem.PerformClick()
        ' The refusal appears as a message that names the file.
        Assert.Equal({broken & " radiobutton file is not compatible!"}, Messages)
        ' A refused file changes neither the checked buttons nor the status text.
        Assert.Equal({"DiagTrackService -Enable", "PowerPlan -High", "UpdateChannel -Preview"}, Checked(form))
        Assert.Equal(selection & " loaded", form.tssl.Text)
    End Sub

    <Fact>
    Public Sub OppositeSwapsEachRowOfTheTwoOptionTabs()
        Dim form = Start()
        form.DefaultsToolStripMenuItem.PerformClick()
        ' Index 5 is the None of tab 0's second row, so the TailoredOffers row starts on None.
        Options(form, 0)(5).Checked = True

        form.OppositeToolStripMenuItem.PerformClick()

        ' Each two-choice row flips to its other choice, the TailoredOffers row stays on None, and
        ' PowerPlan and UpdateChannel keep their defaults.
        Assert.Equal({
            "DiagTrackService -Enable", "None", "FileExtensions -Hide", "TaskbarSearch -Show",
            "OneDriveApp -Install", "OneDriveSync -Enable", "StorageSense -Disable", "Hibernation -Enable",
            "StartRecentApps -Show", "StartTiles -Pin", "CortanaApp -Install", "BackgroundApps -Enable",
            "XboxGameBar -Enable", "GPUScheduling -Disable", "CleanupTask -Unregister", "TempTask -Unregister",
            "NetProtection -Disable", "PUAppsDetection -Disable", "CastToDevice -Show", "ShareMenu -Show",
            "PowerPlan -Balanced", "UpdateChannel -Stable"}, Checked(form))
        Assert.Equal("Opposite radiobuttons chosen", form.tssl.Text)
    End Sub

    <Fact>
    Public Sub ClearAllUnchecksEveryButton()
        Dim form = Start()
        form.DefaultsToolStripMenuItem.PerformClick()

        ' This also unchecks the rows that Defaults checked on every tab.
        form.ClearAllToolStripMenuItem.PerformClick()

        Assert.Empty(Checked(form))
        Assert.Equal("Cleared All Radiobuttons", form.tssl.Text)
    End Sub

    <Fact>
    Public Sub OutputPowerShellWritesTheScriptWithoutNoneAndLeaveAlone()
        Dim form = Start()
        form.DefaultsToolStripMenuItem.PerformClick()
        ' These lines put TailoredOffers on None and UpdateChannel on its LeaveAlone (index 6 of
        ' the last tab).
        Options(form, 0)(5).Checked = True
        Options(form, 10)(6).Checked = True
        form.tcon.SelectedTab = form.tpOutput

        form.btnOutput.PerformClick()

        ' The script is a fixed header, then for each tab a heading and a blank line followed by
        ' its checked choices and a blank line, then a fixed footer; rows on None or LeaveAlone
        ' write no line, which is why TailoredOffers and UpdateChannel are absent.
        Assert.Equal(String.Join(vbCrLf, {
            "Clear-Host",
            "$Host.UI.RawUI.WindowTitle = 'Windows 10 Sophia Script v5.3 | Copyright devone & devtwo, 2015 to 2020'",
            "Remove-Module -Name Sophia -Force -ErrorAction Ignore",
            "Import-Module -Name $PSScriptRoot\Sophia.psd1 -PassThru -Force",
            "Import-LocalizedData -BindingVariable Global:Localization -FileName Sophia",
            "Check", "CreateRestorePoint", "",
            "# Privacy & Telemetry", "", "DiagTrackService -Disable", "",
            "# UI and Personalization", "", "FileExtensions -Show", "TaskbarSearch -Hide", "",
            "# OneDrive", "", "OneDriveApp -Uninstall", "OneDriveSync -Disable", "",
            "# System", "", "StorageSense -Enable", "Hibernation -Disable", "",
            "# Start", "", "StartRecentApps -Hide", "StartTiles -Unpin", "",
            "# UWP", "", "CortanaApp -Uninstall", "BackgroundApps -Disable", "",
            "# Gaming", "", "XboxGameBar -Disable", "GPUScheduling -Enable", "",
            "# Scheduled", "", "CleanupTask -Register", "TempTask -Register", "",
            "# Defender & Security", "", "NetProtection -Enable", "PUAppsDetection -Enable", "",
            "# Context", "", "CastToDevice -Hide", "ShareMenu -Hide", "",
            "# Other", "", "PowerPlan -Balanced", "",
            "Refresh", "Errors"}), form.txtOutput.Text)
    End Sub

    <Fact>
    Public Sub OutputRadiobuttonsWritesASelectionFileThatOpenReadsBack()
        Dim form = Start()
        form.DefaultsToolStripMenuItem.PerformClick()
        form.tcon.SelectedTab = form.tpOutput

        form.btnOutputRb.PerformClick()

        ' For tab i, the expected section is its marker, then choices 2*i and 2*i+1 with a comma
        ' after the first; for example, tab 0 gives the privacy marker, DiagTrackService -Disable,
        ' and TailoredOffers -Disable.
        Dim sections = Enumerable.Range(0, 11).Select(Function(i) Markers(i) & vbCrLf & DefaultChoices(2 * i) & "," & vbCrLf & DefaultChoices(2 * i + 1))
        ' Sections are joined with CRLF, and the closing marker comes last with no line break
        ' after it.
        Assert.Equal(String.Join(vbCrLf, sections) & vbCrLf & "<#end#>", form.txtOutput.Text)
        Dim selection = Path.Combine(Folder, "choice.txt")
        File.WriteAllText(selection, form.txtOutput.Text)
        ' Clearing first proves that the checks seen afterwards come from the file.
        form.ClearAllToolStripMenuItem.PerformClick()
        AnswerFile(selection)
        form.OpenToolStripMenuItem.PerformClick()
        Assert.Equal(DefaultChoices, Checked(form))
    End Sub

    <Fact>
    Public Sub SaveAsAsksForAPathAndSaveWritesThereAgain()
        Dim form = Start()
        form.tcon.SelectedTab = form.tpOutput
        Dim script = Path.Combine(Folder, "choice.ps1")
        Dim selection = Path.Combine(Folder, "choice.txt")

        ' Nothing is checked yet, so this script holds no choice lines.
        form.btnOutput.PerformClick()
        AnswerFile(script)
        ' Save As takes its path from the file dialog answered just above.
        form.btnSaveAs.PerformClick()
        Assert.Equal(form.txtOutput.Text, File.ReadAllText(script))
        form.DefaultsToolStripMenuItem.PerformClick()
        form.btnOutput.PerformClick()
        ' Save asks for no path and rewrites the file that Save As chose, this time with the
        ' default choices.
        form.btnSave.PerformClick()
        Assert.Equal(form.txtOutput.Text, File.ReadAllText(script))
        Assert.Equal("Saved PowerShell file " & script, form.tssl.Text)

        form.btnOutputRb.PerformClick()
        AnswerFile(selection)
        ' The selection file has its own Save As and its own remembered path, separate from the
        ' script's.
        form.btnSaveAsRb.PerformClick()
        Assert.Equal(form.txtOutput.Text, File.ReadAllText(selection))
        form.ClearAllToolStripMenuItem.PerformClick()
        form.btnOutputRb.PerformClick()
        ' This writes the cleared selection to the selection path, not over the script.
        form.btnSaveRb.PerformClick()
        Assert.Equal(form.txtOutput.Text, File.ReadAllText(selection))
        ' The script still holds the defaults, so saving the selection left it untouched.
        Assert.Contains("DiagTrackService -Disable", File.ReadAllText(script))
        ' Only the two chosen files were written.
        Assert.Equal(2, Directory.GetFiles(Folder, "choice.*").Length)
    End Sub
End Class
