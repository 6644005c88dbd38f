' Turns mouse input on the drawing canvas into view changes and model edits. Mouse-move hit-tests
' the node or member under the cursor into _pickedNode/_pickedElement and their flags, tracks the
' snapped grid point, pans, and stretches the zoom window. Mouse-down reads those picks to fill
' the context menus, sets a pan anchor or the zoom-window flag, and starts an element at a picked
' or newly added node. Mouse-up zooms to the dragged window or completes the element, first making
' sure a material and a section exist. The handlers share these private fields, so each one
' depends on what the previous event left in them, and node and element numbers are one-based
' against zero-based arrays.
Partial Public Class FrmMain
    Inherits Form

#Region "FRMMAIN FORM EVENTS"

    Private Sub HandleCanvasMouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        Dim snappedX, snappedY As Double
        Dim abcelementnumber, abcnodenumber As String
        Dim mousex As Integer = e.X
        Dim mousey As Integer = e.Y
        ' The press is converted to model coordinates once, up front; the snap and new-node
        ' branches further down use these values.
        Dim mousex1 As Double = GeometryDrawing.FromDeviceX(mousex, TrussSession.CurrentInput.Transform)
        Dim mousey1 As Double = GeometryDrawing.FromDeviceY(mousey, TrussSession.CurrentInput.Transform, GetDrawingCanvas().Height)
        ' Stored before any early exit, because mouse-up compares this press point with
        ' _zoomWindowCorner to decide whether to zoom to a window.
        _pressX = mousex
        _pressY = mousey

        ' A middle-button double click runs the view animation before the rest of the handler,
        ' which then goes on to treat the press as a pan.
        If e.Button = System.Windows.Forms.MouseButtons.Middle And e.Clicks = 2 Then
            ModelRenderer.AnimateView(GetDrawingCanvas(), TrussSession.CurrentInput, True, True, TrussSession.Display)
        End If

        ' New Cursor(Type, String) loads the cursor from a manifest resource of this assembly,
        ' named by the decoded string; the same button test below sets the pan anchor.
        If e.Button = Windows.Forms.MouseButtons.Middle OrElse
           (e.Button = Windows.Forms.MouseButtons.Left AndAlso TrussSession.CurrentTool = TrussSession.ToolMode.Pan) Then GetDrawingCanvas().Cursor =
            New System.Windows.Forms.Cursor(Me.GetType,
                                            TextDecoder.DecodeString(-1800219251))

        'set the context menu of panel
        If TrussSession.CurrentTool = TrussSession.ToolMode.Pan OrElse TrussSession.CurrentTool = TrussSession.ToolMode.Zoom OrElse TrussSession.CurrentTool = TrussSession.ToolMode.ZoomWindow Then
            ' In the view tools the canvas gets the view menu, so the node and element items set
            ' up below are not shown there.
            GetDrawingCanvas().ContextMenuStrip = contextMenuStrip2
        Else
            GetDrawingCanvas().ContextMenuStrip = ModelContextMenuStrip
        End If

        'gives a node number
        If _isNodePicked = True AndAlso TrussSession.CurrentTool = TrussSession.ToolMode.Normal AndAlso TrussSession.Display = TrussSession.ViewMode.Model Then
            ' Node items are shown only when a node is picked in Normal tool and Model view.
            GetNodeMenuItem1().Visible = True
            GetNodeMenuItem2().Visible = True
            GetNodeMenuItem3().Visible = True
            GetNodeMenuItem4().Visible = True
            GetNodeMenuItem5().Visible = True
            ' The ABC numbering setting turns the one-based node number into a column-style name
            ' for the menu texts; otherwise the number is used as it stands.
            If SettingsAccess.GetSettings().DrawModel_NodABCNumbering = True Then
                abcnodenumber = TextHelpers.ToColumnName(_pickedNode)
            Else
                abcnodenumber = _pickedNode
            End If
            ' The sixth item exists only for nodes that carry a nodal load, and the fifth item's text
            ' depends on the same test.
            If ModelAndAnalysis.Model.HasNodalLoad(_pickedNode) = True Then
                GetNodeMenuItem6().Visible = True
            Else
                GetNodeMenuItem6().Visible = False
            End If

            ' Items 1 and 2 share a prefix, and item 2 adds a suffix; the same suffix marks the
            ' loaded-node variant of item 5.
            GetNodeMenuItem1().Text = TextDecoder.DecodeString(-1800214401) & abcnodenumber
            GetNodeMenuItem2().Text = TextDecoder.DecodeString(-1800214401) & abcnodenumber & TextDecoder.DecodeString(-1800213853)
            GetNodeMenuItem3().Text = TextDecoder.DecodeString(-1800213840) & abcnodenumber
            GetNodeMenuItem4().Text = TextDecoder.DecodeString(-1800213819) & abcnodenumber
            If ModelAndAnalysis.Model.HasNodalLoad(_pickedNode) = True Then
                ' With a nodal load, item 5 takes the suffixed text and item 6 is filled; without
                ' one, item 5 gets a different prefix and item 6 stays hidden.
                GetNodeMenuItem5().Text = TextDecoder.DecodeString(-1800213819) & abcnodenumber & TextDecoder.DecodeString(-1800213853)
                GetNodeMenuItem6().Text = TextDecoder.DecodeString(-1800213784) & abcnodenumber
            Else
                GetNodeMenuItem5().Text = TextDecoder.DecodeString(-1800213772) & abcnodenumber
            End If

        Else
            ' All six node items are hidden when no node is picked or the tool or view is not
            ' Normal/Model, so stale texts from an earlier press never show.
            GetNodeMenuItem1().Visible = False
            GetNodeMenuItem2().Visible = False
            GetNodeMenuItem3().Visible = False
            GetNodeMenuItem4().Visible = False
            GetNodeMenuItem5().Visible = False
            GetNodeMenuItem6().Visible = False
        End If

        'gives an element number
        If _isElementPicked = True AndAlso TrussSession.CurrentTool = TrussSession.ToolMode.Normal AndAlso TrussSession.Display = TrussSession.ViewMode.Model Then
            GetElementMenuItem1().Visible = True
            GetElementMenuItem2().Visible = True
            GetElementMenuItem3().Visible = True
            GetElementMenuItem4().Visible = True
            GetElementMenuItem5().Visible = True
            GetElementMenuItem6().Visible = True

            ' Member numbers follow their own ABC numbering setting, separate from the node
            ' setting.
            If SettingsAccess.GetSettings().DrawModel_EleABCNumbering = True Then
                abcelementnumber = TextHelpers.ToColumnName(_pickedElement)
            Else
                abcelementnumber = _pickedElement
            End If

            ' Item 7 exists only for members that carry an elemental load, and the test is
            ' repeated below to choose item 6's text.
            If ModelAndAnalysis.Model.HasElementalLoad(_pickedElement) = True Then
                GetElementMenuItem7().Visible = True
            Else
                GetElementMenuItem7().Visible = False
            End If

            GetElementMenuItem1().Text = TextDecoder.DecodeString(-1800228522) & abcelementnumber
            GetElementMenuItem2().Text = TextDecoder.DecodeString(-1800228522) & abcelementnumber & TextDecoder.DecodeString(-1800213853)
            GetElementMenuItem3().Text = TextDecoder.DecodeString(-1800213996) & abcelementnumber
            GetElementMenuItem4().Text = TextDecoder.DecodeString(-1800213954) & abcelementnumber
            GetElementMenuItem5().Text = TextDecoder.DecodeString(-1800213921) & abcelementnumber

            If ModelAndAnalysis.Model.HasElementalLoad(_pickedElement) = True Then
                ' This mirrors the node items: with a load, item 6 gets the suffixed text and item
                ' 7 is filled; otherwise item 6 gets another prefix.
                GetElementMenuItem6().Text = TextDecoder.DecodeString(-1800213921) & abcelementnumber & TextDecoder.DecodeString(-1800213853)
                GetElementMenuItem7().Text = TextDecoder.DecodeString(-1800213913) & abcelementnumber
            Else
                GetElementMenuItem6().Text = TextDecoder.DecodeString(-1800213120) & abcelementnumber
            End If

        Else
            GetElementMenuItem1().Visible = False
            GetElementMenuItem2().Visible = False
            GetElementMenuItem3().Visible = False
            GetElementMenuItem4().Visible = False
            GetElementMenuItem5().Visible = False
            GetElementMenuItem6().Visible = False
            GetElementMenuItem7().Visible = False
        End If

        If _isNodePicked = True AndAlso _isElementPicked = True AndAlso TrussSession.CurrentTool = TrussSession.ToolMode.Normal AndAlso TrussSession.Display = TrussSession.ViewMode.Model Then
            ' The separator appears only when both a node and a member are picked, which divides
            ' the two item groups.
            GetNodeElementSeparator().Visible = True
        Else
            GetNodeElementSeparator().Visible = False
        End If

        If _isNodePicked = False AndAlso _isElementPicked = False Then
            ' With nothing under the cursor the model menu is disabled instead of emptied, so
            ' right-clicking empty canvas has no effect.
            ModelContextMenuStrip.Enabled = False
        Else
            ModelContextMenuStrip.Enabled = True

        End If

        If e.Button = Windows.Forms.MouseButtons.Left AndAlso TrussSession.CurrentTool = TrussSession.ToolMode.ZoomWindow Then
            ' The flag tells mouse-move to track the window corner and mouse-up to zoom; it stays
            ' set until a left release in ZoomWindow mode.
            _isDraggingZoomWindow = True
        End If

        'drag kodu
        If e.Button = System.Windows.Forms.MouseButtons.Middle OrElse
           (e.Button = Windows.Forms.MouseButtons.Left AndAlso TrussSession.CurrentTool = TrussSession.ToolMode.Pan) Then
            ' The anchor is the offset plus the press point, so mouse-move sets the offset to
            ' anchor minus cursor. For example, offset 100 and press at x 40 give an anchor of
            ' 140; moving to x 60 sets the offset to 80, shifting the view by the 20 px moved.
            _panAnchorX = TrussSession.CurrentInput.Transform.OffsetX + mousex
            _panAnchorY = TrussSession.CurrentInput.Transform.OffsetY + mousey
            ' A pan press leaves here, before snapping, drawing or the tool strip update.
            Exit Sub
        End If

        ' snappedX and snappedY stay 0 when snapping is off, but they are read only in the snap
        ' branches.
        If SettingsAccess.GetSettings().DrawGeneral_SnapModeOption = True Then
            ' SnapToGrid is applied to each model coordinate on its own; these values become the
            ' new start node's position when no node is picked.
            snappedX = SnapToGrid(mousex1)
            snappedY = SnapToGrid(mousey1)
        End If

        'try to draw an element at left mouse button down
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso
                TrussSession.CurrentTool = TrussSession.ToolMode.Normal AndAlso
                TrussSession.Display = TrussSession.ViewMode.Model Then
            ' With blank units not yet confirmed, no drawing starts. Yes opens the units dialog,
            ' No marks the units confirmed, and every answer leaves the handler.
            If ModelAndAnalysis.Model.HasDefaultUnits() = True AndAlso TrussSession.UnitsConfirmed = False Then
                Dim se As DialogResult
                se = ConfirmSaveChanges()

                If se = DialogResult.No Then
                    TrussSession.UnitsConfirmed = True
                End If

                If se <> DialogResult.Yes Then
                    Exit Sub
                End If
                My.Forms.FrmUnits.ShowDialog()
                Exit Sub
            Else
                ' Drawing starts only on this branch, and mouse-up reads the flag to decide
                ' whether to add an element.
                _isDrawingElement = True
            End If
            If _isNodePicked = True Then
                ' _pickedNode is a one-based node number while Node() is zero-based, hence the
                ' minus one. _lineStartX and _lineStartY receive the start's device X and Y.
                _lineStartX = CInt(GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(_pickedNode - 1).X.GivenValue, TrussSession.CurrentInput.Transform))
                _lineStartY = CInt(GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(_pickedNode - 1).Y.GivenValue, TrussSession.CurrentInput.Transform, GetDrawingCanvas().Height))
                _dragStartX = ModelAndAnalysis.Model.Node((_pickedNode - 1)).X.GivenValue
                _dragStartY = ModelAndAnalysis.Model.Node((_pickedNode - 1)).Y.GivenValue
                ' Starting on an existing node adds nothing to the model, so no model change is
                ' recorded on this path.
                _lineStartNode = _pickedNode
                _isStartNodeNew = False
            Else
                If SettingsAccess.GetSettings().DrawGeneral_SnapModeOption = True Then
                    ' _snapX and _snapY hold the device position of the snapped point computed by
                    ' the last mouse-move or mouse-up, which gives the rubber band its start
                    ' pixel.
                    _lineStartX = _snapX
                    _lineStartY = _snapY
                    _dragStartX = snappedX
                    _dragStartY = snappedY
                    ModelAndAnalysis.Model.AddNode(snappedX, snappedY)
                    ' After AddNode the node count equals the one-based number of the node just
                    ' added, which becomes the element's start node.
                    _lineStartNode = CInt(ModelAndAnalysis.Model.NodeCount())

                    _isStartNodeNew = True
                Else
                    ' Without snapping, the start pixel is the raw press position and the node
                    ' sits at the matching model point.
                    _lineStartX = e.X
                    _lineStartY = e.Y
                    _dragStartX = mousex1
                    _dragStartY = mousey1
                    ModelAndAnalysis.Model.AddNode(mousex1, mousey1)
                    _lineStartNode = CInt(ModelAndAnalysis.Model.NodeCount())
                    _isStartNodeNew = True
                End If
                ' The cursor now stands on the new start node, so a release without a move ends on it.
                _isNodePicked = True
                _pickedNode = _lineStartNode
                ' A model change is recorded only when a start node was added.
                ViewHelpers.RecordModelChange()
            End If

            ' The repaint shows the new start node or the start of the rubber band.
            GetDrawingCanvas().Invalidate()

        End If
        ' The tool strip is refreshed on every path that reaches the end, including presses that
        ' start nothing.
        SetToolStripItems()

    End Sub

    Private Sub HandleCanvasMouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp

        Dim snappedX, snappedY As Double
        Dim mousex3 As Integer
        Dim mousey3 As Integer

        mousex3 = e.X
        mousey3 = e.Y
        ' The release point in model coordinates serves as the end node when no node is under the
        ' cursor.
        Dim mousex1 As Double = GeometryDrawing.FromDeviceX(mousex3, TrussSession.CurrentInput.Transform)
        Dim mousey1 As Double = GeometryDrawing.FromDeviceY(mousey3, TrussSession.CurrentInput.Transform, GetDrawingCanvas().Height)


        If _isDraggingZoomWindow = True AndAlso e.Button = System.Windows.Forms.MouseButtons.Left AndAlso TrussSession.CurrentTool = TrussSession.ToolMode.ZoomWindow Then
            ' The repaint clears the zoom rectangle whether or not a zoom follows.
            GetDrawingCanvas().Invalidate()
            _isDraggingZoomWindow = False


            ' A click without a drag leaves the corner at the press point, so no zoom happens and
            ' the release carries on through the steps below.
            If _pressX <> _zoomWindowCorner.X OrElse _pressY <> _zoomWindowCorner.Y Then
                Dim mousepoint As MathGeometry.TwoDPoint
                ' Both window corners are converted to model coordinates; the animation zooms to
                ' the rectangle they span.
                mousepoint.X = GeometryDrawing.FromDeviceX(_pressX, TrussSession.CurrentInput.Transform)
                mousepoint.Y = GeometryDrawing.FromDeviceY(_pressY, TrussSession.CurrentInput.Transform, GetDrawingCanvas().Height)
                Dim snapfullstartpoint As MathGeometry.TwoDPoint
                snapfullstartpoint.X = GeometryDrawing.FromDeviceX(_zoomWindowCorner.X, TrussSession.CurrentInput.Transform)
                snapfullstartpoint.Y = GeometryDrawing.FromDeviceY(_zoomWindowCorner.Y, TrussSession.CurrentInput.Transform, GetDrawingCanvas().Height)
                ModelRenderer.AnimateZoomToBounds(GetDrawingCanvas(), TrussSession.CurrentInput, mousepoint, snapfullstartpoint, TrussSession.ViewMode.Model, False, True)
                ' A zoom release leaves here, so no view history is recorded and no element is
                ' completed.
                Exit Sub
            End If
        End If

        'drag kodu sonu
        If SettingsAccess.GetSettings().DrawGeneral_SnapModeOption = True Then
            snappedX = SnapToGrid(mousex1)
            snappedY = SnapToGrid(mousey1)
            ' The snapped release point is also stored in device pixels, so a later mouse-down can
            ' take its start pixel from it.
            _snapX = CInt(GeometryDrawing.ToDeviceLong(snappedX, TrussSession.CurrentInput.Transform))
            _snapY = CInt(GeometryDrawing.ToDeviceYLong(snappedY, TrussSession.CurrentInput.Transform, GetDrawingCanvas().Height))
        End If

        ' View history is recorded on every release that reaches this point, whatever the button
        ' or tool.
        Call ViewHelpers.RecordViewHistory()

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' No element is added when the release is on the start node itself
            ' (_lineStartNode = _pickedNode); a release elsewhere completes it.
            If _isNodePicked = True AndAlso _lineStartNode = _pickedNode Then
                ' Releasing on the start node cancels the element, so a plain click on a node or a
                ' new start node adds no member.
                _isDrawingElement = False
            End If
            If _isDrawingElement = True Then

                ' A first element needs a material. Yes adds a default one, No opens the import
                ' form, and Cancel stops drawing.
                If _isDrawingElement = True AndAlso ModelAndAnalysis.Model.NumMATERIALS = 0 Then

                    Dim se As DialogResult = AskKeepUnits()

                    If se = DialogResult.Yes Then
                        Dim defaultModulus, defaultDensity, defaultYield As Double
                        ' In SI the three defaults are used as given; otherwise they are converted
                        ' from SIMillimetreUnits to the model units as elastic modulus, density and
                        ' stress.
                        defaultModulus = 210
                        defaultDensity = 7850
                        defaultYield = 235
                        If ModelAndAnalysis.Model.IsSIUnits() = False Then
                            defaultModulus = UnitConversionTables.ConvertBetweenUnits(defaultModulus,
                                                                   ModelAndAnalysis.QuantityKind.ElasticModulus,
                                                                   ModelAndAnalysis.SIMillimetreUnits,
                                                                   ModelAndAnalysis.Model.Units)
                            defaultDensity = UnitConversionTables.ConvertBetweenUnits(defaultDensity,
                                                                   ModelAndAnalysis.QuantityKind.Density,
                                                                   ModelAndAnalysis.SIMillimetreUnits,
                                                                   ModelAndAnalysis.Model.Units)
                            defaultYield = UnitConversionTables.ConvertBetweenUnits(defaultYield,
                                                                   ModelAndAnalysis.QuantityKind.Stress,
                                                                   ModelAndAnalysis.SIMillimetreUnits,
                                                                   ModelAndAnalysis.Model.Units)
                        End If
                        ModelAndAnalysis.Model.AddMaterial(TextDecoder.DecodeString(-1800213004), defaultModulus,
                                        defaultDensity,
                                        defaultYield)
                        ' The material list was empty, so the one just added is number 1.
                        ModelAndAnalysis.Model.DefaultMaterial = 1
                    End If

                    If se = DialogResult.No Then
                        ' After the import form drawing goes on; the guard further down stops it
                        ' if the form added no material.
                        My.Forms.FrmImportMatSec.ShowDialog()
                    End If

                    If se = DialogResult.Cancel Then
                        _isDrawingElement = False
                        Exit Sub
                    End If
                End If

                ' The same three-way choice is asked for a missing section, with Yes adding a
                ' default section.
                If _isDrawingElement = True AndAlso ModelAndAnalysis.Model.NumSECTIONS = 0 Then
                    Dim se As DialogResult = AskConvertUnits()
                    If se = DialogResult.Yes Then
                        Dim defaultArea, defaultInertia As Double
                        defaultArea = 28.5
                        defaultInertia = 1943

                        If ModelAndAnalysis.Model.IsSIUnits() = False Then
                            defaultArea = UnitConversionTables.ConvertBetweenUnits(defaultArea, ModelAndAnalysis.QuantityKind.Area,
                                                                  ModelAndAnalysis.SIMillimetreUnits,
                                                                  ModelAndAnalysis.Model.Units)
                            defaultInertia = UnitConversionTables.ConvertBetweenUnits(defaultInertia,
                                                                  ModelAndAnalysis.QuantityKind.MomentOfInertia,
                                                                  ModelAndAnalysis.SIMillimetreUnits,
                                                                  ModelAndAnalysis.Model.Units)
                        End If
                        ' The default area and inertia are converted as Area and MomentOfInertia
                        ' before being stored under the decoded name.
                        ModelAndAnalysis.Model.AddSection(TextDecoder.DecodeString(-1800213222), defaultArea,
                                       defaultInertia)
                        ' As with the material, the section just added is the only one and so is
                        ' number 1.
                        ModelAndAnalysis.Model.DefaultSection = 1
                    End If

                    If se = DialogResult.No Then
                        My.Forms.FrmImportMatSec.ShowDialog()
                    End If

                    If se = DialogResult.Cancel Then
                        _isDrawingElement = False
                        Exit Sub
                    End If
                End If

                ' When a material exists but the section step added none, the user is offered a
                ' help form; the guard below then ends drawing.
                If _isDrawingElement = True AndAlso ModelAndAnalysis.Model.NumSECTIONS = 0 AndAlso ModelAndAnalysis.Model.NumMATERIALS >= 1 Then
                    If MessageBox.Show(TextDecoder.DecodeString(-1800213228), TrussSession.ProgramTitle, MessageBoxButtons.OKCancel,
                                       MessageBoxIcon.Question) =
                        Windows.Forms.DialogResult.OK Then
                        My.Forms.FrmHowToUseMainForm.ShowDialog()
                    End If
                End If


                If _isDrawingElement = True Then
                    ' This catches every path above that left the model without a material or a
                    ' section, shows a warning for 4 seconds, and adds nothing.
                    If ModelAndAnalysis.Model.NumMATERIALS < 1 OrElse ModelAndAnalysis.Model.NumSECTIONS < 1 Then
                        ViewHelpers.ShowStatusMessage(GetStatusLabel(), TextDecoder.DecodeString(-1800213346), ViewHelpers.HighlightLevel.Warning, 4)
                        _isDrawingElement = False
                        Exit Sub
                    End If
                End If
                'default mat and sec if not in sense
                If ModelAndAnalysis.Model.DefaultMaterial < 1 OrElse ModelAndAnalysis.Model.DefaultMaterial > ModelAndAnalysis.Model.NumMATERIALS Then
                    ' An out-of-range default, such as 0 or a number past the list after
                    ' deletions, falls back to the first entry so AddElement always gets a valid
                    ' index.
                    ModelAndAnalysis.Model.DefaultMaterial = 1
                End If

                If ModelAndAnalysis.Model.DefaultSection < 1 OrElse ModelAndAnalysis.Model.DefaultSection > ModelAndAnalysis.Model.NumSECTIONS Then
                    ModelAndAnalysis.Model.DefaultSection = 1
                End If

                ' Releasing on another existing node joins it to the start node without adding a
                ' node.
                If _isNodePicked = True AndAlso _pickedNode <> _lineStartNode Then
                    ModelAndAnalysis.Model.AddElement(ModelAndAnalysis.Model.DefaultMaterial, ModelAndAnalysis.Model.DefaultSection, _lineStartNode, _pickedNode)
                End If
                If _isNodePicked = False Then
                    If SettingsAccess.GetSettings().DrawGeneral_SnapModeOption = True Then
                        ' These snapped values come from the snap step at the top of this handler;
                        ' without snapping the raw release point is used.
                        ModelAndAnalysis.Model.AddNode(snappedX, snappedY)
                    Else
                        ModelAndAnalysis.Model.AddNode(mousex1, mousey1)
                    End If

                    ' NodeCount() is again the one-based number of the node just added, making it
                    ' the element's end node.
                    ModelAndAnalysis.Model.AddElement(ModelAndAnalysis.Model.DefaultMaterial, ModelAndAnalysis.Model.DefaultSection, _lineStartNode, ModelAndAnalysis.Model.NodeCount())
                End If

                _isDrawingElement = False
                ' Both drag flags are cleared, so the next mouse-move does not draw a rubber band
                ' or a zoom window.
                _isDraggingZoomWindow = False
                Call SetStatusBarItems()

                ' The canvas is painted directly and then the change is recorded, so the new
                ' member shows at once.
                Call ModelRenderer.PaintToPictureBox(GetDrawingCanvas(), TrussSession.CurrentInput, TrussSession.Display)
                ViewHelpers.RecordModelChange()
                SetToolStripItems()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Follows the cursor over the canvas. It picks the node (within the 32 px highlight circle,
    ''' when snap to node is on) or else the member (within the 6 px highlight line) under the
    ''' cursor, which the overlay, the context menus and mouse-up read; it snaps the cursor to the
    ''' grid, moves the rubber band and the zoom window, pans, fills the cursor values of the
    ''' result views, the coordinate label and the info panel, and repaints what changed.
    ''' </summary>
    Private Sub HandleCanvasMouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        Dim canvas As PictureBox = GetDrawingCanvas()
        Dim mousex1 As Double = GeometryDrawing.FromDeviceX(e.X, TrussSession.CurrentInput.Transform)
        Dim mousey1 As Double = GeometryDrawing.FromDeviceY(e.Y, TrussSession.CurrentInput.Transform, canvas.Height)

        ' Panning keeps the point grabbed at the press under the cursor (anchor set on mouse-down).
        If e.Button = Windows.Forms.MouseButtons.Middle OrElse
           (e.Button = Windows.Forms.MouseButtons.Left AndAlso TrussSession.CurrentTool = TrussSession.ToolMode.Pan) Then
            ' The offset is the anchor minus the cursor, which keeps the point grabbed at the
            ' press under the cursor while the button is held.
            TrussSession.CurrentInput.Transform.OffsetX = _panAnchorX - e.X
            TrussSession.CurrentInput.Transform.OffsetY = _panAnchorY - e.Y
            canvas.Invalidate()
            Exit Sub
        End If
        ' The zoom window runs from the press point to the cursor.
        If _isDraggingZoomWindow Then
            ' Only the corner is stored; the press point comes from mouse-down, and the paint code
            ' draws the window between the two.
            _zoomWindowCorner = e.Location
            canvas.Invalidate()
            Exit Sub
        End If

        Dim nodeHit As Integer = 0
        Dim elementHit As Integer = 0
        If SettingsAccess.GetSettings().DrawGeneral_SnapToNodeOption Then
            ' The search radius is 16 device pixels turned into model length, which is half the 32
            ' px highlight circle, so the pick area keeps its size on screen at any zoom.
            nodeHit = CInt(ModelAndAnalysis.Model.FindNode(New MathGeometry.TwoDPoint(mousex1, mousey1), GeometryDrawing.FromDeviceLength(16, TrussSession.CurrentInput.Transform)))
        End If
        ' Members are tested only when no node was hit, so a node always wins over the members
        ' that meet at it.
        If nodeHit = 0 Then elementHit = ElementAtDevicePoint(e.X, e.Y, canvas.Height, 6)
        ' The change test runs before the fields are overwritten, because it compares the new hits
        ' with the old ones.
        Dim hitChanged As Boolean = nodeHit <> _pickedNode OrElse elementHit <> _pickedElement
        Dim changed As Boolean = hitChanged
        _pickedNode = nodeHit
        _isNodePicked = nodeHit > 0
        _pickedElement = elementHit
        _isElementPicked = elementHit > 0

        ' The end point: the picked node, else the grid point when snapping, else the cursor.
        Dim endX As Double = mousex1
        Dim endY As Double = mousey1
        ' The previous snap pixels are kept so a repaint is asked for only when the snapped point
        ' moves on screen.
        Dim oldSnapX As Integer = _snapX
        Dim oldSnapY As Integer = _snapY
        If SettingsAccess.GetSettings().DrawGeneral_SnapModeOption Then
            endX = SnapToGrid(mousex1)
            endY = SnapToGrid(mousey1)
            _snapX = CInt(GeometryDrawing.ToDeviceLong(endX, TrussSession.CurrentInput.Transform))
            _snapY = CInt(GeometryDrawing.ToDeviceYLong(endY, TrussSession.CurrentInput.Transform, canvas.Height))
            If _snapX <> oldSnapX OrElse _snapY <> oldSnapY Then changed = True
        End If
        If _isNodePicked Then
            ' A picked node's exact coordinates override the grid point, so the rubber band and
            ' the label lock onto the node.
            endX = ModelAndAnalysis.Model.Node(_pickedNode - 1).X.GivenValue
            endY = ModelAndAnalysis.Model.Node(_pickedNode - 1).Y.GivenValue
        End If
        If _isDrawingElement Then
            ' While drawing, the rubber band end follows the node, the grid point or the cursor,
            ' and the canvas is always repainted.
            _lineEndX = CInt(GeometryDrawing.ToDeviceLong(endX, TrussSession.CurrentInput.Transform))
            _lineEndY = CInt(GeometryDrawing.ToDeviceYLong(endY, TrussSession.CurrentInput.Transform, canvas.Height))
            _dragEndX = endX
            _dragEndY = endY
            changed = True
        End If
        ' The label shows the end point chosen above, in the model's coordinate decimals and
        ' units.
        LabelMouseCoordinates.Text = MathUtils.FormatFixed(endX, ModelAndAnalysis.Model.Decimals.Coordinates) & ", " &
            MathUtils.FormatFixed(endY, ModelAndAnalysis.Model.Decimals.Coordinates) & TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Coordinates)

        ' In the result views the member under the cursor shows its value at the cursor and the
        ' distance from its node I at the foot of the cursor on the member.
        _cursorLabelText = String.Empty
        ' Cursor values appear only in a result view, with an analysed model and a member under
        ' the cursor.
        If _isElementPicked AndAlso TrussSession.Display <> TrussSession.ViewMode.Model AndAlso ModelAndAnalysis.Model.Analyzed Then
            Dim ni As Long = ModelAndAnalysis.Model.Element(_pickedElement - 1).NodeI
            Dim nj As Long = ModelAndAnalysis.Model.Element(_pickedElement - 1).NodeJ
            Dim xi As Double = GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(CInt(ni - 1)).X.GivenValue, TrussSession.CurrentInput.Transform)
            Dim yi As Double = GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(CInt(ni - 1)).Y.GivenValue, TrussSession.CurrentInput.Transform, canvas.Height)
            Dim xj As Double = GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(CInt(nj - 1)).X.GivenValue, TrussSession.CurrentInput.Transform)
            Dim yj As Double = GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(CInt(nj - 1)).Y.GivenValue, TrussSession.CurrentInput.Transform, canvas.Height)
            Dim t As Double = SegmentParameter(e.X, e.Y, xi, yi, xj, yj)
            Dim location As Double = t * ModelAndAnalysis.Model.ElementLengthInUnits(_pickedElement)
            ' Index 0 of the returned array is read as the axial force, 1 as the stress and 2 as
            ' the strain, matching the view cases below.
            Dim values() As Double = ModelAndAnalysis.Model.ElementAxialStressesInUnits(_pickedElement)
            ' The foot point is the screen point on the member nearest the cursor, at the same t.
            _cursorFootPoint = New Point(CInt(xi + t * (xj - xi)), CInt(yi + t * (yj - yi)))
            _cursorPoint = New MathGeometry.TwoDPoint(e.X, e.Y)
            _currentPoint = _cursorPoint
            _axialForce = values(0)
            _distanceText = MathUtils.FormatFixed(location, ModelAndAnalysis.Model.Decimals.Length1) & TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Length1)
            Select Case TrussSession.Display
                Case TrussSession.ViewMode.AxialStresses, TrussSession.ViewMode.ColorStresses
                    _cursorLabelText = MathUtils.FormatFixed(values(1), ModelAndAnalysis.Model.Decimals.Stress) & TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Stress)
                Case TrussSession.ViewMode.AxialStrains, TrussSession.ViewMode.ColorStrains
                    _cursorLabelText = MathUtils.FormatFixed(values(2), ModelAndAnalysis.Model.Decimals.Strain) & TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Strain)
                Case TrussSession.ViewMode.Deformed
                    Dim d As MathGeometry.TwoDPoint = ModelAndAnalysis.Model.DisplacementAt(_pickedElement, location)
                    ' In the deformed view the label shows the size of the displacement at that
                    ' distance, the square root of the sum of its two squared components.
                    _cursorLabelText = MathUtils.FormatFixed(Math.Sqrt(d.X ^ 2 + d.Y ^ 2), ModelAndAnalysis.Model.Decimals.Displacement) & TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Displacement)
                Case Else
                    ' Every other result view shows the axial force.
                    _cursorLabelText = MathUtils.FormatFixed(values(0), ModelAndAnalysis.Model.Decimals.Force) & TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
            End Select
            ' The free body of the member: its two end forces add up to zero.
            _equilibriumText = MathUtils.FormatFixed(UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(_pickedElement - 1, 0) + ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(_pickedElement - 1, 1), ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units), ModelAndAnalysis.Model.Decimals.Force) & TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
            changed = True
        End If

        ' The info panel is refreshed when the hit changes and on each move while something is
        ' picked; once the cursor leaves everything it is cleared once and then left alone.
        If hitChanged OrElse _isNodePicked OrElse _isElementPicked Then
            If _isNodePicked Then
                LabelObjectSelectedInfo.Text = ModelAndAnalysis.NodeLabel(_pickedNode)
            ElseIf _isElementPicked Then
                LabelObjectSelectedInfo.Text = ModelAndAnalysis.ElementLabel(_pickedElement)
            Else
                LabelObjectSelectedInfo.Text = String.Empty
            End If
            ' A node takes priority in the panel, and each kind is shown only when its panel
            ' setting is on.
            If _isNodePicked AndAlso SettingsAccess.GetSettings().DrawGeneral_PanelShowNodeProperties Then
                ShowNodeInfo(_pickedNode)
            ElseIf _isElementPicked AndAlso SettingsAccess.GetSettings().DrawGeneral_PanelShowElementProperties Then
                ShowElementInfo(_pickedElement)
            Else
                InfoPanelClear()
            End If
        End If
        ' The canvas is repainted only when the hit, the snapped point, the rubber band or a
        ' cursor value changed, which avoids a repaint on every move.
        If changed Then canvas.Invalidate()
    End Sub

    ''' <summary>
    ''' The member whose line on the canvas passes within tolerance pixels of (x, y), the
    ''' lowest-numbered first, or 0.
    ''' </summary>
    Private Function ElementAtDevicePoint(x As Integer, y As Integer, height As Integer, tolerance As Double) As Integer
        ' Members are checked in number order and the first within tolerance is returned, so where
        ' members overlap the lowest number wins.
        For el As Integer = 1 To CInt(ModelAndAnalysis.Model.NumELEMENTS)
            Dim ni As Long = ModelAndAnalysis.Model.Element(el - 1).NodeI
            Dim nj As Long = ModelAndAnalysis.Model.Element(el - 1).NodeJ
            ' Both ends are taken to device pixels, so the tolerance is measured on screen and not
            ' in model units.
            Dim xi As Double = GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(CInt(ni - 1)).X.GivenValue, TrussSession.CurrentInput.Transform)
            Dim yi As Double = GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(CInt(ni - 1)).Y.GivenValue, TrussSession.CurrentInput.Transform, height)
            Dim xj As Double = GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(CInt(nj - 1)).X.GivenValue, TrussSession.CurrentInput.Transform)
            Dim yj As Double = GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(CInt(nj - 1)).Y.GivenValue, TrussSession.CurrentInput.Transform, height)
            Dim t As Double = SegmentParameter(x, y, xi, yi, xj, yj)
            ' For example, a member from (0,0) to (100,0) and a point (50,4) give t = 0.5, foot
            ' (50,0) and distance 4, which is within a tolerance of 6.
            If Math.Sqrt((xi + t * (xj - xi) - x) ^ 2 + (yi + t * (yj - yi) - y) ^ 2) <= tolerance Then Return el
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Where the foot of (x, y) lies on the segment from (x1, y1) to (x2, y2): 0 at the first
    ''' end, 1 at the second, clamped to the segment.
    ''' </summary>
    Private Shared Function SegmentParameter(x As Double, y As Double, x1 As Double, y1 As Double, x2 As Double, y2 As Double) As Double
        ' A member whose ends fall on the same pixel has zero length here, and the parameter 0
        ' puts its foot at the first end.
        Dim lengthSquared As Double = (x2 - x1) ^ 2 + (y2 - y1) ^ 2
        If lengthSquared = 0 Then Return 0
        ' The projection is clamped to 0..1. For example, from (0,0) to (10,0) the point (15,3)
        ' gives 150/100 = 1.5, which is clamped to 1, the second end.
        Return Math.Max(0, Math.Min(1, ((x - x1) * (x2 - x1) + (y - y1) * (y2 - y1)) / lengthSquared))
    End Function

#End Region

#Region "FRMMAIN CONTROL EVENTS"

    Private Sub SyncPanelToggleButton()
        ' The toolbar button image and the check box follow the splitter's second panel: image 1
        ' and checked when it is shown, image 0 and unchecked when it is collapsed.
        If GetMainSplitContainer().Panel2Collapsed = False Then
            tsbShowOptions.Image = imageList3.Images(1)
            checkBox22.Checked = True
        Else
            tsbShowOptions.Image = imageList3.Images(0)
            checkBox22.Checked = False
        End If

    End Sub

#End Region


End Class
