''' <summary>
''' The start-up splash screen: the application title and version while the main window loads.
''' </summary>
Public NotInheritable Class Splash

    Private Sub Splash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ApplicationTitle.Text = My.Application.Info.Title
        Version.Text = My.Application.Info.Version.ToString()
    End Sub

End Class
