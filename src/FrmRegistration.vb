''' <summary>
''' Declares a class whose constructor does nothing except call InitializeComponent.
''' </summary>
Public Class FrmRegistration

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
