Imports System.Drawing
Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Forms

' The main window's option tabs, driven through the handlers hooked in its designer part.
' Every test saves the settings it changes and puts them back.
<Collection("Session")>
Public Class MainWindowTests

    Private Shared ReadOnly Property S As PeltaTra.My.MySettings
        Get
            ' The settings are fetched through SettingsAccess on each use. The tests change live
            ' values and put them back in their Finally blocks.
            Return SettingsAccess.GetSettings()
        End Get
    End Property

    ' Raises a protected event method (OnClick, OnValidating, ...) so the hooked handler runs.
    Private Shared Sub Raise(c As Control, method As String, e As EventArgs)
        ' Invoking a control's protected On... method raises its event, so the handlers hooked to
        ' it run without any real input.
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    Private Shared Function Named(f As Form, name As String) As Control
        ' Find with True also searches nested containers such as tab pages. FirstOrDefault yields
        ' Nothing when no control has that name.
        Return f.Controls.Find(name, True).FirstOrDefault()
    End Function

    <Fact>
    Public Sub WindowStartsWithItsControlsFilledFromTheSettings()
        Dim updates = S.Program_AllowToCheckForUpdates
        ' Update checks are switched off for the window's startup and restored at the end.
        S.Program_AllowToCheckForUpdates = False
        Dim f As New FrmMain()
        Try
            ' While the window starts, ModalDialogs closes any modal window it opens. DoEvents
            ' lets the queued startup work, and the timer that closes dialogs, run.
            Using New ModalDialogs()
                f.Show()
                Application.DoEvents()
            End Using
            Assert.True(f.PictureBox1.Visible)
            Assert.True(f.KeyPreview AndAlso f.AllowDrop)
            Assert.Equal(6, f.tabControl.TabPages.Count)
            Assert.False(f.TSBtnNodes.Enabled)
            ' Each name constant the handlers compare with names a control of the window.
            For Each t In {GetType(FrmSettingsDefaults), GetType(pc_FrmMain_ToolStripView)}
                ' Each public field is read as a shared value holding a control name. The field's
                ' name is the failure message, so a broken constant is named.
                For Each fi In t.GetFields()
                    Assert.True(Named(f, CStr(fi.GetValue(Nothing))) IsNot Nothing, fi.Name)
                Next
            Next
            Assert.Equal(S.DrawGeneral_ShowGrid, f.cb_DrawGeneral_ShowGrid.Checked)
            Assert.Equal(S.FontSize_Axes, f.numericUpDownAxes.Value)
            Assert.Equal(CStr(S.Results_PictSize), f.tb_Results_PictSize.Text)
            Assert.Equal(S.ColorsModel_Nodes.ToArgb(), f.pictureBoxColorsModelNodes.BackColor.ToArgb())
        Finally
            ' Any dialog raised while closing is dismissed as well.
            Using New ModalDialogs()
                f.Close()
            End Using
            f.Dispose()
            S.Program_AllowToCheckForUpdates = updates
        End Try
    End Sub

    <Fact>
    Public Sub CheckBoxWritesItsSettingAndRepaints()
        Dim old = S.DrawModel_NodShowNodes
        Using f As New FrmMain()
            Try
                ' The buffer is cleared so that a buffer present afterwards shows the handler
                ' repainted.
                TrussSession.DrawBuffer = Nothing
                f.cb_DrawModel_NodShowNodes.Checked = Not old
                Assert.Equal(Not old, S.DrawModel_NodShowNodes)
                Assert.NotNull(TrussSession.DrawBuffer)
                ' While the controls are being filled from the settings nothing is written back.
                f.DoNotUpdateSettingsFromControls = True
                f.cb_DrawModel_NodShowNodes.Checked = old
                ' The setting still holds the value written before the flag was set.
                Assert.Equal(Not old, S.DrawModel_NodShowNodes)
            Finally
                S.DrawModel_NodShowNodes = old
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ColourSwatchStoresItsColourUnderItsOwnSetting()
        Dim old = S.ColorsModel_Elements
        Using f As New FrmMain()
            ' The colour dialog is closed (cancelled) as soon as it shows: the swatch keeps its
            ' colour and that colour is what the handler stores.
            Try
                f.pictureBoxColorsModelLines.BackColor = Color.Magenta
                Using New ModalDialogs()
                    Raise(f.pictureBoxColorsModelLines, "OnClick", EventArgs.Empty)
                End Using
                ' The swatch named for lines stores its colour under ColorsModel_Elements.
                Assert.Equal(Color.Magenta.ToArgb(), S.ColorsModel_Elements.ToArgb())
            Finally
                S.ColorsModel_Elements = old
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AllFontSizesUpStepsEveryFontSetting()
        ' The font settings are found by their FontSize_ prefix, and exactly 16 are expected.
        Dim names = S.Properties.Cast(Of System.Configuration.SettingsProperty)().Select(Function(p) p.Name).Where(Function(n) n.StartsWith("FontSize_")).ToList()
        ' Old values are captured before the click so that each can be compared and restored.
        Dim old = names.ToDictionary(Function(n) n, Function(n) S(n))
        Using f As New FrmMain()
            Try
                Raise(f.Button15, "OnClick", EventArgs.Empty)
                Assert.Equal(16, names.Count)
                For Each n In names
                    ' Values are compared as Decimal, and each must have risen by exactly 1.
                    Assert.True(CDec(S(n)) = CDec(old(n)) + 1, n)
                Next
            Finally
                For Each n In names
                    S(n) = old(n)
                Next
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GridSizeIsValidatedBeforeItIsStored()
        Dim old = S.DrawGeneral_GridSize
        Using f As New FrmMain()
            Try
                Dim tb = f.tb_DrawGeneral_GridSize
                Dim e As New CancelEventArgs()
                ' A size of 0 is refused: validation cancels and sets an error text, and the
                ' stored setting stays unchanged.
                tb.Text = "0"
                Raise(tb, "OnValidating", e)
                Assert.True(e.Cancel)
                Assert.NotEqual(String.Empty, f.ErrorProvider1.GetError(tb))
                Assert.Equal(old, S.DrawGeneral_GridSize)
                ' A comma is typed as the decimal point; a valid size passes and is stored.
                tb.Text = "2,5"
                e = New CancelEventArgs()
                Raise(tb, "OnValidating", e)
                Assert.False(e.Cancel)
                ' Validating only checks the input; the value is stored when Validated is raised,
                ' and it is stored with a point.
                Raise(tb, "OnValidated", EventArgs.Empty)
                Assert.Equal("2.5", S.DrawGeneral_GridSize)
                Assert.Equal(String.Empty, f.ErrorProvider1.GetError(tb))
            Finally
                S.DrawGeneral_GridSize = old
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RestoreDefaultsBringsTheGeneralTabBack()
        Dim axes = S.DrawGeneral_ShowAxes, snap = S.DrawGeneral_SnapModeOption, size = S.DrawGeneral_SnapSize
        Using f As New FrmMain()
            Try
                ' Both check boxes are set to the opposite of their defaults. The snap size is
                ' changed in the settings directly, not through its text box.
                f.GetShowAxesCheckBox().Checked = Not CBool(S.Properties("DrawGeneral_ShowAxes").DefaultValue)
                f.cb_DrawGeneral_SnapModeOption.Checked = Not CBool(S.Properties("DrawGeneral_SnapModeOption").DefaultValue)
                S.DrawGeneral_SnapSize = "7"
                ' button8 is expected to restore the General tab defaults and refill its controls
                ' from them.
                Raise(f.button8, "OnClick", EventArgs.Empty)
                Assert.Equal(CBool(S.Properties("DrawGeneral_ShowAxes").DefaultValue), S.DrawGeneral_ShowAxes)
                Assert.Equal(S.DrawGeneral_ShowAxes, f.GetShowAxesCheckBox().Checked)
                Assert.Equal(S.DrawGeneral_SnapModeOption, f.cb_DrawGeneral_SnapModeOption.Checked)
                Assert.Equal(CStr(S.Properties("DrawGeneral_SnapSize").DefaultValue), f.tb_DrawGeneral_SnapSize.Text)
            Finally
                ' The three values changed above are put back whatever the outcome.
                S.DrawGeneral_ShowAxes = axes : S.DrawGeneral_SnapModeOption = snap : S.DrawGeneral_SnapSize = size
            End Try
        End Using
    End Sub

End Class
