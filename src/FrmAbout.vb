Option Strict On
Option Explicit On
Option Infer Off
Imports System.Diagnostics
Imports System.Windows.Forms

Public NotInheritable Class FrmAbout
   ''' <summary>
   ''' Set on any mouse press over the form or its listed controls and cleared on release; MouseMove
   ''' repositions the form only while it is True.
   ''' </summary>
   Private isDragging As Boolean
   ''' <summary>
   ''' With offsetY, this is the cursor's distance from the form's top-left corner in screen
   ''' coordinates, taken at press time so the form keeps that distance while it follows the cursor.
   ''' </summary>
   Private offsetX As Integer
   Private offsetY As Integer
   Private lookupTable As New Dictionary(Of Integer, String)
   Private stateValue As Integer
   Sub New()

      ' This call is required by the Windows Form Designer.
      InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.

   End Sub

   Private Sub FrmAbout_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress


   End Sub

   ''' <summary>
   ''' Cursor.Position gives screen coordinates, unlike e.Location, which is relative to whichever
   ''' control raised the event, so one handler works for all of them. For example, a cursor at X
   ''' 500 over a form whose Left is 420 gives offsetX 80.
   ''' </summary>
   Private Sub FrmAbout_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleLabel.MouseDown, MyBase.MouseDown, BuildDateLabel.MouseDown, CopyrightLabel.MouseDown, DescriptionLabel.MouseDown, StatusIcon.MouseDown, VersionLabel.MouseDown, AboutText.MouseDown, SubtitleLabel.MouseDown, UpdateStatusLabel.MouseDown, CompanyFullNameLabel.MouseDown, HeadingLabel.MouseDown, HeaderLogo.MouseDown, IconPicture.MouseDown
      isDragging = True
      Me.offsetX = Cursor.Position.X - Left
      Me.offsetY = Cursor.Position.Y - Top
   End Sub

   Private Sub FrmAbout_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleLabel.MouseMove, MyBase.MouseMove, BuildDateLabel.MouseMove, CopyrightLabel.MouseMove, DescriptionLabel.MouseMove, StatusIcon.MouseMove, VersionLabel.MouseMove, AboutText.MouseMove, SubtitleLabel.MouseMove, UpdateStatusLabel.MouseMove, CompanyFullNameLabel.MouseMove, HeadingLabel.MouseMove, HeaderLogo.MouseMove, IconPicture.MouseMove
      If isDragging Then
         ' Continuing the example, if the cursor moves to X 550, Left becomes 550 - 80 = 470, so
         ' the form moves the same 50 pixels as the cursor.
         Top = Cursor.Position.Y - offsetY
         Left = Cursor.Position.X - Me.offsetX
      End If
   End Sub
   Private Sub FrmAbout_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleLabel.MouseUp, MyBase.MouseUp, BuildDateLabel.MouseUp, CopyrightLabel.MouseUp, DescriptionLabel.MouseUp, StatusIcon.MouseUp, VersionLabel.MouseUp, AboutText.MouseUp, SubtitleLabel.MouseUp, UpdateStatusLabel.MouseUp, CompanyFullNameLabel.MouseUp, HeadingLabel.MouseUp, HeaderLogo.MouseUp, IconPicture.MouseUp
      ' Clearing the flag stops later moves with no button held from dragging the window.
      isDragging = False
   End Sub

   Private Sub FrmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
      ' The caption acts as a format string, and {0} becomes the program title.
      Text = String.Format(Text, TrussSession.ProgramTitle)
      ' After the resource prefix, the label shows major.minor and then the full four-part
      ' version; for example, version 2.3.1500.200 gives "2.3 - 2.3.1500.200 Beta".
      VersionLabel.Text = String.Concat(My.Resources.Text_Version, My.Application.Info.Version.Major.ToString, ".", My.Application.Info.Version.Minor.ToString, " - ", My.Application.Info.Version.ToString, " Beta")
      CopyrightLabel.Text = My.Application.Info.Copyright
      DescriptionLabel.Text = My.Application.Info.Description
      Dim assemblyVersion As Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
      ''build time start point is jan 1st, 2000, revision time start point is 12:00 am local time
      ''build time and revision time both increse by 1 for each passed time unit
      Dim buildDate As New DateTime(2000, 1, 1, 0, 0, 0)
      ' The Build number counts days from the base date and the Revision counts two-second steps,
      ' so Build 10 with Revision 300 gives the base date plus 10 days and 600 seconds, which is
      ' 10 minutes.
      buildDate = buildDate.AddDays(assemblyVersion.Build)
      'Increasing days of the dotnetversion based on the Build Number of the ObmeVex Package
      Dim buildTime As DateTime = buildDate.AddSeconds(assemblyVersion.Revision * 2)
      'Increasing seconds of the DotNet Version based on the Revision Numbar of the ObmeVex Package
      BuildDateLabel.Text = String.Concat(My.Resources.Text_UpTo, buildTime.ToString(My.Resources.Text_DateTime3))
      TitleLabel.Text = "Vista Previa del Logo"
      HeadingLabel.Visible = False
      CompanyFullNameLabel.Visible = False
      CheckUpdateButton.Visible = False
      ' When the setting is off, no fetch is made and the label shows the no-updates-support text
      ' in red with image 3.
      If SettingsAccess.GetSettings().Program_AllowToCheckForUpdates Then
         UpdateStatusLabel.Text = My.Resources.Text_CheckingForUpdates
         UpdateStatusLabel.ForeColor = Color.Blue
         StatusIcon.Image = StatusImages.Images(0)
         ' Load runs before the form is first painted, so Show and Refresh put the checking text
         ' and image 0 on screen before the fetch blocks the UI thread.
         Me.Show()
         Me.Refresh()
         Dim infoLines() As String = ModelFileIO.FetchRemoteInfoLines()

         ' Nothing means the fetch failed, and three lines or fewer hold no version entry, so the
         ' error image (index 3) is shown.
         If infoLines Is Nothing OrElse infoLines.Length <= 3 Then
            UpdateStatusLabel.Text = My.Resources.Text_UpdateCheckingError
            UpdateStatusLabel.ForeColor = Color.Red
            UpdateStatusLabel.Font = New Font(UpdateStatusLabel.Font, FontStyle.Bold)
            StatusIcon.Image = StatusImages.Images(3)
         Else
            Dim Source As String = AppUtilities.DecryptText(SettingsAccess.GetSettings().App_CompanyRootURL, My.Resources.Text_HttpComplete)
            infoLines(0).Trim()
            Dim WebSiteLabel As String = AppUtilities.DecryptText(SettingsAccess.GetSettings().App_CompanyRootURL, My.Resources.Text_HttpComplete)
            infoLines(1).Trim()
            Dim CompanyRootURLTextBox As String = AppUtilities.DecryptText(SettingsAccess.GetSettings().App_CompanyRootURL, My.Resources.Text_HttpComplete)
            infoLines(2).Trim()
            ' The first three lines are headers, so version entries start at index 3. For example,
            ' 5 lines give count 2, and versionLines takes infoLines(3) and infoLines(4).
            Dim count As Integer = infoLines.Length - 3
            ' With baseIndex 1, the loops run from 1 to count, which fills array slots 0 to
            ' count-1 and reads infoLines from index 3 up to its last index through rp + 2.
            Const baseIndex As Integer = 1

            Dim versionLines() As String
            ReDim versionLines(count - baseIndex)

            For rp As Integer = baseIndex To count
               versionLines(rp - baseIndex) = infoLines(rp + 2).Trim()
            Next rp

            Dim versiones() As Version
            ReDim versiones(count - baseIndex)

            For i As Integer = baseIndex To count
               ' Each version entry goes through ParseVersion, and the results keep the order the
               ' lines had in the fetched text.
               versiones(i - baseIndex) = ModelFileIO.ParseVersion(versionLines(i - baseIndex))
            Next

            ' The first version entry, which comes from infoLines(3), is the one compared with the
            ' running program's version.
            Dim versionHigh As Version = versiones(0)
            Dim versionComparada As New Version()

            ' A newer remote version gives a green bold label naming it, with image 1; otherwise
            ' the label shows a plain text in the system text colour with image 2.
            If ModelFileIO.IsNewerVersion(versionHigh, My.Application.Info.Version) Then
               Dim versionText As String = versiones(0).ToString()
               UpdateStatusLabel.Text = String.Concat(My.Resources.Text_NewBuildLabel1, versionText, " Beta")
               UpdateStatusLabel.ForeColor = Color.Green
               UpdateStatusLabel.Font = New Font(UpdateStatusLabel.Font, FontStyle.Bold)
               StatusIcon.Image = StatusImages.Images(1)
            Else
               UpdateStatusLabel.Text = "ObmeVex Software Updates"
               UpdateStatusLabel.ForeColor = SystemColors.ControlText
               StatusIcon.Image = StatusImages.Images(2)
            End If

         End If
      Else
         UpdateStatusLabel.Text = My.Resources.Text_NoUpdatesSupport
         UpdateStatusLabel.ForeColor = Color.Red
         UpdateStatusLabel.Font = New Font(UpdateStatusLabel.Font, FontStyle.Bold)
         StatusIcon.Image = StatusImages.Images(3)
      End If
   End Sub

   Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
      ' Disposing the form closes its window and releases the form together with its controls.
      MyBase.Dispose()
   End Sub
   Private Sub WebsiteLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles WebsiteLink.LinkClicked
      ' The resource text goes to the shell, which opens it with the handler registered for it;
      ' the logo click below opens the same resource.
      Process.Start(My.Resources.Text_Project_LabWebSite)
   End Sub
   Private Sub HomepageLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomepageLogo.Click
      Process.Start(My.Resources.Text_Project_LabWebSite)
   End Sub
   Private Sub SupportLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles SupportLink.LinkClicked
      ' This uses a different resource from the website link and the logo.
      Process.Start(My.Resources.Text_MyWebSite)
   End Sub

End Class
