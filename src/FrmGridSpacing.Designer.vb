<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGridSpacing
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblGridSize = New System.Windows.Forms.Label()
        Me.TxtGridSize = New System.Windows.Forms.TextBox()
        Me.LblSnapSize = New System.Windows.Forms.Label()
        Me.TxtSnapSize = New System.Windows.Forms.TextBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LblGridSize
        '
        Me.LblGridSize.Location = New System.Drawing.Point(12, 15)
        Me.LblGridSize.Name = "LblGridSize"
        Me.LblGridSize.Size = New System.Drawing.Size(170, 20)
        Me.LblGridSize.TabIndex = 0
        Me.LblGridSize.Text = "Grid size"
        '
        'TxtGridSize
        '
        Me.TxtGridSize.Location = New System.Drawing.Point(188, 12)
        Me.TxtGridSize.Name = "TxtGridSize"
        Me.TxtGridSize.Size = New System.Drawing.Size(104, 20)
        Me.TxtGridSize.TabIndex = 1
        Me.TxtGridSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblSnapSize
        '
        Me.LblSnapSize.Location = New System.Drawing.Point(12, 43)
        Me.LblSnapSize.Name = "LblSnapSize"
        Me.LblSnapSize.Size = New System.Drawing.Size(170, 20)
        Me.LblSnapSize.TabIndex = 2
        Me.LblSnapSize.Text = "Snap size"
        '
        'TxtSnapSize
        '
        Me.TxtSnapSize.Location = New System.Drawing.Point(188, 40)
        Me.TxtSnapSize.Name = "TxtSnapSize"
        Me.TxtSnapSize.Size = New System.Drawing.Size(104, 20)
        Me.TxtSnapSize.TabIndex = 3
        Me.TxtSnapSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(136, 96)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 26)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(217, 96)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 26)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'LblStatus
        '
        Me.LblStatus.Location = New System.Drawing.Point(12, 68)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(280, 22)
        Me.LblStatus.TabIndex = 6
        Me.LblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblStatus.Visible = False
        '
        'FrmGridSpacing
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(304, 134)
        Me.Controls.Add(Me.LblStatus)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.TxtSnapSize)
        Me.Controls.Add(Me.LblSnapSize)
        Me.Controls.Add(Me.TxtGridSize)
        Me.Controls.Add(Me.LblGridSize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGridSpacing"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Grid Spacing"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblGridSize As System.Windows.Forms.Label
    Friend WithEvents TxtGridSize As System.Windows.Forms.TextBox
    Friend WithEvents LblSnapSize As System.Windows.Forms.Label
    Friend WithEvents TxtSnapSize As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents LblStatus As System.Windows.Forms.Label

End Class
