Partial Class FrmUnits
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        _components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUnits))
        TrussLabel01 = New System.Windows.Forms.Label()
        TrussLabel02 = New System.Windows.Forms.Label()
        TrussLabel03 = New System.Windows.Forms.Label()
        TrussLabel04 = New System.Windows.Forms.Label()
        TrussLabel05 = New System.Windows.Forms.Label()
        DensityBox = New System.Windows.Forms.ComboBox()
        ElasticModulusBox = New System.Windows.Forms.ComboBox()
        StressBox = New System.Windows.Forms.ComboBox()
        AreaBox = New System.Windows.Forms.ComboBox()
        CoordinatesBox = New System.Windows.Forms.ComboBox()
        MomentOfInertiaBox = New System.Windows.Forms.ComboBox()
        TrussLabel06 = New System.Windows.Forms.Label()
        AccelerationBox = New System.Windows.Forms.ComboBox()
        TrussLabel07 = New System.Windows.Forms.Label()
        DistributedLoadBox = New System.Windows.Forms.ComboBox()
        TrussLabel08 = New System.Windows.Forms.Label()
        StiffnessBox = New System.Windows.Forms.ComboBox()
        TrussLabel09 = New System.Windows.Forms.Label()
        MomentBox = New System.Windows.Forms.ComboBox()
        TrussLabel10 = New System.Windows.Forms.Label()
        AngleBox = New System.Windows.Forms.ComboBox()
        TrussLabel11 = New System.Windows.Forms.Label()
        DisplacementBox = New System.Windows.Forms.ComboBox()
        TrussLabel12 = New System.Windows.Forms.Label()
        EnergyBox = New System.Windows.Forms.ComboBox()
        TrussLabel13 = New System.Windows.Forms.Label()
        EnergyPrecision = New System.Windows.Forms.NumericUpDown()
        MomentPrecision = New System.Windows.Forms.NumericUpDown()
        TrussLabel14 = New System.Windows.Forms.Label()
        UtilizationPrecision = New System.Windows.Forms.NumericUpDown()
        TrussLabel15 = New System.Windows.Forms.Label()
        StrainPrecision = New System.Windows.Forms.NumericUpDown()
        StressPrecision = New System.Windows.Forms.NumericUpDown()
        TrussLabel16 = New System.Windows.Forms.Label()
        MassPrecision = New System.Windows.Forms.NumericUpDown()
        TrussLabel17 = New System.Windows.Forms.Label()
        VolumePrecision = New System.Windows.Forms.NumericUpDown()
        CoordinatesPrecision = New System.Windows.Forms.NumericUpDown()
        DisplacementPrecision = New System.Windows.Forms.NumericUpDown()
        SectionDimsBox = New System.Windows.Forms.ComboBox()
        TrussLabel18 = New System.Windows.Forms.Label()
        TrussLabel21 = New System.Windows.Forms.Label()
        TitleLabel2 = New System.Windows.Forms.Label()
        HeaderLabel2 = New System.Windows.Forms.Label()
        ForceBox = New System.Windows.Forms.ComboBox()
        TrussLabel20 = New System.Windows.Forms.Label()
        ForcePrecision = New System.Windows.Forms.NumericUpDown()
        LengthBox = New System.Windows.Forms.ComboBox()
        LengthPrecision = New System.Windows.Forms.NumericUpDown()
        TrussLabel19 = New System.Windows.Forms.Label()
        VolumeBox2 = New System.Windows.Forms.ComboBox()
        MassBox = New System.Windows.Forms.ComboBox()
        AccelerationPrecision2 = New System.Windows.Forms.NumericUpDown()
        AnglePrecision = New System.Windows.Forms.NumericUpDown()
        DistributedLoadPrecision = New System.Windows.Forms.NumericUpDown()
        StiffnessPrecision = New System.Windows.Forms.NumericUpDown()
        SectionDimsPrecision = New System.Windows.Forms.NumericUpDown()
        MomentOfInertiaPrecision = New System.Windows.Forms.NumericUpDown()
        AreaPrecision = New System.Windows.Forms.NumericUpDown()
        ElasticModulusPrecision2 = New System.Windows.Forms.NumericUpDown()
        DensityPrecision = New System.Windows.Forms.NumericUpDown()
        UnitSystemGroup = New System.Windows.Forms.GroupBox()
        AutoDecimalsCheck = New System.Windows.Forms.CheckBox()
        Option4Radio = New System.Windows.Forms.RadioButton()
        Option3Radio = New System.Windows.Forms.RadioButton()
        Option0Radio = New System.Windows.Forms.RadioButton()
        Option2Radio = New System.Windows.Forms.RadioButton()
        Option1Radio2 = New System.Windows.Forms.RadioButton()
        OptionsPanel2 = New System.Windows.Forms.Panel()
        CaptionLabel2 = New System.Windows.Forms.Label()
        DescriptionLabel2 = New System.Windows.Forms.Label()
        FooterLabel2 = New System.Windows.Forms.Label()
        UtilizationBox = New System.Windows.Forms.ComboBox()
        StrainBox = New System.Windows.Forms.ComboBox()
        CancelButton = New System.Windows.Forms.Button()
        HelpToolTip2 = New System.Windows.Forms.ToolTip(_components)
        ConfirmButton = New System.Windows.Forms.Button()
        ShowHelpButton = New System.Windows.Forms.Button()
        CType(Me.EnergyPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MomentPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UtilizationPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StrainPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StressPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MassPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VolumePrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CoordinatesPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DisplacementPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ForcePrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LengthPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccelerationPrecision2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnglePrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DistributedLoadPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StiffnessPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SectionDimsPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MomentOfInertiaPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AreaPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ElasticModulusPrecision2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DensityPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UnitSystemGroup.SuspendLayout()
        Me.OptionsPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TrussLabel01
        '
        Me.TrussLabel01.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel01.Location = New System.Drawing.Point(33, 37)
        Me.TrussLabel01.Name = TextDecoder.DecodeString(-1800237079)
        Me.TrussLabel01.Size = New System.Drawing.Size(107, 19)
        Me.TrussLabel01.TabIndex = 49
        Me.TrussLabel01.Text = TextDecoder.DecodeString(-1800237061)
        Me.TrussLabel01.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TrussLabel02
        '
        Me.TrussLabel02.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel02.Location = New System.Drawing.Point(33, 125)
        Me.TrussLabel02.Name = TextDecoder.DecodeString(-1800237319)
        Me.TrussLabel02.Size = New System.Drawing.Size(107, 19)
        Me.TrussLabel02.TabIndex = 50
        Me.TrussLabel02.Text = TextDecoder.DecodeString(-1800237557)
        Me.TrussLabel02.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TrussLabel03
        '
        Me.TrussLabel03.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel03.Location = New System.Drawing.Point(33, 95)
        Me.TrussLabel03.Name = TextDecoder.DecodeString(-1800237482)
        Me.TrussLabel03.Size = New System.Drawing.Size(107, 18)
        Me.TrussLabel03.TabIndex = 51
        Me.TrussLabel03.Text = TextDecoder.DecodeString(-1800237472)
        Me.TrussLabel03.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TrussLabel04
        '
        Me.TrussLabel04.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel04.Location = New System.Drawing.Point(33, 183)
        Me.TrussLabel04.Name = TextDecoder.DecodeString(-1800241027)
        Me.TrussLabel04.Size = New System.Drawing.Size(107, 18)
        Me.TrussLabel04.TabIndex = 53
        Me.TrussLabel04.Text = TextDecoder.DecodeString(-1800239717)
        Me.TrussLabel04.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TrussLabel05
        '
        Me.TrussLabel05.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel05.Location = New System.Drawing.Point(33, 154)
        Me.TrussLabel05.Name = TextDecoder.DecodeString(-1800240940)
        Me.TrussLabel05.Size = New System.Drawing.Size(107, 19)
        Me.TrussLabel05.TabIndex = 52
        Me.TrussLabel05.Text = TextDecoder.DecodeString(-1800240922)
        Me.TrussLabel05.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DensityBox
        '
        Me.DensityBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DensityBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DensityBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DensityBox.FormattingEnabled = True
        Me.DensityBox.Location = New System.Drawing.Point(146, 121)
        Me.DensityBox.Name = TextDecoder.DecodeString(-1800244384)
        Me.DensityBox.Size = New System.Drawing.Size(77, 23)
        Me.DensityBox.TabIndex = 59
        '
        'ElasticModulusBox
        '
        Me.ElasticModulusBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ElasticModulusBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ElasticModulusBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ElasticModulusBox.FormattingEnabled = True
        Me.ElasticModulusBox.Location = New System.Drawing.Point(146, 91)
        Me.ElasticModulusBox.Name = TextDecoder.DecodeString(-1800244361)
        Me.ElasticModulusBox.Size = New System.Drawing.Size(77, 23)
        Me.ElasticModulusBox.TabIndex = 61
        '
        'StressBox
        '
        Me.StressBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StressBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StressBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.StressBox.FormattingEnabled = True
        Me.StressBox.Location = New System.Drawing.Point(146, 150)
        Me.StressBox.Name = TextDecoder.DecodeString(-1800244577)
        Me.StressBox.Size = New System.Drawing.Size(77, 23)
        Me.StressBox.TabIndex = 62
        '
        'AreaBox
        '
        Me.AreaBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AreaBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AreaBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.AreaBox.FormattingEnabled = True
        Me.AreaBox.Location = New System.Drawing.Point(146, 179)
        Me.AreaBox.Name = TextDecoder.DecodeString(-1800244561)
        Me.AreaBox.Size = New System.Drawing.Size(77, 23)
        Me.AreaBox.TabIndex = 63
        '
        'CoordinatesBox
        '
        Me.CoordinatesBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CoordinatesBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CoordinatesBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CoordinatesBox.FormattingEnabled = True
        Me.CoordinatesBox.Location = New System.Drawing.Point(146, 33)
        Me.CoordinatesBox.Name = TextDecoder.DecodeString(-1800244551)
        Me.CoordinatesBox.Size = New System.Drawing.Size(77, 23)
        Me.CoordinatesBox.TabIndex = 64
        '
        'MomentOfInertiaBox
        '
        Me.MomentOfInertiaBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MomentOfInertiaBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MomentOfInertiaBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.MomentOfInertiaBox.FormattingEnabled = True
        Me.MomentOfInertiaBox.Location = New System.Drawing.Point(146, 208)
        Me.MomentOfInertiaBox.Name = TextDecoder.DecodeString(-1800244532)
        Me.MomentOfInertiaBox.Size = New System.Drawing.Size(77, 23)
        Me.MomentOfInertiaBox.TabIndex = 71
        '
        'TrussLabel06
        '
        Me.TrussLabel06.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel06.Location = New System.Drawing.Point(9, 212)
        Me.TrussLabel06.Name = TextDecoder.DecodeString(-1800239984)
        Me.TrussLabel06.Size = New System.Drawing.Size(131, 18)
        Me.TrussLabel06.TabIndex = 70
        Me.TrussLabel06.Text = TextDecoder.DecodeString(-1800239966)
        Me.TrussLabel06.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'AccelerationBox
        '
        Me.AccelerationBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AccelerationBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AccelerationBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.AccelerationBox.FormattingEnabled = True
        Me.AccelerationBox.Location = New System.Drawing.Point(146, 62)
        Me.AccelerationBox.Name = TextDecoder.DecodeString(-1800244501)
        Me.AccelerationBox.Size = New System.Drawing.Size(77, 23)
        Me.AccelerationBox.TabIndex = 81
        '
        'TrussLabel07
        '
        Me.TrussLabel07.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel07.Location = New System.Drawing.Point(33, 66)
        Me.TrussLabel07.Name = TextDecoder.DecodeString(-1800237954)
        Me.TrussLabel07.Size = New System.Drawing.Size(107, 19)
        Me.TrussLabel07.TabIndex = 80
        Me.TrussLabel07.Text = TextDecoder.DecodeString(-1800237176)
        Me.TrussLabel07.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DistributedLoadBox
        '
        Me.DistributedLoadBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DistributedLoadBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DistributedLoadBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DistributedLoadBox.FormattingEnabled = True
        Me.DistributedLoadBox.Location = New System.Drawing.Point(430, 33)
        Me.DistributedLoadBox.Name = TextDecoder.DecodeString(-1800244483)
        Me.DistributedLoadBox.Size = New System.Drawing.Size(77, 23)
        Me.DistributedLoadBox.TabIndex = 89
        '
        'TrussLabel08
        '
        Me.TrussLabel08.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel08.Location = New System.Drawing.Point(317, 37)
        Me.TrussLabel08.Name = TextDecoder.DecodeString(-1800239458)
        Me.TrussLabel08.Size = New System.Drawing.Size(107, 19)
        Me.TrussLabel08.TabIndex = 88
        Me.TrussLabel08.Text = TextDecoder.DecodeString(-1800239448)
        Me.TrussLabel08.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StiffnessBox
        '
        Me.StiffnessBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StiffnessBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StiffnessBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.StiffnessBox.FormattingEnabled = True
        Me.StiffnessBox.Location = New System.Drawing.Point(146, 266)
        Me.StiffnessBox.Name = TextDecoder.DecodeString(-1800244732)
        Me.StiffnessBox.Size = New System.Drawing.Size(77, 23)
        Me.StiffnessBox.TabIndex = 92
        '
        'TrussLabel09
        '
        Me.TrussLabel09.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel09.Location = New System.Drawing.Point(2, 270)
        Me.TrussLabel09.Name = TextDecoder.DecodeString(-1800239684)
        Me.TrussLabel09.Size = New System.Drawing.Size(138, 19)
        Me.TrussLabel09.TabIndex = 91
        Me.TrussLabel09.Text = TextDecoder.DecodeString(-1800239666)
        Me.TrussLabel09.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MomentBox
        '
        Me.MomentBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MomentBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MomentBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.MomentBox.FormattingEnabled = True
        Me.MomentBox.Location = New System.Drawing.Point(430, 178)
        Me.MomentBox.Name = TextDecoder.DecodeString(-1800244695)
        Me.MomentBox.Size = New System.Drawing.Size(77, 23)
        Me.MomentBox.TabIndex = 95
        '
        'TrussLabel10
        '
        Me.TrussLabel10.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel10.Location = New System.Drawing.Point(317, 182)
        Me.TrussLabel10.Name = TextDecoder.DecodeString(-1800234744)
        Me.TrussLabel10.Size = New System.Drawing.Size(107, 19)
        Me.TrussLabel10.TabIndex = 94
        Me.TrussLabel10.Text = TextDecoder.DecodeString(-1800234726)
        Me.TrussLabel10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'AngleBox
        '
        Me.AngleBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AngleBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AngleBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.AngleBox.FormattingEnabled = True
        Me.AngleBox.Location = New System.Drawing.Point(430, 62)
        Me.AngleBox.Name = TextDecoder.DecodeString(-1800244679)
        Me.AngleBox.Size = New System.Drawing.Size(77, 23)
        Me.AngleBox.TabIndex = 101
        '
        'TrussLabel11
        '
        Me.TrussLabel11.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel11.Location = New System.Drawing.Point(330, 65)
        Me.TrussLabel11.Name = TextDecoder.DecodeString(-1800240126)
        Me.TrussLabel11.Size = New System.Drawing.Size(94, 19)
        Me.TrussLabel11.TabIndex = 100
        Me.TrussLabel11.Text = TextDecoder.DecodeString(-1800240100)
        Me.TrussLabel11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DisplacementBox
        '
        Me.DisplacementBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DisplacementBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DisplacementBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DisplacementBox.FormattingEnabled = True
        Me.DisplacementBox.Location = New System.Drawing.Point(430, 207)
        Me.DisplacementBox.Name = TextDecoder.DecodeString(-1800244662)
        Me.DisplacementBox.Size = New System.Drawing.Size(77, 23)
        Me.DisplacementBox.TabIndex = 104
        '
        'TrussLabel12
        '
        Me.TrussLabel12.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel12.Location = New System.Drawing.Point(314, 211)
        Me.TrussLabel12.Name = TextDecoder.DecodeString(-1800234669)
        Me.TrussLabel12.Size = New System.Drawing.Size(110, 18)
        Me.TrussLabel12.TabIndex = 103
        Me.TrussLabel12.Text = TextDecoder.DecodeString(-1800234643)
        Me.TrussLabel12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnergyBox
        '
        Me.EnergyBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EnergyBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EnergyBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.EnergyBox.FormattingEnabled = True
        Me.EnergyBox.Location = New System.Drawing.Point(430, 236)
        Me.EnergyBox.Name = TextDecoder.DecodeString(-1800244644)
        Me.EnergyBox.Size = New System.Drawing.Size(77, 23)
        Me.EnergyBox.TabIndex = 109
        '
        'TrussLabel13
        '
        Me.TrussLabel13.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel13.Location = New System.Drawing.Point(314, 240)
        Me.TrussLabel13.Name = TextDecoder.DecodeString(-1800239439)
        Me.TrussLabel13.Size = New System.Drawing.Size(110, 18)
        Me.TrussLabel13.TabIndex = 108
        Me.TrussLabel13.Text = TextDecoder.DecodeString(-1800239421)
        Me.TrussLabel13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnergyPrecision
        '
        Me.EnergyPrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnergyPrecision.Location = New System.Drawing.Point(520, 238)
        Me.EnergyPrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.EnergyPrecision.Name = TextDecoder.DecodeString(-1800244628)
        Me.EnergyPrecision.Size = New System.Drawing.Size(42, 21)
        Me.EnergyPrecision.TabIndex = 144
        Me.HelpToolTip2.SetToolTip(Me.EnergyPrecision, TextDecoder.DecodeString(-1800244612))
        Me.EnergyPrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'MomentPrecision
        '
        Me.MomentPrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MomentPrecision.Location = New System.Drawing.Point(520, 180)
        Me.MomentPrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.MomentPrecision.Name = TextDecoder.DecodeString(-1800243819)
        Me.MomentPrecision.Size = New System.Drawing.Size(42, 21)
        Me.MomentPrecision.TabIndex = 142
        Me.HelpToolTip2.SetToolTip(Me.MomentPrecision, TextDecoder.DecodeString(-1800243803))
        Me.MomentPrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'TrussLabel14
        '
        Me.TrussLabel14.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel14.Location = New System.Drawing.Point(311, 298)
        Me.TrussLabel14.Name = TextDecoder.DecodeString(-1800240783)
        Me.TrussLabel14.Size = New System.Drawing.Size(113, 13)
        Me.TrussLabel14.TabIndex = 141
        Me.TrussLabel14.Text = TextDecoder.DecodeString(-1800241021)
        Me.TrussLabel14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UtilizationPrecision
        '
        Me.UtilizationPrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UtilizationPrecision.Location = New System.Drawing.Point(520, 296)
        Me.UtilizationPrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.UtilizationPrecision.Name = TextDecoder.DecodeString(-1800243746)
        Me.UtilizationPrecision.Size = New System.Drawing.Size(42, 21)
        Me.UtilizationPrecision.TabIndex = 140
        Me.HelpToolTip2.SetToolTip(Me.UtilizationPrecision, TextDecoder.DecodeString(-1800243740))
        Me.UtilizationPrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'TrussLabel15
        '
        Me.TrussLabel15.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel15.Location = New System.Drawing.Point(314, 269)
        Me.TrussLabel15.Name = TextDecoder.DecodeString(-1800241116)
        Me.TrussLabel15.Size = New System.Drawing.Size(110, 13)
        Me.TrussLabel15.TabIndex = 139
        Me.TrussLabel15.Text = TextDecoder.DecodeString(-1800241098)
        Me.TrussLabel15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StrainPrecision
        '
        Me.StrainPrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StrainPrecision.Location = New System.Drawing.Point(520, 267)
        Me.StrainPrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.StrainPrecision.Name = TextDecoder.DecodeString(-1800243926)
        Me.StrainPrecision.Size = New System.Drawing.Size(42, 21)
        Me.StrainPrecision.TabIndex = 138
        Me.HelpToolTip2.SetToolTip(Me.StrainPrecision, TextDecoder.DecodeString(-1800243910))
        Me.StrainPrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'StressPrecision
        '
        Me.StressPrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StressPrecision.Location = New System.Drawing.Point(236, 152)
        Me.StressPrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.StressPrecision.Name = TextDecoder.DecodeString(-1800243885)
        Me.StressPrecision.Size = New System.Drawing.Size(42, 21)
        Me.StressPrecision.TabIndex = 136
        Me.HelpToolTip2.SetToolTip(Me.StressPrecision, TextDecoder.DecodeString(-1800243869))
        Me.StressPrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'TrussLabel16
        '
        Me.TrussLabel16.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel16.Location = New System.Drawing.Point(347, 153)
        Me.TrussLabel16.Name = TextDecoder.DecodeString(-1800240339)
        Me.TrussLabel16.Size = New System.Drawing.Size(77, 18)
        Me.TrussLabel16.TabIndex = 135
        Me.TrussLabel16.Text = TextDecoder.DecodeString(-1800240321)
        Me.TrussLabel16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MassPrecision
        '
        Me.MassPrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MassPrecision.Location = New System.Drawing.Point(520, 151)
        Me.MassPrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.MassPrecision.Name = TextDecoder.DecodeString(-1800244092)
        Me.MassPrecision.Size = New System.Drawing.Size(42, 21)
        Me.MassPrecision.TabIndex = 134
        Me.HelpToolTip2.SetToolTip(Me.MassPrecision, TextDecoder.DecodeString(-1800244074))
        Me.MassPrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'TrussLabel17
        '
        Me.TrussLabel17.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel17.Location = New System.Drawing.Point(347, 124)
        Me.TrussLabel17.Name = TextDecoder.DecodeString(-1800239989)
        Me.TrussLabel17.Size = New System.Drawing.Size(77, 19)
        Me.TrussLabel17.TabIndex = 133
        Me.TrussLabel17.Text = TextDecoder.DecodeString(-1800239995)
        Me.TrussLabel17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'VolumePrecision
        '
        Me.VolumePrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VolumePrecision.Location = New System.Drawing.Point(520, 122)
        Me.VolumePrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.VolumePrecision.Name = TextDecoder.DecodeString(-1800244023)
        Me.VolumePrecision.Size = New System.Drawing.Size(42, 21)
        Me.VolumePrecision.TabIndex = 132
        Me.HelpToolTip2.SetToolTip(Me.VolumePrecision, TextDecoder.DecodeString(-1800244007))
        Me.VolumePrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'CoordinatesPrecision
        '
        Me.CoordinatesPrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoordinatesPrecision.Location = New System.Drawing.Point(236, 35)
        Me.CoordinatesPrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.CoordinatesPrecision.Name = TextDecoder.DecodeString(-1800243982)
        Me.CoordinatesPrecision.Size = New System.Drawing.Size(42, 21)
        Me.CoordinatesPrecision.TabIndex = 124
        Me.HelpToolTip2.SetToolTip(Me.CoordinatesPrecision, TextDecoder.DecodeString(-1800244219))
        Me.CoordinatesPrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'DisplacementPrecision
        '
        Me.DisplacementPrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisplacementPrecision.Location = New System.Drawing.Point(520, 209)
        Me.DisplacementPrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.DisplacementPrecision.Name = TextDecoder.DecodeString(-1800244175)
        Me.DisplacementPrecision.Size = New System.Drawing.Size(42, 21)
        Me.DisplacementPrecision.TabIndex = 126
        Me.HelpToolTip2.SetToolTip(Me.DisplacementPrecision, TextDecoder.DecodeString(-1800244133))
        Me.DisplacementPrecision.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'SectionDimsBox
        '
        Me.SectionDimsBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SectionDimsBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SectionDimsBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.SectionDimsBox.FormattingEnabled = True
        Me.SectionDimsBox.Location = New System.Drawing.Point(146, 237)
        Me.SectionDimsBox.Name = TextDecoder.DecodeString(-1800244106)
        Me.SectionDimsBox.Size = New System.Drawing.Size(77, 23)
        Me.SectionDimsBox.TabIndex = 146
        '
        'TrussLabel18
        '
        Me.TrussLabel18.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel18.Location = New System.Drawing.Point(12, 241)
        Me.TrussLabel18.Name = TextDecoder.DecodeString(-1800240712)
        Me.TrussLabel18.Size = New System.Drawing.Size(128, 19)
        Me.TrussLabel18.TabIndex = 145
        Me.TrussLabel18.Text = TextDecoder.DecodeString(-1800240694)
        Me.TrussLabel18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TrussLabel21
        '
        Me.TrussLabel21.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel21.Location = New System.Drawing.Point(220, 9)
        Me.TrussLabel21.Name = TextDecoder.DecodeString(-1800240212)
        Me.TrussLabel21.Size = New System.Drawing.Size(72, 13)
        Me.TrussLabel21.TabIndex = 154
        Me.TrussLabel21.Text = TextDecoder.DecodeString(-1800240193)
        '
        'TitleLabel2
        '
        Me.TitleLabel2.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel2.Location = New System.Drawing.Point(146, 9)
        Me.TitleLabel2.Name = TextDecoder.DecodeString(-1800241087)
        Me.TitleLabel2.Size = New System.Drawing.Size(77, 13)
        Me.TitleLabel2.TabIndex = 153
        Me.TitleLabel2.Text = TextDecoder.DecodeString(-1800241060)
        Me.TitleLabel2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'HeaderLabel2
        '
        Me.HeaderLabel2.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel2.Location = New System.Drawing.Point(24, 9)
        Me.HeaderLabel2.Name = TextDecoder.DecodeString(-1800239594)
        Me.HeaderLabel2.Size = New System.Drawing.Size(116, 13)
        Me.HeaderLabel2.TabIndex = 152
        Me.HeaderLabel2.Text = TextDecoder.DecodeString(-1800239583)
        Me.HeaderLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ForceBox
        '
        Me.ForceBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ForceBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ForceBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ForceBox.FormattingEnabled = True
        Me.ForceBox.Location = New System.Drawing.Point(146, 295)
        Me.ForceBox.Name = TextDecoder.DecodeString(-1800243303)
        Me.ForceBox.Size = New System.Drawing.Size(77, 23)
        Me.ForceBox.TabIndex = 129
        '
        'TrussLabel20
        '
        Me.TrussLabel20.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel20.Location = New System.Drawing.Point(33, 299)
        Me.TrussLabel20.Name = TextDecoder.DecodeString(-1800237522)
        Me.TrussLabel20.Size = New System.Drawing.Size(107, 18)
        Me.TrussLabel20.TabIndex = 128
        Me.TrussLabel20.Text = TextDecoder.DecodeString(-1800237512)
        Me.TrussLabel20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ForcePrecision
        '
        Me.ForcePrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForcePrecision.Location = New System.Drawing.Point(236, 297)
        Me.ForcePrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.ForcePrecision.Name = TextDecoder.DecodeString(-1800243286)
        Me.ForcePrecision.Size = New System.Drawing.Size(42, 21)
        Me.ForcePrecision.TabIndex = 130
        Me.HelpToolTip2.SetToolTip(Me.ForcePrecision, TextDecoder.DecodeString(-1800243269))
        Me.ForcePrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'LengthBox
        '
        Me.LengthBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LengthBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LengthBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LengthBox.FormattingEnabled = True
        Me.LengthBox.Location = New System.Drawing.Point(430, 91)
        Me.LengthBox.Name = TextDecoder.DecodeString(-1800243236)
        Me.LengthBox.Size = New System.Drawing.Size(77, 23)
        Me.LengthBox.TabIndex = 127
        '
        'LengthPrecision
        '
        Me.LengthPrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LengthPrecision.Location = New System.Drawing.Point(520, 93)
        Me.LengthPrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.LengthPrecision.Name = TextDecoder.DecodeString(-1800243220)
        Me.LengthPrecision.Size = New System.Drawing.Size(42, 21)
        Me.LengthPrecision.TabIndex = 129
        Me.HelpToolTip2.SetToolTip(Me.LengthPrecision, TextDecoder.DecodeString(-1800243204))
        Me.LengthPrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'TrussLabel19
        '
        Me.TrussLabel19.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussLabel19.Location = New System.Drawing.Point(308, 95)
        Me.TrussLabel19.Name = TextDecoder.DecodeString(-1800234638)
        Me.TrussLabel19.Size = New System.Drawing.Size(116, 18)
        Me.TrussLabel19.TabIndex = 126
        Me.TrussLabel19.Text = TextDecoder.DecodeString(-1800234868)
        Me.TrussLabel19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'VolumeBox2
        '
        Me.VolumeBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VolumeBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.VolumeBox2.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.VolumeBox2.FormattingEnabled = True
        Me.VolumeBox2.Location = New System.Drawing.Point(430, 120)
        Me.VolumeBox2.Name = TextDecoder.DecodeString(-1800243435)
        Me.VolumeBox2.Size = New System.Drawing.Size(77, 23)
        Me.VolumeBox2.TabIndex = 178
        '
        'MassBox
        '
        Me.MassBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MassBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MassBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.MassBox.FormattingEnabled = True
        Me.MassBox.Location = New System.Drawing.Point(430, 149)
        Me.MassBox.Name = TextDecoder.DecodeString(-1800243419)
        Me.MassBox.Size = New System.Drawing.Size(77, 23)
        Me.MassBox.TabIndex = 180
        '
        'AccelerationPrecision2
        '
        Me.AccelerationPrecision2.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccelerationPrecision2.Location = New System.Drawing.Point(236, 64)
        Me.AccelerationPrecision2.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.AccelerationPrecision2.Name = TextDecoder.DecodeString(-1800243401)
        Me.AccelerationPrecision2.Size = New System.Drawing.Size(42, 21)
        Me.AccelerationPrecision2.TabIndex = 185
        Me.HelpToolTip2.SetToolTip(Me.AccelerationPrecision2, TextDecoder.DecodeString(-1800243367))
        Me.AccelerationPrecision2.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'AnglePrecision
        '
        Me.AnglePrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnglePrecision.Location = New System.Drawing.Point(520, 64)
        Me.AnglePrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.AnglePrecision.Name = TextDecoder.DecodeString(-1800243340)
        Me.AnglePrecision.Size = New System.Drawing.Size(42, 21)
        Me.AnglePrecision.TabIndex = 188
        Me.HelpToolTip2.SetToolTip(Me.AnglePrecision, TextDecoder.DecodeString(-1800243579))
        Me.AnglePrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'DistributedLoadPrecision
        '
        Me.DistributedLoadPrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DistributedLoadPrecision.Location = New System.Drawing.Point(520, 35)
        Me.DistributedLoadPrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.DistributedLoadPrecision.Name = TextDecoder.DecodeString(-1800243521)
        Me.DistributedLoadPrecision.Size = New System.Drawing.Size(42, 21)
        Me.DistributedLoadPrecision.TabIndex = 189
        Me.HelpToolTip2.SetToolTip(Me.DistributedLoadPrecision, TextDecoder.DecodeString(-1800243514))
        Me.DistributedLoadPrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'StiffnessPrecision
        '
        Me.StiffnessPrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StiffnessPrecision.Location = New System.Drawing.Point(236, 268)
        Me.StiffnessPrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.StiffnessPrecision.Name = TextDecoder.DecodeString(-1800243467)
        Me.StiffnessPrecision.Size = New System.Drawing.Size(42, 21)
        Me.StiffnessPrecision.TabIndex = 190
        Me.HelpToolTip2.SetToolTip(Me.StiffnessPrecision, TextDecoder.DecodeString(-1800243686))
        Me.StiffnessPrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'SectionDimsPrecision
        '
        Me.SectionDimsPrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionDimsPrecision.Location = New System.Drawing.Point(236, 239)
        Me.SectionDimsPrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.SectionDimsPrecision.Name = TextDecoder.DecodeString(-1800243646)
        Me.SectionDimsPrecision.Size = New System.Drawing.Size(42, 21)
        Me.SectionDimsPrecision.TabIndex = 191
        Me.HelpToolTip2.SetToolTip(Me.SectionDimsPrecision, TextDecoder.DecodeString(-1800243627))
        Me.SectionDimsPrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'MomentOfInertiaPrecision
        '
        Me.MomentOfInertiaPrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MomentOfInertiaPrecision.Location = New System.Drawing.Point(236, 210)
        Me.MomentOfInertiaPrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.MomentOfInertiaPrecision.Name = TextDecoder.DecodeString(-1800173158)
        Me.MomentOfInertiaPrecision.Size = New System.Drawing.Size(42, 21)
        Me.MomentOfInertiaPrecision.TabIndex = 192
        Me.HelpToolTip2.SetToolTip(Me.MomentOfInertiaPrecision, TextDecoder.DecodeString(-1800173151))
        Me.MomentOfInertiaPrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'AreaPrecision
        '
        Me.AreaPrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AreaPrecision.Location = New System.Drawing.Point(236, 181)
        Me.AreaPrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.AreaPrecision.Name = TextDecoder.DecodeString(-1800173078)
        Me.AreaPrecision.Size = New System.Drawing.Size(42, 21)
        Me.AreaPrecision.TabIndex = 193
        Me.HelpToolTip2.SetToolTip(Me.AreaPrecision, TextDecoder.DecodeString(-1800173084))
        Me.AreaPrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'ElasticModulusPrecision2
        '
        Me.ElasticModulusPrecision2.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ElasticModulusPrecision2.Location = New System.Drawing.Point(236, 93)
        Me.ElasticModulusPrecision2.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.ElasticModulusPrecision2.Name = TextDecoder.DecodeString(-1800173289)
        Me.ElasticModulusPrecision2.Size = New System.Drawing.Size(42, 21)
        Me.ElasticModulusPrecision2.TabIndex = 194
        Me.HelpToolTip2.SetToolTip(Me.ElasticModulusPrecision2, TextDecoder.DecodeString(-1800173249))
        Me.ElasticModulusPrecision2.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'DensityPrecision
        '
        Me.DensityPrecision.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DensityPrecision.Location = New System.Drawing.Point(236, 123)
        Me.DensityPrecision.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.DensityPrecision.Name = TextDecoder.DecodeString(-1800173201)
        Me.DensityPrecision.Size = New System.Drawing.Size(42, 21)
        Me.DensityPrecision.TabIndex = 195
        Me.HelpToolTip2.SetToolTip(Me.DensityPrecision, TextDecoder.DecodeString(-1800173186))
        Me.DensityPrecision.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'UnitSystemGroup
        '
        Me.UnitSystemGroup.Controls.Add(Me.AutoDecimalsCheck)
        Me.UnitSystemGroup.Controls.Add(Me.Option4Radio)
        Me.UnitSystemGroup.Controls.Add(Me.Option3Radio)
        Me.UnitSystemGroup.Controls.Add(Me.Option0Radio)
        Me.UnitSystemGroup.Controls.Add(Me.Option2Radio)
        Me.UnitSystemGroup.Controls.Add(Me.Option1Radio2)
        Me.UnitSystemGroup.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitSystemGroup.Location = New System.Drawing.Point(10, 5)
        Me.UnitSystemGroup.Name = TextDecoder.DecodeString(-1800225276)
        Me.UnitSystemGroup.Size = New System.Drawing.Size(167, 209)
        Me.UnitSystemGroup.TabIndex = 196
        Me.UnitSystemGroup.TabStop = False
        Me.UnitSystemGroup.Text = TextDecoder.DecodeString(-1800173418)
        '
        'AutoDecimalsCheck
        '
        Me.AutoDecimalsCheck.Checked = True
        Me.AutoDecimalsCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutoDecimalsCheck.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoDecimalsCheck.Location = New System.Drawing.Point(4, 162)
        Me.AutoDecimalsCheck.Name = TextDecoder.DecodeString(-1800173379)
        Me.AutoDecimalsCheck.Size = New System.Drawing.Size(162, 37)
        Me.AutoDecimalsCheck.TabIndex = 201
        Me.AutoDecimalsCheck.Text = TextDecoder.DecodeString(-1800173372)
        Me.HelpToolTip2.SetToolTip(Me.AutoDecimalsCheck, TextDecoder.DecodeString(-1800173557))
        Me.AutoDecimalsCheck.UseVisualStyleBackColor = True
        '
        'Option4Radio
        '
        Me.Option4Radio.AutoSize = True
        Me.Option4Radio.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option4Radio.Location = New System.Drawing.Point(15, 130)
        Me.Option4Radio.Name = TextDecoder.DecodeString(-1800173483)
        Me.Option4Radio.Size = New System.Drawing.Size(71, 20)
        Me.Option4Radio.TabIndex = 4
        Me.Option4Radio.TabStop = True
        Me.Option4Radio.Text = TextDecoder.DecodeString(-1800173466)
        Me.HelpToolTip2.SetToolTip(Me.Option4Radio, TextDecoder.DecodeString(-1800173455))
        Me.Option4Radio.UseVisualStyleBackColor = True
        '
        'Option3Radio
        '
        Me.Option3Radio.AutoSize = True
        Me.Option3Radio.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option3Radio.Location = New System.Drawing.Point(15, 105)
        Me.Option3Radio.Name = TextDecoder.DecodeString(-1800172644)
        Me.Option3Radio.Size = New System.Drawing.Size(113, 20)
        Me.Option3Radio.TabIndex = 3
        Me.Option3Radio.TabStop = True
        Me.Option3Radio.Text = TextDecoder.DecodeString(-1800172631)
        Me.HelpToolTip2.SetToolTip(Me.Option3Radio, TextDecoder.DecodeString(-1800172622))
        Me.Option3Radio.UseVisualStyleBackColor = True
        '
        'Option0Radio
        '
        Me.Option0Radio.AutoSize = True
        Me.Option0Radio.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option0Radio.Location = New System.Drawing.Point(15, 30)
        Me.Option0Radio.Name = TextDecoder.DecodeString(-1800172567)
        Me.Option0Radio.Size = New System.Drawing.Size(147, 20)
        Me.Option0Radio.TabIndex = 2
        Me.Option0Radio.TabStop = True
        Me.Option0Radio.Text = TextDecoder.DecodeString(-1800172546)
        Me.HelpToolTip2.SetToolTip(Me.Option0Radio, TextDecoder.DecodeString(-1800172774))
        Me.Option0Radio.UseVisualStyleBackColor = True
        '
        'Option2Radio
        '
        Me.Option2Radio.AutoSize = True
        Me.Option2Radio.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option2Radio.Location = New System.Drawing.Point(15, 80)
        Me.Option2Radio.Name = TextDecoder.DecodeString(-1800172725)
        Me.Option2Radio.Size = New System.Drawing.Size(90, 20)
        Me.Option2Radio.TabIndex = 1
        Me.Option2Radio.TabStop = True
        Me.Option2Radio.Text = TextDecoder.DecodeString(-1800172736)
        Me.HelpToolTip2.SetToolTip(Me.Option2Radio, TextDecoder.DecodeString(-1800172713))
        Me.Option2Radio.UseVisualStyleBackColor = True
        '
        'Option1Radio2
        '
        Me.Option1Radio2.AutoSize = True
        Me.Option1Radio2.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option1Radio2.Location = New System.Drawing.Point(15, 55)
        Me.Option1Radio2.Name = TextDecoder.DecodeString(-1800172682)
        Me.Option1Radio2.Size = New System.Drawing.Size(107, 20)
        Me.Option1Radio2.TabIndex = 0
        Me.Option1Radio2.Text = TextDecoder.DecodeString(-1800172921)
        Me.HelpToolTip2.SetToolTip(Me.Option1Radio2, TextDecoder.DecodeString(-1800172886))
        Me.Option1Radio2.UseVisualStyleBackColor = True
        '
        'OptionsPanel2
        '
        Me.OptionsPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OptionsPanel2.Controls.Add(Me.CaptionLabel2)
        Me.OptionsPanel2.Controls.Add(Me.DescriptionLabel2)
        Me.OptionsPanel2.Controls.Add(Me.FooterLabel2)
        Me.OptionsPanel2.Controls.Add(Me.UtilizationBox)
        Me.OptionsPanel2.Controls.Add(Me.StrainBox)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel07)
        Me.OptionsPanel2.Controls.Add(Me.DensityPrecision)
        Me.OptionsPanel2.Controls.Add(Me.AccelerationBox)
        Me.OptionsPanel2.Controls.Add(Me.ElasticModulusPrecision2)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel01)
        Me.OptionsPanel2.Controls.Add(Me.AreaPrecision)
        Me.OptionsPanel2.Controls.Add(Me.StressPrecision)
        Me.OptionsPanel2.Controls.Add(Me.MomentOfInertiaPrecision)
        Me.OptionsPanel2.Controls.Add(Me.ForcePrecision)
        Me.OptionsPanel2.Controls.Add(Me.SectionDimsPrecision)
        Me.OptionsPanel2.Controls.Add(Me.DensityBox)
        Me.OptionsPanel2.Controls.Add(Me.StiffnessPrecision)
        Me.OptionsPanel2.Controls.Add(Me.CoordinatesPrecision)
        Me.OptionsPanel2.Controls.Add(Me.DistributedLoadPrecision)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel02)
        Me.OptionsPanel2.Controls.Add(Me.AnglePrecision)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel20)
        Me.OptionsPanel2.Controls.Add(Me.AccelerationPrecision2)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel03)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel18)
        Me.OptionsPanel2.Controls.Add(Me.ElasticModulusBox)
        Me.OptionsPanel2.Controls.Add(Me.SectionDimsBox)
        Me.OptionsPanel2.Controls.Add(Me.MassBox)
        Me.OptionsPanel2.Controls.Add(Me.ForceBox)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel14)
        Me.OptionsPanel2.Controls.Add(Me.StressBox)
        Me.OptionsPanel2.Controls.Add(Me.CoordinatesBox)
        Me.OptionsPanel2.Controls.Add(Me.UtilizationPrecision)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel05)
        Me.OptionsPanel2.Controls.Add(Me.AreaBox)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel15)
        Me.OptionsPanel2.Controls.Add(Me.TitleLabel2)
        Me.OptionsPanel2.Controls.Add(Me.VolumeBox2)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel04)
        Me.OptionsPanel2.Controls.Add(Me.StrainPrecision)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel21)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel16)
        Me.OptionsPanel2.Controls.Add(Me.MassPrecision)
        Me.OptionsPanel2.Controls.Add(Me.StiffnessBox)
        Me.OptionsPanel2.Controls.Add(Me.MomentOfInertiaBox)
        Me.OptionsPanel2.Controls.Add(Me.LengthBox)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel09)
        Me.OptionsPanel2.Controls.Add(Me.EnergyPrecision)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel17)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel06)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel11)
        Me.OptionsPanel2.Controls.Add(Me.VolumePrecision)
        Me.OptionsPanel2.Controls.Add(Me.AngleBox)
        Me.OptionsPanel2.Controls.Add(Me.LengthPrecision)
        Me.OptionsPanel2.Controls.Add(Me.DistributedLoadBox)
        Me.OptionsPanel2.Controls.Add(Me.EnergyBox)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel08)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel13)
        Me.OptionsPanel2.Controls.Add(Me.DisplacementPrecision)
        Me.OptionsPanel2.Controls.Add(Me.HeaderLabel2)
        Me.OptionsPanel2.Controls.Add(Me.MomentPrecision)
        Me.OptionsPanel2.Controls.Add(Me.MomentBox)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel10)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel12)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel19)
        Me.OptionsPanel2.Controls.Add(Me.DisplacementBox)
        Me.OptionsPanel2.Location = New System.Drawing.Point(187, 12)
        Me.OptionsPanel2.Name = TextDecoder.DecodeString(-1800237852)
        Me.OptionsPanel2.Size = New System.Drawing.Size(579, 333)
        Me.OptionsPanel2.TabIndex = 197
        '
        'CaptionLabel2
        '
        Me.CaptionLabel2.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel2.Location = New System.Drawing.Point(430, 9)
        Me.CaptionLabel2.Name = TextDecoder.DecodeString(-1800236841)
        Me.CaptionLabel2.Size = New System.Drawing.Size(77, 13)
        Me.CaptionLabel2.TabIndex = 199
        Me.CaptionLabel2.Text = TextDecoder.DecodeString(-1800241060)
        Me.CaptionLabel2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DescriptionLabel2
        '
        Me.DescriptionLabel2.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionLabel2.Location = New System.Drawing.Point(504, 9)
        Me.DescriptionLabel2.Name = TextDecoder.DecodeString(-1800235670)
        Me.DescriptionLabel2.Size = New System.Drawing.Size(72, 13)
        Me.DescriptionLabel2.TabIndex = 200
        Me.DescriptionLabel2.Text = TextDecoder.DecodeString(-1800240193)
        '
        'FooterLabel2
        '
        Me.FooterLabel2.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel2.Location = New System.Drawing.Point(308, 9)
        Me.FooterLabel2.Name = TextDecoder.DecodeString(-1800229382)
        Me.FooterLabel2.Size = New System.Drawing.Size(116, 13)
        Me.FooterLabel2.TabIndex = 198
        Me.FooterLabel2.Text = TextDecoder.DecodeString(-1800239583)
        Me.FooterLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UtilizationBox
        '
        Me.UtilizationBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UtilizationBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UtilizationBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UtilizationBox.FormattingEnabled = True
        Me.UtilizationBox.Location = New System.Drawing.Point(430, 296)
        Me.UtilizationBox.Name = TextDecoder.DecodeString(-1800172851)
        Me.UtilizationBox.Size = New System.Drawing.Size(77, 23)
        Me.UtilizationBox.TabIndex = 197
        '
        'StrainBox
        '
        Me.StrainBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StrainBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StrainBox.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.StrainBox.FormattingEnabled = True
        Me.StrainBox.Location = New System.Drawing.Point(430, 267)
        Me.StrainBox.Name = TextDecoder.DecodeString(-1800172821)
        Me.StrainBox.Size = New System.Drawing.Size(77, 23)
        Me.StrainBox.TabIndex = 196
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.Location = New System.Drawing.Point(592, 351)
        Me.CancelButton.Name = TextDecoder.DecodeString(-1800235697)
        Me.CancelButton.Size = New System.Drawing.Size(84, 27)
        Me.CancelButton.TabIndex = 199
        Me.CancelButton.Text = TextDecoder.DecodeString(-1800235681)
        Me.HelpToolTip2.SetToolTip(Me.CancelButton, TextDecoder.DecodeString(-1800172805))
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'ConfirmButton
        '
        Me.ConfirmButton.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 8.25!)
        Me.ConfirmButton.Location = New System.Drawing.Point(682, 351)
        Me.ConfirmButton.Name = TextDecoder.DecodeString(-1800234831)
        Me.ConfirmButton.Size = New System.Drawing.Size(84, 27)
        Me.ConfirmButton.TabIndex = 200
        Me.ConfirmButton.Text = TextDecoder.DecodeString(-1800236598)
        Me.HelpToolTip2.SetToolTip(Me.ConfirmButton, TextDecoder.DecodeString(-1800173030))
        Me.ConfirmButton.UseVisualStyleBackColor = True
        '
        'ShowHelpButton
        '
        Me.ShowHelpButton.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ShowHelpButton.Image = CType(resources.GetObject(TextDecoder.DecodeString(-1800173017)), System.Drawing.Image)
        Me.ShowHelpButton.Location = New System.Drawing.Point(187, 351)
        Me.ShowHelpButton.Name = TextDecoder.DecodeString(-1800172978)
        Me.ShowHelpButton.Size = New System.Drawing.Size(22, 22)
        Me.ShowHelpButton.TabIndex = 201
        Me.HelpToolTip2.SetToolTip(Me.ShowHelpButton, TextDecoder.DecodeString(-1800236774))
        Me.ShowHelpButton.UseVisualStyleBackColor = True
        '
        'FrmUnits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(774, 384)
        Me.Controls.Add(Me.ShowHelpButton)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OptionsPanel2)
        Me.Controls.Add(Me.UnitSystemGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject(TextDecoder.DecodeString(-1800236163)), System.Drawing.Icon)
        Me.Name = TextDecoder.DecodeString(-1800172973)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = TextDecoder.DecodeString(-1800172948)
        CType(Me.EnergyPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MomentPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UtilizationPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StrainPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StressPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MassPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VolumePrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CoordinatesPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DisplacementPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ForcePrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LengthPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccelerationPrecision2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnglePrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DistributedLoadPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StiffnessPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SectionDimsPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MomentOfInertiaPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AreaPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ElasticModulusPrecision2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DensityPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UnitSystemGroup.ResumeLayout(False)
        Me.UnitSystemGroup.PerformLayout()
        Me.OptionsPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TrussLabel01 As System.Windows.Forms.Label
    Friend WithEvents TrussLabel02 As System.Windows.Forms.Label
    Friend WithEvents TrussLabel03 As System.Windows.Forms.Label
    Friend WithEvents TrussLabel04 As System.Windows.Forms.Label
    Friend WithEvents TrussLabel05 As System.Windows.Forms.Label
    Friend WithEvents DensityBox As System.Windows.Forms.ComboBox
    Friend WithEvents ElasticModulusBox As System.Windows.Forms.ComboBox
    Friend WithEvents StressBox As System.Windows.Forms.ComboBox
    Friend WithEvents AreaBox As System.Windows.Forms.ComboBox
    Friend WithEvents CoordinatesBox As System.Windows.Forms.ComboBox
    Friend WithEvents MomentOfInertiaBox As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel06 As System.Windows.Forms.Label
    Friend WithEvents AccelerationBox As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel07 As System.Windows.Forms.Label
    Friend WithEvents DistributedLoadBox As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel08 As System.Windows.Forms.Label
    Friend WithEvents StiffnessBox As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel09 As System.Windows.Forms.Label
    Friend WithEvents MomentBox As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel10 As System.Windows.Forms.Label
    Friend WithEvents AngleBox As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel11 As System.Windows.Forms.Label
    Friend WithEvents DisplacementBox As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel12 As System.Windows.Forms.Label
    Friend WithEvents EnergyBox As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel13 As System.Windows.Forms.Label
    Friend WithEvents EnergyPrecision As System.Windows.Forms.NumericUpDown
    Friend WithEvents MomentPrecision As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussLabel14 As System.Windows.Forms.Label
    Friend WithEvents UtilizationPrecision As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussLabel15 As System.Windows.Forms.Label
    Friend WithEvents StrainPrecision As System.Windows.Forms.NumericUpDown
    Friend WithEvents StressPrecision As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussLabel16 As System.Windows.Forms.Label
    Friend WithEvents MassPrecision As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussLabel17 As System.Windows.Forms.Label
    Friend WithEvents VolumePrecision As System.Windows.Forms.NumericUpDown
    Friend WithEvents CoordinatesPrecision As System.Windows.Forms.NumericUpDown
    Friend WithEvents DisplacementPrecision As System.Windows.Forms.NumericUpDown
    Friend WithEvents SectionDimsBox As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel18 As System.Windows.Forms.Label
    Friend WithEvents LengthBox As System.Windows.Forms.ComboBox
    Friend WithEvents LengthPrecision As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussLabel19 As System.Windows.Forms.Label
    Friend WithEvents ForceBox As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel20 As System.Windows.Forms.Label
    Friend WithEvents ForcePrecision As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussLabel21 As System.Windows.Forms.Label
    Friend WithEvents TrussLabel22 As System.Windows.Forms.Label
End Class
