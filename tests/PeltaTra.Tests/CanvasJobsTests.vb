Imports System.Reflection
Imports PeltaTra.ModelAndAnalysis

''' <summary>
''' The canvas jobs of the main window, driven through its own event handlers with synthetic
''' mouse and key events: drawing, picking, snapping, undo/redo, zoom, pan and the tools.
''' </summary>
<Collection("Session")>
Public Class CanvasJobsTests

    ' The main window on an empty model with units confirmed, one material and one section,
    ' snapping to nodes, and a view of 100 px per unit with no offset.
    Private Shared Function NewWindow() As FrmMain
        Dim s = PeltaTra.My.MySettings.Default
        s.DrawGeneral_SnapToNodeOption = True
        Dim f = PeltaTra.My.MyProject.Forms.FrmMain
        UnitConversionTables.LoadUnitTables()
        Model.Reset()
        Model.AddMaterial("S", 210, 7850, 235)
        Model.AddSection("A", 28.5, 1943)
        TrussSession.ShowGrid = True
        f.LoadDefaultPictureScaleSettings()
        TrussSession.CurrentInput.Load.Scale = 100
        TrussSession.CurrentInput.Load.OffsetX = 0
        TrussSession.CurrentInput.Load.OffsetY = 0
        f.PrepareForNewFileOpenFile()
        Return f
    End Function

    Private Shared Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    Private Shared Sub Mouse(f As FrmMain, method As String, button As MouseButtons, x As Integer, y As Integer)
        Raise(f.PictureBox1, method, New MouseEventArgs(button, 1, x, y, 0))
    End Sub

    ' Device y of model y in the test view.
    Private Shared Function Dy(f As FrmMain, y As Double) As Integer
        Return CInt(f.PictureBox1.Height - 100 * y)
    End Function

    Private Shared Sub Drag(f As FrmMain, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
        Mouse(f, "OnMouseMove", MouseButtons.None, x1, y1)
        Mouse(f, "OnMouseDown", MouseButtons.Left, x1, y1)
        Mouse(f, "OnMouseMove", MouseButtons.Left, x2, y2)
        Mouse(f, "OnMouseUp", MouseButtons.Left, x2, y2)
    End Sub

    <Fact>
    Public Sub DraggingOnTheCanvasDrawsAMemberThatCtrlZTakesBackAndCtrlYRestores()
        Dim f = NewWindow()
        Drag(f, 100, Dy(f, 1), 300, Dy(f, 1))
        Assert.Equal(2L, Model.NodeCount())
        Assert.Equal(1L, Model.NumELEMENTS)
        Assert.Equal(1.0, Model.Node(0).X.GivenValue, 9)
        Assert.Equal(3.0, Model.Node(1).X.GivenValue, 9)
        Assert.Equal(2L, Model.Element(0).NodeJ)

        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.Z))
        Assert.Equal(0L, Model.NumELEMENTS)
        Assert.Equal(1L, Model.NodeCount())
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.Y))
        Assert.Equal(1L, Model.NumELEMENTS)
    End Sub

    <Fact>
    Public Sub PressAndReleaseNearNodesJoinThemAndFartherOnesAddANode()
        Dim f = NewWindow()
        Model.AddNode(1, 1)
        Model.AddNode(3, 1)
        ' 12 px from node 1 and 10 px from node 2: both are picked, no node is added.
        Drag(f, 108, Dy(f, 1) - 9, 290, Dy(f, 1) + 1)
        Assert.Equal(2L, Model.NodeCount())
        Assert.Equal(1L, Model.Element(0).NodeI)
        Assert.Equal(2L, Model.Element(0).NodeJ)
        ' 25 px from node 2 is empty space: the member ends on a new node there. (Grid snapping
        ' rounds through a hidden format, which the TextDecoder stand-in leaves empty.)
        Drag(f, 300, Dy(f, 1), 325, Dy(f, 2))
        Assert.Equal(3L, Model.NodeCount())
        Assert.Equal(3.25, Model.Node(2).X.GivenValue, 9)
        Assert.Equal(2.0, Model.Node(2).Y.GivenValue, 9)
        Assert.Equal(2L, Model.Element(1).NodeI)
    End Sub

    <Fact>
    Public Sub AClickOnEmptySpaceAddsANodeButNoMember()
        Dim f = NewWindow()
        Mouse(f, "OnMouseMove", MouseButtons.None, 150, Dy(f, 1.5))
        Mouse(f, "OnMouseDown", MouseButtons.Left, 150, Dy(f, 1.5))
        Mouse(f, "OnMouseUp", MouseButtons.Left, 150, Dy(f, 1.5))
        Assert.Equal(1L, Model.NodeCount())
        Assert.Equal(0L, Model.NumELEMENTS)
    End Sub

    <Fact>
    Public Sub WheelZoomKeepsThePointUnderTheCursorAndStepBackRestoresTheView()
        Dim f = NewWindow()
        Raise(f, "OnActivated", EventArgs.Empty)
        Raise(f.PictureBox1, "OnMouseEnter", EventArgs.Empty)
        Dim x = GeometryDrawing.FromDeviceX(200, TrussSession.CurrentInput.Load)
        Raise(f.PictureBox1, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 200, 150, 120))
        Assert.Equal(118.0, TrussSession.CurrentInput.Load.Scale, 3)
        Assert.Equal(x, GeometryDrawing.FromDeviceX(200, TrussSession.CurrentInput.Load), 2)
        GetType(FrmMain).GetMethod("StepBackView", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
        Assert.Equal(100.0, TrussSession.CurrentInput.Load.Scale, 6)
        Assert.Equal(0, TrussSession.CurrentInput.Load.OffsetX)
    End Sub

    <Fact>
    Public Sub MiddleDragPansTheView()
        Dim f = NewWindow()
        Mouse(f, "OnMouseMove", MouseButtons.None, 100, 100)
        Mouse(f, "OnMouseDown", MouseButtons.Middle, 100, 100)
        Mouse(f, "OnMouseMove", MouseButtons.Middle, 130, 90)
        Assert.Equal(-30, TrussSession.CurrentInput.Load.OffsetX)
        Assert.Equal(10, TrussSession.CurrentInput.Load.OffsetY)
    End Sub

    <Fact>
    Public Sub TheViewToolsSwitchPanZoomAndWindowOnAndBackToNormal()
        Dim f = NewWindow()
        Dim tool = Sub(name As String) GetType(FrmMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
        tool("ToggleAddNodeTool")
        Assert.Equal(TrussSession.ToolMode.Pan, TrussSession.CurrentLoad)
        tool("ToggleAddSupportTool")
        Assert.Equal(TrussSession.ToolMode.ZoomWindow, TrussSession.CurrentLoad)
        ' A left drag with the zoom window draws no member.
        Drag(f, 100, 100, 200, 200)
        Assert.Equal(0L, Model.NodeCount())
        tool("ToggleAddSupportTool")
        Assert.Equal(TrussSession.ToolMode.Normal, TrussSession.CurrentLoad)
        Assert.Equal(Cursors.Cross, f.PictureBox1.Cursor)
    End Sub

    <Fact>
    Public Sub TheSupportOfTheNodeUnderTheCursorCyclesFreeXYBothFree()
        Dim f = NewWindow()
        Model.AddNode(1, 1)
        Mouse(f, "OnMouseMove", MouseButtons.None, 100, Dy(f, 1))
        Dim cycle = Sub() GetType(FrmMain).GetMethod("ToggleNodeConstraint", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
        Dim seen As New List(Of String)
        For i = 1 To 4
            cycle()
            seen.Add(Model.Constraint(0).DXCon & "," & Model.Constraint(0).DYCon)
        Next
        Assert.Equal({"True,False", "False,True", "True,True", "False,False"}, seen.ToArray())
    End Sub

End Class
