Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These fields are WithEvents so handlers in other parts of FrmMain can bind with Handles
    ''' clauses. Removing WithEvents or renaming a field breaks those clauses at compile time. Each
    ''' field stays Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents Label9 As Label
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents PictureBox7 As PictureBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents PictureBox8 As PictureBox
    Friend WithEvents PictureBox9 As PictureBox
    Friend WithEvents PictureBox10 As PictureBox
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents PictureBox11 As PictureBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents PictureBox12 As PictureBox
    Friend WithEvents PictureBox13 As PictureBox
    Friend WithEvents Button15 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so code that uses it as a font size must convert it, for
    ''' example to Single.
    ''' </summary>
    Friend WithEvents NumericUpDown2 As NumericUpDown
    Friend WithEvents NumericUpDown3 As NumericUpDown
    Friend WithEvents GroupBox13 As GroupBox
    Friend WithEvents NumericUpDown4 As NumericUpDown
    Friend WithEvents Label19 As Label
    Friend WithEvents GroupBox14 As GroupBox
    Friend WithEvents NumericUpDown5 As NumericUpDown
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents NumericUpDown6 As NumericUpDown
    Friend WithEvents NumericUpDown7 As NumericUpDown
    Friend WithEvents Label22 As Label
    Friend WithEvents NumericUpDown8 As NumericUpDown

End Class
