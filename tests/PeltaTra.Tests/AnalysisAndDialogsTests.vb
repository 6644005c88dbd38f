Imports PeltaTra.ModelAndAnalysis

' The dialogs work on the one global model and session, so these tests must not run beside
' other tests that change them.
<Collection("Session")>
Public Class AnalysisAndDialogsTests

    ' Apex truss: nodes (0,0), (5,3), (10,0), members 1-2 and 2-3, both ends pinned.
    ' E A = 210e9 * 0.00285, L = Sqrt(34), sin = 3 / L.
    Private Shared Function ApexTruss() As ModelStructure
        UnitConversionTables.LoadUnitTables()
        Dim m As New ModelStructure
        m.Reset()
        m.AddMaterial("Steel", 210000000000.0, 7850, 235000000)
        m.AddSection("Bar", 0.00285, 0.00001943)
        m.AddNode(0, 0)
        m.AddNode(5, 3)
        m.AddNode(10, 0)
        m.AddElement(1, 1, 1, 2)
        m.AddElement(1, 1, 2, 3)
        m.Constraint(0).DXCon = True : m.Constraint(0).DYCon = True
        m.Constraint(2).DXCon = True : m.Constraint(2).DYCon = True
        Return m
    End Function

    Private Shared Sub AssertBalanced(m As ModelStructure)
        For Each s In m.GlobalResultants()
            Assert.Equal(0.0, s, 6)
        Next
    End Sub

    <Fact>
    Public Sub LinearAnalysisOfTheApexTrussMatchesTheHandSolution()
        Dim m = ApexTruss()
        m.SetNodalLoad(2, 0, -10000)
        m.AnalyseLinear()
        Dim L = Math.Sqrt(34), EA = 210000000000.0 * 0.00285
        Dim N = -10000 * L / 6                       ' both bars in compression
        Assert.True(m.Analyzed)
        For e = 0 To 1
            Assert.Equal(N, m.RESULTSElementLocalForcesMAT.Item(e, 1), 6)
            Assert.Equal(0.0, m.RESULTSElementLocalForcesMAT.Item(e, 0) + m.RESULTSElementLocalForcesMAT.Item(e, 1))
        Next
        Assert.Equal(0.0, m.RESULTSNodesDisplacementsMAT.Item(1, 0), 12)
        Assert.Equal(-2 * 10000 * L ^ 3 / (36 * EA), m.RESULTSNodesDisplacementsMAT.Item(1, 1), 12)
        Assert.Equal(0.0, m.RESULTSNodesDisplacementsMAT.Item(0, 1))
        Assert.Equal(10000 * 5 / 6.0, m.RESULTSConstraintSpringReactionsMAT.Item(0, 0), 6)
        Assert.Equal(5000.0, m.RESULTSConstraintSpringReactionsMAT.Item(0, 1), 6)
        Assert.Equal(-10000 * 5 / 6.0, m.RESULTSConstraintSpringReactionsMAT.Item(2, 0), 6)
        AssertBalanced(m)
    End Sub

    <Fact>
    Public Sub BaseAccelerationLoadsEachMemberWithItsWeightHalfAtEachEnd()
        Dim m = ApexTruss()
        m.AccelerationY.GivenValue = -9.81
        m.AnalyseLinear()
        Dim L = Math.Sqrt(34), W = 7850 * 0.00285 * 9.81 * L   ' weight of one bar
        ' The apex carries half of each bar: W; each support takes its bar's lower half directly.
        Assert.Equal(-W * L / 6, m.RESULTSElementLocalForcesMAT.Item(0, 1), 6)
        Assert.Equal(W, m.RESULTSConstraintSpringReactionsMAT.Item(0, 1), 6)
        AssertBalanced(m)
    End Sub

    <Fact>
    Public Sub SpringSupportAndAxialMemberLoadShareTheLoadByStiffness()
        ' One bar (0,0)-(2,0), node 1 pinned, node 2 held in y on a spring k in x, load q along x.
        UnitConversionTables.LoadUnitTables()
        Dim m As New ModelStructure
        m.Reset()
        m.AddMaterial("Steel", 200000000000.0, 0, 0)
        m.AddSection("Bar", 0.001, 0)
        m.AddNode(0, 0)
        m.AddNode(2, 0)
        m.AddElement(1, 1, 1, 2)
        m.Constraint(0).DXCon = True : m.Constraint(0).DYCon = True
        m.Constraint(1).DYCon = True
        m.Spring(1).KXStif.GivenValue = 100000000.0
        m.SetElementalLoad(1, 5000, 0)
        m.AnalyseLinear()
        Dim k = 100000000.0, EAL = 200000000000.0 * 0.001 / 2, qL = 5000 * 2.0
        Dim u = qL / 2 / (EAL + k)
        Assert.Equal(u, m.RESULTSNodesDisplacementsMAT.Item(1, 0), 12)
        Assert.Equal(EAL * u, m.RESULTSElementLocalForcesMAT.Item(0, 1), 6)
        Assert.Equal(-k * u, m.RESULTSConstraintSpringReactionsMAT.Item(1, 0), 6)
        Assert.Equal(-qL + k * u, m.RESULTSConstraintSpringReactionsMAT.Item(0, 0), 6)
        AssertBalanced(m)
    End Sub

    ' A(0,0) B(4,0) C(8,0) D(6,3) E(2,3); A-B, B-C, E-B, B-D of 0.002 m2, C-D, D-E, E-A of 0.003 m2;
    ' loads (10, -20) kN at E, -15 kN at D, 2 kN/m down on D-E; pinned at A and C when supported.
    Private Shared Function BridgeTruss(supported As Boolean) As ModelStructure
        UnitConversionTables.LoadUnitTables()
        Dim m As New ModelStructure
        m.Reset()
        m.AddMaterial("Steel", 210000000000.0, 7850, 235000000)
        m.AddSection("A2", 0.002, 0.00001)
        m.AddSection("A3", 0.003, 0.00001)
        Dim X = {0, 4, 8, 6, 2}, Y = {0, 0, 0, 3, 3}
        For k = 0 To 4 : m.AddNode(X(k), Y(k)) : Next
        Dim S = {1, 1, 2, 2, 2, 1, 1}, I = {1, 2, 3, 4, 5, 5, 2}, J = {2, 3, 4, 5, 1, 2, 4}
        For k = 0 To 6 : m.AddElement(1, S(k), I(k), J(k)) : Next
        m.SetNodalLoad(5, 10000, -20000)
        m.SetNodalLoad(4, 0, -15000)
        m.SetElementalLoad(4, 0, -2000)
        If supported Then
            m.Constraint(0).DXCon = True : m.Constraint(0).DYCon = True
            m.Constraint(2).DXCon = True : m.Constraint(2).DYCon = True
        End If
        m.AnalyseLinear()
        Return m
    End Function

    <Fact>
    Public Sub TheBridgeTrussGivesItsMemberForcesAndReactions()
        Dim m = BridgeTruss(True)
        Dim N = {3333.3, -3333.3, -28844.4, -19333.3, -22835.2, -6009.3, 6009.3}
        For e = 0 To 6
            Assert.Equal(N(e), m.RESULTSElementLocalForcesMAT.Item(e, 1), 1)
        Next
        Assert.Equal(9333.33, m.RESULTSConstraintSpringReactionsMAT.Item(0, 0), 2)
        Assert.Equal(19000.0, m.RESULTSConstraintSpringReactionsMAT.Item(0, 1), 2)
        Assert.Equal(-19333.33, m.RESULTSConstraintSpringReactionsMAT.Item(2, 0), 2)
        Assert.Equal(24000.0, m.RESULTSConstraintSpringReactionsMAT.Item(2, 1), 2)
    End Sub

    ' A mechanism meets an exact zero pivot; a truss without supports only a rounded one.
    <Fact>
    Public Sub AMechanismOrAnUnsupportedTrussIsNotAnalyzed()
        Dim m = ApexTruss()
        m.Constraint(2).DXCon = False
        m.Constraint(0).DXCon = False
        m.SetNodalLoad(2, 1000, 0)
        m.AnalyseLinear()
        Assert.False(m.Analyzed)
        Assert.False(BridgeTruss(False).Analyzed)
    End Sub

    ' The dialogs work on the global model: the apex truss with its undo history of one state.
    Private Shared Sub OpenModel()
        Model = ApexTruss()
        TrussSession.ModelHistory = {DeepCopy(Of ModelStructure)(Model)}
        TrussSession.ModelHistoryIndex = 0
    End Sub

    <Fact>
    Public Sub TheAnalysisDialogAnalysesTheModelOrReportsAMechanism()
        OpenModel()
        Model.SetNodalLoad(2, 0, -10000)
        Dim f As New DialogAnalysis
        f.Show()
        f.OK_Button_Click(f, EventArgs.Empty)
        Assert.True(Model.Analyzed)
        Assert.Equal(-10000 * Math.Sqrt(34) / 6, Model.RESULTSElementLocalForcesMAT.Item(0, 1), 6)
        Assert.Equal(TrussSession.ViewMode.AxialForces, TrussSession.Display)
        Model.Constraint(0).DXCon = False
        Model.Constraint(2).DXCon = False
        f = New DialogAnalysis
        f.Show()
        f.OK_Button_Click(f, EventArgs.Empty)
        Assert.False(Model.Analyzed)
        Assert.Equal(DialogResult.Abort, f.DialogResult)
    End Sub

    <Fact>
    Public Sub TheNodesDialogMovesThePickedNodeAndCancelPutsBackAddedNodes()
        OpenModel()
        TrussSession.SelectedNode = 2
        Dim f As New DialogNodes
        f.Show()
        Assert.Equal(1, f.Grid.CurrentCell.RowIndex)
        f.Grid.Item(1, 1).Value = "4"
        f.OK_Button_Click(f, EventArgs.Empty)
        Assert.Equal(5.0, Model.Node(1).X.GivenValue)
        Assert.Equal(4.0, Model.Node(1).Y.GivenValue)
        Assert.Equal(1, TrussSession.ModelHistoryIndex)
        f = New DialogNodes
        f.Show()
        f.AddButton_Click(f, EventArgs.Empty)
        f.AddButton_Click(f, EventArgs.Empty)
        f.Grid.CurrentCell = f.Grid.Item(0, 3)
        f.DeleteButton_Click(f, EventArgs.Empty)
        Assert.Equal(4L, Model.NodeCount())
        Assert.Equal(4, f.Grid.Rows.Count)
        f.Cancel_Button_Click(f, EventArgs.Empty)
        Assert.Equal(3L, Model.NodeCount())
        Assert.Equal(4.0, Model.Node(1).Y.GivenValue)
    End Sub

    <Fact>
    Public Sub AnInvalidCoordinateIsRefusedAndTheDialogStaysOpen()
        OpenModel()
        Using f As New DialogNodes
            f.Show()
            f.Grid.Item(0, 2).Value = "ten"
            f.OK_Button_Click(f, EventArgs.Empty)
            Assert.True(f.Visible)
            Assert.Equal("invalid number", f.Grid.Rows(2).ErrorText)
            Assert.Equal(10.0, Model.Node(2).X.GivenValue)
        End Using
    End Sub

    <Fact>
    Public Sub TheNodalLoadsDialogSetsAndClearsOnlyTheEditedLoads()
        OpenModel()
        Model.Analyzed = True
        Dim f As New DialogNodeLoads
        f.Show()
        f.OK_Button_Click(f, EventArgs.Empty)
        Assert.True(Model.Analyzed)                      ' nothing edited, nothing written
        TrussSession.SelectedNode = 2
        f = New DialogNodeLoads
        f.Show()
        Assert.Equal(1, f.Grid.CurrentCell.RowIndex)
        f.Grid.Item(1, 1).Value = "-500"
        f.OK_Button_Click(f, EventArgs.Empty)
        Assert.Equal(-500.0, Model.NodalLoad(1).FY.GivenValue)
        Assert.False(Model.Analyzed)
        f = New DialogNodeLoads
        f.Show()
        f.Grid.Item(0, 0).Value = "7"
        f.Cancel_Button_Click(f, EventArgs.Empty)
        Assert.False(Model.HasNodalLoad(1))
        f = New DialogNodeLoads
        f.Show()
        f.Grid.Item(1, 1).Value = "0"
        f.OK_Button_Click(f, EventArgs.Empty)
        Assert.False(Model.HasNodalLoad(2))
    End Sub

    <Fact>
    Public Sub TheMemberLoadsDialogSetsTheLoadOfThePickedMember()
        OpenModel()
        TrussSession.SelectedMember = 2
        Dim f As New DialogElementLoads
        f.Show()
        Assert.Equal(1, f.Grid.CurrentCell.RowIndex)
        f.Grid.Item(1, 1).Value = "-2.5"
        f.OK_Button_Click(f, EventArgs.Empty)
        Assert.Equal(-2.5, Model.ElementalLoad(1).ForceY.GivenValue)
        Assert.False(Model.HasElementalLoad(1))
        Assert.Equal(0L, TrussSession.SelectedMember)
    End Sub

    <Fact>
    Public Sub TheLoadsDialogStoresTheBaseAccelerationAndRefusesText()
        OpenModel()
        Using f As New DialogLoads
            f.Show()
            f.TxtAccelerationY.Text = "g"
            f.OK_Button_Click(f, EventArgs.Empty)
            Assert.Equal("invalid number", f.LblStatus.Text)
            Assert.Equal(0.0, Model.AccelerationY.GivenValue)
            f.TxtAccelerationY.Text = "-9.81"
            f.OK_Button_Click(f, EventArgs.Empty)
        End Using
        Assert.Equal(-9.81, Model.AccelerationY.GivenValue)
        Assert.Equal(0.0, Model.AccelerationX.GivenValue)
    End Sub

    <Fact>
    Public Sub TheSupportsDialogSetsConstraintsAndSprings()
        OpenModel()
        Dim f As New DialogSupports
        f.Show()
        Assert.Equal(True, f.Grid.Item(0, 0).Value)
        f.Grid.Item(0, 2).Value = False
        f.Grid.Item(2, 2).Value = "1000"
        f.OK_Button_Click(f, EventArgs.Empty)
        Assert.False(Model.Constraint(2).DXCon)
        Assert.True(Model.Constraint(2).DYCon)
        Assert.Equal(1000.0, Model.Spring(2).KXStif.GivenValue)
        Assert.Equal(1, TrussSession.ModelHistoryIndex)
    End Sub

    <Fact>
    Public Sub TheGridSpacingDialogStoresSizesWithinTheOptionLimits()
        Dim grid = SettingsAccess.GetSettings().DrawGeneral_GridSize, snap = SettingsAccess.GetSettings().DrawGeneral_SnapSize
        Try
            Using f As New FrmGridSpacing
                f.Show()
                f.TxtGridSize.Text = "0"
                f.OK_Button_Click(f, EventArgs.Empty)
                Assert.StartsWith("Valid values are larger", f.LblStatus.Text)
                Assert.Equal(grid, SettingsAccess.GetSettings().DrawGeneral_GridSize)
                f.TxtGridSize.Text = "2.5"
                f.TxtSnapSize.Text = "0.5"
                f.OK_Button_Click(f, EventArgs.Empty)
            End Using
            Assert.Equal("2.5", SettingsAccess.GetSettings().DrawGeneral_GridSize)
            Assert.Equal("0.5", SettingsAccess.GetSettings().DrawGeneral_SnapSize)
        Finally
            SettingsAccess.GetSettings().DrawGeneral_GridSize = grid
            SettingsAccess.GetSettings().DrawGeneral_SnapSize = snap
        End Try
    End Sub

End Class
