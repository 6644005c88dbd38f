' Lets the user edit the truss members in a grid with ten columns. Columns 0 to 3 (material,
' section, node I, node J) are editable, and columns 4 to 9 are computed: length, angle, volume,
' mass, yield force and buckling force. OnCellBeginEdit saves the old value and OnCellValidating
' rejects bad node entries. OnCellValueChanged writes the accepted edit into Model.Element,
' recomputes the derived columns, repaints the main form's picture and records a model change.
' OnAddElementClick validates the two node text boxes, calls Model.AddElement and builds a
' matching row with the same calculations. The shared _loading flag is raised while code writes
' cells, so those writes are not treated as user edits.
Imports PeltaTra.ModelAndAnalysis

Partial Public Class FrmElements
    Inherits Form

    ''' <summary>
    ''' Appends a unit suffix to the headers of columns 4 to 9 and sets the offset unit labels.
    ''' Because it uses &amp;= rather than assignment, each call adds another suffix, so it must run
    ''' only once per grid; OnFormLoad calls it once, after LoadElementsGrid.
    ''' </summary>
    Private Sub SetColumnHeaderUnits()
        Dim Col As DataGridViewColumn

        'Coloca os Cabeçalhos da Tabela
        LblOffsetXUnit.Text = Model.Units.Coordinates
        LblOffsetYUnit.Text = Model.Units.Coordinates
        With DataGridView1
            'LENGTH - COMPRIMENTO
            Col = .Columns(4)
            Col.HeaderText &= TextHelpers.WrapIfNotEmpty(Model.Units.Length1)
            'ANGLE - ÂNGULO
            Col = .Columns(5)
            Col.HeaderText &= TextHelpers.WrapIfNotEmpty(Model.Units.Angle)
            'VOLUME
            Col = .Columns(6)
            Col.HeaderText &= TextHelpers.WrapIfNotEmpty(Model.Units.Volume)
            'MASS - MASSA
            Col = .Columns(7)
            Col.HeaderText &= TextHelpers.WrapIfNotEmpty(Model.Units.Mass)
            'LOAD - Axial Load
            Col = .Columns(8)
            ' Columns 8 and 9 both hold forces (yield force and buckling load), so both take the
            ' force unit.
            Col.HeaderText &= TextHelpers.WrapIfNotEmpty(Model.Units.Force)
            'LOAD - Buckling Load
            Col = .Columns(9)
            Col.HeaderText &= TextHelpers.WrapIfNotEmpty(Model.Units.Force)
        End With

    End Sub

    ''' <summary>
    ''' LoadElementsGrid must run first, because the preselection below indexes grid rows that it
    ''' creates.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadElementsGrid()
        SetColumnHeaderUnits()
        ' SelectedMember carries the 1-based number of a member to preselect. At its default value
        ' nothing is selected and focus goes to the node J box.
        If TrussSession.SelectedMember <> Nothing Then
            Me.DataGridView1.ClearSelection()
            ' SelectedMember is 1-based and grid rows are 0-based, so member 3 selects row 2.
            ' Setting CurrentCell scrolls that row into view as well as selecting it.
            Me.DataGridView1.Rows(TrussSession.SelectedMember - 1).Selected = True
            Me.DataGridView1.CurrentCell = Me.DataGridView1.Rows(TrussSession.SelectedMember - 1).Cells(0)
            ViewHelpers.ShowStatusMessage(Label20, "Member " & CStr(TrussSession.SelectedMember) & " is selected.", ViewHelpers.HighlightLevel.Info, 4)
        Else
            Me.ActiveControl = TextBox1
        End If
        ComboBox5.SelectedIndex = 0
        ' Reset after use, so a later opening of the form does not preselect the same member
        ' again.
        TrussSession.SelectedMember = Nothing
        UpdateNavigationButtons()
    End Sub

    ''' <summary>
    ''' On close, records the model state, refreshes the navigation buttons and the main form's
    ''' toolbar items, then disposes the form.
    ''' </summary>
    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ViewHelpers.RecordModelChange()
        UpdateNavigationButtons()
        My.Forms.FrmMain.SetToolStripItems()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The Esc button also clears the main form's info panel. Unlike a normal close, it does not
    ''' record a model change.
    ''' </summary>
    Private Sub OnDisposeRequested(sender As Object, e As EventArgs) Handles BtnESC.Click
        My.Forms.FrmMain.SetToolStripItems()
        My.Forms.FrmMain.InfoPanelClear()
        Me.Dispose()
    End Sub


    'EDITAR CÉLULAS

    Private Sub OnDeleteElementsClick(sender As Object, e As EventArgs) Handles BtnDeleteElements.Click
        ' After deleting, redraws the selection highlight before recording the change, so the
        ' stored state follows the deletion.
        DeleteSelectedElements()
        DrawSelectedElements()
        ViewHelpers.RecordModelChange()
        UpdateNavigationButtons()
    End Sub

    Private Sub OnCellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        Dim rowIndex As Integer = e.RowIndex
        Dim colIndex As Integer = e.ColumnIndex
        ' Kept for OnCellValueChanged. It compares the new value with this one to skip unchanged
        ' cells and to undo a change that only switches between number and letter notation.
        _cellValueBeforeEdit = DataGridView1.Item(colIndex, rowIndex).Value
    End Sub

    ''' <summary>
    ''' Only the node columns 2 and 3 are checked here. Columns 0 and 1 are combo boxes whose values
    ''' come from their item lists. Setting e.Cancel keeps the editor open with the row error text
    ''' shown. Example with NodeCount = 5: "6" is rejected as "number&gt;5", and "2.5", "0" or "-1"
    ''' are rejected as invalid integers.
    ''' </summary>
    Private Sub OnCellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        Dim newContent As String
        Dim rowIndex As Integer = e.RowIndex
        Dim colIndex As Integer = e.ColumnIndex

        newContent = e.FormattedValue.ToString()
        Select Case colIndex
            Case 0, 1
                'Nada
            Case 2, 3
                'alterar cel
                If String.IsNullOrEmpty(newContent) Then
                    DataGridView1.Rows(e.RowIndex).ErrorText = "the cell must not be empty"
                    e.Cancel = True
                    Exit Sub
                End If
                If Not TextHelpers.IsNumberOrLetterLabel(newContent) Then
                    DataGridView1.Rows(e.RowIndex).ErrorText = "invalid number"
                    e.Cancel = True
                    Exit Sub
                Else
                    ' IsNumber picks the numeric form. Anything else that matched a
                    ' pattern is read as a letter label through ParseIndex.
                    If TextHelpers.IsNumber(newContent) Then
                        ' Val returns the text's numeric value. Example: "2.5" gives 2.5, and Int
                        ' gives 2; they differ, so the entry is rejected as not an integer.
                        If Val(newContent) <= 0 OrElse Val(newContent) <> Int(Val(newContent)) Then
                            DataGridView1.Rows(e.RowIndex).ErrorText = "invalid  integer"
                            e.Cancel = True
                            Exit Sub
                        ElseIf Val(newContent) > Model.NodeCount() Then
                            DataGridView1.Rows(e.RowIndex).ErrorText = "invalid node (number>" & Model.NodeCount() & ")"
                            e.Cancel = True
                            Exit Sub
                        End If
                    Else
                        'decimal
                        If TextHelpers.ParseIndex(newContent) <= 0 Then
                            DataGridView1.Rows(e.RowIndex).ErrorText = "invalid node (0<number<=" & Model.NodeCount() & ")"
                            e.Cancel = True
                            Exit Sub
                        ElseIf TextHelpers.ParseIndex(newContent) > Model.NodeCount() Then
                            DataGridView1.Rows(e.RowIndex).ErrorText = "invalid node (number>" & NodeLabel(Model.NodeCount()) & ")"
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                    'validando só o nó I
                    If colIndex = 2 AndAlso TextHelpers.ParseIndex(newContent) = Model.Element(rowIndex).NodeJ Then
                        DataGridView1.Rows(e.RowIndex).ErrorText = "the node I can't be equal to node J"
                        e.Cancel = True
                        Exit Sub
                    End If
                    'validando só o nó J
                    If colIndex = 3 AndAlso TextHelpers.ParseIndex(newContent) = Model.Element(rowIndex).NodeI Then
                        DataGridView1.Rows(e.RowIndex).ErrorText = "the node J can't be equal to node I"
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Applies a finished edit of columns 0 to 3 to the model and refreshes the row's computed
    ''' columns. Writes that this handler makes itself happen with _loading set, so they re-enter
    ''' and leave at once.
    ''' </summary>
    Private Sub OnCellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        Dim rowIndex As Integer = e.RowIndex
        Dim colIndex As Integer = e.ColumnIndex
        ' Only the editable columns 0 to 3 are edits; writes made by code are not.
        If _loading OrElse colIndex > 3 OrElse rowIndex < 0 Then Exit Sub
        Dim NewCell As Object = DataGridView1.Item(colIndex, rowIndex).Value
        ' An unchanged value needs no work.
        If _cellValueBeforeEdit = NewCell Then
        Else  'limpando as linhas caso seja digitado algum número errado e não seja validado (exemplo: digitar caracteres no lugar de números)
            ' If only the notation changed, the old text is put back and the handler stops.
            ' Example: the old value was numeric and the new value is a letter label that
            ' ParseIndex maps to the same node. The restore raises this event again, but the cell
            ' then equals _cellValueBeforeEdit, so that pass does nothing.
            If IsNumeric(_cellValueBeforeEdit) AndAlso Not IsNumeric(NewCell) Then
                If Val(_cellValueBeforeEdit) = TextHelpers.ParseIndex(NewCell) Then
                    DataGridView1.Item(colIndex, rowIndex).Value = _cellValueBeforeEdit
                    Exit Sub
                End If
            ElseIf Not IsNumeric(_cellValueBeforeEdit) AndAlso IsNumeric(NewCell) Then
                If TextHelpers.ParseIndex(_cellValueBeforeEdit) = Val(NewCell) Then
                    DataGridView1.Item(colIndex, rowIndex).Value = _cellValueBeforeEdit
                    Exit Sub
                End If
            End If

            'voltando a cor original da linha
            _loading = True
            ' Aquamarine marks a cell the user has changed.
            DataGridView1.Item(colIndex, rowIndex).Style.BackColor = Color.Aquamarine
            Select Case colIndex
                ' Combo items have the form "n: Name". The loop finds the 1-based n whose text
                ' matches the chosen item and stores it as the material. If no item matches, the
                ' old material stays.
                Case 0
                    Dim cell As DataGridViewComboBoxCell = DataGridView1.Rows(rowIndex).Cells(colIndex)
                    For IndexRow As Long = 1 To Model.NumMATERIALS
                        Dim CellContent As String = IndexRow & ": " & Model.Material(IndexRow - 1).Name
                        If NewCell = CellContent Then
                            Model.Element(rowIndex).Material = IndexRow
                            Exit For
                        End If
                    Next
                ' Same matching as for materials, using the section list to set the section
                ' number.
                Case 1
                    Dim cell As DataGridViewComboBoxCell = DataGridView1.Rows(rowIndex).Cells(colIndex)
                    For IndexRow As Long = 1 To Model.NumSECTIONS
                        Dim CellContent As String = IndexRow & ": " & Model.Section(IndexRow - 1).Name
                        If NewCell = CellContent Then
                            Model.Element(rowIndex).Section = IndexRow
                            Exit For
                        End If
                    Next
                ' Column 2 sets Element.NodeI. Here the local NodeJ holds the new column-2 value
                ' and the local NodeI holds column 3. The loop checks every member in both
                ' orientations. A match only shows a warning; the edit still goes through.
                Case 2
                    Dim NodeJ As Integer = TextHelpers.ParseIndex(NewCell)
                    Dim NodeI As Integer = TextHelpers.ParseIndex(DataGridView1.Item(colIndex + 1, rowIndex).Value)
                    For IndexRow As Long = 0 To Model.NumELEMENTS - 1
                        If (Model.Element(IndexRow).NodeI = NodeJ And Model.Element(IndexRow).NodeJ = NodeI) Or
                            (Model.Element(IndexRow).NodeI = NodeI And Model.Element(IndexRow).NodeJ = NodeJ) Then
                            ViewHelpers.ShowStatusMessage(Label20, "Member " & ElementLabel(IndexRow + 1) & " already has the nodes " & NodeLabel(NodeJ) & "-" & NodeLabel(NodeI), ViewHelpers.HighlightLevel.Warning, 4)
                            Exit For
                        End If
                    Next
                    ' The model is updated first. The cell is then rewritten through
                    ' NodeLetterLabel so the display uses one notation; _loading keeps that write
                    ' from counting as an edit.
                    Model.Element(rowIndex).NodeI = TextHelpers.ParseIndex(NewCell)
                    DataGridView1.Item(colIndex, rowIndex).Value = NodeLetterLabel(Model.Element(rowIndex).NodeI)
                ' Mirror of column 2 for Element.NodeJ, with the local names again crosswise to
                ' the columns they read.
                Case 3
                    Dim NodeI As Integer = TextHelpers.ParseIndex(NewCell)
                    Dim NodeJ As Integer = TextHelpers.ParseIndex(DataGridView1.Item(colIndex - 1, rowIndex).Value)
                    For IndexRow As Long = 0 To Model.NumELEMENTS - 1
                        If Model.Element(IndexRow).NodeI = NodeJ And Model.Element(IndexRow).NodeJ = NodeI Or
                            Model.Element(IndexRow).NodeI = NodeI And Model.Element(IndexRow).NodeJ = NodeJ Then
                            ViewHelpers.ShowStatusMessage(Label20, "Member " & ElementLabel(IndexRow + 1) & " already has the nodes " & NodeLabel(NodeJ) & "-" & NodeLabel(NodeI), ViewHelpers.HighlightLevel.Warning, 4)
                            Exit For
                        End If
                    Next
                    Model.Element(rowIndex).NodeJ = TextHelpers.ParseIndex(NewCell)
                    DataGridView1.Item(colIndex, rowIndex).Value = NodeLetterLabel(Model.Element(rowIndex).NodeJ)
            End Select
            'agora atualiza a célula
            Dim MaterialIndex As Long = Model.Element(rowIndex).Material
            Dim SectionIndex As Long = Model.Element(rowIndex).Section
            Dim Emod As Double = Model.Material(MaterialIndex - 1).ElasticModulus2.ConvertTo(QuantityKind.ElasticModulus, Model.Units)
            Dim gamma As Double = Model.Material(MaterialIndex - 1).Density2.ConvertTo(QuantityKind.Density, Model.Units)
            Dim pUy As Double = Model.Material(MaterialIndex - 1).YieldStress.ConvertTo(QuantityKind.Stress, Model.Units)
            Dim A As Double = Model.Section(SectionIndex - 1).Area.ConvertTo(QuantityKind.Area, Model.Units)
            Dim Ix As Double = Model.Section(SectionIndex - 1).MomentOfInertia2.ConvertTo(QuantityKind.MomentOfInertia, Model.Units)

            '-------------CÁLCULOS-------------

            Dim L As Double = Model.ElementLength(rowIndex + 1)
            Dim LC As Double = Model.ElementLengthInUnits(rowIndex + 1)
            ' Volume, mass and buckling use L from ElementLength, while the Length column shows LC
            ' from ElementLengthInUnits.
            Dim Vol As Double = L * A
            ' Mass is volume times density, and the yield force is yield stress times area.
            Dim Mass As Double = Vol * gamma
            Dim nForce As Double = pUy
            Dim qForce As Double = pUy * A
            ' Euler buckling load Pcr = π²·E·I/L². Example: E = 200000, I = 1000 and L = 1000 give
            ' 9.8696·200000·1000/1000000 ≈ 1973.9. If L is 0, Double division yields infinity
            ' instead of throwing; the zero-length warning below flags that row.
            Dim Pcr As Double = (Math.PI ^ 2) * Emod * Ix / (L ^ 2)
            Dim pcrStress As Double = Pcr / A

            ' Each result is converted to display units before formatting.
            Dim VolC As Double = UnitConversionTables.ConvertToDisplayUnits(Vol, QuantityKind.Volume, Model.Units)
            Dim MassC As Double = UnitConversionTables.ConvertToDisplayUnits(Mass, QuantityKind.Mass, Model.Units)
            Dim ForceC As Double = UnitConversionTables.ConvertToDisplayUnits(qForce, QuantityKind.Force, Model.Units)
            Dim BkForceC As Double = UnitConversionTables.ConvertToDisplayUnits(Pcr, QuantityKind.Force, Model.Units)

            Dim nForceC As Double = UnitConversionTables.ConvertToDisplayUnits(nForce, QuantityKind.Stress, Model.Units)
            Dim pcrC As Double = UnitConversionTables.ConvertToDisplayUnits(pcrStress, QuantityKind.Stress, Model.Units)
            Dim gamma_RadC As Double = Model.ElementAngleInUnits(rowIndex + 1)   'LOCAL x GLOBAL


            ' Each column is rounded with the decimal count set for its quantity.
            DataGridView1.Item(4, rowIndex).Value = MathUtils.FormatFixed(LC, Model.Decimals.Length1)
            DataGridView1.Item(5, rowIndex).Value = MathUtils.FormatFixed(gamma_RadC, Model.Decimals.Angle)
            DataGridView1.Item(6, rowIndex).Value = MathUtils.FormatFixed(VolC, Model.Decimals.Volume)
            DataGridView1.Item(7, rowIndex).Value = MathUtils.FormatFixed(MassC, Model.Decimals.Mass)
            DataGridView1.Item(8, rowIndex).Value = MathUtils.FormatFixed(ForceC, Model.Decimals.Force)
            DataGridView1.Item(9, rowIndex).Value = MathUtils.FormatFixed(BkForceC, Model.Decimals.Force)
            ' A zero length turns the length cell tomato and shows a warning; otherwise the cell
            ' gets its normal gray.
            If LC = 0 Then
                ViewHelpers.ShowStatusMessage(Label20, "the member length is 0", ViewHelpers.HighlightLevel.Warning, 4)
                DataGridView1.Item(4, rowIndex).Style.BackColor = Color.Tomato
            Else
                DataGridView1.Item(4, rowIndex).Style.BackColor = Color.LightGray
            End If
            ' Cleared before repainting and recording, so later user edits are handled again.
            _loading = False
            ' Repaints the main form's drawing so the edited member shows at once.
            ModelRenderer.PaintToPictureBox(My.Forms.FrmMain.PictureBox1, TrussSession.CurrentInput, TrussSession.Display)
            ViewHelpers.RecordModelChange()
            UpdateNavigationButtons()
        End If
    End Sub


    ''' <summary>
    ''' Grid shortcuts. Ctrl+A selects every cell, and Ctrl+C only shows a message. Delete without
    ''' Ctrl removes the selected members, like the delete button but without redrawing the
    ''' selection highlight.
    ''' </summary>
    Private Sub OnElementsKeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.A
                    DataGridView1.SelectAll()
                Case Keys.C
                    ViewHelpers.ShowStatusMessage(Label20, "under development", ViewHelpers.HighlightLevel.Info, 4)
            End Select
        ElseIf e.Control = False Then
            If e.KeyCode = Keys.Delete Then
                DeleteSelectedElements()
                ViewHelpers.RecordModelChange()
                UpdateNavigationButtons()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Form-level Ctrl+Z and Ctrl+Y step to the previous or next stored model. They act only while
    ''' BtnGridDel or BtnGridMinus is enabled, a state that UpdateNavigationButtons keeps in step.
    ''' CloseIfModelEmpty runs after each step, and e.Handled is set only when a step was taken.
    ''' </summary>
    Private Sub OnUndoRedoKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            If e.KeyCode = Keys.Z Then
                If BtnGridDel.Enabled Then
                    AppUtilities.MoveToPreviousModel()
                    CloseIfModelEmpty()
                    e.Handled = True
                End If
            ElseIf e.KeyCode = Keys.Y Then
                If BtnGridMinus.Enabled Then
                    AppUtilities.MoveToNextModel()
                    CloseIfModelEmpty()
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one member from the two node text boxes and the material and section combos. Every
    ''' failed check shows an error and returns before the model is touched.
    ''' </summary>
    Private Sub OnAddElementClick(sender As Object, e As EventArgs) Handles BtnAddElement.Click
        Dim MaxDig As String
        ' MaxDig is the highest node in the notation chosen in settings and is used only in
        ' messages. Example: with 12 numeric nodes it is "12".
        If SettingsAccess.GetSettings().DrawModel_NodABCNumbering Then
            MaxDig = NodeLabel(Model.NodeCount())
        Else
            MaxDig = Model.NodeCount()
        End If

        ' TextBox1 is the node J field.
        If Me.TextBox1.Text = String.Empty Then
            ViewHelpers.ShowStatusMessage(Label20, "node J field must not be empty", ViewHelpers.HighlightLevel.Error, 4)
            Exit Sub
        ElseIf Not TextHelpers.IsNumberOrLetterLabel(Me.TextBox1.Text) Then
            ViewHelpers.ShowStatusMessage(Label20, "invalid number (node J)", ViewHelpers.HighlightLevel.Error, 4)
            Exit Sub
        Else
            Dim NodeJ As Long
            ' A letter label is converted by ToColumnIndex and must be within 1..NodeCount.
            If TextHelpers.IsLetterLabel(Me.TextBox1.Text) Then
                NodeJ = TextHelpers.ToColumnIndex(Me.TextBox1.Text)
                If NodeJ <= 0 Then
                    ViewHelpers.ShowStatusMessage(Label20, "invalid number (node J)", ViewHelpers.HighlightLevel.Error, 4)
                    Exit Sub
                ElseIf NodeJ > Model.NodeCount() Then
                    ViewHelpers.ShowStatusMessage(Label20, "invalid node (node J>" & MaxDig & ")", ViewHelpers.HighlightLevel.Error, 4)
                    Exit Sub
                End If
            End If
            ' Numeric text must be a positive integer no larger than NodeCount. CLng runs before
            ' the integer test, but any non-integer value is rejected before NodeJ is used.
            If TextHelpers.IsNumber(Me.TextBox1.Text) Then
                NodeJ = CLng(Val(Me.TextBox1.Text))
                If Val(Me.TextBox1.Text) = 0 Then
                    ViewHelpers.ShowStatusMessage(Label20, "invalid number (node J)", ViewHelpers.HighlightLevel.Error, 4)
                    Exit Sub
                ElseIf Val(Me.TextBox1.Text) < 0 Then
                    ViewHelpers.ShowStatusMessage(Label20, "negative number is not allowed (node J)", ViewHelpers.HighlightLevel.Error, 4)
                    Exit Sub
                ElseIf Val(Me.TextBox1.Text) <> Int(Val(Me.TextBox1.Text)) Then
                    ViewHelpers.ShowStatusMessage(Label20, "number is not an integer (node J)", ViewHelpers.HighlightLevel.Error, 4)
                    Exit Sub
                ElseIf Val(Me.TextBox1.Text) > Model.NodeCount() Then
                    ViewHelpers.ShowStatusMessage(Label20, "invalid node (node J>" & MaxDig & ")", ViewHelpers.HighlightLevel.Error, 4)
                    Exit Sub
                End If
            End If

            If Me.TextBox2.Text = String.Empty Then
                ViewHelpers.ShowStatusMessage(Label20, "node I field must not be empty", ViewHelpers.HighlightLevel.Error, 4)
                Exit Sub
            ElseIf Not TextHelpers.IsNumberOrLetterLabel(Me.TextBox2.Text) Then
                ViewHelpers.ShowStatusMessage(Label20, "invalid number (node I)", ViewHelpers.HighlightLevel.Error, 4)
                Exit Sub
            Else
                Dim NodeI As Long
                If TextHelpers.IsLetterLabel(Me.TextBox2.Text) Then
                    NodeI = TextHelpers.ToColumnIndex(Me.TextBox2.Text)
                    If NodeI <= 0 Then
                        ViewHelpers.ShowStatusMessage(Label20, "invalid number (node I)", ViewHelpers.HighlightLevel.Error, 4)
                        Exit Sub
                    ElseIf NodeI > Model.NodeCount() Then
                        ViewHelpers.ShowStatusMessage(Label20, "invalid node (node I>" & MaxDig & ")", ViewHelpers.HighlightLevel.Error, 4)
                        Exit Sub
                    End If
                End If
                If TextHelpers.IsNumber(Me.TextBox2.Text) Then
                    NodeI = CLng(Val(Me.TextBox2.Text))
                    If Val(Me.TextBox2.Text) = 0 Then
                        ViewHelpers.ShowStatusMessage(Label20, "invalid number (node I)", ViewHelpers.HighlightLevel.Error, 4)
                        Exit Sub
                    ElseIf Val(Me.TextBox2.Text) < 0 Then
                        ViewHelpers.ShowStatusMessage(Label20, "negative number is not allowed (node I)", ViewHelpers.HighlightLevel.Error, 4)
                        Exit Sub
                    ElseIf Val(Me.TextBox2.Text) <> Int(Val(Me.TextBox2.Text)) Then
                        ViewHelpers.ShowStatusMessage(Label20, "number is not an integer (node I)", ViewHelpers.HighlightLevel.Error, 4)
                        Exit Sub
                    ElseIf Val(Me.TextBox2.Text) > Model.NodeCount() Then
                        ViewHelpers.ShowStatusMessage(Label20, "invalid node (node I>" & MaxDig & ")", ViewHelpers.HighlightLevel.Error, 4)
                        Exit Sub
                    End If
                End If

                ' A member cannot join a node to itself.
                If NodeI = NodeJ Then
                    ViewHelpers.ShowStatusMessage(Label20, "Node I and J must be different", ViewHelpers.HighlightLevel.Error, 4)
                    Exit Sub
                Else
                    ' Combo indexes are 0-based and material and section numbers are 1-based, so
                    ' one is added.
                    Dim MaterialIndex As Long = Me.ComboBox1.SelectedIndex + 1
                    Dim SectionIndex As Long = Me.ComboBox2.SelectedIndex + 1
                    ' The duplicate search checks both orientations. As in the edit handler, it
                    ' only warns and does not stop the add.
                    Dim i As Long = NodeJ
                    Dim j As Long = NodeI
                    'verificando se já existe esse elemento
                    For indexE As Integer = 0 To Model.NumELEMENTS - 1
                        If (Model.Element(indexE).NodeI = i AndAlso Model.Element(indexE).NodeJ = j) OrElse
                    (Model.Element(indexE).NodeI = j And Model.Element(indexE).NodeJ = i) Then
                            ViewHelpers.ShowStatusMessage(Label20, "Member " & ElementLabel(indexE + 1) & " already has the nodes " & NodeLabel(i) & "-" & NodeLabel(j), ViewHelpers.HighlightLevel.Warning, 4)
                            Exit For
                        End If
                    Next
                    ' The value from TextBox1 is passed first and shown in column 2, the
                    ' column whose edits set Element.NodeI.
                    Model.AddElement(MaterialIndex, SectionIndex, NodeJ, NodeI) 'cria membro automaticamente
                    ' Raised before the row is added, so filling its cells does not start
                    ' OnCellValueChanged.
                    _loading = True
                    DataGridView1.Rows.Add(New Object() {String.Empty, String.Empty, NodeLetterLabel(NodeJ), NodeLetterLabel(NodeI), String.Empty, String.Empty, String.Empty, String.Empty, String.Empty})

                    ' The new member is the last element, and the code assumes grid rows and model
                    ' elements stay in the same order and count.
                    Dim RowIndex As Integer = Model.NumELEMENTS - 1
                    ' Each combo cell gets its own item list in the "n: Name" form that
                    ' OnCellValueChanged matches against; the item at Material - 1 is then chosen.
                    Dim cell As DataGridViewComboBoxCell = DataGridView1.Rows(RowIndex).Cells(0)
                    For indexM As Integer = 0 To Model.NumMATERIALS - 1
                        cell.Items.Add((indexM + 1) & ": " & Model.Material(indexM).Name)
                    Next indexM
                    cell.Value = cell.Items.Item(Model.Element(RowIndex).Material - 1).ToString
                    ' The same variable is reused for the section cell. Its value is set after the
                    ' calculations, once ElementSection is known.
                    cell = DataGridView1.Rows(Model.NumELEMENTS - 1).Cells(1)
                    For indexS As Integer = 0 To Model.NumSECTIONS - 1
                        cell.Items.Add((indexS + 1) & ": " & Model.Section(indexS).Name)
                    Next indexS

                    Dim ElementMaterial As Long = Model.Element(RowIndex).Material
                    Dim ElementSection As Long = Model.Element(RowIndex).Section
                    Dim Emod As Double = Model.Material(ElementMaterial - 1).ElasticModulus2.ConvertTo(QuantityKind.ElasticModulus, Model.Units)
                    Dim gamma As Double = Model.Material(ElementMaterial - 1).Density2.ConvertTo(QuantityKind.Density, Model.Units)
                    Dim pUy As Double = Model.Material(ElementMaterial - 1).YieldStress.ConvertTo(QuantityKind.Stress, Model.Units)
                    Dim A As Double = Model.Section(ElementSection - 1).Area.ConvertTo(QuantityKind.Area, Model.Units)
                    Dim Ix As Double = Model.Section(ElementSection - 1).MomentOfInertia2.ConvertTo(QuantityKind.MomentOfInertia, Model.Units)

                    '-------------CÁLCULOS-------------

                    Dim L As Double = Model.ElementLength(RowIndex + 1)
                    Dim LC As Double = Model.ElementLengthInUnits(RowIndex + 1)
                    Dim Vol As Double = L * A
                    Dim Mass As Double = Vol * gamma
                    Dim nForce As Double = pUy
                    Dim qForce As Double = pUy * A
                    Dim Pcr As Double = (Math.PI ^ 2) * Emod * Ix / (L ^ 2)
                    Dim pcrStress As Double = Pcr / A

                    Dim VolC As Double = UnitConversionTables.ConvertToDisplayUnits(Vol, QuantityKind.Volume, Model.Units)
                    Dim MassC As Double = UnitConversionTables.ConvertToDisplayUnits(Mass, QuantityKind.Mass, Model.Units)
                    Dim ForceC As Double = UnitConversionTables.ConvertToDisplayUnits(qForce, QuantityKind.Force, Model.Units)
                    Dim BkForceC As Double = UnitConversionTables.ConvertToDisplayUnits(Pcr, QuantityKind.Force, Model.Units)

                    Dim nForceC As Double = UnitConversionTables.ConvertToDisplayUnits(nForce, QuantityKind.Stress, Model.Units)
                    Dim pcrC As Double = UnitConversionTables.ConvertToDisplayUnits(pcrStress, QuantityKind.Stress, Model.Units)
                    Dim gamma_RadC As Double = Model.ElementAngleInUnits(RowIndex + 1)   'LOCAL x GLOBAL

                    '----------------------------------

                    cell.Value = cell.Items.Item(ElementSection - 1).ToString

                    DataGridView1.Item(4, RowIndex).Value = MathUtils.FormatFixed(LC, Model.Decimals.Length1)
                    DataGridView1.Item(5, RowIndex).Value = MathUtils.FormatFixed(gamma_RadC, Model.Decimals.Angle)
                    DataGridView1.Item(6, RowIndex).Value = MathUtils.FormatFixed(VolC, Model.Decimals.Volume)
                    DataGridView1.Item(7, RowIndex).Value = MathUtils.FormatFixed(MassC, Model.Decimals.Mass)
                    DataGridView1.Item(8, RowIndex).Value = MathUtils.FormatFixed(ForceC, Model.Decimals.Force)
                    DataGridView1.Item(9, RowIndex).Value = MathUtils.FormatFixed(BkForceC, Model.Decimals.Force)
                    ' The row header shows the new member's label, taken from the element count
                    ' after the add, in bold.
                    DataGridView1.Rows(RowIndex).HeaderCell.Value = ElementLabel(Model.NumELEMENTS)
                    DataGridView1.Rows(RowIndex).HeaderCell.Style.Font = New Font(DefaultFont, FontStyle.Bold)

                    ModelRenderer.PaintToPictureBox(My.Forms.FrmMain.PictureBox1, TrussSession.CurrentInput, TrussSession.Display)
                    DrawSelectedElements()
                    ViewHelpers.RecordModelChange()
                    UpdateNavigationButtons()
                    ' The inputs are cleared and focus returns to node J, ready for the next
                    ' member.
                    TextBox1.Text = String.Empty
                    TextBox2.Text = String.Empty
                    TextBox1.Focus()

                    ' Columns 0 to 3 get the aquamarine mark used for user-set cells.
                    For IndexCell As Integer = 0 To 3
                        DataGridView1.Item(IndexCell, RowIndex).Style.BackColor = Color.Aquamarine
                    Next
                    ' The add path tests the working-unit length L, while the edit path tests the
                    ' display length LC.
                    If L = 0 Then
                        ViewHelpers.ShowStatusMessage(Label20, "the member length is 0", ViewHelpers.HighlightLevel.Warning, 4)
                        DataGridView1.Item(4, RowIndex).Style.BackColor = Color.Tomato
                    Else
                        DataGridView1.Item(4, RowIndex).Style.BackColor = Color.LightGray
                    End If
                    ' Moves the current cell to the new row while _loading is still set, then
                    ' clears the flag so user edits are processed again.
                    DataGridView1.CurrentCell = DataGridView1.Rows(RowIndex).Cells(0)
                    _loading = False
                End If
            End If
        End If

    End Sub


End Class
