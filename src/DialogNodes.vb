Imports PeltaTra.ModelAndAnalysis

''' <summary>
''' Positions X and Y of every node, shown and entered in the model's coordinate units and
''' decimals. Add appends a node at (0, 0) and Delete removes the current row's node (with its
''' members, after RemoveNode asks); both act on the model at once, as they renumber nodes and
''' members. OK writes the coordinates the user changed and records the change; Cancel puts back
''' the model as it was when the dialog opened.
''' </summary>
Public Class DialogNodes

    Private _saved As ModelStructure

    Friend Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        _saved = DeepCopy(Model)
        ColumnX.HeaderText &= TextHelpers.WrapIfNotEmpty(Model.Units.Coordinates)
        ColumnY.HeaderText &= TextHelpers.WrapIfNotEmpty(Model.Units.Coordinates)
        For N As Long = 1 To Model.NodeCount()
            AddRow(Model.Node(N - 1).X.GivenValue, Model.Node(N - 1).Y.GivenValue)
        Next N
        ' SelectedNode carries the 1-based node picked on the canvas; 0 preselects nothing. It is
        ' reset so the next opening does not reselect the same node.
        If TrussSession.SelectedNode > 0 AndAlso TrussSession.SelectedNode <= Model.NodeCount() Then
            Grid.ClearSelection()
            Grid.CurrentCell = Grid.Item(0, CInt(TrussSession.SelectedNode - 1))
        End If
        TrussSession.SelectedNode = 0
    End Sub

    Private Sub AddRow(ByVal X As Double, ByVal Y As Double)
        Dim R As Integer = Grid.Rows.Add(MathUtils.FormatFixed(X, Model.Decimals.Coordinates), MathUtils.FormatFixed(Y, Model.Decimals.Coordinates))
        Grid.Rows(R).HeaderCell.Value = NodeLabel(R + 1)
        ' The shown text is kept in Tag: only cells whose text changes are read back, so an
        ' untouched value keeps its full precision.
        Grid.Item(0, R).Tag = Grid.Item(0, R).Value
        Grid.Item(1, R).Tag = Grid.Item(1, R).Value
    End Sub

    Friend Sub AddButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddButton.Click
        Model.AddNode(0, 0)
        AddRow(0, 0)
    End Sub

    Friend Sub DeleteButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteButton.Click
        If Grid.CurrentCell Is Nothing Then Exit Sub
        Dim R As Integer = Grid.CurrentCell.RowIndex
        Dim Count As Long = Model.NodeCount()
        ' RemoveNode asks before it removes the members at the node; Cancel there keeps both.
        Model.RemoveNode(R + 1, True)
        If Model.NodeCount() < Count Then
            Grid.Rows.RemoveAt(R)
            For i As Integer = R To Grid.Rows.Count - 1
                Grid.Rows(i).HeaderCell.Value = NodeLabel(i + 1)
            Next i
        End If
    End Sub

    Friend Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        If ViewHelpers.RejectInvalidEdits(Grid, 0, 1, LblStatus, "node") Then Exit Sub
        For R As Integer = 0 To Grid.Rows.Count - 1
            If ViewHelpers.IsCellEdited(Grid, R, 0) Then Model.Node(R).X.GivenValue = Val(Grid.Item(0, R).Value)
            If ViewHelpers.IsCellEdited(Grid, R, 1) Then Model.Node(R).Y.GivenValue = Val(Grid.Item(1, R).Value)
        Next R
        ViewHelpers.RecordModelChange()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Friend Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        If _saved IsNot Nothing Then Model = _saved
        Me.Close()
    End Sub

    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing by the title bar is a Cancel too.
        If Me.DialogResult <> DialogResult.OK AndAlso _saved IsNot Nothing Then Model = _saved
    End Sub

    Private Sub OnFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' The default instance is disposed, so the next opening reloads the current model.
        Me.Dispose()
    End Sub

End Class
