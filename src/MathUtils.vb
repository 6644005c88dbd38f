''' <summary>
''' Collects stand-alone numeric helpers for geometry, combinatorics, equation solving, rounding and
''' number-to-text formatting, plus small conversions and a keyed sort. The functions keep no shared
''' state and are linked only by calls: CountCombinations builds on ProductOfRange and Factorial,
''' Determinant3 on Determinant2, and RoundToMultiple on RoundToDecimals. The rounding and
''' formatting functions build their Format patterns from TextDecoder.DecodeString pieces, adding
''' one piece for each requested decimal.
''' </summary>
Module MathUtils

    ''' <summary>
    ''' For example, 180 degrees gives Math.PI, and ToDegrees applies the inverse factor.
    ''' </summary>
    Function ToRadians(ByVal angle As Double) As Double
        Return angle * Math.PI / 180
    End Function

    Function ToDegrees(ByVal angle As Double) As Double
        Return angle * 180 / Math.PI
    End Function

    ''' <summary>
    ''' Rnd returns a value in [0, 1), so the product spans [start, ends + 1) and Int floors it to a
    ''' whole number from start to ends inclusive; for start 1 and ends 6 the span is 6 wide and the
    ''' result is 1 to 6. Passing RandomCheck True reseeds the generator from the system timer
    ''' first.
    ''' </summary>
    Function RandomLongInRange(ByVal start As Long, ByVal ends As Long, ByVal RandomCheck As Boolean) As Long

        If RandomCheck = True Then
            Randomize()
        End If
        Return Int((ends - start + 1) * Rnd() + start)
    End Function
    ''' <summary>
    ''' Calculate Summation
    ''' </summary>
    Function SumOfRange(ByVal Minimum As Long, ByVal Maximum As Long) As Long
        ' Number of terms times their average. Either the count or Minimum + Maximum is even, so
        ' the product is whole: 1 to 4 gives 4 / 2 * 5 = 10, and 1 to 3 gives 1.5 * 4 = 6. The /
        ' is floating division, and the result is converted back to Long on assignment.
        SumOfRange = (Maximum - Minimum + 1) / 2 * (Minimum + Maximum)
    End Function

    Function LogBase(ByVal number As Double, ByVal baseNumber As Double) As Double
        ' Change of base as ln(number) / ln(baseNumber), so LogBase(8, 2) is 3 up to rounding; a
        ' base of 1 makes the divisor zero.
        LogBase = (Math.Log(number) / Math.Log(baseNumber))
    End Function

    ''' <summary>
    ''' n = 0 and any negative n both yield 1, since the loop 1 To n runs zero times for n below 1.
    ''' 20! is the largest factorial a Long holds.
    ''' </summary>
    Function Factorial(ByVal n As Long) As Long
        If n = 0 Then
            Factorial = 1
        Else
            Dim i As Long
            Dim result As Long = 1
            For i = 1 To n
                result = result * i
            Next i
            Factorial = result
        End If
    End Function

    ''' <summary>
    ''' Multiplies every integer from n up to k, so (3, 5) gives 3 * 4 * 5 = 60; an empty range with
    ''' n greater than k gives 0, not 1.
    ''' </summary>
    Function ProductOfRange(ByVal n As Long, ByVal k As Long) As Long
        Dim erg As Long
        Dim i As Long

        If n > k Then
            ProductOfRange = 0
        Else
            erg = 1
            For i = n To k
                erg = erg * i
            Next
            ProductOfRange = erg
        End If
    End Function
    ''' <summary>
    ''' Returns a two-element array. With a = 0 the equation is linear and both slots hold -c / b;
    ''' with a and b both 0, or a negative discriminant, both are NaN. Example a = 1, b = -3, c = 2:
    ''' z = 9 - 8 = 1, x1 = (3 - 1) / 2 = 1, x2 = (3 + 1) / 2 = 2. For positive a, x1 is the smaller
    ''' root, and a zero discriminant gives two equal entries.
    ''' </summary>
    Function SolveQuadratic(ByVal a As Double, ByVal b As Double, ByVal c As Double) As Double()
        Dim x1 As Double, x2 As Double
        Dim z As Double
        SolveQuadratic = New Double(1) {}
        If a = 0 Then
            If b = 0 Then
                x1 = Double.NaN
                x2 = Double.NaN
            Else
                x1 = -c / b
                x2 = -c / b
            End If
        Else
            z = b ^ 2 - 4 * a * c

            If z < 0 Then
                x1 = Double.NaN
                x2 = Double.NaN
            Else
                x1 = (-b - Math.Sqrt(z)) / (2 * a)
                x2 = (-b + Math.Sqrt(z)) / (2 * a)
            End If
        End If
        SolveQuadratic.SetValue(x1, 0)
        SolveQuadratic.SetValue(x2, 1)
        Return SolveQuadratic
    End Function
    ''' <summary>
    ''' VB's Mod keeps the dividend's sign, so -30 Mod 360 is -30 and adding 360 yields 330, while
    ''' 370 gives 10. The result is a Double returned boxed as Object.
    ''' </summary>
    Function NormalizeAngle(ByVal Angle As Double) As Object

        Dim ret As Double = Angle Mod 360
        If ret < 0 Then ret = ret + 360
        Return ret

    End Function
    Public Delegate Function RealFunction(ByVal d As Double) As Double

    ''' <summary>
    ''' Works in two passes: it samples intervals + 1 evenly spaced points and records each
    ''' subinterval whose end values differ in sign or start at zero, then refines each bracket by
    ''' bisection for at most iterations steps. The result grows by one per root found and stays
    ''' Nothing when none is found; a bracket whose iterations run out before the stop test holds
    ''' adds nothing. Example: x^2 - 2 on 0 to 4 with 4 intervals samples -2, -1, 2, 7, 14, so only
    ''' [1, 2] is bracketed.
    ''' </summary>
    Function FindRoots(ByVal f As RealFunction, ByVal x1 As Double, ByVal x2 As Double, ByVal intervals As Integer, ByVal iterations As Integer) As Double()

        ' Taking Min and Max lets the bounds arrive in either order.
        Dim x_min As Double = Math.Min(x1, x2)
        Dim x_max As Double = Math.Max(x1, x2)

        Dim x As Double() = New Double(0 To intervals) {}
        Dim dx As Double = (x_max - x_min) / intervals
        Dim i As Integer
        Dim j As Integer
        Dim num_roots As Integer = 0
        Dim results As Double() = Nothing

        ' Create the sample x values.
        For i = 0 To intervals
            x(i) = x_min + i * dx
        Next i

        ' See which intervals contain roots.
        Dim x_lo As Double
        Dim x_hi As Double
        Dim f_lo As Double
        Dim f_hi As Double
        Dim x_mid As Double
        Dim f_mid As Double

        For i = 1 To intervals
            x_lo = x(i - 1)
            x_hi = x(i)
            f_lo = f(x_lo)
            f_hi = f(x_hi)

            ' The product test catches a sign change or a zero at x_lo. Requiring f_hi <> 0 keeps
            ' a zero at a shared sample from being bracketed twice, since that sample returns as
            ' x_lo of the next subinterval.
            If (f_lo * f_hi <= 0) AndAlso (f_hi <> 0) Then
                ' The root is between x_lo and x_hi.
                num_roots = num_roots + 2
                ' results holds brackets as flat pairs: entry 2k is the low end and entry 2k + 1
                ' the high end of bracket k.
                ReDim Preserve results(0 To num_roots - 1)

                results(num_roots - 2) = x_lo
                results(num_roots - 1) = x_hi
            End If
        Next i

        Dim root As Integer = 0
        ' num_roots only grows by 2, so the halving is exact.
        For i = 1 To num_roots / 2
            x_lo = results(i * 2 - 2)
            x_hi = results(i * 2 - 1)
            f_lo = f(x_lo)
            f_hi = f(x_hi)

            If f_lo = 0 Then
                ' The endpoint is a root.
                root = root + 1
                ReDim Preserve FindRoots(0 To root - 1)

                FindRoots.SetValue(x_lo, root - 1)
            Else
                ' Use bisection.
                For j = 1 To iterations
                    ' Find the function values.
                    f_lo = f(x_lo)
                    ' Both ends are re-evaluated each step because one of them moved in the step
                    ' before.
                    f_hi = f(x_hi)

                    ' Perform bisection.
                    x_mid = (x_lo + x_hi) / 2
                    f_mid = f(x_mid)

                    If (f_mid = 0) OrElse (x_lo = x_mid) OrElse (x_hi = x_mid) Then
                        ' We found the root or we can't
                        ' do any better.
                        root = root + 1
                        ReDim Preserve FindRoots(0 To root - 1)
                        FindRoots.SetValue(x_mid, root - 1)
                        Exit For
                    End If

                    ' See which side of the bracket contains the root.
                    If (f_hi * f_mid > 0) Then
                        ' The root is on the left side of the bracket.
                        x_hi = x_mid
                    Else
                        If (f_lo * f_mid > 0) Then
                            ' The root is on the right side of the bracket.
                            x_lo = x_mid
                        End If
                    End If
                Next j
            End If
        Next i

    End Function

    ''' <summary>
    ''' Computes n! / (k! (n - k)!) as the product of the top k factors over k!, so n = 5, k = 2
    ''' gives (4 * 5) / 2 = 10. k = 0 is answered directly because ProductOfRange(n + 1, n) would
    ''' give 0, and k above n gives 0.
    ''' </summary>
    Function CountCombinations(ByVal n As Long, ByVal k As Long) As Long
        If n >= k Then
            CountCombinations = If(k = 0, 1, ProductOfRange(n - k + 1, n) / Factorial(k))
        Else
            CountCombinations = 0
        End If
    End Function

    Function Determinant2(ByVal a As Double, ByVal b As Double, ByVal c As Double, ByVal d As Double) As Double
        Return a * d - b * c
    End Function

    Function Determinant3(ByVal a As Double, ByVal b As Double, ByVal c As Double, ByVal d As Double, ByVal e As Double, ByVal f As Double, ByVal g As Double, ByVal h As Double, ByVal i As Double) As Double
        ' Cofactor expansion along the first row of the matrix whose rows are (a, b, c), (d, e,
        ' f), (g, h, i), with each 2 by 2 minor passed to Determinant2 row by row.
        Return a * Determinant2(e, f, h, i) - b * Determinant2(d, f, g, i) + c * Determinant2(d, e, g, h)
    End Function

    ''' <summary>
    ''' Rounds through text: builds a Format pattern from TextDecoder.DecodeString pieces, one extra
    ''' piece per requested decimal, formats value with it and reads the text back with Val. Val
    ''' accepts only a period as decimal separator and stops at the first character it cannot read.
    ''' </summary>
    Function RoundToDecimals(ByVal value As Double, ByVal point As Integer) As Double
        Dim i As Integer
        Dim str As String = TextDecoder.DecodeString(-1800167745)
        For i = 1 To point
            str = str & TextDecoder.DecodeString(-1800214467)
        Next
        Return Val(Format(value, str))
    End Function

    ''' <summary>
    ''' Scales value into units of the multiple, rounds that quotient through RoundToDecimals with
    ''' zero decimals and scales back. A zero multiple returns 0 instead of dividing by zero.
    ''' </summary>
    Function RoundToMultiple(ByVal value As Double, ByVal mupltiple As Double) As Double
        If mupltiple = 0 Then
            Return 0
        Else
            Return RoundToDecimals(value / mupltiple, 0) * mupltiple
        End If
    End Function

    ''' <summary>
    ''' Builds the pattern the same way as RoundToDecimals but returns the formatted text rather
    ''' than parsing it back.
    ''' </summary>
    Function FormatFixed(ByVal value As Double, ByVal point As Integer) As String
        Dim i As Integer
        Dim str As String = TextDecoder.DecodeString(-1800167745)
        For i = 1 To point
            str = str & TextDecoder.DecodeString(-1800214467)
        Next
        Return (Format(value, str))
    End Function
    ''' <summary>
    ''' Values of magnitude 0.1 or more, and zero, take the plain pattern. Smaller nonzero values
    ''' are scaled up by a power of ten until an integer digit appears, then formatted and followed
    ''' by a decoded piece and the count of places shifted.
    ''' </summary>
    Function FormatSmart(ByVal value As Double, ByVal point As Integer) As String
        Dim leadingzeros As Integer
        Dim stringvalue As String
        Dim i As Integer
        Dim absolute As Double

        If (Math.Abs(value) >= 0.1) OrElse (value = 0) Then
            stringvalue = TextDecoder.DecodeString(-1800167745)
            For i = 1 To point
                stringvalue = stringvalue & TextDecoder.DecodeString(-1800214467)
            Next
            FormatSmart = Format(value, stringvalue)
        Else
            leadingzeros = 0
            absolute = Math.Abs(value)
            ' Counts how many times the magnitude must be multiplied by 10 to reach at least 1:
            ' 0.0042 becomes 0.042, 0.42, then 4.2, giving 3.
            Do While (absolute > 0) AndAlso (Math.Floor(absolute) = 0)
                absolute *= 10
                leadingzeros += 1
            Loop
            stringvalue = TextDecoder.DecodeString(-1800167745)
            For i = 1 To point
                stringvalue = stringvalue & TextDecoder.DecodeString(-1800214467)
            Next
            ' The signed value is scaled, so -0.0042 formats as the pattern applied to -4.2,
            ' followed by the count 3.
            FormatSmart = Format(value * Math.Pow(10, leadingzeros), stringvalue) & TextDecoder.DecodeString(-1800167755) & leadingzeros
        End If
    End Function

    ''' <summary>
    ''' Builds the same pattern as FormatFixed, then appends one more decoded piece after the
    ''' decimals before formatting.
    ''' </summary>
    Function FormatWithSuffix(ByVal Num As Double, ByVal decimalPoint As Integer) As String
        Dim i As Integer
        Dim j As String = TextDecoder.DecodeString(-1800167745)
        For i = 1 To decimalPoint
            j = j & TextDecoder.DecodeString(-1800214467)
        Next
        j = j & TextDecoder.DecodeString(-1800167732)
        FormatWithSuffix = Format(Num, j)
    End Function
    ''' <summary>
    ''' Convert a Number in 3Groups
    ''' </summary>
    ''' <param name="value">"Number for Convert"</param>
    ''' <param name="precission">"Desired Precission"</param>
    ''' <returns>"String"</returns>
    ''' <remarks>"Human-Readable Format for Numbers"</remarks>
    Function FormatEngineering(ByVal value As Double, ByVal precission As Integer) As String

        Dim units() As String = {
            TextDecoder.DecodeString(-1800167740),
            TextDecoder.DecodeString(-1800167716),
            TextDecoder.DecodeString(-1800167724),
            TextDecoder.DecodeString(-1800167700),
            TextDecoder.DecodeString(-1800167708),
            TextDecoder.DecodeString(-1800226814),
            String.Empty,
            TextDecoder.DecodeString(-1800167693),
            TextDecoder.DecodeString(-1800167925),
            TextDecoder.DecodeString(-1800167933),
            TextDecoder.DecodeString(-1800167909),
            TextDecoder.DecodeString(-1800167917),
            TextDecoder.DecodeString(-1800167893)
        }

        ' Infinity, NaN and zero have no logarithm to scale by, so their default text is returned
        ' unchanged.
        If Double.IsInfinity(value) OrElse Double.IsNaN(value) OrElse value = 0 Then Return value.ToString()

        ' The sign is set aside so the scaling works on the magnitude, and sign text is put back
        ' in front at the end.
        Dim sign As Integer = Math.Sign(value)
        value = Math.Abs(value)
        ' The exponent is the largest multiple of 3 not above the decimal exponent. 12345 has
        ' log10 about 4.09, floor(1.36) = 1, so the exponent is 3. 0.0042 has log10 about -2.38,
        ' floor(-0.79) = -1, so the exponent is -3. Scaling then leaves a mantissa from 1 up to
        ' below 1000, here 12.345 and 4.2.
        Dim exponent As Integer = If(value = 0, 0, CInt(Math.Floor(Math.Log(value, 10) / 3)) * 3)
        value = value * Math.Pow(10, -exponent)
        Dim iDigits As Integer = If(value = 0, 0, CInt(Math.Floor(Math.Log(value, 10))) + 1)
        ' For 12.345 with precision 4, iDigits is 2 and decimals is 2. The cap of 15 is the most
        ' digits Math.Round accepts. A precision below iDigits gives zero decimals.
        Dim decimals As Integer = Math.Max(Math.Min(precission - iDigits, 15), 0)
        Dim strPoints As String = New String("0"c, decimals)

        ' With no exponent, the pattern is a decoded prefix, decimals zeros and a decoded suffix.
        ' It is filled with the sign text (a decoded piece for negatives, empty otherwise) and the
        ' rounded mantissa.
        If exponent = 0 Then Return String.Format(Convert.ToString(TextDecoder.DecodeString(-1800167901)) & strPoints & TextDecoder.DecodeString(-1800167876), If(sign < 0, TextDecoder.DecodeString(-1800266837), String.Empty), Math.Round(value, decimals))

        Dim unitIndex As Integer = CInt(exponent / 3 + 6)
        ' Same as the exponent-free case, but with a different decoded suffix and the exponent
        ' passed as a third format argument.
        Return String.Format(Convert.ToString(TextDecoder.DecodeString(-1800167901)) & strPoints & TextDecoder.DecodeString(-1800167884), If(sign < 0, TextDecoder.DecodeString(-1800266837), String.Empty), Math.Round(value, decimals), exponent)
    End Function
    ''' <summary>
    ''' Check that Number is Between two Values.
    ''' </summary>
    Function IsBetweenInclusive(ByVal a As Double, ByVal b As Double, ByVal c As Double, ByVal IncluedEquals As Boolean, ByVal DecimalPointPosotion As Double) As Boolean

        Select Case IncluedEquals
            Case 0
                ' The product is non-negative only when c lies between a and b, in either order.
                ' Example: a = 2, b = 5, c = 5 gives 3 * 0 = 0. Case 0 counts the endpoints as
                ' inside, and lets the product fall short of 0 by DecimalPointPosotion times the
                ' squared values, so a computed c that round-off put just past a zero-width range
                ' (a = b, as for the X of a vertical segment) still counts.
                If (c - a) * (b - c) >= -DecimalPointPosotion * (a * a + b * b + c * c) Then
                    Return True
                Else
                    Return False
                End If
            Case 1
                ' Strict test: an endpoint gives a product of 0 and fails, and no tolerance is
                ' applied.
                If (c - a) * (b - c) > 0 Then
                    Return True
                Else
                    Return False
                End If
        End Select
    End Function
    Function BoolToByte(ByVal value As Boolean) As Byte
        If value Then
            Return 1
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Only 1 maps to True; 0 and every other byte, such as 2, give False, so values made by
    ''' BoolToByte come back unchanged.
    ''' </summary>
    Function ByteToBool(ByVal value As Byte) As Boolean
        Select Case value
            Case 0
                Return False
            Case 1
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Stable insertion sort of values in ascending order that moves tags in step, so each tag
    ''' stays with its value; tags needs at least as many entries as values. Example [3, 1, 2]: 1
    ''' shifts 3 right and lands at 0, then 2 shifts 3 and stops at 1, giving [1, 2, 3].
    ''' </summary>
    Sub SortWithKeys(ByRef values() As Double, ByRef tags() As Long)
        Dim i As Long
        Dim j As Long
        Dim value As Double

        ' Sort.
        For i = 0 To values.Length - 1
            ' Save this value and tag.
            value = values(i)
            Dim tag As Long = tags(i)

            ' Find somewhere to insert the value.
            For j = i - 1 To 0 Step -1
                ' Stopping at an equal value, instead of shifting past it, keeps equal keys in
                ' their original order. When no stop occurs, the loop ends with j = -1, so the
                ' insert goes to slot 0.
                If Not (values(j) > value) Then Exit For
                values(j + 1) = values(j)
                tags(j + 1) = tags(j)
            Next j

            ' Insert the value.
            values(j + 1) = value
            tags(j + 1) = tag
        Next i
    End Sub
    ''' <summary>
    ''' Repeatedly takes num Mod base as the next lowest digit, writing 10 and up as letters from A,
    ''' then reverses the list. 255 in base 16 gives F with 15 left, then F again, so the result is
    ''' FF. Zero and negative num return an empty string.
    ''' </summary>
    Function ToBaseString(ByVal num As Integer, ByVal base As Integer) As String
        Dim digit As Integer
        Dim result As System.Collections.Generic.List(Of String) = New List(Of String)
        Dim tmpDigit As Char

        While num > 0
            digit = num Mod base
            If digit < 10 Then
                result.Add(digit.ToString)
            Else
                tmpDigit = Chr(65 + (digit - 10))
                result.Add(tmpDigit.ToString)
            End If
            ' Subtracting the digit first makes the integer division exact.
            num = (num - digit) \ base
        End While
        result.Reverse()
        Return String.Join(String.Empty, result.ToArray())
    End Function
    ''' <summary>
    ''' Divides by x2 - x1, so those two must differ. Example: (0, 10, 4, 2, 3) gives 2 + 10
    ''' * (3 - 2) / 4 = 4.5.
    ''' </summary>
    Function Interpolate(ByVal x1 As Double, ByVal x As Double, ByVal x2 As Double, ByVal y1 As Double, ByVal y2 As Double) As Double
        Return y1 + (x - x1) * (y2 - y1) / (x2 - x1)
    End Function

End Module
