Imports System.Drawing
Imports System.ComponentModel
Imports PeltaTra.ModelAndAnalysis

''' <summary>
''' The results window opened on an analysed three-node truss: node 1 pinned, node 3 on a roller,
''' members 1-2, 2-3 and 1-3. The results are those the linear analysis leaves (metric units; member
''' column 1 = N, tension positive, column 0 = -N). Pictures are left out of the report.
''' </summary>
<Collection("Session")>
Public Class ResultsWindowTests
    Implements IDisposable

    Private ReadOnly Dialogs As New ModalDialogs
    Private ReadOnly Form As FrmResults

    Public Sub New()
        UnitConversionTables.LoadUnitTables()
        Dim m As ModelStructure = Model
        m.Reset()
        m.Units = MetricUnits
        m.AddMaterial("Steel", 210000000000.0, 7850, 235000000)
        m.AddSection("Bar", 0.001, 0.0000001)
        m.AddNode(0, 0) : m.AddNode(4, 3) : m.AddNode(8, 0)
        m.AddElement(1, 1, 1, 2) : m.AddElement(1, 1, 2, 3) : m.AddElement(1, 1, 1, 3)
        m.Constraint(0).DXCon = True : m.Constraint(0).DYCon = True : m.Constraint(2).DYCon = True
        m.RESULTSNodesDisplacementsMAT = Mat({0, 0, 0.0009, -0.012, 0.0018, 0})
        m.RESULTSElementLocalForcesMAT = Mat({-900, 900, 250000, -250000, -10000, 10000})
        m.RESULTSConstraintSpringReactionsMAT = Mat({0, 4321, 0, 0, 0, 4321})
        m.Analyzed = True
        With SettingsAccess.GetSettings()
            .Results_Model_Checked = False : .Results_ForceDiagram_Checked = False : .Results_StressDiagram_Checked = False
            .Results_StrainDiagram_Checked = False : .Results_ForceColorPlot_Checked = False : .Results_StressColorPlot_Checked = False
            .Results_StrainColorPlot_Checked = False : .Results_D_Checked = False : .Results_FBD_Checked = False
        End With
        Form = New FrmResults
        Form.Show()
    End Sub

    Private Shared Function Mat(v() As Double) As MathMatrix.Matrix1
        Dim r As New MathMatrix.Matrix1(v.Length \ 2, 2)
        For i As Integer = 0 To v.Length - 1
            r.Item(i \ 2, i Mod 2) = v(i)
        Next
        Return r
    End Function

    Private Shared Function Shown(value As Double, kind As QuantityKind) As Double
        Return UnitConversionTables.ConvertToDisplayUnits(value, kind, Model.Units)
    End Function

    Private Shared Function Cell(g As DataGridView, row As Integer, col As Integer) As String
        Return CStr(g.Rows(row).Cells(col).Value)
    End Function

    Private Shared Function Order(g As DataGridView) As String
        Return String.Join(",", g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.HeaderCell.Value)))
    End Function

    <Fact>
    Public Sub OpeningFillsEachGridWithTheResults()
        Dim constrained As Color = SettingsAccess.GetSettings().App_ColorConstrainedDOF
        ' Displacements: every node, constrained directions marked.
        Assert.Equal(NodeLabel(1) & "," & NodeLabel(2) & "," & NodeLabel(3), Order(Form.LoadsGrid))
        Assert.Equal(Shown(0.0009, QuantityKind.Displacement), Double.Parse(Cell(Form.LoadsGrid, 1, 0)), 9)
        Assert.Equal(Shown(-0.012, QuantityKind.Displacement), Double.Parse(Cell(Form.LoadsGrid, 1, 1)), 9)
        Assert.Equal(Math.Sqrt(Shown(0.0009, QuantityKind.Displacement) ^ 2 + Shown(-0.012, QuantityKind.Displacement) ^ 2), Double.Parse(Cell(Form.LoadsGrid, 1, 2)), 9)
        Assert.Equal(constrained, Form.LoadsGrid.Rows(2).Cells(1).Style.BackColor)
        Assert.Equal(Color.Empty, Form.LoadsGrid.Rows(2).Cells(0).Style.BackColor)
        ' Reactions: only supported nodes; the roller's free direction is blank.
        Assert.Equal(NodeLabel(1) & "," & NodeLabel(3), Order(Form.ForcesGrid))
        Assert.Equal("", Cell(Form.ForcesGrid, 1, 0))
        Assert.Equal(Shown(4321, QuantityKind.Force), Double.Parse(Cell(Form.ForcesGrid, 1, 1)), 9)
        ' Member results: N and N/A.
        Assert.Equal(3, Form.SummaryGrid.Rows.Count)
        Assert.Equal(Shown(-250000, QuantityKind.Force), Double.Parse(Cell(Form.SummaryGrid, 1, 0)), 6)
        Assert.Equal(Shown(-250000000.0, QuantityKind.Stress), Double.Parse(Cell(Form.SummaryGrid, 1, 1)), 3)
        ' Checks: the over-stressed, buckling member is marked; a member in tension has no buckling cells.
        Assert.Equal(Color.Tomato, Form.RestraintsGrid.Rows(1).Cells(2).Style.BackColor)
        Assert.Equal(Color.Tomato, Form.RestraintsGrid.Rows(1).Cells(5).Style.BackColor)
        Assert.Equal("", Cell(Form.RestraintsGrid, 0, 1))
        Assert.Equal(Color.Empty, Form.RestraintsGrid.Rows(0).Cells(5).Style.BackColor)
    End Sub

    <Fact>
    Public Sub SortingOrdersByValueAndTheResetButtonRestoresModelOrder()
        Form.SummaryGrid.Sort(Form.SummaryGrid.Columns(0), ListSortDirection.Ascending)
        Assert.Equal("2,1,3", Order(Form.SummaryGrid)) ' -250000 < 900 < 10000 (as text "10000" < "900")
        Form.ResultsTabControl.SelectedTab = Form.TabPageSummary
        Form.RefreshButton.PerformClick()
        Assert.Equal("1,2,3", Order(Form.SummaryGrid))
        Assert.Equal(SortOrder.None, Form.SummaryGrid.Columns(0).HeaderCell.SortGlyphDirection)
        ' The grids' compare: by value, and text after a number counts as that number.
        For Each pair In {({"10000", "900"}), ({"12.5 kN", "9"})}
            Dim e As New DataGridViewSortCompareEventArgs(Form.SummaryGrid.Columns(0), pair(0), pair(1), 0, 1)
            Form.SortAllDGVByValue(Form.SummaryGrid, e)
            Assert.Equal(1, e.SortResult)
        Next
    End Sub

    <Fact>
    Public Sub CopyPutsTheSelectedCellsWithTheirHeadersOnTheClipboard()
        Form.LoadsGrid.ClearSelection()
        Form.LoadsGrid.Rows(1).Cells(0).Selected = True
        Form.LoadsGrid.Rows(1).Cells(1).Selected = True
        Form.LoadsGrid.Focus()
        Form.ExportMenuItem.PerformClick()
        Dim lines() As String = Clipboard.GetText().Split({vbCrLf, vbLf}, StringSplitOptions.None)
        Assert.Equal(vbTab & Form.LoadsGrid.Columns(0).HeaderText & vbTab & Form.LoadsGrid.Columns(1).HeaderText, lines(0))
        Assert.Equal(NodeLabel(2) & vbTab & Cell(Form.LoadsGrid, 1, 0) & vbTab & Cell(Form.LoadsGrid, 1, 1), lines(1))
    End Sub

    <Fact>
    Public Sub RefreshBuildsTheReportWithTheTickedTablesOnly()
        Form.CheckOptionOne.Checked = False ' reactions left out
        Form.ResultsTabControl.SelectedTab = Form.TabPageDisplacements
        Form.ApplyButton.PerformClick()
        Dim text As String = Form.NotesBox.Text
        Assert.Contains(Cell(Form.LoadsGrid, 1, 1), text)
        Assert.Contains(Cell(Form.SummaryGrid, 1, 1), text)
        Assert.Contains(Cell(Form.RestraintsGrid, 1, 2), text)
        Assert.DoesNotContain(Cell(Form.ForcesGrid, 0, 1), text)
        Assert.StartsWith("{\rtf", Form.NotesBox.Rtf)
    End Sub

    <Fact>
    Public Sub PictureSizeOutsideTheRangeIsRefusedAndAValidOneIsStored()
        Form.ExtremeTextBox.Text = "1500"
        Form.ValidateChildren()
        Assert.NotEqual("", Form.ResultsErrorProvider.GetError(Form.ExtremeTextBox))
        Assert.True(Form.ErrorInTxt)
        Form.ExtremeTextBox.Text = "1000"
        Form.ValidateChildren()
        Assert.Equal("", Form.ResultsErrorProvider.GetError(Form.ExtremeTextBox))
        Assert.Equal(1000, SettingsAccess.GetSettings().Results_PictSize)
        Assert.NotEqual("", Form.NotesBox.Text) ' the report is rebuilt with the new size
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        Dialogs.Dispose()
        SettingsAccess.GetSettings().Reload()
    End Sub

End Class
