Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents toolButton23 As ToolStripButton
    Friend WithEvents separator14 As ToolStripSeparator
    Friend WithEvents separator15 As ToolStripSeparator
    Friend WithEvents separator16 As ToolStripSeparator
    Friend WithEvents menuItem22 As ToolStripMenuItem
    Friend WithEvents separator17 As ToolStripSeparator
    Friend WithEvents helpProvider As HelpProvider
    Friend WithEvents contextMenuStrip2 As ContextMenuStrip
    Friend WithEvents menuItem23 As ToolStripMenuItem
    Friend WithEvents menuItem24 As ToolStripMenuItem
    Friend WithEvents menuItem25 As ToolStripMenuItem
    Friend WithEvents menuItem26 As ToolStripMenuItem
    Friend WithEvents menuItem27 As ToolStripMenuItem
    Friend WithEvents separator18 As ToolStripSeparator
    Friend WithEvents separator19 As ToolStripSeparator
    Friend WithEvents menuItem28 As ToolStripMenuItem
    Friend WithEvents menuItem29 As ToolStripMenuItem
    Friend WithEvents separator20 As ToolStripSeparator
    Friend WithEvents toolTip As ToolTip
    Friend WithEvents menuItem30 As ToolStripMenuItem
    Friend WithEvents toolButton24 As ToolStripButton
    Friend WithEvents menuItem31 As ToolStripMenuItem
    Friend WithEvents splitContainer As SplitContainer
    Friend WithEvents button6 As Button
    Friend WithEvents button7 As Button
    Friend WithEvents groupBox1 As GroupBox
    Friend WithEvents checkBox1 As CheckBox
    Friend WithEvents checkBox2 As CheckBox
    Friend WithEvents textBox1 As TextBox
    Friend WithEvents label3 As Label
    Friend WithEvents groupBox2 As GroupBox
    Friend WithEvents checkBox3 As CheckBox
    Friend WithEvents checkBox4 As CheckBox
    Friend WithEvents textBox2 As TextBox
    Friend WithEvents label4 As Label
    Friend WithEvents tabControl As TabControl
    Friend WithEvents tabPage1 As TabPage
    Friend WithEvents button8 As Button
    Friend WithEvents button9 As Button
    Friend WithEvents tabPage2 As TabPage
    Friend WithEvents radioButton1 As RadioButton
    Friend WithEvents radioButton2 As RadioButton
    Friend WithEvents button10 As Button
End Class
