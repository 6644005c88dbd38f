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
    Private _isDrawing As Boolean = False
    Private _isDragging As Boolean
    Private _dragOffsetX As Integer
    Private _dragOffsetY As Integer
    Public OPMovedLeft As Integer
    Public OPMovedTop As Integer
    ''' <summary>
    ''' Public so code outside the form can see whether control changes are currently being written
    ''' back to settings.
    ''' </summary>
    Public DoNotUpdateSettingsFromControls As Boolean
    Private _isMouseDown As Boolean = False
    Private _closeRequested As Boolean
    Private _isSnapping As Boolean = False
    Private _lastMousePoint As Point
    Private _cachedSize As Size
    ''' <summary>
    ''' The color is read from My.Settings when the form is created, before the constructor body and
    ''' any settings upgrade run. A later change to ColorsGUI_ZoomWindow doesn't reach this pen
    ''' unless the field is assigned a new Pen.
    ''' </summary>
    Private _zoomWindowPen As Pen = New Pen(My.Settings.ColorsGUI_ZoomWindow, 2)
    Private _textFormat As StringFormat = New StringFormat()
    ''' <summary>
    ''' The color is read from My.Settings once, at form creation. The field is ReadOnly, so a later
    ''' settings change can only reach it through the pen's own Color property.
    ''' </summary>
    Private ReadOnly _snapPen As New Pen(My.Settings.ColorsGUI_SnapRectangle)
    Private ReadOnly _arrowOutlinePen As New Pen(Color.Red, 2)
    Private ReadOnly _arrowPen As New Pen(Color.Red, 3)
    Private ReadOnly _selectionPen As New Pen(Color.Red, 3)
    Private ReadOnly _cursorValueBrush As New SolidBrush(Color.Red)
    Private ReadOnly _labelFormat As New StringFormat()
    Private _mouseX As Integer
    Private _mouseY As Integer
    Private _pressX As Integer
    Private _pressY As Integer
    Private _isSelecting As Boolean
    Private _selectedIndex As Integer
    Private _isDrawing2 As Boolean = False
    Private _isDragging2 As Boolean = False
    Private _nodeHitIndex As Integer
    Private _snapX As Integer
    Private _snapY As Integer
    Private _elementDrawingActive As Boolean
    Private _isPanning As Boolean
    Private _lineStartX As Integer
    Private _gridSpacing As Integer
    Private _lineEndX As Integer
    Private _anchorIndex As Integer
    Private _dragStartX As Double
    Private _dragStartY As Double
    Private _dragEndX As Double
    Private _dragEndY As Double
    Private _dragMode As Integer
    Private _elementModeActive As Boolean
    Private _cursorLabelText As String
    Private _equilibriumText As String
    Private _axialForce As Double
    Private _startPoint As TwoDPoint
    Private _clickPoint As Point
    Private _cursorPoint As TwoDPoint
    Private _currentPoint As TwoDPoint
    Private _lastPoint As Point
    Private _anchorPoint As TwoDPoint
    Private _headerFormat As StringFormat
    Private _lengthValue As Double
    Private _unitLabelText As String
#End Region

#Region "Controls"
    Private _components As IContainer
    Private _mainMenu As MenuStrip
    Private _fileMenu As ToolStripMenuItem
    Private _editMenu As ToolStripMenuItem
    Private _viewMenu As ToolStripMenuItem
    Private _toolsMenu As ToolStripMenuItem
    Private _helpMenu As ToolStripMenuItem
    Private _separator1 As ToolStripSeparator
    Private _menuItem1 As ToolStripMenuItem
    Private _separator2 As ToolStripSeparator
    Private _menuItem2 As ToolStripMenuItem
    Private _menuItem3 As ToolStripMenuItem
    Private _menuItem4 As ToolStripMenuItem
    Private _menuItem5 As ToolStripMenuItem
    Private _menuItem6 As ToolStripMenuItem
    Private _menuItem7 As ToolStripMenuItem
    Private _menuItem8 As ToolStripMenuItem
    Private _menuItem9 As ToolStripMenuItem
    Private _menuItem10 As ToolStripMenuItem
    Private _menuItem11 As ToolStripMenuItem
    Private _menuItem12 As ToolStripMenuItem
    Private _separator3 As ToolStripSeparator
    Private _menuItem13 As ToolStripMenuItem
    Private _menuItem14 As ToolStripMenuItem
    Private _menuItem15 As ToolStripMenuItem
    Private _separator4 As ToolStripSeparator
    Private _menuItem16 As ToolStripMenuItem
    Private _menuItem17 As ToolStripMenuItem
    Private _menuItem18 As ToolStripMenuItem
    Private _menuItem19 As ToolStripMenuItem
    Private _separator5 As ToolStripSeparator
    Private _menuItem20 As ToolStripMenuItem
    Private _toolStrip As ToolStrip
    Private _toolButton1 As ToolStripButton
    Private _toolButton2 As ToolStripButton
    Private _toolButton3 As ToolStripButton
    Private _separator6 As ToolStripSeparator
    Private _toolButton4 As ToolStripButton
    Private _toolButton5 As ToolStripButton
    Private _toolButton6 As ToolStripButton
    Private _toolButton7 As ToolStripButton
    Private _toolButton8 As ToolStripButton
    Private _separator7 As ToolStripSeparator
    Private _toolButton9 As ToolStripButton
    Private _toolButton10 As ToolStripButton
    Private _toolButton11 As ToolStripButton
    Private _toolButton12 As ToolStripButton
    Private _separator8 As ToolStripSeparator
    Private _toolButton13 As ToolStripButton
    Private _toolButton14 As ToolStripButton
    Private _separator9 As ToolStripSeparator
    Private _toolButton15 As ToolStripButton
    Private _toolButton16 As ToolStripButton
    Private _toolButton17 As ToolStripButton
    Private _toolButton18 As ToolStripButton
    Private _separator10 As ToolStripSeparator
    Private _toolButton19 As ToolStripButton
    Private _separator11 As ToolStripSeparator
    Private _toolButton20 As ToolStripButton
    Private _statusStrip As StatusStrip
    Private _openFileDialog As OpenFileDialog
    Private _button1 As Button
    Private _button2 As Button
    Private _separator12 As ToolStripSeparator
    Private _imageList1 As ImageList
    Private _statusLabel1 As ToolStripStatusLabel
    Private _statusLabel2 As ToolStripStatusLabel
    Private _label1 As Label
    Private _statusLabel3 As ToolStripStatusLabel
    Private _statusLabel4 As ToolStripStatusLabel
    Private _toolButton21 As ToolStripButton
    Private _toolButton22 As ToolStripButton
    Private _separator13 As ToolStripSeparator
    Private _menuItem21 As ToolStripMenuItem
    Private _button3 As Button
    Private _button4 As Button
    Private _button5 As Button
    Private _statusLabel5 As ToolStripStatusLabel
    Private _pictureBox1 As PictureBox
    Private _statusLabel6 As ToolStripStatusLabel
    Private _errorProvider As ErrorProvider
    Private _label2 As Label
    Private _contextMenuStrip1 As ContextMenuStrip
    Private _button11 As Button
    Private _groupBox3 As GroupBox
    Private _checkBox5 As CheckBox
    Private _checkBox6 As CheckBox
    Private _groupBox4 As GroupBox
    Private _checkBox7 As CheckBox
    Private _checkBox8 As CheckBox
    Private _checkBox9 As CheckBox
    Private _checkBox10 As CheckBox
    Private _groupBox5 As GroupBox
    Private _checkBox11 As CheckBox
    Private _checkBox12 As CheckBox
    Private _checkBox13 As CheckBox
    Private _checkBox14 As CheckBox
    Private _checkBox15 As CheckBox
    Private _checkBox16 As CheckBox
    Private _checkBox17 As CheckBox
    Private _groupBox6 As GroupBox
    Private _checkBox18 As CheckBox
    Private _checkBox19 As CheckBox
    Private _checkBox20 As CheckBox
    Private _checkBox21 As CheckBox
    Private _checkBox22 As CheckBox
    Private _checkBox23 As CheckBox
    Private _tabPage3 As TabPage
    Private _button12 As Button
    Private _button13 As Button
    Private _groupBox7 As GroupBox
    Private _pictureBox2 As PictureBox
    Private _radioButton3 As RadioButton
    Private _radioButton4 As RadioButton
    Private _groupBox8 As GroupBox
    Private _checkBox24 As CheckBox
    Private _checkBox25 As CheckBox
    Private _checkBox26 As CheckBox
    Private _checkBox27 As CheckBox
    Private _tabPage4 As TabPage
    Private _button14 As Button
    Private _groupBox9 As GroupBox
    Private _numericUpDown1 As NumericUpDown
    Private _label38 As Label
    Private _separator21 As ToolStripSeparator
    Private _menuItem32 As ToolStripMenuItem
    Private _menuItem33 As ToolStripMenuItem
    Private _menuItem34 As ToolStripMenuItem
    Private _menuItem35 As ToolStripMenuItem
    Private _menuItem36 As ToolStripMenuItem
    Private _menuItem37 As ToolStripMenuItem
    Private _menuItem38 As ToolStripMenuItem
    Private _menuItem39 As ToolStripMenuItem
    Private _menuItem40 As ToolStripMenuItem
    Private _menuItem41 As ToolStripMenuItem
    Private _menuItem42 As ToolStripMenuItem
    Private _menuItem43 As ToolStripMenuItem
    Private _menuItem44 As ToolStripMenuItem
    Private _menuItem45 As ToolStripMenuItem
    Private _imageList4 As ImageList
    Private _checkBox28 As CheckBox
    Private _menuItem46 As ToolStripMenuItem
    Private _menuItem47 As ToolStripMenuItem
    Private _checkBox29 As CheckBox
    Private _checkBox30 As CheckBox
    Private _checkBox31 As CheckBox
    Private _checkBox32 As CheckBox
    Private _checkBox33 As CheckBox
    Private _checkBox34 As CheckBox
    Private _checkBox35 As CheckBox
    Private _checkBox36 As CheckBox
    Private _checkBox37 As CheckBox
    Private _textBox3 As TextBox
    Private _label39 As Label
    Private _menuItem48 As ToolStripMenuItem
    Private _checkBox38 As CheckBox
    Private _checkBox39 As CheckBox
    Private _panel As Panel
    Private _label40 As Label
    Private _button21 As Button
    Private _label41 As Label
    Private _label42 As Label
    Private _checkBox40 As CheckBox
    Private _checkBox41 As CheckBox
    Private _checkBox42 As CheckBox
    Private _toolButton25 As ToolStripButton
    Private _menuItem49 As ToolStripMenuItem
    Private _toolComboBox As ToolStripComboBox
    Private _separator22 As ToolStripSeparator
    Private _toolButton26 As ToolStripButton
    Private _separator23 As ToolStripSeparator
    Private _menuItem50 As ToolStripMenuItem
    Private _statusLabel7 As ToolStripStatusLabel
    Private _statusLabel8 As ToolStripStatusLabel
    Private _statusLabel9 As ToolStripStatusLabel
    Private _checkBox43 As CheckBox
    Private _imageList5 As ImageList
    Private _checkBox44 As CheckBox
    Private _groupBox19 As GroupBox
    Private _checkBox45 As CheckBox
    Private _label43 As Label
    Private _checkBox46 As CheckBox
    Private _label44 As Label
    Private _label45 As Label
    Private _checkBox47 As CheckBox
    Private _groupBox20 As GroupBox
    Private _numericUpDown16 As NumericUpDown
    Private _label46 As Label
    Private _numericUpDown17 As NumericUpDown
    Private _label47 As Label
    Private _groupBox21 As GroupBox
    Private _checkBox48 As CheckBox
    Private _numericUpDown18 As NumericUpDown
    Private _label48 As Label
    Private _button22 As Button
    Private _button23 As Button
    Private _numericUpDown19 As NumericUpDown
    Private _label49 As Label
    Private _checkBox49 As CheckBox
    Private _groupBox22 As GroupBox
    Private _checkBox50 As CheckBox
    Private _checkBox51 As CheckBox
#End Region

    ''' <summary>
    ''' Runs with DoNotUpdateSettingsFromControls held True while the designer builds the controls
    ''' and ApplySettingsToControls(0) fills them from My.Settings. The flag is cleared only after
    ''' both finish, so anything that checks it during that window can tell these value changes
    ''' apart from user edits.
    ''' </summary>
    Public Sub New()
        DoNotUpdateSettingsFromControls = True
        InitializeComponent()
        ApplySettingsToControls(0)
        DoNotUpdateSettingsFromControls = False
        ' The startup message uses the same Info level as the registration welcome, but passes 10
        ' where the registration welcome passes 6.
        ViewHelpers.ShowStatusMessage(LblCommand, TextDecoder.DecodeString(-1800218396) & My.Application.Info.Title & TextDecoder.DecodeString(-1800218599), ViewHelpers.HighlightLevel.Info, 10.0F)
        ' Until a file is opened or saved, the session file name is built from the application
        ' title.
        TrussSession.FileName = My.Application.Info.Title & TextDecoder.DecodeString(-1800218554)
    End Sub

    ''' <summary>
    ''' Runs the settings upgrade once after the application version changes.
    ''' App_MustUpgradeSettings stays True until that pass has run and been saved.
    ''' </summary>
    Public Sub UpgradeMySetings()
        If My.Settings.App_MustUpgradeSettings Then
            ' ApplicationSettingsBase.Upgrade copies every property saved by the previous version,
            ' including App_MustUpgradeSettings itself. The flag must therefore be cleared after
            ' this call. Cleared before it, the call could bring the old value back.
            My.Settings.Upgrade()
            My.Settings.App_MustUpgradeSettings = False
            ' Saving here persists the cleared flag, so the next start skips the upgrade.
            My.Settings.Save()
            ' The upgrade may have replaced settings values, so the controls are refreshed from
            ' them.
            ApplySettingsToControls(0)
        End If
    End Sub

    ''' <summary>
    ''' An empty registration name still shows the message, as "Welcome " alone.
    ''' </summary>
    Public Sub ShowRegistrationWelcome()
        ViewHelpers.ShowStatusMessage(LblCommand, "Welcome " & My.Settings.Registration_RegistrationName, ViewHelpers.HighlightLevel.Info, 6.0F)
    End Sub

    ''' <summary>
    ''' The splash form lives on its own UI thread. Invoke runs Dispose on that thread, because a
    ''' control must only be touched from the thread that created it.
    ''' </summary>
    Public Sub HideSplashScreen()
        ' Nothing here means no splash screen is set for the application, and the call does
        ' nothing.
        If My.Application.SplashScreen IsNot Nothing Then
            My.Application.SplashScreen.Invoke(New DisposeCallback(AddressOf My.Application.SplashScreen.Dispose))
        End If
    End Sub


    ''' <summary>
    ''' Recomputes the enabled state and tooltip of the commands from four inputs: material,
    ''' section, node and element counts; TrussModel.Analyzed; and the position
    ''' TrussSession.ZoomLevel holds in TrussSession.Models. Call it after any of these changes, or
    ''' the toolbar and menus show stale states.
    ''' </summary>
    Public Sub SetToolStripItems()

        ' Analysis choice and worst-case search need both materials and sections. If either count
        ' is zero, both commands are disabled.
        If ModelAndAnalysis.TrussModel.NumMATERIALS = 0 OrElse ModelAndAnalysis.TrussModel.NumSECTIONS = 0 Then
            Me.TSBtnAnalysisChoice.Enabled = False
            Me.TSBtnAnalysisChoice.ToolTipText = "Create or open a file to define Materials and Sections, they are needed to compute the other data"
            Me.TSBtnFindWorstCase.Enabled = False
        Else
            Me.TSBtnAnalysisChoice.Enabled = True
            Me.TSBtnAnalysisChoice.ToolTipText = "Choose the type of Analysis to perform (for example Linear or Non Linear, and the combinations of loads)"
            Me.TSBtnFindWorstCase.Enabled = True
        End If

        ' Node editing, the node context command and supports all depend on at least one node
        ' existing. They switch together, so one of them can't be enabled while the others are
        ' off.
        If ModelAndAnalysis.TrussModel.GetNumNodes() = 0 Then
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

        ' Element editing and the element material/section editor need at least one element.
        If ModelAndAnalysis.TrussModel.NumELEMENTS = 0 Then
            Me.TSBtnElems.Enabled = False
            Me.TSBtnEditElementMaterialSection.Enabled = False
            TSBtnElems.ToolTipText = "Create or open a file and define Elements to model the structure"
        Else
            Me.TSBtnElems.Enabled = True
            Me.TSBtnEditElementMaterialSection.Enabled = True
            TSBtnElems.ToolTipText = "Define or modify Elements disposition and value of Thermal Loads"
        End If

        ' Every command in this block takes its state from TrussModel.Analyzed alone, so they all
        ' change together when the flag flips.
        Me.TSBtnAnalyze.Enabled = TrussModel.Analyzed
        Me.TSBtnAnalysisResultsTables.Enabled = TrussModel.Analyzed
        Me.CmsFindWorstCase.Enabled = TrussModel.Analyzed
        Me.CmsHideUnhideDisplay.Enabled = TrussModel.Analyzed
        Me.GetRunToolButton().Enabled = TrussModel.Analyzed
        Me.CmsVisualizeLinearInteractions.Enabled = TrussModel.Analyzed
        Me.CmsVisualizeLinearization.Enabled = TrussModel.Analyzed
        Me.TSBtnDeformations.Enabled = TrussModel.Analyzed
        Me.TSBtnForcesAndMoments.Enabled = TrussModel.Analyzed
        Me.TSBtnReactions.Enabled = TrussModel.Analyzed
        Me.GetStopMenuItem().Enabled = TrussModel.Analyzed
        Me.GetViewMenuItem().Enabled = TrussModel.Analyzed
        Me.VisualizeStressesToolStripMenuItem.Enabled = TrussModel.Analyzed

        ' The tooltips below follow the same flag as the enabled states above. Disabled items
        ' explain what is missing, enabled items describe the action. Items without a tooltip here
        ' keep whatever text they already had.
        If TrussModel.Analyzed = False Then
            Me.TSBtnAnalyze.ToolTipText = "Analyze the Structure"
            Me.TSBtnAnalysisResultsTables.ToolTipText = "Need to Analyze the Structure before working on Results"
            Me.CmsFindWorstCase.ToolTipText = "Need to Analyze the Structure before calculating worst Element and Load Combination"
            Me.CmsHideUnhideDisplay.ToolTipText = "Need to Analyze the Structure before changing what to show on screen"
            Me.GetRunToolButton().ToolTipText = "Need to Analyze the Structure before drawing interaction of results"
            Me.CmsVisualizeLinearInteractions.ToolTipText = "Need to Analyze the Structure before Drawing linear interaction of results"
            Me.CmsVisualizeLinearization.ToolTipText = "Need to Analyze the Structure before drawing Element stress/strain linearization"
        Else
            Me.TSBtnAnalyze.ToolTipText = "Analyze the Structure (update calculations to last changes)"
            Me.TSBtnAnalysisResultsTables.ToolTipText = "Manage Results with spreadsheet tables (easy copy to Excel, Pdf)"
            Me.CmsFindWorstCase.ToolTipText = TextDecoder.DecodeString(-1800217537)
            Me.CmsHideUnhideDisplay.ToolTipText = "Show or hide Structure, Deformed shape, Reactions, etc."
            Me.GetRunToolButton().ToolTipText = "Draw interaction of results"
            Me.CmsVisualizeLinearInteractions.ToolTipText = "Draw linear interaction of results"
            Me.CmsVisualizeLinearization.ToolTipText = "Draw Element stress/strain linearization"
        End If

        ' TrussSession.ZoomLevel is compared as a position in TrussSession.Models. Undo needs at
        ' least one entry before it, so position 0 disables it.
        If TrussSession.ZoomLevel >= 1 Then
            Me.CmsUndo.Enabled = True
        Else
            Me.CmsUndo.Enabled = False
        End If

        ' Redo needs an entry after the current position. With 5 models, position 2 enables both
        ' undo and redo, and position 4 enables undo only. With an empty Models array, Length - 1
        ' is -1, so redo stays disabled.
        If TrussSession.ZoomLevel < TrussSession.Models.Length - 1 Then
            Me.CmsRedo.Enabled = True
        Else
            Me.CmsRedo.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Calls to this method are compiled only where the IsLiteVersion symbol is defined. Without
    ''' it, call sites drop out, but the method itself still exists.
    ''' </summary>
    <Conditional("IsLiteVersion")>
    Private Sub ShowLiteNotice()
        MessageBox.Show(TextDecoder.DecodeString(-1800216638), TextDecoder.DecodeString(-1800216638), MessageBoxButtons.OK)
    End Sub

End Class
