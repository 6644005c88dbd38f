Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports PeltaTra.ModelAndAnalysis

' The dialogs work on the one global model and session, so these tests must not run beside
' other tests that change them.
<Collection("Session")>
Public Class ElementsDialogTests

    ' Nodes 1 (0,0), 2 (4,0), 3 (4,3); member 1 = 1-2; one material, one section; the dialog
    ' open on it with an undo history of one state.
    Private Shared Function OpenDialog() As FrmElements
        ' Each call builds a fresh global model on newly loaded unit tables, so no earlier test's
        ' members, nodes or history carry over into the dialog.
        UnitConversionTables.LoadUnitTables()
        Model = New ModelStructure
        Model.Reset()
        Model.AddMaterial("Steel", 210000, 7850, 235)
        Model.AddSection("Bar", 10, 100)
        Model.AddNode(0, 0)
        Model.AddNode(4, 0)
        Model.AddNode(4, 3)
        Model.AddElement(1, 1, 1, 2)
        ' The history holds one deep copy of the starting model at index 0, so one recorded change
        ' moves the index to 1 and an undo brings this copy back.
        TrussSession.ModelHistory = {DeepCopy(Of ModelStructure)(Model)}
        TrussSession.ModelHistoryIndex = 0
        TrussSession.SelectedMember = 0
        Dim f As New FrmElements
        ' The dialog is shown rather than only constructed, because the tests read and select rows
        ' in its grid and read its combo boxes.
        f.Show()
        Return f
    End Function

    Private Shared Sub Run(f As Form, handler As String, Optional e As EventArgs = Nothing)
        ' The handler is looked up by name among the form's non-public instance methods, so
        ' handlers that are not reachable from outside can still be driven.
        Dim m = f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Parameterless handlers get no arguments. Event handlers get the form itself as sender
        ' and the given EventArgs, or EventArgs.Empty when none is passed.
        m.Invoke(f, If(m.GetParameters().Length = 0, Nothing, {f, If(e, EventArgs.Empty)}))
    End Sub

    Private Shared Sub SelectRows(f As FrmElements, ParamArray rows() As Integer)
        ' The existing selection is cleared first so that exactly the listed zero-based rows are
        ' selected.
        f.DataGridView1.ClearSelection()
        For Each r In rows
            f.DataGridView1.Rows(r).Selected = True
        Next
    End Sub

    <Fact>
    Public Sub AddMemberTakesNodesByNumberOrLetterAndTheChosenMaterial()
        Using f = OpenDialog()
            ' Setup leaves one item in ComboBox1, and the new member is expected to take material
            ' 1 from it.
            Assert.Equal(1, f.ComboBox1.Items.Count)
            f.TextBox1.Text = "1"
            ' The end node is given as a letter: "C" is expected to resolve to node 3, so the new
            ' member runs 1-3.
            f.TextBox2.Text = "C"
            Run(f, "OnAddElementClick")
            ' Members are stored zero-based, so the second member, numbered 2, sits at index 1.
            Assert.Equal(2L, Model.NumELEMENTS)
            Assert.Equal(1L, Model.Element(1).NodeI)
            Assert.Equal(3L, Model.Element(1).NodeJ)
            Assert.Equal(1L, Model.Element(1).Material)
            Assert.Equal(2, f.DataGridView1.Rows.Count)
            ' Column 4 shows the length: (0,0) to (4,3) is sqrt(16 + 9) = 5, formatted with the
            ' Length1 decimals.
            Assert.Equal(MathUtils.FormatFixed(5, Model.Decimals.Length1), f.DataGridView1.Item(4, 1).Value)
            ' One successful add records exactly one history step, moving the index from 0 to 1.
            Assert.Equal(1, TrussSession.ModelHistoryIndex)
        End Using
    End Sub

    <Theory>
    <InlineData("0", "2")>
    <InlineData("4", "2")>
    <InlineData("2.5", "1")>
    <InlineData("-1", "2")>
    <InlineData("2", "B")>
    <InlineData("", "2")>
    Public Sub AddMemberRefusesInvalidNodes(startNode As String, endNode As String)
        ' Cases: node 0, node 4 of a three-node model, the non-whole 2.5, a negative number, "B"
        ' which is node 2 and so equals the start node, and an empty box.
        Using f = OpenDialog()
            f.TextBox1.Text = startNode
            f.TextBox2.Text = endNode
            Run(f, "OnAddElementClick")
            ' A refused input adds no member, and Label20 is expected to become visible.
            Assert.Equal(1L, Model.NumELEMENTS)
            Assert.True(f.Label20.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub EditEndNodeInTheGridRelinksTheMemberAndRecomputesItsLength()
        Using f = OpenDialog()
            ' The begin-edit handler runs for column 3, row 0 first, as the grid would run it,
            ' before the cell value is written directly.
            Run(f, "OnCellBeginEdit", New DataGridViewCellCancelEventArgs(3, 0))
            f.DataGridView1.Item(3, 0).Value = "3"
            ' Column 3 holds the end node: member 1-2 becomes 1-3, and its length goes from 4 to
            ' 5.
            Assert.Equal(3L, Model.Element(0).NodeJ)
            Assert.Equal(MathUtils.FormatFixed(5, Model.Decimals.Length1), f.DataGridView1.Item(4, 0).Value)
            ' The recomputed length cell is expected to be painted LightGray.
            Assert.Equal(Color.LightGray, f.DataGridView1.Item(4, 0).Style.BackColor)
        End Using
    End Sub

    <Theory>
    <InlineData(3, "1", True)>
    <InlineData(3, "9", True)>
    <InlineData(3, "2.5", True)>
    <InlineData(3, "X", True)>
    <InlineData(2, "B", True)>
    <InlineData(3, "C", False)>
    Public Sub GridRefusesNodesThatAreEqualMissingOrNotWhole(col As Integer, text As String, refused As Boolean)
        Using f = OpenDialog()
            ' Column 3 is the end node and column 2 the start node of member 1-2. "1" and "B" make
            ' both ends equal, "9" and "X" name no node, "2.5" is not whole, and only "C" (node 3)
            ' is accepted.
            f.DataGridView1.CurrentCell = f.DataGridView1.Item(col, 0)
            f.DataGridView1.BeginEdit(True)
            ' The text goes into the editing control so that it passes through the grid's own
            ' validation, unlike a direct value assignment.
            f.DataGridView1.EditingControl.Text = text
            ' EndEdit returns False when validation cancels the edit, so a refusal shows as Not
            ' EndEdit.
            Assert.Equal(refused, Not f.DataGridView1.EndEdit())
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedMembersAndUndoRedoWalkTheHistory()
        Using f = OpenDialog()
            ' A second member 2-3 is added behind the dialog's back. The model is not empty, so
            ' the dialog is expected to stay open and list both members.
            Model.AddElement(1, 1, 2, 3)
            Run(f, "CloseIfModelEmpty")
            SelectRows(f, 0)
            Run(f, "OnDeleteElementsClick")
            Assert.Equal(1L, Model.NumELEMENTS)
            ' With member 1-2 deleted, member 2-3 moves down to index 0; its start node 2 shows
            ' that the selected row was the one removed.
            Assert.Equal(2L, Model.Element(0).NodeI)
            Assert.Equal(1, f.DataGridView1.Rows.Count)
            ' With one member left, the delete button is expected to stay enabled.
            Assert.True(f.BtnGridDel.Enabled)
            ' Undo restores the copy taken before the delete, bringing member 1-2 back at index 0.
            ' Redo removes it again.
            Run(f, "UndoModelChange")
            Assert.Equal(1L, Model.Element(0).NodeI)
            Run(f, "RedoModelChange")
            Assert.Equal(2L, Model.Element(0).NodeI)
        End Using
    End Sub

    <Fact>
    Public Sub MoveRelinksToExistingOrNewNodesAndDropsTheFreedOnes()
        Using f = OpenDialog()
            SelectRows(f, 0)
            ' TextBox5 holds the X offset and TextBox4 the Y offset. With RadioButton2 left
            ' unchecked the selected member is moved, not copied.
            f.TextBox5.Text = "0"
            f.TextBox4.Text = "3"
            Run(f, "MoveOrCopyElements")
            ' (0,0)-(4,0) moved to (0,3)-(4,3): node 3 is reused, a node is added at (0,3), and
            ' the freed nodes 1 and 2 are removed.
            Assert.Equal(2L, Model.NodeCount())
            Assert.Equal(1L, Model.NumELEMENTS)
            ' Node numbers are 1-based and the node array is 0-based, hence the subtraction.
            Assert.Equal(0.0, Model.Node(CInt(Model.Element(0).NodeI) - 1).X.GivenValue)
            Assert.Equal(3.0, Model.Node(CInt(Model.Element(0).NodeI) - 1).Y.GivenValue)
            Assert.Equal(4.0, Model.Node(CInt(Model.Element(0).NodeJ) - 1).X.GivenValue)
        End Using
    End Sub

    <Fact>
    Public Sub CopyAddsOffsetCopiesWithTheirMemberLoads()
        Using f = OpenDialog()
            ' Loads are indexed like members, so this puts a Y force of -2 on member 1.
            Model.ElementalLoad(0).ForceY.GivenValue = -2
            SelectRows(f, 0)
            f.RadioButton2.Checked = True
            Assert.True(f.NumCopies.Enabled)
            f.NumCopies.Value = 2
            f.CheckCopyLoads.Checked = True
            f.TextBox5.Text = "0"
            ' A comma typed as the decimal point is expected to be turned into a point by the box
            ' itself.
            f.TextBox4.Text = "1,5"
            Assert.Equal("1.5", f.TextBox4.Text)
            Run(f, "MoveOrCopyElements")
            ' One original plus two copies gives three members.
            Assert.Equal(3L, Model.NumELEMENTS)
            ' The copy offset by 1.5 adds (0,1.5) and (4,1.5). The copy offset by 3 adds only
            ' (0,3), because (4,3) is node 3 and is reused: 3 + 2 + 1 = 6 nodes.
            Assert.Equal(6L, Model.NodeCount())
            ' The second copy's end node is (4,0) moved by 3, so Y is 3.
            Assert.Equal(3.0, Model.Node(CInt(Model.Element(2).NodeJ) - 1).Y.GivenValue)
            ' With CheckCopyLoads set, the last copy, member index 2, carries the same -2 load.
            Assert.Equal(-2.0, Model.ElementalLoad(2).ForceY.GivenValue)
            Assert.Equal(3, f.DataGridView1.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SubdivideSplitsTheSelectedMemberIntoTheGivenNumberOfPieces()
        Using f = OpenDialog()
            SelectRows(f, 0)
            ' The member of length 4 is cut into 4 pieces of length 1. This gives 3 new interior
            ' nodes (6 in all) and 4 members, the last row showing length 1.
            f.NumPieces.Value = 4
            Run(f, "SubdivideSelectedElements")
            Assert.Equal(4L, Model.NumELEMENTS)
            Assert.Equal(6L, Model.NodeCount())
            Assert.Equal(4, f.DataGridView1.Rows.Count)
            Assert.Equal(MathUtils.FormatFixed(1, Model.Decimals.Length1), f.DataGridView1.Item(4, 3).Value)
        End Using
    End Sub

    <Fact>
    Public Sub FilterSelectsMembersByMaterialAndSection()
        Using f = OpenDialog()
            Model.AddSection("Tube", 5, 50)
            ' The member uses material 1 and section 2, "Tube", so only it matches a filter on the
            ' second section.
            Model.AddElement(1, 2, 2, 3)
            Run(f, "CloseIfModelEmpty")
            f.DataGridView1.ClearSelection()
            ' CheckBox2 and ComboBox4 index 1 are expected to filter on that second section,
            ' selecting row 1 only.
            f.CheckBox2.Checked = True
            f.ComboBox4.SelectedIndex = 1
            Run(f, "SelectByFilter")
            Assert.False(f.DataGridView1.Rows(0).Selected)
            Assert.True(f.DataGridView1.Rows(1).Selected)
        End Using
    End Sub

    ' A model file in the layout ModelFileIO.LoadModel reads, with blank units.
    Private Shared Function WriteDatabase() As String
        ' Twenty unit lines, each a label and a number of decimals with no unit name.
        Dim units = {"Coordinates 2", "Acceleration 2", "ElasticModulus 2", "Density 2", "Stress 2", "Area 6", "MomentOfInertia 8",
            "SectionDims 4", "Stiffness 2", "Force 2", "DistributedLoad 2", "Angle 3", "Length 2", "Volume 5", "Mass 2", "Moment 2",
            "Displacement 5", "Energy 2", "Strain 5", "Utilization 3"}
        Dim lines As New List(Of String) From {"Produced with TRUSSES 2D v4.00", "db", "PeltaTra", "-", "ObmeVex Truss 2D v1,0", "-", "-"}
        lines.AddRange(units)
        ' Each material line holds index, elastic modulus, density and yield stress; each section
        ' line holds index, area and moment of inertia.
        lines.AddRange({"", "BaseAcceleration", "0", "0", "", "Materials", "2", "Steel", "Timber", "1 210000 7850 235", "2 11000 420 24",
            "", "Sections", "2", "IPE100", "RHS", "1 10.3 171", "2 7.09 24.6"})
        ' A unique name in the temp folder keeps parallel or repeated runs from sharing a file.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "peltatra-import-" & Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllLines(path, lines)
        Return path
    End Function

    ' Presses the button captioned Ok, answers the file dialog with the given path and closes
    ' every other modal window.
    Private Shared Sub Import(path As String)
        ' The path given to ModalDialogs is typed into the file dialog the import opens and
        ' accepted. Any other modal window is closed.
        Using New ModalDialogs(path)
            Dim f As New FrmImportMatSec
            f.Show()
            ' Single fails unless exactly one button is captioned Ok.
            f.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Ok").PerformClick()
            ' The import form is expected to dispose itself once the import finishes.
            Assert.True(f.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub ImportAppendsMaterialsAndSectionsOnceAndIsRecorded()
        UnitConversionTables.LoadUnitTables()
        Model = New ModelStructure
        Model.Reset()
        Model.AddMaterial("Steel", 210000, 7850, 235)
        Model.AddSection("Bar", 10, 100)
        TrussSession.ModelHistory = {DeepCopy(Of ModelStructure)(Model)}
        TrussSession.ModelHistoryIndex = 0
        Dim path = WriteDatabase()
        Try
            Import(path)
            ' Steel is already there with the same values, so only Timber is appended.
            Assert.Equal(2L, Model.NumMATERIALS)
            Assert.Equal("Timber", Model.Material(1).Name)
            Assert.Equal(24.0, Model.Material(1).YieldStress.GivenValue)
            ' Bar is not in the file, so both IPE100 and RHS are appended: 3 sections. RHS lands
            ' at index 2 with its moment of inertia of 24.6.
            Assert.Equal(3L, Model.NumSECTIONS)
            Assert.Equal(24.6, Model.Section(2).MomentOfInertia2.GivenValue)
            ' The whole import counts as one history step.
            Assert.Equal(1, TrussSession.ModelHistoryIndex)
            ' A second import of the same file finds every material and section already present
            ' and appends nothing.
            Import(path)
            Assert.Equal(2L, Model.NumMATERIALS)
            Assert.Equal(3L, Model.NumSECTIONS)
        Finally
            ' The temp file is removed even when an assertion fails.
            File.Delete(path)
        End Try
    End Sub

End Class
