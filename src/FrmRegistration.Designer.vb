<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRegistration
	Inherits System.Windows.Forms.Form

	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRegistration))
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.EmailTextBox = New System.Windows.Forms.TextBox()
        Me.EmailLabel = New System.Windows.Forms.Label()
        Me.VerifyButton = New System.Windows.Forms.Button()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.TypeIcon = New System.Windows.Forms.PictureBox()
        Me.IconImages = New System.Windows.Forms.ImageList(Me.components)
        Me.ModeLabel = New System.Windows.Forms.Label()
        Me.ModeIcon = New System.Windows.Forms.PictureBox()
        Me.FirstOptionRadio = New System.Windows.Forms.RadioButton()
        Me.SecondOptionRadio = New System.Windows.Forms.RadioButton()
        Me.LicenseLabel = New System.Windows.Forms.Label()
        Me.LicenseTextBox = New System.Windows.Forms.TextBox()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.DetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.OptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextHelp = New System.Windows.Forms.HelpProvider()
        CType(Me.TypeIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ModeIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailsGroupBox.SuspendLayout()
        Me.OptionsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'NameTextBox
        '
        Me.NameTextBox.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.NameTextBox.Location = New System.Drawing.Point(117, 21)
        Me.NameTextBox.Name = "tbName"
        Me.NameTextBox.Size = New System.Drawing.Size(221, 22)
        Me.NameTextBox.TabIndex = 0
        Me.HelpToolTip.SetToolTip(Me.NameTextBox, "The name of the user must be entered without empty spaces")
        '
        'NameLabel
        '
        Me.NameLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.NameLabel.Location = New System.Drawing.Point(6, 24)
        Me.NameLabel.Name = "Label6"
        Me.NameLabel.Size = New System.Drawing.Size(102, 13)
        Me.NameLabel.TabIndex = 22
        Me.NameLabel.Text = "User Name"
        Me.NameLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.EmailTextBox.Location = New System.Drawing.Point(117, 47)
        Me.EmailTextBox.Name = "tbEmail"
        Me.EmailTextBox.Size = New System.Drawing.Size(221, 22)
        Me.EmailTextBox.TabIndex = 24
        Me.HelpToolTip.SetToolTip(Me.EmailTextBox, "The eMail of the user must be entered")
        '
        'EmailLabel
        '
        Me.EmailLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.EmailLabel.Location = New System.Drawing.Point(6, 50)
        Me.EmailLabel.Name = "Label7"
        Me.EmailLabel.Size = New System.Drawing.Size(102, 13)
        Me.EmailLabel.TabIndex = 25
        Me.EmailLabel.Text = "eMail"
        Me.EmailLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'VerifyButton
        '
        Me.VerifyButton.Enabled = False
        Me.VerifyButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.VerifyButton.Location = New System.Drawing.Point(237, 21)
        Me.VerifyButton.Name = "btnShowKey"
        Me.VerifyButton.Size = New System.Drawing.Size(101, 26)
        Me.VerifyButton.TabIndex = 26
        Me.VerifyButton.Text = "Show key"
        Me.HelpToolTip.SetToolTip(Me.VerifyButton, "Click to check the Registration Key for the user")
        Me.VerifyButton.UseVisualStyleBackColor = True
        '
        'TypeLabel
        '
        Me.TypeLabel.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TypeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TypeLabel.Location = New System.Drawing.Point(147, 72)
        Me.TypeLabel.Name = "lbError"
        Me.TypeLabel.Size = New System.Drawing.Size(184, 33)
        Me.TypeLabel.TabIndex = 52
        Me.TypeLabel.Text = "Incorrect user name or company name"
        Me.TypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TypeIcon
        '
        Me.TypeIcon.Image = CType(resources.GetObject("picNo.Image"), System.Drawing.Image)
        Me.TypeIcon.Location = New System.Drawing.Point(117, 75)
        Me.TypeIcon.Name = "picNo"
        Me.TypeIcon.Size = New System.Drawing.Size(24, 24)
        Me.TypeIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.TypeIcon.TabIndex = 51
        Me.TypeIcon.TabStop = False
        '
        'IconImages
        '
        Me.IconImages.ImageStream = CType(resources.GetObject("imglst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconImages.TransparentColor = System.Drawing.Color.Transparent
        Me.IconImages.Images.SetKeyName(0, "NoHay.bmp")
        Me.IconImages.Images.SetKeyName(1, "Ok.bmp")
        '
        'ModeLabel
        '
        Me.ModeLabel.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ModeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModeLabel.Location = New System.Drawing.Point(147, 82)
        Me.ModeLabel.Name = "lbOK"
        Me.ModeLabel.Size = New System.Drawing.Size(183, 33)
        Me.ModeLabel.TabIndex = 54
        Me.ModeLabel.Text = "User registration is in progress"
        Me.ModeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ModeIcon
        '
        Me.ModeIcon.Image = CType(resources.GetObject("picOK.Image"), System.Drawing.Image)
        Me.ModeIcon.Location = New System.Drawing.Point(117, 85)
        Me.ModeIcon.Name = "picOK"
        Me.ModeIcon.Size = New System.Drawing.Size(24, 24)
        Me.ModeIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ModeIcon.TabIndex = 53
        Me.ModeIcon.TabStop = False
        '
        'FirstOptionRadio
        '
        Me.FirstOptionRadio.AutoSize = True
        Me.FirstOptionRadio.Checked = True
        Me.FirstOptionRadio.Enabled = False
        Me.FirstOptionRadio.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FirstOptionRadio.Location = New System.Drawing.Point(117, 21)
        Me.FirstOptionRadio.Name = "rbStandard"
        Me.FirstOptionRadio.Size = New System.Drawing.Size(101, 17)
        Me.FirstOptionRadio.TabIndex = 55
        Me.FirstOptionRadio.TabStop = True
        Me.FirstOptionRadio.Text = "Show key"
        Me.HelpToolTip.SetToolTip(Me.FirstOptionRadio, "Click to check the Registration Key for the user")
        Me.FirstOptionRadio.UseVisualStyleBackColor = True
        '
        'SecondOptionRadio
        '
        Me.SecondOptionRadio.AutoSize = True
        Me.SecondOptionRadio.Enabled = False
        Me.SecondOptionRadio.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.SecondOptionRadio.Location = New System.Drawing.Point(117, 37)
        Me.SecondOptionRadio.Name = "rbRead"
        Me.SecondOptionRadio.Size = New System.Drawing.Size(114, 17)
        Me.SecondOptionRadio.TabIndex = 56
        Me.SecondOptionRadio.Text = "Open as viewer"
        Me.HelpToolTip.SetToolTip(Me.SecondOptionRadio, "Creates a read only version where only the displayed details can be changed durin" & _
        "g session")
        Me.SecondOptionRadio.UseVisualStyleBackColor = True
        '
        'LicenseLabel
        '
        Me.LicenseLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LicenseLabel.Location = New System.Drawing.Point(6, 60)
        Me.LicenseLabel.Name = "Label2"
        Me.LicenseLabel.Size = New System.Drawing.Size(102, 13)
        Me.LicenseLabel.TabIndex = 58
        Me.LicenseLabel.Text = "Company"
        Me.LicenseLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LicenseTextBox
        '
        Me.LicenseTextBox.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LicenseTextBox.Location = New System.Drawing.Point(117, 57)
        Me.LicenseTextBox.Name = "tbCompany"
        Me.LicenseTextBox.Size = New System.Drawing.Size(221, 22)
        Me.LicenseTextBox.TabIndex = 57
        Me.HelpToolTip.SetToolTip(Me.LicenseTextBox, "The name of the company must be entered without empty spaces")
        '
        'ConfirmButton
        '
        Me.ConfirmButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ConfirmButton.Location = New System.Drawing.Point(284, 245)
        Me.ConfirmButton.Name = "btnOk"
        Me.ConfirmButton.Size = New System.Drawing.Size(76, 26)
        Me.ConfirmButton.TabIndex = 59
        Me.ConfirmButton.Text = "OK"
        Me.ConfirmButton.UseVisualStyleBackColor = True
        '
        'DetailsGroupBox
        '
        Me.DetailsGroupBox.Controls.Add(Me.NameLabel)
        Me.DetailsGroupBox.Controls.Add(Me.NameTextBox)
        Me.DetailsGroupBox.Controls.Add(Me.EmailTextBox)
        Me.DetailsGroupBox.Controls.Add(Me.EmailLabel)
        Me.DetailsGroupBox.Controls.Add(Me.TypeIcon)
        Me.DetailsGroupBox.Controls.Add(Me.TypeLabel)
        Me.DetailsGroupBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DetailsGroupBox.Location = New System.Drawing.Point(7, 6)
        Me.DetailsGroupBox.Name = "GroupBox1"
        Me.DetailsGroupBox.Size = New System.Drawing.Size(353, 108)
        Me.DetailsGroupBox.TabIndex = 60
        Me.DetailsGroupBox.TabStop = False
        Me.DetailsGroupBox.Text = "User Name Registration"
        '
        'OptionsGroupBox
        '
        Me.OptionsGroupBox.Controls.Add(Me.VerifyButton)
        Me.OptionsGroupBox.Controls.Add(Me.ModeIcon)
        Me.OptionsGroupBox.Controls.Add(Me.ModeLabel)
        Me.OptionsGroupBox.Controls.Add(Me.LicenseLabel)
        Me.OptionsGroupBox.Controls.Add(Me.FirstOptionRadio)
        Me.OptionsGroupBox.Controls.Add(Me.LicenseTextBox)
        Me.OptionsGroupBox.Controls.Add(Me.SecondOptionRadio)
        Me.OptionsGroupBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.OptionsGroupBox.Location = New System.Drawing.Point(7, 120)
        Me.OptionsGroupBox.Name = "GroupBox2"
        Me.OptionsGroupBox.Size = New System.Drawing.Size(353, 119)
        Me.OptionsGroupBox.TabIndex = 61
        Me.OptionsGroupBox.TabStop = False
        Me.OptionsGroupBox.Text = "Registration Key Generator for license"
        '
        'ContextHelp
        '
        Me.ContextHelp.HelpNamespace = "http://help.vendor.example/"
        '
        'FrmRegistration
        '
        Me.AcceptButton = Me.ConfirmButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(368, 283)
        Me.Controls.Add(Me.OptionsGroupBox)
        Me.Controls.Add(Me.DetailsGroupBox)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.ContextHelp.SetHelpKeyword(Me, "InstallingtheProduct.htm")
        Me.ContextHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRegistration"
        Me.ContextHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contoso Software - Registration"
        CType(Me.TypeIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ModeIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailsGroupBox.ResumeLayout(False)
        Me.DetailsGroupBox.PerformLayout()
        Me.OptionsGroupBox.ResumeLayout(False)
        Me.OptionsGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    Friend WithEvents VerifyButton As System.Windows.Forms.Button
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    Friend WithEvents TypeIcon As System.Windows.Forms.PictureBox
    Friend WithEvents IconImages As System.Windows.Forms.ImageList
    Friend WithEvents ModeLabel As System.Windows.Forms.Label
    Friend WithEvents ModeIcon As System.Windows.Forms.PictureBox
    Friend WithEvents FirstOptionRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SecondOptionRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LicenseLabel As System.Windows.Forms.Label
    Friend WithEvents LicenseTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConfirmButton As System.Windows.Forms.Button
    Friend WithEvents DetailsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents OptionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents HelpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ContextHelp As System.Windows.Forms.HelpProvider
End Class
