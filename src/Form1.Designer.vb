<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.HostPanel = New System.Windows.Forms.Panel()
        Me.Selector1 = New System.Windows.Forms.ComboBox()
        Me.Selector2 = New System.Windows.Forms.ComboBox()
        Me.Caption1 = New System.Windows.Forms.Label()
        Me.Caption2 = New System.Windows.Forms.Label()
        Me.Spinner1 = New System.Windows.Forms.NumericUpDown()
        Me.Selector3 = New System.Windows.Forms.ComboBox()
        Me.Spinner2 = New System.Windows.Forms.NumericUpDown()
        Me.Caption3 = New System.Windows.Forms.Label()
        Me.Spinner3 = New System.Windows.Forms.NumericUpDown()
        Me.Spinner4 = New System.Windows.Forms.NumericUpDown()
        Me.Spinner5 = New System.Windows.Forms.NumericUpDown()
        Me.Spinner6 = New System.Windows.Forms.NumericUpDown()
        Me.Spinner7 = New System.Windows.Forms.NumericUpDown()
        Me.Selector4 = New System.Windows.Forms.ComboBox()
        Me.Spinner8 = New System.Windows.Forms.NumericUpDown()
        Me.Spinner9 = New System.Windows.Forms.NumericUpDown()
        Me.Spinner10 = New System.Windows.Forms.NumericUpDown()
        Me.Caption4 = New System.Windows.Forms.Label()
        Me.Spinner11 = New System.Windows.Forms.NumericUpDown()
        Me.Caption5 = New System.Windows.Forms.Label()
        Me.Spinner12 = New System.Windows.Forms.NumericUpDown()
        Me.Caption6 = New System.Windows.Forms.Label()
        Me.Caption7 = New System.Windows.Forms.Label()
        Me.Caption8 = New System.Windows.Forms.Label()
        Me.Caption9 = New System.Windows.Forms.Label()
        Me.Selector5 = New System.Windows.Forms.ComboBox()
        Me.Caption10 = New System.Windows.Forms.Label()
        Me.Selector6 = New System.Windows.Forms.ComboBox()
        Me.Selector7 = New System.Windows.Forms.ComboBox()
        Me.Selector8 = New System.Windows.Forms.ComboBox()
        Me.Caption11 = New System.Windows.Forms.Label()
        Me.Selector9 = New System.Windows.Forms.ComboBox()
        Me.Selector10 = New System.Windows.Forms.ComboBox()
        Me.Spinner13 = New System.Windows.Forms.NumericUpDown()
        Me.Caption12 = New System.Windows.Forms.Label()
        Me.Caption13 = New System.Windows.Forms.Label()
        Me.Selector11 = New System.Windows.Forms.ComboBox()
        Me.Caption14 = New System.Windows.Forms.Label()
        Me.Caption15 = New System.Windows.Forms.Label()
        Me.Selector12 = New System.Windows.Forms.ComboBox()
        Me.Caption16 = New System.Windows.Forms.Label()
        Me.Spinner14 = New System.Windows.Forms.NumericUpDown()
        Me.Caption17 = New System.Windows.Forms.Label()
        Me.Caption18 = New System.Windows.Forms.Label()
        Me.Caption19 = New System.Windows.Forms.Label()
        Me.Caption20 = New System.Windows.Forms.Label()
        Me.Caption21 = New System.Windows.Forms.Label()
        Me.Spinner15 = New System.Windows.Forms.NumericUpDown()
        Me.Selector13 = New System.Windows.Forms.ComboBox()
        Me.Caption22 = New System.Windows.Forms.Label()
        Me.Caption23 = New System.Windows.Forms.Label()
        Me.Caption24 = New System.Windows.Forms.Label()
        Me.Selector14 = New System.Windows.Forms.ComboBox()
        Me.Caption25 = New System.Windows.Forms.Label()
        Me.Caption26 = New System.Windows.Forms.Label()
        Me.Selector15 = New System.Windows.Forms.ComboBox()
        Me.Caption27 = New System.Windows.Forms.Label()
        Me.Spinner16 = New System.Windows.Forms.NumericUpDown()
        Me.Caption28 = New System.Windows.Forms.Label()
        Me.Caption29 = New System.Windows.Forms.Label()
        Me.Caption30 = New System.Windows.Forms.Label()
        Me.Caption31 = New System.Windows.Forms.Label()
        Me.Caption32 = New System.Windows.Forms.Label()
        Me.Caption33 = New System.Windows.Forms.Label()
        Me.Caption34 = New System.Windows.Forms.Label()
        Me.Spinner17 = New System.Windows.Forms.NumericUpDown()
        Me.Caption35 = New System.Windows.Forms.Label()
        Me.Caption36 = New System.Windows.Forms.Label()
        Me.Selector16 = New System.Windows.Forms.ComboBox()
        Me.Spinner18 = New System.Windows.Forms.NumericUpDown()
        Me.Caption37 = New System.Windows.Forms.Label()
        Me.Caption38 = New System.Windows.Forms.Label()
        Me.Selector17 = New System.Windows.Forms.ComboBox()
        Me.Caption39 = New System.Windows.Forms.Label()
        Me.Caption40 = New System.Windows.Forms.Label()
        Me.Selector18 = New System.Windows.Forms.ComboBox()
        Me.Caption41 = New System.Windows.Forms.Label()
        Me.Caption42 = New System.Windows.Forms.Label()
        Me.Caption43 = New System.Windows.Forms.Label()
        Me.Spinner19 = New System.Windows.Forms.NumericUpDown()
        Me.Caption44 = New System.Windows.Forms.Label()
        Me.Caption45 = New System.Windows.Forms.Label()
        Me.Spinner20 = New System.Windows.Forms.NumericUpDown()
        Me.Caption46 = New System.Windows.Forms.Label()
        Me.Caption47 = New System.Windows.Forms.Label()
        Me.Caption48 = New System.Windows.Forms.Label()
        Me.Selector19 = New System.Windows.Forms.ComboBox()
        Me.Caption49 = New System.Windows.Forms.Label()
        Me.Caption50 = New System.Windows.Forms.Label()
        Me.Caption51 = New System.Windows.Forms.Label()
        Me.Caption52 = New System.Windows.Forms.Label()
        Me.Selector20 = New System.Windows.Forms.ComboBox()
        Me.HostPanel.SuspendLayout()
        CType(Me.Spinner1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spinner20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HostPanel
        '
        Me.HostPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HostPanel.Controls.Add(Me.Selector1)
        Me.HostPanel.Controls.Add(Me.Selector2)
        Me.HostPanel.Controls.Add(Me.Caption1)
        Me.HostPanel.Controls.Add(Me.Caption2)
        Me.HostPanel.Controls.Add(Me.Spinner1)
        Me.HostPanel.Controls.Add(Me.Selector3)
        Me.HostPanel.Controls.Add(Me.Spinner2)
        Me.HostPanel.Controls.Add(Me.Caption3)
        Me.HostPanel.Controls.Add(Me.Spinner3)
        Me.HostPanel.Controls.Add(Me.Spinner4)
        Me.HostPanel.Controls.Add(Me.Spinner5)
        Me.HostPanel.Controls.Add(Me.Spinner6)
        Me.HostPanel.Controls.Add(Me.Spinner7)
        Me.HostPanel.Controls.Add(Me.Selector4)
        Me.HostPanel.Controls.Add(Me.Spinner8)
        Me.HostPanel.Controls.Add(Me.Spinner9)
        Me.HostPanel.Controls.Add(Me.Spinner10)
        Me.HostPanel.Controls.Add(Me.Caption4)
        Me.HostPanel.Controls.Add(Me.Spinner11)
        Me.HostPanel.Controls.Add(Me.Caption5)
        Me.HostPanel.Controls.Add(Me.Spinner12)
        Me.HostPanel.Controls.Add(Me.Caption6)
        Me.HostPanel.Controls.Add(Me.Caption7)
        Me.HostPanel.Controls.Add(Me.Caption8)
        Me.HostPanel.Controls.Add(Me.Caption9)
        Me.HostPanel.Controls.Add(Me.Selector5)
        Me.HostPanel.Controls.Add(Me.Caption10)
        Me.HostPanel.Controls.Add(Me.Selector6)
        Me.HostPanel.Controls.Add(Me.Selector7)
        Me.HostPanel.Controls.Add(Me.Selector8)
        Me.HostPanel.Controls.Add(Me.Caption11)
        Me.HostPanel.Controls.Add(Me.Selector9)
        Me.HostPanel.Controls.Add(Me.Selector10)
        Me.HostPanel.Controls.Add(Me.Spinner13)
        Me.HostPanel.Controls.Add(Me.Caption12)
        Me.HostPanel.Controls.Add(Me.Caption13)
        Me.HostPanel.Controls.Add(Me.Selector11)
        Me.HostPanel.Controls.Add(Me.Caption14)
        Me.HostPanel.Controls.Add(Me.Caption15)
        Me.HostPanel.Controls.Add(Me.Selector12)
        Me.HostPanel.Controls.Add(Me.Caption16)
        Me.HostPanel.Controls.Add(Me.Spinner14)
        Me.HostPanel.Controls.Add(Me.Caption17)
        Me.HostPanel.Controls.Add(Me.Caption18)
        Me.HostPanel.Controls.Add(Me.Caption19)
        Me.HostPanel.Controls.Add(Me.Caption20)
        Me.HostPanel.Controls.Add(Me.Caption21)
        Me.HostPanel.Controls.Add(Me.Spinner15)
        Me.HostPanel.Controls.Add(Me.Selector13)
        Me.HostPanel.Controls.Add(Me.Caption22)
        Me.HostPanel.Controls.Add(Me.Caption23)
        Me.HostPanel.Controls.Add(Me.Caption24)
        Me.HostPanel.Controls.Add(Me.Selector14)
        Me.HostPanel.Controls.Add(Me.Caption25)
        Me.HostPanel.Controls.Add(Me.Caption26)
        Me.HostPanel.Controls.Add(Me.Selector15)
        Me.HostPanel.Controls.Add(Me.Caption27)
        Me.HostPanel.Controls.Add(Me.Spinner16)
        Me.HostPanel.Controls.Add(Me.Caption28)
        Me.HostPanel.Controls.Add(Me.Caption29)
        Me.HostPanel.Controls.Add(Me.Caption30)
        Me.HostPanel.Controls.Add(Me.Caption31)
        Me.HostPanel.Controls.Add(Me.Caption32)
        Me.HostPanel.Controls.Add(Me.Caption33)
        Me.HostPanel.Controls.Add(Me.Caption34)
        Me.HostPanel.Controls.Add(Me.Spinner17)
        Me.HostPanel.Controls.Add(Me.Caption35)
        Me.HostPanel.Controls.Add(Me.Caption36)
        Me.HostPanel.Controls.Add(Me.Selector16)
        Me.HostPanel.Controls.Add(Me.Spinner18)
        Me.HostPanel.Controls.Add(Me.Caption37)
        Me.HostPanel.Controls.Add(Me.Caption38)
        Me.HostPanel.Controls.Add(Me.Selector17)
        Me.HostPanel.Controls.Add(Me.Caption39)
        Me.HostPanel.Controls.Add(Me.Caption40)
        Me.HostPanel.Controls.Add(Me.Selector18)
        Me.HostPanel.Controls.Add(Me.Caption41)
        Me.HostPanel.Controls.Add(Me.Caption42)
        Me.HostPanel.Controls.Add(Me.Caption43)
        Me.HostPanel.Controls.Add(Me.Spinner19)
        Me.HostPanel.Controls.Add(Me.Caption44)
        Me.HostPanel.Controls.Add(Me.Caption45)
        Me.HostPanel.Controls.Add(Me.Spinner20)
        Me.HostPanel.Controls.Add(Me.Caption46)
        Me.HostPanel.Controls.Add(Me.Caption47)
        Me.HostPanel.Controls.Add(Me.Caption48)
        Me.HostPanel.Controls.Add(Me.Selector19)
        Me.HostPanel.Controls.Add(Me.Caption49)
        Me.HostPanel.Controls.Add(Me.Caption50)
        Me.HostPanel.Controls.Add(Me.Caption51)
        Me.HostPanel.Controls.Add(Me.Caption52)
        Me.HostPanel.Controls.Add(Me.Selector20)
        Me.HostPanel.Location = New System.Drawing.Point(128, 27)
        Me.HostPanel.Name = TextDecoder.DecodeString(-1800237852)
        Me.HostPanel.Size = New System.Drawing.Size(705, 637)
        Me.HostPanel.TabIndex = 198
        '
        'Selector1
        '
        Me.Selector1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector1.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector1.FormattingEnabled = True
        Me.Selector1.Location = New System.Drawing.Point(147, 606)
        Me.Selector1.Name = TextDecoder.DecodeString(-1800238080)
        Me.Selector1.Size = New System.Drawing.Size(77, 23)
        Me.Selector1.TabIndex = 197
        '
        'Selector2
        '
        Me.Selector2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector2.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector2.FormattingEnabled = True
        Me.Selector2.Location = New System.Drawing.Point(147, 577)
        Me.Selector2.Name = TextDecoder.DecodeString(-1800238033)
        Me.Selector2.Size = New System.Drawing.Size(77, 23)
        Me.Selector2.TabIndex = 196
        '
        'Caption1
        '
        Me.Caption1.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption1.Location = New System.Drawing.Point(384, 8)
        Me.Caption1.Name = TextDecoder.DecodeString(-1800237992)
        Me.Caption1.Size = New System.Drawing.Size(135, 13)
        Me.Caption1.TabIndex = 159
        Me.Caption1.Text = TextDecoder.DecodeString(-1800237976)
        Me.Caption1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Caption2
        '
        Me.Caption2.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption2.Location = New System.Drawing.Point(34, 85)
        Me.Caption2.Name = TextDecoder.DecodeString(-1800237954)
        Me.Caption2.Size = New System.Drawing.Size(107, 19)
        Me.Caption2.TabIndex = 80
        Me.Caption2.Text = TextDecoder.DecodeString(-1800237176)
        Me.Caption2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Spinner1
        '
        Me.Spinner1.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner1.Location = New System.Drawing.Point(237, 142)
        Me.Spinner1.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner1.Name = TextDecoder.DecodeString(-1800237155)
        Me.Spinner1.Size = New System.Drawing.Size(42, 21)
        Me.Spinner1.TabIndex = 195
        Me.Spinner1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Selector3
        '
        Me.Selector3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector3.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector3.FormattingEnabled = True
        Me.Selector3.Location = New System.Drawing.Point(147, 81)
        Me.Selector3.Name = TextDecoder.DecodeString(-1800237148)
        Me.Selector3.Size = New System.Drawing.Size(77, 23)
        Me.Selector3.TabIndex = 81
        '
        'Spinner2
        '
        Me.Spinner2.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner2.Location = New System.Drawing.Point(237, 112)
        Me.Spinner2.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner2.Name = TextDecoder.DecodeString(-1800237111)
        Me.Spinner2.Size = New System.Drawing.Size(42, 21)
        Me.Spinner2.TabIndex = 194
        Me.Spinner2.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Caption3
        '
        Me.Caption3.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption3.Location = New System.Drawing.Point(34, 56)
        Me.Caption3.Name = TextDecoder.DecodeString(-1800237079)
        Me.Caption3.Size = New System.Drawing.Size(107, 19)
        Me.Caption3.TabIndex = 49
        Me.Caption3.Text = TextDecoder.DecodeString(-1800237061)
        Me.Caption3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Spinner3
        '
        Me.Spinner3.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner3.Location = New System.Drawing.Point(237, 200)
        Me.Spinner3.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner3.Name = TextDecoder.DecodeString(-1800237303)
        Me.Spinner3.Size = New System.Drawing.Size(42, 21)
        Me.Spinner3.TabIndex = 193
        Me.Spinner3.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Spinner4
        '
        Me.Spinner4.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner4.Location = New System.Drawing.Point(237, 171)
        Me.Spinner4.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner4.Name = TextDecoder.DecodeString(-1800237293)
        Me.Spinner4.Size = New System.Drawing.Size(42, 21)
        Me.Spinner4.TabIndex = 136
        Me.Spinner4.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Spinner5
        '
        Me.Spinner5.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner5.Location = New System.Drawing.Point(237, 229)
        Me.Spinner5.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner5.Name = TextDecoder.DecodeString(-1800237253)
        Me.Spinner5.Size = New System.Drawing.Size(42, 21)
        Me.Spinner5.TabIndex = 192
        Me.Spinner5.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Spinner6
        '
        Me.Spinner6.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner6.Location = New System.Drawing.Point(237, 316)
        Me.Spinner6.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner6.Name = TextDecoder.DecodeString(-1800237222)
        Me.Spinner6.Size = New System.Drawing.Size(42, 21)
        Me.Spinner6.TabIndex = 130
        Me.Spinner6.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Spinner7
        '
        Me.Spinner7.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner7.Location = New System.Drawing.Point(237, 258)
        Me.Spinner7.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner7.Name = TextDecoder.DecodeString(-1800237213)
        Me.Spinner7.Size = New System.Drawing.Size(42, 21)
        Me.Spinner7.TabIndex = 191
        Me.Spinner7.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Selector4
        '
        Me.Selector4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector4.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector4.FormattingEnabled = True
        Me.Selector4.Location = New System.Drawing.Point(147, 140)
        Me.Selector4.Name = TextDecoder.DecodeString(-1800237426)
        Me.Selector4.Size = New System.Drawing.Size(77, 23)
        Me.Selector4.TabIndex = 59
        '
        'Spinner8
        '
        Me.Spinner8.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner8.Location = New System.Drawing.Point(237, 287)
        Me.Spinner8.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner8.Name = TextDecoder.DecodeString(-1800237423)
        Me.Spinner8.Size = New System.Drawing.Size(42, 21)
        Me.Spinner8.TabIndex = 190
        Me.Spinner8.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Spinner9
        '
        Me.Spinner9.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner9.Location = New System.Drawing.Point(237, 54)
        Me.Spinner9.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner9.Name = TextDecoder.DecodeString(-1800237378)
        Me.Spinner9.Size = New System.Drawing.Size(42, 21)
        Me.Spinner9.TabIndex = 124
        Me.Spinner9.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Spinner10
        '
        Me.Spinner10.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner10.Location = New System.Drawing.Point(237, 345)
        Me.Spinner10.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner10.Name = TextDecoder.DecodeString(-1800237350)
        Me.Spinner10.Size = New System.Drawing.Size(42, 21)
        Me.Spinner10.TabIndex = 189
        Me.Spinner10.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Caption4
        '
        Me.Caption4.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption4.Location = New System.Drawing.Point(34, 144)
        Me.Caption4.Name = TextDecoder.DecodeString(-1800237319)
        Me.Caption4.Size = New System.Drawing.Size(107, 19)
        Me.Caption4.TabIndex = 50
        Me.Caption4.Text = TextDecoder.DecodeString(-1800237557)
        Me.Caption4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Spinner11
        '
        Me.Spinner11.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner11.Location = New System.Drawing.Point(237, 374)
        Me.Spinner11.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner11.Name = TextDecoder.DecodeString(-1800237563)
        Me.Spinner11.Size = New System.Drawing.Size(42, 21)
        Me.Spinner11.TabIndex = 188
        Me.Spinner11.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Caption5
        '
        Me.Caption5.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption5.Location = New System.Drawing.Point(34, 318)
        Me.Caption5.Name = TextDecoder.DecodeString(-1800237522)
        Me.Caption5.Size = New System.Drawing.Size(107, 18)
        Me.Caption5.TabIndex = 128
        Me.Caption5.Text = TextDecoder.DecodeString(-1800237512)
        Me.Caption5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Spinner12
        '
        Me.Spinner12.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner12.Location = New System.Drawing.Point(237, 83)
        Me.Spinner12.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner12.Name = TextDecoder.DecodeString(-1800237516)
        Me.Spinner12.Size = New System.Drawing.Size(42, 21)
        Me.Spinner12.TabIndex = 185
        Me.Spinner12.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Caption6
        '
        Me.Caption6.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption6.Location = New System.Drawing.Point(34, 114)
        Me.Caption6.Name = TextDecoder.DecodeString(-1800237482)
        Me.Caption6.Size = New System.Drawing.Size(107, 18)
        Me.Caption6.TabIndex = 51
        Me.Caption6.Text = TextDecoder.DecodeString(-1800237472)
        Me.Caption6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption7
        '
        Me.Caption7.Location = New System.Drawing.Point(449, 608)
        Me.Caption7.Name = TextDecoder.DecodeString(-1800240758)
        Me.Caption7.Size = New System.Drawing.Size(221, 13)
        Me.Caption7.TabIndex = 184
        Me.Caption7.Text = TextDecoder.DecodeString(-1800240764)
        Me.Caption7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Caption8
        '
        Me.Caption8.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption8.Location = New System.Drawing.Point(13, 260)
        Me.Caption8.Name = TextDecoder.DecodeString(-1800240712)
        Me.Caption8.Size = New System.Drawing.Size(128, 19)
        Me.Caption8.TabIndex = 145
        Me.Caption8.Text = TextDecoder.DecodeString(-1800240694)
        Me.Caption8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption9
        '
        Me.Caption9.Location = New System.Drawing.Point(449, 579)
        Me.Caption9.Name = TextDecoder.DecodeString(-1800240687)
        Me.Caption9.Size = New System.Drawing.Size(221, 13)
        Me.Caption9.TabIndex = 183
        Me.Caption9.Text = TextDecoder.DecodeString(-1800240669)
        Me.Caption9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Selector5
        '
        Me.Selector5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector5.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector5.FormattingEnabled = True
        Me.Selector5.Location = New System.Drawing.Point(147, 110)
        Me.Selector5.Name = TextDecoder.DecodeString(-1800240886)
        Me.Selector5.Size = New System.Drawing.Size(77, 23)
        Me.Selector5.TabIndex = 61
        '
        'Caption10
        '
        Me.Caption10.Location = New System.Drawing.Point(449, 463)
        Me.Caption10.Name = TextDecoder.DecodeString(-1800240880)
        Me.Caption10.Size = New System.Drawing.Size(221, 13)
        Me.Caption10.TabIndex = 181
        Me.Caption10.Text = TextDecoder.DecodeString(-1800240862)
        Me.Caption10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Selector6
        '
        Me.Selector6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector6.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector6.FormattingEnabled = True
        Me.Selector6.Location = New System.Drawing.Point(147, 256)
        Me.Selector6.Name = TextDecoder.DecodeString(-1800240841)
        Me.Selector6.Size = New System.Drawing.Size(77, 23)
        Me.Selector6.TabIndex = 146
        '
        'Selector7
        '
        Me.Selector7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector7.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector7.FormattingEnabled = True
        Me.Selector7.Location = New System.Drawing.Point(147, 459)
        Me.Selector7.Name = TextDecoder.DecodeString(-1800240802)
        Me.Selector7.Size = New System.Drawing.Size(77, 23)
        Me.Selector7.TabIndex = 180
        '
        'Selector8
        '
        Me.Selector8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector8.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector8.FormattingEnabled = True
        Me.Selector8.Location = New System.Drawing.Point(147, 314)
        Me.Selector8.Name = TextDecoder.DecodeString(-1800240788)
        Me.Selector8.Size = New System.Drawing.Size(77, 23)
        Me.Selector8.TabIndex = 129
        '
        'Caption11
        '
        Me.Caption11.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption11.Location = New System.Drawing.Point(7, 608)
        Me.Caption11.Name = TextDecoder.DecodeString(-1800240783)
        Me.Caption11.Size = New System.Drawing.Size(134, 13)
        Me.Caption11.TabIndex = 141
        Me.Caption11.Text = TextDecoder.DecodeString(-1800241021)
        Me.Caption11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Selector9
        '
        Me.Selector9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector9.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector9.FormattingEnabled = True
        Me.Selector9.Location = New System.Drawing.Point(147, 169)
        Me.Selector9.Name = TextDecoder.DecodeString(-1800240981)
        Me.Selector9.Size = New System.Drawing.Size(77, 23)
        Me.Selector9.TabIndex = 62
        '
        'Selector10
        '
        Me.Selector10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector10.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector10.FormattingEnabled = True
        Me.Selector10.Location = New System.Drawing.Point(147, 52)
        Me.Selector10.Name = TextDecoder.DecodeString(-1800240961)
        Me.Selector10.Size = New System.Drawing.Size(77, 23)
        Me.Selector10.TabIndex = 64
        '
        'Spinner13
        '
        Me.Spinner13.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner13.Location = New System.Drawing.Point(237, 606)
        Me.Spinner13.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner13.Name = TextDecoder.DecodeString(-1800240957)
        Me.Spinner13.Size = New System.Drawing.Size(42, 21)
        Me.Spinner13.TabIndex = 140
        Me.Spinner13.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Caption12
        '
        Me.Caption12.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption12.Location = New System.Drawing.Point(34, 173)
        Me.Caption12.Name = TextDecoder.DecodeString(-1800240940)
        Me.Caption12.Size = New System.Drawing.Size(107, 19)
        Me.Caption12.TabIndex = 52
        Me.Caption12.Text = TextDecoder.DecodeString(-1800240922)
        Me.Caption12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption13
        '
        Me.Caption13.Location = New System.Drawing.Point(449, 434)
        Me.Caption13.Name = TextDecoder.DecodeString(-1800240911)
        Me.Caption13.Size = New System.Drawing.Size(221, 13)
        Me.Caption13.TabIndex = 179
        Me.Caption13.Text = TextDecoder.DecodeString(-1800241149)
        Me.Caption13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Selector11
        '
        Me.Selector11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector11.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector11.FormattingEnabled = True
        Me.Selector11.Location = New System.Drawing.Point(147, 198)
        Me.Selector11.Name = TextDecoder.DecodeString(-1800241130)
        Me.Selector11.Size = New System.Drawing.Size(77, 23)
        Me.Selector11.TabIndex = 63
        '
        'Caption14
        '
        Me.Caption14.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption14.Location = New System.Drawing.Point(64, 579)
        Me.Caption14.Name = TextDecoder.DecodeString(-1800241116)
        Me.Caption14.Size = New System.Drawing.Size(77, 13)
        Me.Caption14.TabIndex = 139
        Me.Caption14.Text = TextDecoder.DecodeString(-1800241098)
        Me.Caption14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption15
        '
        Me.Caption15.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption15.Location = New System.Drawing.Point(147, 28)
        Me.Caption15.Name = TextDecoder.DecodeString(-1800241087)
        Me.Caption15.Size = New System.Drawing.Size(77, 13)
        Me.Caption15.TabIndex = 153
        Me.Caption15.Text = TextDecoder.DecodeString(-1800241060)
        Me.Caption15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Selector12
        '
        Me.Selector12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector12.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector12.FormattingEnabled = True
        Me.Selector12.Location = New System.Drawing.Point(147, 430)
        Me.Selector12.Name = TextDecoder.DecodeString(-1800241047)
        Me.Selector12.Size = New System.Drawing.Size(77, 23)
        Me.Selector12.TabIndex = 178
        '
        'Caption16
        '
        Me.Caption16.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption16.Location = New System.Drawing.Point(34, 202)
        Me.Caption16.Name = TextDecoder.DecodeString(-1800241027)
        Me.Caption16.Size = New System.Drawing.Size(107, 18)
        Me.Caption16.TabIndex = 53
        Me.Caption16.Text = TextDecoder.DecodeString(-1800240241)
        Me.Caption16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Spinner14
        '
        Me.Spinner14.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner14.Location = New System.Drawing.Point(237, 577)
        Me.Spinner14.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner14.Name = TextDecoder.DecodeString(-1800240252)
        Me.Spinner14.Size = New System.Drawing.Size(42, 21)
        Me.Spinner14.TabIndex = 138
        Me.Spinner14.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Caption17
        '
        Me.Caption17.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption17.Location = New System.Drawing.Point(221, 28)
        Me.Caption17.Name = TextDecoder.DecodeString(-1800240212)
        Me.Caption17.Size = New System.Drawing.Size(72, 13)
        Me.Caption17.TabIndex = 154
        Me.Caption17.Text = TextDecoder.DecodeString(-1800240193)
        '
        'Caption18
        '
        Me.Caption18.Location = New System.Drawing.Point(449, 182)
        Me.Caption18.Name = TextDecoder.DecodeString(-1800240184)
        Me.Caption18.Size = New System.Drawing.Size(250, 13)
        Me.Caption18.TabIndex = 177
        Me.Caption18.Text = TextDecoder.DecodeString(-1800240166)
        Me.Caption18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Caption19
        '
        Me.Caption19.Location = New System.Drawing.Point(296, 347)
        Me.Caption19.Name = TextDecoder.DecodeString(-1800240139)
        Me.Caption19.Size = New System.Drawing.Size(147, 13)
        Me.Caption19.TabIndex = 163
        Me.Caption19.Text = TextDecoder.DecodeString(-1800240377)
        '
        'Caption20
        '
        Me.Caption20.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption20.Location = New System.Drawing.Point(64, 463)
        Me.Caption20.Name = TextDecoder.DecodeString(-1800240339)
        Me.Caption20.Size = New System.Drawing.Size(77, 18)
        Me.Caption20.TabIndex = 135
        Me.Caption20.Text = TextDecoder.DecodeString(-1800240321)
        Me.Caption20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption21
        '
        Me.Caption21.Location = New System.Drawing.Point(296, 231)
        Me.Caption21.Name = TextDecoder.DecodeString(-1800240332)
        Me.Caption21.Size = New System.Drawing.Size(172, 13)
        Me.Caption21.TabIndex = 161
        Me.Caption21.Text = TextDecoder.DecodeString(-1800240314)
        '
        'Spinner15
        '
        Me.Spinner15.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner15.Location = New System.Drawing.Point(237, 461)
        Me.Spinner15.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner15.Name = TextDecoder.DecodeString(-1800240263)
        Me.Spinner15.Size = New System.Drawing.Size(42, 21)
        Me.Spinner15.TabIndex = 134
        Me.Spinner15.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Selector13
        '
        Me.Selector13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector13.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector13.FormattingEnabled = True
        Me.Selector13.Location = New System.Drawing.Point(147, 285)
        Me.Selector13.Name = TextDecoder.DecodeString(-1800240509)
        Me.Selector13.Size = New System.Drawing.Size(77, 23)
        Me.Selector13.TabIndex = 92
        '
        'Caption22
        '
        Me.Caption22.Location = New System.Drawing.Point(449, 326)
        Me.Caption22.Name = TextDecoder.DecodeString(-1800240492)
        Me.Caption22.Size = New System.Drawing.Size(250, 13)
        Me.Caption22.TabIndex = 174
        Me.Caption22.Text = TextDecoder.DecodeString(-1800240474)
        Me.Caption22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Caption23
        '
        Me.Caption23.Location = New System.Drawing.Point(296, 289)
        Me.Caption23.Name = TextDecoder.DecodeString(-1800240419)
        Me.Caption23.Size = New System.Drawing.Size(172, 13)
        Me.Caption23.TabIndex = 164
        Me.Caption23.Text = TextDecoder.DecodeString(-1800240401)
        '
        'Caption24
        '
        Me.Caption24.Location = New System.Drawing.Point(449, 347)
        Me.Caption24.Name = TextDecoder.DecodeString(-1800240629)
        Me.Caption24.Size = New System.Drawing.Size(250, 13)
        Me.Caption24.TabIndex = 173
        Me.Caption24.Text = TextDecoder.DecodeString(-1800240635)
        Me.Caption24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Selector14
        '
        Me.Selector14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector14.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector14.FormattingEnabled = True
        Me.Selector14.Location = New System.Drawing.Point(147, 227)
        Me.Selector14.Name = TextDecoder.DecodeString(-1800240591)
        Me.Selector14.Size = New System.Drawing.Size(77, 23)
        Me.Selector14.TabIndex = 71
        '
        'Caption25
        '
        Me.Caption25.Location = New System.Drawing.Point(296, 375)
        Me.Caption25.Name = TextDecoder.DecodeString(-1800240551)
        Me.Caption25.Size = New System.Drawing.Size(147, 13)
        Me.Caption25.TabIndex = 172
        Me.Caption25.Text = TextDecoder.DecodeString(-1800240533)
        '
        'Caption26
        '
        Me.Caption26.Location = New System.Drawing.Point(296, 202)
        Me.Caption26.Name = TextDecoder.DecodeString(-1800239735)
        Me.Caption26.Size = New System.Drawing.Size(169, 13)
        Me.Caption26.TabIndex = 160
        Me.Caption26.Text = TextDecoder.DecodeString(-1800239717)
        '
        'Selector15
        '
        Me.Selector15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector15.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector15.FormattingEnabled = True
        Me.Selector15.Location = New System.Drawing.Point(147, 401)
        Me.Selector15.Name = TextDecoder.DecodeString(-1800239704)
        Me.Selector15.Size = New System.Drawing.Size(77, 23)
        Me.Selector15.TabIndex = 127
        '
        'Caption27
        '
        Me.Caption27.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption27.Location = New System.Drawing.Point(3, 289)
        Me.Caption27.Name = TextDecoder.DecodeString(-1800239684)
        Me.Caption27.Size = New System.Drawing.Size(138, 19)
        Me.Caption27.TabIndex = 91
        Me.Caption27.Text = TextDecoder.DecodeString(-1800239666)
        Me.Caption27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Spinner16
        '
        Me.Spinner16.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner16.Location = New System.Drawing.Point(237, 548)
        Me.Spinner16.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner16.Name = TextDecoder.DecodeString(-1800239640)
        Me.Spinner16.Size = New System.Drawing.Size(42, 21)
        Me.Spinner16.TabIndex = 144
        Me.Spinner16.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Caption28
        '
        Me.Caption28.Location = New System.Drawing.Point(296, 173)
        Me.Caption28.Name = TextDecoder.DecodeString(-1800239632)
        Me.Caption28.Size = New System.Drawing.Size(108, 13)
        Me.Caption28.TabIndex = 159
        Me.Caption28.Text = TextDecoder.DecodeString(-1800239870)
        '
        'Caption29
        '
        Me.Caption29.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption29.Location = New System.Drawing.Point(449, 28)
        Me.Caption29.Name = TextDecoder.DecodeString(-1800239826)
        Me.Caption29.Size = New System.Drawing.Size(221, 13)
        Me.Caption29.TabIndex = 171
        Me.Caption29.Text = TextDecoder.DecodeString(-1800239815)
        '
        'Caption30
        '
        Me.Caption30.Location = New System.Drawing.Point(449, 376)
        Me.Caption30.Name = TextDecoder.DecodeString(-1800239783)
        Me.Caption30.Size = New System.Drawing.Size(221, 13)
        Me.Caption30.TabIndex = 106
        Me.Caption30.Text = TextDecoder.DecodeString(-1800239765)
        Me.Caption30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Caption31
        '
        Me.Caption31.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption31.Location = New System.Drawing.Point(64, 434)
        Me.Caption31.Name = TextDecoder.DecodeString(-1800239989)
        Me.Caption31.Size = New System.Drawing.Size(77, 19)
        Me.Caption31.TabIndex = 133
        Me.Caption31.Text = TextDecoder.DecodeString(-1800239995)
        Me.Caption31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption32
        '
        Me.Caption32.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption32.Location = New System.Drawing.Point(10, 231)
        Me.Caption32.Name = TextDecoder.DecodeString(-1800239984)
        Me.Caption32.Size = New System.Drawing.Size(131, 18)
        Me.Caption32.TabIndex = 70
        Me.Caption32.Text = TextDecoder.DecodeString(-1800239966)
        Me.Caption32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption33
        '
        Me.Caption33.Location = New System.Drawing.Point(449, 312)
        Me.Caption33.Name = TextDecoder.DecodeString(-1800239923)
        Me.Caption33.Size = New System.Drawing.Size(250, 13)
        Me.Caption33.TabIndex = 170
        Me.Caption33.Text = TextDecoder.DecodeString(-1800239905)
        Me.Caption33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Caption34
        '
        Me.Caption34.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption34.Location = New System.Drawing.Point(14, 375)
        Me.Caption34.Name = TextDecoder.DecodeString(-1800240126)
        Me.Caption34.Size = New System.Drawing.Size(127, 19)
        Me.Caption34.TabIndex = 100
        Me.Caption34.Text = TextDecoder.DecodeString(-1800240100)
        Me.Caption34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Spinner17
        '
        Me.Spinner17.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner17.Location = New System.Drawing.Point(237, 432)
        Me.Spinner17.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner17.Name = TextDecoder.DecodeString(-1800240088)
        Me.Spinner17.Size = New System.Drawing.Size(42, 21)
        Me.Spinner17.TabIndex = 132
        Me.Spinner17.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Caption35
        '
        Me.Caption35.Location = New System.Drawing.Point(296, 114)
        Me.Caption35.Name = TextDecoder.DecodeString(-1800240080)
        Me.Caption35.Size = New System.Drawing.Size(129, 13)
        Me.Caption35.TabIndex = 158
        Me.Caption35.Text = TextDecoder.DecodeString(-1800240062)
        '
        'Caption36
        '
        Me.Caption36.Location = New System.Drawing.Point(449, 167)
        Me.Caption36.Name = TextDecoder.DecodeString(-1800240029)
        Me.Caption36.Size = New System.Drawing.Size(221, 13)
        Me.Caption36.TabIndex = 168
        Me.Caption36.Text = TextDecoder.DecodeString(-1800240003)
        Me.Caption36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Selector16
        '
        Me.Selector16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector16.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector16.FormattingEnabled = True
        Me.Selector16.Location = New System.Drawing.Point(147, 372)
        Me.Selector16.Name = TextDecoder.DecodeString(-1800239232)
        Me.Selector16.Size = New System.Drawing.Size(77, 23)
        Me.Selector16.TabIndex = 101
        '
        'Spinner18
        '
        Me.Spinner18.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner18.Location = New System.Drawing.Point(237, 403)
        Me.Spinner18.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner18.Name = TextDecoder.DecodeString(-1800239211)
        Me.Spinner18.Size = New System.Drawing.Size(42, 21)
        Me.Spinner18.TabIndex = 129
        Me.Spinner18.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Caption37
        '
        Me.Caption37.Location = New System.Drawing.Point(296, 144)
        Me.Caption37.Name = TextDecoder.DecodeString(-1800239171)
        Me.Caption37.Size = New System.Drawing.Size(169, 13)
        Me.Caption37.TabIndex = 157
        Me.Caption37.Text = TextDecoder.DecodeString(-1800239153)
        '
        'Caption38
        '
        Me.Caption38.Location = New System.Drawing.Point(449, 550)
        Me.Caption38.Name = TextDecoder.DecodeString(-1800239152)
        Me.Caption38.Size = New System.Drawing.Size(221, 13)
        Me.Caption38.TabIndex = 111
        Me.Caption38.Text = TextDecoder.DecodeString(-1800239134)
        Me.Caption38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Selector17
        '
        Me.Selector17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector17.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector17.FormattingEnabled = True
        Me.Selector17.Location = New System.Drawing.Point(147, 343)
        Me.Selector17.Name = TextDecoder.DecodeString(-1800239343)
        Me.Selector17.Size = New System.Drawing.Size(77, 23)
        Me.Selector17.TabIndex = 89
        '
        'Caption39
        '
        Me.Caption39.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption39.Location = New System.Drawing.Point(296, 28)
        Me.Caption39.Name = TextDecoder.DecodeString(-1800239300)
        Me.Caption39.Size = New System.Drawing.Size(129, 13)
        Me.Caption39.TabIndex = 167
        Me.Caption39.Text = TextDecoder.DecodeString(-1800239281)
        '
        'Caption40
        '
        Me.Caption40.Location = New System.Drawing.Point(296, 85)
        Me.Caption40.Name = TextDecoder.DecodeString(-1800239266)
        Me.Caption40.Size = New System.Drawing.Size(172, 13)
        Me.Caption40.TabIndex = 162
        Me.Caption40.Text = TextDecoder.DecodeString(-1800239256)
        '
        'Selector18
        '
        Me.Selector18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector18.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector18.FormattingEnabled = True
        Me.Selector18.Location = New System.Drawing.Point(147, 546)
        Me.Selector18.Name = TextDecoder.DecodeString(-1800239478)
        Me.Selector18.Size = New System.Drawing.Size(77, 23)
        Me.Selector18.TabIndex = 109
        '
        'Caption41
        '
        Me.Caption41.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption41.Location = New System.Drawing.Point(34, 347)
        Me.Caption41.Name = TextDecoder.DecodeString(-1800239458)
        Me.Caption41.Size = New System.Drawing.Size(107, 19)
        Me.Caption41.TabIndex = 88
        Me.Caption41.Text = TextDecoder.DecodeString(-1800239448)
        Me.Caption41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption42
        '
        Me.Caption42.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption42.Location = New System.Drawing.Point(14, 550)
        Me.Caption42.Name = TextDecoder.DecodeString(-1800239439)
        Me.Caption42.Size = New System.Drawing.Size(127, 18)
        Me.Caption42.TabIndex = 108
        Me.Caption42.Text = TextDecoder.DecodeString(-1800239421)
        Me.Caption42.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption43
        '
        Me.Caption43.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption43.Location = New System.Drawing.Point(296, 56)
        Me.Caption43.Name = TextDecoder.DecodeString(-1800239394)
        Me.Caption43.Size = New System.Drawing.Size(172, 13)
        Me.Caption43.TabIndex = 156
        Me.Caption43.Text = TextDecoder.DecodeString(-1800239384)
        '
        'Spinner19
        '
        Me.Spinner19.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner19.Location = New System.Drawing.Point(237, 519)
        Me.Spinner19.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner19.Name = TextDecoder.DecodeString(-1800239372)
        Me.Spinner19.Size = New System.Drawing.Size(42, 21)
        Me.Spinner19.TabIndex = 126
        Me.Spinner19.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Caption44
        '
        Me.Caption44.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption44.Location = New System.Drawing.Point(25, 28)
        Me.Caption44.Name = TextDecoder.DecodeString(-1800239594)
        Me.Caption44.Size = New System.Drawing.Size(116, 13)
        Me.Caption44.TabIndex = 152
        Me.Caption44.Text = TextDecoder.DecodeString(-1800239583)
        Me.Caption44.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption45
        '
        Me.Caption45.Location = New System.Drawing.Point(449, 405)
        Me.Caption45.Name = TextDecoder.DecodeString(-1800239566)
        Me.Caption45.Size = New System.Drawing.Size(198, 13)
        Me.Caption45.TabIndex = 128
        Me.Caption45.Text = TextDecoder.DecodeString(-1800239540)
        Me.Caption45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Spinner20
        '
        Me.Spinner20.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spinner20.Location = New System.Drawing.Point(237, 490)
        Me.Spinner20.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.Spinner20.Name = TextDecoder.DecodeString(-1800239529)
        Me.Spinner20.Size = New System.Drawing.Size(42, 21)
        Me.Spinner20.TabIndex = 142
        Me.Spinner20.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Caption46
        '
        Me.Caption46.Location = New System.Drawing.Point(296, 318)
        Me.Caption46.Name = TextDecoder.DecodeString(-1800239489)
        Me.Caption46.Size = New System.Drawing.Size(129, 13)
        Me.Caption46.TabIndex = 165
        Me.Caption46.Text = TextDecoder.DecodeString(-1800234615)
        '
        'Caption47
        '
        Me.Caption47.Location = New System.Drawing.Point(296, 260)
        Me.Caption47.Name = TextDecoder.DecodeString(-1800234605)
        Me.Caption47.Size = New System.Drawing.Size(172, 13)
        Me.Caption47.TabIndex = 166
        Me.Caption47.Text = TextDecoder.DecodeString(-1800234579)
        '
        'Caption48
        '
        Me.Caption48.Location = New System.Drawing.Point(449, 492)
        Me.Caption48.Name = TextDecoder.DecodeString(-1800234553)
        Me.Caption48.Size = New System.Drawing.Size(221, 13)
        Me.Caption48.TabIndex = 99
        Me.Caption48.Text = TextDecoder.DecodeString(-1800234543)
        Me.Caption48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Selector19
        '
        Me.Selector19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector19.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector19.FormattingEnabled = True
        Me.Selector19.Location = New System.Drawing.Point(147, 488)
        Me.Selector19.Name = TextDecoder.DecodeString(-1800234524)
        Me.Selector19.Size = New System.Drawing.Size(77, 23)
        Me.Selector19.TabIndex = 95
        '
        'Caption49
        '
        Me.Caption49.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption49.Location = New System.Drawing.Point(14, 492)
        Me.Caption49.Name = TextDecoder.DecodeString(-1800234744)
        Me.Caption49.Size = New System.Drawing.Size(127, 19)
        Me.Caption49.TabIndex = 94
        Me.Caption49.Text = TextDecoder.DecodeString(-1800234726)
        Me.Caption49.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption50
        '
        Me.Caption50.Location = New System.Drawing.Point(449, 521)
        Me.Caption50.Name = TextDecoder.DecodeString(-1800234731)
        Me.Caption50.Size = New System.Drawing.Size(221, 13)
        Me.Caption50.TabIndex = 107
        Me.Caption50.Text = TextDecoder.DecodeString(-1800234713)
        Me.Caption50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Caption51
        '
        Me.Caption51.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption51.Location = New System.Drawing.Point(14, 521)
        Me.Caption51.Name = TextDecoder.DecodeString(-1800234669)
        Me.Caption51.Size = New System.Drawing.Size(127, 18)
        Me.Caption51.TabIndex = 103
        Me.Caption51.Text = TextDecoder.DecodeString(-1800234643)
        Me.Caption51.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption52
        '
        Me.Caption52.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800238029), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption52.Location = New System.Drawing.Point(25, 405)
        Me.Caption52.Name = TextDecoder.DecodeString(-1800234638)
        Me.Caption52.Size = New System.Drawing.Size(116, 18)
        Me.Caption52.TabIndex = 126
        Me.Caption52.Text = TextDecoder.DecodeString(-1800234868)
        Me.Caption52.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Selector20
        '
        Me.Selector20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Selector20.Font = New System.Drawing.Font(TextDecoder.DecodeString(-1800237833), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Selector20.FormattingEnabled = True
        Me.Selector20.Location = New System.Drawing.Point(147, 517)
        Me.Selector20.Name = TextDecoder.DecodeString(-1800234849)
        Me.Selector20.Size = New System.Drawing.Size(77, 23)
        Me.Selector20.TabIndex = 104
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1127, 790)
        Me.Controls.Add(Me.HostPanel)
        Me.Name = TextDecoder.DecodeString(-1800234843)
        Me.Text = TextDecoder.DecodeString(-1800234843)
        Me.HostPanel.ResumeLayout(False)
        CType(Me.Spinner1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spinner20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents HostPanel As Panel
    Friend WithEvents Selector1 As ComboBox
    Friend WithEvents Selector2 As ComboBox
    Friend WithEvents Caption1 As Label
    Friend WithEvents Caption2 As Label
    Friend WithEvents Spinner1 As NumericUpDown
    Friend WithEvents Selector3 As ComboBox
    Friend WithEvents Spinner2 As NumericUpDown
    Friend WithEvents Caption3 As Label
    Friend WithEvents Spinner3 As NumericUpDown
    Friend WithEvents Spinner4 As NumericUpDown
    Friend WithEvents Spinner5 As NumericUpDown
    Friend WithEvents Spinner6 As NumericUpDown
    Friend WithEvents Spinner7 As NumericUpDown
    Friend WithEvents Selector4 As ComboBox
    Friend WithEvents Spinner8 As NumericUpDown
    Friend WithEvents Spinner9 As NumericUpDown
    Friend WithEvents Spinner10 As NumericUpDown
    Friend WithEvents Caption4 As Label
    Friend WithEvents Spinner11 As NumericUpDown
    Friend WithEvents Caption5 As Label
    Friend WithEvents Spinner12 As NumericUpDown
    Friend WithEvents Caption6 As Label
    Friend WithEvents Caption7 As Label
    Friend WithEvents Caption8 As Label
    Friend WithEvents Caption9 As Label
    Friend WithEvents Selector5 As ComboBox
    Friend WithEvents Caption10 As Label
    Friend WithEvents Selector6 As ComboBox
    Friend WithEvents Selector7 As ComboBox
    Friend WithEvents Selector8 As ComboBox
    Friend WithEvents Caption11 As Label
    Friend WithEvents Selector9 As ComboBox
    Friend WithEvents Selector10 As ComboBox
    Friend WithEvents Spinner13 As NumericUpDown
    Friend WithEvents Caption12 As Label
    Friend WithEvents Caption13 As Label
    Friend WithEvents Selector11 As ComboBox
    Friend WithEvents Caption14 As Label
    Friend WithEvents Caption15 As Label
    Friend WithEvents Selector12 As ComboBox
    Friend WithEvents Caption16 As Label
    Friend WithEvents Spinner14 As NumericUpDown
    Friend WithEvents Caption17 As Label
    Friend WithEvents Caption18 As Label
    Friend WithEvents Caption19 As Label
    Friend WithEvents Caption20 As Label
    Friend WithEvents Caption21 As Label
    Friend WithEvents Spinner15 As NumericUpDown
    Friend WithEvents Selector13 As ComboBox
    Friend WithEvents Caption22 As Label
    Friend WithEvents Caption23 As Label
    Friend WithEvents Caption24 As Label
    Friend WithEvents Selector14 As ComboBox
    Friend WithEvents Caption25 As Label
    Friend WithEvents Caption26 As Label
    Friend WithEvents Selector15 As ComboBox
    Friend WithEvents Caption27 As Label
    Friend WithEvents Spinner16 As NumericUpDown
    Friend WithEvents Caption28 As Label
    Friend WithEvents Caption29 As Label
    Friend WithEvents Caption30 As Label
    Friend WithEvents Caption31 As Label
    Friend WithEvents Caption32 As Label
    Friend WithEvents Caption33 As Label
    Friend WithEvents Caption34 As Label
    Friend WithEvents Spinner17 As NumericUpDown
    Friend WithEvents Caption35 As Label
    Friend WithEvents Caption36 As Label
    Friend WithEvents Selector16 As ComboBox
    Friend WithEvents Spinner18 As NumericUpDown
    Friend WithEvents Caption37 As Label
    Friend WithEvents Caption38 As Label
    Friend WithEvents Selector17 As ComboBox
    Friend WithEvents Caption39 As Label
    Friend WithEvents Caption40 As Label
    Friend WithEvents Selector18 As ComboBox
    Friend WithEvents Caption41 As Label
    Friend WithEvents Caption42 As Label
    Friend WithEvents Caption43 As Label
    Friend WithEvents Spinner19 As NumericUpDown
    Friend WithEvents Caption44 As Label
    Friend WithEvents Caption45 As Label
    Friend WithEvents Spinner20 As NumericUpDown
    Friend WithEvents Caption46 As Label
    Friend WithEvents Caption47 As Label
    Friend WithEvents Caption48 As Label
    Friend WithEvents Selector19 As ComboBox
    Friend WithEvents Caption49 As Label
    Friend WithEvents Caption50 As Label
    Friend WithEvents Caption51 As Label
    Friend WithEvents Caption52 As Label
    Friend WithEvents Selector20 As ComboBox
End Class
