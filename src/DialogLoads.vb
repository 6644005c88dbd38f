Imports PeltaTra.ModelAndAnalysis

''' <summary>
''' The model's base acceleration X and Y, shown and entered in its acceleration units and
''' decimals; every member carries density times area times it as a load per unit length. OK
''' writes the changed values and records the change; Cancel leaves the model as it was.
''' </summary>
Public Class DialogLoads

    Friend Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LblAccelerationX.Text &= TextHelpers.WrapIfNotEmpty(Model.Units.Acceleration)
        LblAccelerationY.Text &= TextHelpers.WrapIfNotEmpty(Model.Units.Acceleration)
        TxtAccelerationX.Text = MathUtils.FormatFixed(Model.AccelerationX.GivenValue, Model.Decimals.Acceleration)
        TxtAccelerationY.Text = MathUtils.FormatFixed(Model.AccelerationY.GivenValue, Model.Decimals.Acceleration)
        ' The shown text is kept in Tag: only a value whose text changes is read back, so an
        ' untouched value keeps its full precision.
        TxtAccelerationX.Tag = TxtAccelerationX.Text
        TxtAccelerationY.Tag = TxtAccelerationY.Text
    End Sub

    Friend Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        For Each Box As TextBox In {TxtAccelerationX, TxtAccelerationY}
            If Box.Text <> CStr(Box.Tag) AndAlso Not TextHelpers.IsNumber(Box.Text) Then
                ViewHelpers.ShowStatusMessage(LblStatus, "invalid number", ViewHelpers.HighlightLevel.Error, 4)
                Box.Focus()
                Exit Sub
            End If
        Next Box
        If TxtAccelerationX.Text <> CStr(TxtAccelerationX.Tag) Then Model.AccelerationX.GivenValue = Val(TxtAccelerationX.Text)
        If TxtAccelerationY.Text <> CStr(TxtAccelerationY.Tag) Then Model.AccelerationY.GivenValue = Val(TxtAccelerationY.Text)
        ViewHelpers.RecordModelChange()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Friend Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OnFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' The default instance is disposed, so the next opening reloads the current model.
        Me.Dispose()
    End Sub

End Class
