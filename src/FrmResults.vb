' Declares the controls and public state of a results window: tab pages with grids for nodes,
' elements, reactions and checks, a notes tab, display check boxes, unit radio buttons, paging
' buttons, and export, print, save and help buttons. The control fields are private, so only this
' class can reach them. The column header texts and the validation fields are public, so the code
' that creates the form can fill or read them. The constructor raises the just-loaded flag before
' InitializeComponent runs, and that flag is the only field this file gives a value.
Imports System.Text.StringBuilder
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmResults
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Component container in the usual WinForms designer pattern; neither its declaration nor the
    ''' constructor assigns it, so it starts as Nothing.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Tab pages come paired with the grid they show: nodes, elements, reactions and, further down,
    ''' checks. The notes page holds a rich text box instead of a grid.
    ''' </summary>
    Private NodesTabPage As System.Windows.Forms.TabPage
    Private NodesGrid As System.Windows.Forms.DataGridView
    Private ElementsTabPage As System.Windows.Forms.TabPage
    Private ElementsGrid As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The trailing digit here, as in SaveButton2 and ExportButton2, is part of the field name as
    ''' declared.
    ''' </summary>
    Private ResultsTabControl2 As System.Windows.Forms.TabControl
    Private ReactionsTabPage As System.Windows.Forms.TabPage
    Private ReactionsGrid As System.Windows.Forms.DataGridView
    Private GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Private CopyCellMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private ReactionsNoteLabel As System.Windows.Forms.Label
    Private NotesTabPage As System.Windows.Forms.TabPage
    Private NotesTextBox As System.Windows.Forms.RichTextBox
    Private CloseButton As System.Windows.Forms.Button
    Private SaveButton2 As System.Windows.Forms.Button
    Private HintToolTip As System.Windows.Forms.ToolTip
    Private TitleLabel As System.Windows.Forms.Label
    Private SubtitleLabel As System.Windows.Forms.Label
    Private MaxLoadLabel As System.Windows.Forms.Label
    Private MinLoadLabel As System.Windows.Forms.Label
    Private SpanLabel As System.Windows.Forms.Label
    Private HeightLabel As System.Windows.Forms.Label
    Private WidthLabel As System.Windows.Forms.Label
    Private TotalLabel As System.Windows.Forms.Label
    Private ExportButton2 As System.Windows.Forms.Button
    Private PrintButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Radio buttons that share a container are mutually exclusive in WinForms, so checking force
    ''' units clears displacement units and the reverse.
    ''' </summary>
    Private ForceUnitsRadio As System.Windows.Forms.RadioButton
    Private DisplacementUnitsRadio As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Each check box holds an independent on or off choice; unlike the radio buttons above, any
    ''' number of them can be checked at once.
    ''' </summary>
    Private ShowNodesCheck As System.Windows.Forms.CheckBox
    Private ShowElementsCheck As System.Windows.Forms.CheckBox
    Private ShowReactionsCheck As System.Windows.Forms.CheckBox
    Private LogoPictureBox As System.Windows.Forms.PictureBox
    Private IconImageList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' First, previous, next and last page buttons for stepping through pages of output.
    ''' </summary>
    Private PrevPageButton As System.Windows.Forms.Button
    Private NextPageButton As System.Windows.Forms.Button
    Private FirstPageButton As System.Windows.Forms.Button
    Private LastPageButton As System.Windows.Forms.Button
    Private ShowLabelsCheck As System.Windows.Forms.CheckBox
    Private ShowGridCheck As System.Windows.Forms.CheckBox
    Private ShowDeformedCheck As System.Windows.Forms.CheckBox
    Private ShowScaleCheck As System.Windows.Forms.CheckBox
    Private ShowLegendCheck As System.Windows.Forms.CheckBox
    Private ShowAxesCheck As System.Windows.Forms.CheckBox
    Private ScaleLabel As System.Windows.Forms.Label
    Private ScaleTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' An ErrorProvider shows an error icon beside any control it is given an error text for.
    ''' </summary>
    Private InputErrorProvider As System.Windows.Forms.ErrorProvider
    Private ContextHelpProvider As System.Windows.Forms.HelpProvider
    Private HelpButton As System.Windows.Forms.Button
    Private ChecksTabPage As System.Windows.Forms.TabPage
    Private ChecksGrid As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The checks grid has three declared text columns: element, value and status.
    ''' </summary>
    Private ChecksElementColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private ChecksValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private ChecksStatusColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private ChecksExportButton As System.Windows.Forms.Button
    Private ChecksPrintButton As System.Windows.Forms.Button
    Private ChecksIconPictureBox As System.Windows.Forms.PictureBox
    Private ChecksStatusPictureBox As System.Windows.Forms.PictureBox
    Private ChecksWarningPictureBox As System.Windows.Forms.PictureBox
    Private ChecksRefreshButton As System.Windows.Forms.Button
    Private ChecksShowAllCheck As System.Windows.Forms.CheckBox
    Private ChecksTitleLabel As System.Windows.Forms.Label
    Private ChecksNoteLabel As System.Windows.Forms.Label
    Private ChecksMaxLabel As System.Windows.Forms.Label
    Private ChecksMinLabel As System.Windows.Forms.Label
    Private ChecksSumLabel As System.Windows.Forms.Label
    Private ChecksAvgLabel As System.Windows.Forms.Label
    Private ChecksCountLabel As System.Windows.Forms.Label
    Private ChecksFlagLabel As System.Windows.Forms.Label
    Private EquilIconPictureBox As System.Windows.Forms.PictureBox
    Private EquilStatusPictureBox As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Six text columns for the equilibrium results: force X, force Y, moment, error, tolerance and
    ''' status.
    ''' </summary>
    Private EquilForceXColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private EquilForceYColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private EquilMomentColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private EquilErrorColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private EquilToleranceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private EquilStatusColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private EquilExportButton As System.Windows.Forms.Button
    Private EquilPrintButton As System.Windows.Forms.Button
    Private EquilRefreshButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Energy columns for strain, kinetic, potential, total and error; three more, for dissipation,
    ''' work and balance, follow further down, for eight in all.
    ''' </summary>
    Private EnergyStrainColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private EnergyKineticColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private EnergyPotentialColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private EnergyTotalColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private EnergyErrorColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private EnergyExportButton As System.Windows.Forms.Button
    Private EnergyTitleLabel As System.Windows.Forms.Label
    Private EnergyNoteLabel As System.Windows.Forms.Label
    Private EnergyShowAllCheck As System.Windows.Forms.CheckBox
    Private EnergyMaxLabel As System.Windows.Forms.Label
    Private EnergyMinLabel As System.Windows.Forms.Label
    Private EnergyShowStrainCheck As System.Windows.Forms.CheckBox
    Private EnergyShowKineticCheck As System.Windows.Forms.CheckBox
    Private EnergyDissipationColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private EnergyWorkColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private EnergyBalanceColumn As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Public and set to True by the constructor; no code in this file clears it.
    ''' </summary>
    Public JustLoadedForm As Boolean

    'Column texts set by the form creator at run time
    Public NodeDisplCol0Text As String
    Public NodeDisplCol1Text As String
    Public NodeDisplCol2Text As String

    ''' <summary>
    ''' Five element header texts, for indices 0 to 4.
    ''' </summary>
    Public ElemCol0Text As String
    Public ElemCol1Text As String
    Public ElemCol2Text As String
    Public ElemCol3Text As String
    Public ElemCol4Text As String

    ''' <summary>
    ''' Three reaction header texts, for indices 0 to 2.
    ''' </summary>
    Public ReactionsCol0Text As String
    Public ReactionsCol1Text As String
    Public ReactionsCol2Text As String

    ''' <summary>
    ''' Six element-check header texts, for indices 0 to 5, followed directly by three for global
    ''' equilibrium.
    ''' </summary>
    Public ElemChecksCol0Text As String
    Public ElemChecksCol1Text As String
    Public ElemChecksCol2Text As String
    Public ElemChecksCol3Text As String
    Public ElemChecksCol4Text As String
    Public ElemChecksCol5Text As String
    Public GlobalEquilCol0Text As String
    Public GlobalEquilCol1Text As String
    Public GlobalEquilCol2Text As String

    ''' <summary>
    ''' Three energy header texts. Like every header text field, each stays Nothing until the
    ''' creating code assigns it.
    ''' </summary>
    Public EnergyConsCol0Text As String
    Public EnergyConsCol1Text As String
    Public EnergyConsCol2Text As String

    ''' <summary>
    ''' Public validation result and its error flag. Neither is set in this file, so they start at
    ''' the VB defaults of 0 and False.
    ''' </summary>
    Public ValidatedTxtValue As Integer
    Public ErrorInTxt As Boolean

    ''' <summary>
    ''' Public constructor with no parameters, so the form can be created with New FrmResults().
    ''' </summary>
    Public Sub New()
        ' Set before InitializeComponent, so any event handler that runs during initialization
        ' already sees the form as just loaded.
        JustLoadedForm = True

        InitializeComponent()

    End Sub

End Class 'FrmResults
