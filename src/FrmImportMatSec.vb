Imports System.IO

''' <summary>
''' Dialog that loads a database model file into a separate structure, then appends its materials
''' and sections to ModelAndAnalysis.Model, converting values when the units differ.
''' </summary>
Public Class FrmImportMatSec

    ''' <summary>
    ''' Every close of the form records a model change, whether or not anything was imported.
    ''' </summary>
    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ViewHelpers.RecordModelChange()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' CancelBtn is the form's CancelButton, so pressing Escape also lands here and disposes the
    ''' dialog without importing.
    ''' </summary>
    Private Sub CancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        Me.Dispose()
    End Sub

    '****************************************************************************************
    'Show help
    Private Sub HelpClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpBtn.Click
        ' The help file path comes from the application settings, not from HelpProv.HelpNamespace.
        ' Only the topic keyword set on this form is reused.
        System.Windows.Forms.Help.ShowHelp(Me.ParentForm, SettingsAccess.GetSettings().App_HelpFile, System.Windows.Forms.HelpNavigator.Topic, _
                                           Me.HelpProv.GetHelpKeyword(Me))
    End Sub

    'Import Materials and Sections from Data Base*********************************************
    '*****************************************************************************************
    Private Sub ImportClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click

        ' Handles OkBtn. It loads the database, picks a conversion mode, appends materials and
        ' sections in one of two modes, and reports how many were added.
        Dim ConvertValues As Boolean
        Dim DbMessageLine As String = String.Empty
        Dim strMessage As String = String.Empty
        Dim ValuesChecked As Boolean = True
        Dim ReplaceUnits, SameUnits As Boolean
        Dim MatNoTotal As Integer = 0
        Dim SectNoTotal As Integer = 0

        Dim MY_MODELS_DATA_FROM_DATABASE As New ModelAndAnalysis.ModelStructure()

        Dim InputFromDB As TrussSession.AnalysisInput = Nothing
        ' The database goes into its own structure, so the current model is untouched until the
        ' loops below. If loading returns False, the dialog closes before any session state
        ' changes.
        If Not ModelFileIO.LoadModel(MY_MODELS_DATA_FROM_DATABASE, InputFromDB, False, String.Empty, True, String.Empty) Then
            Me.Close()
            Exit Sub
        End If

        TrussSession.Display = TrussSession.ViewMode.Model
        TrussSession.CurrentTool = TrussSession.ToolMode.Normal

        My.Forms.FrmMain.PictureBox1.Cursor = Cursors.Cross

        'how many materials were in the database file ?
        Dim NumberOfMatsFromDB As Integer = CInt(MY_MODELS_DATA_FROM_DATABASE.NumMATERIALS) 'Check if the database have materials
        ' Both counts are read once here. They stay fixed while the model counts grow below.
        Dim NumberOfSectsFromDB As Integer = CInt(MY_MODELS_DATA_FROM_DATABASE.NumSECTIONS) 'Check if the database have sections

        'check the units; if different conversion is needed
        Dim UnitsFromDB As String = MY_MODELS_DATA_FROM_DATABASE.Units.ElasticModulus
        Dim UnitsFromDbD As String = MY_MODELS_DATA_FROM_DATABASE.Units.Density
        Dim UnitsFromDbS As String = MY_MODELS_DATA_FROM_DATABASE.Units.Stress
        Dim UnitsFromDbA As String = MY_MODELS_DATA_FROM_DATABASE.Units.Area
        Dim UnitsFromDbI As String = MY_MODELS_DATA_FROM_DATABASE.Units.MomentOfInertia

        ' ReplaceUnits is True only when all five database units equal the BlankUnits entries.
        If UnitsFromDB = ModelAndAnalysis.BlankUnits.ElasticModulus _
        AndAlso UnitsFromDbD = ModelAndAnalysis.BlankUnits.Density _
        AndAlso UnitsFromDbS = ModelAndAnalysis.BlankUnits.Stress _
        AndAlso UnitsFromDbA = ModelAndAnalysis.BlankUnits.Area _
        AndAlso UnitsFromDbI = ModelAndAnalysis.BlankUnits.MomentOfInertia _
        Then
            ReplaceUnits = True
        Else
            ReplaceUnits = False
        End If

        ' SameUnits is True only when all five database units equal the current model units.
        If UnitsFromDB = ModelAndAnalysis.Model.Units.ElasticModulus _
        AndAlso UnitsFromDbD = ModelAndAnalysis.Model.Units.Density _
        AndAlso UnitsFromDbS = ModelAndAnalysis.Model.Units.Stress _
        AndAlso UnitsFromDbA = ModelAndAnalysis.Model.Units.Area _
        AndAlso UnitsFromDbI = ModelAndAnalysis.Model.Units.MomentOfInertia _
        Then
            SameUnits = True
        Else
            SameUnits = False
        End If

        ' The first true case wins, so SameUnits takes precedence over ReplaceUnits. Only the Case
        ' Else path can set ConvertValues, and so only that path converts values. Every other case copies
        ' values unchanged.
        Select Case True

            Case SameUnits         'units from database materials are the same as the model materials
                ConvertValues = False
                DbMessageLine = "Units are IDENTICAL Materials imported with same values."

            Case ReplaceUnits AndAlso ModelAndAnalysis.Model.HasDefaultUnits()
                ConvertValues = False
                DbMessageLine = "Units are the same, Materials imported with units changed to be same with model in database"

            Case ReplaceUnits AndAlso Not ModelAndAnalysis.Model.HasDefaultUnits()
                ConvertValues = False
                ' DbMessageLine is shown only in the combined report. In Case Else it stays empty.
                DbMessageLine = "Working cubes modulus, bending tensile modulus and" & vbCrLf _
                   & "bending compressive modulus are converted in comp. unit system also." & vbCrLf _
                   & "After converting the result will be in the component unit system. "

            Case ModelAndAnalysis.Model.HasDefaultUnits() _
                AndAlso Not ReplaceUnits
                ConvertValues = False
                DbMessageLine = "Used in V 2.6 and before." & vbCrLf _
                    & "Using values from previous versions could generate errors." & vbCrLf _
                    & "Are you shure that the materials from database " & vbCrLf _
                    & "are in correct units?"

            Case Else
                WindowTitleUpdater.Start(New String() {"Yes", "No", "Ok"})
                Select Case System.Windows.Forms.MessageBox.Show( _
                    "Are you shure to Import Materials from Database?" _
                       , TrussSession.ProgramTitle, System.Windows.Forms.MessageBoxButtons.YesNoCancel, _
                        System.Windows.Forms.MessageBoxIcon.Question)

                    Case System.Windows.Forms.DialogResult.Cancel
                        ' Cancel leaves the dialog open with nothing imported. The view and tool
                        ' modes set above keep their new values.
                        Exit Sub

                    Case System.Windows.Forms.DialogResult.Yes
                        ConvertValues = True

                    Case System.Windows.Forms.DialogResult.No
                        ConvertValues = False
                End Select

        End Select


        ' With MaterialValuesCheck unchecked, every database material is appended. With it
        ' checked, only materials not already present are added.
        If Me.MaterialsCheck.Checked Then

            If Me.MaterialValuesCheck.Checked = False Then
                ModelAndAnalysis.Model.NumMATERIALS += NumberOfMatsFromDB 'model number of Materials
                MatNoTotal += NumberOfMatsFromDB
                ' The count is raised first, and the array is then resized to match. ReDim
                ' Preserve keeps the existing entries.
                ReDim Preserve ModelAndAnalysis.Model.Material(0 To CInt(ModelAndAnalysis.Model.NumMATERIALS - 1))

                For i As Integer = 1 To NumberOfMatsFromDB
                    ' New slots sit after the old ones. For example, a model with 3 materials and
                    ' a database with 2 gives NumMATERIALS 5, and i = 1 and 2 write slots 3 and 4.
                    ' Only the name and the three given values are set on each new entry.
                    ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.NumMATERIALS - NumberOfMatsFromDB + i - 1)).Name = MY_MODELS_DATA_FROM_DATABASE.Material(i - 1).Name
                    If ConvertValues = False Then
                        ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.NumMATERIALS - NumberOfMatsFromDB + i - 1)).ElasticModulus2.GivenValue = MY_MODELS_DATA_FROM_DATABASE.Material(i - 1).ElasticModulus2.GivenValue
                        ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.NumMATERIALS - NumberOfMatsFromDB + i - 1)).Density2.GivenValue = MY_MODELS_DATA_FROM_DATABASE.Material(i - 1).Density2.GivenValue
                        ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.NumMATERIALS - NumberOfMatsFromDB + i - 1)).YieldStress.GivenValue = MY_MODELS_DATA_FROM_DATABASE.Material(i - 1).YieldStress.GivenValue
                    Else
                        ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.NumMATERIALS - NumberOfMatsFromDB + i - 1)).ElasticModulus2.GivenValue = UnitConversionTables.ConvertBetweenUnits(MY_MODELS_DATA_FROM_DATABASE.Material(i - 1).ElasticModulus2.GivenValue, ModelAndAnalysis.QuantityKind.ELASTICMODULUS, MY_MODELS_DATA_FROM_DATABASE.Units, ModelAndAnalysis.Model.Units)
                        ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.NumMATERIALS - NumberOfMatsFromDB + i - 1)).Density2.GivenValue = UnitConversionTables.ConvertBetweenUnits(MY_MODELS_DATA_FROM_DATABASE.Material(i - 1).Density2.GivenValue, ModelAndAnalysis.QuantityKind.DENSITY, MY_MODELS_DATA_FROM_DATABASE.Units, ModelAndAnalysis.Model.Units)
                        ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.NumMATERIALS - NumberOfMatsFromDB + i - 1)).YieldStress.GivenValue = UnitConversionTables.ConvertBetweenUnits(MY_MODELS_DATA_FROM_DATABASE.Material(i - 1).YieldStress.GivenValue, ModelAndAnalysis.QuantityKind.STRESS, MY_MODELS_DATA_FROM_DATABASE.Units, ModelAndAnalysis.Model.Units)
                    End If
                Next

            ElseIf Me.MaterialValuesCheck.Checked = ValuesChecked Then

                For matnb As Integer = 1 To NumberOfMatsFromDB

                    Dim MatName As String = MY_MODELS_DATA_FROM_DATABASE.Material(matnb - 1).Name
                    Dim MatE, MatDens, MatFy As Double

                    ' Values are converted before the comparison, so an existing entry matches
                    ' only in the model's units.
                    If Not ConvertValues Then
                        MatE = MY_MODELS_DATA_FROM_DATABASE.Material(matnb - 1).ElasticModulus2.GivenValue
                        MatDens = MY_MODELS_DATA_FROM_DATABASE.Material(matnb - 1).Density2.GivenValue
                        MatFy = MY_MODELS_DATA_FROM_DATABASE.Material(matnb - 1).YieldStress.GivenValue
                    Else
                        MatE = UnitConversionTables.ConvertBetweenUnits(MY_MODELS_DATA_FROM_DATABASE.Material(matnb - 1).ElasticModulus2.GivenValue, ModelAndAnalysis.QuantityKind.ELASTICMODULUS, MY_MODELS_DATA_FROM_DATABASE.Units, ModelAndAnalysis.Model.Units)
                        MatDens = UnitConversionTables.ConvertBetweenUnits(MY_MODELS_DATA_FROM_DATABASE.Material(matnb - 1).Density2.GivenValue, ModelAndAnalysis.QuantityKind.DENSITY, MY_MODELS_DATA_FROM_DATABASE.Units, ModelAndAnalysis.Model.Units)
                        MatFy = UnitConversionTables.ConvertBetweenUnits(MY_MODELS_DATA_FROM_DATABASE.Material(matnb - 1).YieldStress.GivenValue, ModelAndAnalysis.QuantityKind.STRESS, MY_MODELS_DATA_FROM_DATABASE.Units, ModelAndAnalysis.Model.Units)

                    End If

                    Dim IsMaterial As Boolean = False
                    ' A match needs the same name and exactly equal doubles for all three values.
                    ' The same name with any different value is added as a further entry with that
                    ' name. Entries added earlier in this loop are searched too, so a material
                    ' repeated in the database file is added only once.
                    For index As Long = 1 To ModelAndAnalysis.Model.NumMATERIALS

                        'check if the material is in the model
                        If ModelAndAnalysis.Model.Material(CInt(index - 1)).Name = MatName _
                            AndAlso ModelAndAnalysis.Model.Material(CInt(index - 1)).ElasticModulus2.GivenValue = MatE _
                            AndAlso ModelAndAnalysis.Model.Material(CInt(index - 1)).Density2.GivenValue = MatDens _
                            AndAlso ModelAndAnalysis.Model.Material(CInt(index - 1)).YieldStress.GivenValue = MatFy _
                            Then
                            IsMaterial = True
                            Exit For
                        Else
                            Continue For
                        End If

                    Next

                    If IsMaterial = False Then

                        ' The array grows by one slot per added material. The new entry is always
                        ' the last slot.
                        ModelAndAnalysis.Model.NumMATERIALS += 1   'the material from database will be imported as new
                        MatNoTotal += 1

                        ReDim Preserve ModelAndAnalysis.Model.Material(0 To CInt(ModelAndAnalysis.Model.NumMATERIALS - 1))
                        ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.NumMATERIALS - 1)).Name = MatName
                        ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.NumMATERIALS - 1)).ElasticModulus2.GivenValue = MatE
                        ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.NumMATERIALS - 1)).Density2.GivenValue = MatDens
                        ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.NumMATERIALS - 1)).YieldStress.GivenValue = MatFy

                    End If
                Next

            End If

        End If

        If Me.SectionsCheck.Checked Then

            ' Sections follow the same two modes as materials, comparing name, area and moment of
            ' inertia.
            If Me.SectionValuesCheck.Checked = False Then
                ModelAndAnalysis.Model.NumSECTIONS += NumberOfSectsFromDB 'model sections
                SectNoTotal += NumberOfSectsFromDB

                ReDim Preserve ModelAndAnalysis.Model.Section(0 To CInt(ModelAndAnalysis.Model.NumSECTIONS - 1))
                ' Same offset as for materials: slot = NumSECTIONS - NumberOfSectsFromDB + i - 1.
                For i As Integer = 1 To NumberOfSectsFromDB
                    ModelAndAnalysis.Model.Section(CInt(ModelAndAnalysis.Model.NumSECTIONS - NumberOfSectsFromDB + i - 1)).Name = MY_MODELS_DATA_FROM_DATABASE.Section(i - 1).Name

                    If ConvertValues = False Then
                        ModelAndAnalysis.Model.Section(CInt(ModelAndAnalysis.Model.NumSECTIONS - NumberOfSectsFromDB + i - 1)).Area.GivenValue = MY_MODELS_DATA_FROM_DATABASE.Section(i - 1).Area.GivenValue
                        ModelAndAnalysis.Model.Section(CInt(ModelAndAnalysis.Model.NumSECTIONS - NumberOfSectsFromDB + i - 1)).MomentOfInertia2.GivenValue = MY_MODELS_DATA_FROM_DATABASE.Section(i - 1).MomentOfInertia2.GivenValue
                    Else
                        ModelAndAnalysis.Model.Section(CInt(ModelAndAnalysis.Model.NumSECTIONS - NumberOfSectsFromDB + i - 1)).Area.GivenValue = UnitConversionTables.ConvertBetweenUnits(MY_MODELS_DATA_FROM_DATABASE.Section(i - 1).Area.GivenValue, ModelAndAnalysis.QuantityKind.AREA, MY_MODELS_DATA_FROM_DATABASE.Units, ModelAndAnalysis.Model.Units)
                        ModelAndAnalysis.Model.Section(CInt(ModelAndAnalysis.Model.NumSECTIONS - NumberOfSectsFromDB + i - 1)).MomentOfInertia2.GivenValue = UnitConversionTables.ConvertBetweenUnits(MY_MODELS_DATA_FROM_DATABASE.Section(i - 1).MomentOfInertia2.GivenValue, ModelAndAnalysis.QuantityKind.MomentOfInertia, MY_MODELS_DATA_FROM_DATABASE.Units, ModelAndAnalysis.Model.Units)
                    End If
                Next

            ElseIf Me.SectionValuesCheck.Checked = ValuesChecked Then

                For sectnb As Integer = 1 To NumberOfSectsFromDB
                    Dim SectName As String = MY_MODELS_DATA_FROM_DATABASE.Section(sectnb - 1).Name
                    Dim SectArea, SectMoI As Double

                    If Not ConvertValues Then
                        SectArea = MY_MODELS_DATA_FROM_DATABASE.Section(sectnb - 1).Area.GivenValue
                        SectMoI = MY_MODELS_DATA_FROM_DATABASE.Section(sectnb - 1).MomentOfInertia2.GivenValue
                    Else
                        SectArea = UnitConversionTables.ConvertBetweenUnits(MY_MODELS_DATA_FROM_DATABASE.Section(sectnb - 1).Area.GivenValue, ModelAndAnalysis.QuantityKind.AREA, MY_MODELS_DATA_FROM_DATABASE.Units, ModelAndAnalysis.Model.Units)
                        SectMoI = UnitConversionTables.ConvertBetweenUnits(MY_MODELS_DATA_FROM_DATABASE.Section(sectnb - 1).MomentOfInertia2.GivenValue, ModelAndAnalysis.QuantityKind.MomentOfInertia, MY_MODELS_DATA_FROM_DATABASE.Units, ModelAndAnalysis.Model.Units)
                    End If

                    Dim IsSection As Boolean = False
                    ' The match is exact on all three fields after conversion. Sections added
                    ' earlier in this loop are included in the search.
                    For sectindex As Long = 1 To ModelAndAnalysis.Model.NumSECTIONS

                        'check if the section is in the model
                        If ModelAndAnalysis.Model.Section(CInt(sectindex - 1)).Name = SectName _
                            AndAlso ModelAndAnalysis.Model.Section(CInt(sectindex - 1)).Area.GivenValue = SectArea _
                            AndAlso ModelAndAnalysis.Model.Section(CInt(sectindex - 1)).MomentOfInertia2.GivenValue = SectMoI _
                            Then
                            IsSection = True
                            Exit For
                        Else
                            Continue For
                        End If

                    Next

                    If IsSection = False Then

                        ModelAndAnalysis.Model.NumSECTIONS += 1   'the section from database will be imported again, new
                        SectNoTotal += 1

                        ReDim Preserve ModelAndAnalysis.Model.Section(0 To CInt(ModelAndAnalysis.Model.NumSECTIONS - 1))
                        ModelAndAnalysis.Model.Section(CInt(ModelAndAnalysis.Model.NumSECTIONS - 1)).Name = SectName
                        ModelAndAnalysis.Model.Section(CInt(ModelAndAnalysis.Model.NumSECTIONS - 1)).Area.GivenValue = SectArea
                        ModelAndAnalysis.Model.Section(CInt(ModelAndAnalysis.Model.NumSECTIONS - 1)).MomentOfInertia2.GivenValue = SectMoI

                    End If
                Next
            End If

        End If

        ' The report depends on the two top check boxes. If neither is checked, the message box is
        ' shown with empty text.
        If Me.MaterialsCheck.Checked AndAlso Me.SectionsCheck.Checked Then
            ' The database name is the file name part of TrussSession.CurrentFilePath.
            strMessage = strMessage & "The database: " & Path.GetFileName(TrussSession.CurrentFilePath) & vbCrLf
            strMessage = strMessage & DbMessageLine & vbCrLf & vbCrLf
            strMessage = strMessage & "The number of Materials in database: " & NumberOfMatsFromDB & vbCrLf
            ' MatNoTotal counts only the materials added in this run. For example, appending a
            ' 4-material database reports 4. In the skip mode with 1 material already present, it
            ' reports 3.
            strMessage = strMessage & "The number of Materials in model for use with this database: " & MatNoTotal & vbCrLf & vbCrLf
            strMessage = strMessage & "The number of Sections: " & NumberOfSectsFromDB & vbCrLf
            strMessage = strMessage & "The number of Sections in the Model: " & SectNoTotal & vbCrLf
        ElseIf Me.MaterialsCheck.Checked AndAlso Not Me.SectionsCheck.Checked Then
            strMessage = strMessage & "The materials database: " & Path.GetFileName(TrussSession.CurrentFilePath) & vbCrLf
            strMessage = strMessage & "The number of Materials in database: " & NumberOfMatsFromDB & vbCrLf
            strMessage = strMessage & "The number of Materials in model for use with this database: " & MatNoTotal & vbCrLf
        ElseIf Not Me.MaterialsCheck.Checked AndAlso Me.SectionsCheck.Checked Then
            strMessage = strMessage & "The sections database: " & Path.GetFileName(TrussSession.CurrentFilePath) & vbCrLf
            strMessage = strMessage & "The number of Sections: " & NumberOfSectsFromDB & vbCrLf
            strMessage = strMessage & "The number of Sections in the Model: " & SectNoTotal & vbCrLf
        End If
        MsgBox(strMessage, MsgBoxStyle.Information, TrussSession.ProgramTitle)

        ' The dialog is disposed only after the report, on every path except the Cancel answer
        ' above.
        Me.Close()

    End Sub

End Class
