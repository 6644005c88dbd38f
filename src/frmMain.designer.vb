Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents tsbColorPlots As ToolStripButton
    Friend WithEvents separator14 As ToolStripSeparator
    Friend WithEvents separator15 As ToolStripSeparator
    Friend WithEvents separator16 As ToolStripSeparator
    Friend WithEvents mnuSnap As ToolStripMenuItem
    Friend WithEvents separator17 As ToolStripSeparator
    Friend WithEvents helpProvider As HelpProvider
    Friend WithEvents contextMenuStrip2 As ContextMenuStrip
    Friend WithEvents CmsUndo As ToolStripMenuItem
    Friend WithEvents CmsRedo As ToolStripMenuItem
    Friend WithEvents CmsEditNode As ToolStripMenuItem
    Friend WithEvents CmsFindWorstCase As ToolStripMenuItem
    Friend WithEvents CmsHideUnhideDisplay As ToolStripMenuItem
    Friend WithEvents separator18 As ToolStripSeparator
    Friend WithEvents separator19 As ToolStripSeparator
    Friend WithEvents CmsVisualizeLinearInteractions As ToolStripMenuItem
    Friend WithEvents CmsVisualizeLinearization As ToolStripMenuItem
    Friend WithEvents separator20 As ToolStripSeparator
    Friend WithEvents toolTip As ToolTip
    Friend WithEvents mnuSnapToNode As ToolStripMenuItem
    Friend WithEvents tsbInteraction As ToolStripButton
    Friend WithEvents EditNodeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents splitContainer As SplitContainer
    Friend WithEvents button6 As Button
    Friend WithEvents button7 As Button
    Friend WithEvents groupBox1 As GroupBox
    Friend WithEvents cb_DrawGeneral_ShowGrid As CheckBox
    Friend WithEvents cb_DrawGeneral_SnapModeOption As CheckBox
    Friend WithEvents tb_DrawGeneral_GridSize As TextBox
    Friend WithEvents label3 As Label
    Friend WithEvents groupBox2 As GroupBox
    Friend WithEvents cb_DrawGeneral_SnapToNodeOption As CheckBox
    Friend WithEvents checkBoxResults_Report_D As CheckBox
    Friend WithEvents tb_DrawGeneral_SnapSize As TextBox
    Friend WithEvents label4 As Label
    Friend WithEvents tabControl As TabControl
    Friend WithEvents tabPage1 As TabPage
    Friend WithEvents button8 As Button
    Friend WithEvents button9 As Button
    Friend WithEvents tabPage2 As TabPage
    Friend WithEvents cb_DrawModel_LoadsResultantForces As RadioButton
    Friend WithEvents rb_DrawModel_LoadsComponents As RadioButton
    Friend WithEvents button10 As Button

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Builds every control of the main window: menus, tool bar, status bar, canvas, info panel,
    'context menus and the six option tabs (with their handlers).
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.helpProvider = New System.Windows.Forms.HelpProvider()
        Me.toolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.SupportImages = New System.Windows.Forms.ImageList(Me.components)
        Me.imageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.imageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.mainMenu = New System.Windows.Forms.MenuStrip()
        Me.fileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.editMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.viewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.helpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpenExamples = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExportImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyDrawing = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCleanModel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDefaultMaterial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDefaultSection = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUnits = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRedraw = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZoomExtents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreviousView = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuShowInfoPanel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowOptionsPanel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAxes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSnap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSnapToNode = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDiagrams = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuColorPlots = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeformed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReactions = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualizeStressesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditNodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuElements = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNodalLoads = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMemberLoads = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoads = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSupports = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAnalysis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultsPrimary = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultsSecondary = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultsTertiary = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewResults = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpTopicOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpTopicTwo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpTopicThree = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpTopicFour = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpTopicFive = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpTopicSix = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.separator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton()
        Me.tsbRedraw = New System.Windows.Forms.ToolStripButton()
        Me.tsbZoomExtents = New System.Windows.Forms.ToolStripButton()
        Me.tsbUndo = New System.Windows.Forms.ToolStripButton()
        Me.tsbPointer = New System.Windows.Forms.ToolStripButton()
        Me.separator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPan = New System.Windows.Forms.ToolStripButton()
        Me.tsbZoom = New System.Windows.Forms.ToolStripButton()
        Me.tsbZoomWindow = New System.Windows.Forms.ToolStripButton()
        Me.separator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBtnNodes = New System.Windows.Forms.ToolStripButton()
        Me.TSBtnElems = New System.Windows.Forms.ToolStripButton()
        Me.TSBtnSprings = New System.Windows.Forms.ToolStripButton()
        Me.tsbLoads = New System.Windows.Forms.ToolStripButton()
        Me.TSBtnEditElementMaterialSection = New System.Windows.Forms.ToolStripButton()
        Me.separator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBtnAnalysisChoice = New System.Windows.Forms.ToolStripButton()
        Me.TSBtnAnalyze = New System.Windows.Forms.ToolStripButton()
        Me.TSBtnFindWorstCase = New System.Windows.Forms.ToolStripButton()
        Me.separator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBtnAnalysisResultsTables = New System.Windows.Forms.ToolStripButton()
        Me.TSBtnDeformations = New System.Windows.Forms.ToolStripButton()
        Me.TSBtnForcesAndMoments = New System.Windows.Forms.ToolStripButton()
        Me.tsbColorPlots = New System.Windows.Forms.ToolStripButton()
        Me.TSBtnReactions = New System.Windows.Forms.ToolStripButton()
        Me.viewComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.tsbInteraction = New System.Windows.Forms.ToolStripButton()
        Me.separator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.cbxMoveScaleSmall = New System.Windows.Forms.ToolStripComboBox()
        Me.separator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbShowOptions = New System.Windows.Forms.ToolStripButton()
        Me.statusStrip = New System.Windows.Forms.StatusStrip()
        Me.CurrentFileWithoutPath = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LabelMouseCoordinates = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatusUnits = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatusMaterial = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatusSection = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatusAxes = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbGrid = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbSnapToGrid = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbSnapToNode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.contextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CmsUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsEditNode = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsFindWorstCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsHideUnhideDisplay = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsVisualizeLinearInteractions = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsVisualizeLinearization = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModelContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NodeMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NodeMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NodeMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NodeMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NodeMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NodeMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NodeElementSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ElementMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElementMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElementMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElementMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElementMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElementMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElementMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.splitContainer = New System.Windows.Forms.SplitContainer()
        Me.InfoPanel = New System.Windows.Forms.Panel()
        Me.lblInfoPanel_Number = New System.Windows.Forms.Label()
        Me.lblInfoPanel_X_Y_Condition = New System.Windows.Forms.Label()
        Me.lblInfoPanel_Spring_Load = New System.Windows.Forms.Label()
        Me.TabControlInfoPanel = New System.Windows.Forms.TabControl()
        Me.btnInfoPanelClose = New System.Windows.Forms.Button()
        Me.ButtonIncreaseCursorSize = New System.Windows.Forms.Button()
        Me.ButtonDecreaseCursorSize = New System.Windows.Forms.Button()
        Me.checkBox22 = New System.Windows.Forms.CheckBox()
        Me.LabelObjectSelectedInfo = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.tabControl = New System.Windows.Forms.TabControl()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        BindCheckBox(New System.Windows.Forms.CheckBox())
        Me.cb_DrawGeneral_ShowGrid = New System.Windows.Forms.CheckBox()
        Me.tb_DrawGeneral_GridSize = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.groupBox2 = New System.Windows.Forms.GroupBox()
        Me.cb_DrawGeneral_SnapModeOption = New System.Windows.Forms.CheckBox()
        Me.cb_DrawGeneral_SnapToNodeOption = New System.Windows.Forms.CheckBox()
        Me.tb_DrawGeneral_SnapSize = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.groupBox22 = New System.Windows.Forms.GroupBox()
        Me.cb_Program_ShowInfoPanel = New System.Windows.Forms.CheckBox()
        Me.cb_DrawGeneral_PanelShowNodeProperties = New System.Windows.Forms.CheckBox()
        Me.cb_DrawGeneral_PanelShowElementProperties = New System.Windows.Forms.CheckBox()
        Me.groupBox21 = New System.Windows.Forms.GroupBox()
        Me.cb_DrawGeneral_ShowTruss2DIcon = New System.Windows.Forms.CheckBox()
        Me.cb_Program_AllowToCheckForUpdates = New System.Windows.Forms.CheckBox()
        Me.button8 = New System.Windows.Forms.Button()
        Me.tabPage2 = New System.Windows.Forms.TabPage()
        Me.groupBox3 = New System.Windows.Forms.GroupBox()
        Me.cb_DrawModel_NodShowNodes = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_NodShowNum = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_NodABCNumbering = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_NodShowConstraints = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_NodShowXCoord = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_NodShowYCoord = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_NodShowSprings = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_NodShowSpringValues = New System.Windows.Forms.CheckBox()
        Me.groupBox4 = New System.Windows.Forms.GroupBox()
        Me.cb_DrawModel_EleShowLines = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_EleShowNum = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_EleABCNumbering = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_EleShowOrientation = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_EleShowMaterials = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_EleShowSections = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_EleShowLengths = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_EleShowAngles = New System.Windows.Forms.CheckBox()
        Me.nud_DrawModel_EleWidth = New System.Windows.Forms.NumericUpDown()
        Me.label43 = New System.Windows.Forms.Label()
        Me.groupBox5 = New System.Windows.Forms.GroupBox()
        Me.cb_DrawModel_LoadsShowNodal = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_LoadsShowNodalValues = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_LoadsShowElemental = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_LoadsShowElementalValues = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_AccelShowVectors = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_AccelShowValues = New System.Windows.Forms.CheckBox()
        Me.cb_DrawModel_ShowUnitsOnDrawing = New System.Windows.Forms.CheckBox()
        Me.groupBox6 = New System.Windows.Forms.GroupBox()
        Me.cb_DrawModel_LoadsResultantForces = New System.Windows.Forms.RadioButton()
        Me.rb_DrawModel_LoadsComponents = New System.Windows.Forms.RadioButton()
        Me.button9 = New System.Windows.Forms.Button()
        Me.tabPage3 = New System.Windows.Forms.TabPage()
        Me.groupBox8 = New System.Windows.Forms.GroupBox()
        Me.cb_DrawDiagrams_ShowNodalValues = New System.Windows.Forms.CheckBox()
        Me.cb_DrawDiagrams_ShowIntermediateValues = New System.Windows.Forms.CheckBox()
        Me.cb_DrawDiagrams_ShowIntermediateLines = New System.Windows.Forms.CheckBox()
        Me.cb_DrawDiagrams_ShowFill = New System.Windows.Forms.CheckBox()
        Me.groupBox7 = New System.Windows.Forms.GroupBox()
        Me.rb_DrawDiagrams_Shear_Bending_Axial = New System.Windows.Forms.RadioButton()
        Me.rb_DrawDiagrams_Shear_Bending_Combined = New System.Windows.Forms.RadioButton()
        Me.pictureBoxDiagramSign = New System.Windows.Forms.PictureBox()
        Me.groupBox19 = New System.Windows.Forms.GroupBox()
        Me.cb_ColorPlots_PlotOnDeformed = New System.Windows.Forms.CheckBox()
        Me.cb_ColorPlots_PlotDrawValues = New System.Windows.Forms.CheckBox()
        Me.nud_ColorPlots_LineWidth = New System.Windows.Forms.NumericUpDown()
        Me.label44 = New System.Windows.Forms.Label()
        Me.button12 = New System.Windows.Forms.Button()
        Me.tabPage4 = New System.Windows.Forms.TabPage()
        Me.groupBox9 = New System.Windows.Forms.GroupBox()
        Me.pictureBoxColorsGeneralAxes = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pictureBoxColorsGeneralBackground = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pictureBoxColorsGeneralGrid = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.pictureBoxColorsModelNodes = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pictureBoxColorsModelLines = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pictureBoxColorsModelNodalLoads = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pictureBoxColorsModelElementalLoads = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pictureBoxColorsModelAcceleration = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.pictureBoxColorsGUIActiveNode = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.pictureBoxColorsGUIActiveElement = New System.Windows.Forms.PictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pictureBoxColorsGUISelectRectangle = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.pictureBoxColorsGUIZoomWindow = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pictureBoxColorsGUICursorValues = New System.Windows.Forms.PictureBox()
        Me.label31 = New System.Windows.Forms.Label()
        Me.groupBox16 = New System.Windows.Forms.GroupBox()
        Me.pictureBoxColorsDiagramsTension = New System.Windows.Forms.PictureBox()
        Me.label32 = New System.Windows.Forms.Label()
        Me.pictureBoxColorsDiagramsCompression = New System.Windows.Forms.PictureBox()
        Me.label33 = New System.Windows.Forms.Label()
        Me.pictureBoxColorsDiagramsZeroTension = New System.Windows.Forms.PictureBox()
        Me.label34 = New System.Windows.Forms.Label()
        Me.numericUpDownFillTransparency = New System.Windows.Forms.NumericUpDown()
        Me.label38 = New System.Windows.Forms.Label()
        Me.groupBox17 = New System.Windows.Forms.GroupBox()
        Me.pictureBoxColorsDeformedModel = New System.Windows.Forms.PictureBox()
        Me.label35 = New System.Windows.Forms.Label()
        Me.pictureBoxColorsFSupportReactions = New System.Windows.Forms.PictureBox()
        Me.label36 = New System.Windows.Forms.Label()
        Me.pictureBoxColorsFEquilibriumCalculations = New System.Windows.Forms.PictureBox()
        Me.label37 = New System.Windows.Forms.Label()
        Me.button13 = New System.Windows.Forms.Button()
        Me.button14 = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.numericUpDownPictureTitle = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.numericUpDownAxes = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.numericUpDownNodes = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.numericUpDownElements = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.numericUpDownNodalLoads = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.numericUpDownElementalLoads = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.numericUpDownAcceleration = New System.Windows.Forms.NumericUpDown()
        Me.label23 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.numericUpDownDiagramsNodalValues = New System.Windows.Forms.NumericUpDown()
        Me.label24 = New System.Windows.Forms.Label()
        Me.numericUpDownDiagramsIntermediateValues = New System.Windows.Forms.NumericUpDown()
        Me.label25 = New System.Windows.Forms.Label()
        Me.numericUpDownCursorPositions = New System.Windows.Forms.NumericUpDown()
        Me.label26 = New System.Windows.Forms.Label()
        Me.numericUpDownCursorValues = New System.Windows.Forms.NumericUpDown()
        Me.label27 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.numericUpDownFSupportReactions = New System.Windows.Forms.NumericUpDown()
        Me.label28 = New System.Windows.Forms.Label()
        Me.numericUpDownElementEndForces = New System.Windows.Forms.NumericUpDown()
        Me.label29 = New System.Windows.Forms.Label()
        Me.numericUpDownFEquilibriumCalculations = New System.Windows.Forms.NumericUpDown()
        Me.label30 = New System.Windows.Forms.Label()
        Me.numericUpDownColorPlotsElemValues = New System.Windows.Forms.NumericUpDown()
        Me.label46 = New System.Windows.Forms.Label()
        Me.numericUpDownColorPlotsMinMaxValues = New System.Windows.Forms.NumericUpDown()
        Me.label47 = New System.Windows.Forms.Label()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.button17 = New System.Windows.Forms.Button()
        Me.tabPage6 = New System.Windows.Forms.TabPage()
        Me.groupBox18 = New System.Windows.Forms.GroupBox()
        Me.checkBoxResults_Screen_Displacements = New System.Windows.Forms.CheckBox()
        Me.checkBoxResults_Screen_ConstrReactions = New System.Windows.Forms.CheckBox()
        Me.checkBoxResults_Screen_ElemResults = New System.Windows.Forms.CheckBox()
        Me.checkBoxResults_Screen_ElemChecks = New System.Windows.Forms.CheckBox()
        Me.checkBoxResults_Screen_Model = New System.Windows.Forms.CheckBox()
        Me.checkBoxResults_Report_D = New System.Windows.Forms.CheckBox()
        Me.checkBoxResults_Report_FBD = New System.Windows.Forms.CheckBox()
        Me.checkBoxResults_Screen_ForceDiagram = New System.Windows.Forms.CheckBox()
        Me.checkBoxResults_Screen_StressDiagram = New System.Windows.Forms.CheckBox()
        Me.checkBoxResults_Screen_StrainDiagram = New System.Windows.Forms.CheckBox()
        Me.checkBoxResults_Screen_FcolorPlot = New System.Windows.Forms.CheckBox()
        Me.checkBoxResults_Screen_SigmaColorPlot = New System.Windows.Forms.CheckBox()
        Me.checkBoxResults_Screen_StrainColorPlot = New System.Windows.Forms.CheckBox()
        Me.groupBox15 = New System.Windows.Forms.GroupBox()
        Me.rb_Results_UseColors = New System.Windows.Forms.RadioButton()
        Me.rb_Results_NoColors = New System.Windows.Forms.RadioButton()
        Me.groupBox20 = New System.Windows.Forms.GroupBox()
        Me.tb_Results_PictSize = New System.Windows.Forms.TextBox()
        Me.label39 = New System.Windows.Forms.Label()
        Me.button18 = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_DrawModel_EleWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxDiagramSign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_ColorPlots_LineWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsGeneralAxes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsGeneralBackground, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsGeneralGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsModelNodes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsModelLines, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsModelNodalLoads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsModelElementalLoads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsModelAcceleration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsGUIActiveNode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsGUIActiveElement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsGUISelectRectangle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsGUIZoomWindow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsGUICursorValues, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsDiagramsTension, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsDiagramsCompression, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsDiagramsZeroTension, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownFillTransparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsDeformedModel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsFSupportReactions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxColorsFEquilibriumCalculations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownPictureTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownAxes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownNodes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownElements, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownNodalLoads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownElementalLoads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownAcceleration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownDiagramsNodalValues, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownDiagramsIntermediateValues, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownCursorPositions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownCursorValues, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownFSupportReactions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownElementEndForces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownFEquilibriumCalculations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownColorPlotsElemValues, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownColorPlotsMinMaxValues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mainMenu.SuspendLayout()
        Me.toolStrip.SuspendLayout()
        Me.statusStrip.SuspendLayout()
        Me.contextMenuStrip2.SuspendLayout()
        Me.ModelContextMenuStrip.SuspendLayout()
        Me.splitContainer.Panel1.SuspendLayout()
        Me.splitContainer.Panel2.SuspendLayout()
        Me.splitContainer.SuspendLayout()
        Me.InfoPanel.SuspendLayout()
        Me.TabControlInfoPanel.SuspendLayout()
        Me.tabControl.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        Me.groupBox2.SuspendLayout()
        Me.groupBox22.SuspendLayout()
        Me.groupBox21.SuspendLayout()
        Me.tabPage2.SuspendLayout()
        Me.groupBox3.SuspendLayout()
        Me.groupBox4.SuspendLayout()
        Me.groupBox5.SuspendLayout()
        Me.groupBox6.SuspendLayout()
        Me.tabPage3.SuspendLayout()
        Me.groupBox8.SuspendLayout()
        Me.groupBox7.SuspendLayout()
        Me.groupBox19.SuspendLayout()
        Me.tabPage4.SuspendLayout()
        Me.groupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.groupBox16.SuspendLayout()
        Me.groupBox17.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.tabPage6.SuspendLayout()
        Me.groupBox18.SuspendLayout()
        Me.groupBox15.SuspendLayout()
        Me.groupBox20.SuspendLayout()
        Me.SuspendLayout()
        'ErrorProvider1
        Me.ErrorProvider1.ContainerControl = Me
        'helpProvider
        'toolTip
        'OpenFileDialog1
        'PrintDocument1
        'SupportImages
        Me.SupportImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.SupportImages.ImageSize = New System.Drawing.Size(71, 71)
        Me.SupportImages.Images.Add(CType(resources.GetObject("SupportImage"), System.Drawing.Image))
        Me.SupportImages.Images.Add(CType(resources.GetObject("SupportImage"), System.Drawing.Image))
        Me.SupportImages.Images.Add(CType(resources.GetObject("SupportImage"), System.Drawing.Image))
        Me.SupportImages.Images.Add(CType(resources.GetObject("SupportImage"), System.Drawing.Image))
        Me.SupportImages.Images.Add(CType(resources.GetObject("SupportImage"), System.Drawing.Image))
        Me.SupportImages.Images.Add(CType(resources.GetObject("SupportImage"), System.Drawing.Image))
        'imageList2
        Me.imageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.imageList2.Images.Add(CType(resources.GetObject("BlankImage"), System.Drawing.Image))
        Me.imageList2.Images.Add(CType(resources.GetObject("BlankImage"), System.Drawing.Image))
        'imageList3
        Me.imageList3.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imageList3.ImageSize = New System.Drawing.Size(16, 16)
        Me.imageList3.Images.Add(CType(resources.GetObject("BlankImage"), System.Drawing.Image))
        Me.imageList3.Images.Add(CType(resources.GetObject("BlankImage"), System.Drawing.Image))
        'mainMenu
        Me.mainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.fileMenu, Me.editMenu, Me.viewMenu, Me.toolsMenu, Me.helpMenu})
        Me.mainMenu.Name = "mainMenu"
        'fileMenu
        Me.fileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuOpen, Me.mnuOpenExamples, Me.separator1, Me.mnuSave, Me.mnuSaveAs, Me.separator2, Me.mnuExportImage, Me.mnuCopyDrawing, Me.mnuPrint, Me.separator3, Me.mnuExit})
        Me.fileMenu.Name = "fileMenu"
        Me.fileMenu.Text = "&File"
        'editMenu
        Me.editMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCleanModel, Me.mnuDefaultMaterial, Me.mnuDefaultSection, Me.separator4, Me.mnuUnits, Me.mnuPreferences})
        Me.editMenu.Name = "editMenu"
        Me.editMenu.Text = "&Edit"
        'viewMenu
        Me.viewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRedraw, Me.mnuRefresh, Me.mnuZoomExtents, Me.mnuPreviousView, Me.separator5, Me.mnuShowInfoPanel, Me.mnuShowOptionsPanel, Me.mnuAxes, Me.mnuGrid, Me.mnuSnap, Me.mnuSnapToNode, Me.separator14, Me.mnuDiagrams, Me.mnuColorPlots, Me.mnuDeformed, Me.mnuReactions, Me.VisualizeStressesToolStripMenuItem})
        Me.viewMenu.Name = "viewMenu"
        Me.viewMenu.Text = "&View"
        'toolsMenu
        Me.toolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditNodeToolStripMenuItem, Me.mnuElements, Me.mnuNodalLoads, Me.mnuMemberLoads, Me.mnuLoads, Me.mnuSupports, Me.separator15, Me.mnuAnalysis, Me.mnuResultsPrimary, Me.mnuResultsSecondary, Me.mnuResultsTertiary, Me.mnuReport, Me.separator16, Me.mnuStop, Me.mnuViewResults})
        Me.toolsMenu.Name = "toolsMenu"
        Me.toolsMenu.Text = "&Tools"
        'helpMenu
        Me.helpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelpTopicOne, Me.mnuHelpTopicTwo, Me.mnuHelpTopicThree, Me.mnuHelpTopicFour, Me.mnuHelpTopicFive, Me.mnuHelpTopicSix, Me.separator17, Me.mnuWebsite, Me.mnuAbout})
        Me.helpMenu.Name = "helpMenu"
        Me.helpMenu.Text = "&Help"
        'mnuNew
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.Text = "&New"
        Me.mnuNew.ShortcutKeys = CType(Keys.Control Or Keys.N, System.Windows.Forms.Keys)
        'mnuOpen
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Text = "&Open..."
        Me.mnuOpen.ShortcutKeys = CType(Keys.Control Or Keys.O, System.Windows.Forms.Keys)
        'mnuOpenExamples
        Me.mnuOpenExamples.Name = "mnuOpenExamples"
        Me.mnuOpenExamples.Text = "Open &examples..."
        'separator1
        'mnuSave
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Text = "&Save"
        Me.mnuSave.ShortcutKeys = CType(Keys.Control Or Keys.S, System.Windows.Forms.Keys)
        'mnuSaveAs
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Text = "Save &as..."
        'separator2
        'mnuExportImage
        Me.mnuExportImage.Name = "mnuExportImage"
        Me.mnuExportImage.Text = "Save drawing as &image..."
        'mnuCopyDrawing
        Me.mnuCopyDrawing.Name = "mnuCopyDrawing"
        Me.mnuCopyDrawing.Text = "&Copy drawing"
        'mnuPrint
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Text = "&Print drawing"
        'separator3
        'mnuExit
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        'mnuCleanModel
        Me.mnuCleanModel.Name = "mnuCleanModel"
        Me.mnuCleanModel.Text = "&Clean model"
        'mnuDefaultMaterial
        Me.mnuDefaultMaterial.Name = "mnuDefaultMaterial"
        Me.mnuDefaultMaterial.Text = "Default &material..."
        'mnuDefaultSection
        Me.mnuDefaultSection.Name = "mnuDefaultSection"
        Me.mnuDefaultSection.Text = "Default &section..."
        'separator4
        'mnuUnits
        Me.mnuUnits.Name = "mnuUnits"
        Me.mnuUnits.Text = "&Units..."
        'mnuPreferences
        Me.mnuPreferences.Name = "mnuPreferences"
        Me.mnuPreferences.Text = "&Grid spacing..."
        'mnuRedraw
        Me.mnuRedraw.Name = "mnuRedraw"
        Me.mnuRedraw.Text = "&Redraw"
        'mnuRefresh
        Me.mnuRefresh.Name = "mnuRefresh"
        Me.mnuRefresh.Text = "Re&fresh"
        'mnuZoomExtents
        Me.mnuZoomExtents.Name = "mnuZoomExtents"
        Me.mnuZoomExtents.Text = "&Zoom extents"
        'mnuPreviousView
        Me.mnuPreviousView.Name = "mnuPreviousView"
        Me.mnuPreviousView.Text = "&Previous view"
        'separator5
        'mnuShowInfoPanel
        Me.mnuShowInfoPanel.Name = "mnuShowInfoPanel"
        Me.mnuShowInfoPanel.Text = "&Info panel"
        Me.mnuShowInfoPanel.CheckOnClick = True
        'mnuShowOptionsPanel
        Me.mnuShowOptionsPanel.Name = "mnuShowOptionsPanel"
        Me.mnuShowOptionsPanel.Text = "&Options panel"
        'mnuAxes
        Me.mnuAxes.Name = "mnuAxes"
        Me.mnuAxes.Text = "&Axes"
        'mnuGrid
        Me.mnuGrid.Name = "mnuGrid"
        Me.mnuGrid.Text = "&Grid"
        'mnuSnap
        Me.mnuSnap.Name = "mnuSnap"
        Me.mnuSnap.Text = "&Snap to grid"
        'mnuSnapToNode
        Me.mnuSnapToNode.Name = "mnuSnapToNode"
        Me.mnuSnapToNode.Text = "Snap to &node"
        'separator14
        'mnuDiagrams
        Me.mnuDiagrams.Name = "mnuDiagrams"
        Me.mnuDiagrams.Text = "&Diagrams"
        'mnuColorPlots
        Me.mnuColorPlots.Name = "mnuColorPlots"
        Me.mnuColorPlots.Text = "&Colour plots"
        'mnuDeformed
        Me.mnuDeformed.Name = "mnuDeformed"
        Me.mnuDeformed.Text = "D&eformed shape"
        'mnuReactions
        Me.mnuReactions.Name = "mnuReactions"
        Me.mnuReactions.Text = "&Reactions"
        'VisualizeStressesToolStripMenuItem
        Me.VisualizeStressesToolStripMenuItem.Name = "VisualizeStressesToolStripMenuItem"
        Me.VisualizeStressesToolStripMenuItem.Text = "Visualize &stresses"
        'EditNodeToolStripMenuItem
        Me.EditNodeToolStripMenuItem.Name = "EditNodeToolStripMenuItem"
        Me.EditNodeToolStripMenuItem.Text = "&Nodes..."
        'mnuElements
        Me.mnuElements.Name = "mnuElements"
        Me.mnuElements.Text = "&Elements..."
        'mnuNodalLoads
        Me.mnuNodalLoads.Name = "mnuNodalLoads"
        Me.mnuNodalLoads.Text = "Nodal &loads..."
        'mnuMemberLoads
        Me.mnuMemberLoads.Name = "mnuMemberLoads"
        Me.mnuMemberLoads.Text = "&Member loads..."
        'mnuLoads
        Me.mnuLoads.Name = "mnuLoads"
        Me.mnuLoads.Text = "Loa&ds..."
        'mnuSupports
        Me.mnuSupports.Name = "mnuSupports"
        Me.mnuSupports.Text = "&Supports..."
        'separator15
        'mnuAnalysis
        Me.mnuAnalysis.Name = "mnuAnalysis"
        Me.mnuAnalysis.Text = "&Analysis..."
        'mnuResultsPrimary
        Me.mnuResultsPrimary.Name = "mnuResultsPrimary"
        Me.mnuResultsPrimary.Text = "&Results..."
        'mnuResultsSecondary
        Me.mnuResultsSecondary.Name = "mnuResultsSecondary"
        Me.mnuResultsSecondary.Text = "Results (&2)..."
        'mnuResultsTertiary
        Me.mnuResultsTertiary.Name = "mnuResultsTertiary"
        Me.mnuResultsTertiary.Text = "Results (&3)..."
        'mnuReport
        Me.mnuReport.Name = "mnuReport"
        Me.mnuReport.Text = "Re&port..."
        'separator16
        'mnuStop
        Me.mnuStop.Name = "mnuStop"
        Me.mnuStop.Text = "S&top"
        'mnuViewResults
        Me.mnuViewResults.Name = "mnuViewResults"
        Me.mnuViewResults.Text = "&View results"
        'mnuHelpContents
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Text = "&Contents"
        Me.mnuHelpContents.ShortcutKeys = CType(Keys.F1, System.Windows.Forms.Keys)
        'mnuHelpTopicOne
        Me.mnuHelpTopicOne.Name = "mnuHelpTopicOne"
        Me.mnuHelpTopicOne.Text = "Topic &1"
        'mnuHelpTopicTwo
        Me.mnuHelpTopicTwo.Name = "mnuHelpTopicTwo"
        Me.mnuHelpTopicTwo.Text = "Topic &2"
        'mnuHelpTopicThree
        Me.mnuHelpTopicThree.Name = "mnuHelpTopicThree"
        Me.mnuHelpTopicThree.Text = "Topic &3"
        'mnuHelpTopicFour
        Me.mnuHelpTopicFour.Name = "mnuHelpTopicFour"
        Me.mnuHelpTopicFour.Text = "Topic &4"
        'mnuHelpTopicFive
        Me.mnuHelpTopicFive.Name = "mnuHelpTopicFive"
        Me.mnuHelpTopicFive.Text = "Topic &5"
        'mnuHelpTopicSix
        Me.mnuHelpTopicSix.Name = "mnuHelpTopicSix"
        Me.mnuHelpTopicSix.Text = "Topic &6"
        'separator17
        'mnuWebsite
        Me.mnuWebsite.Name = "mnuWebsite"
        Me.mnuWebsite.Text = "&Website"
        'mnuAbout
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "&About..."
        'toolStrip
        Me.toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNew, Me.tsbOpen, Me.tsbSave, Me.separator6, Me.tsbCopy, Me.tsbRedraw, Me.tsbZoomExtents, Me.tsbUndo, Me.tsbPointer, Me.separator7, Me.tsbPan, Me.tsbZoom, Me.tsbZoomWindow, Me.separator8, Me.TSBtnNodes, Me.TSBtnElems, Me.TSBtnSprings, Me.tsbLoads, Me.TSBtnEditElementMaterialSection, Me.separator9, Me.TSBtnAnalysisChoice, Me.TSBtnAnalyze, Me.TSBtnFindWorstCase, Me.separator10, Me.TSBtnAnalysisResultsTables, Me.TSBtnDeformations, Me.TSBtnForcesAndMoments, Me.tsbColorPlots, Me.TSBtnReactions, Me.viewComboBox, Me.tsbInteraction, Me.separator11, Me.cbxMoveScaleSmall, Me.separator12, Me.tsbShowOptions})
        Me.toolStrip.Name = "toolStrip"
        'tsbNew
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Text = "New"
        Me.tsbNew.DisplayStyle = ToolStripItemDisplayStyle.Text
        'tsbOpen
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Text = "Open"
        Me.tsbOpen.DisplayStyle = ToolStripItemDisplayStyle.Text
        'tsbSave
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Text = "Save"
        Me.tsbSave.DisplayStyle = ToolStripItemDisplayStyle.Text
        'separator6
        'tsbCopy
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.Text = "Copy"
        Me.tsbCopy.DisplayStyle = ToolStripItemDisplayStyle.Text
        'tsbRedraw
        Me.tsbRedraw.Name = "tsbRedraw"
        Me.tsbRedraw.Text = "Redraw"
        Me.tsbRedraw.DisplayStyle = ToolStripItemDisplayStyle.Text
        'tsbZoomExtents
        Me.tsbZoomExtents.Name = "tsbZoomExtents"
        Me.tsbZoomExtents.Text = "Extents"
        Me.tsbZoomExtents.DisplayStyle = ToolStripItemDisplayStyle.Text
        'tsbUndo
        Me.tsbUndo.Name = "tsbUndo"
        Me.tsbUndo.Text = "Back"
        Me.tsbUndo.DisplayStyle = ToolStripItemDisplayStyle.Text
        'tsbPointer
        Me.tsbPointer.Name = "tsbPointer"
        Me.tsbPointer.Text = "Pointer"
        Me.tsbPointer.DisplayStyle = ToolStripItemDisplayStyle.Text
        'separator7
        'tsbPan
        Me.tsbPan.Name = "tsbPan"
        Me.tsbPan.Text = "Pan"
        Me.tsbPan.DisplayStyle = ToolStripItemDisplayStyle.Text
        'tsbZoom
        Me.tsbZoom.Name = "tsbZoom"
        Me.tsbZoom.Text = "Zoom"
        Me.tsbZoom.DisplayStyle = ToolStripItemDisplayStyle.Text
        'tsbZoomWindow
        Me.tsbZoomWindow.Name = "tsbZoomWindow"
        Me.tsbZoomWindow.Text = "Window"
        Me.tsbZoomWindow.DisplayStyle = ToolStripItemDisplayStyle.Text
        'separator8
        'TSBtnNodes
        Me.TSBtnNodes.Name = "TSBtnNodes"
        Me.TSBtnNodes.Text = "Nodes"
        Me.TSBtnNodes.DisplayStyle = ToolStripItemDisplayStyle.Text
        'TSBtnElems
        Me.TSBtnElems.Name = "TSBtnElems"
        Me.TSBtnElems.Text = "Elements"
        Me.TSBtnElems.DisplayStyle = ToolStripItemDisplayStyle.Text
        'TSBtnSprings
        Me.TSBtnSprings.Name = "TSBtnSprings"
        Me.TSBtnSprings.Text = "Supports"
        Me.TSBtnSprings.DisplayStyle = ToolStripItemDisplayStyle.Text
        'tsbLoads
        Me.tsbLoads.Name = "tsbLoads"
        Me.tsbLoads.Text = "Loads"
        Me.tsbLoads.DisplayStyle = ToolStripItemDisplayStyle.Text
        'TSBtnEditElementMaterialSection
        Me.TSBtnEditElementMaterialSection.Name = "TSBtnEditElementMaterialSection"
        Me.TSBtnEditElementMaterialSection.Text = "Mat/Sec"
        Me.TSBtnEditElementMaterialSection.DisplayStyle = ToolStripItemDisplayStyle.Text
        'separator9
        'TSBtnAnalysisChoice
        Me.TSBtnAnalysisChoice.Name = "TSBtnAnalysisChoice"
        Me.TSBtnAnalysisChoice.Text = "Analysis"
        Me.TSBtnAnalysisChoice.DisplayStyle = ToolStripItemDisplayStyle.Text
        'TSBtnAnalyze
        Me.TSBtnAnalyze.Name = "TSBtnAnalyze"
        Me.TSBtnAnalyze.Text = "Analyze"
        Me.TSBtnAnalyze.DisplayStyle = ToolStripItemDisplayStyle.Text
        'TSBtnFindWorstCase
        Me.TSBtnFindWorstCase.Name = "TSBtnFindWorstCase"
        Me.TSBtnFindWorstCase.Text = "Worst case"
        Me.TSBtnFindWorstCase.DisplayStyle = ToolStripItemDisplayStyle.Text
        'separator10
        'TSBtnAnalysisResultsTables
        Me.TSBtnAnalysisResultsTables.Name = "TSBtnAnalysisResultsTables"
        Me.TSBtnAnalysisResultsTables.Text = "Results"
        Me.TSBtnAnalysisResultsTables.DisplayStyle = ToolStripItemDisplayStyle.Text
        'TSBtnDeformations
        Me.TSBtnDeformations.Name = "TSBtnDeformations"
        Me.TSBtnDeformations.Text = "Deformed"
        Me.TSBtnDeformations.DisplayStyle = ToolStripItemDisplayStyle.Text
        'TSBtnForcesAndMoments
        Me.TSBtnForcesAndMoments.Name = "TSBtnForcesAndMoments"
        Me.TSBtnForcesAndMoments.Text = "Diagrams"
        Me.TSBtnForcesAndMoments.DisplayStyle = ToolStripItemDisplayStyle.Text
        'tsbColorPlots
        Me.tsbColorPlots.Name = "tsbColorPlots"
        Me.tsbColorPlots.Text = "Colour plots"
        Me.tsbColorPlots.DisplayStyle = ToolStripItemDisplayStyle.Text
        'TSBtnReactions
        Me.TSBtnReactions.Name = "TSBtnReactions"
        Me.TSBtnReactions.Text = "Reactions"
        Me.TSBtnReactions.DisplayStyle = ToolStripItemDisplayStyle.Text
        'viewComboBox
        Me.viewComboBox.Name = "viewComboBox"
        Me.viewComboBox.DropDownStyle = ComboBoxStyle.DropDownList
        Me.viewComboBox.Items.AddRange(New Object() {"Force", "Stress", "Strain"})
        Me.viewComboBox.SelectedIndex = 0
        'tsbInteraction
        Me.tsbInteraction.Name = "tsbInteraction"
        Me.tsbInteraction.Text = "Interaction"
        Me.tsbInteraction.DisplayStyle = ToolStripItemDisplayStyle.Text
        'separator11
        'cbxMoveScaleSmall
        Me.cbxMoveScaleSmall.Name = "cbxMoveScaleSmall"
        Me.cbxMoveScaleSmall.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cbxMoveScaleSmall.Items.AddRange(New Object() {"1", "10", "100"})
        'separator12
        'tsbShowOptions
        Me.tsbShowOptions.Name = "tsbShowOptions"
        Me.tsbShowOptions.Text = "Options"
        Me.tsbShowOptions.Alignment = ToolStripItemAlignment.Right
        'statusStrip
        Me.statusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurrentFileWithoutPath, Me.LabelMouseCoordinates, Me.lblStatusUnits, Me.lblStatusMaterial, Me.lblStatusSection, Me.lblStatusAxes, Me.tsbGrid, Me.tsbSnapToGrid, Me.tsbSnapToNode})
        Me.statusStrip.Name = "statusStrip"
        'CurrentFileWithoutPath
        Me.CurrentFileWithoutPath.Name = "CurrentFileWithoutPath"
        Me.CurrentFileWithoutPath.Text = ""
        Me.CurrentFileWithoutPath.Spring = True
        Me.CurrentFileWithoutPath.TextAlign = ContentAlignment.MiddleLeft
        'LabelMouseCoordinates
        Me.LabelMouseCoordinates.Name = "LabelMouseCoordinates"
        Me.LabelMouseCoordinates.Text = ""
        'lblStatusUnits
        Me.lblStatusUnits.Name = "lblStatusUnits"
        Me.lblStatusUnits.Text = ""
        'lblStatusMaterial
        Me.lblStatusMaterial.Name = "lblStatusMaterial"
        Me.lblStatusMaterial.Text = ""
        'lblStatusSection
        Me.lblStatusSection.Name = "lblStatusSection"
        Me.lblStatusSection.Text = ""
        'lblStatusAxes
        Me.lblStatusAxes.Name = "lblStatusAxes"
        Me.lblStatusAxes.Text = "AXES"
        'tsbGrid
        Me.tsbGrid.Name = "tsbGrid"
        Me.tsbGrid.Text = "GRID"
        'tsbSnapToGrid
        Me.tsbSnapToGrid.Name = "tsbSnapToGrid"
        Me.tsbSnapToGrid.Text = "SNAP"
        'tsbSnapToNode
        Me.tsbSnapToNode.Name = "tsbSnapToNode"
        Me.tsbSnapToNode.Text = "NODE"
        'contextMenuStrip2
        Me.contextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmsUndo, Me.CmsRedo, Me.separator18, Me.CmsEditNode, Me.separator19, Me.CmsFindWorstCase, Me.CmsHideUnhideDisplay, Me.separator20, Me.CmsVisualizeLinearInteractions, Me.CmsVisualizeLinearization})
        Me.contextMenuStrip2.Name = "contextMenuStrip2"
        'CmsUndo
        Me.CmsUndo.Name = "CmsUndo"
        Me.CmsUndo.Text = "&Undo"
        'CmsRedo
        Me.CmsRedo.Name = "CmsRedo"
        Me.CmsRedo.Text = "&Redo"
        'separator18
        'CmsEditNode
        Me.CmsEditNode.Name = "CmsEditNode"
        Me.CmsEditNode.Text = "Edit &nodes..."
        'separator19
        'CmsFindWorstCase
        Me.CmsFindWorstCase.Name = "CmsFindWorstCase"
        Me.CmsFindWorstCase.Text = "Find &worst case"
        'CmsHideUnhideDisplay
        Me.CmsHideUnhideDisplay.Name = "CmsHideUnhideDisplay"
        Me.CmsHideUnhideDisplay.Text = "&Show/hide..."
        'separator20
        'CmsVisualizeLinearInteractions
        Me.CmsVisualizeLinearInteractions.Name = "CmsVisualizeLinearInteractions"
        Me.CmsVisualizeLinearInteractions.Text = "Linear &interactions"
        'CmsVisualizeLinearization
        Me.CmsVisualizeLinearization.Name = "CmsVisualizeLinearization"
        Me.CmsVisualizeLinearization.Text = "&Linearization"
        'ModelContextMenuStrip
        Me.ModelContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NodeMenuItem1, Me.NodeMenuItem2, Me.NodeMenuItem3, Me.NodeMenuItem4, Me.NodeMenuItem5, Me.NodeMenuItem6, Me.NodeElementSeparator, Me.ElementMenuItem1, Me.ElementMenuItem2, Me.ElementMenuItem3, Me.ElementMenuItem4, Me.ElementMenuItem5, Me.ElementMenuItem6, Me.ElementMenuItem7})
        Me.ModelContextMenuStrip.Name = "ModelContextMenuStrip"
        'NodeMenuItem1
        Me.NodeMenuItem1.Name = "NodeMenuItem1"
        Me.NodeMenuItem1.Text = ""
        'NodeMenuItem2
        Me.NodeMenuItem2.Name = "NodeMenuItem2"
        Me.NodeMenuItem2.Text = ""
        'NodeMenuItem3
        Me.NodeMenuItem3.Name = "NodeMenuItem3"
        Me.NodeMenuItem3.Text = ""
        'NodeMenuItem4
        Me.NodeMenuItem4.Name = "NodeMenuItem4"
        Me.NodeMenuItem4.Text = ""
        'NodeMenuItem5
        Me.NodeMenuItem5.Name = "NodeMenuItem5"
        Me.NodeMenuItem5.Text = ""
        'NodeMenuItem6
        Me.NodeMenuItem6.Name = "NodeMenuItem6"
        Me.NodeMenuItem6.Text = ""
        'NodeElementSeparator
        'ElementMenuItem1
        Me.ElementMenuItem1.Name = "ElementMenuItem1"
        Me.ElementMenuItem1.Text = ""
        'ElementMenuItem2
        Me.ElementMenuItem2.Name = "ElementMenuItem2"
        Me.ElementMenuItem2.Text = ""
        'ElementMenuItem3
        Me.ElementMenuItem3.Name = "ElementMenuItem3"
        Me.ElementMenuItem3.Text = ""
        'ElementMenuItem4
        Me.ElementMenuItem4.Name = "ElementMenuItem4"
        Me.ElementMenuItem4.Text = ""
        'ElementMenuItem5
        Me.ElementMenuItem5.Name = "ElementMenuItem5"
        Me.ElementMenuItem5.Text = ""
        'ElementMenuItem6
        Me.ElementMenuItem6.Name = "ElementMenuItem6"
        Me.ElementMenuItem6.Text = ""
        'ElementMenuItem7
        Me.ElementMenuItem7.Name = "ElementMenuItem7"
        Me.ElementMenuItem7.Text = ""
        'splitContainer
        Me.splitContainer.Panel1.Controls.Add(Me.InfoPanel)
        Me.splitContainer.Panel1.Controls.Add(Me.ButtonIncreaseCursorSize)
        Me.splitContainer.Panel1.Controls.Add(Me.ButtonDecreaseCursorSize)
        Me.splitContainer.Panel1.Controls.Add(Me.checkBox22)
        Me.splitContainer.Panel1.Controls.Add(Me.LabelObjectSelectedInfo)
        Me.splitContainer.Panel1.Controls.Add(Me.PictureBox1)
        Me.splitContainer.Panel1.Controls.Add(Me.StatusLabel)
        Me.splitContainer.Panel2.Controls.Add(Me.tabControl)
        Me.splitContainer.Name = "splitContainer"
        Me.splitContainer.Dock = DockStyle.Fill
        Me.splitContainer.Location = New System.Drawing.Point(0, 49)
        Me.splitContainer.Size = New System.Drawing.Size(1000, 609)
        Me.splitContainer.SplitterDistance = 660
        Me.splitContainer.FixedPanel = FixedPanel.Panel2
        'InfoPanel
        Me.InfoPanel.Controls.Add(Me.lblInfoPanel_Number)
        Me.InfoPanel.Controls.Add(Me.lblInfoPanel_X_Y_Condition)
        Me.InfoPanel.Controls.Add(Me.lblInfoPanel_Spring_Load)
        Me.InfoPanel.Controls.Add(Me.TabControlInfoPanel)
        Me.InfoPanel.Controls.Add(Me.btnInfoPanelClose)
        Me.InfoPanel.Location = New System.Drawing.Point(30, 300)
        Me.InfoPanel.Size = New System.Drawing.Size(220, 120)
        Me.InfoPanel.Name = "InfoPanel"
        Me.InfoPanel.BackColor = SystemColors.Info
        Me.InfoPanel.Visible = False
        'lblInfoPanel_Number
        Me.lblInfoPanel_Number.Location = New System.Drawing.Point(4, 4)
        Me.lblInfoPanel_Number.Size = New System.Drawing.Size(190, 16)
        Me.lblInfoPanel_Number.Name = "lblInfoPanel_Number"
        Me.lblInfoPanel_Number.Text = ""
        'lblInfoPanel_X_Y_Condition
        Me.lblInfoPanel_X_Y_Condition.Location = New System.Drawing.Point(4, 22)
        Me.lblInfoPanel_X_Y_Condition.Size = New System.Drawing.Size(100, 94)
        Me.lblInfoPanel_X_Y_Condition.Name = "lblInfoPanel_X_Y_Condition"
        Me.lblInfoPanel_X_Y_Condition.Text = ""
        'lblInfoPanel_Spring_Load
        Me.lblInfoPanel_Spring_Load.Location = New System.Drawing.Point(106, 22)
        Me.lblInfoPanel_Spring_Load.Size = New System.Drawing.Size(110, 94)
        Me.lblInfoPanel_Spring_Load.Name = "lblInfoPanel_Spring_Load"
        Me.lblInfoPanel_Spring_Load.Text = ""
        'TabControlInfoPanel
        Me.TabControlInfoPanel.Location = New System.Drawing.Point(4, 22)
        Me.TabControlInfoPanel.Size = New System.Drawing.Size(212, 94)
        Me.TabControlInfoPanel.Name = "TabControlInfoPanel"
        Me.TabControlInfoPanel.Visible = False
        'btnInfoPanelClose
        Me.btnInfoPanelClose.Location = New System.Drawing.Point(198, 2)
        Me.btnInfoPanelClose.Size = New System.Drawing.Size(20, 18)
        Me.btnInfoPanelClose.Name = "btnInfoPanelClose"
        Me.btnInfoPanelClose.Text = "x"
        'ButtonIncreaseCursorSize
        Me.ButtonIncreaseCursorSize.Location = New System.Drawing.Point(4, 4)
        Me.ButtonIncreaseCursorSize.Size = New System.Drawing.Size(26, 24)
        Me.ButtonIncreaseCursorSize.Name = "ButtonIncreaseCursorSize"
        Me.ButtonIncreaseCursorSize.Text = "+"
        'ButtonDecreaseCursorSize
        Me.ButtonDecreaseCursorSize.Location = New System.Drawing.Point(32, 4)
        Me.ButtonDecreaseCursorSize.Size = New System.Drawing.Size(26, 24)
        Me.ButtonDecreaseCursorSize.Name = "ButtonDecreaseCursorSize"
        Me.ButtonDecreaseCursorSize.Text = "-"
        'checkBox22
        Me.checkBox22.Location = New System.Drawing.Point(64, 8)
        Me.checkBox22.AutoSize = True
        Me.checkBox22.Name = "checkBox22"
        Me.checkBox22.Text = "Options"
        Me.checkBox22.Visible = False
        'LabelObjectSelectedInfo
        Me.LabelObjectSelectedInfo.Location = New System.Drawing.Point(64, 8)
        Me.LabelObjectSelectedInfo.AutoSize = True
        Me.LabelObjectSelectedInfo.Name = "LabelObjectSelectedInfo"
        Me.LabelObjectSelectedInfo.Text = ""
        Me.LabelObjectSelectedInfo.BackColor = Color.Transparent
        'PictureBox1
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Dock = DockStyle.Fill
        Me.PictureBox1.BackColor = Color.White
        Me.PictureBox1.Visible = False
        'StatusLabel
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Text = ""
        Me.StatusLabel.Dock = DockStyle.Bottom
        Me.StatusLabel.Height = 22
        Me.StatusLabel.TextAlign = ContentAlignment.MiddleLeft
        Me.StatusLabel.Visible = False
        'tabControl
        Me.tabControl.Controls.Add(Me.tabPage1)
        Me.tabControl.Controls.Add(Me.tabPage2)
        Me.tabControl.Controls.Add(Me.tabPage3)
        Me.tabControl.Controls.Add(Me.tabPage4)
        Me.tabControl.Controls.Add(Me.TabPage5)
        Me.tabControl.Controls.Add(Me.tabPage6)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.Dock = DockStyle.Fill
        'tabPage1
        Me.tabPage1.Controls.Add(Me.groupBox1)
        Me.tabPage1.Controls.Add(Me.groupBox2)
        Me.tabPage1.Controls.Add(Me.groupBox22)
        Me.tabPage1.Controls.Add(Me.groupBox21)
        Me.tabPage1.Controls.Add(Me.button8)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Text = "General"
        Me.tabPage1.AutoScroll = True
        Me.tabPage1.UseVisualStyleBackColor = True
        'groupBox1
        Me.groupBox1.Controls.Add(Me.cb_DrawGeneral_ShowAxes)
        Me.groupBox1.Controls.Add(Me.cb_DrawGeneral_ShowGrid)
        Me.groupBox1.Controls.Add(Me.tb_DrawGeneral_GridSize)
        Me.groupBox1.Controls.Add(Me.label3)
        Me.groupBox1.Location = New System.Drawing.Point(6, 6)
        Me.groupBox1.Size = New System.Drawing.Size(290, 98)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Text = "Axes and grid"
        Me.groupBox1.TabStop = False
        'cb_DrawGeneral_ShowAxes
        Me.cb_DrawGeneral_ShowAxes.AutoSize = True
        Me.cb_DrawGeneral_ShowAxes.Location = New System.Drawing.Point(10, 20)
        Me.cb_DrawGeneral_ShowAxes.Name = "cb_DrawGeneral_ShowAxes"
        Me.cb_DrawGeneral_ShowAxes.Text = "Show axes"
        'cb_DrawGeneral_ShowGrid
        Me.cb_DrawGeneral_ShowGrid.AutoSize = True
        Me.cb_DrawGeneral_ShowGrid.Location = New System.Drawing.Point(10, 43)
        Me.cb_DrawGeneral_ShowGrid.Name = "cb_DrawGeneral_ShowGrid"
        Me.cb_DrawGeneral_ShowGrid.Text = "Show grid"
        'tb_DrawGeneral_GridSize
        Me.tb_DrawGeneral_GridSize.Location = New System.Drawing.Point(190, 66)
        Me.tb_DrawGeneral_GridSize.Size = New System.Drawing.Size(70, 20)
        Me.tb_DrawGeneral_GridSize.Name = "tb_DrawGeneral_GridSize"
        'label3
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(10, 69)
        Me.label3.Name = "label3"
        Me.label3.Text = "Grid size"
        'groupBox2
        Me.groupBox2.Controls.Add(Me.cb_DrawGeneral_SnapModeOption)
        Me.groupBox2.Controls.Add(Me.cb_DrawGeneral_SnapToNodeOption)
        Me.groupBox2.Controls.Add(Me.tb_DrawGeneral_SnapSize)
        Me.groupBox2.Controls.Add(Me.label4)
        Me.groupBox2.Location = New System.Drawing.Point(6, 110)
        Me.groupBox2.Size = New System.Drawing.Size(290, 98)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Text = "Snap"
        Me.groupBox2.TabStop = False
        'cb_DrawGeneral_SnapModeOption
        Me.cb_DrawGeneral_SnapModeOption.AutoSize = True
        Me.cb_DrawGeneral_SnapModeOption.Location = New System.Drawing.Point(10, 20)
        Me.cb_DrawGeneral_SnapModeOption.Name = "cb_DrawGeneral_SnapModeOption"
        Me.cb_DrawGeneral_SnapModeOption.Text = "Snap to grid"
        'cb_DrawGeneral_SnapToNodeOption
        Me.cb_DrawGeneral_SnapToNodeOption.AutoSize = True
        Me.cb_DrawGeneral_SnapToNodeOption.Location = New System.Drawing.Point(10, 43)
        Me.cb_DrawGeneral_SnapToNodeOption.Name = "cb_DrawGeneral_SnapToNodeOption"
        Me.cb_DrawGeneral_SnapToNodeOption.Text = "Snap to node"
        'tb_DrawGeneral_SnapSize
        Me.tb_DrawGeneral_SnapSize.Location = New System.Drawing.Point(190, 66)
        Me.tb_DrawGeneral_SnapSize.Size = New System.Drawing.Size(70, 20)
        Me.tb_DrawGeneral_SnapSize.Name = "tb_DrawGeneral_SnapSize"
        'label4
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(10, 69)
        Me.label4.Name = "label4"
        Me.label4.Text = "Snap size"
        'groupBox22
        Me.groupBox22.Controls.Add(Me.cb_Program_ShowInfoPanel)
        Me.groupBox22.Controls.Add(Me.cb_DrawGeneral_PanelShowNodeProperties)
        Me.groupBox22.Controls.Add(Me.cb_DrawGeneral_PanelShowElementProperties)
        Me.groupBox22.Location = New System.Drawing.Point(6, 214)
        Me.groupBox22.Size = New System.Drawing.Size(290, 95)
        Me.groupBox22.Name = "groupBox22"
        Me.groupBox22.Text = "Info panel"
        Me.groupBox22.TabStop = False
        'cb_Program_ShowInfoPanel
        Me.cb_Program_ShowInfoPanel.AutoSize = True
        Me.cb_Program_ShowInfoPanel.Location = New System.Drawing.Point(10, 20)
        Me.cb_Program_ShowInfoPanel.Name = "cb_Program_ShowInfoPanel"
        Me.cb_Program_ShowInfoPanel.Text = "Show the info panel"
        'cb_DrawGeneral_PanelShowNodeProperties
        Me.cb_DrawGeneral_PanelShowNodeProperties.AutoSize = True
        Me.cb_DrawGeneral_PanelShowNodeProperties.Location = New System.Drawing.Point(10, 43)
        Me.cb_DrawGeneral_PanelShowNodeProperties.Name = "cb_DrawGeneral_PanelShowNodeProperties"
        Me.cb_DrawGeneral_PanelShowNodeProperties.Text = "Show node properties"
        'cb_DrawGeneral_PanelShowElementProperties
        Me.cb_DrawGeneral_PanelShowElementProperties.AutoSize = True
        Me.cb_DrawGeneral_PanelShowElementProperties.Location = New System.Drawing.Point(10, 66)
        Me.cb_DrawGeneral_PanelShowElementProperties.Name = "cb_DrawGeneral_PanelShowElementProperties"
        Me.cb_DrawGeneral_PanelShowElementProperties.Text = "Show element properties"
        'groupBox21
        Me.groupBox21.Controls.Add(Me.cb_DrawGeneral_ShowTruss2DIcon)
        Me.groupBox21.Controls.Add(Me.cb_Program_AllowToCheckForUpdates)
        Me.groupBox21.Location = New System.Drawing.Point(6, 315)
        Me.groupBox21.Size = New System.Drawing.Size(290, 72)
        Me.groupBox21.Name = "groupBox21"
        Me.groupBox21.Text = "Program"
        Me.groupBox21.TabStop = False
        'cb_DrawGeneral_ShowTruss2DIcon
        Me.cb_DrawGeneral_ShowTruss2DIcon.AutoSize = True
        Me.cb_DrawGeneral_ShowTruss2DIcon.Location = New System.Drawing.Point(10, 20)
        Me.cb_DrawGeneral_ShowTruss2DIcon.Name = "cb_DrawGeneral_ShowTruss2DIcon"
        Me.cb_DrawGeneral_ShowTruss2DIcon.Text = "Show the program icon"
        'cb_Program_AllowToCheckForUpdates
        Me.cb_Program_AllowToCheckForUpdates.AutoSize = True
        Me.cb_Program_AllowToCheckForUpdates.Location = New System.Drawing.Point(10, 43)
        Me.cb_Program_AllowToCheckForUpdates.Name = "cb_Program_AllowToCheckForUpdates"
        Me.cb_Program_AllowToCheckForUpdates.Text = "Check for updates"
        'button8
        Me.button8.Location = New System.Drawing.Point(6, 393)
        Me.button8.Size = New System.Drawing.Size(92, 25)
        Me.button8.Name = "button8"
        Me.button8.Text = "Restore defaults"
        Me.button8.UseVisualStyleBackColor = True
        'tabPage2
        Me.tabPage2.Controls.Add(Me.groupBox3)
        Me.tabPage2.Controls.Add(Me.groupBox4)
        Me.tabPage2.Controls.Add(Me.groupBox5)
        Me.tabPage2.Controls.Add(Me.groupBox6)
        Me.tabPage2.Controls.Add(Me.button9)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Text = "Model"
        Me.tabPage2.AutoScroll = True
        Me.tabPage2.UseVisualStyleBackColor = True
        'groupBox3
        Me.groupBox3.Controls.Add(Me.cb_DrawModel_NodShowNodes)
        Me.groupBox3.Controls.Add(Me.cb_DrawModel_NodShowNum)
        Me.groupBox3.Controls.Add(Me.cb_DrawModel_NodABCNumbering)
        Me.groupBox3.Controls.Add(Me.cb_DrawModel_NodShowConstraints)
        Me.groupBox3.Controls.Add(Me.cb_DrawModel_NodShowXCoord)
        Me.groupBox3.Controls.Add(Me.cb_DrawModel_NodShowYCoord)
        Me.groupBox3.Controls.Add(Me.cb_DrawModel_NodShowSprings)
        Me.groupBox3.Controls.Add(Me.cb_DrawModel_NodShowSpringValues)
        Me.groupBox3.Location = New System.Drawing.Point(6, 6)
        Me.groupBox3.Size = New System.Drawing.Size(290, 210)
        Me.groupBox3.Name = "groupBox3"
        Me.groupBox3.Text = "Nodes"
        Me.groupBox3.TabStop = False
        'cb_DrawModel_NodShowNodes
        Me.cb_DrawModel_NodShowNodes.AutoSize = True
        Me.cb_DrawModel_NodShowNodes.Location = New System.Drawing.Point(10, 20)
        Me.cb_DrawModel_NodShowNodes.Name = "cb_DrawModel_NodShowNodes"
        Me.cb_DrawModel_NodShowNodes.Text = "Show nodes"
        'cb_DrawModel_NodShowNum
        Me.cb_DrawModel_NodShowNum.AutoSize = True
        Me.cb_DrawModel_NodShowNum.Location = New System.Drawing.Point(10, 43)
        Me.cb_DrawModel_NodShowNum.Name = "cb_DrawModel_NodShowNum"
        Me.cb_DrawModel_NodShowNum.Text = "Show numbers"
        'cb_DrawModel_NodABCNumbering
        Me.cb_DrawModel_NodABCNumbering.AutoSize = True
        Me.cb_DrawModel_NodABCNumbering.Location = New System.Drawing.Point(10, 66)
        Me.cb_DrawModel_NodABCNumbering.Name = "cb_DrawModel_NodABCNumbering"
        Me.cb_DrawModel_NodABCNumbering.Text = "Letters instead of numbers"
        'cb_DrawModel_NodShowConstraints
        Me.cb_DrawModel_NodShowConstraints.AutoSize = True
        Me.cb_DrawModel_NodShowConstraints.Location = New System.Drawing.Point(10, 89)
        Me.cb_DrawModel_NodShowConstraints.Name = "cb_DrawModel_NodShowConstraints"
        Me.cb_DrawModel_NodShowConstraints.Text = "Show constraints"
        'cb_DrawModel_NodShowXCoord
        Me.cb_DrawModel_NodShowXCoord.AutoSize = True
        Me.cb_DrawModel_NodShowXCoord.Location = New System.Drawing.Point(10, 112)
        Me.cb_DrawModel_NodShowXCoord.Name = "cb_DrawModel_NodShowXCoord"
        Me.cb_DrawModel_NodShowXCoord.Text = "Show X coordinate"
        'cb_DrawModel_NodShowYCoord
        Me.cb_DrawModel_NodShowYCoord.AutoSize = True
        Me.cb_DrawModel_NodShowYCoord.Location = New System.Drawing.Point(10, 135)
        Me.cb_DrawModel_NodShowYCoord.Name = "cb_DrawModel_NodShowYCoord"
        Me.cb_DrawModel_NodShowYCoord.Text = "Show Y coordinate"
        'cb_DrawModel_NodShowSprings
        Me.cb_DrawModel_NodShowSprings.AutoSize = True
        Me.cb_DrawModel_NodShowSprings.Location = New System.Drawing.Point(10, 158)
        Me.cb_DrawModel_NodShowSprings.Name = "cb_DrawModel_NodShowSprings"
        Me.cb_DrawModel_NodShowSprings.Text = "Show springs"
        'cb_DrawModel_NodShowSpringValues
        Me.cb_DrawModel_NodShowSpringValues.AutoSize = True
        Me.cb_DrawModel_NodShowSpringValues.Location = New System.Drawing.Point(10, 181)
        Me.cb_DrawModel_NodShowSpringValues.Name = "cb_DrawModel_NodShowSpringValues"
        Me.cb_DrawModel_NodShowSpringValues.Text = "Show spring values"
        'groupBox4
        Me.groupBox4.Controls.Add(Me.cb_DrawModel_EleShowLines)
        Me.groupBox4.Controls.Add(Me.cb_DrawModel_EleShowNum)
        Me.groupBox4.Controls.Add(Me.cb_DrawModel_EleABCNumbering)
        Me.groupBox4.Controls.Add(Me.cb_DrawModel_EleShowOrientation)
        Me.groupBox4.Controls.Add(Me.cb_DrawModel_EleShowMaterials)
        Me.groupBox4.Controls.Add(Me.cb_DrawModel_EleShowSections)
        Me.groupBox4.Controls.Add(Me.cb_DrawModel_EleShowLengths)
        Me.groupBox4.Controls.Add(Me.cb_DrawModel_EleShowAngles)
        Me.groupBox4.Controls.Add(Me.nud_DrawModel_EleWidth)
        Me.groupBox4.Controls.Add(Me.label43)
        Me.groupBox4.Location = New System.Drawing.Point(6, 222)
        Me.groupBox4.Size = New System.Drawing.Size(290, 236)
        Me.groupBox4.Name = "groupBox4"
        Me.groupBox4.Text = "Elements"
        Me.groupBox4.TabStop = False
        'cb_DrawModel_EleShowLines
        Me.cb_DrawModel_EleShowLines.AutoSize = True
        Me.cb_DrawModel_EleShowLines.Location = New System.Drawing.Point(10, 20)
        Me.cb_DrawModel_EleShowLines.Name = "cb_DrawModel_EleShowLines"
        Me.cb_DrawModel_EleShowLines.Text = "Show lines"
        'cb_DrawModel_EleShowNum
        Me.cb_DrawModel_EleShowNum.AutoSize = True
        Me.cb_DrawModel_EleShowNum.Location = New System.Drawing.Point(10, 43)
        Me.cb_DrawModel_EleShowNum.Name = "cb_DrawModel_EleShowNum"
        Me.cb_DrawModel_EleShowNum.Text = "Show numbers"
        'cb_DrawModel_EleABCNumbering
        Me.cb_DrawModel_EleABCNumbering.AutoSize = True
        Me.cb_DrawModel_EleABCNumbering.Location = New System.Drawing.Point(10, 66)
        Me.cb_DrawModel_EleABCNumbering.Name = "cb_DrawModel_EleABCNumbering"
        Me.cb_DrawModel_EleABCNumbering.Text = "Letters instead of numbers"
        'cb_DrawModel_EleShowOrientation
        Me.cb_DrawModel_EleShowOrientation.AutoSize = True
        Me.cb_DrawModel_EleShowOrientation.Location = New System.Drawing.Point(10, 89)
        Me.cb_DrawModel_EleShowOrientation.Name = "cb_DrawModel_EleShowOrientation"
        Me.cb_DrawModel_EleShowOrientation.Text = "Show orientation"
        'cb_DrawModel_EleShowMaterials
        Me.cb_DrawModel_EleShowMaterials.AutoSize = True
        Me.cb_DrawModel_EleShowMaterials.Location = New System.Drawing.Point(10, 112)
        Me.cb_DrawModel_EleShowMaterials.Name = "cb_DrawModel_EleShowMaterials"
        Me.cb_DrawModel_EleShowMaterials.Text = "Show materials"
        'cb_DrawModel_EleShowSections
        Me.cb_DrawModel_EleShowSections.AutoSize = True
        Me.cb_DrawModel_EleShowSections.Location = New System.Drawing.Point(10, 135)
        Me.cb_DrawModel_EleShowSections.Name = "cb_DrawModel_EleShowSections"
        Me.cb_DrawModel_EleShowSections.Text = "Show sections"
        'cb_DrawModel_EleShowLengths
        Me.cb_DrawModel_EleShowLengths.AutoSize = True
        Me.cb_DrawModel_EleShowLengths.Location = New System.Drawing.Point(10, 158)
        Me.cb_DrawModel_EleShowLengths.Name = "cb_DrawModel_EleShowLengths"
        Me.cb_DrawModel_EleShowLengths.Text = "Show lengths"
        'cb_DrawModel_EleShowAngles
        Me.cb_DrawModel_EleShowAngles.AutoSize = True
        Me.cb_DrawModel_EleShowAngles.Location = New System.Drawing.Point(10, 181)
        Me.cb_DrawModel_EleShowAngles.Name = "cb_DrawModel_EleShowAngles"
        Me.cb_DrawModel_EleShowAngles.Text = "Show angles"
        'nud_DrawModel_EleWidth
        Me.nud_DrawModel_EleWidth.Location = New System.Drawing.Point(190, 204)
        Me.nud_DrawModel_EleWidth.Size = New System.Drawing.Size(70, 20)
        Me.nud_DrawModel_EleWidth.Name = "nud_DrawModel_EleWidth"
        Me.nud_DrawModel_EleWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_DrawModel_EleWidth.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nud_DrawModel_EleWidth.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_DrawModel_EleWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'label43
        Me.label43.AutoSize = True
        Me.label43.Location = New System.Drawing.Point(10, 207)
        Me.label43.Name = "label43"
        Me.label43.Text = "Line width"
        'groupBox5
        Me.groupBox5.Controls.Add(Me.cb_DrawModel_LoadsShowNodal)
        Me.groupBox5.Controls.Add(Me.cb_DrawModel_LoadsShowNodalValues)
        Me.groupBox5.Controls.Add(Me.cb_DrawModel_LoadsShowElemental)
        Me.groupBox5.Controls.Add(Me.cb_DrawModel_LoadsShowElementalValues)
        Me.groupBox5.Controls.Add(Me.cb_DrawModel_AccelShowVectors)
        Me.groupBox5.Controls.Add(Me.cb_DrawModel_AccelShowValues)
        Me.groupBox5.Controls.Add(Me.cb_DrawModel_ShowUnitsOnDrawing)
        Me.groupBox5.Location = New System.Drawing.Point(6, 464)
        Me.groupBox5.Size = New System.Drawing.Size(290, 187)
        Me.groupBox5.Name = "groupBox5"
        Me.groupBox5.Text = "Loads"
        Me.groupBox5.TabStop = False
        'cb_DrawModel_LoadsShowNodal
        Me.cb_DrawModel_LoadsShowNodal.AutoSize = True
        Me.cb_DrawModel_LoadsShowNodal.Location = New System.Drawing.Point(10, 20)
        Me.cb_DrawModel_LoadsShowNodal.Name = "cb_DrawModel_LoadsShowNodal"
        Me.cb_DrawModel_LoadsShowNodal.Text = "Show nodal loads"
        'cb_DrawModel_LoadsShowNodalValues
        Me.cb_DrawModel_LoadsShowNodalValues.AutoSize = True
        Me.cb_DrawModel_LoadsShowNodalValues.Location = New System.Drawing.Point(10, 43)
        Me.cb_DrawModel_LoadsShowNodalValues.Name = "cb_DrawModel_LoadsShowNodalValues"
        Me.cb_DrawModel_LoadsShowNodalValues.Text = "Show nodal load values"
        'cb_DrawModel_LoadsShowElemental
        Me.cb_DrawModel_LoadsShowElemental.AutoSize = True
        Me.cb_DrawModel_LoadsShowElemental.Location = New System.Drawing.Point(10, 66)
        Me.cb_DrawModel_LoadsShowElemental.Name = "cb_DrawModel_LoadsShowElemental"
        Me.cb_DrawModel_LoadsShowElemental.Text = "Show member loads"
        'cb_DrawModel_LoadsShowElementalValues
        Me.cb_DrawModel_LoadsShowElementalValues.AutoSize = True
        Me.cb_DrawModel_LoadsShowElementalValues.Location = New System.Drawing.Point(10, 89)
        Me.cb_DrawModel_LoadsShowElementalValues.Name = "cb_DrawModel_LoadsShowElementalValues"
        Me.cb_DrawModel_LoadsShowElementalValues.Text = "Show member load values"
        'cb_DrawModel_AccelShowVectors
        Me.cb_DrawModel_AccelShowVectors.AutoSize = True
        Me.cb_DrawModel_AccelShowVectors.Location = New System.Drawing.Point(10, 112)
        Me.cb_DrawModel_AccelShowVectors.Name = "cb_DrawModel_AccelShowVectors"
        Me.cb_DrawModel_AccelShowVectors.Text = "Show acceleration vectors"
        'cb_DrawModel_AccelShowValues
        Me.cb_DrawModel_AccelShowValues.AutoSize = True
        Me.cb_DrawModel_AccelShowValues.Location = New System.Drawing.Point(10, 135)
        Me.cb_DrawModel_AccelShowValues.Name = "cb_DrawModel_AccelShowValues"
        Me.cb_DrawModel_AccelShowValues.Text = "Show acceleration values"
        'cb_DrawModel_ShowUnitsOnDrawing
        Me.cb_DrawModel_ShowUnitsOnDrawing.AutoSize = True
        Me.cb_DrawModel_ShowUnitsOnDrawing.Location = New System.Drawing.Point(10, 158)
        Me.cb_DrawModel_ShowUnitsOnDrawing.Name = "cb_DrawModel_ShowUnitsOnDrawing"
        Me.cb_DrawModel_ShowUnitsOnDrawing.Text = "Show units on the drawing"
        'groupBox6
        Me.groupBox6.Controls.Add(Me.cb_DrawModel_LoadsResultantForces)
        Me.groupBox6.Controls.Add(Me.rb_DrawModel_LoadsComponents)
        Me.groupBox6.Location = New System.Drawing.Point(6, 657)
        Me.groupBox6.Size = New System.Drawing.Size(290, 72)
        Me.groupBox6.Name = "groupBox6"
        Me.groupBox6.Text = "Nodal loads as"
        Me.groupBox6.TabStop = False
        'cb_DrawModel_LoadsResultantForces
        Me.cb_DrawModel_LoadsResultantForces.AutoSize = True
        Me.cb_DrawModel_LoadsResultantForces.Location = New System.Drawing.Point(10, 20)
        Me.cb_DrawModel_LoadsResultantForces.Name = "cb_DrawModel_LoadsResultantForces"
        Me.cb_DrawModel_LoadsResultantForces.Text = "Resultant forces"
        'rb_DrawModel_LoadsComponents
        Me.rb_DrawModel_LoadsComponents.AutoSize = True
        Me.rb_DrawModel_LoadsComponents.Location = New System.Drawing.Point(10, 43)
        Me.rb_DrawModel_LoadsComponents.Name = "rb_DrawModel_LoadsComponents"
        Me.rb_DrawModel_LoadsComponents.Text = "Components"
        'button9
        Me.button9.Location = New System.Drawing.Point(6, 735)
        Me.button9.Size = New System.Drawing.Size(92, 25)
        Me.button9.Name = "button9"
        Me.button9.Text = "Restore defaults"
        Me.button9.UseVisualStyleBackColor = True
        'tabPage3
        Me.tabPage3.Controls.Add(Me.groupBox8)
        Me.tabPage3.Controls.Add(Me.groupBox7)
        Me.tabPage3.Controls.Add(Me.groupBox19)
        Me.tabPage3.Controls.Add(Me.button12)
        Me.tabPage3.Name = "tabPage3"
        Me.tabPage3.Text = "Diagrams"
        Me.tabPage3.AutoScroll = True
        Me.tabPage3.UseVisualStyleBackColor = True
        'groupBox8
        Me.groupBox8.Controls.Add(Me.cb_DrawDiagrams_ShowNodalValues)
        Me.groupBox8.Controls.Add(Me.cb_DrawDiagrams_ShowIntermediateValues)
        Me.groupBox8.Controls.Add(Me.cb_DrawDiagrams_ShowIntermediateLines)
        Me.groupBox8.Controls.Add(Me.cb_DrawDiagrams_ShowFill)
        Me.groupBox8.Location = New System.Drawing.Point(6, 6)
        Me.groupBox8.Size = New System.Drawing.Size(290, 118)
        Me.groupBox8.Name = "groupBox8"
        Me.groupBox8.Text = "Diagrams"
        Me.groupBox8.TabStop = False
        'cb_DrawDiagrams_ShowNodalValues
        Me.cb_DrawDiagrams_ShowNodalValues.AutoSize = True
        Me.cb_DrawDiagrams_ShowNodalValues.Location = New System.Drawing.Point(10, 20)
        Me.cb_DrawDiagrams_ShowNodalValues.Name = "cb_DrawDiagrams_ShowNodalValues"
        Me.cb_DrawDiagrams_ShowNodalValues.Text = "Show nodal values"
        'cb_DrawDiagrams_ShowIntermediateValues
        Me.cb_DrawDiagrams_ShowIntermediateValues.AutoSize = True
        Me.cb_DrawDiagrams_ShowIntermediateValues.Location = New System.Drawing.Point(10, 43)
        Me.cb_DrawDiagrams_ShowIntermediateValues.Name = "cb_DrawDiagrams_ShowIntermediateValues"
        Me.cb_DrawDiagrams_ShowIntermediateValues.Text = "Show intermediate values"
        'cb_DrawDiagrams_ShowIntermediateLines
        Me.cb_DrawDiagrams_ShowIntermediateLines.AutoSize = True
        Me.cb_DrawDiagrams_ShowIntermediateLines.Location = New System.Drawing.Point(10, 66)
        Me.cb_DrawDiagrams_ShowIntermediateLines.Name = "cb_DrawDiagrams_ShowIntermediateLines"
        Me.cb_DrawDiagrams_ShowIntermediateLines.Text = "Show intermediate lines"
        'cb_DrawDiagrams_ShowFill
        Me.cb_DrawDiagrams_ShowFill.AutoSize = True
        Me.cb_DrawDiagrams_ShowFill.Location = New System.Drawing.Point(10, 89)
        Me.cb_DrawDiagrams_ShowFill.Name = "cb_DrawDiagrams_ShowFill"
        Me.cb_DrawDiagrams_ShowFill.Text = "Fill"
        'groupBox7
        Me.groupBox7.Controls.Add(Me.rb_DrawDiagrams_Shear_Bending_Axial)
        Me.groupBox7.Controls.Add(Me.rb_DrawDiagrams_Shear_Bending_Combined)
        Me.groupBox7.Controls.Add(Me.pictureBoxDiagramSign)
        Me.groupBox7.Location = New System.Drawing.Point(6, 130)
        Me.groupBox7.Size = New System.Drawing.Size(290, 72)
        Me.groupBox7.Name = "groupBox7"
        Me.groupBox7.Text = "Positive direction"
        Me.groupBox7.TabStop = False
        'rb_DrawDiagrams_Shear_Bending_Axial
        Me.rb_DrawDiagrams_Shear_Bending_Axial.AutoSize = True
        Me.rb_DrawDiagrams_Shear_Bending_Axial.Location = New System.Drawing.Point(10, 20)
        Me.rb_DrawDiagrams_Shear_Bending_Axial.Name = "rb_DrawDiagrams_Shear_Bending_Axial"
        Me.rb_DrawDiagrams_Shear_Bending_Axial.Text = "Bottom fiber"
        'rb_DrawDiagrams_Shear_Bending_Combined
        Me.rb_DrawDiagrams_Shear_Bending_Combined.AutoSize = True
        Me.rb_DrawDiagrams_Shear_Bending_Combined.Location = New System.Drawing.Point(10, 43)
        Me.rb_DrawDiagrams_Shear_Bending_Combined.Name = "rb_DrawDiagrams_Shear_Bending_Combined"
        Me.rb_DrawDiagrams_Shear_Bending_Combined.Text = "Top fiber"
        'pictureBoxDiagramSign
        Me.pictureBoxDiagramSign.Location = New System.Drawing.Point(150, 16)
        Me.pictureBoxDiagramSign.Size = New System.Drawing.Size(120, 44)
        Me.pictureBoxDiagramSign.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBoxDiagramSign.Name = "pictureBoxDiagramSign"
        Me.pictureBoxDiagramSign.TabStop = False
        'groupBox19
        Me.groupBox19.Controls.Add(Me.cb_ColorPlots_PlotOnDeformed)
        Me.groupBox19.Controls.Add(Me.cb_ColorPlots_PlotDrawValues)
        Me.groupBox19.Controls.Add(Me.nud_ColorPlots_LineWidth)
        Me.groupBox19.Controls.Add(Me.label44)
        Me.groupBox19.Location = New System.Drawing.Point(6, 208)
        Me.groupBox19.Size = New System.Drawing.Size(290, 98)
        Me.groupBox19.Name = "groupBox19"
        Me.groupBox19.Text = "Colour plots"
        Me.groupBox19.TabStop = False
        'cb_ColorPlots_PlotOnDeformed
        Me.cb_ColorPlots_PlotOnDeformed.AutoSize = True
        Me.cb_ColorPlots_PlotOnDeformed.Location = New System.Drawing.Point(10, 20)
        Me.cb_ColorPlots_PlotOnDeformed.Name = "cb_ColorPlots_PlotOnDeformed"
        Me.cb_ColorPlots_PlotOnDeformed.Text = "Plot on the deformed shape"
        'cb_ColorPlots_PlotDrawValues
        Me.cb_ColorPlots_PlotDrawValues.AutoSize = True
        Me.cb_ColorPlots_PlotDrawValues.Location = New System.Drawing.Point(10, 43)
        Me.cb_ColorPlots_PlotDrawValues.Name = "cb_ColorPlots_PlotDrawValues"
        Me.cb_ColorPlots_PlotDrawValues.Text = "Draw values"
        'nud_ColorPlots_LineWidth
        Me.nud_ColorPlots_LineWidth.Location = New System.Drawing.Point(190, 66)
        Me.nud_ColorPlots_LineWidth.Size = New System.Drawing.Size(70, 20)
        Me.nud_ColorPlots_LineWidth.Name = "nud_ColorPlots_LineWidth"
        Me.nud_ColorPlots_LineWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_ColorPlots_LineWidth.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nud_ColorPlots_LineWidth.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_ColorPlots_LineWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'label44
        Me.label44.AutoSize = True
        Me.label44.Location = New System.Drawing.Point(10, 69)
        Me.label44.Name = "label44"
        Me.label44.Text = "Line width"
        'button12
        Me.button12.Location = New System.Drawing.Point(6, 312)
        Me.button12.Size = New System.Drawing.Size(92, 25)
        Me.button12.Name = "button12"
        Me.button12.Text = "Restore defaults"
        Me.button12.UseVisualStyleBackColor = True
        'tabPage4
        Me.tabPage4.Controls.Add(Me.groupBox9)
        Me.tabPage4.Controls.Add(Me.GroupBox10)
        Me.tabPage4.Controls.Add(Me.GroupBox11)
        Me.tabPage4.Controls.Add(Me.groupBox16)
        Me.tabPage4.Controls.Add(Me.groupBox17)
        Me.tabPage4.Controls.Add(Me.button13)
        Me.tabPage4.Controls.Add(Me.button14)
        Me.tabPage4.Name = "tabPage4"
        Me.tabPage4.Text = "Colours"
        Me.tabPage4.AutoScroll = True
        Me.tabPage4.UseVisualStyleBackColor = True
        'groupBox9
        Me.groupBox9.Controls.Add(Me.pictureBoxColorsGeneralAxes)
        Me.groupBox9.Controls.Add(Me.Label5)
        Me.groupBox9.Controls.Add(Me.pictureBoxColorsGeneralBackground)
        Me.groupBox9.Controls.Add(Me.Label6)
        Me.groupBox9.Controls.Add(Me.pictureBoxColorsGeneralGrid)
        Me.groupBox9.Controls.Add(Me.Label7)
        Me.groupBox9.Location = New System.Drawing.Point(6, 6)
        Me.groupBox9.Size = New System.Drawing.Size(290, 95)
        Me.groupBox9.Name = "groupBox9"
        Me.groupBox9.Text = "General"
        Me.groupBox9.TabStop = False
        'pictureBoxColorsGeneralAxes
        Me.pictureBoxColorsGeneralAxes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsGeneralAxes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsGeneralAxes.Location = New System.Drawing.Point(10, 20)
        Me.pictureBoxColorsGeneralAxes.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsGeneralAxes.Name = "pictureBoxColorsGeneralAxes"
        Me.pictureBoxColorsGeneralAxes.TabStop = False
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(60, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Axes"
        'pictureBoxColorsGeneralBackground
        Me.pictureBoxColorsGeneralBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsGeneralBackground.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsGeneralBackground.Location = New System.Drawing.Point(10, 43)
        Me.pictureBoxColorsGeneralBackground.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsGeneralBackground.Name = "pictureBoxColorsGeneralBackground"
        Me.pictureBoxColorsGeneralBackground.TabStop = False
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(60, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Background"
        'pictureBoxColorsGeneralGrid
        Me.pictureBoxColorsGeneralGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsGeneralGrid.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsGeneralGrid.Location = New System.Drawing.Point(10, 66)
        Me.pictureBoxColorsGeneralGrid.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsGeneralGrid.Name = "pictureBoxColorsGeneralGrid"
        Me.pictureBoxColorsGeneralGrid.TabStop = False
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(60, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Grid"
        'GroupBox10
        Me.GroupBox10.Controls.Add(Me.pictureBoxColorsModelNodes)
        Me.GroupBox10.Controls.Add(Me.Label8)
        Me.GroupBox10.Controls.Add(Me.pictureBoxColorsModelLines)
        Me.GroupBox10.Controls.Add(Me.Label9)
        Me.GroupBox10.Controls.Add(Me.pictureBoxColorsModelNodalLoads)
        Me.GroupBox10.Controls.Add(Me.Label10)
        Me.GroupBox10.Controls.Add(Me.pictureBoxColorsModelElementalLoads)
        Me.GroupBox10.Controls.Add(Me.Label11)
        Me.GroupBox10.Controls.Add(Me.pictureBoxColorsModelAcceleration)
        Me.GroupBox10.Controls.Add(Me.Label12)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 107)
        Me.GroupBox10.Size = New System.Drawing.Size(290, 141)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Text = "Model"
        Me.GroupBox10.TabStop = False
        'pictureBoxColorsModelNodes
        Me.pictureBoxColorsModelNodes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsModelNodes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsModelNodes.Location = New System.Drawing.Point(10, 20)
        Me.pictureBoxColorsModelNodes.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsModelNodes.Name = "pictureBoxColorsModelNodes"
        Me.pictureBoxColorsModelNodes.TabStop = False
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(60, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Nodes"
        'pictureBoxColorsModelLines
        Me.pictureBoxColorsModelLines.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsModelLines.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsModelLines.Location = New System.Drawing.Point(10, 43)
        Me.pictureBoxColorsModelLines.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsModelLines.Name = "pictureBoxColorsModelLines"
        Me.pictureBoxColorsModelLines.TabStop = False
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(60, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Elements"
        'pictureBoxColorsModelNodalLoads
        Me.pictureBoxColorsModelNodalLoads.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsModelNodalLoads.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsModelNodalLoads.Location = New System.Drawing.Point(10, 66)
        Me.pictureBoxColorsModelNodalLoads.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsModelNodalLoads.Name = "pictureBoxColorsModelNodalLoads"
        Me.pictureBoxColorsModelNodalLoads.TabStop = False
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(60, 68)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Nodal loads"
        'pictureBoxColorsModelElementalLoads
        Me.pictureBoxColorsModelElementalLoads.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsModelElementalLoads.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsModelElementalLoads.Location = New System.Drawing.Point(10, 89)
        Me.pictureBoxColorsModelElementalLoads.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsModelElementalLoads.Name = "pictureBoxColorsModelElementalLoads"
        Me.pictureBoxColorsModelElementalLoads.TabStop = False
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(60, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Member loads"
        'pictureBoxColorsModelAcceleration
        Me.pictureBoxColorsModelAcceleration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsModelAcceleration.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsModelAcceleration.Location = New System.Drawing.Point(10, 112)
        Me.pictureBoxColorsModelAcceleration.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsModelAcceleration.Name = "pictureBoxColorsModelAcceleration"
        Me.pictureBoxColorsModelAcceleration.TabStop = False
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(60, 114)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Acceleration"
        'GroupBox11
        Me.GroupBox11.Controls.Add(Me.pictureBoxColorsGUIActiveNode)
        Me.GroupBox11.Controls.Add(Me.Label13)
        Me.GroupBox11.Controls.Add(Me.pictureBoxColorsGUIActiveElement)
        Me.GroupBox11.Controls.Add(Me.Label14)
        Me.GroupBox11.Controls.Add(Me.pictureBoxColorsGUISelectRectangle)
        Me.GroupBox11.Controls.Add(Me.Label15)
        Me.GroupBox11.Controls.Add(Me.pictureBoxColorsGUIZoomWindow)
        Me.GroupBox11.Controls.Add(Me.Label16)
        Me.GroupBox11.Controls.Add(Me.pictureBoxColorsGUICursorValues)
        Me.GroupBox11.Controls.Add(Me.label31)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 254)
        Me.GroupBox11.Size = New System.Drawing.Size(290, 141)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Text = "Interface"
        Me.GroupBox11.TabStop = False
        'pictureBoxColorsGUIActiveNode
        Me.pictureBoxColorsGUIActiveNode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsGUIActiveNode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsGUIActiveNode.Location = New System.Drawing.Point(10, 20)
        Me.pictureBoxColorsGUIActiveNode.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsGUIActiveNode.Name = "pictureBoxColorsGUIActiveNode"
        Me.pictureBoxColorsGUIActiveNode.TabStop = False
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(60, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Active node"
        'pictureBoxColorsGUIActiveElement
        Me.pictureBoxColorsGUIActiveElement.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsGUIActiveElement.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsGUIActiveElement.Location = New System.Drawing.Point(10, 43)
        Me.pictureBoxColorsGUIActiveElement.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsGUIActiveElement.Name = "pictureBoxColorsGUIActiveElement"
        Me.pictureBoxColorsGUIActiveElement.TabStop = False
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(60, 45)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Active element"
        'pictureBoxColorsGUISelectRectangle
        Me.pictureBoxColorsGUISelectRectangle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsGUISelectRectangle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsGUISelectRectangle.Location = New System.Drawing.Point(10, 66)
        Me.pictureBoxColorsGUISelectRectangle.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsGUISelectRectangle.Name = "pictureBoxColorsGUISelectRectangle"
        Me.pictureBoxColorsGUISelectRectangle.TabStop = False
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(60, 68)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Snap rectangle"
        'pictureBoxColorsGUIZoomWindow
        Me.pictureBoxColorsGUIZoomWindow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsGUIZoomWindow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsGUIZoomWindow.Location = New System.Drawing.Point(10, 89)
        Me.pictureBoxColorsGUIZoomWindow.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsGUIZoomWindow.Name = "pictureBoxColorsGUIZoomWindow"
        Me.pictureBoxColorsGUIZoomWindow.TabStop = False
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(60, 91)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Zoom window"
        'pictureBoxColorsGUICursorValues
        Me.pictureBoxColorsGUICursorValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsGUICursorValues.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsGUICursorValues.Location = New System.Drawing.Point(10, 112)
        Me.pictureBoxColorsGUICursorValues.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsGUICursorValues.Name = "pictureBoxColorsGUICursorValues"
        Me.pictureBoxColorsGUICursorValues.TabStop = False
        'label31
        Me.label31.AutoSize = True
        Me.label31.Location = New System.Drawing.Point(60, 114)
        Me.label31.Name = "label31"
        Me.label31.Text = "Cursor values"
        'groupBox16
        Me.groupBox16.Controls.Add(Me.pictureBoxColorsDiagramsTension)
        Me.groupBox16.Controls.Add(Me.label32)
        Me.groupBox16.Controls.Add(Me.pictureBoxColorsDiagramsCompression)
        Me.groupBox16.Controls.Add(Me.label33)
        Me.groupBox16.Controls.Add(Me.pictureBoxColorsDiagramsZeroTension)
        Me.groupBox16.Controls.Add(Me.label34)
        Me.groupBox16.Controls.Add(Me.numericUpDownFillTransparency)
        Me.groupBox16.Controls.Add(Me.label38)
        Me.groupBox16.Location = New System.Drawing.Point(6, 401)
        Me.groupBox16.Size = New System.Drawing.Size(290, 121)
        Me.groupBox16.Name = "groupBox16"
        Me.groupBox16.Text = "Diagrams"
        Me.groupBox16.TabStop = False
        'pictureBoxColorsDiagramsTension
        Me.pictureBoxColorsDiagramsTension.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsDiagramsTension.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsDiagramsTension.Location = New System.Drawing.Point(10, 20)
        Me.pictureBoxColorsDiagramsTension.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsDiagramsTension.Name = "pictureBoxColorsDiagramsTension"
        Me.pictureBoxColorsDiagramsTension.TabStop = False
        'label32
        Me.label32.AutoSize = True
        Me.label32.Location = New System.Drawing.Point(60, 22)
        Me.label32.Name = "label32"
        Me.label32.Text = "Tension"
        'pictureBoxColorsDiagramsCompression
        Me.pictureBoxColorsDiagramsCompression.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsDiagramsCompression.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsDiagramsCompression.Location = New System.Drawing.Point(10, 43)
        Me.pictureBoxColorsDiagramsCompression.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsDiagramsCompression.Name = "pictureBoxColorsDiagramsCompression"
        Me.pictureBoxColorsDiagramsCompression.TabStop = False
        'label33
        Me.label33.AutoSize = True
        Me.label33.Location = New System.Drawing.Point(60, 45)
        Me.label33.Name = "label33"
        Me.label33.Text = "Compression"
        'pictureBoxColorsDiagramsZeroTension
        Me.pictureBoxColorsDiagramsZeroTension.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsDiagramsZeroTension.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsDiagramsZeroTension.Location = New System.Drawing.Point(10, 66)
        Me.pictureBoxColorsDiagramsZeroTension.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsDiagramsZeroTension.Name = "pictureBoxColorsDiagramsZeroTension"
        Me.pictureBoxColorsDiagramsZeroTension.TabStop = False
        'label34
        Me.label34.AutoSize = True
        Me.label34.Location = New System.Drawing.Point(60, 68)
        Me.label34.Name = "label34"
        Me.label34.Text = "Zero"
        'numericUpDownFillTransparency
        Me.numericUpDownFillTransparency.Location = New System.Drawing.Point(190, 89)
        Me.numericUpDownFillTransparency.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownFillTransparency.Name = "numericUpDownFillTransparency"
        Me.numericUpDownFillTransparency.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numericUpDownFillTransparency.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numericUpDownFillTransparency.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numericUpDownFillTransparency.Value = New Decimal(New Integer() {0, 0, 0, 0})
        'label38
        Me.label38.AutoSize = True
        Me.label38.Location = New System.Drawing.Point(10, 92)
        Me.label38.Name = "label38"
        Me.label38.Text = "Fill transparency"
        'groupBox17
        Me.groupBox17.Controls.Add(Me.pictureBoxColorsDeformedModel)
        Me.groupBox17.Controls.Add(Me.label35)
        Me.groupBox17.Controls.Add(Me.pictureBoxColorsFSupportReactions)
        Me.groupBox17.Controls.Add(Me.label36)
        Me.groupBox17.Controls.Add(Me.pictureBoxColorsFEquilibriumCalculations)
        Me.groupBox17.Controls.Add(Me.label37)
        Me.groupBox17.Location = New System.Drawing.Point(6, 528)
        Me.groupBox17.Size = New System.Drawing.Size(290, 95)
        Me.groupBox17.Name = "groupBox17"
        Me.groupBox17.Text = "Results"
        Me.groupBox17.TabStop = False
        'pictureBoxColorsDeformedModel
        Me.pictureBoxColorsDeformedModel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsDeformedModel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsDeformedModel.Location = New System.Drawing.Point(10, 20)
        Me.pictureBoxColorsDeformedModel.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsDeformedModel.Name = "pictureBoxColorsDeformedModel"
        Me.pictureBoxColorsDeformedModel.TabStop = False
        'label35
        Me.label35.AutoSize = True
        Me.label35.Location = New System.Drawing.Point(60, 22)
        Me.label35.Name = "label35"
        Me.label35.Text = "Deformed model"
        'pictureBoxColorsFSupportReactions
        Me.pictureBoxColorsFSupportReactions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsFSupportReactions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsFSupportReactions.Location = New System.Drawing.Point(10, 43)
        Me.pictureBoxColorsFSupportReactions.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsFSupportReactions.Name = "pictureBoxColorsFSupportReactions"
        Me.pictureBoxColorsFSupportReactions.TabStop = False
        'label36
        Me.label36.AutoSize = True
        Me.label36.Location = New System.Drawing.Point(60, 45)
        Me.label36.Name = "label36"
        Me.label36.Text = "Support reactions"
        'pictureBoxColorsFEquilibriumCalculations
        Me.pictureBoxColorsFEquilibriumCalculations.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxColorsFEquilibriumCalculations.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxColorsFEquilibriumCalculations.Location = New System.Drawing.Point(10, 66)
        Me.pictureBoxColorsFEquilibriumCalculations.Size = New System.Drawing.Size(40, 18)
        Me.pictureBoxColorsFEquilibriumCalculations.Name = "pictureBoxColorsFEquilibriumCalculations"
        Me.pictureBoxColorsFEquilibriumCalculations.TabStop = False
        'label37
        Me.label37.AutoSize = True
        Me.label37.Location = New System.Drawing.Point(60, 68)
        Me.label37.Name = "label37"
        Me.label37.Text = "Equilibrium"
        'button13
        Me.button13.Location = New System.Drawing.Point(6, 629)
        Me.button13.Size = New System.Drawing.Size(92, 25)
        Me.button13.Name = "button13"
        Me.button13.Text = "Restore defaults"
        Me.button13.UseVisualStyleBackColor = True
        'button14
        Me.button14.Location = New System.Drawing.Point(102, 629)
        Me.button14.Size = New System.Drawing.Size(92, 25)
        Me.button14.Name = "button14"
        Me.button14.Text = "Dark colours"
        Me.button14.UseVisualStyleBackColor = True
        'TabPage5
        Me.TabPage5.Controls.Add(Me.GroupBox12)
        Me.TabPage5.Controls.Add(Me.GroupBox13)
        Me.TabPage5.Controls.Add(Me.GroupBox14)
        Me.TabPage5.Controls.Add(Me.Button15)
        Me.TabPage5.Controls.Add(Me.Button16)
        Me.TabPage5.Controls.Add(Me.button17)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "Font sizes"
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.UseVisualStyleBackColor = True
        'GroupBox12
        Me.GroupBox12.Controls.Add(Me.numericUpDownPictureTitle)
        Me.GroupBox12.Controls.Add(Me.Label17)
        Me.GroupBox12.Controls.Add(Me.numericUpDownAxes)
        Me.GroupBox12.Controls.Add(Me.Label18)
        Me.GroupBox12.Controls.Add(Me.numericUpDownNodes)
        Me.GroupBox12.Controls.Add(Me.Label19)
        Me.GroupBox12.Controls.Add(Me.numericUpDownElements)
        Me.GroupBox12.Controls.Add(Me.Label20)
        Me.GroupBox12.Controls.Add(Me.numericUpDownNodalLoads)
        Me.GroupBox12.Controls.Add(Me.Label21)
        Me.GroupBox12.Controls.Add(Me.numericUpDownElementalLoads)
        Me.GroupBox12.Controls.Add(Me.Label22)
        Me.GroupBox12.Controls.Add(Me.numericUpDownAcceleration)
        Me.GroupBox12.Controls.Add(Me.label23)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox12.Size = New System.Drawing.Size(290, 208)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Text = "Model"
        Me.GroupBox12.TabStop = False
        'numericUpDownPictureTitle
        Me.numericUpDownPictureTitle.Location = New System.Drawing.Point(190, 20)
        Me.numericUpDownPictureTitle.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownPictureTitle.Name = TextDecoder.DecodeString(-1800208799)
        Me.numericUpDownPictureTitle.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownPictureTitle.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownPictureTitle.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownPictureTitle.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Title"
        'numericUpDownAxes
        Me.numericUpDownAxes.Location = New System.Drawing.Point(190, 46)
        Me.numericUpDownAxes.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownAxes.Name = "numericUpDownAxes"
        Me.numericUpDownAxes.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownAxes.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownAxes.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownAxes.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Axes"
        'numericUpDownNodes
        Me.numericUpDownNodes.Location = New System.Drawing.Point(190, 72)
        Me.numericUpDownNodes.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownNodes.Name = "numericUpDownNodes"
        Me.numericUpDownNodes.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownNodes.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownNodes.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownNodes.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 75)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Nodes"
        'numericUpDownElements
        Me.numericUpDownElements.Location = New System.Drawing.Point(190, 98)
        Me.numericUpDownElements.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownElements.Name = "numericUpDownElements"
        Me.numericUpDownElements.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownElements.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownElements.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownElements.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 101)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Elements"
        'numericUpDownNodalLoads
        Me.numericUpDownNodalLoads.Location = New System.Drawing.Point(190, 124)
        Me.numericUpDownNodalLoads.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownNodalLoads.Name = "numericUpDownNodalLoads"
        Me.numericUpDownNodalLoads.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownNodalLoads.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownNodalLoads.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownNodalLoads.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 127)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Nodal loads"
        'numericUpDownElementalLoads
        Me.numericUpDownElementalLoads.Location = New System.Drawing.Point(190, 150)
        Me.numericUpDownElementalLoads.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownElementalLoads.Name = "numericUpDownElementalLoads"
        Me.numericUpDownElementalLoads.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownElementalLoads.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownElementalLoads.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownElementalLoads.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 153)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Member loads"
        'numericUpDownAcceleration
        Me.numericUpDownAcceleration.Location = New System.Drawing.Point(190, 176)
        Me.numericUpDownAcceleration.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownAcceleration.Name = "numericUpDownAcceleration"
        Me.numericUpDownAcceleration.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownAcceleration.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownAcceleration.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownAcceleration.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'label23
        Me.label23.AutoSize = True
        Me.label23.Location = New System.Drawing.Point(10, 179)
        Me.label23.Name = "label23"
        Me.label23.Text = "Acceleration"
        'GroupBox13
        Me.GroupBox13.Controls.Add(Me.numericUpDownDiagramsNodalValues)
        Me.GroupBox13.Controls.Add(Me.label24)
        Me.GroupBox13.Controls.Add(Me.numericUpDownDiagramsIntermediateValues)
        Me.GroupBox13.Controls.Add(Me.label25)
        Me.GroupBox13.Controls.Add(Me.numericUpDownCursorPositions)
        Me.GroupBox13.Controls.Add(Me.label26)
        Me.GroupBox13.Controls.Add(Me.numericUpDownCursorValues)
        Me.GroupBox13.Controls.Add(Me.label27)
        Me.GroupBox13.Location = New System.Drawing.Point(6, 220)
        Me.GroupBox13.Size = New System.Drawing.Size(290, 130)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Text = "Diagrams"
        Me.GroupBox13.TabStop = False
        'numericUpDownDiagramsNodalValues
        Me.numericUpDownDiagramsNodalValues.Location = New System.Drawing.Point(190, 20)
        Me.numericUpDownDiagramsNodalValues.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownDiagramsNodalValues.Name = "numericUpDownDiagramsNodalValues"
        Me.numericUpDownDiagramsNodalValues.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownDiagramsNodalValues.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownDiagramsNodalValues.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownDiagramsNodalValues.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'label24
        Me.label24.AutoSize = True
        Me.label24.Location = New System.Drawing.Point(10, 23)
        Me.label24.Name = "label24"
        Me.label24.Text = "Nodal values"
        'numericUpDownDiagramsIntermediateValues
        Me.numericUpDownDiagramsIntermediateValues.Location = New System.Drawing.Point(190, 46)
        Me.numericUpDownDiagramsIntermediateValues.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownDiagramsIntermediateValues.Name = "numericUpDownDiagramsIntermediateValues"
        Me.numericUpDownDiagramsIntermediateValues.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownDiagramsIntermediateValues.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownDiagramsIntermediateValues.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownDiagramsIntermediateValues.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'label25
        Me.label25.AutoSize = True
        Me.label25.Location = New System.Drawing.Point(10, 49)
        Me.label25.Name = "label25"
        Me.label25.Text = "Intermediate values"
        'numericUpDownCursorPositions
        Me.numericUpDownCursorPositions.Location = New System.Drawing.Point(190, 72)
        Me.numericUpDownCursorPositions.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownCursorPositions.Name = "numericUpDownCursorPositions"
        Me.numericUpDownCursorPositions.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownCursorPositions.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownCursorPositions.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownCursorPositions.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'label26
        Me.label26.AutoSize = True
        Me.label26.Location = New System.Drawing.Point(10, 75)
        Me.label26.Name = "label26"
        Me.label26.Text = "Cursor positions"
        'numericUpDownCursorValues
        Me.numericUpDownCursorValues.Location = New System.Drawing.Point(190, 98)
        Me.numericUpDownCursorValues.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownCursorValues.Name = "numericUpDownCursorValues"
        Me.numericUpDownCursorValues.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownCursorValues.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownCursorValues.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownCursorValues.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'label27
        Me.label27.AutoSize = True
        Me.label27.Location = New System.Drawing.Point(10, 101)
        Me.label27.Name = "label27"
        Me.label27.Text = "Cursor values"
        'GroupBox14
        Me.GroupBox14.Controls.Add(Me.numericUpDownFSupportReactions)
        Me.GroupBox14.Controls.Add(Me.label28)
        Me.GroupBox14.Controls.Add(Me.numericUpDownElementEndForces)
        Me.GroupBox14.Controls.Add(Me.label29)
        Me.GroupBox14.Controls.Add(Me.numericUpDownFEquilibriumCalculations)
        Me.GroupBox14.Controls.Add(Me.label30)
        Me.GroupBox14.Controls.Add(Me.numericUpDownColorPlotsElemValues)
        Me.GroupBox14.Controls.Add(Me.label46)
        Me.GroupBox14.Controls.Add(Me.numericUpDownColorPlotsMinMaxValues)
        Me.GroupBox14.Controls.Add(Me.label47)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 356)
        Me.GroupBox14.Size = New System.Drawing.Size(290, 156)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Text = "Results"
        Me.GroupBox14.TabStop = False
        'numericUpDownFSupportReactions
        Me.numericUpDownFSupportReactions.Location = New System.Drawing.Point(190, 20)
        Me.numericUpDownFSupportReactions.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownFSupportReactions.Name = "numericUpDownFSupportReactions"
        Me.numericUpDownFSupportReactions.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownFSupportReactions.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownFSupportReactions.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownFSupportReactions.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'label28
        Me.label28.AutoSize = True
        Me.label28.Location = New System.Drawing.Point(10, 23)
        Me.label28.Name = "label28"
        Me.label28.Text = "Support reactions"
        'numericUpDownElementEndForces
        Me.numericUpDownElementEndForces.Location = New System.Drawing.Point(190, 46)
        Me.numericUpDownElementEndForces.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownElementEndForces.Name = "numericUpDownElementEndForces"
        Me.numericUpDownElementEndForces.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownElementEndForces.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownElementEndForces.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownElementEndForces.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'label29
        Me.label29.AutoSize = True
        Me.label29.Location = New System.Drawing.Point(10, 49)
        Me.label29.Name = "label29"
        Me.label29.Text = "Element end forces"
        'numericUpDownFEquilibriumCalculations
        Me.numericUpDownFEquilibriumCalculations.Location = New System.Drawing.Point(190, 72)
        Me.numericUpDownFEquilibriumCalculations.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownFEquilibriumCalculations.Name = "numericUpDownFEquilibriumCalculations"
        Me.numericUpDownFEquilibriumCalculations.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownFEquilibriumCalculations.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownFEquilibriumCalculations.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownFEquilibriumCalculations.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'label30
        Me.label30.AutoSize = True
        Me.label30.Location = New System.Drawing.Point(10, 75)
        Me.label30.Name = "label30"
        Me.label30.Text = "Equilibrium"
        'numericUpDownColorPlotsElemValues
        Me.numericUpDownColorPlotsElemValues.Location = New System.Drawing.Point(190, 98)
        Me.numericUpDownColorPlotsElemValues.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownColorPlotsElemValues.Name = "numericUpDownColorPlotsElemValues"
        Me.numericUpDownColorPlotsElemValues.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownColorPlotsElemValues.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownColorPlotsElemValues.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownColorPlotsElemValues.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'label46
        Me.label46.AutoSize = True
        Me.label46.Location = New System.Drawing.Point(10, 101)
        Me.label46.Name = "label46"
        Me.label46.Text = "Colour plot values"
        'numericUpDownColorPlotsMinMaxValues
        Me.numericUpDownColorPlotsMinMaxValues.Location = New System.Drawing.Point(190, 124)
        Me.numericUpDownColorPlotsMinMaxValues.Size = New System.Drawing.Size(70, 20)
        Me.numericUpDownColorPlotsMinMaxValues.Name = "numericUpDownColorPlotsMinMaxValues"
        Me.numericUpDownColorPlotsMinMaxValues.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numericUpDownColorPlotsMinMaxValues.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numericUpDownColorPlotsMinMaxValues.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownColorPlotsMinMaxValues.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'label47
        Me.label47.AutoSize = True
        Me.label47.Location = New System.Drawing.Point(10, 127)
        Me.label47.Name = "label47"
        Me.label47.Text = "Colour plot min/max"
        'Button15
        Me.Button15.Location = New System.Drawing.Point(6, 518)
        Me.Button15.Size = New System.Drawing.Size(92, 25)
        Me.Button15.Name = "Button15"
        Me.Button15.Text = "All up"
        Me.Button15.UseVisualStyleBackColor = True
        'Button16
        Me.Button16.Location = New System.Drawing.Point(102, 518)
        Me.Button16.Size = New System.Drawing.Size(92, 25)
        Me.Button16.Name = "Button16"
        Me.Button16.Text = "All down"
        Me.Button16.UseVisualStyleBackColor = True
        'button17
        Me.button17.Location = New System.Drawing.Point(198, 518)
        Me.button17.Size = New System.Drawing.Size(92, 25)
        Me.button17.Name = "button17"
        Me.button17.Text = "Restore defaults"
        Me.button17.UseVisualStyleBackColor = True
        'tabPage6
        Me.tabPage6.Controls.Add(Me.groupBox18)
        Me.tabPage6.Controls.Add(Me.groupBox15)
        Me.tabPage6.Controls.Add(Me.groupBox20)
        Me.tabPage6.Controls.Add(Me.button18)
        Me.tabPage6.Name = "tabPage6"
        Me.tabPage6.Text = "Results"
        Me.tabPage6.AutoScroll = True
        Me.tabPage6.UseVisualStyleBackColor = True
        'groupBox18
        Me.groupBox18.Controls.Add(Me.checkBoxResults_Screen_Displacements)
        Me.groupBox18.Controls.Add(Me.checkBoxResults_Screen_ConstrReactions)
        Me.groupBox18.Controls.Add(Me.checkBoxResults_Screen_ElemResults)
        Me.groupBox18.Controls.Add(Me.checkBoxResults_Screen_ElemChecks)
        Me.groupBox18.Controls.Add(Me.checkBoxResults_Screen_Model)
        Me.groupBox18.Controls.Add(Me.checkBoxResults_Report_D)
        Me.groupBox18.Controls.Add(Me.checkBoxResults_Report_FBD)
        Me.groupBox18.Controls.Add(Me.checkBoxResults_Screen_ForceDiagram)
        Me.groupBox18.Controls.Add(Me.checkBoxResults_Screen_StressDiagram)
        Me.groupBox18.Controls.Add(Me.checkBoxResults_Screen_StrainDiagram)
        Me.groupBox18.Controls.Add(Me.checkBoxResults_Screen_FcolorPlot)
        Me.groupBox18.Controls.Add(Me.checkBoxResults_Screen_SigmaColorPlot)
        Me.groupBox18.Controls.Add(Me.checkBoxResults_Screen_StrainColorPlot)
        Me.groupBox18.Location = New System.Drawing.Point(6, 6)
        Me.groupBox18.Size = New System.Drawing.Size(290, 325)
        Me.groupBox18.Name = "groupBox18"
        Me.groupBox18.Text = "Results and report"
        Me.groupBox18.TabStop = False
        'checkBoxResults_Screen_Displacements
        Me.checkBoxResults_Screen_Displacements.AutoSize = True
        Me.checkBoxResults_Screen_Displacements.Location = New System.Drawing.Point(10, 20)
        Me.checkBoxResults_Screen_Displacements.Name = "checkBoxResults_Screen_Displacements"
        Me.checkBoxResults_Screen_Displacements.Text = "Displacements"
        'checkBoxResults_Screen_ConstrReactions
        Me.checkBoxResults_Screen_ConstrReactions.AutoSize = True
        Me.checkBoxResults_Screen_ConstrReactions.Location = New System.Drawing.Point(10, 43)
        Me.checkBoxResults_Screen_ConstrReactions.Name = "checkBoxResults_Screen_ConstrReactions"
        Me.checkBoxResults_Screen_ConstrReactions.Text = "Support reactions"
        'checkBoxResults_Screen_ElemResults
        Me.checkBoxResults_Screen_ElemResults.AutoSize = True
        Me.checkBoxResults_Screen_ElemResults.Location = New System.Drawing.Point(10, 66)
        Me.checkBoxResults_Screen_ElemResults.Name = "checkBoxResults_Screen_ElemResults"
        Me.checkBoxResults_Screen_ElemResults.Text = "Element results"
        'checkBoxResults_Screen_ElemChecks
        Me.checkBoxResults_Screen_ElemChecks.AutoSize = True
        Me.checkBoxResults_Screen_ElemChecks.Location = New System.Drawing.Point(10, 89)
        Me.checkBoxResults_Screen_ElemChecks.Name = "checkBoxResults_Screen_ElemChecks"
        Me.checkBoxResults_Screen_ElemChecks.Text = "Element checks"
        'checkBoxResults_Screen_Model
        Me.checkBoxResults_Screen_Model.AutoSize = True
        Me.checkBoxResults_Screen_Model.Location = New System.Drawing.Point(10, 112)
        Me.checkBoxResults_Screen_Model.Name = "checkBoxResults_Screen_Model"
        Me.checkBoxResults_Screen_Model.Text = "Model"
        'checkBoxResults_Report_D
        Me.checkBoxResults_Report_D.AutoSize = True
        Me.checkBoxResults_Report_D.Location = New System.Drawing.Point(10, 135)
        Me.checkBoxResults_Report_D.Name = "checkBoxResults_Report_D"
        Me.checkBoxResults_Report_D.Text = "Deformed shape"
        'checkBoxResults_Report_FBD
        Me.checkBoxResults_Report_FBD.AutoSize = True
        Me.checkBoxResults_Report_FBD.Location = New System.Drawing.Point(10, 158)
        Me.checkBoxResults_Report_FBD.Name = "checkBoxResults_Report_FBD"
        Me.checkBoxResults_Report_FBD.Text = "Free body diagram"
        'checkBoxResults_Screen_ForceDiagram
        Me.checkBoxResults_Screen_ForceDiagram.AutoSize = True
        Me.checkBoxResults_Screen_ForceDiagram.Location = New System.Drawing.Point(10, 181)
        Me.checkBoxResults_Screen_ForceDiagram.Name = "checkBoxResults_Screen_ForceDiagram"
        Me.checkBoxResults_Screen_ForceDiagram.Text = "Force diagram"
        'checkBoxResults_Screen_StressDiagram
        Me.checkBoxResults_Screen_StressDiagram.AutoSize = True
        Me.checkBoxResults_Screen_StressDiagram.Location = New System.Drawing.Point(10, 204)
        Me.checkBoxResults_Screen_StressDiagram.Name = "checkBoxResults_Screen_StressDiagram"
        Me.checkBoxResults_Screen_StressDiagram.Text = "Stress diagram"
        'checkBoxResults_Screen_StrainDiagram
        Me.checkBoxResults_Screen_StrainDiagram.AutoSize = True
        Me.checkBoxResults_Screen_StrainDiagram.Location = New System.Drawing.Point(10, 227)
        Me.checkBoxResults_Screen_StrainDiagram.Name = "checkBoxResults_Screen_StrainDiagram"
        Me.checkBoxResults_Screen_StrainDiagram.Text = "Strain diagram"
        'checkBoxResults_Screen_FcolorPlot
        Me.checkBoxResults_Screen_FcolorPlot.AutoSize = True
        Me.checkBoxResults_Screen_FcolorPlot.Location = New System.Drawing.Point(10, 250)
        Me.checkBoxResults_Screen_FcolorPlot.Name = "checkBoxResults_Screen_FcolorPlot"
        Me.checkBoxResults_Screen_FcolorPlot.Text = "Force colour plot"
        'checkBoxResults_Screen_SigmaColorPlot
        Me.checkBoxResults_Screen_SigmaColorPlot.AutoSize = True
        Me.checkBoxResults_Screen_SigmaColorPlot.Location = New System.Drawing.Point(10, 273)
        Me.checkBoxResults_Screen_SigmaColorPlot.Name = "checkBoxResults_Screen_SigmaColorPlot"
        Me.checkBoxResults_Screen_SigmaColorPlot.Text = "Stress colour plot"
        'checkBoxResults_Screen_StrainColorPlot
        Me.checkBoxResults_Screen_StrainColorPlot.AutoSize = True
        Me.checkBoxResults_Screen_StrainColorPlot.Location = New System.Drawing.Point(10, 296)
        Me.checkBoxResults_Screen_StrainColorPlot.Name = "checkBoxResults_Screen_StrainColorPlot"
        Me.checkBoxResults_Screen_StrainColorPlot.Text = "Strain colour plot"
        'groupBox15
        Me.groupBox15.Controls.Add(Me.rb_Results_UseColors)
        Me.groupBox15.Controls.Add(Me.rb_Results_NoColors)
        Me.groupBox15.Location = New System.Drawing.Point(6, 337)
        Me.groupBox15.Size = New System.Drawing.Size(290, 72)
        Me.groupBox15.Name = "groupBox15"
        Me.groupBox15.Text = "Report"
        Me.groupBox15.TabStop = False
        'rb_Results_UseColors
        Me.rb_Results_UseColors.AutoSize = True
        Me.rb_Results_UseColors.Location = New System.Drawing.Point(10, 20)
        Me.rb_Results_UseColors.Name = "rb_Results_UseColors"
        Me.rb_Results_UseColors.Text = "In colour"
        'rb_Results_NoColors
        Me.rb_Results_NoColors.AutoSize = True
        Me.rb_Results_NoColors.Location = New System.Drawing.Point(10, 43)
        Me.rb_Results_NoColors.Name = "rb_Results_NoColors"
        Me.rb_Results_NoColors.Text = "Black and white"
        'groupBox20
        Me.groupBox20.Controls.Add(Me.tb_Results_PictSize)
        Me.groupBox20.Controls.Add(Me.label39)
        Me.groupBox20.Location = New System.Drawing.Point(6, 415)
        Me.groupBox20.Size = New System.Drawing.Size(290, 70)
        Me.groupBox20.Name = "groupBox20"
        Me.groupBox20.Text = "Pictures"
        Me.groupBox20.TabStop = False
        'tb_Results_PictSize
        Me.tb_Results_PictSize.Location = New System.Drawing.Point(190, 20)
        Me.tb_Results_PictSize.Size = New System.Drawing.Size(70, 20)
        Me.tb_Results_PictSize.Name = "tb_Results_PictSize"
        'label39
        Me.label39.AutoSize = True
        Me.label39.Location = New System.Drawing.Point(10, 23)
        Me.label39.Name = "label39"
        Me.label39.Text = "Picture size"
        'button18
        Me.button18.Location = New System.Drawing.Point(6, 491)
        Me.button18.Size = New System.Drawing.Size(92, 25)
        Me.button18.Name = "button18"
        Me.button18.Text = "Restore defaults"
        Me.button18.UseVisualStyleBackColor = True
        '
        'FrmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 680)
        Me.Controls.Add(Me.splitContainer)
        Me.Controls.Add(Me.toolStrip)
        Me.Controls.Add(Me.mainMenu)
        Me.Controls.Add(Me.statusStrip)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mainMenu
        Me.Name = "FrmMain"
        Me.Text = "PeltaTra"
        'Option tabs: each control writes its setting through its handler.
        AddHandler Me.cb_DrawGeneral_ShowGrid.CheckedChanged, AddressOf Me.OnGeneralOptionChecked
        AddHandler Me.tb_DrawGeneral_GridSize.TextChanged, AddressOf Me.OnDecimalSeparatorTextChanged
        AddHandler Me.tb_DrawGeneral_GridSize.KeyDown, AddressOf Me.OnErrorTextBoxKeyDown
        AddHandler Me.tb_DrawGeneral_GridSize.Validating, AddressOf Me.ValidatePositiveValue
        AddHandler Me.tb_DrawGeneral_GridSize.Validated, AddressOf Me.OnSizeTextBoxValidated
        AddHandler Me.cb_DrawGeneral_SnapModeOption.CheckedChanged, AddressOf Me.OnGeneralOptionChecked
        AddHandler Me.cb_DrawGeneral_SnapToNodeOption.CheckedChanged, AddressOf Me.OnGeneralOptionChecked
        AddHandler Me.tb_DrawGeneral_SnapSize.TextChanged, AddressOf Me.OnDecimalSeparatorTextChanged
        AddHandler Me.tb_DrawGeneral_SnapSize.KeyDown, AddressOf Me.OnErrorTextBoxKeyDown
        AddHandler Me.tb_DrawGeneral_SnapSize.Validating, AddressOf Me.ValidatePositiveValue
        AddHandler Me.tb_DrawGeneral_SnapSize.Validated, AddressOf Me.OnSizeTextBoxValidated
        AddHandler Me.cb_Program_ShowInfoPanel.CheckedChanged, AddressOf Me.OnGeneralOptionChecked
        AddHandler Me.cb_DrawGeneral_PanelShowNodeProperties.CheckedChanged, AddressOf Me.OnGeneralOptionChecked
        AddHandler Me.cb_DrawGeneral_PanelShowElementProperties.CheckedChanged, AddressOf Me.OnGeneralOptionChecked
        AddHandler Me.cb_DrawGeneral_ShowTruss2DIcon.CheckedChanged, AddressOf Me.OnGeneralOptionChecked
        AddHandler Me.cb_Program_AllowToCheckForUpdates.CheckedChanged, AddressOf Me.OnGeneralOptionChecked
        AddHandler Me.button8.Click, AddressOf Me.ResetGeneralTabClick
        AddHandler Me.cb_DrawModel_NodShowNodes.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_NodShowNum.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_NodABCNumbering.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_NodShowConstraints.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_NodShowXCoord.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_NodShowYCoord.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_NodShowSprings.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_NodShowSpringValues.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_EleShowLines.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_EleShowNum.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_EleABCNumbering.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_EleShowOrientation.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_EleShowMaterials.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_EleShowSections.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_EleShowLengths.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_EleShowAngles.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.nud_DrawModel_EleWidth.ValueChanged, AddressOf Me.OnElementWidthChanged
        AddHandler Me.nud_DrawModel_EleWidth.Leave, AddressOf Me.OnNumericBoxEmptyReset
        AddHandler Me.nud_DrawModel_EleWidth.KeyDown, AddressOf Me.OnNumericBoxReturnKeyDown
        AddHandler Me.cb_DrawModel_LoadsShowNodal.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_LoadsShowNodalValues.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_LoadsShowElemental.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_LoadsShowElementalValues.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_AccelShowVectors.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_AccelShowValues.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_ShowUnitsOnDrawing.CheckedChanged, AddressOf Me.OnModelOptionChecked
        AddHandler Me.cb_DrawModel_LoadsResultantForces.CheckedChanged, AddressOf Me.OnResultantForcesOptionChecked
        AddHandler Me.rb_DrawModel_LoadsComponents.CheckedChanged, AddressOf Me.OnResultantForcesOptionChecked
        AddHandler Me.button9.Click, AddressOf Me.OnRestoreModelDefaultsClick
        AddHandler Me.cb_DrawDiagrams_ShowNodalValues.CheckedChanged, AddressOf Me.OnDiagramOptionChecked
        AddHandler Me.cb_DrawDiagrams_ShowIntermediateValues.CheckedChanged, AddressOf Me.OnDiagramOptionChecked
        AddHandler Me.cb_DrawDiagrams_ShowIntermediateLines.CheckedChanged, AddressOf Me.OnDiagramOptionChecked
        AddHandler Me.cb_DrawDiagrams_ShowFill.CheckedChanged, AddressOf Me.OnDiagramOptionChecked
        AddHandler Me.rb_DrawDiagrams_Shear_Bending_Axial.CheckedChanged, AddressOf Me.OnBottomFiberRadioChanged
        AddHandler Me.rb_DrawDiagrams_Shear_Bending_Combined.CheckedChanged, AddressOf Me.OnBottomFiberRadioChanged
        AddHandler Me.cb_ColorPlots_PlotOnDeformed.CheckedChanged, AddressOf Me.OnDiagramOptionChecked
        AddHandler Me.cb_ColorPlots_PlotDrawValues.CheckedChanged, AddressOf Me.OnDiagramOptionChecked
        AddHandler Me.nud_ColorPlots_LineWidth.ValueChanged, AddressOf Me.OnLineWidthChanged
        AddHandler Me.nud_ColorPlots_LineWidth.Leave, AddressOf Me.OnNumericUpDownEmptyReset
        AddHandler Me.nud_ColorPlots_LineWidth.KeyDown, AddressOf Me.OnNumericBoxReturnKeyDown
        AddHandler Me.button12.Click, AddressOf Me.OnRestoreDiagramDefaultsClick
        AddHandler Me.pictureBoxColorsGeneralAxes.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsGeneralBackground.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsGeneralGrid.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsModelNodes.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsModelLines.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsModelNodalLoads.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsModelElementalLoads.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsModelAcceleration.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsGUIActiveNode.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsGUIActiveElement.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsGUISelectRectangle.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsGUIZoomWindow.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsGUICursorValues.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsDiagramsTension.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsDiagramsCompression.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsDiagramsZeroTension.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.numericUpDownFillTransparency.ValueChanged, AddressOf Me.OnFillTransparencyChanged
        AddHandler Me.numericUpDownFillTransparency.Leave, AddressOf Me.OnNumericBoxLeave
        AddHandler Me.numericUpDownFillTransparency.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.pictureBoxColorsDeformedModel.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsFSupportReactions.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.pictureBoxColorsFEquilibriumCalculations.Click, AddressOf Me.OnColorSwatchClick
        AddHandler Me.button13.Click, AddressOf Me.OnRestoreColorDefaultsClick
        AddHandler Me.button14.Click, AddressOf Me.OnDarkColorsClick
        AddHandler Me.numericUpDownPictureTitle.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownPictureTitle.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownPictureTitle.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.numericUpDownAxes.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownAxes.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownAxes.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.numericUpDownNodes.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownNodes.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownNodes.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.numericUpDownElements.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownElements.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownElements.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.numericUpDownNodalLoads.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownNodalLoads.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownNodalLoads.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.numericUpDownElementalLoads.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownElementalLoads.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownElementalLoads.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.numericUpDownAcceleration.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownAcceleration.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownAcceleration.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.numericUpDownDiagramsNodalValues.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownDiagramsNodalValues.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownDiagramsNodalValues.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.numericUpDownDiagramsIntermediateValues.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownDiagramsIntermediateValues.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownDiagramsIntermediateValues.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.numericUpDownCursorPositions.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownCursorPositions.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownCursorPositions.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.numericUpDownCursorValues.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownCursorValues.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownCursorValues.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.numericUpDownFSupportReactions.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownFSupportReactions.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownFSupportReactions.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.numericUpDownElementEndForces.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownElementEndForces.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownElementEndForces.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.numericUpDownFEquilibriumCalculations.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownFEquilibriumCalculations.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownFEquilibriumCalculations.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.numericUpDownColorPlotsElemValues.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownColorPlotsElemValues.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownColorPlotsElemValues.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.numericUpDownColorPlotsMinMaxValues.ValueChanged, AddressOf Me.OnFontSizeChanged
        AddHandler Me.numericUpDownColorPlotsMinMaxValues.Leave, AddressOf Me.OnNumericBoxEmptyCheck
        AddHandler Me.numericUpDownColorPlotsMinMaxValues.KeyDown, AddressOf Me.OnNumericBoxEnterKey
        AddHandler Me.Button15.Click, AddressOf Me.OnAllFontSizesUpClick
        AddHandler Me.Button16.Click, AddressOf Me.OnAllFontSizesDownClick
        AddHandler Me.button17.Click, AddressOf Me.OnRestoreFontSizeDefaultsClick
        AddHandler Me.checkBoxResults_Screen_Displacements.CheckedChanged, AddressOf Me.OnResultCheckBoxChanged
        AddHandler Me.checkBoxResults_Screen_ConstrReactions.CheckedChanged, AddressOf Me.OnResultCheckBoxChanged
        AddHandler Me.checkBoxResults_Screen_ElemResults.CheckedChanged, AddressOf Me.OnResultCheckBoxChanged
        AddHandler Me.checkBoxResults_Screen_ElemChecks.CheckedChanged, AddressOf Me.OnResultCheckBoxChanged
        AddHandler Me.checkBoxResults_Screen_Model.CheckedChanged, AddressOf Me.OnResultCheckBoxChanged
        AddHandler Me.checkBoxResults_Report_D.CheckedChanged, AddressOf Me.OnResultCheckBoxChanged
        AddHandler Me.checkBoxResults_Report_FBD.CheckedChanged, AddressOf Me.OnResultCheckBoxChanged
        AddHandler Me.checkBoxResults_Screen_ForceDiagram.CheckedChanged, AddressOf Me.OnResultCheckBoxChanged
        AddHandler Me.checkBoxResults_Screen_StressDiagram.CheckedChanged, AddressOf Me.OnResultCheckBoxChanged
        AddHandler Me.checkBoxResults_Screen_StrainDiagram.CheckedChanged, AddressOf Me.OnResultCheckBoxChanged
        AddHandler Me.checkBoxResults_Screen_FcolorPlot.CheckedChanged, AddressOf Me.OnResultCheckBoxChanged
        AddHandler Me.checkBoxResults_Screen_SigmaColorPlot.CheckedChanged, AddressOf Me.OnResultCheckBoxChanged
        AddHandler Me.checkBoxResults_Screen_StrainColorPlot.CheckedChanged, AddressOf Me.OnResultCheckBoxChanged
        AddHandler Me.rb_Results_UseColors.CheckedChanged, AddressOf Me.OnAnalysisReportColorsChanged
        AddHandler Me.rb_Results_NoColors.CheckedChanged, AddressOf Me.OnAnalysisReportColorsChanged
        AddHandler Me.tb_Results_PictSize.KeyDown, AddressOf Me.OnErrorTextBoxKeyDown
        AddHandler Me.tb_Results_PictSize.Validating, AddressOf Me.ValidateIntegerRangeInput
        AddHandler Me.tb_Results_PictSize.Validated, AddressOf Me.OnSizeTextBoxValidated
        AddHandler Me.button18.Click, AddressOf Me.OnRestoreDefaultResultsClick
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_DrawModel_EleWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxDiagramSign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_ColorPlots_LineWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsGeneralAxes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsGeneralBackground, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsGeneralGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsModelNodes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsModelLines, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsModelNodalLoads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsModelElementalLoads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsModelAcceleration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsGUIActiveNode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsGUIActiveElement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsGUISelectRectangle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsGUIZoomWindow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsGUICursorValues, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsDiagramsTension, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsDiagramsCompression, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsDiagramsZeroTension, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownFillTransparency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsDeformedModel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsFSupportReactions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxColorsFEquilibriumCalculations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownPictureTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownAxes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownNodes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownElements, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownNodalLoads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownElementalLoads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownAcceleration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownDiagramsNodalValues, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownDiagramsIntermediateValues, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownCursorPositions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownCursorValues, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownFSupportReactions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownElementEndForces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownFEquilibriumCalculations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownColorPlotsElemValues, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownColorPlotsMinMaxValues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox20.ResumeLayout(False)
        Me.groupBox20.PerformLayout()
        Me.groupBox15.ResumeLayout(False)
        Me.groupBox15.PerformLayout()
        Me.groupBox18.ResumeLayout(False)
        Me.groupBox18.PerformLayout()
        Me.tabPage6.ResumeLayout(False)
        Me.tabPage6.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.groupBox17.ResumeLayout(False)
        Me.groupBox17.PerformLayout()
        Me.groupBox16.ResumeLayout(False)
        Me.groupBox16.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.groupBox9.ResumeLayout(False)
        Me.groupBox9.PerformLayout()
        Me.tabPage4.ResumeLayout(False)
        Me.tabPage4.PerformLayout()
        Me.groupBox19.ResumeLayout(False)
        Me.groupBox19.PerformLayout()
        Me.groupBox7.ResumeLayout(False)
        Me.groupBox7.PerformLayout()
        Me.groupBox8.ResumeLayout(False)
        Me.groupBox8.PerformLayout()
        Me.tabPage3.ResumeLayout(False)
        Me.tabPage3.PerformLayout()
        Me.groupBox6.ResumeLayout(False)
        Me.groupBox6.PerformLayout()
        Me.groupBox5.ResumeLayout(False)
        Me.groupBox5.PerformLayout()
        Me.groupBox4.ResumeLayout(False)
        Me.groupBox4.PerformLayout()
        Me.groupBox3.ResumeLayout(False)
        Me.groupBox3.PerformLayout()
        Me.tabPage2.ResumeLayout(False)
        Me.tabPage2.PerformLayout()
        Me.groupBox21.ResumeLayout(False)
        Me.groupBox21.PerformLayout()
        Me.groupBox22.ResumeLayout(False)
        Me.groupBox22.PerformLayout()
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox2.PerformLayout()
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.tabPage1.ResumeLayout(False)
        Me.tabPage1.PerformLayout()
        Me.tabControl.ResumeLayout(False)
        Me.TabControlInfoPanel.ResumeLayout(False)
        Me.InfoPanel.ResumeLayout(False)
        Me.InfoPanel.PerformLayout()
        Me.splitContainer.Panel1.ResumeLayout(False)
        Me.splitContainer.Panel1.PerformLayout()
        Me.splitContainer.Panel2.ResumeLayout(False)
        Me.splitContainer.ResumeLayout(False)
        Me.ModelContextMenuStrip.ResumeLayout(False)
        Me.contextMenuStrip2.ResumeLayout(False)
        Me.statusStrip.ResumeLayout(False)
        Me.statusStrip.PerformLayout()
        Me.toolStrip.ResumeLayout(False)
        Me.toolStrip.PerformLayout()
        Me.mainMenu.ResumeLayout(False)
        Me.mainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    'Controls the code uses that none of the other declaration parts holds.
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDiagrams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuColorPlots As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeformed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReactions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisualizeStressesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultsPrimary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultsSecondary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultsTertiary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewResults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpTopicOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpTopicTwo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpTopicThree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpTopicFour As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpTopicFive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpTopicSix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWebsite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbxMoveScaleSmall As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TabControlInfoPanel As System.Windows.Forms.TabControl
    Friend WithEvents checkBoxResults_Report_FBD As System.Windows.Forms.CheckBox
End Class
