Imports PeltaTra.ModelAndAnalysis

''' <summary>
''' Nodal loads FX and FY of every node, shown and entered in the model's force units and
''' decimals. OK writes the rows the user changed (SetNodalLoad, or ClearNodalLoad when both are
''' 0) and records the change; Cancel leaves the model as it was.
''' </summary>
Public Class DialogNodeLoads

    Friend Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ColumnFX.HeaderText &= TextHelpers.WrapIfNotEmpty(Model.Units.Force)
        ColumnFY.HeaderText &= TextHelpers.WrapIfNotEmpty(Model.Units.Force)
        For N As Long = 1 To Model.NodeCount()
            Dim R As Integer = Grid.Rows.Add(MathUtils.FormatFixed(Model.NodalLoad(N - 1).FX.GivenValue, Model.Decimals.Force),
                                             MathUtils.FormatFixed(Model.NodalLoad(N - 1).FY.GivenValue, Model.Decimals.Force))
            Grid.Rows(R).HeaderCell.Value = NodeLabel(N)
            ' The shown text is kept in Tag: only cells whose text changes are read back, so an
            ' untouched value keeps its full precision.
            Grid.Item(0, R).Tag = Grid.Item(0, R).Value
            Grid.Item(1, R).Tag = Grid.Item(1, R).Value
        Next N
        ' SelectedNode carries the 1-based node picked on the canvas; 0 preselects nothing. It is
        ' reset so the next opening does not reselect the same node.
        If TrussSession.SelectedNode > 0 AndAlso TrussSession.SelectedNode <= Model.NodeCount() Then
            Grid.ClearSelection()
            Grid.CurrentCell = Grid.Item(0, CInt(TrussSession.SelectedNode - 1))
        End If
        TrussSession.SelectedNode = 0
    End Sub

    Friend Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        If ViewHelpers.RejectInvalidEdits(Grid, 0, 1, LblStatus, "node") Then Exit Sub
        For R As Integer = 0 To Grid.Rows.Count - 1
            If ViewHelpers.IsCellEdited(Grid, R, 0) OrElse ViewHelpers.IsCellEdited(Grid, R, 1) Then
                Dim FX As Double = Model.NodalLoad(R).FX.GivenValue
                Dim FY As Double = Model.NodalLoad(R).FY.GivenValue
                If ViewHelpers.IsCellEdited(Grid, R, 0) Then FX = Val(Grid.Item(0, R).Value)
                If ViewHelpers.IsCellEdited(Grid, R, 1) Then FY = Val(Grid.Item(1, R).Value)
                If FX = 0 AndAlso FY = 0 Then
                    Model.ClearNodalLoad(R + 1)
                Else
                    Model.SetNodalLoad(R + 1, FX, FY)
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
