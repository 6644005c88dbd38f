''' <summary>
''' Builds and refines a two-dimensional triangle mesh held in fixed-size global arrays of
''' triangles, edges and vertices, with counters marking how many slots are in use. InsertVertex
''' places a point in the triangle that contains it and splits that triangle into three. It then
''' relies on FlipNonDelaunayEdges and FlipEdge to swap free edges until no neighbouring
''' circumcircle holds the new point. MarkBoundaryTriangles, SelectWorstTriangle and
''' SplitEncroachedEdge then mark triangles removed, pick the one with the worst
''' circumradius-to-inradius ratio and insert a point near one of its sides. IncrementVertexCounts
''' must run before OptimizeDegrees and SmoothVertices, which rely on its Degree counts, and
''' AssignOrdering finally numbers vertices, triangles and edges. Records refer to each other only
''' by index, with -1 meaning none, so any routine that rewires one record must also patch the
''' records pointing back at it.
''' </summary>
Module MeshBuilder
    ''' <summary>
    ''' VB upper bounds are inclusive, so each array has one slot more than the number shown. Every
    ''' InsertVertex call takes one vertex, two triangle and three edge slots, so about 3000
    ''' vertices fill roughly 6000 triangles and 9000 edges. Nothing in the module enlarges the
    ''' arrays, and indexing past a bound raises IndexOutOfRangeException.
    ''' </summary>
    Public Triangles(6000) As Triangle
    Public Edges(9000) As Edge
    Public Vertices(3000) As Vertex
    ''' <summary>
    ''' Points read only by AssignRegions: each one with IsFixed equal to 0 writes its IsSuper value
    ''' as the RegionId of the triangle containing it.
    ''' </summary>
    Public SeedVertices(1500) As Vertex

    Public Segments() As Segment

    ''' <summary>
    ''' Indexed by Vertex.Region; MarkBoundaryTriangles only removes triangles whose shared region
    ''' has IsLocked equal to 0.
    ''' </summary>
    Public Regions() As Region

    ''' <summary>
    ''' InsertVertex bumps TriangleCount, VertexCount and EdgeCount before filling the slots at
    ''' Count - 1 and below; loops run from 0 to Count - 1.
    ''' </summary>
    Public TriangleCount As Integer
    Public VertexCount As Integer
    Public EdgeCount As Integer
    Public SeedCount As Integer
    ''' <summary>
    ''' Triangle chosen by SelectWorstTriangle for SplitEncroachedEdge to work on, or -1 when no
    ''' triangle qualified.
    ''' </summary>
    Public SplitCandidate As Integer

    Public SpareLabel As String

    Public SpareCount As Integer
    Public SpareIndex As Integer
    Public SpareName As String
    Public SpareFlag As Integer
    Public SpareText As String

    ''' <summary>
    ''' Rounds up by comparing against Math.Round, which rounds halves to even by default: 2.5
    ''' rounds to 2, the difference 0.5 is positive, so 3; 2.7 rounds to 3, difference -0.3, so 3; a
    ''' whole 2.0 gives difference 0 and stays 2.
    ''' </summary>
    Public Function Ceiling(ByVal value As Double) As Double
        If value - Math.Round(value, 0) <= 0 Then
            Ceiling = Math.Round(value, 0)
        Else
            Ceiling = Math.Round(value, 0) + 1
        End If
    End Function

    ''' <summary>
    ''' Mirrors Ceiling for fractional input: 2.3 rounds to 2 with a positive difference, giving 2;
    ''' 2.7 rounds to 3 with a negative difference, giving 3 - 1 = 2.
    ''' </summary>
    Public Function Floor(ByVal value As Double) As Double
        If value - Math.Round(value, 0) <= 0 Then
            Floor = Math.Round(value, 0) - 1
        Else
            Floor = Math.Round(value, 0)
        End If
    End Function

    Public Function CeilingPlusOne(ByVal value As Double) As Double
        CeilingPlusOne = Ceiling(value) + 1
    End Function

    ''' <summary>
    ''' On equal inputs Min returns second and Max returns first; MarkBoundaryTriangles feeds them
    ''' integer vertex indices widened to Double.
    ''' </summary>
    Public Function Min(ByVal first As Double, ByVal second As Double) As Double
        If first < second Then
            Min = first
        Else
            Min = second
        End If
    End Function

    Public Function Max(ByVal first As Double, ByVal second As Double) As Double
        If first < second Then
            Max = second
        Else
            Max = first
        End If
    End Function

    ''' <summary>
    ''' Half the cross product of p2 - p1 and p3 - p1: positive when the points run
    ''' counterclockwise, zero when collinear. For (0,0), (1,0), (0,1) it is 0.5 * (1*1 - 0*0) =
    ''' 0.5.
    ''' </summary>
    Function TriangleArea(ByVal p1 As Vertex, ByVal p2 As Vertex, ByVal p3 As Vertex) As Double
        TriangleArea = 0.5 * ((p2.X - p1.X) * (p3.Y - p1.Y) - (p2.Y - p1.Y) * (p3.X - p1.X))
    End Function

    Function Distance(ByVal p1 As Vertex, ByVal p2 As Vertex) As Double
        Distance = Math.Sqrt((p2.X - p1.X) * (p2.X - p1.X) + (p2.Y - p1.Y) * (p2.Y - p1.Y))
    End Function

    ''' <summary>
    ''' Clears the counters and sets every array to Nothing, so the arrays must be allocated again
    ''' before any routine here indexes them.
    ''' </summary>
    Public Sub Reset()
        Triangles = Nothing
        Edges = Nothing
        Vertices = Nothing
        SeedVertices = Nothing
        Segments = Nothing
        Regions = Nothing
        TriangleCount = 0
        VertexCount = 0
        EdgeCount = 0
        SeedCount = 0
        SplitCandidate = 0
    End Sub

    ''' <summary>
    ''' Vrati cislo trojuholnika, ktory obsahuje bod P
    ''' </summary>
    ''' <param name="point">bod</param>
    ''' <returns>Integer</returns>
    Public Function FindContainingTriangle(ByVal point As Vertex) As Integer
        Dim i As Integer
        ' Linear scan in index order: a point lies in a triangle when it is left of or on all
        ' three directed sides, which assumes counterclockwise corners. A point on a side shared
        ' by two triangles goes to the lower index.
        For i = 0 To TriangleCount - 1
            If TriangleArea(point, Vertices(Triangles(i).Vertex0), Vertices(Triangles(i).Vertex1)) >= 0 And TriangleArea(point, Vertices(Triangles(i).Vertex1), Vertices(Triangles(i).Vertex2)) >= 0 And TriangleArea(point, Vertices(Triangles(i).Vertex2), Vertices(Triangles(i).Vertex0)) >= 0 Then Exit For
        Next
        ' When no triangle matches, the loop runs out and i equals TriangleCount, which is what
        ' gets returned.
        FindContainingTriangle = i
        Return FindContainingTriangle
    End Function

    ''' <summary>
    ''' Restores the empty-circumcircle rule around a just-inserted vertex: for each free edge with
    ''' the vertex on one side, it tests whether the vertex lies inside the circumcircle of the
    ''' triangle on the other side and, if so, flips the edge so it ends at the vertex.
    ''' </summary>
    Public Sub FlipNonDelaunayEdges(ByVal vertexIndex As Integer, ByVal mode As Integer)
        Dim i As Integer, tri As Integer, flipped As Integer
        Dim center As Vertex

        ' A flip makes the far triangle's two outer edges face the new vertex; those may sit at
        ' lower indices than the current one, so whole passes repeat until one makes no flip.
        Do
            flipped = 0

            For i = 0 To EdgeCount - 1
                ' Edges with any nonzero Constraint are never flipped here, so constrained and
                ' excluded edges survive insertion.
                If Edges(i).Constraint = 0 Then
                    If Edges(i).OppositeA = vertexIndex Then
                        tri = Edges(i).TriangleB

                        If tri <> -1 Then
                            center.X = Triangles(tri).CircumcenterX
                            center.Y = Triangles(tri).CircumcenterY

                            ' Strict less-than: a vertex exactly on the circle triggers no flip,
                            ' so four cocircular points cannot flip one edge back and forth
                            ' forever. The stored circumcircle must be current, which is why
                            ' FlipEdge and InsertVertex recompute it after every change.
                            If Distance(center, Vertices(vertexIndex)) < Triangles(tri).Circumradius Then
                                FlipEdge(i)
                                flipped = 1
                            End If
                        End If
                    ElseIf Edges(i).OppositeB = vertexIndex Then
                        tri = Edges(i).TriangleA

                        If tri <> -1 Then
                            center.X = Triangles(tri).CircumcenterX
                            center.Y = Triangles(tri).CircumcenterY

                            If Distance(center, Vertices(vertexIndex)) < Triangles(tri).Circumradius Then
                                FlipEdge(i)
                                flipped = 1
                            End If
                        End If
                    End If
                End If
            Next
        Loop While flipped = 1
    End Sub

    ''' <summary>
    ''' Replaces the diagonal shared by two triangles with the other diagonal of their
    ''' quadrilateral, rewriting both triangles in place and patching every neighbour and edge
    ''' record that pointed at them. Both TriangleA and TriangleB of the edge must be real
    ''' triangles, since both are used as indices.
    ''' </summary>
    Public Sub FlipEdge(ByVal edgeIndex As Integer)
        Dim edgeA2 As Integer, neighborB1 As Integer, oppA As Integer, oppB As Integer, startV As Integer, endV As Integer, neighborA2 As Integer, edgeA1 As Integer, neighborA1 As Integer, triA As Integer, triB As Integer
        Dim neighborB2 As Integer, edgeB1 As Integer, edgeB2 As Integer
        triA = Edges(edgeIndex).TriangleA
        triB = Edges(edgeIndex).TriangleB

        oppA = Edges(edgeIndex).OppositeA
        oppB = Edges(edgeIndex).OppositeB

        startV = Edges(edgeIndex).Start
        endV = Edges(edgeIndex).[End]

        ' Finds which slot of triA faces triB; the two slots that follow it cyclically give the
        ' outer neighbours and edges, neighborA1 then neighborA2. The same is done for triB below.
        If Triangles(triA).Neighbor0 = triB Then
            neighborA1 = Triangles(triA).Neighbor1
            neighborA2 = Triangles(triA).Neighbor2

            edgeA1 = Triangles(triA).Edge1
            edgeA2 = Triangles(triA).Edge2
        End If

        If Triangles(triA).Neighbor1 = triB Then
            neighborA1 = Triangles(triA).Neighbor2
            neighborA2 = Triangles(triA).Neighbor0

            edgeA1 = Triangles(triA).Edge2
            edgeA2 = Triangles(triA).Edge0
        End If

        If Triangles(triA).Neighbor2 = triB Then
            neighborA1 = Triangles(triA).Neighbor0
            neighborA2 = Triangles(triA).Neighbor1

            edgeA1 = Triangles(triA).Edge0
            edgeA2 = Triangles(triA).Edge1
        End If

        If Triangles(triB).Neighbor0 = triA Then
            neighborB1 = Triangles(triB).Neighbor1
            neighborB2 = Triangles(triB).Neighbor2

            edgeB1 = Triangles(triB).Edge1
            edgeB2 = Triangles(triB).Edge2
        End If

        If Triangles(triB).Neighbor1 = triA Then
            neighborB1 = Triangles(triB).Neighbor2
            neighborB2 = Triangles(triB).Neighbor0

            edgeB1 = Triangles(triB).Edge2
            edgeB2 = Triangles(triB).Edge0
        End If

        If Triangles(triB).Neighbor2 = triA Then
            neighborB1 = Triangles(triB).Neighbor0
            neighborB2 = Triangles(triB).Neighbor1

            edgeB1 = Triangles(triB).Edge0
            edgeB2 = Triangles(triB).Edge1
        End If

        'zmena connectivity
        Triangles(triA).Vertex0 = oppA
        ' With corners startV, endV, oppA in triA and endV, startV, oppB in triB, the flip yields
        ' triA = oppA, oppB, endV and triB = oppA, startV, oppB, each edge k and neighbour k
        ' placed opposite vertex k as InsertVertex does.
        Triangles(triA).Vertex1 = oppB
        Triangles(triA).Vertex2 = endV

        Triangles(triA).Neighbor0 = neighborB2
        Triangles(triA).Neighbor1 = neighborA1
        Triangles(triA).Neighbor2 = triB

        Triangles(triA).Edge0 = edgeB2
        Triangles(triA).Edge1 = edgeA1
        Triangles(triA).Edge2 = edgeIndex

        Triangles(triB).Vertex0 = oppA
        Triangles(triB).Vertex1 = startV
        Triangles(triB).Vertex2 = oppB

        Triangles(triB).Neighbor0 = neighborB1
        Triangles(triB).Neighbor1 = triA
        Triangles(triB).Neighbor2 = neighborA2

        Triangles(triB).Edge0 = edgeB1
        Triangles(triB).Edge1 = edgeIndex
        Triangles(triB).Edge2 = edgeA2

        'hore
        If neighborA2 <> -1 Then
            ' neighborA2 used to border triA but now borders triB, and neighborB2 moves from triB
            ' to triA, so their back links are swapped; neighborA1 and neighborB1 keep their
            ' owner. A -1 neighbour is open mesh boundary and is skipped.
            If Triangles(neighborA2).Neighbor0 = triA Then Triangles(neighborA2).Neighbor0 = triB
            If Triangles(neighborA2).Neighbor1 = triA Then Triangles(neighborA2).Neighbor1 = triB
            If Triangles(neighborA2).Neighbor2 = triA Then Triangles(neighborA2).Neighbor2 = triB
        End If

        If neighborB2 <> -1 Then
            If Triangles(neighborB2).Neighbor0 = triB Then Triangles(neighborB2).Neighbor0 = triA
            If Triangles(neighborB2).Neighbor1 = triB Then Triangles(neighborB2).Neighbor1 = triA
            If Triangles(neighborB2).Neighbor2 = triB Then Triangles(neighborB2).Neighbor2 = triA
        End If

        ' edgeA1 stays in triA but now faces oppB, edgeB1 stays in triB but faces oppA, and edgeB2
        ' moves from triB to triA; whichever side of each edge record names the old triangle is
        ' the one rewritten.
        If Edges(edgeA1).TriangleA = triA Then Edges(edgeA1).OppositeA = oppB
        If Edges(edgeA1).TriangleB = triA Then Edges(edgeA1).OppositeB = oppB

        If Edges(edgeB1).TriangleA = triB Then Edges(edgeB1).OppositeA = oppA
        If Edges(edgeB1).TriangleB = triB Then Edges(edgeB1).OppositeB = oppA

        If Edges(edgeB2).TriangleA = triB Then
            Edges(edgeB2).TriangleA = triA
            Edges(edgeB2).OppositeA = oppA
        End If

        If Edges(edgeB2).TriangleB = triB Then
            Edges(edgeB2).TriangleB = triA
            Edges(edgeB2).OppositeB = oppA
        End If

        ' Keeps Start below End and lays the record out so that TriangleA lists Start, End,
        ' OppositeA in cyclic order. Example: startV 1, endV 3, oppA 2, oppB 0 takes the Else
        ' branch, giving Start 0, End 2, OppositeA 1, OppositeB 3, TriangleA = triB.
        If oppA < oppB Then
            Edges(edgeIndex).Start = oppA
            Edges(edgeIndex).[End] = oppB

            Edges(edgeIndex).OppositeA = endV
            Edges(edgeIndex).OppositeB = startV

            Edges(edgeIndex).TriangleA = triA
            Edges(edgeIndex).TriangleB = triB
        Else
            Edges(edgeIndex).Start = oppB
            Edges(edgeIndex).[End] = oppA

            Edges(edgeIndex).OppositeA = startV
            Edges(edgeIndex).OppositeB = endV

            Edges(edgeIndex).TriangleA = triB
            Edges(edgeIndex).TriangleB = triA
        End If

        ' The edge now joins oppA and oppB, so its length is refreshed before ComputeCircumcircle
        ' reads it for the incenter and inradius.
        Dim dx, dy As Double
        dx = Vertices(Edges(edgeIndex).Start).X - Vertices(Edges(edgeIndex).[End]).X
        dy = Vertices(Edges(edgeIndex).Start).Y - Vertices(Edges(edgeIndex).[End]).Y

        Edges(edgeIndex).Length = Math.Sqrt(dx * dx + dy * dy)

        ' edgeA2 passes from triA to triB, where it lies opposite oppB.
        If Edges(edgeA2).TriangleA = triA Then
            Edges(edgeA2).TriangleA = triB
            Edges(edgeA2).OppositeA = oppB
        End If

        If Edges(edgeA2).TriangleB = triA Then
            Edges(edgeA2).TriangleB = triB
            Edges(edgeA2).OppositeB = oppB
        End If

        If Edges(edgeA1).TriangleA = triA Then Edges(edgeA1).OppositeA = oppB
        If Edges(edgeA1).TriangleB = triA Then Edges(edgeA1).OppositeB = oppB

        If Edges(edgeB1).TriangleA = triB Then Edges(edgeB1).OppositeA = oppA
        If Edges(edgeB1).TriangleB = triB Then Edges(edgeB1).OppositeB = oppA

        If Edges(edgeB2).TriangleA = triB Then
            Edges(edgeB2).TriangleA = triA
            Edges(edgeB2).OppositeA = oppA
        End If

        If Edges(edgeB2).TriangleB = triB Then
            Edges(edgeB2).TriangleB = triA
            Edges(edgeB2).OppositeB = oppA
        End If

        ' Both rewritten triangles get new circumcircles, which FlipNonDelaunayEdges reads on its
        ' next test.
        ComputeCircumcircle(triA)
        ComputeCircumcircle(triB)
    End Sub

    ''' <summary>
    ''' Stores, for one triangle, the circumcenter and circumradius, twice its signed area (Cross),
    ''' the incenter (CentroidX, CentroidY) and the inradius (Area). It reads corner coordinates and
    ''' the Length of its three edges, so edge lengths must be current first.
    ''' </summary>
    Public Sub ComputeCircumcircle(ByVal tri As Integer)
        Dim den As Double, num As Double, my23 As Double
        Dim x1, x3, y2, y3, mx23, x2, mx12, my12, y1 As Double

        x1 = Vertices(Triangles(tri).Vertex0).X
        y1 = Vertices(Triangles(tri).Vertex0).Y

        x2 = Vertices(Triangles(tri).Vertex1).X
        y2 = Vertices(Triangles(tri).Vertex1).Y

        x3 = Vertices(Triangles(tri).Vertex2).X
        y3 = Vertices(Triangles(tri).Vertex2).Y

        mx12 = 0.5 * (x1 + x2)
        my12 = 0.5 * (y1 + y2)

        mx23 = 0.5 * (x2 + x3)
        my23 = 0.5 * (y2 + y3)

        ' The center is the midpoint of side 2-3 moved along that side's perpendicular by num/den,
        ' chosen so it also lies on the bisector of side 1-2; den is the cross product of the two
        ' sides. Example (0,0), (2,0), (0,2): num = 0, den = 4, center (1,1), radius 1.414.
        num = (mx12 - mx23) * (x2 - x1) + (my12 - my23) * (y2 - y1)
        den = (x2 - x1) * (y3 - y2) - (x3 - x2) * (y2 - y1)

        ' den is positive only for counterclockwise corners; for collinear or clockwise corners
        ' the previous center and radius are left as they were.
        If den > 0 Then
            'prepocet stredu opisanej kruznice
            Triangles(tri).CircumcenterX = mx23 + (num / den) * (y3 - y2)

            Triangles(tri).CircumcenterY = my23 - (num / den) * (x3 - x2)

            'polomer opisanej kruznice a jej strededu
            Triangles(tri).Circumradius = Math.Sqrt((x1 - Triangles(tri).CircumcenterX) * (x1 - Triangles(tri).CircumcenterX) + (y1 - Triangles(tri).CircumcenterY) * (y1 - Triangles(tri).CircumcenterY))
        End If

        'sucet dlzok opacnych stran
        Dim len1, len2, len3, perimeter As Double
        len1 = Edges(Triangles(tri).Edge0).Length
        len2 = Edges(Triangles(tri).Edge1).Length
        len3 = Edges(Triangles(tri).Edge2).Length

        ' Perimeter from the stored edge lengths; Cross, set next, is twice the signed area, 4 for
        ' the example above.
        perimeter = len1 + len2 + len3

        ' deliaci pomer pre bod (0,0)
        Triangles(tri).Cross = x1 * (y2 - y3) - x2 * (y1 - y3) + x3 * (y1 - y2)

        'suradnica x, y do TaEl pre prienik so stredom AB, BC, CA 
        Triangles(tri).CentroidX = (x1 * len1 + x2 * len2 + x3 * len3) / perimeter
        ' Each corner is weighted by the length of the edge opposite it (Edge k faces Vertex k),
        ' which gives the incenter; for the example, x = (0*2.828 + 2*2 + 0*2) / 6.828 = 0.586.
        Triangles(tri).CentroidY = (y1 * len1 + y2 * len2 + y3 * len3) / perimeter

        ' Twice the area over the perimeter is the inradius: 4 / 6.828 = 0.586 here.
        ' SelectWorstTriangle divides the circumradius by it: 1.414 / 0.586 = 2.41 for this
        ' triangle, against 2 for an equilateral one.
        Triangles(tri).Area = Triangles(tri).Cross / perimeter

    End Sub

    ''' <summary>
    ''' Sets a vertex's Value by linear interpolation over the triangle: it solves p - v0 = s(v1 -
    ''' v0) + t(v2 - v0) and blends the corner Values with weights 1 - s - t, s and t. Example:
    ''' corners (0,0), (1,0), (0,1) with Values 0, 1, 2 and point (0.25, 0.5) give s = 0.25, t =
    ''' 0.5, Value 1.25.
    ''' </summary>
    Public Sub InterpolateVertexValue(ByVal tri As Integer, ByVal vertexIndex As Integer)
        Dim dx1 As Double, dx2 As Double, dy1 As Double, dy2 As Double, px As Double, py As Double

        dx1 = Vertices(Triangles(tri).Vertex1).X - Vertices(Triangles(tri).Vertex0).X
        dy1 = Vertices(Triangles(tri).Vertex1).Y - Vertices(Triangles(tri).Vertex0).Y

        dx2 = Vertices(Triangles(tri).Vertex2).X - Vertices(Triangles(tri).Vertex0).X
        dy2 = Vertices(Triangles(tri).Vertex2).Y - Vertices(Triangles(tri).Vertex0).Y

        px = Vertices(vertexIndex).X - Vertices(Triangles(tri).Vertex0).X
        py = Vertices(vertexIndex).Y - Vertices(Triangles(tri).Vertex0).Y

        Dim det As Double, s As Double, t As Double

        ' Cramer's rule; det is twice the signed area, and a degenerate triangle makes it 0 so the
        ' Double division yields infinity or NaN rather than an exception.
        det = dx1 * dy2 - dx2 * dy1
        s = (dy2 * px - dx2 * py) / det
        t = (-dy1 * px + dx1 * py) / det

        Vertices(vertexIndex).Value = Vertices(Triangles(tri).Vertex0).Value + s * (Vertices(Triangles(tri).Vertex1).Value - Vertices(Triangles(tri).Vertex0).Value) + t * (Vertices(Triangles(tri).Vertex2).Value - Vertices(Triangles(tri).Vertex0).Value)

    End Sub

    ''' <summary>
    ''' Adds a vertex at (x, y): the containing triangle is split into three around it, links are
    ''' patched, FlipNonDelaunayEdges restores the circumcircle rule, and edges joining the new
    ''' vertex to vertexA or vertexB get constraintA or constraintB. interpolate = 0 derives Value
    ''' from the enclosing triangle; any other value leaves the slot's Value as it was. Passing -1
    ''' for vertexA or vertexB matches no edge.
    ''' </summary>
    Public Function InsertVertex(ByVal x As Double, ByVal y As Double, ByVal interpolate As Integer, ByVal vertexA As Integer, ByVal constraintA As Integer, ByVal isSuper As Integer, ByVal constraintB As Integer, ByVal vertexB As Integer) As Integer
        Dim i As Integer, v0 As Integer, v1 As Integer, v2 As Integer, nb0 As Integer
        Dim tri As Integer, nb1 As Integer, nb2 As Integer, e0 As Integer, e1 As Integer, e2 As Integer

        Dim dx As Double, dy As Double

        ' The new vertex takes the highest index, so every edge built below has Start lower than
        ' End, the order FlipEdge also keeps.
        VertexCount = VertexCount + 1

        Vertices(VertexCount - 1).X = x
        Vertices(VertexCount - 1).Y = y

        Vertices(VertexCount - 1).IsSuper = isSuper

        'hladem vyhovujuci elementTa
        tri = FindContainingTriangle(Vertices(VertexCount - 1))
        ' Interpolation must run before the triangle is rewritten, since it reads the old corners.
        If interpolate = 0 Then InterpolateVertexValue(tri, VertexCount - 1)

        v0 = Triangles(tri).Vertex0
        v1 = Triangles(tri).Vertex1
        v2 = Triangles(tri).Vertex2

        nb0 = Triangles(tri).Neighbor0
        nb1 = Triangles(tri).Neighbor1
        nb2 = Triangles(tri).Neighbor2

        e0 = Triangles(tri).Edge0
        e1 = Triangles(tri).Edge1
        e2 = Triangles(tri).Edge2

        ' Both counters grow first, so TriangleCount - 2 and - 1 name the two new triangles and
        ' EdgeCount - 3 to - 1 the three new edges.
        TriangleCount = TriangleCount + 2

        EdgeCount = EdgeCount + 3

        'nastavenie connectivity
        Triangles(TriangleCount - 2).Vertex0 = VertexCount - 1
        ' The old triangle v0, v1, v2 becomes new, v1, v2 and keeps side e0; slot TriangleCount -
        ' 2 is new, v2, v0 with side e1 and neighbour nb1; slot TriangleCount - 1 is new, v0, v1
        ' with side e2 and neighbour nb2. Each side k stays opposite corner k.
        Triangles(TriangleCount - 2).Vertex1 = v2
        Triangles(TriangleCount - 2).Vertex2 = v0

        Triangles(TriangleCount - 1).Vertex0 = VertexCount - 1
        Triangles(TriangleCount - 1).Vertex1 = v0
        Triangles(TriangleCount - 1).Vertex2 = v1

        Triangles(TriangleCount - 2).Neighbor0 = nb1
        Triangles(TriangleCount - 2).Neighbor1 = TriangleCount - 1
        Triangles(TriangleCount - 2).Neighbor2 = tri

        Triangles(TriangleCount - 1).Neighbor0 = nb2
        Triangles(TriangleCount - 1).Neighbor1 = tri
        Triangles(TriangleCount - 1).Neighbor2 = TriangleCount - 2

        Triangles(TriangleCount - 2).Edge0 = e1
        Triangles(TriangleCount - 2).Edge1 = EdgeCount - 2
        Triangles(TriangleCount - 2).Edge2 = EdgeCount - 3

        Triangles(TriangleCount - 1).Edge0 = e2
        Triangles(TriangleCount - 1).Edge1 = EdgeCount - 1
        Triangles(TriangleCount - 1).Edge2 = EdgeCount - 2

        'element susedny s trojuholnikom o nastavenie prepojenia
        Edges(EdgeCount - 3).Start = v2
        ' The three spokes run from v2, v0 and v1 to the new vertex, each with TriangleA being the
        ' child that lists Start, End, OppositeA in cyclic order, the layout FlipEdge relies on.
        Edges(EdgeCount - 3).[End] = VertexCount - 1
        Edges(EdgeCount - 3).OppositeA = v1
        Edges(EdgeCount - 3).OppositeB = v0
        Edges(EdgeCount - 3).TriangleA = tri
        Edges(EdgeCount - 3).TriangleB = TriangleCount - 2

        Edges(EdgeCount - 2).Start = v0
        Edges(EdgeCount - 2).[End] = VertexCount - 1
        Edges(EdgeCount - 2).OppositeA = v2
        Edges(EdgeCount - 2).OppositeB = v1
        Edges(EdgeCount - 2).TriangleA = TriangleCount - 2
        Edges(EdgeCount - 2).TriangleB = TriangleCount - 1

        Edges(EdgeCount - 1).Start = v1
        Edges(EdgeCount - 1).[End] = VertexCount - 1
        Edges(EdgeCount - 1).OppositeA = v0
        Edges(EdgeCount - 1).OppositeB = v2
        Edges(EdgeCount - 1).TriangleA = TriangleCount - 1
        Edges(EdgeCount - 1).TriangleB = tri

        ' Spoke lengths are needed before ComputeCircumcircle runs below. New edge slots get no
        ' Constraint here, so in a freshly allocated array it is 0 and they can be flipped.
        For i = 1 To 3
            dx = Vertices(Edges(EdgeCount - i).Start).X - Vertices(Edges(EdgeCount - i).[End]).X
            dy = Vertices(Edges(EdgeCount - i).Start).Y - Vertices(Edges(EdgeCount - i).[End]).Y
            Edges(EdgeCount - i).Length = Math.Sqrt(dx * dx + dy * dy)
        Next

        'modifikacia trojuholnika o
        Triangles(tri).Vertex0 = VertexCount - 1
        ' The original slot is reused in place: Vertex0 turns into the new vertex while Vertex1,
        ' Vertex2, Neighbor0 and Edge0 stay.
        Triangles(tri).Neighbor1 = TriangleCount - 2
        Triangles(tri).Neighbor2 = TriangleCount - 1
        Triangles(tri).Edge1 = EdgeCount - 3
        Triangles(tri).Edge2 = EdgeCount - 1

        'uprava prepojenia sousednych trojuholinkov 
        If Edges(e0).OppositeA = v0 Then
            Edges(e0).OppositeA = VertexCount - 1
            Edges(e0).TriangleA = tri
        End If

        If Edges(e0).OppositeB = v0 Then
            Edges(e0).OppositeB = VertexCount - 1
            Edges(e0).TriangleB = tri
        End If

        If Edges(e1).OppositeA = v1 Then
            Edges(e1).OppositeA = VertexCount - 1
            Edges(e1).TriangleA = TriangleCount - 2
        End If

        If Edges(e1).OppositeB = v1 Then
            Edges(e1).OppositeB = VertexCount - 1
            Edges(e1).TriangleB = TriangleCount - 2
        End If

        If Edges(e2).OppositeA = v2 Then
            Edges(e2).OppositeA = VertexCount - 1
            Edges(e2).TriangleA = TriangleCount - 1
        End If

        If Edges(e2).OppositeB = v2 Then
            Edges(e2).OppositeB = VertexCount - 1
            Edges(e2).TriangleB = TriangleCount - 1
        End If

        'uprava prepojenia susediacich trojuholnikov o a b
        If nb1 <> -1 Then
            ' The triangles across e1 and e2 now border the new children, so their link to tri is
            ' redirected; nb0 still borders tri. -1 means no triangle across that side.
            If Triangles(nb1).Neighbor0 = tri Then Triangles(nb1).Neighbor0 = TriangleCount - 2
            If Triangles(nb1).Neighbor1 = tri Then Triangles(nb1).Neighbor1 = TriangleCount - 2
            If Triangles(nb1).Neighbor2 = tri Then Triangles(nb1).Neighbor2 = TriangleCount - 2
        End If

        If nb2 <> -1 Then
            If Triangles(nb2).Neighbor0 = tri Then Triangles(nb2).Neighbor0 = TriangleCount - 1
            If Triangles(nb2).Neighbor1 = tri Then Triangles(nb2).Neighbor1 = TriangleCount - 1
            If Triangles(nb2).Neighbor2 = tri Then Triangles(nb2).Neighbor2 = TriangleCount - 1
        End If

        ' All three children need fresh circumcircles before FlipNonDelaunayEdges tests against
        ' them.
        ComputeCircumcircle(tri)
        ComputeCircumcircle(TriangleCount - 2)
        ComputeCircumcircle(TriangleCount - 1)

        FlipNonDelaunayEdges(VertexCount - 1, interpolate)

        ' Runs after the flips because they decide which edges end at the new vertex; edges 0 to 2
        ' are skipped. An edge to vertexA or vertexB in either direction receives the matching
        ' constraint, and a nonzero one stops later flips across it.
        For i = 3 To EdgeCount - 1

            If Edges(i).Start = vertexA And Edges(i).[End] = VertexCount - 1 Then Edges(i).Constraint = constraintA
            If Edges(i).[End] = vertexA And Edges(i).Start = VertexCount - 1 Then Edges(i).Constraint = constraintA
            If Edges(i).Start = vertexB And Edges(i).[End] = VertexCount - 1 Then Edges(i).Constraint = constraintB
            If Edges(i).[End] = vertexB And Edges(i).Start = VertexCount - 1 Then Edges(i).Constraint = constraintB
        Next

        ' Returns the slot of the triangle that held the point; flips may since have rewritten
        ' that slot to another triangle.
        Return tri
    End Function

    Public Function PadNumber(ByVal number As Integer, ByVal width As Integer) As String
        Dim padding As String = String.Empty
        Dim i As Integer, digits As Integer

        If number = 0 Then
            digits = 1
        Else
            ' Ceiling of log10 of the magnitude gives the digit count except at exact powers of
            ' ten: 150 gives log10 2.176 and 3 digits, but 100 gives exactly 2.
            digits = CInt(Int(Ceiling(Math.Log(Math.Abs(number)) / Math.Log(10))))
            ' Treats a log10 that is whole after rounding to 15 places as a power of ten and adds
            ' one, so 100 counts 3, a quotient a hair below 3, as can occur for 1000, still counts
            ' 4, and 1 counts 1.
            If Math.Round(Math.Log(Math.Abs(number)) / Math.Log(10) - Math.Round(Math.Log(Math.Abs(number)) / Math.Log(10), 0), 15) = 0 Then
                digits = digits + 1
            End If
            ' A negative number adds one character for its sign: -42 counts 3.
            If number < 0 Then
                digits = digits + 1
            End If
        End If

        For i = 1 To width - digits
            padding = padding & ""
        Next

        PadNumber = padding & CStr(number)
    End Function

    ''' <summary>
    '''   PROGRAM KONTROLUJE RETAZENIE TROJUHOLNIKOV
    '''Ked' predtym ( v predchadzajucom kroku - SUBR. DELONE) nastali nejake trojuh.
    '''ktore sa nedaju jednoznacne urcit (slucaj zaporneho deliaceho pomeru pre
    '''ZODP. BOD , pre potrebu tohto podprogramu oznacenych -1 )
    '''tak sa hrana IJ nijako nedeli, pripadne sa odstranuju trojuh. pri hranach s
    '''niektorym z vrcholov IJK - ich rozloha = 0 
    '''( oznacenie -1 v poli 'fw' )
    ''' </summary>
    Public Sub MarkBoundaryTriangles()
        Dim i As Integer, middle As Integer, lowest As Integer, highest As Integer

        ' A triangle is marked removed only when all three corners share one region and that
        ' region's IsLocked is 0; triangles spanning regions are kept.
        For i = 0 To TriangleCount - 1

            If Vertices(Triangles(i).Vertex0).Region = Vertices(Triangles(i).Vertex1).Region And Vertices(Triangles(i).Vertex1).Region = Vertices(Triangles(i).Vertex2).Region And Regions(Vertices(Triangles(i).Vertex0).Region).IsLocked = 0 Then
                lowest = CInt(Min(Min(Triangles(i).Vertex0, Triangles(i).Vertex1), Triangles(i).Vertex2))

                highest = CInt(Max(Max(Triangles(i).Vertex0, Triangles(i).Vertex1), Triangles(i).Vertex2))

                ' Sum minus smallest and largest leaves the middle index: corners 5, 9, 7 give 21
                ' - 5 - 9 = 7.
                middle = Triangles(i).Vertex0 + Triangles(i).Vertex1 + Triangles(i).Vertex2 - lowest - highest

                ' Any corner among vertices 0 to 2 removes the triangle; otherwise it is removed
                ' when its corners taken in index order run clockwise. For corners 5, 7, 9 that
                ' tests TriangleArea(V5, V7, V9) < 0.
                If lowest < 3 Then
                    Triangles(i).Removed = -1
                Else
                    If TriangleArea(Vertices(lowest), Vertices(middle), Vertices(highest)) < 0 Then
                        Triangles(i).Removed = -1
                    End If
                End If
            End If
        Next


        ' Links to removed triangles become -1 so later passes treat those sides as open.
        For i = 0 To TriangleCount - 1

            If Triangles(Triangles(i).Neighbor0).Removed = -1 Then Triangles(i).Neighbor0 = -1
            If Triangles(Triangles(i).Neighbor1).Removed = -1 Then Triangles(i).Neighbor1 = -1
            If Triangles(Triangles(i).Neighbor2).Removed = -1 Then Triangles(i).Neighbor2 = -1
        Next

        ' Edges 0 to 2 get Constraint -1, which excludes them from MarkSkippedTriangles and edge
        ' ordering and makes every flip, count and smoothing loop skip them.
        For i = 0 To 2
            Edges(i).Constraint = -1
        Next


        ' An edge with removed triangles on both sides is likewise excluded with Constraint -1.
        For i = 3 To EdgeCount - 1

            If Triangles(Edges(i).TriangleA).Removed = -1 And Triangles(Edges(i).TriangleB).Removed = -1 Then Edges(i).Constraint = -1
        Next

        ' An edge still in use that borders one removed triangle keeps only its live side; the
        ' removed side's triangle and opposite vertex become -1.
        For i = 3 To EdgeCount - 1
            If Edges(i).Constraint <> -1 Then
                If Triangles(Edges(i).TriangleA).Removed = -1 Then
                    Edges(i).TriangleA = -1
                    Edges(i).OppositeA = -1
                End If

                If Triangles(Edges(i).TriangleB).Removed = -1 Then
                    Edges(i).TriangleB = -1
                    Edges(i).OppositeB = -1
                End If
            End If
        Next

        ' Vertices 0 to 2 get IsSuper -1, so degree counting, degree balancing and smoothing,
        ' which act only where IsSuper is 0, leave them alone.
        For i = 0 To 2
            Vertices(i).IsSuper = -1
        Next
    End Sub


    ''' <summary>
    ''' Stenova slucka, ktora zrusi hrany 4
    ''' </summary>
    Public Sub MarkSkippedTriangles()
        Dim triB As Integer, triA As Integer, i As Integer, nbB1 As Integer, nbA1 As Integer, nbA2 As Integer, nbB2 As Integer
        ' Single pass in edge order: when both triangles of an edge are surrounded on their four
        ' outer sides only by status-4 triangles or open sides, both become status 4. A marking
        ' can enable edges later in the pass but not earlier ones.
        For i = 0 To EdgeCount - 1
            If Edges(i).Constraint <> -1 Then
                triA = Edges(i).TriangleA
                triB = Edges(i).TriangleB   ' triA, triB - trojuholniky, ktore spaja hrana
                ' Same slot search as FlipEdge: the two slots after the one facing the partner
                ' give the outer neighbours.
                If Triangles(triA).Neighbor0 = triB Then
                    nbA1 = Triangles(triA).Neighbor1
                    nbA2 = Triangles(triA).Neighbor2
                End If
                ' susedne trojuholniky triA okrem triB
                If Triangles(triA).Neighbor1 = triB Then
                    nbA1 = Triangles(triA).Neighbor2
                    nbA2 = Triangles(triA).Neighbor0
                End If
                If Triangles(triA).Neighbor2 = triB Then
                    nbA1 = Triangles(triA).Neighbor0
                    nbA2 = Triangles(triA).Neighbor1
                End If
                ' to iste pre triB
                If Triangles(triB).Neighbor0 = triA Then
                    nbB1 = Triangles(triB).Neighbor1
                    nbB2 = Triangles(triB).Neighbor2
                End If
                If Triangles(triB).Neighbor1 = triA Then
                    nbB1 = Triangles(triB).Neighbor2
                    nbB2 = Triangles(triB).Neighbor0
                End If
                If Triangles(triB).Neighbor2 = triA Then
                    nbB1 = Triangles(triB).Neighbor0
                    nbB2 = Triangles(triB).Neighbor1
                End If
                ' OrElse keeps a -1 neighbour from being used as an index, and an open side counts
                ' as satisfied.
                If ((nbA2 = -1 OrElse Triangles(nbA2).Status = 4) And (nbB1 = -1 OrElse Triangles(nbB1).Status = 4) And (nbA1 = -1 OrElse Triangles(nbA1).Status = 4) And (nbB2 = -1 OrElse Triangles(nbB2).Status = 4)) Then
                    Triangles(triA).Status = 4
                    Triangles(triB).Status = 4
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Vyberie element,ktory sa bude delit
    ''' </summary>
    Public Sub SelectWorstTriangle()
        Dim nb0 As Integer, tri As Integer, nb1 As Integer, nb2 As Integer

        Dim worst As Double, avgValue As Double, e0 As Integer, e1 As Integer, e2 As Integer

        Dim ratio As Double

        ' worst starts far below any ratio, so the first candidate found is always taken.
        worst = -1.0E+30
        SplitCandidate = -1

        ' First pass: each live triangle starts at status 5 and drops to 4 when its circumradius
        ' is under 0.7 of the mean corner Value. Example: Values 1, 1, 1 set the limit 0.7, so a
        ' circumradius of 0.6 gives 4.
        For tri = 0 To TriangleCount - 1

            If Triangles(tri).Removed <> -1 Then

                nb0 = Triangles(tri).Neighbor0
                nb1 = Triangles(tri).Neighbor1
                nb2 = Triangles(tri).Neighbor2

                avgValue = (Vertices(Triangles(tri).Vertex0).Value + Vertices(Triangles(tri).Vertex1).Value + Vertices(Triangles(tri).Vertex2).Value) / 3.0#   ' relativne rozmery troj.

                Triangles(tri).Status = 5

                If Triangles(tri).Circumradius < avgValue * 0.7 Then Triangles(tri).Status = 4

                If nb0 <> -1 And nb1 <> -1 And nb2 <> -1 Then

                    ' A triangle whose three neighbours are all status 4 becomes 4 as well;
                    ' neighbours at higher indices still carry the status left from the previous
                    ' call.
                    If Triangles(nb0).Status = 4 And Triangles(nb1).Status = 4 And Triangles(nb2).Status = 4 Then Triangles(tri).Status = 4

                End If
            End If
        Next tri
        ' Spreads status 4 across edges before candidates are chosen.
        Call MarkSkippedTriangles()         'PRVY KROK PROGRAM - ZRUSENIE HRAN

        For tri = 0 To TriangleCount - 1

            If Triangles(tri).Removed <> -1 And Triangles(tri).Status <> 4 Then

                e0 = Triangles(tri).Edge0
                e1 = Triangles(tri).Edge1
                e2 = Triangles(tri).Edge2

                ' Any side with a nonzero Constraint, including -1 for removed or excluded
                ' neighbours, makes the triangle a candidate (status 3).
                If Edges(e0).Constraint <> 0 Then Triangles(tri).Status = 3
                If Edges(e1).Constraint <> 0 Then Triangles(tri).Status = 3
                If Edges(e2).Constraint <> 0 Then Triangles(tri).Status = 3

                If Triangles(tri).Status = 3 Then
                    ' Candidates are ranked by circumradius over inradius (the Area field); the
                    ' largest ratio, the most elongated triangle, wins, and on ties the lower
                    ' index stays.
                    ratio = Triangles(tri).Circumradius / Triangles(tri).Area
                    If ratio > worst Then
                        worst = Max(worst, ratio)
                        SplitCandidate = tri    ' trojuholnik s najvacsim d/ds
                    End If
                End If
            End If
        Next tri

        ' Fallback when no constrained candidate exists: live triangles that are not status 4 but
        ' touch a status-4 neighbour become candidates, ranked the same way. If none qualifies,
        ' SplitCandidate stays -1.
        If SplitCandidate = -1 Then

            For tri = 0 To TriangleCount - 1
                If Triangles(tri).Removed <> -1 Then
                    If Triangles(tri).Status <> 4 Then
                        nb0 = Triangles(tri).Neighbor0
                        nb1 = Triangles(tri).Neighbor1
                        nb2 = Triangles(tri).Neighbor2

                        If nb0 <> -1 Then
                            If Triangles(nb0).Status = 4 Then Triangles(tri).Status = 3
                        End If
                        If nb1 <> -1 Then
                            If Triangles(nb1).Status = 4 Then Triangles(tri).Status = 3
                        End If
                        If nb2 <> -1 Then
                            If Triangles(nb2).Status = 4 Then Triangles(tri).Status = 3
                        End If

                        If Triangles(tri).Status = 3 Then
                            ratio = Triangles(tri).Circumradius / Triangles(tri).Area
                            If ratio > worst Then
                                worst = Max(worst, ratio)
                                SplitCandidate = tri        ' trojuholnik s najvacsim D / DS
                            End If
                        End If
                    End If
                End If
            Next tri
        End If
    End Sub

    ''' <summary>
    ''' Aplikuje delenie na zvoleny element
    ''' </summary>
    Public Sub SplitEncroachedEdge()
        Dim splitEdge, apex As Integer, halfLen, dx, dy, midX, midY, dist, radius, shift As Double

        Dim center As Vertex
        splitEdge = -1

        ' Picks the side to split: first any side facing a status-4 neighbour, then any side with
        ' a positive Constraint, later tests overriding earlier ones, so a constrained side wins
        ' and among equals side 2 beats 1 beats 0. apex is the corner opposite the chosen side.
        If Triangles(Triangles(SplitCandidate).Neighbor0).Status = 4 Then
            splitEdge = Triangles(SplitCandidate).Edge0
            apex = Triangles(SplitCandidate).Vertex0
        End If

        If Triangles(Triangles(SplitCandidate).Neighbor1).Status = 4 Then
            splitEdge = Triangles(SplitCandidate).Edge1
            apex = Triangles(SplitCandidate).Vertex1
        End If

        If Triangles(Triangles(SplitCandidate).Neighbor2).Status = 4 Then
            splitEdge = Triangles(SplitCandidate).Edge2
            apex = Triangles(SplitCandidate).Vertex2
        End If

        If Edges(Triangles(SplitCandidate).Edge0).Constraint > 0 Then
            splitEdge = Triangles(SplitCandidate).Edge0
            apex = Triangles(SplitCandidate).Vertex0
        End If

        If Edges(Triangles(SplitCandidate).Edge1).Constraint > 0 Then
            splitEdge = Triangles(SplitCandidate).Edge1
            apex = Triangles(SplitCandidate).Vertex1
        End If

        If Edges(Triangles(SplitCandidate).Edge2).Constraint > 0 Then
            splitEdge = Triangles(SplitCandidate).Edge2
            apex = Triangles(SplitCandidate).Vertex2
        End If


        If splitEdge <> -1 Then
            ' M is the midpoint of the chosen side and C the circumcenter; halfLen is h and dist
            ' is d, the distance from M to C.
            midX = 0.5 * (Vertices(Edges(splitEdge).Start).X + Vertices(Edges(splitEdge).[End]).X)

            midY = 0.5 * (Vertices(Edges(splitEdge).Start).Y + Vertices(Edges(splitEdge).[End]).Y)
            'bod kde sa element pretrna
            center.X = Triangles(SplitCandidate).CircumcenterX
            center.Y = Triangles(SplitCandidate).CircumcenterY

            halfLen = 0.5 * Edges(splitEdge).Length
            dx = center.X - midX
            dy = center.Y - midY

            dist = Math.Sqrt(dx * dx + dy * dy)

            ' radius is the larger of 0.2885 times the endpoints' summed Value and h, capped at
            ' (h² + d²) / (2d). The new point lies on the circle of that radius through both
            ' endpoints, at its far side toward C; the cap makes that point C itself when d is at
            ' least h, so it never passes the circumcenter then.
            radius = Min(Max(0.2885 * (Vertices(Edges(splitEdge).Start).Value + Vertices(Edges(splitEdge).[End]).Value), halfLen), 0.5 * (halfLen * halfLen + dist * dist) / dist)
            If radius < halfLen Then
                shift = radius
            Else
                ' shift = r + sqrt(r² - h²) is the distance from M to the far side of that circle.
                ' Example: h = 1, d = 2, cap 1.25; with r = 1 the shift is 1, and with r = 1.25 it
                ' is 1.25 + 0.75 = 2 = d, landing on C.
                shift = radius + Math.Sqrt(radius * radius - halfLen * halfLen)
            End If

            ' Inserts only when C and the apex lie on the same side of the chosen side (product of
            ' signed areas positive); otherwise nothing is added.
            If TriangleArea(Vertices(Edges(splitEdge).Start), Vertices(Edges(splitEdge).[End]), center) * TriangleArea(Vertices(Edges(splitEdge).Start), Vertices(Edges(splitEdge).[End]), Vertices(apex)) > 0 Then
                ' interpolate 0 gives the new vertex an interpolated Value; vertexA and vertexB of
                ' -1 leave every new edge with its default Constraint.
                InsertVertex(midX + shift * dx / dist, midY + shift * dy / dist, 0, -1, 0, 0, 0, -1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one to Degree at each end of every free edge (Constraint 0), skipping vertices whose
    ''' IsSuper is not 0. It only adds, so Degree must start at 0 for the result to equal the number
    ''' of free edges per vertex, which SmoothVertices divides by.
    ''' </summary>
    Public Sub IncrementVertexCounts()
        Dim i As Integer

        For i = 0 To EdgeCount - 1

            If Edges(i).Constraint = 0 Then

                If Vertices(Edges(i).Start).IsSuper = 0 Then Vertices(Edges(i).Start).Degree = Vertices(Edges(i).Start).Degree + 1

                If Vertices(Edges(i).[End]).IsSuper = 0 Then Vertices(Edges(i).[End]).Degree = Vertices(Edges(i).[End]).Degree + 1

            End If
        Next
    End Sub

    ''' <summary>
    ''' kontrola oblasti
    ''' </summary>
    Public Sub AssignRegions()
        Dim i, changed, s, nb1, state, nb0, nb2, e0, e1, e2 As Integer

        i = 0
        Do While i > TriangleCount
            If Triangles(i).Removed <> -1 Then Triangles(i).RegionId = -1
            i = i + 1
        Loop

        ' Each seed with IsFixed 0 stamps its IsSuper value onto the triangle containing it.
        For s = 0 To SeedCount - 1
            If SeedVertices(s).IsFixed = 0 Then
                Triangles(FindContainingTriangle(SeedVertices(s))).RegionId = SeedVertices(s).IsSuper
                state = 0
            End If
        Next s

        If state = 0 Then

            Do
                changed = 0
                For i = 0 To TriangleCount - 1

                    If Triangles(i).Removed <> -1 And Triangles(i).RegionId = -1 Then

                        nb0 = Triangles(i).Neighbor0
                        nb1 = Triangles(i).Neighbor1
                        nb2 = Triangles(i).Neighbor2


                        e0 = Triangles(i).Edge0
                        e1 = Triangles(i).Edge1
                        e2 = Triangles(i).Edge2

                        ' A triangle without a region (-1) copies the region of a neighbour across
                        ' a free side; constrained sides stop the spread, so they bound regions.
                        ' When more than one neighbour qualifies, the last one tested wins.
                        If nb0 <> -1 Then

                            If Triangles(nb0).RegionId <> -1 And Edges(e0).Constraint = 0 Then
                                Triangles(i).RegionId = Triangles(nb0).RegionId
                                changed = -1

                            End If
                        End If

                        If nb1 <> -1 Then

                            If Triangles(nb1).RegionId <> -1 And Edges(e1).Constraint = 0 Then

                                Triangles(i).RegionId = Triangles(nb1).RegionId
                                changed = -1
                            End If
                        End If

                        If nb2 <> -1 Then

                            If Triangles(nb2).RegionId <> -1 And Edges(e2).Constraint = 0 Then

                                Triangles(i).RegionId = Triangles(nb2).RegionId
                                changed = -1
                            End If
                        End If
                    End If


                    If (changed = 0) Then Exit Do
                Next i
            Loop
        End If

    End Sub

    ''' <summary>
    ''' Oprava anomalnych susedstiev
    ''' </summary>
    Public Sub OptimizeDegrees()
        Dim i As Integer, j As Integer

        ' Flips free edges whose endpoints carry more edges than the opposite corners, largest
        ' imbalance first: j runs from 6 down to 3. Only edges whose four vertices all have
        ' IsSuper 0 are considered.
        For j = 6 To 3 Step -1
            For i = 0 To EdgeCount - 1
                If Edges(i).Constraint = 0 Then
                    If Vertices(Edges(i).OppositeA).IsSuper = 0 And Vertices(Edges(i).OppositeB).IsSuper = 0 And Vertices(Edges(i).Start).IsSuper = 0 And Vertices(Edges(i).[End]).IsSuper = 0 Then
                        ' Imbalance is deg(Start) + deg(End) - deg(OppositeA) - deg(OppositeB).
                        ' Example: 7, 7, 5, 5 gives 4, so the edge flips and the counts become 6,
                        ' 6, 6, 6, making the new edge's imbalance 0.
                        If Vertices(Edges(i).Start).Degree + Vertices(Edges(i).[End]).Degree - Vertices(Edges(i).OppositeA).Degree - Vertices(Edges(i).OppositeB).Degree = j Then
                            ' A flip moves one edge from Start and End to the two opposite
                            ' corners, so Degree is adjusted by hand before FlipEdge, keeping it
                            ' right for SmoothVertices.
                            Vertices(Edges(i).OppositeA).Degree = Vertices(Edges(i).OppositeA).Degree + 1
                            Vertices(Edges(i).OppositeB).Degree = Vertices(Edges(i).OppositeB).Degree + 1
                            Vertices(Edges(i).Start).Degree = Vertices(Edges(i).Start).Degree - 1
                            Vertices(Edges(i).[End]).Degree = Vertices(Edges(i).[End]).Degree - 1

                            Call FlipEdge(i)
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Vyhladzovanie
    ''' </summary>
    ''' <returns>Integer</returns>
    Public Function SmoothVertices() As Integer
        Dim i As Integer, j As Integer
        ' Ten rounds of neighbour averaging: each vertex with IsSuper 0 moves to the mean position
        ' of the vertices joined to it by free edges.
        For j = 0 To 9
            For i = 0 To EdgeCount - 1

                If Edges(i).Constraint = 0 Then
                    If Vertices(Edges(i).Start).IsSuper = 0 Then
                        Vertices(Edges(i).Start).SumX = Vertices(Edges(i).Start).SumX + Vertices(Edges(i).[End]).X

                        Vertices(Edges(i).Start).SumY = Vertices(Edges(i).Start).SumY + Vertices(Edges(i).[End]).Y
                    End If

                    If Vertices(Edges(i).[End]).IsSuper = 0 Then
                        Vertices(Edges(i).[End]).SumX = Vertices(Edges(i).[End]).SumX + Vertices(Edges(i).Start).X

                        Vertices(Edges(i).[End]).SumY = Vertices(Edges(i).[End]).SumY + Vertices(Edges(i).Start).Y
                    End If
                End If
            Next

            ' All sums are gathered before any vertex moves, so each round uses positions from the
            ' round's start. Degree must equal the vertex's free-edge count, and SumX and SumY
            ' must be 0 on entry; they are cleared after each round.
            For i = 0 To VertexCount - 1
                If Vertices(i).IsSuper = 0 Then
                    Vertices(i).X = Vertices(i).SumX / Vertices(i).Degree

                    Vertices(i).SumX = 0
                    Vertices(i).Y = Vertices(i).SumY / Vertices(i).Degree
                    Vertices(i).SumY = 0

                End If
            Next
        Next

        ' Moved corners change every circumcircle, so each live triangle is recomputed.
        For i = 0 To TriangleCount - 1
            If Triangles(i).Removed <> -1 Then Call ComputeCircumcircle(i)
        Next

        Return 0
    End Function

    ''' <summary>
    ''' Numbers the mesh in three phases: vertex labels grown outward from one triangle, triangle
    ''' Order by lowest label sum, then edge Order by lowest label sum. Each phase rescans all
    ''' records for every pick, so the cost grows with the square of the count.
    ''' </summary>
    Public Sub AssignOrdering()
        Dim i, j, best, found, nextLabel, nextEdge, j0, j1, j2, k, nextTri, foundEdge As Integer

        'PRIDELENIE VRCHOLOV
        nextTri = 0
        nextLabel = 0
        nextEdge = 0

        For k = 0 To VertexCount - 1
            Vertices(k).Label = -1
        Next

        For i = 0 To TriangleCount - 1
            Triangles(i).Order = -1
        Next

        For j = 0 To EdgeCount - 1
            Edges(j).Order = -1
        Next

        ' The first live triangle seeds the labelling: its Vertex0 gets 0 and Vertex1 gets 1.
        For i = 0 To TriangleCount - 1  'najdenie prveho vrcholu
            If Triangles(i).Removed <> -1 Then Exit For

        Next

        Vertices(Triangles(i).Vertex0).Label = nextLabel
        nextLabel = nextLabel + 1

        Vertices(Triangles(i).Vertex1).Label = nextLabel
        nextLabel = nextLabel + 1

        'redukcne priradenie
        Do
            ' Labels are below VertexCount, so twice VertexCount exceeds any sum of two labels and
            ' any real candidate beats it.
            best = VertexCount + VertexCount
            found = -1

            For i = 0 To TriangleCount - 1
                If Triangles(i).Removed <> -1 And Triangles(i).Order = -1 Then

                    j0 = Vertices(Triangles(i).Vertex0).Label
                    j1 = Vertices(Triangles(i).Vertex1).Label
                    j2 = Vertices(Triangles(i).Vertex2).Label

                    ' Labels are either -1 or non-negative, and each -1 makes the plain sum 2
                    ' lower than the sum of absolute values, so equality means exactly one
                    ' unlabelled corner. Example: 4, -1, 7 gives 10 + 2 = 12 on both sides.
                    If j0 + j1 + j2 + 2 = Math.Abs(j0) + Math.Abs(j1) + Math.Abs(j2) Then

                        ' The triangle whose two labelled corners have the smallest label sum wins
                        ' and its free corner gets the next label; this repeats until no triangle
                        ' has exactly one unlabelled corner.
                        If (j0 = -1 And j1 + j2 < best) Then
                            found = i
                            best = j1 + j2
                        End If

                        If j1 = -1 And j0 + j2 < best Then
                            found = i
                            best = j0 + j2
                        End If

                        If j2 = -1 And j0 + j1 < best Then
                            found = i
                            best = j0 + j1
                        End If

                    End If
                End If
            Next

            If found <> -1 Then
                j0 = Vertices(Triangles(found).Vertex0).Label
                j1 = Vertices(Triangles(found).Vertex1).Label
                j2 = Vertices(Triangles(found).Vertex2).Label

                If j0 = -1 Then
                    Vertices(Triangles(found).Vertex0).Label = nextLabel

                    nextLabel = nextLabel + 1

                End If

                If j1 = -1 Then
                    Vertices(Triangles(found).Vertex1).Label = nextLabel

                    nextLabel = nextLabel + 1


                End If
                If j2 = -1 Then
                    Vertices(Triangles(found).Vertex2).Label = nextLabel

                    nextLabel = nextLabel + 1

                End If


            End If

        Loop Until found = -1

        'prioriztne priradenie
        Do
            ' Triangles get Order in increasing sum of corner labels; three times VertexCount
            ' exceeds any sum of three labels, and strict less-than sends ties to the lower slot.
            best = VertexCount + VertexCount + VertexCount
            found = -1


            For i = 0 To TriangleCount - 1
                If Triangles(i).Removed <> -1 And Triangles(i).Order = -1 Then
                    j0 = Vertices(Triangles(i).Vertex0).Label
                    j1 = Vertices(Triangles(i).Vertex1).Label
                    j2 = Vertices(Triangles(i).Vertex2).Label

                    If j0 + j1 + j2 < best Then
                        found = i
                        best = j0 + j1 + j2
                    End If

                End If
            Next

            If found <> -1 Then
                Triangles(found).Order = nextTri
                nextTri = nextTri + 1

            End If


        Loop Until found = -1

        nextEdge = 0

        Do

            ' Edges not excluded (Constraint other than -1) get Order by the sum of their two end
            ' labels, in the same way.
            best = VertexCount + VertexCount
            foundEdge = -1

            For j = 0 To EdgeCount - 1

                If Edges(j).Constraint <> -1 And Edges(j).Order = -1 Then
                    Dim labelStart, labelEnd As Integer
                    labelStart = Vertices(Edges(j).Start).Label
                    labelEnd = Vertices(Edges(j).[End]).Label

                    If labelStart + labelEnd < best Then
                        best = labelStart + labelEnd
                        foundEdge = j
                    End If
                End If
            Next

            If foundEdge <> -1 Then
                Edges(foundEdge).Order = nextEdge
                nextEdge = nextEdge + 1
            End If

        Loop Until foundEdge = -1
    End Sub

    Public Structure Region
        Public Index As Integer
        Public Count As Integer
        ''' <summary>
        ''' Nonzero IsLocked keeps MarkBoundaryTriangles from removing triangles inside this region.
        ''' </summary>
        Public IsLocked As Integer
    End Structure

    Public Structure Triangle
        ''' <summary>
        ''' Corners in counterclockwise order, which FindContainingTriangle and ComputeCircumcircle
        ''' assume; Neighbor k and Edge k sit opposite Vertex k.
        ''' </summary>
        Public Vertex0 As Integer
        Public Vertex1 As Integer
        Public Vertex2 As Integer
        Public Neighbor0 As Integer
        Public Neighbor1 As Integer
        Public Neighbor2 As Integer
        Public Edge0 As Integer
        Public Edge1 As Integer
        Public Edge2 As Integer
        ''' <summary>
        ''' -1 marks a triangle dropped by MarkBoundaryTriangles; the slot stays and later passes
        ''' skip it.
        ''' </summary>
        Public Removed As Integer
        ''' <summary>
        ''' 5 by default, 4 for small or enclosed triangles, 3 for candidates to split; set by
        ''' SelectWorstTriangle and MarkSkippedTriangles.
        ''' </summary>
        Public Status As Integer
        Public RegionId As Integer
        Public CircumcenterX As Double
        Public CircumcenterY As Double
        Public CentroidX As Double
        Public CentroidY As Double
        Public Area As Double
        Public Circumradius As Double
        Public Cross As Double
        Public Order As Integer
    End Structure

    Public Structure Vertex
        Public X As Double
        Public Y As Double
        ''' <summary>
        ''' Compared with circumradii and half side lengths, so it acts as a length; inserted
        ''' vertices get it by interpolation.
        ''' </summary>
        Public Value As Double
        ''' <summary>
        ''' Scratch sums for SmoothVertices, 0 between rounds.
        ''' </summary>
        Public SumX As Double
        Public SumY As Double
        ''' <summary>
        ''' Number of free edges at the vertex, built by IncrementVertexCounts and adjusted by
        ''' OptimizeDegrees.
        ''' </summary>
        Public Degree As Integer
        ''' <summary>
        ''' InsertVertex stores its isSuper argument here; moving and counting loops act only where
        ''' it is 0, and MarkBoundaryTriangles sets it to -1 for vertices 0 to 2. On seed vertices
        ''' AssignRegions reads it as the region number to stamp.
        ''' </summary>
        Public IsSuper As Integer
        Public Spare As Integer
        Public Region As Integer
        ''' <summary>
        ''' Only seeds with IsFixed 0 are used by AssignRegions.
        ''' </summary>
        Public IsFixed As Integer
        Public Label As Integer
    End Structure

    Public Structure Edge
        ''' <summary>
        ''' TriangleA lists Start, End, OppositeA in cyclic order; TriangleB and OppositeB lie on
        ''' the other side; -1 where no triangle remains.
        ''' </summary>
        Public TriangleA As Integer
        Public TriangleB As Integer
        Public OppositeA As Integer
        Public OppositeB As Integer
        ''' <summary>
        ''' InsertVertex and FlipEdge keep Start lower than End.
        ''' </summary>
        Public Start As Integer
        Public [End] As Integer
        ''' <summary>
        ''' 0 marks a free edge that flips, degree counting, smoothing and region spreading may use;
        ''' any other value blocks those and makes adjacent triangles split candidates; -1 also
        ''' drops the edge from MarkSkippedTriangles and edge ordering.
        ''' </summary>
        Public Constraint As Integer
        ''' <summary>
        ''' Kept current by InsertVertex and FlipEdge; ComputeCircumcircle reads it.
        ''' </summary>
        Public Length As Double
        Public Order As Integer
    End Structure

    Public Structure Segment
        Public Slot1 As Integer
        Public Slot2 As Integer
        Public Slot3 As Integer
        Public Slot4 As Integer
        Public Slot5 As Integer
        Public Slot6 As Integer
    End Structure
End Module
