''' <summary>
''' Holds per-quantity tables of unit symbols with multiplicative factors, and converts numbers
''' between units by looking those factors up. LoadUnitTables must run first: it fills the shared
''' Tables value, and every lookup reads array lengths from it. Calling GetUnitFactor, HasUnit or
''' either converter before loading therefore throws on a Nothing array. GetUnitFactor maps a
''' quantity kind plus a symbol to a factor, HasUnit reports whether such a symbol exists, and
''' ConvertToDisplayUnits and ConvertBetweenUnits rescale a value by the ratio of two factors.
''' ToUnitText and ToUnitLabel append a fixed decoded suffix to non-empty values.
''' </summary>
Module UnitConversionTables
    ''' <summary>
    ''' Shared state for the whole module. Its arrays start as Nothing and are created only by
    ''' LoadUnitTables, and every later call reads whatever was last loaded. Calling LoadUnitTables
    ''' again replaces each array with a freshly built one.
    ''' </summary>
    Public Tables As UnitTableSet
    ''' <summary>
    ''' Returns how many of the named unit make up one reference unit of the kind, where the
    ''' reference is an entry with factor 1.0. Several kinds share a table; for example Coordinates,
    ''' SectionDims, Length1 and Displacement all read LengthUnits. An unknown symbol or an unlisted
    ''' kind leaves the result at the Double default of 0, which both converters then divide by.
    ''' Check with HasUnit when the symbol comes from outside.
    ''' </summary>
    Public Function GetUnitFactor(ByVal kind As ModelAndAnalysis.QuantityKind, ByVal unitSymbol As String) _
            As Double

        ' get the conversion factor to SI for a given units

        Dim factor As Double

        ' Each branch is a linear scan of one small fixed table, so the cost is a handful of
        ' string comparisons per call.
        Select Case kind
            ' Coordinates uses LengthUnits. The scan runs from 0 to Length - 1, which relies on
            ' LoadUnitTables having trimmed the array to its filled entries.
            Case ModelAndAnalysis.QuantityKind.Coordinates
                For i As Integer = 0 To Tables.LengthUnits.Length - 1
                    If Tables.LengthUnits(i).Symbol = unitSymbol Then
                        factor = Tables.LengthUnits(i).Factor
                        ' Exit For keeps the first match, so when two entries share a symbol the
                        ' earlier one wins. Entry 0 has an empty symbol, so an empty unitSymbol
                        ' resolves to factor 1.0 before any named entry is checked.
                        Exit For
                    End If
                Next
            ' AccelerationUnits is read by this kind alone.
            Case ModelAndAnalysis.QuantityKind.Acceleration
                For i As Integer = 0 To Tables.AccelerationUnits.Length - 1
                    If Tables.AccelerationUnits(i).Symbol = unitSymbol Then
                        factor = Tables.AccelerationUnits(i).Factor
                        Exit For
                    End If
                Next
            ' ElasticModulus has no table of its own and looks up StressUnits, so a symbol valid
            ' for Stress is valid here with the same factor.
            Case ModelAndAnalysis.QuantityKind.ElasticModulus
                For i As Integer = 0 To Tables.StressUnits.Length - 1
                    If Tables.StressUnits(i).Symbol = unitSymbol Then
                        factor = Tables.StressUnits(i).Factor
                        Exit For
                    End If
                Next
            ' DensityUnits has no other kind mapped to it.
            Case ModelAndAnalysis.QuantityKind.Density
                For i As Integer = 0 To Tables.DensityUnits.Length - 1
                    If Tables.DensityUnits(i).Symbol = unitSymbol Then
                        factor = Tables.DensityUnits(i).Factor
                        Exit For
                    End If
                Next
            ' Same scan as the ElasticModulus branch, so the two kinds give identical factors for
            ' identical symbols.
            Case ModelAndAnalysis.QuantityKind.Stress
                For i As Integer = 0 To Tables.StressUnits.Length - 1
                    If Tables.StressUnits(i).Symbol = unitSymbol Then
                        factor = Tables.StressUnits(i).Factor
                        Exit For
                    End If
                Next
            ' Area reads AreaUnits only.
            Case ModelAndAnalysis.QuantityKind.Area
                For i As Integer = 0 To Tables.AreaUnits.Length - 1
                    If Tables.AreaUnits(i).Symbol = unitSymbol Then
                        factor = Tables.AreaUnits(i).Factor
                        Exit For
                    End If
                Next
            ' MomentOfInertia reads its own table only.
            Case ModelAndAnalysis.QuantityKind.MomentOfInertia
                For i As Integer = 0 To Tables.MomentOfInertiaUnits.Length - 1
                    If Tables.MomentOfInertiaUnits(i).Symbol = unitSymbol Then
                        factor = Tables.MomentOfInertiaUnits(i).Factor
                        Exit For
                    End If
                Next
            ' SectionDims reuses LengthUnits, so section dimensions accept exactly the length
            ' symbols with the same factors.
            Case ModelAndAnalysis.QuantityKind.SectionDims
                For i As Integer = 0 To Tables.LengthUnits.Length - 1
                    If Tables.LengthUnits(i).Symbol = unitSymbol Then
                        factor = Tables.LengthUnits(i).Factor
                        Exit For
                    End If
                Next
            ' Stiffness shares this table with DistributedLoad below.
            Case ModelAndAnalysis.QuantityKind.Stiffness
                For i As Integer = 0 To Tables.StiffnessUnits.Length - 1
                    If Tables.StiffnessUnits(i).Symbol = unitSymbol Then
                        factor = Tables.StiffnessUnits(i).Factor
                        Exit For
                    End If
                Next
            ' ForceUnits is read by this kind alone.
            Case ModelAndAnalysis.QuantityKind.Force
                For i As Integer = 0 To Tables.ForceUnits.Length - 1
                    If Tables.ForceUnits(i).Symbol = unitSymbol Then
                        factor = Tables.ForceUnits(i).Factor
                        Exit For
                    End If
                Next
            ' DistributedLoad reads StiffnessUnits rather than a table of its own, matching the
            ' grouping used in HasUnit.
            Case ModelAndAnalysis.QuantityKind.DistributedLoad
                For i As Integer = 0 To Tables.StiffnessUnits.Length - 1
                    If Tables.StiffnessUnits(i).Symbol = unitSymbol Then
                        factor = Tables.StiffnessUnits(i).Factor
                        Exit For
                    End If
                Next
            ' AngleUnits holds just four entries, so this scan ends quickly.
            Case ModelAndAnalysis.QuantityKind.Angle
                For i As Integer = 0 To Tables.AngleUnits.Length - 1
                    If Tables.AngleUnits(i).Symbol = unitSymbol Then
                        factor = Tables.AngleUnits(i).Factor
                        Exit For
                    End If
                Next
            ' Length1 is the third kind that reads LengthUnits; Displacement below is the fourth.
            Case ModelAndAnalysis.QuantityKind.Length1
                For i As Integer = 0 To Tables.LengthUnits.Length - 1
                    If Tables.LengthUnits(i).Symbol = unitSymbol Then
                        factor = Tables.LengthUnits(i).Factor
                        Exit For
                    End If
                Next
            Case ModelAndAnalysis.QuantityKind.Volume
                For i As Integer = 0 To Tables.VolumeUnits.Length - 1
                    If Tables.VolumeUnits(i).Symbol = unitSymbol Then
                        factor = Tables.VolumeUnits(i).Factor
                        Exit For
                    End If
                Next
            Case ModelAndAnalysis.QuantityKind.Mass
                For i As Integer = 0 To Tables.MassUnits.Length - 1
                    If Tables.MassUnits(i).Symbol = unitSymbol Then
                        factor = Tables.MassUnits(i).Factor
                        Exit For
                    End If
                Next
            ' Moment reads MomentUnits. Some of its symbols also exist in EnergyUnits with equal
            ' factors, so such a symbol is accepted by both kinds.
            Case ModelAndAnalysis.QuantityKind.Moment
                For i As Integer = 0 To Tables.MomentUnits.Length - 1
                    If Tables.MomentUnits(i).Symbol = unitSymbol Then
                        factor = Tables.MomentUnits(i).Factor
                        Exit For
                    End If
                Next
            Case ModelAndAnalysis.QuantityKind.Displacement
                For i As Integer = 0 To Tables.LengthUnits.Length - 1
                    If Tables.LengthUnits(i).Symbol = unitSymbol Then
                        factor = Tables.LengthUnits(i).Factor
                        Exit For
                    End If
                Next
            ' Energy has its own table, though LoadUnitTables fills part of it with the same
            ' symbol ids and factors as MomentUnits.
            Case ModelAndAnalysis.QuantityKind.Energy
                For i As Integer = 0 To Tables.EnergyUnits.Length - 1
                    If Tables.EnergyUnits(i).Symbol = unitSymbol Then
                        factor = Tables.EnergyUnits(i).Factor
                        Exit For
                    End If
                Next
            ' Strain reads StrainUnits. Utilization below reads a separate table that repeats two
            ' of its symbol ids.
            Case ModelAndAnalysis.QuantityKind.Strain
                For i As Integer = 0 To Tables.StrainUnits.Length - 1
                    If Tables.StrainUnits(i).Symbol = unitSymbol Then
                        factor = Tables.StrainUnits(i).Factor
                        Exit For
                    End If
                Next
            ' The Utilization table holds only three entries, counting the empty one.
            Case ModelAndAnalysis.QuantityKind.Utilization
                For i As Integer = 0 To Tables.UtilizationUnits.Length - 1
                    If Tables.UtilizationUnits(i).Symbol = unitSymbol Then
                        factor = Tables.UtilizationUnits(i).Factor
                        Exit For
                    End If
                Next
            ' Any kind not listed above lands here and factor stays 0.
            Case Else
        End Select

        ' Every factor loaded by LoadUnitTables is nonzero, so a returned 0 means no entry matched
        ' or the kind was unlisted.
        Return factor

    End Function

    ''' <summary>
    ''' Appends a fixed suffix to the value; the suffix comes from TextDecoder.DecodeString with a
    ''' constant id. Because value is Object, both the comparison and the + are resolved through
    ''' late binding at run time.
    ''' </summary>
    Public Function ToUnitText(ByVal value As Object) As String
        ' An empty value returns empty instead of a bare suffix.
        If value = String.Empty Then
            Return String.Empty
        End If
        ' Concatenates value with the decoded text. ToUnitLabel below differs only in the id
        ' passed to DecodeString.
        Return value + TextDecoder.DecodeString(-1800164555)
    End Function

    ''' <summary>
    ''' Same shape as ToUnitText, but with a different decoded suffix.
    ''' </summary>
    Public Function ToUnitLabel(ByVal value As Object) As String
        If value = String.Empty Then
            Return String.Empty
        End If
        ' The suffix is decoded again on every call.
        Return value + TextDecoder.DecodeString(-1800164531)
    End Function

    ''' <summary>
    ''' Rebuilds every table in Tables from constants. Each table follows the same pattern: allocate
    ''' 101 slots, fill entries in order with index advanced before each write, then trim with ReDim
    ''' Preserve so Length equals the number of filled entries. Entry 0 of every table is the empty
    ''' symbol with factor 1.0.
    ''' </summary>
    Public Sub LoadUnitTables()
        ' index starts at -1 so that the increment before each write places the first entry at 0.
        ' After each trim it is reset to -1 for the next table.
        Dim index As Long = -1
        ' The 101 slots (0 to 100) are the capacity of one table; writing more than 101 entries
        ' would make the next write throw IndexOutOfRangeException.
        Tables.LengthUnits = New UnitEntry(100) {}
        index += 1
        ' Entry 0, with an empty symbol and factor 1, makes an unset or empty unit string convert
        ' as the reference unit instead of producing factor 0.
        Tables.LengthUnits(index).Symbol = String.Empty
        Tables.LengthUnits(index).Factor = 1.0
        index += 1
        ' Every named symbol from here on comes from TextDecoder.DecodeString with a constant id.
        ' Lookups compare the decoded text, not the id.
        Tables.LengthUnits(index).Symbol = TextDecoder.DecodeString(-1800226814)
        ' Factor 1.0 marks the reference unit of the length table. Every other factor in it is the
        ' count of that unit per one reference unit.
        Tables.LengthUnits(index).Factor = 1.0
        index += 1
        Tables.LengthUnits(index).Symbol = TextDecoder.DecodeString(-1800164540)
        ' Example: ConvertBetweenUnits from the reference entry to this one turns 2.5 into 2.5 *
        ' 100 / 1 = 250, and the reverse gives 250 * 1 / 100 = 2.5.
        Tables.LengthUnits(index).Factor = 100.0
        index += 1
        Tables.LengthUnits(index).Symbol = TextDecoder.DecodeString(-1800170051)
        Tables.LengthUnits(index).Factor = 1000.0
        index += 1
        Tables.LengthUnits(index).Symbol = TextDecoder.DecodeString(-1800164525)
        Tables.LengthUnits(index).Factor = 10.0
        index += 1
        Tables.LengthUnits(index).Symbol = TextDecoder.DecodeString(-1800170198)
        Tables.LengthUnits(index).Factor = 39.37007874015748
        index += 1
        Tables.LengthUnits(index).Symbol = TextDecoder.DecodeString(-1800170026)
        Tables.LengthUnits(index).Factor = 3.2808398950131235
        index += 1
        Tables.LengthUnits(index).Symbol = TextDecoder.DecodeString(-1800164502)
        Tables.LengthUnits(index).Factor = 1.0936132983377078
        ' ReDim Preserve to index (7 here) keeps entries 0 to 7 and drops the 93 unused slots.
        ' Loops over Length therefore never reach default entries with a Nothing symbol and factor
        ' 0.
        ReDim Preserve Tables.LengthUnits(index)
        ' Reset before the next table. Without it the next table would start writing at index 8,
        ' and its slots 0 to 7 would hold default entries.
        index = -1
        ' The acceleration table follows the same allocate, fill and trim pattern.
        Tables.AccelerationUnits = New UnitEntry(100) {}
        index += 1
        Tables.AccelerationUnits(index).Symbol = String.Empty
        Tables.AccelerationUnits(index).Factor = 1.0
        index += 1
        Tables.AccelerationUnits(index).Symbol = TextDecoder.DecodeString(-1800236704)
        Tables.AccelerationUnits(index).Factor = 1.0
        index += 1
        Tables.AccelerationUnits(index).Symbol = TextDecoder.DecodeString(-1800164511)
        Tables.AccelerationUnits(index).Factor = 100.0
        index += 1
        Tables.AccelerationUnits(index).Symbol = TextDecoder.DecodeString(-1800164483)
        Tables.AccelerationUnits(index).Factor = 1000.0
        index += 1
        Tables.AccelerationUnits(index).Symbol = TextDecoder.DecodeString(-1800164727)
        Tables.AccelerationUnits(index).Factor = 39.37007874015748
        index += 1
        Tables.AccelerationUnits(index).Symbol = TextDecoder.DecodeString(-1800170003)
        Tables.AccelerationUnits(index).Factor = 3.2808398950131235
        index += 1
        Tables.AccelerationUnits(index).Symbol = TextDecoder.DecodeString(-1800165344)
        Tables.AccelerationUnits(index).Factor = 0.10197162129779283
        ReDim Preserve Tables.AccelerationUnits(index)
        index = -1
        ' The stress table is shared by Stress and ElasticModulus lookups. Factors repeat under
        ' different symbols (0.000001 at two entries, 0.000000001 at two), so a factor does not
        ' identify a unit; only the symbol does.
        Tables.StressUnits = New UnitEntry(100) {}
        index += 1
        Tables.StressUnits(index).Symbol = String.Empty
        Tables.StressUnits(index).Factor = 1.0
        index += 1
        Tables.StressUnits(index).Symbol = TextDecoder.DecodeString(-1800170902)
        Tables.StressUnits(index).Factor = 1.0
        index += 1
        Tables.StressUnits(index).Symbol = TextDecoder.DecodeString(-1800164731)
        Tables.StressUnits(index).Factor = 0.0001
        index += 1
        Tables.StressUnits(index).Symbol = TextDecoder.DecodeString(-1800164719)
        Tables.StressUnits(index).Factor = 0.000001
        index += 1
        Tables.StressUnits(index).Symbol = TextDecoder.DecodeString(-1800164691)
        Tables.StressUnits(index).Factor = 0.001
        index += 1
        Tables.StressUnits(index).Symbol = TextDecoder.DecodeString(-1800164677)
        Tables.StressUnits(index).Factor = 1.0000000000000001E-07
        index += 1
        Tables.StressUnits(index).Symbol = TextDecoder.DecodeString(-1800164682)
        Tables.StressUnits(index).Factor = 0.000000001
        index += 1
        Tables.StressUnits(index).Symbol = TextDecoder.DecodeString(-1800260633)
        Tables.StressUnits(index).Factor = 0.000001
        index += 1
        Tables.StressUnits(index).Symbol = TextDecoder.DecodeString(-1800261163)
        Tables.StressUnits(index).Factor = 0.000000001
        index += 1
        Tables.StressUnits(index).Symbol = TextDecoder.DecodeString(-1800164671)
        Tables.StressUnits(index).Factor = 0.00001
        index += 1
        Tables.StressUnits(index).Symbol = TextDecoder.DecodeString(-1800164641)
        Tables.StressUnits(index).Factor = 0.0001450377377302092
        index += 1
        Tables.StressUnits(index).Symbol = TextDecoder.DecodeString(-1800164651)
        Tables.StressUnits(index).Factor = 1.450377377302092E-10
        index += 1
        Tables.StressUnits(index).Symbol = TextDecoder.DecodeString(-1800164638)
        Tables.StressUnits(index).Factor = 0.020885434233150126
        index += 1
        Tables.StressUnits(index).Symbol = TextDecoder.DecodeString(-1800164616)
        Tables.StressUnits(index).Factor = 2.0885434233150124E-08
        index += 1
        Tables.StressUnits(index).Symbol = TextDecoder.DecodeString(-1800169991)
        Tables.StressUnits(index).Factor = 1.4503773773020921E-07
        index += 1
        Tables.StressUnits(index).Symbol = TextDecoder.DecodeString(-1800164619)
        Tables.StressUnits(index).Factor = 2.0885434233150126E-05
        ' Trimmed at index 15, leaving 16 entries.
        ReDim Preserve Tables.StressUnits(index)
        index = -1
        ' Density table; two of its entries share factor 0.001.
        Tables.DensityUnits = New UnitEntry(100) {}
        index += 1
        Tables.DensityUnits(index).Symbol = String.Empty
        Tables.DensityUnits(index).Factor = 1.0
        index += 1
        Tables.DensityUnits(index).Symbol = TextDecoder.DecodeString(-1800261176)
        Tables.DensityUnits(index).Factor = 1.0
        index += 1
        Tables.DensityUnits(index).Symbol = TextDecoder.DecodeString(-1800164861)
        Tables.DensityUnits(index).Factor = 0.000001
        index += 1
        Tables.DensityUnits(index).Symbol = TextDecoder.DecodeString(-1800164834)
        Tables.DensityUnits(index).Factor = 0.000000001
        index += 1
        Tables.DensityUnits(index).Symbol = TextDecoder.DecodeString(-1800164823)
        Tables.DensityUnits(index).Factor = 0.001
        index += 1
        Tables.DensityUnits(index).Symbol = TextDecoder.DecodeString(-1800164826)
        Tables.DensityUnits(index).Factor = 0.001
        index += 1
        Tables.DensityUnits(index).Symbol = TextDecoder.DecodeString(-1800164814)
        Tables.DensityUnits(index).Factor = 1.0000000000000002E-06
        index += 1
        Tables.DensityUnits(index).Symbol = TextDecoder.DecodeString(-1800164786)
        Tables.DensityUnits(index).Factor = 1.1228705624882612E-06
        index += 1
        Tables.DensityUnits(index).Symbol = TextDecoder.DecodeString(-1800164769)
        Tables.DensityUnits(index).Factor = 0.0019403203319797147
        index += 1
        Tables.DensityUnits(index).Symbol = TextDecoder.DecodeString(-1800164760)
        Tables.DensityUnits(index).Factor = 9.357254687402177E-08
        index += 1
        Tables.DensityUnits(index).Symbol = TextDecoder.DecodeString(-1800164743)
        Tables.DensityUnits(index).Factor = 0.00016169336099830956
        index += 1
        Tables.DensityUnits(index).Symbol = TextDecoder.DecodeString(-1800163958)
        Tables.DensityUnits(index).Factor = 3.612729200008368E-05
        index += 1
        Tables.DensityUnits(index).Symbol = TextDecoder.DecodeString(-1800169993)
        Tables.DensityUnits(index).Factor = 0.06242796057614459
        ' Trimmed at index 12, leaving 13 entries.
        ReDim Preserve Tables.DensityUnits(index)
        index = -1
        ' Area table, read only for the Area kind.
        Tables.AreaUnits = New UnitEntry(100) {}
        index += 1
        Tables.AreaUnits(index).Symbol = String.Empty
        Tables.AreaUnits(index).Factor = 1.0
        index += 1
        Tables.AreaUnits(index).Symbol = TextDecoder.DecodeString(-1800170911)
        Tables.AreaUnits(index).Factor = 1.0
        index += 1
        Tables.AreaUnits(index).Symbol = TextDecoder.DecodeString(-1800241905)
        Tables.AreaUnits(index).Factor = 10000.0
        index += 1
        Tables.AreaUnits(index).Symbol = TextDecoder.DecodeString(-1800163964)
        Tables.AreaUnits(index).Factor = 1000000.0
        index += 1
        Tables.AreaUnits(index).Symbol = TextDecoder.DecodeString(-1800163950)
        Tables.AreaUnits(index).Factor = 100.0
        index += 1
        Tables.AreaUnits(index).Symbol = TextDecoder.DecodeString(-1800170239)
        Tables.AreaUnits(index).Factor = 1550.0031000062002
        index += 1
        Tables.AreaUnits(index).Symbol = TextDecoder.DecodeString(-1800163928)
        Tables.AreaUnits(index).Factor = 10.763910416709724
        index += 1
        Tables.AreaUnits(index).Symbol = TextDecoder.DecodeString(-1800163930)
        Tables.AreaUnits(index).Factor = 1.1959900463010804
        ' Trimmed at index 7, leaving 8 entries.
        ReDim Preserve Tables.AreaUnits(index)
        index = -1
        ' Moment of inertia table, read only for the MomentOfInertia kind.
        Tables.MomentOfInertiaUnits = New UnitEntry(100) {}
        index += 1
        Tables.MomentOfInertiaUnits(index).Symbol = String.Empty
        Tables.MomentOfInertiaUnits(index).Factor = 1.0
        index += 1
        Tables.MomentOfInertiaUnits(index).Symbol = TextDecoder.DecodeString(-1800170888)
        Tables.MomentOfInertiaUnits(index).Factor = 1.0
        index += 1
        Tables.MomentOfInertiaUnits(index).Symbol = TextDecoder.DecodeString(-1800241898)
        Tables.MomentOfInertiaUnits(index).Factor = 100000000.0
        index += 1
        Tables.MomentOfInertiaUnits(index).Symbol = TextDecoder.DecodeString(-1800163908)
        Tables.MomentOfInertiaUnits(index).Factor = 1000000000000.0
        index += 1
        Tables.MomentOfInertiaUnits(index).Symbol = TextDecoder.DecodeString(-1800163889)
        Tables.MomentOfInertiaUnits(index).Factor = 10000.0
        index += 1
        Tables.MomentOfInertiaUnits(index).Symbol = TextDecoder.DecodeString(-1800170209)
        Tables.MomentOfInertiaUnits(index).Factor = 2402509.6100288304
        index += 1
        Tables.MomentOfInertiaUnits(index).Symbol = TextDecoder.DecodeString(-1800163878)
        Tables.MomentOfInertiaUnits(index).Factor = 115.86176745895209
        index += 1
        Tables.MomentOfInertiaUnits(index).Symbol = TextDecoder.DecodeString(-1800163883)
        Tables.MomentOfInertiaUnits(index).Factor = 1.4303921908512602
        ReDim Preserve Tables.MomentOfInertiaUnits(index)
        index = -1
        ' Stiffness table, also used for DistributedLoad lookups and conversions.
        Tables.StiffnessUnits = New UnitEntry(100) {}
        index += 1
        Tables.StiffnessUnits(index).Symbol = String.Empty
        Tables.StiffnessUnits(index).Factor = 1.0
        index += 1
        Tables.StiffnessUnits(index).Symbol = TextDecoder.DecodeString(-1800170891)
        Tables.StiffnessUnits(index).Factor = 1.0
        index += 1
        Tables.StiffnessUnits(index).Symbol = TextDecoder.DecodeString(-1800163872)
        Tables.StiffnessUnits(index).Factor = 0.01
        index += 1
        Tables.StiffnessUnits(index).Symbol = TextDecoder.DecodeString(-1800163843)
        Tables.StiffnessUnits(index).Factor = 0.001
        index += 1
        ' Same factor as the previous entry (0.001) under a different symbol id.
        Tables.StiffnessUnits(index).Symbol = TextDecoder.DecodeString(-1800230248)
        Tables.StiffnessUnits(index).Factor = 0.001
        index += 1
        Tables.StiffnessUnits(index).Symbol = TextDecoder.DecodeString(-1800164086)
        Tables.StiffnessUnits(index).Factor = 0.00001
        index += 1
        Tables.StiffnessUnits(index).Symbol = TextDecoder.DecodeString(-1800164090)
        Tables.StiffnessUnits(index).Factor = 0.000001
        index += 1
        Tables.StiffnessUnits(index).Symbol = TextDecoder.DecodeString(-1800164078)
        Tables.StiffnessUnits(index).Factor = 0.000001
        index += 1
        Tables.StiffnessUnits(index).Symbol = TextDecoder.DecodeString(-1800164049)
        Tables.StiffnessUnits(index).Factor = 0.10197162129779283
        index += 1
        Tables.StiffnessUnits(index).Symbol = TextDecoder.DecodeString(-1800164037)
        Tables.StiffnessUnits(index).Factor = 0.0010197162129779282
        index += 1
        Tables.StiffnessUnits(index).Symbol = TextDecoder.DecodeString(-1800164042)
        Tables.StiffnessUnits(index).Factor = 0.00010197162129779283
        index += 1
        Tables.StiffnessUnits(index).Symbol = TextDecoder.DecodeString(-1800164031)
        Tables.StiffnessUnits(index).Factor = 0.005710147154732646
        index += 1
        Tables.StiffnessUnits(index).Symbol = TextDecoder.DecodeString(-1800164004)
        Tables.StiffnessUnits(index).Factor = 0.06852176585679175
        index += 1
        Tables.StiffnessUnits(index).Symbol = TextDecoder.DecodeString(-1800163985)
        Tables.StiffnessUnits(index).Factor = 5.710147154732646E-06
        index += 1
        Tables.StiffnessUnits(index).Symbol = TextDecoder.DecodeString(-1800170207)
        Tables.StiffnessUnits(index).Factor = 6.852176585679175E-05
        ' Trimmed at index 14, leaving 15 entries.
        ReDim Preserve Tables.StiffnessUnits(index)
        index = -1
        ' Force table, read only for the Force kind.
        Tables.ForceUnits = New UnitEntry(100) {}
        index += 1
        Tables.ForceUnits(index).Symbol = String.Empty
        Tables.ForceUnits(index).Factor = 1.0
        index += 1
        Tables.ForceUnits(index).Symbol = TextDecoder.DecodeString(-1800251990)
        Tables.ForceUnits(index).Factor = 1.0
        index += 1
        Tables.ForceUnits(index).Symbol = TextDecoder.DecodeString(-1800254046)
        Tables.ForceUnits(index).Factor = 0.001
        index += 1
        Tables.ForceUnits(index).Symbol = TextDecoder.DecodeString(-1800163974)
        Tables.ForceUnits(index).Factor = 0.000001
        index += 1
        Tables.ForceUnits(index).Symbol = TextDecoder.DecodeString(-1800170180)
        Tables.ForceUnits(index).Factor = 0.00022480894309971047
        index += 1
        Tables.ForceUnits(index).Symbol = TextDecoder.DecodeString(-1800163983)
        Tables.ForceUnits(index).Factor = 0.22480894309971047
        index += 1
        Tables.ForceUnits(index).Symbol = TextDecoder.DecodeString(-1800164209)
        Tables.ForceUnits(index).Factor = 0.10197162129779283
        index += 1
        Tables.ForceUnits(index).Symbol = TextDecoder.DecodeString(-1800164219)
        Tables.ForceUnits(index).Factor = 0.00010197162129779284
        ReDim Preserve Tables.ForceUnits(index)
        index = -1
        ' The angle table holds four entries including the empty one.
        Tables.AngleUnits = New UnitEntry(100) {}
        index += 1
        Tables.AngleUnits(index).Symbol = String.Empty
        Tables.AngleUnits(index).Factor = 1.0
        index += 1
        Tables.AngleUnits(index).Symbol = TextDecoder.DecodeString(-1800170109)
        Tables.AngleUnits(index).Factor = 1.0
        index += 1
        Tables.AngleUnits(index).Symbol = TextDecoder.DecodeString(-1800170060)
        Tables.AngleUnits(index).Factor = 57.29577951308232
        index += 1
        Tables.AngleUnits(index).Symbol = TextDecoder.DecodeString(-1800164196)
        Tables.AngleUnits(index).Factor = 63.66197723675813
        ReDim Preserve Tables.AngleUnits(index)
        index = -1
        ' Volume table, read only for the Volume kind.
        Tables.VolumeUnits = New UnitEntry(100) {}
        index += 1
        Tables.VolumeUnits(index).Symbol = String.Empty
        Tables.VolumeUnits(index).Factor = 1.0
        index += 1
        Tables.VolumeUnits(index).Symbol = TextDecoder.DecodeString(-1800170087)
        Tables.VolumeUnits(index).Factor = 1.0
        index += 1
        Tables.VolumeUnits(index).Symbol = TextDecoder.DecodeString(-1800164183)
        Tables.VolumeUnits(index).Factor = 1000000.0
        index += 1
        Tables.VolumeUnits(index).Symbol = TextDecoder.DecodeString(-1800164185)
        Tables.VolumeUnits(index).Factor = 1000000000.0
        index += 1
        Tables.VolumeUnits(index).Symbol = TextDecoder.DecodeString(-1800164163)
        Tables.VolumeUnits(index).Factor = 1000.0
        index += 1
        Tables.VolumeUnits(index).Symbol = TextDecoder.DecodeString(-1800164149)
        Tables.VolumeUnits(index).Factor = 61023.74409473229
        index += 1
        Tables.VolumeUnits(index).Symbol = TextDecoder.DecodeString(-1800170166)
        Tables.VolumeUnits(index).Factor = 35.31466672148859
        index += 1
        Tables.VolumeUnits(index).Symbol = TextDecoder.DecodeString(-1800164159)
        Tables.VolumeUnits(index).Factor = 1.3079506193143924
        ReDim Preserve Tables.VolumeUnits(index)
        index = -1
        ' Mass table, read only for the Mass kind.
        Tables.MassUnits = New UnitEntry(100) {}
        index += 1
        Tables.MassUnits(index).Symbol = String.Empty
        Tables.MassUnits(index).Factor = 1.0
        index += 1
        Tables.MassUnits(index).Symbol = TextDecoder.DecodeString(-1800170096)
        Tables.MassUnits(index).Factor = 1.0
        index += 1
        Tables.MassUnits(index).Symbol = TextDecoder.DecodeString(-1800164129)
        Tables.MassUnits(index).Factor = 1000.0
        index += 1
        Tables.MassUnits(index).Symbol = TextDecoder.DecodeString(-1800164137)
        Tables.MassUnits(index).Factor = 0.001
        index += 1
        Tables.MassUnits(index).Symbol = TextDecoder.DecodeString(-1800170176)
        Tables.MassUnits(index).Factor = 2.2046226218487757
        index += 1
        Tables.MassUnits(index).Symbol = TextDecoder.DecodeString(-1800164115)
        Tables.MassUnits(index).Factor = 0.06852176585679175
        index += 1
        Tables.MassUnits(index).Symbol = TextDecoder.DecodeString(-1800164102)
        Tables.MassUnits(index).Factor = 0.005710147154732646
        ReDim Preserve Tables.MassUnits(index)
        index = -1
        ' Moment table; several of its symbol ids and factors are repeated in EnergyUnits below.
        Tables.MomentUnits = New UnitEntry(100) {}
        index += 1
        Tables.MomentUnits(index).Symbol = String.Empty
        Tables.MomentUnits(index).Factor = 1.0
        index += 1
        Tables.MomentUnits(index).Symbol = TextDecoder.DecodeString(-1800170065)
        Tables.MomentUnits(index).Factor = 1.0
        index += 1
        ' This DecodeString id is reused by EnergyUnits with the same factor 100, so the symbol
        ' converts identically under both kinds.
        Tables.MomentUnits(index).Symbol = TextDecoder.DecodeString(-1800164105)
        Tables.MomentUnits(index).Factor = 100.0
        index += 1
        Tables.MomentUnits(index).Symbol = TextDecoder.DecodeString(-1800164340)
        Tables.MomentUnits(index).Factor = 1000.0
        index += 1
        Tables.MomentUnits(index).Symbol = TextDecoder.DecodeString(-1800170046)
        Tables.MomentUnits(index).Factor = 0.001
        index += 1
        Tables.MomentUnits(index).Symbol = TextDecoder.DecodeString(-1800164327)
        Tables.MomentUnits(index).Factor = 0.1
        index += 1
        Tables.MomentUnits(index).Symbol = TextDecoder.DecodeString(-1800164331)
        ' This is the second entry in this table with factor 1.0, so two named symbols here
        ' convert identically to the reference unit.
        Tables.MomentUnits(index).Factor = 1.0
        index += 1
        Tables.MomentUnits(index).Symbol = TextDecoder.DecodeString(-1800164319)
        Tables.MomentUnits(index).Factor = 0.10197162129779283
        index += 1
        Tables.MomentUnits(index).Symbol = TextDecoder.DecodeString(-1800164291)
        Tables.MomentUnits(index).Factor = 10.197162129779283
        index += 1
        Tables.MomentUnits(index).Symbol = TextDecoder.DecodeString(-1800164280)
        Tables.MomentUnits(index).Factor = 101.97162129779284
        index += 1
        Tables.MomentUnits(index).Symbol = TextDecoder.DecodeString(-1800164261)
        Tables.MomentUnits(index).Factor = 8.850745791327185
        index += 1
        Tables.MomentUnits(index).Symbol = TextDecoder.DecodeString(-1800170135)
        Tables.MomentUnits(index).Factor = 0.7375621492772654
        index += 1
        Tables.MomentUnits(index).Symbol = TextDecoder.DecodeString(-1800164266)
        Tables.MomentUnits(index).Factor = 0.008850745791327184
        index += 1
        Tables.MomentUnits(index).Symbol = TextDecoder.DecodeString(-1800170146)
        Tables.MomentUnits(index).Factor = 0.0007375621492772653
        ' Trimmed at index 13, leaving 14 entries.
        ReDim Preserve Tables.MomentUnits(index)
        index = -1
        ' Energy table. Its last four entries repeat the last four of MomentUnits, symbol ids and
        ' factors alike.
        Tables.EnergyUnits = New UnitEntry(100) {}
        index += 1
        Tables.EnergyUnits(index).Symbol = String.Empty
        Tables.EnergyUnits(index).Factor = 1.0
        index += 1
        Tables.EnergyUnits(index).Symbol = TextDecoder.DecodeString(-1800170075)
        Tables.EnergyUnits(index).Factor = 1.0
        index += 1
        Tables.EnergyUnits(index).Symbol = TextDecoder.DecodeString(-1800164255)
        Tables.EnergyUnits(index).Factor = 0.001
        index += 1
        Tables.EnergyUnits(index).Symbol = TextDecoder.DecodeString(-1800164105)
        Tables.EnergyUnits(index).Factor = 100.0
        index += 1
        Tables.EnergyUnits(index).Symbol = TextDecoder.DecodeString(-1800164232)
        Tables.EnergyUnits(index).Factor = 1000.0
        index += 1
        Tables.EnergyUnits(index).Symbol = TextDecoder.DecodeString(-1800164261)
        Tables.EnergyUnits(index).Factor = 8.850745791327185
        index += 1
        Tables.EnergyUnits(index).Symbol = TextDecoder.DecodeString(-1800170135)
        Tables.EnergyUnits(index).Factor = 0.7375621492772654
        index += 1
        Tables.EnergyUnits(index).Symbol = TextDecoder.DecodeString(-1800164266)
        Tables.EnergyUnits(index).Factor = 0.008850745791327184
        index += 1
        Tables.EnergyUnits(index).Symbol = TextDecoder.DecodeString(-1800170146)
        Tables.EnergyUnits(index).Factor = 0.0007375621492772653
        ReDim Preserve Tables.EnergyUnits(index)
        index = -1
        ' In the strain table the empty entry is the only one with factor 1.0, so the reference
        ' unit here is reached only through an empty symbol.
        Tables.StrainUnits = New UnitEntry(100) {}
        index += 1
        Tables.StrainUnits(index).Symbol = String.Empty
        Tables.StrainUnits(index).Factor = 1.0
        index += 1
        Tables.StrainUnits(index).Symbol = TextDecoder.DecodeString(-1800167732)
        Tables.StrainUnits(index).Factor = 100.0
        index += 1
        Tables.StrainUnits(index).Symbol = TextDecoder.DecodeString(-1800170017)
        Tables.StrainUnits(index).Factor = 1000.0
        index += 1
        ' Same factor 1000 as the previous entry, under another symbol id.
        Tables.StrainUnits(index).Symbol = TextDecoder.DecodeString(-1800164233)
        Tables.StrainUnits(index).Factor = 1000.0
        index += 1
        Tables.StrainUnits(index).Symbol = TextDecoder.DecodeString(-1800163444)
        Tables.StrainUnits(index).Factor = 1000000.0
        ' Trimmed at index 4, leaving 5 entries.
        ReDim Preserve Tables.StrainUnits(index)
        index = -1
        ' The utilization table reuses the first two named Strain symbol ids with the same
        ' factors, 100 and 1000.
        Tables.UtilizationUnits = New UnitEntry(100) {}
        index += 1
        Tables.UtilizationUnits(index).Symbol = String.Empty
        Tables.UtilizationUnits(index).Factor = 1.0
        index += 1
        Tables.UtilizationUnits(index).Symbol = TextDecoder.DecodeString(-1800167732)
        Tables.UtilizationUnits(index).Factor = 100.0
        index += 1
        Tables.UtilizationUnits(index).Symbol = TextDecoder.DecodeString(-1800170017)
        Tables.UtilizationUnits(index).Factor = 1000.0
        ' Last table. After this Tables is complete and lookups may run.
        ReDim Preserve Tables.UtilizationUnits(index)
    End Sub

    ''' <summary>
    ''' Returns True when unitSymbol appears in the table for kind, using the same kind-to-table
    ''' grouping as GetUnitFactor. For every listed kind an empty symbol is found, because entry 0
    ''' of each table is empty; unlisted kinds give False. Like the other lookups, it needs
    ''' LoadUnitTables to have run.
    ''' </summary>
    Public Function HasUnit(ByVal unitSymbol As String, ByVal kind As ModelAndAnalysis.QuantityKind) As Boolean
        ' check to see if the string is a valid units
        Dim found As Boolean = False
        Select Case kind
            ' These four kinds share the length table, matching GetUnitFactor.
            Case ModelAndAnalysis.QuantityKind.Coordinates, ModelAndAnalysis.QuantityKind.SectionDims, ModelAndAnalysis.QuantityKind.Length1, ModelAndAnalysis.QuantityKind.Displacement
                ' The loop counts from 1 to Length and reads i - 1, so it visits indices 0 to
                ' Length - 1, the same range as the 0-based loops in GetUnitFactor.
                For i As Integer = 1 To Tables.LengthUnits.Length
                    ' found is only ever set to True, so a later non-matching entry cannot clear
                    ' an earlier match. The scan does not stop early, but the result is the same.
                    If Tables.LengthUnits(i - 1).Symbol = unitSymbol Then found = True
                Next
            Case ModelAndAnalysis.QuantityKind.Acceleration
                For i As Integer = 1 To Tables.AccelerationUnits.Length
                    If Tables.AccelerationUnits(i - 1).Symbol = unitSymbol Then found = True
                Next
            ' Stress and ElasticModulus share StressUnits here, just as in GetUnitFactor.
            Case ModelAndAnalysis.QuantityKind.ElasticModulus, ModelAndAnalysis.QuantityKind.Stress
                For i As Integer = 1 To Tables.StressUnits.Length
                    If Tables.StressUnits(i - 1).Symbol = unitSymbol Then found = True
                Next
            Case ModelAndAnalysis.QuantityKind.Density
                For i As Integer = 1 To Tables.DensityUnits.Length
                    If Tables.DensityUnits(i - 1).Symbol = unitSymbol Then found = True
                Next
            Case ModelAndAnalysis.QuantityKind.Area
                For i As Integer = 1 To Tables.AreaUnits.Length
                    If Tables.AreaUnits(i - 1).Symbol = unitSymbol Then found = True
                Next
            Case ModelAndAnalysis.QuantityKind.MomentOfInertia
                For i As Integer = 1 To Tables.MomentOfInertiaUnits.Length
                    If Tables.MomentOfInertiaUnits(i - 1).Symbol = unitSymbol Then found = True
                Next
            ' Stiffness and DistributedLoad share StiffnessUnits, just as in GetUnitFactor.
            Case ModelAndAnalysis.QuantityKind.Stiffness, ModelAndAnalysis.QuantityKind.DistributedLoad
                For i As Integer = 1 To Tables.StiffnessUnits.Length
                    If Tables.StiffnessUnits(i - 1).Symbol = unitSymbol Then found = True
                Next
            Case ModelAndAnalysis.QuantityKind.Force
                For i As Integer = 1 To Tables.ForceUnits.Length
                    If Tables.ForceUnits(i - 1).Symbol = unitSymbol Then found = True
                Next
            Case ModelAndAnalysis.QuantityKind.Angle
                For i As Integer = 1 To Tables.AngleUnits.Length
                    If Tables.AngleUnits(i - 1).Symbol = unitSymbol Then found = True
                Next
            Case ModelAndAnalysis.QuantityKind.Volume
                For i As Integer = 1 To Tables.VolumeUnits.Length
                    If Tables.VolumeUnits(i - 1).Symbol = unitSymbol Then found = True
                Next
            Case ModelAndAnalysis.QuantityKind.Mass
                For i As Integer = 1 To Tables.MassUnits.Length
                    If Tables.MassUnits(i - 1).Symbol = unitSymbol Then found = True
                Next
            Case ModelAndAnalysis.QuantityKind.Moment
                For i As Integer = 1 To Tables.MomentUnits.Length
                    If Tables.MomentUnits(i - 1).Symbol = unitSymbol Then found = True
                Next
            Case ModelAndAnalysis.QuantityKind.Energy
                For i As Integer = 1 To Tables.EnergyUnits.Length
                    If Tables.EnergyUnits(i - 1).Symbol = unitSymbol Then found = True
                Next
            Case ModelAndAnalysis.QuantityKind.Strain
                For i As Integer = 1 To Tables.StrainUnits.Length
                    If Tables.StrainUnits(i - 1).Symbol = unitSymbol Then found = True
                Next
            Case ModelAndAnalysis.QuantityKind.Utilization
                For i As Integer = 1 To Tables.UtilizationUnits.Length
                    If Tables.UtilizationUnits(i - 1).Symbol = unitSymbol Then found = True
                Next
            ' Unlisted kinds skip every scan, so found stays False.
            Case Else
        End Select
        ' False unless some entry matched.
        Return found

    End Function

    ''' <summary>
    ''' Converts a value expressed in the unit that ModelAndAnalysis.MetricUnits names for kind into
    ''' the unit named in units for the same kind. Both factors come from GetUnitFactor, and the
    ''' result is value * unitFactor / metricFactor. Example: if the metric symbol's factor is 1000
    ''' and the chosen symbol's factor is 1, then 5000 becomes 5000 * 1 / 1000 = 5.
    ''' </summary>
    Public Function ConvertToDisplayUnits(ByVal value As Double, ByVal kind As ModelAndAnalysis.QuantityKind, ByVal units As ModelAndAnalysis.UnitsStructure) _
            As Double
        ' Stays 0 if the kind is unlisted or the metric symbol is not in the table.
        Dim metricFactor As Double
        Dim unitFactor As Double
        ' Each case looks up the same field name on MetricUnits and on units. Adding a kind
        ' therefore needs a case here, in ConvertBetweenUnits, in GetUnitFactor and in HasUnit.
        Select Case kind
            Case ModelAndAnalysis.QuantityKind.Coordinates
                ' The source symbol comes from ModelAndAnalysis.MetricUnits, while the target
                ' symbol comes from the units argument on the next line.
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Coordinates, ModelAndAnalysis.MetricUnits.Coordinates)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Coordinates, units.Coordinates)
            Case ModelAndAnalysis.QuantityKind.Acceleration
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Acceleration, ModelAndAnalysis.MetricUnits.Acceleration)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Acceleration, units.Acceleration)
            Case ModelAndAnalysis.QuantityKind.ElasticModulus
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.ElasticModulus, ModelAndAnalysis.MetricUnits.ElasticModulus)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.ElasticModulus, units.ElasticModulus)
            Case ModelAndAnalysis.QuantityKind.Density
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Density, ModelAndAnalysis.MetricUnits.Density)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Density, units.Density)
            Case ModelAndAnalysis.QuantityKind.Stress
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Stress, ModelAndAnalysis.MetricUnits.Stress)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Stress, units.Stress)
            Case ModelAndAnalysis.QuantityKind.Area
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Area, ModelAndAnalysis.MetricUnits.Area)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Area, units.Area)
            Case ModelAndAnalysis.QuantityKind.MomentOfInertia
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.MomentOfInertia, ModelAndAnalysis.MetricUnits.MomentOfInertia)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.MomentOfInertia, units.MomentOfInertia)
            Case ModelAndAnalysis.QuantityKind.SectionDims
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.SectionDims, ModelAndAnalysis.MetricUnits.SectionDims)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.SectionDims, units.SectionDims)
            Case ModelAndAnalysis.QuantityKind.Stiffness
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Stiffness, ModelAndAnalysis.MetricUnits.Stiffness)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Stiffness, units.Stiffness)
            Case ModelAndAnalysis.QuantityKind.Force
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.MetricUnits.Force)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Force, units.Force)
            Case ModelAndAnalysis.QuantityKind.DistributedLoad
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.DistributedLoad, ModelAndAnalysis.MetricUnits.DistributedLoad)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.DistributedLoad, units.DistributedLoad)
            Case ModelAndAnalysis.QuantityKind.Angle
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Angle, ModelAndAnalysis.MetricUnits.Angle)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Angle, units.Angle)
            Case ModelAndAnalysis.QuantityKind.Length1
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Length1, ModelAndAnalysis.MetricUnits.Length1)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Length1, units.Length1)
            Case ModelAndAnalysis.QuantityKind.Volume
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Volume, ModelAndAnalysis.MetricUnits.Volume)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Volume, units.Volume)
            Case ModelAndAnalysis.QuantityKind.Mass
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Mass, ModelAndAnalysis.MetricUnits.Mass)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Mass, units.Mass)
            Case ModelAndAnalysis.QuantityKind.Moment
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Moment, ModelAndAnalysis.MetricUnits.Moment)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Moment, units.Moment)
            Case ModelAndAnalysis.QuantityKind.Displacement
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.MetricUnits.Displacement)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Displacement, units.Displacement)
            Case ModelAndAnalysis.QuantityKind.Energy
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Energy, ModelAndAnalysis.MetricUnits.Energy)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Energy, units.Energy)
            Case ModelAndAnalysis.QuantityKind.Strain
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Strain, ModelAndAnalysis.MetricUnits.Strain)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Strain, units.Strain)
            Case ModelAndAnalysis.QuantityKind.Utilization
                metricFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Utilization, ModelAndAnalysis.MetricUnits.Utilization)
                unitFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Utilization, units.Utilization)
            ' An unlisted kind leaves both factors at 0, and 0 / 0 makes the result NaN.
            Case Else
        End Select

        ' Multiplication happens before division. If metricFactor is 0 because the metric symbol
        ' was not found, Double division yields Infinity or NaN rather than throwing.
        Return value * unitFactor / metricFactor

    End Function

    ''' <summary>
    ''' Rescales value from the unit in fromUnits to the unit in toUnits for the given kind, as
    ''' value * toFactor / fromFactor. Example: fromFactor 100 and toFactor 1 turn 250 into 2.5.
    ''' When both structures hold the same symbol the factors cancel, and the value returns
    ''' unchanged apart from floating-point rounding.
    ''' </summary>
    Public Function ConvertBetweenUnits(ByVal value As Double, ByVal kind As ModelAndAnalysis.QuantityKind, ByVal fromUnits As ModelAndAnalysis.UnitsStructure, _
                       ByVal toUnits As ModelAndAnalysis.UnitsStructure) _
            As Double

        ' Both factors default to 0; only a matched case assigns them.
        Dim toFactor As Double
        Dim fromFactor As Double
        ' Uses the same kind-to-field mapping as ConvertToDisplayUnits, but both symbols come from
        ' caller-supplied structures.
        Select Case kind
            Case ModelAndAnalysis.QuantityKind.Coordinates
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Coordinates, fromUnits.Coordinates)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Coordinates, toUnits.Coordinates)
            Case ModelAndAnalysis.QuantityKind.Acceleration
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Acceleration, fromUnits.Acceleration)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Acceleration, toUnits.Acceleration)
            Case ModelAndAnalysis.QuantityKind.ElasticModulus
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.ElasticModulus, fromUnits.ElasticModulus)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.ElasticModulus, toUnits.ElasticModulus)
            Case ModelAndAnalysis.QuantityKind.Density
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Density, fromUnits.Density)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Density, toUnits.Density)
            Case ModelAndAnalysis.QuantityKind.Stress
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Stress, fromUnits.Stress)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Stress, toUnits.Stress)
            Case ModelAndAnalysis.QuantityKind.Area
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Area, fromUnits.Area)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Area, toUnits.Area)
            Case ModelAndAnalysis.QuantityKind.MomentOfInertia
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.MomentOfInertia, fromUnits.MomentOfInertia)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.MomentOfInertia, toUnits.MomentOfInertia)
            Case ModelAndAnalysis.QuantityKind.SectionDims
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.SectionDims, fromUnits.SectionDims)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.SectionDims, toUnits.SectionDims)
            Case ModelAndAnalysis.QuantityKind.Stiffness
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Stiffness, fromUnits.Stiffness)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Stiffness, toUnits.Stiffness)
            Case ModelAndAnalysis.QuantityKind.Force
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Force, fromUnits.Force)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Force, toUnits.Force)
            Case ModelAndAnalysis.QuantityKind.DistributedLoad
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.DistributedLoad, fromUnits.DistributedLoad)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.DistributedLoad, toUnits.DistributedLoad)
            Case ModelAndAnalysis.QuantityKind.Angle
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Angle, fromUnits.Angle)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Angle, toUnits.Angle)
            Case ModelAndAnalysis.QuantityKind.Length1
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Length1, fromUnits.Length1)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Length1, toUnits.Length1)
            Case ModelAndAnalysis.QuantityKind.Volume
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Volume, fromUnits.Volume)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Volume, toUnits.Volume)
            Case ModelAndAnalysis.QuantityKind.Mass
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Mass, fromUnits.Mass)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Mass, toUnits.Mass)
            Case ModelAndAnalysis.QuantityKind.Moment
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Moment, fromUnits.Moment)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Moment, toUnits.Moment)
            Case ModelAndAnalysis.QuantityKind.Displacement
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Displacement, fromUnits.Displacement)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Displacement, toUnits.Displacement)
            Case ModelAndAnalysis.QuantityKind.Energy
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Energy, fromUnits.Energy)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Energy, toUnits.Energy)
            Case ModelAndAnalysis.QuantityKind.Strain
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Strain, fromUnits.Strain)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Strain, toUnits.Strain)
            Case ModelAndAnalysis.QuantityKind.Utilization
                fromFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Utilization, fromUnits.Utilization)
                toFactor = GetUnitFactor(ModelAndAnalysis.QuantityKind.Utilization, toUnits.Utilization)
            ' Unlisted kinds leave both factors at 0, and the result is NaN.
            Case Else
        End Select

        ' A missing fromUnits symbol makes fromFactor 0 and the result Infinity or NaN. A missing
        ' toUnits symbol makes toFactor 0 and the result 0.
        Return value * toFactor / fromFactor

    End Function

    ''' <summary>
    ''' One row of a unit table: a symbol matched by string equality, and a factor used as a
    ''' multiplier in conversions.
    ''' </summary>
    Public Structure UnitEntry
        ''' <summary>
        ''' Compared with = against the caller's symbol. LoadUnitTables sets it from
        ''' TextDecoder.DecodeString, except in entry 0, which is String.Empty.
        ''' </summary>
        Public Symbol As String
        ''' <summary>
        ''' Count of this unit per one reference unit of its table. A conversion multiplies by the
        ''' target entry's factor and divides by the source entry's factor.
        ''' </summary>
        Public Factor As Double
        Public Offset As Double
    End Structure

    ''' <summary>
    ''' Holds one array per table. Several quantity kinds map onto the same array, so there are
    ''' fewer arrays here than kinds handled by GetUnitFactor.
    ''' </summary>
    Public Structure UnitTableSet
        ''' <summary>
        ''' Each array is Nothing until LoadUnitTables assigns it, after which it is trimmed to its
        ''' exact entry count.
        ''' </summary>
        Public AccelerationUnits() As UnitEntry
        Public StressUnits() As UnitEntry
        Public DensityUnits() As UnitEntry
        Public AreaUnits() As UnitEntry
        Public MomentOfInertiaUnits() As UnitEntry
        Public LengthUnits() As UnitEntry
        Public VolumeUnits() As UnitEntry
        Public MassUnits() As UnitEntry
        Public MomentUnits() As UnitEntry
        Public EnergyUnits() As UnitEntry
        Public ForceUnits() As UnitEntry
        Public AngleUnits() As UnitEntry
        Public StiffnessUnits() As UnitEntry
        Public StrainUnits() As UnitEntry
        Public UtilizationUnits() As UnitEntry
    End Structure
End Module
