Partial Public Class FrmUnits
    Inherits Form

    ''' <summary>
    ''' When the Option2 preset is selected, this fills all twenty unit fields from ExtendedUnits.
    ''' The handler also runs when the radio is unchecked, so the Checked test keeps a deselected
    ''' preset from overwriting the fields.
    ''' </summary>
    Private Sub ShowStandardUnits(ByVal sender As Object, ByVal e As EventArgs) Handles Option2Radio.CheckedChanged
        If Option2Radio.Checked Then
            TrussCombo05.Text = ModelAndAnalysis.ExtendedUnits.Coordinates
            TrussCombo07.Text = ModelAndAnalysis.ExtendedUnits.Acceleration
            TrussCombo02.Text = ModelAndAnalysis.ExtendedUnits.ElasticModulus
            TrussCombo01.Text = ModelAndAnalysis.ExtendedUnits.Density
            TrussCombo03.Text = ModelAndAnalysis.ExtendedUnits.Stress
            TrussCombo04.Text = ModelAndAnalysis.ExtendedUnits.Area
            TrussCombo06.Text = ModelAndAnalysis.ExtendedUnits.MomentOfInertia
            TrussCombo14.Text = ModelAndAnalysis.ExtendedUnits.SectionDims
            TrussCombo09.Text = ModelAndAnalysis.ExtendedUnits.Stiffness
            TrussCombo16.Text = ModelAndAnalysis.ExtendedUnits.Force
            TrussCombo08.Text = ModelAndAnalysis.ExtendedUnits.DistributedLoad
            TrussCombo11.Text = ModelAndAnalysis.ExtendedUnits.Angle
            TrussCombo15.Text = ModelAndAnalysis.ExtendedUnits.Length1
            VolumeBox2.Text = ModelAndAnalysis.ExtendedUnits.Volume
            MassBox.Text = ModelAndAnalysis.ExtendedUnits.Mass
            TrussCombo10.Text = ModelAndAnalysis.ExtendedUnits.Moment
            TrussCombo12.Text = ModelAndAnalysis.ExtendedUnits.Displacement
            TrussCombo13.Text = ModelAndAnalysis.ExtendedUnits.Energy
            StrainBox.Text = ModelAndAnalysis.ExtendedUnits.Strain
            UtilizationBox.Text = ModelAndAnalysis.ExtendedUnits.Utilization
            ' The fields are locked only after they are filled, so a preset can never be edited
            ' field by field. Selecting Option4Radio is the only path that unlocks them here.
            DisableInputControls()
            If AutoDecimalsCheck.Checked Then
                ' Decimals are replaced only after the form has finished loading. This keeps the
                ' model's saved decimals when the preset radio is set during load, and still
                ' applies the preset's decimals when the user picks it later.
                If JustLoadedForm = False Then
                    ' This preset takes its decimals from ImperialDecimals, not from the unit set
                    ' used above.
                    TrussNumeric08.Value = ModelAndAnalysis.ImperialDecimals.Coordinates
                    AccelerationPrecision2.Value = ModelAndAnalysis.ImperialDecimals.Acceleration
                    ElasticModulusPrecision2.Value = ModelAndAnalysis.ImperialDecimals.ElasticModulus
                    DensityPrecision.Value = ModelAndAnalysis.ImperialDecimals.Density
                    TrussNumeric05.Value = ModelAndAnalysis.ImperialDecimals.Stress
                    AreaPrecision.Value = ModelAndAnalysis.ImperialDecimals.Area
                    MomentOfInertiaPrecision.Value = ModelAndAnalysis.ImperialDecimals.MomentOfInertia
                    SectionDimsPrecision.Value = ModelAndAnalysis.ImperialDecimals.SectionDims
                    StiffnessPrecision.Value = ModelAndAnalysis.ImperialDecimals.Stiffness
                    TrussNumeric11.Value = ModelAndAnalysis.ImperialDecimals.Force
                    DistributedLoadPrecision.Value = ModelAndAnalysis.ImperialDecimals.DistributedLoad
                    AnglePrecision.Value = ModelAndAnalysis.ImperialDecimals.Angle
                    TrussNumeric10.Value = ModelAndAnalysis.ImperialDecimals.Length1
                    TrussNumeric07.Value = ModelAndAnalysis.ImperialDecimals.Volume
                    TrussNumeric06.Value = ModelAndAnalysis.ImperialDecimals.Mass
                    TrussNumeric02.Value = ModelAndAnalysis.ImperialDecimals.Moment
                    TrussNumeric09.Value = ModelAndAnalysis.ImperialDecimals.Displacement
                    TrussNumeric01.Value = ModelAndAnalysis.ImperialDecimals.Energy
                    TrussNumeric04.Value = ModelAndAnalysis.ImperialDecimals.Strain
                    TrussNumeric03.Value = ModelAndAnalysis.ImperialDecimals.Utilization
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the Option3 preset is selected, this fills the fields from MetricUnits and the decimals
    ''' from ReportDecimals. It follows the same Checked and JustLoadedForm rules as
    ''' ShowStandardUnits.
    ''' </summary>
    Private Sub ShowAlternateUnits(ByVal sender As Object, ByVal e As EventArgs) Handles Option3Radio.CheckedChanged
        If Option3Radio.Checked Then
            TrussCombo05.Text = ModelAndAnalysis.MetricUnits.Coordinates
            TrussCombo07.Text = ModelAndAnalysis.MetricUnits.Acceleration
            TrussCombo02.Text = ModelAndAnalysis.MetricUnits.ElasticModulus
            TrussCombo01.Text = ModelAndAnalysis.MetricUnits.Density
            TrussCombo03.Text = ModelAndAnalysis.MetricUnits.Stress
            TrussCombo04.Text = ModelAndAnalysis.MetricUnits.Area
            TrussCombo06.Text = ModelAndAnalysis.MetricUnits.MomentOfInertia
            TrussCombo14.Text = ModelAndAnalysis.MetricUnits.SectionDims
            TrussCombo09.Text = ModelAndAnalysis.MetricUnits.Stiffness
            TrussCombo16.Text = ModelAndAnalysis.MetricUnits.Force
            TrussCombo08.Text = ModelAndAnalysis.MetricUnits.DistributedLoad
            TrussCombo11.Text = ModelAndAnalysis.MetricUnits.Angle
            TrussCombo15.Text = ModelAndAnalysis.MetricUnits.Length1
            VolumeBox2.Text = ModelAndAnalysis.MetricUnits.Volume
            MassBox.Text = ModelAndAnalysis.MetricUnits.Mass
            TrussCombo10.Text = ModelAndAnalysis.MetricUnits.Moment
            TrussCombo12.Text = ModelAndAnalysis.MetricUnits.Displacement
            TrussCombo13.Text = ModelAndAnalysis.MetricUnits.Energy
            StrainBox.Text = ModelAndAnalysis.MetricUnits.Strain
            UtilizationBox.Text = ModelAndAnalysis.MetricUnits.Utilization
            DisableInputControls()
            If AutoDecimalsCheck.Checked Then
                If JustLoadedForm = False Then
                    TrussNumeric08.Value = ModelAndAnalysis.ReportDecimals.Coordinates
                    AccelerationPrecision2.Value = ModelAndAnalysis.ReportDecimals.Acceleration
                    ElasticModulusPrecision2.Value = ModelAndAnalysis.ReportDecimals.ElasticModulus
                    DensityPrecision.Value = ModelAndAnalysis.ReportDecimals.Density
                    TrussNumeric05.Value = ModelAndAnalysis.ReportDecimals.Stress
                    AreaPrecision.Value = ModelAndAnalysis.ReportDecimals.Area
                    MomentOfInertiaPrecision.Value = ModelAndAnalysis.ReportDecimals.MomentOfInertia
                    SectionDimsPrecision.Value = ModelAndAnalysis.ReportDecimals.SectionDims
                    StiffnessPrecision.Value = ModelAndAnalysis.ReportDecimals.Stiffness
                    TrussNumeric11.Value = ModelAndAnalysis.ReportDecimals.Force
                    DistributedLoadPrecision.Value = ModelAndAnalysis.ReportDecimals.DistributedLoad
                    AnglePrecision.Value = ModelAndAnalysis.ReportDecimals.Angle
                    TrussNumeric10.Value = ModelAndAnalysis.ReportDecimals.Length1
                    TrussNumeric07.Value = ModelAndAnalysis.ReportDecimals.Volume
                    TrussNumeric06.Value = ModelAndAnalysis.ReportDecimals.Mass
                    TrussNumeric02.Value = ModelAndAnalysis.ReportDecimals.Moment
                    TrussNumeric09.Value = ModelAndAnalysis.ReportDecimals.Displacement
                    TrussNumeric01.Value = ModelAndAnalysis.ReportDecimals.Energy
                    TrussNumeric04.Value = ModelAndAnalysis.ReportDecimals.Strain
                    TrussNumeric03.Value = ModelAndAnalysis.ReportDecimals.Utilization
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Custom units only unlock the fields and leave their text alone. Whatever the last preset
    ''' wrote stays as the starting point for editing.
    ''' </summary>
    Private Sub OnResetCheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Option4Radio.CheckedChanged
        If Option4Radio.Checked Then
            EnableInputControls()
        End If
    End Sub

    ''' <summary>
    ''' This is True only when every one of the twenty unit fields, including StrainBox and
    ''' UtilizationBox, is empty.
    ''' </summary>
    Public Function Are20ComboBoxesEmpty() As Boolean
        If TrussCombo05.Text = String.Empty AndAlso TrussCombo07.Text = String.Empty AndAlso TrussCombo02.Text = String.Empty _
            AndAlso TrussCombo01.Text = String.Empty AndAlso TrussCombo03.Text = String.Empty AndAlso TrussCombo04.Text = String.Empty _
            AndAlso TrussCombo06.Text = String.Empty AndAlso TrussCombo14.Text = String.Empty AndAlso TrussCombo09.Text = String.Empty _
            AndAlso TrussCombo16.Text = String.Empty AndAlso TrussCombo08.Text = String.Empty AndAlso TrussCombo11.Text = String.Empty _
            AndAlso TrussCombo15.Text = String.Empty AndAlso VolumeBox2.Text = String.Empty AndAlso MassBox.Text = String.Empty _
            AndAlso TrussCombo10.Text = String.Empty AndAlso TrussCombo12.Text = String.Empty AndAlso TrussCombo13.Text = String.Empty _
             AndAlso StrainBox.Text = String.Empty AndAlso UtilizationBox.Text = String.Empty Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' There are two accepted states. Either all twenty fields are empty, or all eighteen fields
    ''' listed below are filled. A mix, such as Force set and Length1 empty, returns False.
    ''' </summary>
    Public Function AreComboBoxesAcceptable() As Boolean
        If Are20ComboBoxesEmpty() = True Then
            Return True
        Else
            ' StrainBox and UtilizationBox are not part of this test. With the other eighteen
            ' filled, the result is True even if both of them are empty.
            If TrussCombo05.Text <> String.Empty AndAlso TrussCombo07.Text <> String.Empty AndAlso TrussCombo02.Text <> String.Empty _
AndAlso TrussCombo01.Text <> String.Empty AndAlso TrussCombo03.Text <> String.Empty AndAlso TrussCombo04.Text <> String.Empty _
AndAlso TrussCombo06.Text <> String.Empty AndAlso TrussCombo14.Text <> String.Empty AndAlso TrussCombo09.Text <> String.Empty _
AndAlso TrussCombo16.Text <> String.Empty AndAlso TrussCombo08.Text <> String.Empty AndAlso TrussCombo11.Text <> String.Empty _
AndAlso TrussCombo15.Text <> String.Empty AndAlso VolumeBox2.Text <> String.Empty AndAlso MassBox.Text <> String.Empty _
AndAlso TrussCombo10.Text <> String.Empty AndAlso TrussCombo12.Text <> String.Empty AndAlso TrussCombo13.Text <> String.Empty Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Empty fields are marked in Tomato only when at least one field has a value. An entirely
    ''' blank form stays uncoloured, matching the all-empty case that AreComboBoxesAcceptable
    ''' accepts.
    ''' </summary>
    Private Sub HighlightEmptyComboBoxes(ByVal sender As Object, ByVal e As EventArgs) Handles TrussCombo05.SelectedIndexChanged, TrussCombo07.SelectedIndexChanged, TrussCombo02.SelectedIndexChanged, TrussCombo01.SelectedIndexChanged, TrussCombo03.SelectedIndexChanged, TrussCombo04.SelectedIndexChanged, TrussCombo06.SelectedIndexChanged, TrussCombo14.SelectedIndexChanged, TrussCombo09.SelectedIndexChanged, TrussCombo16.SelectedIndexChanged, TrussCombo08.SelectedIndexChanged, TrussCombo11.SelectedIndexChanged, TrussCombo15.SelectedIndexChanged, VolumeBox2.SelectedIndexChanged, MassBox.SelectedIndexChanged, TrussCombo10.SelectedIndexChanged, TrussCombo12.SelectedIndexChanged, TrussCombo13.SelectedIndexChanged
        ' The all-empty state is read once before any colour changes, so every field below is
        ' judged against the same snapshot.
        Dim Are20Empty As Boolean = Are20ComboBoxesEmpty()
        ' This nested form gives the same result as the single AndAlso test used for the fields
        ' below.
        If TrussCombo05.Text = String.Empty Then
            If Are20Empty = False Then
                TrussCombo05.BackColor = Color.Tomato
            Else
                TrussCombo05.BackColor = SystemColors.Window
            End If
        Else
            TrussCombo05.BackColor = SystemColors.Window
        End If
        If TrussCombo07.Text = String.Empty AndAlso Are20Empty = False Then
            TrussCombo07.BackColor = Color.Tomato
        Else
            TrussCombo07.BackColor = SystemColors.Window
        End If
        If TrussCombo02.Text = String.Empty AndAlso Are20Empty = False Then
            TrussCombo02.BackColor = Color.Tomato
        Else
            TrussCombo02.BackColor = SystemColors.Window
        End If
        If TrussCombo01.Text = String.Empty AndAlso Are20Empty = False Then
            TrussCombo01.BackColor = Color.Tomato
        Else
            TrussCombo01.BackColor = SystemColors.Window
        End If
        If TrussCombo03.Text = String.Empty AndAlso Are20Empty = False Then
            TrussCombo03.BackColor = Color.Tomato
        Else
            TrussCombo03.BackColor = SystemColors.Window
        End If
        If TrussCombo04.Text = String.Empty AndAlso Are20Empty = False Then
            TrussCombo04.BackColor = Color.Tomato
        Else
            TrussCombo04.BackColor = SystemColors.Window
        End If
        If TrussCombo06.Text = String.Empty AndAlso Are20Empty = False Then
            TrussCombo06.BackColor = Color.Tomato
        Else
            TrussCombo06.BackColor = SystemColors.Window
        End If
        If TrussCombo14.Text = String.Empty AndAlso Are20Empty = False Then
            TrussCombo14.BackColor = Color.Tomato
        Else
            TrussCombo14.BackColor = SystemColors.Window
        End If
        If TrussCombo09.Text = String.Empty AndAlso Are20Empty = False Then
            TrussCombo09.BackColor = Color.Tomato
        Else
            TrussCombo09.BackColor = SystemColors.Window
        End If
        If TrussCombo16.Text = String.Empty AndAlso Are20Empty = False Then
            TrussCombo16.BackColor = Color.Tomato
        Else
            TrussCombo16.BackColor = SystemColors.Window
        End If
        If TrussCombo08.Text = String.Empty AndAlso Are20Empty = False Then
            TrussCombo08.BackColor = Color.Tomato
        Else
            TrussCombo08.BackColor = SystemColors.Window
        End If
        If TrussCombo11.Text = String.Empty AndAlso Are20Empty = False Then
            TrussCombo11.BackColor = Color.Tomato
        Else
            TrussCombo11.BackColor = SystemColors.Window
        End If
        If TrussCombo15.Text = String.Empty AndAlso Are20Empty = False Then
            TrussCombo15.BackColor = Color.Tomato
        Else
            TrussCombo15.BackColor = SystemColors.Window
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
        If TrussCombo10.Text = String.Empty AndAlso Are20Empty = False Then
            TrussCombo10.BackColor = Color.Tomato
        Else
            TrussCombo10.BackColor = SystemColors.Window
        End If
        If TrussCombo12.Text = String.Empty AndAlso Are20Empty = False Then
            TrussCombo12.BackColor = Color.Tomato
        Else
            TrussCombo12.BackColor = SystemColors.Window
        End If
        If TrussCombo13.Text = String.Empty AndAlso Are20Empty = False Then
            TrussCombo13.BackColor = Color.Tomato
        Else
            TrussCombo13.BackColor = SystemColors.Window
        End If
    End Sub

    ''' <summary>
    ''' Dispose runs after _initializing is cleared, so the closed form's resources are released on
    ''' close rather than left until collection.
    ''' </summary>
    Private Sub HandleFormClosed(ByVal sender As Object, ByVal e As EventArgs) Handles CancelButton.Click
        _initializing = False
        Dispose()
    End Sub

    ''' <summary>
    ''' The result is a Boolean returned as Object. It is True when any of the twenty fields differs
    ''' from ModelAndAnalysis.Model.Units, and False when all match.
    ''' </summary>
    Private Function UnitsDifferFromCurrent() As Object
        ' Every field of the structure is assigned below, so the comparison never depends on a
        ' field left at its default.
        Dim units As ModelAndAnalysis.UnitsStructure
        units.Coordinates = TrussCombo05.Text
        units.Acceleration = TrussCombo07.Text
        units.ElasticModulus = TrussCombo02.Text
        units.Density = TrussCombo01.Text
        units.Stress = TrussCombo03.Text
        units.Area = TrussCombo04.Text
        units.MomentOfInertia = TrussCombo06.Text
        units.SectionDims = TrussCombo14.Text
        units.Stiffness = TrussCombo09.Text
        units.Force = TrussCombo16.Text
        units.DistributedLoad = TrussCombo08.Text
        units.Angle = TrussCombo11.Text
        units.Length1 = TrussCombo15.Text
        units.Volume = VolumeBox2.Text
        units.Mass = MassBox.Text
        units.Moment = TrussCombo10.Text
        units.Displacement = TrussCombo12.Text
        units.Energy = TrussCombo13.Text
        units.Strain = StrainBox.Text
        units.Utilization = UtilizationBox.Text
        ' Equality here uses the = operator defined for UnitsStructure and covers all twenty
        ' fields.
        If ModelAndAnalysis.Model.Units = units Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The result is a Boolean returned as Object. Only ten quantities are compared: Coordinates,
    ''' Acceleration, ElasticModulus, Density, Stress, Area, MomentOfInertia, Stiffness, Force and
    ''' DistributedLoad.
    ''' </summary>
    Private Function AnyOfFirstNineUnitsChanged() As Object
        ' SectionDims, Length1, Angle and the remaining fields are not compared. Changing only
        ' Length1, for example, still returns False.
        If TrussCombo05.Text <> ModelAndAnalysis.Model.Units.Coordinates OrElse TrussCombo07.Text <> ModelAndAnalysis.Model.Units.Acceleration _
            OrElse TrussCombo02.Text <> ModelAndAnalysis.Model.Units.ElasticModulus OrElse TrussCombo01.Text <> ModelAndAnalysis.Model.Units.Density _
            OrElse TrussCombo03.Text <> ModelAndAnalysis.Model.Units.Stress OrElse TrussCombo04.Text <> ModelAndAnalysis.Model.Units.Area _
            OrElse TrussCombo06.Text <> ModelAndAnalysis.Model.Units.MomentOfInertia OrElse TrussCombo09.Text <> ModelAndAnalysis.Model.Units.Stiffness _
            OrElse TrussCombo16.Text <> ModelAndAnalysis.Model.Units.Force OrElse TrussCombo08.Text <> ModelAndAnalysis.Model.Units.DistributedLoad Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
