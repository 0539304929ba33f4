Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonAngleResetFine As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownAngleFine As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxGridFine As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Labelworkimg3height As System.Windows.Forms.Label
    Friend WithEvents Labelworkimg3width As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ButtonBack5 As System.Windows.Forms.Button
    Friend WithEvents ButtonNext5 As System.Windows.Forms.Button
    Friend WithEvents PanelFine As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxUL As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxUM As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxUR As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxML As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxMM As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxMR As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBR As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBM As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBL As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxDivZoomColor As System.Windows.Forms.TextBox
    Friend WithEvents ButtonDivZoomColorSelect As System.Windows.Forms.Button
    Friend WithEvents RBDivZoomColor As System.Windows.Forms.RadioButton
    Friend WithEvents RBDivZoomColorLime As System.Windows.Forms.RadioButton
    Friend WithEvents RBDivZoomColorPink As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxBorderColor As System.Windows.Forms.TextBox
    Friend WithEvents ButtonBorderColorSelect As System.Windows.Forms.Button
    Friend WithEvents RBBorderColor As System.Windows.Forms.RadioButton
End Class
