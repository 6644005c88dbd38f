Imports System.Drawing
Imports System.ComponentModel
Imports PeltaTra.ModelAndAnalysis

''' <summary>
''' The results window opened on a three-node truss analysed by the program: node 1 pinned, node 3
''' on a roller, members 1-2, 2-3 and 1-3, a load of (60 kN, -300 kN) at node 2. Statics give
''' N = -212.5, -287.5 and +230 kN: member 2 yields, both compressed members buckle. Pictures are
''' left out of the report.
''' </summary>
<Collection("Session")>
Public Class ResultsWindowTests
    Implements IDisposable

    ''' <summary>
    ''' Created with each test and disposed in Dispose. The save test replaces it part way through.
    ''' </summary>
    Private ReadOnly Dialogs As New ModalDialogs
    Private ReadOnly Form As FrmResults

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own freshly analysed model
    ''' and its own open window.
    ''' </summary>
    Public Sub New()
        UnitConversionTables.LoadUnitTables()
        Dim m As ModelStructure = Model
        m.Reset()
        m.AddMaterial("Steel", 210000000000.0, 7850, 235000000)
        ' The small moment of inertia of 1e-7 is what lets the compressed members buckle under
        ' forces of a few hundred kN.
        m.AddSection("Bar", 0.001, 0.0000001)
        m.AddNode(0, 0) : m.AddNode(4, 3) : m.AddNode(8, 0)
        m.AddElement(1, 1, 1, 2) : m.AddElement(1, 1, 2, 3) : m.AddElement(1, 1, 1, 3)
        m.Constraint(0).DXCon = True : m.Constraint(0).DYCon = True : m.Constraint(2).DYCon = True
        ' The load is in newtons. Moments about node 1 give a reaction at node 3 of (4 * 300 + 3 *
        ' 60) / 8 = 172.5 kN.
        m.SetNodalLoad(2, 60000, -300000)
        m.AnalyseLinear()
        ' Every picture option is cleared, so the report holds tables only; Dispose reloads the
        ' settings afterwards.
        With SettingsAccess.GetSettings()
            .Results_Model_Checked = False : .Results_ForceDiagram_Checked = False : .Results_StressDiagram_Checked = False
            .Results_StrainDiagram_Checked = False : .Results_ForceColorPlot_Checked = False : .Results_StressColorPlot_Checked = False
            .Results_StrainColorPlot_Checked = False : .Results_D_Checked = False : .Results_FBD_Checked = False
        End With
        Form = New FrmResults
        ' Showing the form fills the grids from the analysis results.
        Form.Show()
    End Sub

    ''' <summary>
    ''' Results are stored in SI units. The grids show them converted to the model's display units,
    ''' so expected values go through the same conversion.
    ''' </summary>
    Private Shared Function Shown(value As Double, kind As QuantityKind) As Double
        Return UnitConversionTables.ConvertToDisplayUnits(value, kind, Model.Units)
    End Function

    ''' <summary>
    ''' The grids hold text, so values are compared by parsing that text back to a number.
    ''' </summary>
    Private Shared Function Cell(g As DataGridView, row As Integer, col As Integer) As String
        Return CStr(g.Rows(row).Cells(col).Value)
    End Function

    ''' <summary>
    ''' The row header texts joined by commas give the current row order, such as "2,1,3".
    ''' </summary>
    Private Shared Function Order(g As DataGridView) As String
        Return String.Join(",", g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.HeaderCell.Value)))
    End Function

    <Fact>
    Public Sub BeforeAnAnalysisTheWindowOpensWithEmptyGrids()
        ' The window from the constructor is closed, and a node is added after the analysis. A
        ' window opened now must show no rows, even after regenerating.
        Form.Dispose()
        Model.AddNode(8, 3)
        Using f As New FrmResults
            f.Show()
            f.DisplacementsRegenerateButton.PerformClick()
            For Each g In {f.DisplacementsGrid, f.SupportReactionsGrid, f.ElementResultsGrid, f.ElementChecksGrid}
                Assert.Equal(0, g.Rows.Count)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub OpeningFillsEachGridWithTheResults()
        ' Row n of the displacement matrix holds node n+1's X and Y components, so row 1 is node
        ' 2.
        Dim d As MathMatrix.Matrix1 = Model.RESULTSNodesDisplacementsMAT
        Dim ux As Double = Shown(d.Item(1, 0), QuantityKind.Displacement), uy As Double = Shown(d.Item(1, 1), QuantityKind.Displacement)
        ' Displacements: every node, constrained directions marked.
        Assert.Equal(NodeLabel(1) & "," & NodeLabel(2) & "," & NodeLabel(3), Order(Form.DisplacementsGrid))
        Assert.Equal(ux, Double.Parse(Cell(Form.DisplacementsGrid, 1, 0)), 9)
        Assert.Equal(uy, Double.Parse(Cell(Form.DisplacementsGrid, 1, 1)), 9)
        ' Column 2 is the length of the displacement vector, the square root of ux² + uy².
        Assert.Equal(Math.Sqrt(ux ^ 2 + uy ^ 2), Double.Parse(Cell(Form.DisplacementsGrid, 1, 2)), 9)
        ' Row 2 is the roller at node 3: its held Y cell is coloured, and its free X cell keeps no
        ' colour.
        Assert.Equal(SettingsAccess.GetSettings().App_ColorConstrainedDOF, Form.DisplacementsGrid.Rows(2).Cells(1).Style.BackColor)
        Assert.Equal(Color.Empty, Form.DisplacementsGrid.Rows(2).Cells(0).Style.BackColor)
        ' Reactions: only supported nodes; the roller's free direction is blank.
        Assert.Equal(NodeLabel(1) & "," & NodeLabel(3), Order(Form.SupportReactionsGrid))
        ' The pin at node 1 takes -60 kN in X to balance the 60 kN load.
        Assert.Equal(Shown(-60000, QuantityKind.Force), Double.Parse(Cell(Form.SupportReactionsGrid, 0, 0)), 6)
        ' Row 1 is node 3, which is free in X, so its X reaction cell stays empty.
        Assert.Equal("", Cell(Form.SupportReactionsGrid, 1, 0))
        Assert.Equal(Shown(172500, QuantityKind.Force), Double.Parse(Cell(Form.SupportReactionsGrid, 1, 1)), 6)
        ' Member results: N and N/A.
        Assert.Equal(3, Form.ElementResultsGrid.Rows.Count)
        Assert.Equal(Shown(-287500, QuantityKind.Force), Double.Parse(Cell(Form.ElementResultsGrid, 1, 0)), 6)
        ' Stress is N / A: -287500 / 0.001 = -2.875e8 Pa, beyond the 235 MPa given for the
        ' material, so member 2 yields.
        Assert.Equal(Shown(-287500000.0, QuantityKind.Stress), Double.Parse(Cell(Form.ElementResultsGrid, 1, 1)), 3)
        ' Checks: buckling marks both compressed members, yielding only member 2; the member in
        ' tension has no buckling cells.
        Assert.Equal(Color.Tomato, Form.ElementChecksGrid.Rows(0).Cells(2).Style.BackColor)
        Assert.Equal(Color.Empty, Form.ElementChecksGrid.Rows(0).Cells(5).Style.BackColor)
        Assert.Equal(Color.Tomato, Form.ElementChecksGrid.Rows(1).Cells(5).Style.BackColor)
        ' Member 3 is in tension, so it has no buckling text. Its 230 MPa is under 235, so it is
        ' not marked for yielding either.
        Assert.Equal("", Cell(Form.ElementChecksGrid, 2, 1))
        Assert.Equal(Color.Empty, Form.ElementChecksGrid.Rows(2).Cells(5).Style.BackColor)
    End Sub

    <Fact>
    Public Sub SortingOrdersByValueAndTheResetButtonRestoresModelOrder()
        Form.ElementResultsGrid.Sort(Form.ElementResultsGrid.Columns(0), ListSortDirection.Ascending)
        ' An ascending sort on N orders the members -287500, -212500, 230000.
        Assert.Equal("2,1,3", Order(Form.ElementResultsGrid)) ' -287500 < -212500 < 230000
        Form.ResultsTabControl.SelectedTab = Form.TabPageElementResults
        ' Regenerating on the element results tab puts the rows back in member order and clears
        ' the sort glyph.
        Form.ElementResultsRegenerateButton.PerformClick()
        Assert.Equal("1,2,3", Order(Form.ElementResultsGrid))
        Assert.Equal(SortOrder.None, Form.ElementResultsGrid.Columns(0).HeaderCell.SortGlyphDirection)
        ' The grids' compare: by value, and text after a number counts as that number.
        For Each pair In {({"10000", "900"}), ({"12.5 kN", "9"})}
            ' A text comparison would put "10000" before "900". A numeric one returns 1, and "12.5
            ' kN" is compared as 12.5 against 9.
            Dim e As New DataGridViewSortCompareEventArgs(Form.ElementResultsGrid.Columns(0), pair(0), pair(1), 0, 1)
            Form.SortAllDGVByValue(Form.ElementResultsGrid, e)
            Assert.Equal(1, e.SortResult)
        Next
    End Sub

    <Fact>
    Public Sub CopyPutsTheSelectedCellsWithTheirHeadersOnTheClipboard()
        Form.DisplacementsGrid.ClearSelection()
        ' Two cells of row 1, which is node 2, are selected.
        Form.DisplacementsGrid.Rows(1).Cells(0).Selected = True
        Form.DisplacementsGrid.Rows(1).Cells(1).Selected = True
        Form.DisplacementsGrid.Focus()
        Form.CopyMenuItem.PerformClick()
        ' Splitting on CRLF or LF handles either line ending.
        Dim lines() As String = Clipboard.GetText().Split({vbCrLf, vbLf}, StringSplitOptions.None)
        ' The header line starts with a tab that stands for the row header column.
        Assert.Equal(vbTab & Form.DisplacementsGrid.Columns(0).HeaderText & vbTab & Form.DisplacementsGrid.Columns(1).HeaderText, lines(0))
        ' Each data line starts with the row's node label, then the selected cells separated by
        ' tabs.
        Assert.Equal(NodeLabel(2) & vbTab & Cell(Form.DisplacementsGrid, 1, 0) & vbTab & Cell(Form.DisplacementsGrid, 1, 1), lines(1))
    End Sub

    <Fact>
    Public Sub RefreshBuildsTheReportWithTheTickedTablesOnly()
        ' With the reactions table unticked, the rebuilt report must leave out the reaction
        ' values.
        Form.ReactionsTableCheck.Checked = False ' reactions left out
        Form.ResultsTabControl.SelectedTab = Form.TabPageReport
        ' Apply on the report tab rebuilds the report from the ticked tables.
        Form.ApplyButton.PerformClick()
        Dim text As String = Form.ReportTextBox.Text
        Assert.Contains(Cell(Form.DisplacementsGrid, 1, 1), text)
        Assert.Contains(Cell(Form.ElementResultsGrid, 1, 1), text)
        Assert.Contains(Cell(Form.ElementChecksGrid, 1, 2), text)
        Assert.DoesNotContain(Cell(Form.SupportReactionsGrid, 0, 1), text)
        Assert.StartsWith("{\rtf", Form.ReportTextBox.Rtf)
        ' Saved as an RTF file through the save button's file dialog.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".rtf")
        ' The constructor's ModalDialogs is disposed before one given the temp path is set up for
        ' the file dialog.
        Dialogs.Dispose()
        Using New ModalDialogs(file)
            ' Clicking ResetButton here opens the file dialog and writes the report to the chosen
            ' path.
            Form.ResetButton.PerformClick()
        End Using
        Dim saved = IO.File.ReadAllText(file)
        IO.File.Delete(file)
        Assert.StartsWith("{\rtf", saved)
        Assert.Contains(Cell(Form.ElementResultsGrid, 1, 1), saved)
    End Sub

    <Fact>
    Public Sub PictureSizeOutsideTheRangeIsRefusedAndAValidOneIsStored()
        ' 1500 is refused: the error provider shows a message and ErrorInTxt is set.
        Form.PictSizeTextBox.Text = "1500"
        ' ValidateChildren raises validation on the text box, just as leaving it would.
        Form.ValidateChildren()
        Assert.NotEqual("", Form.ResultsErrorProvider.GetError(Form.PictSizeTextBox))
        Assert.True(Form.ErrorInTxt)
        Form.PictSizeTextBox.Text = "1000"
        Form.ValidateChildren()
        Assert.Equal("", Form.ResultsErrorProvider.GetError(Form.PictSizeTextBox))
        ' A valid size is stored in the settings straight away.
        Assert.Equal(1000, SettingsAccess.GetSettings().Results_PictSize)
        Assert.NotEqual("", Form.ReportTextBox.Text) ' the report is rebuilt with the new size
    End Sub

    ''' <summary>
    ''' xUnit calls this after each test. Reloading the settings discards the picture ticks and size
    ''' changed by the test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        Dialogs.Dispose()
        SettingsAccess.GetSettings().Reload()
    End Sub

End Class
