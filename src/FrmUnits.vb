' Defines a designer-built settings form of labels, combo boxes, numeric up-down boxes, a grouped
' set of radio buttons, a check box and buttons, and the constructor that sets it up. Construction
' runs in a fixed order: the DoNotUpdateSettingsFromControls flag is raised, InitializeComponent
' builds the controls, PopulateComboBoxes runs, and only then is the flag lowered. The flag and
' JustLoadedForm are public fields, so code inside or outside the class can read them to tell
' setup-time activity apart from later changes.
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmUnits
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These numbered control fields are declared empty here and get their instances when
    ''' InitializeComponent runs inside New, so they are Nothing until that call has returned.
    ''' </summary>
    Private _unitLabel1 As System.Windows.Forms.Label
    Private _unitLabel2 As System.Windows.Forms.Label
    Private _unitLabel3 As System.Windows.Forms.Label
    Private _unitLabel4 As System.Windows.Forms.Label
    Private _unitLabel5 As System.Windows.Forms.Label
    Private _unitCombo1 As System.Windows.Forms.ComboBox
    Private _unitCombo2 As System.Windows.Forms.ComboBox
    Private _unitCombo3 As System.Windows.Forms.ComboBox
    Private _unitCombo4 As System.Windows.Forms.ComboBox
    Private _unitCombo5 As System.Windows.Forms.ComboBox
    Private _unitCombo6 As System.Windows.Forms.ComboBox
    Private _unitLabel6 As System.Windows.Forms.Label
    Private _unitCombo7 As System.Windows.Forms.ComboBox
    Private _unitLabel7 As System.Windows.Forms.Label
    Private _unitCombo8 As System.Windows.Forms.ComboBox
    Private _unitLabel8 As System.Windows.Forms.Label
    Private _unitCombo9 As System.Windows.Forms.ComboBox
    Private _unitLabel9 As System.Windows.Forms.Label
    Private _unitCombo10 As System.Windows.Forms.ComboBox
    Private _unitLabel10 As System.Windows.Forms.Label
    Private _unitCombo11 As System.Windows.Forms.ComboBox
    Private _unitLabel11 As System.Windows.Forms.Label
    Private _unitCombo12 As System.Windows.Forms.ComboBox
    Private _unitLabel12 As System.Windows.Forms.Label
    Private _unitCombo13 As System.Windows.Forms.ComboBox
    Private _unitLabel13 As System.Windows.Forms.Label
    Private _unitNumeric1 As System.Windows.Forms.NumericUpDown
    Private _unitNumeric2 As System.Windows.Forms.NumericUpDown
    Private _unitLabel14 As System.Windows.Forms.Label
    Private _unitNumeric3 As System.Windows.Forms.NumericUpDown
    Private _unitLabel15 As System.Windows.Forms.Label
    Private _unitNumeric4 As System.Windows.Forms.NumericUpDown
    Private _unitNumeric5 As System.Windows.Forms.NumericUpDown
    Private _unitLabel16 As System.Windows.Forms.Label
    Private _unitNumeric6 As System.Windows.Forms.NumericUpDown
    Private _unitLabel17 As System.Windows.Forms.Label
    Private _unitNumeric7 As System.Windows.Forms.NumericUpDown
    Private _unitNumeric8 As System.Windows.Forms.NumericUpDown
    Private _unitNumeric9 As System.Windows.Forms.NumericUpDown
    Private _unitCombo14 As System.Windows.Forms.ComboBox
    Private _unitLabel18 As System.Windows.Forms.Label
    Private _unitCombo15 As System.Windows.Forms.ComboBox
    Private _unitNumeric10 As System.Windows.Forms.NumericUpDown
    Private _unitLabel19 As System.Windows.Forms.Label
    Private _unitCombo16 As System.Windows.Forms.ComboBox
    Private _unitLabel20 As System.Windows.Forms.Label
    Private _unitNumeric11 As System.Windows.Forms.NumericUpDown
    Private _unitLabel21 As System.Windows.Forms.Label
    ''' <summary>
    ''' The named controls follow the same rule as the numbered ones: they stay Nothing until
    ''' InitializeComponent has run.
    ''' </summary>
    Private TitleLabel As System.Windows.Forms.Label
    Private HeaderLabel As System.Windows.Forms.Label
    Private VolumeBox As System.Windows.Forms.ComboBox
    Private MassBox2 As System.Windows.Forms.ComboBox
    Private AccelerationPrecision As System.Windows.Forms.NumericUpDown
    Private AnglePrecision2 As System.Windows.Forms.NumericUpDown
    Private DistributedLoadPrecision2 As System.Windows.Forms.NumericUpDown
    Private StiffnessPrecision2 As System.Windows.Forms.NumericUpDown
    Private SectionDimsPrecision2 As System.Windows.Forms.NumericUpDown
    Private MomentOfInertiaPrecision2 As System.Windows.Forms.NumericUpDown
    Private AreaPrecision2 As System.Windows.Forms.NumericUpDown
    Private ElasticModulusPrecision As System.Windows.Forms.NumericUpDown
    Private DensityPrecision2 As System.Windows.Forms.NumericUpDown
    Private UnitSystemGroup2 As System.Windows.Forms.GroupBox
    Private Option3Radio2 As System.Windows.Forms.RadioButton
    Private Option0Radio2 As System.Windows.Forms.RadioButton
    Private Option2Radio2 As System.Windows.Forms.RadioButton
    Private Option1Radio As System.Windows.Forms.RadioButton
    Private OptionsPanel As System.Windows.Forms.Panel
    Private Option4Radio2 As System.Windows.Forms.RadioButton
    Private UtilizationBox2 As System.Windows.Forms.ComboBox
    Private StrainBox2 As System.Windows.Forms.ComboBox
    Private CaptionLabel As System.Windows.Forms.Label
    Private DescriptionLabel As System.Windows.Forms.Label
    Private FooterLabel As System.Windows.Forms.Label
    Private ConfirmButton2 As System.Windows.Forms.Button
    Private HelpToolTip As System.Windows.Forms.ToolTip
    Private CancelButton2 As System.Windows.Forms.Button
    Private AutoDecimalsCheck2 As System.Windows.Forms.CheckBox
    Private ResetButton2 As System.Windows.Forms.Button

#Region "Form Data"
    Public Sub New()

        ' The flag goes up before any control exists, so anything that reads it while controls are
        ' being created or filled sees True.
        DoNotUpdateSettingsFromControls = True

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' This call comes after InitializeComponent because the combo boxes it works on must
        ' already exist, and before the flag is lowered so it runs under the same guard.
        PopulateComboBoxes()

        ' The flag is lowered only once both setup calls have returned; from then on it reads
        ' False until other code sets it again.
        DoNotUpdateSettingsFromControls = False

    End Sub

    ''' <summary>
    ''' Each new form instance starts with this field set to True, and nothing in the constructor
    ''' changes it.
    ''' </summary>
    Private _awaitingAnswer As Boolean = True

    ''' <summary>
    ''' As an uninitialized Boolean it would read False, so the explicit True in New is what makes
    ''' the setup window visible to readers of this field.
    ''' </summary>
    Public DoNotUpdateSettingsFromControls As Boolean
    ''' <summary>
    ''' New never clears this field, so it is still True when the constructor returns and stays True
    ''' until other code sets it to False.
    ''' </summary>
    Public JustLoadedForm As Boolean = True
#End Region
End Class
