' Holds the shared state of a truss editing session as module-level fields. These cover the loaded
' section tables with their counts and family lists, the current, saved and reference models, the
' view and model histories, the drawing and print surfaces, the selection, and the active tool and
' display mode. The structures define the rows of those tables, each able to fill itself from one
' comma-separated line, and the scale and offset settings grouped under AnalysisInput. Because
' these are module fields, every part of the program reads and writes the same single copy.
Partial Friend Module TrussSession

    Public ProgramTitle As String
    Public HasResults As Boolean
    Public IsModified As Boolean
    ''' <summary>
    ''' Fields with initializers start at those values when the module is first used. The rest start
    ''' at their type defaults: False, 0 or Nothing.
    ''' </summary>
    Public UnitsConfirmed As Boolean = False
    Public MinArrowLength As Integer = 8
    Public YieldStrength As Double = 290
    Public SymbolBasePixels As Integer = 16
    Public LoadOffsetRatio As Double = 0.05

    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until code sizes it. Reading an element
    ''' before then throws.
    ''' </summary>
    Public JoistSections() As TrussSession.MemberRecord
    ''' <summary>
    ''' Rows of the tube/square section database, read into an array of its own, not shared with
    ''' JoistSections.
    ''' </summary>
    Public TubeSections() As TrussSession.MemberRecord
    ''' <summary>
    ''' Typed as MemberResult rather than MemberRecord, so rows of this table follow the 16-column
    ''' layout parsed by MemberResult.ParseFromLine.
    ''' </summary>
    Public ICSections() As TrussSession.MemberResult

    Public JoistSectionCount As Integer
    Public JoistFamilyCount As Integer
    Public JoistFamilies() As String
    Public TubeSectionCount As Integer
    Public TubeFamilyCount As Integer
    Public TubeFamilies() As String
    Public ICSectionCount As Integer
    Public ICFamilyCount As Integer
    Public ICFamilies() As String
    Public CurrentInput As TrussSession.AnalysisInput
    Public ViewHistoryIndex As Integer

    ''' <summary>
    ''' Fixed size of 101 rows by three columns, indices 0 to 100 and 0 to 2. A row index outside
    ''' that range raises IndexOutOfRangeException rather than growing the table.
    ''' </summary>
    Public ViewHistory(0 To 100, 0 To 2) As Double

    ''' <summary>
    ''' Created with New at module initialisation, so both models exist before any code assigns to
    ''' them.
    ''' </summary>
    Public SavedModel As New PeltaTra.ModelAndAnalysis.ModelStructure
    Public ReferenceModel As New PeltaTra.ModelAndAnalysis.ModelStructure

    ''' <summary>
    ''' Eight values, indices 0 to 7, allocated up front unlike the unbounded arrays above.
    ''' </summary>
    Public SavedView(0 To 7) As Double
    Public CurrentFilePath As String
    Public SelectedNode As Long
    Public SelectedMember As Long
    Public DrawBuffer As Bitmap
    Public DrawContext As System.Drawing.Graphics
    Public ModelHistoryIndex As Integer
    ''' <summary>
    ''' Unbounded like the section arrays, so it stays Nothing until sized.
    ''' </summary>
    Public ModelHistory() As PeltaTra.ModelAndAnalysis.ModelStructure
    Public PrintContext As System.Drawing.Graphics
    Public CurrentTool As TrussSession.ToolMode
    Public Display As TrussSession.ViewMode

    ''' <summary>
    ''' Each member has an explicit number, so a stored integer keeps mapping to the same display
    ''' even if members are reordered.
    ''' </summary>
    Public Enum ViewMode
        Model = 0
        AxialForces = 1
        AxialStresses = 2
        AxialStrains = 3
        ColorForces = 4
        ColorStresses = 5
        ColorStrains = 6
        Deformed = 7
        Reactions = 8
    End Enum

    Public Enum ToolMode
        Normal = 0
        Pan = 1
        Zoom = 2
        ZoomWindow = 3
    End Enum

    Public Structure MemberRecord
        Public SectionName As String
        Public Material As String
        Public Length As Double
        Public Angle As Double
        Public Area As Double
        Public Inertia As Double
        Public ElasticModulus As Double
        Public Stress As Double
        Public Strain As Double
        Public AxialForce As Double
        Public ShearForce As Double
        Public BendingMoment As Double
        Public Deflection As Double
        Public StartX As Double
        Public StartY As Double
        Public EndX As Double
        Public EndY As Double
        Public Mass As Double
        Public Weight As Double
        Public Temperature As Double
        Public ThermalExpansion As Double
        Public SafetyFactor As Double
        Public Utilization As Double
        Public Tension As Double

        ''' <summary>
        ''' Fills the record from one comma-separated row of a section database, the columns in
        ''' the order of the fields above; a missing column leaves its field empty or 0.
        ''' </summary>
        Public Sub ParseFromLine(ByVal line As String)
            ' Splitting on a bare comma recognises no quoting, so a comma inside a name shifts
            ' every later column by one.
            Dim p() As String = line.Split(","c)
            ' Guards each column read so a short row does not throw. For the row "IPE80, S275 ,4",
            ' col(1) gives "S275" trimmed, and col(3) onward are past the end.
            Dim col = Function(i As Integer) If(i < p.Length, p(i).Trim(), String.Empty)
            SectionName = col(0)
            Material = col(1)
            ' Val reads only the leading numeric part with a period as decimal point, regardless
            ' of culture. So "12.5kN" yields 12.5, and "12,5" never reaches here as one column.
            Length = Val(col(2))
            Angle = Val(col(3))
            Area = Val(col(4))
            Inertia = Val(col(5))
            ElasticModulus = Val(col(6))
            Stress = Val(col(7))
            Strain = Val(col(8))
            AxialForce = Val(col(9))
            ShearForce = Val(col(10))
            BendingMoment = Val(col(11))
            Deflection = Val(col(12))
            StartX = Val(col(13))
            StartY = Val(col(14))
            EndX = Val(col(15))
            EndY = Val(col(16))
            Mass = Val(col(17))
            Weight = Val(col(18))
            Temperature = Val(col(19))
            ThermalExpansion = Val(col(20))
            SafetyFactor = Val(col(21))
            Utilization = Val(col(22))
            Tension = Val(col(23))
        End Sub
    End Structure

    ''' <summary>
    ''' Pairs a Double scale with two Integer offsets; AnalysisInput stores it as its Transform.
    ''' </summary>
    Public Structure NodalLoad2
        Public Scale As Double
        Public OffsetX As Integer
        Public OffsetY As Integer
    End Structure

    Public Structure MemberResult
        Dim MemberName As String
        Dim ResultLabel As String
        Dim MaxForce As Double
        Dim MinForce As Double
        Dim MaxStress As Double
        Dim MinStress As Double
        Dim MaxDeflection As Double
        Dim MinDeflection As Double
        Dim MaxMoment As Double
        Dim MinMoment As Double
        Dim MaxShear As Double
        Dim MinShear As Double
        Dim MaxStrain As Double
        Dim MinStrain As Double
        Dim MaxUtilization As Double
        Dim MinUtilization As Double

        ''' <summary>
        ''' Fills the record from one comma-separated row of a section database, the columns in
        ''' the order of the fields above; a missing column leaves its field empty or 0.
        ''' </summary>
        Public Sub ParseFromLine(ByVal line As String)
            ' Same parsing as MemberRecord.ParseFromLine, but with 16 columns: two text fields
            ' followed by fourteen numbers.
            Dim p() As String = line.Split(","c)
            Dim col = Function(i As Integer) If(i < p.Length, p(i).Trim(), String.Empty)
            MemberName = col(0)
            ResultLabel = col(1)
            MaxForce = Val(col(2))
            MinForce = Val(col(3))
            MaxStress = Val(col(4))
            MinStress = Val(col(5))
            MaxDeflection = Val(col(6))
            MinDeflection = Val(col(7))
            MaxMoment = Val(col(8))
            MinMoment = Val(col(9))
            MaxShear = Val(col(10))
            MinShear = Val(col(11))
            MaxStrain = Val(col(12))
            MinStrain = Val(col(13))
            MaxUtilization = Val(col(14))
            MinUtilization = Val(col(15))
        End Sub
    End Structure

    ''' <summary>
    ''' Groups the offset settings and the scale settings so a single CurrentInput value carries
    ''' both.
    ''' </summary>
    Public Structure AnalysisInput
        Dim Transform As TrussSession.NodalLoad2
        Dim Scales As TrussSession.Displacement2
    End Structure

    ''' <summary>
    ''' Five Double settings that AnalysisInput holds as its Scales.
    ''' </summary>
    Public Structure Displacement2
        Public SymbolSize As Double
        Public ForceScale As Double

        Public StressScale As Double
        Public StrainScale As Double
        Public DisplacementScale As Double
    End Structure

End Module
