' Saves the form's settings to kujira.ini in the program folder, reads them back, handles dropped
' files and controls which tab pages are shown. Form1_Load checks the OS, calls loadini, cuts the
' tab control down to its first page and opens a file passed on the command line. loadini applies
' the window geometry and first-tab controls at once, but only stores later tabs' values in
' fields; SetIniTab2 through SetIniTab6 copy those into the controls when iniexist is True.
' saveini runs from FormClosing and writes the same values in the same line order, so the reader
' and the writer must change together. Selecting an earlier tab removes every later page and calls
' workflow with the new tab number.
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds "xp", "7or8" or "10", set in Form1_Load from the OS version. It stays "10" for any
    ''' version the checks there do not match.
    ''' </summary>
    Dim oscheck As String = "10"

    Dim offset3Dborder As Integer = 5
    Dim startprocess As Boolean = False
    Dim TabDispTillFirst As Integer = 1
    ''' <summary>
    ''' These colors are used until a SetIniTab method picks one from its radio buttons. They are
    ''' also kept when none of those buttons is checked.
    ''' </summary>
    Dim gridcolor As Color = Color.Violet
    Dim rectcolor3 As Color = Color.White

    Dim gridcolorfine As Color = Color.Violet
    Dim rectcolor4 As Color = Color.White
    Dim parallelocolor As Color = Color.Violet

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs once at startup. The combo boxes are given index 0 before loadini, because loadini only
    ''' stores their saved indexes, which SetIniTab6 applies later.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ver As OperatingSystem = Environment.OSVersion
        ' Only NT-family Windows and Unix pass. Any other platform gets a "this OS is not
        ' supported" message and a request to close.
        If ver.Platform <> PlatformID.Win32NT And ver.Platform <> PlatformID.Unix Then
            MsgBox("このOSには対応していません")
            Me.Close()
        End If
        ' For example, 6.1 or 6.2 gives "7or8", 5.1 gives "xp" and 10.0 gives "10". Major 6 with a
        ' minor above 3 falls through and keeps the default "10".
        If ver.Version.Major = 5 And ver.Version.Minor = 1 Then
            'WindowsXP
            oscheck = "xp"
        ElseIf ver.Version.Major = 6 Then
            If ver.Version.Minor >= 0 And ver.Version.Minor <= 3 Then
                'Windows7or8x
                oscheck = "7or8"
            End If
        ElseIf ver.Version.Major = 10 Then
            'Windows 10
            oscheck = "10"
        End If

        ' DropDownList allows picking only from the list, so SelectedIndex always names a real
        ' item. That is why saveini can write the index as a plain integer.
        ComboBoxDivNoX.DropDownStyle = ComboBoxStyle.DropDownList

        ComboBoxDivNoX.SelectedIndex = 0
        ComboBoxNumbering.DropDownStyle = ComboBoxStyle.DropDownList

        ComboBoxNumbering.SelectedIndex = 0

        NUDPara.DecimalPlaces = 2

        GBtrim.AllowDrop = True

        ' Settings are loaded before the tab pages are removed. The window position and size from
        ' the file are therefore applied before the form is shown.
        loadini()
        removetabpage()
        TabDispTill = 1

        'ドラッグアンドドロップ対応
        Dim args() As String = System.Environment.GetCommandLineArgs()
        ' args(0) is the program's own path, so args(1) is the first argument, such as a file
        ' dropped onto the program icon. Any further arguments are ignored.
        If args.Length > 1 Then
            filefullpath = args(1)
            TextBoxFilePath.Text = filefullpath
            Me.Activate()
            fileopen()

        End If

    End Sub

    ''' <summary>
    ''' Reads kujira.ini in a fixed line order that matches saveini. Each line is a string that
    ''' Visual Basic converts implicitly to Integer, Boolean, Decimal or Color, so a line that does
    ''' not parse as the target type throws.
    ''' </summary>
    Private Sub loadini()

        ' When the file is missing, iniexist stays False. Every SetIniTab method then leaves its
        ' controls at their designer values.
        If System.IO.File.Exists(Application.StartupPath & "\kujira.ini") Then
            '読み込むファイルが存在している時
            iniexist = True
            Dim objReader As System.IO.StreamReader = _
            New System.IO.StreamReader(Application.StartupPath & "\kujira.ini")

            ' The first line must be exactly "kujira200". Any other first line sets iniexist False
            ' and ignores the rest of the file, apart from what was already read.
            If objReader.ReadLine() = "kujira200" Then

                'Window Size & Location
                Me.Left = objReader.ReadLine()
                Me.Top = objReader.ReadLine()
                Me.Width = objReader.ReadLine()
                Me.Height = objReader.ReadLine()
                ' Discards the "tab1" marker line. Section markers are skipped by position and
                ' never compared, so their exact text, such as "tab2" or "Tab3", does not matter.
                objReader.ReadLine()

                '     tab1

                CheckBoxClearSetting.Checked = objReader.ReadLine()

                ' Each radio button's saved state is assigned in turn, and a True state checks
                ' that button.
                RBJumpNone.Checked = objReader.ReadLine()
                RBJumpTo3.Checked = objReader.ReadLine()
                RBJumpTo4.Checked = objReader.ReadLine()
                RBJumpTo5.Checked = objReader.ReadLine()
                RBJumpTo6.Checked = objReader.ReadLine()
                RadioButtonMarginWhite.Checked = objReader.ReadLine
                RadioButtonMarginBlack.Checked = objReader.ReadLine
                RadioButtonMarginColor.Checked = objReader.ReadLine

                ' The color is stored as a signed ARGB integer. For example, -16777216 becomes
                ' opaque black through Color.FromArgb.
                TextBoxMarginColor.BackColor = Color.FromArgb(objReader.ReadLine)
                margincolor = TextBoxMarginColor.BackColor
                RBBMP.Checked = objReader.ReadLine()
                RBPNG.Checked = objReader.ReadLine()
                RBJPG.Checked = objReader.ReadLine()
                ' Setting a NumericUpDown Value outside its Minimum to Maximum range throws
                ' ArgumentOutOfRangeException.
                NUDQuality.Value = objReader.ReadLine()
                RBFolderSame.Checked = objReader.ReadLine()
                RBFolderName.Checked = objReader.ReadLine()
                TextBoxPrefix.Text = objReader.ReadLine()
                TextBoxSuffix.Text = objReader.ReadLine()

                CBDataClear.Checked = objReader.ReadLine()
                CBToolTipEnabled.Checked = objReader.ReadLine()
                CheckBoxAutoNext1.Checked = objReader.ReadLine()

                'tab2

                objReader.ReadLine() 'tab2

                ' From tab 2 onward, values go into fields rather than controls. They take effect
                ' only when the matching SetIniTab method runs.
                CheckBoxShowGrid_checked = objReader.ReadLine
                NumericUpDownAngle_value = objReader.ReadLine
                CheckBoxSizeAdjust_checked = objReader.ReadLine
                RadioButtonGridViolet_checked = objReader.ReadLine
                RadioButtonGridLavender_checked = objReader.ReadLine
                RadioButtonGridColor_checked = objReader.ReadLine
                TextBoxGridColor_backColor = objReader.ReadLine

                NumericUpDownStep_value = objReader.ReadLine()
                NumericUpDownX_value = objReader.ReadLine()
                NumericUpDownY_value = objReader.ReadLine()


                'tab3

                objReader.ReadLine() 'tab3

                CBShowLines_checked = objReader.ReadLine()
                NUDPara_value = objReader.ReadLine()

                RBParallelocolorviolet_checked = objReader.ReadLine()
                RBParallelocolorLavender_checked = objReader.ReadLine()
                RBParallelocolor_checked = objReader.ReadLine()
                TBParallelocolor_backcolor = objReader.ReadLine()

                'tab4

                objReader.ReadLine() 'tab4

                NumericUpDownStartX_value = objReader.ReadLine()
                NumericUpDownStartY_value = objReader.ReadLine()
                NumericUpDownWidth_value = objReader.ReadLine()
                NumericUpDownHeight_value = objReader.ReadLine()
                RBrectcolor3cyan_checked = objReader.ReadLine()
                RBrectcolor3orange_checked = objReader.ReadLine()
                RBrectcolor3_checked = objReader.ReadLine()
                TextBoxRectcolor3_backColor = objReader.ReadLine()

                'tab5

                objReader.ReadLine() 'tab5

                CheckBoxGridFine_checked = objReader.ReadLine()
                RadioButtonGridVioletFine_checked = objReader.ReadLine()
                RadioButtonGridLavenderFine_checked = objReader.ReadLine()
                RadioButtonGridColorFine_checked = objReader.ReadLine()
                TextBoxGridColorFine_backColor = objReader.ReadLine()
                RadioButtonPenPink_checked = objReader.ReadLine()
                RadioButtonPenLime_checked = objReader.ReadLine()
                RadioButtonPenColor_checked = objReader.ReadLine()
                TextBoxPenColor_backColor = objReader.ReadLine()
                RBrectcolor4cyan_checked = objReader.ReadLine()
                RBrectcolor4orange_checked = objReader.ReadLine()
                RBrectcolor4_checked = objReader.ReadLine()
                TextBoxrectcolor4_backColor = objReader.ReadLine()


                'tab6

                objReader.ReadLine()

                ' The saved combo index waits here while the combo box shows index 0. SetIniTab6
                ' later applies it.
                ComboBoxDivNoX_selectedIndex = objReader.ReadLine()

                RBBorder1_checked = objReader.ReadLine()
                NUDBorder1_value = objReader.ReadLine()
                RBBorder2_checked = objReader.ReadLine()
                NUDBorder2_value = objReader.ReadLine()
                RBBorder3_checked = objReader.ReadLine()
                NUDBorder3_value = objReader.ReadLine()
                RBBorder4_checked = objReader.ReadLine()
                NUDBorder4_value = objReader.ReadLine()
                CheckBoxScrollA_checked = objReader.ReadLine()
                CheckBoxScrollB_checked = objReader.ReadLine()
                CheckBoxScrollC_checked = objReader.ReadLine()
                RBBorderColorRed_checked = objReader.ReadLine()
                RBBorderColorBlue_checked = objReader.ReadLine()
                RBBorderColor_checked = objReader.ReadLine()
                TextBoxBorderColor_backColor = objReader.ReadLine()

                RBDivZoomColorPink_checked = objReader.ReadLine()
                RBDivZoomColorLime_checked = objReader.ReadLine()
                RBDivZoomColor_checked = objReader.ReadLine()
                TextBoxDivZoomColor_backColor = objReader.ReadLine()

                ' This is the last value read, which matches the last line written by saveini.
                ComboBoxNumbering_selectedIndex = objReader.ReadLine()
            Else
                iniexist = False
            End If


            ' The reader must be closed so that saveini can later reopen the same file for
            ' writing.
            objReader.Close()

        Else
            '読み込むファイルが存在していない時
            iniexist = False
        End If

    End Sub

    ''' <summary>
    ''' Overwrites kujira.ini with one value per line, in exactly the order loadini reads. Adding,
    ''' removing or moving a line here needs the same change in loadini, or every value after it
    ''' shifts onto the wrong setting.
    ''' </summary>
    Public Sub saveini()
        Dim sw As New IO.StreamWriter(Application.StartupPath & "\kujira.ini")
        ' This header is what loadini checks for. Changing it makes existing files be ignored.
        sw.WriteLine("kujira200")


        'Window Size & Location
        ' A minimized window stands off screen at a placeholder size, so its normal place is kept.
        Dim place As Rectangle = If(Me.WindowState = FormWindowState.Minimized, Me.RestoreBounds, Me.Bounds)
        ' Left, Top, Width and Height, in the order loadini assigns them.
        sw.WriteLine(place.Left)
        sw.WriteLine(place.Top)
        sw.WriteLine(place.Width)
        sw.WriteLine(place.Height)

        'tab1
        sw.WriteLine("tab1")

        ' The "tab1" marker above takes the line that loadini discards after the geometry.
        sw.WriteLine(CheckBoxClearSetting.Checked)

        sw.WriteLine(RBJumpNone.Checked)

        sw.WriteLine(RBJumpTo3.Checked)

        sw.WriteLine(RBJumpTo4.Checked)

        sw.WriteLine(RBJumpTo5.Checked)

        sw.WriteLine(RBJumpTo6.Checked)

        sw.WriteLine(RadioButtonMarginWhite.Checked)

        sw.WriteLine(RadioButtonMarginBlack.Checked)

        sw.WriteLine(RadioButtonMarginColor.Checked)

        ' Colors are written with ToArgb so that loadini can rebuild them with Color.FromArgb.
        sw.WriteLine(TextBoxMarginColor.BackColor.ToArgb)

        sw.WriteLine(RBBMP.Checked)

        sw.WriteLine(RBPNG.Checked)

        sw.WriteLine(RBJPG.Checked)

        sw.WriteLine(NUDQuality.Value)

        sw.WriteLine(RBFolderSame.Checked)

        sw.WriteLine(RBFolderName.Checked)

        ' Free text is written as a single line. A value that held a line break would shift every
        ' following line by one when read back.
        sw.WriteLine(TextBoxPrefix.Text)

        sw.WriteLine(TextBoxSuffix.Text)

        sw.WriteLine(CBDataClear.Checked)

        sw.WriteLine(CBToolTipEnabled.Checked)

        sw.WriteLine(CheckBoxAutoNext1.Checked)

        'tab2

        sw.WriteLine("tab2")

        ' From here on, values are written from the live controls, not from the fields loadini
        ' filled. The file therefore records what the controls show at close.
        sw.WriteLine(CheckBoxShowGrid.Checked)
        sw.WriteLine(NumericUpDownAngle.Value)
        sw.WriteLine(CheckBoxSizeAdjust.Checked)
        sw.WriteLine(RadioButtonGridViolet.Checked)
        sw.WriteLine(RadioButtonGridLavender.Checked)
        sw.WriteLine(RadioButtonGridColor.Checked)
        sw.WriteLine(TextBoxGridColor.BackColor.ToArgb)
        sw.WriteLine(NumericUpDownStep.Value)
        sw.WriteLine(NumericUpDownX.Value)
        sw.WriteLine(NumericUpDownY.Value)

        'tab3

        sw.WriteLine("Tab3")

        sw.WriteLine(CBShowLines.Checked)
        sw.WriteLine(NUDPara.Value)


        sw.WriteLine(RBparallelocolorViolet.Checked)
        sw.WriteLine(RBparallelocolorLavender.Checked)
        sw.WriteLine(RBparallelocolor.Checked)
        sw.WriteLine(TBparallelocolor.BackColor.ToArgb)

        'tab4

        sw.WriteLine("Tab4")

        sw.WriteLine(NumericUpDownStartX.Value)
        sw.WriteLine(NumericUpDownStartY.Value)
        sw.WriteLine(NumericUpDownWidth.Value)
        sw.WriteLine(NumericUpDownHeight.Value)
        sw.WriteLine(RBrectcolor3cyan.Checked)
        sw.WriteLine(RBrectcolor3orange.Checked)
        sw.WriteLine(RBrectcolor3.Checked)
        sw.WriteLine(TextBoxRectcolor3.BackColor.ToArgb)

        'tab5

        sw.WriteLine("Tab5")
        sw.WriteLine(CheckBoxGridFine.Checked)
        sw.WriteLine(RadioButtonGridVioletFine.Checked)
        sw.WriteLine(RadioButtonGridLavenderFine.Checked)
        sw.WriteLine(RadioButtonGridColorFine.Checked)
        sw.WriteLine(TextBoxGridColorFine.BackColor.ToArgb)
        sw.WriteLine(RadioButtonPenPink.Checked)
        sw.WriteLine(RadioButtonPenLime.Checked)
        sw.WriteLine(RadioButtonPenColor.Checked)
        sw.WriteLine(TextBoxPenColor.BackColor.ToArgb)
        sw.WriteLine(RBrectcolor4cyan.Checked)

        sw.WriteLine(RBrectcolor4orange.Checked)

        sw.WriteLine(RBrectcolor4.Checked)

        sw.WriteLine(TextBoxrectcolor4.BackColor.ToArgb)


        'tab6

        sw.WriteLine("Tab6")

        ' The index written here is restored by SetIniTab6.
        sw.WriteLine(ComboBoxDivNoX.SelectedIndex)

        sw.WriteLine(RBBorder1.Checked)
        sw.WriteLine(NUDBorder1.Value)
        sw.WriteLine(RBBorder2.Checked)
        sw.WriteLine(NUDBorder2.Value)

        sw.WriteLine(RBBorder3.Checked)
        sw.WriteLine(NUDBorder3.Value)

        sw.WriteLine(RBBorder4.Checked)
        sw.WriteLine(NUDBorder4.Value)

        sw.WriteLine(CheckBoxScrollA.Checked)
        sw.WriteLine(CheckBoxScrollB.Checked)
        sw.WriteLine(CheckBoxScrollC.Checked)

        sw.WriteLine(RBBorderColorRed.Checked)
        sw.WriteLine(RBBorderColorBlue.Checked)
        sw.WriteLine(RBBorderColor.Checked)
        sw.WriteLine(TextBoxBorderColor.BackColor.ToArgb)

        sw.WriteLine(RBDivZoomColorPink.Checked)
        sw.WriteLine(RBDivZoomColorLime.Checked)
        sw.WriteLine(RBDivZoomColor.Checked)
        sw.WriteLine(TextBoxDivZoomColor.BackColor.ToArgb)

        ' This is the last line of the file and must stay last to match loadini.
        sw.WriteLine(ComboBoxNumbering.SelectedIndex)

        ' Closing flushes the buffered lines to disk. Before this, the file may be incomplete.
        sw.Close()

    End Sub

#Region "SetIni"

    ''' <summary>
    ''' Copies the stored tab 2 values into their controls, then sets gridcolor from whichever radio
    ''' button ends up checked. It does nothing if no valid ini was read.
    ''' </summary>
    Private Sub SetIniTab2()
        If iniexist Then
            CheckBoxShowGrid.Checked = CheckBoxShowGrid_checked
            NumericUpDownAngle.Value = NumericUpDownAngle_value
            CheckBoxSizeAdjust.Checked = CheckBoxSizeAdjust_checked
            ' The custom-color box is filled before the radio buttons, so the custom branch below
            ' reads the loaded color and not the designer one.
            TextBoxGridColor.BackColor = Color.FromArgb(TextBoxGridColor_backColor)
            RadioButtonGridViolet.Checked = RadioButtonGridViolet_checked
            RadioButtonGridLavender.Checked = RadioButtonGridLavender_checked
            RadioButtonGridColor.Checked = RadioButtonGridColor_checked
            If RadioButtonGridViolet.Checked Then
                gridcolor = Color.Violet
            ElseIf RadioButtonGridLavender.Checked Then
                gridcolor = Color.Lavender
            ElseIf RadioButtonGridColor.Checked Then

                gridcolor = TextBoxGridColor.BackColor
            End If
            NumericUpDownStep.Value = NumericUpDownStep_value
            NumericUpDownX.Value = NumericUpDownX_value
            NumericUpDownY.Value = NumericUpDownY_value

        End If
    End Sub

    ''' <summary>
    ''' Copies the stored tab 3 values into their controls and picks parallelocolor the same way
    ''' SetIniTab2 picks gridcolor.
    ''' </summary>
    Private Sub SetIniTab3()
        If iniexist Then
            CBShowLines.Checked = CBShowLines_checked
            NUDPara.Value = NUDPara_value

            TBparallelocolor.BackColor = Color.FromArgb(TBParallelocolor_backcolor)
            RBparallelocolorViolet.Checked = RBParallelocolorviolet_checked
            RBparallelocolorLavender.Checked = RBParallelocolorLavender_checked
            RBparallelocolor.Checked = RBParallelocolor_checked
            If RBparallelocolorViolet.Checked Then
                parallelocolor = Color.Violet
            ElseIf RBparallelocolorLavender.Checked Then
                parallelocolor = Color.Lavender
            ElseIf RBparallelocolor.Checked Then
                parallelocolor = TBparallelocolor.BackColor
            End If

        End If
    End Sub

    ''' <summary>
    ''' Copies the stored tab 4 rectangle values and color. NUDoffTab4 and NUDonTab4 bracket all the
    ''' assignments.
    ''' </summary>
    Private Sub SetIniTab4()
        If iniexist Then
            NUDoffTab4()
            ' Lowering every Minimum to 0 first lets stored values down to 0 be assigned without
            ' an out-of-range exception.
            NumericUpDownStartX.Minimum = 0
            NumericUpDownStartY.Minimum = 0
            NumericUpDownWidth.Minimum = 0
            NumericUpDownHeight.Minimum = 0
            NumericUpDownStartX.Value = NumericUpDownStartX_value
            NumericUpDownStartY.Value = NumericUpDownStartY_value
            NumericUpDownWidth.Value = NumericUpDownWidth_value
            NumericUpDownHeight.Value = NumericUpDownHeight_value
            TextBoxRectcolor3.BackColor = Color.FromArgb(TextBoxRectcolor3_backColor)
            RBrectcolor3cyan.Checked = RBrectcolor3cyan_checked
            RBrectcolor3orange.Checked = RBrectcolor3orange_checked
            RBrectcolor3.Checked = RBrectcolor3_checked
            If RBrectcolor3cyan.Checked Then
                rectcolor3 = Color.Cyan
            ElseIf RBrectcolor3orange.Checked Then
                rectcolor3 = Color.Orange
            ElseIf RBrectcolor3.Checked Then
                rectcolor3 = TextBoxRectcolor3.BackColor
            End If
            NUDonTab4()
        End If
    End Sub

    ''' <summary>
    ''' Restores tab 5 settings and sets three separate colors: the fine grid color, PenColor and
    ''' rectcolor4. Each uses the same text-box-first, radio-button-second order.
    ''' </summary>
    Private Sub SetIniTab5()
        If iniexist Then
            CheckBoxGridFine.Checked = CheckBoxGridFine_checked
            TextBoxGridColorFine.BackColor = Color.FromArgb(TextBoxGridColorFine_backColor)
            RadioButtonGridVioletFine.Checked = RadioButtonGridVioletFine_checked
            RadioButtonGridLavenderFine.Checked = RadioButtonGridLavenderFine_checked
            RadioButtonGridColorFine.Checked = RadioButtonGridColorFine_checked
            If RadioButtonGridVioletFine.Checked Then
                gridcolorfine = Color.Violet
            ElseIf RadioButtonGridLavenderFine.Checked Then
                gridcolorfine = Color.Lavender
            ElseIf RadioButtonGridColorFine.Checked Then
                gridcolorfine = TextBoxGridColorFine.BackColor
            End If

            TextBoxPenColor.BackColor = Color.FromArgb(TextBoxPenColor_backColor)
            RadioButtonPenPink.Checked = RadioButtonPenPink_checked
            RadioButtonPenLime.Checked = RadioButtonPenLime_checked
            RadioButtonPenColor.Checked = RadioButtonPenColor_checked
            If RadioButtonPenPink.Checked Then
                PenColor = Color.Pink
            ElseIf RadioButtonPenLime.Checked Then
                PenColor = Color.Lime
            ElseIf RadioButtonPenColor.Checked Then
                PenColor = TextBoxPenColor.BackColor
            End If

            TextBoxrectcolor4.BackColor = Color.FromArgb(TextBoxrectcolor4_backColor)
            RBrectcolor4cyan.Checked = RBrectcolor4cyan_checked
            RBrectcolor4orange.Checked = RBrectcolor4orange_checked
            RBrectcolor4.Checked = RBrectcolor4_checked
            If RBrectcolor4cyan.Checked Then
                rectcolor4 = Color.Cyan
            ElseIf RBrectcolor4orange.Checked Then
                rectcolor4 = Color.Orange
            ElseIf RBrectcolor4.Checked Then
                rectcolor4 = TextBoxrectcolor4.BackColor
            End If

        End If
    End Sub

    ''' <summary>
    ''' Restores tab 6. The OFF calls come before the assignments and the ON calls after them, so
    ''' everything in between is applied as one batch.
    ''' </summary>
    Private Sub SetIniTab6()
        If iniexist Then

            NUBorderOFF()
            RBBorderOFF()

            ' A saved index outside the combo box's item range throws.
            ComboBoxDivNoX.SelectedIndex = ComboBoxDivNoX_selectedIndex

            RBBorder1.Checked = RBBorder1_checked
            NUDBorder1.Value = NUDBorder1_value
            RBBorder2.Checked = RBBorder2_checked
            NUDBorder2.Value = NUDBorder2_value
            RBBorder3.Checked = RBBorder3_checked
            NUDBorder3.Value = NUDBorder3_value
            RBBorder4.Checked = RBBorder4_checked
            NUDBorder4.Value = NUDBorder4_value
            CheckBoxScrollA.Checked = CheckBoxScrollA_checked
            CheckBoxScrollB.Checked = CheckBoxScrollB_checked
            CheckBoxScrollC.Checked = CheckBoxScrollC_checked
            TextBoxBorderColor.BackColor = Color.FromArgb(TextBoxBorderColor_backColor)
            RBBorderColorRed.Checked = RBBorderColorRed_checked
            RBBorderColorBlue.Checked = RBBorderColorBlue_checked
            RBBorderColor.Checked = RBBorderColor_checked
            If RBBorderColorRed.Checked Then
                bordercolor = Color.Red
            ElseIf RBBorderColorBlue.Checked Then
                bordercolor = Color.Blue
            ElseIf RBBorderColor.Checked Then
                bordercolor = TextBoxBorderColor.BackColor
            End If
            TextBoxDivZoomColor.BackColor = Color.FromArgb(TextBoxDivZoomColor_backColor)
            RBDivZoomColorPink.Checked = RBDivZoomColorPink_checked
            RBDivZoomColorLime.Checked = RBDivZoomColorLime_checked
            RBDivZoomColor.Checked = RBDivZoomColor_checked
            If RBDivZoomColorPink.Checked Then
                zoomcolor = Color.Pink
            ElseIf RBDivZoomColorLime.Checked Then
                zoomcolor = Color.Lime
            ElseIf RBDivZoomColor.Checked Then
                zoomcolor = TextBoxDivZoomColor.BackColor
            End If

            ' The numbering choice is restored last, just before the ON calls.
            ComboBoxNumbering.SelectedIndex = ComboBoxNumbering_selectedIndex
            NUBorderON()
            RBBorderON()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' ClearSettings runs before saveini when CBDataClear is checked. Whatever state it leaves the
    ''' controls in is what gets written to the file.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As EventArgs) Handles Me.FormClosing
        '保存

        If CBDataClear.Checked Then
            ClearSettings()
        End If


        saveini()

    End Sub

    ''' <summary>
    ''' Leaves only TabPage1 in the tab control. Later pages are added back by code elsewhere.
    ''' </summary>
    Private Sub removetabpage()
        ' The first tab is selected before pages are removed, so the selection never sits on a
        ' page being taken out.
        TabControl1.SelectedIndex = 0
        TabControl1.TabPages.Remove(TabPage6)
        TabControl1.TabPages.Remove(TabPage5)
        TabControl1.TabPages.Remove(TabPage4)
        TabControl1.TabPages.Remove(TabPage3)
        TabControl1.TabPages.Remove(TabPage2)
    End Sub

    ''' <summary>
    ''' Only file drops get the Copy effect. Any other data keeps the default None, so the form
    ''' refuses the drop.
    ''' </summary>
    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub Form1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' FileDrop gives an array of paths. Only the first is opened, and the rest are ignored.
        filefullpath = e.Data.GetData(DataFormats.FileDrop)(0)
        TextBoxFilePath.Text = filefullpath
        Me.Activate()
        fileopen()

    End Sub

    ''' <summary>
    ''' The tab pages cover the form, so they accept file drops the same way the form does.
    ''' </summary>
    Private Sub TabPage_DragEnter(sender As Object, e As DragEventArgs) Handles TabPage3.DragEnter, TabPage4.DragEnter, TabPage2.DragEnter, TabPage5.DragEnter, TabPage1.DragEnter, TabPage6.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Opens the first dropped file, exactly as Form1_DragDrop does.
    ''' </summary>
    Private Sub TabPage_DragDrop(sender As Object, e As DragEventArgs) Handles TabPage3.DragDrop, TabPage4.DragDrop, TabPage2.DragDrop, TabPage5.DragDrop, TabPage1.DragDrop, TabPage6.DragDrop
        filefullpath = e.Data.GetData(DataFormats.FileDrop)(0)
        TextBoxFilePath.Text = filefullpath
        Me.Activate()
        fileopen()

    End Sub

    ''' <summary>
    ''' TabPresent holds the 1-based number of the tab selected at the previous change. Selecting
    ''' the same tab or a later one only updates TabPresent.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex + 1 >= TabPresent Then

        Else
            ' Moving back sets TabDispTill to the chosen 1-based tab.
            TabDispTill = TabControl1.SelectedIndex + 1

            ' Every page after the chosen one is removed before workflow runs. For example, going
            ' from tab 4 back to tab 2 removes pages 6 to 3 and then calls workflow(2).
            If TabControl1.SelectedIndex + 1 = 1 Then
                TabControl1.TabPages.Remove(TabPage6)

                TabControl1.TabPages.Remove(TabPage5)

                TabControl1.TabPages.Remove(TabPage4)

                TabControl1.TabPages.Remove(TabPage3)

                TabControl1.TabPages.Remove(TabPage2)
                workflow(1)
            ElseIf TabControl1.SelectedIndex + 1 = 2 Then
                TabControl1.TabPages.Remove(TabPage6)

                TabControl1.TabPages.Remove(TabPage5)

                TabControl1.TabPages.Remove(TabPage4)

                TabControl1.TabPages.Remove(TabPage3)
                workflow(2)
            ElseIf TabControl1.SelectedIndex + 1 = 3 Then
                TabControl1.TabPages.Remove(TabPage6)

                TabControl1.TabPages.Remove(TabPage5)

                TabControl1.TabPages.Remove(TabPage4)
                workflow(3)
            ElseIf TabControl1.SelectedIndex + 1 = 4 Then
                TabControl1.TabPages.Remove(TabPage6)

                TabControl1.TabPages.Remove(TabPage5)
                workflow(4)
            ElseIf TabControl1.SelectedIndex + 1 = 5 Then
                TabControl1.TabPages.Remove(TabPage6)
                workflow(5)
            End If

        End If
        ' Updated on every change, forward or back, so the next comparison is made against the tab
        ' now shown.
        TabPresent = TabControl1.SelectedIndex + 1
    End Sub

    Public Property bold As Boolean

End Class
