Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The program's own strings, read from My/Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("PeltaTra.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Text_Version() As String
            Get
                Return ResourceManager.GetString("Text_Version")
            End Get
        End Property

        Friend ReadOnly Property Text_UpTo() As String
            Get
                Return ResourceManager.GetString("Text_UpTo")
            End Get
        End Property

        Friend ReadOnly Property Text_DateTime3() As String
            Get
                Return ResourceManager.GetString("Text_DateTime3")
            End Get
        End Property

        Friend ReadOnly Property Text_CheckingForUpdates() As String
            Get
                Return ResourceManager.GetString("Text_CheckingForUpdates")
            End Get
        End Property

        Friend ReadOnly Property Text_UpdateCheckingError() As String
            Get
                Return ResourceManager.GetString("Text_UpdateCheckingError")
            End Get
        End Property

        Friend ReadOnly Property Text_HttpComplete() As String
            Get
                Return ResourceManager.GetString("Text_HttpComplete")
            End Get
        End Property

        Friend ReadOnly Property Text_NewBuildLabel1() As String
            Get
                Return ResourceManager.GetString("Text_NewBuildLabel1")
            End Get
        End Property

        Friend ReadOnly Property Text_NoUpdatesSupport() As String
            Get
                Return ResourceManager.GetString("Text_NoUpdatesSupport")
            End Get
        End Property

        Friend ReadOnly Property Text_Project_LabWebSite() As String
            Get
                Return ResourceManager.GetString("Text_Project_LabWebSite")
            End Get
        End Property

        Friend ReadOnly Property Text_MyWebSite() As String
            Get
                Return ResourceManager.GetString("Text_MyWebSite")
            End Get
        End Property

    End Module
End Namespace
