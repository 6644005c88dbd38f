' Declares the results form's tab pages, grids, buttons, labels, check boxes, picture box, image
' list, tooltip and context menu as Friend WithEvents fields, so other code in the assembly can
' reach them and Handles clauses can attach to their events. Option Explicit On requires every
' variable to be declared, and Option Infer Off stops local types being inferred from their
' initializers.
Option Explicit On
Option Infer Off


Partial Public Class FrmResults
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field is WithEvents, so assigning a new control to it detaches Handles-bound handlers
    ''' from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents TabPageElementResults As TabPage
    Friend WithEvents ElementResultsGrid As DataGridView
    Friend WithEvents TabPageDisplacements As TabPage
    Friend WithEvents DisplacementsGrid As DataGridView
    Friend WithEvents ResultsTabControl As TabControl
    Friend WithEvents TabPageReactions As TabPage
    Friend WithEvents SupportReactionsGrid As DataGridView
    Friend WithEvents GridMenu As ContextMenuStrip
    Friend WithEvents CopyMenuItem As ToolStripMenuItem
    Friend WithEvents StatusLabel As Label
    Friend WithEvents TabPageReport As TabPage
    Friend WithEvents ReportTextBox As RichTextBox
    Friend WithEvents DisplacementsCloseButton As Button
    Friend WithEvents DisplacementsResetOrderButton As Button
    Friend WithEvents HelpToolTip As ToolTip
    Friend WithEvents ResultLabel1 As Label
    Friend WithEvents ResultLabel2 As Label
    Friend WithEvents DisplacementsSpringColorLabel As Label
    Friend WithEvents DisplacementsConstrainedColorLabel As Label
    Friend WithEvents ResultLabel5 As Label
    Friend WithEvents ResultLabel6 As Label
    Friend WithEvents ReactionsSpringColorLabel As Label
    Friend WithEvents ReactionsConstrainedColorLabel As Label
    Friend WithEvents ReactionsResetOrderButton As Button
    Friend WithEvents ResetButton As Button
    ''' <summary>
    ''' These two radio buttons clear one another automatically only while they share the same
    ''' parent container.
    ''' </summary>
    Friend WithEvents NoColorsRadio As RadioButton
    Friend WithEvents UseColorsRadio As RadioButton
    Friend WithEvents ReactionsTableCheck As CheckBox
    Friend WithEvents ElementResultsTableCheck As CheckBox
    Friend WithEvents DisplacementsTableCheck As CheckBox
    Friend WithEvents DiagramBox As PictureBox
    Friend WithEvents IconList As ImageList
    Friend WithEvents ElementResultsRegenerateButton As Button
    Friend WithEvents DisplacementsRegenerateButton As Button
    Friend WithEvents ZoomButton As Button
    Friend WithEvents ClearButton As Button
    Friend WithEvents ModelPictureCheck As CheckBox
    Friend WithEvents DeformedPictureCheck As CheckBox
    Friend WithEvents StrainDiagramCheck As CheckBox
    Friend WithEvents StressDiagramCheck As CheckBox
    Friend WithEvents ForceDiagramCheck As CheckBox
End Class
