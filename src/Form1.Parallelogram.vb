' Moves the user from the rough-angle tab to the parallelogram (shear) tab and then to the trim
' tab, and runs both of those tabs. ParalleloAdjust shears imageraw sideways by NUDPara percent of
' its height into imagefix. It shows the result whole in PBParaWhole and, stretched to the panel
' height, in PBParaZoom inside the scrollable PanelDummyForScroll. The dashed box painted on
' PBParaWhole and drags on it stay in step with that panel's horizontal scroll. next3 then clamps
' the crop boxes to imagefix with their ValueChanged handlers detached, and ShowImageTab4 sets the
' zoom and offset fields that the trim-preview mouse handlers use to map screen points back to
' image pixels.
Option Explicit On

Imports System.Drawing.Imaging
Imports System.Math
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.CompilerServices
Imports System.ComponentModel.Design
Imports System.Resources
Imports System.Drawing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub next2()
        ' workimg2 becomes the source for every shear that follows, so later NUDPara changes
        ' always start from this image, not from an earlier shear.
        imageraw = workimg2
        ' TabDispTill counts the tabs already shown, so the shear tab is added only on the first
        ' pass; later passes just switch to it.
        If TabDispTill = 2 Then
            TabControl1.TabPages.Add(TabPage3)
            TabDispTill = 3
        End If
        ' TabDispTillFirst moves separately, so stored settings for tab 3 are loaded once, and
        ' only when the user has not asked to clear settings.
        If TabDispTillFirst = 2 Then
            If CheckBoxClearSetting.Checked = False Then
                SetIniTab3()
            End If
            TabDispTillFirst = 3
        End If
        TabControl1.SelectedIndex = 2
        workflow(3)
        ' Must run before the scroll and focus steps, because it builds imagefix and the zoom
        ' image whose size sets the scroll range.
        ParalleloAdjust()
        PBParaZoom.Focus()
        Dim p As Point
        ' Centres the horizontal scroll on the image; for example an image 1200 pixels wide in an
        ' 800-pixel panel gives X = 200.
        p.X = CInt(Int((imageraw.Width - PanelDummyForScroll.Width) / 2))
        p.Y = 0
        PanelDummyForScroll.AutoScrollPosition = p
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Returns to the first tab (index 0) without undoing any work from this step.
    ''' </summary>
    Private Sub back2()
        TabControl1.SelectedIndex = 0
        PictureBoxPreview.Focus()
    End Sub


    Private Sub ButtonNext2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext2.Click
        next2()
    End Sub

    Private Sub ButtonBack2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBack2.Click
        back2()
    End Sub

    Private Sub ButtonSave2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave2.Click
        filesave2345(workimg2)
    End Sub


    ''' <summary>
    ''' Enter, numpad plus and Space go forward; Backspace, numpad minus and Delete go back. Ctrl+S
    ''' is tested on KeyData, so it fires only with Ctrl alone and no Shift or Alt.
    ''' </summary>
    Private Sub PBAngleRough_Keyup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PBAngleRough.KeyUp

        If e.KeyCode = Keys.Enter Then
            next2()

        ElseIf e.KeyCode = Keys.Add Then
            next2()

        ElseIf e.KeyCode = Keys.Space Then
            next2()

        ElseIf e.KeyCode = Keys.Back Then
            back2()

        ElseIf e.KeyCode = Keys.Subtract Then
            back2()
        ElseIf e.KeyCode = Keys.Delete Then
            back2()
        ElseIf e.KeyData = (Keys.S Or Keys.Control) Then
            filesave2345(workimg2)
        End If
    End Sub

    Private Sub PBAngleRough_PreviewKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles PBAngleRough.PreviewKeyDown
        ' IsInputKey = True makes the arrow keys reach this control instead of moving focus. Each
        ' press shifts X or Y by NumericUpDownStep, stopping at the box's Minimum and Maximum.
        Select Case e.KeyCode
            Case Keys.Up
                NumericUpDownY.Value = Math.Min(NumericUpDownY.Value + NumericUpDownStep.Value, NumericUpDownY.Maximum)
                e.IsInputKey = True
            Case Keys.Down
                NumericUpDownY.Value = Math.Max(NumericUpDownY.Value - NumericUpDownStep.Value, NumericUpDownY.Minimum)
                e.IsInputKey = True
            Case Keys.Right
                NumericUpDownX.Value = Math.Min(NumericUpDownX.Value + NumericUpDownStep.Value, NumericUpDownX.Maximum)
                e.IsInputKey = True
            Case Keys.Left
                NumericUpDownX.Value = Math.Max(NumericUpDownX.Value - NumericUpDownStep.Value, NumericUpDownX.Minimum)
                e.IsInputKey = True
        End Select

    End Sub

    Private Sub PBAngleRough_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBAngleRough.MouseUp
        ' The mouse side buttons (back/forward) act as the same next and back shortcuts.
        If e.Button = Windows.Forms.MouseButtons.XButton1 Then
            next2()
        ElseIf e.Button = Windows.Forms.MouseButtons.XButton2 Then
            back2()
        End If
    End Sub

    ''' <summary>
    ''' The shear widens the bitmap by M4 = height × |NUDPara| / 100, rounded by Convert.ToInt32
    ''' (ties go to the even number). For example 800×1000 at 5 gives M4 = 50 and imagefix 850×1000.
    ''' </summary>
    Private Sub ParalleloAdjust()
        GC.Collect()
        Dim M4 As Integer = Convert.ToInt32((imageraw.Height * Math.Abs(NUDPara.Value)) / 100)
        Dim L4 As Integer = imageraw.Width + M4
        Dim H4 As Integer = imageraw.Height
        imagefix = New Bitmap(L4, H4)
        Dim G1 As Graphics = Graphics.FromImage(imagefix)

        ' Fills the margin the shear leaves bare. If none of the three options is checked, the
        ' margin keeps the new bitmap's initial transparent pixels.
        If RadioButtonMarginWhite.Checked = True Then
            G1.Clear(Color.White)
        ElseIf RadioButtonMarginBlack.Checked = True Then
            G1.Clear(Color.Black)
        ElseIf RadioButtonMarginColor.Checked = True Then
            G1.Clear(margincolor)
        End If
        ' DrawImage with three points maps the source's top-left, top-right and bottom-left
        ' corners. With 50 and a positive value the top edge runs from (50,0) to (850,0) and the
        ' bottom-left corner sits at (0,1000), so the image leans left going down.
        If NUDPara.Value >= 0 Then

            Dim ptsF() As Point = {New Point(M4, 0),
                New Point(L4, 0), New Point(0, H4)}
            G1.DrawImage(imageraw, ptsF)
            G1.Dispose()
        ElseIf NUDPara.Value < 0 Then

            ' For a negative value the top edge stays at the left, from (0,0) to (800,0), and the
            ' bottom-left corner moves to (M4, H4), so the image leans right going down.
            Dim ptsF() As Point = {New Point(0, 0),
                New Point(L4 - M4, 0), New Point(M4, H4)}
            G1.DrawImage(imageraw, ptsF)
            G1.Dispose()
        End If


        PBParaWhole.Image = imagefix

        ' Until this flag is set, splitter moves do not rebuild the shear, because imagefix does
        ' not exist yet.
        startprocess = True

        showzoompara()

    End Sub

    ''' <summary>
    ''' Keeps the full width of imagefix and squeezes only its height to fit the panel, so sideways
    ''' lean stays at full resolution while the image scrolls horizontally.
    ''' </summary>
    Private Sub showzoompara()
        If imagefix.Width < PanelDummyForScroll.Width Then
            imagezoom = New Bitmap(imagefix.Width, PanelDummyForScroll.Height, PixelFormat.Format32bppRgb)
        Else
            ' When the image is wider than the panel, 17 pixels of height are left free at the
            ' bottom, where the horizontal scroll bar appears.
            imagezoom = New Bitmap(imagefix.Width, PanelDummyForScroll.Height - 17, PixelFormat.Format32bppRgb)
        End If
        Dim G3a As Graphics = Graphics.FromImage(imagezoom)
        G3a.Clear(Color.White)
        G3a.DrawImage(imagefix, 0, 0, imagezoom.Width, imagezoom.Height)
        G3a.Dispose()
        PBParaZoom.Size = New Size(imagezoom.Width, imagezoom.Height)
        PBParaZoom.Image = imagezoom

    End Sub
    ''' <summary>
    ''' Draws a dashed box on the overview marking the part of imagefix that PanelDummyForScroll
    ''' currently shows.
    ''' </summary>
    Private Sub PBParaWhole_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PBParaWhole.Paint

        Dim p As New Pen(Color.FromArgb(128, Color.Blue), 2)
        p.DashStyle = DashStyle.Dash
        p.DashPattern = New Single() {2, 1, 2, 1}


        ' Tall images are fitted to the overview's height and centred horizontally by Resid4. d4
        ' is imagefix pixels per overview pixel, so with d4 = 2 a scroll of 200 places the box 100
        ' pixels plus Resid4 from the left.
        If imagefix.Height / imagefix.Width > PBParaWhole.Height / PBParaWhole.Width Then
            Dim d4 As Single = imagefix.Height / (SplitContainer2.Panel1.Height - offset3Dborder)
            Dim dispW4 As Integer = CInt(Int(PanelDummyForScroll.Width / d4))
            Dim HScroll4 As Integer = CInt(Int(PanelDummyForScroll.HorizontalScroll.Value / d4))
            Dim Resid4 As Integer = CInt(Int((SplitContainer2.Panel1.Width - offset3Dborder - imagefix.Width / d4) / 2))

            ' If the whole image fits in the panel, the box spans the full fitted image width
            ' rather than the panel width.
            If PanelDummyForScroll.Width >= imagefix.Width Then
                e.Graphics.DrawRectangle(p, HScroll4 + Resid4 + 1, 1, Int(imagefix.Width / d4), SplitContainer2.Panel1.Height - 1)
            Else
                e.Graphics.DrawRectangle(p, HScroll4 + Resid4 + 1, 1, dispW4, SplitContainer2.Panel1.Height - 1)
            End If

        Else

            ' Wide images are fitted to the overview's width, and Resid4 then centres them
            ' vertically instead.
            Dim d4 As Single = imagefix.Width / (SplitContainer2.Panel1.Width - offset3Dborder)
            Dim dispW4 As Integer = CInt(Int(PanelDummyForScroll.Width / d4))
            Dim HScroll4 As Integer = CInt(Int(PanelDummyForScroll.HorizontalScroll.Value / d4))
            Dim Resid4 As Integer = CInt(Int((SplitContainer2.Panel1.Height - offset3Dborder - imagefix.Height / d4) / 2))

            If PanelDummyForScroll.Width >= imagefix.Width Then
                e.Graphics.DrawRectangle(p, 1, Resid4 + 1, SplitContainer2.Panel1.Width - offset3Dborder - 1, (imagefix.Height / d4) - 1)
            Else
                e.Graphics.DrawRectangle(p, HScroll4 + 1 - 1, Resid4 + 1, dispW4, imagefix.Height / d4 - 1)
            End If

        End If
        p.Dispose()
    End Sub
    ''' <summary>
    ''' Pressing or dragging with the left button centres the scroll panel on the clicked point.
    ''' Nothing happens when the panel is already as wide as imageraw.
    ''' </summary>
    Private Sub PBParaWhole_Mouse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBParaWhole.MouseDown, PBParaWhole.MouseMove
        If PanelDummyForScroll.Width < imageraw.Width Then
            Dim currentX As Integer = -1

            If e.Button = Windows.Forms.MouseButtons.Left Then

                With e

                    ' Keeps the pointer inside the overview's drawable width, so dragging past
                    ' either edge pins the view to that end.
                    If .X <= 1 Then
                        currentX = 1
                    ElseIf .X > SplitContainer2.Panel1.Width - offset3Dborder Then
                        currentX = SplitContainer2.Panel1.Width - offset3Dborder
                    Else
                        currentX = .X
                    End If

                End With

                If imagefix.Height / imagefix.Width > PBParaWhole.Height / PBParaWhole.Width Then
                    Dim d4 As Single = imagefix.Height / (SplitContainer2.Panel1.Height - offset3Dborder)
                    Dim Resid4 As Integer = CInt(Int((SplitContainer2.Panel1.Width - offset3Dborder - imagefix.Width / d4) / 2))
                    ' Maps the overview X back to imagefix pixels and subtracts half the panel
                    ' width to centre on it. For example d4 = 2, Resid4 = 10, X = 210 and a panel
                    ' 400 wide give (200 × 2) − 200 = 200.
                    Dim PosScroll2 As Integer = CInt((CInt(Int((currentX - Resid4) * d4))) - Int(PanelDummyForScroll.Width / 2))

                    If PosScroll2 <= 1 Then
                        PosScroll2 = 1
                    End If

                    ' Clamps the scroll near its right end so the view does not run past the
                    ' image.
                    If PosScroll2 >= imagefix.Width - PanelDummyForScroll.Width Then
                        PosScroll2 = imagefix.Width - PanelDummyForScroll.Width + 2
                    End If

                    PanelDummyForScroll.HorizontalScroll.Value = PosScroll2
                Else
                    Dim d4 As Single = imagefix.Width / (SplitContainer2.Panel1.Width - offset3Dborder)

                    Dim PosScroll2 As Integer = CInt((CInt(Int(currentX * d4))) - Int(PanelDummyForScroll.Width / 2))

                    If PosScroll2 <= 1 Then
                        PosScroll2 = 1
                    End If

                    If PosScroll2 >= imagefix.Width - PanelDummyForScroll.Width Then
                        PosScroll2 = imagefix.Width - PanelDummyForScroll.Width + 2
                    End If

                    PanelDummyForScroll.HorizontalScroll.Value = PosScroll2

                End If

                ' The box on the overview has to be repainted to follow the new scroll position.
                PBParaWhole.Refresh()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Resizing the split changes the panel size that showzoompara and the paint code fit to, so
    ''' the images are rebuilt.
    ''' </summary>
    Private Sub SplitContainer2_splittermoved(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitContainer2.SplitterMoved
        If startprocess = True Then
            ParalleloAdjust()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the dashed box in step when the user scrolls the panel directly.
    ''' </summary>
    Private Sub PanelDummyForScroll_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles PanelDummyForScroll.Scroll
        PBParaWhole.Refresh()
    End Sub

    ''' <summary>
    ''' Draws vertical guide lines every 20 pixels in half-transparent parallelocolor across the
    ''' zoom image. Edges that should be vertical can be checked against them while adjusting the
    ''' shear.
    ''' </summary>
    Private Sub PBParaZoom_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PBParaZoom.Paint
        If CBShowLines.Checked = True Then
            Dim p As New Pen(Color.FromArgb(128, parallelocolor))

            For i2 As Integer = 20 To PBParaZoom.Width Step 20
                e.Graphics.DrawLine(p, i2, 0, i2, PBParaZoom.Height)
            Next
            p.Dispose()
        End If
    End Sub

    Private Sub CBShowLines_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBShowLines.CheckedChanged
        PBParaZoom.Refresh()
    End Sub

    Private Sub RBparallelocolorViolet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBparallelocolorViolet.CheckedChanged
        If RBparallelocolorViolet.Checked Then parallelocolor = Color.Violet
        ' Only rebuilds once the shear tab exists (TabDispTill above 2). Assigning a new zoom
        ' image repaints the guides in the new colour.
        If TabDispTill > 2 Then ParalleloAdjust()
    End Sub

    Private Sub RBparallelocolorLavender_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBparallelocolorLavender.CheckedChanged
        If RBparallelocolorLavender.Checked Then parallelocolor = Color.Lavender
        If TabDispTill > 2 Then ParalleloAdjust()
    End Sub

    Private Sub RBparallelocolor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBparallelocolor.CheckedChanged
        If RBparallelocolor.Checked Then parallelocolor = TBparallelocolor.BackColor
        If TabDispTill > 2 Then ParalleloAdjust()
    End Sub


    ''' <summary>
    ''' Opens with the current custom colour. On OK it stores the choice, and checking
    ''' RBparallelocolor also runs that button's handler. The rebuild at the end runs whether or not
    ''' the dialog was cancelled.
    ''' </summary>
    Private Sub ButtonParalleloColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonparallelocolor.Click
        Dim cd1 As New ColorDialog
        cd1.Color = TBparallelocolor.BackColor
        If cd1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            parallelocolor = cd1.Color
            TBparallelocolor.BackColor = parallelocolor
            RBparallelocolor.Checked = True
        End If
        ParalleloAdjust()
    End Sub

    ''' <summary>
    ''' Every change to the shear value, from typing, the wheel or reset, rebuilds imagefix and both
    ''' views.
    ''' </summary>
    Private Sub NUDPara_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDPara.ValueChanged
        ParalleloAdjust()
    End Sub


    Private Sub ButtonParaReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonParaReset.Click
        ' Clearing to 0 reaches the rebuild through NUDPara_ValueChanged, but only if the value
        ' actually changes.
        NUDPara.Value = 0
    End Sub

    Private Sub ButtonNext3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext3.Click
        next3()
    End Sub

    Private Sub next3()

        ' Same once-only pattern as next2: the trim tab is added on the first pass, and tab 4
        ' settings load only on the first visit unless clearing is checked.
        If TabDispTill = 3 Then
            TabControl1.TabPages.Add(TabPage4)
            TabDispTill = 4
        End If
        If TabDispTillFirst = 3 Then

            If CheckBoxClearSetting.Checked = False Then
                SetIniTab4()
            End If
            TabDispTillFirst = 4
        End If
        TabControl1.SelectedIndex = 3
        Me.labelworkimg2height.Text = CStr(imagefix.Height) & " pixels"
        Me.Labelworkimg2width.Text = CStr(imagefix.Width) & " pixels"

        PBTrimRough.Focus()

        ' Start and size boxes are kept at 1 or more; the trim coordinates are 1-based throughout
        ' this tab.
        Me.NumericUpDownStartX.Minimum = 1
        Me.NumericUpDownStartY.Minimum = 1
        Me.NumericUpDownWidth.Minimum = 1
        Me.NumericUpDownHeight.Minimum = 1



        workflow(4)

        ' Detached so the clamping below does not trigger each box's own clamp and redraw midway.
        ' They must be reattached in the same number, since each Handles clause already holds one
        ' subscription.
        RemoveHandler NumericUpDownStartX.ValueChanged, AddressOf NumericUpDownStartX_ValueChanged
        RemoveHandler NumericUpDownStartY.ValueChanged, AddressOf NumericUpDownStartY_ValueChanged
        RemoveHandler NumericUpDownHeight.ValueChanged, AddressOf NumericUpDownHeight_ValueChanged
        RemoveHandler NumericUpDownWidth.ValueChanged, AddressOf NumericUpDownWidth_ValueChanged


        ' A width or height of 1 or less is treated as no selection yet, and the whole image is
        ' selected.
        If NumericUpDownHeight.Value <= 1 Or NumericUpDownWidth.Value <= 1 Then
            selectall4()
        End If


        ' A size larger than the newly sheared image is cut to the image and its start reset to 1.
        If NumericUpDownHeight.Value >= imagefix.Height Then
            NumericUpDownHeight.Value = imagefix.Height
            NumericUpDownStartY.Value = 1
        End If
        If NumericUpDownWidth.Value >= imagefix.Width Then
            NumericUpDownWidth.Value = imagefix.Width
            NumericUpDownStartX.Value = 1
        End If

        ' Shifts the start back so the box ends on the last pixel. For example a height of 400
        ' starting at 700 on a 1000-pixel image ends at 1099, so StartY becomes 601.
        If NumericUpDownHeight.Value + NumericUpDownStartY.Value - 1 > imagefix.Height Then _
                NumericUpDownStartY.Value = imagefix.Height - NumericUpDownHeight.Value + 1

        If NumericUpDownWidth.Value + NumericUpDownStartX.Value - 1 > imagefix.Width Then _
            NumericUpDownStartX.Value = imagefix.Width - NumericUpDownWidth.Value + 1

        AddHandler NumericUpDownStartX.ValueChanged, AddressOf NumericUpDownStartX_ValueChanged
        AddHandler NumericUpDownStartY.ValueChanged, AddressOf NumericUpDownStartY_ValueChanged
        AddHandler NumericUpDownHeight.ValueChanged, AddressOf NumericUpDownHeight_ValueChanged
        AddHandler NumericUpDownWidth.ValueChanged, AddressOf NumericUpDownWidth_ValueChanged

        ' ShowImageTab4 sets zoomratioTab4 and the offset fields before the rectangle is drawn and
        ' before any drag reads them.
        ShowImageTab4()
        disprect()

        GC.Collect()
    End Sub

    Private Sub ButtonBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBack3.Click
        back3()
    End Sub

    ''' <summary>
    ''' Returns to the angle tab (index 1) and gives its picture focus so its key and arrow handlers
    ''' work.
    ''' </summary>
    Private Sub back3()
        TabControl1.SelectedIndex = 1
        PBAngleRough.Focus()
    End Sub

    Private Sub ButtonSave3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave3.Click
        filesave2345(imagefix)
    End Sub

    ''' <summary>
    ''' Takes focus on hover so keyboard shortcuts and the mouse wheel reach this picture without a
    ''' click.
    ''' </summary>
    Private Sub PBParaWhole_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBParaWhole.MouseEnter
        PBParaWhole.Focus()
    End Sub

    ''' <summary>
    ''' Hovering the zoom view also gives focus to the overview, so the overview's keyboard
    ''' shortcuts apply there too.
    ''' </summary>
    Private Sub PBParaZoom_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBParaZoom.MouseEnter
        PBParaWhole.Focus()
    End Sub

    ''' <summary>
    ''' Wheel down (negative Delta) adds 0.05 and wheel up subtracts it. The ±99.95 guards keep the
    ''' result inside ±100.
    ''' </summary>
    Private Sub PBParaWhole_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBParaWhole.MouseWheel
        If e.Delta < 0 Then
            If NUDPara.Value < 99.95 Then
                NUDPara.Value += 0.05
            End If
        ElseIf e.Delta > 0 Then
            If NUDPara.Value > -99.95 Then
                NUDPara.Value += -0.05
            End If
        End If
    End Sub

    Private Sub PBParazoom_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBParaZoom.MouseWheel
        ' Marking the wheel event handled keeps it from also scrolling the containing panel, so
        ' the wheel only changes the shear here.
        DirectCast(e, HandledMouseEventArgs).Handled = True
        If e.Delta < 0 Then
            If NUDPara.Value < 99.95 Then
                NUDPara.Value += 0.05
            End If
        ElseIf e.Delta > 0 Then
            If NUDPara.Value > -99.95 Then
                NUDPara.Value += -0.05
            End If
        End If
    End Sub

    Private Sub PBParaWhole_Keyup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PBParaWhole.KeyUp

        If e.KeyCode = Keys.Enter Then
            next3()

        ElseIf e.KeyCode = Keys.Add Then
            next3()

        ElseIf e.KeyCode = Keys.Space Then
            next3()

        ElseIf e.KeyCode = Keys.Back Then
            back3()

        ElseIf e.KeyCode = Keys.Subtract Then
            back3()
        ElseIf e.KeyCode = Keys.Delete Then
            back3()
        ElseIf e.KeyData = (Keys.S Or Keys.Control) Then
            filesave2345(imagefix)
        End If
    End Sub


    Private Sub PBParaWhole_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBParaWhole.MouseUp
        If e.Button = Windows.Forms.MouseButtons.XButton1 Then
            next3()
        ElseIf e.Button = Windows.Forms.MouseButtons.XButton2 Then
            back3()
        End If
    End Sub

    Private Sub PBParaZoom_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBParaZoom.MouseUp
        If e.Button = Windows.Forms.MouseButtons.XButton1 Then
            next3()
        ElseIf e.Button = Windows.Forms.MouseButtons.XButton2 Then
            back3()
        End If
    End Sub

    ''' <summary>
    ''' NUDoffTab4 and NUDonTab4 must be called in pairs. An extra add makes each handler run twice;
    ''' a missing add leaves the boxes without clamping.
    ''' </summary>
    Private Sub NUDoffTab4()
        RemoveHandler NumericUpDownStartX.ValueChanged, AddressOf NumericUpDownStartX_ValueChanged
        RemoveHandler NumericUpDownStartY.ValueChanged, AddressOf NumericUpDownStartY_ValueChanged
        RemoveHandler NumericUpDownHeight.ValueChanged, AddressOf NumericUpDownHeight_ValueChanged
        RemoveHandler NumericUpDownWidth.ValueChanged, AddressOf NumericUpDownWidth_ValueChanged
    End Sub

    Private Sub NUDonTab4()
        AddHandler NumericUpDownStartX.ValueChanged, AddressOf NumericUpDownStartX_ValueChanged
        AddHandler NumericUpDownStartY.ValueChanged, AddressOf NumericUpDownStartY_ValueChanged
        AddHandler NumericUpDownHeight.ValueChanged, AddressOf NumericUpDownHeight_ValueChanged
        AddHandler NumericUpDownWidth.ValueChanged, AddressOf NumericUpDownWidth_ValueChanged
    End Sub

    ''' <summary>
    ''' Fits imagefix inside PBTrimRough with 45 pixels spare along the fitted axis, drawn 20 pixels
    ''' in from that edge and centred on the other axis. For example 850×1000 in a 600×545 box gives
    ''' zoomratio 1000/500 = 2, a 425×500 preview and residWTab4 = 87.
    ''' </summary>
    Private Sub ShowImageTab4()


        If imagefix.Height / imagefix.Width > PBTrimRough.Height / PBTrimRough.Width Then


            zoomratioTab4 = imagefix.Height / (PBTrimRough.Height - 45)
            dispsizeHTab4 = CInt(Int(imagefix.Height / zoomratioTab4))
            dispsizeWTab4 = CInt(Int(imagefix.Width / zoomratioTab4))
            workimg2dash = New Bitmap(PBTrimRough.Width, PBTrimRough.Height)
            ' Only the offset for the centred axis is updated; the mouse handlers test the same
            ' aspect ratio, so they read the matching one.
            residWTab4 = CInt(Int((PBTrimRough.Width - dispsizeWTab4) / 2))

            Dim G1 As Graphics = Graphics.FromImage(workimg2dash)

            G1.DrawImage(imagefix, residWTab4, 20, dispsizeWTab4 + offset3Dborder, dispsizeHTab4 + offset3Dborder)
            G1.Dispose()

        Else

            zoomratioTab4 = imagefix.Width / (PBTrimRough.Width - 45)
            dispsizeHTab4 = CInt(Int(imagefix.Height / zoomratioTab4))
            dispsizeWTab4 = CInt(Int(imagefix.Width / zoomratioTab4))
            workimg2dash = New Bitmap(PBTrimRough.Width, PBTrimRough.Height)
            residHTab4 = CInt(Int((PBTrimRough.Height - dispsizeHTab4) / 2))

            Dim G1 As Graphics = Graphics.FromImage(workimg2dash)
            G1.DrawImage(imagefix, 20, residHTab4, dispsizeWTab4 + offset3Dborder, dispsizeHTab4 + offset3Dborder)

            G1.Dispose()

        End If

        PBTrimRough.Image = workimg2dash


    End Sub


    ''' <summary>
    ''' Records where a left-button drag starts and snapshots the current crop values before the
    ''' drag changes them.
    ''' </summary>
    Private Sub PBTrimRough_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBTrimRough.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then

            sPos = e
            sPosX = sPos.X
            sPosY = sPos.Y
            NUDtrimXprev = CInt(Me.NumericUpDownStartX.Value)
            NUDtrimYprev = CInt(Me.NumericUpDownStartY.Value)
            NUDtrimWprev = CInt(Me.NumericUpDownWidth.Value)
            NUDtrimHprev = CInt(Me.NumericUpDownHeight.Value)
            startcheck = True
            trimmode = trimmodetemp
            ePos = e
        End If

    End Sub

    ''' <summary>
    ''' Both drag ends are mapped back to imagefix pixels as (screen position − offset) × zoomratio.
    ''' With the example from ShowImageTab4, X = 187 maps to (187 − 87) × 2 = 200.
    ''' </summary>
    Private Sub PBtrimRough_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBTrimRough.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ePos = e
            If imagefix.Height / imagefix.Width > PBTrimRough.Height / PBTrimRough.Width Then
                sPosOrgY = CInt(Int((sPos.Y - 20) * zoomratioTab4))
                ePosOrgY = CInt(Int((ePos.Y - 20) * zoomratioTab4))
                sPosOrgX = CInt(Int((sPos.X - residWTab4) * zoomratioTab4))
                ePosOrgX = CInt(Int((ePos.X - residWTab4) * zoomratioTab4))
            Else
                sPosOrgY = CInt(Int((sPos.Y - residHTab4) * zoomratioTab4))
                ePosOrgY = CInt(Int((ePos.Y - residHTab4) * zoomratioTab4))
                sPosOrgX = CInt(Int((sPos.X - 20) * zoomratioTab4))
                ePosOrgX = CInt(Int((ePos.X - 20) * zoomratioTab4))
            End If


            ' Clamps both ends to the 1-based image range, so dragging outside the preview stops
            ' at the image border.
            If sPosOrgX < 1 Then sPosOrgX = 1
            If sPosOrgX > imagefix.Width Then sPosOrgX = imagefix.Width
            If ePosOrgX < 1 Then ePosOrgX = 1
            If ePosOrgX > imagefix.Width Then ePosOrgX = imagefix.Width
            If sPosOrgY < 1 Then sPosOrgY = 1
            If sPosOrgY > imagefix.Height Then sPosOrgY = imagefix.Height
            If ePosOrgY < 1 Then ePosOrgY = 1
            If ePosOrgY > imagefix.Height Then ePosOrgY = imagefix.Height

            ' Orders the ends so dragging up or left works too, and pulls them at least one pixel
            ' apart so the width or height never drops to 0.
            If sPosOrgX > ePosOrgX Then
                Dim tempPosX As Integer = sPosOrgX
                sPosOrgX = ePosOrgX
                ePosOrgX = tempPosX
            ElseIf sPosOrgX = ePosOrgX Then
                If sPosOrgX = 1 Then
                    ePosOrgX = 2
                Else
                    sPosOrgX = ePosOrgX - 1
                End If
            End If
            If sPosOrgY > ePosOrgY Then
                Dim tempPosY As Integer = sPosOrgY
                sPosOrgY = ePosOrgY
                ePosOrgY = tempPosY
            ElseIf sPosOrgY = ePosOrgY Then
                If sPosOrgY = 1 Then
                    ePosOrgY = 2
                Else
                    sPosOrgY = ePosOrgY - 1
                End If
            End If


            ' Handlers are detached so the four assignments do not each run a clamp and redraw; a
            ' single disprect follows instead.
            RemoveHandler NumericUpDownStartX.ValueChanged, AddressOf NumericUpDownStartX_ValueChanged
            RemoveHandler NumericUpDownStartY.ValueChanged, AddressOf NumericUpDownStartY_ValueChanged
            RemoveHandler NumericUpDownHeight.ValueChanged, AddressOf NumericUpDownHeight_ValueChanged
            RemoveHandler NumericUpDownWidth.ValueChanged, AddressOf NumericUpDownWidth_ValueChanged



            ' The size is end minus start, so a drag from 200 to 400 gives a start of 200 and a
            ' width of 200.
            NumericUpDownWidth.Value = ePosOrgX - sPosOrgX
            NumericUpDownHeight.Value = ePosOrgY - sPosOrgY
            NumericUpDownStartX.Value = sPosOrgX
            NumericUpDownStartY.Value = sPosOrgY


            AddHandler NumericUpDownStartX.ValueChanged, AddressOf NumericUpDownStartX_ValueChanged
            AddHandler NumericUpDownStartY.ValueChanged, AddressOf NumericUpDownStartY_ValueChanged
            AddHandler NumericUpDownHeight.ValueChanged, AddressOf NumericUpDownHeight_ValueChanged
            AddHandler NumericUpDownWidth.ValueChanged, AddressOf NumericUpDownWidth_ValueChanged


            disprect()


        End If
    End Sub

    Private Sub PBTrimRough_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBTrimRough.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Left Then
            disprect()
        End If


        ' Restores the default cursor only if a left-button press started a drag, then clears the
        ' flag.
        If startcheck = True Then
            Me.Cursor = Cursors.Default
            startcheck = False
        End If

        If e.Button = Windows.Forms.MouseButtons.XButton1 Then
            next4()

        ElseIf e.Button = Windows.Forms.MouseButtons.XButton2 Then
            back4()
        End If

    End Sub

    ''' <summary>
    ''' Handlers are detached so selectall4's four assignments skip the per-box clamps, which could
    ''' otherwise shift the start before the new size is set.
    ''' </summary>
    Private Sub ButtonSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectAll.Click

        NUDoffTab4()
        selectall4()
        NUDonTab4()
        disprect()
    End Sub

    Private Sub selectall4()
        NumericUpDownStartX.Value = 1
        NumericUpDownStartY.Value = 1
        NumericUpDownHeight.Value = imagefix.Height
        NumericUpDownWidth.Value = imagefix.Width
        disprect()
    End Sub

    ''' <summary>
    ''' Keeps StartX + Width − 1 within the image. Assigning Value here raises this handler once
    ''' more, and the second pass finds the value in range. For example width 400 on an 850-pixel
    ''' image with StartX 500 gives 451.
    ''' </summary>
    Private Sub NumericUpDownStartX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownStartX.ValueChanged

        If NumericUpDownStartX.Value + NumericUpDownWidth.Value > imagefix.Width + 1 Then
            NumericUpDownStartX.Value = imagefix.Width - NumericUpDownWidth.Value + 1
        ElseIf NumericUpDownStartX.Value < 1 Then
            NumericUpDownStartX.Value = 1
        End If
        disprect()
    End Sub

    Private Sub NumericUpDownStartY_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownStartY.ValueChanged
        If NumericUpDownStartY.Value + NumericUpDownHeight.Value > imagefix.Height + 1 Then
            NumericUpDownStartY.Value = imagefix.Height - NumericUpDownHeight.Value + 1
        ElseIf NumericUpDownStartY.Value < 1 Then
            NumericUpDownStartY.Value = 1
        End If
        disprect()
    End Sub

    ''' <summary>
    ''' Width is clamped against the current start instead of moving the start: StartX 400 with
    ''' width 500 on an 850-pixel image cuts the width to 451.
    ''' </summary>
    Private Sub NumericUpDownWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownWidth.ValueChanged

        If NumericUpDownWidth.Value + NumericUpDownStartX.Value > imagefix.Width + 1 Then
            NumericUpDownWidth.Value = imagefix.Width - NumericUpDownStartX.Value + 1
        End If
        disprect()
    End Sub
End Class
