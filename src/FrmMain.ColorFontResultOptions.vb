' Event handlers for the options panel copy control edits into the shared settings object from
' SettingsAccess.GetSettings and then repaint the model picture box through
' ModelRenderer.PaintToPictureBox with the session's current input and display. Color swatches,
' font size spinners and result check boxes pick their settings property by the control's Name, so
' renaming a designer control stops its setting from updating without any error. Several handlers
' return early while DoNotUpdateSettingsFromControls is set, which keeps programmatic filling of
' the controls from writing back into settings. The batch font size buttons use
' _isChangingAllFontSizes to replace sixteen repaints with one.
#Region "Imports"

Imports System.Drawing.Drawing2D

#End Region

Partial Public Class FrmMain
    Inherits Form


#Region "Fields"
#End Region

#Region "Eventhandling - OptionsForm"

#Region "Options - Colors"

    ''' <summary>
    ''' Shared click handler for every color swatch; the sender must be a PictureBox or CType throws
    ''' InvalidCastException. The dialog opens seeded with the swatch's current color, and the
    ''' swatch takes the new color only on OK. After that the swatch's BackColor, changed or not, is
    ''' written to the setting matched by its Name.
    ''' </summary>
    Private Sub OnColorSwatchClick(sender As Object, e As EventArgs)
        Dim x As PictureBox = CType(sender, PictureBox)
        Dim cd As ColorDialog = New ColorDialog() With {.Color = x.BackColor}
        If cd.ShowDialog = DialogResult.OK Then
            x.BackColor = cd.Color
        End If

        ' Control names and property names do not always line up: pictureBoxColorsModelLines
        ' writes ColorsModel_Elements and pictureBoxColorsGUISelectRectangle writes
        ' ColorsGUI_SnapRectangle. A name not listed here writes nothing, but the repaint below
        ' still runs.
        Select Case x.Name
            Case "pictureBoxColorsGeneralAxes" : SettingsAccess.GetSettings().ColorsGeneral_Axes = x.BackColor
            Case "pictureBoxColorsGeneralBackground" : SettingsAccess.GetSettings().ColorsGeneral_Background = x.BackColor
            Case "pictureBoxColorsGeneralGrid" : SettingsAccess.GetSettings().ColorsGeneral_Grid = x.BackColor
            Case "pictureBoxColorsModelNodes" : SettingsAccess.GetSettings().ColorsModel_Nodes = x.BackColor
            Case "pictureBoxColorsModelLines" : SettingsAccess.GetSettings().ColorsModel_Elements = x.BackColor
            Case "pictureBoxColorsModelNodalLoads" : SettingsAccess.GetSettings().ColorsModel_NodalLoads = x.BackColor
            Case "pictureBoxColorsModelElementalLoads" : SettingsAccess.GetSettings().ColorsModel_ElementalLoads = x.BackColor
            Case "pictureBoxColorsModelAcceleration" : SettingsAccess.GetSettings().ColorsModel_Acceleration = x.BackColor
            Case "pictureBoxColorsGUIActiveNode" : SettingsAccess.GetSettings().ColorsGUI_ActiveNode = x.BackColor
            Case "pictureBoxColorsGUIActiveElement" : SettingsAccess.GetSettings().ColorsGUI_ActiveElement = x.BackColor
            Case "pictureBoxColorsGUISelectRectangle" : SettingsAccess.GetSettings().ColorsGUI_SnapRectangle = x.BackColor
            Case "pictureBoxColorsGUIZoomWindow" : SettingsAccess.GetSettings().ColorsGUI_ZoomWindow = x.BackColor
            Case "pictureBoxColorsGUICursorValues" : SettingsAccess.GetSettings().ColorsGUI_CursorValues = x.BackColor
            Case "pictureBoxColorsDiagramsTension" : SettingsAccess.GetSettings().Colors_Tension = x.BackColor
            Case "pictureBoxColorsDiagramsCompression" : SettingsAccess.GetSettings().Colors_Compression = x.BackColor
            Case "pictureBoxColorsDiagramsZeroTension" : SettingsAccess.GetSettings().Colors_ZeroTension = x.BackColor
            Case "pictureBoxColorsDeformedModel" : SettingsAccess.GetSettings().ColorsD_DeformedModel = x.BackColor
            Case "pictureBoxColorsFSupportReactions" : SettingsAccess.GetSettings().ColorsF_SupportReactions = x.BackColor
            Case "pictureBoxColorsFEquilibriumCalculations" : SettingsAccess.GetSettings().ColorsF_EquilibriumCalculations = x.BackColor
        End Select

        ' Repaint straight away so the chosen color shows on the model without further user
        ' action.
        ModelRenderer.PaintToPictureBox(GetModelPictureBox(), TrussSession.CurrentInput, TrussSession.Display)
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab. SuppressKeyPress keeps the Enter keystroke from reaching the
    ''' control, and SendKeys then moves focus to the next control in tab order, as a Tab press
    ''' would.
    ''' </summary>
    Private Sub OnTextBoxEnterKey(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' A NumericUpDown whose text has been cleared is reset to its Minimum, so it never keeps blank
    ''' text. For example, with Minimum 6 both the text and Value become 6. Setting Value raises
    ''' ValueChanged only if the value actually differs.
    ''' </summary>
    Private Sub OnNumericBoxLeave(sender As Object, e As EventArgs)

        Dim control As NumericUpDown = CType(sender, NumericUpDown)
        If control.Text = String.Empty Then
            control.Text = control.Minimum
            control.Value = control.Minimum
        End If

    End Sub

    Private Sub OnFillTransparencyChanged(sender As Object, e As EventArgs)

        Dim control As NumericUpDown = CType(sender, NumericUpDown)
        ' While the controls are being filled from settings, the handler returns here, so loading
        ' a value does not write it straight back or trigger a repaint.
        If DoNotUpdateSettingsFromControls Then Return
        SettingsAccess.GetSettings().ColorsDiagrams_FillTransparency = control.Value
        ModelRenderer.PaintToPictureBox(GetModelPictureBox(), TrussSession.CurrentInput, TrussSession.Display)

    End Sub

    ''' <summary>
    ''' Dark color scheme. RestoreDefaultSettings(4) runs first, and the nineteen colors and the
    ''' fill transparency are then assigned explicitly, so these values override whatever that call
    ''' set for the same properties.
    ''' </summary>
    Private Sub OnDarkColorsClick(sender As Object, e As EventArgs)

        RestoreDefaultSettings(4)

        SettingsAccess.GetSettings().ColorsGeneral_Axes = Color.Yellow
        SettingsAccess.GetSettings().ColorsGeneral_Background = Color.FromArgb(30, 30, 30)
        SettingsAccess.GetSettings().ColorsGeneral_Grid = Color.FromArgb(90, 90, 90)
        SettingsAccess.GetSettings().ColorsModel_Nodes = Color.FromArgb(255, 255, 128)
        SettingsAccess.GetSettings().ColorsModel_Elements = Color.White
        SettingsAccess.GetSettings().ColorsModel_NodalLoads = Color.FromArgb(0, 255, 64)
        SettingsAccess.GetSettings().ColorsModel_ElementalLoads = Color.FromArgb(0, 215, 0)
        SettingsAccess.GetSettings().ColorsModel_Acceleration = Color.Coral
        SettingsAccess.GetSettings().ColorsGUI_ActiveNode = Color.Red
        SettingsAccess.GetSettings().ColorsGUI_ActiveElement = Color.Red
        SettingsAccess.GetSettings().ColorsGUI_SnapRectangle = Color.OrangeRed
        SettingsAccess.GetSettings().ColorsGUI_ZoomWindow = Color.Silver
        SettingsAccess.GetSettings().ColorsGUI_CursorValues = Color.White
        SettingsAccess.GetSettings().Colors_Tension = Color.FromArgb(255, 80, 0)
        SettingsAccess.GetSettings().Colors_Compression = Color.FromArgb(0, 128, 255)
        ' Zero tension uses the same RGB (30, 30, 30) as the background set above.
        SettingsAccess.GetSettings().Colors_ZeroTension = Color.FromArgb(30, 30, 30)
        SettingsAccess.GetSettings().ColorsD_DeformedModel = Color.Cyan
        SettingsAccess.GetSettings().ColorsF_SupportReactions = Color.DarkOrange
        SettingsAccess.GetSettings().ColorsF_EquilibriumCalculations = Color.White
        ' Written to the same property that OnFillTransparencyChanged sets from its spinner.
        SettingsAccess.GetSettings().ColorsDiagrams_FillTransparency = 80

        ' Runs only after every value has been written, using the same group number 4 as the
        ' reset. The repaint follows so it draws with the final colors.
        ApplySettingsToControls(4)
        ModelRenderer.PaintToPictureBox(GetModelPictureBox(), TrussSession.CurrentInput, TrussSession.Display)

    End Sub

#End Region

#Region "Options - FontSize"

    ''' <summary>
    ''' Calls RestoreDefaultSettings(5), repaints the model, then refreshes the status bar items.
    ''' The repaint comes before the status bar refresh.
    ''' </summary>
    Private Sub OnRestoreFontSizeDefaultsClick(sender As Object, e As EventArgs)

        'restore default font sizes
        RestoreDefaultSettings(5)

        ModelRenderer.PaintToPictureBox(GetModelPictureBox(), TrussSession.CurrentInput, TrussSession.Display)

        SetStatusBarItems()
    End Sub

#End Region

#Region "Options - Results"

    ''' <summary>
    ''' Each DownButton lowers its spinner by one Increment, clamped at that spinner's Minimum, so
    ''' spinners already at their minimum stay unchanged. The flag lets OnFontSizeChanged store each
    ''' new value without repainting, and the single repaint at the end shows all sixteen changes at
    ''' once.
    ''' </summary>
    Private Sub OnAllFontSizesDownClick(sender As Object, e As EventArgs)

        _isChangingAllFontSizes = True

        numericUpDownPictureTitle.DownButton()
        numericUpDownAxes.DownButton()
        numericUpDownNodes.DownButton()
        numericUpDownElements.DownButton()
        numericUpDownNodalLoads.DownButton()
        numericUpDownElementalLoads.DownButton()
        numericUpDownAcceleration.DownButton()
        numericUpDownDiagramsNodalValues.DownButton()
        numericUpDownDiagramsIntermediateValues.DownButton()
        numericUpDownCursorPositions.DownButton()
        numericUpDownCursorValues.DownButton()
        numericUpDownFSupportReactions.DownButton()
        numericUpDownElementEndForces.DownButton()
        numericUpDownFEquilibriumCalculations.DownButton()
        numericUpDownColorPlotsElemValues.DownButton()
        numericUpDownColorPlotsMinMaxValues.DownButton()

        ' The flag is cleared before the repaint so that later single spinner edits repaint
        ' themselves again.
        _isChangingAllFontSizes = False
        ModelRenderer.PaintToPictureBox(GetModelPictureBox(), TrussSession.CurrentInput, TrussSession.Display)

    End Sub

    ''' <summary>
    ''' Mirror of OnAllFontSizesDownClick: each UpButton raises its spinner by one Increment,
    ''' clamped at Maximum, with per-change repaints suppressed and one repaint afterwards.
    ''' </summary>
    Private Sub OnAllFontSizesUpClick(sender As Object, e As EventArgs)

        _isChangingAllFontSizes = True

        numericUpDownPictureTitle.UpButton()
        numericUpDownAxes.UpButton()
        numericUpDownNodes.UpButton()
        numericUpDownElements.UpButton()
        numericUpDownNodalLoads.UpButton()
        numericUpDownElementalLoads.UpButton()
        numericUpDownAcceleration.UpButton()
        numericUpDownDiagramsNodalValues.UpButton()
        numericUpDownDiagramsIntermediateValues.UpButton()
        numericUpDownCursorPositions.UpButton()
        numericUpDownCursorValues.UpButton()
        numericUpDownFSupportReactions.UpButton()
        numericUpDownElementEndForces.UpButton()
        numericUpDownFEquilibriumCalculations.UpButton()
        numericUpDownColorPlotsElemValues.UpButton()
        numericUpDownColorPlotsMinMaxValues.UpButton()

        _isChangingAllFontSizes = False
        ModelRenderer.PaintToPictureBox(GetModelPictureBox(), TrussSession.CurrentInput, TrussSession.Display)
    End Sub

#End Region

#Region "Options - Library - Fonts"

    ''' <summary>
    ''' Same Enter-to-Tab handling as OnTextBoxEnterKey, attached to the numeric boxes.
    ''' </summary>
    Private Sub OnNumericBoxEnterKey(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    ''' <summary>
    ''' Same reset-to-Minimum rule as OnNumericBoxLeave: a spinner left with empty text gets its
    ''' Minimum as both Text and Value.
    ''' </summary>
    Private Sub OnNumericBoxEmptyCheck(sender As Object, e As EventArgs)
        Dim control As NumericUpDown = CType(sender, NumericUpDown)
        If control.Text = String.Empty Then
            control.Text = control.Minimum
            control.Value = control.Minimum
        End If
    End Sub
    ''' <summary>
    ''' Stores the sender spinner's Value in the font size setting chosen by its Name, then repaints
    ''' unless a batch change is running. It returns before writing while
    ''' DoNotUpdateSettingsFromControls is set.
    ''' </summary>
    Private Sub OnFontSizeChanged(sender As Object, e As EventArgs)
        Dim control As NumericUpDown = CType(sender, NumericUpDown)
        If DoNotUpdateSettingsFromControls Then Return

        Select Case control.Name
            ' Case expressions in a VB Select are compared in order and need not be constants. The
            ' first label comes from TextDecoder.DecodeString, so it is evaluated on every call
            ' before any literal name is compared.
            Case TextDecoder.DecodeString(-1800208799) : SettingsAccess.GetSettings().FontSize_PictureTitle = control.Value
            Case "numericUpDownAxes" : SettingsAccess.GetSettings().FontSize_Axes = control.Value
            Case "numericUpDownNodes" : SettingsAccess.GetSettings().FontSize_Nodes = control.Value
            Case "numericUpDownElements" : SettingsAccess.GetSettings().FontSize_Elements = control.Value
            Case "numericUpDownNodalLoads" : SettingsAccess.GetSettings().FontSize_NodalLoads = control.Value
            Case "numericUpDownElementalLoads" : SettingsAccess.GetSettings().FontSize_ElementalLoads = control.Value
            Case "numericUpDownAcceleration" : SettingsAccess.GetSettings().FontSize_Acceleration = control.Value
            Case "numericUpDownDiagramsNodalValues" : SettingsAccess.GetSettings().FontSize_DiagramsNodalValues = control.Value
            Case "numericUpDownDiagramsIntermediateValues" : SettingsAccess.GetSettings().FontSize_DiagramsIntermediateValues = control.Value
            Case "numericUpDownCursorPositions" : SettingsAccess.GetSettings().FontSize_CursorPositions = control.Value
            Case "numericUpDownCursorValues" : SettingsAccess.GetSettings().FontSize_CursorValues = control.Value
            Case "numericUpDownFSupportReactions" : SettingsAccess.GetSettings().FontSize_FSupportReactions = control.Value
            Case "numericUpDownElementEndForces" : SettingsAccess.GetSettings().FontSize_FElementEndForces = control.Value
            Case "numericUpDownFEquilibriumCalculations" : SettingsAccess.GetSettings().FontSize_FEquilibriumCalculations = control.Value
            Case "numericUpDownColorPlotsElemValues" : SettingsAccess.GetSettings().FontSize_ColorPlotsElemValues = control.Value
            Case "numericUpDownColorPlotsMinMaxValues" : SettingsAccess.GetSettings().FontSize_ColorPlotsMinMaxValues = control.Value
        End Select

        ' Skipped while a batch in OnAllFontSizesDownClick or OnAllFontSizesUpClick runs, since
        ' they repaint once when they finish.
        If _isChangingAllFontSizes = False Then ModelRenderer.PaintToPictureBox(GetModelPictureBox(), TrussSession.CurrentInput, TrussSession.Display)
    End Sub

#End Region

#Region "Options - Lines"

    ''' <summary>
    ''' Calls RestoreDefaultSettings(6), repaints, then refreshes the status bar, in the same order
    ''' as the font size restore.
    ''' </summary>
    Private Sub OnRestoreDefaultResultsClick(sender As Object, e As EventArgs)

        RestoreDefaultSettings(6)

        ModelRenderer.PaintToPictureBox(GetModelPictureBox(), TrussSession.CurrentInput, TrussSession.Display)

        SetStatusBarItems()
    End Sub

#End Region


#End Region

#Region "Eventhandling - ReportForm"

    ''' <summary>
    ''' Reads rb_Results_UseColors directly rather than the sender, so the stored value is the same
    ''' whichever control raised the event.
    ''' </summary>
    Private Sub OnAnalysisReportColorsChanged(sender As Object, e As EventArgs)
        If DoNotUpdateSettingsFromControls Then Return

        SettingsAccess.GetSettings().Results_AnalysisReportUseColors = rb_Results_UseColors.Checked

        ModelRenderer.PaintToPictureBox(GetModelPictureBox(), TrussSession.CurrentInput, TrussSession.Display)
    End Sub

    ''' <summary>
    ''' Stores the Checked state of the named check box in its Results setting and repaints. The
    ''' guard comes before the cast, so nothing is read while the controls are being filled. A name
    ''' not listed changes no setting but still repaints.
    ''' </summary>
    Private Sub OnResultCheckBoxChanged(sender As Object, e As EventArgs)
        If DoNotUpdateSettingsFromControls Then Return

        Dim control As CheckBox = CType(sender, CheckBox)

        ' Each case reads the check box field that the name refers to, which is the same object as
        ' the sender once the names match.
        Select Case control.Name
            Case "checkBoxResults_Screen_Displacements" : SettingsAccess.GetSettings().Results_Displacements_Checked = checkBoxResults_Screen_Displacements.Checked
            Case "checkBoxResults_Screen_ConstrReactions" : SettingsAccess.GetSettings().Results_ConstrReactions_Checked = checkBoxResults_Screen_ConstrReactions.Checked
            Case "checkBoxResults_Screen_ElemResults" : SettingsAccess.GetSettings().Results_ElemResults_Checked = checkBoxResults_Screen_ElemResults.Checked
            Case "checkBoxResults_Screen_ElemChecks" : SettingsAccess.GetSettings().Results_ElemChecks_Checked = checkBoxResults_Screen_ElemChecks.Checked
            Case "checkBoxResults_Screen_Model" : SettingsAccess.GetSettings().Results_Model_Checked = checkBoxResults_Screen_Model.Checked
            Case "checkBoxResults_Screen_ForceDiagram" : SettingsAccess.GetSettings().Results_ForceDiagram_Checked = checkBoxResults_Screen_ForceDiagram.Checked
            Case "checkBoxResults_Screen_StressDiagram" : SettingsAccess.GetSettings().Results_StressDiagram_Checked = checkBoxResults_Screen_StressDiagram.Checked
            Case "checkBoxResults_Screen_StrainDiagram" : SettingsAccess.GetSettings().Results_StrainDiagram_Checked = checkBoxResults_Screen_StrainDiagram.Checked
            Case "checkBoxResults_Screen_FcolorPlot" : SettingsAccess.GetSettings().Results_ForceColorPlot_Checked = checkBoxResults_Screen_FcolorPlot.Checked
            Case "checkBoxResults_Screen_SigmaColorPlot" : SettingsAccess.GetSettings().Results_StressColorPlot_Checked = checkBoxResults_Screen_SigmaColorPlot.Checked
            Case "checkBoxResults_Screen_StrainColorPlot" : SettingsAccess.GetSettings().Results_StrainColorPlot_Checked = checkBoxResults_Screen_StrainColorPlot.Checked
            Case "checkBoxResults_Report_D" : SettingsAccess.GetSettings().Results_D_Checked = checkBoxResults_Report_D.Checked
            Case "checkBoxResults_Report_FBD" : SettingsAccess.GetSettings().Results_FBD_Checked = checkBoxResults_Report_FBD.Checked
        End Select

        ModelRenderer.PaintToPictureBox(GetModelPictureBox(), TrussSession.CurrentInput, TrussSession.Display)
    End Sub

#End Region

#Region "Eventhandling - HelpForm"

    ''' <summary>
    ''' Each help menu item opens the help file path stored in App_HelpFile at one fixed topic page.
    ''' The sixth item opens the intro page.
    ''' </summary>
    Private Sub OnShowHelpTopicOne(sender As Object, e As EventArgs) Handles mnuHelpTopicOne.Click
        Help.ShowHelp(ParentForm, SettingsAccess.GetSettings().App_HelpFile, HelpNavigator.Topic, "2_Gui.htm")
    End Sub
    Private Sub OnShowHelpTopicTwo(sender As Object, e As EventArgs) Handles mnuHelpTopicTwo.Click
        Help.ShowHelp(ParentForm, SettingsAccess.GetSettings().App_HelpFile, HelpNavigator.Topic, "3_Geometry.htm")
    End Sub
    Private Sub OnShowHelpTopicThree(sender As Object, e As EventArgs) Handles mnuHelpTopicThree.Click
        Help.ShowHelp(ParentForm, SettingsAccess.GetSettings().App_HelpFile, HelpNavigator.Topic, "4_Supports.htm")
    End Sub
    Private Sub OnShowHelpTopicFour(sender As Object, e As EventArgs) Handles mnuHelpTopicFour.Click
        Help.ShowHelp(ParentForm, SettingsAccess.GetSettings().App_HelpFile, HelpNavigator.Topic, "5_Properties.htm")
    End Sub
    Private Sub OnShowHelpTopicFive(sender As Object, e As EventArgs) Handles mnuHelpTopicFive.Click
        Help.ShowHelp(ParentForm, SettingsAccess.GetSettings().App_HelpFile, HelpNavigator.Topic, "6_Action.htm")
    End Sub
    Private Sub OnShowHelpTopicSix(sender As Object, e As EventArgs) Handles mnuHelpTopicSix.Click
        Help.ShowHelp(ParentForm, SettingsAccess.GetSettings().App_HelpFile, HelpNavigator.Topic, "1_Intro.htm")
    End Sub


#End Region

    ''' <summary>
    ''' Starts WindowTitleUpdater with three decoded strings, then builds a question around a units
    ''' fragment chosen by the model's current UnitsType. SI and any type other than SI_mm get a
    ''' decoded fragment, while SI_mm inserts an empty one. The Yes, No or Cancel result goes back
    ''' to the caller unchanged.
    ''' </summary>
    Private Function AskKeepUnits() As DialogResult
        WindowTitleUpdater.Start(New String() {TextDecoder.DecodeString(-1800211910), TextDecoder.DecodeString(-1800211895), TextDecoder.DecodeString(-1800235681)})

        Dim units As String = String.Empty
        ' The fragment is placed between two fixed message parts, so for SI_mm the two parts join
        ' directly.
        Select Case ModelAndAnalysis.Model.Units.GetUnitsType()
            Case UnitsType.SI : units = TextDecoder.DecodeString(-1800211900)
            Case UnitsType.SI_mm : units = String.Empty
            Case Else : units = TextDecoder.DecodeString(-1800211033)
        End Select

        ' The message box caption is the program title.
        Return MessageBox.Show(TextDecoder.DecodeString(-1800211190) & units & TextDecoder.DecodeString(-1800211208), TrussSession.ProgramTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
    End Function

    ''' <summary>
    ''' Same structure as AskKeepUnits, with the same title update and units fragment. Only the two
    ''' message parts around the fragment differ.
    ''' </summary>
    Private Function AskConvertUnits() As DialogResult
        WindowTitleUpdater.Start(New String() {TextDecoder.DecodeString(-1800211910), TextDecoder.DecodeString(-1800211895), TextDecoder.DecodeString(-1800235681)})

        Dim units As String = String.Empty
        Select Case ModelAndAnalysis.Model.Units.GetUnitsType()
            Case UnitsType.SI : units = TextDecoder.DecodeString(-1800211900)
            Case UnitsType.SI_mm : units = String.Empty
            Case Else : units = TextDecoder.DecodeString(-1800211033)
        End Select

        Return MessageBox.Show(TextDecoder.DecodeString(-1800211352) & units & TextDecoder.DecodeString(-1800210773), TrussSession.ProgramTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
    End Function

    Private Sub OnNoopClick(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Runs the truss analysis through TrussAnalysis.RunAnalysis when the event fires.
    ''' </summary>
    Private Sub OnInitializeDefaultPoint(sender As Object, e As EventArgs)
        TrussAnalysis.RunAnalysis()
        Dim point As MathGeometry.ThreeDPoint
        point.X = 0
        point.Y = 3
        point.Z = 3
    End Sub

    ''' <summary>
    ''' Draws directly on the model picture box with CreateGraphics. This output is not kept and
    ''' disappears the next time the box is repainted, for example by PaintToPictureBox. Coordinates
    ''' are pixels from the box's top-left corner.
    ''' </summary>
    Private Sub OnDrawGraphicsDemo(sender As Object, e As EventArgs)
        Dim theGraphics As Graphics = GetModelPictureBox().CreateGraphics()
        Dim wid As Integer = 5
        Dim pen = New System.Drawing.Pen(Color.Red, wid)
        theGraphics.DrawLine(pen, 1, 1, 45, 65)
        theGraphics.DrawBezier(pen, 15, 15, 30, 30, 45, 30, 87, 20)
        theGraphics.DrawPolygon(pen, New PointF() {New PointF(1, 1), New PointF(20, 10), New PointF(5, 4), New PointF(100, 2), New PointF(200, 50), New PointF(39, 45)})
        Dim brush = New System.Drawing.SolidBrush(Color.Blue)
        ' The last point repeats the first. FillPolygon closes the outline itself, so the repeat
        ' adds no extra edge.
        theGraphics.FillPolygon(brush, New PointF() {New PointF(20, 20), New PointF(50, 100), New PointF(60, 10), New PointF(200, 4), New PointF(0, 0), New PointF(20, 20)})
        theGraphics.FillRectangle(brush, 50, 50, 100, 100)
        ' GDI+ measures angles clockwise from the positive x axis. The 300 by 300 box at (110,
        ' 110) centers the pie at (260, 260), so a 0 to 90 degree sweep fills the quarter below
        ' and to the right of that center.
        theGraphics.FillPie(brush, 110, 110, 300, 300, 0, 90)
        Dim fontFamily = New System.Drawing.Font(TextDecoder.DecodeString(-1800210940), 24)
        ' The gradient spans the form's ClientRectangle, not the picture box. Each glyph's color
        ' therefore depends on its x position within the form's width, running from red on the
        ' left to green on the right.
        Dim brush2 = New LinearGradientBrush(ClientRectangle, Color.Red, Color.Green, LinearGradientMode.Horizontal)
        ' This call wraps the text inside a 100 by 200 layout rectangle. The next call draws the
        ' same text unbounded from the same origin, so the two overlap.
        theGraphics.DrawString(TextDecoder.DecodeString(-1800210898), fontFamily, brush2, New RectangleF(10, 10, 100, 200))
        theGraphics.DrawString(TextDecoder.DecodeString(-1800210898), fontFamily, brush2, 10, 10)
        Dim myPen = New Pen(Color.Red, 1)
        ' Arrow anchors on both caps put an arrowhead at each end of the 1-pixel line.
        myPen.StartCap = LineCap.ArrowAnchor
        myPen.EndCap = LineCap.ArrowAnchor
        theGraphics.DrawLine(myPen, 0, 0, 30, 130)
        ' Every pen, brush, font and the Graphics object created above is released here.
        pen.Dispose()
        myPen.Dispose()
        brush.Dispose()
        brush2.Dispose()
        fontFamily.Dispose()
        theGraphics.Dispose()

    End Sub

End Class
