Imports PeltaTra.ModelAndAnalysis

''' <summary>
''' Supports of every node: fixed in X, fixed in Y (Constraint) and the lumped spring stiffness
''' KX, KY (Spring), shown and entered in the model's stiffness units and decimals. OK writes the
''' rows and records the change; Cancel leaves the model as it was.
''' </summary>
Public Class DialogSupports

    Friend Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ColumnKX.HeaderText &= TextHelpers.WrapIfNotEmpty(Model.Units.Stiffness)
        ColumnKY.HeaderText &= TextHelpers.WrapIfNotEmpty(Model.Units.Stiffness)
        For N As Long = 1 To Model.NodeCount()
            Dim R As Integer = Grid.Rows.Add(Model.Constraint(N - 1).DXCon, Model.Constraint(N - 1).DYCon,
                                             MathUtils.FormatFixed(Model.Spring(N - 1).KXStif.GivenValue, Model.Decimals.Stiffness),
                                             MathUtils.FormatFixed(Model.Spring(N - 1).KYStif.GivenValue, Model.Decimals.Stiffness))
            Grid.Rows(R).HeaderCell.Value = NodeLabel(N)
            ' The shown text is kept in Tag: only stiffnesses whose text changes are read back,
            ' so an untouched value keeps its full precision.
            Grid.Item(2, R).Tag = Grid.Item(2, R).Value
            Grid.Item(3, R).Tag = Grid.Item(3, R).Value
        Next N
    End Sub

    Friend Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        If ViewHelpers.RejectInvalidEdits(Grid, 2, 3, LblStatus, "node") Then Exit Sub
        For R As Integer = 0 To Grid.Rows.Count - 1
            Model.Constraint(R).DXCon = CBool(Grid.Item(0, R).Value)
            Model.Constraint(R).DYCon = CBool(Grid.Item(1, R).Value)
            If ViewHelpers.IsCellEdited(Grid, R, 2) Then Model.Spring(R).KXStif.GivenValue = Val(Grid.Item(2, R).Value)
            If ViewHelpers.IsCellEdited(Grid, R, 3) Then Model.Spring(R).KYStif.GivenValue = Val(Grid.Item(3, R).Value)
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
