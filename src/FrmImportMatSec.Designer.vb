<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportMatSec
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents HintToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents InfoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ItemContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaterialsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SectionsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents MaterialValuesCheck As System.Windows.Forms.CheckBox
    Friend WithEvents HelpProv As System.Windows.Forms.HelpProvider
    Friend WithEvents HelpBtn As System.Windows.Forms.Button
    Friend WithEvents MaterialsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SectionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SectionValuesCheck As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImportMatSec))
        Me.ItemContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CancelBtn = New System.Windows.Forms.Button
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.OkBtn = New System.Windows.Forms.Button
        Me.MaterialsCheck = New System.Windows.Forms.CheckBox
        Me.SectionsCheck = New System.Windows.Forms.CheckBox
        Me.MaterialValuesCheck = New System.Windows.Forms.CheckBox
        Me.HelpBtn = New System.Windows.Forms.Button
        Me.SectionValuesCheck = New System.Windows.Forms.CheckBox
        Me.InfoTextBox = New System.Windows.Forms.TextBox
        Me.HelpProv = New System.Windows.Forms.HelpProvider
        Me.MaterialsGroup = New System.Windows.Forms.GroupBox
        Me.SectionsGroup = New System.Windows.Forms.GroupBox
        Me.ItemContextMenu.SuspendLayout()
        Me.MaterialsGroup.SuspendLayout()
        Me.SectionsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ItemContextMenu
        '
        Me.ItemContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextMenuItem})
        Me.ItemContextMenu.Name = "ContextMenuStrip1"
        Me.ItemContextMenu.Size = New System.Drawing.Size(103, 26)
        '
        'ContextMenuItem
        '
        Me.ContextMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.ContextMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.ContextMenuItem.Text = "Select All"
        '
        'CancelBtn
        '
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Location = New System.Drawing.Point(352, 178)
        Me.CancelBtn.Name = "BtnCancel"
        Me.CancelBtn.Size = New System.Drawing.Size(79, 27)
        Me.CancelBtn.TabIndex = 2
        Me.CancelBtn.Text = "Cancel"
        Me.HintToolTip.SetToolTip(Me.CancelBtn, "Click to cancel importing")
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'OkBtn
        '
        Me.OkBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.OkBtn.Location = New System.Drawing.Point(352, 145)
        Me.OkBtn.Name = "BtnOk"
        Me.OkBtn.Size = New System.Drawing.Size(79, 27)
        Me.OkBtn.TabIndex = 22
        Me.OkBtn.Text = "Ok"
        Me.HintToolTip.SetToolTip(Me.OkBtn, "Click to import checked (Materials and Sections)")
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'MaterialsCheck
        '
        Me.MaterialsCheck.AutoSize = True
        Me.MaterialsCheck.Checked = True
        Me.MaterialsCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MaterialsCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.MaterialsCheck.Location = New System.Drawing.Point(6, 18)
        Me.MaterialsCheck.Name = "CheckBoxAll"
        Me.MaterialsCheck.Size = New System.Drawing.Size(110, 17)
        Me.MaterialsCheck.TabIndex = 18
        Me.MaterialsCheck.Text = "All With Overwrite"
        Me.HintToolTip.SetToolTip(Me.MaterialsCheck, "All Materials and Sections will be overwritten. No changes will be done.")
        Me.MaterialsCheck.UseVisualStyleBackColor = True
        '
        'SectionsCheck
        '
        Me.SectionsCheck.AutoSize = True
        Me.SectionsCheck.Checked = True
        Me.SectionsCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SectionsCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.SectionsCheck.Location = New System.Drawing.Point(6, 18)
        Me.SectionsCheck.Name = "CheckBoxAllSects"
        Me.SectionsCheck.Size = New System.Drawing.Size(106, 17)
        Me.SectionsCheck.TabIndex = 19
        Me.SectionsCheck.Text = "All With  Overwrite"
        Me.HintToolTip.SetToolTip(Me.SectionsCheck, "All Sections will be overwritten. No changes will be done.")
        Me.SectionsCheck.UseVisualStyleBackColor = True
        '
        'MaterialValuesCheck
        '
        Me.MaterialValuesCheck.AutoSize = True
        Me.MaterialValuesCheck.Checked = True
        Me.MaterialValuesCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MaterialValuesCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.MaterialValuesCheck.Location = New System.Drawing.Point(6, 38)
        Me.MaterialValuesCheck.Name = "CheckBoxAllMats"
        Me.MaterialValuesCheck.Size = New System.Drawing.Size(161, 17)
        Me.MaterialValuesCheck.TabIndex = 20
        Me.MaterialValuesCheck.Text = "All Materials With Overwrite"
        Me.HintToolTip.SetToolTip(Me.MaterialValuesCheck, "All Materials will be overwritten. No changes will be done.")
        Me.MaterialValuesCheck.UseVisualStyleBackColor = True
        '
        'HelpBtn
        '
        Me.HelpBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.HelpBtn.Image = CType(resources.GetObject("BtnHelp.Image"), System.Drawing.Image)
        Me.HelpBtn.Location = New System.Drawing.Point(352, 117)
        Me.HelpBtn.Name = "BtnHelp"
        Me.HelpBtn.Size = New System.Drawing.Size(22, 22)
        Me.HelpBtn.TabIndex = 102
        Me.HintToolTip.SetToolTip(Me.HelpBtn, "Display program help")
        Me.HelpBtn.UseVisualStyleBackColor = True
        '
        'SectionValuesCheck
        '
        Me.SectionValuesCheck.AutoSize = True
        Me.SectionValuesCheck.Checked = True
        Me.SectionValuesCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SectionValuesCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.SectionValuesCheck.Location = New System.Drawing.Point(6, 38)
        Me.SectionValuesCheck.Name = "CheckBoxAllNoOverwrite"
        Me.SectionValuesCheck.Size = New System.Drawing.Size(157, 17)
        Me.SectionValuesCheck.TabIndex = 20
        Me.SectionValuesCheck.Text = "All Sections No Overwrite"
        Me.HintToolTip.SetToolTip(Me.SectionValuesCheck, "Not implemented yet.")
        Me.SectionValuesCheck.UseVisualStyleBackColor = True
        '
        'InfoTextBox
        '
        Me.InfoTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.InfoTextBox.Location = New System.Drawing.Point(6, 145)
        Me.InfoTextBox.Multiline = True
        Me.InfoTextBox.Name = "TextBox1"
        Me.InfoTextBox.Size = New System.Drawing.Size(340, 60)
        Me.InfoTextBox.TabIndex = 18
        Me.InfoTextBox.Text = "Use the Material and Sections check boxes to import the Materials and Sections fr" & _
            "om the Database."
        '
        'HelpProv
        '
        Me.HelpProv.HelpNamespace = "ObmeVex - Documentation.chm"
        '
        'MaterialsGroup
        '
        Me.MaterialsGroup.Controls.Add(Me.MaterialsCheck)
        Me.MaterialsGroup.Controls.Add(Me.MaterialValuesCheck)
        Me.MaterialsGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.MaterialsGroup.Location = New System.Drawing.Point(6, 12)
        Me.MaterialsGroup.Name = "GroupBox2"
        Me.MaterialsGroup.Size = New System.Drawing.Size(340, 60)
        Me.MaterialsGroup.TabIndex = 103
        Me.MaterialsGroup.TabStop = False
        Me.MaterialsGroup.Text = "All and All Materials"
        '
        'SectionsGroup
        '
        Me.SectionsGroup.Controls.Add(Me.SectionValuesCheck)
        Me.SectionsGroup.Controls.Add(Me.SectionsCheck)
        Me.SectionsGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.SectionsGroup.Location = New System.Drawing.Point(6, 78)
        Me.SectionsGroup.Name = "GroupBox3"
        Me.SectionsGroup.Size = New System.Drawing.Size(340, 60)
        Me.SectionsGroup.TabIndex = 103
        Me.SectionsGroup.TabStop = False
        Me.SectionsGroup.Text = "All and All Sections"
        '
        'FrmImportMatSec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(436, 210)
        Me.Controls.Add(Me.SectionsGroup)
        Me.Controls.Add(Me.MaterialsGroup)
        Me.Controls.Add(Me.HelpBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.InfoTextBox)
        Me.Controls.Add(Me.CancelBtn)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.HelpProv.SetHelpKeyword(Me, "Analysis_Input_Assumptions")
        Me.HelpProv.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 100)
        Me.Name = "FrmImportMatSec"
        Me.HelpProv.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Materials and Sections"
        Me.ItemContextMenu.ResumeLayout(False)
        Me.MaterialsGroup.ResumeLayout(False)
        Me.MaterialsGroup.PerformLayout()
        Me.SectionsGroup.ResumeLayout(False)
        Me.SectionsGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
