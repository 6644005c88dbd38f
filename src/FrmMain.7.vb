Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TabID picks which tab's settings go back to their declared defaults. 0 resets all six tabs,
    ''' 1 to 6 reset one tab, and any other value changes nothing. Each block writes its defaults
    ''' first, then refreshes that tab's controls.
    ''' </summary>
    Public Sub RestoreDefaultSettings(TabID As Integer)
        If TabID = 1 Or TabID = 0 Then
            SettingsAccess.GetSettings().DrawGeneral_ShowAxes = SettingsAccess.GetSettings().Properties("DrawGeneral_ShowAxes").DefaultValue
            SettingsAccess.GetSettings().DrawGeneral_ShowGrid = SettingsAccess.GetSettings().Properties("DrawGeneral_ShowGrid").DefaultValue
            SettingsAccess.GetSettings().DrawGeneral_GridSize = SettingsAccess.GetSettings().Properties("DrawGeneral_GridSize").DefaultValue
            SettingsAccess.GetSettings().DrawGeneral_SnapModeOption = SettingsAccess.GetSettings().Properties("DrawGeneral_SnapModeOption").DefaultValue
            SettingsAccess.GetSettings().DrawGeneral_SnapToNodeOption = SettingsAccess.GetSettings().Properties("DrawGeneral_SnapToNodeOption").DefaultValue
            SettingsAccess.GetSettings().DrawGeneral_SnapSize = SettingsAccess.GetSettings().Properties("DrawGeneral_SnapSize").DefaultValue
            ' Program_ShowInfoPanel and Program_AllowToCheckForUpdates belong to the general tab
            ' here. Both are reset here and shown again by ApplySettingsToControls(1).
            SettingsAccess.GetSettings().Program_ShowInfoPanel = SettingsAccess.GetSettings().Properties("Program_ShowInfoPanel").DefaultValue
            SettingsAccess.GetSettings().DrawGeneral_PanelShowNodeProperties = SettingsAccess.GetSettings().Properties("DrawGeneral_PanelShowNodeProperties").DefaultValue
            SettingsAccess.GetSettings().DrawGeneral_PanelShowElementProperties = SettingsAccess.GetSettings().Properties("DrawGeneral_PanelShowElementProperties").DefaultValue
            SettingsAccess.GetSettings().DrawGeneral_ShowTruss2DIcon = SettingsAccess.GetSettings().Properties("DrawGeneral_ShowTruss2DIcon").DefaultValue
            SettingsAccess.GetSettings().Program_AllowToCheckForUpdates = SettingsAccess.GetSettings().Properties("Program_AllowToCheckForUpdates").DefaultValue

            ' Refreshes tab 1's controls inside its own block. With TabID 0, each tab's controls
            ' are therefore updated right after that tab's defaults are written. The controls are
            ' not refreshed once at the end through ApplySettingsToControls(0).
            ApplySettingsToControls(1)
        End If
        If TabID = 2 Or TabID = 0 Then
            SettingsAccess.GetSettings().DrawModel_NodShowNodes = SettingsAccess.GetSettings().Properties("DrawModel_NodShowNodes").DefaultValue
            SettingsAccess.GetSettings().DrawModel_NodShowNum = SettingsAccess.GetSettings().Properties("DrawModel_NodShowNum").DefaultValue
            SettingsAccess.GetSettings().DrawModel_NodABCNumbering = SettingsAccess.GetSettings().Properties("DrawModel_NodABCNumbering").DefaultValue
            SettingsAccess.GetSettings().DrawModel_NodShowConstraints = SettingsAccess.GetSettings().Properties("DrawModel_NodShowConstraints").DefaultValue
            SettingsAccess.GetSettings().DrawModel_NodShowXCoord = SettingsAccess.GetSettings().Properties("DrawModel_NodShowXCoord").DefaultValue
            SettingsAccess.GetSettings().DrawModel_NodShowYCoord = SettingsAccess.GetSettings().Properties("DrawModel_NodShowYCoord").DefaultValue
            SettingsAccess.GetSettings().DrawModel_NodShowSprings = SettingsAccess.GetSettings().Properties("DrawModel_NodShowSprings").DefaultValue
            SettingsAccess.GetSettings().DrawModel_NodShowSpringValues = SettingsAccess.GetSettings().Properties("DrawModel_NodShowSpringValues").DefaultValue

            SettingsAccess.GetSettings().DrawModel_EleShowLines = SettingsAccess.GetSettings().Properties("DrawModel_EleShowLines").DefaultValue
            SettingsAccess.GetSettings().DrawModel_EleShowNum = SettingsAccess.GetSettings().Properties("DrawModel_EleShowNum").DefaultValue
            SettingsAccess.GetSettings().DrawModel_EleABCNumbering = SettingsAccess.GetSettings().Properties("DrawModel_EleABCNumbering").DefaultValue
            SettingsAccess.GetSettings().DrawModel_EleShowOrientation = SettingsAccess.GetSettings().Properties("DrawModel_EleShowOrientation").DefaultValue
            SettingsAccess.GetSettings().DrawModel_EleShowMaterials = SettingsAccess.GetSettings().Properties("DrawModel_EleShowMaterials").DefaultValue
            SettingsAccess.GetSettings().DrawModel_EleShowSections = SettingsAccess.GetSettings().Properties("DrawModel_EleShowSections").DefaultValue
            SettingsAccess.GetSettings().DrawModel_EleShowLengths = SettingsAccess.GetSettings().Properties("DrawModel_EleShowLengths").DefaultValue
            SettingsAccess.GetSettings().DrawModel_EleShowAngles = SettingsAccess.GetSettings().Properties("DrawModel_EleShowAngles").DefaultValue
            SettingsAccess.GetSettings().DrawModel_EleWidth = SettingsAccess.GetSettings().Properties("DrawModel_EleWidth").DefaultValue

            SettingsAccess.GetSettings().DrawModel_LoadsShowNodal = SettingsAccess.GetSettings().Properties("DrawModel_LoadsShowNodal").DefaultValue
            SettingsAccess.GetSettings().DrawModel_LoadsShowNodalValues = SettingsAccess.GetSettings().Properties("DrawModel_LoadsShowNodalValues").DefaultValue
            SettingsAccess.GetSettings().DrawModel_LoadsResultantForcesOption = SettingsAccess.GetSettings().Properties("DrawModel_LoadsResultantForcesOption").DefaultValue

            SettingsAccess.GetSettings().DrawModel_LoadsShowElemental = SettingsAccess.GetSettings().Properties("DrawModel_LoadsShowElemental").DefaultValue
            SettingsAccess.GetSettings().DrawModel_LoadsShowElementalValues = SettingsAccess.GetSettings().Properties("DrawModel_LoadsShowElementalValues").DefaultValue

            SettingsAccess.GetSettings().DrawModel_AccelShowValues = SettingsAccess.GetSettings().Properties("DrawModel_AccelShowValues").DefaultValue
            SettingsAccess.GetSettings().DrawModel_AccelShowVectors = SettingsAccess.GetSettings().Properties("DrawModel_AccelShowVectors").DefaultValue
            SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing = SettingsAccess.GetSettings().Properties("DrawModel_ShowUnitsOnDrawing").DefaultValue
            ApplySettingsToControls(2)
        End If
        If TabID = 3 Or TabID = 0 Then
            SettingsAccess.GetSettings().DrawDiagrams_ShowNodalValues = SettingsAccess.GetSettings().Properties("DrawDiagrams_ShowNodalValues").DefaultValue
            SettingsAccess.GetSettings().DrawDiagrams_ShowIntermediateValues = SettingsAccess.GetSettings().Properties("DrawDiagrams_ShowIntermediateValues").DefaultValue
            SettingsAccess.GetSettings().DrawDiagrams_ShowIntermediateLines = SettingsAccess.GetSettings().Properties("DrawDiagrams_ShowIntermediateLines").DefaultValue
            SettingsAccess.GetSettings().DrawDiagrams_ShowFill = SettingsAccess.GetSettings().Properties("DrawDiagrams_ShowFill").DefaultValue
            SettingsAccess.GetSettings().DrawDiagrams_ALLPositiveDirectionBottomFiber = SettingsAccess.GetSettings().Properties("DrawDiagrams_ALLPositiveDirectionBottomFiber").DefaultValue
            ' The colour-plot options are reset with the diagrams tab (3).
            ' ApplySettingsToControls(3) refreshes their controls together with the diagram
            ' options.
            SettingsAccess.GetSettings().ColorPlots_PlotOnDeformed = SettingsAccess.GetSettings().Properties("ColorPlots_PlotOnDeformed").DefaultValue
            SettingsAccess.GetSettings().ColorPlots_PlotDrawValues = SettingsAccess.GetSettings().Properties("ColorPlots_PlotDrawValues").DefaultValue
            SettingsAccess.GetSettings().ColorPlots_LineWidth = SettingsAccess.GetSettings().Properties("ColorPlots_LineWidth").DefaultValue
            ApplySettingsToControls(3)
        End If
        If TabID = 4 Or TabID = 0 Then
            ' Colour defaults are kept as colour names and turned into Color values here.
            ' Color.FromName does not throw on an unknown name. It returns a colour with that name
            ' whose ARGB components are all zero.
            SettingsAccess.GetSettings().ColorsGeneral_Background = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsGeneral_Background").DefaultValue)
            SettingsAccess.GetSettings().ColorsGeneral_Axes = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsGeneral_Axes").DefaultValue)
            SettingsAccess.GetSettings().ColorsGeneral_Grid = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsGeneral_Grid").DefaultValue)

            SettingsAccess.GetSettings().ColorsModel_Acceleration = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsModel_Acceleration").DefaultValue)
            SettingsAccess.GetSettings().ColorsModel_ElementalLoads = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsModel_ElementalLoads").DefaultValue)
            SettingsAccess.GetSettings().ColorsModel_Elements = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsModel_Elements").DefaultValue)
            SettingsAccess.GetSettings().ColorsModel_NodalLoads = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsModel_NodalLoads").DefaultValue)
            SettingsAccess.GetSettings().ColorsModel_Nodes = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsModel_Nodes").DefaultValue)

            SettingsAccess.GetSettings().ColorsGUI_ActiveNode = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsGUI_ActiveNode").DefaultValue)
            SettingsAccess.GetSettings().ColorsGUI_ActiveElement = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsGUI_ActiveElement").DefaultValue)
            SettingsAccess.GetSettings().ColorsGUI_SnapRectangle = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsGUI_SnapRectangle").DefaultValue)
            SettingsAccess.GetSettings().ColorsGUI_ZoomWindow = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsGUI_ZoomWindow").DefaultValue)
            SettingsAccess.GetSettings().ColorsGUI_CursorValues = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsGUI_CursorValues").DefaultValue)

            ' Tension, zero-tension and compression colours, and the D and F colours below, are
            ' all reset as part of tab 4.
            SettingsAccess.GetSettings().Colors_Tension = Color.FromName(SettingsAccess.GetSettings().Properties("Colors_Tension").DefaultValue)
            SettingsAccess.GetSettings().Colors_ZeroTension = Color.FromName(SettingsAccess.GetSettings().Properties("Colors_ZeroTension").DefaultValue)
            SettingsAccess.GetSettings().Colors_Compression = Color.FromName(SettingsAccess.GetSettings().Properties("Colors_Compression").DefaultValue)
            ' Fill transparency is a number, not a colour name, so it is assigned directly without
            ' Color.FromName. It is still reset with the colour tab.
            SettingsAccess.GetSettings().ColorsDiagrams_FillTransparency = SettingsAccess.GetSettings().Properties("ColorsDiagrams_FillTransparency").DefaultValue
            SettingsAccess.GetSettings().ColorsD_DeformedModel = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsD_DeformedModel").DefaultValue)

            SettingsAccess.GetSettings().ColorsF_EquilibriumCalculations = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsF_EquilibriumCalculations").DefaultValue)
            SettingsAccess.GetSettings().ColorsF_SupportReactions = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsF_SupportReactions").DefaultValue)
            ApplySettingsToControls(4)
        End If
        If TabID = 5 Or TabID = 0 Then
            SettingsAccess.GetSettings().FontSize_PictureTitle = SettingsAccess.GetSettings().Properties("FontSize_PictureTitle").DefaultValue
            SettingsAccess.GetSettings().FontSize_Axes = SettingsAccess.GetSettings().Properties("FontSize_Axes").DefaultValue
            SettingsAccess.GetSettings().FontSize_Nodes = SettingsAccess.GetSettings().Properties("FontSize_Nodes").DefaultValue
            SettingsAccess.GetSettings().FontSize_Elements = SettingsAccess.GetSettings().Properties("FontSize_Elements").DefaultValue
            SettingsAccess.GetSettings().FontSize_NodalLoads = SettingsAccess.GetSettings().Properties("FontSize_NodalLoads").DefaultValue
            SettingsAccess.GetSettings().FontSize_ElementalLoads = SettingsAccess.GetSettings().Properties("FontSize_ElementalLoads").DefaultValue
            SettingsAccess.GetSettings().FontSize_Acceleration = SettingsAccess.GetSettings().Properties("FontSize_Acceleration").DefaultValue
            SettingsAccess.GetSettings().FontSize_DiagramsNodalValues = SettingsAccess.GetSettings().Properties("FontSize_DiagramsNodalValues").DefaultValue
            SettingsAccess.GetSettings().FontSize_DiagramsIntermediateValues = SettingsAccess.GetSettings().Properties("FontSize_DiagramsIntermediateValues").DefaultValue
            SettingsAccess.GetSettings().FontSize_CursorPositions = SettingsAccess.GetSettings().Properties("FontSize_CursorPositions").DefaultValue
            SettingsAccess.GetSettings().FontSize_CursorValues = SettingsAccess.GetSettings().Properties("FontSize_CursorValues").DefaultValue

            SettingsAccess.GetSettings().FontSize_FSupportReactions = SettingsAccess.GetSettings().Properties("FontSize_FSupportReactions").DefaultValue
            SettingsAccess.GetSettings().FontSize_FElementEndForces = SettingsAccess.GetSettings().Properties("FontSize_FElementEndForces").DefaultValue
            SettingsAccess.GetSettings().FontSize_FEquilibriumCalculations = SettingsAccess.GetSettings().Properties("FontSize_FEquilibriumCalculations").DefaultValue
            SettingsAccess.GetSettings().FontSize_ColorPlotsElemValues = SettingsAccess.GetSettings().Properties("FontSize_ColorPlotsElemValues").DefaultValue
            SettingsAccess.GetSettings().FontSize_ColorPlotsMinMaxValues = SettingsAccess.GetSettings().Properties("FontSize_ColorPlotsMinMaxValues").DefaultValue

            ApplySettingsToControls(5)
        End If
        If TabID = 6 Or TabID = 0 Then

            SettingsAccess.GetSettings().Results_Displacements_Checked = SettingsAccess.GetSettings().Properties("Results_Displacements_Checked").DefaultValue
            SettingsAccess.GetSettings().Results_ConstrReactions_Checked = SettingsAccess.GetSettings().Properties("Results_ConstrReactions_Checked").DefaultValue
            SettingsAccess.GetSettings().Results_ElemResults_Checked = SettingsAccess.GetSettings().Properties("Results_ElemResults_Checked").DefaultValue
            SettingsAccess.GetSettings().Results_ElemChecks_Checked = SettingsAccess.GetSettings().Properties("Results_ElemChecks_Checked").DefaultValue
            SettingsAccess.GetSettings().Results_Model_Checked = SettingsAccess.GetSettings().Properties("Results_Model_Checked").DefaultValue
            SettingsAccess.GetSettings().Results_ForceDiagram_Checked = SettingsAccess.GetSettings().Properties("Results_ForceDiagram_Checked").DefaultValue
            SettingsAccess.GetSettings().Results_StressDiagram_Checked = SettingsAccess.GetSettings().Properties("Results_StressDiagram_Checked").DefaultValue
            SettingsAccess.GetSettings().Results_StrainDiagram_Checked = SettingsAccess.GetSettings().Properties("Results_StrainDiagram_Checked").DefaultValue
            SettingsAccess.GetSettings().Results_ForceColorPlot_Checked = SettingsAccess.GetSettings().Properties("Results_ForceColorPlot_Checked").DefaultValue
            SettingsAccess.GetSettings().Results_StressColorPlot_Checked = SettingsAccess.GetSettings().Properties("Results_StressColorPlot_Checked").DefaultValue
            SettingsAccess.GetSettings().Results_StrainColorPlot_Checked = SettingsAccess.GetSettings().Properties("Results_StrainColorPlot_Checked").DefaultValue
            SettingsAccess.GetSettings().Results_D_Checked = SettingsAccess.GetSettings().Properties("Results_D_Checked").DefaultValue
            SettingsAccess.GetSettings().Results_FBD_Checked = SettingsAccess.GetSettings().Properties("Results_FBD_Checked").DefaultValue
            SettingsAccess.GetSettings().Results_AnalysisReportUseColors = SettingsAccess.GetSettings().Properties("Results_AnalysisReportUseColors").DefaultValue
            ' Results_PictSize is the last value reset for tab 6. ApplySettingsToControls(6) shows
            ' it as text in the picture size box.
            SettingsAccess.GetSettings().Results_PictSize = SettingsAccess.GetSettings().Properties("Results_PictSize").DefaultValue

            ApplySettingsToControls(6)
        End If

    End Sub
    ''' <summary>
    ''' Copies the current settings into the controls of one tab (1 to 6) or of every tab (0). Any
    ''' other ID only raises and lowers the flag. Settings are read here, never written.
    ''' </summary>
    Public Sub ApplySettingsToControls(TabID As Integer)
        ' Raised before the first control is written and lowered only at the end. Any change event
        ' these assignments raise therefore runs while it is set, including events from spin
        ' controls and text boxes as well as check boxes.
        DoNotUpdateSettingsFromControls = True
        If TabID = 1 Or TabID = 0 Then
            GetOptionCheckBox().Checked = SettingsAccess.GetSettings().DrawGeneral_ShowAxes
            GetSecondOptionCheckBox().Checked = SettingsAccess.GetSettings().DrawGeneral_ShowGrid
            ' Grid size is written to a text box's Text, so it is shown in its string form. The
            ' same applies to the snap size below and to the report picture size on tab 6.
            GetPathTextBox().Text = SettingsAccess.GetSettings().DrawGeneral_GridSize
            GetSnapModeCheckBox().Checked = SettingsAccess.GetSettings().DrawGeneral_SnapModeOption
            GetLengthTextBox().Text = SettingsAccess.GetSettings().DrawGeneral_SnapSize
            GetFourthOptionCheckBox().Checked = SettingsAccess.GetSettings().DrawGeneral_SnapToNodeOption
            GetShowInfoPanelCheckBox().Checked = SettingsAccess.GetSettings().Program_ShowInfoPanel
            GetPanelShowNodePropsCheckBox().Checked = SettingsAccess.GetSettings().DrawGeneral_PanelShowNodeProperties
            GetPanelShowElemPropsCheckBox().Checked = SettingsAccess.GetSettings().DrawGeneral_PanelShowElementProperties
            GetShowTruss2DIconCheckBox().Checked = SettingsAccess.GetSettings().DrawGeneral_ShowTruss2DIcon
            GetAllowCheckForUpdatesCheckBox().Checked = SettingsAccess.GetSettings().Program_AllowToCheckForUpdates
        End If
        If TabID = 2 Or TabID = 0 Then
            GetCheckBox24().Checked = SettingsAccess.GetSettings().DrawModel_NodShowNodes
            GetCheckBox23().Checked = SettingsAccess.GetSettings().DrawModel_NodShowNum
            GetAbcNodesCheckBox().Checked = SettingsAccess.GetSettings().DrawModel_NodABCNumbering
            GetConstraintsCheckBox().Checked = SettingsAccess.GetSettings().DrawModel_NodShowConstraints
            GetCheckBox21().Checked = SettingsAccess.GetSettings().DrawModel_NodShowXCoord
            GetYCoordCheckBox().Checked = SettingsAccess.GetSettings().DrawModel_NodShowYCoord
            GetCheckBox20().Checked = SettingsAccess.GetSettings().DrawModel_NodShowSprings
            GetSpringValuesCheckBox().Checked = SettingsAccess.GetSettings().DrawModel_NodShowSpringValues

            GetCheckBox17().Checked = SettingsAccess.GetSettings().DrawModel_EleShowLines
            GetCheckBox16().Checked = SettingsAccess.GetSettings().DrawModel_EleShowNum
            GetAbcElementsCheckBox().Checked = SettingsAccess.GetSettings().DrawModel_EleABCNumbering
            GetCheckBox14().Checked = SettingsAccess.GetSettings().DrawModel_EleShowOrientation
            GetShowMaterialsCheckBox().Checked = SettingsAccess.GetSettings().DrawModel_EleShowMaterials
            GetShowSectionsCheckBox().Checked = SettingsAccess.GetSettings().DrawModel_EleShowSections
            GetCheckBox11().Checked = SettingsAccess.GetSettings().DrawModel_EleShowLengths
            GetCheckBox15().Checked = SettingsAccess.GetSettings().DrawModel_EleShowAngles
            GetElementWidthSpinner().Value = SettingsAccess.GetSettings().DrawModel_EleWidth

            GetCheckBox09().Checked = SettingsAccess.GetSettings().DrawModel_LoadsShowNodal
            GetNodalLoadValuesCheckBox().Checked = SettingsAccess.GetSettings().DrawModel_LoadsShowNodalValues

            ' The two buttons always get opposite values, so exactly one is checked after this
            ' pair. The result does not depend on which assignment runs first.
            GetNodalResultantModeButton().Checked = SettingsAccess.GetSettings().DrawModel_LoadsResultantForcesOption
            GetSecondRadioButton().Checked = Not SettingsAccess.GetSettings().DrawModel_LoadsResultantForcesOption

            GetCheckBox08().Checked = SettingsAccess.GetSettings().DrawModel_LoadsShowElemental
            GetCheckBox06().Checked = SettingsAccess.GetSettings().DrawModel_LoadsShowElementalValues

            ' Acceleration vectors and values are written in the opposite order to their reset.
            ' Order within a block has no effect, because each control reads a different setting.
            GetCheckBox04().Checked = SettingsAccess.GetSettings().DrawModel_AccelShowVectors
            GetAccelValuesCheckBox().Checked = SettingsAccess.GetSettings().DrawModel_AccelShowValues
            GetShowUnitsCheckBox().Checked = SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing
        End If
        If TabID = 3 Or TabID = 0 Then
            GetCheckBox36().Checked = SettingsAccess.GetSettings().DrawDiagrams_ShowNodalValues
            GetCheckBox35().Checked = SettingsAccess.GetSettings().DrawDiagrams_ShowIntermediateValues
            GetCheckBox34().Checked = SettingsAccess.GetSettings().DrawDiagrams_ShowIntermediateLines
            GetCheckBox33().Checked = SettingsAccess.GetSettings().DrawDiagrams_ShowFill
            ' Same complementary pair for the positive-direction choice. RadioButton31 shows the
            ' setting as stored and RadioButton30 shows its negation.
            GetRadioButton31().Checked = SettingsAccess.GetSettings().DrawDiagrams_ALLPositiveDirectionBottomFiber
            GetRadioButton30().Checked = Not SettingsAccess.GetSettings().DrawDiagrams_ALLPositiveDirectionBottomFiber

            GetPlotOnDeformedCheckBox().Checked = SettingsAccess.GetSettings().ColorPlots_PlotOnDeformed
            GetPlotValuesCheckBox().Checked = SettingsAccess.GetSettings().ColorPlots_PlotDrawValues
            GetPlotLineWidthSpinner().Value = SettingsAccess.GetSettings().ColorPlots_LineWidth
        End If
        If TabID = 4 Or TabID = 0 Then
            GetPicture09().BackColor = SettingsAccess.GetSettings().ColorsGeneral_Axes
            GetPicture10().BackColor = SettingsAccess.GetSettings().ColorsGeneral_Grid
            GetPicture08().BackColor = SettingsAccess.GetSettings().ColorsGeneral_Background
            GetPicture03().BackColor = SettingsAccess.GetSettings().ColorsModel_Acceleration
            GetPicture07().BackColor = SettingsAccess.GetSettings().ColorsModel_ElementalLoads
            GetPicture05().BackColor = SettingsAccess.GetSettings().ColorsModel_Elements
            GetPicture06().BackColor = SettingsAccess.GetSettings().ColorsModel_NodalLoads
            GetNodesColorPicture().BackColor = SettingsAccess.GetSettings().ColorsModel_Nodes

            GetPictureBox03().BackColor = SettingsAccess.GetSettings().ColorsGUI_ActiveElement
            GetPictureBox04().BackColor = SettingsAccess.GetSettings().ColorsGUI_ActiveNode
            GetPictureBox07().BackColor = SettingsAccess.GetSettings().ColorsGUI_CursorValues
            GetPictureBox02().BackColor = SettingsAccess.GetSettings().ColorsGUI_SnapRectangle
            GetPictureBox08().BackColor = SettingsAccess.GetSettings().ColorsGUI_ZoomWindow

            GetPictureBox41().BackColor = SettingsAccess.GetSettings().Colors_Tension
            GetPicture02().BackColor = SettingsAccess.GetSettings().Colors_ZeroTension
            GetPicture01().BackColor = SettingsAccess.GetSettings().Colors_Compression
            GetNumericUpDown40().Value = SettingsAccess.GetSettings().ColorsDiagrams_FillTransparency
            GetPictureBox01().BackColor = SettingsAccess.GetSettings().ColorsD_DeformedModel
            GetPictureBox06().BackColor = SettingsAccess.GetSettings().ColorsF_SupportReactions
            GetPictureBox05().BackColor = SettingsAccess.GetSettings().ColorsF_EquilibriumCalculations
        End If
        If TabID = 5 Or TabID = 0 Then
            GetSpinner02().Value = SettingsAccess.GetSettings().FontSize_PictureTitle
            GetSpinner01().Value = SettingsAccess.GetSettings().FontSize_Axes
            GetSpinner04().Value = SettingsAccess.GetSettings().FontSize_Nodes
            GetElementsFontSpinner().Value = SettingsAccess.GetSettings().FontSize_Elements
            GetNodalLoadsFontSpinner().Value = SettingsAccess.GetSettings().FontSize_NodalLoads
            GetElementalLoadsFontSpinner().Value = SettingsAccess.GetSettings().FontSize_ElementalLoads
            GetSpinner06().Value = SettingsAccess.GetSettings().FontSize_Acceleration
            GetSpinner03().Value = SettingsAccess.GetSettings().FontSize_DiagramsNodalValues
            GetNumericUpDown04().Value = SettingsAccess.GetSettings().FontSize_DiagramsIntermediateValues
            GetNumericUpDown06().Value = SettingsAccess.GetSettings().FontSize_CursorPositions
            GetCursorValuesFontSpinner().Value = SettingsAccess.GetSettings().FontSize_CursorValues

            GetSupportReactionsFontSpinner().Value = SettingsAccess.GetSettings().FontSize_FSupportReactions
            GetNumericUpDown07().Value = SettingsAccess.GetSettings().FontSize_FElementEndForces
            GetNumericUpDown05().Value = SettingsAccess.GetSettings().FontSize_FEquilibriumCalculations
            GetElemValuesFontSpinner().Value = SettingsAccess.GetSettings().FontSize_ColorPlotsElemValues
            GetMinMaxValuesFontSpinner().Value = SettingsAccess.GetSettings().FontSize_ColorPlotsMinMaxValues
        End If
        If TabID = 6 Or TabID = 0 Then
            GetReportDisplacementsCheckBox().Checked = SettingsAccess.GetSettings().Results_Displacements_Checked
            GetReportReactionsCheckBox().Checked = SettingsAccess.GetSettings().Results_ConstrReactions_Checked
            GetReportElemResultsCheckBox().Checked = SettingsAccess.GetSettings().Results_ElemResults_Checked
            GetReportElemChecksCheckBox().Checked = SettingsAccess.GetSettings().Results_ElemChecks_Checked
            GetReportModelCheckBox().Checked = SettingsAccess.GetSettings().Results_Model_Checked
            GetReportDeformedCheckBox().Checked = SettingsAccess.GetSettings().Results_D_Checked
            GetReportFreeBodyCheckBox().Checked = SettingsAccess.GetSettings().Results_FBD_Checked
            GetReportForceDiagramCheckBox().Checked = SettingsAccess.GetSettings().Results_ForceDiagram_Checked
            GetReportStressDiagramCheckBox().Checked = SettingsAccess.GetSettings().Results_StressDiagram_Checked
            GetReportStrainDiagramCheckBox().Checked = SettingsAccess.GetSettings().Results_StrainDiagram_Checked
            GetReportForceColorPlotCheckBox().Checked = SettingsAccess.GetSettings().Results_ForceColorPlot_Checked
            GetReportStressColorPlotCheckBox().Checked = SettingsAccess.GetSettings().Results_StressColorPlot_Checked
            GetReportStrainColorPlotCheckBox().Checked = SettingsAccess.GetSettings().Results_StrainColorPlot_Checked
            ' The use-colours and no-colours buttons get opposite values, so the report colour
            ' choice always shows exactly one selection.
            GetReportUseColorsButton().Checked = SettingsAccess.GetSettings().Results_AnalysisReportUseColors
            GetReportNoColorsButton().Checked = Not SettingsAccess.GetSettings().Results_AnalysisReportUseColors
            GetReportPictureSizeTextBox().Text = SettingsAccess.GetSettings().Results_PictSize
        End If
        ' Lowered only after every selected tab has been written. From here on, control changes
        ' are no longer marked as coming from this method.
        DoNotUpdateSettingsFromControls = False
    End Sub

    Private Sub ResetGeneralTabClick(sender As Object, e As EventArgs)
        ' Resets only the general tab. Settings and controls of the other tabs keep their current
        ' values.
        RestoreDefaultSettings(1)
        ' Runs after the reset because Program_ShowInfoPanel and the panel node and element
        ' property options are among the values just restored.
        UpdateInfoPanelVisibility()
        ' Repaints the main picture box from the current session input and display after the
        ' reset. Anything it draws from the general settings then reads the restored values.
        ModelRenderer.PaintToPictureBox(GetMainPictureBox(), TrussSession.CurrentInput, TrussSession.Display)
        SetStatusBarItems()
    End Sub
End Class
