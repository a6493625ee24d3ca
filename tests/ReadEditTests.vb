''' <summary>
''' Job 11: an option's edit button shows its function of .\Sophia.psm1, which Edit and Save change.
''' </summary>
Public Class ReadEditTests
    Inherits FormTest

    ''' <summary>
    ''' This is the first option's function exactly as the module holds it: a comment block with
    ''' synopsis and examples, then the function with two switches; the dialog must show exactly
    ''' this text, and Save must replace exactly it.
    ''' </summary>
    Const DiagTrackService As String = "<#" & vbCrLf & vbTab & ".SYNOPSIS" & vbCrLf &
        vbTab & "The connected user experiences and telemetry service" & vbCrLf & vbCrLf &
        vbTab & ".EXAMPLE" & vbCrLf & vbTab & "DiagTrackService -Disable" & vbCrLf & vbTab & "DiagTrackService -Enable" & vbCrLf &
        "#>" & vbCrLf & "function DiagTrackService" & vbCrLf & "{" & vbCrLf &
        vbTab & "param" & vbCrLf & vbTab & "(" & vbCrLf & vbTab & vbTab & "[switch]" & vbCrLf & vbTab & vbTab & "$Disable," & vbCrLf &
        vbTab & vbTab & "[switch]" & vbCrLf & vbTab & vbTab & "$Enable" & vbCrLf & vbTab & ")" & vbCrLf & vbCrLf &
        vbTab & "Write-Output ""DiagTrackService -$($PSBoundParameters.Keys)""" & vbCrLf & "}"

    ''' <summary>
    ''' Clicks the edit button of the first option and answers the dialog.
    ''' </summary>
    Private Sub ReadEdit(form As MainForm, answer As Action(Of ReadEditForm))
        Answers.Enqueue(Sub(dialog)
                            answer(dialog)
                            ' Closing the dialog after the answer means the timer never has to
                            ' close it and record it in LeftOpen.
                            dialog.Close()
                        End Sub)
        ' The first button on tab 0 is the edit button of the DiagTrackService option.
        Descendants(form.tcon.TabPages(0)).OfType(Of Button)().First().PerformClick()
    End Sub

    <Fact>
    Public Sub EditButtonShowsItsFunctionAndSaveChangesOnlyThatFunction()
        ' The module is copied before Start so that it sits in the working folder the program
        ' reads from.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Sophia.psm1"), Path.Combine(Folder, "Sophia.psm1"))
        Dim form = Start()
        Dim original = File.ReadAllText("Sophia.psm1")
        Dim changed = DiagTrackService.Replace("Write-Output", "Write-Host")
        Dim title = "", shown = "", readOnlyAtFirst = False, readOnlyInEdit = True

        ReadEdit(form, Sub(dialog)
                           title = dialog.Text
                           shown = dialog.txtBox.Text
                           readOnlyAtFirst = dialog.txtBox.ReadOnly
                           ' Edit makes the box writable; until then it is read-only.
                           dialog.btnEdit.PerformClick()
                           readOnlyInEdit = dialog.txtBox.ReadOnly
                           dialog.txtBox.Text = changed
                           dialog.btnSave.PerformClick()
                       End Sub)

        Assert.Equal("Read or Edit: function DiagTrackService", title)
        Assert.Equal(DiagTrackService, shown)
        Assert.True(readOnlyAtFirst)
        Assert.False(readOnlyInEdit)
        ' Only the function's text changes, and the rest of the module stays exactly as it was.
        Assert.Equal(original.Replace(DiagTrackService, changed), File.ReadAllText("Sophia.psm1"))
        ' Reopening shows the saved text, so the dialog reads the module again each time it opens.
        ReadEdit(form, Sub(dialog) shown = dialog.txtBox.Text)
        Assert.Equal(changed, shown)
    End Sub

    <Fact>
    Public Sub TheLastFunctionIsShownAndSavedAndAFunctionNotThereLeavesTheModuleAsItWas()
        ' Here the function is the module's last, followed by nothing but a line break, to check
        ' that a function running to the end of the file is still found and saved.
        Dim lastOnly = "# Sophia" & vbCrLf & vbCrLf & DiagTrackService & vbCrLf
        File.WriteAllText(Path.Combine(Folder, "Sophia.psm1"), lastOnly)
        Dim form = Start()
        Dim changed = DiagTrackService.Replace("Write-Output", "Write-Host")
        Dim shown = ""
        Dim editAndSave = Sub(dialog As ReadEditForm)
                              shown = dialog.txtBox.Text
                              dialog.btnEdit.PerformClick()
                              dialog.txtBox.Text = changed
                              dialog.btnSave.PerformClick()
                          End Sub

        ReadEdit(form, editAndSave)
        Assert.Equal(DiagTrackService, shown)
        Assert.Equal(lastOnly.Replace(DiagTrackService, changed), File.ReadAllText("Sophia.psm1"))

        ' Renaming the header removes function DiagTrackService while keeping the comment block
        ' and body.
        Dim without = lastOnly.Replace("function DiagTrackService", "function Check")
        File.WriteAllText("Sophia.psm1", without)
        ReadEdit(form, editAndSave)
        ' The missing function is reported once, naming both the function and the module.
        Assert.Equal({"function DiagTrackService does not exist in .\Sophia.psm1!"}, Messages)
        ' Clicking Save after that report leaves the module unchanged.
        Assert.Equal(without, File.ReadAllText("Sophia.psm1"))
    End Sub

    <Fact>
    Public Sub WithoutAModuleTheDialogSaysSo()
        Dim form = Start()

        ReadEdit(form, Sub(dialog)
                       End Sub)

        ' A missing module is reported in a message that names it.
        Assert.Equal({".\Sophia.psm1 file does not exist!"}, Messages)
    End Sub
End Class
