' Splits the image held in workimg5 into two to four vertical parts at the border positions in the
' NUDBorder controls, and shows a preview. The setdivideN methods put the border values into a
' usable order for N parts. The divideN methods crop the parts and draw them into workimg6 with a
' three-pixel gap at each border, then record the borders they used in CurrentDivBorderN. While
' the left button drags on the preview, the mouse handler maps the cursor's preview x back to an
' image x using those recorded borders, writes it into the selected border's control and draws a
' dashed guide. On release the preview is rebuilt for the part count chosen in ComboBoxDivNoX, and
' the wheel handlers scroll the panel that holds the preview.
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Divide"

    ''' <summary>
    ''' Runs on MouseDown and MouseMove. With the left button held, it turns the cursor x into a
    ''' position for the border whose radio button is checked, keeps neighbouring borders at least
    ''' 20 image pixels apart, and leaves the preview x of the guide line in MousePosDivideCalc. The
    ''' preview still shows the layout from the last divideN call, so the mapping uses
    ''' CurrentDivBorderN rather than the live control values.
    ''' </summary>
    Private Sub PictureBoxDivideZoom_Mouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxDivideZoom.MouseMove, PictureBoxDivideZoom.MouseDown
        ' Index 0 has no matching divideN call on release, so no borders exist to drag or draw.
        If ComboBoxDivNoX.SelectedIndex = 0 Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MousePosDivide = e
            ' Keeps the guide between 1 and the preview width minus offset3Dborder minus 1, so it
            ' stays inside the visible control.
            If MousePosDivide.X <= 1 Then
                MousePosDivideCalc = 1
            ElseIf MousePosDivide.X > PictureBoxDivideZoom.Width - offset3Dborder Then
                MousePosDivideCalc = PictureBoxDivideZoom.Width - offset3Dborder - 1
            Else
                MousePosDivideCalc = MousePosDivide.X
            End If
            ' Paired with the NUBorderON call in the MouseUp handler, which runs once the drag
            ' ends.
            NUBorderOFF()
            If RBBorder1.Checked Then
                If ComboBoxDivNoX.SelectedIndex = 1 Then
                    ' The gap after border 1 draws part 2 three pixels right of its image
                    ' position, so a cursor right of the current border is over part 2 and needs 3
                    ' subtracted. Example: with CurrentDivBorder1 = 400, a cursor at 450 gives 447
                    ' and a cursor at 300 gives 300.
                    If MousePosDivideCalc > CurrentDivBorder1 Then
                        NUDBorder1.Value = MousePosDivideCalc - 3
                    Else
                        NUDBorder1.Value = MousePosDivideCalc
                    End If
                ElseIf ComboBoxDivNoX.SelectedIndex > 1 Then
                    ' With three or more parts, border 1 may not come within 20 pixels of border
                    ' 2, and the guide snaps to the clamped border. Example: border 2 at 500 and
                    ' cursor at 490 gives 487 >= 480, so border 1 becomes 480 and the guide is
                    ' drawn at 483.
                    If MousePosDivideCalc - 3 >= NUDBorder2.Value - 20 Then
                        NUDBorder1.Value = NUDBorder2.Value - 20
                        MousePosDivideCalc = CInt((NUDBorder2.Value - 20) + 3)
                    ElseIf MousePosDivideCalc > CurrentDivBorder1 Then
                        NUDBorder1.Value = MousePosDivideCalc - 3
                    Else
                        NUDBorder1.Value = MousePosDivideCalc
                    End If
                End If
            ElseIf RBBorder2.Checked Then
                If ComboBoxDivNoX.SelectedIndex = 2 Then
                    ' Border 2 stays at least 20 right of border 1, and its snapped preview x is
                    ' the image x plus 3. Left of CurrentDivBorder2 the cursor is over part 2
                    ' (offset 3); right of it, over part 3 (offset 6). Example: CurrentDivBorder2
                    ' = 600 and cursor 610 give 607 > 600, so border 2 = 604.
                    If MousePosDivideCalc <= (NUDBorder1.Value + 20) + 3 Then
                        NUDBorder2.Value = NUDBorder1.Value + 20
                        MousePosDivideCalc = CInt((NUDBorder1.Value + 20) + 3)
                    ElseIf MousePosDivideCalc - 3 <= CurrentDivBorder2 Then
                        NUDBorder2.Value = MousePosDivideCalc - 3
                    Else
                        NUDBorder2.Value = MousePosDivideCalc - 3 - 3
                    End If
                ElseIf ComboBoxDivNoX.SelectedIndex > 2 Then
                    If MousePosDivideCalc < (NUDBorder1.Value + 20) + 3 Then
                        NUDBorder2.Value = NUDBorder1.Value + 20
                        MousePosDivideCalc = CInt((NUDBorder1.Value + 20) + 3)
                    ElseIf MousePosDivideCalc - 3 <= CurrentDivBorder2 Then
                        NUDBorder2.Value = MousePosDivideCalc - 3
                    ElseIf MousePosDivideCalc - 3 < NUDBorder3.Value - 20 Then
                        NUDBorder2.Value = MousePosDivideCalc - 3 - 3
                    ElseIf MousePosDivideCalc - 3 - 3 >= NUDBorder3.Value - 20 Then
                        NUDBorder2.Value = NUDBorder3.Value - 20
                        MousePosDivideCalc = CInt((NUDBorder3.Value - 20) + 3 + 3)
                    End If
                End If
            ElseIf RBBorder3.Checked Then
                If ComboBoxDivNoX.SelectedIndex = 3 Then
                    ' Border 3 sits behind two gaps, so its preview x is its image x plus 6, and
                    ' part 4 beyond it is shifted by 9. It keeps the same 20-pixel minimum from
                    ' border 2 and, with five parts, from border 4.
                    If MousePosDivideCalc < (NUDBorder2.Value + 20) + 6 Then
                        NUDBorder3.Value = NUDBorder2.Value + 20
                        MousePosDivideCalc = CInt((NUDBorder2.Value + 20) + 6)
                    ElseIf MousePosDivideCalc - 6 <= CurrentDivBorder3 Then
                        NUDBorder3.Value = MousePosDivideCalc - 6
                    Else
                        NUDBorder3.Value = MousePosDivideCalc - 3 - 6
                    End If
                ElseIf ComboBoxDivNoX.SelectedIndex > 3 Then
                    If MousePosDivideCalc < (NUDBorder2.Value + 20) + 6 Then
                        NUDBorder3.Value = NUDBorder2.Value + 20
                        MousePosDivideCalc = CInt((NUDBorder2.Value + 20) + 6)
                    ElseIf MousePosDivideCalc - 6 <= CurrentDivBorder3 Then
                        NUDBorder3.Value = MousePosDivideCalc - 6
                    ElseIf MousePosDivideCalc - 6 < NUDBorder4.Value - 20 Then
                        NUDBorder3.Value = MousePosDivideCalc - 3 - 6
                    ElseIf MousePosDivideCalc - 6 - 3 >= NUDBorder4.Value - 20 Then
                        NUDBorder3.Value = NUDBorder4.Value - 20
                        MousePosDivideCalc = CInt((NUDBorder4.Value - 20) + 6 + 3)
                    End If
                End If
            ElseIf RBBorder4.Checked Then
                ' Border 4 exists only with five parts. It is preceded by three gaps (offset 9),
                ' and part 5 after it is shifted by 12.
                If ComboBoxDivNoX.SelectedIndex = 4 Then
                    If MousePosDivideCalc < (NUDBorder3.Value + 20) + 9 Then
                        NUDBorder4.Value = NUDBorder3.Value + 20
                        MousePosDivideCalc = CInt((NUDBorder3.Value + 20) + 9)
                    ElseIf MousePosDivideCalc - 9 <= CurrentDivBorder4 Then
                        NUDBorder4.Value = MousePosDivideCalc - 9
                    Else
                        NUDBorder4.Value = MousePosDivideCalc - 3 - 9
                    End If
                End If
            End If
        End If
        ' Refresh repaints the preview and erases the previous guide before the new dashed line is
        ' drawn straight onto the control. The line is not part of the bitmap and vanishes on the
        ' next repaint. With no button held, the last MousePosDivideCalc is reused; after a
        ' release it is -1, left of the visible area.
        Dim p As New Pen(Color.Black, 1)
        p.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        p.DashPattern = New Single() {6, 3, 6, 3}
        PictureBoxDivideZoom.Refresh()
        Dim g As Graphics = PictureBoxDivideZoom.CreateGraphics
        g.DrawLine(p, MousePosDivideCalc, 0, MousePosDivideCalc, PictureBoxDivideZoom.Height)
        g.Dispose()
        p.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the guide and rebuilds the preview for the chosen part count, where index 1 to 4
    ''' means two to five parts. It then passes the active border's number to AutoScrollC.
    ''' </summary>
    Private Sub PictureBoxDivideZoom_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxDivideZoom.MouseUp
        ' Leaves the guide position off-canvas, so button-less moves after the release show no
        ' guide.
        MousePosDivideCalc = -1
        PictureBoxDivideZoom.Refresh()
        NUBorderON()
        If ComboBoxDivNoX.SelectedIndex = 1 Then
            divide2()
        ElseIf ComboBoxDivNoX.SelectedIndex = 2 Then
            divide3()
        ElseIf ComboBoxDivNoX.SelectedIndex = 3 Then
            divide4()
        ElseIf ComboBoxDivNoX.SelectedIndex = 4 Then
            divide5()
        End If

        If RBBorder1.Checked Then
            AutoScrollC(1)
        ElseIf RBBorder2.Checked Then
            AutoScrollC(2)
        ElseIf RBBorder3.Checked Then
            AutoScrollC(3)
        ElseIf RBBorder4.Checked Then
            AutoScrollC(4)
        End If

        ' XButton2 released over the preview calls back6, as it does over PictureBoxDivide.
        If e.Button = Windows.Forms.MouseButtons.XButton2 Then back6()
    End Sub

    ''' <summary>
    ''' Scrolls the preview panel when the wheel turns over the full picture rather than the
    ''' preview.
    ''' </summary>
    Private Sub PictureBoxDivide_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxDivide.MouseWheel
        PanelDivideZoomMask.Update()
        Dim i As Integer = PanelDivideZoomMask.HorizontalScroll.Value
        ' Steps 50 px per wheel notch in either direction. The value is clamped to 0 and to the
        ' preview width minus the panel width, which is taken as 0 when the preview is narrower.
        If e.Delta > 0 Then
            i -= 50
            If i < 0 Then i = 0
        Else
            i += 50
            If i > PictureBoxDivideZoom.Width - PanelDivideZoomMask.Width Then i = Math.Max(PictureBoxDivideZoom.Width - PanelDivideZoomMask.Width, 0)
        End If
        PanelDivideZoomMask.HorizontalScroll.Value = i
        PanelDivideZoomMask.HorizontalScroll.Value = i
        PanelDivideZoomMask.Refresh()
        ' Lets pending paint messages run so both picture boxes redraw at the new scroll position
        ' before the handler returns.
        Application.DoEvents()
        PictureBoxDivideZoom.Refresh()
        PictureBoxDivide.Refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Uses the same 50-pixel stepping and clamping as the PictureBoxDivide wheel handler.
    ''' </summary>
    Private Sub PictureBoxDivideZoom_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxDivideZoom.MouseWheel
        ' WinForms raises wheel events with HandledMouseEventArgs; marking the event handled keeps
        ' the default wheel processing from also acting on it.
        Dim z As Windows.Forms.HandledMouseEventArgs
        z = e
        z.Handled = True
        PanelDivideZoomMask.Update()
        Dim i As Integer = PanelDivideZoomMask.HorizontalScroll.Value
        If e.Delta > 0 Then
            i -= 50
            If i < 0 Then i = 0
        Else
            i += 50
            If i > PictureBoxDivideZoom.Width - PanelDivideZoomMask.Width Then i = Math.Max(PictureBoxDivideZoom.Width - PanelDivideZoomMask.Width, 0)
        End If
        PanelDivideZoomMask.HorizontalScroll.Value = i
        PanelDivideZoomMask.HorizontalScroll.Value = i
        PanelDivideZoomMask.Refresh()
        Application.DoEvents()
        PictureBoxDivideZoom.Refresh()
        PictureBoxDivide.Refresh()
        Application.DoEvents()
    End Sub

    Private Sub PictureBoxDivide_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxDivide.MouseUp
        ' XButton2 released over the full picture calls back6.
        If e.Button = Windows.Forms.MouseButtons.XButton2 Then back6()
    End Sub


    'เซ็ตตำแหน่งดิว 2
    Private Sub setdivide2()
        ' Treats a border value of 1 as unset and replaces it with the middle of the image; width
        ' 801 gives Int(400.5) = 400. A border within 3 pixels of the right edge is pulled back to
        ' width - 10. Border 1 then becomes the active border.
        NUBorderOFF()
        If NUDBorder1.Value = 1 Then
            NUDBorder1.Value = Int(workimg5.Width / 2)
        ElseIf NUDBorder1.Value > workimg5.Width - 3 Then
            NUDBorder1.Value = workimg5.Width - 10
        End If
        NUBorderON()
        RBBorder1.Checked = True
    End Sub

    'ดิวความกว้าง2ส่วน
    Private Sub divide2()
        ' Crops workimg5 at border 1 into two parts. It draws part 1 at x 0, dashed lines at B1
        ' and B1 + 2, part 2 from B1 + 3, and a bordercolor line at B1 + 1. Border 1 must lie
        ' strictly between 0 and the image width, because each crop needs a positive width. The
        ' collection here lets memory from bitmaps dropped by earlier previews be reclaimed before
        ' new ones are allocated.
        GC.Collect()
        ' Scales height only, fitting the image height into the panel height minus 17; widths stay
        ' 1:1, so preview x equals image x plus the gap offsets. Example: panel height 417 and
        ' image height 500 give pp = 0.8 and parts drawn 400 high.
        Dim pp As Single = (PanelDivideZoomMask.Height - 17) / workimg5.Height
        Dim cropRect As Rectangle

        cropRect.X = 0
        cropRect.Y = 0
        cropRect.Width = NUDBorder1.Value
        cropRect.Height = workimg5.Height
        tempdivide1 = workimg5.Clone(cropRect, Imaging.PixelFormat.Format24bppRgb)

        cropRect.X = NUDBorder1.Value
        cropRect.Y = 0
        cropRect.Width = workimg5.Width - NUDBorder1.Value
        cropRect.Height = workimg5.Height
        tempdivide2 = workimg5.Clone(cropRect, Imaging.PixelFormat.Format24bppRgb)

        Dim line As New Pen(Color.Black, 1)
        line.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        line.DashPattern = New Single() {6, 3, 6, 3}
        Dim line2 As New Pen(bordercolor, 1)

        ' Adds one 3-pixel gap to the width, so a 1000-wide image gives a 1003-wide preview.
        workimg6 = New Bitmap(workimg5.Width + 3, PanelDivideZoomMask.Height - 17, Imaging.PixelFormat.Format32bppRgb)
        Dim g As Graphics = Graphics.FromImage(workimg6)
        g.Clear(Color.White)
        g.DrawImage(tempdivide1, 0, 0, NUDBorder1.Value, pp * workimg5.Height)
        g.DrawLine(line, NUDBorder1.Value, 0, NUDBorder1.Value, pp * workimg5.Height)
        g.DrawLine(line, NUDBorder1.Value + 2, 0, NUDBorder1.Value + 2, pp * workimg5.Height)
        g.DrawImage(tempdivide2, NUDBorder1.Value + 3, 0, workimg5.Width - NUDBorder1.Value, pp * workimg5.Height)
        g.DrawLine(line2, tempdivide1.Width + 1, 0, tempdivide1.Width + 1, pp * workimg5.Height)
        g.Dispose()
        line.Dispose()
        line2.Dispose()

        ' Sizing the box to the bitmap lets the panel scroll across the whole width.
        ' CurrentDivBorder1 records the border this preview was drawn with, for the mouse
        ' handler's mapping.
        PictureBoxDivideZoom.Size = New Size(workimg6.Width, workimg6.Height)
        PictureBoxDivideZoom.Image = workimg6
        CurrentDivBorder1 = CInt(NUDBorder1.Value)
        PictureBoxDivide.Refresh()
    End Sub

    Private Sub setdivide3()
        ' Sets both borders to thirds when both are 1; width 1000 gives 333 and 666. A border 2
        ' past width - 3 is pulled to width - 3, with border 1 moved 10 left of it if needed. If
        ' border 1 is at or past border 2, border 1 is capped at width - 5 and border 2 goes
        ' halfway to the right edge: width 900 and border 1 at 700 give 800. An exception from any
        ' assignment, such as a value outside a control's Minimum or Maximum, resets both borders
        ' to thirds.
        NUBorderOFF()
        Try
            If NUDBorder1.Value = 1 And NUDBorder2.Value = 1 Then
                NUDBorder2.Value = Int(workimg5.Width / 3) * 2
                NUDBorder1.Value = Int(workimg5.Width / 3)
            ElseIf NUDBorder2.Value > workimg5.Width - 3 Then
                NUDBorder2.Value = workimg5.Width - 3
                If NUDBorder1.Value >= NUDBorder2.Value Then
                    NUDBorder1.Value = NUDBorder2.Value - 10
                End If
            ElseIf NUDBorder1.Value >= NUDBorder2.Value Then
                If NUDBorder1.Value > workimg5.Width - 5 Then
                    NUDBorder1.Value = workimg5.Width - 5
                End If
                NUDBorder2.Value = NUDBorder1.Value + Int((workimg5.Width - NUDBorder1.Value) / 2)
            End If
        Catch ex As Exception
            NUDBorder2.Value = Int(workimg5.Width / 3) * 2
            NUDBorder1.Value = Int(workimg5.Width / 3)
        End Try
        NUBorderON()
        RBBorder1.Checked = True
    End Sub

    Private Sub divide3()
        ' Works as divide2 does but with three parts: part k is drawn shifted by 3 × (k - 1), and
        ' a pair of dashed lines marks each of the two gaps. The crop widths require 0 < B1 < B2 <
        ' image width.
        GC.Collect()
        Dim pp As Single = (PanelDivideZoomMask.Height - 17) / workimg5.Height
        Dim cropRect As Rectangle

        cropRect.X = 0
        cropRect.Y = 0
        cropRect.Width = NUDBorder1.Value
        cropRect.Height = workimg5.Height
        tempdivide1 = workimg5.Clone(cropRect, Imaging.PixelFormat.Format24bppRgb)

        cropRect.X = NUDBorder1.Value
        cropRect.Y = 0
        cropRect.Width = NUDBorder2.Value - NUDBorder1.Value
        cropRect.Height = workimg5.Height
        tempdivide2 = workimg5.Clone(cropRect, Imaging.PixelFormat.Format24bppRgb)

        cropRect.X = NUDBorder2.Value
        cropRect.Y = 0
        cropRect.Width = workimg5.Width - NUDBorder2.Value
        cropRect.Height = workimg5.Height
        tempdivide3 = workimg5.Clone(cropRect, Imaging.PixelFormat.Format24bppRgb)

        Dim line As New Pen(Color.Black, 1)
        line.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        line.DashPattern = New Single() {6, 3, 6, 3}
        Dim line2 As New Pen(bordercolor, 1)

        ' Adds two 3-pixel gaps to the width.
        workimg6 = New Bitmap(workimg5.Width + 6, PanelDivideZoomMask.Height - 17, Imaging.PixelFormat.Format32bppRgb)
        Dim g As Graphics = Graphics.FromImage(workimg6)
        g.Clear(Color.White)
        g.DrawImage(tempdivide1, 0, 0, tempdivide1.Width, pp * workimg5.Height)
        g.DrawLine(line, tempdivide1.Width, 0, tempdivide1.Width, pp * workimg5.Height)
        g.DrawLine(line, tempdivide1.Width + 2, 0, NUDBorder1.Value + 2, pp * workimg5.Height)

        g.DrawImage(tempdivide2, tempdivide1.Width + 3, 0, tempdivide2.Width, pp * workimg5.Height)
        g.DrawLine(line, tempdivide1.Width + 3 + tempdivide2.Width, 0, tempdivide1.Width + 3 + tempdivide2.Width, pp * workimg5.Height)
        g.DrawLine(line, tempdivide1.Width + 3 + tempdivide2.Width + 2, 0, tempdivide1.Width + 3 + tempdivide2.Width + 2, pp * workimg5.Height)

        ' Part 3 starts at B2 + 6, because tempdivide1.Width plus tempdivide2.Width equals B2.
        g.DrawImage(tempdivide3, tempdivide1.Width + 3 + tempdivide2.Width + 3, 0, tempdivide3.Width, pp * workimg5.Height)

        ' Draws the bordercolor line in the middle pixel of the active border's gap. Only border 1
        ' or 2 can be highlighted here.
        If RBBorder1.Checked Then
            g.DrawLine(line2, tempdivide1.Width + 1, 0, tempdivide1.Width + 1, pp * workimg5.Height)
        ElseIf RBBorder2.Checked Then
            g.DrawLine(line2, tempdivide1.Width + 3 + tempdivide2.Width + 1, 0, tempdivide1.Width + 3 + tempdivide2.Width + 1, pp * workimg5.Height)
        End If

        g.Dispose()
        line.Dispose()
        line2.Dispose()

        PictureBoxDivideZoom.Size = New Size(workimg6.Width, workimg6.Height)
        PictureBoxDivideZoom.Image = workimg6
        ' Records both borders this layout used; the mouse handler compares against them to choose
        ' the 3 or 6 offset.
        CurrentDivBorder1 = CInt(NUDBorder1.Value)
        CurrentDivBorder2 = CInt(NUDBorder2.Value)
        PictureBoxDivide.Refresh()
    End Sub


    Private Sub setdivide4()
        ' Normalises three borders in stages. If all three are 1, they go to quarters. A border 3
        ' at or past width - 3 is pulled in, with borders 2 and 1 pushed 10 below as needed.
        ' Border 2 at or before border 1 is placed halfway to border 3 when border 3 is more than
        ' 6 past border 1; width 1200 with borders 500, 400 and 900 gives border 2 = 700.
        ' Otherwise borders 2 and 3 split the remaining width into thirds. Any exception resets
        ' all three to quarters.
        NUBorderOFF()
        Try
            If NUDBorder1.Value = 1 And NUDBorder2.Value = 1 And NUDBorder3.Value = 1 Then
                NUDBorder3.Value = Int(workimg5.Width / 4) * 3
                NUDBorder2.Value = Int(workimg5.Width / 4) * 2
                NUDBorder1.Value = Int(workimg5.Width / 4)
            ElseIf NUDBorder3.Value >= workimg5.Width - 3 Then
                NUDBorder3.Value = workimg5.Width - 3
                If NUDBorder2.Value >= NUDBorder3.Value Then
                    NUDBorder2.Value = NUDBorder3.Value - 10
                    If NUDBorder1.Value >= NUDBorder2.Value Then
                        NUDBorder1.Value = NUDBorder2.Value - 10
                    End If
                End If
            End If

            If NUDBorder2.Value <= NUDBorder1.Value Then
                If NUDBorder3.Value > NUDBorder1.Value + 6 Then
                    NUDBorder2.Value = NUDBorder1.Value + Int((NUDBorder3.Value - NUDBorder1.Value) / 2)
                Else
                    If NUDBorder1.Value > workimg5.Width - 10 Then
                        NUDBorder1.Value = workimg5.Width - 10
                    End If
                    ' Example: width 1200 with border 1 at 600 gives border 2 = 800 and border 3 =
                    ' 1000.
                    NUDBorder2.Value = NUDBorder1.Value + Int((workimg5.Width - NUDBorder1.Value) / 3)
                    NUDBorder3.Value = NUDBorder1.Value + Int((workimg5.Width - NUDBorder1.Value) / 3) * 2
                End If
            End If

            ' Last stage: border 3 at or before border 2 is placed halfway between border 2,
            ' capped at width - 5, and the right edge.
            If NUDBorder3.Value <= NUDBorder2.Value Then
                If NUDBorder2.Value > workimg5.Width - 5 Then
                    NUDBorder2.Value = workimg5.Width - 5
                End If
                NUDBorder3.Value = NUDBorder2.Value + Int((workimg5.Width - NUDBorder2.Value) / 2)
            End If

        Catch ex As Exception
            NUDBorder3.Value = Int(workimg5.Width / 4) * 3
            NUDBorder2.Value = Int(workimg5.Width / 4) * 2
            NUDBorder1.Value = Int(workimg5.Width / 4)
        End Try
        NUBorderON()
        RBBorder1.Checked = True
    End Sub

    Private Sub divide4()
        ' Works as divide3 does but with four parts and three gaps, so the preview is 9 pixels
        ' wider than the image. The crops require 0 < B1 < B2 < B3 < image width.
        GC.Collect()
        Dim pp As Single = (PanelDivideZoomMask.Height - 17) / workimg5.Height
        Dim cropRect As Rectangle

        cropRect.X = 0
        cropRect.Y = 0
        cropRect.Width = NUDBorder1.Value
        cropRect.Height = workimg5.Height
        tempdivide1 = workimg5.Clone(cropRect, Imaging.PixelFormat.Format24bppRgb)

        cropRect.X = NUDBorder1.Value
        cropRect.Y = 0
        cropRect.Width = NUDBorder2.Value - NUDBorder1.Value
        cropRect.Height = workimg5.Height
        tempdivide2 = workimg5.Clone(cropRect, Imaging.PixelFormat.Format24bppRgb)

        cropRect.X = NUDBorder2.Value
        cropRect.Y = 0
        cropRect.Width = NUDBorder3.Value - NUDBorder2.Value
        cropRect.Height = workimg5.Height
        tempdivide3 = workimg5.Clone(cropRect, Imaging.PixelFormat.Format24bppRgb)

        cropRect.X = NUDBorder3.Value
        cropRect.Y = 0
        cropRect.Width = workimg5.Width - NUDBorder3.Value
        cropRect.Height = workimg5.Height
        tempdivide4 = workimg5.Clone(cropRect, Imaging.PixelFormat.Format24bppRgb)

        Dim line As New Pen(Color.Black, 1)
        line.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        line.DashPattern = New Single() {6, 3, 6, 3}
        Dim line2 As New Pen(bordercolor, 1)

        workimg6 = New Bitmap(workimg5.Width + 9, PanelDivideZoomMask.Height - 17, Imaging.PixelFormat.Format32bppRgb)
        Dim g As Graphics = Graphics.FromImage(workimg6)
        g.Clear(Color.White)
        g.DrawImage(tempdivide1, 0, 0, tempdivide1.Width, pp * workimg5.Height)
        g.DrawLine(line, tempdivide1.Width, 0, tempdivide1.Width, pp * workimg5.Height)
        g.DrawLine(line, tempdivide1.Width + 2, 0, NUDBorder1.Value + 2, pp * workimg5.Height)

        g.DrawImage(tempdivide2, tempdivide1.Width + 3, 0, tempdivide2.Width, pp * workimg5.Height)
        g.DrawLine(line, tempdivide1.Width + 3 + tempdivide2.Width, 0, tempdivide1.Width + 3 + tempdivide2.Width, pp * workimg5.Height)
        g.DrawLine(line, tempdivide1.Width + 3 + tempdivide2.Width + 2, 0, tempdivide1.Width + 3 + tempdivide2.Width + 2, pp * workimg5.Height)

        g.DrawImage(tempdivide3, tempdivide1.Width + 3 + tempdivide2.Width + 3, 0, tempdivide3.Width, pp * workimg5.Height)
        g.DrawLine(line, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width, 0, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width, pp * workimg5.Height)
        g.DrawLine(line, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 2, 0, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 2, pp * workimg5.Height)

        g.DrawImage(tempdivide4, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 3, 0, tempdivide4.Width, pp * workimg5.Height)

        ' These highlight lines run the full bitmap height, panel height minus 17, and can mark
        ' borders 1 to 3.
        If RBBorder1.Checked Then
            g.DrawLine(line2, tempdivide1.Width + 1, 0, tempdivide1.Width + 1, PanelDivideZoomMask.Height - 17)
        ElseIf RBBorder2.Checked Then
            g.DrawLine(line2, tempdivide1.Width + 3 + tempdivide2.Width + 1, 0, tempdivide1.Width + 3 + tempdivide2.Width + 1, PanelDivideZoomMask.Height - 17)
        ElseIf RBBorder3.Checked Then
            g.DrawLine(line2, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 1, 0, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 1, PanelDivideZoomMask.Height - 17)
        End If
        g.Dispose()
        line.Dispose()
        line2.Dispose()

        PictureBoxDivideZoom.Size = New Size(workimg6.Width, workimg6.Height)
        PictureBoxDivideZoom.Image = workimg6
        ' Records the three borders used by this preview for the drag mapping in the mouse
        ' handler.
        CurrentDivBorder1 = CInt(NUDBorder1.Value)
        CurrentDivBorder2 = CInt(NUDBorder2.Value)
        CurrentDivBorder3 = CInt(NUDBorder3.Value)
        PictureBoxDivide.Refresh()
    End Sub

#End Region

End Class
