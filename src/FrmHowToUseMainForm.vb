''' <summary>
''' A short text on how to define materials and sections and draw members, offered while
''' drawing when the model has no section.
''' </summary>
Public Class FrmHowToUseMainForm

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub

    Private Sub OnFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

End Class
