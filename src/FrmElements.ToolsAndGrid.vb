' Handles the elements form's toolbar and grid: sorting, subdividing, deleting, selecting,
' copying, undo/redo and highlighting members on the main picture box. A selection starts as
' DataGridView1 rows, which GetSelectedElementNumbers turns into ascending 1-based element
' numbers. The handlers edit ModelAndAnalysis.Model with those numbers. LoadElementsGrid then
' rebuilds every row from the model, and the old row positions are selected again. Sorting and
' subdividing also repaint the model, record the change and refresh the undo/redo buttons, and
' they rely on grid row r always showing element r + 1.
Imports System.Math
Imports PeltaTra.ModelAndAnalysis

Partial Public Class FrmElements
    Inherits Form

    ''' <summary>
    ''' Moves data among the selected slots only. Each selected element gets a key from ComboBox5
    ''' and RadioButton3, and SortWithKeys orders ElementNumbers together with the keys. The i-th
    ''' slot in ascending order then takes the data of the i-th sorted element. Example: selected 2,
    ''' 5, 7 with keys 4, 1, 3 sort to 5, 7, 2. Slot 2 gets element 5's data, slot 5 gets 7's and
    ''' slot 7 gets 2's.
    ''' </summary>
    Private Sub SortSelectedElements(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSort.Click
        '' Modify Elements
        ''''''
        ' If list is empty, get out...
        Dim SelectedElements() As Object
        ' The numbers arrive ascending, so SelectedElements is also the list of target slots in
        ' order.
        SelectedElements = GetSelectedElementNumbers()
        If GetSelectedElementNumbers() Is Nothing Then
            ViewHelpers.ShowStatusMessage(Label20, "Empty selection", ViewHelpers.HighlightLevel.Warning, 4) : Return
        End If
        '
        Dim NumSelectedElements As Integer = SelectedElements.Length
        Dim i As Integer
        Dim ElementNumber As Long
        Dim ElementNumbers() As Long = New Long(NumSelectedElements - 1) {}
        Dim SortValues() As Double = New Double(NumSelectedElements - 1) {}
        '
        ' Copy Model data structure to carry out parent user defined changes
        Dim OriginalModel As ModelStructure
        ' Slots are overwritten in place, so every source must be read from this snapshot. In the
        ' example above, slot 5 is written before element 5's data is copied into slot 2.
        OriginalModel = ModelAndAnalysis.DeepCopy(Of ModelStructure)(ModelAndAnalysis.Model)
        '
        ' Retrieve modified data and load it into the structure
        '
        For i = 1 To NumSelectedElements
            ElementNumber = SelectedElements(i - 1)
            ElementNumbers(i - 1) = ElementNumber
            Dim NodeI As Long
            Dim NodeJ As Long
            ' Element and node numbers are 1-based, so each is lowered by one to index the arrays.
            NodeI = ModelAndAnalysis.Model.Element(ElementNumber - 1).NodeI
            NodeJ = ModelAndAnalysis.Model.Element(ElementNumber - 1).NodeJ

            '' Dimensions of Element
            ''''''''''''''''''''''''''
            Dim XMaxI, YMaxI As Double
            XMaxI = ModelAndAnalysis.Model.Node(NodeI - 1).X.GivenValue
            YMaxI = ModelAndAnalysis.Model.Node(NodeI - 1).Y.GivenValue
            Dim XMaxJ, YMaxJ As Double
            XMaxJ = ModelAndAnalysis.Model.Node(NodeJ - 1).X.GivenValue
            YMaxJ = ModelAndAnalysis.Model.Node(NodeJ - 1).Y.GivenValue
            '
            Dim MaxX, MinX, MaxY, MinY As Double
            Dim MaxNodeNum, MinNodeNum As Long
            ' X(i), Y(i) and Index sort on the extreme of the two end nodes: the smaller value
            ' when ascending, the larger when descending.
            MaxX = Max(XMaxI, XMaxJ)
            MinX = Min(XMaxI, XMaxJ)
            MaxY = Max(YMaxI, YMaxJ)
            MinY = Min(YMaxI, YMaxJ)
            MaxNodeNum = Max(NodeI, NodeJ)
            MinNodeNum = Min(NodeI, NodeJ)
            ' If the combo text matches no case, every key stays 0.
            Select Case ComboBox5.Text

                Case "X(i)"
                    If RadioButton3.Checked Then
                        SortValues(i - 1) = MinX
                    Else
                        ' Descending order is made by negating the key so that one ascending sort
                        ' serves both directions. Example: MaxX values 2 and 5 become -5 and -2,
                        ' so the element reaching 5 comes first.
                        SortValues(i - 1) = -MaxX
                    End If

                Case "Y(i)"
                    If RadioButton3.Checked Then
                        SortValues(i - 1) = MinY
                    Else
                        SortValues(i - 1) = -MaxY
                    End If

                Case "Index"
                    If RadioButton3.Checked Then
                        SortValues(i - 1) = MinNodeNum
                    Else
                        SortValues(i - 1) = -MaxNodeNum
                    End If

                Case "Node i"
                    If RadioButton3.Checked Then
                        SortValues(i - 1) = NodeI
                    Else
                        SortValues(i - 1) = -NodeI
                    End If

                ' These four cases compare against labels looked up at run time. Each one keys on
                ' a single coordinate of node i or node j.
                Case TextDecoder.Lookup(-1800225686)
                    If RadioButton3.Checked Then
                        SortValues(i - 1) = XMaxI
                    Else
                        SortValues(i - 1) = -XMaxI
                    End If

                Case TextDecoder.Lookup(-1800225676)
                    If RadioButton3.Checked Then
                        SortValues(i - 1) = YMaxI
                    Else
                        SortValues(i - 1) = -YMaxI
                    End If

                Case "Node j"
                    If RadioButton3.Checked Then
                        SortValues(i - 1) = NodeJ
                    Else
                        SortValues(i - 1) = -NodeJ
                    End If

                Case TextDecoder.Lookup(-1800224840)
                    If RadioButton3.Checked Then
                        SortValues(i - 1) = XMaxJ
                    Else
                        SortValues(i - 1) = -XMaxJ
                    End If

                Case TextDecoder.Lookup(-1800224828)
                    If RadioButton3.Checked Then
                        SortValues(i - 1) = YMaxJ
                    Else
                        SortValues(i - 1) = -YMaxJ
                    End If

            End Select
        Next

        '
        '' Sort load list by increasing order
        MathUtils.SortWithKeys(SortValues, ElementNumbers)
        '
        Dim SourceElement, TargetElement As Long

        ' Only the node pair, material and section move between slots. Other element fields stay
        ' with their slot.
        For i = 1 To NumSelectedElements
            ''
            ''
            '' Manual SORT data entries in model data structure based upon selected field and then
            '' apply this order to all other structure fields
            ''^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
            '' Get source and target element numbers
            SourceElement = ElementNumbers(i - 1)
            TargetElement = SelectedElements(i - 1)
            '
            ModelAndAnalysis.Model.Element(TargetElement - 1).NodeI = OriginalModel.Element(SourceElement - 1).NodeI
            ModelAndAnalysis.Model.Element(TargetElement - 1).NodeJ = OriginalModel.Element(SourceElement - 1).NodeJ
            ModelAndAnalysis.Model.Element(TargetElement - 1).Material = OriginalModel.Element(SourceElement - 1).Material
            ModelAndAnalysis.Model.Element(TargetElement - 1).Section = OriginalModel.Element(SourceElement - 1).Section
        Next
        '
        For i = 1 To NumSelectedElements
            ''
            ''
            '' Manual SORT data entries in model data structure based upon selected field and then
            '' apply this order to all other structure fields
            ''^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
            '' Get source and target element numbers
            SourceElement = ElementNumbers(i - 1)
            ' Elemental loads are indexed by element number, so this loop moves each load to the
            ' slot its element's data now occupies.
            TargetElement = SelectedElements(i - 1)
            ''
            ModelAndAnalysis.Model.ElementalLoad(TargetElement - 1).ForceX.GivenValue = OriginalModel.ElementalLoad(SourceElement - 1).ForceX.GivenValue
            ModelAndAnalysis.Model.ElementalLoad(TargetElement - 1).ForceY.GivenValue = OriginalModel.ElementalLoad(SourceElement - 1).ForceY.GivenValue
        Next
        ''^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^

        ''
        LoadElementsGrid()
        '
        ' Keep last one highlighted (current)
        DataGridView1.CurrentCell = DataGridView1.Rows(SelectedElements(NumSelectedElements - 1) - 1).Cells(0)
        '
        ' Keep multiple list selections, after list modification
        For i = 1 To NumSelectedElements
            ' The rebuilt grid keeps one row per element, so row RowIndex - 1 is the same slot as
            ' before the sort.
            Dim RowIndex As Long
            RowIndex = SelectedElements(i - 1)
            ' LoadElementsGrid rebuilds the rows, so the same row positions are selected again. They now
            ' show the reordered data.
            DataGridView1.Rows(RowIndex - 1).Selected = True
        Next
        '' Repaint Model Area
        ModelRenderer.PaintToPictureBox(My.Forms.FrmMain.PictureBox1, TrussSession.CurrentInput, TrussSession.Display)
        '' Draw selected elements
        DrawSelectedElements()
        '' Record model change
        ViewHelpers.RecordModelChange()
        '' Update navigation buttons
        UpdateNavigationButtons()
    End Sub

    ''' <summary>
    ''' SelectAll selects every cell, so every element is then highlighted.
    ''' </summary>
    Private Sub SelectAllElements(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSelectAll.Click
        '' Select all
        '''''''''''''
        '
        DataGridView1.SelectAll()
        '' Draw selected elements
        DrawSelectedElements()
    End Sub

    ''' <summary>
    ''' The copy count and copy-loads options can only be changed while RadioButton2 is checked.
    ''' </summary>
    Private Sub SetCopyOptionsEnabled(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            NumCopies.Enabled = True
            CheckCopyLoads.Enabled = True
        Else
            NumCopies.Enabled = False
            CheckCopyLoads.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Selections made with the mouse are redrawn when the button is released.
    ''' </summary>
    Private Sub RefreshDrawing(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridView1.MouseUp
        ' Draw selected elements
        DrawSelectedElements()
    End Sub

    ''' <summary>
    ''' After undo or redo the restored model may lack sections or materials. The grid's combo cells
    ''' need both to list choices, so the form closes instead of refilling.
    ''' </summary>
    Private Sub CloseIfModelEmpty()
        '' When is empty, get out...
        If ModelAndAnalysis.Model.NumSECTIONS = 0 OrElse ModelAndAnalysis.Model.NumMATERIALS = 0 Then
            ' The main form's tool strip is refreshed before closing, so it matches the restored
            ' model.
            My.Forms.FrmMain.SetToolStripItems()
            ' Closing disposes the form, so the method returns at once and LoadElementsGrid does
            ' not run on the disposed form.
            MyBase.Close() '' Close form
            Return
        End If
        ''
        '' Refill list and update navigation buttons
        ''''''''''''''''''''''''''''''''''''''''''''
        LoadElementsGrid()
        UpdateNavigationButtons()
    End Sub

    Private Sub UndoModelChange(ByVal sender As Object, ByVal e As EventArgs) Handles BtnGridDel.Click
        ' MoveToPreviousModel steps back through the model history. The grid is then refilled, or
        ' the form closes.
        AppUtilities.MoveToPreviousModel()
        CloseIfModelEmpty()
    End Sub

    Private Sub RedoModelChange(ByVal sender As Object, ByVal e As EventArgs) Handles BtnGridMinus.Click
        ' MoveToNextModel steps forward through the model history. The follow-up is the same as
        ' for undo.
        AppUtilities.MoveToNextModel()
        CloseIfModelEmpty()
    End Sub

    ''' <summary>
    ''' Repaints the whole model first, which erases earlier highlights. It then draws each selected
    ''' element's centre line over the image through CreateGraphics. These lines are not part of the
    ''' stored image, so any repaint of the picture box removes them.
    ''' </summary>
    Private Sub DrawSelectedElements()
        '' Draw selected Elements based upon selected table rows
        ''''''''''''''''''''''''''''''''''''''''''''''''
        Dim w() As Object = GetSelectedElementNumbers()
        '
        ' Restore Model view and draw un-transformed model on it 
        ModelRenderer.PaintToPictureBox(My.Forms.FrmMain.PictureBox1, TrussSession.CurrentInput, TrussSession.Display)
        ' An empty selection returns after the repaint, which clears all highlights.
        If GetSelectedElementNumbers() Is Nothing Then Return
        ''
        Dim NumSelectedElements As Integer
        NumSelectedElements = w.Length
        ''
        Dim i As Integer
        Dim NodeI, NodeJ As Long
        Dim Pen As Pen
        Dim FillBrush As SolidBrush

        For i = 1 To NumSelectedElements
            ''
            '' Draw selected elements
            '
            FillBrush = New SolidBrush(Color.FromArgb(60, SettingsAccess.GetSettings().ColorsGUI_ActiveNode))
            '
            Pen = New Pen(SettingsAccess.GetSettings().ColorsGUI_ActiveNode, 3)
            Pen.Dispose()

            ' The With block replaces the constructor colour, so the line is drawn 6 pixels wide
            ' in the active-element colour at alpha 180.
            Pen = New Pen(Color.FromArgb(255, SettingsAccess.GetSettings().ColorsModel_Elements), 6) With {.Color = Color.FromArgb(180, SettingsAccess.GetSettings().ColorsGUI_ActiveElement)}
            ''
            NodeI = ModelAndAnalysis.Model.Element(w(i - 1) - 1).NodeI
            NodeJ = ModelAndAnalysis.Model.Element(w(i - 1) - 1).NodeJ
            '
            ' Element bounding rectangle
            '
            Dim XMaxI, YMaxI As Double
            Dim XMaxJ, YMaxJ As Double
            XMaxI = GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(NodeI - 1).X.GivenValue, TrussSession.CurrentInput.Transform)
            ' The Y mapping takes the picture box height because screen Y grows downward while
            ' model Y grows upward.
            YMaxI = GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(NodeI - 1).Y.GivenValue, TrussSession.CurrentInput.Transform, My.Forms.FrmMain.PictureBox1.Height)
            '
            XMaxJ = GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(NodeJ - 1).X.GivenValue, TrussSession.CurrentInput.Transform)
            YMaxJ = GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(NodeJ - 1).Y.GivenValue, TrussSession.CurrentInput.Transform, My.Forms.FrmMain.PictureBox1.Height)
            '
            Dim MaxX, MinX, MaxY, MinY As Double
            MaxX = Max(XMaxI, XMaxJ)
            MinX = Min(XMaxI, XMaxJ)
            MaxY = Max(YMaxI, YMaxJ)
            MinY = Min(YMaxI, YMaxJ)
            '
            '' Element Center Line
            Using G As Graphics = My.Forms.FrmMain.PictureBox1.CreateGraphics()
                ' Device coordinates are narrowed to Integer for the pixel line call.
                GeometryDrawing.DrawPixelLine(G, Pen, CInt(XMaxI), CInt(YMaxI), CInt(XMaxJ), CInt(YMaxJ))
            End Using
            Pen.Dispose()
            FillBrush.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' When the edit text of NumPieces is cleared and focus leaves the control, the prompt text is
    ''' shown and the count is set back to 2.
    ''' </summary>
    Private Sub ResetCountDefaults(ByVal sender As Object, ByVal e As EventArgs) Handles NumPieces.Leave
        ' State update
        ''''''''''''''
        If NumPieces.Controls(1).Text = String.Empty Then
            NumPieces.Controls(1).Text = "Select ..."
            NumPieces.Value = CDec(2)
        End If
    End Sub

    ''' <summary>
    ''' Undo is enabled from history index 1 upward. Redo is enabled while the index is below the
    ''' last entry. Example: with 3 entries and index 2, undo is on and redo is off.
    ''' </summary>
    Private Sub UpdateNavigationButtons()

        '' Navigation buttons
        ''''''''''''''''''''''
        If TrussSession.ModelHistoryIndex >= 1 Then
            BtnGridDel.Enabled = True
        Else
            BtnGridDel.Enabled = False
        End If
        '
        If TrussSession.ModelHistoryIndex < (TrussSession.ModelHistory.Length - 1) Then
            BtnGridMinus.Enabled = True
        Else
            BtnGridMinus.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Splits each selected element into NumPieces pieces through Model.SubdivideElement, then
    ''' rebuilds the grid. The selection code below treats the new elements as the last rows of the
    ''' grid.
    ''' </summary>
    Private Sub SubdivideSelectedElements(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSubdivide.Click
        '' Subdivide Selected Elements
        '''''''''''''''''''''''''''''
        Dim w() As Object
        w = GetSelectedElementNumbers()
        If w Is Nothing Then
            ViewHelpers.ShowStatusMessage(Label20, "Empty selection", ViewHelpers.HighlightLevel.Warning, 4) : Return
        End If
        ''
        Dim NumSelectedElements As Long
        NumSelectedElements = w.Length
        ''
        Dim PiecesPerElement As Integer
        ' The Decimal value of NumPieces is converted implicitly to Integer.
        PiecesPerElement = NumPieces.Value
        ''
        Dim i As Integer
        For i = 1 To NumSelectedElements
            ModelAndAnalysis.Model.SubdivideElement(w(i - 1), PiecesPerElement)
        Next
        ''
        TrussSession.Display = TrussSession.ViewMode.Model
        ''
        My.Forms.FrmMain.SetStatusBarItems()
        ' Status bar and tool strip are refreshed because the element count has changed.
        My.Forms.FrmMain.SetToolStripItems()
        '
        '' Repaint Model area
        ''''''''''''''''''''''
        ModelRenderer.PaintToPictureBox(My.Forms.FrmMain.PictureBox1, TrussSession.CurrentInput, TrussSession.Display)
        ''
        LoadElementsGrid()
        '
        ' Keep last added selected
        DataGridView1.CurrentCell = DataGridView1.Rows(CInt(ModelAndAnalysis.Model.NumELEMENTS - 1)).Cells(0)
        '
        ' Keep multiple list selections, after list modification
        Dim SelectedElement As Object
        ' The original slots stay selected together with the new rows.
        For i = 1 To NumSelectedElements
            SelectedElement = w(i - 1)
            DataGridView1.Rows(SelectedElement - 1).Selected = True
        Next
        ' Remember newly inserted elements
        Dim NumNewElements As Long
        ' Splitting one element into PiecesPerElement pieces adds PiecesPerElement - 1 elements. For example, 2
        ' selected elements with 3 pieces each give 4 new elements.
        NumNewElements = NumSelectedElements * (PiecesPerElement - 1)
        For j As Integer = 1 To NumNewElements
            Dim NewRowIndex As Long
            ' Example: NumELEMENTS 10 and NumNewElements 4 make j = 1..4 select rows for elements
            ' 7 to 10.
            NewRowIndex = ModelAndAnalysis.Model.NumELEMENTS - NumNewElements + j
            DataGridView1.Rows(NewRowIndex - 1).Selected = True
        Next
        ''
        ViewHelpers.RecordModelChange()
        '' Update navigation buttons
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        UpdateNavigationButtons()
        '' Draw selected Elements based upon selected table rows
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        DrawSelectedElements()
    End Sub

    ''' <summary>
    ''' Columns 3 and 7 are painted as usual, then get a 3-pixel right border in the grid colour.
    ''' The DrawBorder arguments go left, top, right, bottom. Setting Handled stops the default
    ''' painting from drawing over the border.
    ''' </summary>
    Private Sub PaintColumnSeparators(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Handle painting of select columns. 
        ' Mark cell background and border using the DatagridView selection background color 
        ' and the borders the same color as cell styles SelectionBackColor.
        If DataGridView1.Columns(3).Index = e.ColumnIndex OrElse DataGridView1.Columns(7).Index = e.ColumnIndex Then
            ' All normal parts are painted first, so the cell looks like any other cell apart from
            ' the wider border.
            e.Paint(e.CellBounds, DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border Or DataGridViewPaintParts.ContentForeground Or DataGridViewPaintParts.ErrorIcon Or DataGridViewPaintParts.Focus Or DataGridViewPaintParts.SelectionBackground)
            ControlPaint.DrawBorder(e.Graphics, e.CellBounds, DataGridView1.GridColor, 0, ButtonBorderStyle.Solid, DataGridView1.GridColor, 0, ButtonBorderStyle.Solid, DataGridView1.GridColor, 3, ButtonBorderStyle.Solid, DataGridView1.GridColor, 0, ButtonBorderStyle.Solid)
            e.Handled = True
        End If
    End Sub

    Private Const sp As String = ","
    Private Const sTab As String = "{TAB}"

    ''' <summary>
    ''' Refills the material and section choices and the grid, one row per member (row r is
    ''' member r + 1), the way OnAddElementClick builds a row.
    ''' </summary>
    Private Sub LoadElementsGrid()
        _loading = True
        ' ComboBox1 and ComboBox3 list materials, and ComboBox2 and ComboBox4 list sections.
        ' FillChoices keeps each box's current choice while it still exists.
        FillChoices(ComboBox1, Model.Material, Model.NumMATERIALS, Model.DefaultMaterial)
        FillChoices(ComboBox3, Model.Material, Model.NumMATERIALS, Model.DefaultMaterial)
        FillChoices(ComboBox2, Model.Section, Model.NumSECTIONS, Model.DefaultSection)
        FillChoices(ComboBox4, Model.Section, Model.NumSECTIONS, Model.DefaultSection)
        DataGridView1.Rows.Clear()
        ' Rows are added in element order, which gives the row r to element r + 1 mapping that the
        ' other methods rely on.
        For r As Integer = 0 To CInt(Model.NumELEMENTS) - 1
            Dim El As ModelStructure.ElementStructure = Model.Element(r)
            ' The first two cells start empty. Columns 2 and 3 show the end nodes through
            ' NodeLetterLabel.
            DataGridView1.Rows.Add(New Object() {Nothing, Nothing, NodeLetterLabel(El.NodeI), NodeLetterLabel(El.NodeJ)})
            Dim Row As DataGridViewRow = DataGridView1.Rows(r)
            Dim MatCell As DataGridViewComboBoxCell = Row.Cells(0)
            ' Each combo cell gets its own copy of the choices, so a cell can only show an entry
            ' from these lists.
            MatCell.Items.AddRange(ComboBox1.Items.Cast(Of Object)().ToArray())
            ' Material and section numbers are 1-based, and Items is 0-based.
            MatCell.Value = MatCell.Items(CInt(El.Material) - 1)
            Dim SecCell As DataGridViewComboBoxCell = Row.Cells(1)
            SecCell.Items.AddRange(ComboBox2.Items.Cast(Of Object)().ToArray())
            SecCell.Value = SecCell.Items(CInt(El.Section) - 1)

            ' Section and material properties are converted into the model's units so that the
            ' products below are consistent before conversion to display units.
            Dim A As Double = Model.Section(CInt(El.Section) - 1).Area.ConvertTo(QuantityKind.Area, Model.Units)
            Dim Ix As Double = Model.Section(CInt(El.Section) - 1).MomentOfInertia2.ConvertTo(QuantityKind.MomentOfInertia, Model.Units)
            Dim Emod As Double = Model.Material(CInt(El.Material) - 1).ElasticModulus2.ConvertTo(QuantityKind.ElasticModulus, Model.Units)
            Dim gamma As Double = Model.Material(CInt(El.Material) - 1).Density2.ConvertTo(QuantityKind.Density, Model.Units)
            Dim pUy As Double = Model.Material(CInt(El.Material) - 1).YieldStress.ConvertTo(QuantityKind.Stress, Model.Units)
            ' L is the raw length used in the formulas. The length column uses
            ' ElementLengthInUnits instead.
            Dim L As Double = Model.ElementLength(r + 1)
            Row.Cells(4).Value = MathUtils.FormatFixed(Model.ElementLengthInUnits(r + 1), Model.Decimals.Length1)
            Row.Cells(5).Value = MathUtils.FormatFixed(Model.ElementAngleInUnits(r + 1), Model.Decimals.Angle)
            ' Volume is length times area, and column 7 multiplies this by density to give mass.
            Row.Cells(6).Value = MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(L * A, QuantityKind.Volume, Model.Units), Model.Decimals.Volume)
            Row.Cells(7).Value = MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(L * A * gamma, QuantityKind.Mass, Model.Units), Model.Decimals.Mass)
            ' The yield force is yield stress times area.
            Row.Cells(8).Value = MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(pUy * A, QuantityKind.Force, Model.Units), Model.Decimals.Force)
            ' Column 9 is π²·E·I / L². Example: E 200, I 2 and L 10 give π²·400/100, about 39.5,
            ' before display conversion.
            Row.Cells(9).Value = MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits((PI ^ 2) * Emod * Ix / (L ^ 2), QuantityKind.Force, Model.Units), Model.Decimals.Force)
            For IndexCell As Integer = 0 To 3
                Row.Cells(IndexCell).Style.BackColor = Color.Aquamarine
            Next
            ' A zero-length element is flagged by colouring its length cell Tomato.
            Row.Cells(4).Style.BackColor = If(L = 0, Color.Tomato, Color.LightGray)
            Row.HeaderCell.Value = ElementLabel(r + 1)
            Row.HeaderCell.Style.Font = New Font(DefaultFont, FontStyle.Bold)
        Next
        _loading = False
    End Sub

    ''' <summary>
    ''' Items "n: Name" for the first Count entries. The current choice is kept while it still
    ''' exists, otherwise the 1-based Preferred entry is chosen, otherwise the first.
    ''' </summary>
    Private Shared Sub FillChoices(ByVal Box As ComboBox, ByVal Entries As Array, ByVal Count As Long, ByVal Preferred As Long)
        ' The index is saved before Clear, because clearing removes the current selection.
        Dim Keep As Integer = Box.SelectedIndex
        Box.Items.Clear()
        For n As Integer = 1 To CInt(Count)
            ' Entries is a plain Array, so Name is resolved late. Each entry must expose a Name
            ' member.
            Box.Items.Add(n & ": " & CObj(Entries.GetValue(n - 1)).Name)
        Next
        ' Example: with Count 3, a kept index of 4 falls back to Preferred 2, which is index 1. If
        ' Preferred is 0 or out of range, index 0 is chosen.
        If Keep < 0 OrElse Keep >= Count Then Keep = CInt(If(Preferred >= 1 AndAlso Preferred <= Count, Preferred - 1, 0))
        ' When Count is 0 the box is left empty with no selection.
        If Count > 0 Then Box.SelectedIndex = Keep
    End Sub

    ''' <summary>
    ''' 1-based numbers of the members whose rows hold selected cells, ascending; Nothing when
    ''' none is selected.
    ''' </summary>
    Private Function GetSelectedElementNumbers() As Object()
        ' SortedSet removes duplicates and sorts, so several selected cells in one row count once.
        ' Both cell and row selections are gathered.
        Dim Numbers As New SortedSet(Of Integer)
        For Each Cell As DataGridViewCell In DataGridView1.SelectedCells
            Numbers.Add(Cell.RowIndex + 1)
        Next
        For Each Row As DataGridViewRow In DataGridView1.SelectedRows
            Numbers.Add(Row.Index + 1)
        Next
        If Numbers.Count = 0 Then Return Nothing
        ' The numbers are returned boxed in an Object array, which the callers index directly.
        Return Numbers.Cast(Of Object)().ToArray()
    End Function

    Private Sub DeleteSelectedElements()
        ' The selection is ascending, so the loop runs from the end to remove the highest numbers
        ' first.
        Dim w() As Object = GetSelectedElementNumbers()
        If w Is Nothing Then Return
        ' Highest first, because RemoveElement renumbers the members above the one removed.
        For i As Integer = w.Length - 1 To 0 Step -1
            ModelAndAnalysis.Model.RemoveElement(CLng(w(i)))
        Next
        ' The grid is rebuilt so that row r again matches element r + 1 after the renumbering.
        LoadElementsGrid()
        ModelRenderer.PaintToPictureBox(My.Forms.FrmMain.PictureBox1, TrussSession.CurrentInput, TrussSession.Display)
    End Sub

    Private Sub CopyDgvSelectionToClipboard()
        ' GetClipboardContent gives Nothing when there is nothing to copy, and then the clipboard
        ' is left unchanged.
        Dim Content As DataObject = DataGridView1.GetClipboardContent()
        If Content IsNot Nothing Then Clipboard.SetDataObject(Content)
    End Sub

End Class
