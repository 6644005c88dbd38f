Imports PeltaTra.ModelAndAnalysis

''' <summary>
''' Checks ModelStructure's editing and geometry helpers on a two-member model that TwoBarModel
''' rebuilds for each test. Node and member numbers passed in are 1-based, while Node, Element and
''' NodalLoad are read by 0-based index. The Session collection keeps these tests from running in
''' parallel with the other classes in that collection.
''' </summary>
<Collection("Session")>
Public Class ModelStructureTests

    ' Three nodes, two members 1-2 and 2-3, one material and one section.
    Private Shared Function TwoBarModel() As ModelStructure
        Dim m As New ModelStructure
        m.Reset()
        m.AddMaterial("Steel", 210000000000.0, 7850, 235000000)
        m.AddSection("Bar", 0.00285, 0.00001943)
        m.AddNode(0, 0)
        m.AddNode(5, 3)
        m.AddNode(10, 0)
        m.AddElement(1, 1, 1, 2)
        m.AddElement(1, 1, 2, 3)
        Return m
    End Function

    <Fact>
    Public Sub RemoveNodeRemovesItsMembersAndRenumbersTheRest()
        Dim m = TwoBarModel()
        m.SetNodalLoad(3, 4, -6)
        ' Removing node 1 drops member 1-2. Old member 2-3 becomes member 1 and runs 1-2, and node
        ' 3's load follows its node to NodalLoad(1).
        m.RemoveNode(1, False)
        Assert.Equal(2L, m.NodeCount())
        Assert.Equal(1L, m.NumELEMENTS)
        Assert.Equal(1L, m.Element(0).NodeI)
        Assert.Equal(2L, m.Element(0).NodeJ)
        Assert.Equal(-6.0, m.NodalLoad(1).FY.GivenValue)
    End Sub

    <Fact>
    Public Sub SubdivideElementAddsEvenlySpacedNodesAndMembers()
        Dim m = TwoBarModel()
        m.Analyzed = True
        ' Member 2 runs from (5,3) to (10,0). Cutting it in three adds node 4 at (6.667, 2) and
        ' node 5 at (8.333, 1), ends member 2 at node 4 and gives a last member 5-3.
        m.SubdivideElement(2, 3)
        Assert.False(m.Analyzed)
        Assert.Equal(5L, m.NodeCount())
        Assert.Equal(4L, m.NumELEMENTS)
        Assert.Equal(4L, m.Element(1).NodeJ)
        Assert.Equal(5 + 5 / 3.0, m.Node(3).X.GivenValue, 9)
        Assert.Equal(2.0, m.Node(3).Y.GivenValue, 9)
        Assert.Equal(5L, m.Element(3).NodeI)
        Assert.Equal(3L, m.Element(3).NodeJ)
    End Sub

    <Fact>
    Public Sub FindNodeReturnsTheNodeWithinToleranceOrZero()
        Dim m = TwoBarModel()
        ' The node at (5,3) is 0.05 away, inside 0.1, so number 2 is returned; with zero tolerance
        ' nothing matches and 0 comes back.
        Assert.Equal(2L, m.FindNode(New MathGeometry.TwoDPoint With {.X = 5.05, .Y = 3}, 0.1))
        Assert.Equal(0L, m.FindNode(New MathGeometry.TwoDPoint With {.X = 5.05, .Y = 3}, 0))
    End Sub

    <Fact>
    Public Sub SegmentsIntersectFindsAVerticalSegmentCrossingASlantedOne()
        ' The crossing's X comes out as 1.0999999999999999, just off the vertical segment's X.
        Dim p = Function(x As Double, y As Double) New MathGeometry.TwoDPoint With {.X = x, .Y = y}
        Assert.True(MathGeometry.SegmentsIntersect(p(1.1, 0), p(1.1, 5), p(-4.1, 1.5), p(14.2, 2.4)))
        Assert.False(MathGeometry.SegmentsIntersect(p(1.1, 0), p(1.1, 5), p(-4.1, 1.5), p(1, 2.4)))
    End Sub

End Class
