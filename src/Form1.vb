Imports System.IO.IsolatedStorage
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'メインフォーム

    Private filefullpath As String
    ''' <summary>
    ''' filenameext, filepath, fileext and filename are Strings like filefullpath above, so each
    ''' holds Nothing until assigned, and code that measures or joins them before then must allow
    ''' for Nothing.
    ''' </summary>
    Private filenameext As String
    Private filepath As String
    Private fileext As String
    Private filename As String
    ''' <summary>
    ''' Each Bitmap field starts as Nothing. Bitmap is a reference type, so assigning one of these
    ''' fields to another makes both refer to the same image object, and a change made through one
    ''' is seen through the other.
    ''' </summary>
    Private orgimg As Bitmap
    Private workimg2 As Bitmap
    Private workimg2dash As Bitmap
    Private workimg3 As Bitmap
    Private workimg4 As Bitmap
    Private workimg5 As Bitmap
    Private workimg6 As Bitmap
    Private imageraw As Bitmap
    Private imagezoom As Bitmap
    Private imagefix As Bitmap
    ''' <summary>
    ''' TabDispTill and TabPresent are Integers, so both read as zero until something assigns them.
    ''' </summary>
    Private TabDispTill As Integer
    Private TabPresent As Integer
    ''' <summary>
    ''' Color is a structure, so these four fields can never be Nothing. Before assignment each
    ''' holds the default Color value, whose IsEmpty reports True.
    ''' </summary>
    Private margincolor As Color
    Private PenColor As Color
    Private bordercolor As Color
    Private zoomcolor As Color
    ''' <summary>
    ''' iniexist is a Boolean and reads as False until it is set.
    ''' </summary>
    Private iniexist As Boolean
    ''' <summary>
    ''' These fields hold control states as text, one Checked, Value, SelectedIndex or BackColor per
    ''' name. Each is Nothing until assigned, so code reading one must handle Nothing before
    ''' converting it.
    ''' </summary>
    Private CheckBoxShowGrid_checked As String
    Private NumericUpDownAngle_value As String
    Private CheckBoxSizeAdjust_checked As String
    Private RadioButtonGridViolet_checked As String
    Private RadioButtonGridLavender_checked As String
    Private RadioButtonGridColor_checked As String
    Private TextBoxGridColor_backColor As String
    Private NumericUpDownStep_value As String
    Private NumericUpDownX_value As String
    Private NumericUpDownY_value As String
    Private CBShowLines_checked As String
    Private NUDPara_value As String
    Private RBParallelocolorviolet_checked As String
    Private RBParallelocolorLavender_checked As String
    Private RBParallelocolor_checked As String
    Private TBParallelocolor_backcolor As String
    Private NumericUpDownStartX_value As String
    Private NumericUpDownStartY_value As String
    Private NumericUpDownWidth_value As String
    Private NumericUpDownHeight_value As String
    Private RBrectcolor3cyan_checked As String
    Private RBrectcolor3orange_checked As String
    Private RBrectcolor3_checked As String
    Private TextBoxRectcolor3_backColor As String
    Private CheckBoxGridFine_checked As String
    Private RadioButtonGridVioletFine_checked As String
    Private RadioButtonGridLavenderFine_checked As String
    Private RadioButtonGridColorFine_checked As String
    Private TextBoxGridColorFine_backColor As String
    Private RadioButtonPenPink_checked As String
    Private RadioButtonPenLime_checked As String
    Private RadioButtonPenColor_checked As String
    Private TextBoxPenColor_backColor As String
    Private RBrectcolor4cyan_checked As String
    Private RBrectcolor4orange_checked As String
    Private RBrectcolor4_checked As String
    Private TextBoxrectcolor4_backColor As String
    ''' <summary>
    ''' ComboBoxDivNoX_selectedIndex and ComboBoxNumbering_selectedIndex hold an index as text. If
    ''' they are filled from SelectedIndex, the text may also be -1, which a ComboBox reports when
    ''' nothing is selected, as well as a list position.
    ''' </summary>
    Private ComboBoxDivNoX_selectedIndex As String
    Private RBBorder1_checked As String
    Private NUDBorder1_value As String
    Private RBBorder2_checked As String
    Private NUDBorder2_value As String
    Private RBBorder3_checked As String
    Private NUDBorder3_value As String
    Private RBBorder4_checked As String
    Private NUDBorder4_value As String
    Private CheckBoxScrollA_checked As String
    Private CheckBoxScrollB_checked As String
    Private CheckBoxScrollC_checked As String
    Private RBBorderColorRed_checked As String
    Private RBBorderColorBlue_checked As String
    Private RBBorderColor_checked As String
    Private TextBoxBorderColor_backColor As String
    Private RBDivZoomColorPink_checked As String
    Private RBDivZoomColorLime_checked As String
    Private RBDivZoomColor_checked As String
    Private TextBoxDivZoomColor_backColor As String
    Private ComboBoxNumbering_selectedIndex As String

    ''' <summary>
    ''' sPos and ePos share one Private statement but each has its own As clause. Both hold
    ''' MouseEventArgs objects and are Nothing until assigned, so their X and Y can be read only
    ''' after an event argument has been stored.
    ''' </summary>
    Private _
        sPos As System.Windows.Forms.MouseEventArgs, _
        ePos As System.Windows.Forms.MouseEventArgs
    ''' <summary>
    ''' These eight Integers form four X,Y pairs: a start and an end point, each under a Disp and an
    ''' Org name. All of them start at zero.
    ''' </summary>
    Private _
        sPosDispX As Integer, ePosDispX As Integer, _
        sPosDispY As Integer, ePosDispY As Integer, _
        sPosOrgX As Integer, sPosOrgY As Integer, _
        ePosOrgX As Integer, ePosOrgY As Integer
    ''' <summary>
    ''' startimage is typed as Image rather than Bitmap, so it can hold any Image subclass. A Bitmap
    ''' stored here needs a cast back before Bitmap-only members such as GetPixel can be used.
    ''' </summary>
    Private startimage As Image
    ''' <summary>
    ''' zoomratioTab4 is a Single, so it can hold a fractional ratio. Multiplying it by an Integer
    ''' size gives a Single, and converting that back with CInt rounds halves to even, for example
    ''' 0.5 * 5 = 2.5 becomes 2.
    ''' </summary>
    Private _
        zoomratioTab4 As Single, _
        dispsizeHTab4 As Integer, dispsizeWTab4 As Integer, _
        residWTab4 As Integer, residHTab4 As Integer
    Private pPos As System.Windows.Forms.MouseEventArgs
    Private sPosX As Integer, sPosY As Integer
    ''' <summary>
    ''' The four prev Integers are fields of their own, separate from the controls they are named
    ''' after. They start at zero, and this declaration does not tie them to any control's value.
    ''' </summary>
    Private _
        NUDtrimXprev As Integer, NUDtrimYprev As Integer, _
        NUDtrimWprev As Integer, NUDtrimHprev As Integer
    ''' <summary>
    ''' startcheck is a Boolean and reads as False until set.
    ''' </summary>
    Private startcheck As Boolean
    ''' <summary>
    ''' trimmodetemp and trimmode are Strings that start as Nothing. TempEndPosX and TempEndPosY in
    ''' the same statement are Integers starting at zero, because each name here has its own As
    ''' clause.
    ''' </summary>
    Private trimmodetemp As String, trimmode As String, _
        TempEndPosX As Integer, TempEndPosY As Integer
    Private MousePos As System.Windows.Forms.MouseEventArgs
    ''' <summary>
    ''' CalcPos_X and CalcPos_Y are plain Integers that start at zero, separate from the
    ''' MouseEventArgs held in MousePos.
    ''' </summary>
    Private CalcPos_X As Integer, CalcPos_Y As Integer
    ''' <summary>
    ''' Only tempdivide5 has an As clause, and VB gives that type to every name before it in the
    ''' list. So all five tempdivide fields are Bitmap and start as Nothing.
    ''' </summary>
    Private tempdivide1, tempdivide2, tempdivide3, _
        tempdivide4, tempdivide5 As Bitmap
    ''' <summary>
    ''' CurrentDivBorder1 to CurrentDivBorder4 are plain Integers, zero until assigned.
    ''' </summary>
    Private _
        CurrentDivBorder1 As Integer, CurrentDivBorder2 As Integer, _
        CurrentDivBorder3 As Integer, CurrentDivBorder4 As Integer

    ''' <summary>
    ''' This statement declares two fields of different types. MousePosDivide holds a MouseEventArgs
    ''' object, while MousePosDivideCalc, after the line continuation, is an Integer.
    ''' </summary>
    Private MousePosDivide As System.Windows.Forms.MouseEventArgs, _
        MousePosDivideCalc As Integer
    ''' <summary>
    ''' NUDBProcessSwitch is a Boolean and reads as False until set.
    ''' </summary>
    Private NUDBProcessSwitch As Boolean

    ''' <summary>
    ''' components is declared as IContainer and is Nothing until an instance is assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets code anywhere in the same assembly reach these controls and lets
    ''' handlers attach to them through a Handles clause. Assigning a different control to one of
    ''' these fields moves those handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents PBAngleRough As System.Windows.Forms.PictureBox
    Friend WithEvents NumericUpDownAngle As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonNext2 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownStep As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonDown As System.Windows.Forms.Button
    Friend WithEvents ButtonRight As System.Windows.Forms.Button
    Friend WithEvents ButtonLeft As System.Windows.Forms.Button
    Friend WithEvents ButtonUp As System.Windows.Forms.Button
    Friend WithEvents CheckBoxShowGrid As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonBack2 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownY As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownX As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonResetAngle As System.Windows.Forms.Button
    Friend WithEvents ButtonYreset As System.Windows.Forms.Button
    Friend WithEvents ButtonXreset As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ButtonRotate270 As System.Windows.Forms.Button
    Friend WithEvents ButtonRotate180 As System.Windows.Forms.Button
    Friend WithEvents ButtonRotate090 As System.Windows.Forms.Button
    Friend WithEvents CheckBoxSizeAdjust As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ButtonNext1 As System.Windows.Forms.Button
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxPreview As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents RBSaveName As System.Windows.Forms.RadioButton
    Friend WithEvents RBSaveSame As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RBPNG As System.Windows.Forms.RadioButton
    Friend WithEvents RBJPG As System.Windows.Forms.RadioButton
    Friend WithEvents RBBMP As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents RBFolderName As System.Windows.Forms.RadioButton
    Friend WithEvents RBFolderSame As System.Windows.Forms.RadioButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBoxFilePath As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonNext3 As System.Windows.Forms.Button
    Friend WithEvents NUDPara As System.Windows.Forms.NumericUpDown
    Friend WithEvents CBShowLines As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents TBparallelocolor As System.Windows.Forms.TextBox
    Friend WithEvents Buttonparallelocolor As System.Windows.Forms.Button
    Friend WithEvents RBparallelocolor As System.Windows.Forms.RadioButton
    Friend WithEvents RBparallelocolorLavender As System.Windows.Forms.RadioButton
    Friend WithEvents RBparallelocolorViolet As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' ToolTipParallelo and ToolTipParalleloZoom are two separate ToolTip components, so each can
    ''' carry its own text and timing for the controls it is set on.
    ''' </summary>
    Friend WithEvents ToolTipParallelo As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTipParalleloZoom As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonParaReset As System.Windows.Forms.Button
    Friend WithEvents RBJumpTo6 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents NUDparaRes As System.Windows.Forms.NumericUpDown
    Friend WithEvents CBparaScale As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' LinkLabel1 is declared WithEvents like the other controls, so a LinkClicked handler can be
    ''' bound to it with a Handles clause.
    ''' </summary>
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' ButtonDivideClear is a WithEvents field, so its Click event can be handled through Handles
    ''' ButtonDivideClear.Click.
    ''' </summary>
    Friend WithEvents ButtonDivideClear As System.Windows.Forms.Button

End Class
