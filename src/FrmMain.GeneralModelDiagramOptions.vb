' Event handlers for the main form's option controls copy each check box, text box, numeric box
' and radio button value into the shared settings object from SettingsAccess.GetSettings(). They
' then repaint the drawing picture box from TrussSession.CurrentInput and TrussSession.Display, so
' the change shows at once. Most handlers first test DoNotUpdateSettingsFromControls, so change
' events raised while code fills the controls from the settings neither write back nor repaint.
' Text boxes go through a validation pair: a Validating handler cancels focus loss and marks the
' box with ErrorProvider1 and a coral background, and a Validated handler clears that mark and
' stores the value. Key handlers turn Enter into Tab so focus moves on, which starts that
' validation.
#Region "Imports"


#End Region ' Imports

Partial Public Class FrmMain
    Inherits Form

#Region "Form Properties"

    ''' <summary>
    ''' Only update settings if the controls are not being filled from the settings.
    ''' </summary>
    Private Sub OnGeneralOptionChecked(ByVal sender As Object, ByVal e As System.EventArgs)

        ' While the flag is set, nothing is written or refreshed, so filling a check box from the
        ' settings cannot write its own value back.
        If Not Me.DoNotUpdateSettingsFromControls Then

            Dim _settingToUpdate As String

            ' DirectCast throws InvalidCastException if this handler is attached to anything other
            ' than a CheckBox.
            _settingToUpdate = DirectCast(sender, CheckBox).Name

            ' The sender's Name is matched against the name constants in FrmSettingsDefaults to
            ' pick the one setting to write. A name with no case writes nothing, but the three
            ' refresh steps below still run.
            Select Case _settingToUpdate

                'general
                Case FrmSettingsDefaults.cb_DrawGeneral_ShowAxes_Name
                    SettingsAccess.GetSettings().DrawGeneral_ShowAxes = GetShowAxesCheckBox().Checked
                Case FrmSettingsDefaults.cb_DrawGeneral_ShowGrid_Name
                    SettingsAccess.GetSettings().DrawGeneral_ShowGrid = GetShowGridCheckBox().Checked
                Case FrmSettingsDefaults.cb_DrawGeneral_SnapModeOption_Name
                    SettingsAccess.GetSettings().DrawGeneral_SnapModeOption = cb_DrawGeneral_SnapModeOption.Checked
                Case FrmSettingsDefaults.cb_DrawGeneral_SnapToNodeOption_Name
                    SettingsAccess.GetSettings().DrawGeneral_SnapToNodeOption = GetSnapToNodeCheckBox().Checked
                Case FrmSettingsDefaults.cb_Program_ShowInfoPanel_Name
                    SettingsAccess.GetSettings().Program_ShowInfoPanel = cb_Program_ShowInfoPanel.Checked
                Case FrmSettingsDefaults.cb_DrawGeneral_PanelShowNodeProperties_Name
                    SettingsAccess.GetSettings().DrawGeneral_PanelShowNodeProperties = cb_DrawGeneral_PanelShowNodeProperties.Checked
                Case FrmSettingsDefaults.cb_DrawGeneral_PanelShowElementProperties_Name
                    SettingsAccess.GetSettings().DrawGeneral_PanelShowElementProperties = cb_DrawGeneral_PanelShowElementProperties.Checked
                Case FrmSettingsDefaults.cb_DrawGeneral_ShowTruss2DIcon_Name
                    SettingsAccess.GetSettings().DrawGeneral_ShowTruss2DIcon = cb_DrawGeneral_ShowTruss2DIcon.Checked
                Case FrmSettingsDefaults.cb_Program_AllowToCheckForUpdates_Name
                    SettingsAccess.GetSettings().Program_AllowToCheckForUpdates = cb_Program_AllowToCheckForUpdates.Checked


            End Select
            ' These refresh steps sit outside the Select. They run after every accepted toggle,
            ' whichever setting changed, and after that setting already holds its new value.
            SetStatusBarItems()

            Call UpdateInfoPanelVisibility()

            Call ModelRenderer.PaintToPictureBox(GetDrawingPictureBox(), TrussSession.CurrentInput, TrussSession.Display)
        End If

    End Sub

    ''' <summary>
    ''' Be sure the dot is always used where necessary.
    ''' </summary>
    Private Sub OnDecimalSeparatorTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Keeps decimal input in dot form by rewriting any comma the user types.
        Dim _changedTextBox As TextBox

        _changedTextBox = DirectCast(sender, TextBox)

        ' Only a comma triggers the rewrite. Assigning Text raises TextChanged again, but that
        ' second pass finds no comma and stops.
        If _changedTextBox.Text.Contains(ES.VBStrings.DecimalSeparator_Comma) Then
            ' The caret index is saved because assigning Text moves the caret. A comma-to-dot swap
            ' keeps the length, so the old index still points at the same character: typing "2,5"
            ' with the caret at 3 gives "2.5" with the caret at 3.
            Dim pos As Integer = _changedTextBox.SelectionStart
            _changedTextBox.Text = _changedTextBox.Text.Replace(","c, "."c)
            _changedTextBox.SelectionStart = pos
        End If

    End Sub

    ''' <summary>
    ''' KeyDown handler for a text box that may carry a validation error. If ErrorProvider1 holds a
    ''' message for it, the next key press wipes the rejected text and the error mark, so the user
    ''' starts over in an empty, normally coloured box.
    ''' </summary>
    Private Sub OnErrorTextBoxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim _textBox As TextBox

        _textBox = DirectCast(sender, TextBox)

        ' GetError returns an empty string when no error is set, so a box without an error keeps
        ' its text.
        If ErrorProvider1.GetError(_textBox) <> String.Empty Then
            _textBox.Text = String.Empty
            ErrorProvider1.SetError(_textBox, String.Empty)
            _textBox.BackColor = SystemColors.Window
            e.Handled = True
        End If

        'Avoid the beep when pressing Return.
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress keeps the Enter key from reaching the box, which is what beeps. The
            ' Tab sent instead moves focus to the next control, which raises validation for this
            ' one.
            e.SuppressKeyPress = True
            SendKeys.Send(ES.VBStrings.Keys_Tab)
        End If

    End Sub

    ''' <summary>
    ''' Validating handler that accepts numbers from 0.00001 up to 100000. Anything else sets
    ''' e.Cancel, so focus stays in the box; the whole text is selected for retyping; and the box
    ''' gets the same error message and coral colour that OnSizeTextBoxValidated and
    ''' OnErrorTextBoxKeyDown remove.
    ''' </summary>
    Private Sub ValidatePositiveValue(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim _textBox As TextBox
        Dim _llimit As Double

        _llimit = 0.00001
        _textBox = DirectCast(sender, TextBox)

        ' IsNumeric screens out non-numbers, and Val then reads the value with a dot as the
        ' decimal separator. "0.000001" is numeric but below the limit, so it fails; "0.00001"
        ' itself passes, because the test is strictly less than.
        If Not IsNumeric(_textBox.Text) OrElse Val(_textBox.Text) < _llimit Then
            e.Cancel = True
            _textBox.Select(0, _textBox.Text.Length)
            ErrorProvider1.SetError(_textBox, "Valid values are larger than " & _llimit)
            _textBox.BackColor = Color.LightCoral
        Else
            ' The upper bound is checked only once the lower one passes. 100000 itself is accepted
            ' because the test is strictly greater than, while 100000.5 is rejected.
            If Val(_textBox.Text) > 100000.0 Then
                e.Cancel = True
                _textBox.Select(0, _textBox.Text.Length)
                ErrorProvider1.SetError(_textBox, _
                "Valid values are lower than " & 100000.0)
                _textBox.BackColor = Color.LightCoral
            End If
        End If

    End Sub

    ''' <summary>
    ''' Validating handler that accepts only whole numbers from 600 to 1400 inclusive, marking a
    ''' failure the same way ValidatePositiveValue does.
    ''' </summary>
    Private Sub ValidateIntegerRangeInput(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim _textBox As TextBox = DirectCast(sender, TextBox)

        ' The last test compares the value with its integer part. "800.5" fails because Int gives
        ' 800, while "600", "800" and "1400" pass, and "1401" fails the range test.
        If Not IsNumeric(_textBox.Text) OrElse _
            Val(_textBox.Text) < 600 OrElse _
            Val(_textBox.Text) > 1400 OrElse _
            Val(_textBox.Text) <> Int(Val(_textBox.Text)) Then
            e.Cancel = True
            _textBox.Select(0, _textBox.Text.Length)
            ErrorProvider1.SetError(_textBox, _
            "Only integer values from " & 600 & " to " & 1400)
            _textBox.BackColor = Color.LightCoral
        End If

    End Sub

    ''' <summary>
    ''' Validated is raised only when no Validating handler cancelled, so the text is treated as
    ''' accepted here. The error mark and colour are cleared first, then the box's Name picks which
    ''' setting to store and which status message to show.
    ''' </summary>
    Private Sub OnSizeTextBoxValidated(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim _textBox As TextBox = DirectCast(sender, TextBox)

        ErrorProvider1.SetError(_textBox, String.Empty)
        _textBox.BackColor = SystemColors.Window

        'the message is displayed on the status bar
        Select Case _textBox.Name
            Case FrmSettingsDefaults.tb_DrawGeneral_GridSize_Name
                ' The text goes through Val and back through CStr before it is stored as a string,
                ' so leading zeros are dropped: "007" is stored as "7".
                SettingsAccess.GetSettings().DrawGeneral_GridSize = CStr(Val(tb_DrawGeneral_GridSize.Text))
                ViewHelpers.ShowStatusMessage(GetStatusLabel(), TextDecoder.DecodeString(-1800209571) & SettingsAccess.GetSettings().DrawGeneral_GridSize, _
                                              ViewHelpers.HighlightLevel.Info, 4.0F)
            Case FrmSettingsDefaults.tb_DrawGeneral_SnapSize_Name
                SettingsAccess.GetSettings().DrawGeneral_SnapSize = CStr(Val(tb_DrawGeneral_SnapSize.Text))
                ViewHelpers.ShowStatusMessage(GetStatusLabel(), TextDecoder.DecodeString(-1800209563) & SettingsAccess.GetSettings().DrawGeneral_SnapSize, _
                                              ViewHelpers.HighlightLevel.Info, 4.0F)
            Case FrmSettingsDefaults.tb_Results_PictSize_Name
                ' CInt rounds the parsed value to the nearest whole number, with halves going to
                ' the even neighbour: 800.5 gives 800 and 801.5 gives 802.
                SettingsAccess.GetSettings().Results_PictSize = CInt(Val(tb_Results_PictSize.Text))
                ViewHelpers.ShowStatusMessage(GetStatusLabel(), TextDecoder.DecodeString(-1800209779) & CStr(SettingsAccess.GetSettings().Results_PictSize), _
                                              ViewHelpers.HighlightLevel.Info, 4.0F)
        End Select

        ' The repaint runs for any validated box, even one whose name matches no case.
        Call ModelRenderer.PaintToPictureBox(GetDrawingPictureBox(), TrussSession.CurrentInput, TrussSession.Display)

    End Sub

    ''' <summary>
    ''' Button handler for restoring defaults. The repaint follows RestoreDefaultSettings so it
    ''' draws with whatever that call changed, and the status bar is refreshed last.
    ''' </summary>
    Private Sub OnRestoreModelDefaultsClick(ByVal sender As Object, ByVal e As System.EventArgs)

        RestoreDefaultSettings(2)

        Call ModelRenderer.PaintToPictureBox(GetDrawingPictureBox(), TrussSession.CurrentInput, TrussSession.Display)

        SetStatusBarItems()

    End Sub

    Private Sub OnModelOptionChecked(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim _settingToUpdate As String

        ' The same guard as the general options applies. Each model display check box maps by name
        ' to the DrawModel setting of the same name.
        If Not Me.DoNotUpdateSettingsFromControls Then

            _settingToUpdate = DirectCast(sender, CheckBox).Name

            Select Case _settingToUpdate

                'model
                Case FrmSettingsDefaults.cb_DrawModel_NodShowNodes_Name
                    SettingsAccess.GetSettings().DrawModel_NodShowNodes = cb_DrawModel_NodShowNodes.Checked
                Case FrmSettingsDefaults.cb_DrawModel_NodShowNum_Name
                    SettingsAccess.GetSettings().DrawModel_NodShowNum = cb_DrawModel_NodShowNum.Checked
                Case FrmSettingsDefaults.cb_DrawModel_NodShowConstraints_Name
                    SettingsAccess.GetSettings().DrawModel_NodShowConstraints = cb_DrawModel_NodShowConstraints.Checked
                Case FrmSettingsDefaults.cb_DrawModel_NodShowXCoord_Name
                    SettingsAccess.GetSettings().DrawModel_NodShowXCoord = cb_DrawModel_NodShowXCoord.Checked
                Case FrmSettingsDefaults.cb_DrawModel_NodShowYCoord_Name
                    SettingsAccess.GetSettings().DrawModel_NodShowYCoord = cb_DrawModel_NodShowYCoord.Checked
                Case FrmSettingsDefaults.cb_DrawModel_NodShowSprings_Name
                    SettingsAccess.GetSettings().DrawModel_NodShowSprings = cb_DrawModel_NodShowSprings.Checked
                Case FrmSettingsDefaults.cb_DrawModel_NodShowSpringValues_Name
                    SettingsAccess.GetSettings().DrawModel_NodShowSpringValues = cb_DrawModel_NodShowSpringValues.Checked
                Case FrmSettingsDefaults.cb_DrawModel_EleShowLines_Name
                    SettingsAccess.GetSettings().DrawModel_EleShowLines = cb_DrawModel_EleShowLines.Checked
                Case FrmSettingsDefaults.cb_DrawModel_EleShowNum_Name
                    SettingsAccess.GetSettings().DrawModel_EleShowNum = cb_DrawModel_EleShowNum.Checked
                Case FrmSettingsDefaults.cb_DrawModel_EleShowAngles_Name
                    SettingsAccess.GetSettings().DrawModel_EleShowAngles = cb_DrawModel_EleShowAngles.Checked
                Case FrmSettingsDefaults.cb_DrawModel_EleShowOrientation_Name
                    SettingsAccess.GetSettings().DrawModel_EleShowOrientation = cb_DrawModel_EleShowOrientation.Checked
                Case FrmSettingsDefaults.cb_DrawModel_EleShowMaterials_Name
                    SettingsAccess.GetSettings().DrawModel_EleShowMaterials = cb_DrawModel_EleShowMaterials.Checked
                Case FrmSettingsDefaults.cb_DrawModel_EleShowSections_Name
                    SettingsAccess.GetSettings().DrawModel_EleShowSections = cb_DrawModel_EleShowSections.Checked
                Case FrmSettingsDefaults.cb_DrawModel_EleShowLengths_Name
                    SettingsAccess.GetSettings().DrawModel_EleShowLengths = cb_DrawModel_EleShowLengths.Checked
                Case FrmSettingsDefaults.cb_DrawModel_LoadsShowNodal_Name
                    SettingsAccess.GetSettings().DrawModel_LoadsShowNodal = cb_DrawModel_LoadsShowNodal.Checked
                Case FrmSettingsDefaults.cb_DrawModel_LoadsShowNodalValues_Name
                    SettingsAccess.GetSettings().DrawModel_LoadsShowNodalValues = cb_DrawModel_LoadsShowNodalValues.Checked
                Case FrmSettingsDefaults.cb_DrawModel_LoadsShowElemental_Name
                    SettingsAccess.GetSettings().DrawModel_LoadsShowElemental = cb_DrawModel_LoadsShowElemental.Checked
                Case FrmSettingsDefaults.cb_DrawModel_LoadsShowElementalValues_Name
                    SettingsAccess.GetSettings().DrawModel_LoadsShowElementalValues = cb_DrawModel_LoadsShowElementalValues.Checked
                Case FrmSettingsDefaults.cb_DrawModel_AccelShowVectors_Name
                    SettingsAccess.GetSettings().DrawModel_AccelShowVectors = cb_DrawModel_AccelShowVectors.Checked
                Case FrmSettingsDefaults.cb_DrawModel_AccelShowValues_Name
                    SettingsAccess.GetSettings().DrawModel_AccelShowValues = cb_DrawModel_AccelShowValues.Checked
                Case FrmSettingsDefaults.cb_DrawModel_NodABCNumbering_Name
                    SettingsAccess.GetSettings().DrawModel_NodABCNumbering = cb_DrawModel_NodABCNumbering.Checked
                Case FrmSettingsDefaults.cb_DrawModel_EleABCNumbering_Name
                    SettingsAccess.GetSettings().DrawModel_EleABCNumbering = cb_DrawModel_EleABCNumbering.Checked
                Case FrmSettingsDefaults.cb_DrawModel_ShowUnitsOnDrawing_Name
                    SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing = cb_DrawModel_ShowUnitsOnDrawing.Checked
            End Select

            ' Only the drawing is repainted here; unlike the general options, the status bar and
            ' info panel are not refreshed.
            Call ModelRenderer.PaintToPictureBox(GetDrawingPictureBox(), TrussSession.CurrentInput, TrussSession.Display)
        End If

    End Sub

    Private Sub OnElementWidthChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not Me.DoNotUpdateSettingsFromControls Then
            ' Convert.ToInt32 rounds the Decimal Value to the nearest integer, with halves going
            ' to even, so 2.5 gives 2 and 3.5 gives 4.
            SettingsAccess.GetSettings().DrawModel_EleWidth = Convert.ToInt32(nud_DrawModel_EleWidth.Value)
            Call ModelRenderer.PaintToPictureBox(GetDrawingPictureBox(), TrussSession.CurrentInput, TrussSession.Display)
        End If

    End Sub

    ''' <summary>
    ''' Avoid the program to send a beep when hitting ENTER.
    ''' </summary>
    Private Sub OnTextBoxReturnKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        'Avoid the beep when pressing Return.
        If e.KeyCode = Keys.Enter Then
            ' This is the same Enter-to-Tab step as in OnErrorTextBoxKeyDown, without the error
            ' clearing.
            e.SuppressKeyPress = True
            SendKeys.Send(ES.VBStrings.Keys_Tab)
        End If

    End Sub

    ''' <summary>
    ''' Clear possible empty not validated box values.
    ''' </summary>
    Private Sub OnNumericBoxEmptyReset(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Handler for a numeric box the user has left blank.
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        ' An empty Text means the digits were deleted. Both Text and Value are set to Minimum, so
        ' the display and the number agree again.
        If nud.Text = String.Empty Then
            ' Minimum is a Decimal, converted implicitly to its string form for the display.
            nud.Text = nud.Minimum
            nud.Value = nud.Minimum
        End If
    End Sub

    Private Sub OnResultantForcesOptionChecked(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not Me.DoNotUpdateSettingsFromControls Then
            ' This handler serves a single check box, so there is no name dispatch.
            SettingsAccess.GetSettings().DrawModel_LoadsResultantForcesOption = cb_DrawModel_LoadsResultantForces.Checked
            Call ModelRenderer.PaintToPictureBox(GetDrawingPictureBox(), TrussSession.CurrentInput, TrussSession.Display)
        End If

    End Sub

    Private Sub OnRestoreDiagramDefaultsClick(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The same restore pattern applies as in the model defaults, using group 3.
        RestoreDefaultSettings(3)

        Call ModelRenderer.PaintToPictureBox(GetDrawingPictureBox(), TrussSession.CurrentInput, TrussSession.Display)
        SetStatusBarItems()

    End Sub

    Private Sub OnDiagramOptionChecked(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not Me.DoNotUpdateSettingsFromControls Then
            ' This dispatch covers the DrawDiagrams display options and the two ColorPlots
            ' options, one setting per check box name.
            Select Case DirectCast(sender, CheckBox).Name
                Case FrmSettingsDefaults.cb_DrawDiagrams_ShowNodalValues_Name
                    SettingsAccess.GetSettings().DrawDiagrams_ShowNodalValues = cb_DrawDiagrams_ShowNodalValues.Checked
                Case FrmSettingsDefaults.cb_DrawDiagrams_ShowIntermediateValues_Name
                    SettingsAccess.GetSettings().DrawDiagrams_ShowIntermediateValues = cb_DrawDiagrams_ShowIntermediateValues.Checked
                Case FrmSettingsDefaults.cb_DrawDiagrams_ShowIntermediateLines_Name
                    SettingsAccess.GetSettings().DrawDiagrams_ShowIntermediateLines = cb_DrawDiagrams_ShowIntermediateLines.Checked
                Case FrmSettingsDefaults.cb_DrawDiagrams_ShowFill_Name
                    SettingsAccess.GetSettings().DrawDiagrams_ShowFill = cb_DrawDiagrams_ShowFill.Checked
                Case FrmSettingsDefaults.cb_ColorPlots_PlotOnDeformed_Name
                    SettingsAccess.GetSettings().ColorPlots_PlotOnDeformed = cb_ColorPlots_PlotOnDeformed.Checked
                Case FrmSettingsDefaults.cb_ColorPlots_PlotDrawValues_Name
                    SettingsAccess.GetSettings().ColorPlots_PlotDrawValues = cb_ColorPlots_PlotDrawValues.Checked
            End Select
            Call ModelRenderer.PaintToPictureBox(GetDrawingPictureBox(), TrussSession.CurrentInput, TrussSession.Display)
        End If

    End Sub

    ''' <summary>
    ''' Set the displayed image according to the option.
    ''' </summary>
    Private Sub OnBottomFiberRadioChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Handler shared by the two sign-convention radio buttons.
        Dim _rb As RadioButton
        Dim _pictureIndex As Integer

        _rb = DirectCast(sender, RadioButton)

        ' The sign image is switched before the guard, so it also follows the radio buttons while
        ' they are filled from the settings.
        Select Case _rb.Name
            Case pc_FrmMain_ToolStripView.rb_DrawDiagrams_Shear_Bending_Axial_Name, _
            pc_FrmMain_ToolStripView.rb_DrawDiagrams_Shear_Bending_Combined_Name

                ' Index 1 stands for the Axial button and 2 for Combined. imageList2 is
                ' zero-based, hence the minus one below, which selects image 0 or 1.
                If rb_DrawDiagrams_Shear_Bending_Axial.Checked Then
                    _pictureIndex = 1
                Else
                    _pictureIndex = 2
                End If
                pictureBoxDiagramSign.Image = imageList2.Images(_pictureIndex - 1)

        End Select

        ' Switching between the two radio buttons raises CheckedChanged on both. Each call writes
        ' the same value, taken from rb_DrawDiagrams_Shear_Bending_Axial.
        If Not Me.DoNotUpdateSettingsFromControls Then
            Select Case _rb.Name
                Case pc_FrmMain_ToolStripView.rb_DrawDiagrams_Shear_Bending_Axial_Name, _
                      pc_FrmMain_ToolStripView.rb_DrawDiagrams_Shear_Bending_Combined_Name
                    SettingsAccess.GetSettings().DrawDiagrams_ALLPositiveDirectionBottomFiber = _
                        rb_DrawDiagrams_Shear_Bending_Axial.Checked
            End Select
            Call ModelRenderer.PaintToPictureBox(GetDrawingPictureBox(), TrussSession.CurrentInput, TrussSession.Display)
        End If

    End Sub

    ''' <summary>
    ''' This is the same Enter-to-Tab step for numeric boxes: the key press is suppressed and focus
    ''' moves to the next control.
    ''' </summary>
    Private Sub OnNumericBoxReturnKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        'Avoid the beep when pressing Return.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send(ES.VBStrings.Keys_Tab)
        End If

    End Sub

    ''' <summary>
    ''' Clear possible empty not validated box values.
    ''' </summary>
    Private Sub OnNumericUpDownEmptyReset(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The reset is identical to OnNumericBoxEmptyReset: an emptied box shows Minimum and takes
        ' Minimum as its Value.
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        If nud.Text = String.Empty Then
            nud.Text = nud.Minimum
            nud.Value = nud.Minimum
        End If
    End Sub

    Private Sub OnLineWidthChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not Me.DoNotUpdateSettingsFromControls Then
            ' The Decimal Value is assigned without an explicit conversion, unlike the element
            ' width handler, which rounds to Int32.
            SettingsAccess.GetSettings().ColorPlots_LineWidth = nud_ColorPlots_LineWidth.Value
            Call ModelRenderer.PaintToPictureBox(GetDrawingPictureBox(), TrussSession.CurrentInput, TrussSession.Display)
        End If
    End Sub

    ''' <summary>
    ''' This restore handler follows the same order as the other two: restore, repaint, then status
    ''' bar.
    ''' </summary>
    Private Sub OnRestoreColorDefaultsClick(ByVal sender As Object, ByVal e As System.EventArgs)

        RestoreDefaultSettings(4)

        Call ModelRenderer.PaintToPictureBox(GetDrawingPictureBox(), TrussSession.CurrentInput, TrussSession.Display)
        SetStatusBarItems()

    End Sub

#End Region ' Form Properties

End Class

Namespace ES
    ''' <summary>
    ''' These are the comma that OnDecimalSeparatorTextChanged looks for and the SendKeys code for
    ''' the Tab key. SendKeys needs named keys such as Tab written in braces.
    ''' </summary>
    Friend Module VBStrings
        Public Const DecimalSeparator_Comma As String = ","
        Public Const Keys_Tab As String = "{TAB}"
    End Module
End Namespace
