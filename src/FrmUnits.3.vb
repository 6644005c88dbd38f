Partial Public Class FrmUnits
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every precision spin box into the current model's Decimals. The spin box paired with
    ''' each quantity here must match the one the preset handlers write. For example, TrussNumeric08
    ''' is Coordinates and TrussNumeric11 is Force in both places. Otherwise a preset would fill one
    ''' box and a different quantity would be saved from it.
    ''' </summary>
    Private Sub ReadDecimalSettings()

        ModelAndAnalysis.Model.Decimals.Coordinates = TrussNumeric08.Value
        ModelAndAnalysis.Model.Decimals.Acceleration = AccelerationPrecision2.Value
        ModelAndAnalysis.Model.Decimals.ElasticModulus = ElasticModulusPrecision2.Value
        ModelAndAnalysis.Model.Decimals.Density = DensityPrecision.Value
        ModelAndAnalysis.Model.Decimals.Stress = TrussNumeric05.Value
        ModelAndAnalysis.Model.Decimals.Area = AreaPrecision.Value
        ModelAndAnalysis.Model.Decimals.MomentOfInertia = MomentOfInertiaPrecision.Value
        ModelAndAnalysis.Model.Decimals.SectionDims = SectionDimsPrecision.Value
        ModelAndAnalysis.Model.Decimals.Stiffness = StiffnessPrecision.Value
        ModelAndAnalysis.Model.Decimals.Force = TrussNumeric11.Value
        ModelAndAnalysis.Model.Decimals.DistributedLoad = DistributedLoadPrecision.Value
        ModelAndAnalysis.Model.Decimals.Angle = AnglePrecision.Value
        ModelAndAnalysis.Model.Decimals.Length1 = TrussNumeric10.Value
        ModelAndAnalysis.Model.Decimals.Volume = TrussNumeric07.Value
        ModelAndAnalysis.Model.Decimals.Mass = TrussNumeric06.Value
        ModelAndAnalysis.Model.Decimals.Moment = TrussNumeric02.Value
        ModelAndAnalysis.Model.Decimals.Displacement = TrussNumeric09.Value
        ModelAndAnalysis.Model.Decimals.Energy = TrussNumeric01.Value
        ModelAndAnalysis.Model.Decimals.Strain = TrussNumeric04.Value
        ModelAndAnalysis.Model.Decimals.Utilization = TrussNumeric03.Value

    End Sub


    ''' <summary>
    ''' Must name the same controls as DisableInputControls. A box left out of one list would stay
    ''' locked, or stay editable, after switching between a preset and manual entry.
    ''' </summary>
    Private Sub EnableInputControls()
        TrussCombo05.Enabled = True
        TrussCombo07.Enabled = True
        TrussCombo02.Enabled = True
        TrussCombo01.Enabled = True
        TrussCombo03.Enabled = True
        TrussCombo04.Enabled = True
        TrussCombo06.Enabled = True
        TrussCombo14.Enabled = True
        TrussCombo09.Enabled = True
        TrussCombo16.Enabled = True
        TrussCombo08.Enabled = True
        TrussCombo11.Enabled = True
        TrussCombo15.Enabled = True
        VolumeBox2.Enabled = True
        MassBox.Enabled = True
        TrussCombo10.Enabled = True
        TrussCombo12.Enabled = True
        TrussCombo13.Enabled = True
        StrainBox.Enabled = True
        UtilizationBox.Enabled = True

    End Sub

    ''' <summary>
    ''' Covers every unit box that a preset handler writes. A box added to the handlers also belongs
    ''' here and in EnableInputControls.
    ''' </summary>
    Private Sub DisableInputControls()
        TrussCombo05.Enabled = False
        TrussCombo07.Enabled = False
        TrussCombo02.Enabled = False
        TrussCombo01.Enabled = False
        TrussCombo03.Enabled = False
        TrussCombo04.Enabled = False
        TrussCombo06.Enabled = False
        TrussCombo14.Enabled = False
        TrussCombo09.Enabled = False
        TrussCombo16.Enabled = False
        TrussCombo08.Enabled = False
        TrussCombo11.Enabled = False
        TrussCombo15.Enabled = False
        VolumeBox2.Enabled = False
        MassBox.Enabled = False
        TrussCombo10.Enabled = False
        TrussCombo12.Enabled = False
        TrussCombo13.Enabled = False
        StrainBox.Enabled = False
        UtilizationBox.Enabled = False

    End Sub

    ''' <summary>
    ''' Fills each unit box from its conversion table. Every box is cleared first, so calling this
    ''' again does not duplicate entries.
    ''' </summary>
    Sub PopulateComboBoxes()
        TrussCombo05.Items.Clear()
        ' One scratch array is reused for every table. Each ReDim without Preserve discards the
        ' previous contents, which the preceding AddRange has already added to its box. An empty
        ' table gives a zero-length array and an empty box.
        Dim al(UnitConversionTables.Tables.LengthUnits.Length - 1) As String

        For i = 0 To UnitConversionTables.Tables.LengthUnits.Length - 1
            al(i) = UnitConversionTables.Tables.LengthUnits(i).Symbol
        Next

        ' Items are added in table order, so a box's SelectedIndex is also the index into the
        ' table it was filled from.
        TrussCombo05.Items.AddRange(al)

        TrussCombo07.Items.Clear()
        ReDim al(UnitConversionTables.Tables.AccelerationUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.AccelerationUnits.Length - 1
            al(i) = UnitConversionTables.Tables.AccelerationUnits(i).Symbol
        Next

        TrussCombo07.Items.AddRange(al)

        ' The pressure table feeds both the elastic modulus box here and the stress box
        ' (TrussCombo03). Any change to the pressure units affects both.
        TrussCombo02.Items.Clear()
        ReDim al(UnitConversionTables.Tables.StressUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.StressUnits.Length - 1
            al(i) = UnitConversionTables.Tables.StressUnits(i).Symbol
        Next

        TrussCombo02.Items.AddRange(al)


        TrussCombo01.Items.Clear()
        ReDim al(UnitConversionTables.Tables.DensityUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.DensityUnits.Length - 1
            al(i) = UnitConversionTables.Tables.DensityUnits(i).Symbol
        Next

        TrussCombo01.Items.AddRange(al)

        TrussCombo03.Items.Clear()
        ReDim al(UnitConversionTables.Tables.StressUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.StressUnits.Length - 1
            al(i) = UnitConversionTables.Tables.StressUnits(i).Symbol
        Next

        TrussCombo03.Items.AddRange(al)

        TrussCombo04.Items.Clear()
        ReDim al(UnitConversionTables.Tables.AreaUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.AreaUnits.Length - 1
            al(i) = UnitConversionTables.Tables.AreaUnits(i).Symbol
        Next

        TrussCombo04.Items.AddRange(al)

        TrussCombo06.Items.Clear()
        ReDim al(UnitConversionTables.Tables.MomentOfInertiaUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.MomentOfInertiaUnits.Length - 1
            al(i) = UnitConversionTables.Tables.MomentOfInertiaUnits(i).Symbol
        Next

        TrussCombo06.Items.AddRange(al)

        ' The length table also feeds the section dimension box, TrussCombo15 and the displacement
        ' box (TrussCombo12). These four lists always hold the same entries.
        TrussCombo14.Items.Clear()
        ReDim al(UnitConversionTables.Tables.LengthUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.LengthUnits.Length - 1
            al(i) = UnitConversionTables.Tables.LengthUnits(i).Symbol
        Next

        TrussCombo14.Items.AddRange(al)

        ' The force-per-length table feeds both the stiffness box here and the distributed load
        ' box (TrussCombo08).
        TrussCombo09.Items.Clear()
        ReDim al(UnitConversionTables.Tables.StiffnessUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.StiffnessUnits.Length - 1
            al(i) = UnitConversionTables.Tables.StiffnessUnits(i).Symbol
        Next

        TrussCombo09.Items.AddRange(al)


        TrussCombo16.Items.Clear()
        ReDim al(UnitConversionTables.Tables.ForceUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.ForceUnits.Length - 1
            al(i) = UnitConversionTables.Tables.ForceUnits(i).Symbol
        Next

        TrussCombo16.Items.AddRange(al)

        TrussCombo08.Items.Clear()
        ReDim al(UnitConversionTables.Tables.StiffnessUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.StiffnessUnits.Length - 1
            al(i) = UnitConversionTables.Tables.StiffnessUnits(i).Symbol
        Next

        TrussCombo08.Items.AddRange(al)

        TrussCombo11.Items.Clear()
        ReDim al(UnitConversionTables.Tables.AngleUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.AngleUnits.Length - 1
            al(i) = UnitConversionTables.Tables.AngleUnits(i).Symbol
        Next

        TrussCombo11.Items.AddRange(al)


        TrussCombo15.Items.Clear()
        ReDim al(UnitConversionTables.Tables.LengthUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.LengthUnits.Length - 1
            al(i) = UnitConversionTables.Tables.LengthUnits(i).Symbol
        Next

        TrussCombo15.Items.AddRange(al)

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

        TrussCombo10.Items.Clear()
        ReDim al(UnitConversionTables.Tables.MomentUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.MomentUnits.Length - 1
            al(i) = UnitConversionTables.Tables.MomentUnits(i).Symbol
        Next

        TrussCombo10.Items.AddRange(al)

        TrussCombo12.Items.Clear()
        ReDim al(UnitConversionTables.Tables.LengthUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.LengthUnits.Length - 1
            al(i) = UnitConversionTables.Tables.LengthUnits(i).Symbol
        Next

        TrussCombo12.Items.AddRange(al)

        TrussCombo13.Items.Clear()
        ReDim al(UnitConversionTables.Tables.EnergyUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.EnergyUnits.Length - 1
            al(i) = UnitConversionTables.Tables.EnergyUnits(i).Symbol
        Next

        TrussCombo13.Items.AddRange(al)

        StrainBox.Items.Clear()
        ReDim al(UnitConversionTables.Tables.StrainUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.StrainUnits.Length - 1
            al(i) = UnitConversionTables.Tables.StrainUnits(i).Symbol
        Next

        StrainBox.Items.AddRange(al)

        UtilizationBox.Items.Clear()
        ReDim al(UnitConversionTables.Tables.UtilizationUnits.Length - 1)
        For i = 0 To UnitConversionTables.Tables.UtilizationUnits.Length - 1
            al(i) = UnitConversionTables.Tables.UtilizationUnits(i).Symbol
        Next

        UtilizationBox.Items.AddRange(al)


    End Sub

    ''' <summary>
    ''' Applies the first preset unit system to all unit boxes and locks them. When automatic
    ''' decimals are on and the form is not loading, it also resets the precision boxes to
    ''' DefaultDecimals.
    ''' </summary>
    Private Sub OnUnitSetAChecked(sender As Object, e As EventArgs) Handles Option0Radio.CheckedChanged

        ' The preset is applied only while this radio is checked. A call that arrives as the radio
        ' is being cleared changes nothing.
        If Option0Radio.Checked = True Then

            TrussCombo05.Text = ModelAndAnalysis.BlankUnits.Coordinates
            TrussCombo07.Text = ModelAndAnalysis.BlankUnits.Acceleration
            TrussCombo02.Text = ModelAndAnalysis.BlankUnits.ElasticModulus
            TrussCombo01.Text = ModelAndAnalysis.BlankUnits.Density
            TrussCombo03.Text = ModelAndAnalysis.BlankUnits.Stress
            TrussCombo04.Text = ModelAndAnalysis.BlankUnits.Area
            TrussCombo06.Text = ModelAndAnalysis.BlankUnits.MomentOfInertia
            TrussCombo14.Text = ModelAndAnalysis.BlankUnits.SectionDims
            TrussCombo09.Text = ModelAndAnalysis.BlankUnits.Stiffness
            TrussCombo16.Text = ModelAndAnalysis.BlankUnits.Force
            TrussCombo08.Text = ModelAndAnalysis.BlankUnits.DistributedLoad
            TrussCombo11.Text = ModelAndAnalysis.BlankUnits.Angle
            TrussCombo15.Text = ModelAndAnalysis.BlankUnits.Length1
            VolumeBox2.Text = ModelAndAnalysis.BlankUnits.Volume
            MassBox.Text = ModelAndAnalysis.BlankUnits.Mass
            TrussCombo10.Text = ModelAndAnalysis.BlankUnits.Moment
            TrussCombo12.Text = ModelAndAnalysis.BlankUnits.Displacement
            TrussCombo13.Text = ModelAndAnalysis.BlankUnits.Energy
            StrainBox.Text = ModelAndAnalysis.BlankUnits.Strain
            UtilizationBox.Text = ModelAndAnalysis.BlankUnits.Utilization

            ' Locks the unit boxes after they are filled, so the preset cannot be edited by hand
            ' while this option is selected.
            DisableInputControls()

            ' Preset decimals replace the spin box values only when automatic decimals are on.
            ' With the box unchecked, the user's own precision survives a change of unit system.
            If AutoDecimalsCheck.Checked Then
                ' While the form is still loading, leave here so the spin boxes keep the decimals
                ' already stored in the model. The preset units above are still written and the
                ' unit boxes are still locked, because this exit comes after both.
                If JustLoadedForm Then
                    Exit Sub
                End If
                TrussNumeric08.Value = ModelAndAnalysis.DefaultDecimals.Coordinates
                AccelerationPrecision2.Value = ModelAndAnalysis.DefaultDecimals.Acceleration
                ElasticModulusPrecision2.Value = ModelAndAnalysis.DefaultDecimals.ElasticModulus
                DensityPrecision.Value = ModelAndAnalysis.DefaultDecimals.Density
                TrussNumeric05.Value = ModelAndAnalysis.DefaultDecimals.Stress
                AreaPrecision.Value = ModelAndAnalysis.DefaultDecimals.Area
                MomentOfInertiaPrecision.Value = ModelAndAnalysis.DefaultDecimals.MomentOfInertia
                SectionDimsPrecision.Value = ModelAndAnalysis.DefaultDecimals.SectionDims
                StiffnessPrecision.Value = ModelAndAnalysis.DefaultDecimals.Stiffness
                TrussNumeric11.Value = ModelAndAnalysis.DefaultDecimals.Force
                DistributedLoadPrecision.Value = ModelAndAnalysis.DefaultDecimals.DistributedLoad
                AnglePrecision.Value = ModelAndAnalysis.DefaultDecimals.Angle
                TrussNumeric10.Value = ModelAndAnalysis.DefaultDecimals.Length1
                TrussNumeric07.Value = ModelAndAnalysis.DefaultDecimals.Volume
                TrussNumeric06.Value = ModelAndAnalysis.DefaultDecimals.Mass
                TrussNumeric02.Value = ModelAndAnalysis.DefaultDecimals.Moment
                TrussNumeric09.Value = ModelAndAnalysis.DefaultDecimals.Displacement
                TrussNumeric01.Value = ModelAndAnalysis.DefaultDecimals.Energy
                TrussNumeric04.Value = ModelAndAnalysis.DefaultDecimals.Strain
                TrussNumeric03.Value = ModelAndAnalysis.DefaultDecimals.Utilization
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies ImperialUnits to the unit boxes under the same rules as the first preset: units are
    ''' always written and locked, and decimals only when automatic decimals are on and the form is
    ''' not loading.
    ''' </summary>
    Private Sub OnUnitSetBChecked(sender As Object, e As EventArgs) Handles Option1Radio2.CheckedChanged

        If Option1Radio2.Checked = True Then

            TrussCombo05.Text = ModelAndAnalysis.ImperialUnits.Coordinates
            TrussCombo07.Text = ModelAndAnalysis.ImperialUnits.Acceleration
            TrussCombo02.Text = ModelAndAnalysis.ImperialUnits.ElasticModulus
            TrussCombo01.Text = ModelAndAnalysis.ImperialUnits.Density
            TrussCombo03.Text = ModelAndAnalysis.ImperialUnits.Stress
            TrussCombo04.Text = ModelAndAnalysis.ImperialUnits.Area
            TrussCombo06.Text = ModelAndAnalysis.ImperialUnits.MomentOfInertia
            TrussCombo14.Text = ModelAndAnalysis.ImperialUnits.SectionDims
            TrussCombo09.Text = ModelAndAnalysis.ImperialUnits.Stiffness
            TrussCombo16.Text = ModelAndAnalysis.ImperialUnits.Force
            TrussCombo08.Text = ModelAndAnalysis.ImperialUnits.DistributedLoad
            TrussCombo11.Text = ModelAndAnalysis.ImperialUnits.Angle
            TrussCombo15.Text = ModelAndAnalysis.ImperialUnits.Length1
            VolumeBox2.Text = ModelAndAnalysis.ImperialUnits.Volume
            MassBox.Text = ModelAndAnalysis.ImperialUnits.Mass
            TrussCombo10.Text = ModelAndAnalysis.ImperialUnits.Moment
            TrussCombo12.Text = ModelAndAnalysis.ImperialUnits.Displacement
            TrussCombo13.Text = ModelAndAnalysis.ImperialUnits.Energy
            StrainBox.Text = ModelAndAnalysis.ImperialUnits.Strain
            UtilizationBox.Text = ModelAndAnalysis.ImperialUnits.Utilization

            DisableInputControls()

            If AutoDecimalsCheck.Checked Then
                ' Same rule as the first preset: during loading the stored decimals are kept,
                ' while the units are still set and locked.
                If JustLoadedForm Then
                    Exit Sub
                End If
                TrussNumeric08.Value = ModelAndAnalysis.MetricDecimals.Coordinates
                AccelerationPrecision2.Value = ModelAndAnalysis.MetricDecimals.Acceleration
                ElasticModulusPrecision2.Value = ModelAndAnalysis.MetricDecimals.ElasticModulus
                DensityPrecision.Value = ModelAndAnalysis.MetricDecimals.Density
                TrussNumeric05.Value = ModelAndAnalysis.MetricDecimals.Stress
                AreaPrecision.Value = ModelAndAnalysis.MetricDecimals.Area
                MomentOfInertiaPrecision.Value = ModelAndAnalysis.MetricDecimals.MomentOfInertia
                SectionDimsPrecision.Value = ModelAndAnalysis.MetricDecimals.SectionDims
                StiffnessPrecision.Value = ModelAndAnalysis.MetricDecimals.Stiffness
                TrussNumeric11.Value = ModelAndAnalysis.MetricDecimals.Force
                DistributedLoadPrecision.Value = ModelAndAnalysis.MetricDecimals.DistributedLoad
                AnglePrecision.Value = ModelAndAnalysis.MetricDecimals.Angle
                TrussNumeric10.Value = ModelAndAnalysis.MetricDecimals.Length1
                TrussNumeric07.Value = ModelAndAnalysis.MetricDecimals.Volume
                TrussNumeric06.Value = ModelAndAnalysis.MetricDecimals.Mass
                TrussNumeric02.Value = ModelAndAnalysis.MetricDecimals.Moment
                TrussNumeric09.Value = ModelAndAnalysis.MetricDecimals.Displacement
                TrussNumeric01.Value = ModelAndAnalysis.MetricDecimals.Energy
                TrussNumeric04.Value = ModelAndAnalysis.MetricDecimals.Strain
                TrussNumeric03.Value = ModelAndAnalysis.MetricDecimals.Utilization
            End If
        End If

    End Sub

End Class
