''' <summary>
''' The program's pictures: the logo of the about box, the window icon and the logo drawn on
''' pictures of the model. The art is not in the project, so each is a blank placeholder.
''' </summary>
Module LocalizedResources

    Public Function GetAboutLogo() As Image
        Return New Bitmap(64, 64)
    End Function

    Public Function GetWindowIcon() As Icon
        Using blank As New Bitmap(32, 32)
            Return Icon.FromHandle(blank.GetHicon())
        End Using
    End Function

    Public Function GetTruss2DIcon() As Bitmap
        Return New Bitmap(40, 52)
    End Function

End Module
