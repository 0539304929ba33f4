Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSelectAll As System.Windows.Forms.Button
    Friend WithEvents LabelStartX As System.Windows.Forms.Label
    Friend WithEvents LabelStartY As System.Windows.Forms.Label
    Friend WithEvents LabelWidth As System.Windows.Forms.Label
    Friend WithEvents LabelHeight As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownStartX As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownStartY As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents labelworkimg2height As System.Windows.Forms.Label
    Friend WithEvents Labelworkimg2width As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ButtonBack4 As System.Windows.Forms.Button
    Friend WithEvents ButtonNext4 As System.Windows.Forms.Button
    Friend WithEvents PBTrimRough As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonSave5 As System.Windows.Forms.Button
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxrectcolor4 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonRectcolor4select As System.Windows.Forms.Button
    Friend WithEvents RBrectcolor4 As System.Windows.Forms.RadioButton
    Friend WithEvents RBrectcolor4orange As System.Windows.Forms.RadioButton
    Friend WithEvents RBrectcolor4cyan As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxGridColorFine As System.Windows.Forms.TextBox
    Friend WithEvents ButtonGridColorSelectFine As System.Windows.Forms.Button
    Friend WithEvents RadioButtonGridColorFine As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonGridLavenderFine As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonGridVioletFine As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxPenColor As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPenColor As System.Windows.Forms.Button
    Friend WithEvents RadioButtonPenColor As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPenLime As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPenPink As System.Windows.Forms.RadioButton
    Friend WithEvents GBtrim As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NUDStartXFine As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonSelectAllFine As System.Windows.Forms.Button
    Friend WithEvents NUDStartYFine As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDHeightFine As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDWidthFine As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label

End Class
