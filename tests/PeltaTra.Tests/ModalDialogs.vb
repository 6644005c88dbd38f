''' <summary>
''' Closes the message boxes and dialogs that the code under test opens, so that a test runs
''' through them as a user pressing Escape would. Each closed dialog's text is kept.
''' </summary>
Public NotInheritable Class ModalDialogs
    Implements IDisposable

    Private ReadOnly _timer As New Timer With {.Interval = 100}
    Public ReadOnly Texts As New List(Of String)

    Public Sub New()
        AddHandler _timer.Tick, AddressOf CloseModal
        _timer.Start()
    End Sub

    Private Sub CloseModal(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal Then
                Texts.Add(f.Text & "|" & String.Join("|", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mono's file dialog falls back to the desktop folder when the folder it remembers is gone,
    ''' and refuses every file while that folder does not exist either.
    ''' </summary>
    Public Shared Sub PrepareFileDialogs()
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub

End Class
