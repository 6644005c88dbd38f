''' <summary>
''' Declares the Form1 class, which defines no members or behavior here.
''' </summary>
Public Class Form1
End Class
