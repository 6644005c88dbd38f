' Fills the form's twenty unit combo boxes from the unit conversion tables and applies a unit
' preset whenever one of the two preset radio buttons becomes checked. PopulateComboBoxes offers
' each table's Symbol values as the choices. Each preset handler then sets every box's Text to its
' preset's entry and locks the boxes through DisableInputControls; EnableInputControls unlocks the
' same twenty boxes. When AutoDecimalsCheck is checked and JustLoadedForm is false, a preset also
' overwrites the precision spin boxes with its own decimals set. SaveDecimals reads those spin
' boxes, so the model receives whatever a preset or the user left in them last.
Partial Public Class FrmUnits
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every precision spin box into the current model's Decimals. The spin box paired with
    ''' each quantity here must match the one the preset handlers write. For example, CoordinatesPrecision
    ''' is Coordinates and ForcePrecision is Force in both places. Otherwise a preset would fill one
    ''' box and a different quantity would be saved from it.
    ''' </summary>
    Private Sub SaveDecimals()

        ' The assignments do not depend on each other, so their order does not matter. The Length1
        ' field is fed by LengthPrecision, and the two spin boxes with a 2 suffix feed
        ' Acceleration and ElasticModulus, following the same pairing the preset handlers use.
        ModelAndAnalysis.Model.Decimals.Coordinates = CoordinatesPrecision.Value
        ModelAndAnalysis.Model.Decimals.Acceleration = AccelerationPrecision2.Value
        ModelAndAnalysis.Model.Decimals.ElasticModulus = ElasticModulusPrecision2.Value
        ModelAndAnalysis.Model.Decimals.Density = DensityPrecision.Value
        ModelAndAnalysis.Model.Decimals.Stress = StressPrecision.Value
        ModelAndAnalysis.Model.Decimals.Area = AreaPrecision.Value
        ModelAndAnalysis.Model.Decimals.MomentOfInertia = MomentOfInertiaPrecision.Value
        ModelAndAnalysis.Model.Decimals.SectionDims = SectionDimsPrecision.Value
        ModelAndAnalysis.Model.Decimals.Stiffness = StiffnessPrecision.Value
        ModelAndAnalysis.Model.Decimals.Force = ForcePrecision.Value
        ModelAndAnalysis.Model.Decimals.DistributedLoad = DistributedLoadPrecision.Value
        ModelAndAnalysis.Model.Decimals.Angle = AnglePrecision.Value
        ModelAndAnalysis.Model.Decimals.Length1 = LengthPrecision.Value
        ModelAndAnalysis.Model.Decimals.Volume = VolumePrecision.Value
        ModelAndAnalysis.Model.Decimals.Mass = MassPrecision.Value
        ModelAndAnalysis.Model.Decimals.Moment = MomentPrecision.Value
        ModelAndAnalysis.Model.Decimals.Displacement = DisplacementPrecision.Value
        ModelAndAnalysis.Model.Decimals.Energy = EnergyPrecision.Value
        ModelAndAnalysis.Model.Decimals.Strain = StrainPrecision.Value
        ModelAndAnalysis.Model.Decimals.Utilization = UtilizationPrecision.Value

    End Sub


    ''' <summary>
    ''' Undoes DisableInputControls box for box. Both methods must name the same twenty boxes, or a
    ''' box locked by a preset would stay locked after this runs.
    ''' </summary>
    Private Sub EnableInputControls()
        CoordinatesBox.Enabled = True
        AccelerationBox.Enabled = True
        ElasticModulusBox.Enabled = True
        DensityBox.Enabled = True
        StressBox.Enabled = True
        AreaBox.Enabled = True
        MomentOfInertiaBox.Enabled = True
        SectionDimsBox.Enabled = True
        StiffnessBox.Enabled = True
        ForceBox.Enabled = True
        DistributedLoadBox.Enabled = True
        AngleBox.Enabled = True
        LengthBox.Enabled = True
        VolumeBox2.Enabled = True
        MassBox.Enabled = True
        MomentBox.Enabled = True
        DisplacementBox.Enabled = True
        EnergyBox.Enabled = True
        StrainBox.Enabled = True
        UtilizationBox.Enabled = True

    End Sub

    ''' <summary>
    ''' Each preset handler calls this right after writing its units. The preset's values then
    ''' cannot be edited in the boxes until EnableInputControls runs again.
    ''' </summary>
    Private Sub DisableInputControls()
        CoordinatesBox.Enabled = False
        AccelerationBox.Enabled = False
        ElasticModulusBox.Enabled = False
        DensityBox.Enabled = False
        StressBox.Enabled = False
        AreaBox.Enabled = False
        MomentOfInertiaBox.Enabled = False
        SectionDimsBox.Enabled = False
        StiffnessBox.Enabled = False
        ForceBox.Enabled = False
        DistributedLoadBox.Enabled = False
        AngleBox.Enabled = False
        LengthBox.Enabled = False
        VolumeBox2.Enabled = False
        MassBox.Enabled = False
        MomentBox.Enabled = False
        DisplacementBox.Enabled = False
        EnergyBox.Enabled = False
        StrainBox.Enabled = False
        UtilizationBox.Enabled = False

    End Sub

    ''' <summary>
    ''' Rebuilds the choice list of every unit box from its table. Each block clears the box before
    ''' adding, so calling this a second time replaces the entries instead of duplicating them.
    ''' </summary>
    Sub PopulateComboBoxes()
        CoordinatesBox.Items.Clear()
        ' Item i of a box is the Symbol of entry i of its table, so an item's position in the box
        ' matches the entry's position in the table. A table of length zero gives al(-1), an empty
        ' array; the loop never runs and the box ends up with no items.
        Dim al(UnitConversionTables.Tables.LengthUnits.Length - 1) As String

        For i = 0 To UnitConversionTables.Tables.LengthUnits.Length - 1
            al(i) = UnitConversionTables.Tables.LengthUnits(i).Symbol
        Next

        CoordinatesBox.Items.AddRange(al)

        AccelerationBox.Items.Clear()
        ' ReDim without Preserve gives a fresh array sized to the new table. Because the loop
        ' overwrites every slot before AddRange, nothing from the previous table carries over. For
        ' example, a three-entry table makes al(0) to al(2), and the loop runs for i = 0, 1 and 2.
        ReDim al(UnitConversionTables.Tables.AccelerationUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.AccelerationUnits.Length - 1
            al(i) = UnitConversionTables.Tables.AccelerationUnits(i).Symbol
        Next

        AccelerationBox.Items.AddRange(al)

        ' The pressure table feeds both the elastic modulus box here and the stress box
        ' (StressBox). Any change to the pressure units affects both.
        ElasticModulusBox.Items.Clear()
        ReDim al(UnitConversionTables.Tables.StressUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.StressUnits.Length - 1
            al(i) = UnitConversionTables.Tables.StressUnits(i).Symbol
        Next

        ElasticModulusBox.Items.AddRange(al)


        DensityBox.Items.Clear()
        ReDim al(UnitConversionTables.Tables.DensityUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.DensityUnits.Length - 1
            al(i) = UnitConversionTables.Tables.DensityUnits(i).Symbol
        Next

        DensityBox.Items.AddRange(al)

        StressBox.Items.Clear()
        ' This reads the same StressUnits table as ElasticModulusBox, so both boxes list identical
        ' symbols in identical order.
        ReDim al(UnitConversionTables.Tables.StressUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.StressUnits.Length - 1
            al(i) = UnitConversionTables.Tables.StressUnits(i).Symbol
        Next

        StressBox.Items.AddRange(al)

        AreaBox.Items.Clear()
        ReDim al(UnitConversionTables.Tables.AreaUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.AreaUnits.Length - 1
            al(i) = UnitConversionTables.Tables.AreaUnits(i).Symbol
        Next

        AreaBox.Items.AddRange(al)

        MomentOfInertiaBox.Items.Clear()
        ReDim al(UnitConversionTables.Tables.MomentOfInertiaUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.MomentOfInertiaUnits.Length - 1
            al(i) = UnitConversionTables.Tables.MomentOfInertiaUnits(i).Symbol
        Next

        MomentOfInertiaBox.Items.AddRange(al)

        ' The length table also feeds the section dimension box, LengthBox and the displacement
        ' box (DisplacementBox). These four lists always hold the same entries.
        SectionDimsBox.Items.Clear()
        ReDim al(UnitConversionTables.Tables.LengthUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.LengthUnits.Length - 1
            al(i) = UnitConversionTables.Tables.LengthUnits(i).Symbol
        Next

        SectionDimsBox.Items.AddRange(al)

        ' The force-per-length table feeds both the stiffness box here and the distributed load
        ' box (DistributedLoadBox).
        StiffnessBox.Items.Clear()
        ' StiffnessUnits is read again later for DistributedLoadBox. This file has no separate
        ' table for distributed loads.
        ReDim al(UnitConversionTables.Tables.StiffnessUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.StiffnessUnits.Length - 1
            al(i) = UnitConversionTables.Tables.StiffnessUnits(i).Symbol
        Next

        StiffnessBox.Items.AddRange(al)


        ForceBox.Items.Clear()
        ReDim al(UnitConversionTables.Tables.ForceUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.ForceUnits.Length - 1
            al(i) = UnitConversionTables.Tables.ForceUnits(i).Symbol
        Next

        ForceBox.Items.AddRange(al)

        DistributedLoadBox.Items.Clear()
        ' This mirrors the StiffnessBox block above, so the two boxes offer identical choices.
        ReDim al(UnitConversionTables.Tables.StiffnessUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.StiffnessUnits.Length - 1
            al(i) = UnitConversionTables.Tables.StiffnessUnits(i).Symbol
        Next

        DistributedLoadBox.Items.AddRange(al)

        AngleBox.Items.Clear()
        ReDim al(UnitConversionTables.Tables.AngleUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.AngleUnits.Length - 1
            al(i) = UnitConversionTables.Tables.AngleUnits(i).Symbol
        Next

        AngleBox.Items.AddRange(al)


        LengthBox.Items.Clear()
        ' This is the third box built from LengthUnits after CoordinatesBox and SectionDimsBox.
        ' DisplacementBox below is the fourth.
        ReDim al(UnitConversionTables.Tables.LengthUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.LengthUnits.Length - 1
            al(i) = UnitConversionTables.Tables.LengthUnits(i).Symbol
        Next

        LengthBox.Items.AddRange(al)

        VolumeBox2.Items.Clear()
        ReDim al(UnitConversionTables.Tables.VolumeUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.VolumeUnits.Length - 1
            al(i) = UnitConversionTables.Tables.VolumeUnits(i).Symbol
        Next

        VolumeBox2.Items.AddRange(al)

        MassBox.Items.Clear()
        ReDim al(UnitConversionTables.Tables.MassUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.MassUnits.Length - 1
            al(i) = UnitConversionTables.Tables.MassUnits(i).Symbol
        Next

        MassBox.Items.AddRange(al)

        MomentBox.Items.Clear()
        ReDim al(UnitConversionTables.Tables.MomentUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.MomentUnits.Length - 1
            al(i) = UnitConversionTables.Tables.MomentUnits(i).Symbol
        Next

        MomentBox.Items.AddRange(al)

        DisplacementBox.Items.Clear()
        ' A change to LengthUnits shows up in CoordinatesBox, SectionDimsBox, LengthBox and this
        ' box together.
        ReDim al(UnitConversionTables.Tables.LengthUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.LengthUnits.Length - 1
            al(i) = UnitConversionTables.Tables.LengthUnits(i).Symbol
        Next

        DisplacementBox.Items.AddRange(al)

        EnergyBox.Items.Clear()
        ReDim al(UnitConversionTables.Tables.EnergyUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.EnergyUnits.Length - 1
            al(i) = UnitConversionTables.Tables.EnergyUnits(i).Symbol
        Next

        EnergyBox.Items.AddRange(al)

        StrainBox.Items.Clear()
        ReDim al(UnitConversionTables.Tables.StrainUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.StrainUnits.Length - 1
            al(i) = UnitConversionTables.Tables.StrainUnits(i).Symbol
        Next

        StrainBox.Items.AddRange(al)

        UtilizationBox.Items.Clear()
        ' UtilizationBox is the last of the twenty boxes, matching the last entry in
        ' EnableInputControls, DisableInputControls and SaveDecimals.
        ReDim al(UnitConversionTables.Tables.UtilizationUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.UtilizationUnits.Length - 1
            al(i) = UnitConversionTables.Tables.UtilizationUnits(i).Symbol
        Next

        UtilizationBox.Items.AddRange(al)


    End Sub

    ''' <summary>
    ''' CheckedChanged is raised both when the button becomes checked and when it loses its check.
    ''' The test below limits the work to the moment it is selected, so clearing it changes nothing.
    ''' </summary>
    Private Sub OnUnitSetAChecked(sender As Object, e As EventArgs) Handles Option0Radio.CheckedChanged

        If Option0Radio.Checked = True Then

            ' Units from BlankUnits are written to every box before the decimals check. They are
            ' therefore applied even while the form is loading.
            CoordinatesBox.Text = ModelAndAnalysis.BlankUnits.Coordinates
            AccelerationBox.Text = ModelAndAnalysis.BlankUnits.Acceleration
            ElasticModulusBox.Text = ModelAndAnalysis.BlankUnits.ElasticModulus
            DensityBox.Text = ModelAndAnalysis.BlankUnits.Density
            StressBox.Text = ModelAndAnalysis.BlankUnits.Stress
            AreaBox.Text = ModelAndAnalysis.BlankUnits.Area
            MomentOfInertiaBox.Text = ModelAndAnalysis.BlankUnits.MomentOfInertia
            SectionDimsBox.Text = ModelAndAnalysis.BlankUnits.SectionDims
            StiffnessBox.Text = ModelAndAnalysis.BlankUnits.Stiffness
            ForceBox.Text = ModelAndAnalysis.BlankUnits.Force
            DistributedLoadBox.Text = ModelAndAnalysis.BlankUnits.DistributedLoad
            AngleBox.Text = ModelAndAnalysis.BlankUnits.Angle
            LengthBox.Text = ModelAndAnalysis.BlankUnits.Length1
            VolumeBox2.Text = ModelAndAnalysis.BlankUnits.Volume
            MassBox.Text = ModelAndAnalysis.BlankUnits.Mass
            MomentBox.Text = ModelAndAnalysis.BlankUnits.Moment
            DisplacementBox.Text = ModelAndAnalysis.BlankUnits.Displacement
            EnergyBox.Text = ModelAndAnalysis.BlankUnits.Energy
            StrainBox.Text = ModelAndAnalysis.BlankUnits.Strain
            UtilizationBox.Text = ModelAndAnalysis.BlankUnits.Utilization

            ' The lock is applied after the Text assignments and also holds on the early exit
            ' below. The boxes stay disabled once this handler returns.
            DisableInputControls()

            ' With AutoDecimalsCheck cleared, the spin boxes keep their current values.
            ' SaveDecimals later stores those values unchanged.
            If AutoDecimalsCheck.Checked Then
                ' While JustLoadedForm is true, the handler stops here. Selecting this preset
                ' during loading sets the units but leaves the precision values already in the
                ' spin boxes intact.
                If JustLoadedForm Then
                    Exit Sub
                End If
                ' DefaultDecimals is the decimals set paired with BlankUnits. Each spin box gets
                ' the field that SaveDecimals later writes it back to; for example,
                ' LengthPrecision takes DefaultDecimals.Length1 here and is saved into
                ' Decimals.Length1.
                CoordinatesPrecision.Value = ModelAndAnalysis.DefaultDecimals.Coordinates
                AccelerationPrecision2.Value = ModelAndAnalysis.DefaultDecimals.Acceleration
                ElasticModulusPrecision2.Value = ModelAndAnalysis.DefaultDecimals.ElasticModulus
                DensityPrecision.Value = ModelAndAnalysis.DefaultDecimals.Density
                StressPrecision.Value = ModelAndAnalysis.DefaultDecimals.Stress
                AreaPrecision.Value = ModelAndAnalysis.DefaultDecimals.Area
                MomentOfInertiaPrecision.Value = ModelAndAnalysis.DefaultDecimals.MomentOfInertia
                SectionDimsPrecision.Value = ModelAndAnalysis.DefaultDecimals.SectionDims
                StiffnessPrecision.Value = ModelAndAnalysis.DefaultDecimals.Stiffness
                ForcePrecision.Value = ModelAndAnalysis.DefaultDecimals.Force
                DistributedLoadPrecision.Value = ModelAndAnalysis.DefaultDecimals.DistributedLoad
                AnglePrecision.Value = ModelAndAnalysis.DefaultDecimals.Angle
                LengthPrecision.Value = ModelAndAnalysis.DefaultDecimals.Length1
                VolumePrecision.Value = ModelAndAnalysis.DefaultDecimals.Volume
                MassPrecision.Value = ModelAndAnalysis.DefaultDecimals.Mass
                MomentPrecision.Value = ModelAndAnalysis.DefaultDecimals.Moment
                DisplacementPrecision.Value = ModelAndAnalysis.DefaultDecimals.Displacement
                EnergyPrecision.Value = ModelAndAnalysis.DefaultDecimals.Energy
                StrainPrecision.Value = ModelAndAnalysis.DefaultDecimals.Strain
                UtilizationPrecision.Value = ModelAndAnalysis.DefaultDecimals.Utilization
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies SIMillimetreUnits to the unit boxes under the same rules as the first preset: units are
    ''' always written and locked, and decimals only when automatic decimals are on and the form is
    ''' not loading.
    ''' </summary>
    Private Sub OnUnitSetBChecked(sender As Object, e As EventArgs) Handles Option1Radio2.CheckedChanged

        ' This handler also runs when the button is cleared, so the same Checked test as the first
        ' preset keeps that case from reapplying units.
        If Option1Radio2.Checked = True Then

            ' The order matches the first preset box for box. Only the source changes, to
            ' SIMillimetreUnits, so the two handlers must stay in step when a quantity is added.
            CoordinatesBox.Text = ModelAndAnalysis.SIMillimetreUnits.Coordinates
            AccelerationBox.Text = ModelAndAnalysis.SIMillimetreUnits.Acceleration
            ElasticModulusBox.Text = ModelAndAnalysis.SIMillimetreUnits.ElasticModulus
            DensityBox.Text = ModelAndAnalysis.SIMillimetreUnits.Density
            StressBox.Text = ModelAndAnalysis.SIMillimetreUnits.Stress
            AreaBox.Text = ModelAndAnalysis.SIMillimetreUnits.Area
            MomentOfInertiaBox.Text = ModelAndAnalysis.SIMillimetreUnits.MomentOfInertia
            SectionDimsBox.Text = ModelAndAnalysis.SIMillimetreUnits.SectionDims
            StiffnessBox.Text = ModelAndAnalysis.SIMillimetreUnits.Stiffness
            ForceBox.Text = ModelAndAnalysis.SIMillimetreUnits.Force
            DistributedLoadBox.Text = ModelAndAnalysis.SIMillimetreUnits.DistributedLoad
            AngleBox.Text = ModelAndAnalysis.SIMillimetreUnits.Angle
            LengthBox.Text = ModelAndAnalysis.SIMillimetreUnits.Length1
            VolumeBox2.Text = ModelAndAnalysis.SIMillimetreUnits.Volume
            MassBox.Text = ModelAndAnalysis.SIMillimetreUnits.Mass
            MomentBox.Text = ModelAndAnalysis.SIMillimetreUnits.Moment
            DisplacementBox.Text = ModelAndAnalysis.SIMillimetreUnits.Displacement
            EnergyBox.Text = ModelAndAnalysis.SIMillimetreUnits.Energy
            StrainBox.Text = ModelAndAnalysis.SIMillimetreUnits.Strain
            UtilizationBox.Text = ModelAndAnalysis.SIMillimetreUnits.Utilization

            ' As in the first preset, locking follows the Text assignments so every box holds a
            ' SIMillimetreUnits value before it is disabled.
            DisableInputControls()

            If AutoDecimalsCheck.Checked Then
                ' Exiting here during loading leaves the SIMillimetreUnits values written and the
                ' boxes locked, but the spin boxes untouched.
                If JustLoadedForm Then
                    Exit Sub
                End If
                ' MetricDecimals is the decimals set this preset pairs with, while DefaultDecimals
                ' belongs only to the first preset. Each spin box takes the same-named field, so
                ' SaveDecimals stores MetricDecimals back unchanged unless the user edits a box.
                CoordinatesPrecision.Value = ModelAndAnalysis.MetricDecimals.Coordinates
                AccelerationPrecision2.Value = ModelAndAnalysis.MetricDecimals.Acceleration
                ElasticModulusPrecision2.Value = ModelAndAnalysis.MetricDecimals.ElasticModulus
                DensityPrecision.Value = ModelAndAnalysis.MetricDecimals.Density
                StressPrecision.Value = ModelAndAnalysis.MetricDecimals.Stress
                AreaPrecision.Value = ModelAndAnalysis.MetricDecimals.Area
                MomentOfInertiaPrecision.Value = ModelAndAnalysis.MetricDecimals.MomentOfInertia
                SectionDimsPrecision.Value = ModelAndAnalysis.MetricDecimals.SectionDims
                StiffnessPrecision.Value = ModelAndAnalysis.MetricDecimals.Stiffness
                ForcePrecision.Value = ModelAndAnalysis.MetricDecimals.Force
                DistributedLoadPrecision.Value = ModelAndAnalysis.MetricDecimals.DistributedLoad
                AnglePrecision.Value = ModelAndAnalysis.MetricDecimals.Angle
                LengthPrecision.Value = ModelAndAnalysis.MetricDecimals.Length1
                VolumePrecision.Value = ModelAndAnalysis.MetricDecimals.Volume
                MassPrecision.Value = ModelAndAnalysis.MetricDecimals.Mass
                MomentPrecision.Value = ModelAndAnalysis.MetricDecimals.Moment
                DisplacementPrecision.Value = ModelAndAnalysis.MetricDecimals.Displacement
                EnergyPrecision.Value = ModelAndAnalysis.MetricDecimals.Energy
                StrainPrecision.Value = ModelAndAnalysis.MetricDecimals.Strain
                UtilizationPrecision.Value = ModelAndAnalysis.MetricDecimals.Utilization
            End If
        End If

    End Sub

End Class
