' Handles file commands (new model, open from a path, save, save as and the unsaved-changes
' prompt), the input boxes that pick the default material and section, and the floating info panel
' that shows node or element details over the drawing. Opening and creating a model both pass
' through CheckSaveAllOKToProceed first and then PrepareForNewFileOpenFile, which resets the
' history and rebuilds the title, toolbar and status bar before the drawing is repainted. The info
' panel is shown or hidden from the Program_ShowInfoPanel setting. It is dragged by three mouse
' handlers that share _isDragging and the two drag offsets, and it is clamped back inside
' PictureBox1 when the drag ends. Node, element, material and section numbers are 1-based, and
' each array lookup subtracts one.
Option Strict On
Option Explicit On
Option Infer Off

Partial Public Class FrmMain
    Inherits Form

    '============================================================================================
    '       DECLARATIONS
    '============================================================================================

    '============================================================================================
    '       EVENT-HANDLERS
    '============================================================================================

    Private Sub ToggleSnapToNode(sender As System.Object, e As System.EventArgs) Handles mnuSnapToNode.Click, tsbSnapToNode.Click
        ' Flips the option by reading the stored setting and checking the box to the opposite
        ' value. The toolbar button gets the inactive caption colour when the option goes off and
        ' normal control text colour when it goes on.
        If SettingsAccess.GetSettings().DrawGeneral_SnapToNodeOption = True Then
            Me.tsbSnapToNode.ForeColor = SystemColors.InactiveCaption
            Me.GetSnapToNodeCheckBox.Checked = False
        Else
            Me.tsbSnapToNode.ForeColor = SystemColors.ControlText
            Me.GetSnapToNodeCheckBox.Checked = True
        End If
    End Sub

    Private Sub ShowPreferencesDialog(sender As System.Object, e As System.EventArgs) Handles mnuPreferences.Click
        ' ShowDialog on the My.Forms default instance is modal, so the main form waits here until
        ' the preferences window closes.
        My.Forms.FrmGridSpacing.ShowDialog()
    End Sub

    Private Sub ChooseDefaultMaterial(sender As System.Object, e As System.EventArgs) Handles mnuDefaultMaterial.Click, lblStatusMaterial.Click
        Dim Title As String
        Dim Message As String
        Dim validatenumber As Double
        Dim strInput As String

        ' With no materials, or only one, there is nothing to choose. Each case shows its own
        ' warning and leaves DefaultMaterial unchanged.
        If ModelAndAnalysis.Model.NumMATERIALS = 0 Then
            ViewHelpers.ShowStatusMessage(Me.ttStatus, TextDecoder.DecodeString(-1800214116), ViewHelpers.HighlightLevel.Warning, 4.0!)
            Exit Sub
        ElseIf ModelAndAnalysis.Model.NumMATERIALS = 1 Then
            ViewHelpers.ShowStatusMessage(Me.ttStatus, TextDecoder.DecodeString(-1800214091), ViewHelpers.HighlightLevel.Warning, 4.0!)
            Exit Sub
        End If

        ' Get user input as a string and check for validity
        Message = TextDecoder.DecodeString(-1800214036)
        Title = TrussSession.ProgramTitle
        ' The box is prefilled with the current default, so pressing OK without editing keeps the
        ' same value.
        strInput = InputBox(Message, Title, CStr(ModelAndAnalysis.Model.DefaultMaterial))
        ' InputBox also returns an empty string when the user clears the text and presses OK, so
        ' that case exits silently too.
        If strInput = vbNullString Then Exit Sub                          ' Cancel key was pressed
        ' Val reads only the leading numeric part, so "2abc" gives 2 and "abc" gives 0. The range
        ' test below rejects 0.
        validatenumber = Val(strInput)
        ' Accepts 1 through NumMATERIALS. A fractional entry passes the test and CLng rounds it to
        ' the nearest whole number with ties to even. With three materials, 2.7 becomes 3 and 2.5
        ' becomes 2.
        If validatenumber > 0 AndAlso validatenumber <= ModelAndAnalysis.Model.NumMATERIALS Then   ' Input is OK
            ModelAndAnalysis.Model.DefaultMaterial = CLng(validatenumber)
            ' The status bar shows the defaults, and its material label also opens this same
            ' chooser, so it is refreshed as soon as the value changes.
            SetStatusBarItems()
        Else                                                            ' Input not OK
            ViewHelpers.ShowStatusMessage(Me.ttStatus, TextDecoder.DecodeString(-1800214248), ViewHelpers.HighlightLevel.Critical, 4.0!)
        End If

    End Sub

    Private Sub ChooseDefaultSection(sender As System.Object, e As System.EventArgs) Handles mnuDefaultSection.Click, lblStatusSection.Click
        Dim Title As String
        Dim Message As String
        Dim validatenumber As Double
        Dim strInput As String
        ' Same flow as ChooseDefaultMaterial, with the section count and DefaultSection in place
        ' of the material count and DefaultMaterial.
        If ModelAndAnalysis.Model.NumSECTIONS = 0 Then
            ViewHelpers.ShowStatusMessage(Me.ttStatus, TextDecoder.DecodeString(-1800214217), ViewHelpers.HighlightLevel.Warning, 4.0!)
            Exit Sub
        ElseIf ModelAndAnalysis.Model.NumSECTIONS = 1 Then
            ViewHelpers.ShowStatusMessage(Me.ttStatus, TextDecoder.DecodeString(-1800214167), ViewHelpers.HighlightLevel.Warning, 4.0!)
            Exit Sub
        End If

        ' Get user input as a string and check for validity
        Message = TextDecoder.DecodeString(-1800214399)
        Title = TrussSession.ProgramTitle
        strInput = InputBox(Message, Title, CStr(ModelAndAnalysis.Model.DefaultSection))
        If strInput = vbNullString Then Exit Sub                          ' Cancel key was pressed
        validatenumber = Val(strInput)
        ' Accepts 1 through NumSECTIONS, with the same Val parsing and CLng rounding as the
        ' material chooser.
        If validatenumber > 0 AndAlso validatenumber <= ModelAndAnalysis.Model.NumSECTIONS Then   ' Input is OK
            ModelAndAnalysis.Model.DefaultSection = CLng(validatenumber)
            SetStatusBarItems()
        Else                                                            ' Input not OK
            ViewHelpers.ShowStatusMessage(Me.ttStatus, TextDecoder.DecodeString(-1800214338), ViewHelpers.HighlightLevel.Critical, 4.0!)
        End If

    End Sub

    Private Sub OpenModelFromPath(ByVal Path As String)
        ' The routine will check that ok to save current file, then open designated file. If successful,
        ' it will set up the screen for normal modeling. If not, it restores the original truss.
        If CheckSaveAllOKToProceed() Then
            ' LoadModel writes straight into ModelAndAnalysis.Model, so a deep copy is taken
            ' first. A failed load can then put the previous model back in the Else branch.
            TrussSession.ReferenceModel = ModelAndAnalysis.DeepCopy(Of ModelAndAnalysis.ModelStructure)(ModelAndAnalysis.Model)
            If ModelFileIO.LoadModel(ModelAndAnalysis.Model, TrussSession.CurrentInput, True, String.Empty, False, Path) Then
                ' Only a successful load resets the screen for modeling. A failed load keeps the
                ' current view, tool and history and just repaints the restored model.
                PrepareForNewFileOpenFile()
                ModelRenderer.PaintToPictureBox(Me.PictureBox1, TrussSession.CurrentInput, TrussSession.Display)
            Else
                ModelAndAnalysis.Model = ModelAndAnalysis.DeepCopy(Of ModelAndAnalysis.ModelStructure)(TrussSession.ReferenceModel)
                ModelRenderer.PaintToPictureBox(Me.PictureBox1, TrussSession.CurrentInput, TrussSession.Display)
            End If
            ' The snapshot is cleared on both paths once it has served its purpose.
            TrussSession.ReferenceModel.Reset()
        End If
    End Sub

    Private Sub SaveModel()
        ' Saves the current file under its current name
        ModelFileIO.SaveModel(TrussSession.CurrentFilePath)
        SetMainFormText()
    End Sub

    Private Sub SaveModelAs()
        ' Saves the current file under a name chosen by the user
        ModelFileIO.SaveModel(String.Empty)
        SetMainFormText()
    End Sub

    Public Function CheckSaveAllOKToProceed() As Boolean
        ' Asks the user whether to save unsaved changes. Returns False if the user cancels
        ' or if the save fails.
        Dim MResponse As DialogResult

        ' With no unsaved changes the user is not asked at all.
        If Not ModelFileIO.HasUnsavedChanges() Then
            CheckSaveAllOKToProceed = True
        Else
            ' The question is built around the current file name. Closing this YesNoCancel box
            ' with Esc or the window's close button returns Cancel, which stops the caller.
            MResponse = MessageBox.Show(TextDecoder.DecodeString(-1800214314) & AppUtilities.GetCurrentFileName() & TextDecoder.DecodeString(-1800214522), TrussSession.ProgramTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If MResponse = DialogResult.Cancel Then
                CheckSaveAllOKToProceed = False
            ElseIf MResponse = DialogResult.Yes Then
                ' Yes saves under CurrentFilePath, which NewModel leaves empty, and proceeds only
                ' if the save reports success.
                If ModelFileIO.SaveModel(TrussSession.CurrentFilePath) Then
                    CheckSaveAllOKToProceed = True
                Else
                    CheckSaveAllOKToProceed = False
                End If
            ElseIf MResponse = DialogResult.No Then
                CheckSaveAllOKToProceed = True
            End If
        End If
    End Function

    Public Sub PrepareForNewFileOpenFile()
        ' Sets up the screen for normal modeling after a file is created or opened
        ModelAndAnalysis.Model.Analyzed = False
        TrussSession.Display = TrussSession.ViewMode.Model
        TrussSession.CurrentTool = TrussSession.ToolMode.Normal
        Me.PictureBox1.Cursor = Cursors.Cross
        ' Both histories are reset before the Undo button is set, so the button reflects the index
        ' the reset leaves behind.
        ViewHelpers.ResetModelHistory()
        ViewHelpers.ResetViewHistory()
        ' Undo is enabled only when ViewHistoryIndex is nonzero after the history reset.
        If TrussSession.ViewHistoryIndex = 0 Then
            Me.tsbUndo.Enabled = False
        Else
            Me.tsbUndo.Enabled = True
        End If
        ' These refreshes run last so that title, toolbar and status bar read the already reset
        ' model and session state.
        SetMainFormText()
        SetToolStripItems()
        SetStatusBarItems()
    End Sub

    Private Sub NewModel()
        ' The routine will check that ok to proceed, then clear the current model
        ' and set up a blank drawing.

        If CheckSaveAllOKToProceed() Then
            ' Zero lies outside the 1-based range that the default choosers accept, so a fresh
            ' model starts with neither default pointing at a real material or section.
            ModelAndAnalysis.Model.DefaultMaterial = 0
            ModelAndAnalysis.Model.DefaultSection = 0
            ModelAndAnalysis.Model.Reset()
            ' A new model clears UnitsConfirmed and reloads the default picture scale, so none of
            ' the previous model's unit or scale state carries over.
            TrussSession.UnitsConfirmed = False
            LoadDefaultPictureScaleSettings()
            ' With CurrentFilePath empty, a later SaveModel passes the same empty argument that
            ' SaveModelAs does.
            TrussSession.CurrentFilePath = String.Empty
            ' PrepareForNewFileOpenFile runs after the path is cleared, so the title it builds has
            ' no old file name to use.
            PrepareForNewFileOpenFile()
            ModelRenderer.PaintToPictureBox(Me.PictureBox1, TrussSession.CurrentInput, TrussSession.Display)
        End If
    End Sub

    Private Sub ToggleInfoPanel(sender As System.Object, e As System.EventArgs) Handles mnuShowInfoPanel.Click, btnInfoPanelClose.Click
        ' The menu check is set to the negated setting and then written back, so the menu item and
        ' the setting always end up equal. The panel's close button flips the same value, which
        ' hides the panel while it is shown.
        mnuShowInfoPanel.Checked = Not SettingsAccess.GetSettings().Program_ShowInfoPanel
        SettingsAccess.GetSettings().Program_ShowInfoPanel = mnuShowInfoPanel.Checked
        UpdateInfoPanelVisibility()        ' Render the InfoPanel
    End Sub

    Private Sub UpdateInfoPanelVisibility()
        ' This routine will render or erase the InfoPanel.
        If SettingsAccess.GetSettings().Program_ShowInfoPanel = True Then      ' Render the InfoPanel
            ' Enabled and Visible always change together, so a hidden panel also takes no mouse
            ' input.
            Me.InfoPanel.Enabled = True
            Me.InfoPanel.Visible = True
        Else                                                ' Don't render the InfoPanel
            Me.InfoPanel.Enabled = False
            Me.InfoPanel.Visible = False
        End If
    End Sub

    Public Sub InfoPanelClear()
        ' This code will run when Modeling decides that the node information is no longer
        ' pertinent and wants to clear the current display of node information.
        Me.lblInfoPanel_Number.Text = TextDecoder.DecodeString(-1800214499)
        Me.lblInfoPanel_X_Y_Condition.Text = String.Empty
        Me.lblInfoPanel_Spring_Load.Text = String.Empty
    End Sub

    Private Sub InfoPanelMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InfoPanel.MouseDown
        ' This code will run when
        '   MouseDown event being generated on the InfoPanel control.
        ' The routine will start allowing the user to move the info panel
        _isDragging = True
        ' The offsets are cursor screen position minus panel position. Only their difference is
        ' used, so the point where the panel was grabbed stays under the cursor. With the cursor
        ' at X=500 and Left=120, the offset is 380.
        _dragOffsetX = Cursor.Position.X - Me.InfoPanel.Left
        _dragOffsetY = Cursor.Position.Y - Me.InfoPanel.Top
    End Sub

    Private Sub InfoPanelMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InfoPanel.MouseMove
        ' This code will run when
        '   MouseMove event being generated on the InfoPanel component
        ' The routine will change the InfoPanel's location if and only if
        '   InfoPanelMouseDown
        ' has previously been called.

        If _isDragging = True Then
            ' Continuing the example, the cursor moves to X=540 and Left becomes 540 - 380 = 160,
            ' a 40-pixel move that matches the cursor. Without a prior MouseDown, _isDragging is
            ' False and nothing moves.
            Me.InfoPanel.Top = Cursor.Position.Y - _dragOffsetY
            Me.InfoPanel.Left = Cursor.Position.X - _dragOffsetX
        End If
    End Sub

    Private Sub InfoPanelMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InfoPanel.MouseUp
        ' This code will run when
        '   MouseUp event being generated on the InfoPanel component
        ' The routine will stop allowing the user to move the info panel

        _isDragging = False
        ' Dropping the panel partly outside the drawing is corrected only here, once the drag
        ' ends, and not during each move.
        MakeSureInfoPanelIsInDrawing()
    End Sub

    Private Sub ShowNodeInfo(Num As Long)
        'this code will render the node information in the info panel
        'Num is the node number (1, 2, 3 etc)
        Dim NodeName As String
        Dim NodeCond As String
        Dim NodeCondDescr As String
        Dim NodeSpringKX As String
        Dim NodeSpringKY As String
        Dim NodeLoadFX As String
        Dim NodeLoadFY As String
        Dim NodeLoad As String
        ' Num is 1-based, and every array below is read at Num - 1.
        NodeName = ModelAndAnalysis.NodeLabel(Num)

        NodeCond = String.Empty
        NodeCondDescr = String.Empty
        ' Adds one marker per axis, the first for X and the second for Y, using the same pair of
        ' strings for both axes.
        If ModelAndAnalysis.Model.Constraint(CInt(Num - 1)).DXCon Then
            NodeCond = NodeCond & TextDecoder.DecodeString(-1800214491)
        Else
            NodeCond = NodeCond & TextDecoder.DecodeString(-1800214467)
        End If
        If ModelAndAnalysis.Model.Constraint(CInt(Num - 1)).DYCon Then
            NodeCond = NodeCond & TextDecoder.DecodeString(-1800214491)
        Else
            NodeCond = NodeCond & TextDecoder.DecodeString(-1800214467)
        End If
        ' These four tests cover every combination of DXCon and DYCon, so exactly one of them sets
        ' NodeCondDescr.
        If Not ModelAndAnalysis.Model.Constraint(CInt(Num - 1)).DXCon AndAlso Not ModelAndAnalysis.Model.Constraint(CInt(Num - 1)).DYCon Then
            NodeCondDescr = TextDecoder.DecodeString(-1800214475)
        End If
        If ModelAndAnalysis.Model.Constraint(CInt(Num - 1)).DXCon AndAlso ModelAndAnalysis.Model.Constraint(CInt(Num - 1)).DYCon Then
            NodeCondDescr = TextDecoder.DecodeString(-1800214462)
        End If
        If ModelAndAnalysis.Model.Constraint(CInt(Num - 1)).DXCon AndAlso Not ModelAndAnalysis.Model.Constraint(CInt(Num - 1)).DYCon Then
            NodeCondDescr = TextDecoder.DecodeString(-1800214435)
        End If
        If Not ModelAndAnalysis.Model.Constraint(CInt(Num - 1)).DXCon AndAlso ModelAndAnalysis.Model.Constraint(CInt(Num - 1)).DYCon Then
            NodeCondDescr = TextDecoder.DecodeString(-1800214418)
        End If

        Me.lblInfoPanel_Number.Text = TextDecoder.DecodeString(-1800214401) & NodeName
        Me.lblInfoPanel_X_Y_Condition.Text = TextDecoder.DecodeString(-1800213621)

        ' Zero springs and loads become empty text rather than 0, so unset values are not
        ' displayed. Values are shown as given, with no unit conversion.
        If ModelAndAnalysis.Model.Spring(CInt(Num - 1)).KXStif.GivenValue <> 0 Then
            NodeSpringKX = MathUtils.FormatFixed(ModelAndAnalysis.Model.Spring(CInt(Num - 1)).KXStif.GivenValue, ModelAndAnalysis.Model.Decimals.Stiffness) & TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Stiffness)
        Else
            NodeSpringKX = String.Empty
        End If
        If ModelAndAnalysis.Model.Spring(CInt(Num - 1)).KYStif.GivenValue <> 0 Then
            NodeSpringKY = MathUtils.FormatFixed(ModelAndAnalysis.Model.Spring(CInt(Num - 1)).KYStif.GivenValue, ModelAndAnalysis.Model.Decimals.Stiffness) & TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Stiffness)
        Else
            NodeSpringKY = String.Empty
        End If

        If ModelAndAnalysis.Model.NodalLoad(CInt(Num - 1)).FX.GivenValue <> 0 Then
            NodeLoadFX = MathUtils.FormatFixed(ModelAndAnalysis.Model.NodalLoad(CInt(Num - 1)).FX.GivenValue, ModelAndAnalysis.Model.Decimals.Force) & TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
        Else
            NodeLoadFX = String.Empty
        End If
        If ModelAndAnalysis.Model.NodalLoad(CInt(Num - 1)).FY.GivenValue <> 0 Then
            NodeLoadFY = MathUtils.FormatFixed(ModelAndAnalysis.Model.NodalLoad(CInt(Num - 1)).FY.GivenValue, ModelAndAnalysis.Model.Decimals.Force) & TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
        Else
            NodeLoadFY = String.Empty
        End If

        If ModelAndAnalysis.Model.NodalLoad(CInt(Num - 1)).FX.GivenValue <> 0 OrElse ModelAndAnalysis.Model.NodalLoad(CInt(Num - 1)).FY.GivenValue <> 0 Then
            ' The displayed total is the resultant magnitude of the two components. FX = 3 and FY
            ' = 4 gives Sqrt(9 + 16) = 5.
            NodeLoad = MathUtils.FormatFixed(Math.Sqrt(ModelAndAnalysis.Model.NodalLoad(CInt(Num - 1)).FX.GivenValue ^ 2 + ModelAndAnalysis.Model.NodalLoad(CInt(Num - 1)).FY.GivenValue ^ 2), ModelAndAnalysis.Model.Decimals.Force) & TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
        Else                 ' There'll be no load..
            NodeLoad = String.Empty
        End If
        ' Fields are joined with fixed separators. Each separator is written even when its field
        ' is empty, so every value keeps its position in the text.
        Me.lblInfoPanel_Spring_Load.Text = MathUtils.FormatFixed(ModelAndAnalysis.Model.Node(CInt(Num - 1)).X.GivenValue, ModelAndAnalysis.Model.Decimals.Coordinates) & TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Coordinates) & TextDecoder.DecodeString(-1800238318) _
                                           & MathUtils.FormatFixed(ModelAndAnalysis.Model.Node(CInt(Num - 1)).Y.GivenValue, ModelAndAnalysis.Model.Decimals.Coordinates) & TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Coordinates) & TextDecoder.DecodeString(-1800238318) _
                                           & NodeCondDescr & TextDecoder.DecodeString(-1800233947) & NodeCond & TextDecoder.DecodeString(-1800213549) _
                                           & NodeSpringKX & TextDecoder.DecodeString(-1800238318) & NodeSpringKY & TextDecoder.DecodeString(-1800238318) _
                                           & NodeLoadFX & TextDecoder.DecodeString(-1800238318) & NodeLoadFY & TextDecoder.DecodeString(-1800238318) & NodeLoad
    End Sub

    Private Sub ShowElementInfo(ElementNumber As Long)
        'this code will render the element information in the info panel

        Dim MaterialNum As Long
        ' Values named _Orig are the figures as entered and are the ones displayed. Their
        ' counterparts are converted with ConvertTo for the calculations, and derived results are
        ' converted back with ConvertToDisplayUnits.
        Dim INode As Long
        Dim JNode As Long
        Dim DensityText As String
        Dim YieldText As String
        Dim StrengthText As String
        Dim InertiaText As String
        Dim MassText As String
        Dim BucklingText As String
        Dim ptINode As MathGeometry.TwoDPoint
        Dim ptJNode As MathGeometry.TwoDPoint
        Dim ElasticModulus As Double
        Dim ElasticModulus_Orig As Double
        Dim Density As Double
        Dim Density_Orig As Double
        Dim YieldStress As Double
        Dim YieldStress_Orig As Double
        Dim SectionNum As Long
        Dim SectionCoef As Double
        Dim SectionCoef_Orig As Double
        Dim Inertia As Double
        Dim Inertia_Orig As Double
        Dim Length As Double   ' L of element
        Dim Length_Orig As Double   ' L of element
        Dim ElementVolume As Double
        Dim ElementVolume_Orig As Double
        Dim ElementMass As Double
        Dim ElementStrength As Double
        Dim El_Buck_Load As Double     ' Elastic Buckling load
        Dim El_Buck_Load_Orig As Double     ' Elastic Buckling load
        Dim El_Buck_Stress As Double     ' Elastic Buckling Stress

        ModelAndAnalysis.ElementLabel(ElementNumber)
        ' The element's two node numbers, and the material and section numbers below, are 1-based
        ' like the element number.
        INode = ModelAndAnalysis.Model.Element(CInt(ElementNumber - 1)).NodeI
        JNode = ModelAndAnalysis.Model.Element(CInt(ElementNumber - 1)).NodeJ

        ' Get needed variable values from the member, node and section substructures
        MaterialNum = ModelAndAnalysis.Model.Element(CInt(ElementNumber - 1)).Material
        ElasticModulus_Orig = ModelAndAnalysis.Model.Material(CInt(MaterialNum - 1)).ElasticModulus2.GivenValue
        ElasticModulus = ModelAndAnalysis.Model.Material(CInt(MaterialNum - 1)).ElasticModulus2.ConvertTo(ModelAndAnalysis.QuantityKind.ElasticModulus, ModelAndAnalysis.Model.Units)
        Density_Orig = ModelAndAnalysis.Model.Material(CInt(MaterialNum - 1)).Density2.GivenValue
        Density = ModelAndAnalysis.Model.Material(CInt(MaterialNum - 1)).Density2.ConvertTo(ModelAndAnalysis.QuantityKind.Density, ModelAndAnalysis.Model.Units)
        YieldStress_Orig = ModelAndAnalysis.Model.Material(CInt(MaterialNum - 1)).YieldStress.GivenValue
        YieldStress = ModelAndAnalysis.Model.Material(CInt(MaterialNum - 1)).YieldStress.ConvertTo(ModelAndAnalysis.QuantityKind.Stress, ModelAndAnalysis.Model.Units)
        SectionNum = ModelAndAnalysis.Model.Element(CInt(ElementNumber - 1)).Section
        SectionCoef_Orig = ModelAndAnalysis.Model.Section(CInt(SectionNum - 1)).Area.GivenValue
        SectionCoef = ModelAndAnalysis.Model.Section(CInt(SectionNum - 1)).Area.ConvertTo(ModelAndAnalysis.QuantityKind.Area, ModelAndAnalysis.Model.Units)
        Inertia_Orig = ModelAndAnalysis.Model.Section(CInt(SectionNum - 1)).MomentOfInertia2.GivenValue
        Inertia = ModelAndAnalysis.Model.Section(CInt(SectionNum - 1)).MomentOfInertia2.ConvertTo(ModelAndAnalysis.QuantityKind.MomentOfInertia, ModelAndAnalysis.Model.Units)

        ' Calculate secondary values. must do this before we can calculate tertiary values
        ptINode.X = ModelAndAnalysis.Model.Node(CInt(INode - 1)).X.ConvertTo(ModelAndAnalysis.QuantityKind.Coordinates, ModelAndAnalysis.Model.Units)
        ptINode.Y = ModelAndAnalysis.Model.Node(CInt(INode - 1)).Y.ConvertTo(ModelAndAnalysis.QuantityKind.Coordinates, ModelAndAnalysis.Model.Units)
        ptJNode.X = ModelAndAnalysis.Model.Node(CInt(JNode - 1)).X.ConvertTo(ModelAndAnalysis.QuantityKind.Coordinates, ModelAndAnalysis.Model.Units)
        ptJNode.Y = ModelAndAnalysis.Model.Node(CInt(JNode - 1)).Y.ConvertTo(ModelAndAnalysis.QuantityKind.Coordinates, ModelAndAnalysis.Model.Units)
        ' Straight-line distance between the two nodes. An element from (0, 0) to (3, 4) has
        ' length 5.
        Length_Orig = Math.Sqrt((ptINode.X - ptJNode.X) ^ 2 + (ptINode.Y - ptJNode.Y) ^ 2)
        Length = UnitConversionTables.ConvertToDisplayUnits(Length_Orig, ModelAndAnalysis.QuantityKind.Length1, ModelAndAnalysis.Model.Units)

        ' Calculate tertiary values.
        ElementVolume_Orig = Length_Orig * SectionCoef     ' Element's Volume
        ElementVolume = UnitConversionTables.ConvertToDisplayUnits(ElementVolume_Orig, ModelAndAnalysis.QuantityKind.Volume, ModelAndAnalysis.Model.Units)
        ElementMass = UnitConversionTables.ConvertToDisplayUnits(ElementVolume_Orig * Density, ModelAndAnalysis.QuantityKind.Mass, ModelAndAnalysis.Model.Units)    ' Element's Mass
        ' Full yield strength is yield stress times area. A yield of 250 on an area of 2 gives 500
        ' before display conversion.
        ElementStrength = UnitConversionTables.ConvertToDisplayUnits(YieldStress * SectionCoef, ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)  ' Element's full yield strength
        ' Euler elastic buckling load, Pi^2 * E * I / L^2. With E = 200, I = 2 and L = 10 this is
        ' about 9.87 * 400 / 100, or roughly 39.5. Dividing that load by the area gives the
        ' buckling stress.
        El_Buck_Load_Orig = Math.PI ^ 2 * ElasticModulus * Inertia / Length_Orig ^ 2   ' Strength due to elastic buckling
        El_Buck_Load = UnitConversionTables.ConvertToDisplayUnits(El_Buck_Load_Orig, ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)
        El_Buck_Stress = UnitConversionTables.ConvertToDisplayUnits(El_Buck_Load_Orig / SectionCoef, ModelAndAnalysis.QuantityKind.Stress, ModelAndAnalysis.Model.Units)

        ' Determine text to be displayed
        Me.lblInfoPanel_Number.Text = TextDecoder.DecodeString(-1800228522) & ModelAndAnalysis.ElementLabel(ElementNumber)
        Me.lblInfoPanel_X_Y_Condition.Text = TextDecoder.DecodeString(-1800213527)

        ' Don't show things that are zero
        If Density <> 0.0# Then
            DensityText = MathUtils.FormatFixed(Density_Orig, ModelAndAnalysis.Model.Decimals.Density) & TextDecoder.DecodeString(-1800238263) & ModelAndAnalysis.Model.Units.Density
            MassText = MathUtils.FormatFixed(ElementMass, ModelAndAnalysis.Model.Decimals.Mass) & TextDecoder.DecodeString(-1800238263) & ModelAndAnalysis.Model.Units.Mass
        Else
            DensityText = String.Empty
            MassText = String.Empty
        End If
        If YieldStress <> 0.0# Then
            YieldText = MathUtils.FormatFixed(YieldStress_Orig, ModelAndAnalysis.Model.Decimals.Stress) & TextDecoder.DecodeString(-1800238263) & ModelAndAnalysis.Model.Units.Stress
            StrengthText = MathUtils.FormatFixed(ElementStrength, ModelAndAnalysis.Model.Decimals.Force)
        Else
            YieldText = String.Empty
            StrengthText = String.Empty
        End If
        If Inertia <> 0.0# Then
            InertiaText = MathUtils.FormatFixed(Inertia_Orig, ModelAndAnalysis.Model.Decimals.MomentOfInertia)
            BucklingText = MathUtils.FormatFixed(El_Buck_Load, ModelAndAnalysis.Model.Decimals.Force)
            MathUtils.FormatFixed(El_Buck_Stress, ModelAndAnalysis.Model.Decimals.Stress)
        Else
            InertiaText = String.Empty
            BucklingText = String.Empty
        End If

        ' Lists the node pair, material number and name, density, modulus, yield, section number
        ' and name, area, inertia, length, volume, mass, strength and buckling load. Each value
        ' uses its own Decimals setting, and the separators stay in place when a value is blank.
        Me.lblInfoPanel_Spring_Load.Text = ModelAndAnalysis.NodeLabel(INode) & TextDecoder.DecodeString(-1800220317) & ModelAndAnalysis.NodeLabel(JNode) & TextDecoder.DecodeString(-1800238318) _
            & CStr(MaterialNum) & TextDecoder.DecodeString(-1800228435) & ModelAndAnalysis.Model.Material(CInt(MaterialNum - 1)).Name & TextDecoder.DecodeString(-1800238318) _
            & DensityText & TextDecoder.DecodeString(-1800238318) _
            & MathUtils.FormatFixed(ElasticModulus_Orig, ModelAndAnalysis.Model.Decimals.ElasticModulus) & TextDecoder.DecodeString(-1800238263) & ModelAndAnalysis.Model.Units.ElasticModulus & TextDecoder.DecodeString(-1800238318) _
            & YieldText & TextDecoder.DecodeString(-1800238318) _
            & CStr(SectionNum) & TextDecoder.DecodeString(-1800228435) & ModelAndAnalysis.Model.Section(CInt(SectionNum - 1)).Name & TextDecoder.DecodeString(-1800238318) _
            & MathUtils.FormatFixed(SectionCoef_Orig, ModelAndAnalysis.Model.Decimals.Area) & TextDecoder.DecodeString(-1800238263) & ModelAndAnalysis.Model.Units.Area & TextDecoder.DecodeString(-1800238318) _
            & InertiaText & TextDecoder.DecodeString(-1800238263) & ModelAndAnalysis.Model.Units.MomentOfInertia & TextDecoder.DecodeString(-1800238318) _
            & MathUtils.FormatFixed(Length, ModelAndAnalysis.Model.Decimals.Length1) & TextDecoder.DecodeString(-1800238263) & ModelAndAnalysis.Model.Units.Length1 & TextDecoder.DecodeString(-1800238318) _
            & MathUtils.FormatFixed(ElementVolume, ModelAndAnalysis.Model.Decimals.Volume) & TextDecoder.DecodeString(-1800238263) & ModelAndAnalysis.Model.Units.Volume & TextDecoder.DecodeString(-1800238318) _
            & MassText & TextDecoder.DecodeString(-1800238318) _
            & StrengthText & TextDecoder.DecodeString(-1800238263) & ModelAndAnalysis.Model.Units.Force & TextDecoder.DecodeString(-1800238318) _
            & BucklingText & TextDecoder.DecodeString(-1800238263) & ModelAndAnalysis.Model.Units.Force & TextDecoder.DecodeString(-1800238318)
    End Sub

    Private Sub InfoPanelPaint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles InfoPanel.Paint
        ' A one-pixel light grey border is drawn around the panel's client area on every paint.
        ControlPaint.DrawBorder(e.Graphics, Me.InfoPanel.ClientRectangle, Color.LightGray, ButtonBorderStyle.Solid)
    End Sub

    Public Sub MakeSureInfoPanelIsInDrawing()
        ' This code will run when the code needs to make sure that the InfoPanel is positioned
        ' inside the Picture control. Called after the InfoPanel is dragged to a new location.
        Dim PictureBox1LeftPixels As Integer
        Dim PictureBox1RightPixels As Integer
        Dim PictureBox1TopPixels As Integer
        Dim PictureBox1BottomPixels As Integer

        PictureBox1LeftPixels = Me.PictureBox1.Left
        ' The right limit is the picture box's right edge minus the panel width. With Left = 10,
        ' Width = 600 and a panel 150 wide, Left is kept within 10 to 460, so a drop at 500 moves
        ' to 460.
        PictureBox1RightPixels = Me.PictureBox1.Width + Me.PictureBox1.Left - Me.InfoPanel.Width
        If Me.InfoPanel.Left < PictureBox1LeftPixels Then Me.InfoPanel.Left = PictureBox1LeftPixels
        ' The left test runs before the right test. If the panel is wider than the picture box,
        ' the right limit wins and the panel's left edge sits left of the drawing. The top and
        ' bottom tests below work the same way.
        If Me.InfoPanel.Left > PictureBox1RightPixels Then Me.InfoPanel.Left = PictureBox1RightPixels

        PictureBox1TopPixels = Me.PictureBox1.Top
        PictureBox1BottomPixels = Me.PictureBox1.Height + Me.PictureBox1.Top - Me.InfoPanel.Height
        If Me.InfoPanel.Top < PictureBox1TopPixels Then Me.InfoPanel.Top = PictureBox1TopPixels
        If Me.InfoPanel.Top > PictureBox1BottomPixels Then Me.InfoPanel.Top = PictureBox1BottomPixels
    End Sub

    Private Sub RefreshDrawing(sender As System.Object, e As System.EventArgs) Handles mnuRefresh.Click
        ' Invalidate only marks the picture box for redrawing. The actual drawing happens when
        ' Windows Forms raises its Paint event.
        Me.PictureBox1.Invalidate()
    End Sub

End Class
