Imports System.Text.RegularExpressions

Module TextHelpers

    ''' <summary>
    ''' A unit after a value: a space and the unit, or nothing when the unit is empty.
    ''' </summary>
    Public Function PrefixIfNotEmpty(ByVal unit As String) As String
        If String.IsNullOrEmpty(unit) Then Return String.Empty
        Return " " & unit
    End Function

    ''' <summary>
    ''' A unit in a column header: the unit in brackets, or nothing when the unit is empty.
    ''' </summary>
    Public Function WrapIfNotEmpty(ByVal unit As String) As String
        If String.IsNullOrEmpty(unit) Then Return String.Empty
        Return " (" & unit & ")"
    End Function

    ''' <summary>
    ''' Appends text to the end of the box in the given font, colours and alignment, on a new line
    ''' when newLineBefore is True.
    ''' </summary>
    Public Sub AppendStyledText(ByVal box As RichTextBox, ByVal text As String, ByVal font As Font, ByVal foreColor As Color, ByVal backColor As Color, ByVal align As HorizontalAlignment, ByVal newLineBefore As Boolean)
        If newLineBefore AndAlso box.TextLength > 0 Then text = vbLf & text
        box.SelectionStart = box.TextLength
        box.SelectionLength = 0
        box.SelectionFont = font
        box.SelectionColor = foreColor
        box.SelectionBackColor = backColor
        box.SelectionAlignment = align
        box.AppendText(text)
    End Sub

    ''' <summary>
    ''' A number: an optional sign, digits, optional decimals.
    ''' </summary>
    Public Function IsNumber(ByVal s As String) As Boolean
        Return s IsNot Nothing AndAlso Regex.IsMatch(s.Trim(), "^[+-]?(\d+\.?\d*|\.\d+)$")
    End Function

    ''' <summary>
    ''' A letter label: A, B, ..., Z, AA, AB, ...
    ''' </summary>
    Public Function IsLetterLabel(ByVal s As String) As Boolean
        Return s IsNot Nothing AndAlso Regex.IsMatch(s.Trim(), "^[A-Za-z]+$")
    End Function

    Public Function IsNumberOrLetterLabel(ByVal s As String) As Boolean
        Return IsNumber(s) OrElse IsLetterLabel(s)
    End Function

    ''' <summary>
    ''' Letter label to its 1-based number: A = 1, Z = 26, AA = 27.
    ''' </summary>
    Public Function ToColumnIndex(ByVal s As String) As Long
        Dim n As Long = 0
        For Each c As Char In s.Trim().ToUpperInvariant()
            n = n * 26 + (AscW(c) - AscW("A"c) + 1)
        Next
        Return n
    End Function

    ''' <summary>
    ''' 1-based number to its letter label: 1 = A, 26 = Z, 27 = AA.
    ''' </summary>
    Public Function ToColumnName(ByVal n As Long) As String
        Dim name As String = String.Empty
        Do While n > 0
            n -= 1
            name = ChrW(AscW("A"c) + CInt(n Mod 26)) & name
            n \= 26
        Loop
        Return name
    End Function

    ''' <summary>
    ''' A node or member number typed as a number or as a letter label; 0 when it is neither.
    ''' </summary>
    Public Function ParseIndex(ByVal value As Object) As Long
        Dim s As String = If(value Is Nothing, String.Empty, value.ToString())
        If IsNumber(s) Then Return CLng(Val(s))
        If IsLetterLabel(s) Then Return ToColumnIndex(s)
        Return 0
    End Function

    ''' <summary>
    ''' Alpha of a colour drawn with the given transparency in percent: 0 is opaque (255).
    ''' </summary>
    Public Function ToTransparencyByte(ByVal percent As Integer) As Integer
        Return CInt(2.55 * CDbl(100 - percent))
    End Function

End Module
