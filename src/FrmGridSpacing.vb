''' <summary>
''' The drawing grid size and the snap size settings, in the model's coordinate units. OK
''' accepts values from 0.00001 to 100000, the limits of the options tab, stores them, shows them
''' on that tab and redraws; Cancel keeps the settings.
''' </summary>
Public Class FrmGridSpacing

    Friend Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LblGridSize.Text &= TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Coordinates)
        LblSnapSize.Text &= TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Coordinates)
        TxtGridSize.Text = SettingsAccess.GetSettings().DrawGeneral_GridSize
        TxtSnapSize.Text = SettingsAccess.GetSettings().DrawGeneral_SnapSize
    End Sub

    Friend Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        For Each Box As TextBox In {TxtGridSize, TxtSnapSize}
            If Not IsNumeric(Box.Text) OrElse Val(Box.Text) < 0.00001 Then
                ViewHelpers.ShowStatusMessage(LblStatus, "Valid values are larger than " & 0.00001, ViewHelpers.HighlightLevel.Error, 4)
                Box.Focus()
                Exit Sub
            ElseIf Val(Box.Text) > 100000.0 Then
                ViewHelpers.ShowStatusMessage(LblStatus, "Valid values are lower than " & 100000.0, ViewHelpers.HighlightLevel.Error, 4)
                Box.Focus()
                Exit Sub
            End If
        Next Box
        SettingsAccess.GetSettings().DrawGeneral_GridSize = CStr(Val(TxtGridSize.Text))
        SettingsAccess.GetSettings().DrawGeneral_SnapSize = CStr(Val(TxtSnapSize.Text))
        My.Forms.FrmMain.ApplySettingsToControls(1)
        ModelRenderer.PaintToPictureBox(My.Forms.FrmMain.PictureBox1, TrussSession.CurrentInput, TrussSession.Display)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Friend Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OnFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

End Class
