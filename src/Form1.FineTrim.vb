' Implements the fine-trim step and the hand-off to the divide step of a multi-tab image workflow.
' Dragging inside the edge boxes of a 3x3 grid of picture boxes rewrites the four Fine numeric
' boxes, which hold a 1-based crop rectangle over the working image. PictureBoxMM paints a scaled,
' semi-transparent marker frame. next5 and filesave5dash both cut that rectangle out of workimg4
' into workimg5. next5 then opens tab 6, where CBselect enables one to four border controls by the
' chosen division count and showzoom builds a stretched copy of workimg5 for the zoom view.
Option Strict On
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '各ステップ　会席 

    Private Sub PBMR_Mouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxMR.MouseDown, PictureBoxMR.MouseMove
        ' Because MouseMove is handled as well as MouseDown, the crop updates continuously while
        ' the left button is held, and plain hovering is ignored. Dragging in the middle-right box
        ' moves only the right edge, so StartX stays fixed and only the width changes.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            'データ設定
            MousePos = e

            '縦補正
            If MousePos.X < 1 Then
                ' Clamping keeps the position in 1 to Width - offset3Dborder + 1, so dragging past
                ' either side of the box pins the edge instead of running off.
                CalcPos_X = 1
            ElseIf MousePos.X > PictureBoxMR.Width - offset3Dborder + 1 Then
                CalcPos_X = PictureBoxMR.Width - offset3Dborder + 1
            Else
                CalcPos_X = MousePos.X
            End If

            ' The ValueChanged handlers are detached so the programmatic writes below do not run
            ' their code; they are reattached after both values are final.
            RemoveHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
            RemoveHandler NUDWidthFine.ValueChanged, AddressOf NUDWidthFine_ValueChanged

            '縦（幅）変更
            NUDWidthFine.Value = workimg3.Width - NUDStartXFine.Value - PictureBoxMR.Width + CalcPos_X + offset3Dborder
            ' The box shows the rightmost columns of workimg3, so the right edge is imgW - boxW +
            ' x + offset3Dborder - 1. Example, assuming offset3Dborder = 4, imgW 1000, box 200 and
            ' StartX 1: x = 197 gives width 1000 and right edge 1000. The check caps the right
            ' edge at imgW.
            If NUDWidthFine.Value + NUDStartXFine.Value - 1 > workimg3.Width Then
                NUDWidthFine.Value = workimg3.Width - NUDStartXFine.Value + 1
            End If

            AddHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
            AddHandler NUDWidthFine.ValueChanged, AddressOf NUDWidthFine_ValueChanged

            'マーカー表示
            disprectfine()
        End If
    End Sub

    Private Sub PBBL_Mouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxBL.MouseDown, PictureBoxBL.MouseMove
        ' The bottom-left box moves two edges: the bottom edge from Y and the left edge from X.
        ' The right edge is held in place.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            'データ設定
            MousePos = e

            '横補正
            If MousePos.Y < 1 Then
                CalcPos_Y = 1
            ElseIf MousePos.Y > PictureBoxBL.Height - offset3Dborder + 1 Then
                CalcPos_Y = PictureBoxBL.Height - offset3Dborder + 1
            Else
                CalcPos_Y = MousePos.Y
            End If

            '縦補正
            If MousePos.X < 1 Then
                ' The X range stops at Width - offset3Dborder, one less than the Y range, so the
                ' left edge is one column narrower than the other drags allow.
                CalcPos_X = 1
            ElseIf MousePos.X > PictureBoxBL.Width - offset3Dborder Then
                CalcPos_X = PictureBoxBL.Width - offset3Dborder
            Else
                CalcPos_X = MousePos.X
            End If

            RemoveHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
            RemoveHandler NUDWidthFine.ValueChanged, AddressOf NUDWidthFine_ValueChanged
            RemoveHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
            RemoveHandler NUDHeightFine.ValueChanged, AddressOf NUDHeightFine_ValueChanged

            '横（高）変更
            NUDHeightFine.Value = workimg3.Height - NUDStartYFine.Value - PictureBoxBL.Height + CalcPos_Y + offset3Dborder
            '縦（幅）変更
            TempEndPosX = CInt(NUDStartXFine.Value + NUDWidthFine.Value - 1)  '仮想終点を残しておく
            ' TempEndPosX is taken before either value changes, so the right edge survives the
            ' move. Example: StartX 10 and width 500 give end 509; dragging to x = 30 gives width
            ' 480 and StartX 30, still ending at 509. Width is written before StartX.
            NUDWidthFine.Value = TempEndPosX - CalcPos_X + 1
            NUDStartXFine.Value = CalcPos_X

            AddHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
            AddHandler NUDWidthFine.ValueChanged, AddressOf NUDWidthFine_ValueChanged
            AddHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
            AddHandler NUDHeightFine.ValueChanged, AddressOf NUDHeightFine_ValueChanged


            'マーカー表示
            disprectfine()
        End If
    End Sub

    ''' <summary>
    ''' The bottom-middle box changes only the height. The bottom row of the box maps to the bottom
    ''' rows of workimg3, just as the right box maps to the rightmost columns.
    ''' </summary>
    Private Sub PBBM_Mouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxBM.MouseDown, PictureBoxBM.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            'データ設定
            MousePos = e

            '横補正
            If MousePos.Y < 1 Then
                CalcPos_Y = 1
            ElseIf MousePos.Y > PictureBoxBM.Height - offset3Dborder + 1 Then
                CalcPos_Y = PictureBoxBM.Height - offset3Dborder + 1
            Else
                CalcPos_Y = MousePos.Y
            End If


            RemoveHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
            RemoveHandler NUDHeightFine.ValueChanged, AddressOf NUDHeightFine_ValueChanged

            '横（高）変更
            NUDHeightFine.Value = workimg3.Height - NUDStartYFine.Value - PictureBoxBM.Height + CalcPos_Y + offset3Dborder

            AddHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
            AddHandler NUDHeightFine.ValueChanged, AddressOf NUDHeightFine_ValueChanged


            'マーカー表示
            disprectfine()

        End If
    End Sub

    ''' <summary>
    ''' The bottom-right box combines the bottom-middle height rule with the middle-right width
    ''' rule. Only the width gets the overflow cap afterwards.
    ''' </summary>
    Private Sub PBBR_Mouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxBR.MouseDown, PictureBoxBR.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            'データ設定
            MousePos = e

            '横補正
            If MousePos.Y < 1 Then
                CalcPos_Y = 1
            ElseIf MousePos.Y > PictureBoxBL.Height - offset3Dborder + 1 Then
                CalcPos_Y = PictureBoxBM.Height - offset3Dborder + 1
            Else
                CalcPos_Y = MousePos.Y
            End If

            '縦補正
            If MousePos.X < 1 Then
                CalcPos_X = 1
            ElseIf MousePos.X > PictureBoxBR.Width - offset3Dborder + 1 Then
                CalcPos_X = PictureBoxBR.Width - offset3Dborder + 1
            Else
                CalcPos_X = MousePos.X
            End If


            RemoveHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
            RemoveHandler NUDWidthFine.ValueChanged, AddressOf NUDWidthFine_ValueChanged
            RemoveHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
            RemoveHandler NUDHeightFine.ValueChanged, AddressOf NUDHeightFine_ValueChanged

            '横（高）変更
            NUDHeightFine.Value = workimg3.Height - NUDStartYFine.Value - PictureBoxBL.Height + CalcPos_Y + offset3Dborder
            '縦（幅）変更
            NUDWidthFine.Value = workimg3.Width - NUDStartXFine.Value - PictureBoxBR.Width + CalcPos_X + offset3Dborder
            If NUDWidthFine.Value + NUDStartXFine.Value - 1 > workimg3.Width Then
                NUDWidthFine.Value = workimg3.Width - NUDStartXFine.Value + 1
            End If

            AddHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
            AddHandler NUDWidthFine.ValueChanged, AddressOf NUDWidthFine_ValueChanged
            AddHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
            AddHandler NUDHeightFine.ValueChanged, AddressOf NUDHeightFine_ValueChanged

            'マーカー表示
            disprectfine()
        End If
    End Sub

    ''' <summary>
    ''' The dialog opens on the current custom colour. Choosing OK stores the colour and selects the
    ''' custom-colour radio button, which also triggers a repaint through its CheckedChanged
    ''' handler.
    ''' </summary>
    Private Sub ButtonPenColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPenColor.Click
        Dim dialog As New ColorDialog

        dialog.Color = TextBoxPenColor.BackColor
        If dialog.ShowDialog() = DialogResult.OK Then
            PenColor = dialog.Color
            TextBoxPenColor.BackColor = PenColor
            'ラジオボタン変更
            RadioButtonPenColor.Checked = True
        End If
        ' The marker is repainted even when the dialog is cancelled.
        PictureBoxMM.Refresh()
    End Sub

    ''' <summary>
    ''' One handler serves all three colour radio buttons. The paint handler reads the checked
    ''' button itself, so a repaint is all that is needed.
    ''' </summary>
    Private Sub RadioButtonPenColor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonPenColor.CheckedChanged, RadioButtonPenLime.CheckedChanged, RadioButtonPenPink.CheckedChanged
        ' ラジオボタンのチェック状態が変わった時

        'マーカー表示
        PictureBoxMM.Refresh()
    End Sub


    ''' <summary>
    ''' PenColor is re-derived on every paint from whichever radio button is checked. If none is
    ''' checked, the last stored colour is kept.
    ''' </summary>
    Private Sub PictureBoxMM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxMM.Paint
        ' マーカー表示
        'クリックしたカラーラジオボタンの色を変える
        If RadioButtonPenPink.Checked = True Then
            PenColor = Color.Pink
        ElseIf RadioButtonPenLime.Checked = True Then
            PenColor = Color.Lime
        ElseIf RadioButtonPenColor.Checked = True Then
            PenColor = TextBoxPenColor.BackColor
        End If
        ' Alpha 128 of 255 makes the dashed lines half transparent over the preview. The pen is
        ' created for each paint and disposed at the end.
        Dim pen As New Pen(Color.FromArgb(128, PenColor), 2)    '128で半透明（0-255)
        pen.DashStyle = Drawing2D.DashStyle.Dash
        pen.DashPattern = New Single() {2, 1, 2, 1}

        Dim Scale As Single
        Dim shift1, shift2, shift3 As Integer
        ' This compares the aspect ratios of the image and the box to choose between fitting by
        ' height, with side margins shift3, and fitting by width, with top and bottom margins.
        ' shift1 and shift2 are the UL box size converted into preview pixels. They place four
        ' inner lines showing how much of the image the edge boxes cover.
        If workimg4.Height / workimg4.Width > PictureBoxMM.Height / PictureBoxMM.Width Then
            Scale = CSng(workimg4.Height / (PictureBoxMM.Height - offset3Dborder))

            shift1 = CInt(Int(PictureBoxUL.Width / Scale))
            shift2 = CInt(Int(PictureBoxUL.Height / Scale))
            shift3 = CInt(Int((PictureBoxMM.Width - offset3Dborder - workimg4.Width / Scale) / 2))

            e.Graphics.DrawRectangle(pen, shift3, 1, PictureBoxMM.Width - (shift3 * 2) - offset3Dborder, PictureBoxMM.Height - offset3Dborder - 1)
            e.Graphics.DrawLine(pen, shift3 + shift1 + 1, 1, shift3 + shift1 + 1, PictureBoxMM.Height - offset3Dborder)
            e.Graphics.DrawLine(pen, PictureBoxMM.Width - shift1 - shift3 - offset3Dborder + 1, 1, PictureBoxMM.Width - shift1 - shift3 - offset3Dborder + 1, PictureBoxMM.Height - offset3Dborder)
            e.Graphics.DrawLine(pen, shift3, shift2 + 1, PictureBoxMM.Width - shift3 - offset3Dborder, shift2 + 1)
            e.Graphics.DrawLine(pen, shift3, PictureBoxMM.Height - shift2 - offset3Dborder, PictureBoxMM.Width - shift3 - offset3Dborder, PictureBoxMM.Height - shift2 - offset3Dborder)
        Else
            ' Example, assuming offset3Dborder = 4: image 4000x3000 in a 404x304 box. The ratio
            ' 0.75 is not above about 0.752, so this branch runs with Scale 10. A 404-wide UL box
            ' gives shift1 40, and shift3 = Int((300 - 300) / 2) + 1 = 1.
            Scale = CSng(workimg4.Width / (PictureBoxMM.Width - offset3Dborder))

            shift1 = CInt(Int(PictureBoxUL.Width / Scale))
            shift2 = CInt(Int(PictureBoxUL.Height / Scale))
            shift3 = CInt(Int((PictureBoxMM.Height - offset3Dborder - workimg4.Height / Scale) / 2) + 1)

            e.Graphics.DrawRectangle(pen, 1, shift3, PictureBoxMM.Width - offset3Dborder - 1, PictureBoxMM.Height - (shift3 * 2) - offset3Dborder)
            e.Graphics.DrawLine(pen, shift1 + 1, shift3, shift1 + 1, PictureBoxMM.Height - shift3 - offset3Dborder)
            e.Graphics.DrawLine(pen, PictureBoxMM.Width - offset3Dborder - shift1 + 1, shift3, PictureBoxMM.Width - offset3Dborder - shift1 + 1, PictureBoxMM.Height - shift3 - offset3Dborder)
            e.Graphics.DrawLine(pen, 1, shift3 + shift2, PictureBoxMM.Width - offset3Dborder, shift3 + shift2)
            e.Graphics.DrawLine(pen, 1, PictureBoxMM.Height - shift3 - shift2 - offset3Dborder, PictureBoxMM.Width - offset3Dborder, PictureBoxMM.Height - shift3 - shift2 - offset3Dborder)

        End If
        pen.Dispose()
    End Sub

    ''' <summary>
    ''' Windows moves a minimized form to a Left of -32000, so the threshold skips the relayout
    ''' while minimized.
    ''' </summary>
    Private Sub PanelFine_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelFine.SizeChanged
        ' Panel_Fineサイズ変更時
        If Me.Left > -16000 Then
            'Panel_fine表示中
            PanelFineSizeAdjust()
        End If

    End Sub

    ''' <summary>
    ''' Lays the nine boxes out as equal cells with 4-pixel gaps, using the panel size minus 8 for
    ''' the two gaps. Example: a 608x458 panel gives 200x150 cells with left edges 0, 204 and 408.
    ''' Int truncates, so up to 2 spare pixels stay on the right or bottom.
    ''' </summary>
    Private Sub PanelFineSizeAdjust()
        Dim EndPosX As Integer
        Dim EndPosY As Integer

        EndPosX = CInt(Int((PanelFine.Width - 8) / 3))
        EndPosY = CInt(Int((PanelFine.Height - 8) / 3))

        PictureBoxUL.SetBounds(0, 0, EndPosX, EndPosY)
        PictureBoxUM.SetBounds(EndPosX + 4, 0, EndPosX, EndPosY)
        PictureBoxUR.SetBounds((EndPosX + 4) * 2, 0, EndPosX, EndPosY)
        PictureBoxML.SetBounds(0, EndPosY + 4, EndPosX, EndPosY)
        PictureBoxMM.SetBounds(EndPosX + 4, EndPosY + 4, EndPosX, EndPosY)
        PictureBoxMR.SetBounds((EndPosX + 4) * 2, EndPosY + 4, EndPosX, EndPosY)
        PictureBoxBL.SetBounds(0, (EndPosY + 4) * 2, EndPosX, EndPosY)
        PictureBoxBM.SetBounds(EndPosX + 4, (EndPosY + 4) * 2, EndPosX, EndPosY)
        PictureBoxBR.SetBounds((EndPosX + 4) * 2, (EndPosY + 4) * 2, EndPosX, EndPosY)

        ' The grid contents and the marker are redrawn only once the workflow has reached the
        ' fine-trim tab; before that, only the layout changes.
        If TabDispTill > 4 Then
            'Panel_Fine表示中
            'マーカー再表示
            drawnine(workimg4)
            disprectfine()
        End If
    End Sub

    Private Sub Buttonnext5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext5.Click
        next5()
    End Sub

    Private Sub Buttonback5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBack5.Click
        back5()
    End Sub

    ''' <summary>
    ''' KeyCode excludes modifiers, so Ctrl+S arrives here as S and falls through to Case Else.
    ''' There KeyData, which includes modifiers, is compared against the exact combination.
    ''' </summary>
    Private Sub PictureBoxMM_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PictureBoxMM.KeyUp
        Select Case e.KeyCode
            Case Keys.Enter
                next5()
            Case Keys.Add
                next5()
            Case Keys.Space
                next5()
            Case Keys.Back
                back5()
            Case Keys.Subtract
                back5()
            Case Keys.Delete
                back5()
            Case Else
                If e.KeyData = (Keys.S Or Keys.Control) Then
                    filesave5dash()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Each arrow key shifts the start by one pixel without changing the size, so the whole
    ''' rectangle moves. These writes keep the ValueChanged handlers attached, unlike the mouse
    ''' drags.
    ''' </summary>
    Private Sub PictureBoxMM_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles PictureBoxMM.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.Up
                ' Up is allowed only while StartY is above 1 and the bottom edge stays below the
                ' last box-height's worth of rows, which are the rows the bottom boxes show.
                If NUDStartYFine.Value > 1 AndAlso NUDStartYFine.Value + NUDHeightFine.Value - 1 > workimg4.Height - PictureBoxMM.Height + offset3Dborder Then
                    NUDStartYFine.Value -= 1
                End If
                ' IsInputKey = True delivers arrow keys to the control instead of letting them
                ' move focus to the next control.
                e.IsInputKey = True
            Case Keys.Down
                ' Down is allowed only while the bottom edge is inside the image and StartY is
                ' still within the rows the top boxes show.
                If NUDStartYFine.Value + NUDHeightFine.Value - 1 < workimg4.Height AndAlso NUDStartYFine.Value < PictureBoxUM.Height - offset3Dborder Then
                    NUDStartYFine.Value += 1
                End If
                e.IsInputKey = True
            Case Keys.Right
                If NUDStartXFine.Value + NUDWidthFine.Value - 1 < workimg4.Width AndAlso NUDStartXFine.Value < PictureBoxUL.Width - offset3Dborder Then
                    NUDStartXFine.Value += 1
                End If
                e.IsInputKey = True
            Case Keys.Left
                If NUDStartXFine.Value > 1 AndAlso NUDStartXFine.Value + NUDWidthFine.Value - 1 > workimg4.Width - PictureBoxMM.Width + offset3Dborder Then
                    NUDStartXFine.Value -= 1
                End If
                e.IsInputKey = True
        End Select
    End Sub
    Private Sub PictureBoxMM_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxMM.MouseUp
        ' The extended mouse buttons act as next and back, the same as the buttons and keys.
        If e.Button = Windows.Forms.MouseButtons.XButton1 Then
            next5()
        ElseIf e.Button = Windows.Forms.MouseButtons.XButton2 Then
            back5()
        End If
    End Sub

    Private Sub PictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxUL.MouseUp, PictureBoxUM.MouseUp, PictureBoxUR.MouseUp, PictureBoxML.MouseUp, PictureBoxMR.MouseUp, PictureBoxBR.MouseUp, PictureBoxBM.MouseUp, PictureBoxBL.MouseUp
        If e.Button = Windows.Forms.MouseButtons.XButton1 Then
            next5()
        ElseIf e.Button = Windows.Forms.MouseButtons.XButton2 Then
            back5()
        End If
    End Sub

    ''' <summary>
    ''' Goes forward to the divide step: it calls rotatefine, crops, prepares the divide view and
    ''' switches to tab 6.
    ''' </summary>
    Private Sub next5()
        '会席へ
        rotatefine()
        ' Tab 6 is added only the first time the workflow gets this far; TabDispTill records the
        ' furthest tab shown.
        If TabDispTill = 5 Then
            TabControl1.TabPages.Add(TabPage6)
            TabDispTill = 6
        End If

        'まず画像ファイルを生成する
        Dim makeRct As New Rectangle()
        ' The numeric boxes are 1-based, and Rectangle passed to Bitmap.Clone is 0-based, so one
        ' is subtracted from X and Y. Example: StartX 1 and width 800 copy columns 0 to 799.
        makeRct.X = CInt(NUDStartXFine.Value - 1)
        makeRct.Y = CInt(NUDStartYFine.Value - 1)
        makeRct.Width = CInt(NUDWidthFine.Value)
        makeRct.Height = CInt(NUDHeightFine.Value)
        workimg5 = workimg4.Clone(makeRct, Imaging.PixelFormat.Format24bppRgb)

        'Panel_divideに各ビットマップ貼り付け
        PictureBoxDivide.SizeMode = PictureBoxSizeMode.Zoom
        PictureBoxDivide.Image = workimg5

        ' Indexes 1 to 4 map to setdivide2 to setdivide5. Index 0, no division, runs none of them.
        If ComboBoxDivNoX.SelectedIndex = 1 Then
            setdivide2()
        ElseIf ComboBoxDivNoX.SelectedIndex = 2 Then
            setdivide3()
        ElseIf ComboBoxDivNoX.SelectedIndex = 3 Then
            setdivide4()
        ElseIf ComboBoxDivNoX.SelectedIndex = 4 Then
            setdivide5()
        End If

        showzoom()
        redivide()

        TabControl1.SelectedIndex = 5   'tab7表示
        PictureBoxDivide.Focus()    'マウスホイール有効
        workflow(6)

        ' Saved tab-6 settings are applied only on the first entry, and only when the
        ' clear-settings box is unchecked.
        If TabDispTillFirst = 5 Then
            If CheckBoxClearSetting.Checked = False Then
                SetIniTab6()
            End If
            TabDispTillFirst = 6
        End If

        ' Setting SelectedIndex to its current value raises no SelectedIndexChanged. Going through
        ' 0 and back forces CBselect to run again for the restored index. The explicit CBselect
        ' call covers the case where the index was already 0.
        Dim tempnum As Integer = ComboBoxDivNoX.SelectedIndex
        CBselect()
        ComboBoxDivNoX.SelectedIndex = 0
        ComboBoxDivNoX.SelectedIndex = tempnum

        ' A forced collection releases the bitmaps replaced on each pass.
        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' Goes back to the rough-trim tab, index 3, and focuses its picture box so the mouse wheel
    ''' works there.
    ''' </summary>
    Private Sub back5()
        TabControl1.SelectedIndex = 3
        PBTrimRough.Focus()    'マウスホイール有効
        disprect()
    End Sub

    Private Sub ButtonSave5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave5.Click
        filesave5dash()
    End Sub

    ''' <summary>
    ''' Uses the same crop as next5, including rotatefine first, but hands workimg5 straight to
    ''' filesave2345 without changing tabs.
    ''' </summary>
    Private Sub filesave5dash()
        '保存
        rotatefine()
        Dim makeRct As New Rectangle()
        makeRct.X = CInt(NUDStartXFine.Value - 1)
        makeRct.Y = CInt(NUDStartYFine.Value - 1)
        makeRct.Width = CInt(NUDWidthFine.Value)
        makeRct.Height = CInt(NUDHeightFine.Value)
        workimg5 = workimg4.Clone(makeRct, Imaging.PixelFormat.Format24bppRgb)

        filesave2345(workimg5)
    End Sub

    Private Sub ComboBoxDivNoX_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxDivNoX.SelectedIndexChanged
        '交点数選択
        CBselect()
    End Sub

    ''' <summary>
    ''' Index n from 1 to 4 enables borders 1 to n and disables the rest. It then runs the matching
    ''' setdivide and divide pair for n+1 parts and calls GoToBorder1. Index 0 disables all four
    ''' borders and only refreshes the zoom view when tab 6 is active.
    ''' </summary>
    Private Sub CBselect()
        If ComboBoxDivNoX.SelectedIndex = 0 Then
            BorderOff(1)
            BorderOff(2)
            BorderOff(3)
            BorderOff(4)
            If TabDispTill = 6 Then
                showzoom()
            End If
        ElseIf ComboBoxDivNoX.SelectedIndex = 1 Then
            BorderOn(1)
            BorderOff(2)
            BorderOff(3)
            BorderOff(4)
            setdivide2()
            divide2()
            GoToBorder1()
        ElseIf ComboBoxDivNoX.SelectedIndex = 2 Then
            BorderOn(1)
            BorderOn(2)
            BorderOff(3)
            BorderOff(4)
            setdivide3()
            divide3()
            GoToBorder1()
        ElseIf ComboBoxDivNoX.SelectedIndex = 3 Then
            BorderOn(1)
            BorderOn(2)
            BorderOn(3)
            BorderOff(4)
            setdivide4()
            divide4()
            GoToBorder1()
        ElseIf ComboBoxDivNoX.SelectedIndex = 4 Then
            BorderOn(1)
            BorderOn(2)
            BorderOn(3)
            BorderOn(4)
            setdivide5()
            divide5()
            GoToBorder1()
        End If
        PictureBoxDivide.Refresh()
    End Sub

    ''' <summary>
    ''' The parameter is a border number from 1 to 4, not an event source; any other value changes
    ''' nothing. BorderOff mirrors this with disabled controls and grey labels.
    ''' </summary>
    Private Sub BorderOn(ByVal sender As Integer)
        If sender = 1 Then
            RBBorder1.Enabled = True
            NUDBorder1.Enabled = True
            LabelBorder1A.ForeColor = Color.Black
            LabelBorder1B.ForeColor = Color.Black
        ElseIf sender = 2 Then
            RBBorder2.Enabled = True
            NUDBorder2.Enabled = True
            LabelBorder2A.ForeColor = Color.Black
            LabelBorder2B.ForeColor = Color.Black
        ElseIf sender = 3 Then
            RBBorder3.Enabled = True
            NUDBorder3.Enabled = True
            LabelBorder3A.ForeColor = Color.Black
            LabelBorder3B.ForeColor = Color.Black
        ElseIf sender = 4 Then
            RBBorder4.Enabled = True
            NUDBorder4.Enabled = True
            LabelBorder4A.ForeColor = Color.Black
            LabelBorder4B.ForeColor = Color.Black
        End If
    End Sub

    Private Sub BorderOff(ByVal sender As Integer)
        If sender = 1 Then
            RBBorder1.Enabled = False
            NUDBorder1.Enabled = False
            LabelBorder1A.ForeColor = Color.Gray
            LabelBorder1B.ForeColor = Color.Gray
        ElseIf sender = 2 Then
            RBBorder2.Enabled = False
            NUDBorder2.Enabled = False
            LabelBorder2A.ForeColor = Color.Gray
            LabelBorder2B.ForeColor = Color.Gray
        ElseIf sender = 3 Then
            RBBorder3.Enabled = False
            NUDBorder3.Enabled = False
            LabelBorder3A.ForeColor = Color.Gray
            LabelBorder3B.ForeColor = Color.Gray
        ElseIf sender = 4 Then
            RBBorder4.Enabled = False
            NUDBorder4.Enabled = False
            LabelBorder4A.ForeColor = Color.Gray
            LabelBorder4B.ForeColor = Color.Gray
        End If
    End Sub

    ''' <summary>
    ''' Builds workimg6 at workimg5's width but at the zoom panel's height. The image is stretched
    ''' vertically, not scaled proportionally. When workimg5 is at least as wide as the panel, 17
    ''' pixels come off the height. Example: 800x1200 in a 600x400 panel gives an 800x383 bitmap.
    ''' </summary>
    Private Sub showzoom()

        'ズーム画像表示
        '必要な場合は実寸大画像用メモリ生成
        If workimg5.Width < PanelDivideZoomMask.Width Then
            workimg6 = New Bitmap(workimg5.Width, PanelDivideZoomMask.Height, Imaging.PixelFormat.Format32bppRgb)
        Else
            workimg6 = New Bitmap(workimg5.Width, PanelDivideZoomMask.Height - 17, Imaging.PixelFormat.Format32bppRgb)
        End If
        Dim gt As Graphics = Graphics.FromImage(workimg6)
        ' Clearing to white first fills any area the stretched image does not cover.
        gt.Clear(Color.White)
        gt.DrawImage(workimg5, 0, 0, workimg6.Width, workimg6.Height)
        gt.Dispose()

        ' The picture box is sized to the bitmap so the full width can be scrolled within the mask
        ' panel.
        PictureBoxDivideZoom.Size = New Size(workimg6.Width, workimg6.Height)
        PictureBoxDivideZoom.Image = workimg6
    End Sub

    Private Sub SplitContainer1_splittermoved(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SplitContainer1.SplitterMoved
        ' After a splitter move, the zoom image is rebuilt for the new panel height, but only once
        ' start-up is complete and the divide tab is active.
        If startprocess AndAlso TabDispTill = 6 Then
            showzoom()
        End If
    End Sub

End Class
