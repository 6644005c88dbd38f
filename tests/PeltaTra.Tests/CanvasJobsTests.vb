Imports System.Drawing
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
        s.DrawGeneral_PanelShowNodeProperties = True
        Dim f = PeltaTra.My.MyProject.Forms.FrmMain
        UnitConversionTables.LoadUnitTables()
        Model.Reset()
        Model.AddMaterial("S", 210, 7850, 235)
        Model.AddSection("A", 28.5, 1943)
        TrussSession.UnitsConfirmed = True
        f.LoadDefaultPictureScaleSettings()
        TrussSession.CurrentInput.Transform.Scale = 100
        TrussSession.CurrentInput.Transform.OffsetX = 0
        TrussSession.CurrentInput.Transform.OffsetY = 0
        f.PrepareForNewFileOpenFile()
        Return f
    End Function

    ' Two members 1-2-3 over the feet (1, 1) and (3, 1), pinned there, loaded down at the apex
    ' (2, 2), and analysed.
    Private Shared Sub AnalysedTruss()
        Model.AddNode(1, 1)
        Model.AddNode(2, 2)
        Model.AddNode(3, 1)
        Model.AddElement(1, 1, 1, 2)
        Model.AddElement(1, 1, 2, 3)
        Model.Constraint(0).DXCon = True
        Model.Constraint(0).DYCon = True
        Model.Constraint(2).DXCon = True
        Model.Constraint(2).DYCon = True
        Model.SetNodalLoad(2, 0, -10)
        Model.AnalyseLinear()
    End Sub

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
    Public Sub AMemberDrawnWithoutMaterialAndSectionGetsTheDefaultOnesOnYes()
        Dim f = NewWindow()
        Model.Reset()
        Model.DefaultMaterial = 0
        Model.DefaultSection = 0
        Dim yes As New Timer With {.Interval = 100}
        AddHandler yes.Tick, Sub()
                                 For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                     ' Yes is the first of the box's buttons.
                                     d.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left).First().PerformClick()
                                 Next
                             End Sub
        yes.Start()
        Drag(f, 100, Dy(f, 1), 300, Dy(f, 1))
        yes.Dispose()
        Assert.Equal(1L, Model.NumMATERIALS)
        Assert.Equal(1L, Model.NumSECTIONS)
        Assert.Equal(1L, Model.NumELEMENTS)
        Assert.Equal(1L, Model.Element(0).Material)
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
        Dim x = GeometryDrawing.FromDeviceX(200, TrussSession.CurrentInput.Transform)
        Raise(f.PictureBox1, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 200, 150, 120))
        Assert.Equal(118.0, TrussSession.CurrentInput.Transform.Scale, 3)
        Assert.Equal(x, GeometryDrawing.FromDeviceX(200, TrussSession.CurrentInput.Transform), 2)
        GetType(FrmMain).GetMethod("StepBackView", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
        Assert.Equal(100.0, TrussSession.CurrentInput.Transform.Scale, 6)
        Assert.Equal(0, TrussSession.CurrentInput.Transform.OffsetX)
    End Sub

    <Fact>
    Public Sub MiddleDragPansTheView()
        Dim f = NewWindow()
        Mouse(f, "OnMouseMove", MouseButtons.None, 100, 100)
        Mouse(f, "OnMouseDown", MouseButtons.Middle, 100, 100)
        Mouse(f, "OnMouseMove", MouseButtons.Middle, 130, 90)
        Assert.Equal(-30, TrussSession.CurrentInput.Transform.OffsetX)
        Assert.Equal(10, TrussSession.CurrentInput.Transform.OffsetY)
    End Sub

    <Fact>
    Public Sub TheViewToolsSwitchPanZoomAndWindowOnAndBackToNormal()
        Dim f = NewWindow()
        Dim tool = Sub(name As String) GetType(FrmMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
        tool("TogglePanTool")
        Assert.Equal(TrussSession.ToolMode.Pan, TrussSession.CurrentTool)
        tool("ToggleZoomWindowTool")
        Assert.Equal(TrussSession.ToolMode.ZoomWindow, TrussSession.CurrentTool)
        ' A left drag with the zoom window draws no member.
        Drag(f, 100, 100, 200, 200)
        Assert.Equal(0L, Model.NodeCount())
        tool("ToggleZoomWindowTool")
        Assert.Equal(TrussSession.ToolMode.Normal, TrussSession.CurrentTool)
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

    <Fact>
    Public Sub PrintingPutsTheDrawingOnThePage()
        Dim f = NewWindow()
        Using page As New Bitmap(400, 400), g = Graphics.FromImage(page)
            g.Clear(Color.Magenta)
            Raise(f.PrintDocument1, "OnPrintPage", New Printing.PrintPageEventArgs(g, New Rectangle(0, 0, 400, 400), New Rectangle(0, 0, 400, 400), Nothing))
            Assert.Equal(Color.Magenta.ToArgb(), page.GetPixel(50, 50).ToArgb())
            Assert.Equal(PeltaTra.My.MySettings.Default.ColorsGeneral_Background.ToArgb(), page.GetPixel(105, 105).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub PrintingWithoutAPrinterIsReportedAndTheWindowGoesOn()
        Dim f = NewWindow()
        ' Where a printer is installed, it fails as a missing one does.
        Dim fail As Printing.PrintEventHandler = Sub(s, e) Throw New InvalidOperationException("No printers are installed.")
        AddHandler f.PrintDocument1.BeginPrint, fail
        Try
            Using dialogs As New ModalDialogs
                f.mnuPrint.PerformClick()
                Assert.Single(dialogs.Texts)
            End Using
        Finally
            RemoveHandler f.PrintDocument1.BeginPrint, fail
        End Try
    End Sub

    <Fact>
    Public Sub TheAnalyzeButtonRunsTheAnalysis()
        Dim f = NewWindow()
        AnalysedTruss()
        f.SetToolStripItems()
        Model.RESULTSElementLocalForcesMAT.Item(0, 1) = 0
        Dim ok As New Timer With {.Interval = 100}
        AddHandler ok.Tick, Sub()
                                For Each d In Application.OpenForms.OfType(Of DialogAnalysis)().ToList()
                                    d.OK_Button.PerformClick()
                                Next
                            End Sub
        ok.Start()
        f.TSBtnAnalyze.PerformClick()
        ok.Dispose()
        Assert.True(Model.Analyzed)
        Assert.Equal(-10 * Math.Sqrt(2) / 2, Model.RESULTSElementLocalForcesMAT.Item(0, 1), 9)
    End Sub

    <Fact>
    Public Sub ExportWritesTheDrawingAsAPng()
        Dim f = NewWindow()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        ' The canvas repaints while the file dialog is open, which replaces the drawing buffer.
        Dim repaint As New Timer With {.Interval = 20}
        AddHandler repaint.Tick, Sub()
                                     If Application.OpenForms.Cast(Of Form)().Any(Function(x) x.Modal) Then
                                         repaint.Stop()
                                         Using canvas As New Bitmap(10, 10), g = Graphics.FromImage(canvas)
                                             Raise(f.PictureBox1, "OnPaint", New PaintEventArgs(g, New Rectangle(0, 0, 10, 10)))
                                         End Using
                                     End If
                                 End Sub
        Using New ModalDialogs(file)
            repaint.Start()
            GetType(FrmMain).GetMethod("SaveDrawingAs", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
        End Using
        repaint.Dispose()
        Assert.Equal({&H89, &H50, &H4E, &H47}, IO.File.ReadAllBytes(file).Take(4).Select(Function(b) CInt(b)).ToArray())
        Using png As New Bitmap(file)
            Assert.Equal(f.PictureBox1.Size, png.Size)
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ResultViewCommandsAndTheComboPickTheViewsTheRendererDraws()
        Dim f = NewWindow()
        AnalysedTruss()
        f.SetToolStripItems()
        f.viewComboBox.SelectedIndex = 1
        f.TSBtnForcesAndMoments.PerformClick()
        Assert.Equal(TrussSession.ViewMode.AxialStresses, TrussSession.Display)
        f.viewComboBox.SelectedIndex = 2
        Assert.Equal(TrussSession.ViewMode.AxialStrains, TrussSession.Display)
        f.viewComboBox.SelectedIndex = 0
        Assert.Equal(TrussSession.ViewMode.AxialForces, TrussSession.Display)
        f.TSBtnDeformations.PerformClick()
        Assert.Equal(TrussSession.ViewMode.Deformed, TrussSession.Display)
        f.TSBtnReactions.PerformClick()
        Assert.Equal(TrussSession.ViewMode.Reactions, TrussSession.Display)
    End Sub

    <Fact>
    Public Sub HoveringAMemberInEachResultViewGivesItsValueAtTheCursor()
        Dim f = NewWindow()
        AnalysedTruss()
        Dim field = Function(name As String) GetType(FrmMain).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
        Using page As New Bitmap(f.PictureBox1.Width, f.PictureBox1.Height), g = Graphics.FromImage(page)
            For Each mode In {TrussSession.ViewMode.AxialForces, TrussSession.ViewMode.AxialStresses, TrussSession.ViewMode.AxialStrains, TrussSession.ViewMode.Deformed, TrussSession.ViewMode.Reactions}
                TrussSession.Display = mode
                Mouse(f, "OnMouseMove", MouseButtons.None, 150, Dy(f, 1.5))
                Raise(f.PictureBox1, "OnPaint", New PaintEventArgs(g, New Rectangle(0, 0, page.Width, page.Height)))
                Assert.NotEqual("", CStr(field("_cursorLabelText")))
                ' Both members are in compression under the downward load.
                Assert.True(CDbl(field("_axialForce")) < 0)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub HoverFillsTheInfoPanelAndTheMenuShowsAndHidesIt()
        Dim f = NewWindow()
        Model.AddNode(1, 1)
        Mouse(f, "OnMouseMove", MouseButtons.None, 101, Dy(f, 1))
        Assert.Equal(ModelAndAnalysis.NodeLabel(1), f.LabelObjectSelectedInfo.Text)
        Assert.NotEqual("", f.lblInfoPanel_Spring_Load.Text)
        Mouse(f, "OnMouseMove", MouseButtons.None, 200, Dy(f, 2))
        Assert.Equal("", f.LabelObjectSelectedInfo.Text)
        Assert.Equal("", f.lblInfoPanel_Spring_Load.Text)

        Dim shown = PeltaTra.My.MySettings.Default.Program_ShowInfoPanel
        f.mnuShowInfoPanel.PerformClick()
        Assert.Equal(Not shown, PeltaTra.My.MySettings.Default.Program_ShowInfoPanel)
        Assert.Equal(Not shown, f.InfoPanel.Enabled)
        f.mnuShowInfoPanel.PerformClick()
        Assert.Equal(shown, PeltaTra.My.MySettings.Default.Program_ShowInfoPanel)
    End Sub

    <Fact>
    Public Sub F3AndTheSnapToNodeIndicatorKeepSettingOptionBoxAndIndicatorInStep()
        Dim f = NewWindow()
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.F3))
        Assert.False(PeltaTra.My.MySettings.Default.DrawGeneral_SnapToNodeOption)
        Assert.False(f.cb_DrawGeneral_SnapToNodeOption.Checked)
        Assert.Equal(SystemColors.InactiveCaption, f.tsbSnapToNode.ForeColor)
        f.tsbSnapToNode.PerformClick()
        Assert.True(PeltaTra.My.MySettings.Default.DrawGeneral_SnapToNodeOption)
        Assert.True(f.cb_DrawGeneral_SnapToNodeOption.Checked)
        Assert.Equal(SystemColors.ControlText, f.tsbSnapToNode.ForeColor)
    End Sub

    <Fact>
    Public Sub TheContextMenuActsOnTheMemberOrNodeUnderTheCursor()
        Dim f = NewWindow()
        Model.AddNode(1, 1)
        Model.AddNode(3, 1)
        Model.AddElement(1, 1, 1, 2)
        Mouse(f, "OnMouseMove", MouseButtons.None, 200, Dy(f, 1))
        Mouse(f, "OnMouseDown", MouseButtons.Right, 200, Dy(f, 1))
        f.ElementMenuItem3.PerformClick()
        Assert.Equal(2L, Model.Element(0).NodeI)
        Mouse(f, "OnMouseMove", MouseButtons.None, 300, Dy(f, 1))
        Mouse(f, "OnMouseDown", MouseButtons.Right, 300, Dy(f, 1))
        f.NodeMenuItem3.PerformClick()
        Assert.Equal(1L, Model.NodeCount())
        Assert.Equal(0L, Model.NumELEMENTS)
    End Sub

End Class
