Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.10.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                SettingsAccess.GetSettings().Save()
            End If
        End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawGeneral_SnapModeOption() As Boolean
            Get
                Return CType(Me("DrawGeneral_SnapModeOption"),Boolean)
            End Get
            Set
                Me("DrawGeneral_SnapModeOption") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawGeneral_SnapToNodeOption() As Boolean
            Get
                Return CType(Me("DrawGeneral_SnapToNodeOption"),Boolean)
            End Get
            Set
                Me("DrawGeneral_SnapToNodeOption") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property DrawGeneral_GridSize() As String
            Get
                Return CType(Me("DrawGeneral_GridSize"),String)
            End Get
            Set
                Me("DrawGeneral_GridSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property ColorsGeneral_Background() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsGeneral_Background"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsGeneral_Background") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MediumBlue")>  _
        Public Property ColorsGeneral_Axes() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsGeneral_Axes"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsGeneral_Axes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Silver")>  _
        Public Property ColorsGeneral_Grid() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsGeneral_Grid"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsGeneral_Grid") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property ColorsModel_Elements() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsModel_Elements"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsModel_Elements") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MediumBlue")>  _
        Public Property ColorsModel_Nodes() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsModel_Nodes"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsModel_Nodes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DarkGreen")>  _
        Public Property ColorsModel_NodalLoads() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsModel_NodalLoads"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsModel_NodalLoads") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ForestGreen")>  _
        Public Property ColorsModel_ElementalLoads() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsModel_ElementalLoads"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsModel_ElementalLoads") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DarkBlue")>  _
        Public Property ColorsD_DeformedModel() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsD_DeformedModel"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsD_DeformedModel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property Colors_ZeroTension() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colors_ZeroTension"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colors_ZeroTension") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
        Public Property Colors_Compression() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colors_Compression"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colors_Compression") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property Colors_Tension() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colors_Tension"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colors_Tension") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawGeneral_ShowAxes() As Boolean
            Get
                Return CType(Me("DrawGeneral_ShowAxes"),Boolean)
            End Get
            Set
                Me("DrawGeneral_ShowAxes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawGeneral_ShowGrid() As Boolean
            Get
                Return CType(Me("DrawGeneral_ShowGrid"),Boolean)
            End Get
            Set
                Me("DrawGeneral_ShowGrid") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawModel_NodShowNodes() As Boolean
            Get
                Return CType(Me("DrawModel_NodShowNodes"),Boolean)
            End Get
            Set
                Me("DrawModel_NodShowNodes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DrawModel_NodShowXCoord() As Boolean
            Get
                Return CType(Me("DrawModel_NodShowXCoord"),Boolean)
            End Get
            Set
                Me("DrawModel_NodShowXCoord") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawModel_NodShowNum() As Boolean
            Get
                Return CType(Me("DrawModel_NodShowNum"),Boolean)
            End Get
            Set
                Me("DrawModel_NodShowNum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawModel_NodShowConstraints() As Boolean
            Get
                Return CType(Me("DrawModel_NodShowConstraints"),Boolean)
            End Get
            Set
                Me("DrawModel_NodShowConstraints") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawModel_NodShowSprings() As Boolean
            Get
                Return CType(Me("DrawModel_NodShowSprings"),Boolean)
            End Get
            Set
                Me("DrawModel_NodShowSprings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DrawModel_NodShowSpringValues() As Boolean
            Get
                Return CType(Me("DrawModel_NodShowSpringValues"),Boolean)
            End Get
            Set
                Me("DrawModel_NodShowSpringValues") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawModel_EleShowLines() As Boolean
            Get
                Return CType(Me("DrawModel_EleShowLines"),Boolean)
            End Get
            Set
                Me("DrawModel_EleShowLines") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawModel_EleShowNum() As Boolean
            Get
                Return CType(Me("DrawModel_EleShowNum"),Boolean)
            End Get
            Set
                Me("DrawModel_EleShowNum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DrawModel_EleShowAngles() As Boolean
            Get
                Return CType(Me("DrawModel_EleShowAngles"),Boolean)
            End Get
            Set
                Me("DrawModel_EleShowAngles") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DrawModel_EleShowMaterials() As Boolean
            Get
                Return CType(Me("DrawModel_EleShowMaterials"),Boolean)
            End Get
            Set
                Me("DrawModel_EleShowMaterials") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DrawModel_EleShowSections() As Boolean
            Get
                Return CType(Me("DrawModel_EleShowSections"),Boolean)
            End Get
            Set
                Me("DrawModel_EleShowSections") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DrawModel_EleShowLengths() As Boolean
            Get
                Return CType(Me("DrawModel_EleShowLengths"),Boolean)
            End Get
            Set
                Me("DrawModel_EleShowLengths") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DrawModel_EleShowOrientation() As Boolean
            Get
                Return CType(Me("DrawModel_EleShowOrientation"),Boolean)
            End Get
            Set
                Me("DrawModel_EleShowOrientation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawModel_LoadsShowNodal() As Boolean
            Get
                Return CType(Me("DrawModel_LoadsShowNodal"),Boolean)
            End Get
            Set
                Me("DrawModel_LoadsShowNodal") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawModel_LoadsShowElemental() As Boolean
            Get
                Return CType(Me("DrawModel_LoadsShowElemental"),Boolean)
            End Get
            Set
                Me("DrawModel_LoadsShowElemental") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawModel_LoadsShowElementalValues() As Boolean
            Get
                Return CType(Me("DrawModel_LoadsShowElementalValues"),Boolean)
            End Get
            Set
                Me("DrawModel_LoadsShowElementalValues") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawDiagrams_ShowNodalValues() As Boolean
            Get
                Return CType(Me("DrawDiagrams_ShowNodalValues"),Boolean)
            End Get
            Set
                Me("DrawDiagrams_ShowNodalValues") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DrawDiagrams_ShowIntermediateValues() As Boolean
            Get
                Return CType(Me("DrawDiagrams_ShowIntermediateValues"),Boolean)
            End Get
            Set
                Me("DrawDiagrams_ShowIntermediateValues") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawDiagrams_ShowIntermediateLines() As Boolean
            Get
                Return CType(Me("DrawDiagrams_ShowIntermediateLines"),Boolean)
            End Get
            Set
                Me("DrawDiagrams_ShowIntermediateLines") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawDiagrams_ShowFill() As Boolean
            Get
                Return CType(Me("DrawDiagrams_ShowFill"),Boolean)
            End Get
            Set
                Me("DrawDiagrams_ShowFill") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawModel_LoadsShowNodalValues() As Boolean
            Get
                Return CType(Me("DrawModel_LoadsShowNodalValues"),Boolean)
            End Get
            Set
                Me("DrawModel_LoadsShowNodalValues") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.1")>  _
        Public Property DrawGeneral_SnapSize() As String
            Get
                Return CType(Me("DrawGeneral_SnapSize"),String)
            End Get
            Set
                Me("DrawGeneral_SnapSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("714, 427")>  _
        Public Property HiddenMainForm_Size() As Global.System.Drawing.Size
            Get
                Return CType(Me("HiddenMainForm_Size"),Global.System.Drawing.Size)
            End Get
            Set
                Me("HiddenMainForm_Size") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("150, 150")>  _
        Public Property HiddenMainForm_Location() As Global.System.Drawing.Size
            Get
                Return CType(Me("HiddenMainForm_Location"),Global.System.Drawing.Size)
            End Get
            Set
                Me("HiddenMainForm_Location") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Maximized")>  _
        Public Property HiddenMainForm_WindowState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("HiddenMainForm_WindowState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("HiddenMainForm_WindowState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("80")>  _
        Public Property ColorsDiagrams_FillTransparency() As Decimal
            Get
                Return CType(Me("ColorsDiagrams_FillTransparency"),Decimal)
            End Get
            Set
                Me("ColorsDiagrams_FillTransparency") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Maroon")>  _
        Public Property ColorsModel_Acceleration() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsModel_Acceleration"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsModel_Acceleration") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawModel_AccelShowValues() As Boolean
            Get
                Return CType(Me("DrawModel_AccelShowValues"),Boolean)
            End Get
            Set
                Me("DrawModel_AccelShowValues") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawModel_AccelShowVectors() As Boolean
            Get
                Return CType(Me("DrawModel_AccelShowVectors"),Boolean)
            End Get
            Set
                Me("DrawModel_AccelShowVectors") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PaleTurquoise")>  _
        Public ReadOnly Property App_ColorSpringDOF() As Global.System.Drawing.Color
            Get
                Return CType(Me("App_ColorSpringDOF"),Global.System.Drawing.Color)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Gainsboro")>  _
        Public ReadOnly Property App_ColorConstrainedDOF() As Global.System.Drawing.Color
            Get
                Return CType(Me("App_ColorConstrainedDOF"),Global.System.Drawing.Color)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawDiagrams_ALLPositiveDirectionBottomFiber() As Boolean
            Get
                Return CType(Me("DrawDiagrams_ALLPositiveDirectionBottomFiber"),Boolean)
            End Get
            Set
                Me("DrawDiagrams_ALLPositiveDirectionBottomFiber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Program_AllowToCheckForUpdates() As Boolean
            Get
                Return CType(Me("Program_AllowToCheckForUpdates"),Boolean)
            End Get
            Set
                Me("Program_AllowToCheckForUpdates") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("+eYeV1aaQOcmu84LTf6rsu2GjGMazoK8sroOa5rgCIw=")>  _
        Public ReadOnly Property App_ProductInformationURL() As String
            Get
                Return CType(Me("App_ProductInformationURL"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Results_AnalysisReportUseColors() As Boolean
            Get
                Return CType(Me("Results_AnalysisReportUseColors"),Boolean)
            End Get
            Set
                Me("Results_AnalysisReportUseColors") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Registration_LicenseKey() As String
            Get
                Return CType(Me("Registration_LicenseKey"),String)
            End Get
            Set
                Me("Registration_LicenseKey") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Registration_RegistrationName() As String
            Get
                Return CType(Me("Registration_RegistrationName"),String)
            End Get
            Set
                Me("Registration_RegistrationName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Registration_ActivationKey() As String
            Get
                Return CType(Me("Registration_ActivationKey"),String)
            End Get
            Set
                Me("Registration_ActivationKey") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("S8XlrJKRwkELN30r6kkKUqMwLvn6+u6LIG/lyS+MeUE=")>  _
        Public ReadOnly Property App_CompanyRootURL() As String
            Get
                Return CType(Me("App_CompanyRootURL"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("S8XlrJKRwkELN30r6kkKUghhIjnpuJ/Iw/gP6VBwPvukCx4SpoZz1+6YVHek1j3+")>  _
        Public ReadOnly Property App_LicensingServiceURL() As String
            Get
                Return CType(Me("App_LicensingServiceURL"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("14")>  _
        Public Property FontSize_Nodes() As Decimal
            Get
                Return CType(Me("FontSize_Nodes"),Decimal)
            End Get
            Set
                Me("FontSize_Nodes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property FontSize_Elements() As Decimal
            Get
                Return CType(Me("FontSize_Elements"),Decimal)
            End Get
            Set
                Me("FontSize_Elements") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property FontSize_DiagramsNodalValues() As Decimal
            Get
                Return CType(Me("FontSize_DiagramsNodalValues"),Decimal)
            End Get
            Set
                Me("FontSize_DiagramsNodalValues") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("13")>  _
        Public Property FontSize_Axes() As Decimal
            Get
                Return CType(Me("FontSize_Axes"),Decimal)
            End Get
            Set
                Me("FontSize_Axes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property FontSize_Acceleration() As Decimal
            Get
                Return CType(Me("FontSize_Acceleration"),Decimal)
            End Get
            Set
                Me("FontSize_Acceleration") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property FontSize_NodalLoads() As Decimal
            Get
                Return CType(Me("FontSize_NodalLoads"),Decimal)
            End Get
            Set
                Me("FontSize_NodalLoads") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property FontSize_ElementalLoads() As Decimal
            Get
                Return CType(Me("FontSize_ElementalLoads"),Decimal)
            End Get
            Set
                Me("FontSize_ElementalLoads") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("14")>  _
        Public Property FontSize_PictureTitle() As Decimal
            Get
                Return CType(Me("FontSize_PictureTitle"),Decimal)
            End Get
            Set
                Me("FontSize_PictureTitle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DarkRed")>  _
        Public Property ColorsF_SupportReactions() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsF_SupportReactions"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsF_SupportReactions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawModel_LoadsResultantForcesOption() As Boolean
            Get
                Return CType(Me("DrawModel_LoadsResultantForcesOption"),Boolean)
            End Get
            Set
                Me("DrawModel_LoadsResultantForcesOption") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property FontSize_FSupportReactions() As Decimal
            Get
                Return CType(Me("FontSize_FSupportReactions"),Decimal)
            End Get
            Set
                Me("FontSize_FSupportReactions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11")>  _
        Public Property FontSize_DiagramsIntermediateValues() As Decimal
            Get
                Return CType(Me("FontSize_DiagramsIntermediateValues"),Decimal)
            End Get
            Set
                Me("FontSize_DiagramsIntermediateValues") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("13")>  _
        Public Property FontSize_CursorValues() As Decimal
            Get
                Return CType(Me("FontSize_CursorValues"),Decimal)
            End Get
            Set
                Me("FontSize_CursorValues") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property FontSize_FEquilibriumCalculations() As Decimal
            Get
                Return CType(Me("FontSize_FEquilibriumCalculations"),Decimal)
            End Get
            Set
                Me("FontSize_FEquilibriumCalculations") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("13")>  _
        Public Property FontSize_FElementEndForces() As String
            Get
                Return CType(Me("FontSize_FElementEndForces"),String)
            End Get
            Set
                Me("FontSize_FElementEndForces") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property FontSize_CursorPositions() As String
            Get
                Return CType(Me("FontSize_CursorPositions"),String)
            End Get
            Set
                Me("FontSize_CursorPositions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property ColorsGUI_ActiveNode() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsGUI_ActiveNode"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsGUI_ActiveNode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("OrangeRed")>  _
        Public Property ColorsGUI_SnapRectangle() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsGUI_SnapRectangle"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsGUI_SnapRectangle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property ColorsGUI_ActiveElement() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsGUI_ActiveElement"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsGUI_ActiveElement") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DimGray")>  _
        Public Property ColorsGUI_ZoomWindow() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsGUI_ZoomWindow"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsGUI_ZoomWindow") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property ColorsGUI_CursorValues() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsGUI_CursorValues"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsGUI_CursorValues") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property ColorsF_EquilibriumCalculations() As Global.System.Drawing.Color
            Get
                Return CType(Me("ColorsF_EquilibriumCalculations"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ColorsF_EquilibriumCalculations") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Registration_HardwareID() As String
            Get
                Return CType(Me("Registration_HardwareID"),String)
            End Get
            Set
                Me("Registration_HardwareID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property App_MustUpgradeSettings() As Boolean
            Get
                Return CType(Me("App_MustUpgradeSettings"),Boolean)
            End Get
            Set
                Me("App_MustUpgradeSettings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Results_Displacements_Checked() As Boolean
            Get
                Return CType(Me("Results_Displacements_Checked"),Boolean)
            End Get
            Set
                Me("Results_Displacements_Checked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Results_ElemResults_Checked() As Boolean
            Get
                Return CType(Me("Results_ElemResults_Checked"),Boolean)
            End Get
            Set
                Me("Results_ElemResults_Checked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Results_ConstrReactions_Checked() As Boolean
            Get
                Return CType(Me("Results_ConstrReactions_Checked"),Boolean)
            End Get
            Set
                Me("Results_ConstrReactions_Checked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Results_Model_Checked() As Boolean
            Get
                Return CType(Me("Results_Model_Checked"),Boolean)
            End Get
            Set
                Me("Results_Model_Checked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Results_ForceDiagram_Checked() As Boolean
            Get
                Return CType(Me("Results_ForceDiagram_Checked"),Boolean)
            End Get
            Set
                Me("Results_ForceDiagram_Checked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Results_StressDiagram_Checked() As Boolean
            Get
                Return CType(Me("Results_StressDiagram_Checked"),Boolean)
            End Get
            Set
                Me("Results_StressDiagram_Checked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Results_StrainDiagram_Checked() As Boolean
            Get
                Return CType(Me("Results_StrainDiagram_Checked"),Boolean)
            End Get
            Set
                Me("Results_StrainDiagram_Checked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Results_D_Checked() As Boolean
            Get
                Return CType(Me("Results_D_Checked"),Boolean)
            End Get
            Set
                Me("Results_D_Checked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Results_FBD_Checked() As Boolean
            Get
                Return CType(Me("Results_FBD_Checked"),Boolean)
            End Get
            Set
                Me("Results_FBD_Checked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("800")>  _
        Public Property Results_PictSize() As Integer
            Get
                Return CType(Me("Results_PictSize"),Integer)
            End Get
            Set
                Me("Results_PictSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Truss.2D.chm")>  _
        Public ReadOnly Property App_HelpFile() As String
            Get
                Return CType(Me("App_HelpFile"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawModel_NodABCNumbering() As Boolean
            Get
                Return CType(Me("DrawModel_NodABCNumbering"),Boolean)
            End Get
            Set
                Me("DrawModel_NodABCNumbering") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DrawModel_EleABCNumbering() As Boolean
            Get
                Return CType(Me("DrawModel_EleABCNumbering"),Boolean)
            End Get
            Set
                Me("DrawModel_EleABCNumbering") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Program_ShowInfoPanel() As Boolean
            Get
                Return CType(Me("Program_ShowInfoPanel"),Boolean)
            End Get
            Set
                Me("Program_ShowInfoPanel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DrawModel_NodShowYCoord() As Boolean
            Get
                Return CType(Me("DrawModel_NodShowYCoord"),Boolean)
            End Get
            Set
                Me("DrawModel_NodShowYCoord") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Results_ElemChecks_Checked() As Boolean
            Get
                Return CType(Me("Results_ElemChecks_Checked"),Boolean)
            End Get
            Set
                Me("Results_ElemChecks_Checked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawModel_ShowUnitsOnDrawing() As Boolean
            Get
                Return CType(Me("DrawModel_ShowUnitsOnDrawing"),Boolean)
            End Get
            Set
                Me("DrawModel_ShowUnitsOnDrawing") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawGeneral_ShowTruss2DIcon() As Boolean
            Get
                Return CType(Me("DrawGeneral_ShowTruss2DIcon"),Boolean)
            End Get
            Set
                Me("DrawGeneral_ShowTruss2DIcon") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Results_ForceColorPlot_Checked() As Boolean
            Get
                Return CType(Me("Results_ForceColorPlot_Checked"),Boolean)
            End Get
            Set
                Me("Results_ForceColorPlot_Checked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Results_StressColorPlot_Checked() As Boolean
            Get
                Return CType(Me("Results_StressColorPlot_Checked"),Boolean)
            End Get
            Set
                Me("Results_StressColorPlot_Checked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Results_StrainColorPlot_Checked() As Boolean
            Get
                Return CType(Me("Results_StrainColorPlot_Checked"),Boolean)
            End Get
            Set
                Me("Results_StrainColorPlot_Checked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11")>  _
        Public Property FontSize_ColorPlotsElemValues() As Decimal
            Get
                Return CType(Me("FontSize_ColorPlotsElemValues"),Decimal)
            End Get
            Set
                Me("FontSize_ColorPlotsElemValues") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11")>  _
        Public Property FontSize_ColorPlotsMinMaxValues() As Decimal
            Get
                Return CType(Me("FontSize_ColorPlotsMinMaxValues"),Decimal)
            End Get
            Set
                Me("FontSize_ColorPlotsMinMaxValues") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ColorPlots_PlotOnDeformed() As Boolean
            Get
                Return CType(Me("ColorPlots_PlotOnDeformed"),Boolean)
            End Get
            Set
                Me("ColorPlots_PlotOnDeformed") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property ColorPlots_LineWidth() As Decimal
            Get
                Return CType(Me("ColorPlots_LineWidth"),Decimal)
            End Get
            Set
                Me("ColorPlots_LineWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property DrawModel_EleWidth() As Integer
            Get
                Return CType(Me("DrawModel_EleWidth"),Integer)
            End Get
            Set
                Me("DrawModel_EleWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ColorPlots_PlotDrawValues() As Boolean
            Get
                Return CType(Me("ColorPlots_PlotDrawValues"),Boolean)
            End Get
            Set
                Me("ColorPlots_PlotDrawValues") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawGeneral_PanelShowElementProperties() As Boolean
            Get
                Return CType(Me("DrawGeneral_PanelShowElementProperties"),Boolean)
            End Get
            Set
                Me("DrawGeneral_PanelShowElementProperties") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DrawGeneral_PanelShowNodeProperties() As Boolean
            Get
                Return CType(Me("DrawGeneral_PanelShowNodeProperties"),Boolean)
            End Get
            Set
                Me("DrawGeneral_PanelShowNodeProperties") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Others_ShowSectionAxesAsYZ() As Boolean
            Get
                Return CType(Me("Others_ShowSectionAxesAsYZ"),Boolean)
            End Get
            Set
                Me("Others_ShowSectionAxesAsYZ") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Others_AddAxesWhenImportingSection() As Boolean
            Get
                Return CType(Me("Others_AddAxesWhenImportingSection"),Boolean)
            End Get
            Set
                Me("Others_AddAxesWhenImportingSection") = value
            End Set
        End Property
        
        Public Sub Default_SettingChanging(ByVal sender As Object, ByVal e As Global.System.Configuration.SettingChangingEventArgs)
            
        End Sub
        
        Public Sub Default_PropertyChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.PropertyChangedEventArgs) Handles Me.PropertyChanged
            
        End Sub

        ''' <summary>
        ''' Under Mono a setting left unchanged since it was loaded (or reloaded by Upgrade) is saved as
        ''' an empty value, which then reads back as "" or fails to convert, in this run and the next.
        ''' Each such value is assigned to itself before the save, so it is written as the value it holds.
        ''' </summary>
        Private Sub WriteDefaultValuesOnSave(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each v As Global.System.Configuration.SettingsPropertyValue In Me.PropertyValues
                If Not v.IsDirty Then Me(v.Name) = v.PropertyValue
            Next
        End Sub
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.PeltaTra.My.MySettings
            Get
                Return Global.PeltaTra.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
