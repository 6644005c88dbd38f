' Reads and writes the truss model as a line-based text file, and tracks whether the in-memory
' model differs from the state last saved or loaded. SaveModel writes six header lines, a
' description line, twenty unit lines, and then blocks that each hold a heading, a count and one
' record per item. LoadModel reads these back in the same fixed order, skipping blank and heading
' lines by position, so any change to the line order in one method must be copied into the other.
' On success both methods call CaptureModelState, which stores a copy of the program's model and
' eight view settings in TrussSession; HasUnsavedChanges compares the live values with that
' snapshot. The remaining functions compare System.Version values and download a text document
' over HTTP to get product information or the latest published version.
Imports PeltaTra.ModelAndAnalysis
Imports PeltaTra.ModelAndAnalysis.ModelStructure
Imports System.IO
Imports System.Net

Module ModelFileIO
    ''' <summary>
    ''' Format tag that SaveModel writes as the fifth header line, with its "." turned into ",".
    ''' LoadModel joins the two parts it splits from that line with "." and needs an exact match
    ''' with this value, so changing it makes files saved before the change fail to load.
    ''' </summary>
    Private FormatVersion As String = "ObmeVex Truss 2D v1.0"

    ''' <summary>
    ''' Fills model and input from a file. With an empty fileName it asks for a file through an open
    ''' dialog, and returns False if the user cancels. It returns True only after every section has
    ''' been read. A header, version or unit failure, or any exception, shows a message box and a
    ''' status message and returns False. Model fields are assigned as they are read, so parts of
    ''' model may already be overwritten by then. input is passed ByRef, so the settings assigned at
    ''' the end reach the caller's AnalysisInput.
    ''' </summary>
    Public Function LoadModel(ByVal model As ModelStructure, ByRef input As TrussSession.AnalysisInput, ByVal showMessage As Boolean, ByVal fileName As String, ByVal keepFilePath As Boolean, ByVal initialDirectory As String) As Boolean

        Dim openDialog As OpenFileDialog
        Dim line As String
        Dim versionMajor As String = Nothing
        Dim versionMinor As String = Nothing
        Dim parts() As String
        Dim unitsOk As Boolean
        Dim i As Int64 = 0
        Dim j As Int64 = 0
        Dim k As Int64 = 0
        ' Node and element numbers in the file are 1-based; each is reduced by one to index the
        ' model's arrays.
        Dim nodeNumber As Int64 = 0
        Dim elementNumber As Int64 = 0

        ' The dialog appears only when no file name is passed. InitialDirectory is set only when
        ' one is given; otherwise the dialog keeps its own default.
        If fileName = String.Empty Then
            openDialog = New OpenFileDialog
            With openDialog
                .DefaultExt = "txt"
                .Filter = "Text files (*.txt)|*.txt"
                .Title = "Select data file"
                If initialDirectory <> String.Empty Then .InitialDirectory = initialDirectory
                ' A dialog closed with OK but no chosen file name is handled the same as a cancel.
                If .ShowDialog = DialogResult.OK AndAlso .FileName.Length > 0 Then
                    fileName = .FileName
                Else
                    Return False
                End If
            End With
        End If

        Try
            ' The Using block closes the reader on every exit, including the early Return False
            ' paths and exceptions that go on to the Catch below.
            Using reader As New StreamReader(fileName)

                ' All six header lines are read before any check. Indexes 0, 2 and 4 hold the
                ' company line, product name and format version that SaveModel writes; the blank
                ' lines between them are never examined.
                Dim headerLines(5) As String
                For lineIndex As Int32 = 1 To 6
                    headerLines(lineIndex - 1) = reader.ReadLine
                Next
                ' The first header must match either the company line built the same way SaveModel
                ' builds it, or one fixed older producer line, and the product name must match the
                ' running application's. A file shorter than six lines leaves Nothing entries,
                ' which VB compares equal only to an empty string, so such a file is rejected here
                ' before any model data is touched.
                If (headerLines(0) = "Produced with " & My.Application.Info.CompanyName.ToString.ToUpper Or headerLines(0) = "Produced with TRUSSES 2D v4.00") AndAlso headerLines(2) = My.Application.Info.ProductName.ToString Then
                    ' At least two values are needed. With fewer, versionParts(1) throws
                    ' IndexOutOfRangeException and the Catch reports the error.
                    Dim versionParts() As String = AppUtilities.SplitNonEmptyValues(headerLines(4))
                    versionMajor = versionParts(0)
                    versionMinor = versionParts(1)
                Else
                    MsgBox("Input file is incorrect or was produced with a non-validated Fabrikam software! Will not open input file!", MsgBoxStyle.Critical, TrussSession.ProgramTitle)
                    ViewHelpers.ShowStatusMessage(My.Forms.FrmMain.StatusLabel, "Input file is incorrect or was produced with a non-validated Fabrikam software! Will not open input file!", ViewHelpers.HighlightLevel.Error, 4.0F)
                    Return False
                End If
                ' Rebuilds the tag SaveModel wrote. Its "." was saved as ",", the line is split
                ' into the text before and after that comma, and joining the two with "." gives
                ' FormatVersion again.
                Dim fileVersion As String = versionMajor & "." & versionMinor
                ' Only an exact match reads the body; every other value falls to one of the two
                ' rejection branches below.
                If fileVersion = FormatVersion Then
                    ' unitsOk starts True. Any unit line with the wrong field count or an unknown
                    ' unit clears it. The flag is checked only after all twenty unit lines are
                    ' read, so the reading position always ends just past the unit block.
                    unitsOk = True
                    ' Skips the free-text description line that SaveModel writes after the header.
                    line = reader.ReadLine

                    ' Each unit line is a label, a unit and a decimals value. When the unit is
                    ' empty, SaveModel writes the label, two spaces and the decimals, which leaves
                    ' two non-empty parts and takes the ElseIf branch, storing an empty unit. If
                    ' the file ends early, ReadLine returns Nothing, Trim throws, and the Catch
                    ' reports it.
                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        ' The unit text goes through FormatExponentText before the HasUnit lookup
                        ' and is stored in that formatted form, so the model holds the spelling
                        ' the lookup was given.
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        ' The unit and decimals fields below are assigned even when the lookup
                        ' fails; the file is refused only after the whole unit block has been
                        ' read.
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Coordinates) Then unitsOk = False
                        model.Units.Coordinates = parts(1)
                        model.Decimals.Coordinates = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Coordinates = String.Empty
                        model.Decimals.Coordinates = parts(1)
                    Else
                        ' Any field count other than two or three marks the file as unusable, but
                        ' the line is still consumed, so the following lines stay aligned.
                        unitsOk = False
                    End If

                    ' Each unit line is checked against a fixed QuantityKind by its position, and
                    ' the label in parts(0) is never read. The twenty lines must therefore come in
                    ' exactly the order SaveModel writes them.
                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Acceleration) Then unitsOk = False
                        model.Units.Acceleration = parts(1)
                        model.Decimals.Acceleration = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Acceleration = String.Empty
                        model.Decimals.Acceleration = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.ElasticModulus) Then unitsOk = False
                        model.Units.ElasticModulus = parts(1)
                        model.Decimals.ElasticModulus = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.ElasticModulus = String.Empty
                        model.Decimals.ElasticModulus = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Density) Then unitsOk = False
                        model.Units.Density = parts(1)
                        model.Decimals.Density = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Density = String.Empty
                        model.Decimals.Density = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Stress) Then unitsOk = False
                        model.Units.Stress = parts(1)
                        model.Decimals.Stress = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Stress = String.Empty
                        model.Decimals.Stress = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Area) Then unitsOk = False
                        model.Units.Area = parts(1)
                        model.Decimals.Area = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Area = String.Empty
                        model.Decimals.Area = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.MomentOfInertia) Then unitsOk = False
                        model.Units.MomentOfInertia = parts(1)
                        model.Decimals.MomentOfInertia = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.MomentOfInertia = String.Empty
                        model.Decimals.MomentOfInertia = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.SectionDims) Then unitsOk = False
                        model.Units.SectionDims = parts(1)
                        model.Decimals.SectionDims = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.SectionDims = String.Empty
                        model.Decimals.SectionDims = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Stiffness) Then unitsOk = False
                        model.Units.Stiffness = parts(1)
                        model.Decimals.Stiffness = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Stiffness = String.Empty
                        model.Decimals.Stiffness = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Force) Then unitsOk = False
                        model.Units.Force = parts(1)
                        model.Decimals.Force = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Force = String.Empty
                        model.Decimals.Force = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.DistributedLoad) Then unitsOk = False
                        model.Units.DistributedLoad = parts(1)
                        model.Decimals.DistributedLoad = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.DistributedLoad = String.Empty
                        model.Decimals.DistributedLoad = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Angle) Then unitsOk = False
                        model.Units.Angle = parts(1)
                        model.Decimals.Angle = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Angle = String.Empty
                        model.Decimals.Angle = parts(1)
                    Else
                        unitsOk = False
                    End If

                    ' The thirteenth unit line is checked against QuantityKind.Length1, matching
                    ' the label SaveModel writes thirteenth.
                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Length1) Then unitsOk = False
                        model.Units.Length1 = parts(1)
                        model.Decimals.Length1 = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Length1 = String.Empty
                        model.Decimals.Length1 = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Volume) Then unitsOk = False
                        model.Units.Volume = parts(1)
                        model.Decimals.Volume = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Volume = String.Empty
                        model.Decimals.Volume = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Mass) Then unitsOk = False
                        model.Units.Mass = parts(1)
                        model.Decimals.Mass = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Mass = String.Empty
                        model.Decimals.Mass = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Moment) Then unitsOk = False
                        model.Units.Moment = parts(1)
                        model.Decimals.Moment = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Moment = String.Empty
                        model.Decimals.Moment = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Displacement) Then unitsOk = False
                        model.Units.Displacement = parts(1)
                        model.Decimals.Displacement = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Displacement = String.Empty
                        model.Decimals.Displacement = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Energy) Then unitsOk = False
                        model.Units.Energy = parts(1)
                        model.Decimals.Energy = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Energy = String.Empty
                        model.Decimals.Energy = parts(1)
                    Else
                        unitsOk = False
                    End If

                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Strain) Then unitsOk = False
                        model.Units.Strain = parts(1)
                        model.Decimals.Strain = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Strain = String.Empty
                        model.Decimals.Strain = parts(1)
                    Else
                        unitsOk = False
                    End If

                    ' The twentieth and last unit line; SaveModel writes nothing else into this
                    ' block.
                    line = reader.ReadLine.Trim
                    parts = AppUtilities.SplitNonEmptyParts(line)
                    If parts.Length = 3 Then
                        parts(1) = AppUtilities.FormatExponentText(parts(1))
                        If Not UnitConversionTables.HasUnit(parts(1), QuantityKind.Utilization) Then unitsOk = False
                        model.Units.Utilization = parts(1)
                        model.Decimals.Utilization = parts(2)
                    ElseIf parts.Length = 2 Then
                        model.Units.Utilization = String.Empty
                        model.Decimals.Utilization = parts(1)
                    Else
                        unitsOk = False
                    End If

                    ' Consumes the blank line that SaveModel writes after the unit block.
                    line = reader.ReadLine

                    ' A flag cleared by any of the twenty unit lines stops the load here, before
                    ' the acceleration and later sections are read.
                    If unitsOk = False Then
                        MsgBox("Not enough precision is used on input! Will not open input file!", MsgBoxStyle.Critical, TrussSession.ProgramTitle)
                        ViewHelpers.ShowStatusMessage(My.Forms.FrmMain.StatusLabel, "Not enough precision is used on input! Will not open input file!", ViewHelpers.HighlightLevel.Error, 4.0F)
                        Return False
                    End If

                    ' Reads the BaseAcceleration heading and then the X value. Val parses only a
                    ' leading number, takes "." as the decimal point, and gives 0 for text that
                    ' does not start with a number.
                    line = reader.ReadLine
                    line = reader.ReadLine

                    model.AccelerationX.GivenValue = Val(line)

                    line = reader.ReadLine
                    model.AccelerationY.GivenValue = Val(line)

                    ' These three reads consume the blank line, the Materials heading and the
                    ' material count. Every later section starts with the same three reads, with
                    ' the count read last.
                    line = reader.ReadLine
                    line = reader.ReadLine
                    line = reader.ReadLine

                    ' The count comes from Val, so a missing or non-numeric count becomes 0, and
                    ' ReDim Material(-1) then makes an empty array that the loops below skip.
                    ' ReDim without Preserve discards any materials the model held before.
                    model.NumMATERIALS = Val(line)
                    ReDim model.Material(model.NumMATERIALS - 1)
                    ' All material names come first, one per line. Each is trimmed and cut to at
                    ' most 20 characters, so a 25-character name keeps only its first 20.
                    For j = 0 To model.NumMATERIALS - 1
                        line = reader.ReadLine.Trim
                        If line.Length > 20 Then
                            model.Material(j).Name = line.Substring(0, 20)
                        Else
                            model.Material(j).Name = line
                        End If
                    Next

                    ' The property lines follow the names in the same order. parts(0) is the index
                    ' SaveModel writes and is ignored, so materials are matched by position.
                    ' parts(1) to parts(3) give modulus, density and yield stress; a line with
                    ' fewer fields throws and the load fails.
                    For i = 0 To model.NumMATERIALS - 1
                        line = reader.ReadLine
                        parts = AppUtilities.SplitNonEmptyParts(line)
                        model.Material(i).ElasticModulus2.GivenValue = Val(parts(1))
                        model.Material(i).Density2.GivenValue = Val(parts(2))
                        model.Material(i).YieldStress.GivenValue = Val(parts(3))
                    Next

                    line = reader.ReadLine
                    line = reader.ReadLine
                    line = reader.ReadLine

                    ' Sections have the same layout as materials: a count, trimmed names cut to 20
                    ' characters, then lines of index, area and moment of inertia.
                    model.NumSECTIONS = Val(line)
                    ReDim model.Section(model.NumSECTIONS - 1)
                    For j = 0 To model.NumSECTIONS - 1
                        line = reader.ReadLine.Trim
                        If line.Length > 20 Then
                            model.Section(j).Name = line.Substring(0, 20)
                        Else
                            model.Section(j).Name = line
                        End If
                    Next

                    ' As with materials, the written index in parts(0) is skipped and sections
                    ' take their position in the file.
                    For j = 0 To model.NumSECTIONS - 1
                        line = reader.ReadLine
                        parts = AppUtilities.SplitNonEmptyParts(line)
                        model.Section(j).Area.GivenValue = Val(parts(1))
                        model.Section(j).MomentOfInertia2.GivenValue = Val(parts(2))
                    Next

                    line = reader.ReadLine
                    line = reader.ReadLine
                    line = reader.ReadLine

                    ' The parsed count is passed to NodeCount. NodeCount() then sizes Node and
                    ' also the per-node Constraint, Spring and NodalLoad arrays below.
                    model.NodeCount(CLng(Val(line)))
                    ReDim model.Node(model.NodeCount() - 1)
                    ' Node records are index, X and Y. The index is skipped and each node takes
                    ' its position in the file.
                    For j = 0 To model.NodeCount() - 1
                        line = reader.ReadLine
                        parts = AppUtilities.SplitNonEmptyParts(line)
                        model.Node(j).X.GivenValue = Val(parts(1))
                        model.Node(j).Y.GivenValue = Val(parts(2))
                    Next

                    line = reader.ReadLine
                    line = reader.ReadLine
                    line = reader.ReadLine

                    ' Only constrained nodes are listed, so this count is the number of records
                    ' that follow, not the number of nodes. The array itself is sized to every
                    ' node.
                    Dim constraintCount As Int64 = Val(line)
                    ReDim model.Constraint(model.NodeCount() - 1)
                    ' Each record names its node by a 1-based number, so the record order does not
                    ' matter. A number of 0, or one above the node count, falls outside the array
                    ' and throws. For example, the record "3 1 0" sets Constraint(2), passing 1
                    ' and 0 to ByteToBool. CByte throws on values above 255.
                    For i = 1 To constraintCount
                        line = reader.ReadLine
                        parts = AppUtilities.SplitNonEmptyParts(line)
                        nodeNumber = Val(parts(0))
                        model.Constraint(nodeNumber - 1).DXCon = MathUtils.ByteToBool(CByte(Val(parts(1))))
                        model.Constraint(nodeNumber - 1).DYCon = MathUtils.ByteToBool(CByte(Val(parts(2))))
                    Next

                    line = reader.ReadLine
                    line = reader.ReadLine
                    line = reader.ReadLine

                    ' Springs follow the constraint pattern: a count of listed nodes, then records
                    ' of node number, X stiffness and Y stiffness, stored at the node number minus
                    ' one.
                    Dim springCount As Int64 = Val(line)
                    ReDim model.Spring(model.NodeCount() - 1)
                    For j = 1 To springCount
                        line = reader.ReadLine
                        parts = AppUtilities.SplitNonEmptyParts(line)
                        nodeNumber = Val(parts(0))
                        model.Spring(nodeNumber - 1).KXStif.GivenValue = Val(parts(1))
                        model.Spring(nodeNumber - 1).KYStif.GivenValue = Val(parts(2))
                    Next

                    line = reader.ReadLine
                    line = reader.ReadLine
                    line = reader.ReadLine

                    model.NumELEMENTS = Val(line)
                    ReDim model.Element(model.NumELEMENTS - 1)
                    For i = 1 To model.NumELEMENTS
                        line = reader.ReadLine
                        parts = AppUtilities.SplitNonEmptyParts(line)
                        model.Element(i - 1).Material = Val(parts(1))
                        model.Element(i - 1).Section = Val(parts(2))
                        model.Element(i - 1).NodeI = Val(parts(3))
                        model.Element(i - 1).NodeJ = Val(parts(4))
                    Next

                    line = reader.ReadLine
                    line = reader.ReadLine
                    line = reader.ReadLine

                    ' Nodal loads are listed only for loaded nodes and stored by node number in an
                    ' array sized to all nodes. A node number that appears twice overwrites its
                    ' earlier record.
                    Dim nodalLoadCount As Int64 = Val(line)
                    ReDim model.NodalLoad(model.NodeCount() - 1)
                    For j = 1 To nodalLoadCount
                        line = reader.ReadLine
                        parts = AppUtilities.SplitNonEmptyParts(line)
                        nodeNumber = Val(parts(0))
                        model.NodalLoad(nodeNumber - 1).FX.GivenValue = Val(parts(1))
                        model.NodalLoad(nodeNumber - 1).FY.GivenValue = Val(parts(2))
                    Next

                    line = reader.ReadLine
                    line = reader.ReadLine
                    line = reader.ReadLine

                    ' Distributed loads are keyed by element number and stored in an array sized
                    ' to the element count read above. They therefore depend on the Elements
                    ' section coming first.
                    Dim elementalLoadCount As Int64 = Val(line)
                    ReDim model.ElementalLoad(model.NumELEMENTS - 1)
                    For k = 1 To elementalLoadCount
                        line = reader.ReadLine
                        parts = AppUtilities.SplitNonEmptyParts(line)
                        elementNumber = Val(parts(0))
                        model.ElementalLoad(elementNumber - 1).ForceX.GivenValue = Val(parts(1))
                        model.ElementalLoad(elementNumber - 1).ForceY.GivenValue = Val(parts(2))
                    Next

                    ' Skips the blank line and the defaults heading, then reads the default
                    ' material; the default section follows on the next line.
                    line = reader.ReadLine
                    line = reader.ReadLine
                    line = reader.ReadLine
                    model.DefaultMaterial = Val(line)
                    line = reader.ReadLine
                    model.DefaultSection = Val(line)

                    ' The settings block starts with a blank line and a heading; the third read
                    ' holds the view scale.
                    line = reader.ReadLine
                    line = reader.ReadLine
                    line = reader.ReadLine
                    ' The eight display settings are read in the same order SaveModel writes them
                    ' and CaptureModelState stores them in SavedView slots 0 to 7.
                    input.Transform.Scale = Val(line)
                    line = reader.ReadLine
                    ' Offsets and scales are assigned into input. Because input is ByRef, the
                    ' values reach the caller.
                    input.Transform.OffsetX = Val(line)
                    line = reader.ReadLine
                    input.Transform.OffsetY = Val(line)
                    line = reader.ReadLine
                    input.Scales.SymbolSize = Val(line)
                    line = reader.ReadLine
                    input.Scales.ForceScale = Val(line)
                    line = reader.ReadLine
                    input.Scales.StressScale = Val(line)
                    line = reader.ReadLine
                    input.Scales.StrainScale = Val(line)
                    line = reader.ReadLine
                    ' The displacement scale is the last value read. Any lines after it in the
                    ' file are ignored.
                    input.Scales.DisplacementScale = Val(line)

                ElseIf Val(fileVersion) > 1 Then
                    ' The message inserts the major and minor version numbers of the running
                    ' application.
                    MsgBox("Input file was produced with a " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & " newer version of the software which is non-validated by Fabrikam can not be open with this version!", MsgBoxStyle.Critical, TrussSession.ProgramTitle)
                    ViewHelpers.ShowStatusMessage(My.Forms.FrmMain.StatusLabel, "Input file was produced with a newer version of the software which is non-validated by Fabrikam can not be open with this version!", ViewHelpers.HighlightLevel.Error, 4.0F)
                    Return False
                Else
                    MsgBox("Input file is incorrect or was produced with a non-validated Fabrikam software! Will not open input file!", MsgBoxStyle.Critical, TrussSession.ProgramTitle)
                    ViewHelpers.ShowStatusMessage(My.Forms.FrmMain.StatusLabel, "Input file is incorrect or was produced with a non-validated Fabrikam software! Will not open input file!", ViewHelpers.HighlightLevel.Error, 4.0F)
                    Return False
                End If
                reader.Close()
            End Using

            ' With keepFilePath True, the session path stays as it was, so the status message
            ' below shows that path's file name rather than the name of the file just read.
            If keepFilePath = False Then TrussSession.CurrentFilePath = fileName
            ' The success message appears only when showMessage is True, and it takes its file
            ' name from TrussSession.CurrentFilePath.
            If showMessage = True Then ViewHelpers.ShowStatusMessage(My.Forms.FrmMain.StatusLabel, "Αρχείο " & Path.GetFileName(TrussSession.CurrentFilePath) & " φορτώθηκε", ViewHelpers.HighlightLevel.Success, 4.0F)
            ' The snapshot is taken after a successful load of the program's model, so
            ' HasUnsavedChanges reports False for a model just loaded; a load into another
            ' structure (the materials import) leaves the program's unsaved state as it is.
            If model Is PeltaTra.ModelAndAnalysis.Model Then CaptureModelState()
            Return True

        Catch ex As Exception

            ' Every exception raised while reading ends here: a truncated file, a missing field, a
            ' node number out of range or an overflowing CByte. The model keeps whatever was
            ' assigned to it before the failure.
            MsgBox("Error reading input file: " & ex.Message, MsgBoxStyle.Critical, TrussSession.ProgramTitle)
            ViewHelpers.ShowStatusMessage(My.Forms.FrmMain.StatusLabel, "Error reading input file: " & ex.Message, ViewHelpers.HighlightLevel.Error, 4.0F)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes the program's global model and TrussSession.CurrentInput to fileName, rather than a
    ''' structure passed in. An empty name opens a save dialog pre-filled from GetCurrentFileName,
    ''' and cancelling it returns False. On success it captures the saved state, makes fileName the
    ''' current path and returns True. An exception shows a message and returns False.
    ''' </summary>
    Public Function SaveModel(ByVal fileName As String) As Boolean

        Dim saveDialog As SaveFileDialog
        Dim index As Int32
        Dim line As String

        ' The suffix is cut using the length of TrussSession.CurrentFilePath, so this check assumes
        ' fileName is that same path. A ".dat" result forces the dialog so the model is saved
        ' under a chosen name.
        If fileName = String.Empty OrElse fileName.Substring(TrussSession.CurrentFilePath.Length - 4) = ".dat" Then
            saveDialog = New SaveFileDialog
            With saveDialog
                .DefaultExt = "txt"
                .Filter = "Text files (*.txt)|*.txt"
                .Title = "Select data file"
            End With
            ' The dialog opens with the current file name already suggested.
            Dim suggestedName As String = AppUtilities.GetCurrentFileName()
            saveDialog.FileName = suggestedName

            If saveDialog.ShowDialog = DialogResult.OK AndAlso saveDialog.FileName.Length > 0 Then
                fileName = saveDialog.FileName

            Else
                Return False
            End If
        End If

        Try
            ' Creating a StreamWriter from a path creates the file, or replaces the contents of an
            ' existing one.
            Using writer As New StreamWriter(fileName)

                ' The six header lines carry company, product and FormatVersion on lines one, three
                ' and five; the version's "." is written as the "," that LoadModel splits at.
                line = "Produced with " & My.Application.Info.CompanyName.ToString.ToUpper
                writer.WriteLine(line)
                writer.WriteLine()
                writer.WriteLine(My.Application.Info.ProductName.ToString)
                writer.WriteLine()
                writer.WriteLine(FormatVersion.Replace(".", ","))
                writer.WriteLine()

                ' A single free-text description line, which LoadModel skips without reading its
                ' content.
                writer.WriteLine("Η ενοτητα μετρησης των καταγραφονενων μεγεθων ακολουθει την παρακατω συμβαση. Η εγκυρη μονάδα μετρηήσης ειναι αυτή μέσα στις αγκυλες")

                ' Unit lines are written as label, unit and decimals, in the same order that LoadModel
                ' reads them.
                writer.WriteLine(" Units(Decimals)     " & PeltaTra.ModelAndAnalysis.Model.Units.Coordinates & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Coordinates)
                writer.WriteLine(" Acceleration        " & PeltaTra.ModelAndAnalysis.Model.Units.Acceleration & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Acceleration)
                writer.WriteLine(" ElasticModulus      " & PeltaTra.ModelAndAnalysis.Model.Units.ElasticModulus & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.ElasticModulus)
                writer.WriteLine(" Density             " & PeltaTra.ModelAndAnalysis.Model.Units.Density & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Density)
                writer.WriteLine(" Stress              " & PeltaTra.ModelAndAnalysis.Model.Units.Stress & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Stress)
                writer.WriteLine(" Area                " & PeltaTra.ModelAndAnalysis.Model.Units.Area & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Area)
                writer.WriteLine(" MomentOfInertia     " & PeltaTra.ModelAndAnalysis.Model.Units.MomentOfInertia & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.MomentOfInertia)
                writer.WriteLine(" SectionDims         " & PeltaTra.ModelAndAnalysis.Model.Units.SectionDims & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.SectionDims)
                writer.WriteLine(" Stiffness           " & PeltaTra.ModelAndAnalysis.Model.Units.Stiffness & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Stiffness)
                writer.WriteLine(" Force               " & PeltaTra.ModelAndAnalysis.Model.Units.Force & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Force)
                writer.WriteLine(" DistributedLoad     " & PeltaTra.ModelAndAnalysis.Model.Units.DistributedLoad & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.DistributedLoad)
                writer.WriteLine(" Angle               " & PeltaTra.ModelAndAnalysis.Model.Units.Angle & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Angle)
                writer.WriteLine(" Length1             " & PeltaTra.ModelAndAnalysis.Model.Units.Length1 & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Length1)
                writer.WriteLine(" Volume              " & PeltaTra.ModelAndAnalysis.Model.Units.Volume & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Volume)
                writer.WriteLine(" Mass                " & PeltaTra.ModelAndAnalysis.Model.Units.Mass & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Mass)
                writer.WriteLine(" Moment              " & PeltaTra.ModelAndAnalysis.Model.Units.Moment & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Moment)
                writer.WriteLine(" Displacement        " & PeltaTra.ModelAndAnalysis.Model.Units.Displacement & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Displacement)
                writer.WriteLine(" Energy              " & PeltaTra.ModelAndAnalysis.Model.Units.Energy & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Energy)
                writer.WriteLine(" Strain              " & PeltaTra.ModelAndAnalysis.Model.Units.Strain & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Strain)
                writer.WriteLine(" Utilization         " & PeltaTra.ModelAndAnalysis.Model.Units.Utilization & " " & PeltaTra.ModelAndAnalysis.Model.Decimals.Utilization)

                ' Blank line that closes the unit block; LoadModel consumes it before checking the
                ' units.
                writer.WriteLine()

                ' Every following section is a blank-terminated block of heading, count and
                ' records. LoadModel steps over the blank line and heading by position, so heading
                ' text can change but lines cannot be added or removed.
                writer.WriteLine("BaseAcceleration (in X Y direction)")
                writer.WriteLine(PeltaTra.ModelAndAnalysis.Model.AccelerationX.GivenValue.ToString)
                writer.WriteLine(PeltaTra.ModelAndAnalysis.Model.AccelerationY.GivenValue.ToString)
                writer.WriteLine()

                writer.WriteLine("Materials")
                ' All material names are written first, then one line per material made of its
                ' index and its ToString text. LoadModel reads the second to fourth fields of that
                ' line as modulus, density and yield stress.
                writer.WriteLine(CStr(PeltaTra.ModelAndAnalysis.Model.NumMATERIALS))
                For index = 1 To PeltaTra.ModelAndAnalysis.Model.NumMATERIALS
                    writer.WriteLine(PeltaTra.ModelAndAnalysis.Model.Material(index - 1).Name)
                Next
                For index = 1 To PeltaTra.ModelAndAnalysis.Model.NumMATERIALS
                    ' A 1-based index is written in front of each record. For materials, sections,
                    ' nodes and elements, LoadModel skips it and identity comes from position
                    ' alone.
                    line = index & " " & PeltaTra.ModelAndAnalysis.Model.Material(index - 1).ToString
                    writer.WriteLine(line)
                Next
                writer.WriteLine()

                writer.WriteLine("Sections")
                writer.WriteLine(CStr(PeltaTra.ModelAndAnalysis.Model.NumSECTIONS))
                For index = 1 To PeltaTra.ModelAndAnalysis.Model.NumSECTIONS
                    writer.WriteLine(PeltaTra.ModelAndAnalysis.Model.Section(index - 1).Name)
                Next
                For index = 1 To PeltaTra.ModelAndAnalysis.Model.NumSECTIONS
                    line = index & " " & PeltaTra.ModelAndAnalysis.Model.Section(index - 1).ToString
                    writer.WriteLine(line)
                Next
                writer.WriteLine()

                writer.WriteLine("Nodes/Elements")
                ' The node count written here sizes the node array and all three per-node arrays
                ' when the file is loaded.
                writer.WriteLine(CStr(PeltaTra.ModelAndAnalysis.Model.NodeCount()))
                For index = 1 To PeltaTra.ModelAndAnalysis.Model.NodeCount()
                    writer.WriteLine(index & " " & PeltaTra.ModelAndAnalysis.Model.Node(index - 1).X.GivenValue & " " & PeltaTra.ModelAndAnalysis.Model.Node(index - 1).Y.GivenValue)
                Next
                writer.WriteLine()

                writer.WriteLine("Constraints")
                ' The count comes from CountConstrainedNodes, while the records are chosen by
                ' IsNodeConstrained, so the two must agree. If they differ, LoadModel reads too
                ' few or too many lines and every later section goes out of line.
                writer.WriteLine(CStr(PeltaTra.ModelAndAnalysis.Model.CountConstrainedNodes()))
                For index = 1 To PeltaTra.ModelAndAnalysis.Model.NodeCount()
                    ' IsNodeConstrained takes the 1-based node number, and the same number is
                    ' written as the record's first field for LoadModel to key on.
                    If PeltaTra.ModelAndAnalysis.Model.IsNodeConstrained(index) Then
                        writer.WriteLine(index & " " & PeltaTra.ModelAndAnalysis.Model.Constraint(index - 1).ToString)
                    End If
                Next
                writer.WriteLine()

                writer.WriteLine("Springs")
                ' The same count-and-filter pairing as for constraints, here with CountSprungNodes
                ' and IsSprung.
                writer.WriteLine(CStr(PeltaTra.ModelAndAnalysis.Model.CountSprungNodes()))
                For index = 1 To PeltaTra.ModelAndAnalysis.Model.NodeCount()
                    If PeltaTra.ModelAndAnalysis.Model.IsSprung(index) Then
                        writer.WriteLine(index & " " & PeltaTra.ModelAndAnalysis.Model.Spring(index - 1).ToString)
                    End If
                Next
                writer.WriteLine()

                writer.WriteLine("Elements")
                writer.WriteLine(CStr(PeltaTra.ModelAndAnalysis.Model.NumELEMENTS))
                For index = 1 To PeltaTra.ModelAndAnalysis.Model.NumELEMENTS
                    ' Element records are written for every element without a filter, so the count
                    ' always equals NumELEMENTS.
                    writer.WriteLine(index & " " & PeltaTra.ModelAndAnalysis.Model.Element(index - 1).ToString)
                Next
                writer.WriteLine()

                writer.WriteLine("NodalLoads")
                ' Pairs CountNodesWithLoad with HasNodalLoad; the two must agree for the reason
                ' given for constraints.
                writer.WriteLine(CStr(PeltaTra.ModelAndAnalysis.Model.CountNodesWithLoad()))
                For index = 1 To PeltaTra.ModelAndAnalysis.Model.NodeCount()
                    If PeltaTra.ModelAndAnalysis.Model.HasNodalLoad(index) Then
                        writer.WriteLine(index & " " & PeltaTra.ModelAndAnalysis.Model.NodalLoad(index - 1).ToString)
                    End If
                Next
                writer.WriteLine()

                writer.WriteLine("DistributeLoads")
                ' Distributed-load records are keyed by element numbers from 1 to NumELEMENTS;
                ' CountElementsWithLoad must match the records that HasElementalLoad lets through.
                writer.WriteLine(CStr(PeltaTra.ModelAndAnalysis.Model.CountElementsWithLoad()))
                For index = 1 To PeltaTra.ModelAndAnalysis.Model.NumELEMENTS
                    If PeltaTra.ModelAndAnalysis.Model.HasElementalLoad(index) Then
                        writer.WriteLine(index & " " & PeltaTra.ModelAndAnalysis.Model.ElementalLoad(index - 1).ToString)
                    End If
                Next
                writer.WriteLine()

                writer.WriteLine("Default input values for Material and Sections")
                ' Defaults are written as their CStr text and read back with Val.
                writer.WriteLine(CStr(PeltaTra.ModelAndAnalysis.Model.DefaultMaterial))
                writer.WriteLine(CStr(PeltaTra.ModelAndAnalysis.Model.DefaultSection))
                writer.WriteLine()

                writer.WriteLine("Settings")
                ' The eight settings are written in the order LoadModel assigns them and
                ' CaptureModelState stores them.
                writer.WriteLine(CStr(TrussSession.CurrentInput.Transform.Scale))
                writer.WriteLine(CStr(TrussSession.CurrentInput.Transform.OffsetX))
                writer.WriteLine(CStr(TrussSession.CurrentInput.Transform.OffsetY))
                writer.WriteLine(CStr(TrussSession.CurrentInput.Scales.SymbolSize))
                writer.WriteLine(CStr(TrussSession.CurrentInput.Scales.ForceScale))
                writer.WriteLine(CStr(TrussSession.CurrentInput.Scales.StressScale))
                writer.WriteLine(CStr(TrussSession.CurrentInput.Scales.StrainScale))
                writer.WriteLine(CStr(TrussSession.CurrentInput.Scales.DisplacementScale))
                ' Closing before CaptureModelState flushes the file, so the snapshot and the path
                ' change happen only after all text has been written. A failure while closing goes
                ' to the Catch and skips both.
                writer.Close()

                CaptureModelState()

                ' After a save, the saved path becomes the current file path.
                TrussSession.CurrentFilePath = fileName
                ' Reports the save in the status bar, using the file name of the new current path.
                ViewHelpers.ShowStatusMessage(My.Forms.FrmMain.StatusLabel, "Αρχείο " & Path.GetFileName(TrussSession.CurrentFilePath) & " αποθηκεύτηκε", ViewHelpers.HighlightLevel.Success, 4.0F)
                Return True
            End Using

        Catch ex As Exception
            MsgBox("Error writing input file: " & ex.Message, MsgBoxStyle.Critical, TrussSession.ProgramTitle)
            ViewHelpers.ShowStatusMessage(My.Forms.FrmMain.StatusLabel, "Error writing input file: " & ex.Message, ViewHelpers.HighlightLevel.Error, 4.0F)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Records the baseline that HasUnsavedChanges compares against: the DeepCopy result of the
    ''' program's model in SavedModel, and the eight view values in SavedView slots 0 to 7. It
    ''' always reads the global Model and CurrentInput, whatever structure the caller worked on.
    ''' </summary>
    Public Sub CaptureModelState()
        TrussSession.SavedModel = PeltaTra.ModelAndAnalysis.DeepCopy(Of PeltaTra.ModelAndAnalysis.ModelStructure)(PeltaTra.ModelAndAnalysis.Model)
        TrussSession.SavedView(0) = TrussSession.CurrentInput.Transform.Scale
        TrussSession.SavedView(1) = TrussSession.CurrentInput.Transform.OffsetX
        TrussSession.SavedView(2) = TrussSession.CurrentInput.Transform.OffsetY
        TrussSession.SavedView(3) = TrussSession.CurrentInput.Scales.SymbolSize
        TrussSession.SavedView(4) = TrussSession.CurrentInput.Scales.ForceScale
        TrussSession.SavedView(5) = TrussSession.CurrentInput.Scales.StressScale
        TrussSession.SavedView(6) = TrussSession.CurrentInput.Scales.StrainScale
        TrussSession.SavedView(7) = TrussSession.CurrentInput.Scales.DisplacementScale
    End Sub

    ''' <summary>
    ''' Releases a COM wrapper through Marshal.ReleaseComObject, ignores any exception that call
    ''' raises, and forces a full garbage collection in Finally whether or not the release
    ''' succeeded.
    ''' </summary>
    Private Sub ReleaseComObjectSafe(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Returns False for a model in its empty starting state without looking at the snapshot.
    ''' Otherwise it compares the model with SavedModel using the model type's &lt;&gt; operator,
    ''' then each of the eight view values, and returns True at the first difference.
    ''' </summary>
    Public Function HasUnsavedChanges() As Boolean
        ' All eight conditions must hold for the empty shortcut. A model with no nodes or elements
        ' but one material, or with changed units, is compared against the snapshot instead. An
        ' empty model with changed view settings still returns False.
        If PeltaTra.ModelAndAnalysis.Model.NodeCount() = 0 AndAlso PeltaTra.ModelAndAnalysis.Model.NumELEMENTS = 0 AndAlso PeltaTra.ModelAndAnalysis.Model.NumMATERIALS = 0 AndAlso PeltaTra.ModelAndAnalysis.Model.NumSECTIONS = 0 AndAlso PeltaTra.ModelAndAnalysis.Model.AccelerationX.GivenValue = 0 AndAlso PeltaTra.ModelAndAnalysis.Model.AccelerationY.GivenValue = 0 AndAlso PeltaTra.ModelAndAnalysis.Model.Units = PeltaTra.ModelAndAnalysis.BlankUnits AndAlso PeltaTra.ModelAndAnalysis.Model.Decimals = PeltaTra.ModelAndAnalysis.DefaultDecimals Then
            Return False

        Else
            If PeltaTra.ModelAndAnalysis.Model <> TrussSession.SavedModel Then Return True
            ' View settings count as changes too, so changing the scale or offsets after a save or
            ' load makes this return True.
            If TrussSession.SavedView(0) <> TrussSession.CurrentInput.Transform.Scale Then Return True
            If TrussSession.SavedView(1) <> TrussSession.CurrentInput.Transform.OffsetX Then Return True
            If TrussSession.SavedView(2) <> TrussSession.CurrentInput.Transform.OffsetY Then Return True
            If TrussSession.SavedView(3) <> TrussSession.CurrentInput.Scales.SymbolSize Then Return True
            If TrussSession.SavedView(4) <> TrussSession.CurrentInput.Scales.ForceScale Then Return True
            If TrussSession.SavedView(5) <> TrussSession.CurrentInput.Scales.StressScale Then Return True
            If TrussSession.SavedView(6) <> TrussSession.CurrentInput.Scales.StrainScale Then Return True
            If TrussSession.SavedView(7) <> TrussSession.CurrentInput.Scales.DisplacementScale Then Return True

            Return False

        End If
    End Function

    Public Function IsNewerVersion(ByVal newVersion As System.Version, ByVal oldVersion As System.Version) As Boolean
        ' Version.ToString writes only the components the Version was built with, so both
        ' arguments need all four. With a two-part version, reading the third entry throws when
        ' the first two parts are equal.
        Dim oldParts() As String = oldVersion.ToString.Split("."c)
        Dim newParts() As String = newVersion.ToString.Split("."c)
        Dim isNewer As Boolean = False

        If Val(newParts(0)) > Val(oldParts(0)) Then
            isNewer = True
        ElseIf Val(newParts(0)) < Val(oldParts(0)) Then
            isNewer = False
        ElseIf Val(newParts(1)) > Val(oldParts(1)) Then
            isNewer = True
        ElseIf Val(newParts(1)) < Val(oldParts(1)) Then
            isNewer = False
        ElseIf Val(newParts(2)) > Val(oldParts(2)) Then
            isNewer = True
        ElseIf Val(newParts(2)) < Val(oldParts(2)) Then
            isNewer = False
        ElseIf Val(newParts(3)) > Val(oldParts(3)) Then
            isNewer = True
        ElseIf Val(newParts(3)) < Val(oldParts(3)) Then
            isNewer = False
        Else
            isNewer = False
        End If

        Return isNewer
    End Function

    ''' <summary>
    ''' Builds the address by decrypting two application settings and joining them, downloads the
    ''' response as text, and returns it split at CR LF pairs. Any failure while building, sending
    ''' or reading returns Nothing, so callers must check for it.
    ''' </summary>
    Public Function FetchRemoteInfoLines() As String()
        Dim url As String = AppUtilities.DecryptText(SettingsAccess.GetSettings().App_CompanyRootURL, "/") & AppUtilities.DecryptText(SettingsAccess.GetSettings().App_ProductInformationURL, "/")
        Dim content As String = String.Empty

        Try
            Dim request As HttpWebRequest = WebRequest.Create(url)
            Dim response As HttpWebResponse = request.GetResponse
            Using reader As New StreamReader(response.GetResponseStream)
                content = reader.ReadToEnd()
            End Using

            ' The split uses only vbCrLf, so a response with bare LF line ends comes back as a
            ' single element.
            Return Split(content, vbCrLf)

        Catch
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Expects at least four numeric values. Fewer parts throw IndexOutOfRangeException and
    ''' non-numeric text makes the conversion throw. Nothing here catches these, so the caller
    ''' receives the exception.
    ''' </summary>
    Public Function ParseVersion(ByVal versionText As String) As System.Version
        Dim parts() As String = AppUtilities.SplitNonEmptyValues(versionText)
        Return New Version(CType(parts(0), Int32), CType(parts(1), Int32), CType(parts(2), Int32), CType(parts(3), Int32))
    End Function

    ''' <summary>
    ''' Downloads the document at the address decrypted from the product information setting alone,
    ''' and reads its first four values as major, minor, build and revision. Returns Nothing on any
    ''' failure, including a response with fewer than four values or one that is not numeric.
    ''' </summary>
    Public Function FetchLatestVersion() As System.Version
        ' The split result below replaces this four-element array, so its declared size sets no
        ' limit.
        Dim parts(3) As String
        Dim url As String = AppUtilities.DecryptText(SettingsAccess.GetSettings().App_ProductInformationURL, "/")
        Dim content As String = String.Empty

        Try
            Dim request As HttpWebRequest = WebRequest.Create(url)
            Dim response As HttpWebResponse = request.GetResponse

            Using reader As New StreamReader(response.GetResponseStream)
                content = reader.ReadToEnd()
            End Using
            ' Line feeds become '$', so values on separate lines reach SplitNonEmptyValues as one
            ' delimited string instead of separate lines.
            content = content.Replace(ControlChars.Lf, "$"c)

            parts = AppUtilities.SplitNonEmptyValues(content)
            ' Only the first four values are used; any further values in the document are ignored.
            Dim latestVersion As System.Version = New System.Version(CInt(parts(0)), CInt(parts(1)), CInt(parts(2)), CInt(parts(3)))
            Return latestVersion

        Catch
            Return Nothing

        End Try
    End Function
End Module
