' Shows analysis results in four grids and a text report, and stores the report options in the
' shared settings. Each Fill method clears its grid and stops if the model is not analysed.
' Otherwise it adds labelled rows through AddGridRow, coloured by DofColor or FailColor. Element
' rows come from FormatElementResults and BuildElementUtilizationRow. Reset, regenerate, sort and
' copy handlers all work on these grids. Option controls write settings only while JustLoadedForm
' is false. The picture-size box sets ErrorInTxt during validation, so HandleLeaveValidField skips
' the report rebuild until the flag clears.
Partial Public Class FrmResults
    Inherits System.Windows.Forms.Form

    Private Sub PaintChecksGroupBorder(ByVal a As Object, ByVal b As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles ElementChecksGrid.CellPainting
        'this event is used to avoid the messy border between different area of the datagridview
        If ElementChecksGrid.Columns(2).Index = b.ColumnIndex Then
            ' The cell is painted normally first, so the border below is drawn on top of finished
            ' content.
            b.Paint(b.CellBounds, DataGridViewPaintParts.All)
            ' The width arguments run left, top, right, bottom as 0, 0, 2, 0, so only a 2-pixel
            ' right edge is drawn.
            ControlPaint.DrawBorder(b.Graphics, b.CellBounds, ElementChecksGrid.GridColor, 0, ButtonBorderStyle.Solid, ElementChecksGrid.GridColor, 0, ButtonBorderStyle.Solid, ElementChecksGrid.GridColor, 2, ButtonBorderStyle.Solid, ElementChecksGrid.GridColor, 0, ButtonBorderStyle.Solid)
            ' Without Handled the grid would paint the cell again with its default border and hide
            ' the divider.
            b.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Wired to FormClosed: the closed window is disposed.
    ''' </summary>
    Private Sub DisposeOnFormClosed(ByVal a As Object, ByVal b As System.EventArgs) Handles Me.FormClosed
        ' Once the window is closed it is disposed, so any reference to this form is unusable
        ' afterwards and a new instance is needed to show results again.
        MyBase.Dispose()
    End Sub

    Private Sub HandleDisplacementsResetOrderClick(ByVal a As Object, ByVal b As System.EventArgs) Handles DisplacementsResetOrderButton.Click
        ' Refilling puts the rows back in model order.
        FillDisplacementsGrid()

        ' ClearGrid has already reset the arrow during the fill; this repeats the reset for the
        ' column the grid still records as sorted.
        If DisplacementsGrid.SortedColumn IsNot Nothing Then
            DisplacementsGrid.SortedColumn.HeaderCell.SortGlyphDirection = SortOrder.None
        End If
    End Sub

    Private Sub HandleReactionsResetOrderClick(ByVal a As Object, ByVal b As System.EventArgs) Handles ReactionsResetOrderButton.Click
        FillSupportReactionsGrid()
        If SupportReactionsGrid.SortedColumn IsNot Nothing Then
            SupportReactionsGrid.SortedColumn.HeaderCell.SortGlyphDirection = SortOrder.None
        End If
    End Sub

    Private Sub HandleElementResultsResetOrderClick(ByVal a As Object, ByVal b As System.EventArgs) Handles ElementResultsResetOrderButton.Click
        FillElementResultsGrid()
        If ElementResultsGrid.SortedColumn IsNot Nothing Then
            ElementResultsGrid.SortedColumn.HeaderCell.SortGlyphDirection = SortOrder.None
        End If
    End Sub

    Private Sub HandleElementChecksResetOrderClick(ByVal a As Object, ByVal b As System.EventArgs) Handles ElementChecksResetOrderButton.Click
        FillElementChecksGrid()
        If ElementChecksGrid.SortedColumn IsNot Nothing Then
            ElementChecksGrid.SortedColumn.HeaderCell.SortGlyphDirection = SortOrder.None
        End If
    End Sub
    Private Sub HandleDisplacementsHelp(ByVal a As Object, ByVal b As System.EventArgs) Handles TabPageDisplacements.HelpRequested
        ' Pressing F1 on a tab page raises HelpRequested. Each tab opens its own topic, picked by
        ' a string id, in the help file named in the settings.
        Help.ShowHelp(Me.ParentForm, SettingsAccess.GetSettings().App_HelpFile, HelpNavigator.Topic, TextDecoder.DecodeString(-1800245432))
    End Sub
    Private Sub HandleReactionsHelp(ByVal a As Object, ByVal b As System.EventArgs) Handles TabPageReactions.HelpRequested
        Help.ShowHelp(Me.ParentForm, SettingsAccess.GetSettings().App_HelpFile, HelpNavigator.Topic, TextDecoder.DecodeString(-1800245397))
    End Sub
    Private Sub HandleElementResultsHelp(ByVal a As Object, ByVal b As System.EventArgs) Handles TabPageElementResults.HelpRequested
        Help.ShowHelp(Me.ParentForm, SettingsAccess.GetSettings().App_HelpFile, HelpNavigator.Topic, TextDecoder.DecodeString(-1800245385))
    End Sub
    Private Sub HandleElementChecksHelp(ByVal a As Object, ByVal b As System.EventArgs) Handles TabPageElementChecks.HelpRequested
        Help.ShowHelp(Me.ParentForm, SettingsAccess.GetSettings().App_HelpFile, HelpNavigator.Topic, TextDecoder.DecodeString(-1800245603))
    End Sub
    Private Sub HandleReportHelp(ByVal a As Object, ByVal b As System.EventArgs) Handles TabPageReport.HelpRequested
        Help.ShowHelp(Me.ParentForm, SettingsAccess.GetSettings().App_HelpFile, HelpNavigator.Topic, TextDecoder.DecodeString(-1800245596))
    End Sub
    ''' <summary>
    ''' Takes the 1-based element number and returns five display strings for the element results
    ''' grid: axial force, stress, strain, elongation and strain energy. Example with N=10000,
    ''' A=1000, E=200000, L=5000: stress 10, strain 5e-5, elongation 0.25, energy
    ''' 0.5*10000²*5000/(200000*1000) = 1250. A zero area or modulus gives Infinity or NaN rather
    ''' than an exception, because Double division does not throw.
    ''' </summary>
    Private Function FormatElementResults(ByVal a As Long) As String()
        'returns an array of strings, used to create the rows in dgv
        'creates a string array, produces only the results in actual engineering UNITS (not SI)
        ' a is the actual member  not the index

        Dim L, A1, EcE, fy, I1 As Double
        Dim Ncr As Double
        Dim dStress, dForce As Double
        ' The Element, Material and Section tables are zero-based, while element numbers and the
        ' material and section references stored on an element are 1-based, hence each -1.
        EcE = ModelAndAnalysis.Model.Material(ModelAndAnalysis.Model.Element(a - 1).Material - 1).ElasticModulus2.ConvertTo(ModelAndAnalysis.QuantityKind.ElasticModulus, ModelAndAnalysis.Model.Units)
        fy = ModelAndAnalysis.Model.Material(ModelAndAnalysis.Model.Element(a - 1).Material - 1).YieldStress.ConvertTo(ModelAndAnalysis.QuantityKind.Stress, ModelAndAnalysis.Model.Units)
        A1 = ModelAndAnalysis.Model.Section(ModelAndAnalysis.Model.Element(a - 1).Section - 1).Area.ConvertTo(ModelAndAnalysis.QuantityKind.Area, ModelAndAnalysis.Model.Units)
        I1 = ModelAndAnalysis.Model.Section(ModelAndAnalysis.Model.Element(a - 1).Section - 1).MomentOfInertia2.ConvertTo(ModelAndAnalysis.QuantityKind.MomentOfInertia, ModelAndAnalysis.Model.Units)
        ' ElementLength takes the 1-based number directly, unlike the table lookups above.
        L = ModelAndAnalysis.Model.ElementLength(a)


        ' Column 1 of the element's row in the local forces matrix is taken as the axial force; a
        ' negative value means compression.
        dForce = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(a - 1, 1)
        dStress = dForce / A1
        Dim dStrain As Double = dStress / EcE

        ' Elongation is length times strain, so it carries the sign of the force.
        Dim dUc As Double = L * dStrain
        ' Strain energy N²L/(2EA) is never negative, whatever the sign of the force.
        Dim dUe As Double = 0.5 * dForce ^ 2 * L / (EcE * A1)
        ' Euler load pi²EI/L², made negative to match the compression sign of dForce, so N/Ncr comes
        ' out positive for compressed members. Example: E=200000, I=1e6, L=5000 gives about
        ' -78957, and dForce=-39478 gives a ratio of 0.5.
        Ncr = -Math.PI ^ 2 * EcE * I1 / L ^ 2
        Dim dLpCR As Double = dForce / Ncr
        Dim dUtil As Double = Math.Abs(dStress / fy)
        ' Values are computed in model units and converted to display units only here, each
        ' rounded to its own decimals setting.
        Return {MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(dForce, ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units), ModelAndAnalysis.Model.Decimals.Force),
                MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(dStress, ModelAndAnalysis.QuantityKind.Stress, ModelAndAnalysis.Model.Units), ModelAndAnalysis.Model.Decimals.Stress),
                MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(dStrain, ModelAndAnalysis.QuantityKind.Strain, ModelAndAnalysis.Model.Units), ModelAndAnalysis.Model.Decimals.Strain),
                MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(dUc, ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.Model.Units), ModelAndAnalysis.Model.Decimals.Displacement),
                MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(dUe, ModelAndAnalysis.QuantityKind.Energy, ModelAndAnalysis.Model.Units), ModelAndAnalysis.Model.Decimals.Energy)}
    End Function
    ''' <summary>
    ''' Returns eight strings in a fixed order: force, buckling load, buckling ratio, buckling flag,
    ''' stress, yield limit, yield ratio, yield flag. The two flags are Boolean.ToString text, which
    ''' FailColor reads back. FillElementChecksGrid picks entries by position, so the order must not
    ''' change.
    ''' </summary>
    Private Function BuildElementUtilizationRow(ByVal a As Long) As String()
        'returns an array of strings, used to create the rows in dgv
        'creates a string array, produces only the results in actual engineering UNITS (not SI)
        ' a is the actual member  not the index

        Dim L, A1, EcE, fy, I1 As Double
        Dim Ncr As Double
        Dim dStress, dForce As Double
        Dim strBucklingLoad As String = String.Empty
        Dim strYieldLimit As String = String.Empty
        Dim strYieldUtil As String = String.Empty
        Dim bYieldCheck As Boolean = False

        Dim strBucklingRatio As String = String.Empty
        Dim bBucklingCheck As Boolean = False

        EcE = ModelAndAnalysis.Model.Material(ModelAndAnalysis.Model.Element(a - 1).Material - 1).ElasticModulus2.ConvertTo(ModelAndAnalysis.QuantityKind.ElasticModulus, ModelAndAnalysis.Model.Units)
        fy = ModelAndAnalysis.Model.Material(ModelAndAnalysis.Model.Element(a - 1).Material - 1).YieldStress.ConvertTo(ModelAndAnalysis.QuantityKind.Stress, ModelAndAnalysis.Model.Units)
        A1 = ModelAndAnalysis.Model.Section(ModelAndAnalysis.Model.Element(a - 1).Section - 1).Area.ConvertTo(ModelAndAnalysis.QuantityKind.Area, ModelAndAnalysis.Model.Units)
        I1 = ModelAndAnalysis.Model.Section(ModelAndAnalysis.Model.Element(a - 1).Section - 1).MomentOfInertia2.ConvertTo(ModelAndAnalysis.QuantityKind.MomentOfInertia, ModelAndAnalysis.Model.Units)
        L = ModelAndAnalysis.Model.ElementLength(a)

        dForce = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(a - 1, 1)
        dStress = dForce / A1
        Dim dUe As Double = 0.5 * dForce ^ 2 * L / (EcE * A1)
        ' Euler load pi²EI/L², negative like compressive dForce. With I1=0 this is zero and the ratio
        ' below becomes infinite.
        Ncr = -Math.PI ^ 2 * EcE * I1 / L ^ 2
        Dim dLpCR As Double = dForce / Ncr
        ' The yield ratio is stress over yield stress without sign. Example: -120 with fy=235
        ' gives 0.51; 250 gives 1.06.
        Dim dUtil As Double = Math.Abs(dStress / fy)

        Dim strForc As String = MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(dForce, ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units), ModelAndAnalysis.Model.Decimals.Force)
        ' Only compressed members get a buckling load. A zero I1 shows the fixed text instead.
        If dForce < 0.0 Then
            If I1 = 0 Then
                ' A fixed text from TextDecoder stands in for the load when there is no inertia.
                strBucklingLoad = TextDecoder.DecodeString(-1800245454)
            Else
                strBucklingLoad = MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(Ncr, ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units), ModelAndAnalysis.Model.Decimals.Force)
            End If
        Else
            strBucklingLoad = String.Empty
        End If

        Dim strStress As String = MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(dStress, ModelAndAnalysis.QuantityKind.Stress, ModelAndAnalysis.Model.Units), ModelAndAnalysis.Model.Decimals.Stress)

        strYieldLimit = String.Empty
        ' With no yield stress the limit cell shows the same fixed text used for missing data.
        If fy = 0 Then
            strYieldLimit = TextDecoder.DecodeString(-1800245454)
        ElseIf dForce >= 0.0 Then
            strYieldLimit = MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(fy, ModelAndAnalysis.QuantityKind.Stress, ModelAndAnalysis.Model.Units), ModelAndAnalysis.Model.Decimals.Stress)
        Else
            strYieldLimit = MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(-fy, ModelAndAnalysis.QuantityKind.Stress, ModelAndAnalysis.Model.Units), ModelAndAnalysis.Model.Decimals.Stress)
        End If



        strYieldUtil = String.Empty
        ' With fy=0, dUtil is infinite or NaN, so the fixed text replaces the number.
        If fy = 0 Then
            strYieldUtil = TextDecoder.DecodeString(-1800245454)
        Else
            strYieldUtil = MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(dUtil, ModelAndAnalysis.QuantityKind.Utilization, ModelAndAnalysis.Model.Units), ModelAndAnalysis.Model.Decimals.Utilization)
        End If

        ' Requiring fy > 0 keeps a member with no yield stress, whose ratio is infinite or NaN,
        ' from being flagged.
        If dUtil >= 1.0# AndAlso fy > 0.0 Then
            bYieldCheck = True
        Else
            bYieldCheck = False
        End If


        strBucklingRatio = String.Empty
        ' This cell holds the buckling ratio N/Ncr. It is filled only for
        ' compressed members (dForce < 0).
        If dForce < 0 Then
            If I1 = 0 Then
                strBucklingRatio = TextDecoder.DecodeString(-1800245454)
            Else
                ' The ratio is positive because both dForce and Ncr are negative here.
                strBucklingRatio = MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(dLpCR, ModelAndAnalysis.QuantityKind.Utilization, ModelAndAnalysis.Model.Units), ModelAndAnalysis.Model.Decimals.Utilization)
            End If

            ' I1 > 0 keeps a zero-inertia member from being flagged by its infinite ratio.
            If dLpCR >= 1.0# AndAlso I1 > 0 Then
                bBucklingCheck = True
            Else
                bBucklingCheck = False
            End If
        Else
            ' Members in tension or carrying no force get a blank ratio and no flag.
            strBucklingRatio = String.Empty
            bBucklingCheck = False
        End If

        ' Entry 3 and entry 7 are flags rather than cells; the checks grid uses them only for
        ' colour.
        Return {strForc, strBucklingLoad, strBucklingRatio,
                bBucklingCheck.ToString, strStress, strYieldLimit, strYieldUtil, bYieldCheck.ToString}
    End Function
    Private Sub HandleGridKeyDown(ByVal a As Object, ByVal b As System.Windows.Forms.KeyEventArgs) Handles DisplacementsGrid.KeyDown, SupportReactionsGrid.KeyDown, ElementResultsGrid.KeyDown, ElementChecksGrid.KeyDown
        ' One handler serves all four grids. The sender identifies the grid that received the key.
        Dim dGdGv As DataGridView = CType(a, DataGridView)
        If (b.Control) Then
            Select Case b.KeyCode
                Case Keys.C
                    ' Only a status message is shown here. The key is left unhandled, so the
                    ' grid's own Ctrl+C copy runs with whatever ClipboardCopyMode the grid
                    ' currently has.
                    ViewHelpers.ShowStatusMessage(StatusLabel, TextDecoder.DecodeString(-1800236350), ViewHelpers.HighlightLevel.Ok, 4.0F)
                Case Keys.A
                    dGdGv.SelectAll() 'if you pressed control A, than select all cells 
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Mouse down comes before the context menu opens, so a right-click enables Copy only on a cell
    ''' that is already selected. Header clicks, with a row or column index of -1, disable it.
    ''' GridMenu is shared, so the last click on any grid decides its state.
    ''' </summary>
    Private Sub UpdateCopyMenuState(ByVal a As Object, ByVal b As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DisplacementsGrid.CellMouseDown, SupportReactionsGrid.CellMouseDown, ElementResultsGrid.CellMouseDown, ElementChecksGrid.CellMouseDown
        Dim dGdGv As DataGridView = CType(a, DataGridView)
        If b.RowIndex <> -1 AndAlso b.ColumnIndex <> -1 Then
            If dGdGv.SelectedCells.Contains(dGdGv.Rows(b.RowIndex).Cells(b.ColumnIndex)) Then
                GridMenu.Enabled = True
                Exit Sub
            End If
        End If
        GridMenu.Enabled = False
    End Sub
    Private Sub HandleCopyClick(ByVal a As Object, ByVal b As System.EventArgs) Handles CopyMenuItem.Click
        ' Copy goes to the grid the menu was opened on (from the tab strip: the grid of the
        ' selected tab), else to whichever grid has focus. With none nothing is copied.
        Dim Src As Control = GridMenu.SourceControl
        ' On a tab without a grid, such as the report tab, FirstOrDefault gives Nothing, and the
        ' choice falls through to the focus checks below.
        If Src Is ResultsTabControl Then Src = ResultsTabControl.SelectedTab.Controls.OfType(Of DataGridView)().FirstOrDefault()
        If TypeOf Src Is DataGridView Then
            CopyDgvSelectionToClipboard(CType(Src, DataGridView))
        ElseIf DisplacementsGrid.Focused Then
            CopyDgvSelectionToClipboard(DisplacementsGrid)
        ElseIf SupportReactionsGrid.Focused Then
            CopyDgvSelectionToClipboard(SupportReactionsGrid)
        ElseIf ElementResultsGrid.Focused Then
            CopyDgvSelectionToClipboard(ElementResultsGrid)
        ElseIf ElementChecksGrid.Focused Then
            CopyDgvSelectionToClipboard(ElementChecksGrid)
        End If
    End Sub

    ''' <summary>
    ''' Asks for a target file and writes the report box there; RichTextBox.SaveFile with only a
    ''' path writes RTF. The default name is the current model file name plus a fixed suffix.
    ''' </summary>
    Private Sub SaveResultsToFile()
        Dim sfd As SaveFileDialog = New SaveFileDialog()
        sfd.DefaultExt = TextDecoder.DecodeString(-1800245554)
        sfd.Filter = TextDecoder.DecodeString(-1800245542)
        sfd.Title = TextDecoder.DecodeString(-1800245524)
        sfd.FileName = AppUtilities.GetCurrentFileName() + TextDecoder.DecodeString(-1800245735)
        If sfd.ShowDialog() = DialogResult.OK Then
            ' A cancelled or empty choice writes nothing.
            If sfd.FileName.Length > 0 Then
                Dim sfile As String = sfd.FileName
                Try
                    ' Any failure, such as a locked or read-only path, is reported both in a
                    ' message box and in the status bar, and the report stays unsaved.
                    ReportTextBox.SaveFile(sfd.FileName)
                    ViewHelpers.ShowStatusMessage(StatusLabel, TextDecoder.DecodeString(-1800238203) + IO.Path.GetFileName(sfile) + TextDecoder.DecodeString(-1800237921), ViewHelpers.HighlightLevel.Ok, 4.0F)
                Catch ex As Exception
                    MsgBox(TextDecoder.DecodeString(-1800237915) + ex.Message, MsgBoxStyle.Critical)
                    ViewHelpers.ShowStatusMessage(StatusLabel, TextDecoder.DecodeString(-1800237915) + ex.Message, ViewHelpers.HighlightLevel.Critical, 4.0F)
                End Try
            End If
        End If
    End Sub

    Private Sub HandleSaveClick(ByVal a As Object, ByVal b As System.EventArgs) Handles ResetButton.Click
        ' The ResetButton click saves the report to a file; nothing is rebuilt or reset here.
        SaveResultsToFile()
    End Sub

    ''' <summary>
    ''' Ordering is by value in the current culture (else by Val), so "9" sorts before "10" and
    ''' text like "12.5 kN" counts as 12.5.
    ''' Non-numeric text counts as 0.
    ''' </summary>
    Public Sub SortAllDGVByValue(ByVal sender As Object, ByVal e As DataGridViewSortCompareEventArgs) Handles DisplacementsGrid.SortCompare, SupportReactionsGrid.SortCompare, ElementResultsGrid.SortCompare, ElementChecksGrid.SortCompare
        'sort string column as numeric values
        Dim s1, s2 As String
        Try
            ' An empty cell is replaced by a fixed text before parsing. A Nothing cell value also
            ' compares equal to String.Empty under Visual Basic rules, so it takes the same path.
            If e.CellValue1 = String.Empty Then
                s1 = TextDecoder.DecodeString(-1800214467)
            Else
                s1 = CStr(e.CellValue1)
            End If
            If e.CellValue2 = String.Empty Then
                s2 = TextDecoder.DecodeString(-1800214467)
            Else
                s2 = CStr(e.CellValue2)
            End If

            Dim nVal1, nVal2 As Double
            ' Passing Nothing as the provider means the current culture is used, so "1,5" reads as
            ' 1.5 where the comma is the decimal mark. Val is used only when that parse fails.
            If Not Double.TryParse(s1, Globalization.NumberStyles.Any, Nothing, nVal1) Then nVal1 = Val(s1)
            If Not Double.TryParse(s2, Globalization.NumberStyles.Any, Nothing, nVal2) Then nVal2 = Val(s2)
            ' The result is for ascending order; the grid itself reverses it for a descending
            ' sort. Ties return 0, leaving their order to the grid.
            If nVal1 = nVal2 Then
                e.SortResult = 0
            Else
                If nVal2 > nVal1 Then
                    e.SortResult = -1
                Else
                    e.SortResult = 1
                End If
            End If
            ' If any step above throws, Handled stays False and the grid falls back to its default
            ' text comparison for that pair.
            e.Handled = True
        Catch ex As Exception
            'do nothing
        End Try
    End Sub
    Private Sub HandleBuildReportClick(ByVal a As Object, ByVal b As System.EventArgs) Handles ApplyButton.Click
        ' The ApplyButton click rebuilds the report from the options currently set on the form.
        BuildResultsReport()

    End Sub


    Private Sub HandleResultsCheckBoxChanged(ByVal a As Object, ByVal b As System.EventArgs) Handles ReactionsTableCheck.CheckedChanged, ElementResultsTableCheck.CheckedChanged, DisplacementsTableCheck.CheckedChanged, ModelPictureCheck.CheckedChanged, DeformedPictureCheck.CheckedChanged, StrainDiagramCheck.CheckedChanged, StressDiagramCheck.CheckedChanged, ForceDiagramCheck.CheckedChanged, ReactionsPictureCheck.CheckedChanged, ElementChecksTableCheck.CheckedChanged, StressColorPlotCheck.CheckedChanged, ForceColorPlotCheck.CheckedChanged, StrainColorPlotCheck.CheckedChanged
        'this handles all the cvheckbox changes also, when the form is loading 

        If Not JustLoadedForm Then
            Dim cb As CheckBox = CType(a, CheckBox)
            ' The sender is matched by control name. Each case copies only its own box into one
            ' setting; a name that matches no case writes nothing but still shows the status
            ' message.
            Select Case cb.Name
                Case TextDecoder.DecodeString(-1800212353)
                    SettingsAccess.GetSettings().Results_Displacements_Checked = DisplacementsTableCheck.Checked
                Case TextDecoder.DecodeString(-1800211584)
                    SettingsAccess.GetSettings().Results_ConstrReactions_Checked = ReactionsTableCheck.Checked
                Case TextDecoder.DecodeString(-1800211538)
                    SettingsAccess.GetSettings().Results_ElemResults_Checked = ElementResultsTableCheck.Checked
                Case TextDecoder.DecodeString(-1800211535)
                    SettingsAccess.GetSettings().Results_ElemChecks_Checked = ElementChecksTableCheck.Checked
                Case TextDecoder.DecodeString(-1800211515)
                    SettingsAccess.GetSettings().Results_Model_Checked = ModelPictureCheck.Checked
                Case TextDecoder.DecodeString(-1800211498)
                    SettingsAccess.GetSettings().Results_ForceDiagram_Checked = ForceDiagramCheck.Checked
                Case TextDecoder.DecodeString(-1800211464)
                    SettingsAccess.GetSettings().Results_StressDiagram_Checked = StressDiagramCheck.Checked
                Case TextDecoder.DecodeString(-1800211711)
                    SettingsAccess.GetSettings().Results_StrainDiagram_Checked = StrainDiagramCheck.Checked
                Case TextDecoder.DecodeString(-1800211670)
                    SettingsAccess.GetSettings().Results_ForceColorPlot_Checked = ForceColorPlotCheck.Checked
                Case TextDecoder.DecodeString(-1800211662)
                    SettingsAccess.GetSettings().Results_StressColorPlot_Checked = StressColorPlotCheck.Checked
                Case TextDecoder.DecodeString(-1800211623)
                    SettingsAccess.GetSettings().Results_StrainColorPlot_Checked = StrainColorPlotCheck.Checked
                Case TextDecoder.DecodeString(-1800211616)
                    SettingsAccess.GetSettings().Results_D_Checked = DeformedPictureCheck.Checked
                Case TextDecoder.DecodeString(-1800211587)
                    SettingsAccess.GetSettings().Results_FBD_Checked = ReactionsPictureCheck.Checked
            End Select
            ' The settings change takes effect on the next report rebuild; the report is not
            ' rebuilt here.
            ViewHelpers.ShowStatusMessage(StatusLabel, TextDecoder.DecodeString(-1800245719), ViewHelpers.HighlightLevel.Ok, 4.0F)
        End If
    End Sub
    Private Sub HandleAnalysisColorsChanged(ByVal a As Object, ByVal b As System.EventArgs) Handles NoColorsRadio.CheckedChanged, UseColorsRadio.CheckedChanged
        If Not JustLoadedForm Then
            ' Switching raises this event on both radio buttons. Each time, the value is read from
            ' UseColorsRadio, so the setting ends up matching the selected button. DofColor and
            ' FailColor read it on the next grid fill.
            SettingsAccess.GetSettings().Results_AnalysisReportUseColors = UseColorsRadio.Checked
            ViewHelpers.ShowStatusMessage(StatusLabel, TextDecoder.DecodeString(-1800245719), ViewHelpers.HighlightLevel.Ok, 4.0F)
        End If
    End Sub
    Private Sub HandleTextBoxKeyDown(ByVal a As Object, ByVal b As System.Windows.Forms.KeyEventArgs) Handles PictSizeTextBox.KeyDown
        Dim TtB As TextBox = CType(a, TextBox)

        'If the current error is THIS textbox's error, clear it.
        If ResultsErrorProvider.GetError(TtB) <> "" Then
            'Clear the error.
            TtB.Text = ""
            ResultsErrorProvider.SetError(TtB, "")
            TtB.BackColor = Drawing.SystemColors.Window
            b.Handled = True
        End If
        'If Enter is pressed, simulate Tab to validate the value.
        If b.KeyCode = Windows.Forms.Keys.Enter Then
            b.SuppressKeyPress = True
            SendKeys.Send(TextDecoder.DecodeString(-1800235578))
        End If
    End Sub

    Private Sub ValidateInputRange(sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PictSizeTextBox.Validating
        Dim TtB As TextBox = CType(sender, TextBox)
        Const MinPictSize As Integer = 600
        Const MaxPictSize As Integer = 1400
        'If the textbox text is invalid:
        If Not IsNumeric(TtB.Text) OrElse Val(TtB.Text) < MinPictSize OrElse Val(TtB.Text) > MaxPictSize OrElse Val(TtB.Text) <> Int(Val(TtB.Text)) Then
            'Cancel the event and select the text to be corrected by the user.
            e.Cancel = True
            TtB.Select(0, TtB.Text.Length)
            'Set the error status and color for this textbox.
            ResultsErrorProvider.SetError(TtB, TextDecoder.DecodeString(-1800209444) + CStr(MinPictSize) + TextDecoder.DecodeString(-1800209657) + CStr(MaxPictSize))
            TtB.BackColor = Color.LightCoral
            ' ErrorInTxt blocks HandleLeaveValidField from rebuilding the report while the value
            ' is invalid.
            ErrorInTxt = True
        End If
    End Sub

    ''' <summary>
    ''' Validated runs only after Validating has not cancelled, so the text here is a whole number
    ''' between 600 and 1400.
    ''' </summary>
    Private Sub HandlePictSizeValidated(sender As Object, ByVal e As System.EventArgs) Handles PictSizeTextBox.Validated
        Dim TtB As TextBox = CType(sender, TextBox)
        'clear the error and change back color
        ResultsErrorProvider.SetError(TtB, String.Empty)
        TtB.BackColor = Drawing.SystemColors.Window

        'Check for a change in value.
        'ValidatedTxtValue is an Integer -> no problem with the following test
        SettingsAccess.GetSettings().Results_PictSize = CInt(Val(PictSizeTextBox.Text))
        If PictSizeTextBox.Text <> ValidatedTxtValue Then
            ViewHelpers.ShowStatusMessage(StatusLabel, TextDecoder.DecodeString(-1800209779) + CStr(SettingsAccess.GetSettings().Results_PictSize), ViewHelpers.HighlightLevel.Ok, 4.0F)
        End If
        ' The stored value is remembered so the next validation reports only a real change.
        ValidatedTxtValue = CInt(Val(PictSizeTextBox.Text))
        ' Clearing the flag first lets the rebuild below go ahead.
        ErrorInTxt = False
        ' The report is rebuilt once the new size is valid and stored.
        HandleLeaveValidField(sender, e)
        ViewHelpers.ShowStatusMessage(StatusLabel, TextDecoder.DecodeString(-1800245719), ViewHelpers.HighlightLevel.Ok, 4.0F)
    End Sub

    Private Sub HandleDisplacementsRegenerateClick(ByVal a As Object, ByVal b As System.EventArgs) Handles DisplacementsRegenerateButton.Click
        ' Re-reads the model's current results into the grid, in model order.
        FillDisplacementsGrid()
    End Sub

    Private Sub HandleReactionsRegenerateClick(ByVal a As Object, ByVal b As System.EventArgs) Handles ZoomButton.Click
        ' The ZoomButton click refills the reactions grid.
        FillSupportReactionsGrid()
    End Sub
    Private Sub HandleElementResultsRegenerateClick(ByVal a As Object, ByVal b As System.EventArgs) Handles ElementResultsRegenerateButton.Click
        FillElementResultsGrid()
    End Sub
    Private Sub HandleElementChecksRegenerateClick(ByVal a As Object, ByVal b As System.EventArgs) Handles ElementChecksRegenerateButton.Click
        FillElementChecksGrid()
    End Sub

    ''' <summary>
    ''' This handler is called from HandlePictSizeValidated rather than wired to an event here. The
    ''' report is rebuilt only when no text-box error is pending.
    ''' </summary>
    Private Sub HandleLeaveValidField(ByVal a As Object, ByVal b As System.EventArgs)
        If Not ErrorInTxt Then
            BuildResultsReport()
        End If
    End Sub

    ''' <summary>
    ''' The grid fillers: each rebuilds its grid in model order (an unbound grid cannot be unsorted)
    ''' and clears the sort arrow. Values are in display units, as in the report; row headers hold
    ''' the node or member labels. Before an analysis, or after a change that voids it, the grids
    ''' stay empty.
    ''' </summary>
    Private Sub FillDisplacementsGrid()
        ClearGrid(DisplacementsGrid)
        If Not ModelAndAnalysis.Model.Analyzed Then Exit Sub
        ' Nodes are numbered from 1, while the results matrix rows are zero-based. Column 0 of a
        ' row is X and column 1 is Y.
        For ix As Integer = 1 To CInt(ModelAndAnalysis.Model.NodeCount())
            Dim DX As Double = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(ix - 1, 0), ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.Model.Units)
            Dim DY As Double = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(ix - 1, 1), ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.Model.Units)
            ' The total is the vector length of the display values before rounding; for example, 3
            ' and 4 give 5.
            Dim Row As DataGridViewRow = AddGridRow(DisplacementsGrid, ModelAndAnalysis.NodeLabel(ix), MathUtils.FormatFixed(DX, ModelAndAnalysis.Model.Decimals.Displacement),
                MathUtils.FormatFixed(DY, ModelAndAnalysis.Model.Decimals.Displacement), MathUtils.FormatFixed(Math.Sqrt(DX ^ 2 + DY ^ 2), ModelAndAnalysis.Model.Decimals.Displacement))
            ' Cells 0 and 1 are the X and Y values, since the label sits in the row header and not
            ' in a cell. Their colour shows how each direction is supported.
            Row.Cells(0).Style.BackColor = DofColor(ModelAndAnalysis.Model.Constraint(ix - 1).DXCon, ModelAndAnalysis.Model.Spring(ix - 1).KXStif.GivenValue)
            Row.Cells(1).Style.BackColor = DofColor(ModelAndAnalysis.Model.Constraint(ix - 1).DYCon, ModelAndAnalysis.Model.Spring(ix - 1).KYStif.GivenValue)
        Next
    End Sub

    ''' <summary>
    ''' Reactions: a row for each node supported in X or Y; a free direction stays blank.
    ''' </summary>
    Private Sub FillSupportReactionsGrid()
        ClearGrid(SupportReactionsGrid)
        If Not ModelAndAnalysis.Model.Analyzed Then Exit Sub
        For ix As Integer = 1 To CInt(ModelAndAnalysis.Model.NodeCount())
            ' A direction counts as supported when it is constrained or has a nonzero spring
            ' stiffness.
            Dim SupX As Boolean = ModelAndAnalysis.Model.Constraint(ix - 1).DXCon OrElse ModelAndAnalysis.Model.Spring(ix - 1).KXStif.GivenValue <> 0.0
            Dim SupY As Boolean = ModelAndAnalysis.Model.Constraint(ix - 1).DYCon OrElse ModelAndAnalysis.Model.Spring(ix - 1).KYStif.GivenValue <> 0.0
            If SupX OrElse SupY Then
                Dim FX As Double = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(ix - 1, 0), ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)
                Dim FY As Double = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(ix - 1, 1), ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)
                ' The resultant is formed from both stored components, even when one of the
                ' direction cells is left blank.
                Dim Row As DataGridViewRow = AddGridRow(SupportReactionsGrid, ModelAndAnalysis.NodeLabel(ix), If(SupX, MathUtils.FormatFixed(FX, ModelAndAnalysis.Model.Decimals.Force), String.Empty),
                    If(SupY, MathUtils.FormatFixed(FY, ModelAndAnalysis.Model.Decimals.Force), String.Empty), MathUtils.FormatFixed(Math.Sqrt(FX ^ 2 + FY ^ 2), ModelAndAnalysis.Model.Decimals.Force))
                Row.Cells(0).Style.BackColor = DofColor(ModelAndAnalysis.Model.Constraint(ix - 1).DXCon, ModelAndAnalysis.Model.Spring(ix - 1).KXStif.GivenValue)
                Row.Cells(1).Style.BackColor = DofColor(ModelAndAnalysis.Model.Constraint(ix - 1).DYCon, ModelAndAnalysis.Model.Spring(ix - 1).KYStif.GivenValue)
            End If
        Next
    End Sub

    Private Sub FillElementResultsGrid()
        ClearGrid(ElementResultsGrid)
        If Not ModelAndAnalysis.Model.Analyzed Then Exit Sub
        For ix As Integer = 1 To CInt(ModelAndAnalysis.Model.NumELEMENTS)
            ' The five strings from FormatElementResults become the row's cells through
            ' AddGridRow's ParamArray.
            AddGridRow(ElementResultsGrid, ModelAndAnalysis.ElementLabel(ix), FormatElementResults(ix))
        Next
    End Sub

    ''' <summary>
    ''' Checks: N, Ncr, N/Ncr | stress, limit, stress/fy; a failed check marks its ratio in Tomato.
    ''' </summary>
    Private Sub FillElementChecksGrid()
        ClearGrid(ElementChecksGrid)
        If Not ModelAndAnalysis.Model.Analyzed Then Exit Sub
        For ix As Integer = 1 To CInt(ModelAndAnalysis.Model.NumELEMENTS)
            Dim C() As String = BuildElementUtilizationRow(ix)
            ' Entries 3 and 7 are skipped because they are flags. The grid columns are N, Ncr,
            ' N/Ncr, stress, limit and stress/fy.
            Dim Row As DataGridViewRow = AddGridRow(ElementChecksGrid, ModelAndAnalysis.ElementLabel(ix), C(0), C(1), C(2), C(4), C(5), C(6))
            ' Cell 2 (N/Ncr) takes the buckling flag and cell 5 (stress/fy) takes the yield flag.
            Row.Cells(2).Style.BackColor = FailColor(C(3))
            Row.Cells(5).Style.BackColor = FailColor(C(7))
        Next
    End Sub

    Private Sub ClearGrid(ByVal g As DataGridView)
        g.Rows.Clear()
        ' The arrow is removed because the new rows are no longer in the order it shows.
        If g.SortedColumn IsNot Nothing Then g.SortedColumn.HeaderCell.SortGlyphDirection = SortOrder.None
    End Sub

    Private Function AddGridRow(ByVal g As DataGridView, ByVal Label As String, ByVal ParamArray Cells() As String) As DataGridViewRow
        ' Rows.Add returns the new row's index, which is then used to fetch the row so its header
        ' can be labelled.
        Dim Row As DataGridViewRow = g.Rows(g.Rows.Add(Cells))
        Row.HeaderCell.Value = Label
        Return Row
    End Function

    ''' <summary>
    ''' As in the report: a constraint before a spring, nothing for a free direction or when colours
    ''' are off.
    ''' </summary>
    Private Function DofColor(ByVal Constrained As Boolean, ByVal SpringK As Double) As Color
        ' Color.Empty leaves the cell style unset, so the cell shows the grid's default back
        ' colour.
        If Not SettingsAccess.GetSettings().Results_AnalysisReportUseColors Then Return Color.Empty
        If Constrained Then Return SettingsAccess.GetSettings().App_ColorConstrainedDOF
        If SpringK <> 0.0 Then Return SettingsAccess.GetSettings().App_ColorSpringDOF
        Return Color.Empty
    End Function

    Private Function FailColor(ByVal Flag As String) As Color
        ' Flag must be "True" or "False" as written by Boolean.ToString; any other text makes
        ' Convert.ToBoolean throw.
        If Convert.ToBoolean(Flag) AndAlso SettingsAccess.GetSettings().Results_AnalysisReportUseColors Then Return Color.Tomato
        Return Color.Empty
    End Function

    ''' <summary>
    ''' Puts the selected cells, with their row and column headers, on the clipboard as text
    ''' (tab-separated, for a spreadsheet) and as HTML.
    ''' </summary>
    Private Sub CopyDgvSelectionToClipboard(ByVal g As DataGridView)
        ' The mode stays set on the grid, so later Ctrl+C presses in that grid also include
        ' headers.
        g.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Dim Content As DataObject = g.GetClipboardContent()
        ' GetClipboardContent gives Nothing when no cells are selected, and the clipboard is then
        ' left unchanged. Passing True keeps the data on the clipboard after the application
        ' exits.
        If Content IsNot Nothing Then Clipboard.SetDataObject(Content, True)
    End Sub

End Class
