' Handles the main window's menu, toolbar and status-bar commands for a truss model: exporting the
' canvas as an image, switching mouse tools, stepping back through stored views, opening the
' editing and results dialogs, cleaning the model, and choosing which result view is drawn. Most
' handlers share state held in TrussSession (the current tool, the Display view mode, the current
' input with its transform, and the view history) and then ask ModelRenderer to repaint the canvas
' returned by GetCanvas. Model data is read and changed through ModelAndAnalysis.Model. Its
' members and nodes are numbered from 1, while its Node, Material and Section arrays are read at
' that number minus one. Many dialog handlers set Display to Model before opening, so the canvas
' afterwards shows the plain model. SetStatusBarItems colours and labels the status bar from the
' settings and the model, and it may set the default material or section to 1 on the way.
Option Strict Off
Option Compare Text

Imports System.IO

Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' Proposes a file name, shows the save dialog, renders the current view into
    ''' TrussSession.DrawBuffer and saves that bitmap in the format chosen from the extension. Any
    ''' exception along the way, from the dialog, the render or the save, ends in the Catch and is
    ''' shown as a critical message box followed by the exception's message.
    ''' </summary>
    Private Sub SaveDrawingAs(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportImage.Click
        Dim PicType As String = Nothing
        Dim InitialFileName As String = Nothing
        Dim CurrentPicType As TrussSession.ViewMode
        Dim FName As String
        Dim DiagS As New System.Windows.Forms.SaveFileDialog()
        Try
            ' The dialog appends DefaultExt when the user types a name without an extension, so
            ' such a name reaches the extension switch below with that extension already attached.
            DiagS.DefaultExt = TextDecoder.DecodeString(-1800219753)
            DiagS.Filter = TextDecoder.DecodeString(-1800219741)
            DiagS.Title = TextDecoder.DecodeString(-1800219862)
            PicType = String.Empty
            InitialFileName = String.Empty

            ' With no file path the proposed name is only the view suffix below.
            If TrussSession.CurrentFilePath <> String.Empty Then
                'strip the FolderPath leaving just the file name without the extension
                InitialFileName = Path.GetFileNameWithoutExtension(TrussSession.CurrentFilePath) & TextDecoder.DecodeString(-1800238263)
            Else
                InitialFileName = String.Empty
            End If
            ' The suffix depends only on Display. A ViewMode value not listed below leaves PicType
            ' empty, so the proposed name is just the base part. Example: with a current file path
            ' and Display = Deformed, FileName is the base name, then the decoded separator, then
            ' the Deformed suffix.
            CurrentPicType = TrussSession.Display
            Select Case CurrentPicType
                Case TrussSession.ViewMode.Model
                    PicType = TextDecoder.DecodeString(-1800219849)
                Case TrussSession.ViewMode.AxialForces
                    PicType = TextDecoder.DecodeString(-1800219813)
                Case TrussSession.ViewMode.AxialStresses
                    PicType = TextDecoder.DecodeString(-1800219807)
                Case TrussSession.ViewMode.AxialStrains
                    PicType = TextDecoder.DecodeString(-1800220018)
                Case TrussSession.ViewMode.ColorForces
                    PicType = TextDecoder.DecodeString(-1800219989)
                Case TrussSession.ViewMode.ColorStresses
                    PicType = TextDecoder.DecodeString(-1800219978)
                Case TrussSession.ViewMode.ColorStrains
                    PicType = TextDecoder.DecodeString(-1800219952)
                Case TrussSession.ViewMode.Deformed
                    PicType = TextDecoder.DecodeString(-1800219918)
                Case TrussSession.ViewMode.Reactions
                    PicType = TextDecoder.DecodeString(-1800216693)
            End Select
            DiagS.FileName = InitialFileName & PicType

            ' Cancel or an empty name returns before anything is rendered, so the buffer, the
            ' context and the canvas are left untouched.
            If DiagS.ShowDialog = Windows.Forms.DialogResult.OK AndAlso
               DiagS.FileName.Length > 0 Then
                FName = DiagS.FileName
            Else
                Exit Sub
            End If
            ' Rendered once the file is chosen: each repaint of the canvas while the dialog is open
            ' replaces the shared buffer and disposes it.
            ModelRenderer.RenderToBuffer(GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)
            ' The extension includes its leading dot, and the comparison ignores case because of
            ' Option Compare Text. Each case saves the same DrawBuffer and differs only in the
            ' ImageFormat passed.
            Select Case Path.GetExtension(FName)
                Case TextDecoder.DecodeString(-1800220136)
                    TrussSession.DrawBuffer.Save(FName, System.Drawing.Imaging.ImageFormat.Png)
                Case TextDecoder.DecodeString(-1800220139), TextDecoder.DecodeString(-1800220126)
                    TrussSession.DrawBuffer.Save(FName, System.Drawing.Imaging.ImageFormat.Jpeg)
                Case TextDecoder.DecodeString(-1800220098)
                    TrussSession.DrawBuffer.Save(FName, System.Drawing.Imaging.ImageFormat.Bmp)
                Case TextDecoder.DecodeString(-1800220085)
                    TrussSession.DrawBuffer.Save(FName, System.Drawing.Imaging.ImageFormat.Gif)
                Case TextDecoder.DecodeString(-1800220096), TextDecoder.DecodeString(-1800220067)
                    TrussSession.DrawBuffer.Save(FName, System.Drawing.Imaging.ImageFormat.Tiff)
                Case Else
                    ' A name whose extension matches no case gets the first case's string appended
                    ' and is saved as PNG. An unknown extension is therefore kept, and a second
                    ' extension is added after it.
                    FName = FName & TextDecoder.DecodeString(-1800220136)
                    TrussSession.DrawBuffer.Save(FName, System.Drawing.Imaging.ImageFormat.Png)
            End Select
            ' Reached only after one of the Save calls returns. An exception from Save goes
            ' straight to the Catch, so this line does not run in that case.
            TrussSession.DrawContext.Dispose()
        Catch Excpt As Exception
            MsgBox(TextDecoder.DecodeString(-1800220055) & Excpt.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Steps the model itself back through AppUtilities, unlike StepBackView, which only restores a
    ''' stored view transform and leaves the model data alone.
    ''' </summary>
    Private Sub UndoModelChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmsUndo.Click
        AppUtilities.MoveToPreviousModel()
    End Sub

    ''' <summary>
    ''' Model-level redo through AppUtilities. It mirrors UndoModelChange and does not touch the
    ''' view history.
    ''' </summary>
    Private Sub RedoModelChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmsRedo.Click
        AppUtilities.MoveToNextModel()
    End Sub

    ''' <summary>
    ''' Works as a toggle. Clicking while Pan is active returns to Normal with the cross cursor.
    ''' Otherwise Pan is set, the cursor is loaded from a resource embedded with this form's type,
    ''' and an info message is shown on the status label.
    ''' </summary>
    Private Sub TogglePanTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPan.Click
        If TrussSession.CurrentTool <> TrussSession.ToolMode.Pan Then
            'Reset the mouse operation variable
            TrussSession.CurrentTool = TrussSession.ToolMode.Pan
            GetCanvas().Cursor = New Cursor(Me.GetType(), TextDecoder.DecodeString(-1800219251))
            ViewHelpers.ShowStatusMessage(GetStatusLabel(), TextDecoder.DecodeString(-1800219233), ViewHelpers.HighlightLevel.Info, 4)
        Else
            TrussSession.CurrentTool = TrussSession.ToolMode.Normal
            GetCanvas().Cursor = Cursors.Cross
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as the pan tool, for the zoom tool.
    ''' </summary>
    Private Sub ToggleZoomTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbZoom.Click
        If TrussSession.CurrentTool <> TrussSession.ToolMode.Zoom Then
            'Reset the mouse operation variable
            TrussSession.CurrentTool = TrussSession.ToolMode.Zoom
            ' Loads a different embedded cursor resource than the pan tool, so each tool has its
            ' own pointer while it is active.
            GetCanvas().Cursor = New Cursor(Me.GetType(), TextDecoder.DecodeString(-1800219199))
            ViewHelpers.ShowStatusMessage(GetStatusLabel(), TextDecoder.DecodeString(-1800219182), ViewHelpers.HighlightLevel.Info, 4)
        Else
            TrussSession.CurrentTool = TrussSession.ToolMode.Normal
            GetCanvas().Cursor = Cursors.Cross
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as the pan tool, for the zoom window tool.
    ''' </summary>
    Private Sub ToggleZoomWindowTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbZoomWindow.Click
        If TrussSession.CurrentTool <> TrussSession.ToolMode.ZoomWindow Then
            'Reset the mouse operation variable
            TrussSession.CurrentTool = TrussSession.ToolMode.ZoomWindow
            ' Third tool using the same pattern. Any tool switch goes through CurrentTool, so
            ' choosing one tool replaces whichever other tool was active.
            GetCanvas().Cursor = New Cursor(Me.GetType(), TextDecoder.DecodeString(-1800219366))
            ViewHelpers.ShowStatusMessage(GetStatusLabel(), TextDecoder.DecodeString(-1800219347), ViewHelpers.HighlightLevel.Info, 4)
        Else
            TrussSession.CurrentTool = TrussSession.ToolMode.Normal
            GetCanvas().Cursor = Cursors.Cross
        End If
    End Sub

    ''' <summary>
    ''' ViewHistory keeps one stored view per row: scale in column 0 and offsets in columns 1 and 2.
    ''' Index 0 is the earliest, so at 0 this does nothing.
    ''' </summary>
    Private Sub StepBackView(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUndo.Click, mnuPreviousView.Click
        If TrussSession.ViewHistoryIndex <> 0 Then
            TrussSession.ViewHistoryIndex = TrussSession.ViewHistoryIndex - 1
            ' Scale is copied as stored, and the offsets go through CInt, which rounds to the
            ' nearest integer and sends halves to the even one. Example: a stored offset of 12.5
            ' becomes 12, and 13.5 becomes 14.
            TrussSession.CurrentInput.Transform.Scale = TrussSession.ViewHistory(TrussSession.ViewHistoryIndex, 0)
            TrussSession.CurrentInput.Transform.OffsetX = CInt(TrussSession.ViewHistory(TrussSession.ViewHistoryIndex, 1))
            TrussSession.CurrentInput.Transform.OffsetY = CInt(TrussSession.ViewHistory(TrussSession.ViewHistoryIndex, 2))
            ' The repaint uses the restored transform with the current Display, so a result view
            ' stays a result view.
            ModelRenderer.PaintToPictureBox(GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)
            ' Only tsbUndo is enabled or disabled here, and only when a step actually happened. At
            ' index 0 the button is turned off because there is no earlier view.
            If TrussSession.ViewHistoryIndex = 0 Then
                tsbUndo.Enabled = False
            Else
                tsbUndo.Enabled = True
            End If
        End If
    End Sub

    Private Sub ResetViewExtent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomExtents.Click, tsbZoomExtents.Click
        ' The whole fit is left to ModelRenderer.AnimateView. The current Display is passed
        ' through unchanged, so the view mode is kept.
        ModelRenderer.AnimateView(GetCanvas(), TrussSession.CurrentInput, True, True, TrussSession.Display)
    End Sub

    ''' <summary>
    ''' Unlike the toggle handlers, this always sets Normal and the cross cursor, whatever tool was
    ''' active.
    ''' </summary>
    Private Sub SelectNormalMode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPointer.Click
        'Reset the mouse operation variable
        TrussSession.CurrentTool = TrussSession.ToolMode.Normal
        GetCanvas().Cursor = Cursors.Cross
    End Sub

    Private Sub ShowUnitsDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnits.Click
        ' Opened modally, so the handler returns only after the units dialog closes.
        My.Forms.FrmUnits.ShowDialog()
    End Sub

    ''' <summary>
    ''' Display returns to Model before anything else, so it stays Model even if the user cancels.
    ''' With model data and UnitsConfirmed False the user is asked first: Yes opens Units before the
    ''' results dialog, No opens the results dialog alone, and Cancel opens nothing. Any other
    ''' result from ConfirmSaveChanges also opens nothing.
    ''' </summary>
    Private Sub ShowPrimaryResultsDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultsPrimary.Click, TSBtnAnalysisResultsTables.Click
        Dim Answer As System.Windows.Forms.DialogResult
        TrussSession.Display = TrussSession.ViewMode.Model
        If Not ModelAndAnalysis.Model.IsEmpty() Then
            If TrussSession.UnitsConfirmed = False Then
                Answer = ConfirmSaveChanges()
                If Answer = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
                If Answer = System.Windows.Forms.DialogResult.No Then
                    My.Forms.FrmResults.ShowDialog()
                ElseIf Answer = System.Windows.Forms.DialogResult.Yes Then
                    My.Forms.FrmUnits.ShowDialog()
                    My.Forms.FrmResults.ShowDialog()
                End If
            Else
                My.Forms.FrmResults.ShowDialog()
            End If
        Else
            My.Forms.FrmResults.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as ShowPrimaryResultsDialog. Display becomes Model, the prompt appears
    ''' only when the model has data and units are unconfirmed, and every path that opens anything
    ''' ends with FrmResults.
    ''' </summary>
    Private Sub ShowSecondaryResultsDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultsSecondary.Click
        Dim Answer As System.Windows.Forms.DialogResult
        TrussSession.Display = TrussSession.ViewMode.Model
        If Not ModelAndAnalysis.Model.IsEmpty() Then
            If TrussSession.UnitsConfirmed = False Then
                Answer = ConfirmSaveChanges()
                If Answer = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
                If Answer = System.Windows.Forms.DialogResult.No Then
                    My.Forms.FrmResults.ShowDialog()
                ElseIf Answer = System.Windows.Forms.DialogResult.Yes Then
                    My.Forms.FrmUnits.ShowDialog()
                    My.Forms.FrmResults.ShowDialog()
                End If
            Else
                My.Forms.FrmResults.ShowDialog()
            End If
        Else
            My.Forms.FrmResults.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the other results handlers. Cancel from ConfirmSaveChanges returns with Display
    ''' already switched to Model.
    ''' </summary>
    Private Sub ShowTertiaryResultsDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultsTertiary.Click
        Dim Answer As System.Windows.Forms.DialogResult
        TrussSession.Display = TrussSession.ViewMode.Model
        If Not ModelAndAnalysis.Model.IsEmpty() Then
            If TrussSession.UnitsConfirmed = False Then
                Answer = ConfirmSaveChanges()
                If Answer = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
                If Answer = System.Windows.Forms.DialogResult.No Then
                    My.Forms.FrmResults.ShowDialog()
                ElseIf Answer = System.Windows.Forms.DialogResult.Yes Then
                    My.Forms.FrmUnits.ShowDialog()
                    My.Forms.FrmResults.ShowDialog()
                End If
            Else
                My.Forms.FrmResults.ShowDialog()
            End If
        Else
            My.Forms.FrmResults.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Opens FrmElements only when at least one material and one section exist. Each missing
    ''' combination gets its own warning, and Display changes only once both checks pass.
    ''' </summary>
    Private Sub ShowMembersDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuElements.Click, TSBtnElems.Click
        If ModelAndAnalysis.Model.NumMATERIALS = 0 AndAlso ModelAndAnalysis.Model.NumSECTIONS = 0 Then
            ViewHelpers.ShowStatusMessage(GetStatusLabel(), TextDecoder.DecodeString(-1800218512), ViewHelpers.HighlightLevel.Warning, 4)
            Exit Sub
        End If
        If ModelAndAnalysis.Model.NumMATERIALS = 0 AndAlso ModelAndAnalysis.Model.NumSECTIONS >= 1 Then
            ViewHelpers.ShowStatusMessage(GetStatusLabel(), TextDecoder.DecodeString(-1800219289), ViewHelpers.HighlightLevel.Warning, 4)
            Exit Sub
        End If
        If ModelAndAnalysis.Model.NumSECTIONS = 0 AndAlso ModelAndAnalysis.Model.NumMATERIALS >= 1 Then
            ViewHelpers.ShowStatusMessage(GetStatusLabel(), TextDecoder.DecodeString(-1800219470), ViewHelpers.HighlightLevel.Warning, 4)
            Exit Sub
        End If
        TrussSession.Display = TrussSession.ViewMode.Model
        My.Forms.FrmElements.ShowDialog()
    End Sub

    ''' <summary>
    ''' With no nodes, the warning is shown and the handler returns before Display changes, so the
    ''' canvas keeps its current view.
    ''' </summary>
    Private Sub ShowNodalLoadsDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNodalLoads.Click
        If ModelAndAnalysis.Model.NodeCount() = 0 Then
            ViewHelpers.ShowStatusMessage(GetStatusLabel(), TextDecoder.DecodeString(-1800217645), ViewHelpers.HighlightLevel.Warning, 4)
            Exit Sub
        End If
        TrussSession.Display = TrussSession.ViewMode.Model
        My.Forms.DialogNodeLoads.ShowDialog()
    End Sub

    ''' <summary>
    ''' Member loads need at least one member. The check is on NumELEMENTS only, so materials and
    ''' sections are not required here.
    ''' </summary>
    Private Sub ShowMemberLoadsDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMemberLoads.Click
        If ModelAndAnalysis.Model.NumELEMENTS = 0 Then
            ViewHelpers.ShowStatusMessage(GetStatusLabel(), TextDecoder.DecodeString(-1800217966), ViewHelpers.HighlightLevel.Warning, 4)
            Exit Sub
        End If
        TrussSession.Display = TrussSession.ViewMode.Model
        My.Forms.DialogElementLoads.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same decision flow as the results handlers, ending in the same FrmResults dialog on every
    ''' path that opens one.
    ''' </summary>
    Private Sub ShowReportDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReport.Click
        Dim Answer As System.Windows.Forms.DialogResult
        TrussSession.Display = TrussSession.ViewMode.Model
        If Not ModelAndAnalysis.Model.IsEmpty() Then
            If TrussSession.UnitsConfirmed = False Then
                Answer = ConfirmSaveChanges()
                If Answer = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
                If Answer = System.Windows.Forms.DialogResult.No Then
                    My.Forms.FrmResults.ShowDialog()
                ElseIf Answer = System.Windows.Forms.DialogResult.Yes Then
                    My.Forms.FrmUnits.ShowDialog()
                    My.Forms.FrmResults.ShowDialog()
                End If
            Else
                My.Forms.FrmResults.ShowDialog()
            End If
        Else
            My.Forms.FrmResults.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Runs in two phases: zero-length members are removed first, then nodes that are not
    ''' connected. Each phase asks OK or Cancel, and the change is recorded at the end. The node
    ''' scan runs after the member deletions, so it sees the model without the removed members.
    ''' </summary>
    Private Sub CleanModel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCleanModel.Click
        Dim FreeNodes() As Long = Nothing
        ' Disposing the node dialog means the next My.Forms.DialogNodes access creates a fresh
        ' instance instead of reusing one that holds state from before the cleanup.
        If My.Forms.DialogNodes IsNot Nothing Then
            My.Forms.DialogNodes.Dispose()
        End If
        Dim FreeCount As Long
        Dim ElemIndex, NodeIndex As Integer
        Dim HasZeroLength As Boolean = False
        Dim HasFreeNodes As Boolean
        Dim i As Integer
        Dim k As Long
        Dim ZeroIndex As Integer
        Dim Answer As System.Windows.Forms.DialogResult
        Dim px, py As Integer
        Dim FreeAnswer As System.Windows.Forms.DialogResult

        ' Detection stops at the first zero-length member. Length is compared exactly with 0, so a
        ' very short member with nonzero length is kept. With no members the loop does not run and
        ' the flag stays False.
        For ZeroIndex = 1 To CInt(ModelAndAnalysis.Model.NumELEMENTS)
            If ModelAndAnalysis.Model.ElementLength(ZeroIndex) = 0 Then
                HasZeroLength = True
                Exit For
            End If
        Next
        If HasZeroLength Then
            ' Cancel here returns before the free-node phase and before RecordModelChange, so
            ' nothing in the model has changed at that point.
            Answer = MessageBox.Show(TextDecoder.DecodeString(-1800219634), TrussSession.ProgramTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If Answer = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            If Answer = System.Windows.Forms.DialogResult.OK Then
                ' Each pass restarts the For at 1 after a deletion, because RemoveElement shifts
                ' the later indices down. A pass ends the loop only when it reaches the last index
                ' without finding a zero-length member, or when no members remain. Example: with
                ' six members where 2 and 5 have zero length, pass one deletes 2, pass two deletes
                ' the old 5 (now 4), and pass three sets the flag at index 4.
                Do While HasZeroLength
                    For ElemIndex = 1 To CInt(ModelAndAnalysis.Model.NumELEMENTS)
                        If ModelAndAnalysis.Model.ElementLength(ElemIndex) = 0 Then
                            ModelAndAnalysis.Model.RemoveElement(ElemIndex)
                            Exit For
                        End If
                        If ElemIndex = ModelAndAnalysis.Model.NumELEMENTS Then
                            HasZeroLength = False
                        End If
                    Next
                    If ModelAndAnalysis.Model.NumELEMENTS = 0 Then
                        HasZeroLength = False
                    End If
                Loop
            End If
        End If

        ' FreeNodes grows by one slot per hit through ReDim Preserve and holds 1-based node
        ' numbers in a 0-based array. Example: if only nodes 3 and 7 are unconnected, FreeNodes(0)
        ' = 3, FreeNodes(1) = 7 and FreeCount = 2.
        HasFreeNodes = False
        FreeCount = 0
        For i = 1 To CInt(ModelAndAnalysis.Model.NodeCount())
            If Not ModelAndAnalysis.Model.IsNodeConnected(i) Then
                FreeCount = FreeCount + 1
                ReDim Preserve FreeNodes(CInt(FreeCount - 1))
                FreeNodes(CInt(FreeCount - 1)) = i
            End If
        Next
        If FreeCount > 0 Then
            HasFreeNodes = True
            For k = 1 To FreeCount
                ' Each free node is marked with a 32-pixel circle centred on its device point. The
                ' fill is the active-node colour at alpha 60, with a 3-wide outline. The circle is
                ' drawn through CreateGraphics straight onto the canvas, so it is not in the
                ' buffered image and is lost at the next repaint.
                Using NodeBrush As New SolidBrush(Color.FromArgb(60, SettingsAccess.GetSettings().ColorsGUI_ActiveNode)),
                      NodePen As New Pen(SettingsAccess.GetSettings().ColorsGUI_ActiveNode, 3)
                ' Subtracting 1 turns the stored 1-based node number into the Node array index.
                ' The Y conversion also takes the canvas height, while the X conversion needs only
                ' the transform.
                px = CInt(GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(CInt(FreeNodes(CInt(k - 1)) - 1)).X.GivenValue, TrussSession.CurrentInput.Transform))
                py = CInt(GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(CInt(FreeNodes(CInt(k - 1)) - 1)).Y.GivenValue, TrussSession.CurrentInput.Transform, GetCanvas().Height))
                ' Each circle gets its own Graphics object, which is disposed right after drawing,
                ' as are the brush and pen.
                Using G As Graphics = GetCanvas().CreateGraphics()
                    G.FillEllipse(NodeBrush, px - 16, py - 16, 32, 32)
                    G.DrawEllipse(NodePen, px - 16, py - 16, 32, 32)
                End Using
                End Using
            Next
        End If
        If HasFreeNodes Then
            ' Cancel here returns before RecordModelChange, but any zero-length members deleted above
            ' stay deleted.
            FreeAnswer = MessageBox.Show(TextDecoder.DecodeString(-1800218687), TrussSession.ProgramTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If FreeAnswer = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            If FreeAnswer = System.Windows.Forms.DialogResult.OK Then
                ' Same restart pattern as the member cleanup above. RemoveNode renumbers the later
                ' nodes, so each pass scans again from node 1 until a full pass finds every node
                ' connected or no nodes remain.
                Do While HasFreeNodes
                    For NodeIndex = 1 To CInt(ModelAndAnalysis.Model.NodeCount())
                        If Not ModelAndAnalysis.Model.IsNodeConnected(NodeIndex) Then
                            ModelAndAnalysis.Model.RemoveNode(NodeIndex, False)
                            Exit For
                        End If
                        If NodeIndex = ModelAndAnalysis.Model.NodeCount() Then
                            HasFreeNodes = False
                        End If
                    Next
                    If ModelAndAnalysis.Model.NodeCount() = 0 Then
                        HasFreeNodes = False
                    End If
                Loop
            End If
        End If
        ' Reached whenever neither prompt was cancelled, including the case where nothing was
        ' found to remove, so a change is recorded even then.
        ViewHelpers.RecordModelChange()
    End Sub

    Private Sub RedrawCurrentView(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRedraw.Click, tsbRedraw.Click
        ' Forces the Model view before repainting, so any result view on screen is replaced by the
        ' plain model.
        TrussSession.Display = TrussSession.ViewMode.Model
        ModelRenderer.PaintToPictureBox(GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)
    End Sub

    ''' <summary>
    ''' Combo indices 0 to 2 map to axial forces, stresses and strains. Any other index
    ''' leaves Display unchanged and skips the repaint.
    ''' </summary>
    Private Sub ShowDiagrams(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDiagrams.Click, TSBtnForcesAndMoments.Click
        Select Case GetViewComboBox().SelectedIndex
            Case 0
                TrussSession.Display = TrussSession.ViewMode.AxialForces
                ModelRenderer.PaintToPictureBox(GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)
            Case 1
                TrussSession.Display = TrussSession.ViewMode.AxialStresses
                ModelRenderer.PaintToPictureBox(GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)
            Case 2
                TrussSession.Display = TrussSession.ViewMode.AxialStrains
                ModelRenderer.PaintToPictureBox(GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)
        End Select
    End Sub

    ''' <summary>
    ''' Indices 0 to 2 map to the colour plots of forces, stresses and strains. The repaint runs
    ''' for every index, so an index outside that range just redraws the current view.
    ''' </summary>
    Private Sub ShowColorPlots(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuColorPlots.Click, tsbColorPlots.Click
        Select Case GetViewComboBox().SelectedIndex
            Case 0
                TrussSession.Display = TrussSession.ViewMode.ColorForces
            Case 1
                TrussSession.Display = TrussSession.ViewMode.ColorStresses
            Case 2
                TrussSession.Display = TrussSession.ViewMode.ColorStrains
        End Select
        ModelRenderer.PaintToPictureBox(GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)
    End Sub

    Private Sub ShowDeformed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeformed.Click, TSBtnDeformations.Click
        ' Switches straight to the deformed view and repaints. No check is made here on model
        ' content.
        TrussSession.Display = TrussSession.ViewMode.Deformed
        ModelRenderer.PaintToPictureBox(GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)
    End Sub

    Private Sub ShowReactions(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReactions.Click, TSBtnReactions.Click
        ' Same pattern as ShowDeformed, for the reactions view.
        TrussSession.Display = TrussSession.ViewMode.Reactions
        ModelRenderer.PaintToPictureBox(GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)
    End Sub

    Private Sub ShowNodesDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditNodeToolStripMenuItem.Click, TSBtnNodes.Click, CmsEditNode.Click
        ' Opened without any model-content check, unlike the node-load and member-load dialogs,
        ' which require nodes or members first.
        My.Forms.DialogNodes.ShowDialog()
    End Sub

    Private Sub ShowLoadsDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoads.Click, tsbLoads.Click
        ' Shown modally with no precondition. Display is left as it was.
        My.Forms.DialogLoads.ShowDialog()
    End Sub

    Private Sub ToggleSplitPanel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbShowOptions.Click, mnuShowOptionsPanel.Click
        ' The panel state is flipped first, and SyncPanelToggleButton then reads the new state.
        ' Calling them in the other order would sync the button to the old state.
        GetMainSplitContainer().Panel2Collapsed = Not GetMainSplitContainer().Panel2Collapsed
        SyncPanelToggleButton()
    End Sub

    Private Sub ShowSupportsDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSupports.Click, TSBtnSprings.Click
        My.Forms.DialogSupports.ShowDialog()
    End Sub

    Private Sub ShowAnalysisDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAnalysis.Click, TSBtnAnalysisChoice.Click, TSBtnAnalyze.Click
        ' Materials are checked before sections. Example: with no materials and no sections only
        ' the material warning appears, and the section warning is shown only once a material
        ' exists.
        If ModelAndAnalysis.Model.NumMATERIALS < 1 Then
            ViewHelpers.ShowStatusMessage(GetStatusLabel(), TextDecoder.DecodeString(-1800218965), ViewHelpers.HighlightLevel.Warning, 4)
            Exit Sub
        End If
        If ModelAndAnalysis.Model.NumSECTIONS < 1 Then
            ViewHelpers.ShowStatusMessage(GetStatusLabel(), TextDecoder.DecodeString(-1800218885), ViewHelpers.HighlightLevel.Warning, 4)
            Exit Sub
        End If

        My.Forms.DialogAnalysis.ShowDialog()
    End Sub

    Private Sub ShowHelpContents(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        Help.ShowHelp(Me.ParentForm, SettingsAccess.GetSettings().App_HelpFile, HelpNavigator.TableOfContents, Nothing)
    End Sub

    Private Sub OpenExamplesFolder(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenExamples.Click
        ' The decoded suffix is joined to the executable's folder by plain concatenation, not
        ' Path.Combine, and the resulting path is passed to OpenModelFromPath.
        Dim DstDir As String = Path.GetDirectoryName(Application.ExecutablePath) & TextDecoder.DecodeString(-1800219084)
        OpenModelFromPath(DstDir)
    End Sub

    Private Sub OpenWebsite(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWebsite.Click
        System.Diagnostics.Process.Start(TextDecoder.DecodeString(-1800233149))
    End Sub

    Private Sub ShowAboutDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        My.Forms.FrmAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' Remaps the combo index only within the group the current view belongs to. Model, force
    ''' diagram and utilization views are left as they are. After the first block Display is still
    ''' in its own group, so the second block cannot also match.
    ''' </summary>
    Private Sub SyncViewModeWithSelection(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles viewComboBox.SelectedIndexChanged
        If TrussSession.Display = TrussSession.ViewMode.AxialForces OrElse TrussSession.Display = TrussSession.ViewMode.AxialStresses _
                OrElse TrussSession.Display = TrussSession.ViewMode.AxialStrains Then
            Select Case GetViewComboBox().SelectedIndex
                Case 0
                    TrussSession.Display = TrussSession.ViewMode.AxialForces
                    ModelRenderer.PaintToPictureBox(GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)
                Case 1
                    TrussSession.Display = TrussSession.ViewMode.AxialStresses
                    ModelRenderer.PaintToPictureBox(GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)
                Case 2
                    TrussSession.Display = TrussSession.ViewMode.AxialStrains
                    ModelRenderer.PaintToPictureBox(GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)
            End Select
        End If
        If TrussSession.Display = TrussSession.ViewMode.ColorForces OrElse TrussSession.Display = TrussSession.ViewMode.ColorStresses _
                OrElse TrussSession.Display = TrussSession.ViewMode.ColorStrains Then
            Select Case GetViewComboBox().SelectedIndex
                Case 0
                    TrussSession.Display = TrussSession.ViewMode.ColorForces
                    ModelRenderer.PaintToPictureBox(GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)
                Case 1
                    TrussSession.Display = TrussSession.ViewMode.ColorStresses
                    ModelRenderer.PaintToPictureBox(GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)
                Case 2
                    TrussSession.Display = TrussSession.ViewMode.ColorStrains
                    ModelRenderer.PaintToPictureBox(GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)
            End Select
        End If
    End Sub

#Region "Status bar"
    Public Sub SetStatusBarItems()
        ' One label variable is reused, first for the material label and then for the section
        ' label, so it carries nothing from one block to the next.
        Dim lbl As ToolStripStatusLabel = Nothing
        'display the Axes label
        If SettingsAccess.GetSettings().DrawGeneral_ShowAxes Then
            ' Each toggle label uses ControlText when its setting is on and InactiveCaption when
            ' it is off. The same colour rule is used by the toggle handlers below.
            GetAxesLabel().ForeColor = System.Drawing.SystemColors.ControlText
        Else
            GetAxesLabel().ForeColor = System.Drawing.SystemColors.InactiveCaption
        End If
        'display the grid label
        If SettingsAccess.GetSettings().DrawGeneral_ShowGrid Then
            GetGridLabel().ForeColor = System.Drawing.SystemColors.ControlText
        Else
            GetGridLabel().ForeColor = System.Drawing.SystemColors.InactiveCaption
        End If
        'display the grid snap label
        If SettingsAccess.GetSettings().DrawGeneral_SnapModeOption Then
            GetSnapLabel().ForeColor = System.Drawing.SystemColors.ControlText
        Else
            GetSnapLabel().ForeColor = System.Drawing.SystemColors.InactiveCaption
        End If
        'display the snap to node label
        If SettingsAccess.GetSettings().DrawGeneral_SnapToNodeOption Then
            tsbSnapToNode.ForeColor = System.Drawing.SystemColors.ControlText
        Else
            tsbSnapToNode.ForeColor = System.Drawing.SystemColors.InactiveCaption
        End If
        'display the Unit
        GetUnitsLabel().Text = TextDecoder.DecodeString(-1800216609) & ModelAndAnalysis.Model.Units.PresetName()
        'display the default section and material
        'Material button
        If ModelAndAnalysis.Model.NumMATERIALS > 0 And ModelAndAnalysis.Model.DefaultMaterial < 1 Then ModelAndAnalysis.Model.DefaultMaterial = 1
        ' The line above writes DefaultMaterial = 1 when materials exist but none is chosen, so
        ' this method can change the model. Example: with NumMATERIALS = 3 and DefaultMaterial =
        ' 0, it becomes 1, and the label shows the prefix and 1, plus Material(0).Name between two
        ' decoded strings when that name is not empty.
        If ModelAndAnalysis.Model.DefaultMaterial > 0 Then
            GetMaterialLabel().ForeColor = System.Drawing.SystemColors.ControlText
            GetMaterialLabel().Text = TextDecoder.DecodeString(-1800219068) & CStr(ModelAndAnalysis.Model.DefaultMaterial)
            ' DefaultMaterial is 1-based and the Material array is read at DefaultMaterial - 1.
            ' The name is appended only when it is not empty.
            If ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.DefaultMaterial - 1)).Name <> String.Empty Then
                lbl = GetMaterialLabel()
                With lbl
                    .Text = lbl.Text & TextDecoder.DecodeString(-1800233947) & ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.DefaultMaterial - 1)).Name & TextDecoder.DecodeString(-1800233924)
                End With
            End If
        Else
            ' Reached when no default material is set, which after the line above means the model
            ' has no materials. The label turns dark red and shows a fixed decoded text.
            GetMaterialLabel().ForeColor = Color.DarkRed
            GetMaterialLabel().Text = TextDecoder.DecodeString(-1800219029)
        End If

        'CrosSection button
        If ModelAndAnalysis.Model.NumSECTIONS > 0 And ModelAndAnalysis.Model.DefaultSection < 1 Then ModelAndAnalysis.Model.DefaultSection = 1
        ' The section label follows the material pattern. With sections present and DefaultSection
        ' below 1, the line above sets it to 1 first, so the red branch shows only when no
        ' sections exist.
        If ModelAndAnalysis.Model.DefaultSection > 0 Then
            GetSectionLabel().ForeColor = System.Drawing.SystemColors.ControlText
            GetSectionLabel().Text = TextDecoder.DecodeString(-1800219009) & CStr(ModelAndAnalysis.Model.DefaultSection)
            ' Section is read at DefaultSection - 1, matching the 1-based number shown on the
            ' label.
            If ModelAndAnalysis.Model.Section(CInt(ModelAndAnalysis.Model.DefaultSection - 1)).Name <> String.Empty Then
                lbl = GetSectionLabel()
                With lbl
                    .Text = lbl.Text & TextDecoder.DecodeString(-1800233947) & ModelAndAnalysis.Model.Section(CInt(ModelAndAnalysis.Model.DefaultSection - 1)).Name & TextDecoder.DecodeString(-1800233924)
                End With
            End If
        Else
            GetSectionLabel().ForeColor = Color.DarkRed
            GetSectionLabel().Text = TextDecoder.DecodeString(-1800214129)
        End If
    End Sub
#End Region

#Region "Other Menu Item Click Events"
    Private Sub ToggleAxesMenu(sender As Object, e As EventArgs) Handles mnuAxes.Click, lblStatusAxes.Click
        ' Decides from the current setting and flips both the label colour and the check box. The
        ' setting DrawGeneral_ShowAxes is not written here. Only the check box is changed.
        If SettingsAccess.GetSettings().DrawGeneral_ShowAxes Then
            Me.GetAxesLabel().ForeColor = System.Drawing.SystemColors.InactiveCaption
            Me.GetShowAxesCheckBox().Checked = False
        Else
            Me.GetAxesLabel().ForeColor = System.Drawing.SystemColors.ControlText
            GetShowAxesCheckBox().Checked = True
        End If
    End Sub

    Private Sub ToggleGridMenu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGrid.Click, tsbGrid.Click
        ' Same flip as ToggleAxesMenu, for the grid: the label colour and the grid check box are
        ' set, and the setting itself is not written here.
        If SettingsAccess.GetSettings().DrawGeneral_ShowGrid Then
            Me.GetGridLabel().ForeColor = System.Drawing.SystemColors.InactiveCaption
            Me.GetShowGridCheckBox().Checked = False
        Else
            Me.GetGridLabel().ForeColor = System.Drawing.SystemColors.ControlText
            GetShowGridCheckBox().Checked = True
        End If
    End Sub

    Private Sub ToggleSnapMenu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSnap.Click, tsbSnapToGrid.Click
        ' Same pattern for snap mode, except that this handler sets the check box field
        ' cb_DrawGeneral_SnapModeOption directly instead of going through a getter.
        If SettingsAccess.GetSettings().DrawGeneral_SnapModeOption Then
            Me.GetSnapLabel().ForeColor = System.Drawing.SystemColors.InactiveCaption
            Me.cb_DrawGeneral_SnapModeOption.Checked = False
        Else
            Me.GetSnapLabel().ForeColor = System.Drawing.SystemColors.ControlText
            cb_DrawGeneral_SnapModeOption.Checked = True
        End If
    End Sub

#End Region

End Class
