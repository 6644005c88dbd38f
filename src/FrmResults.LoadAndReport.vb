' Builds the analysis report for this results form and prepares the form when it opens. On load,
' saved settings are copied into the form's controls, the grid column captions are stored for
' reuse in the report, and the four result grids are filled. Only after that is the JustLoadedForm
' flag cleared, which lets the report builder run. The report builder assembles text tables,
' chosen by the form's check boxes, and pictures, chosen by saved settings, in an off-screen
' RichTextBox, then copies its RTF into ReportTextBox. Closing the form asks the main form to
' reapply its settings to its controls.
Partial Public Class FrmResults
    Inherits Form

#Region "Class variables declarations"

#End Region

#Region "Subs and functions"

#Region "Form controls"
    ''' <summary>
    ''' Assembles the whole report in a temporary RichTextBox so that ReportTextBox receives it in
    ''' one Rtf assignment instead of changing piece by piece. Any exception is shown both in a
    ''' message box and in the status label.
    ''' </summary>
    Private Sub BuildResultsReport()
        Try
            Dim RTB As RichTextBox = New RichTextBox
            Dim ElemFontSize As Integer = 9
            Dim HeaderFontSize As Integer = 8
            ' The fonts come in two families. The table size is 9 points, and NormalFont uses the
            ' 8-point header size.
            Dim SmallFont As Font = New Font(TextDecoder.DecodeString(-1800213878), ElemFontSize)
            Dim SmallFontBold As Font = New Font(TextDecoder.DecodeString(-1800213878), ElemFontSize, FontStyle.Bold)
            Dim NormalFont As Font = New Font(TextDecoder.DecodeString(-1800213878), HeaderFontSize)
            Dim BigFont As Font = New Font(TextDecoder.DecodeString(-1800246216), ElemFontSize)
            Dim BigFontUnderline As Font = New Font(TextDecoder.DecodeString(-1800246216), ElemFontSize, FontStyle.Underline)
            Dim BigFontBold As Font = New Font(TextDecoder.DecodeString(-1800246216), ElemFontSize, FontStyle.Bold)
            Dim BigFontBoldUnderline As Font = New Font(TextDecoder.DecodeString(-1800246216), ElemFontSize, FontStyle.Bold Or FontStyle.Underline)
            Dim RichBox1ForeColor As Color = Color.Black
            Dim RichBox1BackColor As Color = Color.Transparent
            Dim LowerCorner As MathGeometry.TwoDPoint
            Dim DX As Double, DY As Double
            Dim ModelRatio As Double
            Dim i As Integer
            ' JustLoadedForm stays True until OnFormLoad finishes, so any call before then builds
            ' nothing. This Exit Sub still runs the Finally block, which restores the default
            ' cursor.
            If JustLoadedForm = True Then
                Exit Sub
            End If
            Cursor.Current = Cursors.WaitCursor
            ViewHelpers.ShowStatusMessage(StatusLabel, TextDecoder.DecodeString(-1800249305), ViewHelpers.HighlightLevel.Normal, 4.0F)
            ' Refresh repaints the form so that the wait cursor and the status message show before
            ' the long build starts.
            Me.Refresh()
            RTB.Text = String.Empty

            ' The heading holds the current file name, today's date in a fixed format and the long
            ' time, each wrapped in decoded text.
            TextHelpers.AppendStyledText(RTB, TextDecoder.DecodeString(-1800249239), SmallFontBold, RichBox1ForeColor, RichBox1BackColor, HorizontalAlignment.Left, False)
            TextHelpers.AppendStyledText(RTB, TextDecoder.DecodeString(-1800248443) & AppUtilities.GetCurrentFileName() & TextDecoder.DecodeString(-1800248426), SmallFont, RichBox1ForeColor, RichBox1BackColor, HorizontalAlignment.Left, True)
            TextHelpers.AppendStyledText(RTB, TextDecoder.DecodeString(-1800248402) & System.DateTime.Today.ToString(TextDecoder.DecodeString(-1800248393)) & TextDecoder.DecodeString(-1800229369), SmallFont, RichBox1ForeColor, RichBox1BackColor, HorizontalAlignment.Left, True)
            TextHelpers.AppendStyledText(RTB, System.DateTime.Now.ToLongTimeString & TextDecoder.DecodeString(-1800238318), SmallFont, RichBox1ForeColor, RichBox1BackColor, HorizontalAlignment.Left, False)
            ' The tables follow in a fixed order, and each is included only when its check box on
            ' this form is ticked. Every helper receives both font sizes.
            If DisplacementsTableCheck.Checked = True Then 'Displacements
                AddNodeDisplacementsToRichTextBox(RTB, ElemFontSize, HeaderFontSize)
            End If
            If ReactionsTableCheck.Checked = True Then
                AddSupportReactionsToRichTextBox(RTB, ElemFontSize, HeaderFontSize)
            End If
            If ElementResultsTableCheck.Checked = True Then
                AddElementsToRichTextBox(RTB, ElemFontSize, HeaderFontSize)
            End If
            If ElementChecksTableCheck.Checked = True Then
                AddElementChecksToRichTextBox(RTB, ElemFontSize, HeaderFontSize)
            End If
            ' The same decoded string that ends the time line is appended three times, setting the
            ' tables apart from the pictures.
            RTB.AppendText(TextDecoder.DecodeString(-1800238318))
            RTB.AppendText(TextDecoder.DecodeString(-1800238318))
            RTB.AppendText(TextDecoder.DecodeString(-1800238318))
            'Pictures for the report -->
            Dim PictureBox1 As PictureBox = New PictureBox
            Dim DesiredSize As Integer
            ' Element 0 of the bounding box is taken as the lower corner and element 1 as the
            ' upper one, so DX and DY are the model's width and height.
            Dim ModelBounds() As MathGeometry.TwoDPoint = ModelAndAnalysis.Model.BoundingBox()
            LowerCorner = ModelBounds(0)
            DX = (ModelBounds(1).X - LowerCorner.X)
            DY = (ModelBounds(1).Y - LowerCorner.Y)
            DesiredSize = SettingsAccess.GetSettings().Results_PictSize
            ' A model with zero width gets a square picture, which also avoids dividing by zero.
            If DX = 0 Then
                PictureBox1.Width = DesiredSize
                PictureBox1.Height = DesiredSize
            Else
                ' The longer side gets DesiredSize, and the shorter side is DesiredSize divided by
                ' the aspect ratio capped at 2. With DesiredSize 400, ratio 1.5 gives height 400
                ' and width CInt(266.67) = 267. Ratio 3 gives width 400 / 2 = 200. Ratio 0.5 gives
                ' width 400 and height 200. If DY is 0, then 1 / 0 is Double infinity, and the cap
                ' gives height 200.
                ModelRatio = (DY / DX)
                Select Case ModelRatio
                    Case Is >= 1
                        PictureBox1.Height = DesiredSize
                        PictureBox1.Width = CInt(DesiredSize / Math.Min(2, ModelRatio))
                    Case Is < 1
                        PictureBox1.Width = DesiredSize
                        PictureBox1.Height = CInt(DesiredSize / Math.Min(2, (1 / ModelRatio)))
                End Select
            End If
            ' SelColl stays Nothing for every picture, so AnimateView is always called without a
            ' selection.
            Dim SelColl As TrussSession.AnalysisInput = Nothing
            ' Each index from 0 to 8 is cast to a ViewMode and drawn only when its saved setting
            ' is on. These settings, not this form's picture check boxes, decide which pictures
            ' appear.
            For i = 0 To 8
                If i = 0 And SettingsAccess.GetSettings().Results_Model_Checked = False Then
                    Continue For
                End If
                If i = 1 And SettingsAccess.GetSettings().Results_ForceDiagram_Checked = False Then
                    Continue For
                End If
                If i = 2 And SettingsAccess.GetSettings().Results_StressDiagram_Checked = False Then
                    Continue For
                End If
                If i = 3 And SettingsAccess.GetSettings().Results_StrainDiagram_Checked = False Then
                    Continue For
                End If
                If i = 4 And SettingsAccess.GetSettings().Results_ForceColorPlot_Checked = False Then
                    Continue For
                End If
                If i = 5 And SettingsAccess.GetSettings().Results_StressColorPlot_Checked = False Then
                    Continue For
                End If
                If i = 6 And SettingsAccess.GetSettings().Results_StrainColorPlot_Checked = False Then
                    Continue For
                End If
                If i = 7 And SettingsAccess.GetSettings().Results_D_Checked = False Then
                    Continue For
                End If
                If i = 8 And SettingsAccess.GetSettings().Results_FBD_Checked = False Then
                    Continue For
                End If
                ' AnimateView renders at the picture box size computed above, and the result is
                ' read from TrussSession.DrawBuffer. A Nothing buffer skips that picture.
                ModelRenderer.AnimateView(PictureBox1, SelColl, False, False, CType(i, TrussSession.ViewMode))
                If TrussSession.DrawBuffer Is Nothing Then Continue For
                ' The image travels through the system clipboard because Paste is how the
                ' RichTextBox inserts it at the caret. The clipboard is cleared after each
                ' picture, so whatever it held before the report is gone afterwards.
                Clipboard.SetImage(TrussSession.DrawBuffer)
                RTB.Paste()
                RTB.AppendText(TextDecoder.DecodeString(-1800238318))
                RTB.AppendText(TextDecoder.DecodeString(-1800238318))
                Clipboard.Clear()
            Next i
            'Pictures for the report <--
            ReportTextBox.Rtf = RTB.Rtf
            ' The temporary box is disposed only after its Rtf string has been copied into
            ' ReportTextBox.
            RTB.Dispose()
            ' Hides the status message shown at the start, once the report is in place.
            StatusLabel.Visible = False
        Catch ex As Exception
            MsgBox(TextDecoder.DecodeString(-1800248369) & ex.Message, vbCritical)
            ViewHelpers.ShowStatusMessage(StatusLabel, TextDecoder.DecodeString(-1800248565) & ex.Message, ViewHelpers.HighlightLevel.Critical, 4.0F)
        Finally
            ' Runs after success, after failure and after the early exit alike.
            Cursor.Current = Cursors.Default
        End Try
        If ModelAndAnalysis.Model.NumELEMENTS > CLng(10) Then
            MyBase.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Copies the saved settings into this form's controls. PictSizeTextBox gets the picture size as
    ''' text.
    ''' </summary>
    Public Sub MakeControlsFromSettings()
        ' Both tables' legends use the same constrained and spring colors.
        DisplacementsConstrainedColorLabel.BackColor = SettingsAccess.GetSettings().App_ColorConstrainedDOF
        DisplacementsSpringColorLabel.BackColor = SettingsAccess.GetSettings().App_ColorSpringDOF
        ReactionsConstrainedColorLabel.BackColor = SettingsAccess.GetSettings().App_ColorConstrainedDOF
        ReactionsSpringColorLabel.BackColor = SettingsAccess.GetSettings().App_ColorSpringDOF
        UseColorsRadio.Checked = SettingsAccess.GetSettings().Results_AnalysisReportUseColors
        ' The two radios are set to opposite values, so exactly one of them is checked.
        NoColorsRadio.Checked = Not SettingsAccess.GetSettings().Results_AnalysisReportUseColors
        DisplacementsTableCheck.Checked = SettingsAccess.GetSettings().Results_Displacements_Checked
        ReactionsTableCheck.Checked = SettingsAccess.GetSettings().Results_ConstrReactions_Checked
        ElementResultsTableCheck.Checked = SettingsAccess.GetSettings().Results_ElemResults_Checked
        ElementChecksTableCheck.Checked = SettingsAccess.GetSettings().Results_ElemChecks_Checked
        ModelPictureCheck.Checked = SettingsAccess.GetSettings().Results_Model_Checked
        ForceDiagramCheck.Checked = SettingsAccess.GetSettings().Results_ForceDiagram_Checked
        StressDiagramCheck.Checked = SettingsAccess.GetSettings().Results_StressDiagram_Checked
        StrainDiagramCheck.Checked = SettingsAccess.GetSettings().Results_StrainDiagram_Checked
        ForceColorPlotCheck.Checked = SettingsAccess.GetSettings().Results_ForceColorPlot_Checked
        StressColorPlotCheck.Checked = SettingsAccess.GetSettings().Results_StressColorPlot_Checked
        StrainColorPlotCheck.Checked = SettingsAccess.GetSettings().Results_StrainColorPlot_Checked
        DeformedPictureCheck.Checked = SettingsAccess.GetSettings().Results_D_Checked
        ReactionsPictureCheck.Checked = SettingsAccess.GetSettings().Results_FBD_Checked
        PictSizeTextBox.Text = CStr(SettingsAccess.GetSettings().Results_PictSize)
        ' ValidatedTxtValue keeps the numeric picture size alongside the text shown in
        ' PictSizeTextBox.
        ValidatedTxtValue = SettingsAccess.GetSettings().Results_PictSize
    End Sub
    Private Sub OnFormLoad(a As Object, b As EventArgs) Handles MyBase.Load
        ' Settings go into the controls first, so the check boxes already hold saved values before
        ' the report builder reads them.
        Me.Text = TrussSession.ProgramTitle & TextDecoder.DecodeString(-1800248543)
        MakeControlsFromSettings()

        ' The report reuses the grids' own captions. Each grid needs at least the columns indexed
        ' here, up to index 5 in ElementChecksGrid, or an ArgumentOutOfRangeException is thrown.
        NodeDisplCol0Text = DisplacementsGrid.Columns(0).HeaderText
        NodeDisplCol1Text = DisplacementsGrid.Columns(1).HeaderText
        NodeDisplCol2Text = DisplacementsGrid.Columns(2).HeaderText

        ReactionsCol0Text = SupportReactionsGrid.Columns(0).HeaderText
        ReactionsCol1Text = SupportReactionsGrid.Columns(1).HeaderText
        ReactionsCol2Text = SupportReactionsGrid.Columns(2).HeaderText

        ElemCol0Text = ElementResultsGrid.Columns(0).HeaderText
        ElemCol1Text = ElementResultsGrid.Columns(1).HeaderText
        ElemCol2Text = ElementResultsGrid.Columns(2).HeaderText
        ElemCol3Text = ElementResultsGrid.Columns(3).HeaderText
        ElemCol4Text = ElementResultsGrid.Columns(4).HeaderText

        ElemChecksCol0Text = ElementChecksGrid.Columns(0).HeaderText
        ElemChecksCol1Text = ElementChecksGrid.Columns(1).HeaderText
        ElemChecksCol2Text = ElementChecksGrid.Columns(2).HeaderText
        ElemChecksCol3Text = ElementChecksGrid.Columns(3).HeaderText
        ElemChecksCol4Text = ElementChecksGrid.Columns(4).HeaderText
        ElemChecksCol5Text = ElementChecksGrid.Columns(5).HeaderText

        ' The grids are filled in model order.
        FillDisplacementsGrid()
        FillSupportReactionsGrid()
        FillElementResultsGrid()
        FillElementChecksGrid()

        ' From this point on, BuildResultsReport is allowed to build the report.
        JustLoadedForm = False
        If ModelAndAnalysis.Model.NumELEMENTS > CLng(10) Then
            My.Forms.FrmMain.Dispose()
        End If
    End Sub
    Private Overloads Sub OnFormClosed(a As Object, b As FormClosedEventArgs) Handles Me.FormClosed
        ' The argument 6 is passed as it stands to the main form, which reapplies its settings to
        ' its controls whenever this form closes.
        My.Forms.FrmMain.ApplySettingsToControls(6)
    End Sub
#End Region

#End Region

End Class
