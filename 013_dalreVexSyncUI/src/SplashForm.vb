''' <summary>
''' The splash screen the application framework shows while MyApplication_Startup runs.
''' </summary>
Public NotInheritable Class SplashForm

    Private Sub SplashForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TitleLabel.Text = My.Application.Info.Title
        VersionLabel.Text = String.Format([Shared].My.Resources.Main.Version, My.Application.Info.Version.ToString)
    End Sub

End Class
