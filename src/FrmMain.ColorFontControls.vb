Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These fields are WithEvents so handlers in other parts of FrmMain can bind with Handles
    ''' clauses. Removing WithEvents or renaming a field breaks those clauses at compile time. Each
    ''' field stays Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents pictureBoxColorsGeneralAxes As PictureBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents pictureBoxColorsGeneralBackground As PictureBox
    Friend WithEvents pictureBoxColorsGeneralGrid As PictureBox
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents Label9 As Label
    Friend WithEvents pictureBoxColorsModelNodes As PictureBox
    Friend WithEvents pictureBoxColorsModelLines As PictureBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents pictureBoxColorsModelNodalLoads As PictureBox
    Friend WithEvents pictureBoxColorsModelElementalLoads As PictureBox
    Friend WithEvents pictureBoxColorsModelAcceleration As PictureBox
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents pictureBoxColorsGUIActiveNode As PictureBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents pictureBoxColorsGUIActiveElement As PictureBox
    Friend WithEvents pictureBoxColorsGUISelectRectangle As PictureBox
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
    Friend WithEvents numericUpDownPictureTitle As NumericUpDown
    Friend WithEvents numericUpDownAxes As NumericUpDown
    Friend WithEvents GroupBox13 As GroupBox
    Friend WithEvents numericUpDownNodes As NumericUpDown
    Friend WithEvents Label19 As Label
    Friend WithEvents GroupBox14 As GroupBox
    Friend WithEvents numericUpDownElements As NumericUpDown
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents numericUpDownNodalLoads As NumericUpDown
    Friend WithEvents numericUpDownElementalLoads As NumericUpDown
    Friend WithEvents Label22 As Label
    Friend WithEvents numericUpDownAcceleration As NumericUpDown

End Class
