<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogLoads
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
        Me.LblAccelerationX = New System.Windows.Forms.Label()
        Me.TxtAccelerationX = New System.Windows.Forms.TextBox()
        Me.LblAccelerationY = New System.Windows.Forms.Label()
        Me.TxtAccelerationY = New System.Windows.Forms.TextBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LblAccelerationX
        '
        Me.LblAccelerationX.Location = New System.Drawing.Point(12, 15)
        Me.LblAccelerationX.Name = "LblAccelerationX"
        Me.LblAccelerationX.Size = New System.Drawing.Size(170, 20)
        Me.LblAccelerationX.TabIndex = 0
        Me.LblAccelerationX.Text = "Base acceleration X"
        '
        'TxtAccelerationX
        '
        Me.TxtAccelerationX.Location = New System.Drawing.Point(188, 12)
        Me.TxtAccelerationX.Name = "TxtAccelerationX"
        Me.TxtAccelerationX.Size = New System.Drawing.Size(104, 20)
        Me.TxtAccelerationX.TabIndex = 1
        Me.TxtAccelerationX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblAccelerationY
        '
        Me.LblAccelerationY.Location = New System.Drawing.Point(12, 43)
        Me.LblAccelerationY.Name = "LblAccelerationY"
        Me.LblAccelerationY.Size = New System.Drawing.Size(170, 20)
        Me.LblAccelerationY.TabIndex = 2
        Me.LblAccelerationY.Text = "Base acceleration Y"
        '
        'TxtAccelerationY
        '
        Me.TxtAccelerationY.Location = New System.Drawing.Point(188, 40)
        Me.TxtAccelerationY.Name = "TxtAccelerationY"
        Me.TxtAccelerationY.Size = New System.Drawing.Size(104, 20)
        Me.TxtAccelerationY.TabIndex = 3
        Me.TxtAccelerationY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'DialogLoads
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(304, 134)
        Me.Controls.Add(Me.LblStatus)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.TxtAccelerationY)
        Me.Controls.Add(Me.LblAccelerationY)
        Me.Controls.Add(Me.TxtAccelerationX)
        Me.Controls.Add(Me.LblAccelerationX)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogLoads"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Loads"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblAccelerationX As System.Windows.Forms.Label
    Friend WithEvents TxtAccelerationX As System.Windows.Forms.TextBox
    Friend WithEvents LblAccelerationY As System.Windows.Forms.Label
    Friend WithEvents TxtAccelerationY As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents LblStatus As System.Windows.Forms.Label

End Class
