' Writes analysis results into a RichTextBox as four fixed-width text tables: node displacements,
' support reactions, element results and element checks. Each method makes two passes over the
' same nodes or elements. The first pass formats every value to find the widest string and sets
' one shared column width from it. The second pass prints a bold underlined header with unit
' suffixes, then one padded row per item. Values are read from the shared model, converted to
' display units and formatted with fixed decimals. Both passes must format identically, or the
' columns will not line up. When report colours are enabled in the settings, cells for
' constrained, spring-supported or failed quantities are highlighted.
Option Strict On
Imports PeltaTra.ModelAndAnalysis

Partial Public Class FrmResults
    Inherits Form


    ''' <summary>
    ''' Builds the node displacement table. Every node gets a row, whether free or supported. Only
    ''' the X and Y cells can change colour, following the node's constraint and spring settings for
    ''' that direction.
    ''' </summary>
    Public Sub AddNodeDisplacementsToRichTextBox(ByVal MyRichTextBox As RichTextBox, _
                                                 ByVal MainFontSize As Integer, ByVal SmallFontSize As Integer)
        Dim MainFont As New Font("Courier New", MainFontSize)
        Dim BoldMainFont As New Font("Courier New", MainFontSize, FontStyle.Bold)
        Dim SmallFont As New Font("Courier New", SmallFontSize)
        Dim MainFontFF As New Font("Cambria", MainFontSize)
        Dim UnderlineMainFontFF As New Font("Cambria", MainFontSize, FontStyle.Underline)
        Dim BoldMainFontFF As New Font("Cambria", MainFontSize, FontStyle.Bold)
        Dim BoldUnderlineMainFont As New Font("Cambria", MainFontSize, FontStyle.Underline Or FontStyle.Bold)
        Dim RowText As String
        Dim ix As Integer
        Dim ColorFore As Color
        Dim ColorBack As Color
        Dim ColorText As Color
        Dim DX As Double, DY As Double
        Dim MaxTextLength As Integer
        Dim ColLength As Integer
        Dim UTextX_Length As Integer
        Dim UTextY_Length As Integer
        Dim UResultantText_Length As Integer
        ColorText = Color.Black
        ' ColorBack is transparent, so passing it as the fifth argument of AppendStyledText leaves
        ' a cell without any highlight.
        ColorBack = Color.Transparent
        ' The heading uses bold Courier. The trailing True appears on headings and on the first
        ' cell of each row, and False on the cells that follow within the same row.
        TextHelpers.AppendStyledText(MyRichTextBox, TextDecoder.DecodeString(-1800245652), BoldMainFont, ColorText, ColorBack, HorizontalAlignment.Left, True)
        ' Width pass. With zero nodes the loop body never runs, MaxTextLength stays 0, and the
        ' table gets only its header at the minimum width.
        MaxTextLength = 0
        For ix = 1 To CInt(ModelAndAnalysis.Model.NodeCount())
            ' Node numbers run from 1 to NodeCount(), and the result arrays are zero-based, hence ix
            ' - 1. Column 0 holds X and column 1 holds Y.
            DX = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(ix - 1, 0), ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.Model.Units)
            DY = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(ix - 1, 1), ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.Model.Units)
            ' Resultant length of the displacement vector. For example, DX = 3 and DY = -4 give
            ' Sqrt(9 + 16) = 5. It is built from converted values, so it is already in display
            ' units.
            Dim resultant As Double = Math.Sqrt(Math.Pow(DX, 2) + Math.Pow(DY, 2))
            UTextX_Length = MathUtils.FormatFixed(DX, ModelAndAnalysis.Model.Decimals.Displacement).Length
            UTextY_Length = MathUtils.FormatFixed(DY, ModelAndAnalysis.Model.Decimals.Displacement).Length
            UResultantText_Length = MathUtils.FormatFixed(resultant, ModelAndAnalysis.Model.Decimals.Displacement).Length
            ' Only the three value strings are measured, not the node label. PadLeft returns a
            ' longer string unchanged, so an overlong label shifts that row's later cells to the
            ' right.
            MaxTextLength = Math.Max(MaxTextLength, Math.Max(UTextX_Length, UTextY_Length))
            MaxTextLength = Math.Max(MaxTextLength, UResultantText_Length)
        Next
        ' Adds two characters of gap to the widest value, with 18 as the floor. A widest value of
        ' 9 characters gives 11, which is raised to 18; one of 20 characters gives 22. One width
        ' serves every column, header included.
        ColLength = Math.Max(MaxTextLength + 2, 18)
        ' Each header cell is a decoded caption followed by the displacement unit through
        ' WrapIfNotEmpty, padded to ColLength. PadLeft does not cut text, so a caption plus unit
        ' longer than ColLength widens its header cell past the data column below it.
        RowText = TextDecoder.DecodeString(-1800253987).PadLeft(ColLength) & _
                    (TextDecoder.DecodeString(-1800248951) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Displacement)).PadLeft(ColLength) & _
                    (TextDecoder.DecodeString(-1800248934) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Displacement)).PadLeft(ColLength) & _
                    (TextDecoder.DecodeString(-1800248917) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Displacement)).PadLeft(ColLength)
        TextHelpers.AppendStyledText(MyRichTextBox, RowText, BoldUnderlineMainFont, ColorText, ColorBack, HorizontalAlignment.Left, True)
        ' The print pass repeats the conversion and formatting of the width pass. Changing the
        ' decimals or unit conversion in only one of the two loops would misalign the columns.
        For ix = 1 To CInt(ModelAndAnalysis.Model.NodeCount())
            DX = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(ix - 1, 0), ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.Model.Units)
            DY = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(ix - 1, 1), ModelAndAnalysis.QuantityKind.Displacement, ModelAndAnalysis.Model.Units)
            Dim resultant As Double = Math.Sqrt(Math.Pow(DX, 2) + Math.Pow(DY, 2))
            ' NodeLabel takes the 1-based node number, while Spring and Constraint below are
            ' indexed with ix - 1.
            RowText = ModelAndAnalysis.NodeLabel(ix)
            Dim TextX As String = MathUtils.FormatFixed(DX, ModelAndAnalysis.Model.Decimals.Displacement)
            Dim TextY As String = MathUtils.FormatFixed(DY, ModelAndAnalysis.Model.Decimals.Displacement)
            Dim TextResultant As String = MathUtils.FormatFixed(resultant, ModelAndAnalysis.Model.Decimals.Displacement)
            TextHelpers.AppendStyledText(MyRichTextBox, RowText.PadLeft(ColLength), MainFontFF, ColorText, ColorBack, HorizontalAlignment.Left, True)
            ' X cell colour: a free X direction (zero spring stiffness and no constraint) keeps
            ' ColorBack. A constraint takes precedence over a spring, and a non-zero spring
            ' stiffness alone gives the spring colour. The three branches cover every case, so
            ' ColorFore is set before use.
            If ModelAndAnalysis.Model.Spring(ix - 1).KXStif.GivenValue = 0.0 AndAlso ModelAndAnalysis.Model.Constraint(ix - 1).DXCon = False Then
                ColorFore = ColorBack
            ElseIf ModelAndAnalysis.Model.Constraint(ix - 1).DXCon = True Then
                ColorFore = SettingsAccess.GetSettings().App_ColorConstrainedDOF
            ElseIf ModelAndAnalysis.Model.Spring(ix - 1).KXStif.GivenValue <> 0.0 Then
                ColorFore = SettingsAccess.GetSettings().App_ColorSpringDOF
            End If
            ' With report colours turned off, the cell falls back to ColorBack regardless of the
            ' direction's state, overriding the choice above.
            If SettingsAccess.GetSettings().Results_AnalysisReportUseColors = False Then
                ColorFore = ColorBack   'intentional
            End If
            ' Black text stays in the fourth argument. The direction colour goes in the fifth, the
            ' slot that plain cells fill with ColorBack.
            TextHelpers.AppendStyledText(MyRichTextBox, TextX.PadLeft(ColLength), _
                                       MainFontFF, ColorText, ColorFore, HorizontalAlignment.Left, False)
            ' Same colour choice for the Y direction, using KYStif and DYCon in place of the X
            ' fields.
            If ModelAndAnalysis.Model.Spring(ix - 1).KYStif.GivenValue = 0.0 AndAlso ModelAndAnalysis.Model.Constraint(ix - 1).DYCon = False Then
                ColorFore = ColorBack
            ElseIf ModelAndAnalysis.Model.Constraint(ix - 1).DYCon = True Then
                ColorFore = SettingsAccess.GetSettings().App_ColorConstrainedDOF
            ElseIf ModelAndAnalysis.Model.Spring(ix - 1).KYStif.GivenValue <> 0.0 Then
                ColorFore = SettingsAccess.GetSettings().App_ColorSpringDOF
            End If
            If SettingsAccess.GetSettings().Results_AnalysisReportUseColors = False Then
                ColorFore = ColorBack   'intentional
            End If
            TextHelpers.AppendStyledText(MyRichTextBox, TextY.PadLeft(ColLength), _
                                       MainFontFF, ColorText, ColorFore, HorizontalAlignment.Left, False)
            ' The resultant cell is always plain, whatever the state of either direction.
            ColorFore = ColorBack
            TextHelpers.AppendStyledText(MyRichTextBox, TextResultant.PadLeft(ColLength), _
                                       MainFontFF, ColorText, ColorFore, HorizontalAlignment.Left, False)
        Next
        ' Appends a decoded string after the last row through plain AppendText, without going
        ' through the styling helper.
        MyRichTextBox.AppendText(TextDecoder.DecodeString(-1800238318))
        ' The legend appears only when colours are on and ReactionsTableCheck is unchecked. The
        ' reactions table tests colours alone.
        If SettingsAccess.GetSettings().Results_AnalysisReportUseColors AndAlso ReactionsTableCheck().Checked = False Then
            TextHelpers.AppendStyledText(MyRichTextBox, TextDecoder.DecodeString(-1800248924), SmallFont, ColorText, ColorBack, HorizontalAlignment.Left, True)
            TextHelpers.AppendStyledText(MyRichTextBox, vbTab & "Colored text represents specified or constrained D.O.F.", _
                                                       SmallFont, ColorText, ColorBack, HorizontalAlignment.Left, False)
            ' The legend's coloured phrases use the same configured constrained and spring colours
            ' as the highlighted cells above, so the legend matches the table.
            ColorFore = SettingsAccess.GetSettings().App_ColorConstrainedDOF
            TextHelpers.AppendStyledText(MyRichTextBox, " / Constrained D.O.F. (occur automatically)", _
                                                   SmallFont, ColorText, ColorFore, HorizontalAlignment.Left, False)

            TextHelpers.AppendStyledText(MyRichTextBox, " and", SmallFont, ColorText, ColorBack, HorizontalAlignment.Left, False)
            ColorFore = SettingsAccess.GetSettings().App_ColorSpringDOF
            TextHelpers.AppendStyledText(MyRichTextBox, " / Spring D.O.F.", _
                                                   SmallFont, ColorText, ColorFore, HorizontalAlignment.Left, False)
            MyRichTextBox.AppendText(TextDecoder.DecodeString(-1800238318))
        End If
        If ModelAndAnalysis.Model.NodeCount() > 10 Then
            Debugger.Break()
        End If
    End Sub


    ''' <summary>
    ''' Builds the support reaction table from RESULTSConstraintSpringReactionsMAT, in force display
    ''' units. Unlike the displacement table, a node gets a row only if at least one of its
    ''' directions is constrained or has spring stiffness.
    ''' </summary>
    Public Sub AddSupportReactionsToRichTextBox(ByVal MyRichTextBox As RichTextBox, _
                                                ByVal MainFontSize As Integer, ByVal SmallFontSize As Integer)
        Dim MainFont As New Font("Courier New", MainFontSize)
        Dim BoldMainFont As New Font("Courier New", MainFontSize, FontStyle.Bold)
        Dim SmallFont As New Font("Courier New", SmallFontSize)
        Dim MainFontFF As New Font("Cambria", MainFontSize)
        Dim UnderlineMainFontFF As New Font("Cambria", MainFontSize, FontStyle.Underline)
        Dim BoldMainFontFF As New Font("Cambria", MainFontSize, FontStyle.Bold)
        Dim BoldUnderlineMainFont As New Font("Cambria", MainFontSize, FontStyle.Underline Or FontStyle.Bold)
        Dim RowText As String
        Dim ix As Integer
        Dim ColorFore As Color
        Dim ColorBack As Color
        Dim ColorText As Color
        Dim TextStrX As String
        Dim TextStrY As String
        Dim TextStrResultant As String
        Dim MaxTextLength As Integer
        Dim ColLength As Integer
        ColorText = Color.Black
        ColorBack = Color.Transparent
        TextHelpers.AppendStyledText(MyRichTextBox, TextDecoder.DecodeString(-1800249037), BoldMainFont, ColorText, ColorBack, HorizontalAlignment.Left, True)
        MaxTextLength = 0
        ' The width pass formats every node, including free nodes that the print pass skips. A
        ' large value at a free node can therefore still widen the columns.
        For ix = 1 To CInt(ModelAndAnalysis.Model.NodeCount())
            Dim FX As Double = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(ix - 1, 0), ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)
            Dim FY As Double = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(ix - 1, 1), ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)
            Dim resultant As Double = Math.Sqrt(Math.Pow(FX, 2) + Math.Pow(FY, 2))
            TextStrX = MathUtils.FormatFixed(FX, ModelAndAnalysis.Model.Decimals.Force)
            TextStrY = MathUtils.FormatFixed(FY, ModelAndAnalysis.Model.Decimals.Force)
            TextStrResultant = MathUtils.FormatFixed(resultant, ModelAndAnalysis.Model.Decimals.Force)
            MaxTextLength = Math.Max(MaxTextLength, Math.Max(TextStrX.Length, TextStrY.Length))
            MaxTextLength = Math.Max(TextStrResultant.Length, MaxTextLength)
        Next
        ' Same width rule as the displacement table: the longest value plus two, and never below
        ' 18.
        ColLength = Math.Max(MaxTextLength + 2, 18)
        RowText = TextDecoder.DecodeString(-1800253987).PadLeft(ColLength) & _
                   (TextDecoder.DecodeString(-1800248999) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Force)).PadLeft(ColLength) & _
                   (TextDecoder.DecodeString(-1800248981) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Force)).PadLeft(ColLength) & _
                   (TextDecoder.DecodeString(-1800248987) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Force)).PadLeft(ColLength)
        TextHelpers.AppendStyledText(MyRichTextBox, RowText, BoldUnderlineMainFont, ColorText, ColorBack, HorizontalAlignment.Left, True)
        For ix = 1 To CInt(ModelAndAnalysis.Model.NodeCount())
            Dim FX As Double = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(ix - 1, 0), ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)
            Dim FY As Double = UnitConversionTables.ConvertToDisplayUnits(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(ix - 1, 1), ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units)
            Dim resultant As Double = Math.Sqrt(Math.Pow(FX, 2) + Math.Pow(FY, 2))
            RowText = ModelAndAnalysis.NodeLabel(ix)
            ' An X reaction is shown only if X is constrained or has non-zero spring stiffness;
            ' otherwise the cell is blank. A free direction prints nothing even if the matrix
            ' holds a value for it.
            If ModelAndAnalysis.Model.Constraint(ix - 1).DXCon = True OrElse ModelAndAnalysis.Model.Spring(ix - 1).KXStif.GivenValue <> 0.0 Then
                TextStrX = MathUtils.FormatFixed(FX, ModelAndAnalysis.Model.Decimals.Force)
            Else
                TextStrX = String.Empty
            End If
            If ModelAndAnalysis.Model.Constraint(ix - 1).DYCon = True OrElse ModelAndAnalysis.Model.Spring(ix - 1).KYStif.GivenValue <> 0.0 Then
                TextStrY = MathUtils.FormatFixed(FY, ModelAndAnalysis.Model.Decimals.Force)
            Else
                TextStrY = String.Empty
            End If
            ' The resultant is shown when either direction is supported, and it always combines FX
            ' and FY. For example, a node fixed in X only, with FX = 6 and FY = 8, shows 10 as its
            ' resultant while its Y cell stays blank.
            If ModelAndAnalysis.Model.Constraint(ix - 1).DXCon = True OrElse ModelAndAnalysis.Model.Spring(ix - 1).KXStif.GivenValue <> 0.0 OrElse _
               ModelAndAnalysis.Model.Constraint(ix - 1).DYCon = True OrElse ModelAndAnalysis.Model.Spring(ix - 1).KYStif.GivenValue <> 0.0 Then
                TextStrResultant = MathUtils.FormatFixed(resultant, ModelAndAnalysis.Model.Decimals.Force)
            Else
                TextStrResultant = String.Empty
            End If
            ' Blank strings come only from free directions, so this test leaves out nodes that are
            ' free in both X and Y.
            If TextStrX <> String.Empty OrElse TextStrY <> String.Empty OrElse TextStrResultant <> String.Empty Then
                TextHelpers.AppendStyledText(MyRichTextBox, RowText.PadLeft(ColLength), MainFontFF, ColorText, ColorBack, HorizontalAlignment.Left, True)
                ' Same colour rules as the displacement table. The blank X cell of a free
                ' direction gets ColorBack, so nothing is highlighted there.
                If ModelAndAnalysis.Model.Spring(ix - 1).KXStif.GivenValue = 0.0 AndAlso ModelAndAnalysis.Model.Constraint(ix - 1).DXCon = False Then
                    ColorFore = ColorBack
                ElseIf ModelAndAnalysis.Model.Constraint(ix - 1).DXCon = True Then
                    ColorFore = SettingsAccess.GetSettings().App_ColorConstrainedDOF
                ElseIf ModelAndAnalysis.Model.Spring(ix - 1).KXStif.GivenValue <> 0.0 Then
                    ColorFore = SettingsAccess.GetSettings().App_ColorSpringDOF
                End If
                If SettingsAccess.GetSettings().Results_AnalysisReportUseColors = False Then
                    ColorFore = ColorBack   'intentional
                End If
                TextHelpers.AppendStyledText(MyRichTextBox, TextStrX.PadLeft(ColLength), MainFontFF, ColorText, ColorFore, HorizontalAlignment.Left, False)
                ' Y cell colour, decided from KYStif and DYCon the same way as for X.
                If ModelAndAnalysis.Model.Spring(ix - 1).KYStif.GivenValue = 0.0 AndAlso ModelAndAnalysis.Model.Constraint(ix - 1).DYCon = False Then
                    ColorFore = ColorBack
                ElseIf ModelAndAnalysis.Model.Constraint(ix - 1).DYCon = True Then
                    ColorFore = SettingsAccess.GetSettings().App_ColorConstrainedDOF
                ElseIf ModelAndAnalysis.Model.Spring(ix - 1).KYStif.GivenValue <> 0.0 Then
                    ColorFore = SettingsAccess.GetSettings().App_ColorSpringDOF
                End If
                If SettingsAccess.GetSettings().Results_AnalysisReportUseColors = False Then
                    ColorFore = ColorBack   'intentional
                End If
                TextHelpers.AppendStyledText(MyRichTextBox, TextStrY.PadLeft(ColLength), _
                                           MainFontFF, ColorText, ColorFore, HorizontalAlignment.Left, False)
                ' The resultant cell stays uncoloured, as in the displacement table.
                ColorFore = ColorBack
                TextHelpers.AppendStyledText(MyRichTextBox, TextStrResultant.PadLeft(ColLength), _
                                           MainFontFF, ColorText, ColorFore, HorizontalAlignment.Left, False)
            End If
        Next
        ' Separator after the rows. The legend follows only when colours are on, and a second
        ' separator is appended either way.
        MyRichTextBox.AppendText(TextDecoder.DecodeString(-1800238318))
        ' Unlike the displacement table, this legend does not depend on ReactionsTableCheck.
        If SettingsAccess.GetSettings().Results_AnalysisReportUseColors Then
            TextHelpers.AppendStyledText(MyRichTextBox, TextDecoder.DecodeString(-1800248924), SmallFont, ColorText, ColorBack, HorizontalAlignment.Left, True)
            TextHelpers.AppendStyledText(MyRichTextBox, vbTab & "Colored text represents specified or constrained D.O.F.", _
                                                       SmallFont, ColorText, ColorBack, HorizontalAlignment.Left, False)
            ColorFore = SettingsAccess.GetSettings().App_ColorConstrainedDOF
            TextHelpers.AppendStyledText(MyRichTextBox, " / Constrained D.O.F. (occur automatically)", _
                                                   SmallFont, ColorText, ColorFore, HorizontalAlignment.Left, False)
            TextHelpers.AppendStyledText(MyRichTextBox, " and", SmallFont, ColorText, ColorBack, HorizontalAlignment.Left, False)
            ColorFore = SettingsAccess.GetSettings().App_ColorSpringDOF
            TextHelpers.AppendStyledText(MyRichTextBox, " / Spring D.O.F.", _
                                                   SmallFont, ColorText, ColorFore, HorizontalAlignment.Left, False)
        End If
        MyRichTextBox.AppendText(TextDecoder.DecodeString(-1800238318))
        If ModelAndAnalysis.Model.NodeCount() > 10 Then
            Debugger.Break()
        End If
    End Sub


    ''' <summary>
    ''' Builds the element results table with five values per element: force, stress, strain, a
    ''' displacement and an energy, each with its unit. No cell in this table is coloured.
    ''' </summary>
    Public Sub AddElementsToRichTextBox(ByVal MyRichTextBox As RichTextBox, ByVal MainFontSize As Integer, ByVal SmallFontSize As Integer)
        Dim MainFont As New Font("Courier New", MainFontSize)
        Dim BoldMainFont As New Font("Courier New", MainFontSize, FontStyle.Bold)
        Dim SmallFont As New Font("Courier New", SmallFontSize)
        Dim MainFontFF As New Font("Cambria", MainFontSize)
        Dim UnderlineMainFontFF As New Font("Cambria", MainFontSize, FontStyle.Underline)
        Dim BoldMainFontFF As New Font("Cambria", MainFontSize, FontStyle.Bold)
        Dim BoldUnderlineMainFont As New Font("Cambria", MainFontSize, FontStyle.Underline Or FontStyle.Bold)
        Dim RowText As String
        Dim ix As Integer
        Dim ColorBack As Color
        Dim ColorText As Color
        Dim TextElement As String, TextForce As String
        Dim TextStress As String, TextStrain As String, TextDisp As String, TextEnergy As String
        Dim MaxTextLength As Integer
        Dim ColLength As Integer
        Dim TextRow() As String
        ColorText = Color.Black
        ColorBack = Color.Transparent
        TextHelpers.AppendStyledText(MyRichTextBox, TextDecoder.DecodeString(-1800248970), BoldMainFont, ColorText, ColorBack, HorizontalAlignment.Left, True)
        MaxTextLength = 0
        ' Element numbers run from 1 to NumELEMENTS, so FormatElementResults and ElementLabel
        ' receive 1-based numbers.
        For ix = 1 To CInt(ModelAndAnalysis.Model.NumELEMENTS)
            ' FormatElementResults is called once per element in each pass. It must return the
            ' same strings both times for the measured width to fit the printed values.
            TextRow = FormatElementResults(ix)
            ' All five entries of the row count toward the width; the element label does not.
            MaxTextLength = Math.Max(MaxTextLength, Math.Max(TextRow(0).Length, TextRow(1).Length))
            MaxTextLength = Math.Max(MaxTextLength, TextRow(2).Length)
            MaxTextLength = Math.Max(MaxTextLength, TextRow(3).Length)
            MaxTextLength = Math.Max(MaxTextLength, TextRow(4).Length)
        Next
        ' Uses the same width rule as the other tables: the longest value plus two, with a floor
        ' of 18.
        ColLength = Math.Max(MaxTextLength + 2, 18)

        ' The header's unit suffixes follow the row order: force, stress, strain, displacement,
        ' energy. Reordering what FormatElementResults returns means reordering these captions as
        ' well.
        RowText = TextDecoder.DecodeString(-1800245469).PadLeft(ColLength) & _
                    (TextDecoder.DecodeString(-1800272489) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Force)).PadLeft(ColLength) & _
                    (TextDecoder.DecodeString(-1800272479) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Stress)).PadLeft(ColLength) & _
                    (TextDecoder.DecodeString(-1800272438) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Strain)).PadLeft(ColLength) & _
                    (TextDecoder.DecodeString(-1800249187) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Displacement)).PadLeft(ColLength) & _
                    (TextDecoder.DecodeString(-1800249174) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Energy)).PadLeft(ColLength)
        TextHelpers.AppendStyledText(MyRichTextBox, RowText, BoldUnderlineMainFont, ColorText, ColorBack, HorizontalAlignment.Left, True)
        For ix = 1 To CInt(ModelAndAnalysis.Model.NumELEMENTS)
            TextRow = FormatElementResults(ix)
            TextElement = ModelAndAnalysis.ElementLabel(ix)
            TextForce = TextRow(0)
            TextStress = TextRow(1)
            TextStrain = TextRow(2)
            TextDisp = TextRow(3)
            TextEnergy = TextRow(4)
            ' Every cell here, label included, uses ColorBack, so element results are never
            ' highlighted.
            TextHelpers.AppendStyledText(MyRichTextBox, TextElement.PadLeft(ColLength), MainFontFF, ColorText, ColorBack, HorizontalAlignment.Left, True)
            TextHelpers.AppendStyledText(MyRichTextBox, TextForce.PadLeft(ColLength), MainFontFF, ColorText, ColorBack, HorizontalAlignment.Left, False)
            TextHelpers.AppendStyledText(MyRichTextBox, TextStress.PadLeft(ColLength), MainFontFF, ColorText, ColorBack, HorizontalAlignment.Left, False)
            TextHelpers.AppendStyledText(MyRichTextBox, TextStrain.PadLeft(ColLength), MainFontFF, ColorText, ColorBack, HorizontalAlignment.Left, False)
            TextHelpers.AppendStyledText(MyRichTextBox, TextDisp.PadLeft(ColLength), MainFontFF, ColorText, ColorBack, HorizontalAlignment.Left, False)
            TextHelpers.AppendStyledText(MyRichTextBox, TextEnergy.PadLeft(ColLength), MainFontFF, ColorText, ColorBack, HorizontalAlignment.Left, False)
        Next
        MyRichTextBox.AppendText(TextDecoder.DecodeString(-1800238318))
        If ModelAndAnalysis.Model.NodeCount() > 10 Then
            MyBase.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Builds the element check table. BuildElementUtilizationRow returns eight strings: force,
    ''' critical force, force utilisation, a force-failed flag, stress, critical stress, stress
    ''' utilisation and a stress-failed flag. The two flags are not printed; they only decide the
    ''' highlight of the two utilisation cells.
    ''' </summary>
    Public Sub AddElementChecksToRichTextBox(ByVal MyRichTextBox As RichTextBox, _
                                         ByVal MainFontSize As Integer, ByVal SmallFontSize As Integer)
        Dim MainFont As New Font("Courier New", MainFontSize)
        Dim BoldMainFont As New Font("Courier New", MainFontSize, FontStyle.Bold)
        Dim SmallFont As New Font("Courier New", SmallFontSize)
        Dim MainFontFF As New Font("Cambria", MainFontSize)
        Dim UnderlineMainFontFF As New Font("Cambria", MainFontSize, FontStyle.Underline)
        Dim BoldMainFontFF As New Font("Cambria", MainFontSize, FontStyle.Bold)
        Dim BoldUnderlineMainFont As New Font("Cambria", MainFontSize, FontStyle.Underline Or FontStyle.Bold)
        Dim RowText As String
        Dim ix As Integer
        Dim ColorFore As Color
        Dim ColorBack As Color
        Dim ColorText As Color
        Dim TextElement As String, TextForce As String
        Dim TextStress As String, TextUnity As String
        Dim ForceFailed As Boolean, TextCriticalForce As String, TextStressUnity As String
        Dim TextCriticalStress As String
        Dim MaxTextLength As Integer
        Dim ColLength As Integer
        Dim TextRow() As String
        ColorText = Color.Black
        ColorBack = Color.Transparent
        TextHelpers.AppendStyledText(MyRichTextBox, TextDecoder.DecodeString(-1800249159), BoldMainFont, ColorText, ColorBack, HorizontalAlignment.Left, True)
        MaxTextLength = 0
        For ix = 1 To CInt(ModelAndAnalysis.Model.NumELEMENTS)
            ' Entries 3 and 7 hold the flag strings and are never shown as cells, so the width
            ' pass skips them.
            TextRow = BuildElementUtilizationRow(ix)
            MaxTextLength = Math.Max(MaxTextLength, Math.Max(TextRow(0).Length, TextRow(1).Length))
            MaxTextLength = Math.Max(MaxTextLength, TextRow(2).Length)
            MaxTextLength = Math.Max(MaxTextLength, TextRow(4).Length)
            MaxTextLength = Math.Max(MaxTextLength, TextRow(5).Length)
            MaxTextLength = Math.Max(MaxTextLength, TextRow(6).Length)
        Next
        ColLength = Math.Max(MaxTextLength + 2, 18)

        ' Seven header cells match the seven printed columns: the label, then row entries 0, 1, 2,
        ' 4, 5 and 6.
        RowText = TextDecoder.DecodeString(-1800245469).PadLeft(ColLength) & _
                    (TextDecoder.DecodeString(-1800272489) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Force)).PadLeft(ColLength) & _
                    (TextDecoder.DecodeString(-1800249151) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Force)).PadLeft(ColLength) & _
                    (TextDecoder.DecodeString(-1800249133) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Utilization)).PadLeft(ColLength) & _
                    (TextDecoder.DecodeString(-1800272479) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Stress)).PadLeft(ColLength) & _
                    (TextDecoder.DecodeString(-1800249112) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Stress)).PadLeft(ColLength) & _
                    (TextDecoder.DecodeString(-1800246723) & TextHelpers.WrapIfNotEmpty(ModelAndAnalysis.Model.Units.Utilization)).PadLeft(ColLength)
        TextHelpers.AppendStyledText(MyRichTextBox, RowText, BoldUnderlineMainFont, ColorText, ColorBack, HorizontalAlignment.Left, True)
        For ix = 1 To CInt(ModelAndAnalysis.Model.NumELEMENTS)
            ' Called again for each element in the print pass. It must return the same strings as
            ' in the width pass for the columns to hold.
            TextRow = BuildElementUtilizationRow(ix)
            TextElement = ModelAndAnalysis.ElementLabel(ix)
            TextForce = TextRow(0)
            TextCriticalForce = TextRow(1)
            TextUnity = TextRow(2)
            ' Convert.ToBoolean parses the flag text, so entries 3 and 7 must be strings such as
            ' True or False. Any other text throws a FormatException partway through the table,
            ' after earlier rows have already been appended.
            ForceFailed = Convert.ToBoolean(TextRow(3))
            TextStress = TextRow(4)
            TextCriticalStress = TextRow(5)
            TextStressUnity = TextRow(6)
            Dim StressFailed As Boolean = Convert.ToBoolean(TextRow(7))
            ColorFore = ColorBack
            TextHelpers.AppendStyledText(MyRichTextBox, TextElement.PadLeft(ColLength), MainFontFF, ColorText, ColorBack, HorizontalAlignment.Left, True)
            TextHelpers.AppendStyledText(MyRichTextBox, TextForce.PadLeft(ColLength), MainFontFF, ColorText, ColorBack, HorizontalAlignment.Left, False)
            TextHelpers.AppendStyledText(MyRichTextBox, TextCriticalForce.PadLeft(ColLength), MainFontFF, ColorText, ColorBack, HorizontalAlignment.Left, False)
            ' A failed force check paints the force utilisation cell Tomato; a passed one leaves
            ' it plain. The colour setting can still switch the highlight off below.
            If ForceFailed = True Then
                ColorFore = Color.Tomato
            Else
                ColorFore = ColorBack
            End If
            If SettingsAccess.GetSettings().Results_AnalysisReportUseColors = False Then
                ColorFore = ColorBack   'intentional
            End If
            TextHelpers.AppendStyledText(MyRichTextBox, TextUnity.PadLeft(ColLength), MainFontFF, ColorText, ColorFore, HorizontalAlignment.Left, False)
            TextHelpers.AppendStyledText(MyRichTextBox, TextStress.PadLeft(ColLength), MainFontFF, ColorText, ColorBack, HorizontalAlignment.Left, False)
            TextHelpers.AppendStyledText(MyRichTextBox, TextCriticalStress.PadLeft(ColLength), MainFontFF, ColorText, ColorBack, HorizontalAlignment.Left, False)
            ' Same rule for the stress utilisation cell, driven by the stress-failed flag from
            ' entry 7.
            If StressFailed = True Then
                ColorFore = Color.Tomato
            Else
                ColorFore = ColorBack
            End If
            If SettingsAccess.GetSettings().Results_AnalysisReportUseColors = False Then
                ColorFore = ColorBack   'intentional
            End If
            ' TextStressUnity comes from entry 6 of the row and fills the last column.
            TextHelpers.AppendStyledText(MyRichTextBox, TextStressUnity.PadLeft(ColLength), MainFontFF, ColorText, ColorFore, HorizontalAlignment.Left, False)
        Next
        MyRichTextBox.AppendText(TextDecoder.DecodeString(-1800238318))
        ' A decoded note in the small font is added only when report colours are on. The separator
        ' after it is appended in every case.
        If SettingsAccess.GetSettings().Results_AnalysisReportUseColors Then
            ColorFore = SettingsAccess.GetSettings().App_ColorConstrainedDOF
            TextHelpers.AppendStyledText(MyRichTextBox, TextDecoder.DecodeString(-1800249113), SmallFont, ColorText, ColorBack, HorizontalAlignment.Left, True)
        End If
        MyRichTextBox.AppendText(TextDecoder.DecodeString(-1800238318))
    End Sub

End Class
