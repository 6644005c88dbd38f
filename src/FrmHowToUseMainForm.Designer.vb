<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHowToUseMainForm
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
        Me.HelpTextBox = New System.Windows.Forms.TextBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'HelpTextBox
        '
        Me.HelpTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.HelpTextBox.Location = New System.Drawing.Point(12, 12)
        Me.HelpTextBox.Multiline = True
        Me.HelpTextBox.Name = "HelpTextBox"
        Me.HelpTextBox.ReadOnly = True
        Me.HelpTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.HelpTextBox.Size = New System.Drawing.Size(440, 230)
        Me.HelpTextBox.TabIndex = 1
        Me.HelpTextBox.TabStop = False
        Me.HelpTextBox.Text = "How to draw a truss" & vbCrLf & vbCrLf &
            "1. Materials and sections. A member needs a material (elastic modulus, density, yield stress) and a section (area, moment of inertia). " &
            "When the first member is drawn and the model has none, the program offers a default material and a default section; " &
            "answer Yes to add them. Otherwise import them from another model file, or open a model that has them." & vbCrLf & vbCrLf &
            "2. Defaults. New members take the default material and section shown on the status bar." & vbCrLf & vbCrLf &
            "3. Drawing members. Press the left mouse button on the drawing at the first end of the member, drag to the other end and release. " &
            "A node is made at each end, or the node already there is used; the grid snap helps to hit round coordinates." & vbCrLf & vbCrLf &
            "4. Then set supports, springs and loads in their dialogs, and run the analysis."
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(377, 252)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 26)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'FrmHowToUseMainForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.OK_Button
        Me.ClientSize = New System.Drawing.Size(464, 290)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.HelpTextBox)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmHowToUseMainForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "How to Use"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button

End Class
