Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.CheckBoxClearSetting = New System.Windows.Forms.CheckBox
        Me.CBToolTipEnabled = New System.Windows.Forms.CheckBox
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.CBDataClear = New System.Windows.Forms.CheckBox
        Me.LinkLabelHelp = New System.Windows.Forms.LinkLabel
        Me.CheckBoxAutoNext1 = New System.Windows.Forms.CheckBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.TextBoxFolder = New System.Windows.Forms.TextBox
        Me.RBFolderName = New System.Windows.Forms.RadioButton
        Me.RBFolderSame = New System.Windows.Forms.RadioButton
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBoxFilePath = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.PictureBoxPreview = New System.Windows.Forms.PictureBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.RBJumpTo6 = New System.Windows.Forms.RadioButton
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.RBJumpTo5 = New System.Windows.Forms.RadioButton
        Me.RBJumpTo4 = New System.Windows.Forms.RadioButton
        Me.RBJumpTo3 = New System.Windows.Forms.RadioButton
        Me.RBJumpNone = New System.Windows.Forms.RadioButton
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.TextBoxMarginColor = New System.Windows.Forms.TextBox
        Me.ButtonMarginColorSelect = New System.Windows.Forms.Button
        Me.RadioButtonMarginColor = New System.Windows.Forms.RadioButton
        Me.RadioButtonMarginBlack = New System.Windows.Forms.RadioButton
        Me.RadioButtonMarginWhite = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.TextBoxPrefix = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBoxSuffix = New System.Windows.Forms.TextBox
        Me.RBSaveName = New System.Windows.Forms.RadioButton
        Me.RBSaveSame = New System.Windows.Forms.RadioButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.NUDQuality = New System.Windows.Forms.NumericUpDown
        Me.RBPNG = New System.Windows.Forms.RadioButton
        Me.RBJPG = New System.Windows.Forms.RadioButton
        Me.RBBMP = New System.Windows.Forms.RadioButton
        Me.ButtonOpen = New System.Windows.Forms.Button
        Me.ButtonNext1 = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.ButtonSave2 = New System.Windows.Forms.Button
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.TextBoxGridColor = New System.Windows.Forms.TextBox
        Me.ButtonGridColorSelect = New System.Windows.Forms.Button
        Me.RadioButtonGridColor = New System.Windows.Forms.RadioButton
        Me.RadioButtonGridLavender = New System.Windows.Forms.RadioButton
        Me.RadioButtonGridViolet = New System.Windows.Forms.RadioButton
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.ButtonUp = New System.Windows.Forms.Button
        Me.ButtonLeft = New System.Windows.Forms.Button
        Me.ButtonYreset = New System.Windows.Forms.Button
        Me.ButtonRight = New System.Windows.Forms.Button
        Me.ButtonXreset = New System.Windows.Forms.Button
        Me.ButtonDown = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.NumericUpDownStep = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.NumericUpDownX = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownY = New System.Windows.Forms.NumericUpDown
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.CheckBoxShowGrid = New System.Windows.Forms.CheckBox
        Me.CheckBoxSizeAdjust = New System.Windows.Forms.CheckBox
        Me.NumericUpDownAngle = New System.Windows.Forms.NumericUpDown
        Me.ButtonRotate270 = New System.Windows.Forms.Button
        Me.ButtonResetAngle = New System.Windows.Forms.Button
        Me.ButtonRotate180 = New System.Windows.Forms.Button
        Me.ButtonRotate090 = New System.Windows.Forms.Button
        Me.ButtonBack2 = New System.Windows.Forms.Button
        Me.ButtonNext2 = New System.Windows.Forms.Button
        Me.PBAngleRough = New System.Windows.Forms.PictureBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.NUDparaRes = New System.Windows.Forms.NumericUpDown
        Me.CBparaScale = New System.Windows.Forms.CheckBox
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.TBparallelocolor = New System.Windows.Forms.TextBox
        Me.Buttonparallelocolor = New System.Windows.Forms.Button
        Me.RBparallelocolor = New System.Windows.Forms.RadioButton
        Me.RBparallelocolorLavender = New System.Windows.Forms.RadioButton
        Me.RBparallelocolorViolet = New System.Windows.Forms.RadioButton
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.ButtonParaReset = New System.Windows.Forms.Button
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.NUDPara = New System.Windows.Forms.NumericUpDown
        Me.CBShowLines = New System.Windows.Forms.CheckBox
        Me.ButtonSave3 = New System.Windows.Forms.Button
        Me.ButtonBack3 = New System.Windows.Forms.Button
        Me.ButtonNext3 = New System.Windows.Forms.Button
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.PBParaWhole = New System.Windows.Forms.PictureBox
        Me.PanelDummyForScroll = New System.Windows.Forms.Panel
        Me.PBParaZoom = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.TextBoxRectcolor3 = New System.Windows.Forms.TextBox
        Me.ButtonRectcolor3select = New System.Windows.Forms.Button
        Me.RBrectcolor3 = New System.Windows.Forms.RadioButton
        Me.RBrectcolor3orange = New System.Windows.Forms.RadioButton
        Me.RBrectcolor3cyan = New System.Windows.Forms.RadioButton
        Me.ButtonSave4 = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ButtonSelectAll = New System.Windows.Forms.Button
        Me.LabelStartX = New System.Windows.Forms.Label
        Me.LabelStartY = New System.Windows.Forms.Label
        Me.LabelWidth = New System.Windows.Forms.Label
        Me.LabelHeight = New System.Windows.Forms.Label
        Me.NumericUpDownStartX = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownHeight = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownStartY = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownWidth = New System.Windows.Forms.NumericUpDown
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.labelworkimg2height = New System.Windows.Forms.Label
        Me.Labelworkimg2width = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.ButtonBack4 = New System.Windows.Forms.Button
        Me.ButtonNext4 = New System.Windows.Forms.Button
        Me.PBTrimRough = New System.Windows.Forms.PictureBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.ButtonSave5 = New System.Windows.Forms.Button
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.TextBoxrectcolor4 = New System.Windows.Forms.TextBox
        Me.ButtonRectcolor4select = New System.Windows.Forms.Button
        Me.RBrectcolor4 = New System.Windows.Forms.RadioButton
        Me.RBrectcolor4orange = New System.Windows.Forms.RadioButton
        Me.RBrectcolor4cyan = New System.Windows.Forms.RadioButton
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.TextBoxGridColorFine = New System.Windows.Forms.TextBox
        Me.ButtonGridColorSelectFine = New System.Windows.Forms.Button
        Me.RadioButtonGridColorFine = New System.Windows.Forms.RadioButton
        Me.RadioButtonGridLavenderFine = New System.Windows.Forms.RadioButton
        Me.RadioButtonGridVioletFine = New System.Windows.Forms.RadioButton
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.TextBoxPenColor = New System.Windows.Forms.TextBox
        Me.ButtonPenColor = New System.Windows.Forms.Button
        Me.RadioButtonPenColor = New System.Windows.Forms.RadioButton
        Me.RadioButtonPenLime = New System.Windows.Forms.RadioButton
        Me.RadioButtonPenPink = New System.Windows.Forms.RadioButton
        Me.GBtrim = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.NUDStartXFine = New System.Windows.Forms.NumericUpDown
        Me.ButtonSelectAllFine = New System.Windows.Forms.Button
        Me.NUDStartYFine = New System.Windows.Forms.NumericUpDown
        Me.NUDHeightFine = New System.Windows.Forms.NumericUpDown
        Me.NUDWidthFine = New System.Windows.Forms.NumericUpDown
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.ButtonAngleResetFine = New System.Windows.Forms.Button
        Me.NumericUpDownAngleFine = New System.Windows.Forms.NumericUpDown
        Me.CheckBoxGridFine = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Labelworkimg3height = New System.Windows.Forms.Label
        Me.Labelworkimg3width = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.ButtonBack5 = New System.Windows.Forms.Button
        Me.ButtonNext5 = New System.Windows.Forms.Button
        Me.PanelFine = New System.Windows.Forms.Panel
        Me.PictureBoxUL = New System.Windows.Forms.PictureBox
        Me.PictureBoxUM = New System.Windows.Forms.PictureBox
        Me.PictureBoxUR = New System.Windows.Forms.PictureBox
        Me.PictureBoxML = New System.Windows.Forms.PictureBox
        Me.PictureBoxMM = New System.Windows.Forms.PictureBox
        Me.PictureBoxMR = New System.Windows.Forms.PictureBox
        Me.PictureBoxBR = New System.Windows.Forms.PictureBox
        Me.PictureBoxBM = New System.Windows.Forms.PictureBox
        Me.PictureBoxBL = New System.Windows.Forms.PictureBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.TextBoxDivZoomColor = New System.Windows.Forms.TextBox
        Me.ButtonDivZoomColorSelect = New System.Windows.Forms.Button
        Me.RBDivZoomColor = New System.Windows.Forms.RadioButton
        Me.RBDivZoomColorLime = New System.Windows.Forms.RadioButton
        Me.RBDivZoomColorPink = New System.Windows.Forms.RadioButton
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.TextBoxBorderColor = New System.Windows.Forms.TextBox
        Me.ButtonBorderColorSelect = New System.Windows.Forms.Button
        Me.RBBorderColor = New System.Windows.Forms.RadioButton
        Me.RBBorderColorBlue = New System.Windows.Forms.RadioButton
        Me.RBBorderColorRed = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ComboBoxNumbering = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.PictureBoxDivide = New System.Windows.Forms.PictureBox
        Me.PanelDivideZoomMask = New System.Windows.Forms.Panel
        Me.PictureBoxDivideZoom = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ButtonDivideClear = New System.Windows.Forms.Button
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.CheckBoxScrollC = New System.Windows.Forms.CheckBox
        Me.CheckBoxScrollA = New System.Windows.Forms.CheckBox
        Me.CheckBoxScrollB = New System.Windows.Forms.CheckBox
        Me.LabelBorder4A = New System.Windows.Forms.Label
        Me.LabelBorder3A = New System.Windows.Forms.Label
        Me.LabelBorder2A = New System.Windows.Forms.Label
        Me.LabelBorder1A = New System.Windows.Forms.Label
        Me.NUDBorder4 = New System.Windows.Forms.NumericUpDown
        Me.LabelBorder4B = New System.Windows.Forms.Label
        Me.RBBorder4 = New System.Windows.Forms.RadioButton
        Me.NUDBorder3 = New System.Windows.Forms.NumericUpDown
        Me.RBBorder3 = New System.Windows.Forms.RadioButton
        Me.LabelBorder3B = New System.Windows.Forms.Label
        Me.RBBorder2 = New System.Windows.Forms.RadioButton
        Me.NUDBorder2 = New System.Windows.Forms.NumericUpDown
        Me.RBBorder1 = New System.Windows.Forms.RadioButton
        Me.LabelBorder2B = New System.Windows.Forms.Label
        Me.ComboBoxDivNoX = New System.Windows.Forms.ComboBox
        Me.NUDBorder1 = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.LabelBorder1B = New System.Windows.Forms.Label
        Me.Buttonback6 = New System.Windows.Forms.Button
        Me.ButtonSave6 = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.LabelWF3 = New System.Windows.Forms.Label
        Me.LabelWF1 = New System.Windows.Forms.Label
        Me.LabelWF2 = New System.Windows.Forms.Label
        Me.LabelWF4 = New System.Windows.Forms.Label
        Me.LabelWF5 = New System.Windows.Forms.Label
        Me.LabelWF6 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.ToolTipAngleRough = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipFineMM = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipFineUL = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipTrimRough = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipFineUM = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipFineUR = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipFineML = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipFineMR = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipFineBL = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipFineBM = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipFineBR = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipDivide = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipDivideZoom = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button3 = New System.Windows.Forms.Button
        Me.ToolTipParallelo = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipParalleloZoom = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        CType(Me.PictureBoxPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.NUDQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.NumericUpDownStep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.NumericUpDownAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBAngleRough, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        CType(Me.NUDparaRes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        CType(Me.NUDPara, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.PBParaWhole, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDummyForScroll.SuspendLayout()
        CType(Me.PBParaZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.NumericUpDownStartX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownStartY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PBTrimRough, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GBtrim.SuspendLayout()
        CType(Me.NUDStartXFine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDStartYFine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDHeightFine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDWidthFine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.NumericUpDownAngleFine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.PanelFine.SuspendLayout()
        CType(Me.PictureBoxUL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxUM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxUR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxML, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxMM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxMR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxBR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxBM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxBL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.PictureBoxDivide, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDivideZoomMask.SuspendLayout()
        CType(Me.PictureBoxDivideZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        CType(Me.NUDBorder4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDBorder3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDBorder2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDBorder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.AllowDrop = True
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(9, 29)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(873, 544)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AllowDrop = True
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.LinkLabel1)
        Me.TabPage1.Controls.Add(Me.GroupBox24)
        Me.TabPage1.Controls.Add(Me.CBToolTipEnabled)
        Me.TabPage1.Controls.Add(Me.GroupBox22)
        Me.TabPage1.Controls.Add(Me.LinkLabelHelp)
        Me.TabPage1.Controls.Add(Me.CheckBoxAutoNext1)
        Me.TabPage1.Controls.Add(Me.GroupBox14)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.TextBoxFilePath)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.PictureBoxPreview)
        Me.TabPage1.Controls.Add(Me.GroupBox9)
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.ButtonOpen)
        Me.TabPage1.Controls.Add(Me.ButtonNext1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(865, 518)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "Step1: 設定・読込"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(786, 11)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(70, 12)
        Me.LinkLabel1.TabIndex = 19
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "kujiraについて"
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.CheckBoxClearSetting)
        Me.GroupBox24.Location = New System.Drawing.Point(9, 13)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(226, 37)
        Me.GroupBox24.TabIndex = 18
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "データ読み込み時"
        '
        'CheckBoxClearSetting
        '
        Me.CheckBoxClearSetting.AutoSize = True
        Me.CheckBoxClearSetting.Checked = True
        Me.CheckBoxClearSetting.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxClearSetting.Location = New System.Drawing.Point(8, 16)
        Me.CheckBoxClearSetting.Name = "CheckBoxClearSetting"
        Me.CheckBoxClearSetting.Size = New System.Drawing.Size(208, 16)
        Me.CheckBoxClearSetting.TabIndex = 17
        Me.CheckBoxClearSetting.Text = "前回の角度/切抜き/分割設定をクリア"
        Me.CheckBoxClearSetting.UseVisualStyleBackColor = True
        '
        'CBToolTipEnabled
        '
        Me.CBToolTipEnabled.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CBToolTipEnabled.AutoSize = True
        Me.CBToolTipEnabled.Checked = True
        Me.CBToolTipEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBToolTipEnabled.Location = New System.Drawing.Point(315, 491)
        Me.CBToolTipEnabled.Name = "CBToolTipEnabled"
        Me.CBToolTipEnabled.Size = New System.Drawing.Size(182, 16)
        Me.CBToolTipEnabled.TabIndex = 17
        Me.CBToolTipEnabled.Text = "ツールチップ（バルーンヘルプ）表示"
        Me.CBToolTipEnabled.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.CBDataClear)
        Me.GroupBox22.Location = New System.Drawing.Point(9, 452)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(226, 34)
        Me.GroupBox22.TabIndex = 16
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "データ保存後"
        '
        'CBDataClear
        '
        Me.CBDataClear.AutoSize = True
        Me.CBDataClear.Checked = True
        Me.CBDataClear.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBDataClear.Location = New System.Drawing.Point(8, 16)
        Me.CBDataClear.Name = "CBDataClear"
        Me.CBDataClear.Size = New System.Drawing.Size(164, 16)
        Me.CBDataClear.TabIndex = 17
        Me.CBDataClear.Text = "データをクリアしてStep:1に戻る"
        Me.CBDataClear.UseVisualStyleBackColor = True
        '
        'LinkLabelHelp
        '
        Me.LinkLabelHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelHelp.AutoSize = True
        Me.LinkLabelHelp.Location = New System.Drawing.Point(732, 11)
        Me.LinkLabelHelp.Name = "LinkLabelHelp"
        Me.LinkLabelHelp.Size = New System.Drawing.Size(34, 12)
        Me.LinkLabelHelp.TabIndex = 13
        Me.LinkLabelHelp.TabStop = True
        Me.LinkLabelHelp.Text = "ヘルプ"
        '
        'CheckBoxAutoNext1
        '
        Me.CheckBoxAutoNext1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxAutoNext1.AutoSize = True
        Me.CheckBoxAutoNext1.Location = New System.Drawing.Point(526, 491)
        Me.CheckBoxAutoNext1.Name = "CheckBoxAutoNext1"
        Me.CheckBoxAutoNext1.Size = New System.Drawing.Size(224, 16)
        Me.CheckBoxAutoNext1.TabIndex = 11
        Me.CheckBoxAutoNext1.Text = "画像読込と同時にStep2以降へ自動移動"
        Me.CheckBoxAutoNext1.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.TextBoxFolder)
        Me.GroupBox14.Controls.Add(Me.RBFolderName)
        Me.GroupBox14.Controls.Add(Me.RBFolderSame)
        Me.GroupBox14.Location = New System.Drawing.Point(9, 295)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(226, 75)
        Me.GroupBox14.TabIndex = 4
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "ファイル保存場所"
        '
        'TextBoxFolder
        '
        Me.TextBoxFolder.Location = New System.Drawing.Point(30, 51)
        Me.TextBoxFolder.Name = "TextBoxFolder"
        Me.TextBoxFolder.Size = New System.Drawing.Size(190, 19)
        Me.TextBoxFolder.TabIndex = 14
        Me.TextBoxFolder.Text = "C:\"
        '
        'RBFolderName
        '
        Me.RBFolderName.AutoSize = True
        Me.RBFolderName.Location = New System.Drawing.Point(8, 33)
        Me.RBFolderName.Name = "RBFolderName"
        Me.RBFolderName.Size = New System.Drawing.Size(95, 16)
        Me.RBFolderName.TabIndex = 1
        Me.RBFolderName.TabStop = True
        Me.RBFolderName.Text = "保存場所指定"
        Me.RBFolderName.UseVisualStyleBackColor = True
        '
        'RBFolderSame
        '
        Me.RBFolderSame.AutoSize = True
        Me.RBFolderSame.Checked = True
        Me.RBFolderSame.Location = New System.Drawing.Point(8, 15)
        Me.RBFolderSame.Name = "RBFolderSame"
        Me.RBFolderSame.Size = New System.Drawing.Size(122, 16)
        Me.RBFolderSame.TabIndex = 0
        Me.RBFolderSame.TabStop = True
        Me.RBFolderSame.Text = "元ファイルと同じ場所"
        Me.RBFolderSame.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(250, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(63, 12)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "画像ファイル"
        '
        'TextBoxFilePath
        '
        Me.TextBoxFilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxFilePath.Location = New System.Drawing.Point(252, 36)
        Me.TextBoxFilePath.Name = "TextBoxFilePath"
        Me.TextBoxFilePath.ReadOnly = True
        Me.TextBoxFilePath.Size = New System.Drawing.Size(519, 19)
        Me.TextBoxFilePath.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(250, 67)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 12)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "画像プレビュー"
        '
        'PictureBoxPreview
        '
        Me.PictureBoxPreview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PictureBoxPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxPreview.Location = New System.Drawing.Point(252, 82)
        Me.PictureBoxPreview.Name = "PictureBoxPreview"
        Me.PictureBoxPreview.Size = New System.Drawing.Size(600, 398)
        Me.PictureBoxPreview.TabIndex = 6
        Me.PictureBoxPreview.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.RBJumpTo6)
        Me.GroupBox9.Controls.Add(Me.RadioButton12)
        Me.GroupBox9.Controls.Add(Me.RBJumpTo5)
        Me.GroupBox9.Controls.Add(Me.RBJumpTo4)
        Me.GroupBox9.Controls.Add(Me.RBJumpTo3)
        Me.GroupBox9.Controls.Add(Me.RBJumpNone)
        Me.GroupBox9.Location = New System.Drawing.Point(9, 54)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(226, 110)
        Me.GroupBox9.TabIndex = 5
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Stepのジャンプ"
        '
        'RBJumpTo6
        '
        Me.RBJumpTo6.AutoSize = True
        Me.RBJumpTo6.Location = New System.Drawing.Point(8, 88)
        Me.RBJumpTo6.Name = "RBJumpTo6"
        Me.RBJumpTo6.Size = New System.Drawing.Size(164, 16)
        Me.RBJumpTo6.TabIndex = 8
        Me.RBJumpTo6.Text = "Step1からStep6へジャンプする"
        Me.RBJumpTo6.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(8, 116)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(234, 16)
        Me.RadioButton12.TabIndex = 7
        Me.RadioButton12.Text = "Step2と3と4を省略（画像分割しか行わない）"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RBJumpTo5
        '
        Me.RBJumpTo5.AutoSize = True
        Me.RBJumpTo5.Location = New System.Drawing.Point(8, 69)
        Me.RBJumpTo5.Name = "RBJumpTo5"
        Me.RBJumpTo5.Size = New System.Drawing.Size(164, 16)
        Me.RBJumpTo5.TabIndex = 6
        Me.RBJumpTo5.Text = "Step1からStep5へジャンプする"
        Me.RBJumpTo5.UseVisualStyleBackColor = True
        '
        'RBJumpTo4
        '
        Me.RBJumpTo4.AutoSize = True
        Me.RBJumpTo4.Location = New System.Drawing.Point(8, 51)
        Me.RBJumpTo4.Name = "RBJumpTo4"
        Me.RBJumpTo4.Size = New System.Drawing.Size(164, 16)
        Me.RBJumpTo4.TabIndex = 5
        Me.RBJumpTo4.Text = "Step1からStep4へジャンプする"
        Me.RBJumpTo4.UseVisualStyleBackColor = True
        '
        'RBJumpTo3
        '
        Me.RBJumpTo3.AutoSize = True
        Me.RBJumpTo3.Location = New System.Drawing.Point(8, 33)
        Me.RBJumpTo3.Name = "RBJumpTo3"
        Me.RBJumpTo3.Size = New System.Drawing.Size(164, 16)
        Me.RBJumpTo3.TabIndex = 4
        Me.RBJumpTo3.Text = "Step1からStep3へジャンプする"
        Me.RBJumpTo3.UseVisualStyleBackColor = True
        '
        'RBJumpNone
        '
        Me.RBJumpNone.AutoSize = True
        Me.RBJumpNone.Checked = True
        Me.RBJumpNone.Location = New System.Drawing.Point(8, 15)
        Me.RBJumpNone.Name = "RBJumpNone"
        Me.RBJumpNone.Size = New System.Drawing.Size(88, 16)
        Me.RBJumpNone.TabIndex = 3
        Me.RBJumpNone.TabStop = True
        Me.RBJumpNone.Text = "ジャンプしない"
        Me.RBJumpNone.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.TextBoxMarginColor)
        Me.GroupBox8.Controls.Add(Me.ButtonMarginColorSelect)
        Me.GroupBox8.Controls.Add(Me.RadioButtonMarginColor)
        Me.GroupBox8.Controls.Add(Me.RadioButtonMarginBlack)
        Me.GroupBox8.Controls.Add(Me.RadioButtonMarginWhite)
        Me.GroupBox8.Location = New System.Drawing.Point(9, 172)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(226, 38)
        Me.GroupBox8.TabIndex = 4
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "傾き補正/平行四辺形補正時余白色"
        '
        'TextBoxMarginColor
        '
        Me.TextBoxMarginColor.Enabled = False
        Me.TextBoxMarginColor.Location = New System.Drawing.Point(147, 14)
        Me.TextBoxMarginColor.Name = "TextBoxMarginColor"
        Me.TextBoxMarginColor.Size = New System.Drawing.Size(20, 19)
        Me.TextBoxMarginColor.TabIndex = 7
        '
        'ButtonMarginColorSelect
        '
        Me.ButtonMarginColorSelect.Location = New System.Drawing.Point(168, 12)
        Me.ButtonMarginColorSelect.Name = "ButtonMarginColorSelect"
        Me.ButtonMarginColorSelect.Size = New System.Drawing.Size(52, 23)
        Me.ButtonMarginColorSelect.TabIndex = 6
        Me.ButtonMarginColorSelect.Text = "色選択"
        Me.ButtonMarginColorSelect.UseVisualStyleBackColor = True
        '
        'RadioButtonMarginColor
        '
        Me.RadioButtonMarginColor.AutoSize = True
        Me.RadioButtonMarginColor.Location = New System.Drawing.Point(95, 15)
        Me.RadioButtonMarginColor.Name = "RadioButtonMarginColor"
        Me.RadioButtonMarginColor.Size = New System.Drawing.Size(54, 16)
        Me.RadioButtonMarginColor.TabIndex = 5
        Me.RadioButtonMarginColor.Text = "その他"
        Me.RadioButtonMarginColor.UseVisualStyleBackColor = True
        '
        'RadioButtonMarginBlack
        '
        Me.RadioButtonMarginBlack.AutoSize = True
        Me.RadioButtonMarginBlack.Location = New System.Drawing.Point(49, 15)
        Me.RadioButtonMarginBlack.Name = "RadioButtonMarginBlack"
        Me.RadioButtonMarginBlack.Size = New System.Drawing.Size(35, 16)
        Me.RadioButtonMarginBlack.TabIndex = 4
        Me.RadioButtonMarginBlack.Text = "黒"
        Me.RadioButtonMarginBlack.UseVisualStyleBackColor = True
        '
        'RadioButtonMarginWhite
        '
        Me.RadioButtonMarginWhite.AutoSize = True
        Me.RadioButtonMarginWhite.Checked = True
        Me.RadioButtonMarginWhite.Location = New System.Drawing.Point(8, 15)
        Me.RadioButtonMarginWhite.Name = "RadioButtonMarginWhite"
        Me.RadioButtonMarginWhite.Size = New System.Drawing.Size(35, 16)
        Me.RadioButtonMarginWhite.TabIndex = 3
        Me.RadioButtonMarginWhite.TabStop = True
        Me.RadioButtonMarginWhite.Text = "白"
        Me.RadioButtonMarginWhite.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TextBoxPrefix)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.TextBoxSuffix)
        Me.GroupBox7.Controls.Add(Me.RBSaveName)
        Me.GroupBox7.Controls.Add(Me.RBSaveSame)
        Me.GroupBox7.Location = New System.Drawing.Point(9, 375)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(226, 73)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "保存ファイル名"
        '
        'TextBoxPrefix
        '
        Me.TextBoxPrefix.Location = New System.Drawing.Point(19, 51)
        Me.TextBoxPrefix.Name = "TextBoxPrefix"
        Me.TextBoxPrefix.Size = New System.Drawing.Size(55, 19)
        Me.TextBoxPrefix.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(76, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 12)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "+ 元ファイル名+"
        '
        'TextBoxSuffix
        '
        Me.TextBoxSuffix.Location = New System.Drawing.Point(157, 50)
        Me.TextBoxSuffix.Name = "TextBoxSuffix"
        Me.TextBoxSuffix.Size = New System.Drawing.Size(55, 19)
        Me.TextBoxSuffix.TabIndex = 15
        Me.TextBoxSuffix.Text = "_kujira"
        '
        'RBSaveName
        '
        Me.RBSaveName.AutoSize = True
        Me.RBSaveName.Checked = True
        Me.RBSaveName.Location = New System.Drawing.Point(8, 33)
        Me.RBSaveName.Name = "RBSaveName"
        Me.RBSaveName.Size = New System.Drawing.Size(147, 16)
        Me.RBSaveName.TabIndex = 1
        Me.RBSaveName.TabStop = True
        Me.RBSaveName.Text = "ファイル名に文字列を追加"
        Me.RBSaveName.UseVisualStyleBackColor = True
        '
        'RBSaveSame
        '
        Me.RBSaveSame.AutoSize = True
        Me.RBSaveSame.Location = New System.Drawing.Point(8, 15)
        Me.RBSaveSame.Name = "RBSaveSame"
        Me.RBSaveSame.Size = New System.Drawing.Size(122, 16)
        Me.RBSaveSame.TabIndex = 0
        Me.RBSaveSame.TabStop = True
        Me.RBSaveSame.Text = "元ファイルと同じ名前"
        Me.RBSaveSame.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.NUDQuality)
        Me.GroupBox6.Controls.Add(Me.RBPNG)
        Me.GroupBox6.Controls.Add(Me.RBJPG)
        Me.GroupBox6.Controls.Add(Me.RBBMP)
        Me.GroupBox6.Location = New System.Drawing.Point(9, 217)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(226, 73)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "保存ファイル形式"
        '
        'NUDQuality
        '
        Me.NUDQuality.Location = New System.Drawing.Point(134, 49)
        Me.NUDQuality.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDQuality.Name = "NUDQuality"
        Me.NUDQuality.Size = New System.Drawing.Size(53, 19)
        Me.NUDQuality.TabIndex = 14
        Me.NUDQuality.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'RBPNG
        '
        Me.RBPNG.AutoSize = True
        Me.RBPNG.Location = New System.Drawing.Point(8, 31)
        Me.RBPNG.Name = "RBPNG"
        Me.RBPNG.Size = New System.Drawing.Size(197, 16)
        Me.RBPNG.TabIndex = 2
        Me.RBPNG.Text = "Portable Network Graphics (.PNG)"
        Me.RBPNG.UseVisualStyleBackColor = True
        '
        'RBJPG
        '
        Me.RBJPG.AutoSize = True
        Me.RBJPG.Location = New System.Drawing.Point(8, 49)
        Me.RBJPG.Name = "RBJPG"
        Me.RBJPG.Size = New System.Drawing.Size(126, 16)
        Me.RBJPG.TabIndex = 1
        Me.RBJPG.Text = "JPEG （.JPG） ：品質"
        Me.RBJPG.UseVisualStyleBackColor = True
        '
        'RBBMP
        '
        Me.RBBMP.AutoSize = True
        Me.RBBMP.Checked = True
        Me.RBBMP.Location = New System.Drawing.Point(8, 14)
        Me.RBBMP.Name = "RBBMP"
        Me.RBBMP.Size = New System.Drawing.Size(97, 16)
        Me.RBBMP.TabIndex = 0
        Me.RBBMP.TabStop = True
        Me.RBBMP.Text = "Bitmap (.BMP)"
        Me.RBBMP.UseVisualStyleBackColor = True
        '
        'ButtonOpen
        '
        Me.ButtonOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOpen.Location = New System.Drawing.Point(777, 34)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOpen.TabIndex = 1
        Me.ButtonOpen.Text = "開く"
        Me.ButtonOpen.UseVisualStyleBackColor = True
        '
        'ButtonNext1
        '
        Me.ButtonNext1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNext1.Enabled = False
        Me.ButtonNext1.Location = New System.Drawing.Point(779, 486)
        Me.ButtonNext1.Name = "ButtonNext1"
        Me.ButtonNext1.Size = New System.Drawing.Size(75, 23)
        Me.ButtonNext1.TabIndex = 0
        Me.ButtonNext1.Text = "次へ"
        Me.ButtonNext1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.AllowDrop = True
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.ButtonSave2)
        Me.TabPage2.Controls.Add(Me.GroupBox15)
        Me.TabPage2.Controls.Add(Me.GroupBox11)
        Me.TabPage2.Controls.Add(Me.GroupBox10)
        Me.TabPage2.Controls.Add(Me.ButtonBack2)
        Me.TabPage2.Controls.Add(Me.ButtonNext2)
        Me.TabPage2.Controls.Add(Me.PBAngleRough)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(865, 518)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Step2: 傾き補正Rough"
        '
        'ButtonSave2
        '
        Me.ButtonSave2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave2.Location = New System.Drawing.Point(696, 486)
        Me.ButtonSave2.Name = "ButtonSave2"
        Me.ButtonSave2.Size = New System.Drawing.Size(40, 23)
        Me.ButtonSave2.TabIndex = 35
        Me.ButtonSave2.Text = "保存"
        Me.ButtonSave2.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox15.Controls.Add(Me.TextBoxGridColor)
        Me.GroupBox15.Controls.Add(Me.ButtonGridColorSelect)
        Me.GroupBox15.Controls.Add(Me.RadioButtonGridColor)
        Me.GroupBox15.Controls.Add(Me.RadioButtonGridLavender)
        Me.GroupBox15.Controls.Add(Me.RadioButtonGridViolet)
        Me.GroupBox15.Location = New System.Drawing.Point(696, 165)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(160, 65)
        Me.GroupBox15.TabIndex = 8
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "グリッド色"
        '
        'TextBoxGridColor
        '
        Me.TextBoxGridColor.Enabled = False
        Me.TextBoxGridColor.Location = New System.Drawing.Point(135, 17)
        Me.TextBoxGridColor.Name = "TextBoxGridColor"
        Me.TextBoxGridColor.Size = New System.Drawing.Size(20, 19)
        Me.TextBoxGridColor.TabIndex = 7
        '
        'ButtonGridColorSelect
        '
        Me.ButtonGridColorSelect.Location = New System.Drawing.Point(81, 36)
        Me.ButtonGridColorSelect.Name = "ButtonGridColorSelect"
        Me.ButtonGridColorSelect.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGridColorSelect.TabIndex = 6
        Me.ButtonGridColorSelect.Text = "色選択"
        Me.ButtonGridColorSelect.UseVisualStyleBackColor = True
        '
        'RadioButtonGridColor
        '
        Me.RadioButtonGridColor.AutoSize = True
        Me.RadioButtonGridColor.Location = New System.Drawing.Point(84, 18)
        Me.RadioButtonGridColor.Name = "RadioButtonGridColor"
        Me.RadioButtonGridColor.Size = New System.Drawing.Size(54, 16)
        Me.RadioButtonGridColor.TabIndex = 5
        Me.RadioButtonGridColor.Text = "その他"
        Me.RadioButtonGridColor.UseVisualStyleBackColor = True
        '
        'RadioButtonGridLavender
        '
        Me.RadioButtonGridLavender.AutoSize = True
        Me.RadioButtonGridLavender.Location = New System.Drawing.Point(7, 40)
        Me.RadioButtonGridLavender.Name = "RadioButtonGridLavender"
        Me.RadioButtonGridLavender.Size = New System.Drawing.Size(69, 16)
        Me.RadioButtonGridLavender.TabIndex = 4
        Me.RadioButtonGridLavender.Text = "ラベンダー"
        Me.RadioButtonGridLavender.UseVisualStyleBackColor = True
        '
        'RadioButtonGridViolet
        '
        Me.RadioButtonGridViolet.AutoSize = True
        Me.RadioButtonGridViolet.Checked = True
        Me.RadioButtonGridViolet.Location = New System.Drawing.Point(7, 18)
        Me.RadioButtonGridViolet.Name = "RadioButtonGridViolet"
        Me.RadioButtonGridViolet.Size = New System.Drawing.Size(75, 16)
        Me.RadioButtonGridViolet.TabIndex = 3
        Me.RadioButtonGridViolet.TabStop = True
        Me.RadioButtonGridViolet.Text = "バイオレット"
        Me.RadioButtonGridViolet.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox11.Controls.Add(Me.ButtonUp)
        Me.GroupBox11.Controls.Add(Me.ButtonLeft)
        Me.GroupBox11.Controls.Add(Me.ButtonYreset)
        Me.GroupBox11.Controls.Add(Me.ButtonRight)
        Me.GroupBox11.Controls.Add(Me.ButtonXreset)
        Me.GroupBox11.Controls.Add(Me.ButtonDown)
        Me.GroupBox11.Controls.Add(Me.Label2)
        Me.GroupBox11.Controls.Add(Me.NumericUpDownStep)
        Me.GroupBox11.Controls.Add(Me.Label1)
        Me.GroupBox11.Controls.Add(Me.NumericUpDownX)
        Me.GroupBox11.Controls.Add(Me.NumericUpDownY)
        Me.GroupBox11.Location = New System.Drawing.Point(696, 251)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(160, 164)
        Me.GroupBox11.TabIndex = 34
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "画像平行移動"
        '
        'ButtonUp
        '
        Me.ButtonUp.Location = New System.Drawing.Point(56, 22)
        Me.ButtonUp.Name = "ButtonUp"
        Me.ButtonUp.Size = New System.Drawing.Size(40, 23)
        Me.ButtonUp.TabIndex = 15
        Me.ButtonUp.Text = "上"
        Me.ButtonUp.UseVisualStyleBackColor = True
        '
        'ButtonLeft
        '
        Me.ButtonLeft.Location = New System.Drawing.Point(9, 47)
        Me.ButtonLeft.Name = "ButtonLeft"
        Me.ButtonLeft.Size = New System.Drawing.Size(40, 23)
        Me.ButtonLeft.TabIndex = 16
        Me.ButtonLeft.Text = "左"
        Me.ButtonLeft.UseVisualStyleBackColor = True
        '
        'ButtonYreset
        '
        Me.ButtonYreset.Location = New System.Drawing.Point(100, 132)
        Me.ButtonYreset.Name = "ButtonYreset"
        Me.ButtonYreset.Size = New System.Drawing.Size(45, 23)
        Me.ButtonYreset.TabIndex = 28
        Me.ButtonYreset.Text = "リセット"
        Me.ButtonYreset.UseVisualStyleBackColor = True
        '
        'ButtonRight
        '
        Me.ButtonRight.Location = New System.Drawing.Point(104, 47)
        Me.ButtonRight.Name = "ButtonRight"
        Me.ButtonRight.Size = New System.Drawing.Size(40, 23)
        Me.ButtonRight.TabIndex = 17
        Me.ButtonRight.Text = "右"
        Me.ButtonRight.UseVisualStyleBackColor = True
        '
        'ButtonXreset
        '
        Me.ButtonXreset.Location = New System.Drawing.Point(100, 102)
        Me.ButtonXreset.Name = "ButtonXreset"
        Me.ButtonXreset.Size = New System.Drawing.Size(45, 23)
        Me.ButtonXreset.TabIndex = 27
        Me.ButtonXreset.Text = "リセット"
        Me.ButtonXreset.UseVisualStyleBackColor = True
        '
        'ButtonDown
        '
        Me.ButtonDown.Location = New System.Drawing.Point(56, 73)
        Me.ButtonDown.Name = "ButtonDown"
        Me.ButtonDown.Size = New System.Drawing.Size(40, 23)
        Me.ButtonDown.TabIndex = 18
        Me.ButtonDown.Text = "下"
        Me.ButtonDown.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 138)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 12)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Y移動量"
        '
        'NumericUpDownStep
        '
        Me.NumericUpDownStep.Location = New System.Drawing.Point(57, 50)
        Me.NumericUpDownStep.Name = "NumericUpDownStep"
        Me.NumericUpDownStep.Size = New System.Drawing.Size(40, 19)
        Me.NumericUpDownStep.TabIndex = 19
        Me.NumericUpDownStep.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 12)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "X移動量"
        '
        'NumericUpDownX
        '
        Me.NumericUpDownX.Location = New System.Drawing.Point(57, 105)
        Me.NumericUpDownX.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDownX.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NumericUpDownX.Name = "NumericUpDownX"
        Me.NumericUpDownX.Size = New System.Drawing.Size(40, 19)
        Me.NumericUpDownX.TabIndex = 22
        '
        'NumericUpDownY
        '
        Me.NumericUpDownY.Location = New System.Drawing.Point(57, 135)
        Me.NumericUpDownY.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDownY.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NumericUpDownY.Name = "NumericUpDownY"
        Me.NumericUpDownY.Size = New System.Drawing.Size(40, 19)
        Me.NumericUpDownY.TabIndex = 23
        '
        'GroupBox10
        '
        Me.GroupBox10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox10.Controls.Add(Me.Label17)
        Me.GroupBox10.Controls.Add(Me.CheckBoxShowGrid)
        Me.GroupBox10.Controls.Add(Me.CheckBoxSizeAdjust)
        Me.GroupBox10.Controls.Add(Me.NumericUpDownAngle)
        Me.GroupBox10.Controls.Add(Me.ButtonRotate270)
        Me.GroupBox10.Controls.Add(Me.ButtonResetAngle)
        Me.GroupBox10.Controls.Add(Me.ButtonRotate180)
        Me.GroupBox10.Controls.Add(Me.ButtonRotate090)
        Me.GroupBox10.Location = New System.Drawing.Point(696, 8)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(160, 151)
        Me.GroupBox10.TabIndex = 33
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "傾き補正"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 12)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "回転角度"
        '
        'CheckBoxShowGrid
        '
        Me.CheckBoxShowGrid.AutoSize = True
        Me.CheckBoxShowGrid.Location = New System.Drawing.Point(9, 20)
        Me.CheckBoxShowGrid.Name = "CheckBoxShowGrid"
        Me.CheckBoxShowGrid.Size = New System.Drawing.Size(89, 16)
        Me.CheckBoxShowGrid.TabIndex = 14
        Me.CheckBoxShowGrid.Text = "グリッドを表示"
        Me.CheckBoxShowGrid.UseVisualStyleBackColor = True
        '
        'CheckBoxSizeAdjust
        '
        Me.CheckBoxSizeAdjust.AutoSize = True
        Me.CheckBoxSizeAdjust.Location = New System.Drawing.Point(9, 125)
        Me.CheckBoxSizeAdjust.Name = "CheckBoxSizeAdjust"
        Me.CheckBoxSizeAdjust.Size = New System.Drawing.Size(149, 16)
        Me.CheckBoxSizeAdjust.TabIndex = 32
        Me.CheckBoxSizeAdjust.Text = "角度依存画像サイズ調節"
        Me.CheckBoxSizeAdjust.UseVisualStyleBackColor = True
        '
        'NumericUpDownAngle
        '
        Me.NumericUpDownAngle.DecimalPlaces = 2
        Me.NumericUpDownAngle.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDownAngle.Location = New System.Drawing.Point(64, 42)
        Me.NumericUpDownAngle.Maximum = New Decimal(New Integer() {35999, 0, 0, 131072})
        Me.NumericUpDownAngle.Minimum = New Decimal(New Integer() {35999, 0, 0, -2147352576})
        Me.NumericUpDownAngle.Name = "NumericUpDownAngle"
        Me.NumericUpDownAngle.Size = New System.Drawing.Size(65, 19)
        Me.NumericUpDownAngle.TabIndex = 2
        '
        'ButtonRotate270
        '
        Me.ButtonRotate270.Location = New System.Drawing.Point(9, 96)
        Me.ButtonRotate270.Name = "ButtonRotate270"
        Me.ButtonRotate270.Size = New System.Drawing.Size(70, 23)
        Me.ButtonRotate270.TabIndex = 31
        Me.ButtonRotate270.Text = "270度回転"
        Me.ButtonRotate270.UseVisualStyleBackColor = True
        '
        'ButtonResetAngle
        '
        Me.ButtonResetAngle.Location = New System.Drawing.Point(83, 96)
        Me.ButtonResetAngle.Name = "ButtonResetAngle"
        Me.ButtonResetAngle.Size = New System.Drawing.Size(70, 23)
        Me.ButtonResetAngle.TabIndex = 26
        Me.ButtonResetAngle.Text = "角度リセット"
        Me.ButtonResetAngle.UseVisualStyleBackColor = True
        '
        'ButtonRotate180
        '
        Me.ButtonRotate180.Location = New System.Drawing.Point(83, 67)
        Me.ButtonRotate180.Name = "ButtonRotate180"
        Me.ButtonRotate180.Size = New System.Drawing.Size(70, 23)
        Me.ButtonRotate180.TabIndex = 30
        Me.ButtonRotate180.Text = "180度回転"
        Me.ButtonRotate180.UseVisualStyleBackColor = True
        '
        'ButtonRotate090
        '
        Me.ButtonRotate090.Location = New System.Drawing.Point(9, 67)
        Me.ButtonRotate090.Name = "ButtonRotate090"
        Me.ButtonRotate090.Size = New System.Drawing.Size(70, 23)
        Me.ButtonRotate090.TabIndex = 29
        Me.ButtonRotate090.Text = "90度回転"
        Me.ButtonRotate090.UseVisualStyleBackColor = True
        '
        'ButtonBack2
        '
        Me.ButtonBack2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBack2.Location = New System.Drawing.Point(737, 486)
        Me.ButtonBack2.Name = "ButtonBack2"
        Me.ButtonBack2.Size = New System.Drawing.Size(40, 23)
        Me.ButtonBack2.TabIndex = 21
        Me.ButtonBack2.Text = "戻る"
        Me.ButtonBack2.UseVisualStyleBackColor = True
        '
        'ButtonNext2
        '
        Me.ButtonNext2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNext2.Location = New System.Drawing.Point(779, 486)
        Me.ButtonNext2.Name = "ButtonNext2"
        Me.ButtonNext2.Size = New System.Drawing.Size(75, 23)
        Me.ButtonNext2.TabIndex = 20
        Me.ButtonNext2.Text = "次へ"
        Me.ButtonNext2.UseVisualStyleBackColor = True
        '
        'PBAngleRough
        '
        Me.PBAngleRough.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBAngleRough.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PBAngleRough.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBAngleRough.Location = New System.Drawing.Point(10, 10)
        Me.PBAngleRough.Name = "PBAngleRough"
        Me.PBAngleRough.Size = New System.Drawing.Size(675, 499)
        Me.PBAngleRough.TabIndex = 0
        Me.PBAngleRough.TabStop = False
        Me.ToolTipAngleRough.SetToolTip(Me.PBAngleRough, "大雑把に角度調整を行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "回転角度の数値を変更するか、マウスホイールで画像を回転でき" & _
                "ます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "調節後は「次へ」ボタンをクリックして次のステップへ進みます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "こ" & _
                "の時点で「保存」ボタンをクリックして画像を保存することも可能です。")
        '
        'TabPage3
        '
        Me.TabPage3.AllowDrop = True
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.GroupBox27)
        Me.TabPage3.Controls.Add(Me.GroupBox26)
        Me.TabPage3.Controls.Add(Me.GroupBox25)
        Me.TabPage3.Controls.Add(Me.ButtonSave3)
        Me.TabPage3.Controls.Add(Me.ButtonBack3)
        Me.TabPage3.Controls.Add(Me.ButtonNext3)
        Me.TabPage3.Controls.Add(Me.SplitContainer2)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(865, 518)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "Step3: 平行四辺形補正"
        '
        'GroupBox27
        '
        Me.GroupBox27.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox27.Controls.Add(Me.Label23)
        Me.GroupBox27.Controls.Add(Me.Label30)
        Me.GroupBox27.Controls.Add(Me.NUDparaRes)
        Me.GroupBox27.Controls.Add(Me.CBparaScale)
        Me.GroupBox27.Location = New System.Drawing.Point(696, 178)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(160, 69)
        Me.GroupBox27.TabIndex = 53
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "スケールバー"
        Me.GroupBox27.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(134, 44)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(20, 12)
        Me.Label23.TabIndex = 51
        Me.Label23.Text = "dpi"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(7, 44)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(65, 12)
        Me.Label30.TabIndex = 33
        Me.Label30.Text = "画像解像度"
        '
        'NUDparaRes
        '
        Me.NUDparaRes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NUDparaRes.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUDparaRes.Location = New System.Drawing.Point(74, 42)
        Me.NUDparaRes.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NUDparaRes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDparaRes.Name = "NUDparaRes"
        Me.NUDparaRes.Size = New System.Drawing.Size(58, 19)
        Me.NUDparaRes.TabIndex = 49
        Me.NUDparaRes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NUDparaRes.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'CBparaScale
        '
        Me.CBparaScale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CBparaScale.AutoSize = True
        Me.CBparaScale.Location = New System.Drawing.Point(9, 20)
        Me.CBparaScale.Name = "CBparaScale"
        Me.CBparaScale.Size = New System.Drawing.Size(67, 16)
        Me.CBparaScale.TabIndex = 50
        Me.CBparaScale.Text = "表示する"
        Me.CBparaScale.UseVisualStyleBackColor = True
        '
        'GroupBox26
        '
        Me.GroupBox26.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox26.Controls.Add(Me.TBparallelocolor)
        Me.GroupBox26.Controls.Add(Me.Buttonparallelocolor)
        Me.GroupBox26.Controls.Add(Me.RBparallelocolor)
        Me.GroupBox26.Controls.Add(Me.RBparallelocolorLavender)
        Me.GroupBox26.Controls.Add(Me.RBparallelocolorViolet)
        Me.GroupBox26.Location = New System.Drawing.Point(696, 107)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(160, 65)
        Me.GroupBox26.TabIndex = 52
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "ガイドライン色"
        '
        'TBparallelocolor
        '
        Me.TBparallelocolor.Enabled = False
        Me.TBparallelocolor.Location = New System.Drawing.Point(135, 17)
        Me.TBparallelocolor.Name = "TBparallelocolor"
        Me.TBparallelocolor.Size = New System.Drawing.Size(20, 19)
        Me.TBparallelocolor.TabIndex = 7
        '
        'Buttonparallelocolor
        '
        Me.Buttonparallelocolor.Location = New System.Drawing.Point(81, 36)
        Me.Buttonparallelocolor.Name = "Buttonparallelocolor"
        Me.Buttonparallelocolor.Size = New System.Drawing.Size(75, 23)
        Me.Buttonparallelocolor.TabIndex = 6
        Me.Buttonparallelocolor.Text = "色選択"
        Me.Buttonparallelocolor.UseVisualStyleBackColor = True
        '
        'RBparallelocolor
        '
        Me.RBparallelocolor.AutoSize = True
        Me.RBparallelocolor.Location = New System.Drawing.Point(84, 18)
        Me.RBparallelocolor.Name = "RBparallelocolor"
        Me.RBparallelocolor.Size = New System.Drawing.Size(54, 16)
        Me.RBparallelocolor.TabIndex = 5
        Me.RBparallelocolor.Text = "その他"
        Me.RBparallelocolor.UseVisualStyleBackColor = True
        '
        'RBparallelocolorLavender
        '
        Me.RBparallelocolorLavender.AutoSize = True
        Me.RBparallelocolorLavender.Location = New System.Drawing.Point(7, 40)
        Me.RBparallelocolorLavender.Name = "RBparallelocolorLavender"
        Me.RBparallelocolorLavender.Size = New System.Drawing.Size(69, 16)
        Me.RBparallelocolorLavender.TabIndex = 4
        Me.RBparallelocolorLavender.Text = "ラベンダー"
        Me.RBparallelocolorLavender.UseVisualStyleBackColor = True
        '
        'RBparallelocolorViolet
        '
        Me.RBparallelocolorViolet.AutoSize = True
        Me.RBparallelocolorViolet.Checked = True
        Me.RBparallelocolorViolet.Location = New System.Drawing.Point(7, 18)
        Me.RBparallelocolorViolet.Name = "RBparallelocolorViolet"
        Me.RBparallelocolorViolet.Size = New System.Drawing.Size(75, 16)
        Me.RBparallelocolorViolet.TabIndex = 3
        Me.RBparallelocolorViolet.TabStop = True
        Me.RBparallelocolorViolet.Text = "バイオレット"
        Me.RBparallelocolorViolet.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox25.Controls.Add(Me.ButtonParaReset)
        Me.GroupBox25.Controls.Add(Me.Label21)
        Me.GroupBox25.Controls.Add(Me.Label20)
        Me.GroupBox25.Controls.Add(Me.NUDPara)
        Me.GroupBox25.Controls.Add(Me.CBShowLines)
        Me.GroupBox25.Location = New System.Drawing.Point(696, 8)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(160, 93)
        Me.GroupBox25.TabIndex = 51
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "平行四辺形補正"
        '
        'ButtonParaReset
        '
        Me.ButtonParaReset.Location = New System.Drawing.Point(66, 64)
        Me.ButtonParaReset.Name = "ButtonParaReset"
        Me.ButtonParaReset.Size = New System.Drawing.Size(90, 23)
        Me.ButtonParaReset.TabIndex = 52
        Me.ButtonParaReset.Text = "補正率リセット"
        Me.ButtonParaReset.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(142, 44)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(11, 12)
        Me.Label21.TabIndex = 51
        Me.Label21.Text = "%"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(7, 44)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 12)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "補正率"
        '
        'NUDPara
        '
        Me.NUDPara.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NUDPara.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUDPara.Location = New System.Drawing.Point(67, 42)
        Me.NUDPara.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUDPara.Name = "NUDPara"
        Me.NUDPara.Size = New System.Drawing.Size(71, 19)
        Me.NUDPara.TabIndex = 49
        Me.NUDPara.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CBShowLines
        '
        Me.CBShowLines.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CBShowLines.AutoSize = True
        Me.CBShowLines.Location = New System.Drawing.Point(9, 20)
        Me.CBShowLines.Name = "CBShowLines"
        Me.CBShowLines.Size = New System.Drawing.Size(102, 16)
        Me.CBShowLines.TabIndex = 50
        Me.CBShowLines.Text = "ガイドライン表示"
        Me.CBShowLines.UseVisualStyleBackColor = True
        '
        'ButtonSave3
        '
        Me.ButtonSave3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave3.Location = New System.Drawing.Point(696, 486)
        Me.ButtonSave3.Name = "ButtonSave3"
        Me.ButtonSave3.Size = New System.Drawing.Size(40, 23)
        Me.ButtonSave3.TabIndex = 48
        Me.ButtonSave3.Text = "保存"
        Me.ButtonSave3.UseVisualStyleBackColor = True
        '
        'ButtonBack3
        '
        Me.ButtonBack3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBack3.Location = New System.Drawing.Point(737, 486)
        Me.ButtonBack3.Name = "ButtonBack3"
        Me.ButtonBack3.Size = New System.Drawing.Size(40, 23)
        Me.ButtonBack3.TabIndex = 47
        Me.ButtonBack3.Text = "戻る"
        Me.ButtonBack3.UseVisualStyleBackColor = True
        '
        'ButtonNext3
        '
        Me.ButtonNext3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNext3.Location = New System.Drawing.Point(779, 486)
        Me.ButtonNext3.Name = "ButtonNext3"
        Me.ButtonNext3.Size = New System.Drawing.Size(75, 23)
        Me.ButtonNext3.TabIndex = 46
        Me.ButtonNext3.Text = "次へ"
        Me.ButtonNext3.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.SplitContainer2.Location = New System.Drawing.Point(9, 11)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.PBParaWhole)
        Me.SplitContainer2.Panel1MinSize = 100
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.AutoScroll = True
        Me.SplitContainer2.Panel2.Controls.Add(Me.PanelDummyForScroll)
        Me.SplitContainer2.Panel2MinSize = 100
        Me.SplitContainer2.Size = New System.Drawing.Size(675, 498)
        Me.SplitContainer2.SplitterDistance = 281
        Me.SplitContainer2.TabIndex = 45
        '
        'PBParaWhole
        '
        Me.PBParaWhole.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBParaWhole.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBParaWhole.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PBParaWhole.Location = New System.Drawing.Point(0, 0)
        Me.PBParaWhole.Name = "PBParaWhole"
        Me.PBParaWhole.Size = New System.Drawing.Size(281, 498)
        Me.PBParaWhole.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PBParaWhole.TabIndex = 0
        Me.PBParaWhole.TabStop = False
        Me.ToolTipParallelo.SetToolTip(Me.PBParaWhole, "平行四辺形歪みの補正を行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "補正率の数値を変更するか、マウスホイールで平行四辺形変形が行われます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "補正後は「" & _
                "次へ」ボタンをクリックして次のステップへ進みます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この時点で「保存」ボタンをクリックして画像を保存することも可能です。")
        '
        'PanelDummyForScroll
        '
        Me.PanelDummyForScroll.AutoScroll = True
        Me.PanelDummyForScroll.Controls.Add(Me.PBParaZoom)
        Me.PanelDummyForScroll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDummyForScroll.Location = New System.Drawing.Point(0, 0)
        Me.PanelDummyForScroll.Name = "PanelDummyForScroll"
        Me.PanelDummyForScroll.Size = New System.Drawing.Size(390, 498)
        Me.PanelDummyForScroll.TabIndex = 0
        '
        'PBParaZoom
        '
        Me.PBParaZoom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBParaZoom.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBParaZoom.Location = New System.Drawing.Point(0, 0)
        Me.PBParaZoom.Name = "PBParaZoom"
        Me.PBParaZoom.Size = New System.Drawing.Size(326, 433)
        Me.PBParaZoom.TabIndex = 0
        Me.PBParaZoom.TabStop = False
        Me.ToolTipParalleloZoom.SetToolTip(Me.PBParaZoom, "平行四辺形歪みの補正を行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この画面は縦方向が自動スケーリング、横方向が等倍表示です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "補" & _
                "正率の数値を変更するか、マウスホイールで平行四辺形変形が行われます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "補正後は「次へ」ボタンをクリックして次のステップへ進みます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この時点で「保存」ボタンをクリックして画像を保存することも可能です。")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(807, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(0, 12)
        Me.Label9.TabIndex = 19
        '
        'TabPage4
        '
        Me.TabPage4.AllowDrop = True
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.GroupBox23)
        Me.TabPage4.Controls.Add(Me.ButtonSave4)
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Controls.Add(Me.ButtonBack4)
        Me.TabPage4.Controls.Add(Me.ButtonNext4)
        Me.TabPage4.Controls.Add(Me.PBTrimRough)
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(865, 518)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "Step4: 切り抜きRough"
        '
        'GroupBox23
        '
        Me.GroupBox23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox23.Controls.Add(Me.TextBoxRectcolor3)
        Me.GroupBox23.Controls.Add(Me.ButtonRectcolor3select)
        Me.GroupBox23.Controls.Add(Me.RBrectcolor3)
        Me.GroupBox23.Controls.Add(Me.RBrectcolor3orange)
        Me.GroupBox23.Controls.Add(Me.RBrectcolor3cyan)
        Me.GroupBox23.Location = New System.Drawing.Point(696, 245)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(160, 60)
        Me.GroupBox23.TabIndex = 47
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "切り抜き範囲表示枠色"
        '
        'TextBoxRectcolor3
        '
        Me.TextBoxRectcolor3.Enabled = False
        Me.TextBoxRectcolor3.Location = New System.Drawing.Point(128, 13)
        Me.TextBoxRectcolor3.Name = "TextBoxRectcolor3"
        Me.TextBoxRectcolor3.Size = New System.Drawing.Size(20, 19)
        Me.TextBoxRectcolor3.TabIndex = 12
        '
        'ButtonRectcolor3select
        '
        Me.ButtonRectcolor3select.Location = New System.Drawing.Point(74, 32)
        Me.ButtonRectcolor3select.Name = "ButtonRectcolor3select"
        Me.ButtonRectcolor3select.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRectcolor3select.TabIndex = 11
        Me.ButtonRectcolor3select.Text = "色選択"
        Me.ButtonRectcolor3select.UseVisualStyleBackColor = True
        '
        'RBrectcolor3
        '
        Me.RBrectcolor3.AutoSize = True
        Me.RBrectcolor3.Location = New System.Drawing.Point(74, 14)
        Me.RBrectcolor3.Name = "RBrectcolor3"
        Me.RBrectcolor3.Size = New System.Drawing.Size(54, 16)
        Me.RBrectcolor3.TabIndex = 10
        Me.RBrectcolor3.Text = "その他"
        Me.RBrectcolor3.UseVisualStyleBackColor = True
        '
        'RBrectcolor3orange
        '
        Me.RBrectcolor3orange.AutoSize = True
        Me.RBrectcolor3orange.Location = New System.Drawing.Point(12, 36)
        Me.RBrectcolor3orange.Name = "RBrectcolor3orange"
        Me.RBrectcolor3orange.Size = New System.Drawing.Size(60, 16)
        Me.RBrectcolor3orange.TabIndex = 9
        Me.RBrectcolor3orange.Text = "オレンジ"
        Me.RBrectcolor3orange.UseVisualStyleBackColor = True
        '
        'RBrectcolor3cyan
        '
        Me.RBrectcolor3cyan.AutoSize = True
        Me.RBrectcolor3cyan.Checked = True
        Me.RBrectcolor3cyan.Location = New System.Drawing.Point(12, 14)
        Me.RBrectcolor3cyan.Name = "RBrectcolor3cyan"
        Me.RBrectcolor3cyan.Size = New System.Drawing.Size(51, 16)
        Me.RBrectcolor3cyan.TabIndex = 8
        Me.RBrectcolor3cyan.TabStop = True
        Me.RBrectcolor3cyan.Text = "シアン"
        Me.RBrectcolor3cyan.UseVisualStyleBackColor = True
        '
        'ButtonSave4
        '
        Me.ButtonSave4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave4.Location = New System.Drawing.Point(696, 486)
        Me.ButtonSave4.Name = "ButtonSave4"
        Me.ButtonSave4.Size = New System.Drawing.Size(40, 23)
        Me.ButtonSave4.TabIndex = 46
        Me.ButtonSave4.Text = "保存"
        Me.ButtonSave4.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.ButtonSelectAll)
        Me.GroupBox4.Controls.Add(Me.LabelStartX)
        Me.GroupBox4.Controls.Add(Me.LabelStartY)
        Me.GroupBox4.Controls.Add(Me.LabelWidth)
        Me.GroupBox4.Controls.Add(Me.LabelHeight)
        Me.GroupBox4.Controls.Add(Me.NumericUpDownStartX)
        Me.GroupBox4.Controls.Add(Me.NumericUpDownHeight)
        Me.GroupBox4.Controls.Add(Me.NumericUpDownStartY)
        Me.GroupBox4.Controls.Add(Me.NumericUpDownWidth)
        Me.GroupBox4.Location = New System.Drawing.Point(696, 80)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(160, 159)
        Me.GroupBox4.TabIndex = 45
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "切り抜き範囲"
        '
        'ButtonSelectAll
        '
        Me.ButtonSelectAll.Location = New System.Drawing.Point(57, 121)
        Me.ButtonSelectAll.Name = "ButtonSelectAll"
        Me.ButtonSelectAll.Size = New System.Drawing.Size(89, 23)
        Me.ButtonSelectAll.TabIndex = 16
        Me.ButtonSelectAll.Text = "全範囲選択"
        Me.ButtonSelectAll.UseVisualStyleBackColor = True
        '
        'LabelStartX
        '
        Me.LabelStartX.AutoSize = True
        Me.LabelStartX.Location = New System.Drawing.Point(14, 23)
        Me.LabelStartX.Name = "LabelStartX"
        Me.LabelStartX.Size = New System.Drawing.Size(60, 12)
        Me.LabelStartX.TabIndex = 8
        Me.LabelStartX.Text = "開始位置X"
        '
        'LabelStartY
        '
        Me.LabelStartY.AutoSize = True
        Me.LabelStartY.Location = New System.Drawing.Point(14, 48)
        Me.LabelStartY.Name = "LabelStartY"
        Me.LabelStartY.Size = New System.Drawing.Size(60, 12)
        Me.LabelStartY.TabIndex = 9
        Me.LabelStartY.Text = "開始位置Y"
        '
        'LabelWidth
        '
        Me.LabelWidth.AutoSize = True
        Me.LabelWidth.Location = New System.Drawing.Point(14, 73)
        Me.LabelWidth.Name = "LabelWidth"
        Me.LabelWidth.Size = New System.Drawing.Size(17, 12)
        Me.LabelWidth.TabIndex = 10
        Me.LabelWidth.Text = "幅"
        '
        'LabelHeight
        '
        Me.LabelHeight.AutoSize = True
        Me.LabelHeight.Location = New System.Drawing.Point(14, 98)
        Me.LabelHeight.Name = "LabelHeight"
        Me.LabelHeight.Size = New System.Drawing.Size(25, 12)
        Me.LabelHeight.TabIndex = 11
        Me.LabelHeight.Text = "高さ"
        '
        'NumericUpDownStartX
        '
        Me.NumericUpDownStartX.Location = New System.Drawing.Point(81, 21)
        Me.NumericUpDownStartX.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NumericUpDownStartX.Name = "NumericUpDownStartX"
        Me.NumericUpDownStartX.Size = New System.Drawing.Size(65, 19)
        Me.NumericUpDownStartX.TabIndex = 12
        '
        'NumericUpDownHeight
        '
        Me.NumericUpDownHeight.Location = New System.Drawing.Point(81, 96)
        Me.NumericUpDownHeight.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NumericUpDownHeight.Name = "NumericUpDownHeight"
        Me.NumericUpDownHeight.Size = New System.Drawing.Size(65, 19)
        Me.NumericUpDownHeight.TabIndex = 15
        '
        'NumericUpDownStartY
        '
        Me.NumericUpDownStartY.Location = New System.Drawing.Point(81, 46)
        Me.NumericUpDownStartY.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NumericUpDownStartY.Name = "NumericUpDownStartY"
        Me.NumericUpDownStartY.Size = New System.Drawing.Size(65, 19)
        Me.NumericUpDownStartY.TabIndex = 13
        '
        'NumericUpDownWidth
        '
        Me.NumericUpDownWidth.Location = New System.Drawing.Point(81, 71)
        Me.NumericUpDownWidth.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NumericUpDownWidth.Name = "NumericUpDownWidth"
        Me.NumericUpDownWidth.Size = New System.Drawing.Size(65, 19)
        Me.NumericUpDownWidth.TabIndex = 14
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.labelworkimg2height)
        Me.GroupBox3.Controls.Add(Me.Labelworkimg2width)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Location = New System.Drawing.Point(696, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(160, 66)
        Me.GroupBox3.TabIndex = 44
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "現在(切抜き前)の画像サイズ"
        '
        'labelworkimg2height
        '
        Me.labelworkimg2height.AutoSize = True
        Me.labelworkimg2height.Location = New System.Drawing.Point(65, 41)
        Me.labelworkimg2height.Name = "labelworkimg2height"
        Me.labelworkimg2height.Size = New System.Drawing.Size(84, 12)
        Me.labelworkimg2height.TabIndex = 3
        Me.labelworkimg2height.Text = "workimg2height"
        Me.labelworkimg2height.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labelworkimg2width
        '
        Me.Labelworkimg2width.AutoSize = True
        Me.Labelworkimg2width.Location = New System.Drawing.Point(65, 21)
        Me.Labelworkimg2width.Name = "Labelworkimg2width"
        Me.Labelworkimg2width.Size = New System.Drawing.Size(80, 12)
        Me.Labelworkimg2width.TabIndex = 2
        Me.Labelworkimg2width.Text = "workimg2width"
        Me.Labelworkimg2width.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "高さ(Y)："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 12)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "幅(X)："
        '
        'ButtonBack4
        '
        Me.ButtonBack4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBack4.Location = New System.Drawing.Point(737, 486)
        Me.ButtonBack4.Name = "ButtonBack4"
        Me.ButtonBack4.Size = New System.Drawing.Size(40, 23)
        Me.ButtonBack4.TabIndex = 43
        Me.ButtonBack4.Text = "戻る"
        Me.ButtonBack4.UseVisualStyleBackColor = True
        '
        'ButtonNext4
        '
        Me.ButtonNext4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNext4.Location = New System.Drawing.Point(779, 486)
        Me.ButtonNext4.Name = "ButtonNext4"
        Me.ButtonNext4.Size = New System.Drawing.Size(75, 23)
        Me.ButtonNext4.TabIndex = 42
        Me.ButtonNext4.Text = "次へ"
        Me.ButtonNext4.UseVisualStyleBackColor = True
        '
        'PBTrimRough
        '
        Me.PBTrimRough.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBTrimRough.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PBTrimRough.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBTrimRough.Location = New System.Drawing.Point(9, 11)
        Me.PBTrimRough.Name = "PBTrimRough"
        Me.PBTrimRough.Size = New System.Drawing.Size(675, 498)
        Me.PBTrimRough.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PBTrimRough.TabIndex = 41
        Me.PBTrimRough.TabStop = False
        Me.ToolTipTrimRough.SetToolTip(Me.PBTrimRough, "大雑把に切り抜きを行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "切り抜き範囲の各数値を変更するか、マウスのドラッグで枠を描きます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "目的の範囲より" & _
                "少し大きめに枠を描いて「次へ」ボタンをクリックします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この時点で「保存」ボタンをクリックして画像を保存することも可能です。")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(881, 128)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(0, 12)
        Me.Label16.TabIndex = 33
        '
        'TabPage5
        '
        Me.TabPage5.AllowDrop = True
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.ButtonSave5)
        Me.TabPage5.Controls.Add(Me.GroupBox21)
        Me.TabPage5.Controls.Add(Me.GroupBox18)
        Me.TabPage5.Controls.Add(Me.GroupBox16)
        Me.TabPage5.Controls.Add(Me.GBtrim)
        Me.TabPage5.Controls.Add(Me.GroupBox12)
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        Me.TabPage5.Controls.Add(Me.ButtonBack5)
        Me.TabPage5.Controls.Add(Me.ButtonNext5)
        Me.TabPage5.Controls.Add(Me.PanelFine)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(865, 518)
        Me.TabPage5.TabIndex = 3
        Me.TabPage5.Text = "Step5: 傾き補正・切り抜きFine"
        '
        'ButtonSave5
        '
        Me.ButtonSave5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave5.Location = New System.Drawing.Point(696, 486)
        Me.ButtonSave5.Name = "ButtonSave5"
        Me.ButtonSave5.Size = New System.Drawing.Size(40, 23)
        Me.ButtonSave5.TabIndex = 51
        Me.ButtonSave5.Text = "保存"
        Me.ButtonSave5.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox21.Controls.Add(Me.TextBoxrectcolor4)
        Me.GroupBox21.Controls.Add(Me.ButtonRectcolor4select)
        Me.GroupBox21.Controls.Add(Me.RBrectcolor4)
        Me.GroupBox21.Controls.Add(Me.RBrectcolor4orange)
        Me.GroupBox21.Controls.Add(Me.RBrectcolor4cyan)
        Me.GroupBox21.Location = New System.Drawing.Point(698, 402)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(160, 60)
        Me.GroupBox21.TabIndex = 49
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "切り抜き範囲表示枠色"
        '
        'TextBoxrectcolor4
        '
        Me.TextBoxrectcolor4.Enabled = False
        Me.TextBoxrectcolor4.Location = New System.Drawing.Point(128, 13)
        Me.TextBoxrectcolor4.Name = "TextBoxrectcolor4"
        Me.TextBoxrectcolor4.Size = New System.Drawing.Size(20, 19)
        Me.TextBoxrectcolor4.TabIndex = 12
        '
        'ButtonRectcolor4select
        '
        Me.ButtonRectcolor4select.Location = New System.Drawing.Point(74, 32)
        Me.ButtonRectcolor4select.Name = "ButtonRectcolor4select"
        Me.ButtonRectcolor4select.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRectcolor4select.TabIndex = 11
        Me.ButtonRectcolor4select.Text = "色選択"
        Me.ButtonRectcolor4select.UseVisualStyleBackColor = True
        '
        'RBrectcolor4
        '
        Me.RBrectcolor4.AutoSize = True
        Me.RBrectcolor4.Location = New System.Drawing.Point(74, 14)
        Me.RBrectcolor4.Name = "RBrectcolor4"
        Me.RBrectcolor4.Size = New System.Drawing.Size(54, 16)
        Me.RBrectcolor4.TabIndex = 10
        Me.RBrectcolor4.Text = "その他"
        Me.RBrectcolor4.UseVisualStyleBackColor = True
        '
        'RBrectcolor4orange
        '
        Me.RBrectcolor4orange.AutoSize = True
        Me.RBrectcolor4orange.Location = New System.Drawing.Point(12, 36)
        Me.RBrectcolor4orange.Name = "RBrectcolor4orange"
        Me.RBrectcolor4orange.Size = New System.Drawing.Size(60, 16)
        Me.RBrectcolor4orange.TabIndex = 9
        Me.RBrectcolor4orange.Text = "オレンジ"
        Me.RBrectcolor4orange.UseVisualStyleBackColor = True
        '
        'RBrectcolor4cyan
        '
        Me.RBrectcolor4cyan.AutoSize = True
        Me.RBrectcolor4cyan.Checked = True
        Me.RBrectcolor4cyan.Location = New System.Drawing.Point(12, 14)
        Me.RBrectcolor4cyan.Name = "RBrectcolor4cyan"
        Me.RBrectcolor4cyan.Size = New System.Drawing.Size(51, 16)
        Me.RBrectcolor4cyan.TabIndex = 8
        Me.RBrectcolor4cyan.TabStop = True
        Me.RBrectcolor4cyan.Text = "シアン"
        Me.RBrectcolor4cyan.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox18.Controls.Add(Me.TextBoxGridColorFine)
        Me.GroupBox18.Controls.Add(Me.ButtonGridColorSelectFine)
        Me.GroupBox18.Controls.Add(Me.RadioButtonGridColorFine)
        Me.GroupBox18.Controls.Add(Me.RadioButtonGridLavenderFine)
        Me.GroupBox18.Controls.Add(Me.RadioButtonGridVioletFine)
        Me.GroupBox18.Location = New System.Drawing.Point(696, 77)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(160, 60)
        Me.GroupBox18.TabIndex = 50
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "グリッド色"
        '
        'TextBoxGridColorFine
        '
        Me.TextBoxGridColorFine.Enabled = False
        Me.TextBoxGridColorFine.Location = New System.Drawing.Point(135, 14)
        Me.TextBoxGridColorFine.Name = "TextBoxGridColorFine"
        Me.TextBoxGridColorFine.Size = New System.Drawing.Size(20, 19)
        Me.TextBoxGridColorFine.TabIndex = 7
        '
        'ButtonGridColorSelectFine
        '
        Me.ButtonGridColorSelectFine.Location = New System.Drawing.Point(81, 33)
        Me.ButtonGridColorSelectFine.Name = "ButtonGridColorSelectFine"
        Me.ButtonGridColorSelectFine.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGridColorSelectFine.TabIndex = 6
        Me.ButtonGridColorSelectFine.Text = "色選択"
        Me.ButtonGridColorSelectFine.UseVisualStyleBackColor = True
        '
        'RadioButtonGridColorFine
        '
        Me.RadioButtonGridColorFine.AutoSize = True
        Me.RadioButtonGridColorFine.Location = New System.Drawing.Point(84, 15)
        Me.RadioButtonGridColorFine.Name = "RadioButtonGridColorFine"
        Me.RadioButtonGridColorFine.Size = New System.Drawing.Size(54, 16)
        Me.RadioButtonGridColorFine.TabIndex = 5
        Me.RadioButtonGridColorFine.Text = "その他"
        Me.RadioButtonGridColorFine.UseVisualStyleBackColor = True
        '
        'RadioButtonGridLavenderFine
        '
        Me.RadioButtonGridLavenderFine.AutoSize = True
        Me.RadioButtonGridLavenderFine.Location = New System.Drawing.Point(7, 37)
        Me.RadioButtonGridLavenderFine.Name = "RadioButtonGridLavenderFine"
        Me.RadioButtonGridLavenderFine.Size = New System.Drawing.Size(69, 16)
        Me.RadioButtonGridLavenderFine.TabIndex = 4
        Me.RadioButtonGridLavenderFine.Text = "ラベンダー"
        Me.RadioButtonGridLavenderFine.UseVisualStyleBackColor = True
        '
        'RadioButtonGridVioletFine
        '
        Me.RadioButtonGridVioletFine.AutoSize = True
        Me.RadioButtonGridVioletFine.Checked = True
        Me.RadioButtonGridVioletFine.Location = New System.Drawing.Point(7, 15)
        Me.RadioButtonGridVioletFine.Name = "RadioButtonGridVioletFine"
        Me.RadioButtonGridVioletFine.Size = New System.Drawing.Size(75, 16)
        Me.RadioButtonGridVioletFine.TabIndex = 3
        Me.RadioButtonGridVioletFine.TabStop = True
        Me.RadioButtonGridVioletFine.Text = "バイオレット"
        Me.RadioButtonGridVioletFine.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox16.Controls.Add(Me.TextBoxPenColor)
        Me.GroupBox16.Controls.Add(Me.ButtonPenColor)
        Me.GroupBox16.Controls.Add(Me.RadioButtonPenColor)
        Me.GroupBox16.Controls.Add(Me.RadioButtonPenLime)
        Me.GroupBox16.Controls.Add(Me.RadioButtonPenPink)
        Me.GroupBox16.Location = New System.Drawing.Point(696, 337)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(160, 60)
        Me.GroupBox16.TabIndex = 48
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "拡大領域表示枠色"
        '
        'TextBoxPenColor
        '
        Me.TextBoxPenColor.Enabled = False
        Me.TextBoxPenColor.Location = New System.Drawing.Point(128, 13)
        Me.TextBoxPenColor.Name = "TextBoxPenColor"
        Me.TextBoxPenColor.Size = New System.Drawing.Size(20, 19)
        Me.TextBoxPenColor.TabIndex = 12
        '
        'ButtonPenColor
        '
        Me.ButtonPenColor.Location = New System.Drawing.Point(74, 32)
        Me.ButtonPenColor.Name = "ButtonPenColor"
        Me.ButtonPenColor.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPenColor.TabIndex = 11
        Me.ButtonPenColor.Text = "色選択"
        Me.ButtonPenColor.UseVisualStyleBackColor = True
        '
        'RadioButtonPenColor
        '
        Me.RadioButtonPenColor.AutoSize = True
        Me.RadioButtonPenColor.Location = New System.Drawing.Point(74, 14)
        Me.RadioButtonPenColor.Name = "RadioButtonPenColor"
        Me.RadioButtonPenColor.Size = New System.Drawing.Size(54, 16)
        Me.RadioButtonPenColor.TabIndex = 10
        Me.RadioButtonPenColor.Text = "その他"
        Me.RadioButtonPenColor.UseVisualStyleBackColor = True
        '
        'RadioButtonPenLime
        '
        Me.RadioButtonPenLime.AutoSize = True
        Me.RadioButtonPenLime.Checked = True
        Me.RadioButtonPenLime.Location = New System.Drawing.Point(12, 36)
        Me.RadioButtonPenLime.Name = "RadioButtonPenLime"
        Me.RadioButtonPenLime.Size = New System.Drawing.Size(50, 16)
        Me.RadioButtonPenLime.TabIndex = 9
        Me.RadioButtonPenLime.TabStop = True
        Me.RadioButtonPenLime.Text = "ライム"
        Me.RadioButtonPenLime.UseVisualStyleBackColor = True
        '
        'RadioButtonPenPink
        '
        Me.RadioButtonPenPink.AutoSize = True
        Me.RadioButtonPenPink.Location = New System.Drawing.Point(12, 14)
        Me.RadioButtonPenPink.Name = "RadioButtonPenPink"
        Me.RadioButtonPenPink.Size = New System.Drawing.Size(49, 16)
        Me.RadioButtonPenPink.TabIndex = 8
        Me.RadioButtonPenPink.Text = "ピンク"
        Me.RadioButtonPenPink.UseVisualStyleBackColor = True
        '
        'GBtrim
        '
        Me.GBtrim.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GBtrim.Controls.Add(Me.Label6)
        Me.GBtrim.Controls.Add(Me.Label5)
        Me.GBtrim.Controls.Add(Me.Label4)
        Me.GBtrim.Controls.Add(Me.Label3)
        Me.GBtrim.Controls.Add(Me.NUDStartXFine)
        Me.GBtrim.Controls.Add(Me.ButtonSelectAllFine)
        Me.GBtrim.Controls.Add(Me.NUDStartYFine)
        Me.GBtrim.Controls.Add(Me.NUDHeightFine)
        Me.GBtrim.Controls.Add(Me.NUDWidthFine)
        Me.GBtrim.Location = New System.Drawing.Point(696, 197)
        Me.GBtrim.Name = "GBtrim"
        Me.GBtrim.Size = New System.Drawing.Size(160, 135)
        Me.GBtrim.TabIndex = 45
        Me.GBtrim.TabStop = False
        Me.GBtrim.Text = "切り抜き範囲Fine"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 12)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "開始位置X"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 12)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "開始位置Y"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "幅"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 12)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "高さ"
        '
        'NUDStartXFine
        '
        Me.NUDStartXFine.Location = New System.Drawing.Point(87, 16)
        Me.NUDStartXFine.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUDStartXFine.Name = "NUDStartXFine"
        Me.NUDStartXFine.Size = New System.Drawing.Size(65, 19)
        Me.NUDStartXFine.TabIndex = 23
        '
        'ButtonSelectAllFine
        '
        Me.ButtonSelectAllFine.Location = New System.Drawing.Point(63, 107)
        Me.ButtonSelectAllFine.Name = "ButtonSelectAllFine"
        Me.ButtonSelectAllFine.Size = New System.Drawing.Size(89, 23)
        Me.ButtonSelectAllFine.TabIndex = 27
        Me.ButtonSelectAllFine.Text = "全範囲選択"
        Me.ButtonSelectAllFine.UseVisualStyleBackColor = True
        '
        'NUDStartYFine
        '
        Me.NUDStartYFine.Location = New System.Drawing.Point(87, 39)
        Me.NUDStartYFine.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUDStartYFine.Name = "NUDStartYFine"
        Me.NUDStartYFine.Size = New System.Drawing.Size(65, 19)
        Me.NUDStartYFine.TabIndex = 24
        '
        'NUDHeightFine
        '
        Me.NUDHeightFine.Location = New System.Drawing.Point(87, 85)
        Me.NUDHeightFine.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUDHeightFine.Name = "NUDHeightFine"
        Me.NUDHeightFine.Size = New System.Drawing.Size(65, 19)
        Me.NUDHeightFine.TabIndex = 26
        '
        'NUDWidthFine
        '
        Me.NUDWidthFine.Location = New System.Drawing.Point(87, 62)
        Me.NUDWidthFine.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUDWidthFine.Name = "NUDWidthFine"
        Me.NUDWidthFine.Size = New System.Drawing.Size(65, 19)
        Me.NUDWidthFine.TabIndex = 25
        '
        'GroupBox12
        '
        Me.GroupBox12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox12.Controls.Add(Me.Label19)
        Me.GroupBox12.Controls.Add(Me.ButtonAngleResetFine)
        Me.GroupBox12.Controls.Add(Me.NumericUpDownAngleFine)
        Me.GroupBox12.Controls.Add(Me.CheckBoxGridFine)
        Me.GroupBox12.Location = New System.Drawing.Point(696, 8)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(160, 65)
        Me.GroupBox12.TabIndex = 46
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "傾き補正Fine"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(13, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "回転角度"
        '
        'ButtonAngleResetFine
        '
        Me.ButtonAngleResetFine.Location = New System.Drawing.Point(86, 38)
        Me.ButtonAngleResetFine.Name = "ButtonAngleResetFine"
        Me.ButtonAngleResetFine.Size = New System.Drawing.Size(70, 23)
        Me.ButtonAngleResetFine.TabIndex = 29
        Me.ButtonAngleResetFine.Text = "角度リセット"
        Me.ButtonAngleResetFine.UseVisualStyleBackColor = True
        '
        'NumericUpDownAngleFine
        '
        Me.NumericUpDownAngleFine.DecimalPlaces = 2
        Me.NumericUpDownAngleFine.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDownAngleFine.Location = New System.Drawing.Point(68, 17)
        Me.NumericUpDownAngleFine.Maximum = New Decimal(New Integer() {35999, 0, 0, 131072})
        Me.NumericUpDownAngleFine.Minimum = New Decimal(New Integer() {35999, 0, 0, -2147352576})
        Me.NumericUpDownAngleFine.Name = "NumericUpDownAngleFine"
        Me.NumericUpDownAngleFine.Size = New System.Drawing.Size(63, 19)
        Me.NumericUpDownAngleFine.TabIndex = 19
        '
        'CheckBoxGridFine
        '
        Me.CheckBoxGridFine.AutoSize = True
        Me.CheckBoxGridFine.Location = New System.Drawing.Point(8, 42)
        Me.CheckBoxGridFine.Name = "CheckBoxGridFine"
        Me.CheckBoxGridFine.Size = New System.Drawing.Size(80, 16)
        Me.CheckBoxGridFine.TabIndex = 30
        Me.CheckBoxGridFine.Text = "グリッド表示"
        Me.CheckBoxGridFine.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.Labelworkimg3height)
        Me.GroupBox5.Controls.Add(Me.Labelworkimg3width)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Location = New System.Drawing.Point(696, 142)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(160, 50)
        Me.GroupBox5.TabIndex = 44
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "現在(切抜き前)の画像サイズ"
        '
        'Labelworkimg3height
        '
        Me.Labelworkimg3height.AutoSize = True
        Me.Labelworkimg3height.Location = New System.Drawing.Point(79, 33)
        Me.Labelworkimg3height.Name = "Labelworkimg3height"
        Me.Labelworkimg3height.Size = New System.Drawing.Size(61, 12)
        Me.Labelworkimg3height.TabIndex = 3
        Me.Labelworkimg3height.Text = "workimg3H"
        Me.Labelworkimg3height.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labelworkimg3width
        '
        Me.Labelworkimg3width.AutoSize = True
        Me.Labelworkimg3width.Location = New System.Drawing.Point(78, 17)
        Me.Labelworkimg3width.Name = "Labelworkimg3width"
        Me.Labelworkimg3width.Size = New System.Drawing.Size(62, 12)
        Me.Labelworkimg3width.TabIndex = 2
        Me.Labelworkimg3width.Text = "workimg3W"
        Me.Labelworkimg3width.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(20, 33)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 12)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "高さ(Y)："
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(20, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 12)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "幅(X)："
        '
        'ButtonBack5
        '
        Me.ButtonBack5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBack5.Location = New System.Drawing.Point(737, 486)
        Me.ButtonBack5.Name = "ButtonBack5"
        Me.ButtonBack5.Size = New System.Drawing.Size(40, 23)
        Me.ButtonBack5.TabIndex = 43
        Me.ButtonBack5.Text = "戻る"
        Me.ButtonBack5.UseVisualStyleBackColor = True
        '
        'ButtonNext5
        '
        Me.ButtonNext5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNext5.Location = New System.Drawing.Point(779, 486)
        Me.ButtonNext5.Name = "ButtonNext5"
        Me.ButtonNext5.Size = New System.Drawing.Size(75, 23)
        Me.ButtonNext5.TabIndex = 42
        Me.ButtonNext5.Text = "次へ"
        Me.ButtonNext5.UseVisualStyleBackColor = True
        '
        'PanelFine
        '
        Me.PanelFine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelFine.BackColor = System.Drawing.Color.Transparent
        Me.PanelFine.Controls.Add(Me.PictureBoxUL)
        Me.PanelFine.Controls.Add(Me.PictureBoxUM)
        Me.PanelFine.Controls.Add(Me.PictureBoxUR)
        Me.PanelFine.Controls.Add(Me.PictureBoxML)
        Me.PanelFine.Controls.Add(Me.PictureBoxMM)
        Me.PanelFine.Controls.Add(Me.PictureBoxMR)
        Me.PanelFine.Controls.Add(Me.PictureBoxBR)
        Me.PanelFine.Controls.Add(Me.PictureBoxBM)
        Me.PanelFine.Controls.Add(Me.PictureBoxBL)
        Me.PanelFine.Location = New System.Drawing.Point(8, 11)
        Me.PanelFine.Name = "PanelFine"
        Me.PanelFine.Size = New System.Drawing.Size(675, 498)
        Me.PanelFine.TabIndex = 47
        '
        'PictureBoxUL
        '
        Me.PictureBoxUL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxUL.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxUL.Name = "PictureBoxUL"
        Me.PictureBoxUL.Size = New System.Drawing.Size(210, 157)
        Me.PictureBoxUL.TabIndex = 20
        Me.PictureBoxUL.TabStop = False
        Me.ToolTipFineUL.SetToolTip(Me.PictureBoxUL, "詳細に角度補正と切り抜きを行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この画面は画像左上部分の等倍表示" & _
                "です。")
        '
        'PictureBoxUM
        '
        Me.PictureBoxUM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxUM.Location = New System.Drawing.Point(214, 0)
        Me.PictureBoxUM.Name = "PictureBoxUM"
        Me.PictureBoxUM.Size = New System.Drawing.Size(210, 157)
        Me.PictureBoxUM.TabIndex = 22
        Me.PictureBoxUM.TabStop = False
        Me.ToolTipFineUM.SetToolTip(Me.PictureBoxUM, "詳細に角度補正と切り抜きを行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この画面は画像中央上部分です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "縦方向は等倍、横方向は自動スケーリングです。")
        '
        'PictureBoxUR
        '
        Me.PictureBoxUR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxUR.Location = New System.Drawing.Point(428, 0)
        Me.PictureBoxUR.Name = "PictureBoxUR"
        Me.PictureBoxUR.Size = New System.Drawing.Size(210, 157)
        Me.PictureBoxUR.TabIndex = 23
        Me.PictureBoxUR.TabStop = False
        Me.ToolTipFineUR.SetToolTip(Me.PictureBoxUR, "詳細に角度補正と切り抜きを行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この画面は画像右上部分の等倍表示です。")
        '
        'PictureBoxML
        '
        Me.PictureBoxML.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxML.Location = New System.Drawing.Point(0, 161)
        Me.PictureBoxML.Name = "PictureBoxML"
        Me.PictureBoxML.Size = New System.Drawing.Size(210, 157)
        Me.PictureBoxML.TabIndex = 24
        Me.PictureBoxML.TabStop = False
        Me.ToolTipFineML.SetToolTip(Me.PictureBoxML, "詳細に角度補正と切り抜きを行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この画面は画像左中央部分です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "横方向は等倍、縦方向は自動スケーリングです。")
        '
        'PictureBoxMM
        '
        Me.PictureBoxMM.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxMM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBoxMM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxMM.Location = New System.Drawing.Point(214, 161)
        Me.PictureBoxMM.Name = "PictureBoxMM"
        Me.PictureBoxMM.Size = New System.Drawing.Size(210, 157)
        Me.PictureBoxMM.TabIndex = 25
        Me.PictureBoxMM.TabStop = False
        Me.ToolTipFineMM.SetToolTip(Me.PictureBoxMM, resources.GetString("PictureBoxMM.ToolTip"))
        '
        'PictureBoxMR
        '
        Me.PictureBoxMR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxMR.Location = New System.Drawing.Point(428, 161)
        Me.PictureBoxMR.Name = "PictureBoxMR"
        Me.PictureBoxMR.Size = New System.Drawing.Size(210, 157)
        Me.PictureBoxMR.TabIndex = 26
        Me.PictureBoxMR.TabStop = False
        Me.ToolTipFineMR.SetToolTip(Me.PictureBoxMR, "詳細に角度補正と切り抜きを行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この画面は画像右中央部分です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "横方向は等倍、縦方" & _
                "向は自動スケーリングです。")
        '
        'PictureBoxBR
        '
        Me.PictureBoxBR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxBR.Location = New System.Drawing.Point(428, 322)
        Me.PictureBoxBR.Name = "PictureBoxBR"
        Me.PictureBoxBR.Size = New System.Drawing.Size(210, 157)
        Me.PictureBoxBR.TabIndex = 28
        Me.PictureBoxBR.TabStop = False
        Me.ToolTipFineBR.SetToolTip(Me.PictureBoxBR, "詳細に角度補正と切り抜きを行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この画面は画像右下部分の等倍表示です。")
        '
        'PictureBoxBM
        '
        Me.PictureBoxBM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxBM.Location = New System.Drawing.Point(214, 322)
        Me.PictureBoxBM.Name = "PictureBoxBM"
        Me.PictureBoxBM.Size = New System.Drawing.Size(210, 157)
        Me.PictureBoxBM.TabIndex = 27
        Me.PictureBoxBM.TabStop = False
        Me.ToolTipFineBM.SetToolTip(Me.PictureBoxBM, "詳細に角度補正と切り抜きを行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この画面は画像中央下部分です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "縦方向は等倍、" & _
                "横方向は自動スケーリングです。")
        '
        'PictureBoxBL
        '
        Me.PictureBoxBL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxBL.Location = New System.Drawing.Point(0, 322)
        Me.PictureBoxBL.Name = "PictureBoxBL"
        Me.PictureBoxBL.Size = New System.Drawing.Size(210, 157)
        Me.PictureBoxBL.TabIndex = 21
        Me.PictureBoxBL.TabStop = False
        Me.ToolTipFineBL.SetToolTip(Me.PictureBoxBL, "詳細に角度補正と切り抜きを行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この画面は画像左下部分の等倍表示です。")
        '
        'TabPage6
        '
        Me.TabPage6.AllowDrop = True
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.GroupBox20)
        Me.TabPage6.Controls.Add(Me.GroupBox17)
        Me.TabPage6.Controls.Add(Me.GroupBox2)
        Me.TabPage6.Controls.Add(Me.SplitContainer1)
        Me.TabPage6.Controls.Add(Me.GroupBox1)
        Me.TabPage6.Controls.Add(Me.Buttonback6)
        Me.TabPage6.Controls.Add(Me.ButtonSave6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(865, 518)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Step6: 画像分割(横)"
        '
        'GroupBox20
        '
        Me.GroupBox20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox20.Controls.Add(Me.TextBoxDivZoomColor)
        Me.GroupBox20.Controls.Add(Me.ButtonDivZoomColorSelect)
        Me.GroupBox20.Controls.Add(Me.RBDivZoomColor)
        Me.GroupBox20.Controls.Add(Me.RBDivZoomColorLime)
        Me.GroupBox20.Controls.Add(Me.RBDivZoomColorPink)
        Me.GroupBox20.Location = New System.Drawing.Point(696, 368)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(160, 60)
        Me.GroupBox20.TabIndex = 47
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "拡大領域表示枠色"
        '
        'TextBoxDivZoomColor
        '
        Me.TextBoxDivZoomColor.Enabled = False
        Me.TextBoxDivZoomColor.Location = New System.Drawing.Point(128, 13)
        Me.TextBoxDivZoomColor.Name = "TextBoxDivZoomColor"
        Me.TextBoxDivZoomColor.Size = New System.Drawing.Size(20, 19)
        Me.TextBoxDivZoomColor.TabIndex = 12
        '
        'ButtonDivZoomColorSelect
        '
        Me.ButtonDivZoomColorSelect.Location = New System.Drawing.Point(74, 33)
        Me.ButtonDivZoomColorSelect.Name = "ButtonDivZoomColorSelect"
        Me.ButtonDivZoomColorSelect.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDivZoomColorSelect.TabIndex = 11
        Me.ButtonDivZoomColorSelect.Text = "色選択"
        Me.ButtonDivZoomColorSelect.UseVisualStyleBackColor = True
        '
        'RBDivZoomColor
        '
        Me.RBDivZoomColor.AutoSize = True
        Me.RBDivZoomColor.Location = New System.Drawing.Point(74, 14)
        Me.RBDivZoomColor.Name = "RBDivZoomColor"
        Me.RBDivZoomColor.Size = New System.Drawing.Size(54, 16)
        Me.RBDivZoomColor.TabIndex = 10
        Me.RBDivZoomColor.Text = "その他"
        Me.RBDivZoomColor.UseVisualStyleBackColor = True
        '
        'RBDivZoomColorLime
        '
        Me.RBDivZoomColorLime.AutoSize = True
        Me.RBDivZoomColorLime.Checked = True
        Me.RBDivZoomColorLime.Location = New System.Drawing.Point(12, 37)
        Me.RBDivZoomColorLime.Name = "RBDivZoomColorLime"
        Me.RBDivZoomColorLime.Size = New System.Drawing.Size(50, 16)
        Me.RBDivZoomColorLime.TabIndex = 9
        Me.RBDivZoomColorLime.TabStop = True
        Me.RBDivZoomColorLime.Text = "ライム"
        Me.RBDivZoomColorLime.UseVisualStyleBackColor = True
        '
        'RBDivZoomColorPink
        '
        Me.RBDivZoomColorPink.AutoSize = True
        Me.RBDivZoomColorPink.Location = New System.Drawing.Point(12, 14)
        Me.RBDivZoomColorPink.Name = "RBDivZoomColorPink"
        Me.RBDivZoomColorPink.Size = New System.Drawing.Size(49, 16)
        Me.RBDivZoomColorPink.TabIndex = 8
        Me.RBDivZoomColorPink.Text = "ピンク"
        Me.RBDivZoomColorPink.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox17.Controls.Add(Me.TextBoxBorderColor)
        Me.GroupBox17.Controls.Add(Me.ButtonBorderColorSelect)
        Me.GroupBox17.Controls.Add(Me.RBBorderColor)
        Me.GroupBox17.Controls.Add(Me.RBBorderColorBlue)
        Me.GroupBox17.Controls.Add(Me.RBBorderColorRed)
        Me.GroupBox17.Location = New System.Drawing.Point(696, 303)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(160, 60)
        Me.GroupBox17.TabIndex = 46
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "選択境界線色"
        '
        'TextBoxBorderColor
        '
        Me.TextBoxBorderColor.Enabled = False
        Me.TextBoxBorderColor.Location = New System.Drawing.Point(128, 13)
        Me.TextBoxBorderColor.Name = "TextBoxBorderColor"
        Me.TextBoxBorderColor.Size = New System.Drawing.Size(20, 19)
        Me.TextBoxBorderColor.TabIndex = 12
        '
        'ButtonBorderColorSelect
        '
        Me.ButtonBorderColorSelect.Location = New System.Drawing.Point(74, 33)
        Me.ButtonBorderColorSelect.Name = "ButtonBorderColorSelect"
        Me.ButtonBorderColorSelect.Size = New System.Drawing.Size(75, 23)
        Me.ButtonBorderColorSelect.TabIndex = 11
        Me.ButtonBorderColorSelect.Text = "色選択"
        Me.ButtonBorderColorSelect.UseVisualStyleBackColor = True
        '
        'RBBorderColor
        '
        Me.RBBorderColor.AutoSize = True
        Me.RBBorderColor.Location = New System.Drawing.Point(74, 14)
        Me.RBBorderColor.Name = "RBBorderColor"
        Me.RBBorderColor.Size = New System.Drawing.Size(54, 16)
        Me.RBBorderColor.TabIndex = 10
        Me.RBBorderColor.Text = "その他"
        Me.RBBorderColor.UseVisualStyleBackColor = True
        '
        'RBBorderColorBlue
        '
        Me.RBBorderColorBlue.AutoSize = True
        Me.RBBorderColorBlue.Location = New System.Drawing.Point(12, 37)
        Me.RBBorderColorBlue.Name = "RBBorderColorBlue"
        Me.RBBorderColorBlue.Size = New System.Drawing.Size(35, 16)
        Me.RBBorderColorBlue.TabIndex = 9
        Me.RBBorderColorBlue.Text = "青"
        Me.RBBorderColorBlue.UseVisualStyleBackColor = True
        '
        'RBBorderColorRed
        '
        Me.RBBorderColorRed.AutoSize = True
        Me.RBBorderColorRed.Checked = True
        Me.RBBorderColorRed.Location = New System.Drawing.Point(12, 14)
        Me.RBBorderColorRed.Name = "RBBorderColorRed"
        Me.RBBorderColorRed.Size = New System.Drawing.Size(35, 16)
        Me.RBBorderColorRed.TabIndex = 8
        Me.RBBorderColorRed.TabStop = True
        Me.RBBorderColorRed.Text = "赤"
        Me.RBBorderColorRed.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ComboBoxNumbering)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Location = New System.Drawing.Point(696, 436)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(160, 46)
        Me.GroupBox2.TabIndex = 45
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "分割時/ファイル連番保存"
        '
        'ComboBoxNumbering
        '
        Me.ComboBoxNumbering.FormattingEnabled = True
        Me.ComboBoxNumbering.Items.AddRange(New Object() {"1,2,3,4,5", "a,b,c,d,e", "A,B,C,D,E", "X1,X2,X3,X4,X5"})
        Me.ComboBoxNumbering.Location = New System.Drawing.Point(60, 20)
        Me.ComboBoxNumbering.Name = "ComboBoxNumbering"
        Me.ComboBoxNumbering.Size = New System.Drawing.Size(96, 20)
        Me.ComboBoxNumbering.TabIndex = 15
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(5, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 12)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = "連番形式"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.SplitContainer1.Location = New System.Drawing.Point(9, 11)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBoxDivide)
        Me.SplitContainer1.Panel1MinSize = 100
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.PanelDivideZoomMask)
        Me.SplitContainer1.Panel2MinSize = 100
        Me.SplitContainer1.Size = New System.Drawing.Size(675, 499)
        Me.SplitContainer1.SplitterDistance = 281
        Me.SplitContainer1.TabIndex = 44
        '
        'PictureBoxDivide
        '
        Me.PictureBoxDivide.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxDivide.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBoxDivide.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxDivide.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxDivide.Name = "PictureBoxDivide"
        Me.PictureBoxDivide.Size = New System.Drawing.Size(281, 499)
        Me.PictureBoxDivide.TabIndex = 0
        Me.PictureBoxDivide.TabStop = False
        Me.ToolTipDivide.SetToolTip(Me.PictureBoxDivide, "画像の分割を行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画面左は画像全体です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画面右は縦方向のみオー" & _
                "トスケールで横方向は等倍表示したものです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "分割数の設定によって現れる境界線をマウスで操作して分割位置を設定し" & _
                "ます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "設定後は保存ボタンをクリックします。")
        '
        'PanelDivideZoomMask
        '
        Me.PanelDivideZoomMask.AutoScroll = True
        Me.PanelDivideZoomMask.Controls.Add(Me.PictureBoxDivideZoom)
        Me.PanelDivideZoomMask.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDivideZoomMask.Location = New System.Drawing.Point(0, 0)
        Me.PanelDivideZoomMask.Name = "PanelDivideZoomMask"
        Me.PanelDivideZoomMask.Size = New System.Drawing.Size(390, 499)
        Me.PanelDivideZoomMask.TabIndex = 0
        '
        'PictureBoxDivideZoom
        '
        Me.PictureBoxDivideZoom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxDivideZoom.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBoxDivideZoom.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxDivideZoom.Name = "PictureBoxDivideZoom"
        Me.PictureBoxDivideZoom.Size = New System.Drawing.Size(387, 479)
        Me.PictureBoxDivideZoom.TabIndex = 0
        Me.PictureBoxDivideZoom.TabStop = False
        Me.ToolTipDivideZoom.SetToolTip(Me.PictureBoxDivideZoom, "画像の分割を行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画面左は画像全体です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画面右は縦方向のみオー" & _
                "トスケールで横方向は等倍表示したものです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "分割数の設定によって現れる境界線をマウスで操作して分割位置を設定し" & _
                "ます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "設定後は保存ボタンをクリックします。")
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ButtonDivideClear)
        Me.GroupBox1.Controls.Add(Me.GroupBox19)
        Me.GroupBox1.Controls.Add(Me.LabelBorder4A)
        Me.GroupBox1.Controls.Add(Me.LabelBorder3A)
        Me.GroupBox1.Controls.Add(Me.LabelBorder2A)
        Me.GroupBox1.Controls.Add(Me.LabelBorder1A)
        Me.GroupBox1.Controls.Add(Me.NUDBorder4)
        Me.GroupBox1.Controls.Add(Me.LabelBorder4B)
        Me.GroupBox1.Controls.Add(Me.RBBorder4)
        Me.GroupBox1.Controls.Add(Me.NUDBorder3)
        Me.GroupBox1.Controls.Add(Me.RBBorder3)
        Me.GroupBox1.Controls.Add(Me.LabelBorder3B)
        Me.GroupBox1.Controls.Add(Me.RBBorder2)
        Me.GroupBox1.Controls.Add(Me.NUDBorder2)
        Me.GroupBox1.Controls.Add(Me.RBBorder1)
        Me.GroupBox1.Controls.Add(Me.LabelBorder2B)
        Me.GroupBox1.Controls.Add(Me.ComboBoxDivNoX)
        Me.GroupBox1.Controls.Add(Me.NUDBorder1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.LabelBorder1B)
        Me.GroupBox1.Location = New System.Drawing.Point(696, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(160, 289)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "分割設定(横)"
        '
        'ButtonDivideClear
        '
        Me.ButtonDivideClear.Location = New System.Drawing.Point(73, 186)
        Me.ButtonDivideClear.Name = "ButtonDivideClear"
        Me.ButtonDivideClear.Size = New System.Drawing.Size(70, 21)
        Me.ButtonDivideClear.TabIndex = 13
        Me.ButtonDivideClear.Text = "設定クリア"
        Me.ButtonDivideClear.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.CheckBoxScrollC)
        Me.GroupBox19.Controls.Add(Me.CheckBoxScrollA)
        Me.GroupBox19.Controls.Add(Me.CheckBoxScrollB)
        Me.GroupBox19.Location = New System.Drawing.Point(17, 212)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(130, 73)
        Me.GroupBox19.TabIndex = 24
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "自動スクロール"
        '
        'CheckBoxScrollC
        '
        Me.CheckBoxScrollC.AutoSize = True
        Me.CheckBoxScrollC.Location = New System.Drawing.Point(9, 52)
        Me.CheckBoxScrollC.Name = "CheckBoxScrollC"
        Me.CheckBoxScrollC.Size = New System.Drawing.Size(111, 16)
        Me.CheckBoxScrollC.TabIndex = 24
        Me.CheckBoxScrollC.Text = "位置マウス入力時"
        Me.CheckBoxScrollC.UseVisualStyleBackColor = True
        '
        'CheckBoxScrollA
        '
        Me.CheckBoxScrollA.AutoSize = True
        Me.CheckBoxScrollA.Checked = True
        Me.CheckBoxScrollA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxScrollA.Location = New System.Drawing.Point(9, 16)
        Me.CheckBoxScrollA.Name = "CheckBoxScrollA"
        Me.CheckBoxScrollA.Size = New System.Drawing.Size(120, 16)
        Me.CheckBoxScrollA.TabIndex = 23
        Me.CheckBoxScrollA.Text = "境界線選択変更時"
        Me.CheckBoxScrollA.UseVisualStyleBackColor = True
        '
        'CheckBoxScrollB
        '
        Me.CheckBoxScrollB.AutoSize = True
        Me.CheckBoxScrollB.Location = New System.Drawing.Point(9, 34)
        Me.CheckBoxScrollB.Name = "CheckBoxScrollB"
        Me.CheckBoxScrollB.Size = New System.Drawing.Size(108, 16)
        Me.CheckBoxScrollB.TabIndex = 22
        Me.CheckBoxScrollB.Text = "位置数値入力時"
        Me.CheckBoxScrollB.UseVisualStyleBackColor = True
        '
        'LabelBorder4A
        '
        Me.LabelBorder4A.AutoSize = True
        Me.LabelBorder4A.ForeColor = System.Drawing.Color.Gray
        Me.LabelBorder4A.Location = New System.Drawing.Point(38, 150)
        Me.LabelBorder4A.Name = "LabelBorder4A"
        Me.LabelBorder4A.Size = New System.Drawing.Size(47, 12)
        Me.LabelBorder4A.TabIndex = 21
        Me.LabelBorder4A.Text = "境界線4"
        '
        'LabelBorder3A
        '
        Me.LabelBorder3A.AutoSize = True
        Me.LabelBorder3A.ForeColor = System.Drawing.Color.Gray
        Me.LabelBorder3A.Location = New System.Drawing.Point(38, 114)
        Me.LabelBorder3A.Name = "LabelBorder3A"
        Me.LabelBorder3A.Size = New System.Drawing.Size(47, 12)
        Me.LabelBorder3A.TabIndex = 20
        Me.LabelBorder3A.Text = "境界線3"
        '
        'LabelBorder2A
        '
        Me.LabelBorder2A.AutoSize = True
        Me.LabelBorder2A.ForeColor = System.Drawing.Color.Gray
        Me.LabelBorder2A.Location = New System.Drawing.Point(38, 78)
        Me.LabelBorder2A.Name = "LabelBorder2A"
        Me.LabelBorder2A.Size = New System.Drawing.Size(47, 12)
        Me.LabelBorder2A.TabIndex = 19
        Me.LabelBorder2A.Text = "境界線2"
        '
        'LabelBorder1A
        '
        Me.LabelBorder1A.AutoSize = True
        Me.LabelBorder1A.ForeColor = System.Drawing.Color.Gray
        Me.LabelBorder1A.Location = New System.Drawing.Point(38, 42)
        Me.LabelBorder1A.Name = "LabelBorder1A"
        Me.LabelBorder1A.Size = New System.Drawing.Size(47, 12)
        Me.LabelBorder1A.TabIndex = 18
        Me.LabelBorder1A.Text = "境界線1"
        '
        'NUDBorder4
        '
        Me.NUDBorder4.Enabled = False
        Me.NUDBorder4.Location = New System.Drawing.Point(73, 165)
        Me.NUDBorder4.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUDBorder4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDBorder4.Name = "NUDBorder4"
        Me.NUDBorder4.Size = New System.Drawing.Size(70, 19)
        Me.NUDBorder4.TabIndex = 17
        Me.NUDBorder4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelBorder4B
        '
        Me.LabelBorder4B.AutoSize = True
        Me.LabelBorder4B.ForeColor = System.Drawing.Color.Gray
        Me.LabelBorder4B.Location = New System.Drawing.Point(38, 167)
        Me.LabelBorder4B.Name = "LabelBorder4B"
        Me.LabelBorder4B.Size = New System.Drawing.Size(29, 12)
        Me.LabelBorder4B.TabIndex = 16
        Me.LabelBorder4B.Text = "位置"
        '
        'RBBorder4
        '
        Me.RBBorder4.AutoSize = True
        Me.RBBorder4.Enabled = False
        Me.RBBorder4.ForeColor = System.Drawing.Color.DarkGray
        Me.RBBorder4.Location = New System.Drawing.Point(23, 149)
        Me.RBBorder4.Name = "RBBorder4"
        Me.RBBorder4.Size = New System.Drawing.Size(14, 13)
        Me.RBBorder4.TabIndex = 6
        Me.RBBorder4.UseVisualStyleBackColor = True
        '
        'NUDBorder3
        '
        Me.NUDBorder3.Enabled = False
        Me.NUDBorder3.Location = New System.Drawing.Point(73, 129)
        Me.NUDBorder3.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUDBorder3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDBorder3.Name = "NUDBorder3"
        Me.NUDBorder3.Size = New System.Drawing.Size(70, 19)
        Me.NUDBorder3.TabIndex = 15
        Me.NUDBorder3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RBBorder3
        '
        Me.RBBorder3.AutoSize = True
        Me.RBBorder3.Enabled = False
        Me.RBBorder3.ForeColor = System.Drawing.Color.DarkGray
        Me.RBBorder3.Location = New System.Drawing.Point(23, 113)
        Me.RBBorder3.Name = "RBBorder3"
        Me.RBBorder3.Size = New System.Drawing.Size(14, 13)
        Me.RBBorder3.TabIndex = 5
        Me.RBBorder3.UseVisualStyleBackColor = True
        '
        'LabelBorder3B
        '
        Me.LabelBorder3B.AutoSize = True
        Me.LabelBorder3B.ForeColor = System.Drawing.Color.Gray
        Me.LabelBorder3B.Location = New System.Drawing.Point(38, 131)
        Me.LabelBorder3B.Name = "LabelBorder3B"
        Me.LabelBorder3B.Size = New System.Drawing.Size(29, 12)
        Me.LabelBorder3B.TabIndex = 14
        Me.LabelBorder3B.Text = "位置"
        '
        'RBBorder2
        '
        Me.RBBorder2.AutoSize = True
        Me.RBBorder2.ForeColor = System.Drawing.Color.Maroon
        Me.RBBorder2.Location = New System.Drawing.Point(23, 77)
        Me.RBBorder2.Name = "RBBorder2"
        Me.RBBorder2.Size = New System.Drawing.Size(14, 13)
        Me.RBBorder2.TabIndex = 4
        Me.RBBorder2.UseVisualStyleBackColor = True
        '
        'NUDBorder2
        '
        Me.NUDBorder2.Enabled = False
        Me.NUDBorder2.Location = New System.Drawing.Point(73, 93)
        Me.NUDBorder2.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUDBorder2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDBorder2.Name = "NUDBorder2"
        Me.NUDBorder2.Size = New System.Drawing.Size(70, 19)
        Me.NUDBorder2.TabIndex = 13
        Me.NUDBorder2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RBBorder1
        '
        Me.RBBorder1.AutoSize = True
        Me.RBBorder1.Enabled = False
        Me.RBBorder1.ForeColor = System.Drawing.Color.DarkGray
        Me.RBBorder1.Location = New System.Drawing.Point(23, 41)
        Me.RBBorder1.Name = "RBBorder1"
        Me.RBBorder1.Size = New System.Drawing.Size(14, 13)
        Me.RBBorder1.TabIndex = 3
        Me.RBBorder1.UseVisualStyleBackColor = True
        '
        'LabelBorder2B
        '
        Me.LabelBorder2B.AutoSize = True
        Me.LabelBorder2B.ForeColor = System.Drawing.Color.Gray
        Me.LabelBorder2B.Location = New System.Drawing.Point(38, 95)
        Me.LabelBorder2B.Name = "LabelBorder2B"
        Me.LabelBorder2B.Size = New System.Drawing.Size(29, 12)
        Me.LabelBorder2B.TabIndex = 12
        Me.LabelBorder2B.Text = "位置"
        '
        'ComboBoxDivNoX
        '
        Me.ComboBoxDivNoX.FormattingEnabled = True
        Me.ComboBoxDivNoX.Items.AddRange(New Object() {"分割しない", "2分割", "3分割", "4分割", "5分割"})
        Me.ComboBoxDivNoX.Location = New System.Drawing.Point(64, 17)
        Me.ComboBoxDivNoX.Name = "ComboBoxDivNoX"
        Me.ComboBoxDivNoX.Size = New System.Drawing.Size(79, 20)
        Me.ComboBoxDivNoX.TabIndex = 1
        Me.ComboBoxDivNoX.Text = "分割しない"
        '
        'NUDBorder1
        '
        Me.NUDBorder1.Enabled = False
        Me.NUDBorder1.Location = New System.Drawing.Point(73, 57)
        Me.NUDBorder1.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUDBorder1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDBorder1.Name = "NUDBorder1"
        Me.NUDBorder1.Size = New System.Drawing.Size(70, 19)
        Me.NUDBorder1.TabIndex = 11
        Me.NUDBorder1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "分割数"
        '
        'LabelBorder1B
        '
        Me.LabelBorder1B.AutoSize = True
        Me.LabelBorder1B.ForeColor = System.Drawing.Color.Gray
        Me.LabelBorder1B.Location = New System.Drawing.Point(38, 59)
        Me.LabelBorder1B.Name = "LabelBorder1B"
        Me.LabelBorder1B.Size = New System.Drawing.Size(29, 12)
        Me.LabelBorder1B.TabIndex = 10
        Me.LabelBorder1B.Text = "位置"
        '
        'Buttonback6
        '
        Me.Buttonback6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Buttonback6.Location = New System.Drawing.Point(779, 486)
        Me.Buttonback6.Name = "Buttonback6"
        Me.Buttonback6.Size = New System.Drawing.Size(75, 23)
        Me.Buttonback6.TabIndex = 42
        Me.Buttonback6.Text = "戻る"
        Me.Buttonback6.UseVisualStyleBackColor = True
        '
        'ButtonSave6
        '
        Me.ButtonSave6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave6.Location = New System.Drawing.Point(698, 486)
        Me.ButtonSave6.Name = "ButtonSave6"
        Me.ButtonSave6.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave6.TabIndex = 41
        Me.ButtonSave6.Text = "保存"
        Me.ButtonSave6.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(321, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 11)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "⇒"
        '
        'LabelWF3
        '
        Me.LabelWF3.AutoSize = True
        Me.LabelWF3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelWF3.Location = New System.Drawing.Point(336, 10)
        Me.LabelWF3.Name = "LabelWF3"
        Me.LabelWF3.Size = New System.Drawing.Size(115, 11)
        Me.LabelWF3.TabIndex = 11
        Me.LabelWF3.Text = "Step3: 平行四辺形補正"
        '
        'LabelWF1
        '
        Me.LabelWF1.AutoSize = True
        Me.LabelWF1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelWF1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabelWF1.Location = New System.Drawing.Point(88, 10)
        Me.LabelWF1.Name = "LabelWF1"
        Me.LabelWF1.Size = New System.Drawing.Size(100, 11)
        Me.LabelWF1.TabIndex = 1
        Me.LabelWF1.Text = "Step1: 設定・読込"
        '
        'LabelWF2
        '
        Me.LabelWF2.AutoSize = True
        Me.LabelWF2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelWF2.Location = New System.Drawing.Point(200, 10)
        Me.LabelWF2.Name = "LabelWF2"
        Me.LabelWF2.Size = New System.Drawing.Size(109, 11)
        Me.LabelWF2.TabIndex = 2
        Me.LabelWF2.Text = "Step2: 傾き補正Rough"
        '
        'LabelWF4
        '
        Me.LabelWF4.AutoSize = True
        Me.LabelWF4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelWF4.Location = New System.Drawing.Point(478, 10)
        Me.LabelWF4.Name = "LabelWF4"
        Me.LabelWF4.Size = New System.Drawing.Size(105, 11)
        Me.LabelWF4.TabIndex = 3
        Me.LabelWF4.Text = "Step4: 切り抜きRough"
        '
        'LabelWF5
        '
        Me.LabelWF5.AutoSize = True
        Me.LabelWF5.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelWF5.Location = New System.Drawing.Point(613, 10)
        Me.LabelWF5.Name = "LabelWF5"
        Me.LabelWF5.Size = New System.Drawing.Size(142, 11)
        Me.LabelWF5.TabIndex = 4
        Me.LabelWF5.Text = "Step5: 傾き補正・切り抜きFine"
        '
        'LabelWF6
        '
        Me.LabelWF6.AutoSize = True
        Me.LabelWF6.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelWF6.Location = New System.Drawing.Point(789, 10)
        Me.LabelWF6.Name = "LabelWF6"
        Me.LabelWF6.Size = New System.Drawing.Size(99, 11)
        Me.LabelWF6.TabIndex = 5
        Me.LabelWF6.Text = "Step6: 画像分割(横)"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(11, 10)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(77, 11)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "現在のステータス"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(185, 10)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 11)
        Me.Label25.TabIndex = 7
        Me.Label25.Text = "⇒"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(463, 10)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(16, 11)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "⇒"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(598, 10)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(16, 11)
        Me.Label28.TabIndex = 9
        Me.Label28.Text = "⇒"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(774, 10)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(16, 11)
        Me.Label29.TabIndex = 10
        Me.Label29.Text = "⇒"
        '
        'ToolTipAngleRough
        '
        Me.ToolTipAngleRough.AutoPopDelay = 3000
        Me.ToolTipAngleRough.InitialDelay = 500
        Me.ToolTipAngleRough.IsBalloon = True
        Me.ToolTipAngleRough.ReshowDelay = 100
        '
        'ToolTipFineMM
        '
        Me.ToolTipFineMM.AutoPopDelay = 3000
        Me.ToolTipFineMM.InitialDelay = 500
        Me.ToolTipFineMM.IsBalloon = True
        Me.ToolTipFineMM.ReshowDelay = 100
        '
        'ToolTipFineUL
        '
        Me.ToolTipFineUL.IsBalloon = True
        '
        'ToolTipTrimRough
        '
        Me.ToolTipTrimRough.IsBalloon = True
        '
        'ToolTipFineUM
        '
        Me.ToolTipFineUM.IsBalloon = True
        '
        'ToolTipFineUR
        '
        Me.ToolTipFineUR.IsBalloon = True
        '
        'ToolTipFineML
        '
        Me.ToolTipFineML.IsBalloon = True
        '
        'ToolTipFineMR
        '
        Me.ToolTipFineMR.IsBalloon = True
        '
        'ToolTipFineBL
        '
        Me.ToolTipFineBL.IsBalloon = True
        '
        'ToolTipFineBM
        '
        Me.ToolTipFineBM.IsBalloon = True
        '
        'ToolTipFineBR
        '
        Me.ToolTipFineBR.IsBalloon = True
        '
        'ToolTipDivide
        '
        Me.ToolTipDivide.IsBalloon = True
        '
        'ToolTipDivideZoom
        '
        Me.ToolTipDivideZoom.IsBalloon = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(658, 466)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(40, 23)
        Me.Button3.TabIndex = 41
        Me.Button3.Text = "保存"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ToolTipParallelo
        '
        Me.ToolTipParallelo.IsBalloon = True
        '
        'ToolTipParalleloZoom
        '
        Me.ToolTipParalleloZoom.IsBalloon = True
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 582)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.LabelWF3)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.LabelWF6)
        Me.Controls.Add(Me.LabelWF5)
        Me.Controls.Add(Me.LabelWF4)
        Me.Controls.Add(Me.LabelWF2)
        Me.Controls.Add(Me.LabelWF1)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(3000, 1800)
        Me.MinimumSize = New System.Drawing.Size(916, 620)
        Me.Name = "Form1"
        Me.Text = "kujira"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.PictureBoxPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.NUDQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.NumericUpDownStep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.NumericUpDownAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBAngleRough, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        CType(Me.NUDparaRes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        CType(Me.NUDPara, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.PBParaWhole, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDummyForScroll.ResumeLayout(False)
        CType(Me.PBParaZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.NumericUpDownStartX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownStartY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PBTrimRough, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GBtrim.ResumeLayout(False)
        Me.GBtrim.PerformLayout()
        CType(Me.NUDStartXFine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDStartYFine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDHeightFine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDWidthFine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.NumericUpDownAngleFine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.PanelFine.ResumeLayout(False)
        CType(Me.PictureBoxUL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxUM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxUR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxML, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxMM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxMR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxBR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxBM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxBL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.PictureBoxDivide, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDivideZoomMask.ResumeLayout(False)
        CType(Me.PictureBoxDivideZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.NUDBorder4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDBorder3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDBorder2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDBorder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
