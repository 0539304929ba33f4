' Provides two steps of a trimming workflow on one form. In the first step, numeric boxes define a
' 1-based rectangle on imagefix, and that rectangle is drawn as a dashed outline over the scaled
' preview PBTrimRough. next4 crops imagefix to that rectangle as workimg3, opens the next tab on
' first arrival and calls rotatefine. rotatefine rotates workimg3 about its centre into workimg4
' and shows it in nine picture boxes: the four corners unscaled, the four edge strips squeezed and
' the whole image in the middle box. The fine rectangle's boxes clamp one another through their
' ValueChanged handlers, so those handlers are detached while several values are set together.
' Shared form fields (imagefix, workimg3, workimg4, TabDispTill, the colour fields and the
' sPosDisp/ePosDisp coordinates) carry state between the handlers.
Option Explicit On
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "tab4"
    ''' <summary>
    ''' Keeps the last selected row, StartY + Height - 1, inside the image. For example, with an
    ''' image height of 600, StartY 101 and a requested Height of 550, the sum 651 exceeds 601, so
    ''' Height becomes 600 - 101 + 1 = 500 and covers rows 101 to 600.
    ''' </summary>
    Private Sub NumericUpDownHeight_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownHeight.ValueChanged
        If NumericUpDownHeight.Value + NumericUpDownStartY.Value > imagefix.Height + 1 Then
            NumericUpDownHeight.Value = imagefix.Height - NumericUpDownStartY.Value + 1
        End If
        disprect()
    End Sub

    ''' <summary>
    ''' Each rectangle colour radio button stores its colour at alpha 128 so the image shows through
    ''' the outline. The preview is redrawn only once TabDispTill exceeds 2; before that, the colour
    ''' is only stored.
    ''' </summary>
    Private Sub RBrectcolor3cyan_CheckedChanged(sender As Object, e As EventArgs) Handles RBrectcolor3cyan.CheckedChanged
        If RBrectcolor3cyan.Checked = True Then rectcolor3 = Color.FromArgb(128, Color.Cyan)
        If TabDispTill > 2 Then
            disprect()
        End If
    End Sub

    Private Sub RBrectcolor3orange_CheckedChanged(sender As Object, e As EventArgs) Handles RBrectcolor3orange.CheckedChanged
        If RBrectcolor3orange.Checked = True Then rectcolor3 = Color.FromArgb(128, Color.Orange)
        If TabDispTill > 2 Then
            disprect()
        End If
    End Sub


    Private Sub RBrectcolor3_CheckedChanged(sender As Object, e As EventArgs) Handles RBrectcolor3.CheckedChanged
        If RBrectcolor3.Checked = True Then rectcolor3 = Color.FromArgb(128, TextBoxRectcolor3.BackColor)
        If TabDispTill > 2 Then
            disprect()
        End If
    End Sub

    ''' <summary>
    ''' The dialog colour is stored without the 128 alpha. Checking RBrectcolor3 raises its
    ''' CheckedChanged, which replaces it with the half-transparent version, but only if that button
    ''' was not already checked.
    ''' </summary>
    Private Sub ButtonRectColor3Select_Click(sender As Object, e As EventArgs) Handles ButtonRectcolor3select.Click
        Dim cd As New ColorDialog
        cd.Color = TextBoxRectcolor3.BackColor
        If cd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            rectcolor3 = cd.Color
            TextBoxRectcolor3.BackColor = rectcolor3
            RBrectcolor3.Checked = True
        End If
        disprect()
    End Sub


    ''' <summary>
    ''' Converts the 1-based image rectangle to preview pixels: subtract 1, divide by zoomratioTab4,
    ''' truncate and add an offset. When the image is relatively taller than the box, the vertical
    ''' offset is a fixed 20 and the horizontal one is residWTab4; otherwise the two swap roles. For
    ''' example, with zoom 2.5, StartX 101 and Width 200 in the wide case, the start is Int(100 /
    ''' 2.5) + 20 = 60 and the end is 60 + Int(200 / 2.5) = 140.
    ''' </summary>
    Private Sub disprect()
        If imagefix.Height / imagefix.Width > PBTrimRough.Height / PBTrimRough.Width Then
            sPosDispY = CInt(Int(Convert.ToSingle(NumericUpDownStartY.Value - 1) / zoomratioTab4) + 20)
            ePosDispY = CInt(Int(Convert.ToSingle(NumericUpDownStartY.Value - 1) / zoomratioTab4) + 20 + Int(Convert.ToSingle(NumericUpDownHeight.Value) / zoomratioTab4))
            sPosDispX = CInt(Int(Convert.ToSingle(NumericUpDownStartX.Value - 1) / zoomratioTab4) + residWTab4)
            ePosDispX = CInt(Int(Convert.ToSingle(NumericUpDownStartX.Value - 1) / zoomratioTab4) + residWTab4 + Int(Convert.ToSingle(NumericUpDownWidth.Value) / zoomratioTab4))
        Else
            sPosDispX = CInt((Int(Convert.ToSingle(NumericUpDownStartX.Value - 1) / zoomratioTab4)) + 20)
            ePosDispX = CInt((Int(Convert.ToSingle(NumericUpDownStartX.Value - 1) / zoomratioTab4)) + 20 + Int(Convert.ToSingle(NumericUpDownWidth.Value) / zoomratioTab4))
            sPosDispY = CInt(Int(Convert.ToSingle(NumericUpDownStartY.Value - 1) / zoomratioTab4) + residHTab4)
            ePosDispY = CInt((Int(Convert.ToSingle(NumericUpDownStartY.Value - 1) / zoomratioTab4)) + residHTab4 + Int(Convert.ToSingle(NumericUpDownHeight.Value) / zoomratioTab4))
        End If
        ' The coordinates are stored before Refresh, so the synchronous repaint in
        ' PBTrimRough_Paint already outlines the new rectangle, and the old outline is erased with
        ' the repaint.
        PBTrimRough.Refresh()
        Dim g As Graphics = PBTrimRough.CreateGraphics
        Dim p As New Pen(rectcolor3, 1)
        p.DashStyle = Drawing2D.DashStyle.Dash
        p.DashPattern = New Single() {6, 3, 6, 3}
        '4ポイントの破線に設定
        g.DrawRectangle(p, sPosDispX, sPosDispY, ePosDispX - sPosDispX, ePosDispY - sPosDispY)
        g.Dispose()
        p.Dispose()
    End Sub
    ''' <summary>
    ''' Redraws the outline from the stored display coordinates on every repaint, so the rectangle
    ''' survives refreshes and resizes that disprect does not trigger.
    ''' </summary>
    Private Sub PBTrimRough_Paint(sender As Object, e As PaintEventArgs) Handles PBTrimRough.Paint
        Dim p As New Pen(rectcolor3, 1)
        p.DashStyle = Drawing2D.DashStyle.Dash
        p.DashPattern = New Single() {6, 3, 6, 3}
        '4ポイントの破線に設定
        e.Graphics.DrawRectangle(p, sPosDispX, sPosDispY, ePosDispX - sPosDispX, ePosDispY - sPosDispY)
        p.Dispose()
    End Sub

    Private Sub Buttonnext4_Click(sender As Object, e As EventArgs) Handles ButtonNext4.Click
        next4()
    End Sub

    ''' <summary>
    ''' On first arrival (TabDispTill = 4), tab page 5 is added and the counter advances, so later
    ''' calls only switch tabs.
    ''' </summary>
    Private Sub next4()
        If TabDispTill = 4 Then
            TabControl1.TabPages.Add(TabPage5)
            TabDispTill = 5
        End If

        ' A height or width of exactly 1 is handed to selectall4 before cropping.
        If NumericUpDownHeight.Value = 1 Or NumericUpDownWidth.Value = 1 Then
            selectall4()
        End If
        Dim r As Rectangle
        ' The boxes are 1-based while Rectangle is 0-based, hence the - 1 on X and Y but not on
        ' the sizes.
        r.X = System.Convert.ToInt32(NumericUpDownStartX.Value - 1)
        r.Y = System.Convert.ToInt32(NumericUpDownStartY.Value - 1)
        r.Width = System.Convert.ToInt32(NumericUpDownWidth.Value)
        r.Height = System.Convert.ToInt32(NumericUpDownHeight.Value)
        workimg3 = imagefix.Clone(r, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        ' workimg4 refers to the same bitmap as workimg3 until rotatefine replaces it with the
        ' rotated copy.
        workimg4 = workimg3
        TabControl1.SelectedIndex = 4
        Labelworkimg3height.Text = workimg3.Height & " pixels"
        Labelworkimg3width.Text = workimg3.Width & " pixels"
        PictureBoxMM.Focus()

        ' Lowering Minimum can adjust Value and raise ValueChanged, so the clamping handlers,
        ' which read workimg3 and box sizes, are detached during the change.
        RemoveHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
        RemoveHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
        NUDStartXFine.Minimum = 1
        NUDStartYFine.Minimum = 1
        AddHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
        AddHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
        NUDHeightFine.Minimum = 1
        NUDWidthFine.Minimum = 1
        ' The panel is capped at the cropped image size and otherwise filled to the tab page less
        ' 189 by 19 pixels. Its SizeChanged handler stays detached until PanelFineSizeAdjust has
        ' run.
        RemoveHandler PanelFine.SizeChanged, AddressOf PanelFine_SizeChanged
        PanelFine.MaximumSize = New Size(workimg3.Width, workimg3.Height)
        PanelFine.Size = New Size(TabPage5.Width - 189, TabPage5.Height - 19)
        PanelFineSizeAdjust()
        AddHandler PanelFine.SizeChanged, AddressOf PanelFine_SizeChanged

        ' Order matters: SetRectFine checks the fine rectangle against the new workimg3 before
        ' rotatefine renders it. SetIniTab5 runs only on the first arrival at tab 5, and not when
        ' CheckBoxClearSetting is checked.
        workflow(5)
        SetRectFine()
        rotatefine()
        If TabDispTillFirst = 4 Then
            If CheckBoxClearSetting.Checked = False Then SetIniTab5()
            TabDispTillFirst = 5
        End If
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Resets the fine rectangle to the whole image unless each edge lies within its corner strip.
    ''' The start must be at most the box size from the left or top, and the end, start + size - 1,
    ''' must fall between image size - box size and image size. For example, with a width of 1000
    ''' and a box width of 150, StartX must be 1 to 150 and the right edge 850 to 1000. PictureBoxBL
    ''' supplies both box dimensions.
    ''' </summary>
    Private Sub SetRectFine()
        If NUDStartXFine.Value > PictureBoxBL.Width Or
        NUDStartXFine.Value + NUDWidthFine.Value - 1 > workimg3.Width Or
        NUDStartXFine.Value + NUDWidthFine.Value - 1 < workimg3.Width - PictureBoxBL.Width Or
        NUDStartYFine.Value > PictureBoxBL.Height Or
        NUDStartYFine.Value + NUDHeightFine.Value - 1 > workimg3.Height Or
        NUDStartYFine.Value + NUDHeightFine.Value - 1 < workimg3.Height - PictureBoxBL.Height Then
            selectall5()
        End If
    End Sub


    ''' <summary>
    ''' Returns to the third tab (index 2) and gives PBParaZoom focus so its key handling applies.
    ''' </summary>
    Private Sub back4()
        TabControl1.SelectedIndex = 2
        PBParaZoom.Focus()
    End Sub

    Private Sub ButtonSave4_Click(sender As Object, e As EventArgs) Handles ButtonSave4.Click
        filesave4dash()
    End Sub
    ''' <summary>
    ''' Crops exactly as next4 does, overwriting workimg3, but saves the result through filesave2345
    ''' instead of changing tabs.
    ''' </summary>
    Private Sub filesave4dash()
        If NumericUpDownHeight.Value = 1 Or NumericUpDownWidth.Value = 1 Then
            selectall4()
        End If
        Dim r As Rectangle
        r.X = System.Convert.ToInt32(NumericUpDownStartX.Value - 1)
        r.Y = System.Convert.ToInt32(NumericUpDownStartY.Value - 1)
        r.Width = System.Convert.ToInt32(NumericUpDownWidth.Value)
        r.Height = System.Convert.ToInt32(NumericUpDownHeight.Value)
        workimg3 = imagefix.Clone(r, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        filesave2345(workimg3)
    End Sub
    Private Sub Buttonback4_Click(sender As Object, e As EventArgs) Handles ButtonBack4.Click
        back4()
    End Sub


    Private Sub PBTrimRough_MouseEnter(sender As Object, e As EventArgs) Handles PBTrimRough.MouseEnter
        PBTrimRough.Focus()
    End Sub

    ''' <summary>
    ''' Enter, numpad plus and Space go forward; Backspace, numpad minus and Delete go back. Ctrl+S
    ''' compares KeyData, so it matches only when Ctrl is the sole modifier. Releasing Ctrl restores
    ''' the default cursor.
    ''' </summary>
    Private Sub PBTrimRough_Keyup(sender As Object, e As KeyEventArgs) Handles PBTrimRough.KeyUp
        If e.KeyCode = Keys.Enter Then
            next4()
        ElseIf e.KeyCode = Keys.Add Then
            next4()
        ElseIf e.KeyCode = Keys.Space Then
            next4()
        ElseIf e.KeyCode = Keys.Back Then
            back4()
        ElseIf e.KeyCode = Keys.Subtract Then
            back4()
        ElseIf e.KeyCode = Keys.Delete Then
            back4()
        ElseIf e.KeyData = (Keys.S Or Keys.Control) Then
            filesave4dash()
        ElseIf e.KeyCode = Keys.ControlKey Then
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Arrow keys move the start point by 10 image pixels. IsInputKey makes the control receive the
    ''' arrows instead of letting them move focus.
    ''' </summary>
    Private Sub PBTrimRough_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PBTrimRough.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.Up
                ' A value of 11 or less snaps to 1 instead of subtracting, so 8 becomes 1 rather
                ' than -2.
                If NumericUpDownStartY.Value > 11 Then
                    NumericUpDownStartY.Value -= 10
                Else
                    NumericUpDownStartY.Value = 1
                End If
                e.IsInputKey = True
            Case Keys.Down
                NumericUpDownStartY.Value += 10
                e.IsInputKey = True
            Case Keys.Right
                NumericUpDownStartX.Value += 10
                e.IsInputKey = True
            Case Keys.Left
                If NumericUpDownStartX.Value > 11 Then
                    NumericUpDownStartX.Value -= 10
                Else
                    NumericUpDownStartX.Value = 1
                End If
                e.IsInputKey = True
        End Select
    End Sub

    ''' <summary>
    ''' Redraws only after tab 4 has been reached, and skips the redraw when the form sits at a
    ''' large negative Left, where Windows places minimised windows.
    ''' </summary>
    Private Sub Tabpage4_SizeChanged(sender As Object, e As EventArgs) Handles TabPage4.SizeChanged
        If Me.Left > -16000 AndAlso TabDispTill > 3 Then
            ShowImageTab4()
            disprect()
        End If
    End Sub
#End Region

#Region "tab5"
    ''' <summary>
    ''' Any of the nine boxes passes focus to the middle box so that it receives keys and wheel
    ''' events.
    ''' </summary>
    Private Sub nine_MouseEnter(sender As Object, e As EventArgs) Handles _
        PictureBoxUL.MouseEnter, PictureBoxUM.MouseEnter, PictureBoxUR.MouseEnter,
        PictureBoxML.MouseEnter, PictureBoxMM.MouseEnter, PictureBoxMR.MouseEnter,
        PictureBoxBL.MouseEnter, PictureBoxBM.MouseEnter, PictureBoxBR.MouseEnter
        PictureBoxMM.Focus()
    End Sub

    Private Sub nine_MouseWheel(sender As Object, e As MouseEventArgs) Handles _
        PictureBoxUL.MouseWheel, PictureBoxUM.MouseWheel, PictureBoxUR.MouseWheel,
        PictureBoxML.MouseWheel, PictureBoxMM.MouseWheel, PictureBoxMR.MouseWheel,
        PictureBoxBL.MouseWheel, PictureBoxBM.MouseWheel, PictureBoxBR.MouseWheel
        ' Each wheel event turns the image by 0.02 degrees whatever its delta, stopping at the
        ' box's Minimum and Maximum; rolling towards the user increases the angle.
        If e.Delta < 0 Then
            NumericUpDownAngleFine.Value = Math.Min(NumericUpDownAngleFine.Value + 0.02D, NumericUpDownAngleFine.Maximum)
        ElseIf e.Delta > 0 Then
            NumericUpDownAngleFine.Value = Math.Max(NumericUpDownAngleFine.Value - 0.02D, NumericUpDownAngleFine.Minimum)
        End If
    End Sub

    ''' <summary>
    ''' Every angle change rebuilds the whole rotated image and the nine views.
    ''' </summary>
    Private Sub NumericUpDownAngleFine_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumericUpDownAngleFine.ValueChanged
        rotatefine()
    End Sub

    Private Sub ButtonAngleResetFine_Click(sender As Object, e As EventArgs) Handles ButtonAngleResetFine.Click
        NumericUpDownAngleFine.Value = 0
    End Sub


    ''' <summary>
    ''' Builds a new bitmap the size of workimg3 and fills it with the chosen margin colour. If none
    ''' of the three margin buttons is checked, the uncovered corners stay unfilled.
    ''' </summary>
    Private Sub rotatefine()
        GC.Collect()
        Dim RotateBmp As New Bitmap(workimg3.Width, workimg3.Height)
        Dim g As Graphics = Graphics.FromImage(RotateBmp)
        If RadioButtonMarginWhite.Checked = True Then
            g.Clear(Color.White)
        ElseIf RadioButtonMarginBlack.Checked = True Then
            g.Clear(Color.Black)
        ElseIf RadioButtonMarginColor.Checked = True Then
            g.Clear(margincolor)
        End If
        ' Assigning the division result to Integer rounds halves to even, so a width of 801 gives
        ' 400.
        Dim moveDistanceX As Integer = workimg3.Width / 2
        Dim moveDistanceY As Integer = workimg3.Height / 2
        Dim angle As Double = NumericUpDownAngleFine.Value
        ' A negative angle is converted to its equivalent positive angle, so -0.5 becomes 359.5,
        ' which is the same rotation.
        If angle < 0 Then angle = 360 + angle
        ' Moving the centre to the origin, rotating and moving back with Append turns the image
        ' about its own centre. For an 800 by 600 image, that is a move by (-400, -300), the
        ' rotation, then a move by (+400, +300). Rotated content outside the bitmap is cut off.
        g.TranslateTransform(0 - moveDistanceX, 0 - moveDistanceY)
        g.RotateTransform(angle, Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(moveDistanceX, moveDistanceY, Drawing2D.MatrixOrder.Append)
        g.DrawImage(workimg3, 0, 0)
        g.Dispose()

        ' The same RotateBmp becomes both workimg4 and PictureBoxMM's background, so the views and
        ' the rotation result share one bitmap.
        drawnine(RotateBmp)
        workimg4 = RotateBmp
        disprectfine()
    End Sub
    ''' <summary>
    ''' Corners are copied unscaled from the image corners. Each edge box receives the whole strip
    ''' between two corners squeezed to box size, so the straightness of a border can be judged.
    ''' </summary>
    Private Sub drawnine(targetimage As Bitmap)
        Dim imageHeight = workimg3.Height : Dim imageWidth = workimg3.Width
        Dim Psh = PictureBoxUL.Height : Dim Psw = PictureBoxUL.Width
        Dim g1 = AutoGraphics(PictureBoxUL)
        Dim r4 = New Rectangle(0, 0, Psw, Psh)
        g1.DrawImage(targetimage, 0, 0, r4, GraphicsUnit.Pixel)
        PictureBoxUL.Refresh()
        g1.Dispose()
        '
        Dim bmp1 As New Bitmap(Psw, Psh, System.Drawing.Imaging.PixelFormat.Format32bppRgb)
        Dim bmp2 As New Bitmap(Psw, Psh, System.Drawing.Imaging.PixelFormat.Format32bppRgb)
        ' The top strip spans x = Psw to imageWidth - Psw - 1. An image 1000 wide with Psw 150
        ' gives 700 columns squeezed into 150, which needs an image wider than twice the box for a
        ' positive width.
        Dim r5 = New Rectangle(Psw, 0, imageWidth - Psw * 2, Psh)
        bmp1 = targetimage.Clone(r5, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim g2 = Graphics.FromImage(bmp2)
        g2.DrawImage(bmp1, 0, 0, Psw, Psh)
        g2.Dispose()
        PictureBoxUM.Image = bmp2
        '
        Dim g3 = AutoGraphics(PictureBoxUR)
        ' The source starts 4 pixels right of imageWidth - Psw (at x = 854 for 1000 and 150) and
        ' is drawn unscaled at the box origin.
        Dim r6 = New Rectangle(imageWidth - Psw + 4, 0, imageWidth, Psh)
        g3.DrawImage(targetimage, 0, 0, r6, GraphicsUnit.Pixel)
        PictureBoxUR.Refresh()
        g3.Dispose()
        '
        Dim bmp3 As New Bitmap(Psw, Psh, System.Drawing.Imaging.PixelFormat.Format32bppRgb)
        Dim bmp4 As New Bitmap(Psw, Psh, System.Drawing.Imaging.PixelFormat.Format32bppRgb)
        ' The left strip is the vertical counterpart of the top strip, spanning y = Psh to
        ' imageHeight - Psh - 1.
        Dim r7 = New Rectangle(0, Psh, Psw, imageHeight - Psh * 2)
        bmp3 = targetimage.Clone(r7, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim g4 = Graphics.FromImage(bmp4)
        g4.DrawImage(bmp3, 0, 0, Psw, Psh)
        g4.Dispose()
        PictureBoxML.Image = bmp4
        '
        Dim bmp5 As New Bitmap(Psw, Psh, System.Drawing.Imaging.PixelFormat.Format32bppRgb)
        Dim bmp6 As New Bitmap(Psw, Psh, System.Drawing.Imaging.PixelFormat.Format32bppRgb)
        ' The start moves right by offset3Dborder - 1 and the width shrinks by the same amount, so
        ' x + width still equals imageWidth and the strip ends at the image's right edge.
        Dim r8 = New Rectangle(imageWidth - Psw + offset3Dborder - 1, Psh, Psw - offset3Dborder + 1,
                               imageHeight - Psh * 2)
        bmp5 = targetimage.Clone(r8, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim g5 = Graphics.FromImage(bmp6)
        ' The right strip is scaled to Psw - offset3Dborder + 1 wide, so the rest of the 32-bit
        ' box stays unpainted.
        g5.DrawImage(bmp5, 0, 0, Psw - offset3Dborder + 1, Psh)
        g5.Dispose()
        PictureBoxMR.Image = bmp6
        '
        Dim g6 = AutoGraphics(PictureBoxBL)
        ' The bottom-left corner uses the same 4-pixel inset as the top-right corner, applied
        ' vertically.
        Dim r9 = New Rectangle(0, imageHeight - Psh + 4, Psw, imageHeight)
        g6.DrawImage(targetimage, 0, 0, r9, GraphicsUnit.Pixel)
        PictureBoxBL.Refresh()
        g6.Dispose()
        '
        Dim bmp7 As New Bitmap(Psw, Psh, System.Drawing.Imaging.PixelFormat.Format32bppRgb)
        Dim bmp8 As New Bitmap(Psw, Psh, System.Drawing.Imaging.PixelFormat.Format32bppRgb)
        ' As for the right strip, y + height still equals imageHeight, so the strip ends at the
        ' bottom edge.
        Dim r10 = New Rectangle(Psw, imageHeight - Psh + offset3Dborder - 1, imageWidth - Psw * 2, Psh - offset3Dborder + 1)
        bmp7 = targetimage.Clone(r10, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim g7 = Graphics.FromImage(bmp8)
        g7.DrawImage(bmp7, 0, 0, Psw, Psh - offset3Dborder + 1)
        g7.Dispose()
        PictureBoxBM.Image = bmp8
        '
        Dim g8 = AutoGraphics(PictureBoxBR)
        ' The bottom-right corner combines both 4-pixel insets.
        Dim r11 = New Rectangle(imageWidth - Psw + 4, imageHeight - Psh + 4, imageWidth, imageHeight)
        g8.DrawImage(targetimage, 0, 0, r11, GraphicsUnit.Pixel)
        PictureBoxBR.Refresh()
        g8.Dispose()
        '
        PictureBoxMM.BackgroundImage = targetimage
    End Sub
    ''' <summary>
    ''' Grid colour changes re-render only after tab 5 is open (TabDispTill &gt; 4). rotatefine
    ''' already ends with disprectfine, so the rectangle is drawn twice.
    ''' </summary>
    Private Sub RadioButtonGridVioletfine_CheckedChanged(sender As Object, e As EventArgs) _
        Handles RadioButtonGridVioletFine.CheckedChanged
        If RadioButtonGridVioletFine.Checked = True Then gridcolorfine = Color.FromArgb(128, Color.Violet)
        If TabDispTill > 4 Then
            rotatefine()
            disprectfine()
        End If
    End Sub

    Private Sub RadioButtonGridLavenderFine_CheckedChanged(sender As Object, e As EventArgs) _
        Handles RadioButtonGridLavenderFine.CheckedChanged
        If RadioButtonGridLavenderFine.Checked = True Then gridcolorfine = Color.FromArgb(128, Color.Lavender)
        If TabDispTill > 4 Then
            rotatefine()
            disprectfine()
        End If
    End Sub


    Private Sub RadioButtonGridColorfine_CheckedChanged(sender As Object, e As EventArgs) _
        Handles RadioButtonGridColorFine.CheckedChanged
        If RadioButtonGridColorFine.Checked = True Then gridcolorfine = Color.FromArgb(128, TextBoxGridColorFine.BackColor)
        If TabDispTill > 4 Then
            rotatefine()
            disprectfine()
        End If
    End Sub

    ''' <summary>
    ''' As with the rectangle colour, the dialog colour stays opaque unless checking
    ''' RadioButtonGridColorFine raises its handler.
    ''' </summary>
    Private Sub ButtonGridColorSelectFine_Click(sender As Object, e As EventArgs) Handles ButtonGridColorSelectFine.Click
        Dim cd As New ColorDialog
        cd.Color = TextBoxGridColorFine.BackColor
        If cd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            gridcolorfine = cd.Color
            TextBoxGridColorFine.BackColor = gridcolorfine
            RadioButtonGridColorFine.Checked = True
        End If
        rotatefine()
        disprectfine()
    End Sub

    ''' <summary>
    ''' Draws the same grid on each of the nine boxes, with lines every 20 pixels starting at 20 and
    ''' sized by PictureBoxUL. A 150-pixel-wide box gets vertical lines at 20 through 140.
    ''' </summary>
    Private Sub nine_Paint(sender As Object, e As PaintEventArgs) Handles _
            PictureBoxUL.Paint, PictureBoxUM.Paint, PictureBoxUR.Paint,
            PictureBoxML.Paint, PictureBoxMM.Paint, PictureBoxMR.Paint,
            PictureBoxBL.Paint, PictureBoxBM.Paint, PictureBoxBR.Paint
        If CheckBoxGridFine.Checked = True Then
            Dim p As New Pen(gridcolorfine)
            For i = 20 To PictureBoxUL.Width Step 20
                '直線をひく
                e.Graphics.DrawLine(p, i, 0, i, PictureBoxUL.Height)
            Next i
            For ii = 20 To PictureBoxUL.Height Step 20
                '直線をひく
                e.Graphics.DrawLine(p, 0, ii, PictureBoxUL.Width, ii)
            Next ii
            p.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The grid is drawn in Paint, so the full re-render is what makes the boxes repaint with or
    ''' without it.
    ''' </summary>
    Private Sub CheckBoxGridFine_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxGridFine.CheckedChanged
        rotatefine()
        disprectfine()
    End Sub

    ''' <summary>
    ''' Only the first failing rule applies: the end must stay in the image, the start must lie
    ''' within the left corner box, and the end must reach the right corner box. For example, with a
    ''' width of 1000, box 150, offset3Dborder 3 and Width 800, the start is held between 1000 - 150
    ''' - 800 + 3 + 1 = 54 and 150 - 3 + 1 = 148. Setting Value here raises the handler again, and
    ''' the second pass finds the value in range.
    ''' </summary>
    Private Sub NUDStartXFine_ValueChanged(sender As Object, e As EventArgs) Handles NUDStartXFine.ValueChanged
        If NUDStartXFine.Value + NUDWidthFine.Value > workimg3.Width + 1 Then
            NUDStartXFine.Value = workimg3.Width - NUDWidthFine.Value + 1
        ElseIf NUDStartXFine.Value > PictureBoxUL.Width - offset3Dborder + 1 Then
            NUDStartXFine.Value = PictureBoxUL.Width - offset3Dborder + 1
        ElseIf NUDStartXFine.Value < workimg3.Width - PictureBoxUR.Width - NUDWidthFine.Value + offset3Dborder + 1 Then
            NUDStartXFine.Value = workimg3.Width - PictureBoxUR.Width - NUDWidthFine.Value + offset3Dborder + 1
        ElseIf NUDStartXFine.Value <= 1 Then
            NUDStartXFine.Value = 1
        End If
        disprectfine()
    End Sub

    ''' <summary>
    ''' Vertical counterpart of the start X clamp, using image height, PictureBoxUL height for the
    ''' upper limit and PictureBoxBL height for the lower one.
    ''' </summary>
    Private Sub NUDStartYFine_ValueChanged(sender As Object, e As EventArgs) Handles NUDStartYFine.ValueChanged
        If NUDStartYFine.Value + NUDHeightFine.Value > workimg3.Height + 1 Then
            NUDStartYFine.Value = workimg3.Height - NUDHeightFine.Value + 1
        ElseIf NUDStartYFine.Value > PictureBoxUL.Height - offset3Dborder + 1 Then
            NUDStartYFine.Value = PictureBoxUL.Height - offset3Dborder + 1
        ElseIf NUDStartYFine.Value < workimg3.Height - PictureBoxBL.Height - NUDHeightFine.Value + offset3Dborder + 1 Then
            NUDStartYFine.Value = workimg3.Height - PictureBoxBL.Height - NUDHeightFine.Value + offset3Dborder + 1
        ElseIf NUDStartYFine.Value <= 1 Then
            NUDStartYFine.Value = 1
        End If
        disprectfine()
    End Sub

    ''' <summary>
    ''' The width is raised when the right edge would stop short of the right corner box. With a
    ''' width of 1000, StartX 50, box 150 and offset3Dborder 3, the minimum width is 1000 - 50 - 150
    ''' + 3 + 1 = 804, which puts the edge at column 853.
    ''' </summary>
    Private Sub NUDWidthFine_ValueChanged(sender As Object, e As EventArgs) Handles NUDWidthFine.ValueChanged
        If NUDWidthFine.Value + NUDStartXFine.Value > workimg3.Width + 1 Then
            NUDWidthFine.Value = workimg3.Width - NUDStartXFine.Value + 1
        ElseIf NUDWidthFine.Value <= workimg3.Width - NUDStartXFine.Value - PictureBoxUR.Width + offset3Dborder + 1 Then
            NUDWidthFine.Value = workimg3.Width - NUDStartXFine.Value - PictureBoxUR.Width + offset3Dborder + 1
        End If
        disprectfine()
    End Sub

    ''' <summary>
    ''' Vertical counterpart of the width rule, using image height, StartY and PictureBoxBL height.
    ''' </summary>
    Private Sub NUDHeightFine_ValueChanged(sender As Object, e As EventArgs) Handles NUDHeightFine.ValueChanged
        If NUDHeightFine.Value + NUDStartYFine.Value > workimg3.Height + 1 Then
            NUDHeightFine.Value = workimg3.Height - NUDStartYFine.Value + 1
        ElseIf NUDHeightFine.Value <= workimg3.Height - NUDStartYFine.Value - PictureBoxBL.Height + offset3Dborder + 1 Then
            NUDHeightFine.Value = workimg3.Height - NUDStartYFine.Value - PictureBoxBL.Height + offset3Dborder + 1
        End If
        disprectfine()
    End Sub

    Private Sub ButtonSelectAllFine_Click(sender As Object, e As EventArgs) Handles ButtonSelectAllFine.Click
        selectall5()
    End Sub

    ''' <summary>
    ''' The four handlers are detached so that half-set values, such as start 1 with the old width,
    ''' are not clamped against each other. disprectfine is called directly because the handlers
    ''' will not call it.
    ''' </summary>
    Private Sub selectall5()
        RemoveHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
        RemoveHandler NUDWidthFine.ValueChanged, AddressOf NUDWidthFine_ValueChanged
        RemoveHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
        RemoveHandler NUDHeightFine.ValueChanged, AddressOf NUDHeightFine_ValueChanged
        NUDStartXFine.Value = 1
        NUDStartYFine.Value = 1
        NUDHeightFine.Value = workimg3.Height
        NUDWidthFine.Value = workimg3.Width
        disprectfine()
        AddHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
        AddHandler NUDWidthFine.ValueChanged, AddressOf NUDWidthFine_ValueChanged
        AddHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
        AddHandler NUDHeightFine.ValueChanged, AddressOf NUDHeightFine_ValueChanged
    End Sub

    ''' <summary>
    ''' The fine-step rectangle colours follow the same alpha 128 rule as the rough step, and redraw
    ''' only after tab 5 has been reached.
    ''' </summary>
    Private Sub RBrectcolor4cyan_CheckedChanged(sender As Object, e As EventArgs) Handles RBrectcolor4cyan.CheckedChanged
        If RBrectcolor4cyan.Checked = True Then rectcolor4 = Color.FromArgb(128, Color.Cyan)
        If TabDispTill > 4 Then
            disprectfine()
        End If
    End Sub

    Private Sub RBrectcolor4orange_CheckedChanged(sender As Object, e As EventArgs) Handles RBrectcolor4orange.CheckedChanged
        If RBrectcolor4orange.Checked = True Then rectcolor4 = Color.FromArgb(128, Color.Orange)
        If TabDispTill > 4 Then
            disprectfine()
        End If
    End Sub


    Private Sub RBrectcolor4_CheckedChanged(sender As Object, e As EventArgs) Handles RBrectcolor4.CheckedChanged
        If RBrectcolor4.Checked = True Then rectcolor4 = Color.FromArgb(128, TextBoxrectcolor4.BackColor)
        If TabDispTill > 4 Then
            disprectfine()
        End If
    End Sub

    ''' <summary>
    ''' The dialog colour is stored opaque, and checking RBrectcolor4 replaces it with the alpha 128
    ''' version only if that button was not already checked.
    ''' </summary>
    Private Sub Buttonrectcolor4Select_Click(sender As Object, e As EventArgs) Handles ButtonRectcolor4select.Click
        Dim cd As New ColorDialog
        cd.Color = TextBoxrectcolor4.BackColor
        If cd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            rectcolor4 = cd.Color
            TextBoxrectcolor4.BackColor = rectcolor4
            RBrectcolor4.Checked = True
        End If
        disprectfine()
    End Sub

#End Region

End Class
