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
        TrussCombo01 = New System.Windows.Forms.ComboBox()
        TrussCombo02 = New System.Windows.Forms.ComboBox()
        TrussCombo03 = New System.Windows.Forms.ComboBox()
        TrussCombo04 = New System.Windows.Forms.ComboBox()
        TrussCombo05 = New System.Windows.Forms.ComboBox()
        TrussCombo06 = New System.Windows.Forms.ComboBox()
        TrussLabel06 = New System.Windows.Forms.Label()
        TrussCombo07 = New System.Windows.Forms.ComboBox()
        TrussLabel07 = New System.Windows.Forms.Label()
        TrussCombo08 = New System.Windows.Forms.ComboBox()
        TrussLabel08 = New System.Windows.Forms.Label()
        TrussCombo09 = New System.Windows.Forms.ComboBox()
        TrussLabel09 = New System.Windows.Forms.Label()
        TrussCombo10 = New System.Windows.Forms.ComboBox()
        TrussLabel10 = New System.Windows.Forms.Label()
        TrussCombo11 = New System.Windows.Forms.ComboBox()
        TrussLabel11 = New System.Windows.Forms.Label()
        TrussCombo12 = New System.Windows.Forms.ComboBox()
        TrussLabel12 = New System.Windows.Forms.Label()
        TrussCombo13 = New System.Windows.Forms.ComboBox()
        TrussLabel13 = New System.Windows.Forms.Label()
        TrussNumeric01 = New System.Windows.Forms.NumericUpDown()
        TrussNumeric02 = New System.Windows.Forms.NumericUpDown()
        TrussLabel14 = New System.Windows.Forms.Label()
        TrussNumeric03 = New System.Windows.Forms.NumericUpDown()
        TrussLabel15 = New System.Windows.Forms.Label()
        TrussNumeric04 = New System.Windows.Forms.NumericUpDown()
        TrussNumeric05 = New System.Windows.Forms.NumericUpDown()
        TrussLabel16 = New System.Windows.Forms.Label()
        TrussNumeric06 = New System.Windows.Forms.NumericUpDown()
        TrussLabel17 = New System.Windows.Forms.Label()
        TrussNumeric07 = New System.Windows.Forms.NumericUpDown()
        TrussNumeric08 = New System.Windows.Forms.NumericUpDown()
        TrussNumeric09 = New System.Windows.Forms.NumericUpDown()
        TrussCombo14 = New System.Windows.Forms.ComboBox()
        TrussLabel18 = New System.Windows.Forms.Label()
        TrussLabel21 = New System.Windows.Forms.Label()
        TitleLabel2 = New System.Windows.Forms.Label()
        HeaderLabel2 = New System.Windows.Forms.Label()
        TrussCombo16 = New System.Windows.Forms.ComboBox()
        TrussLabel20 = New System.Windows.Forms.Label()
        TrussNumeric11 = New System.Windows.Forms.NumericUpDown()
        TrussCombo15 = New System.Windows.Forms.ComboBox()
        TrussNumeric10 = New System.Windows.Forms.NumericUpDown()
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
        ResetButton = New System.Windows.Forms.Button()
        CType(Me.TrussNumeric01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrussNumeric02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrussNumeric03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrussNumeric04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrussNumeric05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrussNumeric06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrussNumeric07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrussNumeric08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrussNumeric09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrussNumeric11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrussNumeric10, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'TrussCombo01
        '
        Me.TrussCombo01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo01.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo01.FormattingEnabled = True
        Me.TrussCombo01.Location = New System.Drawing.Point(146, 121)
        Me.TrussCombo01.Name = TextDecoder.DecodeString(-1800244384)
        Me.TrussCombo01.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo01.TabIndex = 59
        '
        'TrussCombo02
        '
        Me.TrussCombo02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo02.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo02.FormattingEnabled = True
        Me.TrussCombo02.Location = New System.Drawing.Point(146, 91)
        Me.TrussCombo02.Name = TextDecoder.DecodeString(-1800244361)
        Me.TrussCombo02.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo02.TabIndex = 61
        '
        'TrussCombo03
        '
        Me.TrussCombo03.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo03.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo03.FormattingEnabled = True
        Me.TrussCombo03.Location = New System.Drawing.Point(146, 150)
        Me.TrussCombo03.Name = TextDecoder.DecodeString(-1800244577)
        Me.TrussCombo03.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo03.TabIndex = 62
        '
        'TrussCombo04
        '
        Me.TrussCombo04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo04.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo04.FormattingEnabled = True
        Me.TrussCombo04.Location = New System.Drawing.Point(146, 179)
        Me.TrussCombo04.Name = TextDecoder.DecodeString(-1800244561)
        Me.TrussCombo04.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo04.TabIndex = 63
        '
        'TrussCombo05
        '
        Me.TrussCombo05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo05.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo05.FormattingEnabled = True
        Me.TrussCombo05.Location = New System.Drawing.Point(146, 33)
        Me.TrussCombo05.Name = TextDecoder.DecodeString(-1800244551)
        Me.TrussCombo05.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo05.TabIndex = 64
        '
        'TrussCombo06
        '
        Me.TrussCombo06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo06.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo06.FormattingEnabled = True
        Me.TrussCombo06.Location = New System.Drawing.Point(146, 208)
        Me.TrussCombo06.Name = TextDecoder.DecodeString(-1800244532)
        Me.TrussCombo06.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo06.TabIndex = 71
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
        'TrussCombo07
        '
        Me.TrussCombo07.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo07.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo07.FormattingEnabled = True
        Me.TrussCombo07.Location = New System.Drawing.Point(146, 62)
        Me.TrussCombo07.Name = TextDecoder.DecodeString(-1800244501)
        Me.TrussCombo07.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo07.TabIndex = 81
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
        'TrussCombo08
        '
        Me.TrussCombo08.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo08.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo08.FormattingEnabled = True
        Me.TrussCombo08.Location = New System.Drawing.Point(430, 33)
        Me.TrussCombo08.Name = TextDecoder.DecodeString(-1800244483)
        Me.TrussCombo08.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo08.TabIndex = 89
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
        'TrussCombo09
        '
        Me.TrussCombo09.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo09.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo09.FormattingEnabled = True
        Me.TrussCombo09.Location = New System.Drawing.Point(146, 266)
        Me.TrussCombo09.Name = TextDecoder.DecodeString(-1800244732)
        Me.TrussCombo09.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo09.TabIndex = 92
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
        'TrussCombo10
        '
        Me.TrussCombo10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo10.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo10.FormattingEnabled = True
        Me.TrussCombo10.Location = New System.Drawing.Point(430, 178)
        Me.TrussCombo10.Name = TextDecoder.DecodeString(-1800244695)
        Me.TrussCombo10.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo10.TabIndex = 95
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
        'TrussCombo11
        '
        Me.TrussCombo11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo11.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo11.FormattingEnabled = True
        Me.TrussCombo11.Location = New System.Drawing.Point(430, 62)
        Me.TrussCombo11.Name = TextDecoder.DecodeString(-1800244679)
        Me.TrussCombo11.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo11.TabIndex = 101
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
        'TrussCombo12
        '
        Me.TrussCombo12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo12.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo12.FormattingEnabled = True
        Me.TrussCombo12.Location = New System.Drawing.Point(430, 207)
        Me.TrussCombo12.Name = TextDecoder.DecodeString(-1800244662)
        Me.TrussCombo12.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo12.TabIndex = 104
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
        'TrussCombo13
        '
        Me.TrussCombo13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo13.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo13.FormattingEnabled = True
        Me.TrussCombo13.Location = New System.Drawing.Point(430, 236)
        Me.TrussCombo13.Name = TextDecoder.DecodeString(-1800244644)
        Me.TrussCombo13.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo13.TabIndex = 109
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
        'TrussNumeric01
        '
        Me.TrussNumeric01.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussNumeric01.Location = New System.Drawing.Point(520, 238)
        Me.TrussNumeric01.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.TrussNumeric01.Name = TextDecoder.DecodeString(-1800244628)
        Me.TrussNumeric01.Size = New System.Drawing.Size(42, 21)
        Me.TrussNumeric01.TabIndex = 144
        Me.HelpToolTip2.SetToolTip(Me.TrussNumeric01, TextDecoder.DecodeString(-1800244612))
        Me.TrussNumeric01.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'TrussNumeric02
        '
        Me.TrussNumeric02.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussNumeric02.Location = New System.Drawing.Point(520, 180)
        Me.TrussNumeric02.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.TrussNumeric02.Name = TextDecoder.DecodeString(-1800243819)
        Me.TrussNumeric02.Size = New System.Drawing.Size(42, 21)
        Me.TrussNumeric02.TabIndex = 142
        Me.HelpToolTip2.SetToolTip(Me.TrussNumeric02, TextDecoder.DecodeString(-1800243803))
        Me.TrussNumeric02.Value = New Decimal(New Integer() {2, 0, 0, 0})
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
        'TrussNumeric03
        '
        Me.TrussNumeric03.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussNumeric03.Location = New System.Drawing.Point(520, 296)
        Me.TrussNumeric03.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.TrussNumeric03.Name = TextDecoder.DecodeString(-1800243746)
        Me.TrussNumeric03.Size = New System.Drawing.Size(42, 21)
        Me.TrussNumeric03.TabIndex = 140
        Me.HelpToolTip2.SetToolTip(Me.TrussNumeric03, TextDecoder.DecodeString(-1800243740))
        Me.TrussNumeric03.Value = New Decimal(New Integer() {2, 0, 0, 0})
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
        'TrussNumeric04
        '
        Me.TrussNumeric04.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussNumeric04.Location = New System.Drawing.Point(520, 267)
        Me.TrussNumeric04.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.TrussNumeric04.Name = TextDecoder.DecodeString(-1800243926)
        Me.TrussNumeric04.Size = New System.Drawing.Size(42, 21)
        Me.TrussNumeric04.TabIndex = 138
        Me.HelpToolTip2.SetToolTip(Me.TrussNumeric04, TextDecoder.DecodeString(-1800243910))
        Me.TrussNumeric04.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'TrussNumeric05
        '
        Me.TrussNumeric05.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussNumeric05.Location = New System.Drawing.Point(236, 152)
        Me.TrussNumeric05.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.TrussNumeric05.Name = TextDecoder.DecodeString(-1800243885)
        Me.TrussNumeric05.Size = New System.Drawing.Size(42, 21)
        Me.TrussNumeric05.TabIndex = 136
        Me.HelpToolTip2.SetToolTip(Me.TrussNumeric05, TextDecoder.DecodeString(-1800243869))
        Me.TrussNumeric05.Value = New Decimal(New Integer() {2, 0, 0, 0})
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
        'TrussNumeric06
        '
        Me.TrussNumeric06.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussNumeric06.Location = New System.Drawing.Point(520, 151)
        Me.TrussNumeric06.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.TrussNumeric06.Name = TextDecoder.DecodeString(-1800244092)
        Me.TrussNumeric06.Size = New System.Drawing.Size(42, 21)
        Me.TrussNumeric06.TabIndex = 134
        Me.HelpToolTip2.SetToolTip(Me.TrussNumeric06, TextDecoder.DecodeString(-1800244074))
        Me.TrussNumeric06.Value = New Decimal(New Integer() {2, 0, 0, 0})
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
        'TrussNumeric07
        '
        Me.TrussNumeric07.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussNumeric07.Location = New System.Drawing.Point(520, 122)
        Me.TrussNumeric07.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.TrussNumeric07.Name = TextDecoder.DecodeString(-1800244023)
        Me.TrussNumeric07.Size = New System.Drawing.Size(42, 21)
        Me.TrussNumeric07.TabIndex = 132
        Me.HelpToolTip2.SetToolTip(Me.TrussNumeric07, TextDecoder.DecodeString(-1800244007))
        Me.TrussNumeric07.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'TrussNumeric08
        '
        Me.TrussNumeric08.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussNumeric08.Location = New System.Drawing.Point(236, 35)
        Me.TrussNumeric08.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.TrussNumeric08.Name = TextDecoder.DecodeString(-1800243982)
        Me.TrussNumeric08.Size = New System.Drawing.Size(42, 21)
        Me.TrussNumeric08.TabIndex = 124
        Me.HelpToolTip2.SetToolTip(Me.TrussNumeric08, TextDecoder.DecodeString(-1800244219))
        Me.TrussNumeric08.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'TrussNumeric09
        '
        Me.TrussNumeric09.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussNumeric09.Location = New System.Drawing.Point(520, 209)
        Me.TrussNumeric09.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.TrussNumeric09.Name = TextDecoder.DecodeString(-1800244175)
        Me.TrussNumeric09.Size = New System.Drawing.Size(42, 21)
        Me.TrussNumeric09.TabIndex = 126
        Me.HelpToolTip2.SetToolTip(Me.TrussNumeric09, TextDecoder.DecodeString(-1800244133))
        Me.TrussNumeric09.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'TrussCombo14
        '
        Me.TrussCombo14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo14.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo14.FormattingEnabled = True
        Me.TrussCombo14.Location = New System.Drawing.Point(146, 237)
        Me.TrussCombo14.Name = TextDecoder.DecodeString(-1800244106)
        Me.TrussCombo14.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo14.TabIndex = 146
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
        'TrussCombo16
        '
        Me.TrussCombo16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo16.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo16.FormattingEnabled = True
        Me.TrussCombo16.Location = New System.Drawing.Point(146, 295)
        Me.TrussCombo16.Name = TextDecoder.DecodeString(-1800243303)
        Me.TrussCombo16.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo16.TabIndex = 129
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
        'TrussNumeric11
        '
        Me.TrussNumeric11.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussNumeric11.Location = New System.Drawing.Point(236, 297)
        Me.TrussNumeric11.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.TrussNumeric11.Name = TextDecoder.DecodeString(-1800243286)
        Me.TrussNumeric11.Size = New System.Drawing.Size(42, 21)
        Me.TrussNumeric11.TabIndex = 130
        Me.HelpToolTip2.SetToolTip(Me.TrussNumeric11, TextDecoder.DecodeString(-1800243269))
        Me.TrussNumeric11.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'TrussCombo15
        '
        Me.TrussCombo15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrussCombo15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TrussCombo15.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TrussCombo15.FormattingEnabled = True
        Me.TrussCombo15.Location = New System.Drawing.Point(430, 91)
        Me.TrussCombo15.Name = TextDecoder.DecodeString(-1800243236)
        Me.TrussCombo15.Size = New System.Drawing.Size(77, 23)
        Me.TrussCombo15.TabIndex = 127
        '
        'TrussNumeric10
        '
        Me.TrussNumeric10.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrussNumeric10.Location = New System.Drawing.Point(520, 93)
        Me.TrussNumeric10.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.TrussNumeric10.Name = TextDecoder.DecodeString(-1800243220)
        Me.TrussNumeric10.Size = New System.Drawing.Size(42, 21)
        Me.TrussNumeric10.TabIndex = 129
        Me.HelpToolTip2.SetToolTip(Me.TrussNumeric10, TextDecoder.DecodeString(-1800243204))
        Me.TrussNumeric10.Value = New Decimal(New Integer() {2, 0, 0, 0})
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
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo07)
        Me.OptionsPanel2.Controls.Add(Me.ElasticModulusPrecision2)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel01)
        Me.OptionsPanel2.Controls.Add(Me.AreaPrecision)
        Me.OptionsPanel2.Controls.Add(Me.TrussNumeric05)
        Me.OptionsPanel2.Controls.Add(Me.MomentOfInertiaPrecision)
        Me.OptionsPanel2.Controls.Add(Me.TrussNumeric11)
        Me.OptionsPanel2.Controls.Add(Me.SectionDimsPrecision)
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo01)
        Me.OptionsPanel2.Controls.Add(Me.StiffnessPrecision)
        Me.OptionsPanel2.Controls.Add(Me.TrussNumeric08)
        Me.OptionsPanel2.Controls.Add(Me.DistributedLoadPrecision)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel02)
        Me.OptionsPanel2.Controls.Add(Me.AnglePrecision)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel20)
        Me.OptionsPanel2.Controls.Add(Me.AccelerationPrecision2)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel03)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel18)
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo02)
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo14)
        Me.OptionsPanel2.Controls.Add(Me.MassBox)
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo16)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel14)
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo03)
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo05)
        Me.OptionsPanel2.Controls.Add(Me.TrussNumeric03)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel05)
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo04)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel15)
        Me.OptionsPanel2.Controls.Add(Me.TitleLabel2)
        Me.OptionsPanel2.Controls.Add(Me.VolumeBox2)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel04)
        Me.OptionsPanel2.Controls.Add(Me.TrussNumeric04)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel21)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel16)
        Me.OptionsPanel2.Controls.Add(Me.TrussNumeric06)
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo09)
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo06)
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo15)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel09)
        Me.OptionsPanel2.Controls.Add(Me.TrussNumeric01)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel17)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel06)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel11)
        Me.OptionsPanel2.Controls.Add(Me.TrussNumeric07)
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo11)
        Me.OptionsPanel2.Controls.Add(Me.TrussNumeric10)
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo08)
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo13)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel08)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel13)
        Me.OptionsPanel2.Controls.Add(Me.TrussNumeric09)
        Me.OptionsPanel2.Controls.Add(Me.HeaderLabel2)
        Me.OptionsPanel2.Controls.Add(Me.TrussNumeric02)
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo10)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel10)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel12)
        Me.OptionsPanel2.Controls.Add(Me.TrussLabel19)
        Me.OptionsPanel2.Controls.Add(Me.TrussCombo12)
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
        'ResetButton
        '
        Me.ResetButton.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ResetButton.Image = CType(resources.GetObject(TextDecoder.DecodeString(-1800173017)), System.Drawing.Image)
        Me.ResetButton.Location = New System.Drawing.Point(187, 351)
        Me.ResetButton.Name = TextDecoder.DecodeString(-1800172978)
        Me.ResetButton.Size = New System.Drawing.Size(22, 22)
        Me.ResetButton.TabIndex = 201
        Me.HelpToolTip2.SetToolTip(Me.ResetButton, TextDecoder.DecodeString(-1800236774))
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'FrmUnits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(774, 384)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OptionsPanel2)
        Me.Controls.Add(Me.UnitSystemGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject(TextDecoder.DecodeString(-1800236163)), System.Drawing.Icon)
        Me.Name = TextDecoder.DecodeString(-1800172973)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = TextDecoder.DecodeString(-1800172948)
        CType(Me.TrussNumeric01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrussNumeric02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrussNumeric03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrussNumeric04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrussNumeric05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrussNumeric06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrussNumeric07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrussNumeric08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrussNumeric09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrussNumeric11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrussNumeric10, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents TrussCombo01 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussCombo02 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussCombo03 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussCombo04 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussCombo05 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussCombo06 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel06 As System.Windows.Forms.Label
    Friend WithEvents TrussCombo07 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel07 As System.Windows.Forms.Label
    Friend WithEvents TrussCombo08 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel08 As System.Windows.Forms.Label
    Friend WithEvents TrussCombo09 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel09 As System.Windows.Forms.Label
    Friend WithEvents TrussCombo10 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel10 As System.Windows.Forms.Label
    Friend WithEvents TrussCombo11 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel11 As System.Windows.Forms.Label
    Friend WithEvents TrussCombo12 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel12 As System.Windows.Forms.Label
    Friend WithEvents TrussCombo13 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel13 As System.Windows.Forms.Label
    Friend WithEvents TrussNumeric01 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussNumeric02 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussLabel14 As System.Windows.Forms.Label
    Friend WithEvents TrussNumeric03 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussLabel15 As System.Windows.Forms.Label
    Friend WithEvents TrussNumeric04 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussNumeric05 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussLabel16 As System.Windows.Forms.Label
    Friend WithEvents TrussNumeric06 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussLabel17 As System.Windows.Forms.Label
    Friend WithEvents TrussNumeric07 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussNumeric08 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussNumeric09 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussCombo14 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel18 As System.Windows.Forms.Label
    Friend WithEvents TrussCombo15 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussNumeric10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussLabel19 As System.Windows.Forms.Label
    Friend WithEvents TrussCombo16 As System.Windows.Forms.ComboBox
    Friend WithEvents TrussLabel20 As System.Windows.Forms.Label
    Friend WithEvents TrussNumeric11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrussLabel21 As System.Windows.Forms.Label
    Friend WithEvents TrussLabel22 As System.Windows.Forms.Label
End Class
