' Draws a scaled preview of workimg5 in PictureBoxDivide. Over it go a dashed frame marking the
' part shown in the scrollable zoom panel and dashed vertical lines for up to four borders, whose
' image-pixel positions come from NUDBorder1 to NUDBorder4. ComboBoxDivNoX's index sets how many
' borders are in use. The RBBorder radio buttons pick the one highlighted in bordercolor and moved
' by the arrow keys. A left-button drag in the preview scrolls PanelDivideZoomMask so the zoom
' centres under the pointer, and scrolls, drags and size changes trigger repaints so frame and
' lines stay in step. Keys on the preview choose the border count, switch or move borders, save,
' or leave through back6.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps image pixels to preview pixels with one ratio, chosen by whichever side limits the fit,
    ''' then draws the zoom frame and the active borders. The drawing area is the panel size less
    ''' offset3Dborder.
    ''' </summary>
    Private Sub PictureBoxDivide_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxDivide.Paint

        ' Pens are created on each paint and disposed at the end; the zoom frame uses a short dash
        ' so it reads apart from the longer-dashed border lines.
        Dim PenZoom As New Pen(zoomcolor, 2)
        PenZoom.DashStyle = Drawing2D.DashStyle.Dash
        PenZoom.DashPattern = New Single() {2, 1, 2, 1}
        Dim PenBorderBlack As New Pen(Brushes.Black, 2)
        PenBorderBlack.DashStyle = Drawing2D.DashStyle.Dash
        PenBorderBlack.DashPattern = New Single() {6, 3, 6, 3}
        Dim PenBordercolor As New Pen(bordercolor, 2)
        PenBordercolor.DashStyle = Drawing2D.DashStyle.Dash
        PenBordercolor.DashPattern = New Single() {6, 3, 6, 3}

        ' Comparing height-to-width ratios picks the fit: when the image is relatively taller than
        ' the box, height limits the scale and the image is centred horizontally; otherwise width
        ' limits it and the image is centred vertically.
        If workimg5.Height / workimg5.Width > PictureBoxDivide.Height / PictureBoxDivide.Width Then
            ' ratio5 is image pixels per preview pixel. A 600x900 image in a 400 by 300 drawing
            ' area, with a box of the same shape, gives 900/300 = 3, a scaled width of 200 and
            ' margin5x = (400 - 200)/2 = 100.
            Dim ratio5 As Single = workimg5.Height / (SplitContainer1.Panel1.Height - offset3Dborder)
            Dim zoomWidth As Int32 = Int(PanelDivideZoomMask.Width / ratio5)
            Dim zoomPosition As Int32 = Int(PanelDivideZoomMask.HorizontalScroll.Value / ratio5)
            Dim margin5x As Int32 = Int((SplitContainer1.Panel1.Width - offset3Dborder - workimg5.Width / ratio5) / 2)

            ' When the zoom panel is at least as wide as the image, the whole image is visible, so
            ' the frame spans the full scaled width instead of the panel width.
            If PanelDivideZoomMask.Width >= workimg5.Width Then
                e.Graphics.DrawRectangle(PenZoom, zoomPosition + margin5x + 1, 1, Int(workimg5.Width / ratio5), SplitContainer1.Panel1.Height - offset3Dborder - 1)
            Else
                e.Graphics.DrawRectangle(PenZoom, zoomPosition + margin5x + 1, 1, zoomWidth, SplitContainer1.Panel1.Height - offset3Dborder - 1)
            End If

            ' SelectedIndex equals the number of borders in use, so index 2 draws borders 1 and 2
            ' and index 0 draws none.
            If ComboBoxDivNoX.SelectedIndex >= 1 Then
                ' A border value in image pixels becomes a preview x by dividing by ratio5 and
                ' adding the left margin; with ratio 3 and margin 100, border 450 lands at 150 +
                ' 100 + 1 = 251.
                Dim B1 As Int32 = Int(Convert.ToSingle(NUDBorder1.Value) / ratio5)
                ' The checked radio button marks the border being edited, which is drawn in
                ' bordercolor; the others stay black.
                If RBBorder1.Checked = True Then
                    e.Graphics.DrawLine(PenBordercolor, B1 + margin5x + 1, 1, B1 + margin5x + 1, SplitContainer1.Panel1.Height - offset3Dborder - 1)
                Else
                    e.Graphics.DrawLine(PenBorderBlack, B1 + margin5x + 1, 1, B1 + margin5x + 1, SplitContainer1.Panel1.Height - offset3Dborder - 1)
                End If
            End If
            If ComboBoxDivNoX.SelectedIndex >= 2 Then
                Dim B2 As Int32 = Int(Convert.ToSingle(NUDBorder2.Value) / ratio5)
                If RBBorder2.Checked = True Then
                    e.Graphics.DrawLine(PenBordercolor, B2 + margin5x + 1, 1, B2 + margin5x + 1, SplitContainer1.Panel1.Height - offset3Dborder - 1)
                Else
                    e.Graphics.DrawLine(PenBorderBlack, B2 + margin5x + 1, 1, B2 + margin5x + 1, SplitContainer1.Panel1.Height - offset3Dborder - 1)
                End If
            End If
            If ComboBoxDivNoX.SelectedIndex >= 3 Then
                Dim B3 As Int32 = Int(Convert.ToSingle(NUDBorder3.Value) / ratio5)
                If RBBorder3.Checked = True Then
                    e.Graphics.DrawLine(PenBordercolor, B3 + margin5x + 1, 1, B3 + margin5x + 1, SplitContainer1.Panel1.Height - offset3Dborder - 1)
                Else
                    e.Graphics.DrawLine(PenBorderBlack, B3 + margin5x + 1, 1, B3 + margin5x + 1, SplitContainer1.Panel1.Height - offset3Dborder - 1)
                End If
            End If
            If ComboBoxDivNoX.SelectedIndex >= 4 Then
                Dim B4 As Int32 = Int(Convert.ToSingle(NUDBorder4.Value) / ratio5)
                If RBBorder4.Checked = True Then
                    e.Graphics.DrawLine(PenBordercolor, B4 + margin5x + 1, 1, B4 + margin5x + 1, SplitContainer1.Panel1.Height - offset3Dborder - 1)
                Else
                    e.Graphics.DrawLine(PenBorderBlack, B4 + margin5x + 1, 1, B4 + margin5x + 1, SplitContainer1.Panel1.Height - offset3Dborder - 1)
                End If
            End If


        Else
            ' Width-limited case: ratio1 is image width over drawing width and the spare height is
            ' split above and below. A 1000x500 image in 400 by 300 gives ratio1 2.5, a scaled
            ' height of 200 and margin5y = (300 - 200)/2 = 50.
            Dim ratio1 As Single = workimg5.Width / (SplitContainer1.Panel1.Width - offset3Dborder)
            Dim zoomWidth As Int32 = Int(PanelDivideZoomMask.Width / ratio1)
            Dim zoomPosition As Int32 = Int(PanelDivideZoomMask.HorizontalScroll.Value / ratio1)
            Dim margin5y As Int32 = Int((SplitContainer1.Panel1.Height - offset3Dborder - workimg5.Height / ratio1) / 2)

            ' The frame spans the full width when nothing is hidden horizontally; otherwise it
            ' starts at the scroll position scaled to preview pixels.
            If PanelDivideZoomMask.Width >= workimg5.Width Then
                e.Graphics.DrawRectangle(PenZoom, 1, margin5y + 1, SplitContainer1.Panel1.Width - offset3Dborder - 1, workimg5.Height / ratio1 - 1)
            Else
                e.Graphics.DrawRectangle(PenZoom, zoomPosition + 1 - 1, margin5y + 1, zoomWidth, workimg5.Height / ratio1 - 1)
            End If

            ' The scaled image starts at the left edge here, so border x needs no margin, and each
            ' line runs from the top of the scaled image to its bottom. With ratio1 2.5, border
            ' 600 is drawn at x 240.
            If ComboBoxDivNoX.SelectedIndex >= 1 Then
                Dim B1 As Int32 = Int(Convert.ToSingle(NUDBorder1.Value) / ratio1)
                If RBBorder1.Checked = True Then
                    e.Graphics.DrawLine(PenBordercolor, B1, margin5y + 1, B1, margin5y + workimg5.Height / ratio1)
                Else
                    e.Graphics.DrawLine(PenBorderBlack, B1, margin5y + 1, B1, margin5y + workimg5.Height / ratio1)
                End If
            End If
            If ComboBoxDivNoX.SelectedIndex >= 2 Then
                Dim B2 As Int32 = Int(Convert.ToSingle(NUDBorder2.Value) / ratio1)
                If RBBorder2.Checked = True Then
                    e.Graphics.DrawLine(PenBordercolor, B2, margin5y + 1, B2, margin5y + workimg5.Height / ratio1)
                Else
                    e.Graphics.DrawLine(PenBorderBlack, B2, margin5y + 1, B2, margin5y + workimg5.Height / ratio1)
                End If
            End If
            If ComboBoxDivNoX.SelectedIndex >= 3 Then
                Dim B3 As Int32 = Int(Convert.ToSingle(NUDBorder3.Value) / ratio1)
                If RBBorder3.Checked = True Then
                    e.Graphics.DrawLine(PenBordercolor, B3, margin5y + 1, B3, margin5y + workimg5.Height / ratio1)
                Else
                    e.Graphics.DrawLine(PenBorderBlack, B3, margin5y + 1, B3, margin5y + workimg5.Height / ratio1)
                End If
            End If
            If ComboBoxDivNoX.SelectedIndex >= 4 Then
                Dim B4 As Int32 = Int(Convert.ToSingle(NUDBorder4.Value) / ratio1)
                If RBBorder4.Checked = True Then
                    e.Graphics.DrawLine(PenBordercolor, B4, margin5y + 1, B4, margin5y + workimg5.Height / ratio1)
                Else
                    e.Graphics.DrawLine(PenBorderBlack, B4, margin5y + 1, B4, margin5y + workimg5.Height / ratio1)
                End If
            End If

        End If

        PenZoom.Dispose()
        PenBorderBlack.Dispose()
        PenBordercolor.Dispose()
    End Sub

    ''' <summary>
    ''' Handles both press and drag, so holding the left button while moving slides the zoom window
    ''' along. Nothing happens when the zoom panel is at least as wide as the image, since there is
    ''' nothing to scroll.
    ''' </summary>
    Private Sub PictureBoxDivide_Mouse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxDivide.MouseDown, PictureBoxDivide.MouseMove


        If PanelDivideZoomMask.Width < workimg5.Width Then

            If e.Button = Windows.Forms.MouseButtons.Left Then

                ' The last event is kept in the form field MousePosDivide. Its x, clamped to the
                ' drawing area, goes into MousePosDivideCalc for the mapping below.
                MousePosDivide = e

                If MousePosDivide.X <= 1 Then
                    MousePosDivideCalc = 1
                ElseIf MousePosDivide.X > (SplitContainer1.Panel1.Width - offset3Dborder) Then
                    MousePosDivideCalc = (SplitContainer1.Panel1.Width - offset3Dborder)
                Else : MousePosDivideCalc = MousePosDivide.X
                End If


                ' Same fit test as in the paint handler, so the pointer is mapped back with the
                ' same ratio and margin that drew the preview.
                If workimg5.Height / workimg5.Width > PictureBoxDivide.Height / PictureBoxDivide.Width Then
                    Dim ratio As Single = workimg5.Height / (SplitContainer1.Panel1.Height - offset3Dborder)
                    Dim margin5x As Int32 = Int((SplitContainer1.Panel1.Width - offset3Dborder - workimg5.Width / ratio) / 2)
                    ' Converts pointer x to an image x and subtracts half the zoom width so the
                    ' zoom centres under the pointer. With ratio 3, margin 100, pointer 200 and
                    ' zoom width 300: (200 - 100) * 3 - 150 = 150.
                    Dim z As Int32 = Int((MousePosDivideCalc - margin5x) * ratio) - Int(PanelDivideZoomMask.Width / 2)
                    ' z is clamped to 1 at the low end and, at the high end, to the image width
                    ' less the zoom width plus 2, before it is written to the scroll bar.
                    If z <= 1 Then z = 1
                    If z >= workimg5.Width - PanelDivideZoomMask.Width Then z = workimg5.Width - PanelDivideZoomMask.Width + 2
                    PanelDivideZoomMask.HorizontalScroll.Value = z
                Else
                    Dim ratio As Single = workimg5.Width / (SplitContainer1.Panel1.Width - offset3Dborder)
                    ' No margin here, because in the width-limited fit the scaled image begins at
                    ' the left edge.
                    Dim z As Int32 = Int(MousePosDivideCalc * ratio) - Int(PanelDivideZoomMask.Width / 2)
                    If z <= 1 Then z = 1
                    If z >= workimg5.Width - PanelDivideZoomMask.Width Then z = workimg5.Width - PanelDivideZoomMask.Width + 2
                    PanelDivideZoomMask.HorizontalScroll.Value = z
                End If


                ' Refresh repaints at once so the zoom frame follows the drag.
                PictureBoxDivide.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clicking a border's label selects its radio button, but only while that border is enabled.
    ''' </summary>
    Private Sub LabelBorder1A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelBorder1A.Click

        If RBBorder1.Enabled Then RBBorder1.Checked = True

    End Sub

    Private Sub LabelBorder2A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelBorder2A.Click

        If RBBorder2.Enabled Then RBBorder2.Checked = True

    End Sub

    Private Sub LabelBorder3A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelBorder3A.Click

        If RBBorder3.Enabled Then RBBorder3.Checked = True

    End Sub

    Private Sub LabelBorder4A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelBorder4A.Click
        If RBBorder4.Enabled Then RBBorder4.Checked = True
    End Sub

    ''' <summary>
    ''' Scrolling changes which part the zoom frame must mark, so the preview is repainted.
    ''' </summary>
    Private Sub SplitContainer1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles SplitContainer1.Scroll
        PictureBoxDivide.Refresh()
    End Sub

    Private Sub SplitContainer1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitContainer1.SizeChanged
        ' CBselect runs only while the form's Left is above -16000; at or below that the resize is
        ' ignored.
        If Me.Left > -16000 Then
            CBselect()
        End If
    End Sub

    Private Sub PanelDivideZoomMask_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles PanelDivideZoomMask.Scroll
        PictureBoxDivide.Refresh()
    End Sub

    ''' <summary>
    ''' A second MouseMove handler: hovering the preview or the zoom picture gives PictureBoxDivide
    ''' focus, so key presses reach its key handlers without a click.
    ''' </summary>
    Private Sub PictureBoxDivide_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxDivide.MouseMove
        PictureBoxDivide.Focus()
    End Sub


    Private Sub PictureBoxDivideZoom_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxDivideZoom.MouseMove
        PictureBoxDivide.Focus()
    End Sub

    ''' <summary>
    ''' Subtract, Backspace and Delete all leave through back6. Ctrl+S is compared against KeyData,
    ''' which includes modifiers, so only Control with S and no other modifier saves.
    ''' </summary>
    Private Sub PictureBoxDivide_Keyup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PictureBoxDivide.KeyUp
        If e.KeyCode = Keys.Subtract Then
            back6()

        ElseIf e.KeyCode = Keys.Back Then
            back6()

        ElseIf e.KeyCode = Keys.Delete Then
            back6()

        ElseIf e.KeyData = (Keys.Control Or Keys.S) Then
            filesave6dash()

        End If

    End Sub

    ''' <summary>
    ''' Setting IsInputKey marks each handled key as input for PictureBoxDivide, so arrows and
    ''' digits reach it instead of moving focus between controls.
    ''' </summary>
    Private Sub PictureBoxDivide_PreviewKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles PictureBoxDivide.PreviewKeyDown
        Select Case e.KeyCode
            ' Up steps the selection to the previous border; from border 1 it stays put.
            Case Keys.Up
                If RBBorder4.Checked Then
                    RBBorder3.Checked = True
                ElseIf RBBorder3.Checked Then
                    RBBorder2.Checked = True
                ElseIf RBBorder2.Checked Then
                    RBBorder1.Checked = True
                Else
                End If
                e.IsInputKey = True
            ' Down steps to the next border only if that radio button is enabled, so the selection
            ' cannot pass the last border in use.
            Case Keys.Down
                If RBBorder1.Checked And RBBorder2.Enabled Then
                    RBBorder2.Checked = True
                ElseIf RBBorder2.Checked And RBBorder3.Enabled Then
                    RBBorder3.Checked = True
                ElseIf RBBorder3.Checked And RBBorder4.Enabled Then
                    RBBorder4.Checked = True
                Else
                End If
                e.IsInputKey = True

            Case Keys.Right
                ' Index 0 has no borders, so the arrows do nothing. Otherwise they move the
                ' selected border by one image pixel, stopping at the box's Minimum and Maximum.
                If ComboBoxDivNoX.SelectedIndex <> 0 Then
                    If RBBorder1.Checked Then
                        NUDBorder1.Value = Math.Min(NUDBorder1.Value + 1, NUDBorder1.Maximum)
                    ElseIf RBBorder2.Checked Then
                        NUDBorder2.Value = Math.Min(NUDBorder2.Value + 1, NUDBorder2.Maximum)
                    ElseIf RBBorder3.Checked Then
                        NUDBorder3.Value = Math.Min(NUDBorder3.Value + 1, NUDBorder3.Maximum)
                    ElseIf RBBorder4.Checked Then
                        NUDBorder4.Value = Math.Min(NUDBorder4.Value + 1, NUDBorder4.Maximum)
                    End If
                End If
                e.IsInputKey = True

            Case Keys.Left
                If ComboBoxDivNoX.SelectedIndex <> 0 Then
                    If RBBorder1.Checked Then
                        NUDBorder1.Value = Math.Max(NUDBorder1.Value - 1, NUDBorder1.Minimum)
                    ElseIf RBBorder2.Checked Then
                        NUDBorder2.Value = Math.Max(NUDBorder2.Value - 1, NUDBorder2.Minimum)
                    ElseIf RBBorder3.Checked Then
                        NUDBorder3.Value = Math.Max(NUDBorder3.Value - 1, NUDBorder3.Minimum)
                    ElseIf RBBorder4.Checked Then
                        NUDBorder4.Value = Math.Max(NUDBorder4.Value - 1, NUDBorder4.Minimum)
                    End If
                End If
                e.IsInputKey = True

            ' Digit keys set the border count: 1 and 0 give index 0, no borders, and 2 to 5 give
            ' indexes 1 to 4, that is one to four borders.
            Case Keys.D1, Keys.D0, Keys.NumPad0, Keys.NumPad1
                ComboBoxDivNoX.SelectedIndex = 0
                e.IsInputKey = True
            Case Keys.D2, Keys.NumPad2
                ComboBoxDivNoX.SelectedIndex = 1
                e.IsInputKey = True
            Case Keys.D3, Keys.NumPad3
                ComboBoxDivNoX.SelectedIndex = 2
                e.IsInputKey = True
            Case Keys.D4, Keys.NumPad4
                ComboBoxDivNoX.SelectedIndex = 3
                e.IsInputKey = True
            Case Keys.D5, Keys.NumPad5
                ComboBoxDivNoX.SelectedIndex = 4
                e.IsInputKey = True

            Case Else
        End Select

    End Sub


    ''' <summary>
    ''' Same path as Subtract, Backspace and Delete on the preview.
    ''' </summary>
    Private Sub Buttonback6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonback6.Click
        back6()
    End Sub

    ''' <summary>
    ''' Leaves this view by selecting the tab at index 4 and focusing PictureBoxMM, so key input
    ''' goes there next.
    ''' </summary>
    Private Sub back6()
        TabControl1.SelectedIndex = 4
        PictureBoxMM.Focus()

    End Sub

    ''' <summary>
    ''' Same save path as Ctrl+S in the key-up handler.
    ''' </summary>
    Private Sub ButtonSave6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave6.Click
        filesave6dash()

    End Sub
End Class
