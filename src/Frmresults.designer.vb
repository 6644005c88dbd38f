Partial Class FrmResults
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Примечание: следующая процедура является обязательной для Конструктора форм Windows.
    'Для ее изменения используйте Конструктор форм Windows.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmResults))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabPageElementResults = New System.Windows.Forms.TabPage()
        Me.ElementResultsCloseButton = New System.Windows.Forms.Button()
        Me.ElementResultsTotalLabel = New System.Windows.Forms.Label()
        Me.ElementResultsCaptionLabel = New System.Windows.Forms.Label()
        Me.ElementResultsHeaderLabel = New System.Windows.Forms.Label()
        Me.ElementResultsBarPicture = New System.Windows.Forms.PictureBox()
        Me.ElementResultsTrussPicture = New System.Windows.Forms.PictureBox()
        Me.ElementResultsResetOrderButton = New System.Windows.Forms.Button()
        Me.ElementResultsRegenerateButton = New System.Windows.Forms.Button()
        Me.ElementResultsGrid = New System.Windows.Forms.DataGridView()
        Me.ElementForceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ElementStressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ElementStrainColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ElementElongationColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ElementEnergyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPageDisplacements = New System.Windows.Forms.TabPage()
        Me.DisplacementsHeaderLabel = New System.Windows.Forms.Label()
        Me.DisplacementsRegenerateButton = New System.Windows.Forms.Button()
        Me.DisplacementsCloseButton = New System.Windows.Forms.Button()
        Me.DiagramBox = New System.Windows.Forms.PictureBox()
        Me.ResultLabel1 = New System.Windows.Forms.Label()
        Me.ResultLabel2 = New System.Windows.Forms.Label()
        Me.DisplacementsSpringColorLabel = New System.Windows.Forms.Label()
        Me.DisplacementsConstrainedColorLabel = New System.Windows.Forms.Label()
        Me.DisplacementsResetOrderButton = New System.Windows.Forms.Button()
        Me.DisplacementsGrid = New System.Windows.Forms.DataGridView()
        Me.DisplacementXColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DisplacementYColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DisplacementResultantColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ResultsTabControl = New System.Windows.Forms.TabControl()
        Me.TabPageReactions = New System.Windows.Forms.TabPage()
        Me.ReactionsCloseButton = New System.Windows.Forms.Button()
        Me.ReactionsHeaderLabel = New System.Windows.Forms.Label()
        Me.ReactionsPicture = New System.Windows.Forms.PictureBox()
        Me.ZoomButton = New System.Windows.Forms.Button()
        Me.ResultLabel5 = New System.Windows.Forms.Label()
        Me.ResultLabel6 = New System.Windows.Forms.Label()
        Me.ReactionsResetOrderButton = New System.Windows.Forms.Button()
        Me.SupportReactionsGrid = New System.Windows.Forms.DataGridView()
        Me.ReactionsSpringColorLabel = New System.Windows.Forms.Label()
        Me.ReactionsConstrainedColorLabel = New System.Windows.Forms.Label()
        Me.TabPageElementChecks = New System.Windows.Forms.TabPage()
        Me.ElementChecksCloseButton = New System.Windows.Forms.Button()
        Me.ElementChecksTotalLabel = New System.Windows.Forms.Label()
        Me.ElementChecksCaptionLabel = New System.Windows.Forms.Label()
        Me.ElementChecksHeaderLabel = New System.Windows.Forms.Label()
        Me.ElementChecksMaxPicture = New System.Windows.Forms.PictureBox()
        Me.ElementChecksPicture = New System.Windows.Forms.PictureBox()
        Me.ElementChecksRegenerateButton = New System.Windows.Forms.Button()
        Me.ElementChecksResetOrderButton = New System.Windows.Forms.Button()
        Me.ElementChecksGrid = New System.Windows.Forms.DataGridView()
        Me.ChecksForceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChecksBucklingLoadColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChecksBucklingRatioColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChecksStressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChecksYieldLimitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChecksYieldRatioColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageReport = New System.Windows.Forms.TabPage()
        Me.StrainColorPlotCheck = New System.Windows.Forms.CheckBox()
        Me.SectionLabel3 = New System.Windows.Forms.Label()
        Me.StressColorPlotCheck = New System.Windows.Forms.CheckBox()
        Me.SectionLabel2 = New System.Windows.Forms.Label()
        Me.SectionLabel1 = New System.Windows.Forms.Label()
        Me.ForceColorPlotCheck = New System.Windows.Forms.CheckBox()
        Me.ShowTabsLabel = New System.Windows.Forms.Label()
        Me.OptionsCloseButton = New System.Windows.Forms.Button()
        Me.ElementChecksTableCheck = New System.Windows.Forms.CheckBox()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.ExtremeLabel = New System.Windows.Forms.Label()
        Me.PictSizeTextBox = New System.Windows.Forms.TextBox()
        Me.ReactionsPictureCheck = New System.Windows.Forms.CheckBox()
        Me.DeformedPictureCheck = New System.Windows.Forms.CheckBox()
        Me.StrainDiagramCheck = New System.Windows.Forms.CheckBox()
        Me.StressDiagramCheck = New System.Windows.Forms.CheckBox()
        Me.ForceDiagramCheck = New System.Windows.Forms.CheckBox()
        Me.ModelPictureCheck = New System.Windows.Forms.CheckBox()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.ReactionsTableCheck = New System.Windows.Forms.CheckBox()
        Me.ElementResultsTableCheck = New System.Windows.Forms.CheckBox()
        Me.DisplacementsTableCheck = New System.Windows.Forms.CheckBox()
        Me.NoColorsRadio = New System.Windows.Forms.RadioButton()
        Me.UseColorsRadio = New System.Windows.Forms.RadioButton()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.ReportTextBox = New System.Windows.Forms.RichTextBox()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.IconList = New System.Windows.Forms.ImageList(Me._components)
        Me.ResultsErrorProvider = New System.Windows.Forms.ErrorProvider(Me._components)
        Me.ResultsHelpProvider = New System.Windows.Forms.HelpProvider()
        Me.ReactionXColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReactionYColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReactionResultantColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageElementResults.SuspendLayout()
        CType(Me.ElementResultsBarPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ElementResultsTrussPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ElementResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridMenu.SuspendLayout()
        Me.TabPageDisplacements.SuspendLayout()
        CType(Me.DiagramBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DisplacementsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ResultsTabControl.SuspendLayout()
        Me.TabPageReactions.SuspendLayout()
        CType(Me.ReactionsPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SupportReactionsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageElementChecks.SuspendLayout()
        CType(Me.ElementChecksMaxPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ElementChecksPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ElementChecksGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageReport.SuspendLayout()
        CType(Me.ResultsErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabPageElementResults
        '
        Me.TabPageElementResults.Controls.Add(Me.ElementResultsCloseButton)
        Me.TabPageElementResults.Controls.Add(Me.ElementResultsTotalLabel)
        Me.TabPageElementResults.Controls.Add(Me.ElementResultsCaptionLabel)
        Me.TabPageElementResults.Controls.Add(Me.ElementResultsHeaderLabel)
        Me.TabPageElementResults.Controls.Add(Me.ElementResultsBarPicture)
        Me.TabPageElementResults.Controls.Add(Me.ElementResultsTrussPicture)
        Me.TabPageElementResults.Controls.Add(Me.ElementResultsResetOrderButton)
        Me.TabPageElementResults.Controls.Add(Me.ElementResultsRegenerateButton)
        Me.TabPageElementResults.Controls.Add(Me.ElementResultsGrid)
        Me.TabPageElementResults.Location = New System.Drawing.Point(4, 22)
        Me.TabPageElementResults.Name = "Tpprops"
        Me.TabPageElementResults.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageElementResults.Size = New System.Drawing.Size(729, 452)
        Me.TabPageElementResults.TabIndex = 1
        Me.TabPageElementResults.Text = "Bars Properties"
        Me.TabPageElementResults.UseVisualStyleBackColor = True
        '
        'ElementResultsCloseButton
        '
        Me.ElementResultsCloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementResultsCloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ElementResultsCloseButton.CausesValidation = False
        Me.ElementResultsCloseButton.Location = New System.Drawing.Point(627, 416)
        Me.ElementResultsCloseButton.Name = "btclose5"
        Me.ElementResultsCloseButton.Size = New System.Drawing.Size(83, 27)
        Me.ElementResultsCloseButton.TabIndex = 8
        Me.ElementResultsCloseButton.Text = "Close"
        Me.HelpToolTip.SetToolTip(Me.ElementResultsCloseButton, "Close Window")
        Me.ElementResultsCloseButton.UseVisualStyleBackColor = True
        '
        'ElementResultsTotalLabel
        '
        Me.ElementResultsTotalLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementResultsTotalLabel.AutoSize = True
        Me.ElementResultsTotalLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ElementResultsTotalLabel.Location = New System.Drawing.Point(619, 102)
        Me.ElementResultsTotalLabel.Name = "lblelementpropstotal"
        Me.ElementResultsTotalLabel.Size = New System.Drawing.Size(87, 13)
        Me.ElementResultsTotalLabel.TabIndex = 121
        Me.ElementResultsTotalLabel.Text = "Total Elements"
        '
        'ElementResultsCaptionLabel
        '
        Me.ElementResultsCaptionLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementResultsCaptionLabel.AutoSize = True
        Me.ElementResultsCaptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ElementResultsCaptionLabel.Location = New System.Drawing.Point(629, 31)
        Me.ElementResultsCaptionLabel.Name = "lblelementPropscaption"
        Me.ElementResultsCaptionLabel.Size = New System.Drawing.Size(64, 13)
        Me.ElementResultsCaptionLabel.TabIndex = 121
        Me.ElementResultsCaptionLabel.Text = "Element N°"
        '
        'ElementResultsHeaderLabel
        '
        Me.ElementResultsHeaderLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementResultsHeaderLabel.AutoSize = True
        Me.ElementResultsHeaderLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ElementResultsHeaderLabel.Location = New System.Drawing.Point(611, 7)
        Me.ElementResultsHeaderLabel.Name = "SummaryHeaderLabel"
        Me.ElementResultsHeaderLabel.Size = New System.Drawing.Size(94, 13)
        Me.ElementResultsHeaderLabel.TabIndex = 120
        Me.ElementResultsHeaderLabel.Text = "Total Elements"
        '
        'ElementResultsBarPicture
        '
        Me.ElementResultsBarPicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementResultsBarPicture.Image = CType(resources.GetObject("imgbarsel.Image"), System.Drawing.Image)
        Me.ElementResultsBarPicture.Location = New System.Drawing.Point(630, 118)
        Me.ElementResultsBarPicture.Name = "imgbarsel"
        Me.ElementResultsBarPicture.Size = New System.Drawing.Size(60, 40)
        Me.ElementResultsBarPicture.TabIndex = 119
        Me.ElementResultsBarPicture.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.ElementResultsBarPicture, "Increment All")
        '
        'ElementResultsTrussPicture
        '
        Me.ElementResultsTrussPicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementResultsTrussPicture.Image = CType(resources.GetObject("imgtruss.Image"), System.Drawing.Image)
        Me.ElementResultsTrussPicture.Location = New System.Drawing.Point(630, 47)
        Me.ElementResultsTrussPicture.Name = "imgtruss"
        Me.ElementResultsTrussPicture.Size = New System.Drawing.Size(60, 40)
        Me.ElementResultsTrussPicture.TabIndex = 118
        Me.ElementResultsTrussPicture.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.ElementResultsTrussPicture, "Increment All")
        '
        'ElementResultsResetOrderButton
        '
        Me.ElementResultsResetOrderButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementResultsResetOrderButton.Location = New System.Drawing.Point(624, 208)
        Me.ElementResultsResetOrderButton.Name = "btlbarlast"
        Me.ElementResultsResetOrderButton.Size = New System.Drawing.Size(71, 23)
        Me.ElementResultsResetOrderButton.TabIndex = 6
        Me.ElementResultsResetOrderButton.Text = "Next"
        Me.HelpToolTip.SetToolTip(Me.ElementResultsResetOrderButton, "Next Element ")
        Me.ElementResultsResetOrderButton.UseVisualStyleBackColor = True
        '
        'ElementResultsRegenerateButton
        '
        Me.ElementResultsRegenerateButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementResultsRegenerateButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ElementResultsRegenerateButton.Image = CType(resources.GetObject("btlbarnext.Image"), System.Drawing.Image)
        Me.ElementResultsRegenerateButton.Location = New System.Drawing.Point(624, 237)
        Me.ElementResultsRegenerateButton.Name = "btlbarnext"
        Me.ElementResultsRegenerateButton.Size = New System.Drawing.Size(22, 22)
        Me.ElementResultsRegenerateButton.TabIndex = 7
        Me.HelpToolTip.SetToolTip(Me.ElementResultsRegenerateButton, "ReGenerate")
        Me.ElementResultsRegenerateButton.UseVisualStyleBackColor = True
        '
        'ElementResultsGrid
        '
        Me.ElementResultsGrid.AllowUserToAddRows = False
        Me.ElementResultsGrid.AllowUserToDeleteRows = False
        Me.ElementResultsGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementResultsGrid.ColumnHeadersHeight = 35
        Me.ElementResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ElementForceColumn, Me.ElementStressColumn, Me.ElementStrainColumn, Me.ElementElongationColumn, Me.ElementEnergyColumn})
        Me.ElementResultsGrid.ContextMenuStrip = Me.GridMenu
        Me.ElementResultsGrid.Location = New System.Drawing.Point(0, 0)
        Me.ElementResultsGrid.Name = "dgbaropts"
        Me.ElementResultsGrid.ReadOnly = True
        Me.ElementResultsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.ElementResultsGrid.Size = New System.Drawing.Size(608, 463)
        Me.ElementResultsGrid.TabIndex = 2
        '
        'ElementForceColumn
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "#,##0;(#,##0)"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.ElementForceColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.ElementForceColumn.HeaderText = "Element Id"
        Me.ElementForceColumn.Name = "lblelempid"
        Me.ElementForceColumn.ReadOnly = True
        Me.ElementForceColumn.ToolTipText = "U-ID Element"
        Me.ElementForceColumn.Width = 78
        '
        'ElementStressColumn
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ElementStressColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.ElementStressColumn.HeaderText = "Phase Name"
        Me.ElementStressColumn.Name = "lblelementphasename"
        Me.ElementStressColumn.ReadOnly = True
        Me.ElementStressColumn.ToolTipText = "Material Used"
        Me.ElementStressColumn.Width = 78
        '
        'ElementStrainColumn
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ElementStrainColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.ElementStrainColumn.HeaderText = "Ym (N°/m²)"
        Me.ElementStrainColumn.Name = "lblElementYmodui"
        Me.ElementStrainColumn.ReadOnly = True
        Me.ElementStrainColumn.ToolTipText = "Young Module Material"
        Me.ElementStrainColumn.Width = 78
        '
        'ElementElongationColumn
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ElementElongationColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ElementElongationColumn.HeaderText = "Area A"
        Me.ElementElongationColumn.Name = "lblarea"
        Me.ElementElongationColumn.ReadOnly = True
        Me.ElementElongationColumn.ToolTipText = "Bar Area A"
        Me.ElementElongationColumn.Width = 78
        '
        'ElementEnergyColumn
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ElementEnergyColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.ElementEnergyColumn.HeaderText = "Moment I"
        Me.ElementEnergyColumn.Name = "lblelementinertiamomement"
        Me.ElementEnergyColumn.ReadOnly = True
        Me.ElementEnergyColumn.ToolTipText = "Moment Inertia Whole Element"
        '
        'GridMenu
        '
        Me.GridMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyMenuItem})
        Me.GridMenu.Name = "cxoptions"
        Me.GridMenu.Size = New System.Drawing.Size(103, 26)
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "SelectAllToClipboardToolStripMenuItem"
        Me.CopyMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.CopyMenuItem.Text = "Copy all"
        '
        'TabPageDisplacements
        '
        Me.TabPageDisplacements.Controls.Add(Me.DisplacementsHeaderLabel)
        Me.TabPageDisplacements.Controls.Add(Me.DisplacementsRegenerateButton)
        Me.TabPageDisplacements.Controls.Add(Me.DisplacementsCloseButton)
        Me.TabPageDisplacements.Controls.Add(Me.DiagramBox)
        Me.TabPageDisplacements.Controls.Add(Me.ResultLabel1)
        Me.TabPageDisplacements.Controls.Add(Me.ResultLabel2)
        Me.TabPageDisplacements.Controls.Add(Me.DisplacementsSpringColorLabel)
        Me.TabPageDisplacements.Controls.Add(Me.DisplacementsConstrainedColorLabel)
        Me.TabPageDisplacements.Controls.Add(Me.DisplacementsResetOrderButton)
        Me.TabPageDisplacements.Controls.Add(Me.DisplacementsGrid)
        Me.TabPageDisplacements.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDisplacements.Name = "TabPageLoads"
        Me.TabPageDisplacements.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDisplacements.Size = New System.Drawing.Size(729, 452)
        Me.TabPageDisplacements.TabIndex = 0
        Me.TabPageDisplacements.Text = "Loads"
        Me.TabPageDisplacements.UseVisualStyleBackColor = True
        '
        'DisplacementsHeaderLabel
        '
        Me.DisplacementsHeaderLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DisplacementsHeaderLabel.AutoSize = True
        Me.DisplacementsHeaderLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DisplacementsHeaderLabel.Location = New System.Drawing.Point(618, 7)
        Me.DisplacementsHeaderLabel.Name = "LoadsHeaderLabel"
        Me.DisplacementsHeaderLabel.Size = New System.Drawing.Size(94, 13)
        Me.DisplacementsHeaderLabel.TabIndex = 103
        Me.DisplacementsHeaderLabel.Text = "Total Elements"
        '
        'DisplacementsRegenerateButton
        '
        Me.DisplacementsRegenerateButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DisplacementsRegenerateButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DisplacementsRegenerateButton.Image = CType(resources.GetObject("Imgtrussdisp.Image"), System.Drawing.Image)
        Me.DisplacementsRegenerateButton.Location = New System.Drawing.Point(632, 237)
        Me.DisplacementsRegenerateButton.Name = "Imgtrussdisp"
        Me.DisplacementsRegenerateButton.Size = New System.Drawing.Size(22, 22)
        Me.DisplacementsRegenerateButton.TabIndex = 1
        Me.HelpToolTip.SetToolTip(Me.DisplacementsRegenerateButton, "ReGenerate")
        Me.DisplacementsRegenerateButton.UseVisualStyleBackColor = True
        '
        'DisplacementsCloseButton
        '
        Me.DisplacementsCloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DisplacementsCloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.DisplacementsCloseButton.CausesValidation = False
        Me.DisplacementsCloseButton.Location = New System.Drawing.Point(627, 416)
        Me.DisplacementsCloseButton.Name = "PrintButton2"
        Me.DisplacementsCloseButton.Size = New System.Drawing.Size(83, 27)
        Me.DisplacementsCloseButton.TabIndex = 2
        Me.DisplacementsCloseButton.Text = "Close"
        Me.HelpToolTip.SetToolTip(Me.DisplacementsCloseButton, "Close Window")
        Me.DisplacementsCloseButton.UseVisualStyleBackColor = True
        '
        'DiagramBox
        '
        Me.DiagramBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DiagramBox.Image = CType(resources.GetObject("lblconsthorizxconst.Image"), System.Drawing.Image)
        Me.DiagramBox.Location = New System.Drawing.Point(644, 29)
        Me.DiagramBox.Name = "lblconsthorizxconst"
        Me.DiagramBox.Size = New System.Drawing.Size(50, 50)
        Me.DiagramBox.TabIndex = 61
        Me.DiagramBox.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.DiagramBox, "Increment All")
        '
        'ResultLabel1
        '
        Me.ResultLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultLabel1.AutoSize = True
        Me.ResultLabel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ResultLabel1.Location = New System.Drawing.Point(618, 93)
        Me.ResultLabel1.Name = "lblconstverticaltypeconst"
        Me.ResultLabel1.Size = New System.Drawing.Size(58, 13)
        Me.ResultLabel1.TabIndex = 60
        Me.ResultLabel1.Text = "Element N°"
        '
        'ResultLabel2
        '
        Me.ResultLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultLabel2.BackColor = System.Drawing.Color.White
        Me.ResultLabel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ResultLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ResultLabel2.Location = New System.Drawing.Point(632, 115)
        Me.ResultLabel2.Name = "ResultLabel2"
        Me.ResultLabel2.Size = New System.Drawing.Size(73, 22)
        Me.ResultLabel2.TabIndex = 57
        Me.ResultLabel2.Text = "Unavailable"
        Me.ResultLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.ResultLabel2, "Next")
        '
        'DisplacementsSpringColorLabel
        '
        Me.DisplacementsSpringColorLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DisplacementsSpringColorLabel.BackColor = System.Drawing.Color.White
        Me.DisplacementsSpringColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DisplacementsSpringColorLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DisplacementsSpringColorLabel.Location = New System.Drawing.Point(632, 161)
        Me.DisplacementsSpringColorLabel.Name = "ResultLabel3"
        Me.DisplacementsSpringColorLabel.Size = New System.Drawing.Size(73, 22)
        Me.DisplacementsSpringColorLabel.TabIndex = 59
        Me.DisplacementsSpringColorLabel.Text = "Unavailable"
        Me.DisplacementsSpringColorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.DisplacementsSpringColorLabel, "Previous")
        '
        'DisplacementsConstrainedColorLabel
        '
        Me.DisplacementsConstrainedColorLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DisplacementsConstrainedColorLabel.BackColor = System.Drawing.Color.White
        Me.DisplacementsConstrainedColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DisplacementsConstrainedColorLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DisplacementsConstrainedColorLabel.Location = New System.Drawing.Point(632, 138)
        Me.DisplacementsConstrainedColorLabel.Name = "ResultLabel4"
        Me.DisplacementsConstrainedColorLabel.Size = New System.Drawing.Size(73, 22)
        Me.DisplacementsConstrainedColorLabel.TabIndex = 58
        Me.DisplacementsConstrainedColorLabel.Text = "Unavailable"
        Me.DisplacementsConstrainedColorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.DisplacementsConstrainedColorLabel, "Truss Length")
        '
        'DisplacementsResetOrderButton
        '
        Me.DisplacementsResetOrderButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DisplacementsResetOrderButton.Location = New System.Drawing.Point(632, 208)
        Me.DisplacementsResetOrderButton.Name = "BtnDispSave"
        Me.DisplacementsResetOrderButton.Size = New System.Drawing.Size(71, 23)
        Me.DisplacementsResetOrderButton.TabIndex = 0
        Me.DisplacementsResetOrderButton.Text = "Next"
        Me.HelpToolTip.SetToolTip(Me.DisplacementsResetOrderButton, "Next Element ")
        Me.DisplacementsResetOrderButton.UseVisualStyleBackColor = True
        '
        'DisplacementsGrid
        '
        Me.DisplacementsGrid.AllowUserToAddRows = False
        Me.DisplacementsGrid.AllowUserToDeleteRows = False
        Me.DisplacementsGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DisplacementsGrid.ColumnHeadersHeight = 35
        Me.DisplacementsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DisplacementXColumn, Me.DisplacementYColumn, Me.DisplacementResultantColumn})
        Me.DisplacementsGrid.ContextMenuStrip = Me.GridMenu
        Me.DisplacementsGrid.Location = New System.Drawing.Point(0, 0)
        Me.DisplacementsGrid.Name = "LoadsGrid"
        Me.DisplacementsGrid.ReadOnly = True
        Me.DisplacementsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.DisplacementsGrid.Size = New System.Drawing.Size(608, 456)
        Me.DisplacementsGrid.TabIndex = 1
        '
        'DisplacementXColumn
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DisplacementXColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.DisplacementXColumn.HeaderText = "Fx (N)"
        Me.DisplacementXColumn.Name = "LoadXColumn"
        Me.DisplacementXColumn.ReadOnly = True
        Me.DisplacementXColumn.ToolTipText = "Load along X Axis"
        Me.DisplacementXColumn.Width = 135
        '
        'DisplacementYColumn
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DisplacementYColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.DisplacementYColumn.HeaderText = "Fy (N)"
        Me.DisplacementYColumn.Name = "LoadYColumn"
        Me.DisplacementYColumn.ReadOnly = True
        Me.DisplacementYColumn.ToolTipText = "Load along Y Axis"
        Me.DisplacementYColumn.Width = 135
        '
        'DisplacementResultantColumn
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DisplacementResultantColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.DisplacementResultantColumn.HeaderText = "Node"
        Me.DisplacementResultantColumn.Name = "LoadNodeColumn"
        Me.DisplacementResultantColumn.ReadOnly = True
        Me.DisplacementResultantColumn.ToolTipText = "Node"
        Me.DisplacementResultantColumn.Width = 135
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.BackColor = System.Drawing.Color.Yellow
        Me.StatusLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(4, 459)
        Me.StatusLabel.Name = "Lbldisplableelem"
        Me.StatusLabel.Size = New System.Drawing.Size(626, 15)
        Me.StatusLabel.TabIndex = 6
        Me.StatusLabel.Text = "Log here"
        Me.StatusLabel.Visible = False
        '
        'ResultsTabControl
        '
        Me.ResultsTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultsTabControl.ContextMenuStrip = Me.GridMenu
        Me.ResultsTabControl.Controls.Add(Me.TabPageDisplacements)
        Me.ResultsTabControl.Controls.Add(Me.TabPageReactions)
        Me.ResultsTabControl.Controls.Add(Me.TabPageElementResults)
        Me.ResultsTabControl.Controls.Add(Me.TabPageElementChecks)
        Me.ResultsTabControl.Controls.Add(Me.TabPageReport)
        Me.ResultsTabControl.Location = New System.Drawing.Point(0, 0)
        Me.ResultsTabControl.Name = "TabControl1"
        Me.ResultsTabControl.SelectedIndex = 0
        Me.ResultsTabControl.Size = New System.Drawing.Size(737, 478)
        Me.ResultsTabControl.TabIndex = 0
        '
        'TabPageReactions
        '
        Me.TabPageReactions.Controls.Add(Me.ReactionsCloseButton)
        Me.TabPageReactions.Controls.Add(Me.ReactionsHeaderLabel)
        Me.TabPageReactions.Controls.Add(Me.ReactionsPicture)
        Me.TabPageReactions.Controls.Add(Me.ZoomButton)
        Me.TabPageReactions.Controls.Add(Me.ResultLabel5)
        Me.TabPageReactions.Controls.Add(Me.ResultLabel6)
        Me.TabPageReactions.Controls.Add(Me.ReactionsResetOrderButton)
        Me.TabPageReactions.Controls.Add(Me.SupportReactionsGrid)
        Me.TabPageReactions.Controls.Add(Me.ReactionsSpringColorLabel)
        Me.TabPageReactions.Controls.Add(Me.ReactionsConstrainedColorLabel)
        Me.TabPageReactions.Location = New System.Drawing.Point(4, 22)
        Me.TabPageReactions.Name = "Tpdisplacements"
        Me.TabPageReactions.Size = New System.Drawing.Size(729, 452)
        Me.TabPageReactions.TabIndex = 2
        Me.TabPageReactions.Text = "Displacements"
        Me.TabPageReactions.UseVisualStyleBackColor = True
        '
        'ReactionsCloseButton
        '
        Me.ReactionsCloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReactionsCloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ReactionsCloseButton.CausesValidation = False
        Me.ReactionsCloseButton.Location = New System.Drawing.Point(627, 416)
        Me.ReactionsCloseButton.Name = "BtnclosedispTab"
        Me.ReactionsCloseButton.Size = New System.Drawing.Size(83, 27)
        Me.ReactionsCloseButton.TabIndex = 5
        Me.ReactionsCloseButton.Text = "Close"
        Me.HelpToolTip.SetToolTip(Me.ReactionsCloseButton, "Close Window")
        Me.ReactionsCloseButton.UseVisualStyleBackColor = True
        '
        'ReactionsHeaderLabel
        '
        Me.ReactionsHeaderLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReactionsHeaderLabel.AutoSize = True
        Me.ReactionsHeaderLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ReactionsHeaderLabel.Location = New System.Drawing.Point(618, 7)
        Me.ReactionsHeaderLabel.Name = "LblDispCaption"
        Me.ReactionsHeaderLabel.Size = New System.Drawing.Size(94, 13)
        Me.ReactionsHeaderLabel.TabIndex = 104
        Me.ReactionsHeaderLabel.Text = "Total Elements"
        '
        'ReactionsPicture
        '
        Me.ReactionsPicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReactionsPicture.Image = CType(resources.GetObject("lblmaxdispaxial.Image"), System.Drawing.Image)
        Me.ReactionsPicture.Location = New System.Drawing.Point(644, 29)
        Me.ReactionsPicture.Name = "lblmaxdispaxial"
        Me.ReactionsPicture.Size = New System.Drawing.Size(50, 50)
        Me.ReactionsPicture.TabIndex = 103
        Me.ReactionsPicture.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.ReactionsPicture, "Increment All")
        '
        'ZoomButton
        '
        Me.ZoomButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ZoomButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ZoomButton.Image = CType(resources.GetObject("ZoomButton.Image"), System.Drawing.Image)
        Me.ZoomButton.Location = New System.Drawing.Point(632, 237)
        Me.ZoomButton.Name = "ZoomButton"
        Me.ZoomButton.Size = New System.Drawing.Size(22, 22)
        Me.ZoomButton.TabIndex = 4
        Me.HelpToolTip.SetToolTip(Me.ZoomButton, "ReGenerate")
        Me.ZoomButton.UseVisualStyleBackColor = True
        '
        'ResultLabel5
        '
        Me.ResultLabel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultLabel5.AutoSize = True
        Me.ResultLabel5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ResultLabel5.Location = New System.Drawing.Point(618, 93)
        Me.ResultLabel5.Name = "LblreciprocalCaption"
        Me.ResultLabel5.Size = New System.Drawing.Size(58, 13)
        Me.ResultLabel5.TabIndex = 65
        Me.ResultLabel5.Text = "Element N°"
        '
        'ResultLabel6
        '
        Me.ResultLabel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultLabel6.BackColor = System.Drawing.Color.White
        Me.ResultLabel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ResultLabel6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ResultLabel6.Location = New System.Drawing.Point(632, 115)
        Me.ResultLabel6.Name = "lblnextreciprocal"
        Me.ResultLabel6.Size = New System.Drawing.Size(73, 22)
        Me.ResultLabel6.TabIndex = 62
        Me.ResultLabel6.Text = "Unavailable"
        Me.ResultLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.ResultLabel6, "Next")
        '
        'ReactionsResetOrderButton
        '
        Me.ReactionsResetOrderButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReactionsResetOrderButton.Location = New System.Drawing.Point(632, 208)
        Me.ReactionsResetOrderButton.Name = "ExportButton"
        Me.ReactionsResetOrderButton.Size = New System.Drawing.Size(71, 23)
        Me.ReactionsResetOrderButton.TabIndex = 3
        Me.ReactionsResetOrderButton.Text = "Next"
        Me.HelpToolTip.SetToolTip(Me.ReactionsResetOrderButton, "Next Element ")
        Me.ReactionsResetOrderButton.UseVisualStyleBackColor = True
        '
        'SupportReactionsGrid
        '
        Me.SupportReactionsGrid.AllowUserToAddRows = False
        Me.SupportReactionsGrid.AllowUserToDeleteRows = False
        Me.SupportReactionsGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SupportReactionsGrid.ColumnHeadersHeight = 35
        Me.SupportReactionsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ReactionXColumn, Me.ReactionYColumn, Me.ReactionResultantColumn})
        Me.SupportReactionsGrid.ContextMenuStrip = Me.GridMenu
        Me.SupportReactionsGrid.Location = New System.Drawing.Point(0, 0)
        Me.SupportReactionsGrid.Name = "DGDisps"
        Me.SupportReactionsGrid.ReadOnly = True
        Me.SupportReactionsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.SupportReactionsGrid.Size = New System.Drawing.Size(608, 456)
        Me.SupportReactionsGrid.TabIndex = 3
        '
        'ReactionsSpringColorLabel
        '
        Me.ReactionsSpringColorLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReactionsSpringColorLabel.BackColor = System.Drawing.Color.White
        Me.ReactionsSpringColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReactionsSpringColorLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ReactionsSpringColorLabel.Location = New System.Drawing.Point(632, 161)
        Me.ReactionsSpringColorLabel.Name = "LblPrevreciprocal"
        Me.ReactionsSpringColorLabel.Size = New System.Drawing.Size(73, 22)
        Me.ReactionsSpringColorLabel.TabIndex = 64
        Me.ReactionsSpringColorLabel.Text = "Unavailable"
        Me.ReactionsSpringColorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.ReactionsSpringColorLabel, "Previous")
        '
        'ReactionsConstrainedColorLabel
        '
        Me.ReactionsConstrainedColorLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReactionsConstrainedColorLabel.BackColor = System.Drawing.Color.White
        Me.ReactionsConstrainedColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReactionsConstrainedColorLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ReactionsConstrainedColorLabel.Location = New System.Drawing.Point(632, 138)
        Me.ReactionsConstrainedColorLabel.Name = "LblAxialLength"
        Me.ReactionsConstrainedColorLabel.Size = New System.Drawing.Size(73, 22)
        Me.ReactionsConstrainedColorLabel.TabIndex = 63
        Me.ReactionsConstrainedColorLabel.Text = "Unavailable"
        Me.ReactionsConstrainedColorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.ReactionsConstrainedColorLabel, "Truss Length")
        '
        'TabPageElementChecks
        '
        Me.TabPageElementChecks.Controls.Add(Me.ElementChecksCloseButton)
        Me.TabPageElementChecks.Controls.Add(Me.ElementChecksTotalLabel)
        Me.TabPageElementChecks.Controls.Add(Me.ElementChecksCaptionLabel)
        Me.TabPageElementChecks.Controls.Add(Me.ElementChecksHeaderLabel)
        Me.TabPageElementChecks.Controls.Add(Me.ElementChecksMaxPicture)
        Me.TabPageElementChecks.Controls.Add(Me.ElementChecksPicture)
        Me.TabPageElementChecks.Controls.Add(Me.ElementChecksRegenerateButton)
        Me.TabPageElementChecks.Controls.Add(Me.ElementChecksResetOrderButton)
        Me.TabPageElementChecks.Controls.Add(Me.ElementChecksGrid)
        Me.TabPageElementChecks.Location = New System.Drawing.Point(4, 22)
        Me.TabPageElementChecks.Name = "Tpreacts"
        Me.TabPageElementChecks.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageElementChecks.Size = New System.Drawing.Size(729, 452)
        Me.TabPageElementChecks.TabIndex = 5
        Me.TabPageElementChecks.Text = "Restraints"
        Me.TabPageElementChecks.UseVisualStyleBackColor = True
        '
        'ElementChecksCloseButton
        '
        Me.ElementChecksCloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementChecksCloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ElementChecksCloseButton.CausesValidation = False
        Me.ElementChecksCloseButton.Location = New System.Drawing.Point(617, 416)
        Me.ElementChecksCloseButton.Name = "Btnreactclose"
        Me.ElementChecksCloseButton.Size = New System.Drawing.Size(83, 27)
        Me.ElementChecksCloseButton.TabIndex = 11
        Me.ElementChecksCloseButton.Text = "Close"
        Me.HelpToolTip.SetToolTip(Me.ElementChecksCloseButton, "Close Window")
        Me.ElementChecksCloseButton.UseVisualStyleBackColor = True
        '
        'ElementChecksTotalLabel
        '
        Me.ElementChecksTotalLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementChecksTotalLabel.AutoSize = True
        Me.ElementChecksTotalLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ElementChecksTotalLabel.Location = New System.Drawing.Point(619, 102)
        Me.ElementChecksTotalLabel.Name = "lblreactconsttotal"
        Me.ElementChecksTotalLabel.Size = New System.Drawing.Size(87, 13)
        Me.ElementChecksTotalLabel.TabIndex = 126
        Me.ElementChecksTotalLabel.Text = "Total Elements"
        '
        'ElementChecksCaptionLabel
        '
        Me.ElementChecksCaptionLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementChecksCaptionLabel.AutoSize = True
        Me.ElementChecksCaptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ElementChecksCaptionLabel.Location = New System.Drawing.Point(629, 31)
        Me.ElementChecksCaptionLabel.Name = "lblreacthsconstnumber"
        Me.ElementChecksCaptionLabel.Size = New System.Drawing.Size(64, 13)
        Me.ElementChecksCaptionLabel.TabIndex = 127
        Me.ElementChecksCaptionLabel.Text = "Element N°"
        '
        'ElementChecksHeaderLabel
        '
        Me.ElementChecksHeaderLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementChecksHeaderLabel.AutoSize = True
        Me.ElementChecksHeaderLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ElementChecksHeaderLabel.Location = New System.Drawing.Point(611, 7)
        Me.ElementChecksHeaderLabel.Name = "lblconstraintsreact"
        Me.ElementChecksHeaderLabel.Size = New System.Drawing.Size(94, 13)
        Me.ElementChecksHeaderLabel.TabIndex = 125
        Me.ElementChecksHeaderLabel.Text = "Total Elements"
        '
        'ElementChecksMaxPicture
        '
        Me.ElementChecksMaxPicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementChecksMaxPicture.Image = CType(resources.GetObject("Imgmaxreacts.Image"), System.Drawing.Image)
        Me.ElementChecksMaxPicture.Location = New System.Drawing.Point(630, 118)
        Me.ElementChecksMaxPicture.Name = "Imgmaxreacts"
        Me.ElementChecksMaxPicture.Size = New System.Drawing.Size(60, 40)
        Me.ElementChecksMaxPicture.TabIndex = 124
        Me.ElementChecksMaxPicture.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.ElementChecksMaxPicture, "Increment All")
        '
        'ElementChecksPicture
        '
        Me.ElementChecksPicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementChecksPicture.Image = CType(resources.GetObject("Imgreactcons.Image"), System.Drawing.Image)
        Me.ElementChecksPicture.Location = New System.Drawing.Point(630, 47)
        Me.ElementChecksPicture.Name = "Imgreactcons"
        Me.ElementChecksPicture.Size = New System.Drawing.Size(60, 40)
        Me.ElementChecksPicture.TabIndex = 123
        Me.ElementChecksPicture.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.ElementChecksPicture, "Increment All")
        '
        'ElementChecksRegenerateButton
        '
        Me.ElementChecksRegenerateButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementChecksRegenerateButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ElementChecksRegenerateButton.Image = CType(resources.GetObject("btnsavereact.Image"), System.Drawing.Image)
        Me.ElementChecksRegenerateButton.Location = New System.Drawing.Point(624, 237)
        Me.ElementChecksRegenerateButton.Name = "btnsavereact"
        Me.ElementChecksRegenerateButton.Size = New System.Drawing.Size(22, 22)
        Me.ElementChecksRegenerateButton.TabIndex = 10
        Me.HelpToolTip.SetToolTip(Me.ElementChecksRegenerateButton, "ReGenerate")
        Me.ElementChecksRegenerateButton.UseVisualStyleBackColor = True
        '
        'ElementChecksResetOrderButton
        '
        Me.ElementChecksResetOrderButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementChecksResetOrderButton.Location = New System.Drawing.Point(624, 208)
        Me.ElementChecksResetOrderButton.Name = "btlnextreact"
        Me.ElementChecksResetOrderButton.Size = New System.Drawing.Size(71, 23)
        Me.ElementChecksResetOrderButton.TabIndex = 9
        Me.ElementChecksResetOrderButton.Text = "Next"
        Me.HelpToolTip.SetToolTip(Me.ElementChecksResetOrderButton, "Next Element ")
        Me.ElementChecksResetOrderButton.UseVisualStyleBackColor = True
        '
        'ElementChecksGrid
        '
        Me.ElementChecksGrid.AllowUserToAddRows = False
        Me.ElementChecksGrid.AllowUserToDeleteRows = False
        Me.ElementChecksGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementChecksGrid.ColumnHeadersHeight = 35
        Me.ElementChecksGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ChecksForceColumn, Me.ChecksBucklingLoadColumn, Me.ChecksBucklingRatioColumn, Me.ChecksStressColumn, Me.ChecksYieldLimitColumn, Me.ChecksYieldRatioColumn})
        Me.ElementChecksGrid.ContextMenuStrip = Me.GridMenu
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 8.25!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ElementChecksGrid.DefaultCellStyle = DataGridViewCellStyle9
        Me.ElementChecksGrid.Location = New System.Drawing.Point(0, 0)
        Me.ElementChecksGrid.Name = "dgreacts"
        Me.ElementChecksGrid.ReadOnly = True
        Me.ElementChecksGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.ElementChecksGrid.Size = New System.Drawing.Size(608, 463)
        Me.ElementChecksGrid.TabIndex = 104
        '
        'ChecksForceColumn
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.NullValue = Nothing
        Me.ChecksForceColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.ChecksForceColumn.Frozen = True
        Me.ChecksForceColumn.HeaderText = "Element Id"
        Me.ChecksForceColumn.Name = "lblreactsymbol"
        Me.ChecksForceColumn.ReadOnly = True
        Me.ChecksForceColumn.ToolTipText = "U-ID Element"
        Me.ChecksForceColumn.Width = 85
        '
        'ChecksBucklingLoadColumn
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ChecksBucklingLoadColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.ChecksBucklingLoadColumn.Frozen = True
        Me.ChecksBucklingLoadColumn.HeaderText = "Element Attached Phase"
        Me.ChecksBucklingLoadColumn.Name = "lblreactmodule"
        Me.ChecksBucklingLoadColumn.ReadOnly = True
        Me.ChecksBucklingLoadColumn.ToolTipText = "Bar Attached to this Target"
        Me.ChecksBucklingLoadColumn.Width = 85
        '
        'ChecksBucklingRatioColumn
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ChecksBucklingRatioColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.ChecksBucklingRatioColumn.Frozen = True
        Me.ChecksBucklingRatioColumn.HeaderText = "Element ID"
        Me.ChecksBucklingRatioColumn.Name = "lblreactphasename"
        Me.ChecksBucklingRatioColumn.ReadOnly = True
        Me.ChecksBucklingRatioColumn.ToolTipText = "Calculated Relative Stress"
        Me.ChecksBucklingRatioColumn.Width = 85
        '
        'ChecksStressColumn
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ChecksStressColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.ChecksStressColumn.Frozen = True
        Me.ChecksStressColumn.HeaderText = "Phase Name"
        Me.ChecksStressColumn.Name = "lblreactkind"
        Me.ChecksStressColumn.ReadOnly = True
        Me.ChecksStressColumn.ToolTipText = "Material Used"
        Me.ChecksStressColumn.Width = 85
        '
        'ChecksYieldLimitColumn
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ChecksYieldLimitColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.ChecksYieldLimitColumn.Frozen = True
        Me.ChecksYieldLimitColumn.HeaderText = "Axis"
        Me.ChecksYieldLimitColumn.Name = "lblreactaxistype"
        Me.ChecksYieldLimitColumn.ReadOnly = True
        Me.ChecksYieldLimitColumn.ToolTipText = "Axis"
        Me.ChecksYieldLimitColumn.Width = 85
        '
        'ChecksYieldRatioColumn
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ChecksYieldRatioColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.ChecksYieldRatioColumn.Frozen = True
        Me.ChecksYieldRatioColumn.HeaderText = "Force Constant"
        Me.ChecksYieldRatioColumn.Name = "lblreactforceconstant"
        Me.ChecksYieldRatioColumn.ReadOnly = True
        Me.ChecksYieldRatioColumn.ToolTipText = "Target Force"
        Me.ChecksYieldRatioColumn.Width = 85
        '
        'TabPageReport
        '
        Me.TabPageReport.Controls.Add(Me.StrainColorPlotCheck)
        Me.TabPageReport.Controls.Add(Me.SectionLabel3)
        Me.TabPageReport.Controls.Add(Me.StressColorPlotCheck)
        Me.TabPageReport.Controls.Add(Me.SectionLabel2)
        Me.TabPageReport.Controls.Add(Me.SectionLabel1)
        Me.TabPageReport.Controls.Add(Me.ForceColorPlotCheck)
        Me.TabPageReport.Controls.Add(Me.ShowTabsLabel)
        Me.TabPageReport.Controls.Add(Me.OptionsCloseButton)
        Me.TabPageReport.Controls.Add(Me.ElementChecksTableCheck)
        Me.TabPageReport.Controls.Add(Me.ApplyButton)
        Me.TabPageReport.Controls.Add(Me.ExtremeLabel)
        Me.TabPageReport.Controls.Add(Me.PictSizeTextBox)
        Me.TabPageReport.Controls.Add(Me.ReactionsPictureCheck)
        Me.TabPageReport.Controls.Add(Me.DeformedPictureCheck)
        Me.TabPageReport.Controls.Add(Me.StrainDiagramCheck)
        Me.TabPageReport.Controls.Add(Me.StressDiagramCheck)
        Me.TabPageReport.Controls.Add(Me.ForceDiagramCheck)
        Me.TabPageReport.Controls.Add(Me.ModelPictureCheck)
        Me.TabPageReport.Controls.Add(Me.ClearButton)
        Me.TabPageReport.Controls.Add(Me.ReactionsTableCheck)
        Me.TabPageReport.Controls.Add(Me.ElementResultsTableCheck)
        Me.TabPageReport.Controls.Add(Me.DisplacementsTableCheck)
        Me.TabPageReport.Controls.Add(Me.NoColorsRadio)
        Me.TabPageReport.Controls.Add(Me.UseColorsRadio)
        Me.TabPageReport.Controls.Add(Me.ResetButton)
        Me.TabPageReport.Controls.Add(Me.ReportTextBox)
        Me.TabPageReport.Location = New System.Drawing.Point(4, 22)
        Me.TabPageReport.Name = "Tpconsts"
        Me.TabPageReport.Size = New System.Drawing.Size(729, 452)
        Me.TabPageReport.TabIndex = 3
        Me.TabPageReport.Text = "Force Constants"
        Me.TabPageReport.UseVisualStyleBackColor = True
        '
        'StrainColorPlotCheck
        '
        Me.StrainColorPlotCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StrainColorPlotCheck.AutoSize = True
        Me.StrainColorPlotCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.StrainColorPlotCheck.Location = New System.Drawing.Point(648, 259)
        Me.StrainColorPlotCheck.Name = "CheckOptionThirteen"
        Me.StrainColorPlotCheck.Size = New System.Drawing.Size(77, 17)
        Me.StrainColorPlotCheck.TabIndex = 24
        Me.StrainColorPlotCheck.Text = "Values"
        Me.HelpToolTip.SetToolTip(Me.StrainColorPlotCheck, "Show Values")
        Me.StrainColorPlotCheck.UseVisualStyleBackColor = True
        '
        'SectionLabel3
        '
        Me.SectionLabel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SectionLabel3.AutoSize = True
        Me.SectionLabel3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionLabel3.Location = New System.Drawing.Point(576, 243)
        Me.SectionLabel3.Name = "SectionLabel3"
        Me.SectionLabel3.Size = New System.Drawing.Size(67, 13)
        Me.SectionLabel3.TabIndex = 135
        Me.SectionLabel3.Text = "Forces Diagram"
        '
        'StressColorPlotCheck
        '
        Me.StressColorPlotCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StressColorPlotCheck.AutoSize = True
        Me.StressColorPlotCheck.Checked = True
        Me.StressColorPlotCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StressColorPlotCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.StressColorPlotCheck.Location = New System.Drawing.Point(648, 220)
        Me.StressColorPlotCheck.Name = "CheckOptionEleven"
        Me.StressColorPlotCheck.Size = New System.Drawing.Size(77, 17)
        Me.StressColorPlotCheck.TabIndex = 22
        Me.StressColorPlotCheck.Text = "Values"
        Me.HelpToolTip.SetToolTip(Me.StressColorPlotCheck, "Show Values")
        Me.StressColorPlotCheck.UseVisualStyleBackColor = True
        '
        'SectionLabel2
        '
        Me.SectionLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SectionLabel2.AutoSize = True
        Me.SectionLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionLabel2.Location = New System.Drawing.Point(575, 204)
        Me.SectionLabel2.Name = "SectionLabel2"
        Me.SectionLabel2.Size = New System.Drawing.Size(67, 13)
        Me.SectionLabel2.TabIndex = 133
        Me.SectionLabel2.Text = "Displacements Diagram"
        '
        'SectionLabel1
        '
        Me.SectionLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SectionLabel1.AutoSize = True
        Me.SectionLabel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionLabel1.Location = New System.Drawing.Point(575, 165)
        Me.SectionLabel1.Name = "SectionLabel1"
        Me.SectionLabel1.Size = New System.Drawing.Size(65, 13)
        Me.SectionLabel1.TabIndex = 132
        Me.SectionLabel1.Text = "Loads Diagram"
        '
        'ForceColorPlotCheck
        '
        Me.ForceColorPlotCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ForceColorPlotCheck.AutoSize = True
        Me.ForceColorPlotCheck.Checked = True
        Me.ForceColorPlotCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ForceColorPlotCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ForceColorPlotCheck.Location = New System.Drawing.Point(648, 181)
        Me.ForceColorPlotCheck.Name = "CheckOptionTwelve"
        Me.ForceColorPlotCheck.Size = New System.Drawing.Size(77, 17)
        Me.ForceColorPlotCheck.TabIndex = 20
        Me.ForceColorPlotCheck.Text = "Values"
        Me.HelpToolTip.SetToolTip(Me.ForceColorPlotCheck, "Show Values")
        Me.ForceColorPlotCheck.UseVisualStyleBackColor = True
        '
        'ShowTabsLabel
        '
        Me.ShowTabsLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShowTabsLabel.AutoSize = True
        Me.ShowTabsLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ShowTabsLabel.Location = New System.Drawing.Point(578, 46)
        Me.ShowTabsLabel.Name = "ShowTabsLabel"
        Me.ShowTabsLabel.Size = New System.Drawing.Size(121, 13)
        Me.ShowTabsLabel.TabIndex = 130
        Me.ShowTabsLabel.Text = "Show Tabs"
        '
        'OptionsCloseButton
        '
        Me.OptionsCloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OptionsCloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OptionsCloseButton.CausesValidation = False
        Me.OptionsCloseButton.Location = New System.Drawing.Point(635, 416)
        Me.OptionsCloseButton.Name = "OptionsCloseButton"
        Me.OptionsCloseButton.Size = New System.Drawing.Size(83, 27)
        Me.OptionsCloseButton.TabIndex = 30
        Me.OptionsCloseButton.Text = "Close"
        Me.HelpToolTip.SetToolTip(Me.OptionsCloseButton, "Close Window")
        Me.OptionsCloseButton.UseVisualStyleBackColor = True
        '
        'ElementChecksTableCheck
        '
        Me.ElementChecksTableCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementChecksTableCheck.AutoSize = True
        Me.ElementChecksTableCheck.Checked = True
        Me.ElementChecksTableCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ElementChecksTableCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ElementChecksTableCheck.Location = New System.Drawing.Point(578, 114)
        Me.ElementChecksTableCheck.Name = "lblxconstshowtex"
        Me.ElementChecksTableCheck.Size = New System.Drawing.Size(106, 17)
        Me.ElementChecksTableCheck.TabIndex = 17
        Me.ElementChecksTableCheck.Text = "Restraints"
        Me.HelpToolTip.SetToolTip(Me.ElementChecksTableCheck, "Show Tag Quantity")
        Me.ElementChecksTableCheck.UseVisualStyleBackColor = True
        '
        'ApplyButton
        '
        Me.ApplyButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ApplyButton.Location = New System.Drawing.Point(603, 364)
        Me.ApplyButton.Name = "Lblmaxvconstshowtext"
        Me.ApplyButton.Size = New System.Drawing.Size(91, 30)
        Me.ApplyButton.TabIndex = 28
        Me.ApplyButton.Text = "Refresh"
        Me.HelpToolTip.SetToolTip(Me.ApplyButton, "Refresh")
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'ExtremeLabel
        '
        Me.ExtremeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExtremeLabel.AutoSize = True
        Me.ExtremeLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtremeLabel.Location = New System.Drawing.Point(571, 339)
        Me.ExtremeLabel.Name = "lbloconstshowtext"
        Me.ExtremeLabel.Size = New System.Drawing.Size(101, 13)
        Me.ExtremeLabel.TabIndex = 119
        Me.ExtremeLabel.Text = "Show Force Extreme"
        '
        'PictSizeTextBox
        '
        Me.PictSizeTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictSizeTextBox.Location = New System.Drawing.Point(678, 336)
        Me.PictSizeTextBox.Name = "lblconsttypeconstsshowtext"
        Me.PictSizeTextBox.Size = New System.Drawing.Size(40, 22)
        Me.PictSizeTextBox.TabIndex = 27
        Me.PictSizeTextBox.Text = "5"
        Me.HelpToolTip.SetToolTip(Me.PictSizeTextBox, "Input Extreme Values")
        '
        'ReactionsPictureCheck
        '
        Me.ReactionsPictureCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReactionsPictureCheck.AutoSize = True
        Me.ReactionsPictureCheck.Checked = True
        Me.ReactionsPictureCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ReactionsPictureCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ReactionsPictureCheck.Location = New System.Drawing.Point(578, 309)
        Me.ReactionsPictureCheck.Name = "lblconstindicatorsshowtext"
        Me.ReactionsPictureCheck.Size = New System.Drawing.Size(122, 17)
        Me.ReactionsPictureCheck.TabIndex = 26
        Me.ReactionsPictureCheck.Text = "Show indicators"
        Me.HelpToolTip.SetToolTip(Me.ReactionsPictureCheck, "Show Elements and Values")
        Me.ReactionsPictureCheck.UseVisualStyleBackColor = True
        '
        'DeformedPictureCheck
        '
        Me.DeformedPictureCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeformedPictureCheck.AutoSize = True
        Me.DeformedPictureCheck.Checked = True
        Me.DeformedPictureCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DeformedPictureCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DeformedPictureCheck.Location = New System.Drawing.Point(578, 288)
        Me.DeformedPictureCheck.Name = "lblxval"
        Me.DeformedPictureCheck.Size = New System.Drawing.Size(138, 17)
        Me.DeformedPictureCheck.TabIndex = 25
        Me.DeformedPictureCheck.Text = "Show Constants"
        Me.HelpToolTip.SetToolTip(Me.DeformedPictureCheck, "Show Constants")
        Me.DeformedPictureCheck.UseVisualStyleBackColor = True
        '
        'StrainDiagramCheck
        '
        Me.StrainDiagramCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StrainDiagramCheck.AutoSize = True
        Me.StrainDiagramCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.StrainDiagramCheck.Location = New System.Drawing.Point(578, 259)
        Me.StrainDiagramCheck.Name = "Lblyval"
        Me.StrainDiagramCheck.Size = New System.Drawing.Size(69, 17)
        Me.StrainDiagramCheck.TabIndex = 23
        Me.StrainDiagramCheck.Text = "Node N°"
        Me.HelpToolTip.SetToolTip(Me.StrainDiagramCheck, "Nodes Numbers")
        Me.StrainDiagramCheck.UseVisualStyleBackColor = True
        '
        'StressDiagramCheck
        '
        Me.StressDiagramCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StressDiagramCheck.AutoSize = True
        Me.StressDiagramCheck.Checked = True
        Me.StressDiagramCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StressDiagramCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.StressDiagramCheck.Location = New System.Drawing.Point(578, 220)
        Me.StressDiagramCheck.Name = "btnokconst"
        Me.StressDiagramCheck.Size = New System.Drawing.Size(69, 17)
        Me.StressDiagramCheck.TabIndex = 21
        Me.StressDiagramCheck.Text = "Node N°"
        Me.HelpToolTip.SetToolTip(Me.StressDiagramCheck, "Show Node Numbers")
        Me.StressDiagramCheck.UseVisualStyleBackColor = True
        '
        'ForceDiagramCheck
        '
        Me.ForceDiagramCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ForceDiagramCheck.AutoSize = True
        Me.ForceDiagramCheck.Checked = True
        Me.ForceDiagramCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ForceDiagramCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ForceDiagramCheck.Location = New System.Drawing.Point(578, 181)
        Me.ForceDiagramCheck.Name = "CheckOptionEight"
        Me.ForceDiagramCheck.Size = New System.Drawing.Size(69, 17)
        Me.ForceDiagramCheck.TabIndex = 19
        Me.ForceDiagramCheck.Text = "Node N°"
        Me.HelpToolTip.SetToolTip(Me.ForceDiagramCheck, "Show Values")
        Me.ForceDiagramCheck.UseVisualStyleBackColor = True
        '
        'ModelPictureCheck
        '
        Me.ModelPictureCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ModelPictureCheck.AutoSize = True
        Me.ModelPictureCheck.Checked = True
        Me.ModelPictureCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ModelPictureCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ModelPictureCheck.Location = New System.Drawing.Point(578, 140)
        Me.ModelPictureCheck.Name = "CheckOptionFour"
        Me.ModelPictureCheck.Size = New System.Drawing.Size(106, 17)
        Me.ModelPictureCheck.TabIndex = 18
        Me.ModelPictureCheck.Text = "Summary"
        Me.HelpToolTip.SetToolTip(Me.ModelPictureCheck, "Show Summary")
        Me.ModelPictureCheck.UseVisualStyleBackColor = True
        '
        'ClearButton
        '
        Me.ClearButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClearButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ClearButton.Image = CType(resources.GetObject("ClearButton.Image"), System.Drawing.Image)
        Me.ClearButton.Location = New System.Drawing.Point(574, 421)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(22, 22)
        Me.ClearButton.TabIndex = 29
        Me.HelpToolTip.SetToolTip(Me.ClearButton, "ReGenerate")
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'ReactionsTableCheck
        '
        Me.ReactionsTableCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReactionsTableCheck.AutoSize = True
        Me.ReactionsTableCheck.Checked = True
        Me.ReactionsTableCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ReactionsTableCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ReactionsTableCheck.Location = New System.Drawing.Point(578, 82)
        Me.ReactionsTableCheck.Name = "CheckOptionOne"
        Me.ReactionsTableCheck.Size = New System.Drawing.Size(121, 17)
        Me.ReactionsTableCheck.TabIndex = 15
        Me.ReactionsTableCheck.Text = "Displacements"
        Me.HelpToolTip.SetToolTip(Me.ReactionsTableCheck, "Show Displacements Tab")
        Me.ReactionsTableCheck.UseVisualStyleBackColor = True
        '
        'ElementResultsTableCheck
        '
        Me.ElementResultsTableCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementResultsTableCheck.AutoSize = True
        Me.ElementResultsTableCheck.Checked = True
        Me.ElementResultsTableCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ElementResultsTableCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ElementResultsTableCheck.Location = New System.Drawing.Point(578, 98)
        Me.ElementResultsTableCheck.Name = "CheckOptionTwo"
        Me.ElementResultsTableCheck.Size = New System.Drawing.Size(107, 17)
        Me.ElementResultsTableCheck.TabIndex = 16
        Me.ElementResultsTableCheck.Text = "Bars Properties"
        Me.HelpToolTip.SetToolTip(Me.ElementResultsTableCheck, "Show Bars Properties Tab")
        Me.ElementResultsTableCheck.UseVisualStyleBackColor = True
        '
        'DisplacementsTableCheck
        '
        Me.DisplacementsTableCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DisplacementsTableCheck.AutoSize = True
        Me.DisplacementsTableCheck.Checked = True
        Me.DisplacementsTableCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DisplacementsTableCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DisplacementsTableCheck.Location = New System.Drawing.Point(578, 66)
        Me.DisplacementsTableCheck.Name = "CheckOptionThree"
        Me.DisplacementsTableCheck.Size = New System.Drawing.Size(131, 17)
        Me.DisplacementsTableCheck.TabIndex = 14
        Me.DisplacementsTableCheck.Text = "Loads"
        Me.HelpToolTip.SetToolTip(Me.DisplacementsTableCheck, "Show Loads Tab")
        Me.DisplacementsTableCheck.UseVisualStyleBackColor = True
        '
        'NoColorsRadio
        '
        Me.NoColorsRadio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NoColorsRadio.AutoSize = True
        Me.NoColorsRadio.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.NoColorsRadio.Location = New System.Drawing.Point(579, 23)
        Me.NoColorsRadio.Name = "rbtconst"
        Me.NoColorsRadio.Size = New System.Drawing.Size(109, 17)
        Me.NoColorsRadio.TabIndex = 13
        Me.NoColorsRadio.Text = "Constant Loads"
        Me.HelpToolTip.SetToolTip(Me.NoColorsRadio, "Constant Loads Calculated by User Input")
        Me.NoColorsRadio.UseVisualStyleBackColor = True
        '
        'UseColorsRadio
        '
        Me.UseColorsRadio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UseColorsRadio.AutoSize = True
        Me.UseColorsRadio.Checked = True
        Me.UseColorsRadio.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UseColorsRadio.Location = New System.Drawing.Point(579, 6)
        Me.UseColorsRadio.Name = "rbtheor"
        Me.UseColorsRadio.Size = New System.Drawing.Size(129, 17)
        Me.UseColorsRadio.TabIndex = 12
        Me.UseColorsRadio.TabStop = True
        Me.UseColorsRadio.Text = "Current Load"
        Me.HelpToolTip.SetToolTip(Me.UseColorsRadio, "Theoretical Loads")
        Me.UseColorsRadio.UseVisualStyleBackColor = True
        '
        'ResetButton
        '
        Me.ResetButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResetButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ResetButton.Image = CType(resources.GetObject("ResetButton.Image"), System.Drawing.Image)
        Me.ResetButton.Location = New System.Drawing.Point(514, 404)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(30, 30)
        Me.ResetButton.TabIndex = 31
        Me.HelpToolTip.SetToolTip(Me.ResetButton, "Reset")
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'ReportTextBox
        '
        Me.ReportTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.ReportTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ReportTextBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ReportTextBox.Location = New System.Drawing.Point(0, 0)
        Me.ReportTextBox.Name = "rtbloadinfo"
        Me.ReportTextBox.Size = New System.Drawing.Size(565, 456)
        Me.ReportTextBox.TabIndex = 47
        Me.ReportTextBox.Text = ""
        Me.ReportTextBox.WordWrap = False
        '
        'IconList
        '
        Me.IconList.ImageStream = CType(resources.GetObject("imggallery.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        Me.IconList.Images.SetKeyName(0, "bar.ico")
        Me.IconList.Images.SetKeyName(1, "truss.ico")
        Me.IconList.Images.SetKeyName(2, "nodedsp.ico")
        Me.IconList.Images.SetKeyName(3, "nodefcliq.ico")
        Me.IconList.Images.SetKeyName(4, "reactionf.ico")
        Me.IconList.Images.SetKeyName(5, "results.ico")
        '
        'ResultsErrorProvider
        '
        Me.ResultsErrorProvider.ContainerControl = Me
        '
        'ResultsHelpProvider
        '
        Me.ResultsHelpProvider.HelpNamespace = "http://results-help.example/content/view/1232955/Tabbed-Results.html"
        '
        'ReactionXColumn
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ReactionXColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.ReactionXColumn.HeaderText = "Uy (mm)"
        Me.ReactionXColumn.Name = "ColumnY"
        Me.ReactionXColumn.ReadOnly = True
        Me.ReactionXColumn.ToolTipText = "Displacement Y Axis"
        Me.ReactionXColumn.Width = 135
        '
        'ReactionYColumn
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ReactionYColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.ReactionYColumn.HeaderText = "Ux (mm)"
        Me.ReactionYColumn.Name = "ColumnX"
        Me.ReactionYColumn.ReadOnly = True
        Me.ReactionYColumn.ToolTipText = "Displacement X Axis"
        Me.ReactionYColumn.Width = 135
        '
        'ReactionResultantColumn
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ReactionResultantColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.ReactionResultantColumn.HeaderText = "Axial Force P, N"
        Me.ReactionResultantColumn.Name = "ColumnFY"
        Me.ReactionResultantColumn.ReadOnly = True
        Me.ReactionResultantColumn.ToolTipText = "Axial Force along X Axis"
        Me.ReactionResultantColumn.Width = 135
        '
        'FrmResults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.DisplacementsCloseButton
        Me.ClientSize = New System.Drawing.Size(734, 477)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.ResultsTabControl)
        Me.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.ResultsHelpProvider.SetHelpKeyword(Me, "Tabbed_Results.html")
        Me.ResultsHelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(700, 500)
        Me.Name = "Frmresults"
        Me.ResultsHelpProvider.SetShowHelp(Me, True)
        Me.Text = "Results"
        Me.TabPageElementResults.ResumeLayout(False)
        Me.TabPageElementResults.PerformLayout()
        CType(Me.ElementResultsBarPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ElementResultsTrussPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ElementResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridMenu.ResumeLayout(False)
        Me.TabPageDisplacements.ResumeLayout(False)
        Me.TabPageDisplacements.PerformLayout()
        CType(Me.DiagramBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DisplacementsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResultsTabControl.ResumeLayout(False)
        Me.TabPageReactions.ResumeLayout(False)
        Me.TabPageReactions.PerformLayout()
        CType(Me.ReactionsPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SupportReactionsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageElementChecks.ResumeLayout(False)
        Me.TabPageElementChecks.PerformLayout()
        CType(Me.ElementChecksMaxPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ElementChecksPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ElementChecksGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageReport.ResumeLayout(False)
        Me.TabPageReport.PerformLayout()
        CType(Me.ResultsErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ElementResultsCloseButton As Button
    Friend WithEvents ElementResultsTotalLabel As Label
    Friend WithEvents ElementResultsCaptionLabel As Label
    Friend WithEvents ElementResultsHeaderLabel As Label
    Friend WithEvents ElementResultsBarPicture As PictureBox
    Friend WithEvents ElementResultsTrussPicture As PictureBox
    Friend WithEvents ElementResultsResetOrderButton As Button
    Friend WithEvents ElementForceColumn As DataGridViewTextBoxColumn
    Friend WithEvents ElementStressColumn As DataGridViewTextBoxColumn
    Friend WithEvents ElementStrainColumn As DataGridViewTextBoxColumn
    Friend WithEvents ElementElongationColumn As DataGridViewTextBoxColumn
    Friend WithEvents ElementEnergyColumn As DataGridViewTextBoxColumn
    Friend WithEvents DisplacementsHeaderLabel As Label
    Friend WithEvents DisplacementXColumn As DataGridViewTextBoxColumn
    Friend WithEvents DisplacementYColumn As DataGridViewTextBoxColumn
    Friend WithEvents DisplacementResultantColumn As DataGridViewTextBoxColumn
    Friend WithEvents ReactionsCloseButton As Button
    Friend WithEvents ReactionsHeaderLabel As Label
    Friend WithEvents ReactionsPicture As PictureBox
    Friend WithEvents TabPageElementChecks As TabPage
    Friend WithEvents ElementChecksCloseButton As Button
    Friend WithEvents ElementChecksTotalLabel As Label
    Friend WithEvents ElementChecksCaptionLabel As Label
    Friend WithEvents ElementChecksHeaderLabel As Label
    Friend WithEvents ElementChecksMaxPicture As PictureBox
    Friend WithEvents ElementChecksPicture As PictureBox
    Friend WithEvents ElementChecksRegenerateButton As Button
    Friend WithEvents ElementChecksResetOrderButton As Button
    Friend WithEvents ElementChecksGrid As DataGridView
    Friend WithEvents ChecksForceColumn As DataGridViewTextBoxColumn
    Friend WithEvents ChecksBucklingLoadColumn As DataGridViewTextBoxColumn
    Friend WithEvents ChecksBucklingRatioColumn As DataGridViewTextBoxColumn
    Friend WithEvents ChecksStressColumn As DataGridViewTextBoxColumn
    Friend WithEvents ChecksYieldLimitColumn As DataGridViewTextBoxColumn
    Friend WithEvents ChecksYieldRatioColumn As DataGridViewTextBoxColumn
    Friend WithEvents StrainColorPlotCheck As CheckBox
    Friend WithEvents SectionLabel3 As Label
    Friend WithEvents StressColorPlotCheck As CheckBox
    Friend WithEvents SectionLabel2 As Label
    Friend WithEvents SectionLabel1 As Label
    Friend WithEvents ForceColorPlotCheck As CheckBox
    Friend WithEvents ShowTabsLabel As Label
    Friend WithEvents OptionsCloseButton As Button
    Friend WithEvents ElementChecksTableCheck As CheckBox
    Friend WithEvents ApplyButton As Button
    Friend WithEvents ExtremeLabel As Label
    Friend WithEvents PictSizeTextBox As TextBox
    Friend WithEvents ReactionsPictureCheck As CheckBox
    Friend WithEvents ResultsErrorProvider As ErrorProvider
    Friend WithEvents ResultsHelpProvider As HelpProvider
    Friend WithEvents ReactionXColumn As DataGridViewTextBoxColumn
    Friend WithEvents ReactionYColumn As DataGridViewTextBoxColumn
    Friend WithEvents ReactionResultantColumn As DataGridViewTextBoxColumn

End Class
