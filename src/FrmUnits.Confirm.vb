' Confirms a change of measurement units for the truss model and, when asked, rescales the values
' already stored in it. OkButton_Click reads the unit combo boxes and picks one of four paths: it
' rejects an unacceptable selection, saves only decimals when no unit differs, copies units that
' never need conversion, or builds a full UnitsStructure and asks how to treat a non-empty model.
' ApplyUnitChanges converts stored values from the units currently in Model.Units to the new ones,
' and on the Yes answer it runs ahead of SaveUnits. The _awaitingAnswer flag is shared with
' FrmUnits_FormClosing and decides whether closing the form also clicks CancelButton.
Imports System.ComponentModel

Partial Public Class FrmUnits
    Inherits Form

    ''' <summary>
    ''' For each quantity kind whose unit string differs, rewrites every stored GivenValue of that
    ''' kind in place, converting from Model.Units to newOptions. Kinds with equal units are left
    ''' untouched. Model.Units itself is not changed here, so a second call with the same arguments
    ''' would convert the values again. Call it once per change, before the new units are stored.
    ''' </summary>
    Private Sub ApplyUnitChanges(ByVal newOptions As ModelAndAnalysis.UnitsStructure)
        ' A 1-based counter. Each loop reads element iJ - 1, so a count of zero runs no
        ' iterations.
        Dim iJ As Long

        ' update the given value
        If ModelAndAnalysis.Model.Units.Coordinates <> newOptions.Coordinates Then
            ' Indexes run from 0 to NodeCount() - 1. A model with no nodes skips the loop.
            For iJ = 1 To ModelAndAnalysis.Model.NodeCount()
                ' X and Y are both converted as Coordinates. The old units come from Model.Units
                ' and the new ones from newOptions.
                ModelAndAnalysis.Model.Node(iJ - 1).X.GivenValue = UnitConversionTables.ConvertBetweenUnits(ModelAndAnalysis.Model.Node(iJ - 1).X.GivenValue, ModelAndAnalysis.QuantityKind.Coordinates, ModelAndAnalysis.Model.Units, newOptions)
                ModelAndAnalysis.Model.Node(iJ - 1).Y.GivenValue = UnitConversionTables.ConvertBetweenUnits(ModelAndAnalysis.Model.Node(iJ - 1).Y.GivenValue, ModelAndAnalysis.QuantityKind.Coordinates, ModelAndAnalysis.Model.Units, newOptions)
            Next iJ
        End If

        If ModelAndAnalysis.Model.Units.Acceleration <> newOptions.Acceleration Then
            ModelAndAnalysis.Model.AccelerationX.GivenValue = UnitConversionTables.ConvertBetweenUnits(ModelAndAnalysis.Model.AccelerationX.GivenValue, ModelAndAnalysis.QuantityKind.Acceleration, ModelAndAnalysis.Model.Units, newOptions)
            ModelAndAnalysis.Model.AccelerationY.GivenValue = UnitConversionTables.ConvertBetweenUnits(ModelAndAnalysis.Model.AccelerationY.GivenValue, ModelAndAnalysis.QuantityKind.Acceleration, ModelAndAnalysis.Model.Units, newOptions)
        End If

        If ModelAndAnalysis.Model.Units.ElasticModulus <> newOptions.ElasticModulus Then
            ' Materials are counted by NumMATERIALS, so the elastic modulus, density and yield
            ' stress loops all cover the same set.
            For iJ = 1 To ModelAndAnalysis.Model.NumMATERIALS
                ModelAndAnalysis.Model.Material(iJ - 1).ElasticModulus2.GivenValue = UnitConversionTables.ConvertBetweenUnits(ModelAndAnalysis.Model.Material(iJ - 1).ElasticModulus2.GivenValue, ModelAndAnalysis.QuantityKind.ElasticModulus, ModelAndAnalysis.Model.Units, newOptions)
            Next iJ
        End If
        If ModelAndAnalysis.Model.Units.Density <> newOptions.Density Then
            For iJ = 1 To ModelAndAnalysis.Model.NumMATERIALS
                ModelAndAnalysis.Model.Material(iJ - 1).Density2.GivenValue = UnitConversionTables.ConvertBetweenUnits(ModelAndAnalysis.Model.Material(iJ - 1).Density2.GivenValue, ModelAndAnalysis.QuantityKind.Density, ModelAndAnalysis.Model.Units, newOptions)
            Next iJ
        End If

        If ModelAndAnalysis.Model.Units.Stress <> newOptions.Stress Then
            For iJ = 1 To ModelAndAnalysis.Model.NumMATERIALS
                ModelAndAnalysis.Model.Material(iJ - 1).YieldStress.GivenValue = UnitConversionTables.ConvertBetweenUnits(ModelAndAnalysis.Model.Material(iJ - 1).YieldStress.GivenValue, ModelAndAnalysis.QuantityKind.Stress, ModelAndAnalysis.Model.Units, newOptions)
            Next iJ
        End If

        If ModelAndAnalysis.Model.Units.Area <> newOptions.Area Then
            ' Area and moment of inertia live on sections and use NumSECTIONS. The SectionDims
            ' unit is never converted here.
            For iJ = 1 To ModelAndAnalysis.Model.NumSECTIONS
                ModelAndAnalysis.Model.Section(iJ - 1).Area.GivenValue = UnitConversionTables.ConvertBetweenUnits(ModelAndAnalysis.Model.Section(iJ - 1).Area.GivenValue, ModelAndAnalysis.QuantityKind.Area, ModelAndAnalysis.Model.Units, newOptions)
            Next iJ
        End If
        If ModelAndAnalysis.Model.Units.MomentOfInertia <> newOptions.MomentOfInertia Then
            For iJ = 1 To ModelAndAnalysis.Model.NumSECTIONS
                ModelAndAnalysis.Model.Section(iJ - 1).MomentOfInertia2.GivenValue = UnitConversionTables.ConvertBetweenUnits(ModelAndAnalysis.Model.Section(iJ - 1).MomentOfInertia2.GivenValue, ModelAndAnalysis.QuantityKind.MomentOfInertia, ModelAndAnalysis.Model.Units, newOptions)
            Next iJ
        End If

        ' Spring and NodalLoad are indexed by node here, so both loops run over NodeCount() rather
        ' than a count of their own.
        If ModelAndAnalysis.Model.Units.Stiffness <> newOptions.Stiffness Then
            For iJ = 1 To ModelAndAnalysis.Model.NodeCount()
                ModelAndAnalysis.Model.Spring(iJ - 1).KXStif.GivenValue = UnitConversionTables.ConvertBetweenUnits(ModelAndAnalysis.Model.Spring(iJ - 1).KXStif.GivenValue, ModelAndAnalysis.QuantityKind.Stiffness, ModelAndAnalysis.Model.Units, newOptions)
                ModelAndAnalysis.Model.Spring(iJ - 1).KYStif.GivenValue = UnitConversionTables.ConvertBetweenUnits(ModelAndAnalysis.Model.Spring(iJ - 1).KYStif.GivenValue, ModelAndAnalysis.QuantityKind.Stiffness, ModelAndAnalysis.Model.Units, newOptions)
            Next iJ
        End If

        If ModelAndAnalysis.Model.Units.Force <> newOptions.Force Then
            For iJ = 1 To ModelAndAnalysis.Model.NodeCount()
                ModelAndAnalysis.Model.NodalLoad(iJ - 1).FX.GivenValue = UnitConversionTables.ConvertBetweenUnits(ModelAndAnalysis.Model.NodalLoad(iJ - 1).FX.GivenValue, ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units, newOptions)
                ModelAndAnalysis.Model.NodalLoad(iJ - 1).FY.GivenValue = UnitConversionTables.ConvertBetweenUnits(ModelAndAnalysis.Model.NodalLoad(iJ - 1).FY.GivenValue, ModelAndAnalysis.QuantityKind.Force, ModelAndAnalysis.Model.Units, newOptions)
            Next iJ
        End If
        If ModelAndAnalysis.Model.Units.DistributedLoad <> newOptions.DistributedLoad Then
            ' Elemental loads are indexed by element, so this loop runs over NumELEMENTS rather
            ' than NodeCount().
            For iJ = 1 To ModelAndAnalysis.Model.NumELEMENTS
                ModelAndAnalysis.Model.ElementalLoad(iJ - 1).ForceX.GivenValue = UnitConversionTables.ConvertBetweenUnits(ModelAndAnalysis.Model.ElementalLoad(iJ - 1).ForceX.GivenValue, ModelAndAnalysis.QuantityKind.DistributedLoad, ModelAndAnalysis.Model.Units, newOptions)
                ModelAndAnalysis.Model.ElementalLoad(iJ - 1).ForceY.GivenValue = UnitConversionTables.ConvertBetweenUnits(ModelAndAnalysis.Model.ElementalLoad(iJ - 1).ForceY.GivenValue, ModelAndAnalysis.QuantityKind.DistributedLoad, ModelAndAnalysis.Model.Units, newOptions)
            Next iJ
        End If

    End Sub
    ''' <summary>
    ''' The branches are tested in order, so a later branch runs only when every earlier test has
    ''' failed. Only the last branch can convert model values.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfirmButton.Click
        If Not AreComboBoxesAcceptable() Then
            ' The form stays open and nothing is saved, so the user can correct the selection.
            MsgBox(TextDecoder.DecodeString(-1800172152), MsgBoxStyle.Exclamation, TrussSession.ProgramTitle)
            Exit Sub
        ElseIf Not UnitsDifferFromCurrent() Then
            ' When no unit differs from the current ones, only the decimal settings are stored and
            ' the units are not rewritten.
            SaveDecimals()
            My.Forms.FrmMain.SetStatusBarItems()
            _awaitingAnswer = False
            Me.Close()
            Me.Dispose()
            ' In this branch UnitsConfirmed is set after Close and Dispose. The other branches set
            ' it before closing.
            TrussSession.UnitsConfirmed = True
        ElseIf Not AnyConvertedUnitChanged() Then
            ' The converted units match the current ones here, so only units that ApplyUnitChanges
            ' never converts are copied. They go straight into Model.Units, and SaveUnits is not
            ' called.
            ModelAndAnalysis.Model.Units.SectionDims = SectionDimsBox.Text
            ModelAndAnalysis.Model.Units.Angle = AngleBox.Text
            ModelAndAnalysis.Model.Units.Length1 = LengthBox.Text
            ModelAndAnalysis.Model.Units.Volume = VolumeBox2.Text
            ModelAndAnalysis.Model.Units.Mass = MassBox.Text
            ModelAndAnalysis.Model.Units.Moment = MomentBox.Text
            ModelAndAnalysis.Model.Units.Displacement = DisplacementBox.Text
            ModelAndAnalysis.Model.Units.Energy = EnergyBox.Text
            ModelAndAnalysis.Model.Units.Strain = StrainBox.Text
            ModelAndAnalysis.Model.Units.Utilization = UtilizationBox.Text
            SaveDecimals()
            My.Forms.FrmMain.SetStatusBarItems()
            TrussSession.UnitsConfirmed = True
            _awaitingAnswer = False
            Me.Close()
            Me.Dispose()
        Else
            ' Every field of the structure is filled from its box, including the ten that
            ' ApplyUnitChanges never compares.
            Dim NewUnitsOptions As ModelAndAnalysis.UnitsStructure
            NewUnitsOptions.Coordinates = CoordinatesBox.Text
            NewUnitsOptions.Acceleration = AccelerationBox.Text
            NewUnitsOptions.ElasticModulus = ElasticModulusBox.Text
            NewUnitsOptions.Density = DensityBox.Text
            NewUnitsOptions.Stress = StressBox.Text
            NewUnitsOptions.Area = AreaBox.Text
            NewUnitsOptions.MomentOfInertia = MomentOfInertiaBox.Text
            NewUnitsOptions.SectionDims = SectionDimsBox.Text
            NewUnitsOptions.Stiffness = StiffnessBox.Text
            NewUnitsOptions.Force = ForceBox.Text
            NewUnitsOptions.DistributedLoad = DistributedLoadBox.Text
            NewUnitsOptions.Angle = AngleBox.Text
            NewUnitsOptions.Length1 = LengthBox.Text
            NewUnitsOptions.Volume = VolumeBox2.Text
            NewUnitsOptions.Mass = MassBox.Text
            NewUnitsOptions.Moment = MomentBox.Text
            NewUnitsOptions.Displacement = DisplacementBox.Text
            NewUnitsOptions.Energy = EnergyBox.Text
            NewUnitsOptions.Strain = StrainBox.Text
            NewUnitsOptions.Utilization = UtilizationBox.Text

            ' The text is built from the same ten comparisons that ApplyUnitChanges makes, so the
            ' message names exactly the kinds that Yes would convert.
            Dim ListOfChanges As String = String.Empty
            ' Remembers a coordinate change so that the view can be redrawn after the dialog is
            ' closed.
            Dim CooordinationChanged As Boolean = False
            If ModelAndAnalysis.Model.Units.Coordinates <> NewUnitsOptions.Coordinates Then
                ListOfChanges &= TextDecoder.DecodeString(-1800172409)
                CooordinationChanged = True
            End If
            If ModelAndAnalysis.Model.Units.Acceleration <> NewUnitsOptions.Acceleration Then
                ListOfChanges &= TextDecoder.DecodeString(-1800172370)
            End If
            If ModelAndAnalysis.Model.Units.ElasticModulus <> NewUnitsOptions.ElasticModulus Then
                ListOfChanges &= TextDecoder.DecodeString(-1800172368)
            End If
            If ModelAndAnalysis.Model.Units.Density <> NewUnitsOptions.Density Then
                ListOfChanges &= TextDecoder.DecodeString(-1800172327)
            End If
            If ModelAndAnalysis.Model.Units.Stress <> NewUnitsOptions.Stress Then
                ListOfChanges &= TextDecoder.DecodeString(-1800172305)
            End If
            If ModelAndAnalysis.Model.Units.Area <> NewUnitsOptions.Area Then
                ListOfChanges &= TextDecoder.DecodeString(-1800172304)
            End If
            If ModelAndAnalysis.Model.Units.MomentOfInertia <> NewUnitsOptions.MomentOfInertia Then
                ListOfChanges &= TextDecoder.DecodeString(-1800172518)
            End If
            If ModelAndAnalysis.Model.Units.Stiffness <> NewUnitsOptions.Stiffness Then
                ListOfChanges &= TextDecoder.DecodeString(-1800172481)
            End If
            If ModelAndAnalysis.Model.Units.Force <> NewUnitsOptions.Force Then
                ListOfChanges &= TextDecoder.DecodeString(-1800172476)
            End If
            If ModelAndAnalysis.Model.Units.DistributedLoad <> NewUnitsOptions.DistributedLoad Then
                ListOfChanges &= TextDecoder.DecodeString(-1800172440)
            End If
            ' This drops the last two characters of the list (none when the hidden texts that make
            ' it up come out empty).
            ListOfChanges = ListOfChanges.Substring(0, Math.Max(0, ListOfChanges.Length - 2))
            ListOfChanges &= TextDecoder.DecodeString(-1800238788)

            ' An empty model has no values to convert, so the new units are saved without asking.
            Select Case ModelAndAnalysis.Model.IsEmpty()
                Case True
                    SaveDecimals()
                    SaveUnits()
                    TrussSession.UnitsConfirmed = True
                Case False
                    ' When the current units have preset index 0, the user is only informed, and
                    ' the units are saved without converting any values.
                    If ModelAndAnalysis.Model.Units.PresetIndex() = 0 Then
                        MessageBox.Show(TextDecoder.DecodeString(-1800172432), TrussSession.ProgramTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        SaveDecimals()
                        SaveUnits()
                        TrussSession.UnitsConfirmed = True
                    Else
                        ' The same rule applies when the new selection has preset index 0: inform,
                        ' then save without converting.
                        If NewUnitsOptions.PresetIndex() = 0 Then
                            MessageBox.Show(TextDecoder.DecodeString(-1800171688), TrussSession.ProgramTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            SaveDecimals()
                            SaveUnits()
                            TrussSession.UnitsConfirmed = True
                        Else
                            ' WindowTitleUpdater is started with three texts just before the
                            ' question is shown.
                            WindowTitleUpdater.Start(New String() {TextDecoder.DecodeString(-1800223085), TextDecoder.DecodeString(-1800171953), TextDecoder.DecodeString(-1800235681)})
                            ' The question is built from a lead text, the list of changes and a
                            ' closing text. Each of the three answers is handled below.
                            Select Case MessageBox.Show(TextDecoder.DecodeString(-1800171964) & ListOfChanges & TextDecoder.DecodeString(-1800175319), TrussSession.ProgramTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                                Case DialogResult.Yes
                                    SaveDecimals()
                                    ' The conversion runs between SaveDecimals and SaveUnits,
                                    ' while Model.Units still holds the old units that
                                    ' ApplyUnitChanges converts from.
                                    ApplyUnitChanges(NewUnitsOptions)
                                    SaveUnits()
                                    TrussSession.UnitsConfirmed = True

                                Case DialogResult.No
                                    ' No keeps the stored numbers as they are and saves the new
                                    ' units, so the same numbers are then read in the new units.
                                    SaveDecimals()
                                    SaveUnits()
                                    TrussSession.UnitsConfirmed = True

                                ' Returns with the dialog open and _awaitingAnswer still set. The
                                ' status bar is not refreshed and no units are saved.
                                Case DialogResult.Cancel
                                    TrussSession.UnitsConfirmed = False
                                    Exit Sub
                            End Select
                        End If
                    End If
            End Select
            ' Every path of this branch except Cancel reaches this point.
            My.Forms.FrmMain.SetStatusBarItems()
            ' Cleared before Close so that FrmUnits_FormClosing does not also click CancelButton.
            _awaitingAnswer = False
            ' The view is redrawn only when coordinate units changed. The display mode is set to
            ' Model before animating and painting.
            If CooordinationChanged Then
                TrussSession.Display = TrussSession.ViewMode.Model
                ModelRenderer.AnimateView(My.Forms.FrmMain.PictureBox1, TrussSession.CurrentInput, False, True, TrussSession.Display)
                ModelRenderer.PaintToPictureBox(My.Forms.FrmMain.PictureBox1, TrussSession.CurrentInput, TrussSession.Display)
            End If
            Me.Close()
            Me.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Runs on every close, including closes started from OkButton_Click, and records a model
    ''' change each time. If a close comes while _awaitingAnswer is still set, for example from the
    ''' window's close box, it clicks CancelButton.
    ''' </summary>
    Private Sub FrmUnits_FormClosing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ViewHelpers.RecordModelChange()
        If _awaitingAnswer Then
            CancelButton.PerformClick()
        End If
    End Sub
    Private Sub MarkLoadComplete(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' JustLoadedForm stays set from load until the form is first shown, then it is cleared.
        JustLoadedForm = False
    End Sub
    Private Sub HelpButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowHelpButton.Click
        ' Opens a help topic in the help file named by App_HelpFile in the settings. The topic
        ' name comes from TextDecoder.
        Help.ShowHelp(ParentForm, SettingsAccess.GetSettings().App_HelpFile, HelpNavigator.Topic, TextDecoder.DecodeString(-1800175365))
    End Sub
End Class
