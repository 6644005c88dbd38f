Imports PeltaTra.ModelAndAnalysis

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

    <Fact>
    Public Sub AMechanismIsNotAnalyzed()
        Dim m = ApexTruss()
        m.Constraint(2).DXCon = False
        m.Constraint(0).DXCon = False
        m.SetNodalLoad(2, 1000, 0)
        m.AnalyseLinear()
        Assert.False(m.Analyzed)
    End Sub

End Class
