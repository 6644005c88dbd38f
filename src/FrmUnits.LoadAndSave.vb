' Moves unit names and decimal-place counts between the shared model's Units and Decimals objects
' and this form's controls. When the form loads, every precision spinner is filled from
' Model.Decimals first, then the stored preset index checks one of five option radios. Only index
' 4 also copies each unit name from Model.Units into its combo box. SaveUnits runs the same
' control-to-property pairs in the opposite direction, so a load of custom units followed by a
' save leaves the stored names unchanged, while decimals are read here but never written back by
' this code.
Partial Public Class FrmUnits
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in this class can attach to the control's
    ''' events; the same holds for every field in this list.
    ''' </summary>
    Friend WithEvents TitleLabel2 As Label
    Friend WithEvents HeaderLabel2 As Label
    Friend WithEvents VolumeBox2 As ComboBox
    Friend WithEvents MassBox As ComboBox
    Friend WithEvents AccelerationPrecision2 As NumericUpDown
    Friend WithEvents AnglePrecision As NumericUpDown
    Friend WithEvents DistributedLoadPrecision As NumericUpDown
    Friend WithEvents StiffnessPrecision As NumericUpDown
    Friend WithEvents SectionDimsPrecision As NumericUpDown
    Friend WithEvents MomentOfInertiaPrecision As NumericUpDown
    Friend WithEvents AreaPrecision As NumericUpDown
    Friend WithEvents ElasticModulusPrecision2 As NumericUpDown
    Friend WithEvents DensityPrecision As NumericUpDown
    Friend WithEvents UnitSystemGroup As GroupBox
    Friend WithEvents Option3Radio As RadioButton
    Friend WithEvents Option0Radio As RadioButton
    Friend WithEvents Option2Radio As RadioButton
    Friend WithEvents Option1Radio2 As RadioButton
    Friend WithEvents OptionsPanel2 As Panel
    Friend WithEvents Option4Radio As RadioButton
    Friend WithEvents UtilizationBox As ComboBox
    Friend WithEvents StrainBox As ComboBox
    Friend WithEvents CaptionLabel2 As Label
    Friend WithEvents DescriptionLabel2 As Label
    Friend WithEvents FooterLabel2 As Label
    Friend WithEvents ConfirmButton As Button
    Friend WithEvents HelpToolTip2 As ToolTip
    ''' <summary>
    ''' Shadows is needed because Form already has a CancelButton property; inside this class the
    ''' name now refers to this button field, not to the form's cancel-button setting.
    ''' </summary>
    Friend Shadows WithEvents CancelButton As Button
    Friend WithEvents AutoDecimalsCheck As CheckBox
    Friend WithEvents ShowHelpButton As Button

    ''' <summary>
    ''' Loads the user interface for this form.
    ''' </summary>

    Private Sub SelectUnitOption(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Collect the values from the decimals and display them on the form:
        Call Me.LoadDecimals()

        'Collect the values from the units and display them on the form:
        Select Case ModelAndAnalysis.Model.Units.PresetIndex()
            ' The case values map one-to-one onto the radio names; an index outside 0 to 4 matches
            ' no case, so no radio is checked here and the unit boxes stay unfilled.
            Case 0 : Me.Option0Radio.Checked = True
            Case 1 : Me.Option1Radio2.Checked = True
            Case 2 : Me.Option2Radio.Checked = True
            Case 3 : Me.Option3Radio.Checked = True
            ' Only this case copies the stored unit names into the combo boxes; for indexes 0 to 3
            ' the boxes keep whatever text they already hold when the form loads.
            Case 4 : Me.Option4Radio.Checked = True : Me.LoadUnitLabels()
        End Select
    End Sub

    ''' <summary>
    ''' Collects the values from the decimals and displays them on the form.
    ''' </summary>

    Private Sub LoadDecimals()
        'Display the values of the decimals on the form:
        Me.CoordinatesPrecision.Value = ModelAndAnalysis.Model.Decimals.Coordinates
        ' NumericUpDown.Value raises ArgumentOutOfRangeException when the assigned number lies
        ' outside the control's Minimum and Maximum, so each stored precision must fit its
        ' spinner's range or loading stops at the first bad value.
        Me.AccelerationPrecision2.Value = ModelAndAnalysis.Model.Decimals.Acceleration
        Me.ElasticModulusPrecision2.Value = ModelAndAnalysis.Model.Decimals.ElasticModulus
        Me.DensityPrecision.Value = ModelAndAnalysis.Model.Decimals.Density
        Me.StressPrecision.Value = ModelAndAnalysis.Model.Decimals.Stress
        Me.AreaPrecision.Value = ModelAndAnalysis.Model.Decimals.Area
        Me.MomentOfInertiaPrecision.Value = ModelAndAnalysis.Model.Decimals.MomentOfInertia
        Me.SectionDimsPrecision.Value = ModelAndAnalysis.Model.Decimals.SectionDims
        Me.StiffnessPrecision.Value = ModelAndAnalysis.Model.Decimals.Stiffness
        Me.ForcePrecision.Value = ModelAndAnalysis.Model.Decimals.Force
        Me.DistributedLoadPrecision.Value = ModelAndAnalysis.Model.Decimals.DistributedLoad
        Me.AnglePrecision.Value = ModelAndAnalysis.Model.Decimals.Angle
        ' The model property is Length1 while the control is LengthPrecision; LoadUnitLabels and
        ' SaveUnits pair Length1 with LengthBox the same way.
        Me.LengthPrecision.Value = ModelAndAnalysis.Model.Decimals.Length1
        Me.VolumePrecision.Value = ModelAndAnalysis.Model.Decimals.Volume
        Me.MassPrecision.Value = ModelAndAnalysis.Model.Decimals.Mass
        Me.MomentPrecision.Value = ModelAndAnalysis.Model.Decimals.Moment
        Me.DisplacementPrecision.Value = ModelAndAnalysis.Model.Decimals.Displacement
        Me.EnergyPrecision.Value = ModelAndAnalysis.Model.Decimals.Energy
        Me.StrainPrecision.Value = ModelAndAnalysis.Model.Decimals.Strain
        ' Last of twenty assignments; a quantity added to the model needs a line here, in
        ' LoadUnitLabels and in SaveUnits for its values to reach the form and return.
        Me.UtilizationPrecision.Value = ModelAndAnalysis.Model.Decimals.Utilization
    End Sub

    ''' <summary>
    ''' Collects the values from the units and displays them on the form.
    ''' </summary>

    Private Sub LoadUnitLabels()
        'Display the values from the units on the form:
        Me.CoordinatesBox.Text = ModelAndAnalysis.Model.Units.Coordinates
        ' Each box receives the stored string as it is, and SaveUnits reads the same box back into
        ' the same property, which is what keeps a load-then-save round trip unchanged.
        Me.AccelerationBox.Text = ModelAndAnalysis.Model.Units.Acceleration
        Me.ElasticModulusBox.Text = ModelAndAnalysis.Model.Units.ElasticModulus
        Me.DensityBox.Text = ModelAndAnalysis.Model.Units.Density
        Me.StressBox.Text = ModelAndAnalysis.Model.Units.Stress
        Me.AreaBox.Text = ModelAndAnalysis.Model.Units.Area
        Me.MomentOfInertiaBox.Text = ModelAndAnalysis.Model.Units.MomentOfInertia
        Me.SectionDimsBox.Text = ModelAndAnalysis.Model.Units.SectionDims
        Me.StiffnessBox.Text = ModelAndAnalysis.Model.Units.Stiffness
        Me.ForceBox.Text = ModelAndAnalysis.Model.Units.Force
        Me.DistributedLoadBox.Text = ModelAndAnalysis.Model.Units.DistributedLoad
        Me.AngleBox.Text = ModelAndAnalysis.Model.Units.Angle
        Me.LengthBox.Text = ModelAndAnalysis.Model.Units.Length1
        ' Volume and Mass pair with VolumeBox2 and MassBox, the boxes declared in this file; the
        ' order of pairs here matches SaveUnits line for line.
        Me.VolumeBox2.Text = ModelAndAnalysis.Model.Units.Volume
        Me.MassBox.Text = ModelAndAnalysis.Model.Units.Mass
        Me.MomentBox.Text = ModelAndAnalysis.Model.Units.Moment
        Me.DisplacementBox.Text = ModelAndAnalysis.Model.Units.Displacement
        Me.EnergyBox.Text = ModelAndAnalysis.Model.Units.Energy
        Me.StrainBox.Text = ModelAndAnalysis.Model.Units.Strain
        Me.UtilizationBox.Text = ModelAndAnalysis.Model.Units.Utilization
    End Sub

    ''' <summary>
    ''' Saves the units selected on the form.
    ''' </summary>

    Private Sub SaveUnits()
        'Save the values from the form on the units:
        ModelAndAnalysis.Model.Units.Coordinates = Me.CoordinatesBox.Text
        ' Each unit property takes the box text without any check, so an empty or edited entry is
        ' stored exactly as typed; nothing here sets the preset index, so saving does not record
        ' which radio was checked.
        ModelAndAnalysis.Model.Units.Acceleration = Me.AccelerationBox.Text
        ModelAndAnalysis.Model.Units.ElasticModulus = Me.ElasticModulusBox.Text
        ModelAndAnalysis.Model.Units.Density = Me.DensityBox.Text
        ModelAndAnalysis.Model.Units.Stress = Me.StressBox.Text
        ModelAndAnalysis.Model.Units.Area = Me.AreaBox.Text
        ModelAndAnalysis.Model.Units.MomentOfInertia = Me.MomentOfInertiaBox.Text
        ModelAndAnalysis.Model.Units.SectionDims = Me.SectionDimsBox.Text
        ModelAndAnalysis.Model.Units.Stiffness = Me.StiffnessBox.Text
        ModelAndAnalysis.Model.Units.Force = Me.ForceBox.Text
        ModelAndAnalysis.Model.Units.DistributedLoad = Me.DistributedLoadBox.Text
        ModelAndAnalysis.Model.Units.Angle = Me.AngleBox.Text
        ModelAndAnalysis.Model.Units.Length1 = Me.LengthBox.Text
        ModelAndAnalysis.Model.Units.Volume = Me.VolumeBox2.Text
        ModelAndAnalysis.Model.Units.Mass = Me.MassBox.Text
        ModelAndAnalysis.Model.Units.Moment = Me.MomentBox.Text
        ModelAndAnalysis.Model.Units.Displacement = Me.DisplacementBox.Text
        ModelAndAnalysis.Model.Units.Energy = Me.EnergyBox.Text
        ModelAndAnalysis.Model.Units.Strain = Me.StrainBox.Text
        ' Utilization is the last pair, mirroring the final assignment in LoadUnitLabels.
        ModelAndAnalysis.Model.Units.Utilization = Me.UtilizationBox.Text
    End Sub

End Class
