Imports System.IO.IsolatedStorage
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'メインフォーム

    Private filefullpath As String
    Private filenameext As String
    Private filepath As String
    Private fileext As String
    Private filename As String
    ''' <summary>
    ''' Each Bitmap holds an unmanaged GDI+ image. Assigning another Bitmap to one of these fields
    ''' does not dispose the one it replaces; that needs an explicit Dispose call.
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
    ''' Integer fields such as these start at 0 until code assigns them.
    ''' </summary>
    Private TabDispTill As Integer
    Private TabPresent As Integer
    ''' <summary>
    ''' Color is a structure, so these fields start as Color.Empty, not black. Color.IsEmpty tells
    ''' an unset field apart from any colour that was actually chosen.
    ''' </summary>
    Private margincolor As Color
    Private PenColor As Color
    Private bordercolor As Color
    Private zoomcolor As Color
    ''' <summary>
    ''' iniexist is False until code sets it, so a check made before then reads False.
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
    ''' These keep whole MouseEventArgs objects. Their X, Y and Button are read-only, so each one
    ''' holds the values of the event it came from until it is replaced.
    ''' </summary>
    Private _
        sPos As System.Windows.Forms.MouseEventArgs, _
        ePos As System.Windows.Forms.MouseEventArgs
    Private _
        sPosDispX As Integer, ePosDispX As Integer, _
        sPosDispY As Integer, ePosDispY As Integer, _
        sPosOrgX As Integer, sPosOrgY As Integer, _
        ePosOrgX As Integer, ePosOrgY As Integer
    ''' <summary>
    ''' startimage is typed as the base Image class, so it can hold any Image subclass, not only a
    ''' Bitmap.
    ''' </summary>
    Private startimage As Image
    ''' <summary>
    ''' zoomratioTab4 is a Single, which keeps about seven significant digits. A product of it with
    ''' a pixel size is not an exact whole number and must be converted before it is used as a pixel
    ''' count.
    ''' </summary>
    Private _
        zoomratioTab4 As Single, _
        dispsizeHTab4 As Integer, dispsizeWTab4 As Integer, _
        residWTab4 As Integer, residHTab4 As Integer
    ''' <summary>
    ''' The same rule applies here: pPos still reports the position of the event it was taken from,
    ''' not the current mouse position.
    ''' </summary>
    Private pPos As System.Windows.Forms.MouseEventArgs
    Private sPosX As Integer, sPosY As Integer
    Private _
        NUDtrimXprev As Integer, NUDtrimYprev As Integer, _
        NUDtrimWprev As Integer, NUDtrimHprev As Integer
    Private startcheck As Boolean
    ''' <summary>
    ''' Each As clause covers only the names since the previous one, so trimmodetemp and trimmode
    ''' are String while TempEndPosX and TempEndPosY are Integer.
    ''' </summary>
    Private trimmodetemp As String, trimmode As String, _
        TempEndPosX As Integer, TempEndPosY As Integer
    ''' <summary>
    ''' MousePos is also a stored event object, fixed at the position of that event; it is Nothing
    ''' until the first one is kept.
    ''' </summary>
    Private MousePos As System.Windows.Forms.MouseEventArgs
    Private CalcPos_X As Integer, CalcPos_Y As Integer
    ''' <summary>
    ''' In Visual Basic the closing As clause covers every name listed before it, so all five
    ''' tempdivide fields are Bitmap, and each is Nothing until assigned.
    ''' </summary>
    Private tempdivide1, tempdivide2, tempdivide3, _
        tempdivide4, tempdivide5 As Bitmap
    Private _
        CurrentDivBorder1 As Integer, CurrentDivBorder2 As Integer, _
        CurrentDivBorder3 As Integer, CurrentDivBorder4 As Integer

    ''' <summary>
    ''' This single statement declares two types: MousePosDivide is a MouseEventArgs, while
    ''' MousePosDivideCalc is a plain Integer.
    ''' </summary>
    Private MousePosDivide As System.Windows.Forms.MouseEventArgs, _
        MousePosDivideCalc As Integer
    Private NUDBProcessSwitch As Boolean

    ''' <summary>
    ''' An IContainer disposes every component added to it when the container itself is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets a method attach to these controls with a Handles clause. Assigning another
    ''' control to one of these fields moves those handlers off the old control and onto the new
    ''' one.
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
    Friend WithEvents ToolTipParallelo As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTipParalleloZoom As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonParaReset As System.Windows.Forms.Button
    Friend WithEvents RBJumpTo6 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents NUDparaRes As System.Windows.Forms.NumericUpDown
    Friend WithEvents CBparaScale As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ButtonDivideClear As System.Windows.Forms.Button

End Class
