' Drives the units dialog: choosing one of two preset radios copies a preset table of twenty unit
' names into the unit combo boxes and locks the inputs, while a third radio unlocks them for
' custom entry. When AutoDecimalsCheck is ticked and the form is not in its just-loaded state, the
' presets also overwrite the twenty precision controls from a matching decimals table. The
' validation functions accept either a fully blank set of boxes or a set whose required boxes are
' all filled, and the highlighter paints the missing ones red while the user is part-way through.
' Two comparison functions check the boxes against ModelAndAnalysis.Model.Units so callers can
' tell whether anything changed. Cancel clears the shared _awaitingAnswer flag before the form is
' disposed.
Partial Public Class FrmUnits
    Inherits Form

    ''' <summary>
    ''' When the Option2 preset is selected, this fills all twenty unit fields from ImperialUnits.
    ''' The handler also runs when the radio is unchecked, so the Checked test keeps a deselected
    ''' preset from overwriting the fields.
    ''' </summary>
    Private Sub ShowStandardUnits(ByVal sender As Object, ByVal e As EventArgs) Handles Option2Radio.CheckedChanged
        If Option2Radio.Checked Then
            CoordinatesBox.Text = ModelAndAnalysis.ImperialUnits.Coordinates
            AccelerationBox.Text = ModelAndAnalysis.ImperialUnits.Acceleration
            ElasticModulusBox.Text = ModelAndAnalysis.ImperialUnits.ElasticModulus
            DensityBox.Text = ModelAndAnalysis.ImperialUnits.Density
            StressBox.Text = ModelAndAnalysis.ImperialUnits.Stress
            AreaBox.Text = ModelAndAnalysis.ImperialUnits.Area
            MomentOfInertiaBox.Text = ModelAndAnalysis.ImperialUnits.MomentOfInertia
            SectionDimsBox.Text = ModelAndAnalysis.ImperialUnits.SectionDims
            StiffnessBox.Text = ModelAndAnalysis.ImperialUnits.Stiffness
            ForceBox.Text = ModelAndAnalysis.ImperialUnits.Force
            DistributedLoadBox.Text = ModelAndAnalysis.ImperialUnits.DistributedLoad
            AngleBox.Text = ModelAndAnalysis.ImperialUnits.Angle
            LengthBox.Text = ModelAndAnalysis.ImperialUnits.Length1
            VolumeBox2.Text = ModelAndAnalysis.ImperialUnits.Volume
            MassBox.Text = ModelAndAnalysis.ImperialUnits.Mass
            MomentBox.Text = ModelAndAnalysis.ImperialUnits.Moment
            DisplacementBox.Text = ModelAndAnalysis.ImperialUnits.Displacement
            EnergyBox.Text = ModelAndAnalysis.ImperialUnits.Energy
            StrainBox.Text = ModelAndAnalysis.ImperialUnits.Strain
            UtilizationBox.Text = ModelAndAnalysis.ImperialUnits.Utilization
            ' The text is written before DisableInputControls runs, so the preset values are in
            ' place when the inputs are locked; OnCustomUnitsChecked is where EnableInputControls
            ' reverses this.
            DisableInputControls()
            ' With AutoDecimalsCheck cleared, switching preset changes only the unit names and
            ' leaves every precision value as the user set it.
            If AutoDecimalsCheck.Checked Then
                ' While JustLoadedForm is True, the unit text is still filled but the precision
                ' controls keep the values they held when the form opened, so selecting the preset
                ' during loading does not reset them.
                If JustLoadedForm = False Then
                    CoordinatesPrecision.Value = ModelAndAnalysis.ImperialDecimals.Coordinates
                    AccelerationPrecision2.Value = ModelAndAnalysis.ImperialDecimals.Acceleration
                    ElasticModulusPrecision2.Value = ModelAndAnalysis.ImperialDecimals.ElasticModulus
                    DensityPrecision.Value = ModelAndAnalysis.ImperialDecimals.Density
                    StressPrecision.Value = ModelAndAnalysis.ImperialDecimals.Stress
                    AreaPrecision.Value = ModelAndAnalysis.ImperialDecimals.Area
                    MomentOfInertiaPrecision.Value = ModelAndAnalysis.ImperialDecimals.MomentOfInertia
                    SectionDimsPrecision.Value = ModelAndAnalysis.ImperialDecimals.SectionDims
                    StiffnessPrecision.Value = ModelAndAnalysis.ImperialDecimals.Stiffness
                    ForcePrecision.Value = ModelAndAnalysis.ImperialDecimals.Force
                    DistributedLoadPrecision.Value = ModelAndAnalysis.ImperialDecimals.DistributedLoad
                    AnglePrecision.Value = ModelAndAnalysis.ImperialDecimals.Angle
                    LengthPrecision.Value = ModelAndAnalysis.ImperialDecimals.Length1
                    VolumePrecision.Value = ModelAndAnalysis.ImperialDecimals.Volume
                    MassPrecision.Value = ModelAndAnalysis.ImperialDecimals.Mass
                    MomentPrecision.Value = ModelAndAnalysis.ImperialDecimals.Moment
                    DisplacementPrecision.Value = ModelAndAnalysis.ImperialDecimals.Displacement
                    EnergyPrecision.Value = ModelAndAnalysis.ImperialDecimals.Energy
                    StrainPrecision.Value = ModelAndAnalysis.ImperialDecimals.Strain
                    UtilizationPrecision.Value = ModelAndAnalysis.ImperialDecimals.Utilization
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as ShowStandardUnits, reading the unit names from MetricUnits and the
    ''' precision values from ReportDecimals, and again acting only when Option3Radio becomes
    ''' checked rather than when it is cleared.
    ''' </summary>
    Private Sub ShowAlternateUnits(ByVal sender As Object, ByVal e As EventArgs) Handles Option3Radio.CheckedChanged
        If Option3Radio.Checked Then
            CoordinatesBox.Text = ModelAndAnalysis.MetricUnits.Coordinates
            AccelerationBox.Text = ModelAndAnalysis.MetricUnits.Acceleration
            ElasticModulusBox.Text = ModelAndAnalysis.MetricUnits.ElasticModulus
            DensityBox.Text = ModelAndAnalysis.MetricUnits.Density
            StressBox.Text = ModelAndAnalysis.MetricUnits.Stress
            AreaBox.Text = ModelAndAnalysis.MetricUnits.Area
            MomentOfInertiaBox.Text = ModelAndAnalysis.MetricUnits.MomentOfInertia
            SectionDimsBox.Text = ModelAndAnalysis.MetricUnits.SectionDims
            StiffnessBox.Text = ModelAndAnalysis.MetricUnits.Stiffness
            ForceBox.Text = ModelAndAnalysis.MetricUnits.Force
            DistributedLoadBox.Text = ModelAndAnalysis.MetricUnits.DistributedLoad
            AngleBox.Text = ModelAndAnalysis.MetricUnits.Angle
            LengthBox.Text = ModelAndAnalysis.MetricUnits.Length1
            VolumeBox2.Text = ModelAndAnalysis.MetricUnits.Volume
            MassBox.Text = ModelAndAnalysis.MetricUnits.Mass
            MomentBox.Text = ModelAndAnalysis.MetricUnits.Moment
            DisplacementBox.Text = ModelAndAnalysis.MetricUnits.Displacement
            EnergyBox.Text = ModelAndAnalysis.MetricUnits.Energy
            StrainBox.Text = ModelAndAnalysis.MetricUnits.Strain
            UtilizationBox.Text = ModelAndAnalysis.MetricUnits.Utilization
            DisableInputControls()
            ' The same two guards apply: precision is overwritten only when automatic decimals are
            ' on and the form is past its initial load.
            If AutoDecimalsCheck.Checked Then
                If JustLoadedForm = False Then
                    CoordinatesPrecision.Value = ModelAndAnalysis.ReportDecimals.Coordinates
                    AccelerationPrecision2.Value = ModelAndAnalysis.ReportDecimals.Acceleration
                    ElasticModulusPrecision2.Value = ModelAndAnalysis.ReportDecimals.ElasticModulus
                    DensityPrecision.Value = ModelAndAnalysis.ReportDecimals.Density
                    StressPrecision.Value = ModelAndAnalysis.ReportDecimals.Stress
                    AreaPrecision.Value = ModelAndAnalysis.ReportDecimals.Area
                    MomentOfInertiaPrecision.Value = ModelAndAnalysis.ReportDecimals.MomentOfInertia
                    SectionDimsPrecision.Value = ModelAndAnalysis.ReportDecimals.SectionDims
                    StiffnessPrecision.Value = ModelAndAnalysis.ReportDecimals.Stiffness
                    ForcePrecision.Value = ModelAndAnalysis.ReportDecimals.Force
                    DistributedLoadPrecision.Value = ModelAndAnalysis.ReportDecimals.DistributedLoad
                    AnglePrecision.Value = ModelAndAnalysis.ReportDecimals.Angle
                    LengthPrecision.Value = ModelAndAnalysis.ReportDecimals.Length1
                    VolumePrecision.Value = ModelAndAnalysis.ReportDecimals.Volume
                    MassPrecision.Value = ModelAndAnalysis.ReportDecimals.Mass
                    MomentPrecision.Value = ModelAndAnalysis.ReportDecimals.Moment
                    DisplacementPrecision.Value = ModelAndAnalysis.ReportDecimals.Displacement
                    EnergyPrecision.Value = ModelAndAnalysis.ReportDecimals.Energy
                    StrainPrecision.Value = ModelAndAnalysis.ReportDecimals.Strain
                    UtilizationPrecision.Value = ModelAndAnalysis.ReportDecimals.Utilization
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unchecking this radio does nothing, and checking it leaves the box text unchanged, so custom
    ''' entry starts from whatever the last preset wrote into the boxes.
    ''' </summary>
    Private Sub OnCustomUnitsChecked(ByVal sender As Object, ByVal e As EventArgs) Handles Option4Radio.CheckedChanged
        If Option4Radio.Checked Then
            EnableInputControls()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when all twenty boxes, including StrainBox and UtilizationBox, have empty
    ''' text; a single non-empty box gives False. Because VB string equality treats Nothing and an
    ''' empty string as equal, a Nothing Text also counts as empty, while a space does not.
    ''' </summary>
    Public Function Are20ComboBoxesEmpty() As Boolean
        If CoordinatesBox.Text = String.Empty AndAlso AccelerationBox.Text = String.Empty AndAlso ElasticModulusBox.Text = String.Empty _
            AndAlso DensityBox.Text = String.Empty AndAlso StressBox.Text = String.Empty AndAlso AreaBox.Text = String.Empty _
            AndAlso MomentOfInertiaBox.Text = String.Empty AndAlso SectionDimsBox.Text = String.Empty AndAlso StiffnessBox.Text = String.Empty _
            AndAlso ForceBox.Text = String.Empty AndAlso DistributedLoadBox.Text = String.Empty AndAlso AngleBox.Text = String.Empty _
            AndAlso LengthBox.Text = String.Empty AndAlso VolumeBox2.Text = String.Empty AndAlso MassBox.Text = String.Empty _
            AndAlso MomentBox.Text = String.Empty AndAlso DisplacementBox.Text = String.Empty AndAlso EnergyBox.Text = String.Empty _
             AndAlso StrainBox.Text = String.Empty AndAlso UtilizationBox.Text = String.Empty Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Accepts two states: every box blank, or every required box filled. For example, with all
    ''' boxes filled except CoordinatesBox, the first test fails, the second fails on
    ''' CoordinatesBox, and the function falls through to False.
    ''' </summary>
    Public Function AreComboBoxesAcceptable() As Boolean
        If Are20ComboBoxesEmpty() = True Then
            Return True
        Else
            ' This test covers eighteen boxes; StrainBox and UtilizationBox are not part of it, so
            ' a set with those two blank and the rest filled is accepted.
            If CoordinatesBox.Text <> String.Empty AndAlso AccelerationBox.Text <> String.Empty AndAlso ElasticModulusBox.Text <> String.Empty _
AndAlso DensityBox.Text <> String.Empty AndAlso StressBox.Text <> String.Empty AndAlso AreaBox.Text <> String.Empty _
AndAlso MomentOfInertiaBox.Text <> String.Empty AndAlso SectionDimsBox.Text <> String.Empty AndAlso StiffnessBox.Text <> String.Empty _
AndAlso ForceBox.Text <> String.Empty AndAlso DistributedLoadBox.Text <> String.Empty AndAlso AngleBox.Text <> String.Empty _
AndAlso LengthBox.Text <> String.Empty AndAlso VolumeBox2.Text <> String.Empty AndAlso MassBox.Text <> String.Empty _
AndAlso MomentBox.Text <> String.Empty AndAlso DisplacementBox.Text <> String.Empty AndAlso EnergyBox.Text <> String.Empty Then
                Return True
            End If
        End If
        ' Reached when some boxes hold text and at least one of the eighteen checked boxes is
        ' blank.
        Return False
    End Function

    ''' <summary>
    ''' Runs when the selection changes in any of the eighteen boxes listed in Handles; StrainBox
    ''' and UtilizationBox do not trigger it and are never recoloured here. A blank box turns Tomato
    ''' only when at least one of the twenty boxes has text, so a completely blank form shows no
    ''' warnings.
    ''' </summary>
    Private Sub HighlightEmptyComboBoxes(ByVal sender As Object, ByVal e As EventArgs) Handles CoordinatesBox.SelectedIndexChanged, AccelerationBox.SelectedIndexChanged, ElasticModulusBox.SelectedIndexChanged, DensityBox.SelectedIndexChanged, StressBox.SelectedIndexChanged, AreaBox.SelectedIndexChanged, MomentOfInertiaBox.SelectedIndexChanged, SectionDimsBox.SelectedIndexChanged, StiffnessBox.SelectedIndexChanged, ForceBox.SelectedIndexChanged, DistributedLoadBox.SelectedIndexChanged, AngleBox.SelectedIndexChanged, LengthBox.SelectedIndexChanged, VolumeBox2.SelectedIndexChanged, MassBox.SelectedIndexChanged, MomentBox.SelectedIndexChanged, DisplacementBox.SelectedIndexChanged, EnergyBox.SelectedIndexChanged
        ' Computed once before any colouring so every box is judged against the same snapshot of
        ' the form.
        Dim Are20Empty As Boolean = Are20ComboBoxesEmpty()
        ' The nested form used for CoordinatesBox gives the same result as the single combined
        ' condition used for the other boxes: Tomato only when empty and not all twenty are empty,
        ' Window otherwise.
        If CoordinatesBox.Text = String.Empty Then
            If Are20Empty = False Then
                CoordinatesBox.BackColor = Color.Tomato
            Else
                CoordinatesBox.BackColor = SystemColors.Window
            End If
        Else
            CoordinatesBox.BackColor = SystemColors.Window
        End If
        ' Setting Window in the else branch is what clears a red highlight once the user fills the
        ' box or empties every box.
        If AccelerationBox.Text = String.Empty AndAlso Are20Empty = False Then
            AccelerationBox.BackColor = Color.Tomato
        Else
            AccelerationBox.BackColor = SystemColors.Window
        End If
        If ElasticModulusBox.Text = String.Empty AndAlso Are20Empty = False Then
            ElasticModulusBox.BackColor = Color.Tomato
        Else
            ElasticModulusBox.BackColor = SystemColors.Window
        End If
        If DensityBox.Text = String.Empty AndAlso Are20Empty = False Then
            DensityBox.BackColor = Color.Tomato
        Else
            DensityBox.BackColor = SystemColors.Window
        End If
        If StressBox.Text = String.Empty AndAlso Are20Empty = False Then
            StressBox.BackColor = Color.Tomato
        Else
            StressBox.BackColor = SystemColors.Window
        End If
        If AreaBox.Text = String.Empty AndAlso Are20Empty = False Then
            AreaBox.BackColor = Color.Tomato
        Else
            AreaBox.BackColor = SystemColors.Window
        End If
        If MomentOfInertiaBox.Text = String.Empty AndAlso Are20Empty = False Then
            MomentOfInertiaBox.BackColor = Color.Tomato
        Else
            MomentOfInertiaBox.BackColor = SystemColors.Window
        End If
        If SectionDimsBox.Text = String.Empty AndAlso Are20Empty = False Then
            SectionDimsBox.BackColor = Color.Tomato
        Else
            SectionDimsBox.BackColor = SystemColors.Window
        End If
        If StiffnessBox.Text = String.Empty AndAlso Are20Empty = False Then
            StiffnessBox.BackColor = Color.Tomato
        Else
            StiffnessBox.BackColor = SystemColors.Window
        End If
        If ForceBox.Text = String.Empty AndAlso Are20Empty = False Then
            ForceBox.BackColor = Color.Tomato
        Else
            ForceBox.BackColor = SystemColors.Window
        End If
        If DistributedLoadBox.Text = String.Empty AndAlso Are20Empty = False Then
            DistributedLoadBox.BackColor = Color.Tomato
        Else
            DistributedLoadBox.BackColor = SystemColors.Window
        End If
        If AngleBox.Text = String.Empty AndAlso Are20Empty = False Then
            AngleBox.BackColor = Color.Tomato
        Else
            AngleBox.BackColor = SystemColors.Window
        End If
        If LengthBox.Text = String.Empty AndAlso Are20Empty = False Then
            LengthBox.BackColor = Color.Tomato
        Else
            LengthBox.BackColor = SystemColors.Window
        End If
        If VolumeBox2.Text = String.Empty AndAlso Are20Empty = False Then
            VolumeBox2.BackColor = Color.Tomato
        Else
            VolumeBox2.BackColor = SystemColors.Window
        End If
        If MassBox.Text = String.Empty AndAlso Are20Empty = False Then
            MassBox.BackColor = Color.Tomato
        Else
            MassBox.BackColor = SystemColors.Window
        End If
        If MomentBox.Text = String.Empty AndAlso Are20Empty = False Then
            MomentBox.BackColor = Color.Tomato
        Else
            MomentBox.BackColor = SystemColors.Window
        End If
        If DisplacementBox.Text = String.Empty AndAlso Are20Empty = False Then
            DisplacementBox.BackColor = Color.Tomato
        Else
            DisplacementBox.BackColor = SystemColors.Window
        End If
        If EnergyBox.Text = String.Empty AndAlso Are20Empty = False Then
            EnergyBox.BackColor = Color.Tomato
        Else
            EnergyBox.BackColor = SystemColors.Window
        End If
    End Sub

    ''' <summary>
    ''' Dispose runs after _awaitingAnswer is cleared, so the closed form's resources are released on
    ''' close rather than left until collection.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelButton.Click
        _awaitingAnswer = False
        Dispose()
    End Sub

    ''' <summary>
    ''' Builds a UnitsStructure from all twenty boxes and compares it with the model's current
    ''' units. The result is a Boolean returned as Object: True when the structure differs from
    ''' Model.Units, False when they are equal.
    ''' </summary>
    Private Function UnitsDifferFromCurrent() As Object
        ' A local structure variable needs no New; every one of its twenty unit fields is assigned
        ' below before the comparison.
        Dim units As ModelAndAnalysis.UnitsStructure
        units.Coordinates = CoordinatesBox.Text
        units.Acceleration = AccelerationBox.Text
        units.ElasticModulus = ElasticModulusBox.Text
        units.Density = DensityBox.Text
        units.Stress = StressBox.Text
        units.Area = AreaBox.Text
        units.MomentOfInertia = MomentOfInertiaBox.Text
        units.SectionDims = SectionDimsBox.Text
        units.Stiffness = StiffnessBox.Text
        units.Force = ForceBox.Text
        units.DistributedLoad = DistributedLoadBox.Text
        units.Angle = AngleBox.Text
        units.Length1 = LengthBox.Text
        units.Volume = VolumeBox2.Text
        units.Mass = MassBox.Text
        units.Moment = MomentBox.Text
        units.Displacement = DisplacementBox.Text
        units.Energy = EnergyBox.Text
        units.Strain = StrainBox.Text
        units.Utilization = UtilizationBox.Text
        ' The equality here is UnitsStructure's own = operator, so what counts as a difference is
        ' decided by that operator rather than in this function.
        If ModelAndAnalysis.Model.Units = units Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Compares only a subset of the unit boxes directly with the fields of Model.Units, returning
    ''' a Boolean boxed as Object. For example, changing only AngleBox gives False, while changing
    ''' only ForceBox gives True.
    ''' </summary>
    Private Function AnyConvertedUnitChanged() As Object
        ' The ten fields tested are coordinates, acceleration, elastic modulus, density, stress,
        ' area, moment of inertia, stiffness, force and distributed load. Section dimensions,
        ' angle, length, volume, mass, moment, displacement, energy, strain and utilization are
        ' not compared, so edits to those alone leave the result False. OrElse stops at the first
        ' mismatch found.
        If CoordinatesBox.Text <> ModelAndAnalysis.Model.Units.Coordinates OrElse AccelerationBox.Text <> ModelAndAnalysis.Model.Units.Acceleration _
            OrElse ElasticModulusBox.Text <> ModelAndAnalysis.Model.Units.ElasticModulus OrElse DensityBox.Text <> ModelAndAnalysis.Model.Units.Density _
            OrElse StressBox.Text <> ModelAndAnalysis.Model.Units.Stress OrElse AreaBox.Text <> ModelAndAnalysis.Model.Units.Area _
            OrElse MomentOfInertiaBox.Text <> ModelAndAnalysis.Model.Units.MomentOfInertia OrElse StiffnessBox.Text <> ModelAndAnalysis.Model.Units.Stiffness _
            OrElse ForceBox.Text <> ModelAndAnalysis.Model.Units.Force OrElse DistributedLoadBox.Text <> ModelAndAnalysis.Model.Units.DistributedLoad Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
