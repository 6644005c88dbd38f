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
        Me.TabPageSummary = New System.Windows.Forms.TabPage()
        Me.SummaryCloseButton = New System.Windows.Forms.Button()
        Me.SummaryTotalLabel = New System.Windows.Forms.Label()
        Me.SummaryCaptionLabel = New System.Windows.Forms.Label()
        Me.SummaryHeaderLabel = New System.Windows.Forms.Label()
        Me.SummaryElementPicture = New System.Windows.Forms.PictureBox()
        Me.SummaryTrussPicture = New System.Windows.Forms.PictureBox()
        Me.SummaryNextButton = New System.Windows.Forms.Button()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.SummaryGrid = New System.Windows.Forms.DataGridView()
        Me.ElementIdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PhaseNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.YoungModulusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AreaColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InertiaColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ExportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPageLoads = New System.Windows.Forms.TabPage()
        Me.LoadsHeaderLabel = New System.Windows.Forms.Label()
        Me.PlotButton = New System.Windows.Forms.Button()
        Me.PrintButton2 = New System.Windows.Forms.Button()
        Me.DiagramBox = New System.Windows.Forms.PictureBox()
        Me.ResultLabel1 = New System.Windows.Forms.Label()
        Me.ResultLabel2 = New System.Windows.Forms.Label()
        Me.ResultLabel3 = New System.Windows.Forms.Label()
        Me.ResultLabel4 = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.LoadsGrid = New System.Windows.Forms.DataGridView()
        Me.LoadXColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadYColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadNodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ResultsTabControl = New System.Windows.Forms.TabControl()
        Me.TabPageForces = New System.Windows.Forms.TabPage()
        Me.ForcesCloseButton = New System.Windows.Forms.Button()
        Me.ForcesHeaderLabel = New System.Windows.Forms.Label()
        Me.ForcesPicture = New System.Windows.Forms.PictureBox()
        Me.ZoomButton = New System.Windows.Forms.Button()
        Me.ResultLabel5 = New System.Windows.Forms.Label()
        Me.ResultLabel6 = New System.Windows.Forms.Label()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.ForcesGrid = New System.Windows.Forms.DataGridView()
        Me.ResultLabel7 = New System.Windows.Forms.Label()
        Me.ResultLabel8 = New System.Windows.Forms.Label()
        Me.TabPageRestraints = New System.Windows.Forms.TabPage()
        Me.RestraintsCloseButton = New System.Windows.Forms.Button()
        Me.RestraintsTotalLabel = New System.Windows.Forms.Label()
        Me.RestraintsCaptionLabel = New System.Windows.Forms.Label()
        Me.RestraintsHeaderLabel = New System.Windows.Forms.Label()
        Me.RestraintsMaxPicture = New System.Windows.Forms.PictureBox()
        Me.RestraintsPicture = New System.Windows.Forms.PictureBox()
        Me.RestraintsFirstButton = New System.Windows.Forms.Button()
        Me.RestraintsNextButton = New System.Windows.Forms.Button()
        Me.RestraintsGrid = New System.Windows.Forms.DataGridView()
        Me.RestraintElementColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RestraintAttachedColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RestraintIdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RestraintPhaseColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RestraintAxisColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RestraintForceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageDisplacements = New System.Windows.Forms.TabPage()
        Me.CheckOptionThirteen = New System.Windows.Forms.CheckBox()
        Me.SectionLabel3 = New System.Windows.Forms.Label()
        Me.CheckOptionEleven = New System.Windows.Forms.CheckBox()
        Me.SectionLabel2 = New System.Windows.Forms.Label()
        Me.SectionLabel1 = New System.Windows.Forms.Label()
        Me.CheckOptionTwelve = New System.Windows.Forms.CheckBox()
        Me.ShowTabsLabel = New System.Windows.Forms.Label()
        Me.OptionsCloseButton = New System.Windows.Forms.Button()
        Me.CheckOptionTen = New System.Windows.Forms.CheckBox()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.ExtremeLabel = New System.Windows.Forms.Label()
        Me.ExtremeTextBox = New System.Windows.Forms.TextBox()
        Me.CheckOptionNine = New System.Windows.Forms.CheckBox()
        Me.CheckOptionFive = New System.Windows.Forms.CheckBox()
        Me.CheckOptionSix = New System.Windows.Forms.CheckBox()
        Me.CheckOptionSeven = New System.Windows.Forms.CheckBox()
        Me.CheckOptionEight = New System.Windows.Forms.CheckBox()
        Me.CheckOptionFour = New System.Windows.Forms.CheckBox()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.CheckOptionOne = New System.Windows.Forms.CheckBox()
        Me.CheckOptionTwo = New System.Windows.Forms.CheckBox()
        Me.CheckOptionThree = New System.Windows.Forms.CheckBox()
        Me.RadioOptionOne = New System.Windows.Forms.RadioButton()
        Me.RadioOptionTwo = New System.Windows.Forms.RadioButton()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.NotesBox = New System.Windows.Forms.RichTextBox()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.IconList = New System.Windows.Forms.ImageList(Me._components)
        Me.ResultsErrorProvider = New System.Windows.Forms.ErrorProvider(Me._components)
        Me.ResultsHelpProvider = New System.Windows.Forms.HelpProvider()
        Me.DisplacementYColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DisplacementXColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AxialForceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageSummary.SuspendLayout()
        CType(Me.SummaryElementPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SummaryTrussPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SummaryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridMenu.SuspendLayout()
        Me.TabPageLoads.SuspendLayout()
        CType(Me.DiagramBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoadsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ResultsTabControl.SuspendLayout()
        Me.TabPageForces.SuspendLayout()
        CType(Me.ForcesPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ForcesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageRestraints.SuspendLayout()
        CType(Me.RestraintsMaxPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RestraintsPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RestraintsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageDisplacements.SuspendLayout()
        CType(Me.ResultsErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabPageSummary
        '
        Me.TabPageSummary.Controls.Add(Me.SummaryCloseButton)
        Me.TabPageSummary.Controls.Add(Me.SummaryTotalLabel)
        Me.TabPageSummary.Controls.Add(Me.SummaryCaptionLabel)
        Me.TabPageSummary.Controls.Add(Me.SummaryHeaderLabel)
        Me.TabPageSummary.Controls.Add(Me.SummaryElementPicture)
        Me.TabPageSummary.Controls.Add(Me.SummaryTrussPicture)
        Me.TabPageSummary.Controls.Add(Me.SummaryNextButton)
        Me.TabPageSummary.Controls.Add(Me.RefreshButton)
        Me.TabPageSummary.Controls.Add(Me.SummaryGrid)
        Me.TabPageSummary.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSummary.Name = "Tpprops"
        Me.TabPageSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSummary.Size = New System.Drawing.Size(729, 452)
        Me.TabPageSummary.TabIndex = 1
        Me.TabPageSummary.Text = "Bars Properties"
        Me.TabPageSummary.UseVisualStyleBackColor = True
        '
        'SummaryCloseButton
        '
        Me.SummaryCloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SummaryCloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SummaryCloseButton.CausesValidation = False
        Me.SummaryCloseButton.Location = New System.Drawing.Point(627, 416)
        Me.SummaryCloseButton.Name = "btclose5"
        Me.SummaryCloseButton.Size = New System.Drawing.Size(83, 27)
        Me.SummaryCloseButton.TabIndex = 8
        Me.SummaryCloseButton.Text = "Close"
        Me.HelpToolTip.SetToolTip(Me.SummaryCloseButton, "Close Window")
        Me.SummaryCloseButton.UseVisualStyleBackColor = True
        '
        'SummaryTotalLabel
        '
        Me.SummaryTotalLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SummaryTotalLabel.AutoSize = True
        Me.SummaryTotalLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.SummaryTotalLabel.Location = New System.Drawing.Point(619, 102)
        Me.SummaryTotalLabel.Name = "lblelementpropstotal"
        Me.SummaryTotalLabel.Size = New System.Drawing.Size(87, 13)
        Me.SummaryTotalLabel.TabIndex = 121
        Me.SummaryTotalLabel.Text = "Total Elements"
        '
        'SummaryCaptionLabel
        '
        Me.SummaryCaptionLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SummaryCaptionLabel.AutoSize = True
        Me.SummaryCaptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.SummaryCaptionLabel.Location = New System.Drawing.Point(629, 31)
        Me.SummaryCaptionLabel.Name = "lblelementPropscaption"
        Me.SummaryCaptionLabel.Size = New System.Drawing.Size(64, 13)
        Me.SummaryCaptionLabel.TabIndex = 121
        Me.SummaryCaptionLabel.Text = "Element N°"
        '
        'SummaryHeaderLabel
        '
        Me.SummaryHeaderLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SummaryHeaderLabel.AutoSize = True
        Me.SummaryHeaderLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.SummaryHeaderLabel.Location = New System.Drawing.Point(611, 7)
        Me.SummaryHeaderLabel.Name = "SummaryHeaderLabel"
        Me.SummaryHeaderLabel.Size = New System.Drawing.Size(94, 13)
        Me.SummaryHeaderLabel.TabIndex = 120
        Me.SummaryHeaderLabel.Text = "Total Elements"
        '
        'SummaryElementPicture
        '
        Me.SummaryElementPicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SummaryElementPicture.Image = CType(resources.GetObject("imgbarsel.Image"), System.Drawing.Image)
        Me.SummaryElementPicture.Location = New System.Drawing.Point(630, 118)
        Me.SummaryElementPicture.Name = "imgbarsel"
        Me.SummaryElementPicture.Size = New System.Drawing.Size(60, 40)
        Me.SummaryElementPicture.TabIndex = 119
        Me.SummaryElementPicture.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.SummaryElementPicture, "Increment All")
        '
        'SummaryTrussPicture
        '
        Me.SummaryTrussPicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SummaryTrussPicture.Image = CType(resources.GetObject("imgtruss.Image"), System.Drawing.Image)
        Me.SummaryTrussPicture.Location = New System.Drawing.Point(630, 47)
        Me.SummaryTrussPicture.Name = "imgtruss"
        Me.SummaryTrussPicture.Size = New System.Drawing.Size(60, 40)
        Me.SummaryTrussPicture.TabIndex = 118
        Me.SummaryTrussPicture.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.SummaryTrussPicture, "Increment All")
        '
        'SummaryNextButton
        '
        Me.SummaryNextButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SummaryNextButton.Location = New System.Drawing.Point(624, 208)
        Me.SummaryNextButton.Name = "btlbarlast"
        Me.SummaryNextButton.Size = New System.Drawing.Size(71, 23)
        Me.SummaryNextButton.TabIndex = 6
        Me.SummaryNextButton.Text = "Next"
        Me.HelpToolTip.SetToolTip(Me.SummaryNextButton, "Next Element ")
        Me.SummaryNextButton.UseVisualStyleBackColor = True
        '
        'RefreshButton
        '
        Me.RefreshButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RefreshButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RefreshButton.Image = CType(resources.GetObject("btlbarnext.Image"), System.Drawing.Image)
        Me.RefreshButton.Location = New System.Drawing.Point(624, 237)
        Me.RefreshButton.Name = "btlbarnext"
        Me.RefreshButton.Size = New System.Drawing.Size(22, 22)
        Me.RefreshButton.TabIndex = 7
        Me.HelpToolTip.SetToolTip(Me.RefreshButton, "ReGenerate")
        Me.RefreshButton.UseVisualStyleBackColor = True
        '
        'SummaryGrid
        '
        Me.SummaryGrid.AllowUserToAddRows = False
        Me.SummaryGrid.AllowUserToDeleteRows = False
        Me.SummaryGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SummaryGrid.ColumnHeadersHeight = 35
        Me.SummaryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ElementIdColumn, Me.PhaseNameColumn, Me.YoungModulusColumn, Me.AreaColumn, Me.InertiaColumn})
        Me.SummaryGrid.ContextMenuStrip = Me.GridMenu
        Me.SummaryGrid.Location = New System.Drawing.Point(0, 0)
        Me.SummaryGrid.Name = "dgbaropts"
        Me.SummaryGrid.ReadOnly = True
        Me.SummaryGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.SummaryGrid.Size = New System.Drawing.Size(608, 463)
        Me.SummaryGrid.TabIndex = 2
        '
        'ElementIdColumn
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "#,##0;(#,##0)"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.ElementIdColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.ElementIdColumn.HeaderText = "Element Id"
        Me.ElementIdColumn.Name = "lblelempid"
        Me.ElementIdColumn.ReadOnly = True
        Me.ElementIdColumn.ToolTipText = "U-ID Element"
        Me.ElementIdColumn.Width = 78
        '
        'PhaseNameColumn
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PhaseNameColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.PhaseNameColumn.HeaderText = "Phase Name"
        Me.PhaseNameColumn.Name = "lblelementphasename"
        Me.PhaseNameColumn.ReadOnly = True
        Me.PhaseNameColumn.ToolTipText = "Material Used"
        Me.PhaseNameColumn.Width = 78
        '
        'YoungModulusColumn
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.YoungModulusColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.YoungModulusColumn.HeaderText = "Ym (N°/m²)"
        Me.YoungModulusColumn.Name = "lblElementYmodui"
        Me.YoungModulusColumn.ReadOnly = True
        Me.YoungModulusColumn.ToolTipText = "Young Module Material"
        Me.YoungModulusColumn.Width = 78
        '
        'AreaColumn
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.AreaColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.AreaColumn.HeaderText = "Area A"
        Me.AreaColumn.Name = "lblarea"
        Me.AreaColumn.ReadOnly = True
        Me.AreaColumn.ToolTipText = "Bar Area A"
        Me.AreaColumn.Width = 78
        '
        'InertiaColumn
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.InertiaColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.InertiaColumn.HeaderText = "Moment I"
        Me.InertiaColumn.Name = "lblelementinertiamomement"
        Me.InertiaColumn.ReadOnly = True
        Me.InertiaColumn.ToolTipText = "Moment Inertia Whole Element"
        '
        'GridMenu
        '
        Me.GridMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportMenuItem})
        Me.GridMenu.Name = "cxoptions"
        Me.GridMenu.Size = New System.Drawing.Size(103, 26)
        '
        'ExportMenuItem
        '
        Me.ExportMenuItem.Name = "SelectAllToClipboardToolStripMenuItem"
        Me.ExportMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.ExportMenuItem.Text = "Copy all"
        '
        'TabPageLoads
        '
        Me.TabPageLoads.Controls.Add(Me.LoadsHeaderLabel)
        Me.TabPageLoads.Controls.Add(Me.PlotButton)
        Me.TabPageLoads.Controls.Add(Me.PrintButton2)
        Me.TabPageLoads.Controls.Add(Me.DiagramBox)
        Me.TabPageLoads.Controls.Add(Me.ResultLabel1)
        Me.TabPageLoads.Controls.Add(Me.ResultLabel2)
        Me.TabPageLoads.Controls.Add(Me.ResultLabel3)
        Me.TabPageLoads.Controls.Add(Me.ResultLabel4)
        Me.TabPageLoads.Controls.Add(Me.SaveButton)
        Me.TabPageLoads.Controls.Add(Me.LoadsGrid)
        Me.TabPageLoads.Location = New System.Drawing.Point(4, 22)
        Me.TabPageLoads.Name = "TabPageLoads"
        Me.TabPageLoads.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLoads.Size = New System.Drawing.Size(729, 452)
        Me.TabPageLoads.TabIndex = 0
        Me.TabPageLoads.Text = "Loads"
        Me.TabPageLoads.UseVisualStyleBackColor = True
        '
        'LoadsHeaderLabel
        '
        Me.LoadsHeaderLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LoadsHeaderLabel.AutoSize = True
        Me.LoadsHeaderLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LoadsHeaderLabel.Location = New System.Drawing.Point(618, 7)
        Me.LoadsHeaderLabel.Name = "LoadsHeaderLabel"
        Me.LoadsHeaderLabel.Size = New System.Drawing.Size(94, 13)
        Me.LoadsHeaderLabel.TabIndex = 103
        Me.LoadsHeaderLabel.Text = "Total Elements"
        '
        'PlotButton
        '
        Me.PlotButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PlotButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.PlotButton.Image = CType(resources.GetObject("Imgtrussdisp.Image"), System.Drawing.Image)
        Me.PlotButton.Location = New System.Drawing.Point(632, 237)
        Me.PlotButton.Name = "Imgtrussdisp"
        Me.PlotButton.Size = New System.Drawing.Size(22, 22)
        Me.PlotButton.TabIndex = 1
        Me.HelpToolTip.SetToolTip(Me.PlotButton, "ReGenerate")
        Me.PlotButton.UseVisualStyleBackColor = True
        '
        'PrintButton2
        '
        Me.PrintButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrintButton2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.PrintButton2.CausesValidation = False
        Me.PrintButton2.Location = New System.Drawing.Point(627, 416)
        Me.PrintButton2.Name = "PrintButton2"
        Me.PrintButton2.Size = New System.Drawing.Size(83, 27)
        Me.PrintButton2.TabIndex = 2
        Me.PrintButton2.Text = "Close"
        Me.HelpToolTip.SetToolTip(Me.PrintButton2, "Close Window")
        Me.PrintButton2.UseVisualStyleBackColor = True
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
        'ResultLabel3
        '
        Me.ResultLabel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultLabel3.BackColor = System.Drawing.Color.White
        Me.ResultLabel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ResultLabel3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ResultLabel3.Location = New System.Drawing.Point(632, 161)
        Me.ResultLabel3.Name = "ResultLabel3"
        Me.ResultLabel3.Size = New System.Drawing.Size(73, 22)
        Me.ResultLabel3.TabIndex = 59
        Me.ResultLabel3.Text = "Unavailable"
        Me.ResultLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.ResultLabel3, "Previous")
        '
        'ResultLabel4
        '
        Me.ResultLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultLabel4.BackColor = System.Drawing.Color.White
        Me.ResultLabel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ResultLabel4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ResultLabel4.Location = New System.Drawing.Point(632, 138)
        Me.ResultLabel4.Name = "ResultLabel4"
        Me.ResultLabel4.Size = New System.Drawing.Size(73, 22)
        Me.ResultLabel4.TabIndex = 58
        Me.ResultLabel4.Text = "Unavailable"
        Me.ResultLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.ResultLabel4, "Truss Length")
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(632, 208)
        Me.SaveButton.Name = "BtnDispSave"
        Me.SaveButton.Size = New System.Drawing.Size(71, 23)
        Me.SaveButton.TabIndex = 0
        Me.SaveButton.Text = "Next"
        Me.HelpToolTip.SetToolTip(Me.SaveButton, "Next Element ")
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'LoadsGrid
        '
        Me.LoadsGrid.AllowUserToAddRows = False
        Me.LoadsGrid.AllowUserToDeleteRows = False
        Me.LoadsGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LoadsGrid.ColumnHeadersHeight = 35
        Me.LoadsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LoadXColumn, Me.LoadYColumn, Me.LoadNodeColumn})
        Me.LoadsGrid.ContextMenuStrip = Me.GridMenu
        Me.LoadsGrid.Location = New System.Drawing.Point(0, 0)
        Me.LoadsGrid.Name = "LoadsGrid"
        Me.LoadsGrid.ReadOnly = True
        Me.LoadsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.LoadsGrid.Size = New System.Drawing.Size(608, 456)
        Me.LoadsGrid.TabIndex = 1
        '
        'LoadXColumn
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.LoadXColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.LoadXColumn.HeaderText = "Fx (N)"
        Me.LoadXColumn.Name = "LoadXColumn"
        Me.LoadXColumn.ReadOnly = True
        Me.LoadXColumn.ToolTipText = "Load along X Axis"
        Me.LoadXColumn.Width = 135
        '
        'LoadYColumn
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.LoadYColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.LoadYColumn.HeaderText = "Fy (N)"
        Me.LoadYColumn.Name = "LoadYColumn"
        Me.LoadYColumn.ReadOnly = True
        Me.LoadYColumn.ToolTipText = "Load along Y Axis"
        Me.LoadYColumn.Width = 135
        '
        'LoadNodeColumn
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.LoadNodeColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.LoadNodeColumn.HeaderText = "Node"
        Me.LoadNodeColumn.Name = "LoadNodeColumn"
        Me.LoadNodeColumn.ReadOnly = True
        Me.LoadNodeColumn.ToolTipText = "Node"
        Me.LoadNodeColumn.Width = 135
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
        Me.ResultsTabControl.Controls.Add(Me.TabPageLoads)
        Me.ResultsTabControl.Controls.Add(Me.TabPageForces)
        Me.ResultsTabControl.Controls.Add(Me.TabPageSummary)
        Me.ResultsTabControl.Controls.Add(Me.TabPageRestraints)
        Me.ResultsTabControl.Controls.Add(Me.TabPageDisplacements)
        Me.ResultsTabControl.Location = New System.Drawing.Point(0, 0)
        Me.ResultsTabControl.Name = "TabControl1"
        Me.ResultsTabControl.SelectedIndex = 0
        Me.ResultsTabControl.Size = New System.Drawing.Size(737, 478)
        Me.ResultsTabControl.TabIndex = 0
        '
        'TabPageForces
        '
        Me.TabPageForces.Controls.Add(Me.ForcesCloseButton)
        Me.TabPageForces.Controls.Add(Me.ForcesHeaderLabel)
        Me.TabPageForces.Controls.Add(Me.ForcesPicture)
        Me.TabPageForces.Controls.Add(Me.ZoomButton)
        Me.TabPageForces.Controls.Add(Me.ResultLabel5)
        Me.TabPageForces.Controls.Add(Me.ResultLabel6)
        Me.TabPageForces.Controls.Add(Me.ExportButton)
        Me.TabPageForces.Controls.Add(Me.ForcesGrid)
        Me.TabPageForces.Controls.Add(Me.ResultLabel7)
        Me.TabPageForces.Controls.Add(Me.ResultLabel8)
        Me.TabPageForces.Location = New System.Drawing.Point(4, 22)
        Me.TabPageForces.Name = "Tpdisplacements"
        Me.TabPageForces.Size = New System.Drawing.Size(729, 452)
        Me.TabPageForces.TabIndex = 2
        Me.TabPageForces.Text = "Displacements"
        Me.TabPageForces.UseVisualStyleBackColor = True
        '
        'ForcesCloseButton
        '
        Me.ForcesCloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ForcesCloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ForcesCloseButton.CausesValidation = False
        Me.ForcesCloseButton.Location = New System.Drawing.Point(627, 416)
        Me.ForcesCloseButton.Name = "BtnclosedispTab"
        Me.ForcesCloseButton.Size = New System.Drawing.Size(83, 27)
        Me.ForcesCloseButton.TabIndex = 5
        Me.ForcesCloseButton.Text = "Close"
        Me.HelpToolTip.SetToolTip(Me.ForcesCloseButton, "Close Window")
        Me.ForcesCloseButton.UseVisualStyleBackColor = True
        '
        'ForcesHeaderLabel
        '
        Me.ForcesHeaderLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ForcesHeaderLabel.AutoSize = True
        Me.ForcesHeaderLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ForcesHeaderLabel.Location = New System.Drawing.Point(618, 7)
        Me.ForcesHeaderLabel.Name = "LblDispCaption"
        Me.ForcesHeaderLabel.Size = New System.Drawing.Size(94, 13)
        Me.ForcesHeaderLabel.TabIndex = 104
        Me.ForcesHeaderLabel.Text = "Total Elements"
        '
        'ForcesPicture
        '
        Me.ForcesPicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ForcesPicture.Image = CType(resources.GetObject("lblmaxdispaxial.Image"), System.Drawing.Image)
        Me.ForcesPicture.Location = New System.Drawing.Point(644, 29)
        Me.ForcesPicture.Name = "lblmaxdispaxial"
        Me.ForcesPicture.Size = New System.Drawing.Size(50, 50)
        Me.ForcesPicture.TabIndex = 103
        Me.ForcesPicture.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.ForcesPicture, "Increment All")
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
        'ExportButton
        '
        Me.ExportButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExportButton.Location = New System.Drawing.Point(632, 208)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Size = New System.Drawing.Size(71, 23)
        Me.ExportButton.TabIndex = 3
        Me.ExportButton.Text = "Next"
        Me.HelpToolTip.SetToolTip(Me.ExportButton, "Next Element ")
        Me.ExportButton.UseVisualStyleBackColor = True
        '
        'ForcesGrid
        '
        Me.ForcesGrid.AllowUserToAddRows = False
        Me.ForcesGrid.AllowUserToDeleteRows = False
        Me.ForcesGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ForcesGrid.ColumnHeadersHeight = 35
        Me.ForcesGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DisplacementYColumn, Me.DisplacementXColumn, Me.AxialForceColumn})
        Me.ForcesGrid.ContextMenuStrip = Me.GridMenu
        Me.ForcesGrid.Location = New System.Drawing.Point(0, 0)
        Me.ForcesGrid.Name = "DGDisps"
        Me.ForcesGrid.ReadOnly = True
        Me.ForcesGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.ForcesGrid.Size = New System.Drawing.Size(608, 456)
        Me.ForcesGrid.TabIndex = 3
        '
        'ResultLabel7
        '
        Me.ResultLabel7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultLabel7.BackColor = System.Drawing.Color.White
        Me.ResultLabel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ResultLabel7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ResultLabel7.Location = New System.Drawing.Point(632, 161)
        Me.ResultLabel7.Name = "LblPrevreciprocal"
        Me.ResultLabel7.Size = New System.Drawing.Size(73, 22)
        Me.ResultLabel7.TabIndex = 64
        Me.ResultLabel7.Text = "Unavailable"
        Me.ResultLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.ResultLabel7, "Previous")
        '
        'ResultLabel8
        '
        Me.ResultLabel8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultLabel8.BackColor = System.Drawing.Color.White
        Me.ResultLabel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ResultLabel8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ResultLabel8.Location = New System.Drawing.Point(632, 138)
        Me.ResultLabel8.Name = "LblAxialLength"
        Me.ResultLabel8.Size = New System.Drawing.Size(73, 22)
        Me.ResultLabel8.TabIndex = 63
        Me.ResultLabel8.Text = "Unavailable"
        Me.ResultLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.ResultLabel8, "Truss Length")
        '
        'TabPageRestraints
        '
        Me.TabPageRestraints.Controls.Add(Me.RestraintsCloseButton)
        Me.TabPageRestraints.Controls.Add(Me.RestraintsTotalLabel)
        Me.TabPageRestraints.Controls.Add(Me.RestraintsCaptionLabel)
        Me.TabPageRestraints.Controls.Add(Me.RestraintsHeaderLabel)
        Me.TabPageRestraints.Controls.Add(Me.RestraintsMaxPicture)
        Me.TabPageRestraints.Controls.Add(Me.RestraintsPicture)
        Me.TabPageRestraints.Controls.Add(Me.RestraintsFirstButton)
        Me.TabPageRestraints.Controls.Add(Me.RestraintsNextButton)
        Me.TabPageRestraints.Controls.Add(Me.RestraintsGrid)
        Me.TabPageRestraints.Location = New System.Drawing.Point(4, 22)
        Me.TabPageRestraints.Name = "Tpreacts"
        Me.TabPageRestraints.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageRestraints.Size = New System.Drawing.Size(729, 452)
        Me.TabPageRestraints.TabIndex = 5
        Me.TabPageRestraints.Text = "Restraints"
        Me.TabPageRestraints.UseVisualStyleBackColor = True
        '
        'RestraintsCloseButton
        '
        Me.RestraintsCloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RestraintsCloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.RestraintsCloseButton.CausesValidation = False
        Me.RestraintsCloseButton.Location = New System.Drawing.Point(617, 416)
        Me.RestraintsCloseButton.Name = "Btnreactclose"
        Me.RestraintsCloseButton.Size = New System.Drawing.Size(83, 27)
        Me.RestraintsCloseButton.TabIndex = 11
        Me.RestraintsCloseButton.Text = "Close"
        Me.HelpToolTip.SetToolTip(Me.RestraintsCloseButton, "Close Window")
        Me.RestraintsCloseButton.UseVisualStyleBackColor = True
        '
        'RestraintsTotalLabel
        '
        Me.RestraintsTotalLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RestraintsTotalLabel.AutoSize = True
        Me.RestraintsTotalLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RestraintsTotalLabel.Location = New System.Drawing.Point(619, 102)
        Me.RestraintsTotalLabel.Name = "lblreactconsttotal"
        Me.RestraintsTotalLabel.Size = New System.Drawing.Size(87, 13)
        Me.RestraintsTotalLabel.TabIndex = 126
        Me.RestraintsTotalLabel.Text = "Total Elements"
        '
        'RestraintsCaptionLabel
        '
        Me.RestraintsCaptionLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RestraintsCaptionLabel.AutoSize = True
        Me.RestraintsCaptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RestraintsCaptionLabel.Location = New System.Drawing.Point(629, 31)
        Me.RestraintsCaptionLabel.Name = "lblreacthsconstnumber"
        Me.RestraintsCaptionLabel.Size = New System.Drawing.Size(64, 13)
        Me.RestraintsCaptionLabel.TabIndex = 127
        Me.RestraintsCaptionLabel.Text = "Element N°"
        '
        'RestraintsHeaderLabel
        '
        Me.RestraintsHeaderLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RestraintsHeaderLabel.AutoSize = True
        Me.RestraintsHeaderLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RestraintsHeaderLabel.Location = New System.Drawing.Point(611, 7)
        Me.RestraintsHeaderLabel.Name = "lblconstraintsreact"
        Me.RestraintsHeaderLabel.Size = New System.Drawing.Size(94, 13)
        Me.RestraintsHeaderLabel.TabIndex = 125
        Me.RestraintsHeaderLabel.Text = "Total Elements"
        '
        'RestraintsMaxPicture
        '
        Me.RestraintsMaxPicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RestraintsMaxPicture.Image = CType(resources.GetObject("Imgmaxreacts.Image"), System.Drawing.Image)
        Me.RestraintsMaxPicture.Location = New System.Drawing.Point(630, 118)
        Me.RestraintsMaxPicture.Name = "Imgmaxreacts"
        Me.RestraintsMaxPicture.Size = New System.Drawing.Size(60, 40)
        Me.RestraintsMaxPicture.TabIndex = 124
        Me.RestraintsMaxPicture.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.RestraintsMaxPicture, "Increment All")
        '
        'RestraintsPicture
        '
        Me.RestraintsPicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RestraintsPicture.Image = CType(resources.GetObject("Imgreactcons.Image"), System.Drawing.Image)
        Me.RestraintsPicture.Location = New System.Drawing.Point(630, 47)
        Me.RestraintsPicture.Name = "Imgreactcons"
        Me.RestraintsPicture.Size = New System.Drawing.Size(60, 40)
        Me.RestraintsPicture.TabIndex = 123
        Me.RestraintsPicture.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.RestraintsPicture, "Increment All")
        '
        'RestraintsFirstButton
        '
        Me.RestraintsFirstButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RestraintsFirstButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RestraintsFirstButton.Image = CType(resources.GetObject("btnsavereact.Image"), System.Drawing.Image)
        Me.RestraintsFirstButton.Location = New System.Drawing.Point(624, 237)
        Me.RestraintsFirstButton.Name = "btnsavereact"
        Me.RestraintsFirstButton.Size = New System.Drawing.Size(22, 22)
        Me.RestraintsFirstButton.TabIndex = 10
        Me.HelpToolTip.SetToolTip(Me.RestraintsFirstButton, "ReGenerate")
        Me.RestraintsFirstButton.UseVisualStyleBackColor = True
        '
        'RestraintsNextButton
        '
        Me.RestraintsNextButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RestraintsNextButton.Location = New System.Drawing.Point(624, 208)
        Me.RestraintsNextButton.Name = "btlnextreact"
        Me.RestraintsNextButton.Size = New System.Drawing.Size(71, 23)
        Me.RestraintsNextButton.TabIndex = 9
        Me.RestraintsNextButton.Text = "Next"
        Me.HelpToolTip.SetToolTip(Me.RestraintsNextButton, "Next Element ")
        Me.RestraintsNextButton.UseVisualStyleBackColor = True
        '
        'RestraintsGrid
        '
        Me.RestraintsGrid.AllowUserToAddRows = False
        Me.RestraintsGrid.AllowUserToDeleteRows = False
        Me.RestraintsGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RestraintsGrid.ColumnHeadersHeight = 35
        Me.RestraintsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RestraintElementColumn, Me.RestraintAttachedColumn, Me.RestraintIdColumn, Me.RestraintPhaseColumn, Me.RestraintAxisColumn, Me.RestraintForceColumn})
        Me.RestraintsGrid.ContextMenuStrip = Me.GridMenu
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 8.25!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RestraintsGrid.DefaultCellStyle = DataGridViewCellStyle9
        Me.RestraintsGrid.Location = New System.Drawing.Point(0, 0)
        Me.RestraintsGrid.Name = "dgreacts"
        Me.RestraintsGrid.ReadOnly = True
        Me.RestraintsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.RestraintsGrid.Size = New System.Drawing.Size(608, 463)
        Me.RestraintsGrid.TabIndex = 104
        '
        'RestraintElementColumn
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.NullValue = Nothing
        Me.RestraintElementColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.RestraintElementColumn.Frozen = True
        Me.RestraintElementColumn.HeaderText = "Element Id"
        Me.RestraintElementColumn.Name = "lblreactsymbol"
        Me.RestraintElementColumn.ReadOnly = True
        Me.RestraintElementColumn.ToolTipText = "U-ID Element"
        Me.RestraintElementColumn.Width = 85
        '
        'RestraintAttachedColumn
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RestraintAttachedColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.RestraintAttachedColumn.Frozen = True
        Me.RestraintAttachedColumn.HeaderText = "Element Attached Phase"
        Me.RestraintAttachedColumn.Name = "lblreactmodule"
        Me.RestraintAttachedColumn.ReadOnly = True
        Me.RestraintAttachedColumn.ToolTipText = "Bar Attached to this Target"
        Me.RestraintAttachedColumn.Width = 85
        '
        'RestraintIdColumn
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RestraintIdColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.RestraintIdColumn.Frozen = True
        Me.RestraintIdColumn.HeaderText = "Element ID"
        Me.RestraintIdColumn.Name = "lblreactphasename"
        Me.RestraintIdColumn.ReadOnly = True
        Me.RestraintIdColumn.ToolTipText = "Calculated Relative Stress"
        Me.RestraintIdColumn.Width = 85
        '
        'RestraintPhaseColumn
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RestraintPhaseColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.RestraintPhaseColumn.Frozen = True
        Me.RestraintPhaseColumn.HeaderText = "Phase Name"
        Me.RestraintPhaseColumn.Name = "lblreactkind"
        Me.RestraintPhaseColumn.ReadOnly = True
        Me.RestraintPhaseColumn.ToolTipText = "Material Used"
        Me.RestraintPhaseColumn.Width = 85
        '
        'RestraintAxisColumn
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RestraintAxisColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.RestraintAxisColumn.Frozen = True
        Me.RestraintAxisColumn.HeaderText = "Axis"
        Me.RestraintAxisColumn.Name = "lblreactaxistype"
        Me.RestraintAxisColumn.ReadOnly = True
        Me.RestraintAxisColumn.ToolTipText = "Axis"
        Me.RestraintAxisColumn.Width = 85
        '
        'RestraintForceColumn
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RestraintForceColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.RestraintForceColumn.Frozen = True
        Me.RestraintForceColumn.HeaderText = "Force Constant"
        Me.RestraintForceColumn.Name = "lblreactforceconstant"
        Me.RestraintForceColumn.ReadOnly = True
        Me.RestraintForceColumn.ToolTipText = "Target Force"
        Me.RestraintForceColumn.Width = 85
        '
        'TabPageDisplacements
        '
        Me.TabPageDisplacements.Controls.Add(Me.CheckOptionThirteen)
        Me.TabPageDisplacements.Controls.Add(Me.SectionLabel3)
        Me.TabPageDisplacements.Controls.Add(Me.CheckOptionEleven)
        Me.TabPageDisplacements.Controls.Add(Me.SectionLabel2)
        Me.TabPageDisplacements.Controls.Add(Me.SectionLabel1)
        Me.TabPageDisplacements.Controls.Add(Me.CheckOptionTwelve)
        Me.TabPageDisplacements.Controls.Add(Me.ShowTabsLabel)
        Me.TabPageDisplacements.Controls.Add(Me.OptionsCloseButton)
        Me.TabPageDisplacements.Controls.Add(Me.CheckOptionTen)
        Me.TabPageDisplacements.Controls.Add(Me.ApplyButton)
        Me.TabPageDisplacements.Controls.Add(Me.ExtremeLabel)
        Me.TabPageDisplacements.Controls.Add(Me.ExtremeTextBox)
        Me.TabPageDisplacements.Controls.Add(Me.CheckOptionNine)
        Me.TabPageDisplacements.Controls.Add(Me.CheckOptionFive)
        Me.TabPageDisplacements.Controls.Add(Me.CheckOptionSix)
        Me.TabPageDisplacements.Controls.Add(Me.CheckOptionSeven)
        Me.TabPageDisplacements.Controls.Add(Me.CheckOptionEight)
        Me.TabPageDisplacements.Controls.Add(Me.CheckOptionFour)
        Me.TabPageDisplacements.Controls.Add(Me.ClearButton)
        Me.TabPageDisplacements.Controls.Add(Me.CheckOptionOne)
        Me.TabPageDisplacements.Controls.Add(Me.CheckOptionTwo)
        Me.TabPageDisplacements.Controls.Add(Me.CheckOptionThree)
        Me.TabPageDisplacements.Controls.Add(Me.RadioOptionOne)
        Me.TabPageDisplacements.Controls.Add(Me.RadioOptionTwo)
        Me.TabPageDisplacements.Controls.Add(Me.ResetButton)
        Me.TabPageDisplacements.Controls.Add(Me.NotesBox)
        Me.TabPageDisplacements.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDisplacements.Name = "Tpconsts"
        Me.TabPageDisplacements.Size = New System.Drawing.Size(729, 452)
        Me.TabPageDisplacements.TabIndex = 3
        Me.TabPageDisplacements.Text = "Force Constants"
        Me.TabPageDisplacements.UseVisualStyleBackColor = True
        '
        'CheckOptionThirteen
        '
        Me.CheckOptionThirteen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckOptionThirteen.AutoSize = True
        Me.CheckOptionThirteen.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckOptionThirteen.Location = New System.Drawing.Point(648, 259)
        Me.CheckOptionThirteen.Name = "CheckOptionThirteen"
        Me.CheckOptionThirteen.Size = New System.Drawing.Size(77, 17)
        Me.CheckOptionThirteen.TabIndex = 24
        Me.CheckOptionThirteen.Text = "Values"
        Me.HelpToolTip.SetToolTip(Me.CheckOptionThirteen, "Show Values")
        Me.CheckOptionThirteen.UseVisualStyleBackColor = True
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
        'CheckOptionEleven
        '
        Me.CheckOptionEleven.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckOptionEleven.AutoSize = True
        Me.CheckOptionEleven.Checked = True
        Me.CheckOptionEleven.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckOptionEleven.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckOptionEleven.Location = New System.Drawing.Point(648, 220)
        Me.CheckOptionEleven.Name = "CheckOptionEleven"
        Me.CheckOptionEleven.Size = New System.Drawing.Size(77, 17)
        Me.CheckOptionEleven.TabIndex = 22
        Me.CheckOptionEleven.Text = "Values"
        Me.HelpToolTip.SetToolTip(Me.CheckOptionEleven, "Show Values")
        Me.CheckOptionEleven.UseVisualStyleBackColor = True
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
        'CheckOptionTwelve
        '
        Me.CheckOptionTwelve.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckOptionTwelve.AutoSize = True
        Me.CheckOptionTwelve.Checked = True
        Me.CheckOptionTwelve.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckOptionTwelve.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckOptionTwelve.Location = New System.Drawing.Point(648, 181)
        Me.CheckOptionTwelve.Name = "CheckOptionTwelve"
        Me.CheckOptionTwelve.Size = New System.Drawing.Size(77, 17)
        Me.CheckOptionTwelve.TabIndex = 20
        Me.CheckOptionTwelve.Text = "Values"
        Me.HelpToolTip.SetToolTip(Me.CheckOptionTwelve, "Show Values")
        Me.CheckOptionTwelve.UseVisualStyleBackColor = True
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
        'CheckOptionTen
        '
        Me.CheckOptionTen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckOptionTen.AutoSize = True
        Me.CheckOptionTen.Checked = True
        Me.CheckOptionTen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckOptionTen.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckOptionTen.Location = New System.Drawing.Point(578, 114)
        Me.CheckOptionTen.Name = "lblxconstshowtex"
        Me.CheckOptionTen.Size = New System.Drawing.Size(106, 17)
        Me.CheckOptionTen.TabIndex = 17
        Me.CheckOptionTen.Text = "Restraints"
        Me.HelpToolTip.SetToolTip(Me.CheckOptionTen, "Show Tag Quantity")
        Me.CheckOptionTen.UseVisualStyleBackColor = True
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
        'ExtremeTextBox
        '
        Me.ExtremeTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExtremeTextBox.Location = New System.Drawing.Point(678, 336)
        Me.ExtremeTextBox.Name = "lblconsttypeconstsshowtext"
        Me.ExtremeTextBox.Size = New System.Drawing.Size(40, 22)
        Me.ExtremeTextBox.TabIndex = 27
        Me.ExtremeTextBox.Text = "5"
        Me.HelpToolTip.SetToolTip(Me.ExtremeTextBox, "Input Extreme Values")
        '
        'CheckOptionNine
        '
        Me.CheckOptionNine.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckOptionNine.AutoSize = True
        Me.CheckOptionNine.Checked = True
        Me.CheckOptionNine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckOptionNine.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckOptionNine.Location = New System.Drawing.Point(578, 309)
        Me.CheckOptionNine.Name = "lblconstindicatorsshowtext"
        Me.CheckOptionNine.Size = New System.Drawing.Size(122, 17)
        Me.CheckOptionNine.TabIndex = 26
        Me.CheckOptionNine.Text = "Show indicators"
        Me.HelpToolTip.SetToolTip(Me.CheckOptionNine, "Show Elements and Values")
        Me.CheckOptionNine.UseVisualStyleBackColor = True
        '
        'CheckOptionFive
        '
        Me.CheckOptionFive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckOptionFive.AutoSize = True
        Me.CheckOptionFive.Checked = True
        Me.CheckOptionFive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckOptionFive.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckOptionFive.Location = New System.Drawing.Point(578, 288)
        Me.CheckOptionFive.Name = "lblxval"
        Me.CheckOptionFive.Size = New System.Drawing.Size(138, 17)
        Me.CheckOptionFive.TabIndex = 25
        Me.CheckOptionFive.Text = "Show Constants"
        Me.HelpToolTip.SetToolTip(Me.CheckOptionFive, "Show Constants")
        Me.CheckOptionFive.UseVisualStyleBackColor = True
        '
        'CheckOptionSix
        '
        Me.CheckOptionSix.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckOptionSix.AutoSize = True
        Me.CheckOptionSix.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckOptionSix.Location = New System.Drawing.Point(578, 259)
        Me.CheckOptionSix.Name = "Lblyval"
        Me.CheckOptionSix.Size = New System.Drawing.Size(69, 17)
        Me.CheckOptionSix.TabIndex = 23
        Me.CheckOptionSix.Text = "Node N°"
        Me.HelpToolTip.SetToolTip(Me.CheckOptionSix, "Nodes Numbers")
        Me.CheckOptionSix.UseVisualStyleBackColor = True
        '
        'CheckOptionSeven
        '
        Me.CheckOptionSeven.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckOptionSeven.AutoSize = True
        Me.CheckOptionSeven.Checked = True
        Me.CheckOptionSeven.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckOptionSeven.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckOptionSeven.Location = New System.Drawing.Point(578, 220)
        Me.CheckOptionSeven.Name = "btnokconst"
        Me.CheckOptionSeven.Size = New System.Drawing.Size(69, 17)
        Me.CheckOptionSeven.TabIndex = 21
        Me.CheckOptionSeven.Text = "Node N°"
        Me.HelpToolTip.SetToolTip(Me.CheckOptionSeven, "Show Node Numbers")
        Me.CheckOptionSeven.UseVisualStyleBackColor = True
        '
        'CheckOptionEight
        '
        Me.CheckOptionEight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckOptionEight.AutoSize = True
        Me.CheckOptionEight.Checked = True
        Me.CheckOptionEight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckOptionEight.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckOptionEight.Location = New System.Drawing.Point(578, 181)
        Me.CheckOptionEight.Name = "CheckOptionEight"
        Me.CheckOptionEight.Size = New System.Drawing.Size(69, 17)
        Me.CheckOptionEight.TabIndex = 19
        Me.CheckOptionEight.Text = "Node N°"
        Me.HelpToolTip.SetToolTip(Me.CheckOptionEight, "Show Values")
        Me.CheckOptionEight.UseVisualStyleBackColor = True
        '
        'CheckOptionFour
        '
        Me.CheckOptionFour.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckOptionFour.AutoSize = True
        Me.CheckOptionFour.Checked = True
        Me.CheckOptionFour.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckOptionFour.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckOptionFour.Location = New System.Drawing.Point(578, 140)
        Me.CheckOptionFour.Name = "CheckOptionFour"
        Me.CheckOptionFour.Size = New System.Drawing.Size(106, 17)
        Me.CheckOptionFour.TabIndex = 18
        Me.CheckOptionFour.Text = "Summary"
        Me.HelpToolTip.SetToolTip(Me.CheckOptionFour, "Show Summary")
        Me.CheckOptionFour.UseVisualStyleBackColor = True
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
        'CheckOptionOne
        '
        Me.CheckOptionOne.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckOptionOne.AutoSize = True
        Me.CheckOptionOne.Checked = True
        Me.CheckOptionOne.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckOptionOne.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckOptionOne.Location = New System.Drawing.Point(578, 82)
        Me.CheckOptionOne.Name = "CheckOptionOne"
        Me.CheckOptionOne.Size = New System.Drawing.Size(121, 17)
        Me.CheckOptionOne.TabIndex = 15
        Me.CheckOptionOne.Text = "Displacements"
        Me.HelpToolTip.SetToolTip(Me.CheckOptionOne, "Show Displacements Tab")
        Me.CheckOptionOne.UseVisualStyleBackColor = True
        '
        'CheckOptionTwo
        '
        Me.CheckOptionTwo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckOptionTwo.AutoSize = True
        Me.CheckOptionTwo.Checked = True
        Me.CheckOptionTwo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckOptionTwo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckOptionTwo.Location = New System.Drawing.Point(578, 98)
        Me.CheckOptionTwo.Name = "CheckOptionTwo"
        Me.CheckOptionTwo.Size = New System.Drawing.Size(107, 17)
        Me.CheckOptionTwo.TabIndex = 16
        Me.CheckOptionTwo.Text = "Bars Properties"
        Me.HelpToolTip.SetToolTip(Me.CheckOptionTwo, "Show Bars Properties Tab")
        Me.CheckOptionTwo.UseVisualStyleBackColor = True
        '
        'CheckOptionThree
        '
        Me.CheckOptionThree.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckOptionThree.AutoSize = True
        Me.CheckOptionThree.Checked = True
        Me.CheckOptionThree.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckOptionThree.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckOptionThree.Location = New System.Drawing.Point(578, 66)
        Me.CheckOptionThree.Name = "CheckOptionThree"
        Me.CheckOptionThree.Size = New System.Drawing.Size(131, 17)
        Me.CheckOptionThree.TabIndex = 14
        Me.CheckOptionThree.Text = "Loads"
        Me.HelpToolTip.SetToolTip(Me.CheckOptionThree, "Show Loads Tab")
        Me.CheckOptionThree.UseVisualStyleBackColor = True
        '
        'RadioOptionOne
        '
        Me.RadioOptionOne.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadioOptionOne.AutoSize = True
        Me.RadioOptionOne.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RadioOptionOne.Location = New System.Drawing.Point(579, 23)
        Me.RadioOptionOne.Name = "rbtconst"
        Me.RadioOptionOne.Size = New System.Drawing.Size(109, 17)
        Me.RadioOptionOne.TabIndex = 13
        Me.RadioOptionOne.Text = "Constant Loads"
        Me.HelpToolTip.SetToolTip(Me.RadioOptionOne, "Constant Loads Calculated by User Input")
        Me.RadioOptionOne.UseVisualStyleBackColor = True
        '
        'RadioOptionTwo
        '
        Me.RadioOptionTwo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadioOptionTwo.AutoSize = True
        Me.RadioOptionTwo.Checked = True
        Me.RadioOptionTwo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RadioOptionTwo.Location = New System.Drawing.Point(579, 6)
        Me.RadioOptionTwo.Name = "rbtheor"
        Me.RadioOptionTwo.Size = New System.Drawing.Size(129, 17)
        Me.RadioOptionTwo.TabIndex = 12
        Me.RadioOptionTwo.TabStop = True
        Me.RadioOptionTwo.Text = "Current Load"
        Me.HelpToolTip.SetToolTip(Me.RadioOptionTwo, "Theoretical Loads")
        Me.RadioOptionTwo.UseVisualStyleBackColor = True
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
        'NotesBox
        '
        Me.NotesBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NotesBox.BackColor = System.Drawing.SystemColors.Window
        Me.NotesBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NotesBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.NotesBox.Location = New System.Drawing.Point(0, 0)
        Me.NotesBox.Name = "rtbloadinfo"
        Me.NotesBox.Size = New System.Drawing.Size(565, 456)
        Me.NotesBox.TabIndex = 47
        Me.NotesBox.Text = ""
        Me.NotesBox.WordWrap = False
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
        'DisplacementYColumn
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DisplacementYColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.DisplacementYColumn.HeaderText = "Uy (mm)"
        Me.DisplacementYColumn.Name = "ColumnY"
        Me.DisplacementYColumn.ReadOnly = True
        Me.DisplacementYColumn.ToolTipText = "Displacement Y Axis"
        Me.DisplacementYColumn.Width = 135
        '
        'DisplacementXColumn
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DisplacementXColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.DisplacementXColumn.HeaderText = "Ux (mm)"
        Me.DisplacementXColumn.Name = "ColumnX"
        Me.DisplacementXColumn.ReadOnly = True
        Me.DisplacementXColumn.ToolTipText = "Displacement X Axis"
        Me.DisplacementXColumn.Width = 135
        '
        'AxialForceColumn
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.AxialForceColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.AxialForceColumn.HeaderText = "Axial Force P, N"
        Me.AxialForceColumn.Name = "ColumnFY"
        Me.AxialForceColumn.ReadOnly = True
        Me.AxialForceColumn.ToolTipText = "Axial Force along X Axis"
        Me.AxialForceColumn.Width = 135
        '
        'FrmResults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.PrintButton2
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
        Me.TabPageSummary.ResumeLayout(False)
        Me.TabPageSummary.PerformLayout()
        CType(Me.SummaryElementPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SummaryTrussPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SummaryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridMenu.ResumeLayout(False)
        Me.TabPageLoads.ResumeLayout(False)
        Me.TabPageLoads.PerformLayout()
        CType(Me.DiagramBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoadsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResultsTabControl.ResumeLayout(False)
        Me.TabPageForces.ResumeLayout(False)
        Me.TabPageForces.PerformLayout()
        CType(Me.ForcesPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ForcesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageRestraints.ResumeLayout(False)
        Me.TabPageRestraints.PerformLayout()
        CType(Me.RestraintsMaxPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RestraintsPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RestraintsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageDisplacements.ResumeLayout(False)
        Me.TabPageDisplacements.PerformLayout()
        CType(Me.ResultsErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SummaryCloseButton As Button
    Friend WithEvents SummaryTotalLabel As Label
    Friend WithEvents SummaryCaptionLabel As Label
    Friend WithEvents SummaryHeaderLabel As Label
    Friend WithEvents SummaryElementPicture As PictureBox
    Friend WithEvents SummaryTrussPicture As PictureBox
    Friend WithEvents SummaryNextButton As Button
    Friend WithEvents ElementIdColumn As DataGridViewTextBoxColumn
    Friend WithEvents PhaseNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents YoungModulusColumn As DataGridViewTextBoxColumn
    Friend WithEvents AreaColumn As DataGridViewTextBoxColumn
    Friend WithEvents InertiaColumn As DataGridViewTextBoxColumn
    Friend WithEvents LoadsHeaderLabel As Label
    Friend WithEvents LoadXColumn As DataGridViewTextBoxColumn
    Friend WithEvents LoadYColumn As DataGridViewTextBoxColumn
    Friend WithEvents LoadNodeColumn As DataGridViewTextBoxColumn
    Friend WithEvents ForcesCloseButton As Button
    Friend WithEvents ForcesHeaderLabel As Label
    Friend WithEvents ForcesPicture As PictureBox
    Friend WithEvents TabPageRestraints As TabPage
    Friend WithEvents RestraintsCloseButton As Button
    Friend WithEvents RestraintsTotalLabel As Label
    Friend WithEvents RestraintsCaptionLabel As Label
    Friend WithEvents RestraintsHeaderLabel As Label
    Friend WithEvents RestraintsMaxPicture As PictureBox
    Friend WithEvents RestraintsPicture As PictureBox
    Friend WithEvents RestraintsFirstButton As Button
    Friend WithEvents RestraintsNextButton As Button
    Friend WithEvents RestraintsGrid As DataGridView
    Friend WithEvents RestraintElementColumn As DataGridViewTextBoxColumn
    Friend WithEvents RestraintAttachedColumn As DataGridViewTextBoxColumn
    Friend WithEvents RestraintIdColumn As DataGridViewTextBoxColumn
    Friend WithEvents RestraintPhaseColumn As DataGridViewTextBoxColumn
    Friend WithEvents RestraintAxisColumn As DataGridViewTextBoxColumn
    Friend WithEvents RestraintForceColumn As DataGridViewTextBoxColumn
    Friend WithEvents CheckOptionThirteen As CheckBox
    Friend WithEvents SectionLabel3 As Label
    Friend WithEvents CheckOptionEleven As CheckBox
    Friend WithEvents SectionLabel2 As Label
    Friend WithEvents SectionLabel1 As Label
    Friend WithEvents CheckOptionTwelve As CheckBox
    Friend WithEvents ShowTabsLabel As Label
    Friend WithEvents OptionsCloseButton As Button
    Friend WithEvents CheckOptionTen As CheckBox
    Friend WithEvents ApplyButton As Button
    Friend WithEvents ExtremeLabel As Label
    Friend WithEvents ExtremeTextBox As TextBox
    Friend WithEvents CheckOptionNine As CheckBox
    Friend WithEvents ResultsErrorProvider As ErrorProvider
    Friend WithEvents ResultsHelpProvider As HelpProvider
    Friend WithEvents DisplacementYColumn As DataGridViewTextBoxColumn
    Friend WithEvents DisplacementXColumn As DataGridViewTextBoxColumn
    Friend WithEvents AxialForceColumn As DataGridViewTextBoxColumn

End Class
