''' <summary>
''' Closes the about dialog when its OK button is clicked.
''' </summary>
Public Class aboutForm

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
