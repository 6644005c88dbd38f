''' <summary>
''' Names of the option controls of the main window. The option handlers compare sender.Name with
''' these constants, so each value equals the Name the designer gives its control.
''' </summary>
Friend Module FrmSettingsDefaults

    ''' <summary>
    ''' Each value is its constant's identifier with the trailing _Name removed, so a text search
    ''' for either form finds both the constant and the control it names. Renaming a control in the
    ''' designer means changing the matching constant as well. The entries here run in sorted order
    ''' of identifier, which keeps those sharing a prefix together.
    ''' </summary>
    Public Const cb_ColorPlots_PlotDrawValues_Name As String = "cb_ColorPlots_PlotDrawValues"
    Public Const cb_ColorPlots_PlotOnDeformed_Name As String = "cb_ColorPlots_PlotOnDeformed"
    Public Const cb_DrawDiagrams_ShowFill_Name As String = "cb_DrawDiagrams_ShowFill"
    Public Const cb_DrawDiagrams_ShowIntermediateLines_Name As String = "cb_DrawDiagrams_ShowIntermediateLines"
    Public Const cb_DrawDiagrams_ShowIntermediateValues_Name As String = "cb_DrawDiagrams_ShowIntermediateValues"
    Public Const cb_DrawDiagrams_ShowNodalValues_Name As String = "cb_DrawDiagrams_ShowNodalValues"
    Public Const cb_DrawGeneral_PanelShowElementProperties_Name As String = "cb_DrawGeneral_PanelShowElementProperties"
    Public Const cb_DrawGeneral_PanelShowNodeProperties_Name As String = "cb_DrawGeneral_PanelShowNodeProperties"
    Public Const cb_DrawGeneral_ShowAxes_Name As String = "cb_DrawGeneral_ShowAxes"
    Public Const cb_DrawGeneral_ShowGrid_Name As String = "cb_DrawGeneral_ShowGrid"
    Public Const cb_DrawGeneral_ShowTruss2DIcon_Name As String = "cb_DrawGeneral_ShowTruss2DIcon"
    Public Const cb_DrawGeneral_SnapModeOption_Name As String = "cb_DrawGeneral_SnapModeOption"
    Public Const cb_DrawGeneral_SnapToNodeOption_Name As String = "cb_DrawGeneral_SnapToNodeOption"
    Public Const cb_DrawModel_AccelShowValues_Name As String = "cb_DrawModel_AccelShowValues"
    Public Const cb_DrawModel_AccelShowVectors_Name As String = "cb_DrawModel_AccelShowVectors"
    Public Const cb_DrawModel_EleABCNumbering_Name As String = "cb_DrawModel_EleABCNumbering"
    Public Const cb_DrawModel_EleShowAngles_Name As String = "cb_DrawModel_EleShowAngles"
    Public Const cb_DrawModel_EleShowLengths_Name As String = "cb_DrawModel_EleShowLengths"
    Public Const cb_DrawModel_EleShowLines_Name As String = "cb_DrawModel_EleShowLines"
    Public Const cb_DrawModel_EleShowMaterials_Name As String = "cb_DrawModel_EleShowMaterials"
    Public Const cb_DrawModel_EleShowNum_Name As String = "cb_DrawModel_EleShowNum"
    Public Const cb_DrawModel_EleShowOrientation_Name As String = "cb_DrawModel_EleShowOrientation"
    Public Const cb_DrawModel_EleShowSections_Name As String = "cb_DrawModel_EleShowSections"
    Public Const cb_DrawModel_LoadsShowElemental_Name As String = "cb_DrawModel_LoadsShowElemental"
    Public Const cb_DrawModel_LoadsShowElementalValues_Name As String = "cb_DrawModel_LoadsShowElementalValues"
    Public Const cb_DrawModel_LoadsShowNodal_Name As String = "cb_DrawModel_LoadsShowNodal"
    Public Const cb_DrawModel_LoadsShowNodalValues_Name As String = "cb_DrawModel_LoadsShowNodalValues"
    Public Const cb_DrawModel_NodABCNumbering_Name As String = "cb_DrawModel_NodABCNumbering"
    Public Const cb_DrawModel_NodShowConstraints_Name As String = "cb_DrawModel_NodShowConstraints"
    Public Const cb_DrawModel_NodShowNodes_Name As String = "cb_DrawModel_NodShowNodes"
    Public Const cb_DrawModel_NodShowNum_Name As String = "cb_DrawModel_NodShowNum"
    Public Const cb_DrawModel_NodShowSpringValues_Name As String = "cb_DrawModel_NodShowSpringValues"
    Public Const cb_DrawModel_NodShowSprings_Name As String = "cb_DrawModel_NodShowSprings"
    Public Const cb_DrawModel_NodShowXCoord_Name As String = "cb_DrawModel_NodShowXCoord"
    Public Const cb_DrawModel_NodShowYCoord_Name As String = "cb_DrawModel_NodShowYCoord"
    Public Const cb_DrawModel_ShowUnitsOnDrawing_Name As String = "cb_DrawModel_ShowUnitsOnDrawing"
    Public Const cb_Program_AllowToCheckForUpdates_Name As String = "cb_Program_AllowToCheckForUpdates"
    Public Const cb_Program_ShowInfoPanel_Name As String = "cb_Program_ShowInfoPanel"
    ''' <summary>
    ''' These follow the same pattern as the entries above. Being Const strings, any of them can
    ''' serve as a Case label in a Select Case on sender.Name.
    ''' </summary>
    Public Const tb_DrawGeneral_GridSize_Name As String = "tb_DrawGeneral_GridSize"
    Public Const tb_DrawGeneral_SnapSize_Name As String = "tb_DrawGeneral_SnapSize"
    Public Const tb_Results_PictSize_Name As String = "tb_Results_PictSize"

End Module

''' <summary>
''' Names of the two radio buttons that choose the positive direction of the diagrams.
''' </summary>
Friend Module pc_FrmMain_ToolStripView

    ''' <summary>
    ''' Both values share the prefix rb_DrawDiagrams_Shear_Bending_ and differ only in the final
    ''' word. Code that tells them apart must compare the whole name, not just a prefix.
    ''' </summary>
    Public Const rb_DrawDiagrams_Shear_Bending_Axial_Name As String = "rb_DrawDiagrams_Shear_Bending_Axial"
    Public Const rb_DrawDiagrams_Shear_Bending_Combined_Name As String = "rb_DrawDiagrams_Shear_Bending_Combined"

End Module
