' Computes geometric and section properties of a closed polygon given as an ordered TwoDPoint
' array, in which the last vertex joins back to the first. It covers clipping, bounding corners,
' perimeter, area, orientation, centroid, moments, principal values, section moduli and radii of
' gyration. Results are built by chaining: Area and FirstMomentsOfArea give Centroid, and shifting
' the polygon to that centroid gives CentroidalInertia. Those centroidal values then feed the
' moduli, principal axes and radii. Functions taking an origin shift the caller's array in place
' and shift it back, so that array is shared mutable state during each call.
Imports PeltaTra.MathGeometry

Friend Module PolygonGeometry

#Region "Метод Сазерленда-Хаджмана для отсечения многоугольника"

    ''' <summary>
    ''' Keeps the part of the polygon whose Y is at or above level, in the Sutherland–Hodgman
    ''' manner. It walks each edge from vertex i to the next, wrapping to vertex 0, and appends to
    ''' clipped according to which side each end lies on. For the square (0,0),(2,0),(2,2),(0,2) at
    ''' level 1, the first edge appends nothing, the second appends its crossing and (2,2), the
    ''' third appends (0,2) and the fourth appends its crossing, giving four points. If every vertex
    ''' is below level, clipped is never allocated and Nothing is returned.
    ''' </summary>
    Public Function ClipAboveY(ByVal points As TwoDPoint(), ByVal level As Double) As TwoDPoint()
        Dim count As Integer = 0
        Dim clipped() As TwoDPoint
        Dim nextPoint As TwoDPoint
        Dim crossing As TwoDPoint
        Dim pointCount As Integer = points.Length
        If pointCount = 0 Then Return Nothing
        For i As Integer = 0 To pointCount - 1
            If i = pointCount - 1 Then
                nextPoint = points(0)
            Else
                nextPoint = points(i + 1)
            End If
            ' A vertex exactly at level counts as kept, so an edge rising from below onto the
            ' level appends the crossing and then that same endpoint.
            If points(i).Y < level AndAlso nextPoint.Y >= level Then
                'один из двух
                count = count + 2
                ' The array grows by ReDim Preserve on each append, so count always equals its
                ' length and the two new slots are count - 2 and count - 1.
                ReDim Preserve clipped(count - 1)
                crossing = PointOnLineAtY(points(i), nextPoint, level)
                clipped(count - 2).X = crossing.X
                clipped(count - 2).Y = crossing.Y
                clipped(count - 1).X = nextPoint.X
                clipped(count - 1).Y = nextPoint.Y
            ElseIf points(i).Y < level AndAlso nextPoint.Y < level Then
                'Both not
            ElseIf points(i).Y >= level AndAlso nextPoint.Y >= level Then
                'both inside
                count = count + 1
                ReDim Preserve clipped(count - 1)
                clipped(count - 1).X = nextPoint.X
                clipped(count - 1).Y = nextPoint.Y
            ElseIf points(i).Y >= level AndAlso nextPoint.Y < level Then
                'one inside, one not
                count = count + 1
                ReDim Preserve clipped(count - 1)
                ' Leaving the kept side appends only the crossing and drops the next vertex; the
                ' following kept run re-enters through the below-to-above case.
                crossing = PointOnLineAtY(points(i), nextPoint, level)
                clipped(count - 1).X = crossing.X
                clipped(count - 1).Y = crossing.Y
            End If
        Next
        Return clipped
    End Function

    ''' <summary>
    ''' Найти точки пересечения ребер многоугольника и заданной прямой
    ''' </summary>
    ''' <param name="points">Точки многоугольника</param>
    ''' <param name="lineStart">Первая точка прямой</param>
    ''' <param name="lineEnd">Вторая точка прямой</param>
    ''' <param name="includeVertices">Если true, возвращаются все точки пересечения, включая совпадающие с вершинами; иначе такие точки пропускаются</param>
    ''' <returns>Массив точек пересечения ребер и прямой</returns>
    Public Function ClipToLine(ByVal points As TwoDPoint(), ByVal lineStart As TwoDPoint, ByVal lineEnd As TwoDPoint,
                                              ByVal includeVertices As Boolean) As TwoDPoint()
        Dim count As Integer = 0
        Dim edge As Integer
        Dim crossing As TwoDPoint
        Dim crossings() As TwoDPoint
        Dim pointCount As Integer = points.Length
        If pointCount = 0 Then Return Nothing
        ' Each edge yields at most one crossing, so pointCount slots are enough, and unused slots
        ' are trimmed after the loop.
        ReDim crossings(pointCount - 1)
        ' Edges between consecutive entries are tested, and the last vertex pairs with the first,
        ' so the closing edge is tested too.
        For edge = 0 To pointCount - 1
            ' Any exception from LineIntersection is swallowed, and that edge then contributes
            ' nothing.
            Try
                Dim nextEdge As Integer = (edge + 1) Mod pointCount
                crossing = LineIntersection(points(edge), points(nextEdge), lineStart, lineEnd, True)
                If True = includeVertices Then
                    count = count + 1
                    crossings(count - 1).X = crossing.X
                    crossings(count - 1).Y = crossing.Y
                ElseIf (crossing.X <> points(edge).X OrElse crossing.Y <> points(edge).Y) AndAlso (crossing.X <> points(nextEdge).X OrElse crossing.Y <> points(nextEdge).Y) Then
                    count = count + 1
                    crossings(count - 1).X = crossing.X
                    crossings(count - 1).Y = crossing.Y
                End If
            Catch ex As Exception
            End Try
        Next
        ' With no crossings, count is 0 and ReDim Preserve to -1 leaves a zero-length array rather
        ' than Nothing.
        ReDim Preserve crossings(count - 1)
        Return crossings
    End Function

#End Region

#Region "Экстремальные точки многоугольника"

    ''' <summary>
    ''' Takes the largest X and largest Y independently, so the result is the top-right corner of
    ''' the bounding box and need not be a vertex: (0,3) and (4,1) give (4,3).
    ''' </summary>
    Public Function MaxCorner(ByVal points As TwoDPoint()) As TwoDPoint
        Dim pointCount As Integer = points.Length
        If pointCount = 0 Then Return Nothing
        Dim maxX As Double = points(0).X
        Dim maxY As Double = points(0).Y
        For i As Integer = 0 To pointCount - 1
            If points(i).X > maxX Then maxX = points(i).X
            If points(i).Y > maxY Then maxY = points(i).Y
        Next
        Dim corner As TwoDPoint
        corner.X = maxX
        corner.Y = maxY
        Return corner
    End Function

    ''' <summary>
    ''' Offset from the centroid to the top-right bounding corner, that is, the reach to the
    ''' farthest right and top fibres. Both parts are non-negative when the centroid lies inside the
    ''' box, and SectionModulusMax divides by them.
    ''' </summary>
    Public Function ExtentFromCentroid(ByVal points As TwoDPoint()) As TwoDPoint
        If points.Length = 0 Then Return Nothing
        'find centroid
        Dim center As TwoDPoint = Centroid(points)
        Dim corner As TwoDPoint = MaxCorner(points)
        Dim dx As Double = corner.X - center.X
        Dim dy As Double = corner.Y - center.Y

        Dim extent As TwoDPoint
        extent.X = dx
        extent.Y = dy
        Return extent
    End Function

    ''' <summary>
    ''' Mirror of MaxCorner: the smallest X and Y, taken independently, give the bottom-left corner
    ''' of the bounding box.
    ''' </summary>
    Public Function MinCorner(ByVal points As TwoDPoint()) As TwoDPoint
        Dim pointCount As Integer = points.Length
        If pointCount = 0 Then Return Nothing
        Dim minX As Double = points(0).X
        Dim minY As Double = points(0).Y
        For i As Integer = 0 To pointCount - 1
            If points(i).X < minX Then minX = points(i).X
            If points(i).Y < minY Then minY = points(i).Y
        Next
        Dim corner As TwoDPoint
        corner.X = minX
        corner.Y = minY
        Return corner
    End Function

    ''' <summary>
    ''' Offset from the centroid to the bottom-left bounding corner, so both parts are normally zero
    ''' or negative; SectionModulusMin negates them before dividing.
    ''' </summary>
    Public Function ExtentBelowCentroid(ByVal points As TwoDPoint()) As TwoDPoint
        If points.Length = 0 Then Return Nothing
        'find centroid
        Dim center As TwoDPoint = Centroid(points)
        Dim corner As TwoDPoint = MinCorner(points)
        Dim dx As Double = corner.X - center.X
        Dim dy As Double = corner.Y - center.Y

        Dim extent As TwoDPoint
        extent.X = dx
        extent.Y = dy
        Return extent
    End Function

#End Region

    ''' <summary>
    ''' Adds Distance for each edge, including the closing edge from the last vertex to the first.
    ''' An empty array gives 0, and a single point gives its distance to itself.
    ''' </summary>
    Public Function Perimeter(ByVal points As TwoDPoint()) As Double
        'Length searching
        Dim pointCount As Integer = points.Length
        Dim total As Double = 0.0
        For i As Integer = 0 To pointCount - 1
            If i <> pointCount - 1 Then
                total = total + MathGeometry.Distance(points(i), points(i + 1))
            Else
                total = total + MathGeometry.Distance(points(i), points(0))
            End If
        Next
        Return total
    End Function

    ''' <summary>
    ''' Adds one Determinant2 term per edge, including the closing edge, then halves the sum and
    ''' drops its sign, so the result is never negative. Centroid and the radii of gyration divide
    ''' by this value, so a zero area makes them infinite or NaN instead of throwing.
    ''' </summary>
    Public Function Area(ByVal points As TwoDPoint()) As Double
        'Square searching
        Dim pointCount As Integer = points.Length
        Dim total As Double = 0.0
        For i As Integer = 0 To pointCount - 1
            If i <> pointCount - 1 Then
                total = total + Determinant2(points(i).X, points(i + 1).X, points(i).Y, points(i + 1).Y)
            Else
                total = total + Determinant2(points(i).X, points(0).X, points(i).Y, points(0).Y)
            End If
        Next
        total = total * 0.5
        total = Math.Abs(total)
        Return total
    End Function

    ''' <summary>
    ''' Sums the cross term x_i*y_next - x_next*y_i over all edges, and a positive sum means
    ''' counterclockwise. The square (0,0),(1,0),(1,1),(0,1) gives 0 + 1 + 1 + 0 = 2, so False. A
    ''' zero sum, as from an empty or degenerate polygon, is reported as clockwise.
    ''' </summary>
    Public Function IsClockwise(ByVal points As TwoDPoint()) As Boolean
        '--------------------------------------------------
        'True=По часовой
        'False=Против часовой
        '--------------------------------------------------
        Dim pointCount As Integer = points.Length
        Dim total As Double = 0.0
        For i As Integer = 0 To pointCount - 1
            If i <> pointCount - 1 Then
                total = total + points(i).X * points(i + 1).Y - points(i + 1).X * points(i).Y
            Else
                total = total + points(i).X * points(0).Y - points(0).X * points(i).Y
            End If
        Next
        If total > 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Divides the first moments by the area. FirstMomentsOfArea stores the y-based moment in X and
    ''' the x-based one in Y, so the centroid X comes from moments.Y and the centroid Y from
    ''' moments.X.
    ''' </summary>
    Public Function Centroid(ByVal points As TwoDPoint()) As TwoDPoint
        'Centroid searching
        Dim pointCount As Integer = points.Length
        Dim totalArea As Double = Area(points)
        Dim moments As TwoDPoint = FirstMomentsOfArea(points)
        Dim centerX, centerY As Double
        centerX = moments.Y / totalArea
        centerY = moments.X / totalArea
        Dim center As TwoDPoint
        center.X = centerX
        center.Y = centerY
        Return center
    End Function

    ''' <summary>
    ''' Each edge adds (x_i + x_next) and (y_i + y_next), each times that edge's Determinant2 term,
    ''' and both sums are divided by 6. The y-based sum goes in X and the x-based sum in Y, giving
    ''' the moments about the x and y axes.
    ''' </summary>
    Public Function FirstMomentsOfArea(ByVal points As TwoDPoint()) As TwoDPoint
        Dim pointCount As Integer = points.Length
        Dim sumY, sumX As Double
        sumY = 0.0
        sumX = 0.0
        Dim totalArea As Double = Area(points)
        For i As Integer = 0 To pointCount - 1
            If i <> pointCount - 1 Then
                sumX = sumX + (points(i).X + points(i + 1).X) * Determinant2(points(i).X, points(i + 1).X, points(i).Y, points(i + 1).Y)
                sumY = sumY + (points(i).Y + points(i + 1).Y) * Determinant2(points(i).X, points(i + 1).X, points(i).Y, points(i + 1).Y)
            Else
                sumX = sumX + (points(i).X + points(0).X) * Determinant2(points(i).X, points(0).X, points(i).Y, points(0).Y)
                sumY = sumY + (points(i).Y + points(0).Y) * Determinant2(points(i).X, points(0).X, points(i).Y, points(0).Y)
            End If
        Next
        sumY = sumY / 6
        sumX = sumX / 6
        Dim moments As TwoDPoint
        ' Both sums are negated when IsClockwise reports clockwise order, aligning them with the
        ' counterclockwise case.
        If IsClockwise(points) = True Then
            moments.X = -sumY
            moments.Y = -sumX
        Else
            moments.X = sumY
            moments.Y = sumX
        End If
        Return moments
    End Function

    ''' <summary>
    ''' Second moments about the axes through the origin, not the centroid: per edge, the
    ''' squared-coordinate factor times Determinant2, with the total divided by 12. As in
    ''' FirstMomentsOfArea, the y-based sum goes in X (about the x-axis) and the x-based sum in Y.
    ''' Absolute values make orientation irrelevant, so no IsClockwise check is made.
    ''' </summary>
    Public Function SecondMomentsOfArea(ByVal points As TwoDPoint()) As TwoDPoint
        Dim pointCount As Integer = points.Length
        Dim sumY, sumX As Double
        sumY = 0.0
        sumX = 0.0

        For i As Integer = 0 To pointCount - 1
            If i <> pointCount - 1 Then
                sumX = sumX + (Math.Pow(points(i).X, 2) + Math.Pow(points(i + 1).X, 2) + points(i).X * points(i + 1).X) * Determinant2(points(i).X, points(i + 1).X, points(i).Y, points(i + 1).Y)
                sumY = sumY + (Math.Pow(points(i).Y, 2) + Math.Pow(points(i + 1).Y, 2) + points(i).Y * points(i + 1).Y) * Determinant2(points(i).X, points(i + 1).X, points(i).Y, points(i + 1).Y)
            Else
                sumX = sumX + (Math.Pow(points(i).X, 2) + Math.Pow(points(0).X, 2) + points(i).X * points(0).X) * Determinant2(points(i).X, points(0).X, points(i).Y, points(0).Y)
                sumY = sumY + (Math.Pow(points(i).Y, 2) + Math.Pow(points(0).Y, 2) + points(i).Y * points(0).Y) * Determinant2(points(i).X, points(0).X, points(i).Y, points(0).Y)
            End If
        Next
        sumY = sumY / 12
        sumX = sumX / 12
        Dim moments As TwoDPoint
        moments.X = Math.Abs(sumY)
        moments.Y = Math.Abs(sumX)
        Return moments
    End Function

    ''' <summary>
    ''' Mixed x·y moment about the origin: each edge adds a term combining x and y of both ends,
    ''' times the edge cross term, and the total is divided by 24. Unlike SecondMomentsOfArea it
    ''' keeps its sign, flipped only for clockwise input, because a product term can be negative.
    ''' CentroidalProductInertia passes it on to PrincipalAngle and PrincipalMoments.
    ''' </summary>
    Public Function PolarMoment(ByVal points As TwoDPoint()) As Double
        Dim pointCount As Integer = points.Length
        Dim nextPoint As TwoDPoint
        Dim total As Double = 0.0
        For i As Integer = 0 To pointCount - 1
            If i <> pointCount - 1 Then
                nextPoint = points(i + 1)
            Else
                nextPoint = points(0)
            End If
            total = total + ((points(i).X * nextPoint.Y + 2 * points(i).X * points(i).Y + 2 * nextPoint.X * nextPoint.Y + nextPoint.X * points(i).Y) * (points(i).X * nextPoint.Y - nextPoint.X * points(i).Y))
        Next
        total = total / 24
        If IsClockwise(points) Then
            Return -total
        Else
            Return total
        End If
    End Function

    ''' <summary>
    ''' Moves the origin to the given point by subtracting it from every vertex of the caller's
    ''' array, evaluates SecondMomentsOfArea there, then adds it back. The array is modified in
    ''' place for the duration, so nothing else should read it meanwhile.
    ''' </summary>
    Public Function SecondMomentsAboutPoint(ByVal points As TwoDPoint(), ByVal origin As TwoDPoint) As TwoDPoint
        Dim pointCount As Integer = points.Length
        For i As Integer = 0 To pointCount - 1
            points(i).X += -origin.X
            points(i).Y += -origin.Y
        Next
        Dim moments As TwoDPoint = SecondMomentsOfArea(points)
        For i As Integer = 0 To pointCount - 1
            points(i).X += origin.X
            points(i).Y += origin.Y
        Next
        Return moments
    End Function

    ''' <summary>
    ''' Same shift, evaluate and restore pattern as SecondMomentsAboutPoint, applied to PolarMoment.
    ''' </summary>
    Public Function PolarMomentAbout(ByVal points As TwoDPoint(), ByVal origin As TwoDPoint) As Double
        'Якщо полігон задано координатами центра тяжесті
        Dim pointCount As Integer = points.Length
        For i As Integer = 0 To pointCount - 1
            points(i).X += -origin.X
            points(i).Y += -origin.Y
        Next
        Dim moment As Double = PolarMoment(points)
        For i As Integer = 0 To pointCount - 1
            points(i).X += origin.X
            points(i).Y += origin.Y
        Next
        Return moment
    End Function

    ''' <summary>
    ''' Axis moments through the centroid, obtained by shifting the polygon so that its centroid
    ''' sits at the origin.
    ''' </summary>
    Public Function CentroidalInertia(ByVal points As TwoDPoint()) As TwoDPoint
        If points.Length = 0 Then Return Nothing
        Dim center As TwoDPoint = Centroid(points)
        Return SecondMomentsAboutPoint(points, center)
    End Function

    ''' <summary>
    ''' Mixed moment about the centroid, using the centroid as the origin; Nothing returned from a
    ''' Double function becomes 0 for an empty array.
    ''' </summary>
    Public Function CentroidalProductInertia(ByVal points As TwoDPoint()) As Double
        If points.Length = 0 Then Return Nothing
        Dim center As TwoDPoint = Centroid(points)
        Return PolarMomentAbout(points, center)
    End Function

    ''' <summary>
    ''' Sum of the two origin axis moments, which is the polar moment about the origin; 0 for an
    ''' empty array.
    ''' </summary>
    Public Function TotalSecondMoment(ByVal points As TwoDPoint()) As Double
        If points.Length = 0 Then Return Nothing
        Dim moments As TwoDPoint = SecondMomentsOfArea(points)
        Return moments.X + moments.Y
    End Function

    ''' <summary>
    ''' Centroidal counterpart of TotalSecondMoment, summing the two moments from CentroidalInertia.
    ''' </summary>
    Public Function TotalCentroidalMoment(ByVal points As TwoDPoint()) As Double
        If points.Length = 0 Then Return Nothing
        Dim moments As TwoDPoint = CentroidalInertia(points)
        Return moments.X + moments.Y
    End Function

    ''' <summary>
    ''' Same sum about an arbitrary point; the caller's array is shifted and restored as in
    ''' SecondMomentsAboutPoint.
    ''' </summary>
    Public Function SecondMomentSumAbout(ByVal points As TwoDPoint(), ByVal origin As TwoDPoint) As Double
        Dim pointCount As Integer = points.Length
        Dim moments As TwoDPoint = SecondMomentsAboutPoint(points, origin)
        Return moments.X + moments.Y
    End Function

#Region "Ядро и Радиус гирации"

    ''' <summary>
    ''' Divides each centroidal moment by the distance to the farthest fibre on the positive side:
    ''' the x-axis moment by the vertical reach extent.Y, and the y-axis moment by the horizontal
    ''' reach extent.X. For a rectangle 2 wide and 4 high, Ix = 10.667 and extent.Y = 2 give 5.333.
    ''' </summary>
    Public Function SectionModulusMax(ByVal points As TwoDPoint()) As TwoDPoint
        Dim inertia As TwoDPoint = CentroidalInertia(points)
        Dim extent As TwoDPoint = ExtentFromCentroid(points)
        Dim modulusX As Double = inertia.X / extent.Y
        Dim modulusY As Double = inertia.Y / extent.X
        Dim modulus As TwoDPoint
        modulus.X = modulusX
        modulus.Y = modulusY
        Return modulus
    End Function

    ''' <summary>
    ''' Negative-side counterpart: the extents to the bottom-left corner are negative, so they are
    ''' negated to give positive moduli. The same rectangle gives 10.667 / 2 = 5.333 again.
    ''' </summary>
    Public Function SectionModulusMin(ByVal points As TwoDPoint()) As TwoDPoint
        Dim inertia As TwoDPoint = CentroidalInertia(points)
        Dim extent As TwoDPoint = ExtentBelowCentroid(points)
        Dim modulusX As Double = inertia.X / -extent.Y
        Dim modulusY As Double = inertia.Y / -extent.X
        Dim modulus As TwoDPoint
        modulus.X = modulusX
        modulus.Y = modulusY
        Return modulus
    End Function

#End Region

    ''' <summary>
    ''' Angle in radians from the centroidal moments and mixed term. Atan2 returns a value in (-pi,
    ''' pi], so the result lies in [-pi/2, pi/2), and equal moments with a zero product give 0.
    ''' </summary>
    Public Function PrincipalAngle(ByVal points As TwoDPoint()) As Double
        'Якщо кут повертання ЦЗ.
        Dim inertia As TwoDPoint = CentroidalInertia(points)
        Dim product As Double = CentroidalProductInertia(points)
        Return -0.5 * Math.Atan2(2 * product, inertia.X - inertia.Y)
    End Function

    ''' <summary>
    ''' Mean of the two centroidal moments plus and minus the radius sqrt(((Ix - Iy)/2)^2 +
    ''' product^2), so X holds the larger value and Y the smaller. Ix = 10, Iy = 4 and product = 4
    ''' give 7 ± 5, that is, 12 and 2.
    ''' </summary>
    Public Function PrincipalMoments(ByVal points As TwoDPoint()) As TwoDPoint
        If points.Length = 0 Then Return Nothing
        Dim inertia As TwoDPoint = CentroidalInertia(points)
        Dim principal As TwoDPoint
        Dim product As Double = CentroidalProductInertia(points)
        principal.X = (inertia.X + inertia.Y) / 2 + Math.Sqrt(Math.Pow((inertia.X - inertia.Y) / 2, 2) + Math.Pow(product, 2))
        principal.Y = (inertia.X + inertia.Y) / 2 - Math.Sqrt(Math.Pow((inertia.X - inertia.Y) / 2, 2) + Math.Pow(product, 2))
        Return principal
    End Function

    ''' <summary>
    ''' Width and height of the axis-aligned bounding box, as the differences between the max and
    ''' min corners.
    ''' </summary>
    Public Function BoundingSpan(ByVal points As TwoDPoint()) As TwoDPoint
        Dim maxPoint As TwoDPoint = MaxCorner(points)
        Dim minPoint As TwoDPoint = MinCorner(points)
        Dim span As TwoDPoint
        span.X = maxPoint.X - minPoint.X
        span.Y = maxPoint.Y - minPoint.Y
        Return span
    End Function

    ''' <summary>
    ''' sqrt(moment / area) for each axis through the origin; for example, a moment of 10.667 over
    ''' an area of 8 gives 1.155.
    ''' </summary>
    Public Function RadiusOfGyrationAboutOrigin(ByVal points As TwoDPoint()) As TwoDPoint
        If points.Length = 0 Then Return Nothing
        Dim moments, radii As TwoDPoint
        moments = SecondMomentsOfArea(points)
        Dim totalArea As Double = Area(points)
        radii.X = Math.Sqrt(moments.X / totalArea)
        radii.Y = Math.Sqrt(moments.Y / totalArea)
        Return radii
    End Function

    ''' <summary>
    ''' Same as RadiusOfGyrationAboutOrigin, but using the moments about axes through the centroid.
    ''' </summary>
    Public Function CentroidalRadiusOfGyration(ByVal points As TwoDPoint()) As TwoDPoint
        If points.Length = 0 Then Return Nothing
        Dim moments, radii As TwoDPoint
        moments = CentroidalInertia(points)
        Dim totalArea As Double = Area(points)
        radii.X = Math.Sqrt(moments.X / totalArea)
        radii.Y = Math.Sqrt(moments.Y / totalArea)
        Return radii
    End Function

    Public Function PrincipalRadiiOfGyration(ByVal points As TwoDPoint()) As TwoDPoint
        If points.Length = 0 Then Return Nothing
        Dim moments, radii As TwoDPoint
        moments = PrincipalMoments(points)
        Dim totalArea As Double = Area(points)
        ' A negative principal moment would make Sqrt return NaN, so that case returns Nothing
        ' instead of radii.
        If moments.X < 0 OrElse moments.Y < 0 Then
            Return Nothing
        Else
            radii.X = Math.Sqrt(moments.X / totalArea)
            radii.Y = Math.Sqrt(moments.Y / totalArea)
            Return radii
        End If
    End Function

    ''' <summary>
    ''' Single radius from the summed origin moments, sqrt((Ix + Iy) / area); 0 for an empty array.
    ''' </summary>
    Public Function RadiusOfGyration(ByVal points As TwoDPoint()) As Double
        If points.Length = 0 Then Return Nothing
        Dim moment, radius As Double
        moment = TotalSecondMoment(points)
        Dim totalArea As Double = Area(points)
        radius = Math.Sqrt(moment / totalArea)
        Return radius
    End Function

    ''' <summary>
    ''' Centroidal counterpart of RadiusOfGyration, built on TotalCentroidalMoment.
    ''' </summary>
    Public Function CentroidalRadiusOfGyrationFromSum(ByVal points As TwoDPoint()) As Double
        If points.Length = 0 Then Return Nothing
        Dim moment, radius As Double
        moment = TotalCentroidalMoment(points)
        Dim totalArea As Double = Area(points)
        radius = Math.Sqrt(moment / totalArea)
        Return radius
    End Function

End Module
