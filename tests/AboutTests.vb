''' <summary>
''' Job 10: the About menu.
''' </summary>
Public Class AboutTests
    Inherits FormTest

    <Fact>
    Public Sub AboutShowsNameAndMakerAndItsButtonClosesIt()
        Dim form = Start()
        Dim texts As String() = Nothing
        ' The answer is queued before the click, because the assertions below need it to have run
        ' by the time the click returns.
        Answers.Enqueue(Sub(dialog)
                            texts = Descendants(dialog).Select(Function(c) c.Text).ToArray()
                            DirectCast(dialog, aboutForm).btnOK.PerformClick()
                        End Sub)

        form.AboutToolStripMenuItem.PerformClick()

        ' Descendants yields controls depth first in Controls order, which puts OK first here.
        Assert.Equal({"OK", "by VallaLia.com", "Windows 10 Debloat"}, texts)
        ' Empty means the dialog closed before the timer's twenty ticks ran out.
        Assert.Empty(LeftOpen)
    End Sub
End Class
