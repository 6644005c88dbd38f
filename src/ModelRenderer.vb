' Renders a 2D truss and its analysis results into an off-screen bitmap, shows it in a WinForms
' PictureBox, and computes the view transforms that frame the model. PaintToPictureBox calls
' RenderToBuffer, which rebuilds TrussSession.DrawBuffer, opens TrussSession.DrawContext on it,
' clears it and hands it to DrawView. DrawView draws the title and then a fixed sequence of Draw
' routines for the chosen view mode; these read geometry, loads and result matrices from
' ModelAndAnalysis.Model and colours, fonts and switches from SettingsAccess. AnimateView and
' AnimateZoomToBounds get a target view from ComputeFittedView or ComputeZoomedView, move the
' caller's view toward it over up to eight repaints and record the view history. ClampViewScales
' bounds the zoom and the diagram scales, while ElementColor and ElementUtilization expose the
' colour-plot mapping for a single element.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms

''' <summary>
''' Model collections are read with 1-based numbers turned into 0-based indices, as in Node(i - 1)
''' and Element(e - 1). Element records hold 1-based node, material and section numbers, so every
''' lookup through them also subtracts one. Settings are fetched again through
''' SettingsAccess.GetSettings() at each use, so no setting is held in this module between renders.
''' </summary>
Module ModelRenderer
#Region "Drawing FUNCTIONS"
    'PICTUREBOX Redrawn

    Public Sub PaintToPictureBox(uiPictureBox As PictureBox, uiView As TrussSession.AnalysisInput, ByVal plotType As TrussSession.ViewMode)

        ' The whole frame is drawn into the bitmap first and then copied in one DrawImage at the
        ' top-left corner, so the box receives the finished picture in a single step. When the
        ' client area is empty, RenderToBuffer leaves TrussSession.DrawBuffer as it was and the
        ' previous frame is copied again.
        Call RenderToBuffer(uiPictureBox, uiView, plotType)
        Dim boxGraphics As Graphics = uiPictureBox.CreateGraphics
        boxGraphics.DrawImage(TrussSession.DrawBuffer, 0, 0)
        ' Each call creates a fresh Graphics for the control, so it is released right after the
        ' single copy.
        boxGraphics.Dispose()

    End Sub

    ''' <summary>
    ''' Rebuilds TrussSession.DrawBuffer at the box's current size and renders the whole view into
    ''' it through TrussSession.DrawContext, which exists only for the length of this call. Routines
    ''' reached from here, such as DrawGrid, read TrussSession.DrawBuffer for the frame size, so the
    ''' buffer must be replaced before DrawView runs, as it is below.
    ''' </summary>
    Public Sub RenderToBuffer(uiPictureBox As PictureBox, uiView As TrussSession.AnalysisInput, ByVal plotType As TrussSession.ViewMode)

        ' A minimized or collapsed box has a zero client width or height, and a Bitmap with a zero
        ' side cannot be created, so the whole render is skipped and the old buffer is kept.
        If Not uiPictureBox.ClientSize.Width < 1 AndAlso Not uiPictureBox.ClientSize.Height < 1 Then
            ' The previous bitmap and the box's Graphics are released here, so repeated renders
            ' do not hold on to them.
            Dim boxGraphics As Graphics = uiPictureBox.CreateGraphics
            If TrussSession.DrawBuffer IsNot Nothing Then TrussSession.DrawBuffer.Dispose()
            ' The bitmap takes the box's outer Size while the check above tests ClientSize.
            ' Passing the box's Graphics gives the bitmap that device's resolution, so fonts sized
            ' in points come out at the same pixel size as they would directly on screen.
            TrussSession.DrawBuffer = New Bitmap(uiPictureBox.Size.Width, uiPictureBox.Size.Height, boxGraphics)
            boxGraphics.Dispose()
            ' DrawContext is the Graphics every Draw routine receives as g. It is disposed at the
            ' end of this method, so no routine may keep it past DrawView.
            TrussSession.DrawContext = Graphics.FromImage(TrussSession.DrawBuffer)

            ' Antialiasing and ClearType grid fitting smooth the lines and labels, while
            ' compositing, interpolation and pixel offset use their fast modes; these mainly
            ' affect the alpha-blended fills and the bitmaps stamped by DrawTruss2DIcon and
            ' DrawNodes.
            With TrussSession.DrawContext
                .SmoothingMode = SmoothingMode.AntiAlias
                .TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
                .CompositingQuality = CompositingQuality.HighSpeed
                .InterpolationMode = InterpolationMode.Low
                .PixelOffsetMode = PixelOffsetMode.HighSpeed
            End With

            ' The background colour is used again by other routines: DrawNodes fills node circles
            ' with it, DrawAccelerations starts its arrow gradient from it and DrawColorPlots
            ' frames its legend with its inverse, so those parts blend with whatever is cleared
            ' here.
            TrussSession.DrawContext.Clear(SettingsAccess.GetSettings().ColorsGeneral_Background)
            Call DrawView(TrussSession.DrawContext, uiView, plotType)

            ' DrawContext is disposed but stays assigned in TrussSession, so any drawing with it
            ' after this point would use a released object.
            TrussSession.DrawContext.Dispose()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Draws one heading naming the current view mode along the top of the frame. The text is
    ''' chosen by mode; a mode not listed leaves it empty, so nothing visible is drawn. The font and
    ''' brush are created for each call and disposed at the end.
    ''' </summary>
    Public Sub DrawTitle(g As Graphics, view As TrussSession.AnalysisInput, mode As TrussSession.ViewMode)
        Dim width As Integer = CInt(g.VisibleClipBounds.Width)
        ' The family name comes from the same decoded string that every font in this module uses;
        ' the size is the title font setting in points, and the style is bold.
        Dim titleFont As New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_PictureTitle), FontStyle.Bold)
        Dim titleBrush As New SolidBrush(SettingsAccess.GetSettings().ColorsModel_Elements)
        Dim title As String = String.Empty

        Select Case mode
            Case TrussSession.ViewMode.Model
                title = TextDecoder.DecodeString(-1800270524)
            Case TrussSession.ViewMode.AxialForces
                title = TextDecoder.DecodeString(-1800219813)
            Case TrussSession.ViewMode.AxialStresses
                title = TextDecoder.DecodeString(-1800219807)
            Case TrussSession.ViewMode.AxialStrains
                title = TextDecoder.DecodeString(-1800220018)
            Case TrussSession.ViewMode.ColorForces
                title = TextDecoder.DecodeString(-1800219989)
            Case TrussSession.ViewMode.ColorStresses
                title = TextDecoder.DecodeString(-1800219978)
            Case TrussSession.ViewMode.ColorStrains
                title = TextDecoder.DecodeString(-1800219952)
            Case TrussSession.ViewMode.Deformed
                ' The deformed view's title carries the current displacement magnification
                ' formatted with two decimals between two decoded pieces, so it changes with every
                ' step AnimateView or AnimateZoomToBounds makes to DisplacementScale.
                title = TextDecoder.DecodeString(-1800165315) & MathUtils.FormatFixed(view.Scales.DisplacementScale, 2) & TextDecoder.DecodeString(-1800233924)
            Case TrussSession.ViewMode.Reactions
                title = TextDecoder.DecodeString(-1800216693)
        End Select

        ' The text is anchored at the frame's top-left corner with a horizontal offset of half the
        ' visible width, so in an 800 px wide frame the anchor lies at x 400; its alignment comes
        ' from GeometryDrawing.GetAngleStringFormat(-90).
        GeometryDrawing.DrawRotatedTextDirect(g, titleFont, titleBrush, 0, 0, title, 0, New PointF, GeometryDrawing.GetAngleStringFormat(-90), CInt(width / 2), 0)
        titleFont.Dispose()
        titleBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Stamps the program's small icon in the lower-right corner when its setting is on. The view
    ''' argument is not used, so the icon stays fixed on screen while the model pans and zooms.
    ''' </summary>
    Public Sub DrawTruss2DIcon(g As Graphics, view As TrussSession.AnalysisInput)
        If SettingsAccess.GetSettings().DrawGeneral_ShowTruss2DIcon Then
            Dim iconWidth, iconHeight As Integer
            Dim imageAttr As New ImageAttributes
            Dim icon As New Bitmap(LocalizedResources.GetTruss2DIcon())
            iconWidth = 40
            iconHeight = 52
            ' The target box is 40 by 52 px, placed 60 px from the right and 72 px from the
            ' bottom, which leaves a 20 px gap on both sides. In an 800 by 600 frame it covers x
            ' 740 to 780 and y 528 to 580.
            Dim destRect As New Rectangle(CInt(g.VisibleClipBounds.Width - 60), CInt(g.VisibleClipBounds.Height - 72), iconWidth, iconHeight)
            ' Only the top-left 40 by 52 px of the resource image is copied, one to one, so a
            ' larger resource would be cropped rather than shrunk. The ImageAttributes object
            ' carries no colour adjustments here.
            g.DrawImage(icon, destRect, 0, 0, iconWidth, iconHeight, GraphicsUnit.Pixel, imageAttr)
        End If
    End Sub

    ''' <summary>
    ''' Draws a small global axis cross at the world origin: a horizontal and a vertical line of 85
    ''' px (a 10 px tail behind the origin plus a 75 px shaft), each ending in a 15 px long, 10 px
    ''' wide translucent arrowhead with its letter beside the tip. All sizes are in pixels, so the
    ''' cross keeps its size at any zoom and only moves with the origin.
    ''' </summary>
    Public Sub DrawAxes(g As Graphics, view As TrussSession.AnalysisInput)
        Dim height As Integer = CInt(g.VisibleClipBounds.Height)
        Dim axisLength As Integer
        Dim textBrush As SolidBrush
        Dim arrowHalfWidth As Integer
        Dim labelFormat As StringFormat
        Dim totalLength, arrowLength As Integer
        ' Every font, brush and pen is created before the visibility check and disposed at the
        ' end, so they are released whether or not the axes are shown.
        Dim axisFont As New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_Axes), FontStyle.Bold)
        textBrush = New SolidBrush(SettingsAccess.GetSettings().ColorsGeneral_Axes)
        Dim fillBrush As New SolidBrush(SettingsAccess.GetSettings().ColorsGeneral_Axes)
        ' The fill keeps the axis colour at alpha 110 of 255, so the grid and model show through
        ' the arrowheads, while the outline pen draws the same triangle opaque.
        fillBrush.Color = Color.FromArgb(110, textBrush.Color.R, textBrush.Color.G, textBrush.Color.B)
        Dim outlinePen As New Pen(SettingsAccess.GetSettings().ColorsGeneral_Axes)
        Dim axisPen As New Pen(SettingsAccess.GetSettings().ColorsGeneral_Axes)
        axisPen.Width = 1.6F
        axisLength = 75
        Dim xPath, yPath As GraphicsPath
        Dim tailLength As Integer = 10
        arrowLength = 15
        arrowHalfWidth = 5
        ' totalLength, 90 px, is the distance from the origin to each arrow tip; the base of each
        ' arrowhead sits at axisLength, 75 px.
        totalLength = axisLength + arrowLength
        Dim xArrow(), yArrow() As PointF

        If SettingsAccess.GetSettings().DrawGeneral_ShowAxes Then
            ' The X head's four points are the tip, the two base corners 5 px below and above the
            ' axis, and the tip again; repeating the tip closes the outline when the same array is
            ' passed to DrawLines, which does not close figures itself.
            xArrow = New PointF() {
                New PointF(GeometryDrawing.ToDeviceLong(0, view.Transform) + axisLength + arrowLength, GeometryDrawing.ToDeviceYLong(0, view.Transform, height)),
                New PointF(GeometryDrawing.ToDeviceLong(0, view.Transform) + axisLength, GeometryDrawing.ToDeviceYLong(0, view.Transform, height) + arrowHalfWidth),
                New PointF(GeometryDrawing.ToDeviceLong(0, view.Transform) + axisLength, GeometryDrawing.ToDeviceYLong(0, view.Transform, height) - arrowHalfWidth),
                New PointF(GeometryDrawing.ToDeviceLong(0, view.Transform) + axisLength + arrowLength, GeometryDrawing.ToDeviceYLong(0, view.Transform, height))}
            xPath = New GraphicsPath(FillMode.Alternate)
            xPath.AddLines(xArrow)
            xPath.CloseFigure()

            ' The Y head is built the same way pointing up the screen, where device y decreases:
            ' tip 90 px above the origin, base corners 75 px above it and 5 px either side. The
            ' third point's y, written as -totalLength + arrowLength, is the same -75 px as the
            ' second point's.
            yArrow = New PointF() {
                New PointF(GeometryDrawing.ToDeviceLong(0, view.Transform), GeometryDrawing.ToDeviceYLong(0, view.Transform, height) - totalLength),
                New PointF(GeometryDrawing.ToDeviceLong(0, view.Transform) - arrowHalfWidth, GeometryDrawing.ToDeviceYLong(0, view.Transform, height) - axisLength),
                New PointF(GeometryDrawing.ToDeviceLong(0, view.Transform) + arrowHalfWidth, GeometryDrawing.ToDeviceYLong(0, view.Transform, height) - totalLength + arrowLength),
                New PointF(GeometryDrawing.ToDeviceLong(0, view.Transform), GeometryDrawing.ToDeviceYLong(0, view.Transform, height) - totalLength)}
            yPath = New GraphicsPath(FillMode.Alternate)
            yPath.AddLines(yArrow)
            yPath.CloseFigure()

            labelFormat = New StringFormat

            ' The X shaft stops at the arrowhead base, so the solid line does not run through the
            ' translucent head.
            g.DrawLine(axisPen, GeometryDrawing.ToDeviceLong(0, view.Transform) - tailLength, GeometryDrawing.ToDeviceYLong(0, view.Transform, height), GeometryDrawing.ToDeviceLong(0, view.Transform) + axisLength, GeometryDrawing.ToDeviceYLong(0, view.Transform, height))
            g.FillPath(fillBrush, xPath)
            g.DrawLines(outlinePen, xArrow)

            With g
                ' Near line alignment with centred text puts the X letter under the tip, its top 5
                ' px below the axis.
                labelFormat.LineAlignment = StringAlignment.Near
                labelFormat.Alignment = StringAlignment.Center
                .DrawString(TextDecoder.DecodeString(-1800257010), axisFont, textBrush, GeometryDrawing.ToDeviceLong(0, view.Transform) + totalLength, GeometryDrawing.ToDeviceYLong(0, view.Transform, height) + arrowHalfWidth, labelFormat)

                .DrawLine(axisPen, GeometryDrawing.ToDeviceLong(0, view.Transform), GeometryDrawing.ToDeviceYLong(0, view.Transform, height) + tailLength, GeometryDrawing.ToDeviceLong(0, view.Transform), GeometryDrawing.ToDeviceYLong(0, view.Transform, height) - axisLength)
                .FillPath(fillBrush, yPath)
                .DrawLines(outlinePen, yArrow)
                ' For the Y letter the format switches to far horizontal and centred vertical
                ' alignment, so the text ends 5 px left of the axis and is centred on the height
                ' of the tip.
                labelFormat.LineAlignment = StringAlignment.Center
                labelFormat.Alignment = StringAlignment.Far
                .DrawString(TextDecoder.DecodeString(-1800256986), axisFont, textBrush, GeometryDrawing.ToDeviceLong(0, view.Transform) - arrowHalfWidth, GeometryDrawing.ToDeviceYLong(0, view.Transform, height) - totalLength, labelFormat)
            End With
        End If

        fillBrush.Dispose()
        textBrush.Dispose()
        axisFont.Dispose()
        outlinePen.Dispose()
        axisPen.Dispose()
    End Sub

    ''' <summary>
    ''' Draws a dashed background grid whose spacing is the grid-size setting in world units turned
    ''' into pixels by the zoom, so lines move and spread with the view. It takes the frame size
    ''' from TrussSession.DrawBuffer rather than from g, so it relies on RenderToBuffer having
    ''' replaced the buffer before DrawView runs.
    ''' </summary>
    Public Sub DrawGrid(g As Graphics, view As TrussSession.AnalysisInput)
        Dim i As Integer
        Dim spacing As Double
        Dim gridPen As New Pen(SettingsAccess.GetSettings().ColorsGeneral_Grid) With {.DashStyle = DashStyle.Custom, .DashPattern = New Single() {2, 3}}

        ' A grid size of zero or less draws nothing and posts no warning; the grid switch is only
        ' tested after this check.
        If Not CDbl(SettingsAccess.GetSettings().DrawGeneral_GridSize) <= 0 Then
            If SettingsAccess.GetSettings().DrawGeneral_ShowGrid Then
                spacing = CDbl(SettingsAccess.GetSettings().DrawGeneral_GridSize) * view.Transform.Scale
                Dim x, y As Single
                ' Taking the view offsets modulo the spacing keeps only the phase of the lattice,
                ' so a screenful of lines is drawn however far the view has panned.
                Dim offsetX As Double = view.Transform.OffsetX Mod spacing
                Dim offsetY As Double = view.Transform.OffsetY Mod spacing

                ' Lines closer than 15 px are not drawn at all; a warning goes to the main form's
                ' status label and the method returns. With a grid size of 1 and a zoom of 10 px
                ' per unit the spacing is 10 px and the grid is dropped, while at 20 px per unit
                ' it is drawn.
                If spacing < 15 Then
                    ViewHelpers.ShowStatusMessage(My.Forms.FrmMain.StatusLabel, TextDecoder.DecodeString(-1800165305), ViewHelpers.HighlightLevel.Warning, 4)
                    Exit Sub
                End If

                ' countX + 1 vertical lines are drawn, one more than fit, so the shifted lattice
                ' still reaches the right edge. With an 800 px wide buffer, spacing 50 and offsetX
                ' 20, countX is 17 and the lines fall at x -20, 30 and so on up to 830.
                Dim countX As Integer = CInt(Int(TrussSession.DrawBuffer.Width / spacing) + 1)
                For i = 0 To countX
                    x = CInt(i * spacing - offsetX)
                    g.DrawLine(gridPen, x, 0, x, TrussSession.DrawBuffer.Height)
                Next

                Dim countY As Integer = CInt(Int(TrussSession.DrawBuffer.Height / spacing) + 1)
                For i = 0 To countY
                    ' Horizontal lines are counted up from the bottom edge to match the upward
                    ' world y axis; CInt puts each line on a whole pixel row, and the same holds
                    ' for the vertical lines above.
                    y = CInt(TrussSession.DrawBuffer.Height - i * spacing - offsetY)
                    g.DrawLine(gridPen, 0, y, TrussSession.DrawBuffer.Width, y)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws a fixed-size arrow near the top-right corner showing the direction of the model's
    ''' global acceleration and, optionally, its two components as text. The arrow is placed in
    ''' screen pixels and does not use the view transform; nothing is drawn while both components
    ''' are zero.
    ''' </summary>
    Public Sub DrawAccelerations(g As Graphics, view As TrussSession.AnalysisInput)
        Dim x As Integer
        Dim label As String
        Dim y As Integer
        Dim textBrush As SolidBrush
        Dim angle As Double
        Dim rotation As Matrix
        Dim arrowPath As GraphicsPath
        Dim valueFont As New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_Acceleration), FontStyle.Bold)
        textBrush = New SolidBrush(SettingsAccess.GetSettings().ColorsModel_Acceleration)
        Dim fillBrush As New SolidBrush(SettingsAccess.GetSettings().ColorsModel_Acceleration)
        fillBrush.Color = Color.FromArgb(180, textBrush.Color.R, textBrush.Color.G, textBrush.Color.B)
        Dim rotatedOffset As MathGeometry.TwoDPoint
        Dim outlinePen As New Pen(SettingsAccess.GetSettings().ColorsModel_Acceleration)
        Dim arrowPen As New Pen(SettingsAccess.GetSettings().ColorsModel_Acceleration)
        arrowPen.Width = 5
        label = String.Empty
        ' The arrow's tail sits 148 px in from the right edge (the 40 px shaft and 18 px head plus
        ' 90 px more) and 118 px down, so in an 800 px wide frame it starts at x 652.
        x = CInt(g.VisibleClipBounds.Width - 40 - 18 - 90)
        y = 118
        Dim arrowPoints() As PointF
        Dim anchor As MathGeometry.TwoDPoint
        Dim gradient As LinearGradientBrush

        ' The test uses the given values directly, so any non-zero component, however small,
        ' brings up the arrow and its label.
        If ModelAndAnalysis.Model.AccelerationX.GivenValue <> 0 OrElse ModelAndAnalysis.Model.AccelerationY.GivenValue <> 0 Then
            ' The outline is a 40 px long, 10 px thick shaft followed by an 18 px head 20 px wide,
            ' pointing right from (x, y); the last point repeats the first to close it.
            arrowPoints = New PointF() {New PointF(x, y + 5), New PointF(x, y - 5), New PointF(x + 40, y - 5), New PointF(x + 40, y - 10), New PointF(x + 40 + 18, y), New PointF(x + 40, y + 10), New PointF(x + 40, y + 5), New PointF(x, y + 5)}
            arrowPath = New GraphicsPath(FillMode.Alternate)
            arrowPath.AddLines(arrowPoints)
            arrowPath.CloseFigure()
            rotation = New Matrix
            Dim gradientStart, gradientEnd As Point
            Dim labelPosition As MathGeometry.TwoDPoint
            Dim acceleration As New ComplexMath.Complex(ModelAndAnalysis.Model.AccelerationX.GivenValue, ModelAndAnalysis.Model.AccelerationY.GivenValue)
            ' The angle is negated because screen y points down while world y points up. For an
            ' acceleration of (0, -9.81) the argument is -90 degrees, so the rotation is +90 and
            ' the right-pointing arrow turns to point down the screen.
            angle = -MathUtils.ToDegrees(acceleration.Argument())
            anchor = New MathGeometry.TwoDPoint(x, y)
            ' Rotating about the tail keeps it fixed and swings the head around it; the matrix is
            ' installed as g's whole transform, replacing whatever transform g had.
            rotation.RotateAt(CSng(angle), CType(anchor, PointF), MatrixOrder.Append)
            g.Transform = rotation
            gradientStart = New Point(x - 1, 0)
            gradientEnd = New Point(x + 40 + 18, 0)
            ' The gradient runs along the unrotated arrow from the background colour just behind
            ' the tail to the 180-alpha fill colour at the tip, and since the brush is used under
            ' the rotated transform the fade follows the arrow.
            gradient = New LinearGradientBrush(gradientStart, gradientEnd, SettingsAccess.GetSettings().ColorsGeneral_Background, fillBrush.Color)
            If SettingsAccess.GetSettings().DrawModel_AccelShowVectors Then
                g.FillPath(gradient, arrowPath)
            End If
            ' With the default prepend order, rotating by the opposite angle about the same point
            ' cancels the first rotation, so g is left unrotated for the label and for the
            ' routines DrawView calls after this one, such as DrawSupportReactions.
            rotation.RotateAt(CSng(-angle), CType(anchor, PointF))
            g.Transform = rotation

            labelPosition.X = 58
            labelPosition.Y = 0
            ' The 58 px offset equals the arrow's full length; MathGeometry.Rotate turns it by the
            ' same angle, in radians, to place the label relative to the rotated arrow.
            rotatedOffset = MathGeometry.Rotate(labelPosition, MathUtils.ToRadians(angle))

            If SettingsAccess.GetSettings().DrawModel_AccelShowValues Then
                ' The label is one line: a decoded prefix and the X value, an optional unit, a
                ' decoded separator, then a second prefix with the Y value and unit. The values
                ' are printed with ToString rather than FormatFixed, so they do not follow the
                ' model's decimals settings.
                label = label & TextDecoder.DecodeString(-1800165276) & ModelAndAnalysis.Model.AccelerationX.GivenValue.ToString()
                If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                    label &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Acceleration)
                End If
                label &= TextDecoder.DecodeString(-1800238318)
                label = label & TextDecoder.DecodeString(-1800165262) & ModelAndAnalysis.Model.AccelerationY.GivenValue.ToString()
                If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                    label &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Acceleration)
                End If
                ' The text goes at the tail plus the turned offset, with a format built for
                ' -angle, which is the acceleration's own argument in degrees.
                g.DrawString(label, valueFont, textBrush, CSng(x + rotatedOffset.X), CSng(y + rotatedOffset.Y), GeometryDrawing.GetAngleStringFormat(-angle))
            End If
        End If

        fillBrush.Dispose()
        textBrush.Dispose()
        valueFont.Dispose()
        outlinePen.Dispose()
        arrowPen.Dispose()
    End Sub

    ''' <summary>
    ''' Draws, for every node in turn, its circle, number, coordinates, support and spring symbols
    ''' and spring stiffness labels, each gated by its own setting. transparency tints the node
    ''' colour through TextHelpers.ToTransparencyByte; showNodes suppresses only the circles and
    ''' showSupports suppresses the supports, springs and stiffness labels, so DrawView can show
    ''' supports without circles over the deformed shape.
    ''' </summary>
    Public Sub DrawNodes(g As Graphics, view As TrussSession.AnalysisInput, transparency As Integer, showSupports As Boolean, showNodes As Boolean)
        Dim supportType As Integer
        Dim i As Long
        Dim label As String
        Dim coordFont As Font
        Dim textBrush As SolidBrush
        Dim springFormat As StringFormat
        Dim imageAttr As ImageAttributes
        Dim numberFont As Font
        Dim height As Integer = CInt(g.VisibleClipBounds.Height)

        ' nodeColor is used for all node text and, through the remap table below, for the support
        ' and spring bitmaps, so the whole node layer fades together.
        Dim nodeColor As Color = Color.FromArgb(TextHelpers.ToTransparencyByte(transparency), SettingsAccess.GetSettings().ColorsModel_Nodes.R, SettingsAccess.GetSettings().ColorsModel_Nodes.G, SettingsAccess.GetSettings().ColorsModel_Nodes.B)
        textBrush = New SolidBrush(nodeColor)
        numberFont = New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_Nodes), FontStyle.Bold)
        coordFont = New Font(TextDecoder.DecodeString(-1800213878), CSng(0.85 * CDbl(SettingsAccess.GetSettings().FontSize_Nodes)))
        imageAttr = New ImageAttributes
        ' In each symbol bitmap pure white becomes transparent and pure black is redrawn in
        ' nodeColor, so black-on-white images take on the node colour and transparency; other
        ' colours in the images are drawn unchanged.
        imageAttr.SetColorKey(Color.White, Color.White, ColorAdjustType.Default)
        Dim colorMaps(0) As ColorMap
        colorMaps(0) = New ColorMap With {.OldColor = Color.Black, .NewColor = nodeColor}
        imageAttr.SetRemapTable(colorMaps)

        Dim nodeLabel As String
        Dim springOffsetY As Integer
        ' Circles are filled with the background colour and outlined in the element colour, and
        ' neither uses the transparency value, so the circles stay opaque at any transparency.
        Dim nodePen As New Pen(SettingsAccess.GetSettings().ColorsModel_Elements)
        Dim nodeFill As New SolidBrush(SettingsAccess.GetSettings().ColorsGeneral_Background)
        ' The circle radius is 5% of SymbolSize converted to pixels, so it follows the symbol size
        ' that ComputeZoomedView sets rather than a fixed pixel count.
        Dim nodeRadius As Integer = CInt(GeometryDrawing.ToDeviceLength(0.05 * view.Scales.SymbolSize, view.Transform))
        Dim xText, yText As String
        Dim supportImage As Bitmap

        For i = 1 To ModelAndAnalysis.Model.NodeCount()
            If SettingsAccess.GetSettings().DrawModel_NodShowNodes Then
                If showNodes Then
                    GeometryDrawing.FillAndOutlineCircle(g, view.Transform, nodeFill, nodePen, ModelAndAnalysis.Model.Node(i - 1).X.GivenValue, ModelAndAnalysis.Model.Node(i - 1).Y.GivenValue, nodeRadius)
                End If
            End If

            If SettingsAccess.GetSettings().DrawModel_NodShowNum Then
                If SettingsAccess.GetSettings().DrawModel_NodABCNumbering Then
                    ' The ABC option turns the 1-based node number into a letter name with
                    ' TextHelpers.ToColumnName; otherwise the number itself is printed.
                    nodeLabel = TextHelpers.ToColumnName(i)
                Else
                    nodeLabel = CStr(i)
                End If
                ' Numbers are offset by 2 px in both directions from the node's device position
                ' and use the default format, since Nothing is passed.
                GeometryDrawing.DrawRotatedLabel(g, view.Transform, numberFont, textBrush, ModelAndAnalysis.Model.Node(i - 1).X.GivenValue, ModelAndAnalysis.Model.Node(i - 1).Y.GivenValue, nodeLabel, 0, New PointF, Nothing, 2, 2)
            End If

            If SettingsAccess.GetSettings().DrawModel_NodShowXCoord AndAlso SettingsAccess.GetSettings().DrawModel_NodShowYCoord Then
                xText = MathUtils.FormatFixed(ModelAndAnalysis.Model.Node(i - 1).X.GivenValue, ModelAndAnalysis.Model.Decimals.Coordinates)
                yText = MathUtils.FormatFixed(ModelAndAnalysis.Model.Node(i - 1).Y.GivenValue, ModelAndAnalysis.Model.Decimals.Coordinates)
                label = TextDecoder.DecodeString(-1800221373) & xText
                If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                    label &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Coordinates)
                End If
                label = label & TextDecoder.DecodeString(-1800164472) & yText
                If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                    label &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Coordinates)
                End If
                label &= TextDecoder.DecodeString(-1800233924)
                ' The number's height is measured from the decimal form CStr(i) even under letter
                ' numbering; the coordinate text is then centred under the node by shifting it
                ' left by half its measured width and down by that height. The 100 and 500 px
                ' sizes only bound the measurement.
                Dim numberSize As SizeF = g.MeasureString(CStr(i), numberFont, New SizeF(100, 100))
                Dim coordSize As SizeF = g.MeasureString(label, coordFont, New SizeF(500, 500))
                GeometryDrawing.DrawRotatedLabel(g, view.Transform, coordFont, textBrush, ModelAndAnalysis.Model.Node(i - 1).X.GivenValue, ModelAndAnalysis.Model.Node(i - 1).Y.GivenValue, label, 0, New PointF, Nothing, CInt(-coordSize.Width / 2), CInt(numberSize.Height))
            ElseIf SettingsAccess.GetSettings().DrawModel_NodShowXCoord AndAlso Not SettingsAccess.GetSettings().DrawModel_NodShowYCoord Then
                xText = MathUtils.FormatFixed(ModelAndAnalysis.Model.Node(i - 1).X.GivenValue, ModelAndAnalysis.Model.Decimals.Coordinates)
                label = TextDecoder.DecodeString(-1800251318) & xText
                If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                    label &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Coordinates)
                End If
                Dim numberSize As SizeF = g.MeasureString(CStr(i), numberFont, New SizeF(100, 100))
                Dim coordSize As SizeF = g.MeasureString(label, coordFont, New SizeF(500, 500))
                GeometryDrawing.DrawRotatedLabel(g, view.Transform, coordFont, textBrush, ModelAndAnalysis.Model.Node(i - 1).X.GivenValue, ModelAndAnalysis.Model.Node(i - 1).Y.GivenValue, label, 0, New PointF, Nothing, CInt(-coordSize.Width / 2), CInt(numberSize.Height))
            ElseIf SettingsAccess.GetSettings().DrawModel_NodShowYCoord AndAlso Not SettingsAccess.GetSettings().DrawModel_NodShowXCoord Then
                yText = MathUtils.FormatFixed(ModelAndAnalysis.Model.Node(i - 1).Y.GivenValue, ModelAndAnalysis.Model.Decimals.Coordinates)
                label = TextDecoder.DecodeString(-1800251341) & yText
                If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                    label &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Coordinates)
                End If
                Dim numberSize As SizeF = g.MeasureString(CStr(i), numberFont, New SizeF(100, 100))
                Dim coordSize As SizeF = g.MeasureString(label, coordFont, New SizeF(500, 500))
                GeometryDrawing.DrawRotatedLabel(g, view.Transform, coordFont, textBrush, ModelAndAnalysis.Model.Node(i - 1).X.GivenValue, ModelAndAnalysis.Model.Node(i - 1).Y.GivenValue, label, 0, New PointF, Nothing, CInt(-coordSize.Width / 2), CInt(numberSize.Height))
            End If

            If showSupports Then
                If SettingsAccess.GetSettings().DrawModel_NodShowConstraints Then
                    ' The outer test needs at least one restrained direction, so the inner tests
                    ' settle on 2 for X only, 3 for Y only or 4 for both, and the bitmap at index
                    ' supportType - 1 of the main form's SupportImages list is drawn.
                    If ModelAndAnalysis.Model.Constraint(i - 1).DXCon OrElse ModelAndAnalysis.Model.Constraint(i - 1).DYCon Then
                        If Not ModelAndAnalysis.Model.Constraint(i - 1).DXCon AndAlso Not ModelAndAnalysis.Model.Constraint(i - 1).DYCon Then
                            supportType = 1
                        End If
                        If ModelAndAnalysis.Model.Constraint(i - 1).DXCon AndAlso Not ModelAndAnalysis.Model.Constraint(i - 1).DYCon Then
                            supportType = 2
                        End If
                        If Not ModelAndAnalysis.Model.Constraint(i - 1).DXCon AndAlso ModelAndAnalysis.Model.Constraint(i - 1).DYCon Then
                            supportType = 3
                        End If
                        If ModelAndAnalysis.Model.Constraint(i - 1).DXCon AndAlso ModelAndAnalysis.Model.Constraint(i - 1).DYCon Then
                            supportType = 4
                        End If
                        supportImage = New Bitmap(My.Forms.FrmMain.SupportImages.Images(supportType - 1))
                        ' Each symbol is a 71 by 71 px image whose top-left corner lies 35 px left
                        ' of and above the node, putting the node on the image's centre pixel. The
                        ' size is fixed in pixels, so symbols do not scale with the zoom.
                        Dim destRect As New Rectangle(CInt(GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(i - 1).X.GivenValue, view.Transform) - 35), CInt(GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(i - 1).Y.GivenValue, view.Transform, height) - 35), 71, 71)
                        g.DrawImage(supportImage, destRect, 0, 0, 71, 71, GraphicsUnit.Pixel, imageAttr)
                    End If
                End If

                If SettingsAccess.GetSettings().DrawModel_NodShowSprings Then
                    If ModelAndAnalysis.Model.Spring(i - 1).KXStif.GivenValue <> 0 OrElse ModelAndAnalysis.Model.Spring(i - 1).KYStif.GivenValue <> 0 Then
                        ' A spring in X uses image 5 and a spring in Y image 6, both centred like
                        ' the support; a node with springs in both directions gets both images,
                        ' drawn over any support image.
                        If ModelAndAnalysis.Model.Spring(i - 1).KXStif.GivenValue <> 0 Then
                            supportType = 5
                            supportImage = New Bitmap(My.Forms.FrmMain.SupportImages.Images(supportType - 1))
                            Dim destRect As New Rectangle(CInt(GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(i - 1).X.GivenValue, view.Transform) - 35), CInt(GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(i - 1).Y.GivenValue, view.Transform, height) - 35), 71, 71)
                            g.DrawImage(supportImage, destRect, 0, 0, 71, 71, GraphicsUnit.Pixel, imageAttr)
                        End If
                        If ModelAndAnalysis.Model.Spring(i - 1).KYStif.GivenValue <> 0 Then
                            supportType = 6
                            supportImage = New Bitmap(My.Forms.FrmMain.SupportImages.Images(supportType - 1))
                            Dim destRect As New Rectangle(CInt(GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(i - 1).X.GivenValue, view.Transform) - 35), CInt(GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(i - 1).Y.GivenValue, view.Transform, height) - 35), 71, 71)
                            g.DrawImage(supportImage, destRect, 0, 0, 71, 71, GraphicsUnit.Pixel, imageAttr)
                        End If
                    End If
                End If

                ' The format is created anew for each node while supports are shown, and each
                ' stiffness label sets its own alignments before drawing.
                springFormat = New StringFormat With {.LineAlignment = StringAlignment.Near, .Alignment = StringAlignment.Center}
                If SettingsAccess.GetSettings().DrawModel_NodShowSpringValues Then
                    If ModelAndAnalysis.Model.Spring(i - 1).KXStif.GivenValue <> 0 OrElse ModelAndAnalysis.Model.Spring(i - 1).KYStif.GivenValue <> 0 Then
                        If ModelAndAnalysis.Model.Spring(i - 1).KXStif.GivenValue <> 0 Then
                            ' The X stiffness is printed with CStr, so it uses default number
                            ' formatting instead of a decimals setting; the far/far alignment puts
                            ' the text's lower right corner at the (-18, -3) offset point near the
                            ' node.
                            label = CStr(ModelAndAnalysis.Model.Spring(i - 1).KXStif.GivenValue)
                            If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                                label &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Stiffness)
                            End If
                            springFormat.LineAlignment = StringAlignment.Far
                            springFormat.Alignment = StringAlignment.Far
                            GeometryDrawing.DrawRotatedLabel(g, view.Transform, coordFont, textBrush, ModelAndAnalysis.Model.Node(i - 1).X.GivenValue, ModelAndAnalysis.Model.Node(i - 1).Y.GivenValue, label, 0, New PointF, springFormat, -18, -3)
                        End If
                        If ModelAndAnalysis.Model.Spring(i - 1).KYStif.GivenValue <> 0 Then
                            label = CStr(ModelAndAnalysis.Model.Spring(i - 1).KYStif.GivenValue)
                            If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                                label &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Stiffness)
                            End If
                            springFormat.LineAlignment = StringAlignment.Near
                            springFormat.Alignment = StringAlignment.Far
                            ' The Y stiffness label uses near/far alignment with a horizontal
                            ' offset of -2 px; its vertical offset is 5 px when either coordinate
                            ' label is switched on and 20 px when neither is.
                            If SettingsAccess.GetSettings().DrawModel_NodShowXCoord OrElse SettingsAccess.GetSettings().DrawModel_NodShowYCoord Then
                                springOffsetY = 5
                            Else
                                springOffsetY = 20
                            End If
                            GeometryDrawing.DrawRotatedLabel(g, view.Transform, coordFont, textBrush, ModelAndAnalysis.Model.Node(i - 1).X.GivenValue, ModelAndAnalysis.Model.Node(i - 1).Y.GivenValue, label, 0, New PointF, springFormat, -2, springOffsetY)
                        End If
                    End If
                End If
            End If
        Next

        textBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Draws each element as a line between its nodes, one combined text label near its middle and
    ''' an optional chevron showing its I-to-J direction. transparency fades the lines, chevrons and
    ''' labels alike; DrawView passes 0 over the model, reactions and diagrams, and 65 over colour
    ''' plots and the deformed shape.
    ''' </summary>
    Public Sub DrawElements(g As Graphics, view As TrussSession.AnalysisInput, transparency As Integer)
        Dim label As String
        Dim e As Long
        Dim pointI, pointJ As MathGeometry.TwoDPoint
        Dim orientationPen, elementPen As Pen
        Dim labelBrush As SolidBrush
        Dim nodeI, nodeJ As Long
        Dim midPoint As MathGeometry.TwoDPoint
        Dim materialIndex, sectionIndex As Integer
        Dim materialName, sectionName As String
        Dim labelFont As Font
        Dim elementCount As Long
        Dim length, angleDeg, angleDisplay As Double
        Dim labelFormat As StringFormat
        Dim dx1, dx2, dy1, dy2 As Double

        elementPen = New Pen(SettingsAccess.GetSettings().ColorsModel_Elements)
        ' The line width is the element-width setting in pixels and does not change with zoom.
        elementPen.Width = CSng(SettingsAccess.GetSettings().DrawModel_EleWidth)
        elementPen.Color = Color.FromArgb(TextHelpers.ToTransparencyByte(transparency), elementPen.Color.R, elementPen.Color.G, elementPen.Color.B)
        orientationPen = New Pen(SettingsAccess.GetSettings().ColorsModel_Elements)
        orientationPen.Color = Color.FromArgb(TextHelpers.ToTransparencyByte(transparency), orientationPen.Color.R, orientationPen.Color.G, orientationPen.Color.B)
        labelBrush = New SolidBrush(SettingsAccess.GetSettings().ColorsModel_Elements)
        labelBrush.Color = Color.FromArgb(TextHelpers.ToTransparencyByte(transparency), labelBrush.Color.R, labelBrush.Color.G, labelBrush.Color.B)
        labelFont = New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_Elements))
        elementCount = ModelAndAnalysis.Model.NumELEMENTS

        For e = 1 To elementCount
            nodeI = ModelAndAnalysis.Model.Element(e - 1).NodeI
            nodeJ = ModelAndAnalysis.Model.Element(e - 1).NodeJ
            pointI.X = ModelAndAnalysis.Model.Node(nodeI - 1).X.GivenValue
            pointI.Y = ModelAndAnalysis.Model.Node(nodeI - 1).Y.GivenValue
            pointJ.X = ModelAndAnalysis.Model.Node(nodeJ - 1).X.GivenValue
            pointJ.Y = ModelAndAnalysis.Model.Node(nodeJ - 1).Y.GivenValue
            midPoint.X = (4.5 * pointI.X + 5.5 * pointJ.X) / 10
            midPoint.Y = (4.5 * pointI.Y + 5.5 * pointJ.Y) / 10
            ModelAndAnalysis.Model.ElementAngleInUnits(e)
            length = ModelAndAnalysis.Model.ElementLengthInUnits(e)
            Dim direction As New ComplexMath.Complex(pointJ.X - pointI.X, pointJ.Y - pointI.Y)
            Dim angleRad As Double = direction.Argument()
            angleDeg = MathUtils.ToDegrees(angleRad)
            angleDisplay = UnitConversionTables.ConvertToDisplayUnits(angleRad, ModelAndAnalysis.QuantityKind.Angle, ModelAndAnalysis.Model.Units)

            If SettingsAccess.GetSettings().DrawModel_EleShowLines Then
                GeometryDrawing.DrawWorldLine(g, view.Transform, elementPen, pointI.X, pointI.Y, pointJ.X, pointJ.Y)
            End If

            label = String.Empty
            materialIndex = CInt(ModelAndAnalysis.Model.Element(e - 1).Material)
            sectionIndex = CInt(ModelAndAnalysis.Model.Element(e - 1).Section)
            ' Material and section numbers are 1-based too. An empty name is replaced by a decoded
            ' prefix followed by the number, so each enabled part of the label still shows
            ' something.
            materialName = ModelAndAnalysis.Model.Material(materialIndex - 1).Name
            sectionName = ModelAndAnalysis.Model.Section(sectionIndex - 1).Name

            ' Label parts are appended in a fixed order: number, material, section, length, angle.
            ' Every part except the angle ends with the same decoded separator.
            If SettingsAccess.GetSettings().DrawModel_EleShowNum Then
                If SettingsAccess.GetSettings().DrawModel_EleABCNumbering Then
                    label = label & TextHelpers.ToColumnName(e) & TextDecoder.DecodeString(-1800238318)
                Else
                    label = label & CStr(e) & TextDecoder.DecodeString(-1800238318)
                End If
            End If

            If SettingsAccess.GetSettings().DrawModel_EleShowMaterials Then
                If materialName = String.Empty Then
                    label = label & TextDecoder.DecodeString(-1800164475) & CStr(materialIndex) & TextDecoder.DecodeString(-1800238318)
                Else
                    label = label & materialName & TextDecoder.DecodeString(-1800238318)
                End If
            End If

            If SettingsAccess.GetSettings().DrawModel_EleShowSections Then
                If sectionName = String.Empty Then
                    label = label & TextDecoder.DecodeString(-1800164464) & CStr(sectionIndex) & TextDecoder.DecodeString(-1800238318)
                Else
                    label = label & sectionName & TextDecoder.DecodeString(-1800238318)
                End If
            End If

            If SettingsAccess.GetSettings().DrawModel_EleShowLengths Then
                label = label & TextDecoder.DecodeString(-1800164445) & MathUtils.FormatFixed(length, ModelAndAnalysis.Model.Decimals.Length1)
                If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                    label &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Length1)
                End If
                label &= TextDecoder.DecodeString(-1800238318)
            End If

            If SettingsAccess.GetSettings().DrawModel_EleShowAngles Then
                label = label & TextDecoder.DecodeString(-1800164423) & MathUtils.FormatFixed(angleDisplay, ModelAndAnalysis.Model.Decimals.Angle)
                If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                    label &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Angle)
                End If
            End If

            labelFormat = New StringFormat With {.LineAlignment = StringAlignment.Near, .Alignment = StringAlignment.Center}
            ' The label is rotated by the member angle about its anchor so it reads along the
            ' element; with every part switched off the text is empty and nothing visible is
            ' drawn.
            GeometryDrawing.DrawRotatedLabel(g, view.Transform, labelFont, labelBrush, midPoint.X, midPoint.Y, label, CSng(angleDeg), CType(midPoint, PointF), labelFormat, 0, 0)

            If SettingsAccess.GetSettings().DrawModel_EleShowOrientation Then
                Dim arrowSize As Single = 8
                dx1 = arrowSize * Math.Cos(-direction.Argument() - 2.5307273864746094)
                dy1 = arrowSize * Math.Sin(-direction.Argument() - 2.5307273864746094)
                dx2 = arrowSize * Math.Cos(-direction.Argument() + 2.5307273864746094)
                dy2 = arrowSize * Math.Sin(-direction.Argument() + 2.5307273864746094)
                ' The start point is given in world units and the arm ends as rounded pixel
                ' offsets, so the chevron keeps its size at any zoom.
                GeometryDrawing.DrawPixelOffsetLine(g, view.Transform, orientationPen, pointJ.X * 0.6F + pointI.X * 0.4F, pointJ.Y * 0.6F + pointI.Y * 0.4F, CInt(dx1), CInt(dy1))
                GeometryDrawing.DrawPixelOffsetLine(g, view.Transform, orientationPen, pointJ.X * 0.6F + pointI.X * 0.4F, pointJ.Y * 0.6F + pointI.Y * 0.4F, CInt(dx2), CInt(dy2))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws the applied nodal loads as arrows that stop short of their nodes, with optional
    ''' values, either as separate X and Y arrows or as one resultant per node, chosen by a setting.
    ''' Lengths are relative to the largest force of the chosen set, so arrows in the same picture
    ''' can be compared by length.
    ''' </summary>
    Public Sub DrawNodalLoads(g As Graphics, view As TrussSession.AnalysisInput, mode As TrussSession.ViewMode)
        Dim angle As Double
        Dim i As Integer
        Dim arrowLength As Double
        Dim valueText As String
        Dim sign As Integer
        Dim x, y As Double
        Dim headBrush As SolidBrush
        Dim loadPen As Pen
        Dim maxForce, offset, magnitude As Double
        Dim headPen As Pen
        Dim valueFont As Font
        Dim valueBrush As SolidBrush
        Dim maxLength, headLength, headWidth As Integer
        Dim height As Integer = CInt(g.VisibleClipBounds.Height)

        loadPen = New Pen(SettingsAccess.GetSettings().ColorsModel_NodalLoads)
        loadPen.Width = 3.5F
        headPen = New Pen(SettingsAccess.GetSettings().ColorsModel_NodalLoads)
        ' The arrowhead outline is half as wide as the 3.5 px shaft and its fill uses alpha 160,
        ' so the head is lighter than the shaft.
        headPen.Width = loadPen.Width / 2
        headBrush = New SolidBrush(SettingsAccess.GetSettings().ColorsModel_NodalLoads)
        headBrush.Color = Color.FromArgb(160, headBrush.Color.R, headBrush.Color.G, headBrush.Color.B)
        valueFont = New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_NodalLoads))
        valueBrush = New SolidBrush(SettingsAccess.GetSettings().ColorsModel_NodalLoads)
        Dim centerFormat As New StringFormat
        Dim leftFormat As New StringFormat
        Dim offsetPixels As Integer = CInt(GeometryDrawing.ToDeviceLength(TrussSession.LoadOffsetRatio * view.Scales.SymbolSize, view.Transform))
        offset = TrussSession.LoadOffsetRatio * view.Scales.SymbolSize
        centerFormat.LineAlignment = StringAlignment.Near
        centerFormat.Alignment = StringAlignment.Center
        leftFormat.LineAlignment = StringAlignment.Center
        leftFormat.Alignment = StringAlignment.Near
        ' Sizes are fractions of SymbolSize in pixels: the longest arrow is half of it, heads are
        ' 0.1 long and 0.06 wide. With SymbolSize spanning 200 px the longest arrow is 100 px and
        ' heads are 20 by 12 px.
        maxLength = CInt(GeometryDrawing.ToDeviceLength(0.5 * view.Scales.SymbolSize, view.Transform))
        headLength = CInt(GeometryDrawing.ToDeviceLength(0.1 * view.Scales.SymbolSize, view.Transform))
        headWidth = CInt(GeometryDrawing.ToDeviceLength(0.06 * view.Scales.SymbolSize, view.Transform))

        ' Nodal loads are scaled against MaxForceMagnitude(False) in Model and ColorForces modes and
        ' against MaxForceMagnitude(True) in Reactions mode. Every other mode draws nothing.
        Select Case mode
            Case TrussSession.ViewMode.Model, TrussSession.ViewMode.ColorForces
                maxForce = ModelAndAnalysis.Model.MaxForceMagnitude(False)
            Case TrussSession.ViewMode.Reactions
                maxForce = ModelAndAnalysis.Model.MaxForceMagnitude(True)
            Case Else
                Exit Sub
        End Select

        Dim shiftX, shiftY, resultShiftX, resultShiftY As Double
        Dim resultant As ComplexMath.Complex

        For i = 1 To CInt(ModelAndAnalysis.Model.NodeCount())
            x = ModelAndAnalysis.Model.Node(i - 1).X.GivenValue
            y = ModelAndAnalysis.Model.Node(i - 1).Y.GivenValue

            ' With the option False each non-zero component gets its own axis-parallel arrow; with
            ' True both are merged into one arrow along the resultant.
            Select Case SettingsAccess.GetSettings().DrawModel_LoadsResultantForcesOption
                Case False
                    If ModelAndAnalysis.Model.NodalLoad(i - 1).FX.GivenValue <> 0 Then
                        sign = Math.Sign(ModelAndAnalysis.Model.NodalLoad(i - 1).FX.GivenValue)
                        ' The anchor is moved back from the node by LoadOffsetRatio * SymbolSize world
                        ' units against the load direction, so the arrow stops short of the node.
                        shiftX = offset * sign
                        If sign > 0 Then
                            angle = 0
                        Else
                            angle = 180
                        End If
                        ' The arrow length is proportional to the load, with the largest load
                        ' getting maxLength (half of SymbolSize in pixels). With maxLength 100 px
                        ' and maxForce 20, a load of 5 gives 25 px. Short arrows are raised to
                        ' TrussSession.MinArrowLength.
                        arrowLength = maxLength * Math.Abs(ModelAndAnalysis.Model.NodalLoad(i - 1).FX.GivenValue) / maxForce
                        If arrowLength < TrussSession.MinArrowLength Then
                            arrowLength = TrussSession.MinArrowLength
                        End If
                        If SettingsAccess.GetSettings().DrawModel_LoadsShowNodal Then
                            ' The arrow is anchored on the side the load comes from, shifted
                            ' against its sign, and is drawn at angle 0 or 180. The value label is
                            ' placed arrowLength px further from that anchor against the load, at
                            ' the far end of the arrow, using a format built for the reverse
                            ' angle.
                            GeometryDrawing.DrawArrow(g, view.Transform, loadPen, headPen, x - shiftX, y, CInt(-arrowLength), 0, angle, CInt(arrowLength), headLength, headWidth, True, headBrush, True)
                        End If
                        If SettingsAccess.GetSettings().DrawModel_LoadsShowNodalValues Then
                            valueText = MathUtils.FormatFixed(Math.Abs(ModelAndAnalysis.Model.NodalLoad(i - 1).FX.GivenValue), ModelAndAnalysis.Model.Decimals.Force)
                            If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                                valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
                            End If
                            GeometryDrawing.DrawRotatedLabel(g, view.Transform, valueFont, valueBrush, x - shiftX, y, valueText, 0, New PointF, GeometryDrawing.GetAngleStringFormat(180 + angle), CInt(-sign * arrowLength), 0)
                        End If
                    End If

                    If ModelAndAnalysis.Model.NodalLoad(i - 1).FY.GivenValue <> 0 Then
                        sign = Math.Sign(ModelAndAnalysis.Model.NodalLoad(i - 1).FY.GivenValue)
                        ' The Y arrow follows the X rules with angles 90 and 270, except that its
                        ' length is not raised to MinArrowLength, so a very small Y load gives a
                        ' very short arrow. Its label offset is sign * arrowLength vertically,
                        ' without the negation used for X, because screen y points down.
                        shiftY = offset * sign
                        arrowLength = maxLength * Math.Abs(ModelAndAnalysis.Model.NodalLoad(i - 1).FY.GivenValue) / maxForce
                        If sign > 0 Then
                            angle = 90
                        Else
                            angle = 270
                        End If
                        If SettingsAccess.GetSettings().DrawModel_LoadsShowNodal Then
                            GeometryDrawing.DrawArrow(g, view.Transform, loadPen, headPen, x, y - shiftY, CInt(-arrowLength), 0, angle, CInt(arrowLength), headLength, headWidth, True, headBrush, True)
                        End If
                        If SettingsAccess.GetSettings().DrawModel_LoadsShowNodalValues Then
                            valueText = MathUtils.FormatFixed(Math.Abs(ModelAndAnalysis.Model.NodalLoad(i - 1).FY.GivenValue), ModelAndAnalysis.Model.Decimals.Force)
                            If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                                valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
                            End If
                            GeometryDrawing.DrawRotatedLabel(g, view.Transform, valueFont, valueBrush, x, y - shiftY, valueText, 0, New PointF, GeometryDrawing.GetAngleStringFormat(180 + angle), 0, CInt(sign * arrowLength))
                        End If
                    End If

                Case True
                    ' Only loaded nodes are drawn. For FX 3 and FY 4 the magnitude is 5 at about
                    ' 53.1 degrees and the anchor moves back 0.6 and 0.8 times offset; with
                    ' maxLength 100 px and maxForce 10 the arrow is 50 px long and its label sits
                    ' 30 px left and 40 px vertically from the anchor.
                    If ModelAndAnalysis.Model.NodalLoad(i - 1).FX.GivenValue <> 0 OrElse ModelAndAnalysis.Model.NodalLoad(i - 1).FY.GivenValue <> 0 Then
                        resultant.Real = ModelAndAnalysis.Model.NodalLoad(i - 1).FX.GivenValue
                        resultant.Imaginary = ModelAndAnalysis.Model.NodalLoad(i - 1).FY.GivenValue
                        angle = MathUtils.ToDegrees(resultant.Argument())
                        resultShiftX = offset * Math.Cos(resultant.Argument())
                        resultShiftY = offset * Math.Sin(resultant.Argument())
                        magnitude = resultant.Modulus()
                        arrowLength = maxLength * magnitude / maxForce
                        If arrowLength < TrussSession.MinArrowLength Then
                            arrowLength = TrussSession.MinArrowLength
                        End If
                        If SettingsAccess.GetSettings().DrawModel_LoadsShowNodal Then
                            GeometryDrawing.DrawArrow(g, view.Transform, loadPen, headPen, x - resultShiftX, y - resultShiftY, CInt(-arrowLength), 0, angle, CInt(arrowLength), headLength, headWidth, True, headBrush, True)
                        End If
                        If SettingsAccess.GetSettings().DrawModel_LoadsShowNodalValues Then
                            valueText = MathUtils.FormatFixed(magnitude, ModelAndAnalysis.Model.Decimals.Force)
                            If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                                valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
                            End If
                            GeometryDrawing.DrawRotatedLabel(g, view.Transform, valueFont, valueBrush, x - resultShiftX, y - resultShiftY, valueText, 0, New PointF, GeometryDrawing.GetAngleStringFormat(180 + angle), CInt(-arrowLength * resultant.Real / magnitude), CInt(arrowLength * resultant.Imaginary / magnitude))
                        End If
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Draws each element's distributed load as a band: a translucent strip beside the element,
    ''' parallel arrows across it and an optional value. X and Y components are separate bands built
    ''' in pixels from the projected end nodes, and every band height is relative to the largest
    ''' component found on any element.
    ''' </summary>
    Public Sub DrawElementalLoads(g As Graphics, view As TrussSession.AnalysisInput)
        Dim c As Long
        Dim x1, y1 As Double
        Dim loadPen As Pen
        Dim x2, y2, headLength As Double
        Dim shiftX, shiftY, segments As Integer
        Dim headHalfWidth As Double
        Dim i As Long
        Dim loadX, loadY, startOffset As Double
        Dim valueText As String
        Dim arrowLength As Single
        Dim maxLoad, stepX, stepY As Double
        Dim textBrush As SolidBrush
        Dim endOffset, maxHeight, startOffsetY As Double
        Dim horizontalFormat, verticalFormat As StringFormat
        Dim endOffsetY As Double
        Dim xPath, yPath As GraphicsPath
        Dim height As Integer = CInt(g.VisibleClipBounds.Height)

        textBrush = New SolidBrush(SettingsAccess.GetSettings().ColorsModel_ElementalLoads)
        Dim fillBrush As New SolidBrush(SettingsAccess.GetSettings().ColorsModel_ElementalLoads)
        fillBrush.Color = Color.FromArgb(50, textBrush.Color.R, textBrush.Color.G, textBrush.Color.B)
        loadPen = New Pen(SettingsAccess.GetSettings().ColorsModel_ElementalLoads)
        Dim currentMax As Double
        Dim valueFont As New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_ElementalLoads))
        horizontalFormat = New StringFormat
        horizontalFormat.LineAlignment = StringAlignment.Center
        verticalFormat = New StringFormat With {.Alignment = StringAlignment.Center}
        Dim offsetPixels As Integer = CInt(GeometryDrawing.ToDeviceLength(TrussSession.LoadOffsetRatio * view.Scales.SymbolSize, view.Transform))
        ' The tallest band is 0.4 of SymbolSize in pixels; the band's arrowheads are 0.08 long and
        ' 0.022 half-wide in the same measure.
        maxHeight = GeometryDrawing.ToDeviceLength(0.4 * view.Scales.SymbolSize, view.Transform)
        headLength = GeometryDrawing.ToDeviceLength(0.08 * view.Scales.SymbolSize, view.Transform)
        headHalfWidth = GeometryDrawing.ToDeviceLength(0.022 * view.Scales.SymbolSize, view.Transform)
        maxLoad = 0
        Dim xPoints(), yPoints() As PointF
        Dim startTipX, endTipX, startTipY, endTipY As Double

        ' First pass: maxLoad is the largest absolute X or Y component over all elements, so every
        ' band shares one height scale. It is used only for elements with a non-zero component, so
        ' it is never zero where it divides.
        For c = 1 To ModelAndAnalysis.Model.NumELEMENTS
            currentMax = Math.Max(Math.Abs(ModelAndAnalysis.Model.ElementalLoad(c - 1).ForceX.GivenValue), Math.Abs(ModelAndAnalysis.Model.ElementalLoad(c - 1).ForceY.GivenValue))
            If currentMax > maxLoad Then
                maxLoad = currentMax
            End If
        Next

        For i = 1 To ModelAndAnalysis.Model.NumELEMENTS
            If ModelAndAnalysis.Model.ElementalLoad(i - 1).ForceX.GivenValue <> 0 OrElse ModelAndAnalysis.Model.ElementalLoad(i - 1).ForceY.GivenValue <> 0 Then
                x1 = GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(ModelAndAnalysis.Model.Element(i - 1).NodeI - 1).X.GivenValue, view.Transform)
                y1 = GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(ModelAndAnalysis.Model.Element(i - 1).NodeI - 1).Y.GivenValue, view.Transform, height)
                x2 = GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(ModelAndAnalysis.Model.Element(i - 1).NodeJ - 1).X.GivenValue, view.Transform)
                y2 = GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(ModelAndAnalysis.Model.Element(i - 1).NodeJ - 1).Y.GivenValue, view.Transform, height)
                loadX = ModelAndAnalysis.Model.ElementalLoad(i - 1).ForceX.GivenValue
                loadY = ModelAndAnalysis.Model.ElementalLoad(i - 1).ForceY.GivenValue
                ' One arrow bay per 30 px of projected length, held to 1 through 5. A 200 px
                ' element gives 6, cut to 5; a 50 px element gives 1, and then only the two end
                ' arrows are drawn.
                segments = CInt(Int(Math.Sqrt((x1 - x2) ^ 2 + (y1 - y2) ^ 2) / 30))
                If segments < 1 Then
                    segments = 1
                End If
                If segments > 5 Then
                    segments = 5
                End If
                stepX = (x2 - x1) / segments
                stepY = (y2 - y1) / segments

                If loadX <> 0 Then
                    ' Start and end heights are equal, so the band has the same width at both
                    ' ends. The minus sign puts it on the side the load comes from: with maxLoad
                    ' 10, maxHeight 80 px and loadX 5, the strip reaches 40 px left of the
                    ' element.
                    startOffset = -loadX / maxLoad * maxHeight
                    endOffset = -loadX / maxLoad * maxHeight
                    startTipX = x1 + startOffset
                    endTipX = x2 + endOffset
                    ' shiftX moves the whole X band offsetPixels further against the load's
                    ' direction, so it stands off the element line the way nodal load arrows stand
                    ' off their nodes.
                    shiftX = offsetPixels * Math.Sign(loadX)

                    If SettingsAccess.GetSettings().DrawModel_LoadsShowElementalValues Then
                        valueText = MathUtils.FormatFixed(Math.Abs(loadX), ModelAndAnalysis.Model.Decimals.DistributedLoad)
                        If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                            valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.DistributedLoad)
                        End If
                        ' For a positive load, far alignment ends the text at the middle of the
                        ' band's outer edge, so it sits outside the band; a negative load uses
                        ' near alignment for the mirrored case.
                        If loadX > 0 Then
                            horizontalFormat.Alignment = StringAlignment.Far
                        Else
                            horizontalFormat.Alignment = StringAlignment.Near
                        End If
                        GeometryDrawing.DrawRotatedTextDirect(g, valueFont, textBrush, (x1 + x2 + startOffset + endOffset) / 2 - shiftX, (y1 + y2) / 2, valueText, 0, New PointF, horizontalFormat, 0, 0)
                    End If

                    If SettingsAccess.GetSettings().DrawModel_LoadsShowElemental Then
                        ' The four points run element end I, its band tip, the band tip at J,
                        ' element end J, all shifted. FillPath closes the shape, DrawLines
                        ' outlines three sides, and DrawPixelLine adds the side along the element.
                        xPoints = New PointF() {New PointF(CSng(x1 - shiftX), CSng(y1)), New PointF(CSng(startTipX - shiftX), CSng(y1)), New PointF(CSng(endTipX - shiftX), CSng(y2)), New PointF(CSng(x2 - shiftX), CSng(y2))}
                        xPath = New GraphicsPath(FillMode.Alternate)
                        xPath.AddLines(xPoints)
                        xPath.CloseFigure()
                        g.FillPath(fillBrush, xPath)
                        g.DrawLines(loadPen, xPoints)
                        GeometryDrawing.DrawPixelLine(g, loadPen, CInt(x1 - shiftX), CInt(y1), CInt(x2 - shiftX), CInt(y2))
                        ' At each element end two arms run back from the line against the load,
                        ' headLength along x and headHalfWidth across, so each head points in the
                        ' load's direction at the element side of the band.
                        GeometryDrawing.DrawPixelSizedLine(g, loadPen, CInt(x1 - shiftX), CInt(y1), CInt(-headLength * Math.Sign(loadX)), CInt(headHalfWidth))
                        GeometryDrawing.DrawPixelSizedLine(g, loadPen, CInt(x1 - shiftX), CInt(y1), CInt(-headLength * Math.Sign(loadX)), CInt(-headHalfWidth))
                        GeometryDrawing.DrawPixelSizedLine(g, loadPen, CInt(x2 - shiftX), CInt(y2), CInt(-headLength * Math.Sign(loadX)), CInt(headHalfWidth))
                        GeometryDrawing.DrawPixelSizedLine(g, loadPen, CInt(x2 - shiftX), CInt(y2), CInt(-headLength * Math.Sign(loadX)), CInt(-headHalfWidth))
                        ' Inner arrows stand at each bay boundary. The head is skipped when the
                        ' shaft is not longer than the head, so very low bands show bare shafts.
                        For c = 1 To segments - 1
                            arrowLength = CSng(startOffset + (endOffset - startOffset) * c / segments)
                            GeometryDrawing.DrawPixelSizedLine(g, loadPen, CInt(x1 + c * stepX - shiftX), CInt(y1 + c * stepY), CInt(arrowLength), 0)
                            If Math.Abs(arrowLength) > headLength Then
                                GeometryDrawing.DrawPixelSizedLine(g, loadPen, CInt(x1 + c * stepX - shiftX), CInt(y1 + c * stepY), CInt(headLength * Math.Sign(startOffset + (endOffset - startOffset) * c / segments)), CInt(headHalfWidth))
                                GeometryDrawing.DrawPixelSizedLine(g, loadPen, CInt(x1 + c * stepX - shiftX), CInt(y1 + c * stepY), CInt(headLength * Math.Sign(startOffset + (endOffset - startOffset) * c / segments)), CInt(-headHalfWidth))
                            End If
                        Next
                    End If
                End If

                If loadY <> 0 Then
                    ' The Y band follows the same rules without negating the sign, because a
                    ' positive device offset lies below the element: an upward load draws its band
                    ' and arrow tails below the element, and shiftY pushes it further down.
                    startOffsetY = loadY / maxLoad * maxHeight
                    endOffsetY = loadY / maxLoad * maxHeight
                    startTipY = y1 + startOffsetY
                    endTipY = y2 + endOffsetY
                    shiftY = offsetPixels * Math.Sign(loadY)

                    If SettingsAccess.GetSettings().DrawModel_LoadsShowElementalValues Then
                        valueText = MathUtils.FormatFixed(Math.Abs(loadY), ModelAndAnalysis.Model.Decimals.DistributedLoad)
                        If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                            valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.DistributedLoad)
                        End If
                        ' A positive Y load puts the top of the value text on the band's lower
                        ' edge, below the band; a negative load puts the bottom of the text on the
                        ' upper edge.
                        If loadY > 0 Then
                            verticalFormat.LineAlignment = StringAlignment.Near
                        Else
                            verticalFormat.LineAlignment = StringAlignment.Far
                        End If
                        GeometryDrawing.DrawRotatedTextDirect(g, valueFont, textBrush, (x1 + x2) / 2, (y1 + startOffsetY + y2 + endOffsetY) / 2 + shiftY, valueText, 0, New PointF, verticalFormat, 0, 0)
                    End If

                    If SettingsAccess.GetSettings().DrawModel_LoadsShowElemental Then
                        yPoints = New PointF() {New PointF(CSng(x1), CSng(y1 + shiftY)), New PointF(CSng(x1), CSng(startTipY + shiftY)), New PointF(CSng(x2), CSng(endTipY + shiftY)), New PointF(CSng(x2), CSng(y2 + shiftY))}
                        yPath = New GraphicsPath(FillMode.Alternate)
                        yPath.AddLines(yPoints)
                        yPath.CloseFigure()
                        g.FillPath(fillBrush, yPath)
                        g.DrawLines(loadPen, yPoints)
                        GeometryDrawing.DrawPixelLine(g, loadPen, CInt(x1), CInt(y1 + shiftY), CInt(x2), CInt(y2 + shiftY))
                        GeometryDrawing.DrawPixelSizedLine(g, loadPen, CInt(x1), CInt(y1 + shiftY), CInt(headHalfWidth), CInt(headLength * Math.Sign(loadY)))
                        GeometryDrawing.DrawPixelSizedLine(g, loadPen, CInt(x1), CInt(y1 + shiftY), CInt(-headHalfWidth), CInt(headLength * Math.Sign(loadY)))
                        GeometryDrawing.DrawPixelSizedLine(g, loadPen, CInt(x2), CInt(y2 + shiftY), CInt(headHalfWidth), CInt(headLength * Math.Sign(loadY)))
                        GeometryDrawing.DrawPixelSizedLine(g, loadPen, CInt(x2), CInt(y2 + shiftY), CInt(-headHalfWidth), CInt(headLength * Math.Sign(loadY)))
                        For c = 1 To segments - 1
                            arrowLength = CSng(startOffsetY + (endOffsetY - startOffsetY) * c / segments)
                            GeometryDrawing.DrawPixelSizedLine(g, loadPen, CInt(x1 + c * stepX), CInt(y1 + c * stepY + shiftY), 0, CInt(arrowLength))
                            If Math.Abs(arrowLength) > headLength Then
                                GeometryDrawing.DrawPixelSizedLine(g, loadPen, CInt(x1 + c * stepX), CInt(y1 + c * stepY + shiftY), CInt(headHalfWidth), CInt(headLength * Math.Sign(arrowLength)))
                                GeometryDrawing.DrawPixelSizedLine(g, loadPen, CInt(x1 + c * stepX), CInt(y1 + c * stepY + shiftY), CInt(-headHalfWidth), CInt(headLength * Math.Sign(arrowLength)))
                            End If
                        Next
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws every element between its nodes' displaced positions: each node's displacement
    ''' (results column 0 for x, 1 for y) is converted to display units, multiplied by
    ''' DisplacementScale and added to its coordinates. Elements sharing a node read the same row,
    ''' so the shape stays joined; a node at (4, 0) with displacement (0, -0.01) and scale 100 is
    ''' drawn at (4, -1).
    ''' </summary>
    Public Sub DrawDeformedShape(g As Graphics, view As TrussSession.AnalysisInput)
        Dim i As Integer
        Dim nodeI, nodeJ As Long
        Dim deformedPen As New Pen(SettingsAccess.GetSettings().ColorsD_DeformedModel) With {.Width = 3}
        Dim pointI, pointJ, deformedI, deformedJ As MathGeometry.TwoDPoint
        Dim elementCount As Integer
        Dim dispXI, dispYI, dispXJ, dispYJ As Double

        elementCount = CInt(ModelAndAnalysis.Model.NumELEMENTS)
        For i = 1 To elementCount
            nodeI = ModelAndAnalysis.Model.Element(i - 1).NodeI
            nodeJ = ModelAndAnalysis.Model.Element(i - 1).NodeJ
            pointI.X = ModelAndAnalysis.Model.Node(nodeI - 1).X.GivenValue
            pointI.Y = ModelAndAnalysis.Model.Node(nodeI - 1).Y.GivenValue
            pointJ.X = ModelAndAnalysis.Model.Node(nodeJ - 1).X.GivenValue
            pointJ.Y = ModelAndAnalysis.Model.Node(nodeJ - 1).Y.GivenValue
            dispXI = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(nodeI - 1, 0), ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.Model.Units)
            dispYI = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(nodeI - 1, 1), ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.Model.Units)
            dispXJ = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(nodeJ - 1, 0), ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.Model.Units)
            dispYJ = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(nodeJ - 1, 1), ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.Model.Units)
            deformedI.X = pointI.X + dispXI * view.Scales.DisplacementScale
            deformedI.Y = pointI.Y + dispYI * view.Scales.DisplacementScale
            deformedJ.X = pointJ.X + dispXJ * view.Scales.DisplacementScale
            deformedJ.Y = pointJ.Y + dispYJ * view.Scales.DisplacementScale
            GeometryDrawing.DrawWorldLine(g, view.Transform, deformedPen, deformedI.X, deformedI.Y, deformedJ.X, deformedJ.Y)
        Next
    End Sub

    ''' <summary>
    ''' Draws the reaction in each restrained or spring-supported direction as an arrow with an
    ''' optional value, then prints the global equilibrium sums near the top-left corner. Arrows are
    ''' scaled against MaxForceMagnitude(True), the same reference DrawNodalLoads uses in reaction
    ''' mode, so loads and reactions shown together compare by length.
    ''' </summary>
    Public Sub DrawSupportReactions(g As Graphics, view As TrussSession.AnalysisInput)
        Dim valueText As String
        Dim arrowLength As Double
        Dim i As Integer
        Dim angle As Double
        Dim sign As Integer
        Dim reactionX, reactionY, x, y As Double
        Dim forceUnit As String
        Dim maxReaction As Double
        Dim momentUnit As String
        Dim sumX, sumY, sumM As Double

        Dim endCapPen As New Pen(SettingsAccess.GetSettings().ColorsF_SupportReactions)
        endCapPen.Width = 3.5F
        Dim reactionFont As New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_FSupportReactions), FontStyle.Regular)
        Dim equilibriumFont As New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_FEquilibriumCalculations), FontStyle.Regular)
        Dim reactionBrush As New SolidBrush(SettingsAccess.GetSettings().ColorsF_SupportReactions)
        Dim equilibriumBrush As New SolidBrush(SettingsAccess.GetSettings().ColorsF_EquilibriumCalculations)
        Dim centerFormat As New StringFormat
        Dim leftFormat As New StringFormat
        centerFormat.LineAlignment = StringAlignment.Near
        centerFormat.Alignment = StringAlignment.Center
        leftFormat.LineAlignment = StringAlignment.Center
        leftFormat.Alignment = StringAlignment.Near
        Dim maxLength As Integer = CInt(GeometryDrawing.ToDeviceLength(0.5 * view.Scales.SymbolSize, view.Transform))
        Dim headLength As Integer = CInt(GeometryDrawing.ToDeviceLength(0.1 * view.Scales.SymbolSize, view.Transform))
        Dim headWidth As Integer = CInt(GeometryDrawing.ToDeviceLength(0.06 * view.Scales.SymbolSize, view.Transform))
        Dim arrowPen As New Pen(SettingsAccess.GetSettings().ColorsF_SupportReactions)
        arrowPen.Width = 3.5F
        Dim headPen As New Pen(SettingsAccess.GetSettings().ColorsF_SupportReactions)
        headPen.Width = arrowPen.Width / 2
        Dim headBrush As New SolidBrush(SettingsAccess.GetSettings().ColorsF_SupportReactions)
        headBrush.Color = Color.FromArgb(160, headBrush.Color.R, headBrush.Color.G, headBrush.Color.B)
        maxReaction = ModelAndAnalysis.Model.MaxForceMagnitude(True)
        endCapPen.EndCap = LineCap.Round
        valueText = String.Empty

        For i = 1 To CInt(ModelAndAnalysis.Model.NodeCount())
            x = ModelAndAnalysis.Model.Node(i - 1).X.GivenValue
            y = ModelAndAnalysis.Model.Node(i - 1).Y.GivenValue

            ' A direction has a reaction when it is restrained or carries a spring; the value is
            ' column 0 for x or 1 for y of this node's row in the reaction results, converted to
            ' display units.
            If ModelAndAnalysis.Model.Constraint(i - 1).DXCon OrElse ModelAndAnalysis.Model.Spring(i - 1).KXStif.GivenValue <> 0 Then
                reactionX = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 0), ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)
                ' Values of size 1e-10 or less count as zero and draw nothing, so tiny round-off
                ' residues do not produce arrows.
                If reactionX <> 0 AndAlso Math.Abs(reactionX) > 0.0000000001 Then
                    sign = Math.Sign(reactionX)
                    If sign > 0 Then
                        angle = 0
                    Else
                        angle = 180
                    End If
                    arrowLength = maxLength * Math.Abs(reactionX) / maxReaction
                    If arrowLength < TrussSession.MinArrowLength Then
                        arrowLength = TrussSession.MinArrowLength
                    End If
                    ' Reaction arrows and values obey the same two nodal-load settings that
                    ' control DrawNodalLoads, not settings of their own.
                    If SettingsAccess.GetSettings().DrawModel_LoadsShowNodal Then
                        ' The arrow offset is 18 px more than its length, so a reaction stands 18
                        ' px further from its node than a load of the same size would; the value
                        ' label uses the same total, so a 40 px reaction in +x has its label 58 px
                        ' from the node against its direction.
                        GeometryDrawing.DrawArrow(g, view.Transform, arrowPen, headPen, x, y, CInt(-arrowLength - 18), 0, angle, CInt(arrowLength), headLength, headWidth, True, headBrush, True)
                    End If
                    If SettingsAccess.GetSettings().DrawModel_LoadsShowNodalValues Then
                        valueText = MathUtils.FormatFixed(Math.Abs(reactionX), ModelAndAnalysis.Model.Decimals.Force)
                        If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                            valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
                        End If
                        GeometryDrawing.DrawRotatedLabel(g, view.Transform, reactionFont, reactionBrush, x, y, valueText, 0, New PointF, GeometryDrawing.GetAngleStringFormat(180 + angle), CInt(-sign * (arrowLength + 18)), 0)
                    End If
                End If
            End If

            If ModelAndAnalysis.Model.Constraint(i - 1).DYCon OrElse ModelAndAnalysis.Model.Spring(i - 1).KYStif.GivenValue <> 0 Then
                reactionY = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 1), ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)
                If reactionY <> 0 AndAlso Math.Abs(reactionY) > 0.0000000001 Then
                    sign = Math.Sign(reactionY)
                    If sign > 0 Then
                        angle = 90
                    Else
                        angle = 270
                    End If
                    arrowLength = maxLength * Math.Abs(reactionY) / maxReaction
                    If arrowLength < TrussSession.MinArrowLength Then
                        arrowLength = TrussSession.MinArrowLength
                    End If
                    If SettingsAccess.GetSettings().DrawModel_LoadsShowNodal Then
                        GeometryDrawing.DrawArrow(g, view.Transform, arrowPen, headPen, x, y, CInt(-arrowLength - 18), 0, angle, CInt(arrowLength), headLength, headWidth, True, headBrush, True)
                    End If
                    If SettingsAccess.GetSettings().DrawModel_LoadsShowNodalValues Then
                        valueText = MathUtils.FormatFixed(Math.Abs(reactionY), ModelAndAnalysis.Model.Decimals.Force)
                        If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                            valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
                        End If
                        GeometryDrawing.DrawRotatedLabel(g, view.Transform, reactionFont, reactionBrush, x, y, valueText, 0, New PointF, GeometryDrawing.GetAngleStringFormat(180 + angle), 0, CInt(sign * (arrowLength + 18)))
                    End If
                End If
            End If
        Next

        ' GlobalResultantsRaw supplies the raw sums as x force, y force and moment; each is
        ' converted with its own quantity kind before printing.
        Dim sums() As Double = ModelAndAnalysis.Model.GlobalResultantsRaw()
        sumX = UnitConversionTables.ConvertToDisplayUnits(sums(0), ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)
        sumY = UnitConversionTables.ConvertToDisplayUnits(sums(1), ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)
        sumM = UnitConversionTables.ConvertToDisplayUnits(sums(2), ModelAndAnalysis.QuantityKind.Moment, ModelAndAnalysis.Model.Units)

        If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
            forceUnit = TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
        Else
            forceUnit = String.Empty
        End If
        ' The summary is a decoded heading followed by three lines, each a decoded prefix, the
        ' value with the force or moment decimals, the optional unit and the decoded separator,
        ' drawn at the fixed pixel point (20, 70).
        valueText = TextDecoder.DecodeString(-1800164405)
        valueText = valueText & TextDecoder.DecodeString(-1800164393) & MathUtils.FormatFixed(sumX, ModelAndAnalysis.Model.Decimals.Force) & forceUnit & TextDecoder.DecodeString(-1800238318)
        valueText = valueText & TextDecoder.DecodeString(-1800164378) & MathUtils.FormatFixed(sumY, ModelAndAnalysis.Model.Decimals.Force) & forceUnit & TextDecoder.DecodeString(-1800238318)
        If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
            momentUnit = TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Moment)
        Else
            momentUnit = String.Empty
        End If
        valueText = valueText & TextDecoder.DecodeString(-1800164363) & MathUtils.FormatFixed(sumM, ModelAndAnalysis.Model.Decimals.Moment) & momentUnit & TextDecoder.DecodeString(-1800238318)
        GeometryDrawing.DrawRotatedTextDirect(g, equilibriumFont, equilibriumBrush, 20, 70, valueText, 0, New PointF, GeometryDrawing.GetAngleStringFormat(-45), 0, 0)
    End Sub

    ''' <summary>
    ''' Draws the axial diagram chosen by diagramType (1 force, 2 stress, 3 strain) as a filled
    ''' strip along each member, its height the member's value times the zoom and the diagram's
    ''' scale, in tension colours when the value is zero or more and compression colours otherwise.
    ''' End values, a middle value on long members and dashed ordinates at every second division are
    ''' drawn along the member.
    ''' </summary>
    Public Sub DrawForceDiagram(g As Graphics, view As TrussSession.AnalysisInput, diagramType As Integer)
        Dim value As Double
        Dim scale As Double
        Dim pointI, pointJ As PointF
        Dim d, segments As Integer
        Dim f As Long
        Dim valueText As String
        Dim points() As PointF
        Dim labelFormat As StringFormat
        Dim tensionBrush, compressionBrush As SolidBrush
        Dim x1, y1 As Object
        Dim current As Double
        Dim x2, y2 As Object
        Dim angle As Single
        Dim angleDeg As Double
        Dim diagramPath As GraphicsPath
        Dim fiberSign, forceJ As Double
        Dim labelPoint As PointF
        Dim height As Integer = CInt(g.VisibleClipBounds.Height)

        tensionBrush = New SolidBrush(SettingsAccess.GetSettings().Colors_Tension)
        compressionBrush = New SolidBrush(SettingsAccess.GetSettings().Colors_Compression)
        Dim tensionFill As New SolidBrush(SettingsAccess.GetSettings().Colors_Tension)
        ' Fill alpha is 2.55 times the opacity left after the transparency percentage, so a
        ' setting of 0 gives 255, 60 gives 102 and 100 gives 0.
        tensionFill.Color = Color.FromArgb(CInt(2.55 * CDbl(100 - SettingsAccess.GetSettings().ColorsDiagrams_FillTransparency)), tensionBrush.Color.R, tensionBrush.Color.G, tensionBrush.Color.B)
        Dim compressionFill As New SolidBrush(SettingsAccess.GetSettings().Colors_Compression)
        compressionFill.Color = Color.FromArgb(CInt(2.55 * CDbl(100 - SettingsAccess.GetSettings().ColorsDiagrams_FillTransparency)), compressionBrush.Color.R, compressionBrush.Color.G, compressionBrush.Color.B)
        Dim nodeI, nodeJ As Long
        Dim nodalFont, intermediateFont As Font
        Dim segmentLength As Single
        Dim tensionDashPen As New Pen(SettingsAccess.GetSettings().Colors_Tension) With {.DashStyle = DashStyle.Custom, .DashPattern = New Single() {3, 6}}
        Dim tensionPen As New Pen(SettingsAccess.GetSettings().Colors_Tension) With {.Width = 1.6F}
        Dim compressionDashPen As New Pen(SettingsAccess.GetSettings().Colors_Compression) With {.DashStyle = DashStyle.Custom, .DashPattern = New Single() {3, 6}}
        Dim compressionPen As New Pen(SettingsAccess.GetSettings().Colors_Compression) With {.Width = 1.6F}
        nodalFont = New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_DiagramsNodalValues))
        intermediateFont = New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_DiagramsIntermediateValues))
        labelFormat = New StringFormat

        ' fiberSign chooses which side of the member positive values are drawn on; it enters every
        ' ordinate and label alignment below.
        If SettingsAccess.GetSettings().DrawDiagrams_ALLPositiveDirectionBottomFiber Then
            fiberSign = 1
        Else
            fiberSign = -1
        End If

        Dim area, elasticity As Double
        Dim stepX, stepY As Single
        Dim axialForce, stress, strain As Double

        For f = 1 To ModelAndAnalysis.Model.NumELEMENTS
            nodeI = ModelAndAnalysis.Model.Element(f - 1).NodeI
            nodeJ = ModelAndAnalysis.Model.Element(f - 1).NodeJ
            pointI.X = CSng(ModelAndAnalysis.Model.Node(nodeI - 1).X.GivenValue)
            pointI.Y = CSng(ModelAndAnalysis.Model.Node(nodeI - 1).Y.GivenValue)
            pointJ.X = CSng(ModelAndAnalysis.Model.Node(nodeJ - 1).X.GivenValue)
            pointJ.Y = CSng(ModelAndAnalysis.Model.Node(nodeJ - 1).Y.GivenValue)
            ModelAndAnalysis.Model.ElementAngleInUnits(f)
            ModelAndAnalysis.Model.ElementLength(f)
            ' Modulus and area are converted with ConvertTo into the model's unit set before
            ' stress and strain are formed from them.
            elasticity = ModelAndAnalysis.Model.Material(ModelAndAnalysis.Model.Element(f - 1).Material - 1).ElasticModulus2.ConvertTo(ModelAndAnalysis.QuantityKind.ElasticModulus, ModelAndAnalysis.Model.Units)
            area = ModelAndAnalysis.Model.Section(ModelAndAnalysis.Model.Element(f - 1).Section - 1).Area.ConvertTo(ModelAndAnalysis.QuantityKind.Area, ModelAndAnalysis.Model.Units)
            Dim offsetTop, rotatedTop, rotatedBottom, offset As PointF
            Dim memberVector As New ComplexMath.Complex(pointJ.X - pointI.X, pointJ.Y - pointI.Y)
            angle = CSng(memberVector.Argument())
            Dim forceI As Double = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(f - 1, 0)
            forceJ = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(f - 1, 1)
            ' A member whose two end forces are not equal and opposite (beyond round-off) has no
            ' single axial value, so it is skipped and the later members are still drawn.
            If Math.Abs(forceI + forceJ) > 0.000001 * (Math.Abs(forceI) + Math.Abs(forceJ)) Then
                Continue For
            End If

            axialForce = UnitConversionTables.ConvertToDisplayUnits(forceJ, ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)
            ' Stress is the end force over the area and strain that stress over the modulus, both
            ' formed before conversion and then converted with their own quantity kinds.
            Dim stressBase As Double = forceJ / area
            stress = UnitConversionTables.ConvertToDisplayUnits(stressBase, ModelAndAnalysis.QuantityKind.Stress, ModelAndAnalysis.Model.Units)
            strain = UnitConversionTables.ConvertToDisplayUnits(stressBase / elasticity, ModelAndAnalysis.QuantityKind.Strain, ModelAndAnalysis.Model.Units)

            ' A diagramType other than 1, 2 or 3 would leave value and scale holding earlier
            ' contents; DrawView passes only these three.
            Select Case diagramType
                Case 1
                    value = axialForce
                Case 2
                    value = stress
                Case 3
                    value = strain
            End Select

            ' From here the strip is built in device pixels from the projected end nodes.
            x1 = GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(ModelAndAnalysis.Model.Element(f - 1).NodeI - 1).X.GivenValue, view.Transform)
            y1 = GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(ModelAndAnalysis.Model.Element(f - 1).NodeI - 1).Y.GivenValue, view.Transform, height)
            x2 = GeometryDrawing.ToDeviceLong(ModelAndAnalysis.Model.Node(ModelAndAnalysis.Model.Element(f - 1).NodeJ - 1).X.GivenValue, view.Transform)
            y2 = GeometryDrawing.ToDeviceYLong(ModelAndAnalysis.Model.Node(ModelAndAnalysis.Model.Element(f - 1).NodeJ - 1).Y.GivenValue, view.Transform, height)
            ' One division per 12 px of member length, passed through MathUtils.RoundToMultiple
            ' with 4 and held to 4 through 16. A 30 px member gives 2 and ends with 4 divisions;
            ' the count decides where dashed ordinates and middle labels can fall.
            segmentLength = CSng(Math.Sqrt(CDbl((x1 - x2) ^ 2 + (y1 - y2) ^ 2)))
            segments = CInt(Int(segmentLength / 12))
            segments = CInt(MathUtils.RoundToMultiple(segments, 4))
            If segments < 4 Then
                segments = 4
            End If
            If segments > 16 Then
                segments = 16
            End If
            stepX = CSng((x2 - x1) / segments)
            stepY = CSng((y2 - y1) / segments)

            Select Case diagramType
                Case 1
                    ' scale is pixels per unit of the plotted value: the view zoom times the
                    ' diagram's own scale, which ComputeZoomedView fits and ClampViewScales caps
                    ' so the largest value spans at most 10000 px.
                    scale = view.Transform.Scale * view.Scales.ForceScale
                Case 2
                    scale = view.Transform.Scale * view.Scales.StressScale
                Case 3
                    scale = view.Transform.Scale * view.Scales.StrainScale
            End Select

            offsetTop = New PointF(0, CSng(scale * -value))
            Dim offsetBottom As New PointF(0, CSng(scale * value))
            rotatedTop = CType(MathGeometry.Rotate(CType(offsetTop, MathGeometry.TwoDPoint), -angle), PointF)
            rotatedBottom = CType(MathGeometry.Rotate(CType(offsetBottom, MathGeometry.TwoDPoint), -angle), PointF)

            points = New PointF(segments + 2) {}
            points(0).X = CSng(x1)
            points(0).Y = CSng(y1)
            points(segments + 2).X = CSng(x2)
            points(segments + 2).Y = CSng(y2)
            labelFormat.Alignment = StringAlignment.Center
            ' angleDeg rotates every label of this member so the text runs along it.
            angleDeg = MathUtils.ToDegrees(angle)

            For d = 0 To segments
                Dim basePoint As New PointF(CSng(x1 + d * stepX), CSng(y1 + d * stepY))
                current = -value
                ' With current set to -value, the offset before rotation is (0, scale * value *
                ' fiberSign) in pixels, then turned by -angle to follow the member on the y-down
                ' screen. For a horizontal member with fiberSign 1, value 10 and 2 px per unit,
                ' every ordinate lies 20 px below the member.
                offset = CType(MathGeometry.Rotate(CType(New PointF(0, CSng(-scale * current * fiberSign)), MathGeometry.TwoDPoint), -angle), PointF)
                points(d + 1).X = basePoint.X + offset.X
                points(d + 1).Y = basePoint.Y + offset.Y
                valueText = String.Empty

                Select Case diagramType
                    Case 1
                        valueText = MathUtils.FormatFixed(-current, ModelAndAnalysis.Model.Decimals.Force)
                        If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                            valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
                        End If
                    Case 2
                        valueText = MathUtils.FormatFixed(-current, ModelAndAnalysis.Model.Decimals.Stress)
                        If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                            valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Stress)
                        End If
                    Case 3
                        valueText = MathUtils.FormatFixed(-current, ModelAndAnalysis.Model.Decimals.Strain)
                        If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                            valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Strain)
                        End If
                End Select

                labelPoint = New PointF(basePoint.X + offset.X, basePoint.Y + offset.Y)
                ' Labels go outside the strip: when value * fiberSign is zero or less the ordinate
                ' points up in the unrotated frame and the text's bottom edge sits on its end;
                ' otherwise the text's top edge does.
                If current * fiberSign >= 0 Then
                    labelFormat.LineAlignment = StringAlignment.Far
                Else
                    labelFormat.LineAlignment = StringAlignment.Near
                End If

                If value >= 0 Then
                    ' End values are drawn only at the first and last division, in the tension or
                    ' compression colour that matches the sign of value.
                    If (d = 0 OrElse d = segments) AndAlso SettingsAccess.GetSettings().DrawDiagrams_ShowNodalValues Then
                        GeometryDrawing.DrawRotatedTextDirect(g, nodalFont, tensionBrush, labelPoint.X, labelPoint.Y, valueText, CSng(angleDeg), labelPoint, labelFormat, 0, 0)
                    End If
                ElseIf d = 0 OrElse d = segments Then
                    If SettingsAccess.GetSettings().DrawDiagrams_ShowNodalValues Then
                        GeometryDrawing.DrawRotatedTextDirect(g, nodalFont, compressionBrush, labelPoint.X, labelPoint.Y, valueText, CSng(angleDeg), labelPoint, labelFormat, 0, 0)
                    End If
                End If

                If value >= 0 Then
                    ' Dashed ordinates from the member to the outer edge appear at every even
                    ' division, so 16 divisions give 9 dashes including both ends.
                    If d Mod 2 = 0 AndAlso SettingsAccess.GetSettings().DrawDiagrams_ShowIntermediateLines Then
                        GeometryDrawing.DrawPixelSizedLine(g, tensionDashPen, CInt(basePoint.X), CInt(basePoint.Y), CInt(offset.X), CInt(offset.Y))
                    End If
                ElseIf d Mod 2 = 0 AndAlso SettingsAccess.GetSettings().DrawDiagrams_ShowIntermediateLines Then
                    GeometryDrawing.DrawPixelSizedLine(g, compressionDashPen, CInt(basePoint.X), CInt(basePoint.Y), CInt(offset.X), CInt(offset.Y))
                End If

                If value >= 0 Then
                    ' A middle value is printed only at division 8, and only when there are more
                    ' than 8 divisions, so members with 8 or fewer show end values alone.
                    If d Mod 8 = 0 AndAlso d <> 0 AndAlso d <> segments AndAlso SettingsAccess.GetSettings().DrawDiagrams_ShowIntermediateValues Then
                        GeometryDrawing.DrawRotatedTextDirect(g, intermediateFont, tensionBrush, labelPoint.X, labelPoint.Y, valueText, CSng(angleDeg), labelPoint, labelFormat, 0, 0)
                    End If
                ElseIf d Mod 8 = 0 AndAlso d <> 0 AndAlso d <> segments AndAlso SettingsAccess.GetSettings().DrawDiagrams_ShowIntermediateValues Then
                    GeometryDrawing.DrawRotatedTextDirect(g, intermediateFont, compressionBrush, labelPoint.X, labelPoint.Y, valueText, CSng(angleDeg), labelPoint, labelFormat, 0, 0)
                End If
            Next

            diagramPath = New GraphicsPath(FillMode.Alternate)
            diagramPath.AddLines(points)
            diagramPath.CloseFigure()
            If value >= 0 Then
                g.DrawLines(tensionPen, points)
            Else
                g.DrawLines(compressionPen, points)
            End If
            If SettingsAccess.GetSettings().DrawDiagrams_ShowFill Then
                If value >= 0 Then
                    g.FillPath(tensionFill, diagramPath)
                Else
                    g.FillPath(compressionFill, diagramPath)
                End If
            End If
        Next

        labelFormat.Dispose()
    End Sub

    ''' <summary>
    ''' Colours every element by its axial force (4), stress (5) or strain (6) on a scale from the
    ''' compression colour through the zero colour to the tension colour, optionally on the deformed
    ''' shape and with its value, then adds a legend bar at the right edge with markers for the
    ''' smallest and largest values. The colour range is symmetric, set by the larger absolute
    ''' extreme from AxialStressRangeInUnits.
    ''' </summary>
    Public Sub DrawColorPlots(g As Graphics, view As TrussSession.AnalysisInput, plotType As Integer)
        Dim maxAbs As Double
        Dim i As Long
        Dim valueText As String
        Dim minValue, maxValue As Double
        Dim minText, maxText As String
        Dim pointI, pointJ As MathGeometry.TwoDPoint
        Dim extremes() As Double
        Dim deformedI, deformedJ As MathGeometry.TwoDPoint
        Dim elementNumber As Long
        Dim elementColor As Color
        Dim sortValues() As Double
        Dim maxY, minY As Single
        Dim k, nodeI, nodeJ As Long
        Dim sortIndex() As Long
        Dim elementPen As Pen
        Dim valueFont As New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_ColorPlotsElemValues))
        Dim deformedPen As New Pen(SettingsAccess.GetSettings().ColorsD_DeformedModel)
        deformedPen.Width = 3
        Dim onDeformed As Boolean = SettingsAccess.GetSettings().ColorPlots_PlotOnDeformed
        ' The sort arrays are sized to the element count; with no elements both are empty and
        ' neither element loop runs.
        ReDim sortValues(CInt(ModelAndAnalysis.Model.NumELEMENTS - 1))
        ReDim sortIndex(CInt(ModelAndAnalysis.Model.NumELEMENTS - 1))

        Dim maxColor, minColor As Color
        Dim maxPen, minPen As Pen
        Dim minBrush, maxBrush As SolidBrush
        Dim legendFont As Font
        Dim force, stress, forceDisplay, stressDisplay, strainDisplay As Double
        Dim valueBrush As SolidBrush
        Dim valueFormat As StringFormat
        Dim tensionColor, zeroColor As Color
        Dim upperGradient As LinearGradientBrush
        Dim zeroColor2, compressionColor As Color
        Dim lowerGradient As LinearGradientBrush
        Dim framePen As Pen
        Dim minLabelFont As Font
        Dim minLabelFormat As StringFormat
        Dim maxLabelFont As Font
        Dim maxLabelFormat As StringFormat
        Dim compressionLabelBrush As SolidBrush
        Dim compressionLabelFormat As StringFormat
        Dim tensionLabelBrush As SolidBrush
        Dim tensionLabelFormat As StringFormat
        Dim minValueFont As Font
        Dim minValueFormat As StringFormat
        Dim maxValueFont As Font
        Dim maxValueFormat As StringFormat
        Dim elasticity, area, strain As Double

        ' First pass: each element's absolute value for the chosen quantity is stored against its
        ' 0-based index. These values are used only to order the drawing, so their units do not
        ' matter.
        For i = 1 To ModelAndAnalysis.Model.NumELEMENTS
            elasticity = ModelAndAnalysis.Model.Material(ModelAndAnalysis.Model.Element(i - 1).Material - 1).ElasticModulus2.ConvertTo(ModelAndAnalysis.QuantityKind.ElasticModulus, ModelAndAnalysis.Model.Units)
            area = ModelAndAnalysis.Model.Section(ModelAndAnalysis.Model.Element(i - 1).Section - 1).Area.ConvertTo(ModelAndAnalysis.QuantityKind.Area, ModelAndAnalysis.Model.Units)
            force = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(i - 1, 1)
            stress = force / area
            strain = stress / elasticity
            Select Case plotType
                Case 4
                    sortValues(i - 1) = Math.Abs(force)
                Case 5
                    sortValues(i - 1) = Math.Abs(stress)
                Case 6
                    sortValues(i - 1) = Math.Abs(strain)
            End Select
            sortIndex(i - 1) = i - 1
        Next

        ' Array.Sort with a key array and an item array sorts the magnitudes ascending and moves
        ' the indices with them, so the second pass draws the least loaded elements first and the
        ' most loaded last, on top where lines cross.
        Array.Sort(sortValues, sortIndex)

        Dim angleDeg, elementElasticity, elementArea, dispXI, dispYI, dispXJ, dispYJ, deformedAngleDeg As Double
        Dim midPoint, deformedMidPoint As PointF
        Dim upperRect, lowerRect, frameRect As Rectangle
        Dim bottomPoint, topPoint As PointF

        For k = 1 To ModelAndAnalysis.Model.NumELEMENTS
            ' sortIndex holds 0-based indices, so one is added to get the element number used by
            ' the lookups below.
            elementNumber = sortIndex(k - 1) + 1
            nodeI = ModelAndAnalysis.Model.Element(elementNumber - 1).NodeI
            nodeJ = ModelAndAnalysis.Model.Element(elementNumber - 1).NodeJ
            pointI.X = ModelAndAnalysis.Model.Node(nodeI - 1).X.GivenValue
            pointI.Y = ModelAndAnalysis.Model.Node(nodeI - 1).Y.GivenValue
            pointJ.X = ModelAndAnalysis.Model.Node(nodeJ - 1).X.GivenValue
            pointJ.Y = ModelAndAnalysis.Model.Node(nodeJ - 1).Y.GivenValue
            midPoint.X = CSng((5 * pointI.X + 5 * pointJ.X) / 10)
            midPoint.Y = CSng((5 * pointI.Y + 5 * pointJ.Y) / 10)
            Dim memberVector As New ComplexMath.Complex(pointJ.X - pointI.X, pointJ.Y - pointI.Y)
            angleDeg = MathUtils.ToDegrees(memberVector.Argument())
            elementElasticity = ModelAndAnalysis.Model.Material(ModelAndAnalysis.Model.Element(elementNumber - 1).Material - 1).ElasticModulus2.ConvertTo(ModelAndAnalysis.QuantityKind.ElasticModulus, ModelAndAnalysis.Model.Units)
            elementArea = ModelAndAnalysis.Model.Section(ModelAndAnalysis.Model.Element(elementNumber - 1).Section - 1).Area.ConvertTo(ModelAndAnalysis.QuantityKind.Area, ModelAndAnalysis.Model.Units)
            Dim elementForce As Double = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(elementNumber - 1, 1)
            forceDisplay = UnitConversionTables.ConvertToDisplayUnits(elementForce, ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)
            Dim stressBase As Double = elementForce / elementArea
            stressDisplay = UnitConversionTables.ConvertToDisplayUnits(stressBase, ModelAndAnalysis.QuantityKind.Stress, ModelAndAnalysis.Model.Units)
            strainDisplay = UnitConversionTables.ConvertToDisplayUnits(stressBase / elementElasticity, ModelAndAnalysis.QuantityKind.Strain, ModelAndAnalysis.Model.Units)
            ' The extremes array is read in pairs, smallest first: indices 0 and 1 for force, 2
            ' and 3 for stress, 4 and 5 for strain.
            extremes = ModelAndAnalysis.Model.AxialStressRangeInUnits()
            valueText = String.Empty
            dispXI = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(nodeI - 1, 0), ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.Model.Units)
            dispYI = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(nodeI - 1, 1), ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.Model.Units)
            dispXJ = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(nodeJ - 1, 0), ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.Model.Units)
            dispYJ = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(nodeJ - 1, 1), ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.Model.Units)
            ' The displaced ends are computed for every element, as in DrawDeformedShape, but used
            ' only when the plot-on-deformed setting is on.
            deformedI.X = pointI.X + dispXI * view.Scales.DisplacementScale
            deformedI.Y = pointI.Y + dispYI * view.Scales.DisplacementScale
            deformedJ.X = pointJ.X + dispXJ * view.Scales.DisplacementScale
            deformedJ.Y = pointJ.Y + dispYJ * view.Scales.DisplacementScale
            deformedMidPoint.X = CSng((5 * deformedI.X + 5 * deformedJ.X) / 10)
            deformedMidPoint.Y = CSng((5 * deformedI.Y + 5 * deformedJ.Y) / 10)
            Dim deformedVector As New ComplexMath.Complex(deformedJ.X - deformedI.X, deformedJ.Y - deformedI.Y)
            deformedAngleDeg = MathUtils.ToDegrees(deformedVector.Argument())

            Select Case plotType
                Case 4
                    minValue = extremes(0)
                    maxValue = extremes(1)
                    maxAbs = Math.Max(Math.Abs(minValue), Math.Abs(maxValue))
                    ' BlendColor gets the element's display value and maxAbs, so the colour scale
                    ' is symmetric about zero even when the extremes are not: with extremes -30
                    ' and 50, maxAbs is 50 for both signs.
                    elementColor = GeometryDrawing.BlendColor(forceDisplay, maxAbs, SettingsAccess.GetSettings().Colors_Compression, SettingsAccess.GetSettings().Colors_ZeroTension, SettingsAccess.GetSettings().Colors_Tension)
                    valueText = MathUtils.FormatFixed(forceDisplay, ModelAndAnalysis.Model.Decimals.Force)
                    If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                        valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
                    End If
                Case 5
                    minValue = extremes(2)
                    maxValue = extremes(3)
                    maxAbs = Math.Max(Math.Abs(minValue), Math.Abs(maxValue))
                    elementColor = GeometryDrawing.BlendColor(stressDisplay, maxAbs, SettingsAccess.GetSettings().Colors_Compression, SettingsAccess.GetSettings().Colors_ZeroTension, SettingsAccess.GetSettings().Colors_Tension)
                    valueText = MathUtils.FormatFixed(stressDisplay, ModelAndAnalysis.Model.Decimals.Stress)
                    If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                        valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Stress)
                    End If
                Case 6
                    minValue = extremes(4)
                    maxValue = extremes(5)
                    maxAbs = Math.Max(Math.Abs(minValue), Math.Abs(maxValue))
                    elementColor = GeometryDrawing.BlendColor(strainDisplay, maxAbs, SettingsAccess.GetSettings().Colors_Compression, SettingsAccess.GetSettings().Colors_ZeroTension, SettingsAccess.GetSettings().Colors_Tension)
                    valueText = MathUtils.FormatFixed(strainDisplay, ModelAndAnalysis.Model.Decimals.Strain)
                    If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                        valueText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Strain)
                    End If
            End Select

            ' A new pen and brush in the element's colour are created for every element; the line
            ' width is the colour-plot line-width setting in pixels.
            elementPen = New Pen(elementColor) With {.Width = CSng(SettingsAccess.GetSettings().ColorPlots_LineWidth)}
            elementPen.Color = elementColor
            valueBrush = New SolidBrush(elementColor)
            If onDeformed Then
                GeometryDrawing.DrawWorldLine(g, view.Transform, elementPen, deformedI.X, deformedI.Y, deformedJ.X, deformedJ.Y)
            Else
                GeometryDrawing.DrawWorldLine(g, view.Transform, elementPen, pointI.X, pointI.Y, pointJ.X, pointJ.Y)
            End If
            valueFormat = New StringFormat With {.LineAlignment = StringAlignment.Near, .Alignment = StringAlignment.Center}
            If SettingsAccess.GetSettings().ColorPlots_PlotDrawValues Then
                If onDeformed Then
                    ' The value is centred on the element's exact middle, rotated with it and
                    ' offset 10 px; on the deformed shape the middle and angle of the displaced
                    ' line are used instead.
                    GeometryDrawing.DrawRotatedLabel(g, view.Transform, valueFont, valueBrush, deformedMidPoint.X, deformedMidPoint.Y, valueText, CSng(deformedAngleDeg), deformedMidPoint, valueFormat, 0, 10)
                Else
                    GeometryDrawing.DrawRotatedLabel(g, view.Transform, valueFont, valueBrush, midPoint.X, midPoint.Y, valueText, CSng(angleDeg), midPoint, valueFormat, 0, 10)
                End If
            End If
        Next

        ' The legend is a 30 px wide, 250 px tall bar whose left edge is 60 px in from the right:
        ' the upper half, y 40 to 165, fades from the tension colour to the zero colour, and the
        ' lower half, y 165 to 290, from the zero colour to compression, the same three colours
        ' BlendColor receives.
        upperRect = New Rectangle(CInt(g.VisibleClipBounds.Width - 30 - 30), 40, 30, 126)
        tensionColor = SettingsAccess.GetSettings().Colors_Tension
        zeroColor = SettingsAccess.GetSettings().Colors_ZeroTension
        upperGradient = New LinearGradientBrush(upperRect, tensionColor, zeroColor, LinearGradientMode.Vertical)
        g.FillRectangle(upperGradient, New Rectangle(CInt(g.VisibleClipBounds.Width - 30 - 30), 40, 30, 125))
        lowerRect = New Rectangle(CInt(g.VisibleClipBounds.Width - 30), 165, 30, 125)
        zeroColor2 = SettingsAccess.GetSettings().Colors_ZeroTension
        compressionColor = SettingsAccess.GetSettings().Colors_Compression
        lowerGradient = New LinearGradientBrush(lowerRect, zeroColor2, compressionColor, LinearGradientMode.Vertical)
        g.FillRectangle(lowerGradient, New Rectangle(CInt(g.VisibleClipBounds.Width - 30 - 30), 165, 30, 125))
        frameRect = New Rectangle(CInt(g.VisibleClipBounds.Width - 30 - 30), 40, 30, 250)
        ' The frame uses the inverse of the background colour so it contrasts with whatever
        ' background is set.
        framePen = New Pen(GeometryDrawing.InvertColor(SettingsAccess.GetSettings().ColorsGeneral_Background)) With {.Width = 1}
        g.DrawRectangle(framePen, frameRect)

        bottomPoint.X = g.VisibleClipBounds.Width - 30 - 30
        bottomPoint.Y = 290
        topPoint.X = bottomPoint.X
        topPoint.Y = 40
        ' The bar bottom (290) stands for -maxAbs and the top (40) for +maxAbs. With maxAbs 50, a
        ' minimum of -20 lands at y 215. A zero range (all values zero) puts both markers at the
        ' middle, where zero sits.
        If maxAbs = 0 Then maxAbs = 1
        maxY = CSng(MathUtils.Interpolate(-maxAbs, maxValue, maxAbs, bottomPoint.Y, topPoint.Y))
        minY = CSng(MathUtils.Interpolate(-maxAbs, minValue, maxAbs, bottomPoint.Y, topPoint.Y))
        maxColor = GeometryDrawing.BlendColor(maxValue, maxAbs, SettingsAccess.GetSettings().Colors_Compression, SettingsAccess.GetSettings().Colors_ZeroTension, SettingsAccess.GetSettings().Colors_Tension)
        minColor = GeometryDrawing.BlendColor(minValue, maxAbs, SettingsAccess.GetSettings().Colors_Compression, SettingsAccess.GetSettings().Colors_ZeroTension, SettingsAccess.GetSettings().Colors_Tension)
        maxPen = New Pen(maxColor) With {.Width = 5}
        maxPen.EndCap = LineCap.ArrowAnchor
        g.DrawLine(maxPen, bottomPoint.X - 30, maxY, bottomPoint.X, maxY)
        minPen = New Pen(minColor) With {.Width = 5}
        minPen.EndCap = LineCap.ArrowAnchor
        g.DrawLine(minPen, bottomPoint.X - 30, minY, bottomPoint.X, minY)

        minLabelFont = New Font(TextDecoder.DecodeString(-1800213878), 11)
        minBrush = New SolidBrush(minColor)
        minLabelFormat = New StringFormat With {.LineAlignment = StringAlignment.Near, .Alignment = StringAlignment.Near}
        ' The two decoded marker captions start near the tail of their markers, the minimum's
        ' below its line and the maximum's above, in 11 pt text in the marker's colour.
        GeometryDrawing.DrawRotatedTextDirect(g, minLabelFont, minBrush, bottomPoint.X - 30, minY, TextDecoder.DecodeString(-1800164590), 0, New PointF, minLabelFormat, -3, 2)
        maxLabelFont = New Font(TextDecoder.DecodeString(-1800213878), 11)
        maxBrush = New SolidBrush(maxColor)
        maxLabelFormat = New StringFormat With {.LineAlignment = StringAlignment.Far, .Alignment = StringAlignment.Near}
        GeometryDrawing.DrawRotatedTextDirect(g, maxLabelFont, maxBrush, bottomPoint.X - 30, maxY, TextDecoder.DecodeString(-1800164568), 0, New PointF, maxLabelFormat, -3, -2)

        legendFont = New Font(TextDecoder.DecodeString(-1800213878), CSng(TextDecoder.DecodeString(-1800164570)))
        compressionLabelBrush = New SolidBrush(GeometryDrawing.InvertColor(SettingsAccess.GetSettings().Colors_Compression))
        compressionLabelFormat = New StringFormat With {.LineAlignment = StringAlignment.Far, .Alignment = StringAlignment.Center}
        ' The end captions are centred on the bar, whose centre lies 45 px from the right edge;
        ' the bottom one ends at y 290 and the top one starts at y 40, inside the bar, each in the
        ' inverse of the colour at that end.
        GeometryDrawing.DrawRotatedTextDirect(g, legendFont, compressionLabelBrush, g.VisibleClipBounds.Width - 30 - 15.0, 290, TextDecoder.DecodeString(-1800164547), 0, New PointF, compressionLabelFormat, 0, 0)
        tensionLabelBrush = New SolidBrush(GeometryDrawing.InvertColor(SettingsAccess.GetSettings().Colors_Tension))
        tensionLabelFormat = New StringFormat With {.LineAlignment = StringAlignment.Near, .Alignment = StringAlignment.Center}
        GeometryDrawing.DrawRotatedTextDirect(g, legendFont, tensionLabelBrush, g.VisibleClipBounds.Width - 30 - 15.0, 40, TextDecoder.DecodeString(-1800167909), 0, New PointF, tensionLabelFormat, 0, 0)

        minText = String.Empty
        maxText = String.Empty
        ' minText and maxText take the decimals and unit of the chosen quantity and stay empty for
        ' any other plotType.
        Select Case plotType
            Case 4
                minText = MathUtils.FormatFixed(minValue, ModelAndAnalysis.Model.Decimals.Force)
                If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                    minText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
                End If
                maxText = MathUtils.FormatFixed(maxValue, ModelAndAnalysis.Model.Decimals.Force)
                If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                    maxText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Force)
                End If
            Case 5
                minText = MathUtils.FormatFixed(minValue, ModelAndAnalysis.Model.Decimals.Stress)
                If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                    minText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Stress)
                End If
                maxText = MathUtils.FormatFixed(maxValue, ModelAndAnalysis.Model.Decimals.Stress)
                If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                    maxText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Stress)
                End If
            Case 6
                minText = MathUtils.FormatFixed(minValue, ModelAndAnalysis.Model.Decimals.Strain)
                If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                    minText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Strain)
                End If
                maxText = MathUtils.FormatFixed(maxValue, ModelAndAnalysis.Model.Decimals.Strain)
                If SettingsAccess.GetSettings().DrawModel_ShowUnitsOnDrawing Then
                    maxText &= TextHelpers.PrefixIfNotEmpty(ModelAndAnalysis.Model.Units.Strain)
                End If
        End Select

        minValueFont = New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_ColorPlotsMinMaxValues))
        minValueFormat = New StringFormat With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Far}
        ' The values are right-aligned to end at the tail of their marker, 90 px from the right
        ' edge, and centred vertically on it.
        GeometryDrawing.DrawRotatedTextDirect(g, minValueFont, minBrush, bottomPoint.X - 30, minY, minText, 0, New PointF, minValueFormat, 0, 0)
        maxValueFont = New Font(TextDecoder.DecodeString(-1800213878), CSng(SettingsAccess.GetSettings().FontSize_ColorPlotsMinMaxValues))
        maxValueFormat = New StringFormat With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Far}
        GeometryDrawing.DrawRotatedTextDirect(g, maxValueFont, maxBrush, bottomPoint.X - 30, maxY, maxText, 0, New PointF, maxValueFormat, 0, 0)
    End Sub

    ''' <summary>
    ''' Draws the title and then the layers of one view mode in a fixed order, later calls painting
    ''' over earlier ones: backgrounds such as grid, axes and icon first, then diagrams or colour
    ''' plots, then elements, loads, nodes and reactions. A mode not listed gets only its title.
    ''' </summary>
    Public Sub DrawView(g As Graphics, view As TrussSession.AnalysisInput, mode As TrussSession.ViewMode)
        DrawTitle(g, view, mode)
        Select Case mode
            Case TrussSession.ViewMode.Model
                DrawGrid(g, view)
                DrawAxes(g, view)
                DrawTruss2DIcon(g, view)
                DrawElements(g, view, 0)
                DrawElementalLoads(g, view)
                DrawNodalLoads(g, view, mode)
                DrawNodes(g, view, 0, True, True)
                DrawAccelerations(g, view)
            Case TrussSession.ViewMode.AxialForces
                ' AnalysisInput is used as a value type in this module (ComputeZoomedView sets
                ' fields of one initialised to Nothing), so ClampViewScales caps only DrawView's
                ' own copy for this render and leaves the caller's view unchanged.
                ClampViewScales(view)
                DrawTruss2DIcon(g, view)
                DrawForceDiagram(g, view, 1)
                DrawElements(g, view, 0)
            Case TrussSession.ViewMode.AxialStresses
                ClampViewScales(view)
                DrawTruss2DIcon(g, view)
                DrawForceDiagram(g, view, 2)
                DrawElements(g, view, 0)
            Case TrussSession.ViewMode.AxialStrains
                ClampViewScales(view)
                DrawTruss2DIcon(g, view)
                DrawForceDiagram(g, view, 3)
                DrawElements(g, view, 0)
            Case TrussSession.ViewMode.ColorForces
                ClampViewScales(view)
                DrawTruss2DIcon(g, view)
                DrawColorPlots(g, view, 4)
                ' Elements are drawn over the colour plot at transparency 65 rather than 0, so
                ' they do not paint over the coloured lines at full strength.
                DrawElements(g, view, 65)
            Case TrussSession.ViewMode.ColorStresses
                ClampViewScales(view)
                DrawTruss2DIcon(g, view)
                DrawColorPlots(g, view, 5)
                DrawElements(g, view, 65)
            Case TrussSession.ViewMode.ColorStrains
                ClampViewScales(view)
                DrawTruss2DIcon(g, view)
                DrawColorPlots(g, view, 6)
                DrawElements(g, view, 65)
            Case TrussSession.ViewMode.Deformed
                ClampViewScales(view)
                DrawTruss2DIcon(g, view)
                DrawDeformedShape(g, view)
                DrawElements(g, view, 65)
                ' Nodes get transparency 65 with showNodes False, so supports and springs appear
                ' over the deformed shape while the node circles are left out.
                DrawNodes(g, view, 65, True, False)
            Case TrussSession.ViewMode.Reactions
                DrawTruss2DIcon(g, view)
                DrawElements(g, view, 0)
                DrawElementalLoads(g, view)
                DrawNodalLoads(g, view, mode)
                DrawNodes(g, view, 65, True, True)
                DrawAccelerations(g, view)
                ' Reactions come last, so their arrows and the equilibrium summary lie above every
                ' other layer; unlike the result modes, this mode does not clamp the view scales.
                DrawSupportReactions(g, view)
        End Select
    End Sub

    ''' <summary>
    ''' Moves the caller's view to the fitted view of the model for the given mode, either at once
    ''' or through eight repainted steps, then optionally records the view history. Only the
    ''' transform, SymbolSize and the scale that belongs to the mode are changed; the other diagram
    ''' scales keep their values.
    ''' </summary>
    Public Sub AnimateView(box As PictureBox, ByRef view As TrussSession.AnalysisInput, animate As Boolean, recordHistory As Boolean, mode As TrussSession.ViewMode)
        ' The target is computed once from the starting view, so every step heads for the same
        ' goal.
        Dim target As TrussSession.AnalysisInput = ComputeFittedView(box, view, mode)

        If animate Then
            Dim fraction, startDisplacementScale As Double
            Dim stepIndex As Integer
            Dim startScale As Double = view.Transform.Scale
            Dim startOffsetX As Double = view.Transform.OffsetX
            Dim startOffsetY As Double = view.Transform.OffsetY
            Dim startSymbolSize As Double = view.Scales.SymbolSize
            Dim startForceScale As Double = view.Scales.ForceScale
            Dim startStressScale As Double = view.Scales.StressScale
            Dim startStrainScale As Double = view.Scales.StrainScale
            startDisplacementScale = view.Scales.DisplacementScale

            ' Each step sets start + (target - start) * k / 8, so the last step lands exactly on
            ' the target; offsets are rounded to whole pixels. With a start zoom of 2 and a target
            ' of 10 the steps are 3, 4 and so on up to 10.
            For stepIndex = 1 To 8
                fraction = stepIndex / 8
                view.Transform.Scale = startScale + (target.Transform.Scale - startScale) * fraction
                view.Transform.OffsetX = CInt(startOffsetX + (target.Transform.OffsetX - startOffsetX) * fraction)
                view.Transform.OffsetY = CInt(startOffsetY + (target.Transform.OffsetY - startOffsetY) * fraction)
                view.Scales.SymbolSize = startSymbolSize + (target.Scales.SymbolSize - startSymbolSize) * fraction
                Select Case mode
                    Case TrussSession.ViewMode.AxialForces
                        view.Scales.ForceScale = startForceScale + (target.Scales.ForceScale - startForceScale) * fraction
                    Case TrussSession.ViewMode.AxialStresses
                        view.Scales.StressScale = startStressScale + (target.Scales.StressScale - startStressScale) * fraction
                    Case TrussSession.ViewMode.AxialStrains
                        view.Scales.StrainScale = startStrainScale + (target.Scales.StrainScale - startStrainScale) * fraction
                    Case TrussSession.ViewMode.Deformed
                        view.Scales.DisplacementScale = startDisplacementScale + (target.Scales.DisplacementScale - startDisplacementScale) * fraction
                    Case TrussSession.ViewMode.ColorForces, TrussSession.ViewMode.ColorStresses, TrussSession.ViewMode.ColorStrains
                        ' In colour modes the displacement scale moves only when plotting on the
                        ' deformed shape, the only case in which ComputeZoomedView fits it.
                        If SettingsAccess.GetSettings().ColorPlots_PlotOnDeformed Then
                            view.Scales.DisplacementScale = startDisplacementScale + (target.Scales.DisplacementScale - startDisplacementScale) * fraction
                        End If
                End Select
                ' Every step renders and repaints synchronously, and no events are processed
                ' between steps within this loop, so the animation lasts as long as eight full
                ' renders.
                PaintToPictureBox(box, view, mode)
            Next
        Else
            view.Transform.Scale = target.Transform.Scale
            view.Transform.OffsetX = target.Transform.OffsetX
            view.Transform.OffsetY = target.Transform.OffsetY
            view.Scales.SymbolSize = target.Scales.SymbolSize
            Select Case mode
                Case TrussSession.ViewMode.AxialForces
                    view.Scales.ForceScale = target.Scales.ForceScale
                Case TrussSession.ViewMode.AxialStresses
                    view.Scales.StressScale = target.Scales.StressScale
                Case TrussSession.ViewMode.AxialStrains
                    view.Scales.StrainScale = target.Scales.StrainScale
                Case TrussSession.ViewMode.Deformed
                    view.Scales.DisplacementScale = target.Scales.DisplacementScale
                Case TrussSession.ViewMode.ColorForces, TrussSession.ViewMode.ColorStresses, TrussSession.ViewMode.ColorStrains
                    ' Copying DisplacementScale without the setting test matches the animated
                    ' branch, because with plotting on the deformed shape off the target keeps the
                    ' current value unless ClampViewScales capped it.
                    view.Scales.DisplacementScale = target.Scales.DisplacementScale
            End Select
            PaintToPictureBox(box, view, mode)
        End If

        If recordHistory Then
            ViewHelpers.RecordViewHistory()
        End If
    End Sub

    ''' <summary>
    ''' Zooms the view onto the rectangle spanned by two world corners, optionally with a margin,
    ''' either at once or through eight repainted steps, and always records the view history. All
    ''' five scales are stepped, since the target may differ in SymbolSize, in the mode's own scale
    ''' and in any scale ClampViewScales has capped.
    ''' </summary>
    Public Sub AnimateZoomToBounds(box As PictureBox, ByRef view As TrussSession.AnalysisInput, corner1 As MathGeometry.TwoDPoint, corner2 As MathGeometry.TwoDPoint, mode As TrussSession.ViewMode, addMargin As Boolean, animate As Boolean)
        Dim boxWidth As Double = box.Width
        Dim boxHeight As Double = box.Height
        Dim diagonal As Double = Math.Sqrt(boxWidth ^ 2 + boxHeight ^ 2)
        Dim fraction As Double
        Dim stepIndex As Integer
        Dim margin, startScale, startOffsetX, startOffsetY, startSymbolSize, startForceScale, startStressScale, startStrainScale, startDisplacementScale As Double
        Dim targetScale, targetOffsetX, targetOffsetY, targetSymbolSize, targetForceScale, targetStressScale, targetStrainScale, targetDisplacementScale As Double

        If addMargin Then
            ' The margin is a tenth of the box diagonal: an 800 by 600 box has a 1000 px diagonal
            ' and gets a 100 px margin on each side.
            margin = diagonal / 10
        Else
            margin = 0
        End If

        startScale = view.Transform.Scale
        startOffsetX = view.Transform.OffsetX
        startOffsetY = view.Transform.OffsetY
        startSymbolSize = view.Scales.SymbolSize
        startForceScale = view.Scales.ForceScale
        startStressScale = view.Scales.StressScale
        startStrainScale = view.Scales.StrainScale
        startDisplacementScale = view.Scales.DisplacementScale

        ' addMargin is also passed as fitScales, so a zoom without margin keeps SymbolSize and the
        ' diagram scales except where ClampViewScales caps them.
        Dim target As TrussSession.AnalysisInput = ComputeZoomedView(box, corner1, corner2, CInt(margin), view, addMargin, mode)
        targetScale = target.Transform.Scale
        targetOffsetX = target.Transform.OffsetX
        targetOffsetY = target.Transform.OffsetY
        targetSymbolSize = target.Scales.SymbolSize
        targetForceScale = target.Scales.ForceScale
        targetStressScale = target.Scales.StressScale
        targetStrainScale = target.Scales.StrainScale
        targetDisplacementScale = target.Scales.DisplacementScale

        If Not animate Then
            view.Transform.Scale = targetScale
            ' Offsets are rounded to whole pixels here, as in the animated steps.
            view.Transform.OffsetX = CInt(targetOffsetX)
            view.Transform.OffsetY = CInt(targetOffsetY)
            view.Scales.SymbolSize = targetSymbolSize
            view.Scales.ForceScale = targetForceScale
            view.Scales.StressScale = targetStressScale
            view.Scales.StrainScale = targetStrainScale
            view.Scales.DisplacementScale = targetDisplacementScale
            PaintToPictureBox(box, view, mode)
        Else
            For stepIndex = 1 To 8
                fraction = stepIndex / 8
                view.Transform.Scale = startScale + (targetScale - startScale) * fraction
                view.Transform.OffsetX = CInt(startOffsetX + (targetOffsetX - startOffsetX) * fraction)
                view.Transform.OffsetY = CInt(startOffsetY + (targetOffsetY - startOffsetY) * fraction)
                view.Scales.SymbolSize = startSymbolSize + (targetSymbolSize - startSymbolSize) * fraction
                view.Scales.ForceScale = startForceScale + (targetForceScale - startForceScale) * fraction
                view.Scales.StressScale = startStressScale + (targetStressScale - startStressScale) * fraction
                view.Scales.StrainScale = startStrainScale + (targetStrainScale - startStrainScale) * fraction
                view.Scales.DisplacementScale = startDisplacementScale + (targetDisplacementScale - startDisplacementScale) * fraction
                PaintToPictureBox(box, view, mode)
            Next
        End If

        ViewHelpers.RecordViewHistory()
    End Sub

    ''' <summary>
    ''' Returns a view that frames the whole model in the box and leaves the given view unchanged.
    ''' The margin is 20% of the smaller box side, 120 px for an 800 by 600 box, and two or more
    ''' nodes are fitted through ComputeZoomedView with scale fitting on.
    ''' </summary>
    Public Function ComputeFittedView(box As PictureBox, view As TrussSession.AnalysisInput, mode As TrussSession.ViewMode) As TrussSession.AnalysisInput
        Dim boxHeight As Double
        Dim nodeCount As Long
        Dim boxWidth As Double = box.Width
        boxHeight = box.Height
        Dim result As TrussSession.AnalysisInput = view
        Dim margin As Double = Math.Min(boxWidth, boxHeight) * 0.2
        nodeCount = ModelAndAnalysis.Model.NodeCount()

        ' With no nodes or a single node, only Scale and the offsets are set. SymbolSize and every
        ' diagram scale keep the values of the given view.
        If nodeCount = 0 Then
            ' The zero-node and one-node branches also bypass ClampViewScales, so the returned
            ' zoom is the one the given view already had.
            result.Transform.Scale = view.Transform.Scale
            result.Transform.OffsetX = -100
            result.Transform.OffsetY = 100
        ElseIf nodeCount = 1 Then
            result.Transform.Scale = view.Transform.Scale
            result.Transform.OffsetX = CInt(GeometryDrawing.ToDeviceLength(ModelAndAnalysis.Model.Node(0).X.GivenValue, view.Transform) - boxWidth / 2)
            result.Transform.OffsetY = CInt(boxHeight - GeometryDrawing.ToDeviceLength(ModelAndAnalysis.Model.Node(0).Y.GivenValue, view.Transform) - boxHeight / 2)
        ElseIf nodeCount >= 2 Then
            ' bounds(0) and bounds(1) are taken as the two corners; ComputeZoomedView orders them
            ' again by Min and Max, so their order does not matter there.
            Dim bounds() As MathGeometry.TwoDPoint = ModelAndAnalysis.Model.BoundingBox()
            Dim lowerCorner As MathGeometry.TwoDPoint = bounds(0)
            Dim upperCorner As MathGeometry.TwoDPoint = bounds(1)
            result = ComputeZoomedView(box, lowerCorner, upperCorner, CInt(margin), view, True, mode)
        End If

        Return result
    End Function

    ''' <summary>
    ''' Builds a view whose transform fits the world rectangle between two corners into the box with
    ''' the given pixel margin and, when fitScales is True, sets the symbol size or the mode's
    ''' diagram or displacement scale to suit the new zoom.
    ''' </summary>
    Public Function ComputeZoomedView(box As PictureBox, corner1 As MathGeometry.TwoDPoint, corner2 As MathGeometry.TwoDPoint, margin As Integer, view As TrussSession.AnalysisInput, fitScales As Boolean, mode As TrussSession.ViewMode) As TrussSession.AnalysisInput
        Dim result As TrussSession.AnalysisInput = Nothing
        Dim scaleX, scaleY, maxDisplacement, maxForce, maxStress, maxStrain As Double

        ' The result starts as a copy of the view's transform and five scales, so anything not
        ' fitted below keeps the caller's value.
        result.Transform.Scale = view.Transform.Scale
        result.Transform.OffsetX = view.Transform.OffsetX
        result.Transform.OffsetY = view.Transform.OffsetY
        result.Scales.SymbolSize = view.Scales.SymbolSize
        result.Scales.ForceScale = view.Scales.ForceScale
        result.Scales.StressScale = view.Scales.StressScale
        result.Scales.StrainScale = view.Scales.StrainScale
        result.Scales.DisplacementScale = view.Scales.DisplacementScale

        Dim lowerCorner As MathGeometry.TwoDPoint
        lowerCorner.X = Math.Min(corner1.X, corner2.X)
        lowerCorner.Y = Math.Min(corner1.Y, corner2.Y)
        Dim upperCorner As MathGeometry.TwoDPoint
        upperCorner.X = Math.Max(corner1.X, corner2.X)
        upperCorner.Y = Math.Max(corner1.Y, corner2.Y)
        Dim diagramSize, displacementSize As Double
        Dim usableWidth, usableHeight As Integer

        ' Identical corners give no extent to fit. The function returns the view unchanged and
        ' skips ClampViewScales.
        If lowerCorner.X = upperCorner.X Then
            If lowerCorner.Y = upperCorner.Y Then
                Return result
            End If
        End If

        ' Each axis scale is the usable pixel size over the world extent, where usable means the
        ' box less a margin on both sides unless the box is no larger than twice the margin. With
        ' an 800 by 600 box, a 120 px margin and a 20 by 10 extent, scaleX is 560 / 20 = 28 and
        ' scaleY is 360 / 10 = 36.
        If upperCorner.X - lowerCorner.X <> 0 Then
            If box.Width > 2 * margin Then
                usableWidth = box.Width - 2 * margin
            Else
                usableWidth = box.Width
            End If
            scaleX = usableWidth / (upperCorner.X - lowerCorner.X)
        End If

        If upperCorner.Y - lowerCorner.Y <> 0 Then
            If box.Height > 2 * margin Then
                usableHeight = box.Height - 2 * margin
            Else
                usableHeight = box.Height
            End If
            scaleY = usableHeight / (upperCorner.Y - lowerCorner.Y)
        End If

        ' The smaller positive scale wins so the whole rectangle fits, and a flat rectangle uses
        ' the only scale it has. In the example scaleX 28 wins: the rectangle's left edge is
        ' placed one margin in from the box's left side and the rectangle is centred vertically.
        If upperCorner.Y = lowerCorner.Y OrElse (scaleX <= scaleY AndAlso scaleX > 0) Then
            result.Transform.Scale = scaleX
            result.Transform.OffsetX = CInt(GeometryDrawing.ToDeviceLength(lowerCorner.X, result.Transform) - margin)
            result.Transform.OffsetY = CInt(box.Height - GeometryDrawing.ToDeviceLength(upperCorner.Y, result.Transform) - (box.Height - GeometryDrawing.ToDeviceLength(upperCorner.Y - lowerCorner.Y, result.Transform)) / 2)
        ElseIf upperCorner.X = lowerCorner.X OrElse (scaleX > scaleY AndAlso scaleY > 0) Then
            result.Transform.Scale = scaleY
            result.Transform.OffsetX = CInt(GeometryDrawing.ToDeviceLength(lowerCorner.X, result.Transform) - (box.Width - GeometryDrawing.ToDeviceLength(upperCorner.X - lowerCorner.X, result.Transform)) / 2)
            result.Transform.OffsetY = CInt(box.Height - GeometryDrawing.ToDeviceLength(upperCorner.Y, result.Transform) - margin)
        End If

        ' Fitted diagrams peak at margin - 20 px, which is 100 px for a 120 px margin; the largest
        ' displacement is fitted to 30 px.
        diagramSize = margin - 20
        displacementSize = 30

        ' The maxima are read only for result modes of an analysed model. Otherwise they stay
        ' zero, and the branches below keep the current scales.
        If mode <> TrussSession.ViewMode.Model AndAlso ModelAndAnalysis.Model.Analyzed Then
            Dim maxValues() As Double = ModelAndAnalysis.Model.ElementMaxStressesInUnits()
            maxForce = maxValues(0)
            maxStress = maxValues(1)
            maxStrain = maxValues(2)
            maxDisplacement = ModelAndAnalysis.Model.MaxDisplacementInUnits()
        End If

        If fitScales Then
            Select Case mode
                Case TrussSession.ViewMode.Model, TrussSession.ViewMode.Reactions
                    ' SymbolSize becomes ten times the world length of SymbolBasePixels pixels at
                    ' the new zoom, so symbols keep the same on-screen size after any zoom.
                    result.Scales.SymbolSize = GeometryDrawing.FromDeviceLength(TrussSession.SymbolBasePixels, result.Transform) * 10.0
                Case TrussSession.ViewMode.AxialForces
                    If Math.Abs(maxForce) > 0.0000000001 Then
                        ' The scale is chosen so that Transform.Scale * ForceScale * maxForce equals
                        ' diagramSize, which is the product DrawForceDiagram uses for its peak
                        ' ordinate. Values at or below 1e-10 leave the previous scale in place, so
                        ' a near-zero result does not blow up the scale.
                        result.Scales.ForceScale = diagramSize / result.Transform.Scale / maxForce
                    End If
                Case TrussSession.ViewMode.AxialStresses
                    If Math.Abs(maxStress) > 0.0000000001 Then
                        result.Scales.StressScale = diagramSize / result.Transform.Scale / maxStress
                    End If
                Case TrussSession.ViewMode.AxialStrains
                    If Math.Abs(maxStrain) > 0.0000000001 Then
                        result.Scales.StrainScale = diagramSize / result.Transform.Scale / maxStrain
                    End If
                Case TrussSession.ViewMode.Deformed
                    If maxDisplacement <> 0 Then
                        ' The largest displacement times DisplacementScale times the zoom comes to
                        ' 30 px: with a zoom of 28 px per unit and a maximum of 0.05,
                        ' DisplacementScale is about 21.4.
                        result.Scales.DisplacementScale = displacementSize / result.Transform.Scale / maxDisplacement
                    End If
                Case TrussSession.ViewMode.ColorForces, TrussSession.ViewMode.ColorStresses, TrussSession.ViewMode.ColorStrains
                    ' Colour modes fit the displacement scale only when plotting on the deformed
                    ' shape and some displacement is non-zero.
                    If SettingsAccess.GetSettings().ColorPlots_PlotOnDeformed AndAlso maxDisplacement <> 0 Then
                        result.Scales.DisplacementScale = displacementSize / result.Transform.Scale / maxDisplacement
                    End If
            End Select
        End If

        ClampViewScales(result)
        Return result
    End Function

    ''' <summary>
    ''' Keeps the zoom between 5e-7 and 2e6 pixels per world unit and, for an analysed model, caps
    ''' the force, stress, strain and displacement scales so that each largest value is drawn no
    ''' larger than 10000 px. The view passed by reference is changed in place.
    ''' </summary>
    Public Sub ClampViewScales(ByRef view As TrussSession.AnalysisInput)
        Dim maxForce As Double

        If view.Transform.Scale > 2000000.0 Then
            view.Transform.Scale = 2000000.0
        ElseIf view.Transform.Scale < 0.0000005 Then
            view.Transform.Scale = 0.0000005
        End If

        If ModelAndAnalysis.Model.Analyzed Then
            Dim maxValues() As Double = ModelAndAnalysis.Model.ElementMaxStressesInUnits()
            maxForce = maxValues(0)
            Dim maxStress As Double = maxValues(1)
            Dim maxStrain As Double = maxValues(2)
            Dim maxDisplacement As Double = ModelAndAnalysis.Model.MaxDisplacementInUnits()

            ' The product of zoom, scale and maximum is the peak size in pixels. With a zoom of
            ' 50, ForceScale 1 and a maximum force of 500 the peak is 25000 px, so ForceScale
            ' drops to 10000 / 500 / 50 = 0.4; a maximum of zero gives a product of zero and
            ' changes nothing.
            If view.Transform.Scale * view.Scales.ForceScale * maxForce > 10000 Then
                view.Scales.ForceScale = 10000 / maxForce / view.Transform.Scale
            End If
            If view.Transform.Scale * view.Scales.StressScale * maxStress > 10000 Then
                view.Scales.StressScale = 10000 / maxStress / view.Transform.Scale
            End If
            If view.Transform.Scale * view.Scales.StrainScale * maxStrain > 10000 Then
                view.Scales.StrainScale = 10000 / maxStrain / view.Transform.Scale
            End If
            If view.Transform.Scale * view.Scales.DisplacementScale * maxDisplacement > 10000 Then
                view.Scales.DisplacementScale = 10000 / maxDisplacement / view.Transform.Scale
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the colour a colour plot gives one element, by the same steps as DrawColorPlots: the
    ''' element's display value of the chosen quantity blended on the symmetric range from
    ''' AxialStressRangeInUnits. elementNumber is 1-based, and a plotType other than 4, 5 or 6
    ''' returns the default Color value, Color.Empty.
    ''' </summary>
    Public Function ElementColor(elementNumber As Long, plotType As Integer) As Color
        Dim result As Color
        Dim forceDisplay, stressDisplay As Double
        Dim extremes() As Double
        Dim maxValue, maxAbs As Double
        Dim index As Long = elementNumber
        Dim elasticity As Double = ModelAndAnalysis.Model.Material(ModelAndAnalysis.Model.Element(index - 1).Material - 1).ElasticModulus2.ConvertTo(ModelAndAnalysis.QuantityKind.ElasticModulus, ModelAndAnalysis.Model.Units)
        Dim area As Double = ModelAndAnalysis.Model.Section(ModelAndAnalysis.Model.Element(index - 1).Section - 1).Area.ConvertTo(ModelAndAnalysis.QuantityKind.Area, ModelAndAnalysis.Model.Units)
        Dim force As Double = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(index - 1, 1)
        forceDisplay = UnitConversionTables.ConvertToDisplayUnits(force, ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)
        Dim stressBase As Double = force / area
        stressDisplay = UnitConversionTables.ConvertToDisplayUnits(stressBase, ModelAndAnalysis.QuantityKind.Stress, ModelAndAnalysis.Model.Units)
        Dim strainDisplay As Double = UnitConversionTables.ConvertToDisplayUnits(stressBase / elasticity, ModelAndAnalysis.QuantityKind.Strain, ModelAndAnalysis.Model.Units)
        extremes = ModelAndAnalysis.Model.AxialStressRangeInUnits()

        Select Case plotType
            Case 4
                Dim minForce As Double = extremes(0)
                maxValue = extremes(1)
                maxAbs = Math.Max(Math.Abs(minForce), Math.Abs(maxValue))
                result = GeometryDrawing.BlendColor(forceDisplay, maxAbs, SettingsAccess.GetSettings().Colors_Compression, SettingsAccess.GetSettings().Colors_ZeroTension, SettingsAccess.GetSettings().Colors_Tension)
            Case 5
                Dim minStress As Double = extremes(2)
                maxValue = extremes(3)
                maxAbs = Math.Max(Math.Abs(minStress), Math.Abs(maxValue))
                result = GeometryDrawing.BlendColor(stressDisplay, maxAbs, SettingsAccess.GetSettings().Colors_Compression, SettingsAccess.GetSettings().Colors_ZeroTension, SettingsAccess.GetSettings().Colors_Tension)
            Case 6
                Dim minStrain As Double = extremes(4)
                maxValue = extremes(5)
                maxAbs = Math.Max(Math.Abs(minStrain), Math.Abs(maxValue))
                result = GeometryDrawing.BlendColor(strainDisplay, maxAbs, SettingsAccess.GetSettings().Colors_Compression, SettingsAccess.GetSettings().Colors_ZeroTension, SettingsAccess.GetSettings().Colors_Tension)
        End Select

        Return result
    End Function

    ''' <summary>
    ''' Returns an element's force, stress or strain as a fraction of the largest absolute value in
    ''' the model, from -1 to 1, using AxialStressRange rather than the InUnits form together with
    ''' unconverted element values. With a largest force of 50, an element at -25 gives -0.5 through
    ''' MathUtils.Interpolate; elementNumber is 1-based and a plotType other than 4, 5 or 6 returns
    ''' 0.
    ''' </summary>
    Public Function ElementUtilization(elementNumber As Long, plotType As Integer) As Double
        Dim ranges() As Double = ModelAndAnalysis.Model.AxialStressRange()
        Dim result As Double
        Dim maxForce As Double = Math.Max(Math.Abs(ranges(0)), Math.Abs(ranges(1)))
        Dim maxStress As Double = Math.Max(Math.Abs(ranges(2)), Math.Abs(ranges(3)))
        Dim maxStrain As Double = Math.Max(Math.Abs(ranges(4)), Math.Abs(ranges(5)))
        Dim force, stress As Double
        Dim elasticity As Double = ModelAndAnalysis.Model.Material(ModelAndAnalysis.Model.Element(elementNumber - 1).Material - 1).ElasticModulus2.ConvertTo(ModelAndAnalysis.QuantityKind.ElasticModulus, ModelAndAnalysis.Model.Units)
        Dim area As Double = ModelAndAnalysis.Model.Section(ModelAndAnalysis.Model.Element(elementNumber - 1).Section - 1).Area.ConvertTo(ModelAndAnalysis.QuantityKind.Area, ModelAndAnalysis.Model.Units)
        force = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(elementNumber - 1, 1)
        stress = force / area
        Dim strain As Double = stress / elasticity

        Select Case plotType
            Case 4
                result = MathUtils.Interpolate(-maxForce, force, maxForce, -1, 1)
            Case 5
                result = MathUtils.Interpolate(-maxStress, stress, maxStress, -1, 1)
            Case 6
                result = MathUtils.Interpolate(-maxStrain, strain, maxStrain, -1, 1)
        End Select

        Return result
    End Function

End Module
