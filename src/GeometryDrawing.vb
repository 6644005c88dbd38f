' Converts model coordinates (y pointing up, multiplied by ps.Scale and shifted by ps.OffsetX and
' ps.OffsetY) to pixel coordinates and back. It draws lines, circles, arcs, ellipses, rotated text
' and arrows on a Graphics surface through those conversions. Routines that take ps map each point
' with ToDeviceLong and ToDeviceYLong, flipping y against g.VisibleClipBounds.Height; routines
' without ps take pixel values as they are. The text and arrow routines set g.Transform to a
' rotation about a pivot, draw, then apply the inverse rotation, so no net rotation is left but
' any transform set earlier is replaced. Colour helpers map numbers to a heat scale or a
' three-colour blend, and GetAngleStringFormat picks text alignment for a direction.
Imports System.Drawing.Drawing2D

''' <summary>
''' Creates the Graphic Layer for the program and makes the computation of conversion from real coordinates to Pixel coordinates
''' </summary>
Friend Module GeometryDrawing

    ''' <summary>
    ''' X is multiplied by ps.Scale, shifted by ps.OffsetX, and rounded by CLng with ties to
    ''' even. With Scale 50 and OffsetX 10, x = 2 maps to 90.
    ''' </summary>
    Public Function ToDeviceLong(ByVal Length As Double,
                                 ByVal ps As TrussSession.NodalLoad2) As Long
        ' The result is a Long; callers that need Integer pixels narrow it with CInt, which throws
        ' OverflowException if the mapped value lies outside the Integer range.
        Return CLng((Length * ps.Scale) - ps.OffsetX)
    End Function

    ''' <summary>
    ''' Y is flipped so model y grows upward on screen. With Height 400, Scale 50 and OffsetY
    ''' 20, y = 2 maps to 400 - 100 - 20 = 280.
    ''' </summary>
    Public Function ToDeviceYLong(ByVal Length As Double,
                                  ByVal ps As TrussSession.NodalLoad2, _
                                  ByVal Height As Integer) As Long
        ' Every caller in this module passes g.VisibleClipBounds.Height (or a value read from it)
        ' as Height, so changing the clip before drawing moves every flipped y.
        Return CLng(Height - (Length * ps.Scale) - ps.OffsetY)
    End Function

    ''' <summary>
    ''' Inverse of ToDeviceLong: adds the offset back, then divides by the scale. With Scale 50 and
    ''' OffsetX 10, pixel 90 gives (90 + 10) / 50 = 2.
    ''' </summary>
    Public Function FromDeviceX(ByVal Length As Integer, _
                                ByVal ps As TrussSession.NodalLoad2) As Double
        Return (Length + ps.OffsetX) / ps.Scale
    End Function

    ''' <summary>
    ''' Inverse of ToDeviceYLong, undoing the flip: with Height 400, Scale 50 and OffsetY 20, pixel
    ''' 280 gives (400 - 280 - 20) / 50 = 2.
    ''' </summary>
    Public Function FromDeviceY(ByVal Length As Integer,
                                ByVal ps As TrussSession.NodalLoad2,
                                ByVal Height As Integer) As Double
        Return (Height - Length - ps.OffsetY) / ps.Scale
    End Function

    ''' <summary>
    ''' Scales a distance without any offset or flip, so it suits sizes such as diameters rather
    ''' than positions; 0.3 at Scale 50 becomes 15 pixels.
    ''' </summary>
    Public Function ToDeviceLength(ByVal Length As Double,
                                   ByVal ps As TrussSession.NodalLoad2) As Long
        Return CLng(Length * ps.Scale)
    End Function

    ''' <summary>
    ''' Inverse of ToDeviceLength: 15 pixels at Scale 50 is 0.3 model units.
    ''' </summary>
    Public Function FromDeviceLength(ByVal Length As Integer,
                                     ByVal ps As TrussSession.NodalLoad2) As Double
        Return Length / ps.Scale
    End Function
    ''' <summary>
    ''' Both endpoints are in model units and are converted separately, so the segment keeps its
    ''' model slope with the y axis flipped on screen.
    ''' </summary>
    Public Sub DrawWorldLine(ByVal g As Graphics,
                             ByVal ps As TrussSession.NodalLoad2,
                             ByVal Color As Pen,
                             ByVal x As Double,
                             ByVal y1 As Double,
                             ByVal x2 As Double,
                             ByVal y2 As Double)
        g.DrawLine(
            Color,
            ToDeviceLong(x, ps),
            ToDeviceYLong(y1, ps, g.VisibleClipBounds.Height),
            ToDeviceLong(x2, ps),
            ToDeviceYLong(y2, ps, g.VisibleClipBounds.Height))
    End Sub
    ''' <summary>
    ''' The second endpoint is relative in model units: from (1, 1) with x2 = 2 and y2 = -1 the line
    ''' ends at model point (3, 0).
    ''' </summary>
    Public Sub DrawWorldOffsetLine(ByVal g As Graphics,
                                   ByVal ps As TrussSession.NodalLoad2,
                                   ByVal Color As Pen,
                                   ByVal x As Double,
                                   ByVal y1 As Double,
                                   ByVal x2 As Double,
                                   ByVal y2 As Double)
        g.DrawLine(
            Color,
            ToDeviceLong(x, ps),
            ToDeviceYLong(y1, ps, g.VisibleClipBounds.Height),
            ToDeviceLong(x + x2, ps),
            ToDeviceYLong(y1 + y2, ps, g.VisibleClipBounds.Height))
    End Sub

    ''' <summary>
    ''' The start point is converted from model units, but x2 and y2 are raw pixel offsets added
    ''' after conversion, so a positive y2 goes down on screen.
    ''' </summary>
    Public Sub DrawPixelOffsetLine(ByVal g As Graphics,
                                   ByVal ps As TrussSession.NodalLoad2,
                                   ByVal Color As Pen,
                                   ByVal x As Double,
                                   ByVal y1 As Double,
                                   ByVal x2 As Integer,
                                   ByVal y2 As Integer)
        ' CInt narrows the Long result and throws OverflowException if it does not fit an Integer.
        Dim xi As Integer = CInt(ToDeviceLong(x, ps))
        Dim yi As Integer = CInt(ToDeviceYLong(y1, ps, g.VisibleClipBounds.Height))
        g.DrawLine(Color,
                   xi,
                   yi,
                   xi + x2,
                   yi + y2)
    End Sub

    ''' <summary>
    ''' Takes pixel coordinates as given, with no scaling or flip; DrawArrow uses it for the shaft
    ''' while the rotation is active.
    ''' </summary>
    Public Sub DrawPixelLine(ByVal g As Graphics,
                             ByVal Color As Pen,
                             ByVal x1 As Integer,
                             ByVal y1 As Integer,
                             ByVal x2 As Integer,
                             ByVal y2 As Integer)
        g.DrawLine(Color, x1, y1, x2, y2)
    End Sub
    ''' <summary>
    ''' The second point is relative to the first, in pixels: (10, 10) with x2 = 5 and y2 = 0 ends
    ''' at (15, 10).
    ''' </summary>
    Public Sub DrawPixelSizedLine(ByVal g As Graphics,
                                  ByVal Color As Pen,
                                  ByVal x1 As Integer,
                                  ByVal y1 As Integer,
                                  ByVal x2 As Integer,
                                  ByVal y2 As Integer)
        g.DrawLine(Color, x1, y1, x1 + x2, y1 + y2)
    End Sub
    ''' <summary>
    ''' The start is the converted model point shifted by offsetX and offsetY pixels, and the end is
    ''' that shifted start plus x2 and y2 pixels, so offset and length both count from the start.
    ''' </summary>
    Public Sub DrawOffsetSegment(ByVal g As Graphics,
                                 ByVal ps As TrussSession.NodalLoad2,
                                 ByVal Color As Pen,
                                 ByVal x As Double,
                                 ByVal y1 As Double,
                                 ByVal offsetX As Integer,
                                 ByVal offsetY As Integer,
                                 ByVal x2 As Integer,
                                 ByVal y2 As Integer)
        g.DrawLine(
            Color,
            ToDeviceLong(x, ps) + offsetX,
            ToDeviceYLong(y1, ps, g.VisibleClipBounds.Height) + offsetY,
            ToDeviceLong(x, ps) + offsetX + x2,
            ToDeviceYLong(y1, ps, g.VisibleClipBounds.Height) + offsetY + y2)
    End Sub
    ''' <summary>
    ''' The start is shifted by offsetX and offsetY like DrawOffsetSegment, but the end is the
    ''' unshifted converted point plus x2 and y2, so both ends are measured from the model point.
    ''' </summary>
    Public Sub DrawOffsetSegmentAlt(ByVal g As Graphics, _
                                    ByVal ps As TrussSession.NodalLoad2, _
                                    ByVal Color As Pen, _
                                    ByVal x As Double, _
                                    ByVal y1 As Double, _
                                    ByVal offsetX As Integer,
                                    ByVal offsetY As Integer,
                                    ByVal x2 As Integer,
                                    ByVal y2 As Integer)
        g.DrawLine(Color, _
            ToDeviceLong(x, ps) + offsetX, _
            ToDeviceYLong(y1, ps, g.VisibleClipBounds.Height) + offsetY, _
            ToDeviceLong(x, ps) + x2, _
            ToDeviceYLong(y1, ps, g.VisibleClipBounds.Height) + y2)
    End Sub

#Region "Draw Circles"
    ''' <summary>
    ''' Radius r is in model units. The rectangle's corner is the model point (x - r, y - r), which
    ''' after the flip is the bottom-left on screen, and the negative height makes it span upward by
    ''' the scaled diameter.
    ''' </summary>
    Public Sub DrawCircleMarker(ByVal g As Graphics, _
                                ByVal ps As TrussSession.NodalLoad2, _
                                ByVal Color As Pen, _
                                ByVal x As Double, _
                                ByVal y As Double, _
                                ByVal r As Double)
        g.DrawEllipse(Color, New Rectangle(ToDeviceLong(x - r, ps), _
                                           ToDeviceYLong(y - r, ps, g.VisibleClipBounds.Height), _
                                           ToDeviceLength(2 * r, ps), _
                                           -ToDeviceLength(2 * r, ps)))
    End Sub
    ''' <summary>
    ''' Fill counterpart of DrawCircleMarker with the same model-unit radius and upward-spanning
    ''' rectangle.
    ''' </summary>
    Public Sub FillCircleMarker(ByVal g As Graphics,
                                ByVal ps As TrussSession.NodalLoad2,
                                ByVal Color As Brush,
                                ByVal x As Double,
                                ByVal y As Double,
                                ByVal r As Double)
        g.FillEllipse(Color, New Rectangle(ToDeviceLong(x - r, ps),
                                           ToDeviceYLong(y - r, ps, g.VisibleClipBounds.Height),
                                           ToDeviceLength(2 * r, ps),
                                           -ToDeviceLength(2 * r, ps)))
    End Sub
    ''' <summary>
    ''' Radius r is in pixels around the converted centre: the corner sits r pixels below the centre
    ''' on screen and the height of -2r reaches r pixels above it.
    ''' </summary>
    Public Sub DrawSizedCircle(ByVal g As Graphics, _
                               ByVal ps As TrussSession.NodalLoad2, _
                               ByVal color As Pen, _
                               ByVal x As Double, _
                               ByVal y As Double, _
                               ByVal r As Integer)
        g.DrawEllipse(
            color, _
            New Rectangle(ToDeviceLong(x, ps) - r, _
                          ToDeviceYLong(y, ps, g.VisibleClipBounds.Height) + r, _
                          2 * r, _
                          -2 * r))
    End Sub
    ''' <summary>
    ''' x, y and r are all pixels, with no conversion; CInt rounds the Double centre minus or plus r
    ''' using ties to even.
    ''' </summary>
    Public Sub DrawPixelCircleAt(ByVal g As Graphics, _
                                 ByVal color As Pen, _
                                 ByVal x As Double, _
                                 ByVal y As Double, _
                                 ByVal r As Integer)
        g.DrawEllipse(color,
                       New Rectangle(CInt(x - r),
                                     CInt(y + r),
                                     2 * r,
                                     -2 * r))
    End Sub
    ''' <summary>
    ''' Only the centre is converted; r is a pixel radius despite being a Double, rounded with CInt
    ''' when the rectangle is built.
    ''' </summary>
    Public Sub FillRoundedCircle(ByVal g As Graphics, _
                                 ByVal ps As TrussSession.NodalLoad2, _
                                 ByVal Color As Brush, _
                                 ByVal x As Double, _
                                 ByVal y As Double, _
                                 ByVal r As Double)

        g.FillEllipse(Color, _
                      New Rectangle(CInt(ToDeviceLong(x, ps) - r), _
                                    CInt(ToDeviceYLong(y, ps, g.VisibleClipBounds.Height) + r), _
                                    CInt(2 * r), _
                                    CInt(-2 * r)))
    End Sub
    ''' <summary>
    ''' Fills first and outlines second over the same pixel-radius rectangle, so the outline is
    ''' drawn over the edge of the fill.
    ''' </summary>
    Public Sub FillAndOutlineCircle(ByVal g As Graphics, _
                                    ByVal ps As TrussSession.NodalLoad2, _
                                    ByVal BColor As Brush, _
                                    ByVal pColor As Pen, _
                                    ByVal x As Double, _
                                    ByVal y As Double, _
                                    ByVal r As Double)
        ' The rectangle is built the same way as in FillRoundedCircle, from the converted centre
        ' and a pixel radius r.
        g.FillEllipse(BColor, _
                      New Rectangle(CInt(ToDeviceLong(x, ps) - r), _
                                    CInt(ToDeviceYLong(y, ps, g.VisibleClipBounds.Height) + r), _
                                    CInt(2 * r), _
                                    CInt(-2 * r)))
        ' Drawn after the fill so the pen outline sits on top.
        g.DrawEllipse(pColor, _
                      New Rectangle(CInt(ToDeviceLong(x, ps) - r), _
                                    CInt(ToDeviceYLong(y, ps, g.VisibleClipBounds.Height) + r), _
                                    CInt(2 * r), _
                                    CInt(-2 * r)))
    End Sub
    ''' <summary>
    ''' Radius is in model units. Using y + r, the top of the circle in model terms, gives the
    ''' smallest screen y after the flip, so the rectangle has a positive height. Both angles are
    ''' negated because GDI+ measures arcs clockwise on a y-down screen, so positive angles here run
    ''' counterclockwise as seen.
    ''' </summary>
    Public Sub DrawArcSegment(ByVal g As Graphics, _
                              ByVal ps As TrussSession.NodalLoad2, _
                              ByVal Color As Pen, _
                              ByVal x As Double, _
                              ByVal y As Double, _
                              ByVal r As Double, _
                              ByVal BeginAngle As Single, _
                              ByVal sweepAngle As Single)
        g.DrawArc(Color, _
                  New Rectangle(CInt(ToDeviceLong(x - r, ps)), _
                                CInt(ToDeviceYLong(y + r, ps, g.VisibleClipBounds.Height)), _
                                CInt(ToDeviceLength(2 * r, ps)), _
                                CInt(ToDeviceLength(2 * r, ps))), _
                                    -BeginAngle, _
                                    -sweepAngle)
    End Sub
    ''' <summary>
    ''' Radius r is in pixels around the converted centre, and the angles are negated as in
    ''' DrawArcSegment. The arc is skipped when r is zero or negative, since the width and height
    ''' are then 2r and not positive.
    ''' </summary>
    Public Sub DrawArcIfVisible(ByVal g As Graphics, _
                                ByVal ps As TrussSession.NodalLoad2, _
                                ByVal Color As Pen, _
                                ByVal x1 As Double, _
                                ByVal y1 As Double, _
                                ByVal r As Integer, _
                                ByVal BeginAngle As Single, _
                                ByVal sweepAngle As Single)
        ' The top-left corner is the converted centre minus r pixels on both axes, because the
        ' rectangle is built directly in screen space.
        Dim x As Integer = CInt(ToDeviceLong(x1, ps)) - r
        Dim y As Integer = CInt(ToDeviceYLong(y1, ps, g.VisibleClipBounds.Height)) - r
        Dim rec As New Rectangle(x, _
                                 y, _
                                 2 * r, _
                                 2 * r)
        If rec.Height > 0 And rec.Width > 0 Then g.DrawArc(Color, rec, -BeginAngle, -sweepAngle)
    End Sub
    ''' <summary>
    ''' r1 is the horizontal and r2 the vertical half-axis in model units. The corner is the screen
    ''' bottom-left and the height is negative so the ellipse spans upward, as in DrawCircleMarker.
    ''' </summary>
    Public Sub DrawEllipseOffset(ByVal g As Graphics, _
                                 ByVal ps As TrussSession.NodalLoad2, _
                                 ByVal Color As Pen, _
                                 ByVal x As Double, _
                                 ByVal y As Double, _
                                 ByVal r1 As Double, _
                                 ByVal r2 As Double)
        g.DrawEllipse(Color, _
                      New Rectangle(CInt(ToDeviceLong(x - r1, ps)), _
                                    CInt(ToDeviceYLong(y - r2, ps, g.VisibleClipBounds.Height)), _
                                    CInt(ToDeviceLength(2 * r1, ps)), _
                                    CInt(-ToDeviceLength(2 * r2, ps))))
    End Sub
    ''' <summary>
    ''' Fill counterpart of DrawEllipseOffset, using the same rectangle.
    ''' </summary>
    Public Sub FillEllipseOffset(ByVal g As Graphics, _
                                 ByVal ps As TrussSession.NodalLoad2, _
                                 ByVal Color As Brush, _
                                 ByVal x As Double, _
                                 ByVal y As Double, _
                                 ByVal r1 As Double, _
                                 ByVal r2 As Double)
        g.FillEllipse(Color, _
                      New Rectangle(CInt(ToDeviceLong(x - r1, ps)), _
                                    CInt(ToDeviceYLong(y - r2, ps, g.VisibleClipBounds.Height)), _
                                    CInt(ToDeviceLength(2 * r1, ps)), _
                                    CInt(-ToDeviceLength(2 * r2, ps))))
    End Sub
#End Region

    ''' <summary>
    ''' x, y and pivot are in model units and converted to pixels. A pivot of exactly (0, 0) stands
    ''' for rotating about the text point itself, so a real pivot at the model origin cannot be
    ''' requested. Rotate is negated so positive values turn the text counterclockwise on screen.
    ''' </summary>
    Public Sub DrawRotatedLabel(ByVal g As Graphics, _
                                ByVal ps As TrussSession.NodalLoad2, _
                                ByVal Font As Font, _
                                ByVal fColor As Brush, _
                                ByVal x As Double, _
                                ByVal y As Double, _
                                ByVal s As String, _
                                ByVal Rotate As Single, _
                                ByVal pivot As PointF, _
                                ByVal sf As System.Drawing.StringFormat, _
                                ByVal dx As Integer, _
                                ByVal dy As Integer)
        ' The clip height is read once so the pivot and the text position are flipped against the
        ' same height.
        Dim vh As Integer = CInt(g.VisibleClipBounds.Height)
        Dim p As New System.Drawing.Drawing2D.Matrix
        Dim tempSf As New StringFormat
        ' Without a caller format the text is anchored at its top-left corner.
        If sf Is Nothing Then
            tempSf.LineAlignment = StringAlignment.Near
            tempSf.Alignment = StringAlignment.Near
        Else
            tempSf = sf
        End If
        If pivot.X = 0 AndAlso pivot.Y = 0 Then
            pivot.X = CType(x, Single)
            pivot.Y = CType(y, Single)
        End If
        ' The pivot is converted after the default is applied, so the rotation centre is in pixels
        ' like the drawing coordinates.
        Dim P_f As New PointF(CSng(ToDeviceLong(pivot.X, ps)), CSng(ToDeviceYLong(pivot.Y, ps, vh)))
        ' The matrix starts as the identity, so g.Transform becomes only this rotation and any
        ' transform set before the call is dropped.
        p.RotateAt(-Rotate, P_f, System.Drawing.Drawing2D.MatrixOrder.Append)
        g.Transform = p
        ' dx and dy are pixels added after conversion, so a positive dy moves the text down on
        ' screen, whereas DrawArrow subtracts dy.
        g.DrawString(s, Font, fColor,
                     CSng(ToDeviceLong(x, ps) + dx),
                     CSng(ToDeviceYLong(y, ps, vh) + dy),
                     tempSf)
        ' Rotating by the opposite angle about the same point cancels the first rotation, so the
        ' surface is left with no net rotation for later drawing.
        p.RotateAt(Rotate, P_f)
        g.Transform = p
        p.Dispose()

    End Sub
    ''' <summary>
    ''' Same as DrawRotatedLabel except that x, y, pivot, dx and dy are all pixels with no model
    ''' conversion, so a positive dy moves the text down.
    ''' </summary>
    Public Sub DrawRotatedTextDirect(ByVal g As Graphics, _
                                     ByVal Font As Font, _
                                     ByVal fColor As Brush, _
                                     ByVal x As Double, _
                                     ByVal y As Double, _
                                     ByVal s As String, _
                                     ByVal Rotate As Single, _
                                     ByVal pivot As PointF, _
                                     ByVal sf As System.Drawing.StringFormat, _
                                     ByVal dx As Integer, _
                                     ByVal dy As Integer)

        Dim p As New System.Drawing.Drawing2D.Matrix
        Dim tempSf As New StringFormat
        If sf Is Nothing Then
            tempSf.LineAlignment = StringAlignment.Near
            tempSf.Alignment = StringAlignment.Near
        Else
            tempSf = sf
        End If
        ' As in DrawRotatedLabel, a pivot of (0, 0) is replaced by the text point.
        If pivot.X = 0 AndAlso pivot.Y = 0 Then
            pivot.X = CType(x, Single)
            pivot.Y = CType(y, Single)
        End If
        Dim P_f As New PointF(pivot.X, pivot.Y)
        p.RotateAt(-Rotate, P_f, System.Drawing.Drawing2D.MatrixOrder.Append)
        g.Transform = p
        g.DrawString(s, Font, fColor, CSng(x + dx), CSng(y + dy), tempSf)
        ' Undoes the rotation so later drawing on g is not rotated.
        p.RotateAt(Rotate, P_f)
        g.Transform = p
        p.Dispose()
        ' Only the format created here is disposed; a format passed in by the caller is left for
        ' the caller to dispose.
        If sf Is Nothing Then tempSf.Dispose()
    End Sub
#Region "MemberLine"
    ''' <summary>
    ''' Draws a horizontal arrow pointing right from the converted model point shifted by dx pixels
    ''' right and dy pixels up, then rotates it by BeginAngle degrees counterclockwise about the
    ''' unshifted converted point. ArrowLength is the shaft length up to the tip, ArrowsHeight the
    ''' head length along the shaft and ArrowsWidth the head width, all in pixels.
    ''' </summary>
    Public Sub DrawArrow(ByVal g As Graphics, ByVal ps As TrussSession.NodalLoad2, _
                               ByVal pLine As Pen, ByVal dLine As Pen, _
                               ByVal x As Double, ByVal y As Double, _
                               ByVal dx As Integer, ByVal dy As Integer, _
                               ByVal BeginAngle As Double, _
                               ByVal ArrowLength As Integer, _
                               ByVal ArrowsHeight As Integer, _
                               ByVal ArrowsWidth As Integer, _
                               ByVal FillArrow As Boolean, _
                               ByVal FillColor As Brush, _
                               ByVal ScaleArrow As Boolean)
        ' A zero length is raised to 1 so the ratio below never divides by zero.
        If ArrowLength = 0 Then ArrowLength = 1
        Dim yBase As Integer
        Dim points() As PointF
        Dim GP As GraphicsPath
        Dim x1 As Integer
        Dim p As New System.Drawing.Drawing2D.Matrix
        Dim y1, xBase, xHead As Integer
        Dim xi As Integer = CInt(ToDeviceLong(x, ps))
        Dim yi As Integer = CInt(ToDeviceYLong(y, ps, g.VisibleClipBounds.Height))
        x1 = xi + dx
        y1 = yi - dy
        ' Worked example: x1 = 100, ArrowLength 40, ArrowsHeight 10 and ArrowsWidth 8 give a head
        ' base at 130, a tip at 140, and head corners 4 pixels above and below the shaft.
        xBase = x1 + ArrowLength - ArrowsHeight
        yBase = y1
        xHead = xBase
        Dim yTop As Integer = CInt(yBase - ArrowsWidth / 2.0)
        ' The tip is fixed here and is not moved by the scaling branch, so it always lies
        ' ArrowLength pixels from x1.
        Dim xTip As Integer = x1 + ArrowLength
        Dim yTip As Integer = yBase
        Dim xBottom As Integer = xHead
        Dim yBottom As Integer = CInt(yBase + ArrowsWidth / 2.0)
        Dim ratio As Double
        If ScaleArrow Then
            ' With ArrowLength 5, ArrowsHeight 10 and ArrowsWidth 8, ratio is 2, the head base
            ' moves back to x1 so the head fills the whole length, and the half-width shrinks from
            ' 4 to 2.
            If ArrowLength < ArrowsHeight Then
                'the arrow head is longer than the arrow: shrink it to fit
                ratio = ArrowsHeight / ArrowLength
                xBase = x1
                yBase = y1
                xHead = xBase
                yTop = CInt(yBase - ArrowsWidth / 2.0 / ratio)
                xBottom = xHead
                yBottom = CInt(yBase + ArrowsWidth / 2.0 / ratio)
            End If
        End If
        ' The rotation centre is the converted model point, not the dx/dy-shifted start, so the
        ' offset turns with the arrow.
        Dim center As New PeltaTra.MathGeometry.TwoDPoint(xi, yi)
        ' As in the text routines, the new identity matrix makes this rotation replace any
        ' transform already on g.
        p.RotateAt(CSng(-BeginAngle), CType(center, PointF), System.Drawing.Drawing2D.MatrixOrder.Append)
        g.Transform = p
        ' The three points run top corner, tip, bottom corner; left open they draw the two strokes
        ' of an open head, closed they form a triangle.
        points = New PointF(2) {}
        points(0).X = CSng(xHead)
        points(0).Y = CSng(yTop)
        points(1).X = CSng(xTip)
        points(1).Y = CSng(yTip)
        points(2).X = CSng(xBottom)
        points(2).Y = CSng(yBottom)
        GP = New GraphicsPath(System.Drawing.Drawing2D.FillMode.Alternate)
        GP.StartFigure()
        GP.AddLines(points)
        Select Case FillArrow
            Case False
                ' Open head: the shaft runs all the way to the tip and the head is stroked as a V.
                DrawPixelLine(g, pLine, x1, y1, xTip, yTip)
                g.DrawPath(dLine, GP)
            Case True
                ' Filled head: the shaft stops at the head base so it does not show through the
                ' triangle, which is closed, filled, then outlined with dLine.
                DrawPixelLine(g, pLine, x1, y1, xBase, yBase)
                GP.CloseFigure()
                g.FillPath(FillColor, GP)
                g.DrawPath(dLine, GP)
        End Select
        ' Applies the opposite rotation about the same centre, leaving no net rotation on g.
        p.RotateAt(CSng(BeginAngle), CType(center, PointF))
        g.Transform = p
        GP.Dispose()
        p.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' the returned value is needed to obtain background - forecolor contrast
    ''' </summary>
    ''' <param name="c">the background color</param>
    ''' <returns>the inverted color</returns>
    Public Function InvertColor(ByVal c As System.Drawing.Color) As Color
        ' Alpha is not carried over, so the result is always opaque; for example (200, 30, 0)
        ' becomes (55, 225, 255).
        Return Color.FromArgb(255 - c.R, 255 - c.G, 255 - c.B)
    End Function

    ''' <summary>
    ''' Maps a value in 0 to 1 onto a blue, cyan, green, yellow, red scale in four equal bands. Each
    ''' upper bound is inclusive, so 0.25 falls in the first band, where cyan is reached.
    ''' </summary>
    Public Function ValueToHeatColor(value As Double) As Color
        Dim red, green, blue As Double
        ' Values below 0 fall into the first band. Values above 1, or NaN, match no case, so red,
        ' green and blue stay 0 and the result is black.
        Select Case value
            Case <= 0.25
                'blue to cyan
                red = 0 : green = MathUtils.Interpolate(0, value, 0.25, 0, 255) : blue = 255
            Case <= 0.5
                'Cyan to green
                red = 0 : green = 255 : blue = MathUtils.Interpolate(0.25, value, 0.5, 255, 0)
            Case <= 0.75
                'green to yellow
                red = MathUtils.Interpolate(0.5, value, 0.75, 0, 255) : green = 255 : blue = 0
            Case <= 1
                'yellow to red
                red = 255 : green = MathUtils.Interpolate(0.75, value, 1, 255, 0) : blue = 0
        End Select
        ' CInt rounds each channel with ties to even before building an opaque colour.
        Return Color.FromArgb(CInt(red), CInt(green), CInt(blue))
    End Function
    ''' <summary>
    ''' Blends linearly from Colora at -l to Colorb at 0, then from Colorb at 0 to ColorX at l
    ''' </summary>
    ''' <param name="value">the value to color</param>
    ''' <param name="l">the half range of the values</param>
    ''' <returns>the blended color</returns>
    Public Function BlendColor(value As Double, l As Double, Colora As Color, Colorb As Color, ColorX As Color) As Color
        Dim red, green, blue As Double
        ' The lower end of the range is the negative of the half range, so the blend is symmetric
        ' about zero.
        Dim A1 As Double = -l
        ' A zero range (every value zero) takes the middle colour; interpolating would divide by 0.
        If l = 0 Then Return Color.FromArgb(Colorb.R, Colorb.G, Colorb.B)
        ' A value of exactly 0 takes the first branch, which ends at Colorb, so both halves meet
        ' at the middle colour.
        Select Case value
            Case <= 0
                'Color A To color B

                red = MathUtils.Interpolate(A1, value, 0, CDbl(Colora.R), CDbl(Colorb.R))
                green = MathUtils.Interpolate(A1, value, 0, CDbl(Colora.G), CDbl(Colorb.G))
                blue = MathUtils.Interpolate(A1, value, 0, CDbl(Colora.B), CDbl(Colorb.B))

            Case Else
                'Color B To color C
                red = MathUtils.Interpolate(0, value, l, CDbl(Colorb.R), CDbl(ColorX.R))
                green = MathUtils.Interpolate(0, value, l, CDbl(Colorb.G), CDbl(ColorX.G))
                blue = MathUtils.Interpolate(0, value, l, CDbl(Colorb.B), CDbl(ColorX.B))

        End Select
        ' Only the RGB channels are blended; the alpha of the input colours is ignored and the
        ' result is opaque.
        Return Color.FromArgb(CInt(red), CInt(green), CInt(blue))

    End Function

    ''' <summary>
    ''' gives the text alignment for a label placed in the direction of the angle x in degrees
    ''' </summary>
    ''' <param name="x">the angle in degrees</param>
    ''' <returns>the string format with the alignments</returns>
    Public Function GetAngleStringFormat(ByVal x As Double) As StringFormat
        Dim Formatex As New StringFormat
        ' Removing a multiple of 360 and then adding 360 to negatives brings the angle into the 0
        ' to 360 range before it is matched to 45-degree compass sectors.
        x -= MathUtils.RoundToMultiple(x, 360.0)
        If x < 0 Then x += 360.0
        ' Sector bounds overlap, and Select Case takes the first match, so a boundary such as 22.5
        ' belongs to the lower sector. An angle matching no case keeps the StringFormat defaults.
        Select Case x
            Case 0.0 To 22.5
                ' East
                Formatex.Alignment = StringAlignment.Near
                Formatex.LineAlignment = StringAlignment.Center
            Case 22.5 To 67.5
                ' North-East
                Formatex.Alignment = StringAlignment.Near
                Formatex.LineAlignment = StringAlignment.Far
            ' North: text is centred horizontally with its bottom at the point, so it sits above
            ' it; for example 100 degrees lands here.
            Case 67.5 To 112.5
                Formatex.Alignment = StringAlignment.Center
                Formatex.LineAlignment = StringAlignment.Far
            ' North-west: the text ends at the point and sits above it.
            Case 112.5 To 157.5
                Formatex.Alignment = StringAlignment.Far
                Formatex.LineAlignment = StringAlignment.Far
            ' West: the text ends at the point and is centred vertically on it, so 200 degrees
            ' places the label to the left.
            Case 157.5 To 202.5
                Formatex.Alignment = StringAlignment.Far
                Formatex.LineAlignment = StringAlignment.Center

            ' South-west: the text ends at the point and hangs below it.
            Case 202.5 To 247.5
                Formatex.Alignment = StringAlignment.Far
                Formatex.LineAlignment = StringAlignment.Near
            ' South: the text is centred horizontally with its top at the point, so it hangs
            ' below.
            Case 247.5 To 292.5
                Formatex.Alignment = StringAlignment.Center
                Formatex.LineAlignment = StringAlignment.Near
            ' South-east: the text starts at the point and hangs below it.
            Case 292.5 To 337.5
                Formatex.Alignment = StringAlignment.Near
                Formatex.LineAlignment = StringAlignment.Near
            ' Back to east: the text starts at the point and is centred vertically, matching the
            ' first sector.
            Case 337.5 To 360.0
                Formatex.Alignment = StringAlignment.Near
                Formatex.LineAlignment = StringAlignment.Center

        End Select
        Return Formatex
    End Function
End Module
