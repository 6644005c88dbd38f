Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAbout
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    'Necesario para el Diseñador de Windows Forms
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAbout))
        Me.CloseButton = New System.Windows.Forms.Button
        Me.VersionLabel = New System.Windows.Forms.Label
        Me.CopyrightLabel = New System.Windows.Forms.Label
        Me.DescriptionLabel = New System.Windows.Forms.Label
        Me.BuildDateLabel = New System.Windows.Forms.Label
        Me.ContextHelp = New System.Windows.Forms.HelpProvider
        Me.HomepageLogo = New System.Windows.Forms.PictureBox
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.WebsiteLink = New System.Windows.Forms.LinkLabel
        Me.AboutText = New System.Windows.Forms.RichTextBox
        Me.StatusIcon = New System.Windows.Forms.PictureBox
        Me.StatusImages = New System.Windows.Forms.ImageList(Me.components)
        Me.SupportLink = New System.Windows.Forms.LinkLabel
        Me.SubtitleLabel = New System.Windows.Forms.Label
        Me.UpdateStatusLabel = New System.Windows.Forms.Label
        Me.CompanyFullNameLabel = New System.Windows.Forms.Label
        Me.HeadingLabel = New System.Windows.Forms.Label
        Me.CheckUpdateButton = New System.Windows.Forms.Button
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.HeaderLogo = New System.Windows.Forms.PictureBox
        Me.IconPicture = New System.Windows.Forms.PictureBox
        CType(Me.HomepageLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeaderLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(396, 225)
        Me.CloseButton.Name = "BtnOk"
        Me.CloseButton.Size = New System.Drawing.Size(60, 23)
        Me.CloseButton.TabIndex = 0
        Me.CloseButton.Text = "Cerrar"
        Me.ToolTips.SetToolTip(Me.CloseButton, "Cerrar Información del Software")
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.BackColor = System.Drawing.Color.Transparent
        Me.VersionLabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.VersionLabel.Location = New System.Drawing.Point(250, 24)
        Me.VersionLabel.Name = "LblVersion"
        Me.VersionLabel.Size = New System.Drawing.Size(45, 15)
        Me.VersionLabel.TabIndex = 11
        Me.VersionLabel.Text = "Versión"
        '
        'CopyrightLabel
        '
        Me.CopyrightLabel.AutoSize = True
        Me.CopyrightLabel.BackColor = System.Drawing.Color.Transparent
        Me.CopyrightLabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CopyrightLabel.Location = New System.Drawing.Point(251, 54)
        Me.CopyrightLabel.Name = "LabelCopyright"
        Me.CopyrightLabel.Size = New System.Drawing.Size(59, 15)
        Me.CopyrightLabel.TabIndex = 10
        Me.CopyrightLabel.Text = "Copyright"
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.DescriptionLabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DescriptionLabel.Location = New System.Drawing.Point(249, 9)
        Me.DescriptionLabel.Name = "LabelCompanyName"
        Me.DescriptionLabel.Size = New System.Drawing.Size(66, 15)
        Me.DescriptionLabel.TabIndex = 15
        Me.DescriptionLabel.Text = "Descripción"
        '
        'BuildDateLabel
        '
        Me.BuildDateLabel.AutoSize = True
        Me.BuildDateLabel.BackColor = System.Drawing.Color.Transparent
        Me.BuildDateLabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.BuildDateLabel.Location = New System.Drawing.Point(250, 39)
        Me.BuildDateLabel.Name = "LabelTradeMark"
        Me.BuildDateLabel.Size = New System.Drawing.Size(60, 15)
        Me.BuildDateLabel.TabIndex = 16
        Me.BuildDateLabel.Text = "TradeMark"
        '
        'ContextHelp
        '
        Me.ContextHelp.HelpNamespace = "Help.chm"
        '
        'HomepageLogo
        '
        Me.HomepageLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HomepageLogo.Image = LocalizedResources.GetAboutLogo()
        Me.HomepageLogo.Location = New System.Drawing.Point(15, 140)
        Me.HomepageLogo.Name = "PBox1"
        Me.HomepageLogo.Size = New System.Drawing.Size(150, 93)
        Me.HomepageLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HomepageLogo.TabIndex = 18
        Me.HomepageLogo.TabStop = False
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TitleLabel.Location = New System.Drawing.Point(15, 70)
        Me.TitleLabel.Name = "LblLogo"
        Me.TitleLabel.Size = New System.Drawing.Size(150, 24)
        Me.TitleLabel.TabIndex = 19
        Me.TitleLabel.Text = "Vista Previa del Logo"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WebsiteLink
        '
        Me.WebsiteLink.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.WebsiteLink.Location = New System.Drawing.Point(5, 235)
        Me.WebsiteLink.Name = "Link2StudSYS"
        Me.WebsiteLink.Size = New System.Drawing.Size(169, 23)
        Me.WebsiteLink.TabIndex = 23
        Me.WebsiteLink.TabStop = True
        Me.WebsiteLink.Text = "ObmeVex Development"
        Me.WebsiteLink.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTips.SetToolTip(Me.WebsiteLink, "Ingresar a la Web English Development")
        '
        'AboutText
        '
        Me.AboutText.BackColor = System.Drawing.SystemColors.Control
        Me.AboutText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AboutText.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.AboutText.Location = New System.Drawing.Point(180, 123)
        Me.AboutText.Name = "TxtSpecialThanks"
        Me.AboutText.Size = New System.Drawing.Size(274, 85)
        Me.AboutText.TabIndex = 24
        Me.AboutText.Text = resources.GetString("TxtSpecialThanks.Text")
        '
        'StatusIcon
        '
        Me.StatusIcon.Image = CType(resources.GetObject("PctBxLogo.Image"), System.Drawing.Image)
        Me.StatusIcon.Location = New System.Drawing.Point(181, 87)
        Me.StatusIcon.Name = "PctBxLogo"
        Me.StatusIcon.Size = New System.Drawing.Size(24, 24)
        Me.StatusIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.StatusIcon.TabIndex = 26
        Me.StatusIcon.TabStop = False
        '
        'StatusImages
        '
        Me.StatusImages.ImageStream = CType(resources.GetObject("IcoList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.StatusImages.TransparentColor = System.Drawing.Color.Transparent
        Me.StatusImages.Images.SetKeyName(0, "Cargando_24x24.gif")
        Me.StatusImages.Images.SetKeyName(1, "OK_24x24.gif")
        Me.StatusImages.Images.SetKeyName(2, "Warning_24x24.gif")
        Me.StatusImages.Images.SetKeyName(3, "Error_24x24.gif")
        '
        'SupportLink
        '
        Me.SupportLink.AutoSize = True
        Me.SupportLink.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.SupportLink.Location = New System.Drawing.Point(180, 229)
        Me.SupportLink.Name = "Link2CompanyStudio"
        Me.SupportLink.Size = New System.Drawing.Size(123, 15)
        Me.SupportLink.TabIndex = 27
        Me.SupportLink.TabStop = True
        Me.SupportLink.Text = "ObmeVex Development"
        Me.ToolTips.SetToolTip(Me.SupportLink, "Formas de Contacto con ObmeVex Est-Fun")
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.AutoSize = True
        Me.SubtitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.SubtitleLabel.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.SubtitleLabel.Location = New System.Drawing.Point(180, 214)
        Me.SubtitleLabel.Name = "LblHelpLink"
        Me.SubtitleLabel.Size = New System.Drawing.Size(135, 13)
        Me.SubtitleLabel.TabIndex = 25
        Me.SubtitleLabel.Text = "Software Designed By:"
        '
        'UpdateStatusLabel
        '
        Me.UpdateStatusLabel.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.UpdateStatusLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UpdateStatusLabel.Location = New System.Drawing.Point(211, 84)
        Me.UpdateStatusLabel.Name = "lblCompanyShortName"
        Me.UpdateStatusLabel.Size = New System.Drawing.Size(245, 33)
        Me.UpdateStatusLabel.TabIndex = 30
        Me.UpdateStatusLabel.Text = "ObmeVex Software Updates"
        Me.UpdateStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CompanyFullNameLabel
        '
        Me.CompanyFullNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.CompanyFullNameLabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CompanyFullNameLabel.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CompanyFullNameLabel.Location = New System.Drawing.Point(5, 115)
        Me.CompanyFullNameLabel.Name = "lblCompanyFullName"
        Me.CompanyFullNameLabel.Size = New System.Drawing.Size(169, 15)
        Me.CompanyFullNameLabel.TabIndex = 32
        Me.CompanyFullNameLabel.Text = "Centro de Estudios"
        Me.CompanyFullNameLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'HeadingLabel
        '
        Me.HeadingLabel.BackColor = System.Drawing.Color.Transparent
        Me.HeadingLabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.HeadingLabel.ForeColor = System.Drawing.Color.MidnightBlue
        Me.HeadingLabel.Location = New System.Drawing.Point(15, 100)
        Me.HeadingLabel.Name = "lblCompanyWebSite"
        Me.HeadingLabel.Size = New System.Drawing.Size(150, 15)
        Me.HeadingLabel.TabIndex = 31
        Me.HeadingLabel.Text = "ObmeVex Group"
        Me.HeadingLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CheckUpdateButton
        '
        Me.CheckUpdateButton.Location = New System.Drawing.Point(321, 225)
        Me.CheckUpdateButton.Name = "BtnSoftwareUpdate"
        Me.CheckUpdateButton.Size = New System.Drawing.Size(69, 23)
        Me.CheckUpdateButton.TabIndex = 1
        Me.CheckUpdateButton.Text = "Actualizar"
        Me.ToolTips.SetToolTip(Me.CheckUpdateButton, "Actualizar el Software")
        Me.CheckUpdateButton.UseVisualStyleBackColor = True
        '
        'HeaderLogo
        '
        Me.HeaderLogo.Image = CType(resources.GetObject("PctBoxPrimaryLogo.Image"), System.Drawing.Image)
        Me.HeaderLogo.Location = New System.Drawing.Point(180, 9)
        Me.HeaderLogo.Name = "PctBoxPrimaryLogo"
        Me.HeaderLogo.Size = New System.Drawing.Size(60, 60)
        Me.HeaderLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HeaderLogo.TabIndex = 34
        Me.HeaderLogo.TabStop = False
        '
        'IconPicture
        '
        Me.IconPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.IconPicture.Image = CType(resources.GetObject("PctBxElverexPLBNET.Image"), System.Drawing.Image)
        Me.IconPicture.Location = New System.Drawing.Point(15, 9)
        Me.IconPicture.Name = "PctBxElverexPLBNET"
        Me.IconPicture.Size = New System.Drawing.Size(150, 45)
        Me.IconPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.IconPicture.TabIndex = 36
        Me.IconPicture.TabStop = False
        '
        'FrmAbout
        '
        Me.AcceptButton = Me.CloseButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(466, 259)
        Me.Controls.Add(Me.IconPicture)
        Me.Controls.Add(Me.HeaderLogo)
        Me.Controls.Add(Me.CheckUpdateButton)
        Me.Controls.Add(Me.CompanyFullNameLabel)
        Me.Controls.Add(Me.HeadingLabel)
        Me.Controls.Add(Me.UpdateStatusLabel)
        Me.Controls.Add(Me.SupportLink)
        Me.Controls.Add(Me.StatusIcon)
        Me.Controls.Add(Me.SubtitleLabel)
        Me.Controls.Add(Me.AboutText)
        Me.Controls.Add(Me.WebsiteLink)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.HomepageLogo)
        Me.Controls.Add(Me.BuildDateLabel)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.CopyrightLabel)
        Me.Controls.Add(Me.CloseButton)
        Me.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.ContextHelp.SetHelpKeyword(Me, String.Empty)
        Me.ContextHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAbout"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ContextHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Software Info"
        CType(Me.HomepageLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeaderLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents CopyrightLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents BuildDateLabel As System.Windows.Forms.Label
    Friend WithEvents ContextHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents HomepageLogo As System.Windows.Forms.PictureBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents WebsiteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents AboutText As System.Windows.Forms.RichTextBox
    Friend WithEvents StatusIcon As System.Windows.Forms.PictureBox
    Friend WithEvents StatusImages As System.Windows.Forms.ImageList
    Friend WithEvents SupportLink As System.Windows.Forms.LinkLabel
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents UpdateStatusLabel As System.Windows.Forms.Label
    Friend WithEvents CompanyFullNameLabel As System.Windows.Forms.Label
    Friend WithEvents HeadingLabel As System.Windows.Forms.Label
    Friend WithEvents CheckUpdateButton As System.Windows.Forms.Button
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents HeaderLogo As System.Windows.Forms.PictureBox
    Friend WithEvents IconPicture As System.Windows.Forms.PictureBox

End Class
