' Main window of the program, split across partial class files. The constructor fills the
' designer-built controls through ApplySettingsToControls, with the public flag
' DoNotUpdateSettingsFromControls held True for that whole stretch. It then shows a greeting in
' StatusLabel and records a program title on TrussSession. The private fields hold pens, a brush
' and string formats created once per form instance, plus flags and coordinates kept between
' calls. SetToolStripItems turns model counts, the analysis flag and the undo-history position
' into command states, so it must run again whenever any of those inputs changes. The remaining
' public methods upgrade stored settings once, greet the registered user and close the splash
' screen.
Imports PeltaTra.CadCS
Imports PeltaTra.ModelAndAnalysis
Imports System.IO
Imports System.ComponentModel
Imports MathGeometry
Imports System.Math
Imports Tools

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmMain
    Inherits Form

#Region "Private fields"
    Private _isChangingAllFontSizes As Boolean = False
    ''' <summary>
    ''' The fields from here down to _distanceText keep their values between separate calls into the
    ''' form. Each starts at its type's default (False, 0 or Nothing) unless an initializer is
    ''' written, so the explicit "= False" initializers change nothing.
    ''' </summary>
    Private _isDragging As Boolean
    Private _dragOffsetX As Integer
    Private _dragOffsetY As Integer
    ''' <summary>
    ''' These three fields are Public, unlike the rest of the region, so code outside this class can
    ''' read and write them directly.
    ''' </summary>
    Public OPMovedLeft As Integer
    Public OPMovedTop As Integer
    ''' <summary>
    ''' The constructor holds this True across both InitializeComponent and
    ''' ApplySettingsToControls(0), and clears it only after both have returned. Any event those
    ''' calls raise therefore sees it set.
    ''' </summary>
    Public DoNotUpdateSettingsFromControls As Boolean
    Private _isMouseDown As Boolean = False
    Private _closeRequested As Boolean
    Private _isFormActive As Boolean = False
    Private _normalLocation As Point
    Private _cachedSize As Size
    ''' <summary>
    ''' The color is read from My.Settings.ColorsGUI_ZoomWindow once, when the form instance is
    ''' built, because field initializers run before the constructor body. A later change to that
    ''' setting does not recolor this pen, even one made by UpgradeMySetings or
    ''' ApplySettingsToControls. The field is not ReadOnly, so the pen object itself can be swapped
    ''' out.
    ''' </summary>
    Private _zoomWindowPen As Pen = New Pen(My.Settings.ColorsGUI_ZoomWindow, 2)
    ''' <summary>
    ''' A StringFormat created with default settings. Unlike _labelFormat, this field is not
    ''' ReadOnly, so it can be replaced with another instance.
    ''' </summary>
    Private _textFormat As StringFormat = New StringFormat()
    ''' <summary>
    ''' Like _zoomWindowPen, the color is taken from My.Settings only at construction. No width is
    ''' given, so the pen has GDI+'s default width of 1. Because the field is ReadOnly, only the
    ''' constructor may assign it.
    ''' </summary>
    Private ReadOnly _snapPen As New Pen(My.Settings.ColorsGUI_SnapRectangle)
    ''' <summary>
    ''' These three pens and the brush below use a fixed red that is not read from My.Settings.
    ''' Changing the GUI color settings does not affect them. The outline pen is width 2, and the
    ''' arrow and selection pens are both width 3.
    ''' </summary>
    Private ReadOnly _arrowOutlinePen As New Pen(Color.Red, 2)
    Private ReadOnly _arrowPen As New Pen(Color.Red, 3)
    Private ReadOnly _selectionPen As New Pen(Color.Red, 3)
    Private ReadOnly _cursorValueBrush As New SolidBrush(Color.Red)
    Private ReadOnly _labelFormat As New StringFormat()
    Private _panAnchorX As Integer
    Private _panAnchorY As Integer
    Private _pressX As Integer
    Private _pressY As Integer
    Private _isNodePicked As Boolean
    Private _pickedNode As Integer
    Private _isDrawingElement As Boolean = False
    Private _isDraggingZoomWindow As Boolean = False
    Private _lineStartNode As Integer
    Private _snapX As Integer
    Private _snapY As Integer
    Private _isStartNodeNew As Boolean
    Private _isWheelZoomOn As Boolean
    Private _lineStartX As Integer
    Private _lineStartY As Integer
    Private _lineEndX As Integer
    Private _lineEndY As Integer
    Private _dragStartX As Double
    Private _dragStartY As Double
    Private _dragEndX As Double
    Private _dragEndY As Double
    Private _pickedElement As Integer
    Private _isElementPicked As Boolean
    Private _cursorLabelText As String
    Private _equilibriumText As String
    Private _axialForce As Double
    Private _startPoint As TwoDPoint
    Private _cursorFootPoint As Point
    Private _cursorPoint As TwoDPoint
    Private _currentPoint As TwoDPoint
    Private _zoomWindowCorner As Point
    Private _anchorPoint As TwoDPoint
    ''' <summary>
    ''' This field has no initializer, unlike _textFormat and _labelFormat, so it stays Nothing
    ''' until some code assigns it.
    ''' </summary>
    Private _headerFormat As StringFormat
    Private _lengthValue As Double
    Private _distanceText As String
#End Region

#Region "Controls"
    Private components As IContainer
    ''' <summary>
    ''' Friend WithEvents lets handlers attach to these controls through Handles clauses. Whenever
    ''' one of these fields is assigned a new control, the language moves those handlers to that
    ''' control automatically.
    ''' </summary>
    Friend WithEvents mainMenu As MenuStrip
    Friend WithEvents fileMenu As ToolStripMenuItem
    Friend WithEvents editMenu As ToolStripMenuItem
    Friend WithEvents viewMenu As ToolStripMenuItem
    Friend WithEvents toolsMenu As ToolStripMenuItem
    Friend WithEvents helpMenu As ToolStripMenuItem
    Friend WithEvents separator1 As ToolStripSeparator
    Friend WithEvents mnuNew As ToolStripMenuItem
    Friend WithEvents separator2 As ToolStripSeparator
    Friend WithEvents mnuOpen As ToolStripMenuItem
    Friend WithEvents mnuOpenExamples As ToolStripMenuItem
    Friend WithEvents mnuSave As ToolStripMenuItem
    Friend WithEvents mnuSaveAs As ToolStripMenuItem
    Friend WithEvents mnuExportImage As ToolStripMenuItem
    Friend WithEvents mnuCopyDrawing As ToolStripMenuItem
    Friend WithEvents mnuExit As ToolStripMenuItem
    Friend WithEvents mnuCleanModel As ToolStripMenuItem
    Friend WithEvents mnuDefaultMaterial As ToolStripMenuItem
    Friend WithEvents mnuDefaultSection As ToolStripMenuItem
    Friend WithEvents mnuUnits As ToolStripMenuItem
    Friend WithEvents separator3 As ToolStripSeparator
    Friend WithEvents mnuPreferences As ToolStripMenuItem
    Friend WithEvents mnuRedraw As ToolStripMenuItem
    Friend WithEvents mnuRefresh As ToolStripMenuItem
    Friend WithEvents separator4 As ToolStripSeparator
    Friend WithEvents mnuZoomExtents As ToolStripMenuItem
    Friend WithEvents mnuPreviousView As ToolStripMenuItem
    Friend WithEvents mnuShowInfoPanel As ToolStripMenuItem
    Friend WithEvents mnuShowOptionsPanel As ToolStripMenuItem
    Friend WithEvents separator5 As ToolStripSeparator
    Friend WithEvents mnuAxes As ToolStripMenuItem
    Friend WithEvents toolStrip As ToolStrip
    Friend WithEvents tsbNew As ToolStripButton
    Friend WithEvents tsbOpen As ToolStripButton
    Friend WithEvents tsbSave As ToolStripButton
    Friend WithEvents separator6 As ToolStripSeparator
    Friend WithEvents tsbCopy As ToolStripButton
    Friend WithEvents tsbRedraw As ToolStripButton
    Friend WithEvents tsbZoomExtents As ToolStripButton
    Friend WithEvents tsbUndo As ToolStripButton
    Friend WithEvents tsbPointer As ToolStripButton
    Friend WithEvents separator7 As ToolStripSeparator
    Friend WithEvents tsbPan As ToolStripButton
    Friend WithEvents tsbZoom As ToolStripButton
    Friend WithEvents tsbZoomWindow As ToolStripButton
    Friend WithEvents TSBtnNodes As ToolStripButton
    Friend WithEvents separator8 As ToolStripSeparator
    Friend WithEvents TSBtnElems As ToolStripButton
    Friend WithEvents TSBtnSprings As ToolStripButton
    Friend WithEvents separator9 As ToolStripSeparator
    Friend WithEvents tsbLoads As ToolStripButton
    Friend WithEvents TSBtnEditElementMaterialSection As ToolStripButton
    Friend WithEvents TSBtnAnalysisChoice As ToolStripButton
    Friend WithEvents TSBtnAnalyze As ToolStripButton
    Friend WithEvents separator10 As ToolStripSeparator
    Friend WithEvents TSBtnFindWorstCase As ToolStripButton
    Friend WithEvents separator11 As ToolStripSeparator
    Friend WithEvents TSBtnAnalysisResultsTables As ToolStripButton
    Friend WithEvents statusStrip As StatusStrip
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ButtonIncreaseCursorSize As Button
    Friend WithEvents ButtonDecreaseCursorSize As Button
    Friend WithEvents separator12 As ToolStripSeparator
    Friend WithEvents imageList1 As ImageList
    Friend WithEvents CurrentFileWithoutPath As ToolStripStatusLabel
    Friend WithEvents LabelMouseCoordinates As ToolStripStatusLabel
    Friend WithEvents StatusLabel As Label
    Friend WithEvents lblStatusUnits As ToolStripStatusLabel
    Friend WithEvents lblStatusMaterial As ToolStripStatusLabel
    Friend WithEvents TSBtnDeformations As ToolStripButton
    Friend WithEvents TSBtnForcesAndMoments As ToolStripButton
    Friend WithEvents separator13 As ToolStripSeparator
    Friend WithEvents mnuGrid As ToolStripMenuItem
    Friend WithEvents button3 As Button
    Friend WithEvents button4 As Button
    Friend WithEvents button5 As Button
    Friend WithEvents lblStatusSection As ToolStripStatusLabel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lblStatusAxes As ToolStripStatusLabel
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents LabelObjectSelectedInfo As Label
    Friend WithEvents ModelContextMenuStrip As ContextMenuStrip
    Friend WithEvents button11 As Button
    Friend WithEvents groupBox3 As GroupBox
    Friend WithEvents cb_DrawModel_AccelShowValues As CheckBox
    Friend WithEvents cb_DrawModel_NodShowNodes As CheckBox
    Friend WithEvents groupBox4 As GroupBox
    Friend WithEvents cb_DrawModel_ShowUnitsOnDrawing As CheckBox
    Friend WithEvents cb_DrawModel_NodShowNum As CheckBox
    Friend WithEvents cb_DrawModel_NodShowXCoord As CheckBox
    Friend WithEvents cb_ColorPlots_PlotOnDeformed As CheckBox
    Friend WithEvents groupBox5 As GroupBox
    Friend WithEvents cb_DrawModel_NodShowSprings As CheckBox
    Friend WithEvents cb_ColorPlots_PlotDrawValues As CheckBox
    Friend WithEvents cb_DrawModel_EleShowLines As CheckBox
    Friend WithEvents cb_DrawModel_EleShowNum As CheckBox
    Friend WithEvents cb_DrawModel_EleShowOrientation As CheckBox
    Friend WithEvents cb_DrawModel_EleShowLengths As CheckBox
    Friend WithEvents cb_DrawModel_EleShowAngles As CheckBox
    Friend WithEvents groupBox6 As GroupBox
    Friend WithEvents cb_DrawModel_LoadsShowNodal As CheckBox
    Friend WithEvents cb_DrawModel_LoadsShowElemental As CheckBox
    Friend WithEvents cb_DrawModel_LoadsShowElementalValues As CheckBox
    Friend WithEvents cb_DrawModel_AccelShowVectors As CheckBox
    Friend WithEvents checkBox22 As CheckBox
    Friend WithEvents checkBoxResults_Screen_SigmaColorPlot As CheckBox
    Friend WithEvents tabPage3 As TabPage
    Friend WithEvents button12 As Button
    Friend WithEvents button13 As Button
    Friend WithEvents groupBox7 As GroupBox
    Friend WithEvents pictureBoxDiagramSign As PictureBox
    Friend WithEvents rb_DrawDiagrams_Shear_Bending_Axial As RadioButton
    Friend WithEvents rb_DrawDiagrams_Shear_Bending_Combined As RadioButton
    Friend WithEvents groupBox8 As GroupBox
    Friend WithEvents checkBoxResults_Screen_StrainColorPlot As CheckBox
    Friend WithEvents cb_DrawModel_NodABCNumbering As CheckBox
    Friend WithEvents cb_DrawModel_NodShowConstraints As CheckBox
    Friend WithEvents cb_DrawModel_NodShowYCoord As CheckBox
    Friend WithEvents tabPage4 As TabPage
    Friend WithEvents button14 As Button
    Friend WithEvents groupBox9 As GroupBox
    Friend WithEvents numericUpDownFillTransparency As NumericUpDown
    Friend WithEvents label38 As Label
    Friend WithEvents NodeElementSeparator As ToolStripSeparator
    Friend WithEvents NodeMenuItem1 As ToolStripMenuItem
    Friend WithEvents NodeMenuItem2 As ToolStripMenuItem
    Friend WithEvents NodeMenuItem3 As ToolStripMenuItem
    Friend WithEvents NodeMenuItem4 As ToolStripMenuItem
    Friend WithEvents NodeMenuItem5 As ToolStripMenuItem
    Friend WithEvents NodeMenuItem6 As ToolStripMenuItem
    Friend WithEvents ElementMenuItem1 As ToolStripMenuItem
    Friend WithEvents ElementMenuItem2 As ToolStripMenuItem
    Friend WithEvents ElementMenuItem3 As ToolStripMenuItem
    Friend WithEvents ElementMenuItem4 As ToolStripMenuItem
    Friend WithEvents ElementMenuItem5 As ToolStripMenuItem
    Friend WithEvents ElementMenuItem6 As ToolStripMenuItem
    Friend WithEvents ElementMenuItem7 As ToolStripMenuItem
    Friend WithEvents mnuElements As ToolStripMenuItem
    Friend WithEvents SupportImages As ImageList
    Friend WithEvents cb_DrawModel_NodShowSpringValues As CheckBox
    Friend WithEvents mnuNodalLoads As ToolStripMenuItem
    Friend WithEvents mnuMemberLoads As ToolStripMenuItem
    Friend WithEvents cb_DrawModel_EleABCNumbering As CheckBox
    Friend WithEvents cb_DrawModel_EleShowMaterials As CheckBox
    Friend WithEvents cb_DrawModel_EleShowSections As CheckBox
    Friend WithEvents cb_DrawModel_LoadsShowNodalValues As CheckBox
    Friend WithEvents cb_DrawDiagrams_ShowNodalValues As CheckBox
    Friend WithEvents cb_DrawDiagrams_ShowIntermediateValues As CheckBox
    Friend WithEvents cb_DrawDiagrams_ShowIntermediateLines As CheckBox
    Friend WithEvents cb_DrawDiagrams_ShowFill As CheckBox
    Friend WithEvents checkBoxResults_Screen_Displacements As CheckBox
    Friend WithEvents tb_Results_PictSize As TextBox
    Friend WithEvents label39 As Label
    Friend WithEvents mnuLoads As ToolStripMenuItem
    Friend WithEvents checkBoxResults_Screen_ConstrReactions As CheckBox
    Friend WithEvents checkBoxResults_Screen_ElemResults As CheckBox
    Friend WithEvents InfoPanel As Panel
    Friend WithEvents lblInfoPanel_Number As Label
    Friend WithEvents btnInfoPanelClose As Button
    Friend WithEvents lblInfoPanel_X_Y_Condition As Label
    Friend WithEvents lblInfoPanel_Spring_Load As Label
    Friend WithEvents checkBoxResults_Screen_ElemChecks As CheckBox
    Friend WithEvents checkBoxResults_Screen_Model As CheckBox
    Friend WithEvents checkBoxResults_Screen_ForceDiagram As CheckBox
    Friend WithEvents TSBtnReactions As ToolStripButton
    Friend WithEvents mnuSupports As ToolStripMenuItem
    Friend WithEvents viewComboBox As ToolStripComboBox
    Friend WithEvents separator22 As ToolStripSeparator
    Friend WithEvents tsbShowOptions As ToolStripButton
    Friend WithEvents separator23 As ToolStripSeparator
    Friend WithEvents mnuAnalysis As ToolStripMenuItem
    Friend WithEvents tsbGrid As ToolStripStatusLabel
    Friend WithEvents tsbSnapToGrid As ToolStripStatusLabel
    Friend WithEvents tsbSnapToNode As ToolStripStatusLabel
    Friend WithEvents checkBoxResults_Screen_StressDiagram As CheckBox
    Friend WithEvents imageList5 As ImageList
    Friend WithEvents checkBoxResults_Screen_StrainDiagram As CheckBox
    Friend WithEvents groupBox19 As GroupBox
    Friend WithEvents checkBoxResults_Screen_FcolorPlot As CheckBox
    Friend WithEvents label43 As Label
    Friend WithEvents cb_Program_AllowToCheckForUpdates As CheckBox
    Friend WithEvents label44 As Label
    Friend WithEvents label45 As Label
    Friend WithEvents cb_DrawGeneral_ShowTruss2DIcon As CheckBox
    Friend WithEvents groupBox20 As GroupBox
    Friend WithEvents numericUpDownColorPlotsElemValues As NumericUpDown
    Friend WithEvents label46 As Label
    Friend WithEvents numericUpDownColorPlotsMinMaxValues As NumericUpDown
    Friend WithEvents label47 As Label
    Friend WithEvents groupBox21 As GroupBox
    Friend WithEvents cb_DrawGeneral_PanelShowElementProperties As CheckBox
    Friend WithEvents nud_DrawModel_EleWidth As NumericUpDown
    Friend WithEvents label48 As Label
    Friend WithEvents button22 As Button
    Friend WithEvents button23 As Button
    Friend WithEvents nud_ColorPlots_LineWidth As NumericUpDown
    Friend WithEvents label49 As Label
    Friend WithEvents cb_DrawGeneral_PanelShowNodeProperties As CheckBox
    Friend WithEvents groupBox22 As GroupBox
    Friend WithEvents cb_Program_ShowInfoPanel As CheckBox
    Friend WithEvents cb_DrawGeneral_ShowAxes As CheckBox
#End Region

    Public Sub New()
        ' The flag goes up before InitializeComponent, not just before ApplySettingsToControls.
        ' Setting initial values on check boxes and numeric controls raises their change events,
        ' and the flag must already be True when those events fire.
        DoNotUpdateSettingsFromControls = True
        InitializeComponent()
        ' This is the same call UpgradeMySetings repeats after upgrading. Here it runs while
        ' DoNotUpdateSettingsFromControls is still True.
        ApplySettingsToControls(0)
        ' From this point on, events raised by the controls see the flag False.
        DoNotUpdateSettingsFromControls = False
        ' The message text is built from two decoded fragments placed around
        ' My.Application.Info.Title. The same ShowStatusMessage helper is used by
        ' ShowRegistrationWelcome, which passes 6.0F where this call passes 10.0F.
        ViewHelpers.ShowStatusMessage(StatusLabel, TextDecoder.DecodeString(-1800218396) & My.Application.Info.Title & TextDecoder.DecodeString(-1800218599), ViewHelpers.HighlightLevel.Info, 10.0F)
        ' TrussSession is reached through its type name, so ProgramTitle is shared state that
        ' outlives this form instance. It is built from the same application title plus a decoded
        ' suffix.
        TrussSession.ProgramTitle = My.Application.Info.Title & TextDecoder.DecodeString(-1800218554)
    End Sub

    ''' <summary>
    ''' The work runs only while App_MustUpgradeSettings is True. Clearing the flag and calling Save
    ''' straight after Upgrade stores False, so later calls, and later runs that load the saved
    ''' value, skip the block entirely.
    ''' </summary>
    Public Sub UpgradeMySetings()
        If My.Settings.App_MustUpgradeSettings Then
            My.Settings.Upgrade()
            My.Settings.App_MustUpgradeSettings = False
            My.Settings.Save()
            ' The controls are refilled because Upgrade can change the values the constructor
            ' filled them from. Unlike the constructor, this call does not raise
            ' DoNotUpdateSettingsFromControls around it.
            ApplySettingsToControls(0)
        End If
    End Sub

    ''' <summary>
    ''' The greeting uses the stored Registration_RegistrationName as it stands and is shown at Info
    ''' level through the same helper as the constructor's message.
    ''' </summary>
    Public Sub ShowRegistrationWelcome()
        ViewHelpers.ShowStatusMessage(StatusLabel, "Welcome " & My.Settings.Registration_RegistrationName, ViewHelpers.HighlightLevel.Info, 6.0F)
    End Sub

    ''' <summary>
    ''' My.Application.SplashScreen is Nothing when the application framework has no splash form
    ''' set, so the check makes this call do nothing in that case.
    ''' </summary>
    Public Sub HideSplashScreen()
        If My.Application.SplashScreen IsNot Nothing Then
            ' The splash form runs on its own thread under the application framework. Invoke
            ' therefore runs Dispose on the thread that owns that form rather than on the calling
            ' thread. DisposeCallback must be a delegate with no parameters, since it wraps the
            ' parameterless Dispose.
            My.Application.SplashScreen.Invoke(New DisposeCallback(AddressOf My.Application.SplashScreen.Dispose))
        End If
    End Sub


    ''' <summary>
    ''' Recomputes the enabled state and tooltip of the commands from four inputs: material,
    ''' section, node and element counts; ModelAndAnalysis.Model.Analyzed; and the position
    ''' TrussSession.ModelHistoryIndex holds in TrussSession.ModelHistory. Call it after any of these changes, or
    ''' the toolbar and menus show stale states.
    ''' </summary>
    Public Sub SetToolStripItems()

        ' A model with no materials or no sections disables both the analysis-choice and
        ' worst-case buttons. OrElse skips the section count once the material count is already 0.
        ' Only the analysis-choice button gets a tooltip in both branches; the worst-case button's
        ' tooltip is left as it was.
        If ModelAndAnalysis.Model.NumMATERIALS = 0 OrElse ModelAndAnalysis.Model.NumSECTIONS = 0 Then
            Me.TSBtnAnalysisChoice.Enabled = False
            Me.TSBtnAnalysisChoice.ToolTipText = "Create or open a file to define Materials and Sections, they are needed to compute the other data"
            Me.TSBtnFindWorstCase.Enabled = False
        Else
            Me.TSBtnAnalysisChoice.Enabled = True
            Me.TSBtnAnalysisChoice.ToolTipText = "Choose the type of Analysis to perform (for example Linear or Non Linear, and the combinations of loads)"
            Me.TSBtnFindWorstCase.Enabled = True
        End If

        ' Node editing and support or spring commands depend on the node count alone. With 0 nodes
        ' they are all disabled, whatever the element count is.
        If ModelAndAnalysis.Model.NodeCount() = 0 Then
            Me.TSBtnNodes.Enabled = False
            Me.TSBtnNodes.ToolTipText = "Create or open a file to show or define Nodes"
            EditNodeToolStripMenuItem.Enabled = False
            TSBtnSprings.Enabled = False
            Me.CmsEditNode.Enabled = False
            TSBtnSprings.ToolTipText = "Create or open a file to show or define supports"
        Else
            Me.TSBtnNodes.Enabled = True
            EditNodeToolStripMenuItem.Enabled = True
            Me.TSBtnNodes.ToolTipText = "Show or define positions of Nodes"
            TSBtnSprings.Enabled = True
            Me.CmsEditNode.Enabled = True
            TSBtnSprings.ToolTipText = "Define supports or lumped springs to the Structure"
        End If

        ' Element commands depend only on NumELEMENTS. A model can therefore have node commands
        ' enabled and element commands disabled, for example 3 nodes and 0 elements.
        If ModelAndAnalysis.Model.NumELEMENTS = 0 Then
            Me.TSBtnElems.Enabled = False
            Me.TSBtnEditElementMaterialSection.Enabled = False
            TSBtnElems.ToolTipText = "Create or open a file and define Elements to model the structure"
        Else
            Me.TSBtnElems.Enabled = True
            Me.TSBtnEditElementMaterialSection.Enabled = True
            TSBtnElems.ToolTipText = "Define or modify Elements disposition and value of Thermal Loads"
        End If

        ' Every command in this block takes its state from ModelAndAnalysis.Model.Analyzed alone, so they all
        ' change together when the flag flips.
        Me.TSBtnAnalyze.Enabled = ModelAndAnalysis.Model.Analyzed
        Me.TSBtnAnalysisResultsTables.Enabled = ModelAndAnalysis.Model.Analyzed
        Me.CmsFindWorstCase.Enabled = ModelAndAnalysis.Model.Analyzed
        Me.CmsHideUnhideDisplay.Enabled = ModelAndAnalysis.Model.Analyzed
        Me.tsbInteraction.Enabled = ModelAndAnalysis.Model.Analyzed
        Me.CmsVisualizeLinearInteractions.Enabled = ModelAndAnalysis.Model.Analyzed
        Me.CmsVisualizeLinearization.Enabled = ModelAndAnalysis.Model.Analyzed
        Me.TSBtnDeformations.Enabled = ModelAndAnalysis.Model.Analyzed
        Me.TSBtnForcesAndMoments.Enabled = ModelAndAnalysis.Model.Analyzed
        Me.TSBtnReactions.Enabled = ModelAndAnalysis.Model.Analyzed
        Me.mnuStop.Enabled = ModelAndAnalysis.Model.Analyzed
        Me.mnuViewResults.Enabled = ModelAndAnalysis.Model.Analyzed
        Me.VisualizeStressesToolStripMenuItem.Enabled = ModelAndAnalysis.Model.Analyzed

        ' Only seven of the thirteen commands set above get a tooltip here. TSBtnDeformations,
        ' TSBtnForcesAndMoments, TSBtnReactions, mnuStop, mnuViewResults and
        ' VisualizeStressesToolStripMenuItem keep whatever tooltip they already had.
        If ModelAndAnalysis.Model.Analyzed = False Then
            Me.TSBtnAnalyze.ToolTipText = "Analyze the Structure"
            Me.TSBtnAnalysisResultsTables.ToolTipText = "Need to Analyze the Structure before working on Results"
            Me.CmsFindWorstCase.ToolTipText = "Need to Analyze the Structure before calculating worst Element and Load Combination"
            Me.CmsHideUnhideDisplay.ToolTipText = "Need to Analyze the Structure before changing what to show on screen"
            Me.tsbInteraction.ToolTipText = "Need to Analyze the Structure before drawing interaction of results"
            Me.CmsVisualizeLinearInteractions.ToolTipText = "Need to Analyze the Structure before Drawing linear interaction of results"
            Me.CmsVisualizeLinearization.ToolTipText = "Need to Analyze the Structure before drawing Element stress/strain linearization"
        Else
            Me.TSBtnAnalyze.ToolTipText = "Analyze the Structure (update calculations to last changes)"
            Me.TSBtnAnalysisResultsTables.ToolTipText = "Manage Results with spreadsheet tables (easy copy to Excel, Pdf)"
            ' This is the one tooltip in the analyzed branch that is decoded at run time rather
            ' than written as a literal.
            Me.CmsFindWorstCase.ToolTipText = TextDecoder.DecodeString(-1800217537)
            Me.CmsHideUnhideDisplay.ToolTipText = "Show or hide Structure, Deformed shape, Reactions, etc."
            Me.tsbInteraction.ToolTipText = "Draw interaction of results"
            Me.CmsVisualizeLinearInteractions.ToolTipText = "Draw linear interaction of results"
            Me.CmsVisualizeLinearization.ToolTipText = "Draw Element stress/strain linearization"
        End If

        ' TrussSession.ModelHistoryIndex is compared as a position in TrussSession.ModelHistory. Undo needs at
        ' least one entry before it, so position 0 disables it.
        If TrussSession.ModelHistoryIndex >= 1 Then
            ' Undo and redo are decided separately. With a single model in ModelHistory and the
            ' index at 0, both commands end up disabled.
            Me.CmsUndo.Enabled = True
        Else
            Me.CmsUndo.Enabled = False
        End If

        ' Redo needs an entry after the current position. With 5 models, position 2 enables both
        ' undo and redo, and position 4 enables undo only. With an empty ModelHistory array, Length - 1
        ' is -1, so redo stays disabled.
        If TrussSession.ModelHistoryIndex < TrussSession.ModelHistory.Length - 1 Then
            Me.CmsRedo.Enabled = True
        Else
            Me.CmsRedo.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' With the Conditional attribute, every call to this Sub is compiled only when the
    ''' IsLiteVersion symbol is defined. Without that symbol, the calls are dropped and the message
    ''' box never appears.
    ''' </summary>
    <Conditional("IsLiteVersion")>
    Private Sub ShowLiteNotice()
        ' The same decoded string, from the same argument, is used for both the message text and
        ' the caption. The box offers only an OK button.
        MessageBox.Show(TextDecoder.DecodeString(-1800216638), TextDecoder.DecodeString(-1800216638), MessageBoxButtons.OK)
    End Sub

End Class
