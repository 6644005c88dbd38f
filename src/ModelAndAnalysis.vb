' Holds the plane truss model that the program shares in the module-level Model, the unit and
' decimal presets it is shown with, and a linear stiffness analysis of it. The editing methods of
' ModelStructure keep the node-indexed arrays (Node, Constraint, Spring, NodalLoad) and the
' member-indexed arrays (Element, ElementalLoad) in step with their counts, and most of them clear
' Analyzed. AnalyseLinear builds the global stiffness matrix and the equivalent member forces,
' then calls RearrangeDofs, RearrangeMatrix and PartitionNetLoads to put free DOFs before
' constrained ones. It then solves the free part and scatters displacements, reactions and axial
' forces into the RESULTS matrices. The readers for maximum displacement, stress ranges and global
' resultants use those matrices, so they mean something only after a successful analysis.
' QuantityStructure.ConvertTo rescales each given value by a ratio of unit factors before it
' enters any of this arithmetic.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization.Formatters.Binary
Imports PeltaTra.MathMatrix

Partial Module ModelAndAnalysis

    ' GLOBAL VARIABLES 
    '****************************************************************************
    Public Model As New ModelStructure       ' The model/structure.
    '----------------------------------------------------------------------------
    Public ReducedStiffness As Matrix1
    Public ReducedForces As Matrix1
    ''' <summary>
    ''' PartitionNetLoads assigns these from the reordered net load vector: FreeLoads
    ''' gets the free-DOF part and ConstrainedLoads the constrained-DOF part.
    ''' </summary>
    Public FreeLoads As Matrix1
    Public ConstrainedLoads As Matrix1

    ''' <summary>
    ''' Kinds of physical quantity, listed in the same order as the fields of UnitsStructure and
    ''' DecimalsStructure. QuantityStructure.ConvertTo selects the matching unit name by this value
    ''' and passes the kind on to UnitConversionTables.
    ''' </summary>
    Public Enum QuantityKind
        Coordinates = 0
        Acceleration = 1
        ElasticModulus = 2
        Density = 3
        Stress = 4
        Area = 5
        MomentOfInertia = 6
        SectionDims = 7
        Stiffness = 8
        Force = 9
        DistributedLoad = 10
        Angle = 11
        Length1 = 12
        Volume = 13
        Mass = 14
        Moment = 15
        Displacement = 16
        Energy = 17
        Strain = 18
        Utilization = 19
    End Enum

    ' STRUCTURES
    '****************************************************************************
    <Serializable> Public Structure UnitsStructure
        ''' <summary>
        ''' One unit name per quantity kind. BlankUnits, MetricUnits, SIMillimetreUnits and
        ''' ImperialUnits are the presets, and a set that matches none of them counts as custom in
        ''' PresetIndex and PresetName.
        ''' </summary>
        Public Coordinates As String         ' x, y, radius, length, thickness
        Public Acceleration As String        ' acceleration 
        Public ElasticModulus As String      ' Young's modulus, Tensile modulus
        Public Density As String             ' Mass density
        Public Stress As String              ' Stress, Strength, Pressure
        Public Area As String                ' Area, Shear area
        Public MomentOfInertia As String     ' Moment of inertia
        Public SectionDims As String         ' Section dimensions (width, height)
        Public Stiffness As String           ' Spring constant, stiffness
        Public Force As String               ' Forces
        Public DistributedLoad As String     ' Distributed load (force per unit length)
        Public Angle As String               ' Angle, rotation
        Public Length1 As String             ' Length of element, ...
        Public Volume As String              ' Volume
        Public Mass As String                ' mass
        Public Moment As String              ' Bending or Twisting moment
        Public Displacement As String        ' Linear displacement (translation)
        Public Energy As String              ' Strain energy
        Public Strain As String              ' Strain
        Public Utilization As String         ' General formatting for output analysis
        ''' <summary>
        ''' Equal only when all twenty unit strings match. Each field is compared in turn, and the
        ''' first difference returns False without looking at the rest.
        ''' </summary>
        Public Shared Operator =(ByVal a As UnitsStructure, ByVal b As UnitsStructure) As Boolean
            If a.Coordinates = b.Coordinates Then Else Return False
            If a.Acceleration = b.Acceleration Then Else Return False
            If a.ElasticModulus = b.ElasticModulus Then Else Return False
            If a.Density = b.Density Then Else Return False
            If a.Stress = b.Stress Then Else Return False
            If a.Area = b.Area Then Else Return False
            If a.MomentOfInertia = b.MomentOfInertia Then Else Return False
            If a.SectionDims = b.SectionDims Then Else Return False
            If a.Stiffness = b.Stiffness Then Else Return False
            If a.Force = b.Force Then Else Return False
            If a.DistributedLoad = b.DistributedLoad Then Else Return False
            If a.Angle = b.Angle Then Else Return False
            If a.Length1 = b.Length1 Then Else Return False
            If a.Volume = b.Volume Then Else Return False
            If a.Mass = b.Mass Then Else Return False
            If a.Moment = b.Moment Then Else Return False
            If a.Displacement = b.Displacement Then Else Return False
            If a.Energy = b.Energy Then Else Return False
            If a.Strain = b.Strain Then Else Return False
            If a.Utilization = b.Utilization Then Else Return False
            Return True
        End Operator
        ''' <summary>
        ''' Defined as the negation of the = operator, so it stays consistent with = when a field is
        ''' added there.
        ''' </summary>
        Public Shared Operator <>(ByVal a As UnitsStructure, ByVal b As UnitsStructure) As Boolean
            If a = b Then Return False Else Return True
        End Operator

        ''' <summary>
        ''' Number of the preset these units equal: 0 blank, 1 SIMillimetreUnits, 2 ImperialUnits, 3
        ''' MetricUnits, and 4 for any other combination. The blank check comes first, so a
        ''' structure whose strings are all empty returns 0. GetUnitsType relies on these numbers.
        ''' </summary>
        Public Function PresetIndex() As Integer
            If Me = BlankUnits Then Return 0
            If Me = SIMillimetreUnits Then Return 1
            If Me = ImperialUnits Then Return 2
            If Me = MetricUnits Then Return 3
            Return 4
        End Function

        ''' <summary>
        ''' Display name of the matching preset, tested in the same order as PresetIndex. The last
        ''' return covers custom unit sets.
        ''' </summary>
        Public Function PresetName() As String
            If Me = BlankUnits Then Return TextDecoder.DecodeString(-1800170917)
            If Me = SIMillimetreUnits Then Return TextDecoder.DecodeString(-1800172921)
            If Me = ImperialUnits Then Return TextDecoder.DecodeString(-1800172736)
            If Me = MetricUnits Then Return TextDecoder.DecodeString(-1800172631)
            Return TextDecoder.DecodeString(-1800173466)
        End Function

        ''' <summary>
        ''' The preset's name in brackets, as a suffix of the window title; empty when the name is.
        ''' </summary>
        Public Function ToDisplayString() As String
            Return TextHelpers.WrapIfNotEmpty(PresetName())
        End Function

        ''' <summary>
        ''' The kind of unit system, for the messages that offer to keep or convert units.
        ''' </summary>
        Public Function GetUnitsType() As UnitsType
            ' Only the two metric presets get their own kind; blank units, imperial units and
            ' custom sets all map to Other. Example: ImperialUnits gives PresetIndex 2 and so
            ' Other.
            Select Case PresetIndex()
                Case 1 : Return UnitsType.SI_mm
                Case 3 : Return UnitsType.SI
                Case Else : Return UnitsType.Other
            End Select
        End Function
    End Structure

    ''' <summary>
    ''' Result of UnitsStructure.GetUnitsType.
    ''' </summary>
    Public Enum UnitsType
        SI
        SI_mm
        Other
    End Enum
    ''' <summary>
    ''' Every unit string is empty. Reset gives a new model this set, HasDefaultUnits and IsEmpty
    ''' test for it, and it ranks first in PresetIndex as index 0.
    ''' </summary>
    Public ReadOnly BlankUnits As New UnitsStructure With {
        .Coordinates = String.Empty, .Acceleration = String.Empty, .ElasticModulus = String.Empty, .Density = String.Empty, .Stress = String.Empty,
        .Area = String.Empty, .MomentOfInertia = String.Empty, .SectionDims = String.Empty, .Stiffness = String.Empty, .Force = String.Empty,
        .DistributedLoad = String.Empty, .Angle = String.Empty, .Length1 = String.Empty, .Volume = String.Empty, .Mass = String.Empty,
        .Moment = String.Empty, .Displacement = String.Empty, .Energy = String.Empty, .Strain = String.Empty, .Utilization = String.Empty
    }
    ' ~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
    Public ReadOnly MetricUnits As New UnitsStructure With {
        .Coordinates = TextDecoder.DecodeString(-1800226814),
        .Acceleration = TextDecoder.DecodeString(-1800236704),
        .ElasticModulus = TextDecoder.DecodeString(-1800170902),
        .Density = TextDecoder.DecodeString(-1800261176),
        .Stress = TextDecoder.DecodeString(-1800170902),
        .Area = TextDecoder.DecodeString(-1800170911),
        .MomentOfInertia = TextDecoder.DecodeString(-1800170888),
        .SectionDims = TextDecoder.DecodeString(-1800226814),
        .Stiffness = TextDecoder.DecodeString(-1800170891),
        .Force = TextDecoder.DecodeString(-1800251990),
        .DistributedLoad = TextDecoder.DecodeString(-1800170891),
        .Angle = TextDecoder.DecodeString(-1800170109),
        .Length1 = TextDecoder.DecodeString(-1800226814),
        .Volume = TextDecoder.DecodeString(-1800170087),
        .Mass = TextDecoder.DecodeString(-1800170096),
        .Moment = TextDecoder.DecodeString(-1800170065),
        .Displacement = TextDecoder.DecodeString(-1800226814),
        .Energy = TextDecoder.DecodeString(-1800170075),
        .Strain = String.Empty,
        .Utilization = String.Empty
    }
    ' ~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
    Public ReadOnly SIMillimetreUnits As New UnitsStructure With {
        .Coordinates = TextDecoder.DecodeString(-1800226814),
        .Acceleration = TextDecoder.DecodeString(-1800236704),
        .ElasticModulus = TextDecoder.DecodeString(-1800261163),
        .Density = TextDecoder.DecodeString(-1800261176),
        .Stress = TextDecoder.DecodeString(-1800260633),
        .Area = TextDecoder.DecodeString(-1800241905),
        .MomentOfInertia = TextDecoder.DecodeString(-1800241898),
        .SectionDims = TextDecoder.DecodeString(-1800170051),
        .Stiffness = TextDecoder.DecodeString(-1800230248),
        .Force = TextDecoder.DecodeString(-1800254046),
        .DistributedLoad = TextDecoder.DecodeString(-1800230248),
        .Angle = TextDecoder.DecodeString(-1800170060),
        .Length1 = TextDecoder.DecodeString(-1800226814),
        .Volume = TextDecoder.DecodeString(-1800170087),
        .Mass = TextDecoder.DecodeString(-1800170096),
        .Moment = TextDecoder.DecodeString(-1800170046),
        .Displacement = TextDecoder.DecodeString(-1800170051),
        .Energy = TextDecoder.DecodeString(-1800170075),
        .Strain = TextDecoder.DecodeString(-1800170017),
        .Utilization = TextDecoder.DecodeString(-1800167732)
    }
    ' ~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
    Public ReadOnly ImperialUnits As New UnitsStructure With {
        .Coordinates = TextDecoder.DecodeString(-1800170026),
        .Acceleration = TextDecoder.DecodeString(-1800170003),
        .ElasticModulus = TextDecoder.DecodeString(-1800169991),
        .Density = TextDecoder.DecodeString(-1800169993),
        .Stress = TextDecoder.DecodeString(-1800169991),
        .Area = TextDecoder.DecodeString(-1800170239),
        .MomentOfInertia = TextDecoder.DecodeString(-1800170209),
        .SectionDims = TextDecoder.DecodeString(-1800170198),
        .Stiffness = TextDecoder.DecodeString(-1800170207),
        .Force = TextDecoder.DecodeString(-1800170180),
        .DistributedLoad = TextDecoder.DecodeString(-1800170207),
        .Angle = TextDecoder.DecodeString(-1800170060),
        .Length1 = TextDecoder.DecodeString(-1800170026),
        .Volume = TextDecoder.DecodeString(-1800170166),
        .Mass = TextDecoder.DecodeString(-1800170176),
        .Moment = TextDecoder.DecodeString(-1800170146),
        .Displacement = TextDecoder.DecodeString(-1800170198),
        .Energy = TextDecoder.DecodeString(-1800170135),
        .Strain = TextDecoder.DecodeString(-1800170017),
        .Utilization = TextDecoder.DecodeString(-1800167732)
    }

    ''' <summary>
    ''' Number of decimal places shown for each quantity kind, with one integer field per
    ''' QuantityKind member. The model's Decimals field holds one of these.
    ''' </summary>
    <Serializable> Public Structure DecimalsStructure
        Public Coordinates As Integer        ' x, y, radius, length, thickness
        Public Acceleration As Integer       ' acceleration
        Public ElasticModulus As Integer     ' Young's modulus, Tensile modulus
        Public Density As Integer            ' Mass density
        Public Stress As Integer             ' Stress, Strength, Pressure
        Public Area As Integer               ' Area, Shear area
        Public MomentOfInertia As Integer    ' Moment of inertia
        Public SectionDims As Integer        ' Section dimensions (width, height)
        Public Stiffness As Integer          ' Spring constant, stiffness
        Public Force As Integer              ' Forces
        Public DistributedLoad As Integer    ' Distributed Load (force per unit length)
        Public Angle As Integer              ' Angle, rotation
        Public Length1 As Integer            ' Length of element, ...
        Public Volume As Integer             ' Volume
        Public Mass As Integer               ' mass
        Public Moment As Integer             ' Bending or Twisting moment
        Public Displacement As Integer       ' Linear displacement (Translation)
        Public Energy As Integer             ' Strain energy
        Public Strain As Integer             ' Strain
        Public Utilization As Integer        ' General formatting for output analysis
        ''' <summary>
        ''' Equal only when all twenty decimal counts match. IsEmpty uses this operator to compare
        ''' the model's decimals with DefaultDecimals.
        ''' </summary>
        Public Shared Operator =(ByVal a As DecimalsStructure, ByVal b As DecimalsStructure) As Boolean
            If a.Coordinates = b.Coordinates Then Else Return False
            If a.Acceleration = b.Acceleration Then Else Return False
            If a.ElasticModulus = b.ElasticModulus Then Else Return False
            If a.Density = b.Density Then Else Return False
            If a.Stress = b.Stress Then Else Return False
            If a.Area = b.Area Then Else Return False
            If a.MomentOfInertia = b.MomentOfInertia Then Else Return False
            If a.SectionDims = b.SectionDims Then Else Return False
            If a.Stiffness = b.Stiffness Then Else Return False
            If a.Force = b.Force Then Else Return False
            If a.DistributedLoad = b.DistributedLoad Then Else Return False
            If a.Angle = b.Angle Then Else Return False
            If a.Length1 = b.Length1 Then Else Return False
            If a.Volume = b.Volume Then Else Return False
            If a.Mass = b.Mass Then Else Return False
            If a.Moment = b.Moment Then Else Return False
            If a.Displacement = b.Displacement Then Else Return False
            If a.Energy = b.Energy Then Else Return False
            If a.Strain = b.Strain Then Else Return False
            If a.Utilization = b.Utilization Then Else Return False
            Return True
        End Operator
        Public Shared Operator <>(ByVal a As DecimalsStructure, ByVal b As DecimalsStructure) As Boolean
            If a = b Then Return False Else Return True
        End Operator
    End Structure
    ''' <summary>
    ''' Decimals that a new model gets from Reset; IsEmpty requires the model's Decimals to equal
    ''' this set. ReportDecimals below holds the same twenty values.
    ''' </summary>
    Public ReadOnly DefaultDecimals As New DecimalsStructure With {
        .Coordinates = 2, ' 2 decimal places only
        .Acceleration = 2, ' 2 decimal places only
        .ElasticModulus = 2, ' 2 decimal places only
        .Density = 2, ' 2 decimal places only
        .Stress = 2, ' 2 decimal places only
        .Area = 6, ' 6 decimal places only
        .MomentOfInertia = 8, ' 8 decimal places only
        .SectionDims = 4, ' 4 decimal places only
        .Stiffness = 2, ' 2 decimal places only
        .Force = 2, ' 2 decimal places only
        .DistributedLoad = 2, ' 2 decimal places only
        .Angle = 3, ' 3 decimal places only
        .Length1 = 2, ' 2 decimal places only
        .Volume = 5, ' up to 5 decimal places
        .Mass = 2, ' 2 decimal places only
        .Moment = 2, ' 2 decimal places only
        .Displacement = 5, ' up to 5 decimal places
        .Energy = 2, ' 2 decimal places only
        .Strain = 5, ' up to 5 decimal places
        .Utilization = 3 ' 3 decimal places max
    }
    ' ~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
    Public ReadOnly ReportDecimals As New DecimalsStructure With {
        .Coordinates = 2, ' 2 decimal places only
        .Acceleration = 2, ' 2 decimal places only
        .ElasticModulus = 2, ' 2 decimal places only
        .Density = 2, ' 2 decimal places only
        .Stress = 2, ' 2 decimal places only
        .Area = 6, ' 6 decimal places only
        .MomentOfInertia = 8, ' 8 decimal places only
        .SectionDims = 4, ' 4 decimal places only
        .Stiffness = 2, ' 2 decimal places only
        .Force = 2, ' 2 decimal places only
        .DistributedLoad = 2, ' 2 decimal places only
        .Angle = 3, ' 3 decimal places only
        .Length1 = 2, ' 2 decimal places only
        .Volume = 5, ' up to 5 decimal places
        .Mass = 2, ' 2 decimal places only
        .Moment = 2, ' 2 decimal places only
        .Displacement = 5, ' up to 5 decimal places
        .Energy = 2, ' 2 decimal places only
        .Strain = 5, ' up to 5 decimal places
        .Utilization = 3 ' 3 decimal places max
    }
    ''' <summary>
    ''' A coarser set than DefaultDecimals: most kinds at 2 places, volume at 5, and section
    ''' dimensions and utilization at 1.
    ''' </summary>
    Public ReadOnly MetricDecimals As New DecimalsStructure With {
        .Coordinates = 2, ' 2 decimal places only
        .Acceleration = 2, ' 2 decimal places only
        .ElasticModulus = 2, ' 2 decimal places only
        .Density = 2, ' 2 decimal places only
        .Stress = 2, ' 2 decimal places only
        .Area = 2, ' 2 decimal places only
        .MomentOfInertia = 2, ' 2 decimal places only
        .SectionDims = 1, ' 1 decimal place
        .Stiffness = 2, ' 2 decimal places only
        .Force = 2, ' 2 decimal places only
        .DistributedLoad = 2, ' 2 decimal places only
        .Angle = 2, ' 2 decimal places only
        .Length1 = 2, ' 2 decimal places only
        .Volume = 5, ' up to 5 decimal places
        .Mass = 2, ' 2 decimal places only
        .Moment = 2, ' 2 decimal places only
        .Displacement = 2, ' 2 decimal places only
        .Energy = 2, ' 2 decimal places only
        .Strain = 2, ' 2 decimal places only
        .Utilization = 1 ' 1 decimal place max
    }
    ' ~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
    Public ReadOnly ImperialDecimals As New DecimalsStructure With {
        .Coordinates = 2, ' 2 decimal places only
        .Acceleration = 2, ' 2 decimal places only
        .ElasticModulus = 2, ' 2 decimal places only
        .Density = 2, ' 2 decimal places only
        .Stress = 2, ' 2 decimal places only
        .Area = 2, ' 2 decimal places only
        .MomentOfInertia = 2, ' 2 decimal places only
        .SectionDims = 2, ' 2 decimal places only
        .Stiffness = 2, ' 2 decimal places only
        .Force = 2, ' 2 decimal places only
        .DistributedLoad = 2, ' 2 decimal places only
        .Angle = 2, ' 2 decimal places only
        .Length1 = 2, ' 2 decimal places only
        .Volume = 5, ' up to 5 decimal places
        .Mass = 2, ' 2 decimal places only
        .Moment = 2, ' 2 decimal places only
        .Displacement = 2, ' 2 decimal places only
        .Energy = 2, ' 2 decimal places only
        .Strain = 2, ' 2 decimal places only
        .Utilization = 1 ' 1 decimal place max
    }

    ' NODE AND ELEMENT LABELS
    '******************************************************************************
    Public Function NodeLabel(ByVal a As Long) As String
        ' With letter numbering switched on in the settings, the label is the number, then a fixed
        ' string, then the TextHelpers.ToColumnName form of the number, then another fixed string.
        ' Otherwise it is the plain number. The setting is read on every call, so a change applies
        ' from the next call.
        If SettingsAccess.GetSettings().DrawModel_NodABCNumbering Then
            Return a & TextDecoder.DecodeString(-1800233947) & TextHelpers.ToColumnName(a) & TextDecoder.DecodeString(-1800233924)
        Else
            Return CStr(a)
        End If
    End Function

    Public Function NodeLetterLabel(ByVal a As Long) As String
        ' Same switch as NodeLabel, but returns only the ToColumnName form, without the number.
        If SettingsAccess.GetSettings().DrawModel_NodABCNumbering Then
            Return TextHelpers.ToColumnName(a)
        Else
            Return CStr(a)
        End If
    End Function

    Public Function ElementLabel(ByVal a As Long) As String
        ' Built like NodeLabel, but governed by the element numbering setting instead of the node
        ' one.
        If SettingsAccess.GetSettings().DrawModel_EleABCNumbering Then
            Return a & TextDecoder.DecodeString(-1800233947) & TextHelpers.ToColumnName(a) & TextDecoder.DecodeString(-1800233924)
        Else
            Return CStr(a)
        End If
    End Function

    Public Function ElementLetterLabel(ByVal a As Long) As String
        ' Same switch as ElementLabel, but returns only the ToColumnName form.
        If SettingsAccess.GetSettings().DrawModel_EleABCNumbering Then
            Return TextHelpers.ToColumnName(a)
        Else
            Return CStr(a)
        End If
    End Function

    ' Deep copy of a serializable object
    Public Function DeepCopy(Of T)(ByVal a As T) As T
        ' Copies the whole object graph by serializing it into memory and reading it back, so
        ' every type reachable from a must be serializable. Unlike ModelStructure.Clone, arrays
        ' and nested objects come back as separate instances.
        Using MSo As New MemoryStream()
            Dim BF As New BinaryFormatter
            BF.Serialize(MSo, a)
            ' Rewinds the stream: after Serialize the position is at the end, and Deserialize
            ' reads from the current position.
            MSo.Position = 0
            Return CType(BF.Deserialize(MSo), T)
        End Using
    End Function

    ' DEGREES OF FREEDOM
    '******************************************************************************
    Public Function DofIndex(ByVal NodeNum As Long, ByVal Direction As Single) As Long
        ' DOFs are numbered from 1, two per node, x first. Example: node 3 in direction 2 gives 2
        ' * 2 + 2 = 6. Direction is meant to be 1 or 2, and CLng rounds the sum.
        Return CLng(2 * (NodeNum - 1) + Direction)
    End Function

    Public Function NodeOfDof(ByVal Dof As Long) As Long
        ' Node of a DOF, the inverse of DofIndex. Example: DOF 6 gives Int(5 / 2) + 1 = 3, and DOF
        ' 5 gives Int(4 / 2) + 1 = 3.
        Return CLng(Int((Dof - 1) / 2) + 1)
    End Function

    Public Function DofDirection(ByVal Dof As Long) As Long
        ' Remainder of Dof by 2, with 0 mapped to direction 2. Example: DOF 6 gives 6 - 6 = 0 and
        ' so 2 (y); DOF 5 gives 5 - 4 = 1 (x).
        Dim Rest As Long = CLng(Dof - 2 * Int(Dof / 2))
        If Rest = 0 Then
            Return 2
        Else
            Return Rest
        End If
    End Function

    '   MODEL DATA + RESULTS structure
    '******************************************************************************
    <Serializable> Public NotInheritable Class ModelStructure

        ' ################################ M O D E L ################################

        Public DefaultMaterial As Long
        Public DefaultSection As Long

        ''' <summary>
        ''' Unit names that the model's given values are in. Every ConvertTo call in the analysis
        ''' passes these, and Reset sets them to BlankUnits.
        ''' </summary>
        Public Units As UnitsStructure
        ''' <summary>
        ''' Display decimals per quantity kind; Reset sets DefaultDecimals.
        ''' </summary>
        Public Decimals As DecimalsStructure

        ''' <summary>
        ''' Node count behind the two NodeCount overloads: the Function reads it, and the Sub sets
        ''' it, skipping the write when the value is unchanged. Node, Constraint, Spring and
        ''' NodalLoad each hold NodeCount entries, and node n sits at index n - 1.
        ''' </summary>
        Private _NumNodes As Long
        Public Function NodeCount() As Long
            Return _NumNodes
        End Function
        Public Sub NodeCount(ByVal a As Long)
            If a = NodeCount() Then Exit Sub
            _NumNodes = a
        End Sub
        ''' <summary>
        ''' Node n is Node(n - 1). AddNode, RemoveNode and SubdivideElement resize this array
        ''' together with Constraint, Spring and NodalLoad.
        ''' </summary>
        Public Node() As NodeStructure

        ''' <summary>
        ''' DofIndex, NodeOfDof, DofDirection, AddEquivalentForces and the load vector in
        ''' PartitionNetLoads all write the factor 2 directly, so they depend on this value.
        ''' </summary>
        Public Const DOFsPerNode As Integer = 2

        ''' <summary>
        ''' Set True only at the end of a successful AnalyseLinear. AnalyseLinear sets it False at
        ''' its start, and so do the node, member and load editing methods. MaxForceMagnitude checks
        ''' it before reading the reaction results.
        ''' </summary>
        Public Analyzed As Boolean

        ''' <summary>
        ''' Counts of the Material, Section and Element arrays. Members refer to materials and
        ''' sections by 1-based number, so Material(Element(e - 1).Material - 1) is the material of
        ''' member e.
        ''' </summary>
        Public NumMATERIALS As Long
        Public NumSECTIONS As Long
        Public NumELEMENTS As Long

        ' ################################ M A T E R I A L S ################################
        Public Material() As MaterialStructure

        ' ################################ S E C T I O N S ################################
        Public Section() As SectionStructure

        ' ################################ E L E M E N T S ################################
        Public Element() As ElementStructure

        ' ################################ N O D E    C O N S T R A I N T S ################################
        Public Constraint() As ConstraintStructure

        ' ################################ N O D A L    L O A D S ################################
        Public NodalLoad() As NodalLoadStructure

        ' ################################  E L E M E N T A L    L O A D S ################################
        Public ElementalLoad() As ElementalLoadStructure

        ' ################################  S P R I N G S    S U P P O R T S ################################
        Public Spring() As SpringStructure

        ' ################################  R E S U L T S ################################

        Public NumDOFs As Long                        ' Number of degrees of freedom in the model
        Public UnknownDisplacementsNUM As Long        ' Number of UNKNOWN displacements (i.e. displacements at FREE dofs)
        Public StiffnessMAT As Matrix1               ' Global STIFFNESS matrix of the model
        Public StiffnessMATRearranged As Matrix1     ' Global STIFFNESS matrix in rearranged DOF order
        Public KffMAT As Matrix1                     ' FREE-DOFs stiffness matrix [ Kff ]
        Public KsfMAT As Matrix1                     ' SUPPORTED-DOFs stiffness matrix [ Ksf ]
        Public EquivalentForcesVEC As Matrix1        ' Global vector of the EQUIVALENT NODAL FORCES
        Public DOFsRearrangedOrderVEC As Matrix1     ' Rearranged order of the DOF numbers (free first, then constrained)
        Public RESULTSNodesDisplacementsMAT As Matrix1       ' RESULTING nodes DISPLACEMENTS
        Public RESULTSElementLocalForcesMAT As Matrix1       ' Resulting ELEMENT LOCAL forces
        Public RESULTSConstraintSpringReactionsMAT As Matrix1   ' Resulting REACTIONS at CONSTRAINTS and SPRINGS supports

        ''' <summary>
        ''' Base acceleration in x and y. AnalyseLinear and the global resultants give each member
        ''' an extra distributed load equal to density times area times this value.
        ''' </summary>
        Public AccelerationX As QuantityStructure
        Public AccelerationY As QuantityStructure

        ''' <summary>
        ''' Compares what defines the analysis input: units, decimals, accelerations and counts,
        ''' then each given value or index. Material and section names, Analyzed and the results are
        ''' not compared. Counts are checked first, so the item loops can index b with a's counts.
        ''' The node loops assume Constraint, Spring and NodalLoad each have NodeCount entries.
        ''' </summary>
        Public Shared Operator =(ByVal a As ModelStructure, ByVal b As ModelStructure) As Boolean
            If a.Units <> b.Units Then Return False
            If a.Decimals <> b.Decimals Then Return False
            If a.AccelerationX.GivenValue <> b.AccelerationX.GivenValue Then Return False
            If a.AccelerationY.GivenValue <> b.AccelerationY.GivenValue Then Return False

            If a.NumMATERIALS <> b.NumMATERIALS Then Return False
            If a.NumSECTIONS <> b.NumSECTIONS Then Return False
            If a.NodeCount() <> b.NodeCount() Then Return False
            If a.NumELEMENTS <> b.NumELEMENTS Then Return False
            For M As Integer = 1 To CInt(a.NumMATERIALS)
                If a.Material(M - 1).ElasticModulus2.GivenValue <> b.Material(M - 1).ElasticModulus2.GivenValue Then Return False
                If a.Material(M - 1).Density2.GivenValue <> b.Material(M - 1).Density2.GivenValue Then Return False
                If a.Material(M - 1).YieldStress.GivenValue <> b.Material(M - 1).YieldStress.GivenValue Then Return False
            Next M
            For S As Integer = 1 To CInt(a.NumSECTIONS)
                If a.Section(S - 1).Area.GivenValue <> b.Section(S - 1).Area.GivenValue Then Return False
                If a.Section(S - 1).MomentOfInertia2.GivenValue <> b.Section(S - 1).MomentOfInertia2.GivenValue Then Return False
            Next S
            For N As Integer = 1 To CInt(a.NodeCount())
                If a.Node(N - 1).X.GivenValue <> b.Node(N - 1).X.GivenValue Then Return False
                If a.Node(N - 1).Y.GivenValue <> b.Node(N - 1).Y.GivenValue Then Return False
            Next N
            For E As Integer = 1 To CInt(a.NumELEMENTS)
                If a.Element(E - 1).Material <> b.Element(E - 1).Material Then Return False
                If a.Element(E - 1).Section <> b.Element(E - 1).Section Then Return False
                If a.Element(E - 1).NodeI <> b.Element(E - 1).NodeI Then Return False
                If a.Element(E - 1).NodeJ <> b.Element(E - 1).NodeJ Then Return False
            Next E
            For N As Integer = 1 To CInt(a.NodeCount())
                If a.NodalLoad(N - 1).FX.GivenValue <> b.NodalLoad(N - 1).FX.GivenValue Then Return False
                If a.NodalLoad(N - 1).FY.GivenValue <> b.NodalLoad(N - 1).FY.GivenValue Then Return False
            Next N
            For N As Integer = 1 To CInt(a.NodeCount())
                If a.Constraint(N - 1).DXCon <> b.Constraint(N - 1).DXCon Then Return False
                If a.Constraint(N - 1).DYCon <> b.Constraint(N - 1).DYCon Then Return False
            Next N
            For N As Integer = 1 To CInt(a.NodeCount())
                If a.Spring(N - 1).KXStif.GivenValue <> b.Spring(N - 1).KXStif.GivenValue Then Return False
                If a.Spring(N - 1).KYStif.GivenValue <> b.Spring(N - 1).KYStif.GivenValue Then Return False
            Next N
            For Em As Integer = 1 To CInt(a.NumELEMENTS)
                If a.ElementalLoad(Em - 1).ForceX.GivenValue <> b.ElementalLoad(Em - 1).ForceX.GivenValue Then Return False
                If a.ElementalLoad(Em - 1).ForceY.GivenValue <> b.ElementalLoad(Em - 1).ForceY.GivenValue Then Return False
            Next Em
            Return True
        End Operator
        Public Shared Operator <>(ByVal a As ModelStructure, ByVal b As ModelStructure) As Boolean
            If a = b Then Return False Else Return True
        End Operator

        ''' <summary>
        ''' Replaces both components of the load on node N, which is 1-based and must be between 1
        ''' and NodeCount.
        ''' </summary>
        Public Sub SetNodalLoad(ByVal N As Long, ByVal FX As Double, ByVal FY As Double)
            NodalLoad(N - 1).FX.GivenValue = FX
            NodalLoad(N - 1).FY.GivenValue = FY
            Analyzed = False   ' Results are no longer valid
        End Sub

        ''' <summary>
        ''' Replaces both distributed-load components of member E, which is 1-based.
        ''' </summary>
        Public Sub SetElementalLoad(ByVal E As Integer, ByVal FX As Double, ByVal FY As Double)
            ElementalLoad(E - 1).ForceX.GivenValue = FX
            ElementalLoad(E - 1).ForceY.GivenValue = FY
            Analyzed = False   ' Results are no longer valid
        End Sub

        ''' <summary>
        ''' Appends a node at the given values in the model's units, with no constraint, spring
        ''' or load; it becomes node NodeCount().
        ''' </summary>
        Public Sub AddNode(ByVal X As Double, ByVal Y As Double)
            ' Each array grows to NodeCount + 1 entries before the count is raised, so the new
            ' node's slot is index NodeCount(). Its Constraint, Spring and NodalLoad entries keep
            ' their default zero and False values.
            ReDim Preserve Node(CInt(NodeCount()))
            ReDim Preserve Constraint(CInt(NodeCount()))
            ReDim Preserve Spring(CInt(NodeCount()))
            ReDim Preserve NodalLoad(CInt(NodeCount()))
            Node(CInt(NodeCount())).X.GivenValue = X
            Node(CInt(NodeCount())).Y.GivenValue = Y
            NodeCount(NodeCount() + 1)
            Analyzed = False   ' Results are no longer valid
        End Sub

        ''' <summary>
        ''' Appends a member from node NI to node NJ with no load; it becomes member NumELEMENTS.
        ''' </summary>
        Public Sub AddElement(ByVal Mat As Long, ByVal Sec As Long, ByVal NI As Long, ByVal NJ As Long)
            ' Same growth pattern as AddNode: the new slot is index NumELEMENTS until the count is
            ' raised at the end. The node, material and section numbers are not checked against
            ' their counts.
            ReDim Preserve Element(CInt(NumELEMENTS))
            ReDim Preserve ElementalLoad(CInt(NumELEMENTS))
            Element(CInt(NumELEMENTS)).Material = Mat
            Element(CInt(NumELEMENTS)).Section = Sec
            Element(CInt(NumELEMENTS)).NodeI = NI
            Element(CInt(NumELEMENTS)).NodeJ = NJ
            NumELEMENTS += 1
            Analyzed = False   ' Results are no longer valid
        End Sub

        Public Sub AddMaterial(ByVal Name As String, ByVal E As Double, ByVal Density As Double, ByVal Fy As Double)
            ' Appends material number NumMATERIALS + 1, the 1-based number that members use to
            ' refer to it. Unlike the node and member edits, it leaves Analyzed unchanged.
            ReDim Preserve Material(CInt(NumMATERIALS))
            Material(CInt(NumMATERIALS)).Name = Name
            Material(CInt(NumMATERIALS)).ElasticModulus2.GivenValue = E
            Material(CInt(NumMATERIALS)).Density2.GivenValue = Density
            Material(CInt(NumMATERIALS)).YieldStress.GivenValue = Fy
            NumMATERIALS += 1
        End Sub

        Public Sub AddSection(ByVal Name As String, ByVal Area As Double, ByVal Inertia As Double)
            ' Appends section number NumSECTIONS + 1, following the same pattern as AddMaterial.
            ReDim Preserve Section(CInt(NumSECTIONS))
            Section(CInt(NumSECTIONS)).Name = Name
            Section(CInt(NumSECTIONS)).Area.GivenValue = Area
            Section(CInt(NumSECTIONS)).MomentOfInertia2.GivenValue = Inertia
            NumSECTIONS += 1
        End Sub

        Public Sub Reset()
            ' Returns the model to the state that IsEmpty reports as empty. Erase sets each array
            ' to Nothing, so code must check the counts before indexing. The result matrices are
            ' not cleared, but Analyzed becomes False.
            Units = BlankUnits
            Decimals = DefaultDecimals
            AccelerationX.GivenValue = 0
            AccelerationY.GivenValue = 0
            NumMATERIALS = 0
            NumSECTIONS = 0
            NodeCount(0)
            NumELEMENTS = 0
            Erase Material
            Erase Section
            Erase Node
            Erase Element
            Erase Constraint
            Erase NodalLoad
            Erase ElementalLoad
            Erase Spring
            Analyzed = False   ' Results are no longer valid
        End Sub

        ''' <summary>
        ''' With cst True, the user is asked once whether to go on if any member uses node N; Cancel
        ''' leaves the model unchanged. After OK, or with cst False, every member at N is removed.
        ''' The data of higher nodes then moves down one slot, and member ends above N are
        ''' renumbered. Example: removing node 2 of 4 makes old node 4 node 3, so a member 3-4
        ''' becomes 2-3.
        ''' </summary>
        Public Sub RemoveNode(ByVal N As Long, ByVal cst As Boolean)
            Dim AM As MsgBoxResult
            If cst Then
                For E As Long = 1 To NumELEMENTS
                    If Element(E - 1).NodeI = N Or Element(E - 1).NodeJ = N Then
                        ' One prompt covers all attached members: OK ends the search, and Cancel
                        ' returns before anything is removed.
                        AM = MsgBox(TextDecoder.DecodeString(-1800167853), MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, Assembly.GetExecutingAssembly().GetName.Name)
                        If AM = MsgBoxResult.Cancel Then Exit Sub
                        If AM = MsgBoxResult.Ok Then Exit For
                    End If
                Next E
            End If
            ' When cst is True and no member touches N, AM keeps its default value and this block
            ' is skipped; there is nothing to delete in that case.
            If cst = False Or AM = MsgBoxResult.Ok Then
                ' RemoveElement shifts later members down, so after each removal the scan restarts
                ' from member 1 instead of going on with a stale index. The loop ends when a full
                ' pass finds no member at N.
                While True
                    For E As Integer = 1 To CInt(NumELEMENTS)
                        If Element(E - 1).NodeI = N Or Element(E - 1).NodeJ = N Then
                            RemoveElement(E)
                            Continue While
                        End If
                    Next E
                    Exit While
                End While
            End If
            ' Moves each later node's coordinates, constraint, spring and load down one index,
            ' overwriting node N's slot.
            For Lp As Long = N + 1 To NodeCount()
                Node(Lp - 2).X.GivenValue = Node(Lp - 1).X.GivenValue
                Node(Lp - 2).Y.GivenValue = Node(Lp - 1).Y.GivenValue
                Constraint(Lp - 2).DXCon = Constraint(Lp - 1).DXCon
                Constraint(Lp - 2).DYCon = Constraint(Lp - 1).DYCon
                Spring(Lp - 2).KXStif.GivenValue = Spring(Lp - 1).KXStif.GivenValue
                Spring(Lp - 2).KYStif.GivenValue = Spring(Lp - 1).KYStif.GivenValue
                NodalLoad(Lp - 2).FX.GivenValue = NodalLoad(Lp - 1).FX.GivenValue
                NodalLoad(Lp - 2).FY.GivenValue = NodalLoad(Lp - 1).FY.GivenValue
            Next Lp
            ' Shrinks the arrays to NodeCount - 1 entries, an upper bound of NodeCount - 2;
            ' removing the only node leaves empty arrays.
            ReDim Preserve Node(NodeCount() - 2)
            ReDim Preserve Constraint(NodeCount() - 2)
            ReDim Preserve Spring(NodeCount() - 2)
            ReDim Preserve NodalLoad(NodeCount() - 2)
            ' The members at N are already gone, so every remaining end above N moves down by one
            ' to follow its node.
            For E As Long = 1 To NumELEMENTS
                If Element(E - 1).NodeI > N Then Element(E - 1).NodeI -= 1
                If Element(E - 1).NodeJ > N Then Element(E - 1).NodeJ -= 1
            Next E
            NodeCount(NodeCount() - 1)
            Analyzed = False   ' Results are no longer valid
        End Sub

        ''' <summary>
        ''' Removes several nodes without asking. Duplicates are dropped first, then the numbers are
        ''' removed from highest to lowest. Descending order matters because each RemoveNode
        ''' renumbers all higher nodes: removing 2 before 5 would make old node 5 number 4, and
        ''' removing 5 would then hit a different node. Example: {2, 5, 2} becomes {5, 2}.
        ''' </summary>
        Public Sub RemoveNodes(ByVal CL() As Long)

            Dim cpy() As Long, NumEqual As Long

            Dim Cm As Long = CL.Length

            'REMOVE DUPLICATES
            ReDim cpy(0)

            ' Upper bound of the distinct values kept so far; -1 means none yet, so an empty CL
            ' removes nothing.
            NumEqual = -1

            For a As Long = 1 To Cm
                If cpy.Contains(CL(a - 1)) Then
                    ' has a duplicate value
                Else
                    NumEqual += 1
                    ReDim Preserve cpy(NumEqual)
                    cpy(NumEqual) = CL(a - 1)
                End If
            Next a

            'SORT IN DESCENDING ORDER
            Array.Sort(cpy)
            ' Array.Sort orders ascending, so reversing gives the descending order the removal
            ' needs.
            Array.Reverse(cpy)

            For a As Long = 1 To NumEqual + 1
                RemoveNode(cpy(a - 1), False)  ' Do not ask again since already done in calling functions
            Next a

        End Sub

        ''' <summary>
        ''' Shifts the members after E and their loads down one slot, then shrinks both arrays by
        ''' one. Nodes stay even when no member uses them any more. E must be between 1 and
        ''' NumELEMENTS.
        ''' </summary>
        Public Sub RemoveElement(ByVal E As Long)
            For el As Long = E + 1 To NumELEMENTS
                Element(el - 2).NodeI = Element(el - 1).NodeI
                Element(el - 2).NodeJ = Element(el - 1).NodeJ
                Element(el - 2).Material = Element(el - 1).Material
                Element(el - 2).Section = Element(el - 1).Section
                ElementalLoad(el - 2).ForceX.GivenValue = ElementalLoad(el - 1).ForceX.GivenValue
                ElementalLoad(el - 2).ForceY.GivenValue = ElementalLoad(el - 1).ForceY.GivenValue
            Next el
            ReDim Preserve ElementalLoad(NumELEMENTS - 2)
            ReDim Preserve Element(NumELEMENTS - 2)
            NumELEMENTS -= 1
            Analyzed = False   ' Results are no longer valid
        End Sub

        ''' <summary>
        ''' Zeroes both components of the load on node n; the node keeps its constraint and spring.
        ''' </summary>
        Public Sub ClearNodalLoad(ByVal n As Long)
            NodalLoad(n - 1).FX.GivenValue = 0
            NodalLoad(n - 1).FY.GivenValue = 0
            Analyzed = False   ' Results are no longer valid
        End Sub

        ''' <summary>
        ''' Zeroes both distributed-load components of member nh.
        ''' </summary>
        Public Sub ClearElementalLoad(ByVal nh As Long)
            ElementalLoad(nh - 1).ForceX.GivenValue = 0
            ElementalLoad(nh - 1).ForceY.GivenValue = 0
            Analyzed = False   ' Results are no longer valid
        End Sub

        ''' <summary>
        ''' Swapping the ends reverses the I-to-J direction that ElementAngle and
        ''' DisplacementAt measure from.
        ''' </summary>
        Public Sub FlipElement(ByVal E As Long)
            Dim T As Long = Element(E - 1).NodeI
            Dim C As Long = Element(E - 1).NodeJ
            Element(E - 1).NodeI = C
            Element(E - 1).NodeJ = T
            Analyzed = False   ' Results are no longer valid
        End Sub

        Public Sub SubdivideElement(ByVal E As Long, ByVal N As Integer)
            If N = 1 Then Exit Sub '(no subdivision)
            Dim i As Integer = N - 1 ' # of newly created nodes
            Dim L As Long
            Dim M As Long
            Dim XA, YA, XB, YB, FX, FY As Double
            L = Element(E - 1).NodeI
            M = Element(E - 1).NodeJ
            XA = Node(L - 1).X.GivenValue
            YA = Node(L - 1).Y.GivenValue
            XB = Node(M - 1).X.GivenValue
            YB = Node(M - 1).Y.GivenValue
            FX = ElementalLoad(E - 1).ForceX.GivenValue
            FY = ElementalLoad(E - 1).ForceY.GivenValue
            ' All six arrays grow by i before the counts change. New nodes take indices
            ' NodeCount() to NodeCount() - 1 + i, and new members take indices NumELEMENTS to
            ' NumELEMENTS - 1 + i. The new nodes get no constraint, spring or nodal load.
            ReDim Preserve Node(NodeCount() - 1 + i)
            ReDim Preserve NodalLoad(NodeCount() - 1 + i)
            ReDim Preserve Spring(NodeCount() - 1 + i)
            ReDim Preserve Constraint(NodeCount() - 1 + i)
            ReDim Preserve Element(NumELEMENTS - 1 + i)
            ReDim Preserve ElementalLoad(NumELEMENTS - 1 + i)
            For Z As Integer = 1 To i
                ' Point Z of N along the segment. Example: Z = 1 and N = 3 from XA = 0 to XB = 3
                ' give 0 + 3 / 3 * 1 = 1.
                Node(NodeCount() - 1 + Z).X.GivenValue = XA + (XB - XA) / N * Z
                Node(NodeCount() - 1 + Z).Y.GivenValue = YA + (YB - YA) / N * Z
            Next Z
            ' NodeCount() still holds the old count here, so NodeCount() + 1 is the number of the
            ' first new node.
            Element(E - 1).NodeJ = NodeCount() + 1
            ElementalLoad(E - 1).ForceX.GivenValue = FX
            ElementalLoad(E - 1).ForceY.GivenValue = FY
            For Z As Integer = 1 To i
                Element(NumELEMENTS - 1 + Z).Material = Element(E - 1).Material
                Element(NumELEMENTS - 1 + Z).Section = Element(E - 1).Section
                ElementalLoad(NumELEMENTS - 1 + Z).ForceX.GivenValue = FX
                ElementalLoad(NumELEMENTS - 1 + Z).ForceY.GivenValue = FY
            Next Z
            ' The inner new members link consecutive new nodes. With N = 2 this loop is empty, and
            ' only the closing member below is made.
            For Z As Integer = 1 To i - 1
                Element(NumELEMENTS - 1 + Z).NodeI = NodeCount() + Z
                Element(NumELEMENTS - 1 + Z).NodeJ = NodeCount() + Z + 1
            Next Z
            Element(NumELEMENTS - 1 + i).NodeI = NodeCount() + i
            Element(NumELEMENTS - 1 + i).NodeJ = M
            ' The counts rise last, so all the index arithmetic above uses the old values.
            NodeCount(NodeCount() + i)
            NumELEMENTS += i
            Analyzed = False   ' Results are no longer valid
        End Sub

        ''' <summary>
        ''' Returns the number of the first node, in numbering order, whose given coordinates equal
        ''' P (Tolerance 0) or lie within Euclidean distance Tolerance of it. A result of 0 means no
        ''' node was found, which cannot clash with a node number because numbers start at 1. The
        ''' comparison uses given values, so P and Tolerance must be in the model's units.
        ''' </summary>
        Public Function FindNode(ByVal P As MathGeometry.TwoDPoint, ByVal Tolerance As Double) As Long
            Dim NodeFound As Boolean = False
            Dim NoduleNumber As Long
            If Tolerance = 0 Then
                For IU As Long = 1 To NodeCount()
                    If Node(IU - 1).X.GivenValue = P.X AndAlso Node(IU - 1).Y.GivenValue = P.Y Then
                        NodeFound = True
                        NoduleNumber = IU
                        Exit For
                    End If
                Next IU
            Else
                For IU As Long = 1 To NodeCount()
                    If Math.Sqrt((Node(IU - 1).X.GivenValue - P.X) ^ 2 + (Node(IU - 1).Y.GivenValue - P.Y) ^ 2) <= Tolerance Then
                        NodeFound = True
                        NoduleNumber = IU
                        Exit For
                    End If
                Next IU
            End If
            If NodeFound = False Then
                Return 0
            Else
                Return NoduleNumber
            End If
        End Function

        ''' <summary>
        ''' Length from coordinates converted with the model's Units.
        ''' </summary>
        Public Function ElementLength(ByVal El As Long) As Double
            Dim D1 As Long = Element(El - 1).NodeI
            Dim D2 As Long = Element(El - 1).NodeJ
            ' Coordinates pass through ConvertTo, so the result is the same converted length that
            ' the stiffness, loads and resultants use. ElementLengthSimple below uses the raw
            ' given values instead.
            Dim X1 As Double = Node(D1 - 1).X.ConvertTo(QuantityKind.Coordinates, Units)
            Dim Y1 As Double = Node(D1 - 1).Y.ConvertTo(QuantityKind.Coordinates, Units)
            Dim X2 As Double = Node(D2 - 1).X.ConvertTo(QuantityKind.Coordinates, Units)
            Dim Y2 As Double = Node(D2 - 1).Y.ConvertTo(QuantityKind.Coordinates, Units)
            Return Math.Sqrt((X1 - X2) ^ 2 + (Y1 - Y2) ^ 2)
        End Function

        Public Function ElementLengthInUnits(ByVal El As Long) As Double
            ' Converts the analysis length for display, using the units of the module-level Model.
            Return UnitConversionTables.ConvertToDisplayUnits(ElementLength(El), QuantityKind.Length1, Model.Units)
        End Function

        ''' <summary>
        ''' Length from the given coordinates, without any unit conversion.
        ''' </summary>
        Public Function ElementLengthSimple(ByVal El As Long) As Double
            Dim D1 As Long = Element(El - 1).NodeI
            Dim D2 As Long = Element(El - 1).NodeJ
            Dim X1 As Double = Node(D1 - 1).X.GivenValue
            Dim Y1 As Double = Node(D1 - 1).Y.GivenValue
            Dim X2 As Double = Node(D2 - 1).X.GivenValue
            Dim Y2 As Double = Node(D2 - 1).Y.GivenValue
            Return Math.Sqrt((X1 - X2) ^ 2 + (Y1 - Y2) ^ 2)
        End Function

        Public Function ElementAngle(ByVal El As Long) As Double
            Dim D1 As Long = Element(El - 1).NodeI
            Dim D2 As Long = Element(El - 1).NodeJ
            Dim X1 As Double = Node(D1 - 1).X.GivenValue
            Dim Y1 As Double = Node(D1 - 1).Y.GivenValue
            Dim X2 As Double = Node(D2 - 1).X.GivenValue
            Dim Y2 As Double = Node(D2 - 1).Y.GivenValue
            Dim VecE As New ComplexMath.Complex(X2 - X1, Y2 - Y1)
            Return VecE.Argument()
        End Function

        Public Function ElementAngleInUnits(ByVal El As Long) As Double
            Return UnitConversionTables.ConvertToDisplayUnits(ElementAngle(El), QuantityKind.Angle, Model.Units)
        End Function

        ''' <summary>
        ''' Returns the lower-left and upper-right corners of the module-level Model's given node
        ''' coordinates, as elements 0 and 1. It starts from node 1, so at least one node must
        ''' exist.
        ''' </summary>
        Public Function BoundingBox() As MathGeometry.TwoDPoint()
            Dim Box(1) As MathGeometry.TwoDPoint
            Dim MinX As Double = Model.Node(0).X.GivenValue
            Dim MinY As Double = Model.Node(0).Y.GivenValue
            Dim MaxX As Double = Model.Node(0).X.GivenValue
            Dim MaxY As Double = Model.Node(0).Y.GivenValue
            For N As Long = 2 To Model.NodeCount()
                If Model.Node(N - 1).X.GivenValue < MinX Then MinX = Model.Node(N - 1).X.GivenValue
                If Model.Node(N - 1).X.GivenValue > MaxX Then MaxX = Model.Node(N - 1).X.GivenValue
                If Model.Node(N - 1).Y.GivenValue < MinY Then MinY = Model.Node(N - 1).Y.GivenValue
                If Model.Node(N - 1).Y.GivenValue > MaxY Then MaxY = Model.Node(N - 1).Y.GivenValue
            Next N
            Dim LowerLeft As MathGeometry.TwoDPoint
            LowerLeft.X = MinX
            LowerLeft.Y = MinY
            Dim UpperRight As MathGeometry.TwoDPoint
            UpperRight.X = MaxX
            UpperRight.Y = MaxY
            Box(0) = LowerLeft
            Box(1) = UpperRight
            Return Box
        End Function

        Public Function Clone() As ModelStructure
            ' MemberwiseClone copies fields one level deep, so the arrays and result matrices are
            ' shared with the original and editing an entry through the copy changes both.
            ' DeepCopy gives separate arrays.
            Return CType(MemberwiseClone(), ModelStructure)
        End Function

        ''' <summary>
        ''' Counts the members of the module-level Model with either end at the given node; a member
        ''' with both ends there counts once. The parameter is typed Object, so each comparison with
        ''' the Long ends converts it at run time.
        ''' </summary>
        Public Function CountElementsAtNode(ByVal NodulNumBer As Object) As Long

            Dim Countor As Integer = 0

            For E As Long = 1 To Model.NumELEMENTS
                If Model.Element(E - 1).NodeI = NodulNumBer OrElse
                    Model.Element(E - 1).NodeJ = NodulNumBer Then
                    Countor += 1
                End If
            Next E

            Return Countor

        End Function

        ''' <summary>
        ''' True when the model uses the preset that the default material and section values are
        ''' given in, so they are used as given.
        ''' </summary>
        Public Function IsSIUnits() As Boolean
            Return Units = SIMillimetreUnits
        End Function

        Public Function HasDefaultUnits() As Boolean
            ' Blank units are what Reset assigns, so a new model also returns True.
            If Units = BlankUnits Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Counts nodes whose given load is nonzero in x or y.
        ''' </summary>
        Public Function CountNodesWithLoad() As Long
            Dim Num As Long = 0
            For N As Long = 0 To NodeCount() - 1
                If NodalLoad(N).FX.GivenValue <> 0 OrElse
                        NodalLoad(N).FY.GivenValue <> 0 Then
                    Num += 1
                End If
            Next N
            Return Num
        End Function

        ''' <summary>
        ''' Counts members whose given distributed load is nonzero in x or y.
        ''' </summary>
        Public Function CountElementsWithLoad() As Long
            Dim Num As Long = 0
            For E As Long = 0 To NumELEMENTS - 1
                If ElementalLoad(E).ForceX.GivenValue <> 0 OrElse
                        ElementalLoad(E).ForceY.GivenValue <> 0 Then
                    Num += 1
                End If
            Next E
            Return Num
        End Function

        ''' <summary>
        ''' Counts nodes, not DOFs: a node fixed in both directions adds 1 here, but 2 to the count
        ''' that RearrangeDofs subtracts.
        ''' </summary>
        Public Function CountConstrainedNodes() As Long
            Dim Num As Long = 0
            For Cn As Integer = 0 To CInt(NodeCount() - 1)
                If Constraint(Cn).DXCon OrElse Constraint(Cn).DYCon Then
                    Num += 1
                End If
            Next Cn
            Return Num
        End Function

        ''' <summary>
        ''' Counts nodes with a nonzero spring stiffness in x or y.
        ''' </summary>
        Public Function CountSprungNodes() As Long
            Dim Num As Long = 0
            For Sp As Integer = 0 To CInt(NodeCount() - 1)
                If Spring(Sp).KXStif.GivenValue <> 0 OrElse
                        Spring(Sp).KYStif.GivenValue <> 0 Then
                    Num += 1
                End If
            Next Sp
            Return Num
        End Function

        ''' <summary>
        ''' M is a 1-based material number, as stored in ElementStructure.Material. The method
        ''' returns True as soon as one member uses it.
        ''' </summary>
        Public Function UsesMaterial(ByVal M As Integer) As Boolean
            For i As Integer = 1 To CInt(NumELEMENTS)
                If Element(i - 1).Material = M Then
                    Return True
                End If
            Next i
            Return False
        End Function

        ''' <summary>
        ''' S is a 1-based section number; this is the same scan as UsesMaterial.
        ''' </summary>
        Public Function UsesSection(ByVal S As Integer) As Boolean
            For i As Integer = 1 To CInt(NumELEMENTS)
                If Element(i - 1).Section = S Then
                    Return True
                End If
            Next i
            Return False
        End Function

        Public Function IsNodeConstrained(ByVal N As Long) As Boolean
            If Constraint(N - 1).DXCon OrElse Constraint(N - 1).DYCon Then
                Return True
            Else
                Return False
            End If
        End Function

        Public Function IsSprung(ByVal N As Long) As Boolean
            If Spring(N - 1).KXStif.GivenValue <> 0 OrElse Spring(N - 1).KYStif.GivenValue <> 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Linear scan over all members; an isolated node returns False.
        ''' </summary>
        Public Function IsNodeConnected(ByVal N As Long) As Boolean
            For i As Integer = 1 To CInt(NumELEMENTS)
                If Element(i - 1).NodeI = N OrElse Element(i - 1).NodeJ = N Then
                    Return True
                End If
            Next i
            Return False
        End Function

        Public Function HasNodalLoad(ByVal N As Long) As Boolean
            If NodalLoad(N - 1).FX.GivenValue <> 0 OrElse NodalLoad(N - 1).FY.GivenValue <> 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        Public Function HasElementalLoad(ByVal E As Long) As Boolean
            If ElementalLoad(E - 1).ForceX.GivenValue <> 0 OrElse ElementalLoad(E - 1).ForceY.GivenValue <> 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' True only in the state Reset leaves: no items, zero accelerations, BlankUnits and
        ''' DefaultDecimals. Names, results and Analyzed are not checked.
        ''' </summary>
        Public Function IsEmpty() As Boolean
            If AccelerationX.GivenValue = 0 AndAlso
                AccelerationY.GivenValue = 0 AndAlso
                NumMATERIALS = 0 AndAlso
                NumSECTIONS = 0 AndAlso
                NodeCount() = 0 AndAlso
                NumELEMENTS = 0 AndAlso
                Units = BlankUnits AndAlso Decimals = DefaultDecimals Then
                Return True
            Else
                Return False
            End If
        End Function

        Public Function DisplacementAt(ByVal E As Long, ByVal Location As Double) As MathGeometry.TwoDPoint
            Dim D1 As Long = Element(E - 1).NodeI
            Dim D2 As Long = Element(E - 1).NodeJ
            Dim L As Double = ElementLengthInUnits(E)
            Dim x1, y1 As Double

            x1 = RESULTSNodesDisplacementsMAT.Item(D1 - 1, 0)   ' displacement along x of node D1
            y1 = RESULTSNodesDisplacementsMAT.Item(D1 - 1, 1)   ' displacement along y of node D1

            Dim x2, y2 As Double

            x2 = RESULTSNodesDisplacementsMAT.Item(D2 - 1, 0)   ' displacement along x of node D2
            y2 = RESULTSNodesDisplacementsMAT.Item(D2 - 1, 1)   ' displacement along y of node D2

            Dim x_ As Double = UnitConversionTables.ConvertToDisplayUnits(x1, QuantityKind.Displacement, Model.Units)
            Dim y_ As Double = UnitConversionTables.ConvertToDisplayUnits(y1, QuantityKind.Displacement, Model.Units)
            Dim X__ As Double = UnitConversionTables.ConvertToDisplayUnits(x2, QuantityKind.Displacement, Model.Units)
            Dim Y__ As Double = UnitConversionTables.ConvertToDisplayUnits(y2, QuantityKind.Displacement, Model.Units)

            Dim MidX As Double = MathUtils.Interpolate(0, Location, L, x_, X__)
            Dim MidY As Double = MathUtils.Interpolate(0, Location, L, y_, Y__)

            Dim TL As MathGeometry.TwoDPoint
            TL.X = MidX
            TL.Y = MidY

            Return TL
        End Function

        ''' <summary>
        ''' Largest absolute component, not vector length: a node moving (3, -4) counts as 4, not 5.
        ''' With no nodes it returns 0; otherwise it reads RESULTSNodesDisplacementsMAT, which must
        ''' exist.
        ''' </summary>
        Public Function MaxDisplacement() As Double
            Dim MAXX As Double
            Dim MAX As Double
            If NodeCount() = 0 Then
                Return 0
            Else
                MAX = 0
                For i As Long = 1 To NodeCount()
                    ' MAX starts at 0, which is therefore the result when every displacement is
                    ' zero.
                    Dim Dx As Double = Math.Abs(RESULTSNodesDisplacementsMAT.Item(i - 1, 0))
                    Dim Dy As Double = Math.Abs(RESULTSNodesDisplacementsMAT.Item(i - 1, 1))
                    MAXX = Math.Max(Dx, Dy)
                    If MAXX > MAX Then
                        MAX = MAXX
                    End If
                Next i
                Return MAX
            End If
        End Function

        Public Function MaxDisplacementInUnits() As Double
            Return UnitConversionTables.ConvertToDisplayUnits(MaxDisplacement(), QuantityKind.Displacement, Units)
        End Function

        Public Function MaxDisplacementInAltUnits() As Double
            ' The same value, but converted with the coordinate unit instead of the displacement
            ' unit.
            Return UnitConversionTables.ConvertToDisplayUnits(MaxDisplacement(), QuantityKind.Coordinates, Units)
        End Function

        ''' <summary>
        ''' Largest absolute component among the given nodal loads, used unconverted. When reactions
        ''' are permitted and the model is analyzed, the reactions converted for display are
        ''' included as well. Member loads are not considered. With no loads and no reactions, the
        ''' result is 0.
        ''' </summary>
        Public Function MaxForceMagnitude(ByVal PermitReactions As Boolean) As Double
            Dim MAX As Double = 0
            For i As Integer = 1 To CInt(NodeCount())
                If Math.Abs(NodalLoad(i - 1).FX.GivenValue) > MAX Then MAX = Math.Abs(NodalLoad(i - 1).FX.GivenValue)
                If Math.Abs(NodalLoad(i - 1).FY.GivenValue) > MAX Then MAX = Math.Abs(NodalLoad(i - 1).FY.GivenValue)
            Next i
            ' Reactions exist only after a successful analysis, hence the Analyzed check before
            ' reading the matrix.
            If PermitReactions = True Then
                If Analyzed = True Then
                    For i As Integer = 1 To CInt(NodeCount())
                        Dim RX As Double = RESULTSConstraintSpringReactionsMAT.Item(i - 1, 0)
                        Dim RY As Double = RESULTSConstraintSpringReactionsMAT.Item(i - 1, 1)
                        Dim FOcx As Double = UnitConversionTables.ConvertToDisplayUnits(RX, QuantityKind.Force, Units)
                        Dim FOCy As Double = UnitConversionTables.ConvertToDisplayUnits(RY, QuantityKind.Force, Units)
                        If Math.Abs(FOcx) > MAX Then MAX = Math.Abs(FOcx)
                        If Math.Abs(FOCy) > MAX Then MAX = Math.Abs(FOCy)
                    Next i
                End If
            End If
            Return MAX
        End Function

        ''' <summary>
        ''' Fills DOFsRearrangedOrderVEC with DOF numbers: free ones first in ascending order, then
        ''' constrained ones. Example: two nodes with node 1 fixed in x and y give NumDOFs 4,
        ''' UnknownDisplacementsNUM 2 and the order 3, 4, 1, 2. NumDOFs and a vector of NumDOFs rows
        ''' must be set up before the call, as AnalyseLinear does.
        ''' </summary>
        Public Sub RearrangeDofs()
            Dim L As Long
            Dim MM As Long
            Dim OO As Long = 0
            Dim K As Long
            Dim UNCON As Long = 0

            Dim CC As Boolean  ' Flag: DOF constrained
            K = 0

            For L = 0 To NodeCount() - 1
                ' Counts constrained DOFs, so the constrained part can start right after the free
                ' part.
                If Constraint(L).DXCon = True Then K += 1
                If Constraint(L).DYCon = True Then K += 1
            Next L
            UnknownDisplacementsNUM = NumDOFs - K    ' Number of free DOFs
            ' Free DOFs first, constrained DOFs after them:
            For MM = 1 To NumDOFs
                Dim II As Long = NodeOfDof(MM) ' Node number
                Dim MOs As Long = DofDirection(MM) ' DOF of node II (1 for x and 2 for y)
                ' MOs is always 1 or 2, so CC is reassigned for every DOF and never carries over
                ' from the previous one.
                If MOs = 1 Then CC = Constraint(II - 1).DXCon
                If MOs = 2 Then CC = Constraint(II - 1).DYCon
                If CC = False Then
                    OO += 1
                    DOFsRearrangedOrderVEC.Item(OO - 1, 0) = MM
                Else
                    UNCON += 1
                    ' Constrained DOFs fill the positions from UnknownDisplacementsNUM onwards, in
                    ' order of DOF number.
                    DOFsRearrangedOrderVEC.Item(UnknownDisplacementsNUM + UNCON - 1, 0) = MM
                End If
            Next MM
        End Sub

        ''' <summary>
        ''' Adds a four-row member vector into EquivalentForcesVEC. Rows 0 and 1 go to the x and y
        ''' DOFs of node NewindexV, and rows 2 and 3 to those of NewindexE. Example: nodes 2 and 3
        ''' give rr = 3 and Kk = 5, so the rows land at indices 2, 3, 4 and 5. The method
        ''' accumulates, so the vector must be new or zeroed before assembly.
        ''' </summary>
        Public Sub AddEquivalentForces(ByVal GeneralEF As Matrix1, ByVal NewindexV As Long, ByVal NewindexE As Long)
            Dim rr As Long = 2 * (NewindexV - 1) + 1
            Dim Kk As Long = 2 * (NewindexE - 1) + 1

            For JnN As Integer = 0 To 1 ' "JnN" index runs over the DOFs of a node
                EquivalentForcesVEC.Item(rr + JnN - 1, 0) += GeneralEF.Item(JnN, 0)
                EquivalentForcesVEC.Item(Kk + JnN - 1, 0) += GeneralEF.Item(2 + JnN, 0)
            Next JnN

        End Sub

        ''' <summary>
        ''' Builds the net load vector (applied nodal loads minus EquivalentForcesVEC), reorders it
        ''' by DOFsRearrangedOrderVEC, and splits it into the free and constrained parts.
        ''' AnalyseLinear stores -wL/2 per end, so the subtraction adds wL/2: w = 10 and L = 4 add
        ''' 20 at each end node. RearrangeDofs and the assembly must run first.
        ''' </summary>
        Public Sub PartitionNetLoads()
            Dim FBE As New Matrix1(CInt(NumDOFs), 1) ' Column vector of the applied nodal loads
            Dim FRF As Matrix1
            Dim L As Long

            For L = 1 To NodeCount()
                ' Loads go in DOF order, x then y for each node, matching DofIndex.
                FBE.Item(2 * (L - 1) + 1 - 1, 0) = NodalLoad(L - 1).FX.ConvertTo(QuantityKind.Force, Units)
                FBE.Item(2 * (L - 1) + 2 - 1, 0) = NodalLoad(L - 1).FY.ConvertTo(QuantityKind.Force, Units)
            Next L

            FRF = FBE - EquivalentForcesVEC

            ' Vector in the rearranged DOF order
            Dim RGSM As Matrix1 = ReorderVector(FRF, DOFsRearrangedOrderVEC)

            ' Split into free and constrained parts
            FreeLoads = RGSM.Submatrix(1, 1, UnknownDisplacementsNUM, 1)
            ConstrainedLoads = RGSM.Submatrix(UnknownDisplacementsNUM + 1, 1, NumDOFs, 1)
        End Sub

        ''' <summary>
        ''' Permutes rows and columns together: entry (J, I) of the result is entry (rr(J) - 1,
        ''' rr(I) - 1) of BB, with rr holding 1-based DOF numbers. Example: with rr = 3, 4, 1, 2
        ''' the result's (0, 0) is BB(2, 2). The loop bounds come from NumDOFs, so BB and rr
        ''' need at least that many rows.
        ''' </summary>
        Public Function RearrangeMatrix(ByVal BB As Matrix1, ByVal rr As Matrix1) As Matrix1
            Dim I1, J1 As Integer
            Dim sizee As Long = BB.Rows ' Obtain the number of rows of the matrix
            Dim D1 As New Matrix1(CInt(sizee), -1)
            For J1 = 0 To CInt(NumDOFs - 1)
                For I1 = 0 To CInt(NumDOFs - 1)
                    D1.Item(J1, I1) = BB.Item(CInt(rr.Item(J1, 0) - 1), CInt(rr.Item(I1, 0) - 1))
                Next I1
            Next J1
            Return D1
        End Function

        ''' <summary>
        ''' Row J of the result is row rr(J) - 1 of vv. It uses the same 1-based convention and
        ''' the same loop bound as RearrangeMatrix.
        ''' </summary>
        Public Function ReorderVector(ByVal vv As Matrix1, ByVal rr As Matrix1) As Matrix1
            Dim sizee As Long = vv.Rows
            Dim D1 As New Matrix1(CInt(sizee), 1)
            For J1 As Integer = 0 To CInt(NumDOFs - 1)
                D1.Item(J1, 0) = vv.Item(CInt(rr.Item(J1, 0) - 1), 0)
            Next J1
            Return D1
        End Function

        '''******************************REACTIONS******************************************************************************************
        Public Function GlobalResultants() As Double()
            ' Sums every force acting on the structure: given nodal loads, reactions, distributed
            ' member loads and acceleration loads. Each member load counts as its total wL at the
            ' member midpoint. Moments are taken about the origin as x Fy - y Fx. The net loads
            ' and reactions of AnalyseLinear balance, so for a solved model the three sums come
            ' out near zero and serve as an equilibrium check. The result holds force x, force y
            ' and moment, converted for display.
            Dim CheckSumsREACTIONS(2) As Double
            Dim AFX, AFY, AMZ, RX, RY, RMZ As Double
            Dim TQx, TQy, TMQ, TGx, TGy, TMG As Double

            For J As Integer = 1 To CInt(NodeCount())
                AFX += NodalLoad(J - 1).FX.ConvertTo(QuantityKind.Force, Model.Units)
                AFY += NodalLoad(J - 1).FY.ConvertTo(QuantityKind.Force, Model.Units)
                ' Moment of a nodal load. Example: Fx = 2 at y = 3 and Fy = 5 at x = 1 give -6 + 5
                ' = -1.
                AMZ += -NodalLoad(J - 1).FX.ConvertTo(QuantityKind.Force, Model.Units) * Node(J - 1).Y.ConvertTo(QuantityKind.Coordinates, Model.Units) + NodalLoad(J - 1).FY.ConvertTo(QuantityKind.Force, Model.Units) * Node(J - 1).X.ConvertTo(QuantityKind.Coordinates, Model.Units)
                RX += RESULTSConstraintSpringReactionsMAT.Item(J - 1, 0)
                RY += RESULTSConstraintSpringReactionsMAT.Item(J - 1, 1)
                ' The reactions already come from the analysis in converted units, so they are
                ' added without ConvertTo.
                RMZ += -RESULTSConstraintSpringReactionsMAT.Item(J - 1, 0) * Node(J - 1).Y.ConvertTo(QuantityKind.Coordinates, Model.Units) + RESULTSConstraintSpringReactionsMAT.Item(J - 1, 1) * Node(J - 1).X.ConvertTo(QuantityKind.Coordinates, Model.Units)
            Next J

            TQx = 0
            TQy = 0
            TMQ = 0
            TGx = 0
            TGy = 0
            TMG = 0

            For Ele As Integer = 1 To CInt(NumELEMENTS)
                Dim Node1 As Long = Element(Ele - 1).NodeI
                Dim Node2 As Long = Element(Ele - 1).NodeJ
                Dim XI As Double = Node(Node1 - 1).X.ConvertTo(QuantityKind.Coordinates, Model.Units)
                Dim YI As Double = Node(Node1 - 1).Y.ConvertTo(QuantityKind.Coordinates, Model.Units)
                Dim XJ As Double = Node(Node2 - 1).X.ConvertTo(QuantityKind.Coordinates, Model.Units)
                Dim YJ As Double = Node(Node2 - 1).Y.ConvertTo(QuantityKind.Coordinates, Model.Units)
                Dim L As Double = ElementLength(Ele)
                Dim Dens As Double = Material(Element(Ele - 1).Material - 1).Density2.ConvertTo(QuantityKind.Density, Model.Units)
                Dim A As Double = Section(Element(Ele - 1).Section - 1).Area.ConvertTo(QuantityKind.Area, Model.Units)
                Dim Qx As Double = ElementalLoad(Ele - 1).ForceX.ConvertTo(QuantityKind.DistributedLoad, Model.Units)
                Dim Qy As Double = ElementalLoad(Ele - 1).ForceY.ConvertTo(QuantityKind.DistributedLoad, Model.Units)
                ' Acceleration load per unit length: density times area times acceleration, as in
                ' AnalyseLinear.
                Dim Gx As Double = Dens * A * AccelerationX.ConvertTo(QuantityKind.Acceleration, Model.Units)
                Dim Gy As Double = Dens * A * AccelerationY.ConvertTo(QuantityKind.Acceleration, Model.Units)
                Dim FQx As Double = Qx * L ' Resultant of the x-distributed load
                Dim FQy As Double = Qy * L ' Resultant of the y-distributed load
                Dim FGx As Double = Gx * L ' Resultant of the x-inertia load
                Dim FGy As Double = Gy * L ' Resultant of the y-inertia load
                TQx += FQx
                TQy += FQy
                TGx += FGx
                TGy += FGy
                ' Member load resultants act at the member midpoint, (XI + XJ) / 2 and (YI + YJ) /
                ' 2. This is the same point that the analysis's two wL/2 end forces imply.
                TMQ += -FQx * (YI + YJ) / 2 + FQy * (XI + XJ) / 2 ' Static moment
                TMG += -FGx * (YI + YJ) / 2 + FGy * (XI + XJ) / 2
            Next Ele

            Dim FX As Double = AFX + RX + TQx + TGx
            Dim FY As Double = AFY + RY + TQy + TGy
            Dim MM As Double = AMZ + RMZ + TMQ + TMG

            CheckSumsREACTIONS(0) = UnitConversionTables.ConvertToDisplayUnits(FX, QuantityKind.Force, Model.Units)
            CheckSumsREACTIONS(1) = UnitConversionTables.ConvertToDisplayUnits(FY, QuantityKind.Force, Model.Units)
            CheckSumsREACTIONS(2) = UnitConversionTables.ConvertToDisplayUnits(MM, QuantityKind.Moment, Model.Units)
            Return CheckSumsREACTIONS
        End Function

        ''' <summary>
        ''' Returns the largest absolute axial force, stress, strain, elongation and strain energy
        ''' over all members. Each maximum is taken separately, so they may come from different
        ''' members. Example: N = 10, A = 2, E = 100 and L = 3 give stress 5, strain 0.05,
        ''' elongation 0.15 and energy 0.5 * 100 * 3 / 200 = 0.75. No members give five zeros.
        ''' </summary>
        Public Function ElementMaxStresses() As Double()
            Dim ReAc(4) As Double
            If NumELEMENTS = 0 Then
                Return ReAc
            End If
            Dim MaxN As Double = 0
            Dim MaxS As Double = 0
            Dim MaxSt As Double = 0
            Dim MaxDL As Double = 0
            Dim MaxU As Double = 0
            For Ele As Long = 1 To NumELEMENTS
                Dim F As Long = Element(Ele - 1).Material
                Dim EA As Long = Element(Ele - 1).Section
                Dim E As Double = Material(F - 1).ElasticModulus2.ConvertTo(QuantityKind.ElasticModulus, Model.Units)
                Dim A As Double = Section(EA - 1).Area.ConvertTo(QuantityKind.Area, Model.Units)
                Dim L As Double = Model.ElementLength(Ele)
                ' Taking the absolute value makes every quantity below non-negative, so maxima
                ' that start at 0 are valid.
                Dim RL As Double = Math.Abs(RESULTSElementLocalForcesMAT.Item(Ele - 1, 1)) ' ABSOLUTE axial force
                Dim P As Double = RL / A ' stress
                Dim FXL As Double = P / E ' strain
                Dim DL As Double = L * FXL ' elongation
                Dim U As Double = 0.5 * (RL ^ 2) * L / (E * A) ' strain energy
                If RL > MaxN Then MaxN = RL
                If P > MaxS Then MaxS = P
                If FXL > MaxSt Then MaxSt = FXL
                If DL > MaxDL Then MaxDL = DL
                If U > MaxU Then MaxU = U
            Next Ele

            ReAc(0) = MaxN
            ReAc(1) = MaxS
            ReAc(2) = MaxSt
            ReAc(3) = MaxDL
            ReAc(4) = MaxU

            Return ReAc
        End Function

        ''' <summary>
        ''' Converts each entry for display with the kind that matches its position.
        ''' </summary>
        Public Function ElementMaxStressesInUnits() As Double()
            Dim ReAc() As Double = ElementMaxStresses()
            Return {UnitConversionTables.ConvertToDisplayUnits(ReAc(0), QuantityKind.Force, Model.Units),
                    UnitConversionTables.ConvertToDisplayUnits(ReAc(1), QuantityKind.Stress, Model.Units),
                    UnitConversionTables.ConvertToDisplayUnits(ReAc(2), QuantityKind.Strain, Model.Units),
                    UnitConversionTables.ConvertToDisplayUnits(ReAc(3), QuantityKind.Displacement, Model.Units),
                    UnitConversionTables.ConvertToDisplayUnits(ReAc(4), QuantityKind.Energy, Model.Units)}
        End Function

        ''' <summary>
        ''' Signed minimum and maximum of axial force, stress and strain over all members, returned
        ''' as min N, max N, min stress, max stress, min strain and max strain. The extremes start
        ''' from member 1, so a structure entirely in tension has a positive minimum. No members
        ''' give six zeros.
        ''' </summary>
        Public Function AxialStressRange() As Double()
            Dim Resp(5) As Double
            If NumELEMENTS = 0 Then
                Return Resp
            End If
            Dim F As Long = Element(0).Material
            Dim EA As Long = Element(0).Section
            Dim E As Double = Material(F - 1).ElasticModulus2.ConvertTo(QuantityKind.ElasticModulus, Model.Units)
            Dim A As Double = Section(EA - 1).Area.ConvertTo(QuantityKind.Area, Model.Units)
            Dim RL As Double = RESULTSElementLocalForcesMAT.Item(0, 1)
            Dim P As Double = RL / A
            Dim FXL As Double = P / E
            Dim MINN As Double = RL ' Initial values
            Dim MAXN As Double = RL
            Dim MINQ As Double = P
            Dim MAXQ As Double = P
            Dim MINM As Double = FXL
            Dim MAXM As Double = FXL
            For Ele As Long = 2 To NumELEMENTS
                F = Element(Ele - 1).Material
                EA = Element(Ele - 1).Section
                E = Material(F - 1).ElasticModulus2.ConvertTo(QuantityKind.ElasticModulus, Model.Units)
                A = Section(EA - 1).Area.ConvertTo(QuantityKind.Area, Model.Units)
                RL = RESULTSElementLocalForcesMAT.Item(Ele - 1, 1)
                P = RL / A
                FXL = P / E
                If RL > MAXN Then MAXN = RL
                If RL < MINN Then MINN = RL
                If P > MAXQ Then MAXQ = P
                If P < MINQ Then MINQ = P
                If FXL > MAXM Then MAXM = FXL
                If FXL < MINM Then MINM = FXL
            Next Ele
            Resp(0) = MINN
            Resp(1) = MAXN
            Resp(2) = MINQ
            Resp(3) = MAXQ
            Resp(4) = MINM
            Resp(5) = MAXM
            Return Resp
        End Function

        ''' <summary>
        ''' Converts the six entries pairwise: the first two as force, the next two as stress, the
        ''' last two as strain.
        ''' </summary>
        Public Function AxialStressRangeInUnits() As Double()
            Dim ReAc() As Double = AxialStressRange()
            Return {UnitConversionTables.ConvertToDisplayUnits(ReAc(0), QuantityKind.Force, Model.Units),
                    UnitConversionTables.ConvertToDisplayUnits(ReAc(1), QuantityKind.Force, Model.Units),
                    UnitConversionTables.ConvertToDisplayUnits(ReAc(2), QuantityKind.Stress, Model.Units),
                    UnitConversionTables.ConvertToDisplayUnits(ReAc(3), QuantityKind.Stress, Model.Units),
                    UnitConversionTables.ConvertToDisplayUnits(ReAc(4), QuantityKind.Strain, Model.Units),
                    UnitConversionTables.ConvertToDisplayUnits(ReAc(5), QuantityKind.Strain, Model.Units)}
        End Function

        ''' <summary>
        ''' Signed axial force, stress N / A and strain stress / E of member El. Only the empty
        ''' model is guarded; El must be a valid member number, and results must be present.
        ''' </summary>
        Public Function ElementAxialStresses(ByVal El As Long) As Double()
            Dim Resp(2) As Double
            If NumELEMENTS = 0 Then
                Return Resp
            End If
            Dim F As Long = Element(El - 1).Material
            Dim EA As Long = Element(El - 1).Section
            Dim E As Double = Material(F - 1).ElasticModulus2.ConvertTo(QuantityKind.ElasticModulus, Model.Units)
            Dim A As Double = Section(EA - 1).Area.ConvertTo(QuantityKind.Area, Model.Units)
            Dim RL As Double = RESULTSElementLocalForcesMAT.Item(El - 1, 1)
            Dim P As Double = RL / A
            Dim FXL As Double = P / E
            Resp(0) = RL
            Resp(1) = P
            Resp(2) = FXL
            Return Resp
        End Function

        Public Function ElementAxialStressesInUnits(ByVal El As Long) As Double()
            Dim ReAc() As Double = ElementAxialStresses(El)
            Return {UnitConversionTables.ConvertToDisplayUnits(ReAc(0), QuantityKind.Force, Model.Units),
                    UnitConversionTables.ConvertToDisplayUnits(ReAc(1), QuantityKind.Stress, Model.Units),
                    UnitConversionTables.ConvertToDisplayUnits(ReAc(2), QuantityKind.Strain, Model.Units)}
        End Function

        ''' <summary>
        ''' The same sums as GlobalResultants, with the midpoint written as YI + DY / 2, which
        ''' equals (YI + YJ) / 2. This version reads everything from the module-level Model and
        ''' returns the sums unconverted; GlobalResultantsInUnits converts them.
        ''' </summary>
        Public Function GlobalResultantsRaw() As Double()
            Dim AFX, AFY, AMZ, RX, RY, RMZ As Double
            Dim TQx, TQy, TMQ, TGx, TGy, TMG As Double

            For J As Integer = 1 To CInt(Model.NodeCount())
                AFX += Model.NodalLoad(J - 1).FX.ConvertTo(QuantityKind.Force, Model.Units)
                AFY += Model.NodalLoad(J - 1).FY.ConvertTo(QuantityKind.Force, Model.Units)
                AMZ += -Model.NodalLoad(J - 1).FX.ConvertTo(QuantityKind.Force, Model.Units) * Model.Node(J - 1).Y.ConvertTo(QuantityKind.Coordinates, Model.Units) + Model.NodalLoad(J - 1).FY.ConvertTo(QuantityKind.Force, Model.Units) * Model.Node(J - 1).X.ConvertTo(QuantityKind.Coordinates, Model.Units)
                RX += Model.RESULTSConstraintSpringReactionsMAT.Item(J - 1, 0)
                RY += Model.RESULTSConstraintSpringReactionsMAT.Item(J - 1, 1)
                RMZ += -Model.RESULTSConstraintSpringReactionsMAT.Item(J - 1, 0) * Model.Node(J - 1).Y.ConvertTo(QuantityKind.Coordinates, Model.Units) + Model.RESULTSConstraintSpringReactionsMAT.Item(J - 1, 1) * Model.Node(J - 1).X.ConvertTo(QuantityKind.Coordinates, Model.Units)
            Next J

            For Ele As Integer = 1 To CInt(Model.NumELEMENTS)
                Dim Node1 As Long = Model.Element(Ele - 1).NodeI
                Dim Node2 As Long = Model.Element(Ele - 1).NodeJ
                Dim XI As Double = Model.Node(Node1 - 1).X.ConvertTo(QuantityKind.Coordinates, Model.Units)
                Dim YI As Double = Model.Node(Node1 - 1).Y.ConvertTo(QuantityKind.Coordinates, Model.Units)
                Dim XJ As Double = Model.Node(Node2 - 1).X.ConvertTo(QuantityKind.Coordinates, Model.Units)
                Dim YJ As Double = Model.Node(Node2 - 1).Y.ConvertTo(QuantityKind.Coordinates, Model.Units)
                Dim DY As Double = YJ - YI
                Dim DX As Double = XJ - XI
                Dim L As Double = Model.ElementLength(Ele)
                Dim Dens As Double = Model.Material(Model.Element(Ele - 1).Material - 1).Density2.ConvertTo(QuantityKind.Density, Model.Units)
                Dim A As Double = Model.Section(Model.Element(Ele - 1).Section - 1).Area.ConvertTo(QuantityKind.Area, Model.Units)
                Dim Qx As Double = Model.ElementalLoad(Ele - 1).ForceX.ConvertTo(QuantityKind.DistributedLoad, Model.Units)
                Dim Qy As Double = Model.ElementalLoad(Ele - 1).ForceY.ConvertTo(QuantityKind.DistributedLoad, Model.Units)
                Dim Gx As Double = Dens * A * Model.AccelerationX.ConvertTo(QuantityKind.Acceleration, Model.Units)
                Dim Gy As Double = Dens * A * Model.AccelerationY.ConvertTo(QuantityKind.Acceleration, Model.Units)
                Dim FQx As Double = L * Qx
                Dim FQy As Double = L * Qy
                Dim FGx As Double = Gx * L
                Dim FGy As Double = Gy * L
                TQx += FQx
                TQy += FQy
                TGx += FGx
                TGy += FGy
                TMQ += -FQx * (YI + DY / 2) + FQy * (XI + DX / 2)
                TMG += -FGx * (YI + DY / 2) + FGy * (XI + DX / 2)
            Next Ele

            Dim SumFX As Double = AFX + RX + TQx + TGx
            Dim SumFY As Double = AFY + RY + TQy + TGy
            Dim SumMZ As Double = AMZ + RMZ + TMQ + TMG
            Return {SumFX, SumFY, SumMZ}
        End Function

        ''' <summary>
        ''' Converts the raw sums for display: the two forces as Force and the moment as Moment.
        ''' </summary>
        Public Function GlobalResultantsInUnits() As Double()
            Dim Sums() As Double = GlobalResultantsRaw()
            Return {UnitConversionTables.ConvertToDisplayUnits(Sums(0), QuantityKind.Force, Model.Units),
                    UnitConversionTables.ConvertToDisplayUnits(Sums(1), QuantityKind.Force, Model.Units),
                    UnitConversionTables.ConvertToDisplayUnits(Sums(2), QuantityKind.Moment, Model.Units)}
        End Function

        ''' <summary>
        ''' True fixes the node in that direction: RearrangeDofs moves those DOFs to the constrained
        ''' part, where AnalyseLinear leaves the displacement at zero. ToString writes each flag as
        ''' a number from MathUtils.BoolToByte, with a fixed separator between them.
        ''' </summary>
        <Serializable> Public Structure ConstraintStructure
            Public DXCon As Boolean
            Public DYCon As Boolean
            Public Overrides Function ToString() As String
                Return MathUtils.BoolToByte(DXCon).ToString & TextDecoder.DecodeString(-1800237615) & MathUtils.BoolToByte(DYCon).ToString
            End Function
        End Structure

        <Serializable> Public Structure ElementStructure
            Public NodeI As Long
            Public NodeJ As Long
            Public Material As Long
            Public Section As Long
            Public Overrides Function ToString() As String
                ' Seven parts: material, section, NodeI and NodeJ, joined by the same fixed
                ' separator.
                Dim a(6) As String
                With Me
                    a(0) = .Material.ToString
                    a(1) = TextDecoder.DecodeString(-1800237615)
                    a(2) = .Section.ToString
                    a(3) = TextDecoder.DecodeString(-1800237615)
                    a(4) = .NodeI.ToString
                    a(5) = TextDecoder.DecodeString(-1800237615)
                    a(6) = .NodeJ.ToString
                End With
                Return String.Concat(a)
            End Function
        End Structure

        ''' <summary>
        ''' Distributed load per unit length in global x and y, uniform along the member;
        ''' AnalyseLinear adds the acceleration load to it.
        ''' </summary>
        <Serializable> Public Structure ElementalLoadStructure
            Public ForceX As QuantityStructure
            Public ForceY As QuantityStructure
            Public Overrides Function ToString() As String
                With Me
                    Return .ForceX.GivenValue.ToString & TextDecoder.DecodeString(-1800237615) & .ForceY.GivenValue.ToString
                End With
            End Function
        End Structure

        <Serializable> Public Structure MaterialStructure
            ''' <summary>
            ''' VBFixedString only affects the VB file functions such as FilePut; in memory the name
            ''' is an ordinary string of any length.
            ''' </summary>
            <VBFixedString(20)> Public Name As String
            Public ElasticModulus2 As QuantityStructure
            Public Density2 As QuantityStructure
            Public YieldStress As QuantityStructure
            Public Overrides Function ToString() As String
                Dim a(4) As String
                With Me
                    a(0) = .ElasticModulus2.GivenValue.ToString
                    a(1) = TextDecoder.DecodeString(-1800237615)
                    a(2) = .Density2.GivenValue.ToString
                    a(3) = TextDecoder.DecodeString(-1800237615)
                    a(4) = .YieldStress.GivenValue.ToString
                End With
                Return String.Concat(a)
            End Function
        End Structure

        ''' <summary>
        ''' Point load at the node in global x and y, as given in the model's units.
        ''' </summary>
        <Serializable> Public Structure NodalLoadStructure
            Public FX As QuantityStructure
            Public FY As QuantityStructure
            Public Overrides Function ToString() As String
                With Me
                    Return .FX.GivenValue.ToString & TextDecoder.DecodeString(-1800237615) & .FY.GivenValue.ToString
                End With
            End Function
        End Structure

        <Serializable> Public Structure NodeStructure
            Public X As QuantityStructure
            Public Y As QuantityStructure
            Public Overrides Function ToString() As String
                With Me
                    Return .X.GivenValue.ToString & TextDecoder.DecodeString(-1800237615) & .Y.GivenValue.ToString
                End With
            End Function
        End Structure

        <Serializable> Public Structure SectionStructure
            <VBFixedString(20)> Public Name As String
            Public Area As QuantityStructure
            Public MomentOfInertia2 As QuantityStructure
            Public Overrides Function ToString() As String
                With Me
                    Return .Area.GivenValue.ToString & TextDecoder.DecodeString(-1800237615) & .MomentOfInertia2.GivenValue.ToString
                End With
            End Function
        End Structure

        ''' <summary>
        ''' Spring stiffness to ground in x and y. AnalyseLinear adds it on the node's diagonal and
        ''' subtracts k u in the reaction.
        ''' </summary>
        <Serializable> Public Structure SpringStructure
            Public KXStif As QuantityStructure
            Public KYStif As QuantityStructure
            Public Overrides Function ToString() As String
                With Me
                    Return .KXStif.GivenValue.ToString & TextDecoder.DecodeString(-1800237615) & .KYStif.GivenValue.ToString
                End With
            End Function
        End Structure

        ''' <summary>
        ''' Linear analysis of the model. Assembles the global stiffness matrix (members EA/L in
        ''' global axes, springs on the diagonal) and the equivalent nodal forces of the member
        ''' loads (distributed loads plus density times area times the base acceleration, stored
        ''' as the fixed-end reactions -wL/2 that PartitionNetLoads subtracts), solves the free
        ''' DOFs and fills the three RESULTS matrices in metric base units: node displacements
        ''' (ux, uy), member forces (column 1 = axial force N, tension positive, column 0 = -N)
        ''' and reactions acting on the structure (constraints plus springs, -k u). Analyzed is
        ''' set only when Kff could be solved; a singular model leaves it False.
        ''' </summary>
        Public Sub AnalyseLinear()
            Analyzed = False
            ' Every analysis starts from new matrices, so nothing from a previous run accumulates.
            ' The number of DOFs follows from the current node count.
            NumDOFs = DOFsPerNode * NodeCount()
            StiffnessMAT = New Matrix1(CInt(NumDOFs))
            EquivalentForcesVEC = New Matrix1(CInt(NumDOFs), 1)
            DOFsRearrangedOrderVEC = New Matrix1(CInt(NumDOFs), 1)
            ' Sized NumELEMENTS so that member El uses index El, leaving index 0 unused. The
            ' arrays keep the cosines and EA/L for the force recovery at the end.
            Dim Cs(NumELEMENTS), Sn(NumELEMENTS), EAL(NumELEMENTS) As Double
            For El As Long = 1 To NumELEMENTS
                Dim NI As Long = Element(El - 1).NodeI
                Dim NJ As Long = Element(El - 1).NodeJ
                Dim L As Double = ElementLength(El)
                Dim E As Double = Material(Element(El - 1).Material - 1).ElasticModulus2.ConvertTo(QuantityKind.ElasticModulus, Units)
                Dim A As Double = Section(Element(El - 1).Section - 1).Area.ConvertTo(QuantityKind.Area, Units)
                Dim Dens As Double = Material(Element(El - 1).Material - 1).Density2.ConvertTo(QuantityKind.Density, Units)
                Cs(El) = (Node(NJ - 1).X.ConvertTo(QuantityKind.Coordinates, Units) - Node(NI - 1).X.ConvertTo(QuantityKind.Coordinates, Units)) / L
                Sn(El) = (Node(NJ - 1).Y.ConvertTo(QuantityKind.Coordinates, Units) - Node(NI - 1).Y.ConvertTo(QuantityKind.Coordinates, Units)) / L
                EAL(El) = E * A / L
                Dim Dofs() As Long = {DofIndex(NI, 1), DofIndex(NI, 2), DofIndex(NJ, 1), DofIndex(NJ, 2)}
                ' With T = (-c, -s, c, s), each entry EA/L T_r T_c builds the plane truss
                ' stiffness. Example: a horizontal member (c = 1, s = 0) adds EA/L at positions
                ' (1, 1) and (3, 3) of its DOFs, -EA/L at (1, 3) and (3, 1), and nothing in y.
                Dim T() As Double = {-Cs(El), -Sn(El), Cs(El), Sn(El)}
                For R As Integer = 0 To 3
                    For C As Integer = 0 To 3
                        StiffnessMAT.Item(CInt(Dofs(R) - 1), CInt(Dofs(C) - 1)) += EAL(El) * T(R) * T(C)
                    Next C
                Next R
                ' Total distributed load per unit length: the given load plus density times area
                ' times acceleration.
                Dim Wx As Double = ElementalLoad(El - 1).ForceX.ConvertTo(QuantityKind.DistributedLoad, Units) + Dens * A * AccelerationX.ConvertTo(QuantityKind.Acceleration, Units)
                Dim Wy As Double = ElementalLoad(El - 1).ForceY.ConvertTo(QuantityKind.DistributedLoad, Units) + Dens * A * AccelerationY.ConvertTo(QuantityKind.Acceleration, Units)
                Dim FixedEnd As New Matrix1(4, 1)
                ' Example: Wy = -5 and L = 2 store +5 in rows 1 and 3. PartitionNetLoads turns
                ' these into -5 at each end node, half of the total -10.
                FixedEnd.Item(0, 0) = -Wx * L / 2
                FixedEnd.Item(1, 0) = -Wy * L / 2
                FixedEnd.Item(2, 0) = -Wx * L / 2
                FixedEnd.Item(3, 0) = -Wy * L / 2
                AddEquivalentForces(FixedEnd, NI, NJ)
            Next El
            For N As Long = 1 To NodeCount()
                ' A spring adds its stiffness only to the diagonal entry of its own DOF. On a free
                ' DOF this can keep Kff solvable where the members alone would not.
                StiffnessMAT.Item(CInt(DofIndex(N, 1) - 1), CInt(DofIndex(N, 1) - 1)) += Spring(N - 1).KXStif.ConvertTo(QuantityKind.Stiffness, Units)
                StiffnessMAT.Item(CInt(DofIndex(N, 2) - 1), CInt(DofIndex(N, 2) - 1)) += Spring(N - 1).KYStif.ConvertTo(QuantityKind.Stiffness, Units)
            Next N

            ' The order matters here: RearrangeDofs sets UnknownDisplacementsNUM and the order
            ' vector that RearrangeMatrix, the Submatrix calls and PartitionNetLoads all use.
            RearrangeDofs()
            Dim Nf As Long = UnknownDisplacementsNUM
            StiffnessMATRearranged = RearrangeMatrix(StiffnessMAT, DOFsRearrangedOrderVEC)
            ' KffMAT is the top-left block of free rows and free columns; KsfMAT below it holds
            ' constrained rows against free columns, both in the rearranged order.
            KffMAT = StiffnessMATRearranged.Submatrix(1, 1, Nf, Nf)
            KsfMAT = StiffnessMATRearranged.Submatrix(Nf + 1, 1, NumDOFs, Nf)
            PartitionNetLoads()
            Dim Uf As Matrix1 = MathMatrix.Solve(KffMAT, FreeLoads)
            ' On this exit the RESULTS matrices keep whatever an earlier analysis left, while the
            ' stiffness, equivalent force and order fields are already rebuilt. Analyzed stays
            ' False.
            If Uf.Item Is Nothing Then Exit Sub ' singular: the model is a mechanism or unsupported

            ' Scatter: free DOFs get their solved displacement, constrained DOFs stay at 0, and
            ' the constrained reactions are Ksf uf minus the net load at those DOFs.
            Dim U(NumDOFs), Rc(NumDOFs) As Double
            ' Position K in the rearranged order belongs to DOF number Dof. The first Nf positions
            ' are the free DOFs, in the same order as the rows of Uf.
            For K As Long = 1 To NumDOFs
                Dim Dof As Long = CLng(DOFsRearrangedOrderVEC.Item(CInt(K - 1), 0))
                If K <= Nf Then
                    U(Dof) = Uf.Item(CInt(K - 1), 0)
                Else
                    ' Example: a Ksf row of (-100), uf = 0.02 and a net load of 0 give a reaction
                    ' of -2.
                    Rc(Dof) = -ConstrainedLoads.Item(CInt(K - Nf - 1), 0)
                    For J As Long = 1 To Nf
                        Rc(Dof) += KsfMAT.Item(CInt(K - Nf - 1), CInt(J - 1)) * Uf.Item(CInt(J - 1), 0)
                    Next J
                End If
            Next K

            RESULTSNodesDisplacementsMAT = New Matrix1(CInt(NodeCount()), 2)
            RESULTSConstraintSpringReactionsMAT = New Matrix1(CInt(NodeCount()), 2)
            For N As Long = 1 To NodeCount()
                Dim Ux As Double = U(DofIndex(N, 1))
                Dim Uy As Double = U(DofIndex(N, 2))
                RESULTSNodesDisplacementsMAT.Item(CInt(N - 1), 0) = Ux
                RESULTSNodesDisplacementsMAT.Item(CInt(N - 1), 1) = Uy
                ' Free DOFs have Rc = 0, so only the spring term -k u remains. Constrained DOFs
                ' have u = 0, so only Rc remains.
                RESULTSConstraintSpringReactionsMAT.Item(CInt(N - 1), 0) = Rc(DofIndex(N, 1)) - Spring(N - 1).KXStif.ConvertTo(QuantityKind.Stiffness, Units) * Ux
                RESULTSConstraintSpringReactionsMAT.Item(CInt(N - 1), 1) = Rc(DofIndex(N, 2)) - Spring(N - 1).KYStif.ConvertTo(QuantityKind.Stiffness, Units) * Uy
            Next N

            RESULTSElementLocalForcesMAT = New Matrix1(CInt(NumELEMENTS), 2)
            For El As Long = 1 To NumELEMENTS
                Dim NI As Long = Element(El - 1).NodeI
                Dim NJ As Long = Element(El - 1).NodeJ
                Dim Axial As Double = EAL(El) * ((U(DofIndex(NJ, 1)) - U(DofIndex(NI, 1))) * Cs(El) + (U(DofIndex(NJ, 2)) - U(DofIndex(NI, 2))) * Sn(El))
                RESULTSElementLocalForcesMAT.Item(CInt(El - 1), 1) = Axial
                RESULTSElementLocalForcesMAT.Item(CInt(El - 1), 0) = -Axial
            Next El
            ' Set last, so any earlier exit or exception leaves the model marked as not analyzed.
            Analyzed = True
        End Sub

    End Class

    ''' <summary>
    ''' A value as entered in the model's units; the analysis and result readers call ConvertTo to
    ''' get the number they compute with.
    ''' </summary>
    <Serializable> Public Structure QuantityStructure
        Public GivenValue As Double
        ''' <summary>
        ''' Scales GivenValue by q / Resp: the unit factor of the MetricUnits name for this kind,
        ''' divided by that of AUnit's name, both taken from UnitConversionTables. Example: with
        ''' factors 1 and 0.001, a value of 2.5 becomes 2500. Only the kinds Coordinates through
        ''' DistributedLoad have a case, and every caller in this module passes one of those.
        ''' </summary>
        Public Function ConvertTo(ByVal ValueType As QuantityKind, ByVal AUnit As UnitsStructure) As Double
            Dim q As Double
            Dim Resp As Double
            Select Case ValueType
                Case QuantityKind.Coordinates
                    q = UnitConversionTables.GetUnitFactor(QuantityKind.Coordinates, MetricUnits.Coordinates)
                    Resp = UnitConversionTables.GetUnitFactor(QuantityKind.Coordinates, AUnit.Coordinates)
                Case QuantityKind.Acceleration
                    q = UnitConversionTables.GetUnitFactor(QuantityKind.Acceleration, MetricUnits.Acceleration)
                    Resp = UnitConversionTables.GetUnitFactor(QuantityKind.Acceleration, AUnit.Acceleration)
                Case QuantityKind.ElasticModulus
                    q = UnitConversionTables.GetUnitFactor(QuantityKind.ElasticModulus, MetricUnits.ElasticModulus)
                    Resp = UnitConversionTables.GetUnitFactor(QuantityKind.ElasticModulus, AUnit.ElasticModulus)
                Case QuantityKind.Density
                    q = UnitConversionTables.GetUnitFactor(QuantityKind.Density, MetricUnits.Density)
                    Resp = UnitConversionTables.GetUnitFactor(QuantityKind.Density, AUnit.Density)
                Case QuantityKind.Stress
                    q = UnitConversionTables.GetUnitFactor(QuantityKind.Stress, MetricUnits.Stress)
                    Resp = UnitConversionTables.GetUnitFactor(QuantityKind.Stress, AUnit.Stress)
                Case QuantityKind.Area
                    q = UnitConversionTables.GetUnitFactor(QuantityKind.Area, MetricUnits.Area)
                    Resp = UnitConversionTables.GetUnitFactor(QuantityKind.Area, AUnit.Area)
                Case QuantityKind.MomentOfInertia
                    q = UnitConversionTables.GetUnitFactor(QuantityKind.MomentOfInertia, MetricUnits.MomentOfInertia)
                    Resp = UnitConversionTables.GetUnitFactor(QuantityKind.MomentOfInertia, AUnit.MomentOfInertia)
                Case QuantityKind.SectionDims
                    q = UnitConversionTables.GetUnitFactor(QuantityKind.SectionDims, MetricUnits.SectionDims)
                    Resp = UnitConversionTables.GetUnitFactor(QuantityKind.SectionDims, AUnit.SectionDims)
                Case QuantityKind.Stiffness
                    q = UnitConversionTables.GetUnitFactor(QuantityKind.Stiffness, MetricUnits.Stiffness)
                    Resp = UnitConversionTables.GetUnitFactor(QuantityKind.Stiffness, AUnit.Stiffness)
                Case QuantityKind.Force
                    q = UnitConversionTables.GetUnitFactor(QuantityKind.Force, MetricUnits.Force)
                    Resp = UnitConversionTables.GetUnitFactor(QuantityKind.Force, AUnit.Force)
                Case QuantityKind.DistributedLoad
                    q = UnitConversionTables.GetUnitFactor(QuantityKind.DistributedLoad, MetricUnits.DistributedLoad)
                    Resp = UnitConversionTables.GetUnitFactor(QuantityKind.DistributedLoad, AUnit.DistributedLoad)
            End Select
            Return GivenValue * q / Resp
        End Function
    End Structure

End Module
