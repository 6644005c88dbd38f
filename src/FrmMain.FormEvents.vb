' Runs the main window's life cycle and its direct user actions: startup, saving and restoring
' window placement, dropped files, keyboard shortcuts, loading the section tables, scaling result
' diagrams and the context-menu edits on the picked node or element. Load restores settings and
' reads the lookup tables first. It then either opens the model named on the command line or sets
' up an untitled blank model, and may compare a remote version list with the running version. Size
' and location are cached in fields only while the window is Normal, written to My.Settings on
' closing and read back on the next load. Most edits change the shared ModelAndAnalysis.Model,
' repaint through ModelRenderer.PaintToPictureBox and then call ViewHelpers.RecordModelChange,
' while file-replacing actions first pass CheckSaveAllOKToProceed.
Imports System.IO
Imports System.ComponentModel


Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' Order matters here: settings are upgraded before any My.Settings value is read, and unit
    ''' tables and section families are loaded before a model file is parsed. When _closeRequested
    ''' is set, the command-line load and the update check are skipped and the form closes at the
    ''' end.
    ''' </summary>
    Private Sub HandleFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TabControlInfoPanel.Visible = False
        ' upgrade settings in case this is a new version
        UpgradeMySetings()

        ' loads the unit conversion tables
        UnitConversionTables.LoadUnitTables()

        ' loads the sections
        LoadSectionFamilies()

        ' The culture is set after the tables are read and before the command-line model is loaded
        ' and its text is shown.
        System.Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo(String.Empty)

        ' Drawing helpers are prepared here, before the picture box becomes visible in
        ' HandleFormShown, so the first paint finds them ready.
        _headerFormat = New StringFormat()
        _labelFormat.LineAlignment = StringAlignment.Far
        _zoomWindowPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        AddHandler AppUtilities.HideTimer.Tick, AddressOf AppUtilities.OnHideTimerTick

        Me.Icon = LocalizedResources.GetWindowIcon()
        ' assign the size, location, windowstate
        Me.Size = My.Settings.HiddenMainForm_Size
        _cachedSize = Me.Size
        Me.Location = CType(My.Settings.HiddenMainForm_Location, Point)
        Me.WindowState = My.Settings.HiddenMainForm_WindowState
        ' a minimized start is shown maximized
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Maximized
        ' code added to avoid/minimize flicker
        Me.ResizeRedraw = True
        ' With ResizeRedraw, the whole client area is repainted on every resize, and
        ' AllPaintingInWmPaint skips the separate background erase.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)

        ' The side panel is expanded first, so the toggle button sync afterwards sees the expanded
        ' state.
        GetMainSplitContainer().Panel2Collapsed = False
        SyncPanelToggleButton()

        ' Index 0 of GetCommandLineArgs is the program path, so index 1 is the first file the user
        ' passed.
        If (Environment.GetCommandLineArgs().Length > 1) AndAlso (Not _closeRequested) Then
            ' load the file user wants to open that is passed as argument
            If Not ModelFileIO.LoadModel(ModelAndAnalysis.Model, TrussSession.CurrentInput, True, Environment.GetCommandLineArgs()(1), False, String.Empty) Then
                ' if file load error
                ModelAndAnalysis.Model.Reset()
                ' After a failed load the model is reset and the view gets the default transform,
                ' so the window looks the same as an untitled start.
                LoadDefaultPictureScaleSettings()
                TrussSession.CurrentFilePath = String.Empty
                CurrentFileWithoutPath.Text = SharedCol_Untitled & ModelAndAnalysis.Model.Units.ToDisplayString()
            End If
        Else
            ' With no argument, an untitled model starts with blank units and the default decimal
            ' count, and the caption shows the units.
            LoadDefaultPictureScaleSettings()
            TrussSession.CurrentFilePath = String.Empty
            ModelAndAnalysis.Model.Units = ModelAndAnalysis.BlankUnits
            ModelAndAnalysis.Model.Decimals = ModelAndAnalysis.DefaultDecimals
            CurrentFileWithoutPath.Text = SharedCol_Untitled & ModelAndAnalysis.Model.Units.ToDisplayString()
        End If


        cbxMoveScaleSmall.SelectedIndex = 0
        ' Both startup paths end here, so the shared new-file preparation runs whether or not a
        ' file was opened.
        PrepareForNewFileOpenFile()

        ' check web site for updates
        If My.Settings.Program_AllowToCheckForUpdates AndAlso Not _closeRequested Then

            Dim WebFilesInfo() As String = ModelFileIO.FetchRemoteInfoLines()
            If WebFilesInfo Is Nothing OrElse WebFilesInfo.Length < 4 Then
                ' do nothing there was an error reading, don't check for update but go ahead with normal stuff
            Else


                ' Both download addresses join the same decrypted root with one remote line each.
                Dim WebSiteInstallAddress As String = AppUtilities.DecryptText(My.Settings.App_CompanyRootURL, "/") & WebFilesInfo(0).Trim
                Dim WebSiteZipAddress As String = AppUtilities.DecryptText(My.Settings.App_CompanyRootURL, "/") & WebFilesInfo(1).Trim
                Dim WebSiteVideoFolder As String = AppUtilities.DecryptText(My.Settings.App_CompanyRootURL, "/")
                Dim OneOfThemeAddLine As String = WebFilesInfo(2).Trim
                ' Version lines are copied from index 3 onward. For example, 6 remote lines give
                ' ArraySizeForThemes = 3, and indices 3, 4 and 5 go to positions 0, 1 and 2.
                Dim ArraySizeForThemes As Integer = WebFilesInfo.Length - 3
                Dim ArrayOfAllThemeAddLines(ArraySizeForThemes - 1) As String
                For i As Integer = 1 To ArraySizeForThemes
                    ArrayOfAllThemeAddLines(i - 1) = WebFilesInfo(i + 2).Trim
                Next

                Dim WebFileOfAllThemeVersions(ArraySizeForThemes - 1) As System.Version
                For j As Integer = 1 To ArraySizeForThemes
                    WebFileOfAllThemeVersions(j - 1) = ModelFileIO.ParseVersion(ArrayOfAllThemeAddLines(j - 1))
                Next

                ' first is theme 00 which is the current version theme
                Dim WebFileVersion00 As System.Version = WebFileOfAllThemeVersions(0)


                ' Only the first version entry decides whether an update is offered. It is
                ' compared against the running assembly's version.
                Dim UpdateResult As Boolean = ModelFileIO.IsNewerVersion(WebFileVersion00, My.Application.Info.Version)

                If UpdateResult Then
                    ' since the new version is available, show the form that it is available and offer to open web page to download
                    If Not _isMouseDown Then HideSplashScreen()
                    ' The splash is hidden unless a mouse button is down, and the main form is
                    ' brought to the front so the modal choice dialog opens over it.
                    Me.Activate()
                    Dim UpdateAvailabilityText As String = "A new version " & WebFileVersion00.ToString & " is available for download."

                    Dim UpdateAvailabilityFollowup As String = "Your version " & My.Application.Info.Version.ToString & " theme="
                    ' The follow-up line shows both version numbers, each with the build-date
                    ' string AppUtilities.GetBuildDateString derives from that version.
                    UpdateAvailabilityFollowup = UpdateAvailabilityFollowup & "v" & AppUtilities.GetBuildDateString(My.Application.Info.Version)

                    UpdateAvailabilityFollowup = UpdateAvailabilityFollowup & " New version=" & WebFileVersion00.ToString
                    UpdateAvailabilityFollowup = UpdateAvailabilityFollowup & " (new theme="
                    UpdateAvailabilityFollowup = UpdateAvailabilityFollowup & "v" & AppUtilities.GetBuildDateString(WebFileVersion00) & "). "
                    Dim VisitVideoFolderText As String = "(Yes=Download,No=Visit Videos,Cancel=Exit)"

                    ' The result is mapped this way: Yes opens a download window for the zip
                    ' address, OK starts the install address with Process.Start, and Cancel or any
                    ' other result continues startup unchanged.
                    Dim FrmUpdate As New ChoiceDialog(SharedCol_UpdateAvailable, UpdateAvailabilityFollowup, SharedCol_VisitWebsite, VisitVideoFolderText, SharedCol_ExitNow, True)
                    Dim formupdateresult As DialogResult = FrmUpdate.ShowDialog
                    If formupdateresult = DialogResult.Yes Then
                        ' open zip address
                        Application.DoEvents()
                        ' DoEvents lets the closed dialog finish repainting before the download
                        ' window is created.
                        Dim NewWindow As New DownloadForm(WebSiteZipAddress, UpdateAvailabilityText)

                        ' A failure to show the download window is reported in a message box and
                        ' does not stop the rest of the load.
                        Try
                            NewWindow.Show()
                        Catch ex As Exception
                            MessageBox.Show(SharedCol_UpdateError & ex.Message, TrussSession.ProgramTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        If TrussSession.HasResults Then NewWindow.Dispose()

                    ElseIf formupdateresult = DialogResult.Cancel Then
                        ' do nothing
                    ElseIf formupdateresult = DialogResult.OK Then
                        ' go to web folder
                        System.Diagnostics.Process.Start(WebSiteInstallAddress)
                    End If

                End If
            End If
        End If


        PanelInfoBox.Left = 30
        ' The info panel's bottom edge sits 140 pixels above the form's bottom edge. For example,
        ' a form height of 800 and a panel height of 100 give Top = 560.
        PanelInfoBox.Top = Me.Height - PanelInfoBox.Height - 140
        LabelMouseCoordinates.Text = String.Empty
        LabelObjectSelectedInfo.Text = String.Empty

        If My.Settings.Program_ShowInfoPanel Then
            PanelInfoBox.Visible = True
        Else
            PanelInfoBox.Visible = False
        End If

        ' if this is for automation then close right away
        If _closeRequested Then
            ' BeginInvoke queues Close on the message loop, so it runs after Load has returned
            ' instead of inside it.
            Me.BeginInvoke(New MethodInvoker(AddressOf Close))
        End If
    End Sub
    ''' <summary>
    ''' The drawing surface is made visible only once the form has been shown, so the rest of the
    ''' window appears first.
    ''' </summary>
    Private Sub HandleFormShown(ByVal a As System.Object, ByVal b As System.EventArgs) Handles Me.Shown
        ' this is for showing stuff which is not essential to show first, so previous form load can show
        PictureBoxDisplay.Visible = True
    End Sub


    Private Sub HandleFormActivated(ByVal a As System.Object, ByVal b As System.EventArgs) Handles Me.Activated
        ' records that the form is active
        _isFormActive = True
    End Sub

    ''' <summary>
    ''' _isFormActive is cleared whenever focus leaves this window and set again in
    ''' HandleFormActivated.
    ''' </summary>
    Private Sub HandleFormDeactivate(ByVal a As System.Object, ByVal b As System.EventArgs) Handles Me.Deactivate
        _isFormActive = False
    End Sub
    Private Sub HandleFormResize(ByVal a As System.Object, ByVal b As System.EventArgs) Handles Me.Resize
        ' This runs on every resize, including maximize and restore, so the info panel is pulled
        ' back inside the drawing area.
        MakeSureInfoPanelIsInDrawing()
    End Sub

    ''' <summary>
    ''' ResizeEnd follows a user drag-resize. Caching only in the Normal state keeps a maximized
    ''' size from being saved as the normal size restored at the next start.
    ''' </summary>
    Private Sub SaveSizeWhenNormal(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' below when minimized position should not be changed
        If Me.WindowState = FormWindowState.Normal Then
            _cachedSize = Me.Size
        End If
    End Sub

    Private Sub SaveLocationWhenNormal(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        ' below when minimized position should not be changed
        If Me.WindowState = FormWindowState.Normal Then
            ' A maximize or minimize also moves the window. Skipping those states keeps the last
            ' Normal position for HandleFormClosing to save.
            _normalLocation = Me.Location
        End If
    End Sub

    Private Sub HandleFormClosing(ByVal a As Object, ByVal b As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' If the save prompt is cancelled, the close is cancelled and the stored window placement
        ' is left as it was.
        If Not CheckSaveAllOKToProceed() Then
            b.Cancel = True
            Exit Sub
        End If

        ' save shape of form so that the next time it re-opens this app will open with same location and size etc
        My.Settings.HiddenMainForm_WindowState = Me.WindowState
        ' _normalLocation is set only while the state is Normal. The location is stored as a Size
        ' and cast back to a Point at load.
        My.Settings.HiddenMainForm_Location = CType(_normalLocation, Size)
        ' A saved Minimized state is turned into Maximized at the next load.
        My.Settings.HiddenMainForm_Size = _cachedSize

    End Sub

    Private Sub HandleFileDrop(ByVal a As Object, ByVal b As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' Only the first of the dropped files is used.
        Dim FilePathAndName As String = DirectCast(b.Data.GetData(DataFormats.FileDrop), String())(0)
        If CheckSaveAllOKToProceed() Then
            ' A deep copy is kept before loading, because a failed load may leave Model partly
            ' changed. The copy is restored on failure and then reset in both outcomes.
            TrussSession.ReferenceModel = ModelAndAnalysis.DeepCopy(Of ModelAndAnalysis.ModelStructure)(ModelAndAnalysis.Model)
            If ModelFileIO.LoadModel(ModelAndAnalysis.Model, TrussSession.CurrentInput, True, FilePathAndName, False, String.Empty) Then
                ' if file load ok
                PrepareForNewFileOpenFile()
                ModelRenderer.PaintToPictureBox(PictureBoxDisplay, TrussSession.CurrentInput, TrussSession.Display)
            Else
                ' if file not loaded
                ModelAndAnalysis.Model = ModelAndAnalysis.DeepCopy(Of ModelAndAnalysis.ModelStructure)(TrussSession.ReferenceModel)
                ModelRenderer.PaintToPictureBox(PictureBoxDisplay, TrussSession.CurrentInput, TrussSession.Display)
            End If
            TrussSession.ReferenceModel.Reset()
        End If
    End Sub

    Private Sub HandleDragEnter(ByVal a As Object, ByVal b As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' this event gets fired while dragging over the form
        If b.Data.GetDataPresent(DataFormats.FileDrop) Then b.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Ctrl+C copies, Ctrl+Y redoes and Ctrl+Z undoes. Redo and undo act only when the matching
    ''' context-menu item is enabled, so shortcuts and menu stay in step. The second Select runs
    ''' whether or not Control is held.
    ''' </summary>
    Private Sub HandleKeyDown(ByVal a As Object, ByVal b As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If b.Control Then
            Select Case b.KeyCode
                Case Keys.C
                    CopyDrawingToClipboard()
                    b.Handled = True
                Case Keys.Y
                    If CmsRedo.Enabled Then
                        AppUtilities.MoveToNextModel()
                    End If
                    b.Handled = True
                Case Keys.Z
                    If CmsUndo.Enabled Then
                        AppUtilities.MoveToPreviousModel()
                    End If
                    b.Handled = True
            End Select
        End If


        Select Case b.KeyValue
            Case Keys.Escape
                ' Escape drops any active drawing tool back to the Normal mode and restores the
                ' cross cursor on the drawing.
                TrussSession.CurrentTool = TrussSession.ToolMode.Normal
                Me.PictureBoxDisplay.Cursor = Cursors.Cross
                b.Handled = True
            Case Keys.F3
                ' F3 toggles snap-to-node, F7 the grid and F9 snap-to-grid, each in the same way.
                ' The setting is flipped, the toolbar button text is greyed when the option is
                ' off, and the drawing is repainted so the change shows at once.
                My.Settings.DrawGeneral_SnapToNodeOption = Not My.Settings.DrawGeneral_SnapToNodeOption
                If My.Settings.DrawGeneral_SnapToNodeOption Then
                    tsbSnapToNode.ForeColor = SystemColors.ControlText
                Else
                    tsbSnapToNode.ForeColor = SystemColors.InactiveCaption
                End If
                ' The option box on the general tab shows the new value too.
                ApplySettingsToControls(1)
                ModelRenderer.PaintToPictureBox(PictureBoxDisplay, TrussSession.CurrentInput, TrussSession.Display)
                b.Handled = True
            Case Keys.F7
                My.Settings.DrawGeneral_ShowGrid = Not My.Settings.DrawGeneral_ShowGrid
                If My.Settings.DrawGeneral_ShowGrid Then
                    tsbGrid.ForeColor = SystemColors.ControlText
                Else
                    tsbGrid.ForeColor = SystemColors.InactiveCaption
                End If
                ' The option box on the general tab shows the new value too.
                ApplySettingsToControls(1)
                ModelRenderer.PaintToPictureBox(PictureBoxDisplay, TrussSession.CurrentInput, TrussSession.Display)
                b.Handled = True
            Case Keys.F9
                My.Settings.DrawGeneral_SnapModeOption = Not My.Settings.DrawGeneral_SnapModeOption
                If My.Settings.DrawGeneral_SnapModeOption Then
                    tsbSnapToGrid.ForeColor = SystemColors.ControlText
                Else
                    tsbSnapToGrid.ForeColor = SystemColors.InactiveCaption
                End If
                ' The option box on the general tab shows the new value too.
                ApplySettingsToControls(1)
                ModelRenderer.PaintToPictureBox(PictureBoxDisplay, TrussSession.CurrentInput, TrussSession.Display)
                b.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Reads three CSV tables from the databases_of_sections folder next to the executable: joists,
    ''' tubes and I/C sections. Each table fills its section array and then a list of distinct
    ''' family names. Any exception stops the remaining tables, is shown in a message box and the
    ''' status bar, and sets IsModified.
    ''' </summary>
    Public Sub LoadSectionFamilies()
        ' load all the section tables and build the lists of unique families

        Dim FilePathSectionJS As String
        Dim FilePathSectionIC As String
        Dim FilePathSectionTS As String

        Dim SectionDataPrefix As String = IO.Path.GetDirectoryName(Application.ExecutablePath) & FileSep & "databases_of_sections" & FileSep
        FilePathSectionJS = SectionDataPrefix & "database_of_sections_joist.csv"
        FilePathSectionIC = SectionDataPrefix & "database_of_sections_i_c.csv"
        FilePathSectionTS = SectionDataPrefix & "database_of_sections_tube_square.csv"

        Dim sLine As String
        Dim iCount As Integer
        Dim bFound As Boolean
        Dim sFamily As String
        Try
            Using sr As New StreamReader(FilePathSectionJS)
                ' The first line of each file is read and discarded as a header. The loop then
                ' takes one section per remaining line.
                sLine = sr.ReadLine.Trim
                Dim i As Integer = 0
                Do Until sr.EndOfStream
                    ' The array grows by one element per line, so after the loop its length equals
                    ' the number of data lines parsed.
                    ReDim Preserve TrussSession.JoistSections(i)

                    sLine = sr.ReadLine.Trim()
                    TrussSession.JoistSections(i).ParseFromLine(sLine)
                    i += 1
                Loop
            End Using

            TrussSession.JoistSectionCount = TrussSession.JoistSections.Length

            ' create a list of unique section families
            iCount = 0
            ' The family list keeps first-seen order with a linear search against the names
            ' already added. For example, names A, A, B produce families A, B and a count of 2.
            For i As Integer = 1 To TrussSession.JoistSectionCount
                sFamily = TrussSession.JoistSections(i - 1).SectionName
                bFound = False
                ' Now do we already exist in our new array
                For ii As Integer = 1 To iCount
                    If TrussSession.JoistFamilies(ii - 1) = sFamily Then bFound = True
                Next
                If bFound = False Then
                    ' we can add a new unique value to the collection
                    iCount += 1
                    ReDim Preserve TrussSession.JoistFamilies(iCount - 1)
                    TrussSession.JoistFamilies(iCount - 1) = sFamily
                End If
            Next
            ' The family count is the length of the distinct list, not of the section array.
            TrussSession.JoistFamilyCount = TrussSession.JoistFamilies.Length ' return unique profiles after cleanup

            ' Tube sections follow the same pattern: header skipped, one element per line, then
            ' distinct names.
            Using sr As New StreamReader(FilePathSectionTS)
                sLine = sr.ReadLine.Trim
                Dim i As Integer = 0
                Do Until sr.EndOfStream
                    ReDim Preserve TrussSession.TubeSections(i)

                    sLine = sr.ReadLine.Trim()
                    TrussSession.TubeSections(i).ParseFromLine(sLine)
                    i += 1
                Loop
            End Using

            TrussSession.TubeSectionCount = TrussSession.TubeSections.Length

            ' create a list of unique section families
            iCount = 0
            For i As Integer = 1 To TrussSession.TubeSectionCount
                sFamily = TrussSession.TubeSections(i - 1).SectionName
                bFound = False
                ' Now do we already exist in our new array
                For ii As Integer = 1 To iCount
                    If TrussSession.TubeFamilies(ii - 1) = sFamily Then bFound = True
                Next
                If bFound = False Then
                    ' we can add a new unique value to the collection
                    iCount += 1
                    ReDim Preserve TrussSession.TubeFamilies(iCount - 1)
                    TrussSession.TubeFamilies(iCount - 1) = sFamily
                End If
            Next
            TrussSession.TubeFamilyCount = TrussSession.TubeFamilies.Length ' return unique profiles after cleanup

            ' The I/C table is loaded last, so an error in an earlier file leaves it unread.
            Using sr As New StreamReader(FilePathSectionIC)
                sLine = sr.ReadLine.Trim
                Dim i As Integer = 0
                Do Until sr.EndOfStream
                    ReDim Preserve TrussSession.ICSections(i)

                    sLine = sr.ReadLine.Trim()
                    TrussSession.ICSections(i).ParseFromLine(sLine)
                    i += 1
                Loop
            End Using

            TrussSession.ICSectionCount = TrussSession.ICSections.Length

            ' create a list of unique section families
            iCount = 0
            For i As Integer = 1 To TrussSession.ICSectionCount
                ' I/C families are keyed on MemberName, whereas the other two tables use
                ' SectionName.
                sFamily = TrussSession.ICSections(i - 1).MemberName
                bFound = False
                ' Now do we already exist in our new array
                For ii As Integer = 1 To iCount
                    If TrussSession.ICFamilies(ii - 1) = sFamily Then bFound = True
                Next
                If bFound = False Then
                    ' we can add a new unique value to the collection
                    iCount += 1
                    ReDim Preserve TrussSession.ICFamilies(iCount - 1)
                    TrussSession.ICFamilies(iCount - 1) = sFamily
                End If
            Next
            TrussSession.ICFamilyCount = TrussSession.ICFamilies.Length ' return unique profiles after cleanup


        Catch ex As Exception
            ' The error is reported twice, as a blocking message and as a four-second critical
            ' status line.
            MsgBox("Error reading/parsing section data file: " & ex.Message, MsgBoxStyle.Critical, TrussSession.ProgramTitle)
            ViewHelpers.ShowStatusMessage(lvsHidden, "Error reading/parsing section data file", ViewHelpers.HighlightLevel.Critical, 4.0F)
            TrussSession.IsModified = True
        End Try
    End Sub

    ''' <summary>
    ''' The clicked button's Name sets the step sign to +1 or -1. Each step is a fixed number of
    ''' screen pixels divided by Transform.Scale, which turns it into model units. For diagrams it
    ''' is also divided by the largest value, turning it into a scale per unit. Math.Max clamps
    ''' every scale at zero, and a zero maximum skips the change to avoid dividing by zero.
    ''' </summary>
    Private Sub HandleScaleButtonClick(ByVal a As System.Object, ByVal b As System.EventArgs) Handles ButtonIncreaseCursorSize.Click, ButtonDecreaseCursorSize.Click
        Dim direction As Double
        Select Case DirectCast(a, System.Windows.Forms.Button).Name
            Case "ButtonIncreaseCursorSize"
                direction = 1
            Case "ButtonDecreaseCursorSize"
                direction = -1
        End Select

        ' The picture's diagonal in pixels is the longest line that can fit, and it caps how large
        ' a diagram may be drawn.
        Dim PictureDiagonal As Double = Math.Sqrt(Math.Pow(PictureBoxDisplay.Width, 2) + Math.Pow(PictureBoxDisplay.Height, 2))
        Dim MaxValue0 As Double
        Dim MaxValue1 As Double
        Dim MaxValue2 As Double
        If TrussSession.Display <> TrussSession.ViewMode.Model Then
            ModelAndAnalysis.Model.ElementMaxStressesInUnits()
            ' Elements 0, 1 and 2 are used for the axial, stress and strain views in that
            ' order.
            MaxValue0 = ModelAndAnalysis.Model.ElementMaxStressesInUnits()(0)
            MaxValue1 = ModelAndAnalysis.Model.ElementMaxStressesInUnits()(1)
            MaxValue2 = ModelAndAnalysis.Model.ElementMaxStressesInUnits()(2)
        End If

        Select Case TrussSession.Display
            Case TrussSession.ViewMode.Model, TrussSession.ViewMode.Reactions
                ' The symbol size changes by 30 pixels' worth of model units per click. For
                ' example, at Transform.Scale 80 that is 0.375.
                TrussSession.CurrentInput.Scales.SymbolSize = Math.Max(0, _
                TrussSession.CurrentInput.Scales.SymbolSize + direction * 30 / TrussSession.CurrentInput.Transform.Scale)

            Case TrussSession.ViewMode.AxialForces
                If direction = 1 AndAlso MaxValue0 <> 0 Then ' if increasing and some element exists
                    ' Growing adds 15 pixels for the largest force. For example, at
                    ' Transform.Scale 80 and a maximum of 50 the step is 15 / 80 / 50 = 0.00375.
                    TrussSession.CurrentInput.Scales.ForceScale = Math.Max(0, _
                    TrussSession.CurrentInput.Scales.ForceScale + direction * 15 / TrussSession.CurrentInput.Transform.Scale / MaxValue0)
                ElseIf direction = -1 AndAlso MaxValue0 <> 0 Then
                    ' The largest force is currently drawn as MaxValue0 × Transform.Scale ×
                    ' ForceScale pixels. If that already reaches the diagonal, shrinking snaps the
                    ' scale to exactly fit it. For example, a diagonal of 1000, Transform.Scale 80
                    ' and a maximum of 50 give ForceScale = 0.25.
                    If MaxValue0 * TrussSession.CurrentInput.Transform.Scale * TrussSession.CurrentInput.Scales.ForceScale < PictureDiagonal Then
                        TrussSession.CurrentInput.Scales.ForceScale = Math.Max(0, _
                        TrussSession.CurrentInput.Scales.ForceScale + direction * 15 / TrussSession.CurrentInput.Transform.Scale / MaxValue0)
                    Else ' fit to the picture
                        TrussSession.CurrentInput.Scales.ForceScale = (PictureDiagonal / TrussSession.CurrentInput.Transform.Scale) / MaxValue0
                    End If
                End If

            Case TrussSession.ViewMode.AxialStresses
                If direction = 1 AndAlso MaxValue1 <> 0 Then ' if increasing and some element exists
                    ' Stress uses the same step and fit rules as force, based on the second
                    ' maximum.
                    TrussSession.CurrentInput.Scales.StressScale = Math.Max(0, _
                    TrussSession.CurrentInput.Scales.StressScale + direction * 15 / TrussSession.CurrentInput.Transform.Scale / MaxValue1)
                ElseIf direction = -1 AndAlso MaxValue1 <> 0 Then
                    If MaxValue1 * TrussSession.CurrentInput.Transform.Scale * TrussSession.CurrentInput.Scales.StressScale < PictureDiagonal Then
                        TrussSession.CurrentInput.Scales.StressScale = Math.Max(0, _
                        TrussSession.CurrentInput.Scales.StressScale + direction * 15 / TrussSession.CurrentInput.Transform.Scale / MaxValue1)
                    Else ' fit to the picture
                        TrussSession.CurrentInput.Scales.StressScale = (PictureDiagonal / TrussSession.CurrentInput.Transform.Scale) / MaxValue1
                    End If
                End If

            Case TrussSession.ViewMode.AxialStrains
                If direction = 1 AndAlso MaxValue2 <> 0 Then ' if increasing and some element exists
                    ' Strain uses the same step and fit rules, based on the third maximum.
                    TrussSession.CurrentInput.Scales.StrainScale = Math.Max(0, _
                    TrussSession.CurrentInput.Scales.StrainScale + direction * 15 / TrussSession.CurrentInput.Transform.Scale / MaxValue2)
                ElseIf direction = -1 AndAlso MaxValue2 <> 0 Then
                    If MaxValue2 * TrussSession.CurrentInput.Transform.Scale * TrussSession.CurrentInput.Scales.StrainScale < PictureDiagonal Then
                        TrussSession.CurrentInput.Scales.StrainScale = Math.Max(0, _
                        TrussSession.CurrentInput.Scales.StrainScale + direction * 15 / TrussSession.CurrentInput.Transform.Scale / MaxValue2)
                    Else ' fit to the picture
                        TrussSession.CurrentInput.Scales.StrainScale = (PictureDiagonal / TrussSession.CurrentInput.Transform.Scale) / MaxValue2
                    End If
                End If

            Case TrussSession.ViewMode.Deformed, TrussSession.ViewMode.ColorForces, TrussSession.ViewMode.ColorStresses, TrussSession.ViewMode.ColorStrains
                ' The deformed and colored views all share the displacement scale. It is stepped
                ' by 15 pixels over the largest displacement, with no diagonal fit.
                Dim NewDisplacementToCheck As Double = ModelAndAnalysis.Model.MaxDisplacementInAltUnits()

                If NewDisplacementToCheck <> 0 Then
                    TrussSession.CurrentInput.Scales.DisplacementScale = Math.Max( _
                    0, TrussSession.CurrentInput.Scales.DisplacementScale + direction * 15 / TrussSession.CurrentInput.Transform.Scale / NewDisplacementToCheck)
                End If

        End Select
        ModelRenderer.PaintToPictureBox(PictureBoxDisplay, TrussSession.CurrentInput, TrussSession.Display)
    End Sub

    ''' <summary>
    ''' These defaults are used for an untitled start and after a failed command-line load, so both
    ''' open with the same view and diagram scales.
    ''' </summary>
    Public Sub LoadDefaultPictureScaleSettings()
        TrussSession.CurrentInput.Transform.Scale = 80
        TrussSession.CurrentInput.Transform.OffsetX = 100
        TrussSession.CurrentInput.Transform.OffsetY = -100 ' always -ve
        TrussSession.CurrentInput.Scales.SymbolSize = 2
        TrussSession.CurrentInput.Scales.ForceScale = 0.3
        TrussSession.CurrentInput.Scales.StressScale = 0.3
        TrussSession.CurrentInput.Scales.StrainScale = 0.3
        TrussSession.CurrentInput.Scales.DisplacementScale = 0.3
    End Sub

    Private Sub CopyDrawingToClipboard()
        ' The drawing is rendered into TrussSession.DrawBuffer first, and that buffer is what goes
        ' to the clipboard.
        ModelRenderer.RenderToBuffer(PictureBoxDisplay, TrussSession.CurrentInput, TrussSession.Display)
        Try
            ' Clipboard.SetImage throws ExternalException when the clipboard cannot be opened, for
            ' example while another program holds it. That case is shown as a critical status
            ' line.
            Clipboard.SetImage(TrussSession.DrawBuffer)
            ViewHelpers.ShowStatusMessage(lvsHidden, TextFileComment_28, ViewHelpers.HighlightLevel.Important, 4.0F)
        Catch Excep As System.Runtime.InteropServices.ExternalException
            ViewHelpers.ShowStatusMessage(lvsHidden, TextFileComment_29_ErrorMessage & Excep.Message, ViewHelpers.HighlightLevel.Critical, 4.0F)
        End Try
        ' DrawContext is disposed after either outcome of the copy.
        TrussSession.DrawContext.Dispose()
    End Sub
    Public Sub SetMainFormText()
        ' The caption has the form "file name - program title".
        Me.Text = AppUtilities.GetCurrentFileName() & " - " & TrussSession.ProgramTitle
    End Sub
    Private Sub DrawDiagram(ByVal g As System.Drawing.Graphics)
        If TrussSession.DrawBuffer IsNot Nothing Then
            ' The buffer is drawn at the origin without scaling. Nothing is drawn until a buffer
            ' exists.
            g.DrawImage(TrussSession.DrawBuffer, 0, 0)
        End If
    End Sub

    ' snap a value to the grid
    Private Function SnapToGrid(ByVal value As Double) As Double
        ' The grid size comes from the snap-size setting and is converted to Double for
        ' MathUtils.RoundToMultiple.
        Return MathUtils.RoundToMultiple(value, CDbl(My.Settings.DrawGeneral_SnapSize))
    End Function

    Private Function ConfirmSaveChanges() As DialogResult
        ' Yes, No and Cancel are returned as they stand, and the caller decides what each means.
        Return MessageBox.Show("Save changes to current project?", TrussSession.ProgramTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
    End Function

    ''' <summary>
    ''' The picked node is stored in TrussSession before the modal dialog opens, so the dialog reads
    ''' that node when it loads.
    ''' </summary>
    Private Sub OpenNodeEditor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NodeMenuItem2.Click
        ' run the edit form that reloads the form with latest data
        TrussSession.SelectedNode = _pickedNode
        My.Forms.DialogNodes.ShowDialog()
    End Sub
    Private Sub RemovePickedNode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NodeMenuItem3.Click
        ' Each direct edit from the menu follows the same order: change the model, repaint, then
        ' record the change for undo.
        ModelAndAnalysis.Model.RemoveNode(_pickedNode, False)
        ModelRenderer.PaintToPictureBox(PictureBoxDisplay, TrussSession.CurrentInput, TrussSession.Display)
        ViewHelpers.RecordModelChange()
    End Sub

    Private Sub OpenNodalLoadEditor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NodeMenuItem5.Click
        ' run the edit form that reloads the form with latest data
        TrussSession.SelectedNode = _pickedNode
        ' Nodal loads are edited through TrussSession.SelectedNode, the same way as the node
        ' dialog.
        My.Forms.DialogNodeLoads.ShowDialog()
    End Sub

    Private Sub ClearPickedNodalLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NodeMenuItem6.Click
        ModelAndAnalysis.Model.ClearNodalLoad(_pickedNode)
        ModelRenderer.PaintToPictureBox(PictureBoxDisplay, TrussSession.CurrentInput, TrussSession.Display)
        ViewHelpers.RecordModelChange()
    End Sub
    Private Sub OpenMemberEditor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElementMenuItem2.Click
        ' run the edit form that reloads the form with latest data
        TrussSession.SelectedMember = _pickedElement
        ' The picked element is passed through TrussSession.SelectedMember before the modal member
        ' dialog opens.
        My.Forms.FrmElements.ShowDialog()
    End Sub

    Private Sub FlipPickedMember(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElementMenuItem3.Click
        ' Flipping uses the same change, repaint and record sequence as the node edits.
        ModelAndAnalysis.Model.FlipElement(_pickedElement)
        ModelRenderer.PaintToPictureBox(PictureBoxDisplay, TrussSession.CurrentInput, TrussSession.Display)
        ViewHelpers.RecordModelChange()
    End Sub

    Private Sub ApplyMemberRemoval(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElementMenuItem4.Click
        ModelAndAnalysis.Model.RemoveElement(_pickedElement)
        ModelRenderer.PaintToPictureBox(PictureBoxDisplay, TrussSession.CurrentInput, TrussSession.Display)
        ViewHelpers.RecordModelChange()
    End Sub
    Private Sub OpenMemberLoadEditor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElementMenuItem6.Click
        ' run the edit form that reloads the form with latest data
        TrussSession.SelectedMember = _pickedElement
        ' Member loads are edited through the same SelectedMember hand-off as the member dialog.
        My.Forms.DialogElementLoads.ShowDialog()
    End Sub

    Private Sub ClearPickedMemberLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElementMenuItem7.Click
        ModelAndAnalysis.Model.ClearElementalLoad(_pickedElement)
        ModelRenderer.PaintToPictureBox(PictureBoxDisplay, TrussSession.CurrentInput, TrussSession.Display)
        ViewHelpers.RecordModelChange()
    End Sub
    Private Sub CloseMainForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The menu item and the toolbar button share one handler, so both follow the same path.
    ''' </summary>
    Private Sub HandleNewClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click, tsbNew.Click
        NewModel()
    End Sub
    Private Sub HandleOpenClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click, tsbOpen.Click
        ' An empty path is passed here, unlike the drop and command-line paths, which pass a file
        ' name.
        OpenModelFromPath(String.Empty)
    End Sub
    Private Sub HandleSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click, tsbSave.Click
        SaveModel()
    End Sub
    Private Sub HandleSaveAsClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        SaveModelAs()
    End Sub
    Private Sub HandleCopyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyDrawing.Click, tsbCopy.Click
        CopyDrawingToClipboard()
    End Sub

    ' Texts the code names but does not hold; they stay empty.
    Private Const SharedCol_Untitled As String = ""
    Private Const SharedCol_UpdateAvailable As String = ""
    Private Const SharedCol_VisitWebsite As String = ""
    Private Const SharedCol_ExitNow As String = ""
    Private Const SharedCol_UpdateError As String = ""
    Private Const TextFileComment_28 As String = ""
    Private Const TextFileComment_29_ErrorMessage As String = ""
    ''' <summary>
    ''' The separator is the current platform's directory separator character, converted to a
    ''' String, and it is used in building the section table paths.
    ''' </summary>
    Private Shared ReadOnly FileSep As String = IO.Path.DirectorySeparatorChar
End Class
