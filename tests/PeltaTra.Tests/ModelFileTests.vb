Imports System.IO
Imports PeltaTra.ModelAndAnalysis

''' <summary>
''' The tests load into and reset the global model, so they share the session collection with the
''' dialog tests.
''' </summary>
<Collection("Session")>
Public Class ModelFileTests

    ' A model file in the format LoadModel reads: a six-line header, then 20 unit lines in the
    ' "label decimals" form (no unit), the base acceleration and the sections of the model.
    Private Shared ReadOnly SmallModel As String = String.Join(vbCrLf, {
        "Produced with PELTATRA", "x", "PeltaTra", "x", "ObmeVex Truss 2D v1,0", "x", "x",
        "Coordinates 2", "Acceleration 2", "ElasticModulus 2", "Density 2", "Stress 2", "Area 6",
        "MomentOfInertia 8", "SectionDims 4", "Stiffness 2", "Force 2", "DistributedLoad 2",
        "Angle 3", "Length 2", "Volume 5", "Mass 2", "Moment 2", "Displacement 5", "Energy 2",
        "Strain 5", "Utilization 3",
        "", "BaseAcceleration", "0.5", "-1",
        "", "Materials", "1", "Steel S235", "1 210000000000 7850 235000000",
        "", "Sections", "1", "IPE 200", "1 0.00285 0.00001943",
        "", "Nodes", "3", "1 0 0", "2 5 3", "3 10 0",
        "", "Constraints", "2", "1 1 1", "3 0 1",
        "", "Springs", "1", "3 2000 0",
        "", "Elements", "2", "1 1 1 1 2", "2 1 1 2 3",
        "", "NodalLoads", "1", "2 0 -10000",
        "", "DistributeLoads", "1", "2 0 -500",
        "", "Defaults", "1", "1",
        "", "Settings", "80", "-100", "100", "2", "0.3", "0.3", "0.3", "0.3", ""})

    Private Shared Function Load(text As String, model As ModelStructure, ByRef ok As Boolean) As TrussSession.AnalysisInput
        Dim path As String = IO.Path.GetTempFileName()
        File.WriteAllText(path, text)
        Dim input As New TrussSession.AnalysisInput
        Using New ModalDialogs()
            ' Any message box LoadModel shows, as on a refused file, is closed, and its success is
            ' handed back through ok.
            ok = ModelFileIO.LoadModel(model, input, False, path, True, String.Empty)
        End Using
        File.Delete(path)
        Return input
    End Function

    <Fact>
    Public Sub LoadModelReadsTheModelAsWritten()
        Dim m As New ModelStructure
        m.Reset()
        Dim ok As Boolean
        Dim input = Load(SmallModel, m, ok)
        Assert.True(ok)
        ' AccelerationX comes from the first BaseAcceleration value, 0.5.
        Assert.Equal(0.5, m.AccelerationX.GivenValue)
        Assert.Equal(1L, m.NumMATERIALS)
        Assert.Equal("Steel S235", m.Material(0).Name.Trim())
        Assert.Equal(210000000000.0, m.Material(0).ElasticModulus2.GivenValue)
        Assert.Equal(0.00001943, m.Section(0).MomentOfInertia2.GivenValue)
        Assert.Equal(3L, m.NodeCount())
        ' Node(1) is node 2, given at (5,3).
        Assert.Equal(5.0, m.Node(1).X.GivenValue)
        Assert.Equal(3.0, m.Node(1).Y.GivenValue)
        ' Constraint "1 1 1" fixes both directions of node 1; "3 0 1" fixes only Y of node 3,
        ' which sits at index 2.
        Assert.True(m.Constraint(0).DXCon AndAlso m.Constraint(0).DYCon)
        Assert.False(m.Constraint(2).DXCon)
        Assert.True(m.Constraint(2).DYCon)
        ' The spring line "3 2000 0" lands at index 2, so springs are indexed by node.
        Assert.Equal(2000.0, m.Spring(2).KXStif.GivenValue)
        Assert.Equal(2L, m.NumELEMENTS)
        Assert.Equal(2L, m.Element(1).NodeI)
        Assert.Equal(3L, m.Element(1).NodeJ)
        ' Nodal loads are indexed by node and distributed loads by member: node 2 and member 2
        ' both sit at index 1.
        Assert.Equal(-10000.0, m.NodalLoad(1).FY.GivenValue)
        Assert.Equal(-500.0, m.ElementalLoad(1).ForceY.GivenValue)
        ' The decimals come from the unit line "Area 6".
        Assert.Equal(6, m.Decimals.Area)
        ' The first Settings values give a scale of 80 and an X offset of -100. A later 0.3 is
        ' expected as the displacement scale.
        Assert.Equal(80.0, input.Transform.Scale)
        Assert.Equal(-100, input.Transform.OffsetX)
        Assert.Equal(0.3, input.Scales.DisplacementScale)
    End Sub

    <Fact>
    Public Sub LoadModelRefusesAFileWithAnotherHeader()
        Dim m As New ModelStructure
        m.Reset()
        Dim ok As Boolean
        ' A changed first header line is refused and nothing is loaded.
        Load(SmallModel.Replace("Produced with PELTATRA", "Produced with SOMETHING ELSE"), m, ok)
        Assert.False(ok)
        Assert.Equal(0L, m.NodeCount())
        ' A changed version line is refused the same way.
        Load(SmallModel.Replace("ObmeVex Truss 2D v1,0", "ObmeVex Truss 2D v0,9"), m, ok)
        Assert.False(ok)
        Assert.Equal(0L, m.NodeCount())
    End Sub

    <Fact>
    Public Sub LoadingIntoAnotherStructureKeepsTheProgramsUnsavedChanges()
        Model = New ModelStructure
        Model.Reset()
        ' The current model is captured as saved, so the node added next makes it unsaved.
        ModelFileIO.CaptureModelState()
        Model.AddNode(1, 2)
        Assert.True(ModelFileIO.HasUnsavedChanges())
        Dim other As New ModelStructure
        other.Reset()
        Dim ok As Boolean
        Load(SmallModel, other, ok)
        Assert.True(ok)
        ' Loading into a structure other than the global model leaves the global unsaved flag set.
        Assert.True(ModelFileIO.HasUnsavedChanges())
    End Sub

    <Fact>
    Public Sub OpenAndSaveThroughTheWindowsCommands()
        Dim f As New FrmMain
        UnitConversionTables.LoadUnitTables()
        Model.Reset()
        ModelFileIO.CaptureModelState()
        Dim opened = IO.Path.GetTempFileName()
        Dim saved = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllText(opened, SmallModel)
        Try
            ' The open dialog is answered with the file just written, and any other modal window
            ' is closed.
            Using New ModalDialogs(opened)
                f.mnuOpen.PerformClick()
            End Using
            Assert.Equal(3L, Model.NodeCount())
            Assert.Equal(opened, TrussSession.CurrentFilePath)
            Using New ModalDialogs(saved)
                f.mnuSaveAs.PerformClick()
            End Using
            ' Save As takes the new path as the current file and clears the unsaved flag.
            Assert.Equal(saved, TrussSession.CurrentFilePath)
            Assert.False(ModelFileIO.HasUnsavedChanges())
            ' The writer's own layout: a section heading, the count, then one line a node.
            Dim lines = File.ReadAllLines(saved)
            ' The writer heads the node block "Nodes/Elements", followed by the count and one line
            ' per node.
            Dim at = Array.IndexOf(lines, "Nodes/Elements")
            Assert.Equal({"3", "1 0 0", "2 5 3", "3 10 0"}, lines.Skip(at + 1).Take(4).ToArray())
            ' A saved model opens again. Nodes only: the other records join their values with a
            ' hidden separator.
            Model = New ModelStructure
            Model.Reset()
            Model.AddNode(0, 0)
            Model.AddNode(4, 2)
            ' A non-default decimals count checks that it survives a save and reopen.
            Model.Decimals.Coordinates = 5
            ' The file is deleted so that Save As is answered with a name that does not exist yet.
            File.Delete(saved)
            Using New ModalDialogs(saved)
                f.mnuSaveAs.PerformClick()
            End Using
            ' The model is emptied so that what is asserted next can only come from the reopened
            ' file.
            Model.Reset()
            Using New ModalDialogs(saved)
                f.mnuOpen.PerformClick()
            End Using
            Assert.Equal(2L, Model.NodeCount())
            Assert.Equal(4.0, Model.Node(1).X.GivenValue)
            Assert.Equal(5, Model.Decimals.Coordinates)
        Finally
            f.Dispose()
            ' The opened file set a default material and section; a new model has none.
            Model = New ModelStructure
            Model.Reset()
            TrussSession.CurrentFilePath = String.Empty
            File.Delete(opened)
            File.Delete(saved)
        End Try
    End Sub

End Class
