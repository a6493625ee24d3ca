<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts MainForm as the program's start picks it, in a working folder of the test's own, and
''' answers from a timer the dialogs that it opens.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Texts of the message boxes shown; each is closed at once.
    ''' </summary>
    Protected ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' What to do with the next other dialogs, in turn. A dialog left open is closed.
    ''' </summary>
    Protected ReadOnly Answers As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' Titles of the dialogs still open two seconds after their answer, which were then closed.
    ''' </summary>
    Protected ReadOnly LeftOpen As New List(Of String)
    Private ReadOnly DialogTimer As New Timer With {.Interval = 100}
    Private handled As Form
    Private ticksOpen As Integer

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        AddHandler DialogTimer.Tick, AddressOf AnswerDialog
        DialogTimer.Start()
    End Sub

    ''' <summary>
    ''' Copies the shipped files named into the working folder, then starts the program there.
    ''' </summary>
    Protected Function Start(ParamArray files As String()) As MainForm
        For Each name In If(files.Length = 0, {"data.txt", "default.txt", "tooltip.txt"}, files)
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), Path.Combine(Folder, name))
        Next
        Environment.CurrentDirectory = Folder
        Global.Windows10Debloat.My.MyProject.Forms.MainForm = Nothing
        Dim startup As New Global.Windows10Debloat.My.MyApplication()
        startup.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(startup, Nothing)
        Start = startup.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(startup)
        Start.Show()
    End Function

    Private Sub AnswerDialog(sender As Object, e As EventArgs)
        Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault()
        If top Is Nothing OrElse TypeOf top Is MainForm Then Return
        If top Is handled Then
            ticksOpen += 1
            If ticksOpen = 20 Then
                LeftOpen.Add(top.Text)
                top.Close()
            End If
            Return
        End If
        handled = top
        ticksOpen = 0
        Dim text = top.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If text IsNot Nothing Then
            Messages.Add(text.GetValue(top))
            top.Close()
        ElseIf Answers.Count > 0 Then
            top.BeginInvoke(Answers.Dequeue(), top)
        End If
    End Sub

    ''' <summary>
    ''' Answers the next file dialog with the path given, as a user types it and clicks Open or Save.
    ''' </summary>
    Protected Sub AnswerFile(fileName As String)
        ' Mono's save dialog refuses to save while the folder it opened in, the desktop, is missing.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        Answers.Enqueue(Sub(dialog)
                            Descendants(dialog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                            Descendants(dialog).OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                        End Sub)
    End Sub

    Protected Shared Function Descendants(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    ''' <summary>
    ''' The radio buttons of option tab index, row by row, each row's None last.
    ''' </summary>
    Protected Shared Function Options(form As MainForm, index As Integer) As List(Of RadioButton)
        Return Descendants(form.tcon.TabPages(index)).OfType(Of RadioButton)().ToList()
    End Function

    ''' <summary>
    ''' The texts of the checked radio buttons of all eleven option tabs, in tab and row order.
    ''' </summary>
    Protected Shared Function Checked(form As MainForm) As List(Of String)
        Return Enumerable.Range(0, 11).SelectMany(Function(i) Options(form, i)).Where(Function(r) r.Checked).Select(Function(r) r.Text).ToList()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        DialogTimer.Dispose()
        Global.Windows10Debloat.My.MyProject.Forms.MainForm = Nothing
        Directory.Delete(Folder, True)
    End Sub
End Class
