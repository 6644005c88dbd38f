Imports System.IO
Imports System.Net

''' <summary>
''' Downloads the file at an address into the user's Downloads folder, showing the progress and
''' then where the file was stored, or why it was not.
''' </summary>
Public NotInheritable Class DownloadForm
    ''' <summary>
    ''' WithEvents lets the Handles clauses below receive the client's progress and completion
    ''' events; because the download starts from the form's thread, they arrive there and can update
    ''' controls directly.
    ''' </summary>
    Private WithEvents _client As New WebClient()
    Private ReadOnly _url As String
    Friend ReadOnly TargetPath As String

    Public Sub New(ByVal url As String, ByVal text As String)
        InitializeComponent()
        _url = url
        Me.Text = TrussSession.ProgramTitle
        MessageLabel.Text = text
        ' The target is the Downloads folder under the user profile joined with the last segment
        ' of the address; an address ending in a slash yields an empty name, so "download" is used
        ' instead.
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads")
        Dim name As String = Path.GetFileName(url)
        If name = String.Empty Then name = "download"
        TargetPath = Path.Combine(folder, name)
    End Sub

    Private Sub DownloadForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        StatusLabel.Text = _url
        Try
            ' CreateDirectory does nothing if the folder exists; any failure here is shown on the
            ' status line rather than thrown, and the form stays open.
            Directory.CreateDirectory(Path.GetDirectoryName(TargetPath))
            _client.DownloadFileAsync(New Uri(_url), TargetPath)
        Catch ex As Exception
            StatusLabel.Text = "Download failed: " & ex.Message
        End Try
    End Sub

    Private Sub OnProgress(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) Handles _client.DownloadProgressChanged
        ' The percentage is clamped to 0..100 because setting Value outside the bar's range
        ' throws.
        DownloadProgress.Value = Math.Max(0, Math.Min(100, e.ProgressPercentage))
    End Sub

    Private Sub OnCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles _client.DownloadFileCompleted
        If e.Cancelled Then
            StatusLabel.Text = "Download cancelled."
        ElseIf e.Error IsNot Nothing Then
            StatusLabel.Text = "Download failed: " & e.Error.Message
        Else
            ' The bar is filled here so a finished download always shows it complete.
            DownloadProgress.Value = 100
            StatusLabel.Text = "Saved to " & TargetPath
        End If
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseButton.Click
        ' CancelAsync stops a running transfer; with none running it has no effect.
        _client.CancelAsync()
        Close()
    End Sub
End Class
