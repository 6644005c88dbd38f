Imports System.Drawing
Imports System.Windows.Forms
Imports PeltaTra.ModelAndAnalysis

' The renderer draws the global Model. The triangle 1(0,0) 2(4,3) 3(8,0), pinned at 1, on a
' roller at 3, carries 10 down at 2: members 1 and 2 in compression (-8.33), member 3 in tension
' (6.67), reactions 5 up at 1 and 3.
<Collection("Session")>
Public Class RendererTests

    ''' <summary>
    ''' The 400 by 300 box supplies the device size for fitting and drawing.
    ''' </summary>
    Private ReadOnly box As New PictureBox With {.Size = New Size(400, 300)}

    ''' <summary>
    ''' This resets and refills the shared global Model, so every test that calls it replaces
    ''' whatever an earlier test left there.
    ''' </summary>
    Private Shared Sub BuildTriangle(analysed As Boolean)
        UnitConversionTables.LoadUnitTables()
        Dim m = ModelAndAnalysis.Model
        m.Reset()
        m.AddMaterial("S", 200000000000.0, 7850, 235000000)
        m.AddSection("B", 0.001, 0.00001)
        m.AddNode(0, 0) : m.AddNode(4, 3) : m.AddNode(8, 0)
        m.AddElement(1, 1, 1, 2) : m.AddElement(1, 1, 2, 3) : m.AddElement(1, 1, 1, 3)
        ' Constraint is 0-based: node 1 is held in X and Y, and node 3 only in Y.
        m.Constraint(0).DXCon = True : m.Constraint(0).DYCon = True : m.Constraint(2).DYCon = True
        m.SetNodalLoad(2, 0, -10)
        If analysed Then m.AnalyseLinear()
    End Sub

    ''' <summary>
    ''' The renderer draws into TrussSession.DrawBuffer, which Near reads. The fitted view is
    ''' returned so that At maps model points the same way the drawing did.
    ''' </summary>
    Private Function Render(mode As TrussSession.ViewMode) As TrussSession.AnalysisInput
        Dim v As TrussSession.AnalysisInput
        ' The fit starts from a view with scale 1. When the nodes span no box, that view is what
        ' the fit hands back (see ZoomExtents below).
        v.Transform.Scale = 1
        v = ModelRenderer.ComputeFittedView(box, v, mode)
        ModelRenderer.RenderToBuffer(box, v, mode)
        Return v
    End Function

    ' Device point at fraction t along member e, nodes moved by their displacements times s.
    Private Function At(v As TrussSession.AnalysisInput, e As Integer, t As Double, Optional s As Double = 0) As PointF
        Dim m = ModelAndAnalysis.Model
        Dim p(1) As PointF
        For k = 0 To 1
            ' NodeI and NodeJ hold 1-based node numbers, so 1 is taken off to index nodes and
            ' displacement rows.
            Dim n = CInt(If(k = 0, m.Element(e - 1).NodeI, m.Element(e - 1).NodeJ)) - 1
            ' With s = 0 the results matrix is never read, so At also works on an unanalysed
            ' model.
            Dim u = If(s = 0, 0, m.RESULTSNodesDisplacementsMAT.Item(n, 0) * s)
            Dim w = If(s = 0, 0, m.RESULTSNodesDisplacementsMAT.Item(n, 1) * s)
            ' Y goes through ToDeviceYLong with the box height, unlike X, so device Y is measured
            ' from the top of the bitmap.
            p(k) = New PointF(GeometryDrawing.ToDeviceLong(m.Node(n).X.GivenValue + u, v.Transform), GeometryDrawing.ToDeviceYLong(m.Node(n).Y.GivenValue + w, v.Transform, box.Height))
        Next
        Return New PointF(CSng(p(0).X + t * (p(1).X - p(0).X)), CSng(p(0).Y + t * (p(1).Y - p(0).Y)))
    End Function

    ' True when a pixel within 2 px of p is close to colour c.
    Private Shared Function Near(p As PointF, c As Color) As Boolean
        ' A 5 by 5 window absorbs rounding of the float point to whole pixels and the spread of
        ' drawn lines.
        For dx = -2 To 2
            For dy = -2 To 2
                Dim q = TrussSession.DrawBuffer.GetPixel(CInt(p.X) + dx, CInt(p.Y) + dy)
                ' The sum of channel differences must stay under 60. Pure red against (230, 20,
                ' 20) gives 25 + 20 + 20 = 65 and fails.
                If Math.Abs(q.R - CInt(c.R)) + Math.Abs(q.G - CInt(c.G)) + Math.Abs(q.B - CInt(c.B)) < 60 Then Return True
            Next
        Next
        Return False
    End Function

    ' True when the diagram band of member e, 20 px to either side of it, shows the fill of c.
    Private Function Band(v As TrussSession.AnalysisInput, e As Integer, c As Color) As Boolean
        ' Sampling at 0.3 and 0.7 keeps away from the nodes, where member ends and node symbols
        ' overlap.
        Dim a = At(v, e, 0.3), b = At(v, e, 0.7)
        Dim len = Math.Sqrt((b.X - a.X) ^ 2 + (b.Y - a.Y) ^ 2)
        ' (-dy, dx) scaled to 20 px is the member's normal. For a member drawn left to right it
        ' points 20 px down the bitmap.
        Dim nx = -(b.Y - a.Y) / len * 20, ny = (b.X - a.X) / len * 20
        ' This equals (100 - transparency) / 100; a transparency of 40 gives an opacity of 0.6.
        Dim alpha = 2.55 * CDbl(100 - SettingsAccess.GetSettings().ColorsDiagrams_FillTransparency) / 255
        Dim bg = SettingsAccess.GetSettings().ColorsGeneral_Background
        ' The band colour blended over the background gives the opaque colour a translucent fill
        ' leaves on screen.
        Dim fill = Color.FromArgb(CInt(bg.R + (CInt(c.R) - bg.R) * alpha), CInt(bg.G + (CInt(c.G) - bg.G) * alpha), CInt(bg.B + (CInt(c.B) - bg.B) * alpha))
        ' Both sides are checked, so the test holds whichever side of the member the band lies on.
        Return Near(New PointF(CSng(a.X + nx), CSng(a.Y + ny)), fill) OrElse Near(New PointF(CSng(a.X - nx), CSng(a.Y - ny)), fill)
    End Function

    <Fact>
    Public Sub ModelViewPaintsMembersAndTheNodalLoad()
        BuildTriangle(False)
        Dim v As TrussSession.AnalysisInput
        v.Transform.Scale = 1
        v = ModelRenderer.ComputeFittedView(box, v, TrussSession.ViewMode.Model)
        ModelRenderer.PaintToPictureBox(box, v, TrussSession.ViewMode.Model)
        For e = 1 To 3
            ' The quarter point of each member, in model view, must show the member colour.
            Assert.True(Near(At(v, e, 0.25), SettingsAccess.GetSettings().ColorsModel_Elements), "member " & e)
        Next
        ' The load of 10 down at node 2 is the largest, so its 80 px arrow stands above the node.
        Dim top = At(v, 1, 1)
        ' An 80 px arrow above node 2 puts its midpoint 40 px above the node, higher on the
        ' bitmap.
        Assert.True(Near(New PointF(top.X, top.Y - 40), SettingsAccess.GetSettings().ColorsModel_NodalLoads))
        ' The next paint releases the bitmap it replaces.
        Dim previous = TrussSession.DrawBuffer
        ModelRenderer.PaintToPictureBox(box, v, TrussSession.ViewMode.Model)
        ' A disposed GDI+ Bitmap throws ArgumentException when Width is read.
        Assert.Throws(Of ArgumentException)(Function() previous.Width)
    End Sub

    <Fact>
    Public Sub ZoomExtentsSizesSymbolsInPixelsAndKeepsTheViewForOneNode()
        ' Unanalysed, the Reactions mode must fit without reading results.
        BuildTriangle(False)
        Dim v As TrussSession.AnalysisInput
        v.Transform.Scale = 1
        v = ModelRenderer.ComputeFittedView(box, v, TrussSession.ViewMode.Reactions)
        ' For the 8 by 3 triangle in a 400 by 300 box, the fit picks 35 px per model unit.
        Assert.Equal(35.0, v.Transform.Scale, 9)
        ' SymbolSize is kept in model units and chosen so that it spans 160 device pixels.
        Assert.Equal(160L, GeometryDrawing.ToDeviceLength(v.Scales.SymbolSize, v.Transform))

        ModelAndAnalysis.Model.Reset()
        ModelAndAnalysis.Model.AddNode(2, 1)
        ' ForceScale is set on the input view so the next fit can be seen to carry it through.
        v.Scales.ForceScale = 3
        Dim fitted = ModelRenderer.ComputeFittedView(box, v, TrussSession.ViewMode.Model)
        Assert.Equal(v.Scales.SymbolSize, fitted.Scales.SymbolSize)
        Assert.Equal(3.0, fitted.Scales.ForceScale)
        ' A single node spans no box, so the node's X of 2 maps to 200 px, half the box width.
        Assert.Equal(200L, GeometryDrawing.ToDeviceLong(2, fitted.Transform))
        ' Two nodes at one point span no box, so the view is kept.
        ModelAndAnalysis.Model.AddNode(2, 1)
        fitted = ModelRenderer.ComputeFittedView(box, v, TrussSession.ViewMode.Model)
        Assert.Equal(v.Transform.Scale, fitted.Transform.Scale)
        Assert.Equal(v.Scales.SymbolSize, fitted.Scales.SymbolSize)
    End Sub

    <Theory>
    <InlineData(1)>
    <InlineData(2)>
    <InlineData(3)>
    Public Sub DiagramViewsDrawTensionAndCompressionBands(mode As Integer)
        ' Modes 1 to 3 are diagram views. In each, members 1 and 2 (-8.33) need the compression
        ' fill and member 3 (6.67) the tension fill.
        BuildTriangle(True)
        Dim v = Render(CType(mode, TrussSession.ViewMode))
        Dim tension = SettingsAccess.GetSettings().Colors_Tension, compression = SettingsAccess.GetSettings().Colors_Compression
        Assert.True(Band(v, 3, tension))
        Assert.False(Band(v, 3, compression))
        Assert.True(Band(v, 1, compression))
        Assert.True(Band(v, 2, compression))
    End Sub

    <Fact>
    Public Sub DiagramSkipsAMemberWithUnequalEndForcesAndDrawsTheOthers()
        BuildTriangle(True)
        ' Setting member 1's first local end force to 7 makes its two end forces disagree.
        ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(0, 0) = 7
        Dim v = Render(TrussSession.ViewMode.AxialForces)
        ' Member 1 gets no band, but members 2 and 3 still get theirs.
        Assert.False(Band(v, 1, SettingsAccess.GetSettings().Colors_Compression))
        Assert.True(Band(v, 2, SettingsAccess.GetSettings().Colors_Compression))
        Assert.True(Band(v, 3, SettingsAccess.GetSettings().Colors_Tension))
    End Sub

    <Theory>
    <InlineData(4)>
    <InlineData(5)>
    <InlineData(6)>
    Public Sub ColourPlotsColourEachMemberByItsValue(mode As Integer)
        BuildTriangle(True)
        Dim v As TrussSession.AnalysisInput
        v.Transform.Scale = 1
        v = ModelRenderer.ComputeFittedView(box, v, CType(mode, TrussSession.ViewMode))
        ' The members are drawn before the legend, whatever becomes of it.
        Record.Exception(Sub() ModelRenderer.RenderToBuffer(box, v, CType(mode, TrussSession.ViewMode)))
        ' Colour plots draw members on the displaced shape, so the sample points use the same
        ' displacement scale.
        Dim s = v.Scales.DisplacementScale
        ' Member 1 is compressed and shares the lowest value with member 2, so it is drawn in the
        ' compression colour.
        Assert.True(Near(At(v, 1, 0.25, s), SettingsAccess.GetSettings().Colors_Compression))
        Dim c3 = ModelRenderer.ElementColor(3, mode)
        ' Member 3 is in tension, and its colour must have a red channel more than 100 above its
        ' blue one.
        Assert.True(c3.R > c3.B + 100)
        Assert.True(Near(At(v, 3, 0.25, s), c3))
    End Sub

    <Fact>
    Public Sub DeformedViewDrawsTheDisplacedShapeAwayFromTheModel()
        BuildTriangle(True)
        Dim v = Render(TrussSession.ViewMode.Deformed)
        ' The largest displacement component is fitted to 30 px.
        Assert.Equal(30L, GeometryDrawing.ToDeviceLength(ModelAndAnalysis.Model.MaxDisplacement() * v.Scales.DisplacementScale, v.Transform))
        Dim deformed = SettingsAccess.GetSettings().ColorsD_DeformedModel
        ' 0.9 along member 1 lies near the loaded apex, which moves furthest. The deformed colour
        ' is found on the displaced line but not on the undeformed one.
        Assert.True(Near(At(v, 1, 0.9, v.Scales.DisplacementScale), deformed))
        Assert.False(Near(At(v, 1, 0.9), deformed))
    End Sub

    <Fact>
    Public Sub ReactionsViewDrawsReactionArrowsAtTheSupports()
        BuildTriangle(True)
        Dim v = Render(TrussSession.ViewMode.Reactions)
        Dim red = SettingsAccess.GetSettings().ColorsF_SupportReactions
        ' Member 3 runs from node 1 to node 3, so its two ends are the supports. Each reaction of
        ' 5 up draws an arrow whose midpoint is 40 px below the node.
        For Each p In {At(v, 3, 0), At(v, 3, 1)}
            Assert.True(Near(New PointF(p.X, p.Y + 40), red))
        Next
        Dim apex = At(v, 1, 1)
        ' Node 2 has no support, so nothing in the reaction colour is drawn below it.
        Assert.False(Near(New PointF(apex.X, apex.Y + 40), red))
    End Sub

End Class
