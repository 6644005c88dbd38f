''' <summary>
''' Closes the message boxes and dialogs that the code under test opens, so that a test runs
''' through them as a user pressing Escape would. Each closed dialog's text is kept. Given a file
''' name, it types that name into the file dialogs instead and accepts them.
''' </summary>
Public NotInheritable Class ModalDialogs
    Implements IDisposable

    Private ReadOnly _timer As New Timer With {.Interval = 100}
    Private ReadOnly _fileName As String
    Public ReadOnly Texts As New List(Of String)

    Public Sub New(Optional fileName As String = Nothing)
        _fileName = fileName
        If fileName IsNot Nothing Then PrepareFileDialogs()
        AddHandler _timer.Tick, AddressOf CloseModal
        _timer.Start()
    End Sub

    Private Sub CloseModal(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal Then
                Dim name = If(_fileName Is Nothing, Nothing, Descendants(f).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown))
                If name IsNot Nothing AndAlso f.AcceptButton IsNot Nothing Then
                    ' Clicked after the tick returns, so that a later tick can close a message
                    ' box the file dialog shows meanwhile.
                    name.Text = _fileName
                    f.BeginInvoke(New MethodInvoker(AddressOf f.AcceptButton.PerformClick))
                Else
                    Texts.Add(f.Text & "|" & String.Join("|", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                    f.Close()
                End If
            End If
        Next
    End Sub

    Private Shared Function Descendants(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Descendants(x)))
    End Function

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
