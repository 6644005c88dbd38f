<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class ChoiceDialog
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChoiceDialog))
        Me.YesButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.MessagePanel = New System.Windows.Forms.Panel()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.IconBox = New System.Windows.Forms.PictureBox()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.MessagePanel.SuspendLayout()
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'YesButton
        '
        Me.YesButton.Location = New System.Drawing.Point(245, 169)
        Me.YesButton.Name = "ok"
        Me.YesButton.Size = New System.Drawing.Size(118, 26)
        Me.YesButton.TabIndex = 1
        Me.YesButton.Text = "OK"
        Me.YesButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(369, 169)
        Me.CancelButton.Name = "ol"
        Me.CancelButton.Size = New System.Drawing.Size(105, 26)
        Me.CancelButton.TabIndex = 2
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'MessagePanel
        '
        Me.MessagePanel.BackColor = System.Drawing.SystemColors.Window
        Me.MessagePanel.Controls.Add(Me.MessageLabel)
        Me.MessagePanel.Controls.Add(Me.TitleLabel)
        Me.MessagePanel.Controls.Add(Me.IconBox)
        Me.MessagePanel.Location = New System.Drawing.Point(0, 0)
        Me.MessagePanel.Name = "om"
        Me.MessagePanel.Size = New System.Drawing.Size(482, 157)
        Me.MessagePanel.TabIndex = 3
        '
        'MessageLabel
        '
        Me.MessageLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.MessageLabel.Location = New System.Drawing.Point(71, 34)
        Me.MessageLabel.Name = "oo"
        Me.MessageLabel.Size = New System.Drawing.Size(399, 112)
        Me.MessageLabel.TabIndex = 2
        Me.MessageLabel.Text = "description"
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TitleLabel.Location = New System.Drawing.Point(71, 11)
        Me.TitleLabel.Name = "oq"
        Me.TitleLabel.Size = New System.Drawing.Size(399, 23)
        Me.TitleLabel.TabIndex = 1
        Me.TitleLabel.Text = "question"
        '
        'IconBox
        '
        Me.IconBox.Image = CType(resources.GetObject("op.Image"), System.Drawing.Image)
        Me.IconBox.Location = New System.Drawing.Point(23, 11)
        Me.IconBox.Name = "op"
        Me.IconBox.Size = New System.Drawing.Size(32, 32)
        Me.IconBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.IconBox.TabIndex = 0
        Me.IconBox.TabStop = False
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(134, 169)
        Me.OkButton.Name = "os"
        Me.OkButton.Size = New System.Drawing.Size(105, 26)
        Me.OkButton.TabIndex = 4
        Me.OkButton.Text = "Always Yes"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'ChoiceDialog
        '
        Me.AcceptButton = Me.YesButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(482, 206)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.YesButton)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "bp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Question"
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents YesButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents MessagePanel As System.Windows.Forms.Panel
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents IconBox As System.Windows.Forms.PictureBox
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents OkButton As System.Windows.Forms.Button
End Class
