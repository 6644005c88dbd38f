' Provides stateless 2D and 3D geometry helpers built on the two value structures declared at the
' bottom, which are passed by value and returned as new instances. Vector primitives (dot and
' cross products, magnitudes, distances) feed the higher routines: Heron's formula for triangle
' areas, the cross-product distance to a 3D line, and clamped arc-cosines for angles.
' LineCoefficients turns a line into the coefficients of aX + bY = c. IntersectLines solves two
' such equations by determinants, and SegmentsIntersect and LineIntersection build on it. Polar
' conversions all go through PolarAngle, which throws on the zero vector.
Imports System.Math
Friend Module MathGeometry
#Region "Functions"
    ''' <summary>
    ''' Rotates vector A by angle B (in radians).
    ''' </summary>
    Public Function Rotate(a As TwoDPoint, b As Double) As TwoDPoint
        ' Applies the counter-clockwise rotation matrix about the origin; e.g. (1, 0) rotated by
        ' PI/2 gives (0, 1), with X off by the rounding in Cos(PI/2).
        Return New TwoDPoint With {
            .X = Cos(b) * a.X - Sin(b) * a.Y,
            .Y = Sin(b) * a.X + Cos(b) * a.Y}
    End Function
    Public Function IsPointInTriangle(t1 As TwoDPoint, t2 As TwoDPoint, t3 As TwoDPoint, p As TwoDPoint) As Boolean
        ' Each d is a signed edge test whose sign tells on which side of the edge from one corner
        ' to the next the point lies. Example: corners (0,0), (1,0), (0,1) and p = (0.25, 0.25)
        ' give d1 = -0.25, d2 = -0.5, d3 = -0.25.
        Dim d1 As Double = (t2.Y - t1.Y) * (p.X - t1.X) + (-t2.X + t1.X) * (p.Y - t1.Y)
        Dim d2 As Double = (t3.Y - t2.Y) * (p.X - t2.X) + (-t3.X + t2.X) * (p.Y - t2.Y)
        Dim d3 As Double = (t1.Y - t3.Y) * (p.X - t3.X) + (-t1.X + t3.X) * (p.Y - t3.Y)
        ' Inside means all three signs agree, which works for either winding order; a zero, a
        ' point on an edge line, counts as inside, so the example above returns True.
        If ((d1 >= 0) And (d2 >= 0) And (d3 >= 0)) Or
           ((d1 <= 0) And (d2 <= 0) And (d3 <= 0)) Then
            Return True ' Trong tam giác
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Parameters are Object, so the arithmetic is late-bound at run time. The expression equals t
    ''' * (u + v) / 2, a trapezoid with parallel sides u and v and height t; u = 2, v = 4, t = 3
    ''' gives 6 + 3 = 9.
    ''' </summary>
    Public Function TrapezoidArea(u As Object, v As Object, t As Object) As Object
        Return u * t + 0.5 * t * (v - u)
    End Function
    Public Function TrapezoidCentroid(a As Object, b As Object, h As Object) As Object
        ' Distance of the centroid from side a along the height: b = 0 reduces it to h / 3 (a
        ' triangle), a = b to h / 2. a + b = 0 divides by zero.
        Return (a + 2 * b) * h / (3 * (a + b))
    End Function
    ''' <summary> Trung điểm của đoạn thẳng AB.</summary>
    Public Function Midpoint(a As TwoDPoint, b As TwoDPoint) As TwoDPoint
        Return New TwoDPoint With {
            .X = (a.X + b.X) / 2,
            .Y = (a.Y + b.Y) / 2}
    End Function
    ''' <summary> 3D Midpoint </summary>
    Public Function Midpoint(A As ThreeDPoint, b As ThreeDPoint) As ThreeDPoint
        Return New ThreeDPoint With {
          .X = (A.X + b.X) / 2,
          .Y = (A.Y + b.Y) / 2,
          .Z = (A.Z + b.Z) / 2}
    End Function
    ''' <summary> khoảng cách từ điểm C đến đường thẳng AB. </summary>
    Public Function DistanceToLine(A As TwoDPoint, b As TwoDPoint, c As TwoDPoint) As Double
        ' Uses the implicit form xA·X + yA·Y + d = 0 through A and B, then divides by the normal's
        ' length. Example: A = (0,0), B = (2,0), C = (1,3) give xA = 0, yA = 2, d = 0, so |6| / 2
        ' = 3. A equal to B makes the divisor zero.
        Dim xA As Double = A.Y - b.Y
        Dim yA As Double = b.X - A.X
        Dim d As Double = (A.X * b.Y - A.Y * b.X)
        Return Math.Abs(xA * c.X + yA * c.Y + d) / Sqrt(Pow(xA, 2) + Pow(yA, 2))
    End Function
    ''' <summary> Khoảng cách từ điểm R đến đường thẳng PQ trong không gian 3 chiều. </summary>
    Public Function DistanceToLine(P As ThreeDPoint, Q As ThreeDPoint, r As ThreeDPoint) As Double
        ' |PQ × PR| is base × height, so height = |PQ × PR| / |PQ|. P = Q divides by zero.
        Return Magnitude(CrossProduct(New ThreeDPoint(Q.X - P.X, Q.Y - P.Y, Q.Z - P.Z),
                                      New ThreeDPoint(r.X - P.X, r.Y - P.Y, r.Z - P.Z))) / Distance(P, Q)
    End Function
    Public Function TriangleArea(a As TwoDPoint, b As TwoDPoint, c As TwoDPoint) As Double
        ' Both TriangleArea overloads measure the three sides and pass them to Heron's formula in
        ' TriangleAreaFromSides.
        Dim ab As Double = Distance(a, b)
        Dim bc As Double = Distance(b, c)
        Dim ac As Double = Distance(a, c)
        Return TriangleAreaFromSides(ab, bc, ac)
    End Function
    ''' <summary> Diện tích của tam giác PQR trong không gian 3 chiều. </summary>
    Public Function TriangleArea(P As ThreeDPoint, Q As ThreeDPoint, r As ThreeDPoint) As Double
        Dim pq As Double = Distance(P, Q)
        Dim qr As Double = Distance(Q, r)
        Dim pr As Double = Distance(P, r)
        Return TriangleAreaFromSides(pq, qr, pr)
    End Function
    Public Function TriangleAreaFromSides(a As Double, b As Double, c As Double) As Double
        ' x is the semi-perimeter; sides 3, 4, 5 give x = 6 and Sqrt(6·3·2·1) = 6. Lengths that
        ' break the triangle inequality make the product negative and the result NaN, and a flat
        ' triangle gives a product near zero that rounding can push below zero.
        Dim x As Double = (a + b + c) / 2
        Return Sqrt(x * (x - a) * (x - b) * (x - c))
    End Function

    ' =============
    ' Dot products:
    ' =============

    Public Function DotProduct(A As TwoDPoint, b As TwoDPoint) As Double
        Return A.X * b.X + A.Y * b.Y
    End Function
    Public Function DotProduct(A As ThreeDPoint, b As ThreeDPoint) As Double
        Return A.X * b.X + A.Y * b.Y + A.Z * b.Z
    End Function

    ' ==============
    ' Cross product:
    ' ==============

    Public Function CrossProduct(A As TwoDPoint, b As TwoDPoint) As Double
        ' The Z component of the 3D cross product with both Z set to zero: positive when B lies
        ' counter-clockwise from A, zero when they are parallel.
        Return A.X * b.Y - A.Y * b.X
    End Function
    Public Function CrossProduct(ByVal A As ThreeDPoint, ByVal b As ThreeDPoint) As ThreeDPoint
        Return New ThreeDPoint With {
            .X = (A.Y * b.Z - A.Z * b.Y),
            .Y = (A.Z * b.X - A.X * b.Z),
            .Z = (A.X * b.Y - A.Y * b.X)}
    End Function

    ' =======
    ' LENGTH:
    ' =======

    Public Function Magnitude(A As TwoDPoint) As Double
        Return Sqrt(Pow(A.X, 2) + Pow(A.Y, 2))
    End Function
    Public Function Magnitude(A As ThreeDPoint) As Double
        Return Sqrt(Pow(A.X, 2) + Pow(A.Y, 2) + Pow(A.Z, 2))
    End Function
    Public Function Distance(A As TwoDPoint, b As TwoDPoint) As Double
        Return Sqrt(Pow(A.X - b.X, 2) + Pow(A.Y - b.Y, 2))
    End Function
    Public Function Distance(A As ThreeDPoint, b As ThreeDPoint) As Double
        Return Sqrt(Pow(A.X - b.X, 2) + Pow(A.Y - b.Y, 2) + Pow(A.Z - b.Z, 2))
    End Function

    ' ===============
    ' INCLUDED ANGLE:
    ' ===============
    Function AngleBetween(A As TwoDPoint, b As TwoDPoint) As Double
        ' The cosine ratio is clamped to [-1, 1] because rounding can push it slightly past the
        ' range, where Acos returns NaN; a zero-length vector still yields NaN, since the ratio is
        ' then 0/0.
        Return Acos(Max(-1.0, Min(1.0, DotProduct(A, b) / (Magnitude(A) * Magnitude(b)))))
    End Function
    Function AngleBetween(A As ThreeDPoint, b As ThreeDPoint) As Double
        Dim a1 As Double = DotProduct(A, b)
        Dim a2 As Double = Magnitude(A) * Magnitude(b)
        Return Acos(Max(-1.0, Min(1.0, a1 / a2)))
    End Function

    ''' <summary> The signed angle. </summary>
    Function AngularDifference(A As TwoDPoint, b As TwoDPoint) As Double
        ' Returns the counter-clockwise turn from A to B in [0, 2PI), wrapping a negative
        ' difference by adding 2PI. Example: A = (0,1) at PI/2 and B = (1,0) at 0 give -PI/2,
        ' wrapped to 3PI/2. A zero vector makes PolarAngle throw.
        Dim d1 As Double = PolarAngle(A)
        Dim d2 As Double = PolarAngle(b) - d1
        If d2 < 0 Then d2 += 2 * PI
        Return d2
    End Function

    ' ============
    ' Unit Vector:
    ' ============

    Public Function Normalize(A As ThreeDPoint) As ThreeDPoint
        ' A zero vector gives c = 0, and every component becomes NaN.
        Dim c As Double = Magnitude(A)
        Return New ThreeDPoint With {
                .X = A.X / c,
                .Y = A.Y / c,
                .Z = A.Z / c}
    End Function
    ''' <summary> Angles of vector A with the X, Y and Z axes. </summary>
    Function DirectionAngles(ByVal A As ThreeDPoint) As ThreeDPoint
        ' Acos of a unit vector's components gives its angle with each axis; (1, 1, 0) gives PI/4,
        ' PI/4 and PI/2. The result holds three angles, not coordinates.
        Dim bb As ThreeDPoint = Normalize(A)
        Return New ThreeDPoint With {
            .X = Acos(bb.X),
            .Y = Acos(bb.Y),
            .Z = Acos(bb.Z)}
    End Function

    ''' <summary> Polar angle of vector A in Radian, from 0 to 2PI. </summary>
    Public Function PolarAngle(A As TwoDPoint) As Double
        ' X = 0 is handled first because the Atan branch divides by X; the origin has no angle and
        ' throws.
        If A.X = 0 Then
            If A.Y = 0 Then
                Throw New Exception
            ElseIf A.Y < 0 Then
                Return 3 * PI / 2
            ElseIf A.Y > 0 Then
                Return PI / 2
            End If
        End If
        ' Atan yields (-PI/2, PI/2), so the quadrant is restored: X < 0 adds PI, and X > 0 with Y
        ' < 0 adds 2PI. Example: (-1,-1) gives PI/4 + PI = 5PI/4; (1,-1) gives -PI/4 + 2PI =
        ' 7PI/4.
        Dim d1 As Double = Atan(A.Y / A.X)
        If A.X < 0 Then d1 += PI
        If A.X > 0 And A.Y < 0 Then d1 += 2 * PI
        Return d1
    End Function
    Public Function ToPolar(A As TwoDPoint) As TwoDPoint
        Dim l As Double = Magnitude(A)
        Dim i As Double = PolarAngle(A)
        ' The polar form is packed into a TwoDPoint with X as radius and Y as angle; FromPolar
        ' reads the same layout back.
        Return New TwoDPoint With {.X = l, .Y = i}
    End Function
    '''<summary>Deg</summary>
    Public Function ToPolarDegrees(A As TwoDPoint) As TwoDPoint
        Dim l As Double = Magnitude(A)
        Dim i As Double = PolarAngle(A)
        ' Same layout as ToPolar, with the angle converted by MathUtils.ToDegrees;
        ' FromPolarDegrees reads it back.
        Return New TwoDPoint With {.X = l, .Y = MathUtils.ToDegrees(i)}
    End Function
    Public Function FromPolar(A As TwoDPoint) As TwoDPoint
        Dim l As Double = A.X
        Dim i As Double = A.Y
        ' Inverse of ToPolar; a negative radius lands on the opposite ray.
        Return New TwoDPoint With {.X = l * Cos(i), .Y = l * Sin(i)}
    End Function
    '''<summary>Deg</summary>
    Public Function FromPolarDegrees(A As TwoDPoint) As TwoDPoint
        Dim l As Double = A.X
        Dim i As Double = MathUtils.ToRadians(A.Y)
        Return New TwoDPoint With {.X = l * Cos(i), .Y = l * Sin(i)}
    End Function

    Public Function PerpendicularFoot(A As TwoDPoint, b As TwoDPoint, c As TwoDPoint) As TwoDPoint
        ' Finds the foot of the perpendicular from C to line AB by solving two equations: the line
        ' through C whose normal runs along AB (d·X + d2·Y = a3) and line AB itself (a1·X + a2·Y =
        ' a4).
        Dim d As Double = b.X - A.X
        Dim d2 As Double = b.Y - A.Y
        Dim a1 As Double = -d2

        Dim a2 As Double = d

        Dim a3 As Double = c.X * (b.X - A.X) + c.Y * (b.Y - A.Y)

        Dim a4 As Double = b.X * A.Y - A.X * b.Y

        ' b1 is the system determinant, and b2 and b3 are the X and Y numerators, as in Cramer's
        ' rule. Example: A = (0,0), B = (2,0), C = (1,3) give d = 2, d2 = 0, a3 = 2, a4 = 0, so b1
        ' = 4, b2 = 4, b3 = 0 and the foot is (1, 0). A equal to B makes b1 zero.
        Dim b1 As Double = MathUtils.Determinant2(d, d2, a1, a2)
        Dim b2 As Double = MathUtils.Determinant2(a3, d2, a4, a2)
        Dim b3 As Double = MathUtils.Determinant2(d, a3, a1, a4)

        Dim b4 As New TwoDPoint With {.X = b2 / b1, .Y = b3 / b1}
        Return b4
    End Function
    ''' <summary> Intersection Point of two lines.
    ''' Return (0,0) as failure. </summary>
    Function IntersectLines(a1 As Double, b1 As Double, c1 As Double,
                            a2 As Double, b2 As Double, c2 As Double) As TwoDPoint
        ' Solves a1·X + b1·Y = c1 and a2·X + b2·Y = c2 by Cramer's rule. A zero determinant means
        ' parallel or identical lines; Nothing then gives the default structure, (0,0).
        Dim D As Double = MathUtils.Determinant2(a1, b1, a2, b2)
        If D = 0 Then Return Nothing
        Dim Dx As Double = MathUtils.Determinant2(c1, b1, c2, b2)
        Dim Dy As Double = MathUtils.Determinant2(a1, c1, a2, c2)
        ' Example: Y = X as (-2, 2, 0) and X + Y = 2 as (2, 2, 4) give D = -8, Dx = -8, Dy = -8,
        ' so the point is (1, 1).
        Dim intersectPoint As New TwoDPoint With {.X = Dx / D, .Y = Dy / D}
        Return intersectPoint
    End Function
    ''' <summary>
    ''' Returns the coefficients of line AB as AX+BY=C.
    ''' </summary> 
    Function LineCoefficients(A As TwoDPoint, b As TwoDPoint) As ThreeDPoint
        ' The Z term is chosen so both A and B satisfy the equation; A = (0,0), B = (2,2) give
        ' (-2, 2, 0), i.e. -2X + 2Y = 0. ThreeDPoint serves only as a coefficient triple here.
        Return New ThreeDPoint With {
            .X = A.Y - b.Y,
            .Y = b.X - A.X,
            .Z = (b.X * A.Y - A.X * b.Y)}
    End Function
    ''' <summary>
    ''' Returns the point on line AB, where C.Y is given. 
    ''' </summary> 
    Function PointOnLineAtY(A As TwoDPoint, b As TwoDPoint, c As Double) As TwoDPoint
        Dim d As ThreeDPoint = LineCoefficients(A, b)
        ' Solves X from the line equation at Y = c; a horizontal AB has a zero X coefficient and
        ' divides by zero. With A = (0,0), B = (2,2) and c = 1, X = (0 - 2) / -2 = 1.
        Return New TwoDPoint With {
                    .X = (d.Z - d.Y * c) / d.X,
                    .Y = c}
    End Function
    Function SegmentsIntersect(A As TwoDPoint, b As TwoDPoint, c As TwoDPoint, d As TwoDPoint) As Boolean
        ' Zero-length segments, and the same segment given twice in either direction, count as not
        ' intersecting.
        If (A.X = b.X AndAlso A.Y = b.Y) OrElse
           (c.X = d.X AndAlso c.Y = d.Y) OrElse
            (A.X = c.X AndAlso A.Y = c.Y AndAlso b.X = d.X AndAlso b.Y = d.Y) OrElse
            (A.X = d.X AndAlso A.Y = d.Y AndAlso b.X = c.X AndAlso b.Y = c.Y) Then Return False
        ' A shared endpoint counts as an intersection without further work.
        If A.X = c.X AndAlso A.Y = c.Y OrElse
            A.X = d.X AndAlso A.Y = d.Y OrElse
            b.X = c.X AndAlso b.Y = c.Y OrElse
            b.X = d.X AndAlso b.Y = d.Y Then
            Return True
        End If
        ' Collinear segments meet the parallel checks below and return False unless they already
        ' shared an endpoint. With just one line vertical, its slope ratio divides by zero and
        ' becomes infinite, so it never equals the other, finite one.
        Dim A2 As ThreeDPoint = LineCoefficients(A, b)
        Dim B2 As ThreeDPoint = LineCoefficients(c, d)
        ' Both lines vertical: parallel.
        If (A2.Y = 0) AndAlso (B2.Y = 0) Then Return False
        ' Same slope: parallel.
        If (A2.X / A2.Y) = (B2.X / B2.Y) Then Return False
        Dim Intersection2 As TwoDPoint
        ' With AB horizontal and CD vertical, each coordinate comes straight from one equation: X
        ' from CD, Y from AB.
        If (A2.X = 0) AndAlso (B2.Y = 0) Then
            Intersection2.X = B2.Z / B2.X
            Intersection2.Y = A2.Z / A2.Y
        Else
            Intersection2 = IntersectLines(A2.X, A2.Y, A2.Z, B2.X, B2.Y, B2.Z)
        End If
        ' The point must fall within both segments' X and Y ranges, each tested by
        ' MathUtils.IsBetweenInclusive with the tolerance given.
        Return MathUtils.IsBetweenInclusive(A.X, b.X, Intersection2.X, False, 1.0E-20) AndAlso _
            MathUtils.IsBetweenInclusive(A.Y, b.Y, Intersection2.Y, False, 1.0E-20) AndAlso _
            MathUtils.IsBetweenInclusive(c.X, d.X, Intersection2.X, False, 1.0E-20) AndAlso _
            MathUtils.IsBetweenInclusive(c.Y, d.Y, Intersection2.Y, False, 1.0E-20)
    End Function
    ''' <summary>
    ''' Returns the intersecting point of lines AB and CD; if iner, only when it lies on both segments.
    ''' </summary>
    Function LineIntersection(A As TwoDPoint, b As TwoDPoint, c As TwoDPoint, d As TwoDPoint, iner As Boolean) As TwoDPoint
        ' Zero lenght line.
        If (A.X = b.X AndAlso A.Y = b.Y) Then Throw New Exception
        If (c.X = d.X AndAlso c.Y = d.Y) Then Throw New Exception
        ' 2 parallel lines and noconnect.
        Dim A2 As ThreeDPoint = LineCoefficients(A, b)
        Dim B2 As ThreeDPoint = LineCoefficients(c, d)
        ' Two vertical lines throw; otherwise equal slope ratios, including two horizontal lines,
        ' throw on the next check.
        If A2.Y = 0 Then
            If B2.Y = 0 Then
                Throw New Exception
            End If
        End If
        If (A2.X / A2.Y) = (B2.X / B2.Y) Then Throw New Exception
        ' A shared endpoint is returned as is, without solving.
        If (A.X = c.X AndAlso A.Y = c.Y) OrElse
        (A.X = d.X AndAlso A.Y = d.Y) Then
            Return A
        ElseIf (b.X = c.X AndAlso b.Y = c.Y) OrElse
          (b.X = d.X AndAlso b.Y = d.Y) Then
            Return b
        Else
            Dim intersectingPoint As TwoDPoint = IntersectLines(A2.X, A2.Y, A2.Z, B2.X, B2.Y, B2.Z)
            ' With iner False the point on the infinite lines is returned even outside the
            ' segments; with True, a point outside either segment's range throws.
            If Not iner Then Return intersectingPoint
            If (MathUtils.IsBetweenInclusive(A.X, b.X, intersectingPoint.X, False, 1.0E-20) AndAlso
               MathUtils.IsBetweenInclusive(A.Y, b.Y, intersectingPoint.Y, False, 1.0E-20) AndAlso
               MathUtils.IsBetweenInclusive(c.X, d.X, intersectingPoint.X, False, 1.0E-20) AndAlso
               MathUtils.IsBetweenInclusive(c.Y, d.Y, intersectingPoint.Y, False, 1.0E-20)) Then Return intersectingPoint
            Throw New Exception
        End If
    End Function
#End Region
    ''' <summary>
    ''' A point or vector in 3D space.
    ''' </summary>
    <Serializable()> Public Structure ThreeDPoint
        ''' <summary>
        ''' Public fields, set directly or by object initializers; the structure has no arithmetic
        ''' operators, so 3D code subtracts components by hand.
        ''' </summary>
        Dim X, Y, Z As Double
        Sub New(ByVal A As Double, ByVal b As Double, ByVal c As Double)
            X = A
            Y = b
            Z = c
        End Sub
    End Structure
    ''' <summary>
    ''' A point or vector in 2D space.
    ''' </summary>
    <Serializable()> Public Structure TwoDPoint
        ''' <summary>
        ''' Public fields; as a structure, each assignment or call passes a copy.
        ''' </summary>
        Dim X, Y As Double
        Sub New(ByVal A As Double, ByVal b As Double)
            X = A
            Y = b
        End Sub
        ''' <summary>
        ''' Subtitutes for Convert From PointF. 
        ''' </summary>
        Public Shared Widening Operator CType(A As PointF) As TwoDPoint
            ' Widening because every Single fits in a Double without loss.
            Return New TwoDPoint With {.X = A.X, .Y = A.Y}
        End Operator
        ''' <summary>
        ''' Subtitutes for Convert To PointF.
        ''' </summary>
        Public Shared Narrowing Operator CType(A As TwoDPoint) As PointF
            ' Narrowing because CSng can drop precision, or overflow to infinity for large values.
            Return New PointF With {.X = CSng(A.X), .Y = CSng(A.Y)}
        End Operator
        ''' <summary>
        ''' Component-wise, so A - B gives the vector from B to A.
        ''' </summary>
        Public Overloads Shared Operator +(A As TwoDPoint, b As TwoDPoint) As TwoDPoint
            Return New TwoDPoint With {.X = A.X + b.X, .Y = A.Y + b.Y}
        End Operator
        Public Overloads Shared Operator -(A As TwoDPoint, b As TwoDPoint) As TwoDPoint
            Return New TwoDPoint With {.X = A.X - b.X, .Y = A.Y - b.Y}
        End Operator
    End Structure
End Module
