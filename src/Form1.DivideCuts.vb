' Splits the bitmap in workimg5 into up to five full-height vertical strips at four column
' positions held in NUDBorder1-4, and shows them side by side as a zoom preview in
' PictureBoxDivide. Changing a position runs its ValueChanged handler, which clamps the value
' against the image width and its neighbours, checks that border's radio button, rebuilds the
' preview for the piece count in ComboBoxDivNoX, and can scroll PanelDivideZoomMask to centre that
' border. setdivide5 repairs all four positions at once with the ValueChanged handlers detached,
' then reattaches them. The clear button sets all four positions to 1, which setdivide5 treats as
' "no positions yet". The fields bordercolor and zoomcolor are shared with the drawing code, and
' every colour change repaints and rebuilds the preview.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "分割機能"

#Region "5分割時-項目設定"

    ''' <summary>
    ''' Each assignment below would otherwise be clamped and redrawn before the repair finishes, so
    ''' the ValueChanged handlers are detached first. The repair runs in a fixed order: either
    ''' defaults or a clamp from the right, then three passes that each fix one neighbouring pair
    ''' from left to right.
    ''' </summary>
    Private Sub setdivide5()
        NUBorderOFF()
        Try
            ' All four at 1 is the cleared state. Int of a floating division gives the fifths:
            ' width 1003 gives 200, so the borders are 200, 400, 600 and 800, and the last strip
            ' is 203 wide.
            If NUDBorder1.Value = 1 And NUDBorder2.Value = 1 And NUDBorder3.Value = 1 And NUDBorder4.Value = 1 Then
                NUDBorder4.Value = Int(workimg5.Width / 5) * 4
                NUDBorder3.Value = Int(workimg5.Width / 5) * 3
                NUDBorder2.Value = Int(workimg5.Width / 5) * 2
                NUDBorder1.Value = Int(workimg5.Width / 5)
            Else

                ' Border 4 is pulled back to at least 3 px from the right edge. Then each lower
                ' border that now reaches the one above it moves 10 px below it, and the cascade
                ' stops at the first border that is still in order.
                If NUDBorder4.Value >= workimg5.Width - 3 Then
                    NUDBorder4.Value = workimg5.Width - 3

                    If NUDBorder3.Value >= NUDBorder4.Value Then
                        NUDBorder3.Value = NUDBorder4.Value - 10

                        If NUDBorder2.Value >= NUDBorder3.Value Then
                            NUDBorder2.Value = NUDBorder3.Value - 10

                            If NUDBorder1.Value >= NUDBorder2.Value Then
                                NUDBorder1.Value = NUDBorder2.Value - 10
                            End If
                        End If
                    End If
                End If
            End If

            ' If border 3 leaves room, border 2 goes midway between 1 and 3. With width 1000, b1
            ' 500, b2 400, b3 700: 700 > 506, so b2 = 500 + Int(200/2) = 600. If b3 were 450, the
            ' 500 px right of border 1 are split in quarters: b2 625, b3 750, b4 875.
            If NUDBorder2.Value <= NUDBorder1.Value Then
                If NUDBorder3.Value > NUDBorder1.Value + 6 Then
                    NUDBorder2.Value = NUDBorder1.Value + Int((NUDBorder3.Value - NUDBorder1.Value) / 2)
                Else
                    If NUDBorder1.Value > workimg5.Width - 15 Then
                        NUDBorder1.Value = workimg5.Width - 15
                    End If
                    NUDBorder2.Value = NUDBorder1.Value + Int((workimg5.Width - NUDBorder1.Value) / 4)
                    NUDBorder3.Value = NUDBorder1.Value + Int((workimg5.Width - NUDBorder1.Value) / 4) * 2
                    NUDBorder4.Value = NUDBorder1.Value + Int((workimg5.Width - NUDBorder1.Value) / 4) * 3
                End If
            End If

            ' This is the same repair for borders 2 and 3, using thirds of the space right of
            ' border 2. The cap of width-10 leaves room for the two borders after it.
            If NUDBorder3.Value <= NUDBorder2.Value Then
                If NUDBorder4.Value > NUDBorder2.Value + 6 Then
                    NUDBorder3.Value = NUDBorder2.Value + Int((NUDBorder4.Value - NUDBorder2.Value) / 2)
                Else
                    If NUDBorder2.Value > workimg5.Width - 10 Then
                        NUDBorder2.Value = workimg5.Width - 10
                    End If
                    NUDBorder3.Value = NUDBorder2.Value + Int((workimg5.Width - NUDBorder2.Value) / 3)
                    NUDBorder4.Value = NUDBorder2.Value + Int((workimg5.Width - NUDBorder2.Value) / 3) * 2
                End If
            End If

            ' Border 4 goes midway between border 3 and the right edge. With width 1000 and b3
            ' clamped to 995, b4 = 995 + Int(5/2) = 997.
            If NUDBorder4.Value <= NUDBorder3.Value Then
                If NUDBorder3.Value > workimg5.Width - 5 Then
                    NUDBorder3.Value = workimg5.Width - 5
                End If

                NUDBorder4.Value = NUDBorder3.Value + Int((workimg5.Width - NUDBorder3.Value) / 2)
            End If
        Catch ex As Exception
            ' NumericUpDown throws ArgumentOutOfRangeException when Value is set outside its
            ' Minimum/Maximum. Any exception here falls back to even fifths.
            NUDBorder4.Value = Int(workimg5.Width / 5) * 4
            NUDBorder3.Value = Int(workimg5.Width / 5) * 3
            NUDBorder2.Value = Int(workimg5.Width / 5) * 2
            NUDBorder1.Value = Int(workimg5.Width / 5)
        End Try

        ' This reattaches the handlers detached at the start. AddHandler and RemoveHandler must
        ' stay paired, or each change would run a handler more than once.
        NUBorderON()
        ' CheckedChanged fires only if cut 1 was not already checked. RBBorder_CheckedChanged then
        ' scrolls (when CheckBoxScrollA is on) and rebuilds the preview.
        RBBorder1.Checked = True
    End Sub

#End Region

#Region "5分割-処理"
    ''' <summary>
    ''' Strip 1 covers columns 0 to b1-1, each later strip starts at the previous border, and strip
    ''' 5 runs to the right edge. Each strip is copied as 24-bit RGB and laid out with a 3 px gap
    ''' after each of the first four, so the preview is 12 px wider than the source. Strip widths
    ''' are kept, and only heights are scaled.
    ''' </summary>
    Private Sub divide5()
        GC.Collect()
        ' A statement that throws is skipped and the next one runs. For example, if a Clone fails,
        ' that tempdivide field keeps the bitmap from the previous call.
        On Error Resume Next
        Dim ratio As Single
        ' Source height is scaled to the preview height (panel height minus 17). With a 617 px
        ' panel and a 1200 px image, ratio = 600/1200 = 0.5.
        ratio = (PanelDivideZoomMask.Height - 17) / workimg5.Height

        Dim rec1 As Rectangle
        rec1.X = 0
        rec1.Y = 0
        rec1.Width = NUDBorder1.Value
        rec1.Height = workimg5.Height
        tempdivide1 = workimg5.Clone(rec1, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim rec2 As Rectangle
        rec2.X = NUDBorder1.Value
        rec2.Y = 0
        rec2.Width = NUDBorder2.Value - NUDBorder1.Value
        rec2.Height = workimg5.Height
        tempdivide2 = workimg5.Clone(rec2, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim rec3 As Rectangle
        rec3.X = NUDBorder2.Value
        rec3.Y = 0
        rec3.Width = NUDBorder3.Value - NUDBorder2.Value
        rec3.Height = workimg5.Height
        tempdivide3 = workimg5.Clone(rec3, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim rec4 As Rectangle
        rec4.X = NUDBorder3.Value
        rec4.Y = 0
        rec4.Width = NUDBorder4.Value - NUDBorder3.Value
        rec4.Height = workimg5.Height
        tempdivide4 = workimg5.Clone(rec4, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim rec5 As Rectangle
        rec5.X = NUDBorder4.Value
        rec5.Y = 0
        rec5.Width = workimg5.Width - NUDBorder4.Value
        rec5.Height = workimg5.Height
        tempdivide5 = workimg5.Clone(rec5, System.Drawing.Imaging.PixelFormat.Format24bppRgb)

        ' A black dashed pen (6 on, 3 off) marks both edges of every gap. A solid 1 px pen in
        ' bordercolor marks only the selected border.
        Dim borderpen2 As Pen
        borderpen2 = New Pen(Color.Black, 1)
        borderpen2.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        borderpen2.DashPattern = New Single() {6, 3, 6, 3}
        Dim borderpen As Pen
        borderpen = New Pen(bordercolor, 1)
        workimg6 = New Bitmap(workimg5.Width + 12, PanelDivideZoomMask.Height - 17, System.Drawing.Imaging.PixelFormat.Format32bppRgb)  'ピクセルフォーマットは省略できます
        Dim G As Graphics = Graphics.FromImage(workimg6)
        G.Clear(System.Drawing.Color.White)
        ' Strip k is drawn at the sum of the earlier strip widths plus 3*(k-1), which equals
        ' border k-1 plus 3*(k-1). The gap after strip k has dashed lines at b_k+3(k-1) and 2 px
        ' further, with its centre at b1+1, b2+4, b3+7 and b4+10. The scroll methods use the same
        ' offsets.
        G.DrawImage(tempdivide1, 0, 0, tempdivide1.Width, ratio * workimg5.Height)
        G.DrawLine(borderpen2, tempdivide1.Width, 0, tempdivide1.Width, ratio * workimg5.Height)
        G.DrawLine(borderpen2, tempdivide1.Width + 2, 0, NUDBorder1.Value + 2, ratio * workimg5.Height)
        G.DrawImage(tempdivide2, tempdivide1.Width + 3, 0, tempdivide2.Width, ratio * workimg5.Height)
        G.DrawLine(borderpen2, tempdivide1.Width + 3 + tempdivide2.Width, 0, tempdivide1.Width + 3 + tempdivide2.Width, ratio * workimg5.Height)
        G.DrawLine(borderpen2, tempdivide1.Width + 3 + tempdivide2.Width + 2, 0, tempdivide1.Width + 3 + tempdivide2.Width + 2, ratio * workimg5.Height)
        G.DrawImage(tempdivide3, tempdivide1.Width + 3 + tempdivide2.Width + 3, 0, tempdivide3.Width, ratio * workimg5.Height)
        G.DrawLine(borderpen2, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width, 0, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width, ratio * workimg5.Height)
        G.DrawLine(borderpen2, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 2, 0, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 2, ratio * workimg5.Height)
        G.DrawImage(tempdivide4, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 3, 0, tempdivide4.Width, ratio * workimg5.Height)
        G.DrawLine(borderpen2, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 3 + tempdivide4.Width, 0, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 3 + tempdivide4.Width, ratio * workimg5.Height)
        G.DrawLine(borderpen2, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 3 + tempdivide4.Width + 2, 0, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 3 + tempdivide4.Width + 2, ratio * workimg5.Height)
        G.DrawImage(tempdivide5, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 3 + tempdivide4.Width + 3, 0, tempdivide5.Width, ratio * workimg5.Height)

        ' Only the checked border gets the coloured centre line, and nothing is drawn if no radio
        ' button is checked. Both ratio*height and panel height minus 17 equal the full preview
        ' height.
        If RBBorder1.Checked Then
            G.DrawLine(borderpen, tempdivide1.Width + 1, 0, tempdivide1.Width + 1, ratio * workimg5.Height)
        ElseIf RBBorder2.Checked Then
            G.DrawLine(borderpen, tempdivide1.Width + 3 + tempdivide2.Width + 1, 0, tempdivide1.Width + 3 + tempdivide2.Width + 1, PanelDivideZoomMask.Height - 17)
        ElseIf RBBorder3.Checked Then
            G.DrawLine(borderpen, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 1, 0, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 1, PanelDivideZoomMask.Height - 17)
        ElseIf RBBorder4.Checked Then
            G.DrawLine(borderpen, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 3 + tempdivide4.Width + 1, 0, tempdivide1.Width + 3 + tempdivide2.Width + 3 + tempdivide3.Width + 3 + tempdivide4.Width + 1, PanelDivideZoomMask.Height - 17)
        End If
        ' The Graphics object and pens are released here. workimg6 stays referenced as the
        ' PictureBox image, and the strips stay in the tempdivide fields.
        G.Dispose()
        borderpen2.Dispose()
        borderpen.Dispose()

        PictureBoxDivideZoom.Size = New System.Drawing.Size(workimg6.Width, workimg6.Height)
        PictureBoxDivideZoom.Image = workimg6

        ' This records the positions the preview was just drawn with, before PictureBoxDivide
        ' repaints.
        CurrentDivBorder1 = NUDBorder1.Value
        CurrentDivBorder2 = NUDBorder2.Value
        CurrentDivBorder3 = NUDBorder3.Value
        CurrentDivBorder4 = NUDBorder4.Value

        PictureBoxDivide.Refresh()

    End Sub
#End Region

#Region "項目コントロール"
    ''' <summary>
    ''' Selecting cut 1 here goes through RBBorder_CheckedChanged, which may scroll and redraw, so
    ''' it follows the clamping. Assigning Value inside this handler raises ValueChanged again,
    ''' and the nested call re-checks and redraws before this one continues.
    ''' </summary>
    Private Sub NUDBorder1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDBorder1.ValueChanged
        ' Clamping happens only while TabDispTill is 6. Otherwise any value passes through and is
        ' still drawn.
        If TabDispTill = 6 Then
            If NUDBorder1.Value >= workimg5.Width - 1 Then
                NUDBorder1.Value = workimg5.Width - 1
            End If
            ' The ComboBoxDivNoX index is the piece count minus 1 (index 1 calls divide2, index 4
            ' calls divide5), so index 2 or more means border 2 is in use. Only then is border 1
            ' kept 20 px below it: with b2 300, a value of 290 becomes 280.
            If NUDBorder1.Value >= NUDBorder2.Value - 20 Then
                If ComboBoxDivNoX.SelectedIndex >= 2 Then
                    NUDBorder1.Value = NUDBorder2.Value - 20
                End If
            ElseIf NUDBorder1.Value <= 1 Then
                NUDBorder1.Value = 1
            End If
        End If
        RBBorder1.Checked = True


        ' Index 0 redraws nothing.
        If ComboBoxDivNoX.SelectedIndex = 1 Then
            divide2()
        ElseIf ComboBoxDivNoX.SelectedIndex = 2 Then
            divide3()
        ElseIf ComboBoxDivNoX.SelectedIndex = 3 Then
            divide4()
        ElseIf ComboBoxDivNoX.SelectedIndex = 4 Then
            divide5()
        End If
        AutoScrollB(1)
    End Sub

    Private Sub NUDBorder2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDBorder2.ValueChanged
        ' The cap of width-1 keeps at least one column for the strip to the right.
        If TabDispTill = 6 Then
            If NUDBorder2.Value >= workimg5.Width - 1 Then
                NUDBorder2.Value = workimg5.Width - 1
            End If
            ' Cut 2 keeps 20 px below cut 3 only when cut 3 is in use (index 3 or more), and 20 px
            ' above cut 1 otherwise, though never past the last column but one.
            If NUDBorder2.Value >= NUDBorder3.Value - 20 And ComboBoxDivNoX.SelectedIndex >= 3 Then
                NUDBorder2.Value = NUDBorder3.Value - 20
            ElseIf NUDBorder2.Value <= NUDBorder1.Value + 20 Then
                NUDBorder2.Value = Math.Min(NUDBorder1.Value + 20, workimg5.Width - 1)
            End If
        End If
        RBBorder2.Checked = True


        ' Border 2 is used only from three pieces up, so the two-piece view (index 1) is not
        ' rebuilt here.
        If ComboBoxDivNoX.SelectedIndex = 2 Then
            divide3()
        ElseIf ComboBoxDivNoX.SelectedIndex = 3 Then
            divide4()
        ElseIf ComboBoxDivNoX.SelectedIndex = 4 Then
            divide5()
        End If
        AutoScrollB(2)
    End Sub

    Private Sub NUDBorder3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDBorder3.ValueChanged
        If TabDispTill = 6 Then
            If NUDBorder3.Value >= workimg5.Width - 1 Then
                NUDBorder3.Value = workimg5.Width - 1
            End If
            ' Border 3 stays 20 px below border 4 only in five-piece mode. Otherwise it stays 20
            ' px above border 2, capped at width-1.
            If NUDBorder3.Value >= NUDBorder4.Value - 20 And ComboBoxDivNoX.SelectedIndex >= 4 Then
                NUDBorder3.Value = NUDBorder4.Value - 20
            ElseIf NUDBorder3.Value <= NUDBorder2.Value + 20 Then
                NUDBorder3.Value = Math.Min(NUDBorder2.Value + 20, workimg5.Width - 1)
            End If
        End If
        RBBorder3.Checked = True


        ' Border 3 is used only by the four- and five-piece views.
        If ComboBoxDivNoX.SelectedIndex = 3 Then
            divide4()
        ElseIf ComboBoxDivNoX.SelectedIndex = 4 Then
            divide5()
        End If
        AutoScrollB(3)
    End Sub

    Private Sub NUDBorder4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDBorder4.ValueChanged
        ' The radio button is checked before clamping, so RBBorder_CheckedChanged may scroll to
        ' the unclamped value. The clamping assignment below re-enters this handler and redraws
        ' again.
        RBBorder4.Checked = True

        If TabDispTill = 6 Then
            If NUDBorder4.Value >= workimg5.Width - 1 Then
                NUDBorder4.Value = workimg5.Width - 1
            ElseIf NUDBorder4.Value <= NUDBorder3.Value + 20 Then
                NUDBorder4.Value = NUDBorder3.Value + 20
            End If
        End If


        ' Only the five-piece view uses border 4.
        If ComboBoxDivNoX.SelectedIndex = 4 Then
            divide5()
        End If
        AutoScrollB(4)
    End Sub


    Private Sub ButtonDivideClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDivideClear.Click

        Dim check As DialogResult
        check = MessageBox.Show("分割数・位置の設定をクリアしても良いですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If check = Windows.Forms.DialogResult.Yes Then
            ' The piece count is reset to index 0, which the divide dispatch treats as "draw
            ' nothing".
            ComboBoxDivNoX.SelectedIndex = 0
            ' The handlers are detached so that setting 1 is neither clamped (border 2 would be
            ' pushed to b1+20) nor redrawn. All four at 1 is the marker that setdivide5 replaces
            ' with even fifths.
            RemoveHandler NUDBorder1.ValueChanged, AddressOf NUDBorder1_ValueChanged
            RemoveHandler NUDBorder2.ValueChanged, AddressOf NUDBorder2_ValueChanged
            RemoveHandler NUDBorder3.ValueChanged, AddressOf NUDBorder3_ValueChanged
            RemoveHandler NUDBorder4.ValueChanged, AddressOf NUDBorder4_ValueChanged
            NUDBorder1.Value = 1
            NUDBorder2.Value = 1
            NUDBorder3.Value = 1
            NUDBorder4.Value = 1
            AddHandler NUDBorder1.ValueChanged, AddressOf NUDBorder1_ValueChanged
            AddHandler NUDBorder2.ValueChanged, AddressOf NUDBorder2_ValueChanged
            AddHandler NUDBorder3.ValueChanged, AddressOf NUDBorder3_ValueChanged
            AddHandler NUDBorder4.ValueChanged, AddressOf NUDBorder4_ValueChanged
        End If
    End Sub

    ''' <summary>
    ''' This dispatches on the piece-count index to the matching divide method, and any other index
    ''' does nothing. The colour and radio handlers use it to rebuild the preview.
    ''' </summary>
    Private Sub redivide()
        If ComboBoxDivNoX.SelectedIndex = 1 Then
            divide2()
        ElseIf ComboBoxDivNoX.SelectedIndex = 2 Then
            divide3()
        ElseIf ComboBoxDivNoX.SelectedIndex = 3 Then
            divide4()
        ElseIf ComboBoxDivNoX.SelectedIndex = 4 Then
            divide5()
        End If
    End Sub

    ''' <summary>
    ''' The Handles clauses attach one subscription at construction. Each AddHandler adds another
    ''' one, so this must only follow NUBorderOFF.
    ''' </summary>
    Private Sub NUBorderON()
        AddHandler NUDBorder1.ValueChanged, AddressOf NUDBorder1_ValueChanged
        AddHandler NUDBorder2.ValueChanged, AddressOf NUDBorder2_ValueChanged
        AddHandler NUDBorder3.ValueChanged, AddressOf NUDBorder3_ValueChanged
        AddHandler NUDBorder4.ValueChanged, AddressOf NUDBorder4_ValueChanged

    End Sub
    Private Sub NUBorderOFF()
        RemoveHandler NUDBorder1.ValueChanged, AddressOf NUDBorder1_ValueChanged
        RemoveHandler NUDBorder2.ValueChanged, AddressOf NUDBorder2_ValueChanged
        RemoveHandler NUDBorder3.ValueChanged, AddressOf NUDBorder3_ValueChanged
        RemoveHandler NUDBorder4.ValueChanged, AddressOf NUDBorder4_ValueChanged
    End Sub

    ''' <summary>
    ''' This works like NUBorderON: pair it with RBBorderOFF so RBBorder_CheckedChanged runs once
    ''' per change.
    ''' </summary>
    Private Sub RBBorderON()

        AddHandler RBBorder1.CheckedChanged, AddressOf RBBorder_CheckedChanged
        AddHandler RBBorder2.CheckedChanged, AddressOf RBBorder_CheckedChanged
        AddHandler RBBorder3.CheckedChanged, AddressOf RBBorder_CheckedChanged
        AddHandler RBBorder4.CheckedChanged, AddressOf RBBorder_CheckedChanged
    End Sub
    Private Sub RBBorderOFF()
        RemoveHandler RBBorder1.CheckedChanged, AddressOf RBBorder_CheckedChanged
        RemoveHandler RBBorder2.CheckedChanged, AddressOf RBBorder_CheckedChanged
        RemoveHandler RBBorder3.CheckedChanged, AddressOf RBBorder_CheckedChanged
        RemoveHandler RBBorder4.CheckedChanged, AddressOf RBBorder_CheckedChanged
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button being unchecked and for the one being checked. Only
    ''' the checked one scrolls, but both events call redivide, so switching borders rebuilds the
    ''' preview twice. sender is Object, so Checked and name are resolved late-bound at run time.
    ''' </summary>
    Private Sub RBBorder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBBorder4.CheckedChanged, RBBorder3.CheckedChanged, RBBorder2.CheckedChanged, RBBorder1.CheckedChanged
        Dim moveto As Point
        If sender.Checked = True Then
            If CheckBoxScrollA.Checked Then
                If sender.name = "RBBorder1" Then
                    ' Scrolling puts the border's gap centre (border + 3*(k-1) + 1) in the middle
                    ' of the panel. With b2 400 and a 600 px panel, X = 404 - 300 = 104.
                    moveto.X = NUDBorder1.Value + 1 - Int(PanelDivideZoomMask.Width / 2)
                ElseIf sender.name = "RBBorder2" Then
                    moveto.X = NUDBorder2.Value + 4 - Int(PanelDivideZoomMask.Width / 2)
                ElseIf sender.name = "RBBorder3" Then
                    moveto.X = NUDBorder3.Value + 7 - Int(PanelDivideZoomMask.Width / 2)
                ElseIf sender.name = "RBBorder4" Then
                    moveto.X = NUDBorder4.Value + 10 - Int(PanelDivideZoomMask.Width / 2)
                End If
                moveto.Y = 0
                PanelDivideZoomMask.AutoScrollPosition = moveto
            End If
        End If
        redivide()
    End Sub

    ''' <summary>
    ''' This uses the same centring offsets as RBBorder_CheckedChanged but is gated by
    ''' CheckBoxScrollB. The ValueChanged handlers call it after rebuilding, so the scroll fits the
    ''' new preview width.
    ''' </summary>
    Private Sub AutoScrollB(ByVal number As Integer)
        Dim moveto As Point
        If CheckBoxScrollB.Checked Then
            If number = 1 Then
                moveto.X = NUDBorder1.Value + 1 - Int(PanelDivideZoomMask.Width / 2)
            ElseIf number = 2 Then
                moveto.X = NUDBorder2.Value + 4 - Int(PanelDivideZoomMask.Width / 2)
            ElseIf number = 3 Then
                moveto.X = NUDBorder3.Value + 7 - Int(PanelDivideZoomMask.Width / 2)
            ElseIf number = 4 Then
                moveto.X = NUDBorder4.Value + 10 - Int(PanelDivideZoomMask.Width / 2)
            End If
            moveto.Y = 0
            PanelDivideZoomMask.AutoScrollPosition = moveto
        End If
    End Sub

    ''' <summary>
    ''' This is identical to AutoScrollB except that CheckBoxScrollC controls it.
    ''' </summary>
    Private Sub AutoScrollC(ByVal number As Integer)
        Dim moveto As Point
        If CheckBoxScrollC.Checked Then
            If number = 1 Then
                moveto.X = NUDBorder1.Value + 1 - Int(PanelDivideZoomMask.Width / 2)
            ElseIf number = 2 Then
                moveto.X = NUDBorder2.Value + 4 - Int(PanelDivideZoomMask.Width / 2)
            ElseIf number = 3 Then
                moveto.X = NUDBorder3.Value + 7 - Int(PanelDivideZoomMask.Width / 2)
            ElseIf number = 4 Then
                moveto.X = NUDBorder4.Value + 10 - Int(PanelDivideZoomMask.Width / 2)
            End If
            moveto.Y = 0
            PanelDivideZoomMask.AutoScrollPosition = moveto
        End If
    End Sub

    ''' <summary>
    ''' This centres only border 1's gap (b1 + 1), and only when CheckBoxScrollA is checked.
    ''' </summary>
    Private Sub GoToBorder1()
        Dim moveto As Point
        If CheckBoxScrollA.Checked Then
            moveto.X = NUDBorder1.Value + 1 - Int(PanelDivideZoomMask.Width / 2)
            moveto.Y = 0
            PanelDivideZoomMask.AutoScrollPosition = moveto
        End If
    End Sub


    ''' <summary>
    ''' The handler also runs when this button is unchecked. bordercolor is then left unchanged, but
    ''' the form still repaints and rebuilds. Alpha 128 makes the line half transparent.
    ''' </summary>
    Private Sub RBBorderColorRed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBBorderColorRed.CheckedChanged
        If RBBorderColorRed.Checked Then
            bordercolor = System.Drawing.Color.FromArgb(128, Color.Red)
        End If
        PictureBoxDivide.Refresh()
        redivide()
    End Sub
    ''' <summary>
    ''' This follows the same pattern as the red choice, with a half-transparent blue.
    ''' </summary>
    Private Sub RBBorderColorBlue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBBorderColorBlue.CheckedChanged
        If RBBorderColorBlue.Checked Then
            bordercolor = System.Drawing.Color.FromArgb(128, Color.Blue)
        End If
        PictureBoxDivide.Refresh()
        redivide()
    End Sub
    ''' <summary>
    ''' The custom colour is kept as TextBoxBorderColor's BackColor and applied at alpha 128.
    ''' </summary>
    Private Sub RBBorderColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBBorderColor.CheckedChanged
        If RBBorderColor.Checked Then
            bordercolor = System.Drawing.Color.FromArgb(128, TextBoxBorderColor.BackColor)
        End If
        PictureBoxDivide.Refresh()
        redivide()
    End Sub

    ''' <summary>
    ''' The dialog's colour is stored opaque. Setting RBBorderColor.Checked raises its handler only
    ''' if that button was not already checked, and the handler then replaces bordercolor with the
    ''' alpha-128 version. If it was already checked, the opaque colour stays.
    ''' </summary>
    Private Sub ButtonBorderColorSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBorderColorSelect.Click
        Dim cd As New ColorDialog
        cd.Color = TextBoxBorderColor.BackColor

        If cd.ShowDialog() = DialogResult.OK Then
            bordercolor = cd.Color
            TextBoxBorderColor.BackColor = bordercolor
            RBBorderColor.Checked = True
        End If
        PictureBoxDivide.Refresh()
        redivide()
    End Sub



    ''' <summary>
    ''' divide5 never reads zoomcolor, so a change shows up through the PictureBoxDivide repaint.
    ''' The unchecked-button case behaves as it does for the border colours.
    ''' </summary>
    Private Sub RBDivZoomColorPink_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBDivZoomColorPink.CheckedChanged
        If RBDivZoomColorPink.Checked Then
            zoomcolor = System.Drawing.Color.FromArgb(128, Color.Pink)
        End If
        PictureBoxDivide.Refresh()
        redivide()
    End Sub

    Private Sub RBDivZoomColorLime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBDivZoomColorLime.CheckedChanged
        If RBDivZoomColorLime.Checked Then
            zoomcolor = System.Drawing.Color.FromArgb(128, Color.Lime)
        End If
        PictureBoxDivide.Refresh()
        redivide()
    End Sub

    ''' <summary>
    ''' The custom zoom colour is kept as TextBoxDivZoomColor's BackColor and applied at alpha 128.
    ''' </summary>
    Private Sub RBDivZoomColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBDivZoomColor.CheckedChanged
        If RBDivZoomColor.Checked Then
            zoomcolor = System.Drawing.Color.FromArgb(128, TextBoxDivZoomColor.BackColor)
        End If
        PictureBoxDivide.Refresh()
        redivide()
    End Sub

    ''' <summary>
    ''' As with the border colour, the colour stays opaque unless RBDivZoomColor was unchecked
    ''' before, in which case its handler reapplies alpha 128.
    ''' </summary>
    Private Sub ButtonDivZoomColorSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDivZoomColorSelect.Click
        Dim cd As New ColorDialog
        cd.Color = TextBoxDivZoomColor.BackColor

        If cd.ShowDialog() = DialogResult.OK Then
            zoomcolor = cd.Color
            TextBoxDivZoomColor.BackColor = zoomcolor
            RBDivZoomColor.Checked = True
        End If
        PictureBoxDivide.Refresh()
        redivide()
    End Sub


#End Region

#End Region

End Class
