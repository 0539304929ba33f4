Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents RBBorderColorBlue As System.Windows.Forms.RadioButton
    Friend WithEvents RBBorderColorRed As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxNumbering As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents PictureBoxDivide As System.Windows.Forms.PictureBox
    Friend WithEvents PanelDivideZoomMask As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxDivideZoom As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxScrollC As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxScrollA As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxScrollB As System.Windows.Forms.CheckBox
    Friend WithEvents LabelBorder4A As System.Windows.Forms.Label
    Friend WithEvents LabelBorder3A As System.Windows.Forms.Label
    Friend WithEvents LabelBorder2A As System.Windows.Forms.Label
    Friend WithEvents LabelBorder1A As System.Windows.Forms.Label
    Friend WithEvents NUDBorder4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelBorder4B As System.Windows.Forms.Label
    Friend WithEvents RBBorder4 As System.Windows.Forms.RadioButton
    Friend WithEvents NUDBorder3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RBBorder3 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelBorder3B As System.Windows.Forms.Label
    Friend WithEvents RBBorder2 As System.Windows.Forms.RadioButton
    Friend WithEvents NUDBorder2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RBBorder1 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelBorder2B As System.Windows.Forms.Label
    Friend WithEvents ComboBoxDivNoX As System.Windows.Forms.ComboBox
    Friend WithEvents NUDBorder1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabelBorder1B As System.Windows.Forms.Label
    Friend WithEvents Buttonback6 As System.Windows.Forms.Button
    Friend WithEvents ButtonSave6 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LabelWF3 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents PBParaWhole As System.Windows.Forms.PictureBox
    Friend WithEvents PanelDummyForScroll As System.Windows.Forms.Panel
    Friend WithEvents PBParaZoom As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonSave3 As System.Windows.Forms.Button
    Friend WithEvents ButtonBack3 As System.Windows.Forms.Button
End Class
