Public NotInheritable Class SplashScreen1

    ' Shown before the language is loaded: title and version only, no _LANGDATA.
    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label_title.Text = My.Application.Info.Title
        Label_version.Text = My.Application.Info.Version.ToString
    End Sub
End Class
