Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents label23 As System.Windows.Forms.Label
    Friend WithEvents label24 As System.Windows.Forms.Label
    Friend WithEvents numericUpDownDiagramsNodalValues As System.Windows.Forms.NumericUpDown
    Friend WithEvents button17 As System.Windows.Forms.Button
    Friend WithEvents tabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents button18 As System.Windows.Forms.Button
    Friend WithEvents button19 As System.Windows.Forms.Button
    Friend WithEvents groupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_Results_UseColors As System.Windows.Forms.RadioButton
    Friend WithEvents rb_Results_NoColors As System.Windows.Forms.RadioButton
    Friend WithEvents numericUpDownDiagramsIntermediateValues As System.Windows.Forms.NumericUpDown
    Friend WithEvents label25 As System.Windows.Forms.Label
    Friend WithEvents numericUpDownCursorPositions As System.Windows.Forms.NumericUpDown
    Friend WithEvents label26 As System.Windows.Forms.Label
    Friend WithEvents numericUpDownCursorValues As System.Windows.Forms.NumericUpDown
    Friend WithEvents label27 As System.Windows.Forms.Label
    Friend WithEvents numericUpDownFSupportReactions As System.Windows.Forms.NumericUpDown
    Friend WithEvents label28 As System.Windows.Forms.Label
    Friend WithEvents numericUpDownElementEndForces As System.Windows.Forms.NumericUpDown
    Friend WithEvents label29 As System.Windows.Forms.Label
    Friend WithEvents numericUpDownFEquilibriumCalculations As System.Windows.Forms.NumericUpDown
    Friend WithEvents label30 As System.Windows.Forms.Label
    Friend WithEvents button20 As System.Windows.Forms.Button
    Friend WithEvents imageList2 As System.Windows.Forms.ImageList
    Friend WithEvents imageList3 As System.Windows.Forms.ImageList
    Friend WithEvents groupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents pictureBoxColorsGUIZoomWindow As System.Windows.Forms.PictureBox
    Friend WithEvents label31 As System.Windows.Forms.Label
    Friend WithEvents groupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents pictureBoxColorsGUICursorValues As System.Windows.Forms.PictureBox
    Friend WithEvents label32 As System.Windows.Forms.Label
    Friend WithEvents pictureBoxColorsDiagramsTension As System.Windows.Forms.PictureBox
    Friend WithEvents label33 As System.Windows.Forms.Label
    Friend WithEvents pictureBoxColorsDiagramsCompression As System.Windows.Forms.PictureBox
    Friend WithEvents label34 As System.Windows.Forms.Label
    Friend WithEvents groupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents pictureBoxColorsDiagramsZeroTension As System.Windows.Forms.PictureBox
    Friend WithEvents label35 As System.Windows.Forms.Label
    Friend WithEvents pictureBoxColorsDeformedModel As System.Windows.Forms.PictureBox
    Friend WithEvents label36 As System.Windows.Forms.Label
    Friend WithEvents pictureBoxColorsFSupportReactions As System.Windows.Forms.PictureBox
    Friend WithEvents label37 As System.Windows.Forms.Label
    Friend WithEvents pictureBoxColorsFEquilibriumCalculations As System.Windows.Forms.PictureBox
End Class
