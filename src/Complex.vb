Option Strict On
#Region " Me "
' ************************************************************************************
'
'  Structure: Complex
'
'           Notes:
'           ======
'           A structure for complex numbers
'
'           The arithmetic operators are overloaded so complex numbers can be
'           used like normal operands.
'
'           Example:
'               Dim c1 as new complex, c2 As New Complex, c3 As Complex
'               c1 = 1 : c2 = 2
'               c3 = c1 + c2
'
'           The complex type can be converted to and from a datatype double
'           Example:
'               Dim d as double = 1.0
'               Dim c as Complex = 2
'               c = d
'
' ************************************************************************************
#End Region  ' Me

#Region " Imports"
Imports System
#End Region ' Imports

#Region " Option"
#End Region ' Option

#Region " Complex"

''' <summary>
''' A module that holds the complex number type.
''' </summary>
''' <remarks></remarks>
Friend Module ComplexMath

#Region "underlying type: double a + j.double b"

    '-----------------------------------------------------------------------
    '    underlying type
    '-----------------------------------------------------------------------

    Partial Public Structure Complex

        ''' <summary>
        ''' Represents the real part of a complex number.
        ''' </summary>
        ''' <remarks></remarks>
        Public Real As Double

        ''' <summary>
        ''' Represents the imaginary part of a complex number.
        ''' </summary>
        ''' <remarks></remarks>
        Public Imaginary As Double

        Public Sub New(ByVal real As Double, ByVal imag As Double)
            ' Me is needed because the parameter real hides the field Real, since Visual Basic
            ' names ignore case; imag needs no qualifier.
            Me.Real = real
            Imaginary = imag
        End Sub

#Region "res=a"

        '------------------------------------------------------------------------
        '   res=a
        '------------------------------------------------------------------------

        Public Shared Widening Operator CType(ByVal a As Double) As Complex
            Return New Complex(a, 0)
        End Operator

        Public Shared Narrowing Operator CType(ByVal a As Complex) As Double
            ' Drops the imaginary part without any check.
            Return a.Real
        End Operator

#End Region ' res=a

#Region "res=a+b,  res=a-b, res=a*b, res=a/b"


        '--------------------------------------------------------------------------------
        '   res=a+b,  res=a-b, res=a*b, res=a/b
        '--------------------------------------------------------------------------------

        Public Shared Operator +(ByVal a As Complex, ByVal b As Complex) As Complex
            Return New Complex(a.Real + b.Real, _
                               a.Imaginary + b.Imaginary)
        End Operator

        Public Shared Operator -(ByVal a As Complex, ByVal b As Complex) As Complex
            Return New Complex(a.Real - b.Real, _
                               a.Imaginary - b.Imaginary)
        End Operator

        Public Shared Operator *(ByVal a As Complex, ByVal b As Complex) As Complex
            Return New Complex(a.Real * b.Real - a.Imaginary * b.Imaginary, _
                               a.Real * b.Imaginary + a.Imaginary * b.Real)
        End Operator

        ''' <summary>
        ''' Divides through by the larger of |c| and |d| so c²+d² is never formed, which keeps very
        ''' large or tiny divisors from overflowing. For (1+2j)/(3+4j): r1=0.75, dn1=6.25, result
        ''' 0.44+0.08j.
        ''' </summary>
        Public Shared Operator /(ByVal a As Complex, ByVal b As Complex) As Complex
            Dim a1 As Double = a.Real
            Dim b1 As Double = a.Imaginary
            Dim c1 As Double = b.Real
            Dim d1 As Double = b.Imaginary

            Dim r1 As Double
            Dim dn1 As Double
            Dim r2 As Double
            Dim dn2 As Double
            Dim result As New Complex

            ' Each ratio is taken only when its divisor is nonzero; the branch below uses only the
            ' one whose divisor is the larger part, so the other may stay 0.
            If (d1 <> 0) Then
                r1 = c1 / d1
                dn1 = d1 + c1 * r1
            End If
            If (c1 <> 0) Then
                r2 = d1 / c1
                dn2 = c1 + d1 * r2
            End If

            ' A zero divisor takes this branch with r2 and dn2 still 0, giving Infinity or NaN
            ' parts rather than an exception.
            If (System.Math.Abs(c1) >= System.Math.Abs(d1)) Then
                result.Real = (a1 + b1 * r2) / dn2
                result.Imaginary = (b1 - a1 * r2) / dn2
            Else
                result.Real = (b1 + a1 * r1) / dn1
                result.Imaginary = (-a1 + b1 * r1) / dn1
            End If
            Return result
        End Operator

#End Region ' res=a+b,  res=a-b, res=a*b, res=a/b

#Region "res=a^b"

        '--------------------------------------------------------------------------------
        '   res=a^b
        '--------------------------------------------------------------------------------

        Public Shared Operator ^(ByVal a As Complex, ByVal b As Complex) As Complex
            Dim x As Double = a.Real
            Dim y As Double = a.Imaginary
            Dim t As Double = b.Real
            Dim z As Double = b.Imaginary

            ' A zero base with a real exponent: 0^t is 0 for t > 0 and 1 for t = 0.
            If (x = 0 And y = 0 And z = 0) Then
                Return New Complex(System.Math.Pow(0, t), 0)
            End If

            Dim alpha As Double = a.Argument()

            ' Polar form: the magnitude is |a|^t·e^(-z·alpha), with alpha used as the angle of a.
            Dim C As Double = System.Math.Pow(System.Math.Pow(x, 2) + System.Math.Pow(y, 2), t / 2) * System.Math.Exp(-z * alpha)
            ' The angle is t·alpha + z·ln|a|; the 0.5 turns ln(x²+y²) into ln|a|.
            Dim D As Double = t * alpha + 0.5 * z * System.Math.Log(System.Math.Pow(x, 2) + System.Math.Pow(y, 2))

            Dim result As Complex
            result.Real = C * System.Math.Cos(D)
            result.Imaginary = C * System.Math.Sin(D)
            Return result

        End Operator

#End Region ' res=a^b

#Region "res=a==b / a<>b"

        '-----------------------------------------------------------------
        '   res=a==b
        '-----------------------------------------------------------------

        Public Shared Operator =(ByVal a As Complex, ByVal b As Complex) As Boolean
            ' Double.Equals compares exactly with no tolerance, and unlike the = operator on
            ' doubles it treats NaN as equal to NaN.
            If (a.Real.Equals(b.Real) And a.Imaginary.Equals(b.Imaginary)) Then
                Return True
            Else
                Return False
            End If
        End Operator

        Public Shared Operator <>(ByVal a As Complex, ByVal b As Complex) As Boolean
            ' Always the exact negation of =.
            If (Not (a.Real.Equals(b.Real) And a.Imaginary.Equals(b.Imaginary))) Then
                Return True
            Else
                Return False
            End If
        End Operator

#End Region ' res=a==b

        ''' <summary>
        ''' The angle of the number in the complex plane, in radians (-pi to pi).
        ''' </summary>
        Public Function Argument() As Double
            Return System.Math.Atan2(Imaginary, Real)
        End Function

        ''' <summary>
        ''' The absolute value of the number.
        ''' </summary>
        Public Function Modulus() As Double
            Return System.Math.Sqrt(Real * Real + Imaginary * Imaginary)
        End Function

        '-----------------------------------------------------------------
        '  TOSTRING
        '-----------------------------------------------------------------

        Public Overrides Function ToString() As String
            Dim re As Double = Real
            Dim im As Double = Imaginary

            ' Str reserves a leading space for the sign and always writes a period as decimal
            ' point, while the imaginary part follows the current culture; 1.5-2j gives "r= 1.5
            ' -j.2".
            Dim s As String = "r=" & Str(re)
            If (im > 0) Then
                s = s & "  +j." & im & ""
            End If
            ' A zero imaginary part leaves two trailing spaces; a NaN one matches none of the
            ' three tests and adds nothing.
            If (im = 0) Then
                s += "  "
            End If
            If (im < 0) Then
                s = s & "  -j." & System.Math.Abs(im) & ""
            End If
            Return s
        End Function

    End Structure

#End Region ' underlying type: double a + j.double b

End Module

#End Region ' Complex
