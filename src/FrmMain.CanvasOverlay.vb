' Paints the drawing's interactive overlay, handles wheel zoom over the picture box and cycles a
' picked node's constraints from its context menu. On each paint the model is rendered into
' TrussSession's off-screen buffer and copied to the screen. Feedback for the current tool and
' view mode is then drawn on top: the zoom-window rectangle, the picked-node ring, the snap
' square, the element being drawn, the cursor value labels, and the picked-element highlight with
' a colour-scale marker or end-force arrows. The mouse handlers fill the shared form fields that
' this painting reads, such as _pickedNode, _pickedElement, the cursor points and the label texts.
' Mouse enter and leave switch _isWheelZoomOn, which wheel zoom requires.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Windows.Forms.Layout
Imports PeltaTra.MathGeometry

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of steps matters: render the buffer, copy it, then draw the overlay, so every
    ''' overlay mark sits above the model. Both the zoom-window branch and the main branch dispose
    ''' TrussSession.DrawContext and DrawBuffer when they finish. The next paint therefore relies on
    ''' RenderToBuffer supplying them again before DrawImage reads the buffer.
    ''' </summary>
    Private Sub PaintDrawingOverlay(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PictureBox1.Paint

        ' valueText is only assigned in the colour-plot views, which are also the only place it is
        ' measured and drawn.
        Dim valueText As String = Nothing
        Dim endForceJ As Double
        Dim alignX As Double
        Dim alignY As Double
        Dim forceColor As Color
        Dim endForceI As Double
        Dim plotColor As Color
        Dim scaleBottom As PointF
        Dim scaleTop As PointF
        Dim arrowLength As Double
        Dim cursorDistance As Double
        Dim forceText As String
        Dim cursorFormat As StringFormat
        Dim offsetX As Integer
        Dim offsetY As Integer
        Dim highlightPen As Pen
        Dim arrowFillBrush As SolidBrush
        Dim deltaX As Integer
        Dim deltaY As Integer
        Dim arrowAngle As Double
        Dim startNode As TwoDPoint
        Dim endNode As TwoDPoint
        Dim nodeI As Long
        Dim nodeJ As Long
        Dim scaleLevel As Single
        Dim arrowPen As Pen
        Dim elementAngle As Single
        ' An alpha of 175 out of 255 makes the label backgrounds partly see-through, so the model
        ' under a label stays faintly visible.
        Dim backgroundBrush As New SolidBrush(Color.FromArgb(175, SettingsAccess.GetSettings().ColorsGeneral_Background))
        Dim g As Graphics = e.Graphics

        ' Shapes are antialiased and text uses ClearType, while compositing, pixel offset and
        ' interpolation use the faster modes. This keeps the full-buffer copy that runs on every
        ' paint cheap.
        With g
            .SmoothingMode = SmoothingMode.AntiAlias
            .TextRenderingHint = TextRenderingHint.ClearTypeGridFit
            .CompositingQuality = CompositingQuality.HighSpeed
            .InterpolationMode = InterpolationMode.Low
            .PixelOffsetMode = PixelOffsetMode.HighSpeed
        End With

        ' The model is redrawn into the buffer on every paint and copied at the origin. Everything
        ' drawn after this point lands on top of it.
        ModelRenderer.RenderToBuffer(PicDrawing, TrussSession.CurrentInput, TrussSession.Display)
        e.Graphics.DrawImage(TrussSession.DrawBuffer, 0, 0)

        Dim lineDX As Integer
        Dim lineDY As Integer
        Dim elementResults() As Double
        Dim lineLength As Double
        Dim cursorValueFont As Font
        Dim cursorValueText As String
        Dim cursorPositionFont As Font
        Dim cursorPositionText As String
        Dim scalePen As Pen
        Dim plotValueFont As Font
        Dim maxForce As Object
        Dim endForceFont As Font
        Dim centerFormat As StringFormat
        Dim endForceBrush As SolidBrush
        Dim arrowOutline As Pen
        Dim maxArrowLength As Integer
        Dim arrowHeadLength As Integer
        Dim arrowHeadWidth As Integer
        Dim offsetI As Integer
        Dim offsetJ As Integer
        ' This 2 px pen with a round end cap draws only the rubber-band line of an element being
        ' placed. The matching brush colours its length label.
        Dim elementPen As New Pen(SettingsAccess.GetSettings().ColorsModel_Elements, 2) With {.EndCap = LineCap.RoundAnchor}
        Dim elementBrush As New SolidBrush(SettingsAccess.GetSettings().ColorsModel_Elements)


        ' During a zoom-window drag, only the rectangle is drawn and the method returns early. Min
        ' and Abs normalise the two corners so a drag in any direction works: a press at (100, 80)
        ' with the corner at (40, 120) gives a rectangle at (40, 80) that is 60 wide and 40 high.
        If Me._isDraggingZoomWindow AndAlso TrussSession.CurrentTool = TrussSession.ToolMode.ZoomWindow Then
            Dim rectX As Integer = Math.Min(Me._pressX, Me._zoomWindowCorner.X)
            Dim rectY As Integer = Math.Min(Me._pressY, Me._zoomWindowCorner.Y)
            Dim rectWidth As Integer = Math.Abs(Me._zoomWindowCorner.X - Me._pressX)
            Dim rectHeight As Integer = Math.Abs(Me._zoomWindowCorner.Y - Me._pressY)
            Me._zoomWindowPen.Color = SettingsAccess.GetSettings().ColorsGUI_ZoomWindow
            e.Graphics.DrawRectangle(Me._zoomWindowPen, rectX, rectY, rectWidth, rectHeight)
            ' Exit Sub skips the disposal at the end of the method, so the buffer and context are
            ' released here as well.
            TrussSession.DrawContext.Dispose()
            TrussSession.DrawBuffer.Dispose()
            Exit Sub
        Else

            ' Both indices are 1-based, and the code below reads Node(_pickedNode - 1) and
            ' Element(_pickedElement - 1), so they must stay within the model counts.
            If Me._pickedNode <= ModelAndAnalysis.Model.NodeCount() AndAlso Me._pickedElement <= ModelAndAnalysis.Model.NumELEMENTS Then


                ' The picked node is marked only in the Normal tool and the Model view.
                ' Subtracting 16 from the device position centres the 32 px circle on the node: a
                ' translucent fill first, then a 3 px outline.
                If Me._isNodePicked AndAlso TrussSession.CurrentTool = TrussSession.ToolMode.Normal AndAlso TrussSession.Display = TrussSession.ViewMode.Model Then

                    Dim nodePen As New Pen(SettingsAccess.GetSettings().ColorsGUI_ActiveNode, 3)
                    Dim nodeBrush As New SolidBrush(SettingsAccess.GetSettings().ColorsGUI_ActiveNode)
                    Dim nodeFillBrush As New SolidBrush(Color.FromArgb(60, SettingsAccess.GetSettings().ColorsGUI_ActiveNode))
                    ' The label font is 1.15 times the node font-size setting, in bold, so the
                    ' picked node's label stands out from the normal labels.
                    Dim nodeFont As New Font(TextDecoder.DecodeString(-1800213878), CSng(Convert.ToDouble(SettingsAccess.GetSettings().FontSize_Nodes) * 1.15), FontStyle.Bold)

                    ' Node() is 0-based while _pickedNode is 1-based, hence the -1. ToDeviceLong
                    ' and ToDeviceYLong turn model coordinates into pixels, and the Y conversion
                    ' also takes the picture height.
                    e.Graphics.FillEllipse(nodeFillBrush, CInt(GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(Me._pickedNode - 1).X.GivenValue, TrussSession.CurrentInput.Transform) - 16), CInt(GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(Me._pickedNode - 1).Y.GivenValue, TrussSession.CurrentInput.Transform, PicDrawing.Height) - 16), 32, 32)
                    e.Graphics.DrawEllipse(nodePen, CInt(GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(Me._pickedNode - 1).X.GivenValue, TrussSession.CurrentInput.Transform) - 16), CInt(GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(Me._pickedNode - 1).Y.GivenValue, TrussSession.CurrentInput.Transform, PicDrawing.Height) - 16), 32, 32)

                    ' NodeLabel receives the 1-based index itself, unlike the Node array above.
                    Dim nodeLabel As String = ModelAndAnalysis.NodeLabel(Me._pickedNode)

                    ' The label is placed at the ring's top-left corner, and _labelFormat decides
                    ' how the text aligns around that point.
                    e.Graphics.DrawString(nodeLabel, nodeFont, nodeBrush, CInt(GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(Me._pickedNode - 1).X.GivenValue, TrussSession.CurrentInput.Transform) - 16), CInt(GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(Me._pickedNode - 1).Y.GivenValue, TrussSession.CurrentInput.Transform, PicDrawing.Height) - 16), Me._labelFormat)

                End If


                ' The snap square only shows while snap mode is on, no node is picked, the Model
                ' view is active and the Normal tool is in use. It is 12 px wide and centred on
                ' the pixel point (_snapX, _snapY).
                If SettingsAccess.GetSettings().DrawGeneral_SnapModeOption AndAlso Me._isNodePicked = False AndAlso TrussSession.Display = TrussSession.ViewMode.Model AndAlso TrussSession.CurrentTool = TrussSession.ToolMode.Normal Then

                    Me._snapPen.Color = SettingsAccess.GetSettings().ColorsGUI_SnapRectangle
                    e.Graphics.DrawRectangle(Me._snapPen, CInt(Me._snapX - 6.0), CInt(Me._snapY - 6.0), 12, 12)

                End If


                ' While an element is being drawn, a line runs from the start to the end pixel,
                ' with a label just past the end point.
                If Me._isDrawingElement AndAlso TrussSession.Display = TrussSession.ViewMode.Model Then

                    Dim lengthFont As Font = New Font(TextDecoder.DecodeString(-1800213878), Convert.ToSingle(SettingsAccess.GetSettings().FontSize_Elements))
                    lineDX = Me._lineEndX - Me._lineStartX
                    lineDY = Me._lineEndY - Me._lineStartY
                    ' The pixel length turns the line direction into a unit vector, used to push
                    ' the label 7 px beyond the end. A line from (0, 0) to (30, 40) has length 50,
                    ' so the label sits at the end plus (4.2, 5.6).
                    lineLength = Math.Sqrt((lineDX ^ 2) + (lineDY ^ 2))
                    ' Screen Y grows downward, so dy is negated. The argument of this complex
                    ' number is then the usual counter-clockwise angle, which GetAngleStringFormat
                    ' turns into a text alignment.
                    Dim lineVector As ComplexMath.Complex = New ComplexMath.Complex(lineDX, -lineDY)
                    Dim lengthFormat As StringFormat = GeometryDrawing.GetAngleStringFormat(MathUtils.ToDegrees(lineVector.Argument()))

                    e.Graphics.DrawLine(elementPen, Me._lineStartX, Me._lineStartY, Me._lineEndX, Me._lineEndY)
                    ' The label shows the model-space drag deltas (_dragEnd minus _dragStart) in X
                    ' and Y, not the pixel distance. Each is formatted to the model's coordinate
                    ' decimals and joined with decoded text pieces.
                    e.Graphics.DrawString(TextDecoder.DecodeString(-1800213882) & MathUtils.FormatFixed(Me._dragEndX - Me._dragStartX, ModelAndAnalysis.Model.Decimals.Coordinates) & TextDecoder.DecodeString(-1800213858) & MathUtils.FormatFixed(Me._dragEndY - Me._dragStartY, ModelAndAnalysis.Model.Decimals.Coordinates), lengthFont, elementBrush, Me._lineEndX + ((lineDX / lineLength) * 7), Me._lineEndY + ((lineDY / lineLength) * 7), lengthFormat)

                End If


                ' The shared arrow pens are styled here for the cursor-value arrow drawn further
                ' down. In the axial views their colour follows the sign of _axialForce, with a 3
                ' px width and round caps. The Deformed view uses a thin pen with an arrowhead
                ' end, and the Reactions view a thin pen in the element colour. In any other view
                ' the pens keep their previous settings.
                If Me._pickedElement Then

                    Me._cursorValueBrush.Color = SettingsAccess.GetSettings().ColorsGUI_CursorValues

                    Select Case TrussSession.Display

                        Case TrussSession.ViewMode.AxialForces, TrussSession.ViewMode.AxialStresses, TrussSession.ViewMode.AxialStrains
                            ' Val reads the leading number of the text. Zero, or text that does
                            ' not start with a number, gives 0 and therefore takes the tension
                            ' colour.
                            If Val(Me._axialForce) >= 0 Then
                                Me._arrowOutlinePen.Color = SettingsAccess.GetSettings().Colors_Tension
                                Me._arrowPen.Color = SettingsAccess.GetSettings().Colors_Tension
                            ElseIf Val(Me._axialForce) < 0 Then
                                Me._arrowOutlinePen.Color = SettingsAccess.GetSettings().Colors_Compression
                                Me._arrowPen.Color = SettingsAccess.GetSettings().Colors_Compression
                            Else
                                Me._arrowOutlinePen.Color = SettingsAccess.GetSettings().ColorsModel_Elements
                                Me._arrowPen.Color = SettingsAccess.GetSettings().ColorsModel_Elements
                            End If
                            Me._arrowPen.Width = 3
                            Me._arrowPen.StartCap = LineCap.RoundAnchor
                            Me._arrowPen.EndCap = LineCap.RoundAnchor

                        Case TrussSession.ViewMode.Deformed
                            Me._arrowOutlinePen.Color = SettingsAccess.GetSettings().ColorsD_DeformedModel
                            Me._arrowPen.Color = SettingsAccess.GetSettings().ColorsD_DeformedModel
                            Me._arrowPen.Width = 1.5
                            Me._arrowPen.StartCap = LineCap.RoundAnchor
                            Me._arrowPen.EndCap = LineCap.ArrowAnchor

                        Case TrussSession.ViewMode.Reactions
                            Me._arrowOutlinePen.Color = SettingsAccess.GetSettings().ColorsModel_Elements
                            Me._arrowPen.Color = SettingsAccess.GetSettings().ColorsModel_Elements
                            Me._arrowPen.Width = 1.5
                            Me._arrowPen.StartCap = LineCap.RoundAnchor
                            Me._arrowPen.EndCap = LineCap.RoundAnchor

                    End Select

                End If


                ' Cursor labels appear only in the Normal tool and in result views, never in the
                ' Model view. They also need a picked element and a non-empty _cursorLabelText.
                If TrussSession.CurrentTool = TrussSession.ToolMode.Normal AndAlso TrussSession.Display <> TrussSession.ViewMode.Model Then

                    If Me._isElementPicked AndAlso Me._cursorLabelText <> String.Empty Then

                        Dim textSize As SizeF = Nothing

                        ' The delta runs from the foot point to the cursor. Its length and
                        ' direction place both labels and the connecting line drawn below.
                        deltaX = CInt(Me._cursorPoint.X) - Me._cursorFootPoint.X
                        deltaY = CInt(Me._cursorPoint.Y) - Me._cursorFootPoint.Y
                        cursorDistance = Math.Sqrt((deltaX ^ 2) + (deltaY ^ 2))
                        ' Y is negated again so the argument is a counter-clockwise angle in
                        ' degrees once converted.
                        Dim cursorVector As ComplexMath.Complex = New ComplexMath.Complex(deltaX, -deltaY)
                        cursorValueFont = New Font(TextDecoder.DecodeString(-1800213878), Convert.ToSingle(SettingsAccess.GetSettings().FontSize_CursorValues), FontStyle.Bold)
                        cursorValueText = Me._cursorLabelText
                        textSize = e.Graphics.MeasureString(cursorValueText, cursorValueFont)
                        ' The value label aligns with the direction from the foot point to the
                        ' cursor. The equilibrium text uses the opposite direction (+180 degrees),
                        ' so it sits on the far side.
                        cursorFormat = GeometryDrawing.GetAngleStringFormat(MathUtils.ToDegrees(cursorVector.Argument()))
                        Dim equilibriumFormat As StringFormat = GeometryDrawing.GetAngleStringFormat(MathUtils.ToDegrees(cursorVector.Argument()) + 180)

                        ' alignX and alignY turn the StringFormat anchor into a fraction of the
                        ' text size: Near is 0, Center is -0.5 and Far is -1. The background
                        ' rectangle then covers the text where DrawString will place it. A text 80
                        ' wide with Far alignment, for example, has its left edge 80 px left of
                        ' the anchor.
                        Select Case cursorFormat.Alignment
                            Case StringAlignment.Center
                                alignX = -0.5
                            Case StringAlignment.Near
                                alignX = 0
                            Case StringAlignment.Far
                                alignX = -1
                        End Select
                        Select Case cursorFormat.LineAlignment
                            Case StringAlignment.Center
                                alignY = -0.5
                            Case StringAlignment.Near
                                alignY = 0
                            Case StringAlignment.Far
                                alignY = -1
                        End Select

                        ' When the cursor sits on the foot point the distance is 0, so there is
                        ' no direction to follow. Otherwise the label is pushed 5 px along the
                        ' drag: a delta of (30, 40) at distance 50 gives an offset of (3, 4).
                        If cursorDistance > 0 Then
                            offsetX = CInt(deltaX / cursorDistance * 5)
                            offsetY = CInt(deltaY / cursorDistance * 5)
                        Else
                            offsetX = 0
                            offsetY = 0
                        End If


                        Select Case TrussSession.Display
                            Case TrussSession.ViewMode.AxialForces, TrussSession.ViewMode.AxialStresses, TrussSession.ViewMode.AxialStrains, TrussSession.ViewMode.ColorForces, TrussSession.ViewMode.ColorStresses, TrussSession.ViewMode.ColorStrains, TrussSession.ViewMode.Deformed, TrussSession.ViewMode.Reactions
                                ' The background is filled before the text is drawn, so the text
                                ' is painted over it. X is rounded after adding offsetX, while Y
                                ' is rounded before adding offsetY, which is already an integer.
                                e.Graphics.FillRectangle(backgroundBrush, CInt(Me._cursorPoint.X + (alignX * textSize.Width) + offsetX), CInt(Me._cursorPoint.Y + (alignY * textSize.Height)) + offsetY, textSize.Width, CInt(textSize.Height))
                                e.Graphics.DrawString(cursorValueText, cursorValueFont, Me._cursorValueBrush, Me._cursorPoint.X + offsetX, Me._cursorPoint.Y + offsetY, cursorFormat)
                        End Select

                        ' In the Reactions view, _equilibriumText is also drawn at _currentPoint,
                        ' in its own colour and font size.
                        If TrussSession.Display = TrussSession.ViewMode.Reactions Then
                            Dim equilibriumBrush As SolidBrush = New SolidBrush(SettingsAccess.GetSettings().ColorsF_EquilibriumCalculations)
                            Dim equilibriumFont As Font = New Font(TextDecoder.DecodeString(-1800213878), Convert.ToSingle(SettingsAccess.GetSettings().FontSize_FEquilibriumCalculations))
                            e.Graphics.DrawString(Me._equilibriumText, equilibriumFont, equilibriumBrush, Me._currentPoint.X, Me._currentPoint.Y, equilibriumFormat)
                        End If

                        ' Here the angle passed to ToDegrees is in radians with PI added. The
                        ' position label therefore faces the reverse of the drag direction.
                        cursorPositionFont = New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_CursorPositions), FontStyle.Regular)
                        cursorFormat = GeometryDrawing.GetAngleStringFormat(MathUtils.ToDegrees(Math.PI + cursorVector.Argument()))
                        ' The position text is a decoded prefix followed by _distanceText.
                        cursorPositionText = TextDecoder.DecodeString(-1800213867) & Me._distanceText
                        textSize = e.Graphics.MeasureString(cursorPositionText, cursorPositionFont)

                        Select Case cursorFormat.Alignment
                            Case StringAlignment.Center
                                alignX = -0.5
                            Case StringAlignment.Near
                                alignX = 0
                            Case StringAlignment.Far
                                alignX = -1
                        End Select
                        Select Case cursorFormat.LineAlignment
                            Case StringAlignment.Center
                                alignY = -0.5
                            Case StringAlignment.Near
                                alignY = 0
                            Case StringAlignment.Far
                                alignY = -1
                        End Select

                        ' The position label is pushed 12 px against the drag direction, on the
                        ' opposite side of the foot point from the value label.
                        If cursorDistance > 0 Then
                            offsetX = CInt(((-deltaX) / cursorDistance) * 12)
                            offsetY = CInt(((-deltaY) / cursorDistance) * 12)
                        Else
                            offsetX = 0
                            offsetY = 0
                        End If

                        ' The background uses the precomputed 12 px offset, while DrawString works
                        ' out the same displacement inline from deltaX, deltaY and cursorDistance.
                        e.Graphics.FillRectangle(backgroundBrush, CInt(Me._cursorFootPoint.X + (alignX * textSize.Width) + offsetX), CInt(Me._cursorFootPoint.Y + (alignY * textSize.Height)) + offsetY, textSize.Width, CInt(textSize.Height))
                        e.Graphics.DrawString(cursorPositionText, cursorPositionFont, Me._cursorValueBrush, Me._cursorFootPoint.X - ((deltaX / cursorDistance) * 12), Me._cursorFootPoint.Y - ((deltaY / cursorDistance) * 12), cursorFormat)

                        ' The foot point gets a 10 px circle drawn with the outline pen. A line
                        ' then joins it to the cursor, using the arrow pen styled earlier for the
                        ' current view.
                        GeometryDrawing.DrawPixelCircleAt(e.Graphics, Me._arrowOutlinePen, Me._cursorFootPoint.X, Me._cursorFootPoint.Y, 10)
                        e.Graphics.DrawLine(Me._arrowPen, Me._cursorFootPoint.X, Me._cursorFootPoint.Y, CInt(Me._cursorPoint.X), CInt(Me._cursorPoint.Y))

                    End If

                End If


                ' The picked element is highlighted in the Normal tool in every view with a 6 px
                ' line between its end nodes. NodeI and NodeJ are 1-based indices, so 1 is
                ' subtracted before indexing Node().
                If Me._isElementPicked AndAlso TrussSession.CurrentTool = TrussSession.ToolMode.Normal Then

                    nodeI = ModelAndAnalysis.Model.Element(Me._pickedElement - 1).NodeI
                    nodeJ = ModelAndAnalysis.Model.Element(Me._pickedElement - 1).NodeJ
                    Dim startPoint As TwoDPoint
                    startPoint.X = GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(nodeI - 1).X.GivenValue, TrussSession.CurrentInput.Transform)
                    startPoint.Y = GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(nodeI - 1).Y.GivenValue, TrussSession.CurrentInput.Transform, PicDrawing.Height)
                    Dim endPoint As TwoDPoint
                    endPoint.X = GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(nodeJ - 1).X.GivenValue, TrussSession.CurrentInput.Transform)
                    endPoint.Y = GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(nodeJ - 1).Y.GivenValue, TrussSession.CurrentInput.Transform, PicDrawing.Height)

                    ' The default colour is the opaque element colour. Views that no case below
                    ' handles, such as Deformed, keep it.
                    highlightPen = New Pen(Color.FromArgb(255, SettingsAccess.GetSettings().ColorsModel_Elements), 6)

                    Select Case TrussSession.Display
                        Case TrussSession.ViewMode.Model
                            highlightPen.Color = Color.FromArgb(180, SettingsAccess.GetSettings().ColorsGUI_ActiveElement)
                        Case TrussSession.ViewMode.AxialForces, TrussSession.ViewMode.AxialStresses, TrussSession.ViewMode.AxialStrains
                            highlightPen.Color = Color.FromArgb(180, SettingsAccess.GetSettings().ColorsModel_Elements)
                        Case TrussSession.ViewMode.ColorForces, TrussSession.ViewMode.ColorStresses, TrussSession.ViewMode.ColorStrains
                            ' The result array is read by position: 0 for force, 1 for stress and
                            ' 2 for strain, each formatted with its own decimals and optional unit
                            ' suffix.
                            elementResults = ModelAndAnalysis.Model.ElementAxialStressesInUnits(Me._pickedElement)
                            Select Case TrussSession.Display
                                Case TrussSession.ViewMode.ColorForces
                                    plotColor = ModelRenderer.ElementColor(Me._pickedElement, TrussSession.ViewMode.ColorForces)
                                    valueText = MathUtils.FormatFixed(elementResults(0), ModelAndAnalysis.Model.Decimals.Force)
                                    If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
                                Case TrussSession.ViewMode.ColorStresses
                                    plotColor = ModelRenderer.ElementColor(Me._pickedElement, TrussSession.ViewMode.ColorStresses)
                                    valueText = MathUtils.FormatFixed(elementResults(1), ModelAndAnalysis.Model.Decimals.Stress)
                                    If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Stress)
                                Case TrussSession.ViewMode.ColorStrains
                                    plotColor = ModelRenderer.ElementColor(Me._pickedElement, TrussSession.ViewMode.ColorStrains)
                                    valueText = MathUtils.FormatFixed(elementResults(2), ModelAndAnalysis.Model.Decimals.Strain)
                                    If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Strain)
                            End Select
                            highlightPen.Color = plotColor

                            ' The colour-scale marker is placed against a fixed vertical span 60
                            ' px from the right edge, from y 290 at the bottom to y 40 at the top.
                            ' The marker is a 30 px horizontal arrow ending at that x.
                            scaleBottom.X = PicDrawing.Width - 30 - 30
                            scaleBottom.Y = 290
                            scaleTop.X = scaleBottom.X
                            scaleTop.Y = 40

                            scalePen = New Pen(plotColor) With {.Width = 5}
                            scalePen.EndCap = LineCap.ArrowAnchor

                            ' The utilisation is mapped from the range -1 to 1 onto y 290 to 40.
                            ' Read as a linear map, a utilisation of 0 lands at y 165 and 0.5 at y
                            ' 102.5. The utilisation is always read with the ColorForces mode,
                            ' whichever colour view is active.
                            scaleLevel = CSng(MathUtils.Interpolate(-1, ModelRenderer.ElementUtilization(Me._pickedElement, TrussSession.ViewMode.ColorForces), 1, scaleBottom.Y, scaleTop.Y))
                            e.Graphics.DrawLine(scalePen, scaleBottom.X - 30, scaleLevel, scaleBottom.X, scaleLevel)

                            Dim plotBrush As SolidBrush = New SolidBrush(plotColor)
                            plotValueFont = New Font(TextDecoder.DecodeString(-1800213878), Convert.ToSingle(SettingsAccess.GetSettings().FontSize_ColorPlotsMinMaxValues), FontStyle.Bold)
                            ' The value is right-aligned and vertically centred at the arrow's
                            ' tail (x minus 30). The background rectangle is sized with
                            ' MeasureString and offset by the text width and half its height to
                            ' match.
                            Dim plotFormat As StringFormat = New StringFormat With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Far}
                            Dim plotTextSize As SizeF = e.Graphics.MeasureString(valueText, plotValueFont)

                            e.Graphics.FillRectangle(backgroundBrush, CInt(scaleBottom.X - 30 - plotTextSize.Width), CInt(scaleLevel - (plotTextSize.Height / 2)), CInt(plotTextSize.Width), CInt(plotTextSize.Height))
                            GeometryDrawing.DrawRotatedTextDirect(e.Graphics, plotValueFont, plotBrush, scaleBottom.X - 30, scaleLevel, valueText, 0, Nothing, plotFormat, 0, 0)

                        Case TrussSession.ViewMode.Reactions

                            ' Columns 0 and 1 of the local-force matrix row for this element hold
                            ' the I-end and J-end forces. Both are converted to display units
                            ' before their signs and sizes are used.
                            endForceI = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(Me._pickedElement - 1, 0), ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)
                            endForceJ = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(Me._pickedElement - 1, 1), ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)

                            ' The J-end force alone sets the colour, with a tolerance of 1e-10. A
                            ' value above it counts as tension, below its negative as compression,
                            ' and anything in between takes the neutral element colour.
                            If Math.Sign(endForceJ) = 1 AndAlso endForceJ > 1.0E-10 Then
                                forceColor = SettingsAccess.GetSettings().Colors_Tension
                            ElseIf Math.Sign(endForceJ) = -1 AndAlso endForceJ < -1.0E-10 Then
                                forceColor = SettingsAccess.GetSettings().Colors_Compression
                            Else
                                forceColor = SettingsAccess.GetSettings().ColorsModel_Elements
                            End If

                            highlightPen.Color = Color.FromArgb(180, forceColor)

                    End Select

                    e.Graphics.DrawLine(highlightPen, CType(startPoint, PointF), CType(endPoint, PointF))

                    ' In the Reactions view, each end whose force is not negligible gets an arrow
                    ' along the element axis and a magnitude label, scaled against the largest
                    ' force in the model.
                    If TrussSession.Display = TrussSession.ViewMode.Reactions Then
                        Dim endForcePen As New Pen(highlightPen.Color)
                        endForcePen.Width = 3.5
                        endForceFont = New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_FElementEndForces), FontStyle.Bold)
                        centerFormat = New StringFormat
                        Dim sideFormat As New StringFormat
                        endForceBrush = New SolidBrush(forceColor)
                        arrowPen = New Pen(forceColor) With {.Width = 5}
                        arrowOutline = New Pen(arrowPen.Color) With {.Width = CSng(arrowPen.Width * 0.35)}
                        arrowFillBrush = New SolidBrush(forceColor)
                        centerFormat.LineAlignment = StringAlignment.Near
                        centerFormat.Alignment = StringAlignment.Center
                        sideFormat.LineAlignment = StringAlignment.Center
                        sideFormat.Alignment = StringAlignment.Near
                        ' The arrow sizes come from the model's symbol size converted to pixels:
                        ' the longest shaft is 0.5 of it, the head length 0.1 and the head width
                        ' 0.06.
                        maxArrowLength = CInt(GeometryDrawing.ToDeviceLength(0.5 * TrussSession.CurrentInput.Scales.SymbolSize, TrussSession.CurrentInput.Transform))
                        arrowHeadLength = CInt(GeometryDrawing.ToDeviceLength(0.1 * TrussSession.CurrentInput.Scales.SymbolSize, TrussSession.CurrentInput.Transform))
                        arrowHeadWidth = CInt(GeometryDrawing.ToDeviceLength(0.06 * TrussSession.CurrentInput.Scales.SymbolSize, TrussSession.CurrentInput.Transform))
                        ' The fill alpha is forced to 255 so the arrowheads are fully opaque,
                        ' whatever colour the setting holds.
                        arrowFillBrush.Color = Color.FromArgb(255, arrowFillBrush.Color.R, arrowFillBrush.Color.G, arrowFillBrush.Color.B)
                        ' The largest force magnitude is the divisor for every arrow length. An
                        ' end carrying that force gets the full maxArrowLength.
                        maxForce = ModelAndAnalysis.Model.MaxForceMagnitude(True)
                        forceText = String.Empty
                        startNode.X = ModelAndAnalysis.Model.Node(nodeI - 1).X.GivenValue
                        startNode.Y = ModelAndAnalysis.Model.Node(nodeI - 1).Y.GivenValue
                        endNode.X = ModelAndAnalysis.Model.Node(nodeJ - 1).X.GivenValue
                        endNode.Y = ModelAndAnalysis.Model.Node(nodeJ - 1).Y.GivenValue
                        Dim elementVector As New ComplexMath.Complex(endNode.X - startNode.X, endNode.Y - startNode.Y)
                        elementAngle = CSng(MathUtils.ToDegrees(elementVector.Argument()))

                        ' A positive force points the arrow along the element direction (0
                        ' degrees) and a negative one against it (180 degrees). The length is
                        ' proportional to the force: with a maximum of 100 px, a force of 25
                        ' against a largest force of 50 gives 50 px. The length is never less than
                        ' 8 px.
                        If endForceI <> 0 AndAlso Math.Abs(endForceI) > 0.0000000001 Then

                            Select Case Math.Sign(endForceI)
                                Case Is > 0 : arrowAngle = 0
                                Case Else : arrowAngle = 180
                            End Select

                            arrowLength = (maxArrowLength * Math.Abs(endForceI)) / maxForce

                            If arrowLength < 8 Then arrowLength = 8

                            Select Case Math.Sign(endForceI)
                                Case Is > 0 : offsetI = CInt(-(arrowLength + 18))
                                Case Else : offsetI = 18
                            End Select

                            GeometryDrawing.DrawArrow(e.Graphics, TrussSession.CurrentInput.Transform, arrowPen, arrowOutline, startNode.X, startNode.Y, offsetI, 0, elementAngle + arrowAngle, CInt(arrowLength), arrowHeadLength, arrowHeadWidth, True, arrowFillBrush, True)
                            forceText = MathUtils.FormatFixed(Math.Abs(endForceI), ModelAndAnalysis.Model.Decimals.Force)
                            If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then forceText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
                            GeometryDrawing.DrawRotatedLabel(e.Graphics, TrussSession.CurrentInput.Transform, endForceFont, endForceBrush, startNode.X, startNode.Y, forceText, elementAngle, Nothing, GeometryDrawing.GetAngleStringFormat(180), CInt(-(arrowLength + 18)), 0)
                        End If

                        If endForceJ <> 0 AndAlso Math.Abs(endForceJ) > 0.0000000001 Then

                            Select Case Math.Sign(endForceJ)
                                Case Is > 0 : arrowAngle = 0
                                Case Else : arrowAngle = 180
                            End Select

                            arrowLength = (maxArrowLength * Math.Abs(endForceJ)) / maxForce

                            If arrowLength < 8 Then arrowLength = 8

                            Select Case Math.Sign(endForceJ)
                                Case Is > 0 : offsetJ = 18
                                Case Else : offsetJ = CInt(-(arrowLength + 18))
                            End Select

                            GeometryDrawing.DrawArrow(e.Graphics, TrussSession.CurrentInput.Transform, arrowPen, arrowOutline, endNode.X, endNode.Y, offsetJ, 0, elementAngle + arrowAngle, CInt(arrowLength), arrowHeadLength, arrowHeadWidth, True, arrowFillBrush, True)
                            forceText = MathUtils.FormatFixed(Math.Abs(endForceJ), ModelAndAnalysis.Model.Decimals.Force)
                            If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then forceText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
                            GeometryDrawing.DrawRotatedLabel(e.Graphics, TrussSession.CurrentInput.Transform, endForceFont, endForceBrush, endNode.X, endNode.Y, forceText, elementAngle, Nothing, GeometryDrawing.GetAngleStringFormat(0), CInt(arrowLength + 18), 0)
                        End If

                    End If

                End If

                ' Releases the buffer and context at the end of the main branch, as the
                ' zoom-window branch does before its early exit.
                TrussSession.DrawContext.Dispose()
                TrussSession.DrawBuffer.Dispose()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Giving the picture box focus lets it receive mouse-wheel messages. Wheel zoom is enabled
    ''' only while the form is flagged active.
    ''' </summary>
    Private Sub FocusDrawingOnEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.MouseEnter

        If Me._isFormActive Then
            PicDrawing.Focus()
            Me._isWheelZoomOn = True
        End If

    End Sub

    ''' <summary>
    ''' Leaving the picture box turns wheel zoom off, so wheel turns elsewhere do not zoom the
    ''' drawing.
    ''' </summary>
    Private Sub StopWheelZoomOnLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.MouseLeave
        Me._isWheelZoomOn = False
    End Sub

    ''' <summary>
    ''' The zoom keeps the model point under the cursor fixed. The point is converted to model
    ''' units, the scale is changed, and the point is converted back to pixels. The offsets are then
    ''' shifted by how far it moved. A delta of 120 multiplies the scale by 1.18, and -120 by 0.82.
    ''' </summary>
    Private Sub ZoomOnMouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseWheel

        Dim mouseX As Integer = e.X
        Dim mouseY As Integer = e.Y
        Dim modelX As Double
        Dim newX As Double
        Dim newY As Double
        ' The cursor is swapped during the zoom and restored at the end. RecordViewHistory runs even
        ' when no zoom took place.
        Dim previousCursor As Cursor = PicDrawing.Cursor
        ' A cursor resource is loaded from the form's assembly under a decoded name. The previous
        ' cursor is restored at the end.
        PicDrawing.Cursor = New Cursor(Me.GetType, TextDecoder.DecodeString(-1800219199))

        ' Wheel zoom works only while _isWheelZoomOn is set, which happens on enter when
        ' _isFormActive is on and is cleared on leave.
        If Me._isWheelZoomOn Then
            modelX = GeometryDrawing.FromDeviceX(mouseX, TrussSession.CurrentInput.Transform)
            Dim modelY As Double = GeometryDrawing.FromDeviceY(mouseY, TrussSession.CurrentInput.Transform, PicDrawing.Height)
            TrussSession.CurrentInput.Transform.Scale *= (1.0F + (e.Delta * 0.0015F))
            ' Clamping may change the scale again, so the new pixel position is computed only
            ' after it.
            ModelRenderer.ClampViewScales(TrussSession.CurrentInput)
            newX = GeometryDrawing.ToDeviceLong(modelX, TrussSession.CurrentInput.Transform)
            newY = GeometryDrawing.ToDeviceYLong(modelY, TrussSession.CurrentInput.Transform, PicDrawing.Height)
            ' If the anchored point moved from x 200 to x 236, OffsetX grows by 36, and Y is
            ' handled the same way.
            TrussSession.CurrentInput.Transform.OffsetX += (newX - mouseX)
            TrussSession.CurrentInput.Transform.OffsetY += (newY - mouseY)
            ModelRenderer.PaintToPictureBox(PicDrawing, TrussSession.CurrentInput, TrussSession.Display)
        End If

        ' The view history is recorded on every wheel event, even when wheel zoom is off and
        ' nothing changed.
        ViewHelpers.RecordViewHistory()
        PicDrawing.Cursor = previousCursor

    End Sub

    ''' <summary>
    ''' Each click moves the picked node to the next constraint state: free, then X only, then Y
    ''' only, then both, then free again. _pickedNode is 1-based, hence the -1.
    ''' </summary>
    Private Sub ToggleNodeConstraint(ByVal sender As Object, ByVal e As EventArgs) Handles NodeMenuItem4.Click

        If Me._isNodePicked Then

            If ModelAndAnalysis.Model.Constraint(Me._pickedNode - 1).DXCon = False AndAlso ModelAndAnalysis.Model.Constraint(Me._pickedNode - 1).DYCon = False Then
                ModelAndAnalysis.Model.Constraint(Me._pickedNode - 1).DXCon = True
            ElseIf ModelAndAnalysis.Model.Constraint(Me._pickedNode - 1).DXCon AndAlso ModelAndAnalysis.Model.Constraint(Me._pickedNode - 1).DYCon = False Then
                ModelAndAnalysis.Model.Constraint(Me._pickedNode - 1).DXCon = False
                ModelAndAnalysis.Model.Constraint(Me._pickedNode - 1).DYCon = True
            ElseIf ModelAndAnalysis.Model.Constraint(Me._pickedNode - 1).DXCon = False AndAlso ModelAndAnalysis.Model.Constraint(Me._pickedNode - 1).DYCon Then
                ModelAndAnalysis.Model.Constraint(Me._pickedNode - 1).DXCon = True
            ElseIf ModelAndAnalysis.Model.Constraint(Me._pickedNode - 1).DXCon AndAlso ModelAndAnalysis.Model.Constraint(Me._pickedNode - 1).DYCon Then
                ModelAndAnalysis.Model.Constraint(Me._pickedNode - 1).DXCon = False
                ModelAndAnalysis.Model.Constraint(Me._pickedNode - 1).DYCon = False
            End If

            ' The change is recorded after any of the four transitions.
            ViewHelpers.RecordModelChange()

        End If

    End Sub

End Class
