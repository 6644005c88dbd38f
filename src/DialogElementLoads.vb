Imports PeltaTra.ModelAndAnalysis

''' <summary>
''' Distributed loads qX and qY of every member (force per unit length of the member, in global
''' axes), shown and entered in the model's units and decimals. OK writes the rows the user
''' changed (SetElementalLoad, or ClearElementalLoad when both are 0) and records the change;
''' Cancel leaves the model as it was.
''' </summary>
Public Class DialogElementLoads

    Friend Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ColumnQX.HeaderText &= TextHelpers.WrapIfNotEmpty(Model.Units.DistributedLoad)
        ColumnQY.HeaderText &= TextHelpers.WrapIfNotEmpty(Model.Units.DistributedLoad)
        For El As Long = 1 To Model.NumELEMENTS
            Dim R As Integer = Grid.Rows.Add(MathUtils.FormatFixed(Model.ElementalLoad(El - 1).ForceX.GivenValue, Model.Decimals.DistributedLoad),
                                             MathUtils.FormatFixed(Model.ElementalLoad(El - 1).ForceY.GivenValue, Model.Decimals.DistributedLoad))
            Grid.Rows(R).HeaderCell.Value = ElementLabel(El)
            ' The shown text is kept in Tag: only cells whose text changes are read back, so an
            ' untouched value keeps its full precision.
            Grid.Item(0, R).Tag = Grid.Item(0, R).Value
            Grid.Item(1, R).Tag = Grid.Item(1, R).Value
        Next El
        ' SelectedMember carries the 1-based member picked on the canvas; 0 preselects nothing. It
        ' is reset so the next opening does not reselect the same member.
        If TrussSession.SelectedMember > 0 AndAlso TrussSession.SelectedMember <= Model.NumELEMENTS Then
            Grid.ClearSelection()
            Grid.CurrentCell = Grid.Item(0, CInt(TrussSession.SelectedMember - 1))
        End If
        TrussSession.SelectedMember = 0
    End Sub

    Friend Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        If ViewHelpers.RejectInvalidEdits(Grid, 0, 1, LblStatus, "member") Then Exit Sub
        For R As Integer = 0 To Grid.Rows.Count - 1
            If ViewHelpers.IsCellEdited(Grid, R, 0) OrElse ViewHelpers.IsCellEdited(Grid, R, 1) Then
                Dim QX As Double = Model.ElementalLoad(R).ForceX.GivenValue
                Dim QY As Double = Model.ElementalLoad(R).ForceY.GivenValue
                If ViewHelpers.IsCellEdited(Grid, R, 0) Then QX = Val(Grid.Item(0, R).Value)
                If ViewHelpers.IsCellEdited(Grid, R, 1) Then QY = Val(Grid.Item(1, R).Value)
                If QX = 0 AndAlso QY = 0 Then
                    Model.ClearElementalLoad(R + 1)
                Else
                    Model.SetElementalLoad(R + 1, QX, QY)
                End If
            End If
        Next R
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
