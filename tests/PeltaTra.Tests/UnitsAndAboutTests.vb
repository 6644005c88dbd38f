Imports System.Drawing
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports PeltaTra.ModelAndAnalysis

' The unit symbols come from TextDecoder, whose stand-in leaves them empty: every preset then
' equals the blank one and every table holds only empty symbols. These tests label the table
' entries "#1", "#2", ... so that two unit systems can be told apart.
<Collection("Session")>
Public Class UnitsAndAboutTests

    Private Shared Function AllTables() As UnitConversionTables.UnitEntry()()
        With UnitConversionTables.Tables
            Return { .AccelerationUnits, .StressUnits, .DensityUnits, .AreaUnits, .MomentOfInertiaUnits, .LengthUnits, .VolumeUnits, .MassUnits,
                     .MomentUnits, .EnergyUnits, .ForceUnits, .AngleUnits, .StiffnessUnits, .StrainUnits, .UtilizationUnits}
        End With
    End Function

    ' A model in the units "#1" of every table, with a value of every kind the dialog converts.
    Private Shared Function LabelledModel() As ModelStructure
        UnitConversionTables.LoadUnitTables()
        For Each t In AllTables()
            For i As Integer = 1 To t.Length - 1
                t(i).Symbol = "#" & i
            Next
        Next
        Dim m As New ModelStructure
        m.Reset()
        m.Units = New UnitsStructure With {.Coordinates = "#1", .Acceleration = "#1", .ElasticModulus = "#1", .Density = "#1", .Stress = "#1",
            .Area = "#1", .MomentOfInertia = "#1", .SectionDims = "#1", .Stiffness = "#1", .Force = "#1", .DistributedLoad = "#1", .Angle = "#1",
            .Length1 = "#1", .Volume = "#1", .Mass = "#1", .Moment = "#1", .Displacement = "#1", .Energy = "#1", .Strain = "#1", .Utilization = "#1"}
        m.AddMaterial("S", 200, 8, 3)
        m.AddSection("B", 4, 5)
        m.AddNode(1, 2)
        m.AddNode(3, 4)
        m.AddElement(1, 1, 1, 2)
        m.SetNodalLoad(2, 6, -7)
        m.SetElementalLoad(1, 8, 9)
        ModelAndAnalysis.Model = m
        TrussSession.ModelHistory = {DeepCopy(Of ModelStructure)(m)}
        TrussSession.ModelHistoryIndex = 0
        Return m
    End Function

    Private Shared Function OpenUnits() As FrmUnits
        Dim f As New FrmUnits
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Ratio(t As UnitConversionTables.UnitEntry()) As Double
        Return t(2).Factor / t(1).Factor
    End Function

    <Fact>
    Public Sub ConfirmingOtherUnitsConvertsTheStoredValues()
        Dim m = LabelledModel()
        Try
            Dim f = OpenUnits()
            Assert.True(f.Option4Radio.Checked)
            For Each box In f.OptionsPanel2.Controls.OfType(Of ComboBox)()
                box.SelectedIndex = Math.Min(2, box.Items.Count - 1)
            Next
            ' The conversion prompt is answered Yes (its first button).
            Using New MessageBoxAnswer(0)
                f.ConfirmButton.PerformClick()
            End Using
            Dim t = UnitConversionTables.Tables
            Assert.Equal("#2", m.Units.Coordinates)
            Assert.Equal(3 * Ratio(t.LengthUnits), m.Node(1).X.GivenValue, 9)
            Assert.Equal(200 * Ratio(t.StressUnits), m.Material(0).ElasticModulus2.GivenValue, 9)
            Assert.Equal(4 * Ratio(t.AreaUnits), m.Section(0).Area.GivenValue, 9)
            Assert.Equal(5 * Ratio(t.MomentOfInertiaUnits), m.Section(0).MomentOfInertia2.GivenValue, 9)
            Assert.Equal(-7 * Ratio(t.ForceUnits), m.NodalLoad(1).FY.GivenValue, 9)
            Assert.Equal(8 * Ratio(t.StiffnessUnits), m.ElementalLoad(0).ForceX.GivenValue, 9)
        Finally
            UnitConversionTables.LoadUnitTables()
            ModelAndAnalysis.Model = New ModelStructure
        End Try
    End Sub

    <Fact>
    Public Sub AnIncompleteCustomSystemIsMarkedAndRefused()
        Dim m = LabelledModel()
        Try
            Dim f = OpenUnits()
            f.AreaBox.SelectedIndex = 0
            Assert.Equal(Color.Tomato, f.AreaBox.BackColor)
            Assert.Equal(SystemColors.Window, f.CoordinatesBox.BackColor)
            Using dialogs As New ModalDialogs
                f.ConfirmButton.PerformClick()
                Assert.Single(dialogs.Texts)
            End Using
            Assert.False(f.IsDisposed)
            Assert.Equal("#1", m.Units.Area)
            f.Dispose()
        Finally
            UnitConversionTables.LoadUnitTables()
            ModelAndAnalysis.Model = New ModelStructure
        End Try
    End Sub

    ' Under the stand-in every preset is the blank system, which the dialog saves without converting.
    <Fact>
    Public Sub APresetIsSavedWithItsDecimalsAndWithoutConverting()
        Dim m = LabelledModel()
        Try
            Dim f = OpenUnits()
            f.Option1Radio2.Checked = True
            Using New ModalDialogs
                f.ConfirmButton.PerformClick()
            End Using
            Assert.True(f.IsDisposed)
            Assert.Equal(0, m.Units.PresetIndex())
            Assert.True(m.Decimals = MetricDecimals)
            Assert.Equal(3.0, m.Node(1).X.GivenValue)
        Finally
            UnitConversionTables.LoadUnitTables()
            ModelAndAnalysis.Model = New ModelStructure
        End Try
    End Sub

    ' Runs the units dialog as the main window does: its default instance, shown modally over
    ' a window that must be usable again afterwards.
    Private Shared Sub RunUnitsDialog(act As Action(Of FrmUnits))
        Dim f = PeltaTra.My.MyProject.Forms.FrmUnits
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               act(f)
                           End Sub
        Using owner As New Form
            owner.Show()
            t.Start()
            f.ShowDialog(owner)
            t.Dispose()
            Assert.True(owner.Enabled)
        End Using
    End Sub

    ' A model read from a file has blank units: OK keeps them and takes the decimals, also those
    ' typed after a preset, and the dialog shows them when it opens again.
    <Fact>
    Public Sub DecimalsTypedAfterAPresetAreTakenAndShownAgain()
        Dim m = LabelledModel()
        m.Units = New UnitsStructure
        m.Decimals.Coordinates = 5
        m.Decimals.Acceleration = 5
        m.Decimals.Force = 5
        Try
            ' Each box takes one edit after the preset wrote it, as a user types once.
            RunUnitsDialog(Sub(f)
                               f.Option1Radio2.Checked = True
                               f.CoordinatesPrecision.Text = "6"
                               f.AccelerationPrecision2.Text = "99"
                               f.ForcePrecision.Text = "3"
                               f.ConfirmButton.PerformClick()
                           End Sub)
            Assert.Equal(6, m.Decimals.Coordinates)
            Assert.Equal(13, m.Decimals.Acceleration)
            Assert.Equal(3, m.Decimals.Force)
            Assert.Equal(MetricDecimals.Area, m.Decimals.Area)
            Dim shown As String = Nothing
            RunUnitsDialog(Sub(f)
                               shown = f.CoordinatesPrecision.Text
                               f.CancelButton.PerformClick()
                           End Sub)
            Assert.Equal("6", shown)
        Finally
            UnitConversionTables.LoadUnitTables()
            ModelAndAnalysis.Model = New ModelStructure
        End Try
    End Sub

    ' Starts the update server stand-in on a free port and points the address settings at it.
    Private Shared Function StartServer(version As String) As String
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim root = "http://127.0.0.1:" & port & "/"
        SettingsAccess.GetSettings()("App_CompanyRootURL") = AppUtilities.EncryptText(root, "/")
        SettingsAccess.GetSettings()("App_ProductInformationURL") = AppUtilities.EncryptText(UpdateServer.InfoPath, "/")
        If version IsNot Nothing Then UpdateServer.Start(port, version)
        Return root
    End Function

    <Theory>
    <InlineData("2,0,0,0", "2.0.0.0")>
    <InlineData("1,0,0,0", Nothing)>
    <InlineData(Nothing, Nothing)>
    Public Sub TheAboutBoxReportsWhatTheUpdateServerOffers(served As String, offered As String)
        StartServer(served)
        Try
            Using f As New FrmAbout
                f.Show()
                If served Is Nothing Then
                    Assert.Equal(Global.PeltaTra.My.Resources.Text_UpdateCheckingError, f.UpdateStatusLabel.Text)
                ElseIf offered IsNot Nothing Then
                    Assert.Equal(Global.PeltaTra.My.Resources.Text_NewBuildLabel1 & offered & " Beta", f.UpdateStatusLabel.Text)
                Else
                    Assert.Equal(SystemColors.ControlText, f.UpdateStatusLabel.ForeColor)
                End If
            End Using
        Finally
            UpdateServer.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub TheMainWindowOffersANewerVersionAtStart()
        StartServer("2,0,0,0")
        ' The first start on a machine upgrades the settings, which reloads the server address
        ' from App.config; the window here starts as on any later day.
        SettingsAccess.GetSettings().App_MustUpgradeSettings = False
        Dim offered As String = Nothing
        Dim t As New Timer With {.Interval = 100}
        ' The start also reports the section databases missing beside the test host; every modal
        ' box is closed, and the update offer's message kept.
        AddHandler t.Tick, Sub()
                               For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                   If TypeOf d Is ChoiceDialog Then
                                       offered = CType(d, ChoiceDialog).MessageLabel.Text
                                       CType(d, ChoiceDialog).YesButton.PerformClick()
                                   Else
                                       d.Close()
                                   End If
                               Next
                           End Sub
        Try
            t.Start()
            Using f As New FrmMain
                f.Show()
            End Using
            Assert.Contains("2.0.0.0", offered)
            ' Yes downloads from the server's address.
            Using dl = Application.OpenForms.OfType(Of DownloadForm)().Single()
                Dim until = Date.Now.AddSeconds(20)
                While dl.DownloadProgress.Value < 100 AndAlso Date.Now < until
                    Application.DoEvents()
                    Threading.Thread.Sleep(20)
                End While
                Assert.True(File.Exists(dl.TargetPath), dl.StatusLabel.Text)
                File.Delete(dl.TargetPath)
            End Using
        Finally
            t.Dispose()
            UpdateServer.Stop()
        End Try
    End Sub

    ' Presses one button (0 = the first) of the next message box.
    Private NotInheritable Class MessageBoxAnswer
        Implements IDisposable
        Private ReadOnly _timer As New Timer With {.Interval = 100}

        Public Sub New(button As Integer)
            AddHandler _timer.Tick, Sub()
                                        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                            If f.Modal Then
                                                _timer.Stop()
                                                f.Controls.OfType(Of Button)().ElementAt(button).PerformClick()
                                            End If
                                        Next
                                    End Sub
            _timer.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _timer.Dispose()
        End Sub
    End Class

End Class
