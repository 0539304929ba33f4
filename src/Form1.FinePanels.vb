' Draws and edits a fine trim rectangle whose edges are shown across eight PictureBoxes (upper,
' middle and lower rows, with no centre box) laid around the image workimg3. The rectangle is held
' in four NumericUpDowns as a 1-based start X/Y plus width and height in image pixels. The Paint
' handlers and disprectfine turn those values into dashed lines in each box's local coordinates.
' Left-button drags in the upper and left boxes rewrite the values with the ValueChanged handlers
' detached and then call disprectfine. A file dropped on GBtrim fills the width and height from
' the image's dimensions as reported by Shell32.
Imports System.IO 'ファイル出力を行うため必要


Imports System.Text
Imports System.Reflection.Assembly
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Media
Imports System.Drawing.Bitmap
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Security.Cryptography

Imports System.Text.RegularExpressions
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Redraws the whole dashed frame right away, for use after the rectangle values change. Start
    ''' values are 1-based, so a line drawn at Value - 1 lands on the start pixel's 0-based column
    ''' or row. The right and bottom edges are drawn only in the right-hand and bottom boxes, which
    ''' show the far end of workimg3. An edge's image coordinate becomes a local one by subtracting
    ''' (image size - box size + offset3Dborder).
    ''' </summary>
    Private Sub disprectfine()

        '切り出し用細かく設定枠の外枠表示
        Dim selectpen As New Pen(rectcolor4, 1) '選択枠を色付き長方形で描画
        selectpen.DashStyle = DashStyle.Dash '点線
        selectpen.DashPattern = New Single() {6, 3, 6, 3} 'パターンカスタマイズ

        ' Refresh repaints each box at once, which removes the frame drawn for the previous values
        ' before the new lines go on through CreateGraphics.
        PictureBoxUL.Refresh()
        Dim Gra5 As Graphics = PictureBoxUL.CreateGraphics()
        Gra5.DrawLine(selectpen, CSng(NUDStartXFine.Value - 1), CSng(NUDStartYFine.Value - 1), PictureBoxUL.Width, CSng(NUDStartYFine.Value - 1))
        Gra5.DrawLine(selectpen, CSng(NUDStartXFine.Value - 1), CSng(NUDStartYFine.Value - 1), CSng(NUDStartXFine.Value - 1), PictureBoxUL.Height)
        Gra5.Dispose()

        PictureBoxUM.Refresh()
        Dim Gra6 As Graphics = PictureBoxUM.CreateGraphics()
        Gra6.DrawLine(selectpen, 0, CSng(NUDStartYFine.Value - 1), PictureBoxUM.Width, CSng(NUDStartYFine.Value - 1))
        Gra6.Dispose()

        PictureBoxUR.Refresh()
        Dim Gra7 As Graphics = PictureBoxUR.CreateGraphics()
        ' The right edge in image coordinates is StartX - 1 + Width. With image width 1000, box
        ' width 200, offset3Dborder 0, StartX 1 and Width 949, the line falls at 0 + 949 + 200 -
        ' 1000 = 149 in this box.
        Gra7.DrawLine(selectpen, 0, CSng(NUDStartYFine.Value - 1), CSng(NUDStartXFine.Value - 1 + NUDWidthFine.Value + PictureBoxUR.Width - workimg3.Width - offset3Dborder), CSng(NUDStartYFine.Value - 1))
        Gra7.DrawLine(selectpen, CSng(NUDStartXFine.Value - 1 + NUDWidthFine.Value + PictureBoxUR.Width - workimg3.Width - offset3Dborder), CSng(NUDStartYFine.Value - 1), CSng(NUDStartXFine.Value - 1 + NUDWidthFine.Value + PictureBoxUR.Width - workimg3.Width - offset3Dborder), PictureBoxUR.Height)
        Gra7.Dispose()

        PictureBoxML.Refresh()
        Dim Gra8 As Graphics = PictureBoxML.CreateGraphics()
        Gra8.DrawLine(selectpen, CSng(NUDStartXFine.Value - 1), 0, CSng(NUDStartXFine.Value - 1), PictureBoxML.Height)
        Gra8.Dispose()

        PictureBoxMR.Refresh()
        Dim Gra9 As Graphics = PictureBoxMR.CreateGraphics()
        ' Same right-edge mapping as the upper-right box, drawn full height because this box lies
        ' between the top and bottom edges.
        Gra9.DrawLine(selectpen, CSng(PictureBoxMR.Width + NUDStartXFine.Value - 1 + NUDWidthFine.Value - workimg3.Width - offset3Dborder), 0, CSng(PictureBoxMR.Width + NUDStartXFine.Value - 1 + NUDWidthFine.Value - workimg3.Width - offset3Dborder), PictureBoxMR.Height)
        Gra9.Dispose()

        PictureBoxBL.Refresh()
        Dim Gra10 As Graphics = PictureBoxBL.CreateGraphics()
        ' The bottom edge uses the vertical form of the right-edge mapping: StartY - 1 + Height +
        ' box height - image height - offset3Dborder.
        Gra10.DrawLine(selectpen, CSng(NUDStartXFine.Value - 1), 0, CSng(NUDStartXFine.Value - 1), CSng(PictureBoxBL.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder))
        Gra10.DrawLine(selectpen, CSng(NUDStartXFine.Value - 1), CSng(PictureBoxBL.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder), PictureBoxBL.Width, CSng(PictureBoxBL.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder))
        Gra10.Dispose()

        PictureBoxBM.Refresh()
        Dim Gra11 As Graphics = PictureBoxBM.CreateGraphics()
        Gra11.DrawLine(selectpen, 0, CSng(PictureBoxBM.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder), PictureBoxBM.Width, CSng(PictureBoxBM.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder))
        Gra11.Dispose()

        PictureBoxBR.Refresh()
        Dim Gra12 As Graphics = PictureBoxBR.CreateGraphics()
        ' The corner box takes both far edges, each line stopping where it meets the other.
        Gra12.DrawLine(selectpen, 0, CSng(PictureBoxBR.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder), CSng(PictureBoxBR.Width + NUDStartXFine.Value - 1 + NUDWidthFine.Value - workimg3.Width - offset3Dborder), CSng(PictureBoxBR.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder))
        Gra12.DrawLine(selectpen, CSng(PictureBoxBR.Width + NUDStartXFine.Value - 1 + NUDWidthFine.Value - workimg3.Width - offset3Dborder), 0, CSng(PictureBoxBR.Width + NUDStartXFine.Value - 1 + NUDWidthFine.Value - workimg3.Width - offset3Dborder), CSng(PictureBoxBR.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder))
        Gra12.Dispose()
        selectpen.Dispose()
    End Sub

    ''' <summary>
    ''' Every Paint handler recreates the same dashed pen and repeats disprectfine's lines for its
    ''' own box, so the frame comes back whenever the box repaints. Any change to the coordinate
    ''' formulas must be made in both places.
    ''' </summary>
    Private Sub PictureBoxUL_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxUL.Paint
        '選択枠を色付き長方形で描画

        Dim selectpen As New Pen(rectcolor4, 1) '選択枠を色付き長方形で描画
        selectpen.DashStyle = DashStyle.Dash '点線
        selectpen.DashPattern = New Single() {6, 3, 6, 3} 'パターンカスタマイズ

        ' The top and left edges both begin at the start corner and run to the box's right and
        ' bottom borders.
        e.Graphics.DrawLine(selectpen, CSng(NUDStartXFine.Value - 1), CSng(NUDStartYFine.Value - 1), PictureBoxUL.Width, CSng(NUDStartYFine.Value - 1))
        e.Graphics.DrawLine(selectpen, CSng(NUDStartXFine.Value - 1), CSng(NUDStartYFine.Value - 1), CSng(NUDStartXFine.Value - 1), PictureBoxUL.Height)
        selectpen.Dispose()
    End Sub

    ''' <summary>
    ''' Only the top edge crosses this box, so it is drawn across the full width.
    ''' </summary>
    Private Sub PictureBoxUM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxUM.Paint
        '選択枠を色付き長方形で描画

        Dim selectpen As New Pen(rectcolor4, 1) '選択枠を色付き長方形で描画
        selectpen.DashStyle = DashStyle.Dash '点線
        selectpen.DashPattern = New Single() {6, 3, 6, 3} 'パターンカスタマイズ

        e.Graphics.DrawLine(selectpen, 0, CSng(NUDStartYFine.Value - 1), PictureBoxUM.Width, CSng(NUDStartYFine.Value - 1))
        selectpen.Dispose()
    End Sub

    ''' <summary>
    ''' The upper-right box holds the top edge up to the right edge, and the right edge from the top
    ''' edge downward.
    ''' </summary>
    Private Sub PictureBoxUR_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxUR.Paint
        '選択枠を色付き長方形で描画

        Dim selectpen As New Pen(rectcolor4, 1) '選択枠を色付き長方形で描画
        selectpen.DashStyle = DashStyle.Dash '点線
        selectpen.DashPattern = New Single() {6, 3, 6, 3} 'パターンカスタマイズ

        e.Graphics.DrawLine(selectpen, 0, CSng(NUDStartYFine.Value - 1), CSng(NUDStartXFine.Value - 1 + NUDWidthFine.Value + PictureBoxUR.Width - workimg3.Width - offset3Dborder), CSng(NUDStartYFine.Value - 1))
        e.Graphics.DrawLine(selectpen, CSng(NUDStartXFine.Value - 1 + NUDWidthFine.Value + PictureBoxUR.Width - workimg3.Width - offset3Dborder), CSng(NUDStartYFine.Value - 1), CSng(NUDStartXFine.Value - 1 + NUDWidthFine.Value + PictureBoxUR.Width - workimg3.Width - offset3Dborder), PictureBoxUR.Height)
        selectpen.Dispose()
    End Sub

    ''' <summary>
    ''' Only the left edge crosses this box, full height.
    ''' </summary>
    Private Sub PictureBoxML_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxML.Paint
        '選択枠を色付き長方形で描画

        Dim selectpen As New Pen(rectcolor4, 1) '選択枠を色付き長方形で描画
        selectpen.DashStyle = DashStyle.Dash '点線
        selectpen.DashPattern = New Single() {6, 3, 6, 3} 'パターンカスタマイズ

        e.Graphics.DrawLine(selectpen, CSng(NUDStartXFine.Value - 1), 0, CSng(NUDStartXFine.Value - 1), PictureBoxML.Height)
        selectpen.Dispose()
    End Sub

    ''' <summary>
    ''' Only the right edge crosses this box, full height, using the image-to-local offset shown in
    ''' disprectfine.
    ''' </summary>
    Private Sub PictureBoxMR_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxMR.Paint
        '選択枠を色付き長方形で描画

        Dim selectpen As New Pen(rectcolor4, 1) '選択枠を色付き長方形で描画
        selectpen.DashStyle = DashStyle.Dash '点線
        selectpen.DashPattern = New Single() {6, 3, 6, 3} 'パターンカスタマイズ

        e.Graphics.DrawLine(selectpen, CSng(PictureBoxMR.Width + NUDStartXFine.Value - 1 + NUDWidthFine.Value - workimg3.Width - offset3Dborder), 0, CSng(PictureBoxMR.Width + NUDStartXFine.Value - 1 + NUDWidthFine.Value - workimg3.Width - offset3Dborder), PictureBoxMR.Height)
        selectpen.Dispose()
    End Sub

    ''' <summary>
    ''' The lower-left box holds the left edge down to the bottom edge, and the bottom edge from the
    ''' left edge to the box's right side.
    ''' </summary>
    Private Sub PictureBoxBL_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxBL.Paint
        '選択枠を色付き長方形で描画

        Dim selectpen As New Pen(rectcolor4, 1) '選択枠を色付き長方形で描画
        selectpen.DashStyle = DashStyle.Dash '点線
        selectpen.DashPattern = New Single() {6, 3, 6, 3} 'パターンカスタマイズ

        e.Graphics.DrawLine(selectpen, CSng(NUDStartXFine.Value - 1), 0, CSng(NUDStartXFine.Value - 1), CSng(PictureBoxBL.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder))
        e.Graphics.DrawLine(selectpen, CSng(NUDStartXFine.Value - 1), CSng(PictureBoxBL.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder), PictureBoxBL.Width, CSng(PictureBoxBL.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder))
        selectpen.Dispose()
    End Sub

    ''' <summary>
    ''' Only the bottom edge crosses this box, full width.
    ''' </summary>
    Private Sub PictureBoxBM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxBM.Paint
        '選択枠を色付き長方形で描画

        Dim selectpen As New Pen(rectcolor4, 1) '選択枠を色付き長方形で描画
        selectpen.DashStyle = DashStyle.Dash '点線
        selectpen.DashPattern = New Single() {6, 3, 6, 3} 'パターンカスタマイズ

        e.Graphics.DrawLine(selectpen, 0, CSng(PictureBoxBM.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder), PictureBoxBM.Width, CSng(PictureBoxBM.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder))

        selectpen.Dispose()
    End Sub

    ''' <summary>
    ''' The bottom edge runs from x 0 to the right edge, and the right edge runs from y 0 to the
    ''' bottom edge, which closes the frame.
    ''' </summary>
    Private Sub PictureBoxBR_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxBR.Paint
        '選択枠を色付き長方形で描画

        Dim selectpen As New Pen(rectcolor4, 1) '選択枠を色付き長方形で描画
        selectpen.DashStyle = DashStyle.Dash '点線
        selectpen.DashPattern = New Single() {6, 3, 6, 3} 'パターンカスタマイズ

        e.Graphics.DrawLine(selectpen, 0, CSng(PictureBoxBR.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder), CSng(PictureBoxBR.Width + NUDStartXFine.Value - 1 + NUDWidthFine.Value - workimg3.Width - offset3Dborder), CSng(PictureBoxBR.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder))
        e.Graphics.DrawLine(selectpen, CSng(PictureBoxBR.Width + NUDStartXFine.Value - 1 + NUDWidthFine.Value - workimg3.Width - offset3Dborder), 0, CSng(PictureBoxBR.Width + NUDStartXFine.Value - 1 + NUDWidthFine.Value - workimg3.Width - offset3Dborder), CSng(PictureBoxBR.Height + NUDStartYFine.Value - 1 + NUDHeightFine.Value - workimg3.Height - offset3Dborder))
        selectpen.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the copy cursor only for file drops. Other data keeps the default effect, so no
    ''' DragDrop follows for it.
    ''' </summary>
    Private Sub GBtrim_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles GBtrim.DragEnter
        'トリム＆タイル分割時、ファイルをドラッグ&ドロップされた時に発生
        'ここではドラッグオーバー時にマウスポインタを変更する処理を行っている
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then '現在のドラッグデータにファイルが含まれているとき
            e.Effect = DragDropEffects.Copy 'マウスポインタをコピーマークに変更
        End If

    End Sub
    ''' <summary>
    ''' Imports width and height from the first dropped file only; any further files are ignored.
    ''' The values are written to the NumericUpDowns even when they fall outside the range checked
    ''' here. The range check only chooses which message appears.
    ''' </summary>
    Private Sub GBtrim_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles GBtrim.DragDrop
        'トリム＆タイル分割時、ファイルをドラッグ&ドロップした時に発生
        'ここでは、ドロップした画像ファイルの寸法を取得して幅と高さに設定する処理を行っている

        Dim drop_file As String()

        ' For a file drop the data is an array of full paths.
        drop_file = CType(e.Data.GetData("FileDrop", False), String())

        'ドロップされたファイルの情報を取得する
        Dim files As New System.IO.FileInfo(drop_file(0))

        ' A folder path also yields a FileInfo, so folders are told apart by Directory.Exists
        ' rather than by the FileInfo.
        If System.IO.Directory.Exists(drop_file(0)) = True Then
            'フォルダのドロップは不可

            MsgBox("フォルダはドラッグ&ドロップできません", MsgBoxStyle.OkOnly)

        Else
            '通常ファイルのドロップの場合

            If files.Extension.ToLower() = ".bmp" Or files.Extension.ToLower() = ".png" Or files.Extension.ToLower() = ".jpg" Then

                'Shell32を使ってドロップされたファイルのあるフォルダから情報を取得する
                Dim sa As New Shell32.ShellClass
                ' Shell32 reads the details through the parent folder's namespace, with the item
                ' looked up by its bare file name.
                Dim fo As Shell32.Folder = sa.NameSpace(System.IO.Path.GetDirectoryName(files.FullName))
                Dim fitem As Shell32.FolderItem = fo.ParseName(System.IO.Path.GetFileName(files.FullName))

                Dim det1 As String = ""
                'Shell32でファイルの詳細情報を取得する（ここでは寸法）
                If oscheck = "xp" Then
                    ' The details column that holds the dimensions has a different index on XP
                    ' than on 7, 8 and 10. For any other oscheck value det1 stays empty.
                    det1 = fo.GetDetailsOf(fitem, 26)
                ElseIf oscheck = "7or8" Or oscheck = "10" Then
                    det1 = fo.GetDetailsOf(fitem, 31)
                End If

                ' The text is split on spaces, with the width taken from element 0 and the height
                ' from element 2. For "800 x 600" that gives "800" and "600". Non-digit characters
                ' are then stripped so that only the number is converted.
                Dim DimensionArray() As String = det1.Split(CChar(" ")) '寸法と単位を分離（配列）

                'まず幅を設定
                Dim widthOutOfRange As Boolean = False
                'UDの設定範囲外の場合の処理
                Dim wdth As Integer = Convert.ToInt32(System.Text.RegularExpressions.Regex.Replace(DimensionArray(0), "[^0-9]", ""))
                ' The right edge (StartX + width - 1) must fall inside the image and within the
                ' strip shown by the upper-right box. With image width 1000, StartX 1 and box
                ' width 200, the check accepts widths 800 to 1000.
                If wdth - 1 > workimg3.Width - NUDStartXFine.Value Or wdth - 1 < workimg3.Width - NUDStartXFine.Value - PictureBoxUR.Width Then
                    widthOutOfRange = True
                End If
                ' Assigned with the ValueChanged handler still attached, unlike the mouse handlers
                ' below.
                NUDWidthFine.Value = wdth
                '次に高さを設定
                Dim heightOutOfRange As Boolean = False
                Dim hght As Integer = Convert.ToInt32(System.Text.RegularExpressions.Regex.Replace(DimensionArray(2), "[^0-9]", ""))
                ' Same test for the bottom edge, using the lower-left box height as the strip that
                ' shows the image's bottom.
                If hght - 1 > workimg3.Height - NUDStartYFine.Value Or hght - 1 < workimg3.Height - NUDStartYFine.Value - PictureBoxBL.Height Then
                    heightOutOfRange = True
                End If
                NUDHeightFine.Value = hght

                ' The message reports which of the two values failed the check. Both values have
                ' already been set by this point.
                If widthOutOfRange = True And heightOutOfRange = True Then
                    MsgBox("画像ファイルの幅および高さは現在の設定可能範囲外です", MsgBoxStyle.OkOnly)
                ElseIf widthOutOfRange = True And heightOutOfRange = False Then
                    MsgBox("画像ファイルの幅が現在の設定可能範囲外です", MsgBoxStyle.OkOnly)
                ElseIf widthOutOfRange = False And heightOutOfRange = True Then
                    MsgBox("画像ファイルの高さが現在の設定可能範囲外です", MsgBoxStyle.OkOnly)
                Else
                    MsgBox("画像ファイルから幅と高さをインポートしました", MsgBoxStyle.OkOnly)
                End If

            Else
                MsgBox("ドラッグ&ドロップできるのはBMP/PNG/JPGファイルのみです", MsgBoxStyle.OkOnly)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Drags the top-left corner while the bottom-right corner stays fixed. MouseMove only changes
    ''' the values while the left button is held, so this acts as both click and drag. MousePos,
    ''' CalcPos_X/Y and TempEndPosX/Y are form fields shared with the other mouse handlers.
    ''' </summary>
    Private Sub PBUL_Mouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxUL.MouseDown, PictureBoxUL.MouseMove

        '左クリックのPictureBoxコントロール
        If e.Button = MouseButtons.Left Then
            ' The position is clamped to 1 through box size - offset3Dborder, so that a 1-based
            ' start never goes below 1 or past the visible area.
            MousePos = e

            If MousePos.Y < 1 Then
                CalcPos_Y = 1
            ElseIf MousePos.Y > (PictureBoxUL.Height - offset3Dborder) Then
                CalcPos_Y = (PictureBoxUL.Height - offset3Dborder)
            Else
                CalcPos_Y = MousePos.Y
            End If

            If MousePos.X < 1 Then
                CalcPos_X = 1
            ElseIf MousePos.X > (PictureBoxUL.Width - offset3Dborder) Then
                CalcPos_X = (PictureBoxUL.Width - offset3Dborder)
            Else
                CalcPos_X = MousePos.X
            End If

            'イベント発生を一時的に除外
            RemoveHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
            ' The four handlers stay detached while start and size change in pairs, so no
            ' ValueChanged handler runs between the paired changes. Each one is added back after
            ' the update.
            RemoveHandler NUDWidthFine.ValueChanged, AddressOf NUDWidthFine_ValueChanged

            RemoveHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
            RemoveHandler NUDHeightFine.ValueChanged, AddressOf NUDHeightFine_ValueChanged

            ' The bottom row is captured from the old values before either one is changed. With
            ' StartY 10 and Height 50 the end is 59. A click at Y 20 then gives Height 40 and
            ' StartY 20, and the end stays at 59.
            TempEndPosY = CInt(NUDStartYFine.Value + NUDHeightFine.Value - 1)
            NUDHeightFine.Value = CDec(TempEndPosY - CalcPos_Y + 1)

            ' Height is written before Start. Both are derived from the end row captured above,
            ' not from each other.
            NUDStartYFine.Value = CDec(CalcPos_Y)

            ' Same fixed-right-edge calculation for X: the end column comes from the old start and
            ' width.
            TempEndPosX = CInt(NUDStartXFine.Value + NUDWidthFine.Value - 1)
            NUDWidthFine.Value = CDec(TempEndPosX - CalcPos_X + 1)

            NUDStartXFine.Value = CDec(CalcPos_X)

            'イベント発生
            AddHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
            AddHandler NUDWidthFine.ValueChanged, AddressOf NUDWidthFine_ValueChanged

            AddHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
            AddHandler NUDHeightFine.ValueChanged, AddressOf NUDHeightFine_ValueChanged

            ' The frame is redrawn once after all four values are set.
            disprectfine()
        End If


    End Sub

    ''' <summary>
    ''' Moves only the top edge; X, width and the bottom row stay unchanged.
    ''' </summary>
    Private Sub PBUM_Mouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxUM.MouseDown, PictureBoxUM.MouseMove
        '左クリックのPictureBoxコントロール
        If e.Button = MouseButtons.Left Then
            MousePos = e


            If MousePos.Y < 1 Then
                CalcPos_Y = 1
            ElseIf MousePos.Y > (PictureBoxUM.Height - offset3Dborder) Then
                CalcPos_Y = (PictureBoxUM.Height - offset3Dborder)
            Else
                CalcPos_Y = MousePos.Y
            End If


            'イベント発生を一時的に除外
            RemoveHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
            RemoveHandler NUDHeightFine.ValueChanged, AddressOf NUDHeightFine_ValueChanged


            ' The bottom row is kept fixed in the same way as in the upper-left handler.
            TempEndPosY = CInt(NUDStartYFine.Value + NUDHeightFine.Value - 1)
            NUDHeightFine.Value = CDec(TempEndPosY - CalcPos_Y + 1)

            NUDStartYFine.Value = CDec(CalcPos_Y)


            'イベント発生
            AddHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
            AddHandler NUDHeightFine.ValueChanged, AddressOf NUDHeightFine_ValueChanged

            disprectfine()
        End If

    End Sub
    ''' <summary>
    ''' Moves the top edge and the right edge together, leaving the left and bottom edges in place.
    ''' </summary>
    Private Sub PBUR_Mouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxUR.MouseDown, PictureBoxUR.MouseMove
        '左クリックのPictureBoxコントロール
        If e.Button = MouseButtons.Left Then
            MousePos = e

            If MousePos.Y < 1 Then
                CalcPos_Y = 1
            ElseIf MousePos.Y > (PictureBoxUR.Height - offset3Dborder) Then
                CalcPos_Y = (PictureBoxUR.Height - offset3Dborder)
            Else
                CalcPos_Y = MousePos.Y
            End If

            ' The upper X limit is one pixel wider than in the left-side boxes, so the right edge
            ' can reach the last column of the image.
            If MousePos.X < 1 Then
                CalcPos_X = 1
            ElseIf MousePos.X > (PictureBoxUR.Width - offset3Dborder + 1) Then
                CalcPos_X = (PictureBoxUR.Width - offset3Dborder + 1)
            Else
                CalcPos_X = MousePos.X
            End If

            'イベント発生を一時的に除外
            RemoveHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
            RemoveHandler NUDWidthFine.ValueChanged, AddressOf NUDWidthFine_ValueChanged
            RemoveHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
            RemoveHandler NUDHeightFine.ValueChanged, AddressOf NUDHeightFine_ValueChanged

            ' The top edge is handled the same way as in the upper-left box, keeping the bottom
            ' row fixed.
            TempEndPosY = CInt(NUDStartYFine.Value + NUDHeightFine.Value - 1)
            NUDHeightFine.Value = CDec(TempEndPosY - CalcPos_Y + 1)
            ' The width assignment below inverts the right-edge drawing formula, so the line is
            ' drawn at CalcPos_X - 1. With image width 1000, box width 200, offset3Dborder 0,
            ' StartX 1 and CalcPos_X 150, the width is 949. The right edge is then image column
            ' 949, drawn at local x 149.
            NUDStartYFine.Value = CDec(CalcPos_Y)
            'NUDWidthは右端とのオフセット値を求めて再設定
            NUDWidthFine.Value = CDec(workimg3.Width - NUDStartXFine.Value - PictureBoxUR.Width + CalcPos_X + offset3Dborder)
            '求めた値が大きくなって飛び出す場合は調節(もとが画面境界にいたために飛び出す幅が大きい)
            If NUDWidthFine.Value + NUDStartXFine.Value - 1 > workimg3.Width Then
                ' Caps the width so that StartX + width - 1 is at most the image width, which puts
                ' the right edge on the last image column.
                NUDWidthFine.Value = workimg3.Width - NUDStartXFine.Value + 1
            End If
            'イベント発生
            AddHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
            AddHandler NUDWidthFine.ValueChanged, AddressOf NUDWidthFine_ValueChanged
            AddHandler NUDStartYFine.ValueChanged, AddressOf NUDStartYFine_ValueChanged
            AddHandler NUDHeightFine.ValueChanged, AddressOf NUDHeightFine_ValueChanged

            disprectfine()
        End If


    End Sub

    ''' <summary>
    ''' Moves only the left edge; the right column is kept fixed through TempEndPosX.
    ''' </summary>
    Private Sub PBML_Mouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
     PictureBoxML.MouseDown, PictureBoxML.MouseMove
        '左クリックのPictureBoxコントロール
        If e.Button = MouseButtons.Left Then
            MousePos = e
            ' X is clamped to 1 through box width - offset3Dborder, matching the upper-left box so
            ' the two boxes agree along the shared column.
            If MousePos.X < 1 Then
                CalcPos_X = 1
            ElseIf MousePos.X > (PictureBoxML.Width - offset3Dborder) Then
                CalcPos_X = (PictureBoxML.Width - offset3Dborder)
            Else
                CalcPos_X = MousePos.X
            End If

            'イベント発生を一時的に除外
            RemoveHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
            RemoveHandler NUDWidthFine.ValueChanged, AddressOf NUDWidthFine_ValueChanged

            ' The end column is taken from the old start and width, then the width is recomputed
            ' before the start moves.
            TempEndPosX = CInt(NUDStartXFine.Value + NUDWidthFine.Value - 1)
            NUDWidthFine.Value = CDec(TempEndPosX - CalcPos_X + 1)

            NUDStartXFine.Value = CDec(CalcPos_X)

            'イベント発生
            AddHandler NUDStartXFine.ValueChanged, AddressOf NUDStartXFine_ValueChanged
            AddHandler NUDWidthFine.ValueChanged, AddressOf NUDWidthFine_ValueChanged

            ' The redraw runs with the handlers already reattached. It only draws, so it does not
            ' change the values again.
            disprectfine()
        End If
    End Sub


End Class
