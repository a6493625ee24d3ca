Imports System.IO

Public Class ReadEditForm

    ''' <summary>
    ''' Read when the form is constructed, so MainForm.functionNameReadEdit must be set first.
    ''' </summary>
    Dim functionName As String = MainForm.functionNameReadEdit
    Dim functionholder As String = ""
    Dim topSophia As String = ""
    Dim bottomSophia As String = ""

    Private Sub ReadEditForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'When the form loads, read the required function from file
        Me.Text = "Read or Edit: " & MainForm.functionNameReadEdit 'Set title of readform
        txtBox.Text = loadFunctionScript()
        txtBox.ReadOnly = True 'Enable readonly / read mode
        rettsl.Text = "Read Mode"
    End Sub


    Public Function loadFunctionScript()
        'Grab function from Sophia
        Dim filepath As String
        ' Resolved against the current working directory.
        filepath = ".\Sophia.psm1"
        If CheckFileExists(filepath) Then
            Dim reader As StreamReader = New StreamReader(filepath)
            Dim completestring As String = reader.ReadToEnd()
            reader.Close()

            If completestring.IndexOf(functionName) = -1 Then
                MsgBox(functionName & " does not exist in " & filepath & "!")
                Return ""
            End If
            Dim nextfunction As Integer = completestring.IndexOf("function", completestring.IndexOf(functionName) + 1)
            If nextfunction = -1 Then nextfunction = completestring.Length - 1

            ' Requires functionName to follow a "<#"; everything before that marker is kept
            ' untouched.
            topSophia = completestring.Substring(0, completestring.LastIndexOf("<#", completestring.IndexOf(functionName)))
            ' The function text runs from the "<#" help block before the name to the last "}"
            ' before the next "function", or the file's last "}" for the last function. Length
            ' end-start+1 keeps that brace, e.g. start 100, brace 250 gives 151 characters.
            functionholder = completestring.Substring(completestring.LastIndexOf("<#", completestring.IndexOf(functionName)), completestring.LastIndexOf("}", nextfunction) - (completestring.LastIndexOf("<#", completestring.IndexOf(functionName)) - 1))
            bottomSophia = completestring.Substring(completestring.LastIndexOf("}", nextfunction))
            ' The brace is already the last character of functionholder, so dropping it keeps top
            ' + function + bottom equal to the file.
            bottomSophia = bottomSophia.Substring(1) 'cut out the seperator }
            Return functionholder
        Else
            MsgBox(filepath & " file does not exist!")
        End If
    End Function

    Public Function CheckFileExists(ByVal strFileName As String)
        Dim strDir As String

        strDir = Dir(strFileName)
        If strDir = "" Then CheckFileExists = False Else CheckFileExists = True
    End Function

    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        txtBox.ReadOnly = True 'Enable readonly / read mode
        rettsl.Text = "Read Mode"
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        txtBox.ReadOnly = False 'Enable write / edit mode
        rettsl.Text = "Edit Mode"
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim filepath As String
        Dim writeholder As String = ""
        Dim txtwrite As StreamWriter
        filepath = ".\Sophia.psm1"
        ' Without a loaded function there is no rest of the module to write back around it.
        If functionholder = "" Then Return

        txtwrite = New StreamWriter(filepath)

        ' Keep the split order: top, edited function, bottom.
        writeholder += topSophia
        writeholder += txtBox.Text
        writeholder += bottomSophia

        txtwrite.Write(writeholder)
        txtwrite.Close()

        rettsl.Text = "Saved Sophia.psm1"
    End Sub
End Class
