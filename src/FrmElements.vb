' Holds the control fields of a Windows Forms window with a grid, text boxes, combo boxes, tabs
' and dialog buttons, in a designer-generated partial class. The constructor builds the controls
' through InitializeComponent and then makes BtnESC the form's cancel button. Two form variables
' track grid editing: the text a cell held before an edit, and a flag that marks grid writes made
' by code.
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmElements
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer container for non-visual components; it stays Nothing until something assigns it,
    ''' so code that disposes it must allow for Nothing.
    ''' </summary>
    Private components As IContainer
    Private _toolTip As System.Windows.Forms.ToolTip
    Private _primaryButton As Button
    Private _elementsGrid As DataGridView
    Private _secondaryButton As Button
    Private _tertiaryButton As Button
    Private _captionLabel As Label
    Private _descriptionLabel As Label
    Private _nameTextBox As TextBox
    Private _nameLabel As Label
    Private _valueTextBox As TextBox
    Private _valueLabel As Label
    Private _typeComboBox As ComboBox
    Private _materialComboBox As ComboBox
    Private _materialLabel As Label
    Private _sectionComboBox As ComboBox
    Private _supportComboBox As ComboBox
    Private _gridContextMenu As ContextMenuStrip
    Private _deleteMenuItem As ToolStripMenuItem
    Private _enabledCheckBox As CheckBox
    Private _okButton As Button
    Private _cancelButton As Button
    Private _visibleCheckBox As CheckBox
    Private _resetButton As Button
    Private _mainTabControl As TabControl
    Private _generalTabPage As TabPage
    Private _generalLabel As Label
    Private _propertiesTabPage As TabPage
    Private _propertiesLabel As Label
    Private _loadsTabPage As TabPage
    Private _addLoadButton As Button
    Private _loadsLabel As Label
    ''' <summary>
    ''' An ErrorProvider shows an error icon next to a control once an error text has been set for
    ''' that control; clearing the text removes the icon.
    ''' </summary>
    Private _validationProvider As ErrorProvider
    Private _helpProviderField As HelpProvider
    Private _removeButton As Button
    Private _copyMenuItem As ToolStripMenuItem
    Private _widthLabel As Label
    Private _heightLabel As Label
    Private _firstRadioButton As RadioButton
    Private _widthTextBox As TextBox
    Private _secondRadioButton As RadioButton
    Private _heightTextBox As TextBox
    Private _browseButton As Button
    Private _scaleLabel As Label
    Private _scaleUpDown As NumericUpDown
    Private _unitsLabel As Label
    Private _elementsTabPage As TabPage
    Private _nodesTabPage As TabPage
    Private _supportsTabPage As TabPage
    Private _applyButton As Button
    Private _editButton As Button
    Private _notesLabel As Label
    Private _refreshButton As Button
    Private _sectionLabel As Label
    Private _fixedRadioButton As RadioButton
    Private _pinnedRadioButton As RadioButton
    Private _profileComboBox As ComboBox
    Private _profileLabel As Label
    Private _lockCheckBox As CheckBox
    Private _optionsGroupBox As GroupBox
    Private _closeButton As Button
    Private _previewGroupBox As GroupBox
    Private _exportButton As Button
    Private _lengthUpDown As NumericUpDown
    Private _lengthLabel As Label
    Private _angleLabel As Label
    Private _forceLabel As Label
    ''' <summary>
    ''' In a DataGridViewComboBoxColumn, a cell value that is not among the column's items raises
    ''' the grid's DataError event, so values written into these columns must match their item
    ''' lists.
    ''' </summary>
    Private _typeColumn As DataGridViewComboBoxColumn
    Private _directionColumn As DataGridViewComboBoxColumn
    Private _nodeColumn As DataGridViewTextBoxColumn
    Private _startColumn As DataGridViewTextBoxColumn
    Private _endColumn As DataGridViewTextBoxColumn
    Private _valueColumn As DataGridViewTextBoxColumn
    Private _lengthColumn As DataGridViewTextBoxColumn
    Private _forceColumn As DataGridViewTextBoxColumn
    Private _angleColumn As DataGridViewTextBoxColumn
    Private _noteColumn As DataGridViewTextBoxColumn

#Region "Form Variables"
    ''' <summary>
    ''' Starts as Nothing, not as an empty string, until a value is stored. Code that reads it must
    ''' handle Nothing as well as empty.
    ''' </summary>
    Private _cellValueBeforeEdit As String
    ' True while the grid is written by code, so OnCellValueChanged does not take it for an edit.
    Private _loading As Boolean
#End Region

    ''' <summary>
    ''' The controls do not exist until InitializeComponent has run, so any setup that touches them
    ''' must come after that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Pressing Escape on the form clicks the button set here, so BtnESC must already be
        ' created when this line runs, or CancelButton gets Nothing.
        Me.CancelButton = BtnESC
    End Sub

End Class
