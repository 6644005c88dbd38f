''' <summary>
''' Evaluates beam-element formulas: Hermite shape coefficients, trapezoid-weighted terms, a
''' closed-form root, and the displacement at a point inside a member. ComputeLocalDisplacement ties
''' most of them together. It rotates end displacements and end load intensities into the member's
''' own axes, interpolates the end values with HermiteShapeCoefficients, and adds load terms from
''' UniformLoadDeflection, ComputeCubicLoadIntegral and the MathGeometry trapezoid helpers. The
''' functions keep no shared state.
''' </summary>
Module BeamFormulas

    ''' <summary>
    ''' With ξ = a/b, entries 0–1 are linear weights and entries 2–5 are cubic Hermite weights for
    ''' the two end deflections and end rotations. For example, a = b/2 gives 0.5, 0.5, 0.5, b/8,
    ''' 0.5, -b/8. b must be nonzero.
    ''' </summary>
    Function HermiteShapeCoefficients(ByVal a As Double, ByVal b As Double) As Double()
        '----output
        Dim betaj(5) As Double 'co do dai 6
        betaj(0) = 1 - a / b
        betaj(1) = a / b
        betaj(2) = 1 - 3 * (a ^ 2) / (b ^ 2) + 2 * (a ^ 3) / (b ^ 3)
        betaj(3) = a - 2 * (a ^ 2) / b + (a ^ 3) / (b ^ 2)
        betaj(4) = 3 * (a ^ 2) / (b ^ 2) - 2 * (a ^ 3) / (b ^ 3)
        betaj(5) = -(a ^ 2) / b + (a ^ 3) / (b ^ 2)

        Return betaj
    End Function

    Function TrapezoidLoadMomentA(ByVal xa As Double, ByVal x1 As Double, ByVal x2 As Double, ByVal ya As Double, ByVal y1 As Double, ByVal y2 As Double, ByVal xc As Double, ByVal yc As Double, ByVal xkhoang As Double) As Double

        If xkhoang = 0 Then 'bi phan 0
            TrapezoidLoadMomentA = xa
        Else
            ' x0 interpolates linearly from x1 toward x2 at fraction xkhoang/yc, so yc must be
            ' nonzero. For example, x1=2, x2=4, yc=10, xkhoang=5 gives x0=3.
            Dim x0 As Double = x1 + xkhoang * (x2 - x1) / yc
            Dim x00 As Double = ya + xkhoang * (y1 - ya) / yc
            Dim S0 As Double = 1 / 2 * (x1 + x0) * xkhoang
            Dim S00 As Double = 1 / 2 * (ya + x00) * xkhoang
            ' S0/xkhoang reduces to the mean (x1+x0)/2 (2.5 in the example above), which is why
            ' xkhoang=0 must return xa before dividing.
            TrapezoidLoadMomentA = xa + S0 * y2 / xkhoang + S00 * xc / xkhoang
        End If

    End Function

    Function TrapezoidLoadMomentB(ByVal ya As Double, ByVal x1 As Double, ByVal x2 As Double, ByVal xb As Double, ByVal xc As Double, ByVal y1 As Double, ByVal y2 As Double, ByVal yc As Double, ByVal xkhoang As Double) As Double

        If xkhoang = 0 Then 'bi phan 0
            TrapezoidLoadMomentB = ya
        Else
            Dim x0 As Double = x1 + xkhoang * (x2 - x1) / yc
            Dim x00 As Double = xb + xkhoang * (xc - xb) / yc
            Dim S0 As Double = 1 / 2 * (x1 + x0) * xkhoang
            Dim S00 As Double = 1 / 2 * (xb + x00) * xkhoang
            ' Uses the same interpolation as TrapezoidLoadMomentA, but the first mean is
            ' subtracted and the second mean runs from xb toward xc and is weighted by y1.
            TrapezoidLoadMomentB = ya - S0 * y2 / xkhoang + S00 * y1 / xkhoang
        End If

    End Function

    Function ComputeQuadraticRoot(ByVal m0 As Double, ByVal q1 As Double, ByVal q2 As Double, ByVal r1 As Double, ByVal r2 As Double, ByVal s1 As Double, ByVal s2 As Double, ByVal k As Double) As Double
        ' Takes the + square-root branch. A negative radicand gives NaN through ^0.5, and k must
        ' be nonzero since the radicand is divided by it. A zero denominator s1(r1-r2) - s2(q1-q2)
        ' yields infinity or NaN.
        ComputeQuadraticRoot = k * (s1 * r1 - s2 * q1 + ((k * s1 ^ 2 * r1 ^ 2 - 2 * k * s1 * s2 * q1 * r1 + 2 * m0 * s1 * r1 - 2 * m0 * r2 * s1 + k * s2 ^ 2 * q1 ^ 2 - 2 * m0 * s2 * q1 + 2 * m0 * q2 * s2) / k) ^ 0.5) / (s1 * r1 - s1 * r2 - s2 * q1 + s2 * q2)
    End Function

    Function ComputeShearAtSection(ByVal baseValue As Double, ByVal slope As Double, ByVal w1 As Double, ByVal w2 As Double, ByVal v1 As Double, ByVal v2 As Double, ByVal h2 As Double, ByVal h1 As Double, ByVal span As Double, ByVal x As Double) As Double
        ' x = 0 returns early, so no zero-area trapezoid reaches TrapezoidCentroid. span must be
        ' nonzero otherwise.
        If x = 0 Then
            ComputeShearAtSection = baseValue
        Else
            ' w and v are linear interpolations across span at x, and areaW and areaV are the
            ' trapezoid areas from 0 to x.
            Dim w As Double = w1 + x / span * (w2 - w1)
            Dim v As Double = v1 + x / span * (v2 - v1)
            Dim areaW As Double = 1 / 2 * (w1 + w) * x
            Dim areaV As Double = 1 / 2 * (v1 + v) * x
            Dim centroidV, centroidW, termW As Double
            If areaW <> 0 Then
                centroidW = CDbl(MathGeometry.TrapezoidCentroid(w1, w, h1))
                termW = areaW * (h1 - centroidW)
            Else
                ' A zero area with nonzero x means w = -w1, so this branch uses the closed form
                ' x*h1*w1/6 instead of calling TrapezoidCentroid.
                termW = x * h1 * w1 / 6
            End If
            Dim termV As Double
            If areaV <> 0 Then
                centroidV = CDbl(MathGeometry.TrapezoidCentroid(v1, v, h2))
                termV = -areaV * (h2 - centroidV)
            Else
                termV = -x * h2 * v1 / 6
            End If
            ' The linear part baseValue - slope*x is combined with the W term added and the V term
            ' subtracted.
            ComputeShearAtSection = baseValue - slope * x + termW + termV
        End If
    End Function

    Function ComputeLocalDisplacement(ByVal ea As Double, ByVal ei As Double, ByVal x As Double, ByVal dx As Double, ByVal dy As Double, ByVal length As Double, ByVal disp1 As MathGeometry.TwoDPoint, ByVal disp2 As MathGeometry.TwoDPoint, ByVal rot1 As Double, ByVal rot2 As Double, ByVal load1 As MathGeometry.TwoDPoint, ByVal load2 As MathGeometry.TwoDPoint) As MathGeometry.TwoDPoint
        Dim p1, p2 As MathGeometry.TwoDPoint
        Dim pos, angle, bendingLoad As Double
        Dim u1, u2 As MathGeometry.TwoDPoint
        Dim axialLoad, beta0, beta1, beta2, beta3, beta4, beta5, axial, sumX, sumY As Double
        Dim ratio, disp As Object
        Dim baseLoad, loadDelta, result As MathGeometry.TwoDPoint
        Dim direction As New ComplexMath.Complex(dx, dy)
        ' The member angle comes from (dx, dy). Rotating by -angle puts loads and displacements in
        ' local axes, with X along the member and Y across it. rot1 and rot2 are used as given.
        angle = direction.Argument()
        p1 = MathGeometry.Rotate(load1, -angle)
        p2 = MathGeometry.Rotate(load2, -angle)
        baseLoad.X = p1.X
        loadDelta.X = p2.X - p1.X
        baseLoad.Y = p1.Y
        loadDelta.Y = p2.Y - p1.Y
        u1 = MathGeometry.Rotate(disp1, -angle)
        u2 = MathGeometry.Rotate(disp2, -angle)
        pos = x
        ' Axial displacement uses the two linear weights on the end X values. Bending uses the
        ' four cubic weights on the end Y values and rotations.
        Dim beta() As Double = HermiteShapeCoefficients(pos, length)
        beta0 = beta(0)
        beta1 = beta(1)
        beta2 = beta(2)
        beta3 = beta(3)
        beta4 = beta(4)
        beta5 = beta(5)
        axial = beta0 * u1.X + beta1 * u2.X
        Dim bending As Double = beta2 * u1.Y + beta3 * rot1 + beta4 * u2.Y + beta5 * rot2
        ' TrapezoidCentroid is called only when the two end intensities do not sum to zero.
        If p1.X + p2.X = 0 Then
            axialLoad = 0
        Else
            ratio = MathGeometry.TrapezoidCentroid(p1.X, p2.X, length)
            ' ratio and disp are Object, so this arithmetic is late bound and needs Option Strict
            ' Off.
            disp = MathGeometry.TrapezoidArea(p1.X, p2.X, length) * (length - ratio) / length
            axialLoad = CDbl((-(p2.X - p1.X) / (6 * length) * pos ^ 3 - p1.X / 2 * pos ^ 2 + disp * pos) / ea)
        End If
        ' Both bending load terms, and their slopes, are zero at pos=0 and pos=length, so the end
        ' values come only from the Hermite part.
        bendingLoad = CDbl(UniformLoadDeflection(pos, length, baseLoad.Y, ei))
        bendingLoad += ComputeCubicLoadIntegral(pos, length, loadDelta.Y, ei)
        sumX = axial + axialLoad
        sumY = bending + bendingLoad
        result.X = sumX
        result.Y = sumY
        Return result
    End Function

    Function UniformLoadDeflection(ByVal x As Double, ByVal length As Double, ByVal q As Double, ByVal EI As Double) As Object
        ' Has double roots at x=0 and x=length. At x = length/2 it gives q·length⁴/(384·EI). It
        ' returns Object, so the caller applies CDbl.
        UniformLoadDeflection = q * x ^ 2 * (x - length) ^ 2 / (24 * EI)
    End Function

    Function ComputeCubicLoadIntegral(ByVal x As Double, ByVal length As Double, ByVal q As Double, ByVal EI As Double) As Double
        ' At x = length the bracket is 3L³ - 2L³ - L³ = 0. Its derivative 9x² - 4Lx - 5x⁴/L² is
        ' also zero at both ends.
        ComputeCubicLoadIntegral = -q * length / (120 * EI) * (3 * x ^ 3 - 2 * length * x ^ 2 - x ^ 5 / length ^ 2)
    End Function

End Module
