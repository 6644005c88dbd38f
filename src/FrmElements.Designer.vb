Partial Class FrmElements
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmElements))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.toolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnESC = New System.Windows.Forms.Button()
        Me.BtnDeleteElements = New System.Windows.Forms.Button()
        Me.BtnAddElement = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.BtnDeselectByFilter = New System.Windows.Forms.Button()
        Me.BtnSelectByFilter = New System.Windows.Forms.Button()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.BtnClearSelection = New System.Windows.Forms.Button()
        Me.BtnSelectAll = New System.Windows.Forms.Button()
        Me.BtnMirrorExtremes = New System.Windows.Forms.Button()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.BtnMoveOrCopy = New System.Windows.Forms.Button()
        Me.BtnGridMinus = New System.Windows.Forms.Button()
        Me.BtnGridDel = New System.Windows.Forms.Button()
        Me.BtnSort = New System.Windows.Forms.Button()
        Me.NumCopies = New System.Windows.Forms.NumericUpDown()
        Me.CheckCopyLoads = New System.Windows.Forms.CheckBox()
        Me.BtnNodePlus = New System.Windows.Forms.Button()
        Me.BtnSubdivide = New System.Windows.Forms.Button()
        Me.NumPieces = New System.Windows.Forms.NumericUpDown()
        Me.LblOffsetXUnit = New System.Windows.Forms.Label()
        Me.LblOffsetYUnit = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewComboBoxColumn2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.BtnCoord = New System.Windows.Forms.Label()
        Me.BtnAdjustCoord = New System.Windows.Forms.Label()
        Me.BtnAdjustNodeCoordSpacing = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        CType(Me.NumCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumPieces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnESC
        '
        Me.BtnESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnESC.Location = New System.Drawing.Point(671, 389)
        Me.BtnESC.Name = "BtnESC"
        Me.BtnESC.Size = New System.Drawing.Size(79, 27)
        Me.BtnESC.TabIndex = 8
        Me.BtnESC.Text = "ESC"
        Me.toolTip1.SetToolTip(Me.BtnESC, "Close")
        Me.BtnESC.UseVisualStyleBackColor = True
        '
        'BtnDeleteElements
        '
        Me.BtnDeleteElements.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnDeleteElements.Location = New System.Drawing.Point(60, 35)
        Me.BtnDeleteElements.Name = "BtnDeleteElements"
        Me.BtnDeleteElements.Size = New System.Drawing.Size(79, 27)
        Me.BtnDeleteElements.TabIndex = 30
        Me.BtnDeleteElements.Text = "Supports"
        Me.toolTip1.SetToolTip(Me.BtnDeleteElements, "Save new preferences")
        Me.BtnDeleteElements.UseVisualStyleBackColor = True
        '
        'BtnAddElement
        '
        Me.BtnAddElement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BtnAddElement.Location = New System.Drawing.Point(323, 34)
        Me.BtnAddElement.Name = "BtnAddElement"
        Me.BtnAddElement.Size = New System.Drawing.Size(75, 27)
        Me.BtnAddElement.TabIndex = 2
        Me.BtnAddElement.Text = "&Load"
        Me.toolTip1.SetToolTip(Me.BtnAddElement, "Load preferences")
        Me.BtnAddElement.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox2.Location = New System.Drawing.Point(266, 42)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(38, 22)
        Me.TextBox2.TabIndex = 1
        Me.toolTip1.SetToolTip(Me.TextBox2, "New end node")
        '
        'TextBox1
        '
        Me.TextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox1.Location = New System.Drawing.Point(202, 42)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(38, 22)
        Me.TextBox1.TabIndex = 0
        Me.toolTip1.SetToolTip(Me.TextBox1, "New start node")
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(70, 55)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(106, 21)
        Me.ComboBox1.TabIndex = 4
        Me.toolTip1.SetToolTip(Me.ComboBox1, "Material properties")
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(70, 28)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(106, 21)
        Me.ComboBox2.TabIndex = 3
        Me.toolTip1.SetToolTip(Me.ComboBox2, "Section properties")
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(92, 56)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(89, 21)
        Me.ComboBox4.TabIndex = 12
        Me.toolTip1.SetToolTip(Me.ComboBox4, "In plane rotations (about the z axis)")
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(92, 29)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(89, 21)
        Me.ComboBox3.TabIndex = 11
        Me.toolTip1.SetToolTip(Me.ComboBox3, "In plane spans (displacements in the x and y directions)")
        '
        'CheckBox1
        '
        Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.Location = New System.Drawing.Point(40, 29)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(47, 21)
        Me.CheckBox1.TabIndex = 9
        Me.CheckBox1.Text = "NA"
        Me.toolTip1.SetToolTip(Me.CheckBox1, "Add supports")
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'BtnDeselectByFilter
        '
        Me.BtnDeselectByFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BtnDeselectByFilter.Location = New System.Drawing.Point(207, 55)
        Me.BtnDeselectByFilter.Name = "BtnDeselectByFilter"
        Me.BtnDeselectByFilter.Size = New System.Drawing.Size(84, 23)
        Me.BtnDeselectByFilter.TabIndex = 14
        Me.BtnDeselectByFilter.Text = "Copy"
        Me.toolTip1.SetToolTip(Me.BtnDeselectByFilter, "Copy selected cells")
        Me.BtnDeselectByFilter.UseVisualStyleBackColor = True
        '
        'BtnSelectByFilter
        '
        Me.BtnSelectByFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BtnSelectByFilter.Location = New System.Drawing.Point(207, 26)
        Me.BtnSelectByFilter.Name = "BtnSelectByFilter"
        Me.BtnSelectByFilter.Size = New System.Drawing.Size(84, 23)
        Me.BtnSelectByFilter.TabIndex = 13
        Me.BtnSelectByFilter.Text = "Paste"
        Me.toolTip1.SetToolTip(Me.BtnSelectByFilter, "Paste clipboard on selected cells")
        Me.BtnSelectByFilter.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox2.Location = New System.Drawing.Point(39, 56)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(48, 21)
        Me.CheckBox2.TabIndex = 10
        Me.CheckBox2.Text = "NA"
        Me.toolTip1.SetToolTip(Me.CheckBox2, "Add spring coefficients")
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'BtnClearSelection
        '
        Me.BtnClearSelection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BtnClearSelection.Location = New System.Drawing.Point(410, 46)
        Me.BtnClearSelection.Name = "BtnClearSelection"
        Me.BtnClearSelection.Size = New System.Drawing.Size(90, 27)
        Me.BtnClearSelection.TabIndex = 16
        Me.BtnClearSelection.Text = "⟲ -90°"
        Me.toolTip1.SetToolTip(Me.BtnClearSelection, "Estremi del collegamento invertiti")
        Me.BtnClearSelection.UseVisualStyleBackColor = True
        '
        'BtnSelectAll
        '
        Me.BtnSelectAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BtnSelectAll.Location = New System.Drawing.Point(410, 15)
        Me.BtnSelectAll.Name = "BtnSelectAll"
        Me.BtnSelectAll.Size = New System.Drawing.Size(90, 27)
        Me.BtnSelectAll.TabIndex = 15
        Me.BtnSelectAll.Text = "⟳ +90°"
        Me.toolTip1.SetToolTip(Me.BtnSelectAll, "Orientamento scheda invertito")
        Me.BtnSelectAll.UseVisualStyleBackColor = True
        '
        'BtnMirrorExtremes
        '
        Me.BtnMirrorExtremes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnMirrorExtremes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.BtnMirrorExtremes.Image = CType(resources.GetObject("BtnMirrorExtremes.Image"), System.Drawing.Image)
        Me.BtnMirrorExtremes.Location = New System.Drawing.Point(671, 328)
        Me.BtnMirrorExtremes.Name = "BtnMirrorExtremes"
        Me.BtnMirrorExtremes.Size = New System.Drawing.Size(22, 22)
        Me.BtnMirrorExtremes.TabIndex = 5
        Me.toolTip1.SetToolTip(Me.BtnMirrorExtremes, "End node inverted")
        Me.BtnMirrorExtremes.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(188, 22)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(53, 17)
        Me.RadioButton1.TabIndex = 23
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Force"
        Me.toolTip1.SetToolTip(Me.RadioButton1, "Add new load")
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(88, 54)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(53, 22)
        Me.TextBox4.TabIndex = 22
        Me.toolTip1.SetToolTip(Me.TextBox4, "Force fz")
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(247, 22)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(51, 17)
        Me.RadioButton2.TabIndex = 24
        Me.RadioButton2.Text = "Disp."
        Me.toolTip1.SetToolTip(Me.RadioButton2, "Define nodal displacements")
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(88, 28)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(53, 22)
        Me.TextBox5.TabIndex = 21
        Me.toolTip1.SetToolTip(Me.TextBox5, "Force fy")
        '
        'BtnMoveOrCopy
        '
        Me.BtnMoveOrCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.BtnMoveOrCopy.Location = New System.Drawing.Point(405, 35)
        Me.BtnMoveOrCopy.Name = "BtnMoveOrCopy"
        Me.BtnMoveOrCopy.Size = New System.Drawing.Size(79, 27)
        Me.BtnMoveOrCopy.TabIndex = 27
        Me.BtnMoveOrCopy.Text = "70%"
        Me.toolTip1.SetToolTip(Me.BtnMoveOrCopy, "Zoom 70%")
        Me.BtnMoveOrCopy.UseVisualStyleBackColor = True
        '
        'BtnGridMinus
        '
        Me.BtnGridMinus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnGridMinus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnGridMinus.Enabled = False
        Me.BtnGridMinus.Image = CType(resources.GetObject("BtnGridMinus.Image"), System.Drawing.Image)
        Me.BtnGridMinus.Location = New System.Drawing.Point(704, 356)
        Me.BtnGridMinus.Name = "BtnGridMinus"
        Me.BtnGridMinus.Size = New System.Drawing.Size(27, 27)
        Me.BtnGridMinus.TabIndex = 7
        Me.toolTip1.SetToolTip(Me.BtnGridMinus, "Move grid right")
        Me.BtnGridMinus.UseVisualStyleBackColor = True
        '
        'BtnGridDel
        '
        Me.BtnGridDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnGridDel.BackgroundImage = CType(resources.GetObject("BtnGridDel.BackgroundImage"), System.Drawing.Image)
        Me.BtnGridDel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnGridDel.Enabled = False
        Me.BtnGridDel.Location = New System.Drawing.Point(671, 356)
        Me.BtnGridDel.Name = "BtnGridDel"
        Me.BtnGridDel.Size = New System.Drawing.Size(27, 27)
        Me.BtnGridDel.TabIndex = 6
        Me.toolTip1.SetToolTip(Me.BtnGridDel, "Move grid left")
        Me.BtnGridDel.UseVisualStyleBackColor = True
        '
        'BtnSort
        '
        Me.BtnSort.Location = New System.Drawing.Point(313, 32)
        Me.BtnSort.Name = "BtnSort"
        Me.BtnSort.Size = New System.Drawing.Size(75, 27)
        Me.BtnSort.TabIndex = 20
        Me.BtnSort.Text = "Loads"
        Me.toolTip1.SetToolTip(Me.BtnSort, "Create new node grid")
        Me.BtnSort.UseVisualStyleBackColor = True
        '
        'NumCopies
        '
        Me.NumCopies.Enabled = False
        Me.NumCopies.Location = New System.Drawing.Point(317, 41)
        Me.NumCopies.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumCopies.Name = "NumCopies"
        Me.NumCopies.Size = New System.Drawing.Size(42, 22)
        Me.NumCopies.TabIndex = 25
        Me.toolTip1.SetToolTip(Me.NumCopies, "Spacing between grid lines")
        Me.NumCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CheckCopyLoads
        '
        Me.CheckCopyLoads.Checked = True
        Me.CheckCopyLoads.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckCopyLoads.Enabled = False
        Me.CheckCopyLoads.Location = New System.Drawing.Point(247, 68)
        Me.CheckCopyLoads.Name = "CheckCopyLoads"
        Me.CheckCopyLoads.Size = New System.Drawing.Size(163, 17)
        Me.CheckCopyLoads.TabIndex = 26
        Me.CheckCopyLoads.Text = "Spacing numbers"
        Me.toolTip1.SetToolTip(Me.CheckCopyLoads, "Show/hide spacing numbers")
        Me.CheckCopyLoads.UseVisualStyleBackColor = True
        '
        'BtnNodePlus
        '
        Me.BtnNodePlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.BtnNodePlus.Location = New System.Drawing.Point(6, 21)
        Me.BtnNodePlus.Name = "BtnNodePlus"
        Me.BtnNodePlus.Size = New System.Drawing.Size(143, 27)
        Me.BtnNodePlus.TabIndex = 40
        Me.BtnNodePlus.Text = "Add Node"
        Me.toolTip1.SetToolTip(Me.BtnNodePlus, "Aggiungi nodo ")
        Me.BtnNodePlus.UseVisualStyleBackColor = True
        Me.BtnNodePlus.Visible = False
        '
        'BtnSubdivide
        '
        Me.BtnSubdivide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.BtnSubdivide.Location = New System.Drawing.Point(166, 27)
        Me.BtnSubdivide.Name = "BtnSubdivide"
        Me.BtnSubdivide.Size = New System.Drawing.Size(79, 27)
        Me.BtnSubdivide.TabIndex = 29
        Me.BtnSubdivide.Text = "Release"
        Me.toolTip1.SetToolTip(Me.BtnSubdivide, "Delete end node")
        Me.BtnSubdivide.UseVisualStyleBackColor = True
        '
        'NumPieces
        '
        Me.NumPieces.Location = New System.Drawing.Point(109, 30)
        Me.NumPieces.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NumPieces.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumPieces.Name = "NumPieces"
        Me.NumPieces.Size = New System.Drawing.Size(42, 22)
        Me.NumPieces.TabIndex = 28
        Me.toolTip1.SetToolTip(Me.NumPieces, "Spacing between grid lines")
        Me.NumPieces.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'LblOffsetXUnit
        '
        Me.LblOffsetXUnit.AutoSize = True
        Me.LblOffsetXUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblOffsetXUnit.Location = New System.Drawing.Point(147, 31)
        Me.LblOffsetXUnit.Name = "LblOffsetXUnit"
        Me.LblOffsetXUnit.Size = New System.Drawing.Size(16, 13)
        Me.LblOffsetXUnit.TabIndex = 49
        Me.LblOffsetXUnit.Text = "0.5"
        Me.toolTip1.SetToolTip(Me.LblOffsetXUnit, "Spacing between grid lines")
        '
        'LblOffsetYUnit
        '
        Me.LblOffsetYUnit.AutoSize = True
        Me.LblOffsetYUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblOffsetYUnit.Location = New System.Drawing.Point(147, 57)
        Me.LblOffsetYUnit.Name = "LblOffsetYUnit"
        Me.LblOffsetYUnit.Size = New System.Drawing.Size(16, 13)
        Me.LblOffsetYUnit.TabIndex = 48
        Me.LblOffsetYUnit.Text = "0.5"
        Me.toolTip1.SetToolTip(Me.LblOffsetYUnit, "Spacing between grid lines")
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeight = 35
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewComboBoxColumn1, Me.DataGridViewComboBoxColumn2, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.DataGridView1.Size = New System.Drawing.Size(756, 303)
        Me.DataGridView1.TabIndex = 99
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.DataGridViewComboBoxColumn1.HeaderText = "Mat"
        Me.DataGridViewComboBoxColumn1.Name = "Prop"
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn1.ToolTipText = "Material properties"
        '
        'DataGridViewComboBoxColumn2
        '
        Me.DataGridViewComboBoxColumn2.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.DataGridViewComboBoxColumn2.HeaderText = "Prop"
        Me.DataGridViewComboBoxColumn2.Name = "Mat"
        Me.DataGridViewComboBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn2.ToolTipText = "Section properties"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Start Nd"
        Me.DataGridViewTextBoxColumn1.Name = "Supp"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.ToolTipText = "Supports"
        Me.DataGridViewTextBoxColumn1.Width = 40
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "End Nd"
        Me.DataGridViewTextBoxColumn2.Name = "Deformabilità"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.ToolTipText = "Deformable DoF k"
        Me.DataGridViewTextBoxColumn2.Width = 40
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightGray
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn3.HeaderText = "Fx"
        Me.DataGridViewTextBoxColumn3.Name = "Fx"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.ToolTipText = "Nodal component force along x axis"
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightGray
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn4.HeaderText = "Fy"
        Me.DataGridViewTextBoxColumn4.Name = "Fy"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.ToolTipText = "Nodal component force along y axis"
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightGray
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn5.HeaderText = "Mz"
        Me.DataGridViewTextBoxColumn5.Name = "Mz"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.ToolTipText = "Nodal component moment about z axis"
        Me.DataGridViewTextBoxColumn5.Width = 55
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.LightGray
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn6.HeaderText = "Ux"
        Me.DataGridViewTextBoxColumn6.Name = "Ux"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.ToolTipText = "Nodal component displscement along x axis"
        Me.DataGridViewTextBoxColumn6.Width = 55
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.LightGray
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn7.HeaderText = "Uy [μm]"
        Me.DataGridViewTextBoxColumn7.Name = "Uy"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.ToolTipText = "Nodal component displacement along y axis"
        Me.DataGridViewTextBoxColumn7.Width = 75
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.LightGray
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn8.HeaderText = "Rz"
        Me.DataGridViewTextBoxColumn8.Name = "Rz"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.ToolTipText = "Nodal rotation about z axis"
        Me.DataGridViewTextBoxColumn8.Width = 75
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem, Me.CopyToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(168, 48)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.DeleteToolStripMenuItem.Text = "Cancella &tutto"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.CopyToolStripMenuItem.Text = "&Documento nuovo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(20, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Mat"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.Location = New System.Drawing.Point(202, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Start Nd"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(266, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "End Nd"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(21, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Prop"
        '
        'Label20
        '
        Me.Label20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.BackColor = System.Drawing.Color.Yellow
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label20.Location = New System.Drawing.Point(0, 288)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(756, 15)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = "ERROR PLACEHOLDER"
        Me.Label20.Visible = False
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Location = New System.Drawing.Point(0, 306)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(667, 114)
        Me.TabControl2.TabIndex = 32
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.BtnAddElement)
        Me.TabPage1.Controls.Add(Me.ComboBox1)
        Me.TabPage1.Controls.Add(Me.ComboBox2)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.TextBox2)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(659, 88)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Members"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label17.Location = New System.Drawing.Point(8, 7)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(132, 13)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Member definition(s)"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.BtnSelectAll)
        Me.TabPage2.Controls.Add(Me.BtnClearSelection)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.CheckBox2)
        Me.TabPage2.Controls.Add(Me.BtnSelectByFilter)
        Me.TabPage2.Controls.Add(Me.CheckBox1)
        Me.TabPage2.Controls.Add(Me.ComboBox4)
        Me.TabPage2.Controls.Add(Me.BtnDeselectByFilter)
        Me.TabPage2.Controls.Add(Me.ComboBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(659, 88)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "Nodes"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label18.Location = New System.Drawing.Point(8, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(173, 13)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "Nodes properties and conditions"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.BtnSort)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.RadioButton3)
        Me.TabPage3.Controls.Add(Me.RadioButton4)
        Me.TabPage3.Controls.Add(Me.ComboBox5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(659, 88)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Loads"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label23.Location = New System.Drawing.Point(8, 7)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(156, 13)
        Me.Label23.TabIndex = 119
        Me.Label23.Text = "Loads/displacements assigment"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(38, 25)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(43, 13)
        Me.Label24.TabIndex = 117
        Me.Label24.Text = "Loads"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(205, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(77, 13)
        Me.Label25.TabIndex = 116
        Me.Label25.Text = "Assig Mode"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(205, 37)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(79, 17)
        Me.RadioButton3.TabIndex = 18
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "one shot"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(205, 56)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(86, 17)
        Me.RadioButton4.TabIndex = 19
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "rect fence"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"0", "Free lim slid xx", "Free lim slid xx end not sliding", "Free lim slid yy", "Free lim slid yy end not sliding", "Free XY not sliding", "Free XY normal to end", "Free phi not sliding", "Min spring"})
        Me.ComboBox5.Location = New System.Drawing.Point(41, 45)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(142, 21)
        Me.ComboBox5.TabIndex = 17
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.LblOffsetXUnit)
        Me.TabPage5.Controls.Add(Me.LblOffsetYUnit)
        Me.TabPage5.Controls.Add(Me.CheckCopyLoads)
        Me.TabPage5.Controls.Add(Me.NumCopies)
        Me.TabPage5.Controls.Add(Me.BtnCoord)
        Me.TabPage5.Controls.Add(Me.BtnAdjustCoord)
        Me.TabPage5.Controls.Add(Me.BtnAdjustNodeCoordSpacing)
        Me.TabPage5.Controls.Add(Me.BtnMoveOrCopy)
        Me.TabPage5.Controls.Add(Me.TextBox5)
        Me.TabPage5.Controls.Add(Me.RadioButton2)
        Me.TabPage5.Controls.Add(Me.Label21)
        Me.TabPage5.Controls.Add(Me.TextBox4)
        Me.TabPage5.Controls.Add(Me.RadioButton1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(659, 88)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Preferences"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'BtnCoord
        '
        Me.BtnCoord.AutoSize = True
        Me.BtnCoord.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.BtnCoord.Location = New System.Drawing.Point(8, 7)
        Me.BtnCoord.Name = "BtnCoord"
        Me.BtnCoord.Size = New System.Drawing.Size(170, 13)
        Me.BtnCoord.TabIndex = 32
        Me.BtnCoord.Text = "Grid lines"
        '
        'BtnAdjustCoord
        '
        Me.BtnAdjustCoord.AutoSize = True
        Me.BtnAdjustCoord.Location = New System.Drawing.Point(244, 45)
        Me.BtnAdjustCoord.Name = "BtnAdjustCoord"
        Me.BtnAdjustCoord.Size = New System.Drawing.Size(66, 13)
        Me.BtnAdjustCoord.TabIndex = 40
        Me.BtnAdjustCoord.Text = "Coordinates"
        Me.BtnAdjustCoord.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BtnAdjustNodeCoordSpacing
        '
        Me.BtnAdjustNodeCoordSpacing.AutoSize = True
        Me.BtnAdjustNodeCoordSpacing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.BtnAdjustNodeCoordSpacing.Location = New System.Drawing.Point(60, 57)
        Me.BtnAdjustNodeCoordSpacing.Name = "BtnAdjustNodeCoordSpacing"
        Me.BtnAdjustNodeCoordSpacing.Size = New System.Drawing.Size(27, 13)
        Me.BtnAdjustNodeCoordSpacing.TabIndex = 29
        Me.BtnAdjustNodeCoordSpacing.Text = "0.5 m"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label21.Location = New System.Drawing.Point(60, 31)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(28, 13)
        Me.Label21.TabIndex = 27
        Me.Label21.Text = "1.5 m"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox2)
        Me.TabPage6.Controls.Add(Me.GroupBox1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(659, 88)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "Release"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BtnSubdivide)
        Me.GroupBox2.Controls.Add(Me.NumPieces)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(256, 76)
        Me.GroupBox2.TabIndex = 41
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Hinges definition"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 34)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(89, 13)
        Me.Label26.TabIndex = 41
        Me.Label26.Text = "Hinge data coming"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnNodePlus)
        Me.GroupBox1.Location = New System.Drawing.Point(467, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(167, 64)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Macro"
        Me.GroupBox1.Visible = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label19)
        Me.TabPage4.Controls.Add(Me.BtnDeleteElements)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(659, 88)
        Me.TabPage4.TabIndex = 5
        Me.TabPage4.Text = "Supports"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label19.Location = New System.Drawing.Point(8, 7)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(135, 13)
        Me.Label19.TabIndex = 32
        Me.Label19.Text = "Supports definitions"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = "Truss2dHelp.chm"
        '
        'FrmElements
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(758, 425)
        Me.Controls.Add(Me.BtnGridMinus)
        Me.Controls.Add(Me.BtnGridDel)
        Me.Controls.Add(Me.BtnMirrorExtremes)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.BtnESC)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.HelpProvider.SetHelpKeyword(Me, "HelpSupports.htm")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.HelpProvider.SetHelpString(Me, "")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(585, 280)
        Me.Name = "FrmElements"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Trusses"
        CType(Me.NumCopies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumPieces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents toolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnESC As System.Windows.Forms.Button
    Friend WithEvents BtnDeleteElements As System.Windows.Forms.Button
    Friend WithEvents BtnAddElement As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents BtnDeselectByFilter As System.Windows.Forms.Button
    Friend WithEvents BtnSelectByFilter As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents BtnClearSelection As System.Windows.Forms.Button
    Friend WithEvents BtnSelectAll As System.Windows.Forms.Button
    Friend WithEvents BtnMirrorExtremes As System.Windows.Forms.Button
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents BtnMoveOrCopy As System.Windows.Forms.Button
    Friend WithEvents BtnGridMinus As System.Windows.Forms.Button
    Friend WithEvents BtnGridDel As System.Windows.Forms.Button
    Friend WithEvents BtnSort As System.Windows.Forms.Button
    Friend WithEvents NumCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckCopyLoads As System.Windows.Forms.CheckBox
    Friend WithEvents BtnNodePlus As System.Windows.Forms.Button
    Friend WithEvents BtnSubdivide As System.Windows.Forms.Button
    Friend WithEvents NumPieces As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblOffsetXUnit As System.Windows.Forms.Label
    Friend WithEvents LblOffsetYUnit As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents BtnCoord As System.Windows.Forms.Label
    Friend WithEvents BtnAdjustCoord As System.Windows.Forms.Label
    Friend WithEvents BtnAdjustNodeCoordSpacing As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
End Class
