Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TabID picks which tab's settings go back to their declared defaults. 0 resets all six tabs,
    ''' 1 to 6 reset one tab, and any other value changes nothing. Each block writes its defaults
    ''' first, then refreshes that tab's controls.
    ''' </summary>
    Public Sub RestoreDefaultSettings(TabID As Integer)
        ' The six tests are separate If blocks rather than an ElseIf chain, which is what lets
        ' TabID 0 fall into every block in turn, from 1 to 6. VB's Or evaluates both comparisons,
        ' which costs nothing for two integer tests. For example, TabID 1 enters only this block,
        ' TabID 4 skips this one, and TabID 0 enters this one and all five that follow.
        If TabID = 1 Or TabID = 0 Then
            ' Each default is fetched by a string key, so the text inside Properties(...) must
            ' match the setting on the left of the assignment. The compiler does not check that
            ' string, so a mismatch shows up only when this line runs. DefaultValue is an Object,
            ' and it is converted to the type of the target property when it is assigned.
            SettingsAccess.GetSettings().DrawGeneral_ShowAxes = SettingsAccess.GetSettings().Properties("DrawGeneral_ShowAxes").DefaultValue
            SettingsAccess.GetSettings().DrawGeneral_ShowGrid = SettingsAccess.GetSettings().Properties("DrawGeneral_ShowGrid").DefaultValue
            ' The grid-size default is not checked against any range here.
            ' ApplySettingsToControls(1) later puts it into tb_DrawGeneral_GridSize as text.
            SettingsAccess.GetSettings().DrawGeneral_GridSize = SettingsAccess.GetSettings().Properties("DrawGeneral_GridSize").DefaultValue
            ' ApplySettingsToControls(1) writes this value to
            ' cb_DrawGeneral_SnapModeOption.Checked, so the default has to convert to a Boolean at
            ' that point.
            SettingsAccess.GetSettings().DrawGeneral_SnapModeOption = SettingsAccess.GetSettings().Properties("DrawGeneral_SnapModeOption").DefaultValue
            SettingsAccess.GetSettings().DrawGeneral_SnapToNodeOption = SettingsAccess.GetSettings().Properties("DrawGeneral_SnapToNodeOption").DefaultValue
            SettingsAccess.GetSettings().DrawGeneral_SnapSize = SettingsAccess.GetSettings().Properties("DrawGeneral_SnapSize").DefaultValue
            ' Program_ShowInfoPanel and Program_AllowToCheckForUpdates belong to the general tab
            ' here. Both are reset here and shown again by ApplySettingsToControls(1).
            SettingsAccess.GetSettings().Program_ShowInfoPanel = SettingsAccess.GetSettings().Properties("Program_ShowInfoPanel").DefaultValue
            SettingsAccess.GetSettings().DrawGeneral_PanelShowNodeProperties = SettingsAccess.GetSettings().Properties("DrawGeneral_PanelShowNodeProperties").DefaultValue
            SettingsAccess.GetSettings().DrawGeneral_PanelShowElementProperties = SettingsAccess.GetSettings().Properties("DrawGeneral_PanelShowElementProperties").DefaultValue
            SettingsAccess.GetSettings().DrawGeneral_ShowTruss2DIcon = SettingsAccess.GetSettings().Properties("DrawGeneral_ShowTruss2DIcon").DefaultValue
            ' This is the last tab-1 write. Each of the eleven settings reset in this block has
            ' its own control in the tab-1 part of ApplySettingsToControls, so the refresh that
            ' follows shows every restored value.
            SettingsAccess.GetSettings().Program_AllowToCheckForUpdates = SettingsAccess.GetSettings().Properties("Program_AllowToCheckForUpdates").DefaultValue

            ' Refreshes tab 1's controls inside its own block. With TabID 0, each tab's controls
            ' are therefore updated right after that tab's defaults are written. The controls are
            ' not refreshed once at the end through ApplySettingsToControls(0).
            ApplySettingsToControls(1)
        End If
        ' Tab 2 resets 25 model-display settings in five groups: nodes, elements, nodal loads,
        ' elemental loads, and acceleration with units. ApplySettingsToControls(2) writes all 25
        ' to controls. That takes 26 control assignments, because the resultant-forces option
        ' drives two controls.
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
            ' Element width is the only tab-2 setting that ApplySettingsToControls shows in a spin
            ' control, nud_DrawModel_EleWidth, rather than in a check box or radio button.
            SettingsAccess.GetSettings().DrawModel_EleWidth = SettingsAccess.GetSettings().Properties("DrawModel_EleWidth").DefaultValue

            SettingsAccess.GetSettings().DrawModel_LoadsShowNodal = SettingsAccess.GetSettings().Properties("DrawModel_LoadsShowNodal").DefaultValue
            SettingsAccess.GetSettings().DrawModel_LoadsShowNodalValues = SettingsAccess.GetSettings().Properties("DrawModel_LoadsShowNodalValues").DefaultValue
            ' This one stored choice feeds two controls. ApplySettingsToControls shows it on
            ' cb_DrawModel_LoadsResultantForces and shows its negation on
            ' rb_DrawModel_LoadsComponents.
            SettingsAccess.GetSettings().DrawModel_LoadsResultantForcesOption = SettingsAccess.GetSettings().Properties("DrawModel_LoadsResultantForcesOption").DefaultValue

            SettingsAccess.GetSettings().DrawModel_LoadsShowElemental = SettingsAccess.GetSettings().Properties("DrawModel_LoadsShowElemental").DefaultValue
            SettingsAccess.GetSettings().DrawModel_LoadsShowElementalValues = SettingsAccess.GetSettings().Properties("DrawModel_LoadsShowElementalValues").DefaultValue

            SettingsAccess.GetSettings().DrawModel_AccelShowValues = SettingsAccess.GetSettings().Properties("DrawModel_AccelShowValues").DefaultValue
            SettingsAccess.GetSettings().DrawModel_AccelShowVectors = SettingsAccess.GetSettings().Properties("DrawModel_AccelShowVectors").DefaultValue
            ' The units-on-drawing option is reset and refreshed with tab 2, next to the
            ' acceleration options.
            SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing = SettingsAccess.GetSettings().Properties("DrawModel_ShowUnitsOnDrawing").DefaultValue
            ' This runs only after all 25 tab-2 writes. Each tab-2 control is therefore set once,
            ' from its final default, while the change-suppression flag is raised.
            ApplySettingsToControls(2)
        End If
        ' For example, TabID 3 skips the first two blocks and enters here. It resets five diagram
        ' settings and three colour-plot settings, then refreshes only tab 3's controls. Tabs 4 to
        ' 6 are left untouched.
        If TabID = 3 Or TabID = 0 Then
            SettingsAccess.GetSettings().DrawDiagrams_ShowNodalValues = SettingsAccess.GetSettings().Properties("DrawDiagrams_ShowNodalValues").DefaultValue
            SettingsAccess.GetSettings().DrawDiagrams_ShowIntermediateValues = SettingsAccess.GetSettings().Properties("DrawDiagrams_ShowIntermediateValues").DefaultValue
            SettingsAccess.GetSettings().DrawDiagrams_ShowIntermediateLines = SettingsAccess.GetSettings().Properties("DrawDiagrams_ShowIntermediateLines").DefaultValue
            SettingsAccess.GetSettings().DrawDiagrams_ShowFill = SettingsAccess.GetSettings().Properties("DrawDiagrams_ShowFill").DefaultValue
            ' This setting drives both positive-direction radio buttons in
            ' ApplySettingsToControls(3): one shows the value as stored and the other shows its
            ' negation.
            SettingsAccess.GetSettings().DrawDiagrams_ALLPositiveDirectionBottomFiber = SettingsAccess.GetSettings().Properties("DrawDiagrams_ALLPositiveDirectionBottomFiber").DefaultValue
            ' The colour-plot options are reset with the diagrams tab (3).
            ' ApplySettingsToControls(3) refreshes their controls together with the diagram
            ' options.
            SettingsAccess.GetSettings().ColorPlots_PlotOnDeformed = SettingsAccess.GetSettings().Properties("ColorPlots_PlotOnDeformed").DefaultValue
            SettingsAccess.GetSettings().ColorPlots_PlotDrawValues = SettingsAccess.GetSettings().Properties("ColorPlots_PlotDrawValues").DefaultValue
            ' Line width ends up in nud_ColorPlots_LineWidth.Value. A NumericUpDown throws
            ' ArgumentOutOfRangeException when it is given a value outside its Minimum to Maximum
            ' range, so this default must lie inside that control's range or the refresh on the
            ' next line throws.
            SettingsAccess.GetSettings().ColorPlots_LineWidth = SettingsAccess.GetSettings().Properties("ColorPlots_LineWidth").DefaultValue
            ApplySettingsToControls(3)
        End If
        ' Tab 4 resets 19 colours and one number, the fill transparency.
        ' ApplySettingsToControls(4) shows each of these 20 settings in its own control: 19
        ' picture boxes and one spin control.
        If TabID = 4 Or TabID = 0 Then
            ' Colour defaults are kept as colour names and turned into Color values here.
            ' Color.FromName does not throw on an unknown name. It returns a colour with that name
            ' whose ARGB components are all zero.
            SettingsAccess.GetSettings().ColorsGeneral_Background = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsGeneral_Background").DefaultValue)
            ' DefaultValue is passed as an Object to Color.FromName's String parameter, so it is
            ' converted to text first. For example, a stored default of "Red" produces a named
            ' Color with Red's ARGB values, while an unrecognised name produces the all-zero
            ' colour.
            SettingsAccess.GetSettings().ColorsGeneral_Axes = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsGeneral_Axes").DefaultValue)
            SettingsAccess.GetSettings().ColorsGeneral_Grid = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsGeneral_Grid").DefaultValue)

            SettingsAccess.GetSettings().ColorsModel_Acceleration = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsModel_Acceleration").DefaultValue)
            SettingsAccess.GetSettings().ColorsModel_ElementalLoads = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsModel_ElementalLoads").DefaultValue)
            SettingsAccess.GetSettings().ColorsModel_Elements = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsModel_Elements").DefaultValue)
            SettingsAccess.GetSettings().ColorsModel_NodalLoads = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsModel_NodalLoads").DefaultValue)
            SettingsAccess.GetSettings().ColorsModel_Nodes = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsModel_Nodes").DefaultValue)

            ' The three GUI colour groups are reset in a different order from the one
            ' ApplySettingsToControls uses to display them. This has no effect, because every line
            ' reads and writes only its own setting.
            SettingsAccess.GetSettings().ColorsGUI_ActiveNode = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsGUI_ActiveNode").DefaultValue)
            SettingsAccess.GetSettings().ColorsGUI_ActiveElement = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsGUI_ActiveElement").DefaultValue)
            ' The snap-rectangle colour is displayed in pictureBoxColorsGUISelectRectangle; no
            ' control of its own name shows it.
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
            ' The deformed-model colour is displayed in pictureBoxColorsDeformedModel.
            SettingsAccess.GetSettings().ColorsD_DeformedModel = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsD_DeformedModel").DefaultValue)

            SettingsAccess.GetSettings().ColorsF_EquilibriumCalculations = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsF_EquilibriumCalculations").DefaultValue)
            SettingsAccess.GetSettings().ColorsF_SupportReactions = Color.FromName(SettingsAccess.GetSettings().Properties("ColorsF_SupportReactions").DefaultValue)
            ' After this refresh, each picture box's BackColor holds the restored colour. A
            ' default name that Color.FromName did not recognise arrives there with all ARGB
            ' components zero.
            ApplySettingsToControls(4)
        End If
        ' Tab 5 holds only font sizes, sixteen of them. ApplySettingsToControls(5) puts every one
        ' into a NumericUpDown, so each default has to fall inside the range of its spin control,
        ' or the refresh throws ArgumentOutOfRangeException.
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

            ' These five sizes complete the sixteen. In the refresh, FontSize_FElementEndForces
            ' goes to numericUpDownElementEndForces, a control name without the F.
            SettingsAccess.GetSettings().FontSize_FSupportReactions = SettingsAccess.GetSettings().Properties("FontSize_FSupportReactions").DefaultValue
            SettingsAccess.GetSettings().FontSize_FElementEndForces = SettingsAccess.GetSettings().Properties("FontSize_FElementEndForces").DefaultValue
            SettingsAccess.GetSettings().FontSize_FEquilibriumCalculations = SettingsAccess.GetSettings().Properties("FontSize_FEquilibriumCalculations").DefaultValue
            SettingsAccess.GetSettings().FontSize_ColorPlotsElemValues = SettingsAccess.GetSettings().Properties("FontSize_ColorPlotsElemValues").DefaultValue
            SettingsAccess.GetSettings().FontSize_ColorPlotsMinMaxValues = SettingsAccess.GetSettings().Properties("FontSize_ColorPlotsMinMaxValues").DefaultValue

            ' This refresh writes only spin-control values, so this is the only place tab 5's
            ' range requirement can fail. Setting the defaults above does not touch any control.
            ApplySettingsToControls(5)
        End If
        ' Tab 6 resets fifteen result options: thirteen check-box flags, the report-colours choice
        ' and the picture size. ApplySettingsToControls(6) shows all fifteen.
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
            ' Results_D and Results_FBD are shown on the two report check boxes,
            ' checkBoxResults_Report_D and checkBoxResults_Report_FBD. The other check-box flags
            ' in this block go to checkBoxResults_Screen_ controls.
            SettingsAccess.GetSettings().Results_D_Checked = SettingsAccess.GetSettings().Properties("Results_D_Checked").DefaultValue
            SettingsAccess.GetSettings().Results_FBD_Checked = SettingsAccess.GetSettings().Properties("Results_FBD_Checked").DefaultValue
            ' This single Boolean drives the pair of report-colour radio buttons in
            ' ApplySettingsToControls(6).
            SettingsAccess.GetSettings().Results_AnalysisReportUseColors = SettingsAccess.GetSettings().Properties("Results_AnalysisReportUseColors").DefaultValue
            ' Results_PictSize is the last value reset for tab 6. ApplySettingsToControls(6) shows
            ' it as text in the picture size box.
            SettingsAccess.GetSettings().Results_PictSize = SettingsAccess.GetSettings().Properties("Results_PictSize").DefaultValue

            ' With TabID 0, this is the sixth and last refresh call. Defaults and controls have
            ' then been handled tab by tab from 1 to 6, so the change-suppression flag has been
            ' raised and lowered six times.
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
        ' For example, TabID 0 runs all six blocks below in one pass, with the flag raised once.
        ' TabID 4 runs only the colour block. TabID 9 writes no control and only raises and lowers
        ' the flag.
        If TabID = 1 Or TabID = 0 Then
            ' The axes, grid and snap-to-node check boxes are reached through accessor methods,
            ' GetShowAxesCheckBox and the like, rather than through fields as the other controls
            ' are. The value goes to whatever check box each method returns.
            GetShowAxesCheckBox().Checked = SettingsAccess.GetSettings().DrawGeneral_ShowAxes
            GetShowGridCheckBox().Checked = SettingsAccess.GetSettings().DrawGeneral_ShowGrid
            ' Grid size is written to a text box's Text, so it is shown in its string form. The
            ' same applies to the snap size below and to the report picture size on tab 6.
            tb_DrawGeneral_GridSize.Text = SettingsAccess.GetSettings().DrawGeneral_GridSize
            cb_DrawGeneral_SnapModeOption.Checked = SettingsAccess.GetSettings().DrawGeneral_SnapModeOption
            ' Snap size takes the same route as grid size, into a text box's Text, so any later
            ' edit by the user comes back as text.
            tb_DrawGeneral_SnapSize.Text = SettingsAccess.GetSettings().DrawGeneral_SnapSize
            GetSnapToNodeCheckBox().Checked = SettingsAccess.GetSettings().DrawGeneral_SnapToNodeOption
            ' This line only ticks the box. Showing or hiding the info panel is not done here,
            ' which is why ResetGeneralTabClick calls UpdateInfoPanelVisibility separately after a
            ' reset.
            cb_Program_ShowInfoPanel.Checked = SettingsAccess.GetSettings().Program_ShowInfoPanel
            cb_DrawGeneral_PanelShowNodeProperties.Checked = SettingsAccess.GetSettings().DrawGeneral_PanelShowNodeProperties
            cb_DrawGeneral_PanelShowElementProperties.Checked = SettingsAccess.GetSettings().DrawGeneral_PanelShowElementProperties
            cb_DrawGeneral_ShowTruss2DIcon.Checked = SettingsAccess.GetSettings().DrawGeneral_ShowTruss2DIcon
            cb_Program_AllowToCheckForUpdates.Checked = SettingsAccess.GetSettings().Program_AllowToCheckForUpdates
        End If
        If TabID = 2 Or TabID = 0 Then
            cb_DrawModel_NodShowNodes.Checked = SettingsAccess.GetSettings().DrawModel_NodShowNodes
            cb_DrawModel_NodShowNum.Checked = SettingsAccess.GetSettings().DrawModel_NodShowNum
            cb_DrawModel_NodABCNumbering.Checked = SettingsAccess.GetSettings().DrawModel_NodABCNumbering
            cb_DrawModel_NodShowConstraints.Checked = SettingsAccess.GetSettings().DrawModel_NodShowConstraints
            cb_DrawModel_NodShowXCoord.Checked = SettingsAccess.GetSettings().DrawModel_NodShowXCoord
            cb_DrawModel_NodShowYCoord.Checked = SettingsAccess.GetSettings().DrawModel_NodShowYCoord
            cb_DrawModel_NodShowSprings.Checked = SettingsAccess.GetSettings().DrawModel_NodShowSprings
            cb_DrawModel_NodShowSpringValues.Checked = SettingsAccess.GetSettings().DrawModel_NodShowSpringValues

            cb_DrawModel_EleShowLines.Checked = SettingsAccess.GetSettings().DrawModel_EleShowLines
            cb_DrawModel_EleShowNum.Checked = SettingsAccess.GetSettings().DrawModel_EleShowNum
            cb_DrawModel_EleABCNumbering.Checked = SettingsAccess.GetSettings().DrawModel_EleABCNumbering
            cb_DrawModel_EleShowOrientation.Checked = SettingsAccess.GetSettings().DrawModel_EleShowOrientation
            cb_DrawModel_EleShowMaterials.Checked = SettingsAccess.GetSettings().DrawModel_EleShowMaterials
            cb_DrawModel_EleShowSections.Checked = SettingsAccess.GetSettings().DrawModel_EleShowSections
            cb_DrawModel_EleShowLengths.Checked = SettingsAccess.GetSettings().DrawModel_EleShowLengths
            cb_DrawModel_EleShowAngles.Checked = SettingsAccess.GetSettings().DrawModel_EleShowAngles
            ' NumericUpDown.Value throws ArgumentOutOfRangeException for a value outside Minimum
            ' to Maximum. A stored element width outside that range therefore stops the method
            ' here, and the tab-2 controls that follow are left unwritten.
            nud_DrawModel_EleWidth.Value = SettingsAccess.GetSettings().DrawModel_EleWidth

            cb_DrawModel_LoadsShowNodal.Checked = SettingsAccess.GetSettings().DrawModel_LoadsShowNodal
            cb_DrawModel_LoadsShowNodalValues.Checked = SettingsAccess.GetSettings().DrawModel_LoadsShowNodalValues

            ' The two buttons always get opposite values, so exactly one is checked after this
            ' pair. The result does not depend on which assignment runs first.
            cb_DrawModel_LoadsResultantForces.Checked = SettingsAccess.GetSettings().DrawModel_LoadsResultantForcesOption
            rb_DrawModel_LoadsComponents.Checked = Not SettingsAccess.GetSettings().DrawModel_LoadsResultantForcesOption

            ' The elemental-load options follow the resultant-force pair and are independent of
            ' it. Each box mirrors its own setting.
            cb_DrawModel_LoadsShowElemental.Checked = SettingsAccess.GetSettings().DrawModel_LoadsShowElemental
            cb_DrawModel_LoadsShowElementalValues.Checked = SettingsAccess.GetSettings().DrawModel_LoadsShowElementalValues

            ' Acceleration vectors and values are written in the opposite order to their reset.
            ' Order within a block has no effect, because each control reads a different setting.
            cb_DrawModel_AccelShowVectors.Checked = SettingsAccess.GetSettings().DrawModel_AccelShowVectors
            cb_DrawModel_AccelShowValues.Checked = SettingsAccess.GetSettings().DrawModel_AccelShowValues
            ' Units-on-drawing is the last tab-2 control written, matching the reset, where it is
            ' the last tab-2 setting restored.
            cb_DrawModel_ShowUnitsOnDrawing.Checked = SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing
        End If
        If TabID = 3 Or TabID = 0 Then
            cb_DrawDiagrams_ShowNodalValues.Checked = SettingsAccess.GetSettings().DrawDiagrams_ShowNodalValues
            cb_DrawDiagrams_ShowIntermediateValues.Checked = SettingsAccess.GetSettings().DrawDiagrams_ShowIntermediateValues
            cb_DrawDiagrams_ShowIntermediateLines.Checked = SettingsAccess.GetSettings().DrawDiagrams_ShowIntermediateLines
            cb_DrawDiagrams_ShowFill.Checked = SettingsAccess.GetSettings().DrawDiagrams_ShowFill
            ' Same complementary pair for the positive-direction choice.
            ' rb_DrawDiagrams_Shear_Bending_Axial shows the setting as stored and
            ' rb_DrawDiagrams_Shear_Bending_Combined shows its negation.
            rb_DrawDiagrams_Shear_Bending_Axial.Checked = SettingsAccess.GetSettings().DrawDiagrams_ALLPositiveDirectionBottomFiber
            rb_DrawDiagrams_Shear_Bending_Combined.Checked = Not SettingsAccess.GetSettings().DrawDiagrams_ALLPositiveDirectionBottomFiber

            cb_ColorPlots_PlotOnDeformed.Checked = SettingsAccess.GetSettings().ColorPlots_PlotOnDeformed
            cb_ColorPlots_PlotDrawValues.Checked = SettingsAccess.GetSettings().ColorPlots_PlotDrawValues
            ' Line width is the only tab-3 setting shown in a spin control, so it is the one place
            ' in this block where a stored value outside the control's range throws.
            nud_ColorPlots_LineWidth.Value = SettingsAccess.GetSettings().ColorPlots_LineWidth
        End If
        If TabID = 4 Or TabID = 0 Then
            ' The colour picture boxes are written in a different order from the one
            ' RestoreDefaultSettings resets them in. Order has no effect, because each box reads
            ' its own setting.
            pictureBoxColorsGeneralAxes.BackColor = SettingsAccess.GetSettings().ColorsGeneral_Axes
            pictureBoxColorsGeneralGrid.BackColor = SettingsAccess.GetSettings().ColorsGeneral_Grid
            pictureBoxColorsGeneralBackground.BackColor = SettingsAccess.GetSettings().ColorsGeneral_Background
            pictureBoxColorsModelAcceleration.BackColor = SettingsAccess.GetSettings().ColorsModel_Acceleration
            pictureBoxColorsModelElementalLoads.BackColor = SettingsAccess.GetSettings().ColorsModel_ElementalLoads
            ' The elements colour is displayed in pictureBoxColorsModelLines; the control name
            ' differs from the setting name.
            pictureBoxColorsModelLines.BackColor = SettingsAccess.GetSettings().ColorsModel_Elements
            pictureBoxColorsModelNodalLoads.BackColor = SettingsAccess.GetSettings().ColorsModel_NodalLoads
            pictureBoxColorsModelNodes.BackColor = SettingsAccess.GetSettings().ColorsModel_Nodes

            pictureBoxColorsGUIActiveElement.BackColor = SettingsAccess.GetSettings().ColorsGUI_ActiveElement
            pictureBoxColorsGUIActiveNode.BackColor = SettingsAccess.GetSettings().ColorsGUI_ActiveNode
            pictureBoxColorsGUICursorValues.BackColor = SettingsAccess.GetSettings().ColorsGUI_CursorValues
            ' ColorsGUI_SnapRectangle is displayed in pictureBoxColorsGUISelectRectangle, so edits
            ' to one must be matched in the other.
            pictureBoxColorsGUISelectRectangle.BackColor = SettingsAccess.GetSettings().ColorsGUI_SnapRectangle
            pictureBoxColorsGUIZoomWindow.BackColor = SettingsAccess.GetSettings().ColorsGUI_ZoomWindow

            pictureBoxColorsDiagramsTension.BackColor = SettingsAccess.GetSettings().Colors_Tension
            pictureBoxColorsDiagramsZeroTension.BackColor = SettingsAccess.GetSettings().Colors_ZeroTension
            pictureBoxColorsDiagramsCompression.BackColor = SettingsAccess.GetSettings().Colors_Compression
            ' Fill transparency is the only number in the colour block. It goes into a
            ' NumericUpDown, so it is subject to that control's Minimum to Maximum range.
            numericUpDownFillTransparency.Value = SettingsAccess.GetSettings().ColorsDiagrams_FillTransparency
            pictureBoxColorsDeformedModel.BackColor = SettingsAccess.GetSettings().ColorsD_DeformedModel
            pictureBoxColorsFSupportReactions.BackColor = SettingsAccess.GetSettings().ColorsF_SupportReactions
            pictureBoxColorsFEquilibriumCalculations.BackColor = SettingsAccess.GetSettings().ColorsF_EquilibriumCalculations
        End If
        If TabID = 5 Or TabID = 0 Then
            ' All sixteen font sizes go to NumericUpDown.Value. Any stored size outside the range
            ' of its control throws ArgumentOutOfRangeException and ends the method at that line.
            numericUpDownPictureTitle.Value = SettingsAccess.GetSettings().FontSize_PictureTitle
            numericUpDownAxes.Value = SettingsAccess.GetSettings().FontSize_Axes
            numericUpDownNodes.Value = SettingsAccess.GetSettings().FontSize_Nodes
            numericUpDownElements.Value = SettingsAccess.GetSettings().FontSize_Elements
            numericUpDownNodalLoads.Value = SettingsAccess.GetSettings().FontSize_NodalLoads
            numericUpDownElementalLoads.Value = SettingsAccess.GetSettings().FontSize_ElementalLoads
            numericUpDownAcceleration.Value = SettingsAccess.GetSettings().FontSize_Acceleration
            numericUpDownDiagramsNodalValues.Value = SettingsAccess.GetSettings().FontSize_DiagramsNodalValues
            numericUpDownDiagramsIntermediateValues.Value = SettingsAccess.GetSettings().FontSize_DiagramsIntermediateValues
            numericUpDownCursorPositions.Value = SettingsAccess.GetSettings().FontSize_CursorPositions
            numericUpDownCursorValues.Value = SettingsAccess.GetSettings().FontSize_CursorValues

            ' The five remaining spin controls mirror the second group of font sizes in
            ' RestoreDefaultSettings, in the same order.
            numericUpDownFSupportReactions.Value = SettingsAccess.GetSettings().FontSize_FSupportReactions
            numericUpDownElementEndForces.Value = SettingsAccess.GetSettings().FontSize_FElementEndForces
            numericUpDownFEquilibriumCalculations.Value = SettingsAccess.GetSettings().FontSize_FEquilibriumCalculations
            numericUpDownColorPlotsElemValues.Value = SettingsAccess.GetSettings().FontSize_ColorPlotsElemValues
            numericUpDownColorPlotsMinMaxValues.Value = SettingsAccess.GetSettings().FontSize_ColorPlotsMinMaxValues
        End If
        If TabID = 6 Or TabID = 0 Then
            ' Screen and report check boxes are mixed in this block. Each reads only its own
            ' Results_ setting, so the order of the lines does not change the outcome.
            checkBoxResults_Screen_Displacements.Checked = SettingsAccess.GetSettings().Results_Displacements_Checked
            checkBoxResults_Screen_ConstrReactions.Checked = SettingsAccess.GetSettings().Results_ConstrReactions_Checked
            checkBoxResults_Screen_ElemResults.Checked = SettingsAccess.GetSettings().Results_ElemResults_Checked
            checkBoxResults_Screen_ElemChecks.Checked = SettingsAccess.GetSettings().Results_ElemChecks_Checked
            checkBoxResults_Screen_Model.Checked = SettingsAccess.GetSettings().Results_Model_Checked
            ' The two report check boxes are written between the model and force-diagram screen
            ' boxes. They could be moved without any change in behaviour.
            checkBoxResults_Report_D.Checked = SettingsAccess.GetSettings().Results_D_Checked
            checkBoxResults_Report_FBD.Checked = SettingsAccess.GetSettings().Results_FBD_Checked
            checkBoxResults_Screen_ForceDiagram.Checked = SettingsAccess.GetSettings().Results_ForceDiagram_Checked
            checkBoxResults_Screen_StressDiagram.Checked = SettingsAccess.GetSettings().Results_StressDiagram_Checked
            checkBoxResults_Screen_StrainDiagram.Checked = SettingsAccess.GetSettings().Results_StrainDiagram_Checked
            checkBoxResults_Screen_FcolorPlot.Checked = SettingsAccess.GetSettings().Results_ForceColorPlot_Checked
            checkBoxResults_Screen_SigmaColorPlot.Checked = SettingsAccess.GetSettings().Results_StressColorPlot_Checked
            checkBoxResults_Screen_StrainColorPlot.Checked = SettingsAccess.GetSettings().Results_StrainColorPlot_Checked
            ' The use-colours and no-colours buttons get opposite values, so the report colour
            ' choice always shows exactly one selection.
            rb_Results_UseColors.Checked = SettingsAccess.GetSettings().Results_AnalysisReportUseColors
            rb_Results_NoColors.Checked = Not SettingsAccess.GetSettings().Results_AnalysisReportUseColors
            ' Picture size is written to Text last, so it is displayed in its string form, as the
            ' grid and snap sizes are on tab 1.
            tb_Results_PictSize.Text = SettingsAccess.GetSettings().Results_PictSize
        End If
        ' Lowered only after every selected tab has been written. From here on, control changes
        ' are no longer marked as coming from this method.
        DoNotUpdateSettingsFromControls = False
    End Sub

    ''' <summary>
    ''' The signature matches EventHandler, so the method can be attached to a Click event. It reads
    ''' neither sender nor e. The order it follows is to reset tab 1 and refresh its controls, then
    ''' update the info panel, repaint, and refresh the status bar.
    ''' </summary>
    Private Sub ResetGeneralTabClick(sender As Object, e As EventArgs)
        ' Resets only the general tab. Settings and controls of the other tabs keep their current
        ' values.
        RestoreDefaultSettings(1)
        ' Runs after the reset because Program_ShowInfoPanel and the panel node and element
        ' property options are among the values just restored.
        UpdateInfoPanelVisibility()
        ' Repaints the main picture box from the current session input and display after the
        ' reset. Anything it draws from the general settings then reads the restored values.
        ModelRenderer.PaintToPictureBox(PictureBox1, TrussSession.CurrentInput, TrussSession.Display)
        ' This runs last, after the reset and the repaint. Anything it reads from the general
        ' settings or the session therefore sees the restored values.
        SetStatusBarItems()
    End Sub
End Class
