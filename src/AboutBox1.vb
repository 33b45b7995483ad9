''' <summary>
''' Sets the about dialog's caption, title, version label and close button text from the application
''' info and the _LANGDATA lookup when it loads, and closes on click.
''' </summary>
Public Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = _LANGDATA("ABOUTPROG")
        Label_title.Text = My.Application.Info.Title
        Label_version.Text = _LANGDATA("VERSION") & " " & My.Application.Info.Version.ToString
        Button_close.Text = _LANGDATA("CLOSE")
    End Sub

    Private Sub Button_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_close.Click
        Me.Close()
    End Sub
End Class
