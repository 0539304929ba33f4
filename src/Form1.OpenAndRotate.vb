' Opens an image, rotates and shifts it around its centre for preview, and saves a processed image
' under a name built from the save options. Opening a file copies it into orgimg, resets file-name
' fields and optionally jumps ahead through the tabs. The next1 to next5 steps add tabs one by
' one; workflow highlights the matching step label. rotatemove redraws orgimg into a fresh bitmap
' using the angle, offset and margin settings, then stores it in workimg2 and refreshes the trim
' view. Most angle, offset, grid and margin controls call rotatemove, so every change redraws the
' whole image.
Imports System.IO
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Collections.Generic

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "workflow"
    ''' <summary>
    ''' Shows which of the six workflow steps is current: that label turns bold DodgerBlue and the
    ''' other five become regular black. A number outside 1 to 6 leaves all labels as they were.
    ''' </summary>
    Private Sub workflow(ByVal number As Integer)
        Dim fm3 As New System.Drawing.Font("MS UI Gothic", 8.0!)
        Dim fb3 As New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Bold)

        If number = 1 Then
            Me.LabelWF1.ForeColor = System.Drawing.Color.DodgerBlue
            Me.LabelWF1.Font = fb3
            Me.LabelWF2.ForeColor = System.Drawing.Color.Black
            Me.LabelWF2.Font = fm3
            Me.LabelWF3.ForeColor = System.Drawing.Color.Black
            Me.LabelWF3.Font = fm3
            Me.LabelWF4.ForeColor = System.Drawing.Color.Black
            Me.LabelWF4.Font = fm3
            Me.LabelWF5.ForeColor = System.Drawing.Color.Black
            Me.LabelWF5.Font = fm3
            Me.LabelWF6.ForeColor = System.Drawing.Color.Black
            Me.LabelWF6.Font = fm3
        ElseIf number = 2 Then
            Me.LabelWF1.ForeColor = System.Drawing.Color.Black
            Me.LabelWF1.Font = fm3
            Me.LabelWF2.ForeColor = System.Drawing.Color.DodgerBlue
            Me.LabelWF2.Font = fb3
            Me.LabelWF3.ForeColor = System.Drawing.Color.Black
            Me.LabelWF3.Font = fm3
            Me.LabelWF4.ForeColor = System.Drawing.Color.Black
            Me.LabelWF4.Font = fm3
            Me.LabelWF5.ForeColor = System.Drawing.Color.Black
            Me.LabelWF5.Font = fm3
            Me.LabelWF6.ForeColor = System.Drawing.Color.Black
            Me.LabelWF6.Font = fm3
        ElseIf number = 3 Then
            Me.LabelWF1.ForeColor = System.Drawing.Color.Black
            Me.LabelWF1.Font = fm3
            Me.LabelWF2.ForeColor = System.Drawing.Color.Black
            Me.LabelWF2.Font = fm3
            Me.LabelWF3.ForeColor = System.Drawing.Color.DodgerBlue
            Me.LabelWF3.Font = fb3
            Me.LabelWF4.ForeColor = System.Drawing.Color.Black
            Me.LabelWF4.Font = fm3
            Me.LabelWF5.ForeColor = System.Drawing.Color.Black
            Me.LabelWF5.Font = fm3
            Me.LabelWF6.ForeColor = System.Drawing.Color.Black
            Me.LabelWF6.Font = fm3
        ElseIf number = 4 Then
            Me.LabelWF1.ForeColor = System.Drawing.Color.Black
            Me.LabelWF1.Font = fm3
            Me.LabelWF2.ForeColor = System.Drawing.Color.Black
            Me.LabelWF2.Font = fm3
            Me.LabelWF3.ForeColor = System.Drawing.Color.Black
            Me.LabelWF3.Font = fm3
            Me.LabelWF4.ForeColor = System.Drawing.Color.DodgerBlue
            Me.LabelWF4.Font = fb3
            Me.LabelWF5.ForeColor = System.Drawing.Color.Black
            Me.LabelWF5.Font = fm3
            Me.LabelWF6.ForeColor = System.Drawing.Color.Black
            Me.LabelWF6.Font = fm3
        ElseIf number = 5 Then
            Me.LabelWF1.ForeColor = System.Drawing.Color.Black
            Me.LabelWF1.Font = fm3
            Me.LabelWF2.ForeColor = System.Drawing.Color.Black
            Me.LabelWF2.Font = fm3
            Me.LabelWF3.ForeColor = System.Drawing.Color.Black
            Me.LabelWF3.Font = fm3
            Me.LabelWF4.ForeColor = System.Drawing.Color.Black
            Me.LabelWF4.Font = fm3
            Me.LabelWF5.ForeColor = System.Drawing.Color.DodgerBlue
            Me.LabelWF5.Font = fb3
            Me.LabelWF6.ForeColor = System.Drawing.Color.Black
            Me.LabelWF6.Font = fm3
        ElseIf number = 6 Then
            Me.LabelWF1.ForeColor = System.Drawing.Color.Black
            Me.LabelWF1.Font = fm3
            Me.LabelWF2.ForeColor = System.Drawing.Color.Black
            Me.LabelWF2.Font = fm3
            Me.LabelWF3.ForeColor = System.Drawing.Color.Black
            Me.LabelWF3.Font = fm3
            Me.LabelWF4.ForeColor = System.Drawing.Color.Black
            Me.LabelWF4.Font = fm3
            Me.LabelWF5.ForeColor = System.Drawing.Color.Black
            Me.LabelWF5.Font = fm3
            Me.LabelWF6.ForeColor = System.Drawing.Color.DodgerBlue
            Me.LabelWF6.Font = fb3
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Runs each step from next1 onward in order, so every tab up to the target is added and
    ''' prepared in turn. JumpTo3 stops after next2, and each longer jump adds one more step.
    ''' </summary>
    Private Sub JumpTo3()
        next1()
        next2()
    End Sub
    Private Sub JumpTo4()
        next1()
        next2()
        next3()
    End Sub
    Private Sub JumpTo5()
        next1()
        next2()
        next3()
        next4()
    End Sub
    Private Sub JumpTo6()
        next1()
        next2()
        next3()
        next4()
        next5()
    End Sub
    ''' <summary>
    ''' Resets the form to its no-image state. The title is set back to the bare "kujira", which the
    ''' preview key and mouse handlers check to tell that nothing is open.
    ''' </summary>
    Public Sub init()

        '' フォーム外観初期化
        Me.Text = "kujira"
        ' プレビュー画像表示
        TabDispTill = 1
        TabControl1.SelectedIndex = 0   '一番最初の選択タブ
        ' A blank bitmap the size of the box replaces any previous preview image.
        Me.PictureBoxPreview.Image = New Bitmap(Me.PictureBoxPreview.Width, Me.PictureBoxPreview.Height)

        ' Jumpボタン
        Me.ButtonNext1.Enabled = False
        ' ガベージコレクタを実行する
        System.GC.Collect()
    End Sub
    ''' <summary>
    ''' Returns the rotation, offset, trim, division, border and numbering controls to their
    ''' defaults. The angle, X, Y and parallelogram resets keep their handlers attached, so any
    ''' change there redraws with the image currently held in orgimg.
    ''' </summary>
    Private Sub ClearSettings()
        Me.NumericUpDownAngle.Value = 0
        Me.NumericUpDownX.Value = 0
        Me.NumericUpDownY.Value = 0
        Me.NUDPara.Value = 0
        ' The four trim values are set with their ValueChanged handlers detached, so the handlers
        ' don't run in between with a half-reset rectangle. They are reattached right after.
        RemoveHandler Me.NumericUpDownStartX.ValueChanged, AddressOf Me.NumericUpDownStartX_ValueChanged
        RemoveHandler Me.NumericUpDownStartY.ValueChanged, AddressOf Me.NumericUpDownStartY_ValueChanged
        RemoveHandler Me.NumericUpDownHeight.ValueChanged, AddressOf Me.NumericUpDownHeight_ValueChanged
        RemoveHandler Me.NumericUpDownWidth.ValueChanged, AddressOf Me.NumericUpDownWidth_ValueChanged
        Me.NumericUpDownStartX.Value = 1
        Me.NumericUpDownStartY.Value = 1
        Me.NumericUpDownWidth.Value = 1
        Me.NumericUpDownHeight.Value = 1
        AddHandler Me.NumericUpDownStartX.ValueChanged, AddressOf Me.NumericUpDownStartX_ValueChanged
        AddHandler Me.NumericUpDownStartY.ValueChanged, AddressOf Me.NumericUpDownStartY_ValueChanged
        AddHandler Me.NumericUpDownHeight.ValueChanged, AddressOf Me.NumericUpDownHeight_ValueChanged
        AddHandler Me.NumericUpDownWidth.ValueChanged, AddressOf Me.NumericUpDownWidth_ValueChanged
        Me.NumericUpDownAngleFine.Value = 0
        ' The fine trim values get the same detach, set and reattach treatment as the rough ones
        ' above.
        RemoveHandler Me.NUDStartXFine.ValueChanged, AddressOf Me.NUDStartXFine_ValueChanged
        RemoveHandler Me.NUDWidthFine.ValueChanged, AddressOf Me.NUDWidthFine_ValueChanged
        RemoveHandler Me.NUDStartYFine.ValueChanged, AddressOf Me.NUDStartYFine_ValueChanged
        RemoveHandler Me.NUDHeightFine.ValueChanged, AddressOf Me.NUDHeightFine_ValueChanged
        Me.NUDStartXFine.Value = 1
        Me.NUDStartYFine.Value = 1
        Me.NUDHeightFine.Value = 1
        Me.NUDWidthFine.Value = 1
        AddHandler Me.NUDStartXFine.ValueChanged, AddressOf Me.NUDStartXFine_ValueChanged
        AddHandler Me.NUDWidthFine.ValueChanged, AddressOf Me.NUDWidthFine_ValueChanged
        AddHandler Me.NUDStartYFine.ValueChanged, AddressOf Me.NUDStartYFine_ValueChanged
        AddHandler Me.NUDHeightFine.ValueChanged, AddressOf Me.NUDHeightFine_ValueChanged
        Me.ComboBoxDivNoX.SelectedIndex = 0
        Me.NUDBorder1.Value = 1
        Me.NUDBorder2.Value = 1
        Me.NUDBorder3.Value = 1
        Me.NUDBorder4.Value = 1
        Me.ComboBoxNumbering.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Returns a Graphics that draws into the picture box's Image. The caller owns the returned
    ''' Graphics and must dispose it.
    ''' </summary>
    Function AutoGraphics(ByVal picSource As PictureBox) As Graphics

        ' A box with no image gets a 1000 by 600 bitmap first, because Graphics.FromImage needs an
        ' image to draw into.
        If picSource.Image Is Nothing Then
            'Image が設定されていない場合
            '幅1000、高さ600のImage作成
            picSource.Image = New Bitmap(1000, 600)
        End If

        'Imageに描画する
        Return Graphics.FromImage(picSource.Image)

    End Function
    ' 保存場所の区分とファイル名によってファイル保存
    Private Sub filesave2345(ByVal img As Image)
        ' Built from the two radio groups: the folder is either the opened file's folder or
        ' TextBoxFolder. The name is either the opened name or prefix + name + suffix. Example:
        ' filepath "C:\img", filename "scan", prefix "a_", suffix "_b" gives "C:\img\a_scan_b",
        ' and ".png" is added below.
        Dim savefilename As String = ""

        If Me.RBFolderSame.Checked And Me.RBSaveSame.Checked Then
            ' 開いているフォルダに開いているファイル名で保存
            savefilename = Me.filepath + "\" + Me.filename
        ElseIf Me.RBFolderName.Checked And Me.RBSaveSame.Checked Then
            ' 指定したフォルダに開いているファイル名で保存
            savefilename = Me.TextBoxFolder.Text + "\" + Me.filename
        ElseIf Me.RBFolderSame.Checked And Me.RBSaveName.Checked Then
            ' 開いているフォルダにテキスト指定したファイル名で保存
            savefilename = Me.filepath + "\" + Me.TextBoxPrefix.Text + Me.filename + Me.TextBoxSuffix.Text
        ElseIf Me.RBFolderName.Checked And Me.RBSaveName.Checked Then
            ' 指定したフォルダにテキスト指定したファイル名で保存
            savefilename = Me.TextBoxFolder.Text + "\" + Me.TextBoxPrefix.Text + Me.filename + Me.TextBoxSuffix.Text
        End If
        ' Backslashes become the platform's separator, so paths joined with "\" above also work
        ' where the separator is "/". Where the separator is already "\", this changes nothing.
        savefilename = savefilename.Replace("\", System.IO.Path.DirectorySeparatorChar)

        '【2.3.2.4】
        If Me.RBBMP.Checked Then
            ' In each format branch, an existing file triggers a Yes/No/Cancel prompt with No as
            ' the default. Yes overwrites, No opens a save dialog at the same folder and name, and
            ' Cancel writes nothing.
            savefilename = savefilename + ".bmp"
            If File.Exists(savefilename) = False Then
                ' 無い場合は普通に保存
                img.Save(savefilename, System.Drawing.Imaging.ImageFormat.Bmp)
            Else
                Dim res As DialogResult

                '質問ダイアログボックスを表示する
                res = MessageBox.Show("ファイルを上書きしますか？", "質問", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

                '何が選択されたか調べる
                If res = DialogResult.Yes Then
                    '「はい」が選択されたとき
                    img.Save(savefilename, System.Drawing.Imaging.ImageFormat.Bmp)
                ElseIf res = DialogResult.No Then
                    '「いいえ」が選択されたとき
                    Dim sfd As SaveFileDialog = New SaveFileDialog()
                    'はじめのファイル名を指定する
                    'はじめに「ファイル名」で表示される文字列を指定する
                    sfd.FileName = System.IO.Path.GetFileName(savefilename)
                    'はじめに表示されるフォルダを指定する
                    'プレビュー画像が保存されていたフォルダが選ばれた状態に
                    sfd.InitialDirectory = System.IO.Path.GetDirectoryName(savefilename)
                    '[ファイルの種類]に表示される選択肢を指定する
                    sfd.Filter =
                    "bmpファイル(*.bmp)|*.bmp|pngファイル(*.png)|*.png|jpgファイル(*.jpg)|*.jpg|すべてのファイル(*.*)|*.*"
                    '[ファイルの種類]ではじめに選択されるようにする
                    sfd.FilterIndex = 1

                    ' Whatever file type the user picks in the dialog, the image is written as BMP
                    ' here, because the format follows the radio button. The filter index only
                    ' preselects the matching entry.
                    If sfd.ShowDialog() = DialogResult.OK Then
                        img.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    End If
                    sfd.Dispose()

                ElseIf res = DialogResult.Cancel Then
                    '「キャンセル」が選択されたとき

                End If
            End If
        ElseIf Me.RBPNG.Checked Then
            ' Same flow as the BMP branch, with PNG encoding. The save dialog preselects the
            ' second filter entry, png.
            savefilename = savefilename + ".png"
            If File.Exists(savefilename) = False Then
                ' 無い場合は普通に保存
                img.Save(savefilename, System.Drawing.Imaging.ImageFormat.Png)
            Else
                Dim res As DialogResult

                '質問ダイアログボックスを表示する
                res = MessageBox.Show("ファイルを上書きしますか？", "質問", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

                '何が選択されたか調べる
                If res = DialogResult.Yes Then
                    '「はい」が選択されたとき
                    img.Save(savefilename, System.Drawing.Imaging.ImageFormat.Png)
                ElseIf res = DialogResult.No Then
                    '「いいえ」が選択されたとき
                    Dim sfd As SaveFileDialog = New SaveFileDialog()
                    'はじめのファイル名を指定する
                    'はじめに「ファイル名」で表示される文字列を指定する
                    sfd.FileName = System.IO.Path.GetFileName(savefilename)
                    'はじめに表示されるフォルダを指定する
                    'プレビュー画像が保存されていたフォルダが選ばれた状態に
                    sfd.InitialDirectory = System.IO.Path.GetDirectoryName(savefilename)
                    '[ファイルの種類]に表示される選択肢を指定する
                    sfd.Filter =
                    "bmpファイル(*.bmp)|*.bmp|pngファイル(*.png)|*.png|jpgファイル(*.jpg)|*.jpg|すべてのファイル(*.*)|*.*"
                    '[ファイルの種類]ではじめに選択されるようにする
                    sfd.FilterIndex = 2

                    If sfd.ShowDialog() = DialogResult.OK Then
                        img.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    End If
                    sfd.Dispose()

                ElseIf res = DialogResult.Cancel Then
                    '「キャンセル」が選択されたとき

                End If
            End If
        ElseIf Me.RBJPG.Checked Then
            ' JPEG needs an explicit encoder so the quality setting can be passed along. All three
            ' save paths in this branch reuse the encoder and parameters found here.
            savefilename = savefilename + ".jpg"

            ' The quality parameter is passed as a 64-bit integer, the type this EncoderParameter
            ' overload takes for Encoder.Quality.
            Dim quality As Int64 = Convert.ToInt64(Me.NUDQuality.Value)
            Dim CODEC As ImageCodecInfo = Nothing
            Dim arrImageEncoders As ImageCodecInfo() = _
                ImageCodecInfo.GetImageEncoders()
            Dim ice As ImageCodecInfo

            ' Searches the installed GDI+ encoders for the one whose FormatID is the JPEG format
            ' GUID, and stops at the first match.
            For Each ice In arrImageEncoders
                If ice.FormatID = ImageFormat.Jpeg.Guid Then
                    CODEC = ice
                    Exit For
                End If
            Next
            Dim myEncoderParameter As New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, quality)
            Dim myEncoderParameters As New EncoderParameters(1)
            myEncoderParameters.Param(0) = myEncoderParameter

            ' Existing files get the same Yes/No/Cancel handling as the other formats. Here the
            ' final Else covers Cancel and any other result.
            If File.Exists(savefilename) = False Then
                ' 無い場合は普通に保存
                img.Save(savefilename, CODEC, myEncoderParameters)
            Else
                Dim res As DialogResult

                '質問ダイアログボックスを表示する
                res = MessageBox.Show("ファイルを上書きしますか？", "質問", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

                '何が選択されたか調べる
                If res = DialogResult.Yes Then
                    '「はい」が選択されたとき
                    img.Save(savefilename, CODEC, myEncoderParameters)
                ElseIf res = DialogResult.No Then
                    '「いいえ」が選択されたとき
                    Dim sfd As SaveFileDialog = New SaveFileDialog()
                    'はじめのファイル名を指定する
                    'はじめに「ファイル名」で表示される文字列を指定する
                    sfd.FileName = System.IO.Path.GetFileName(savefilename)
                    'はじめに表示されるフォルダを指定する
                    'プレビュー画像が保存されていたフォルダが選ばれた状態に
                    sfd.InitialDirectory = System.IO.Path.GetDirectoryName(savefilename)
                    '[ファイルの種類]に表示される選択肢を指定する
                    sfd.Filter =
                    "bmpファイル(*.bmp)|*.bmp|pngファイル(*.png)|*.png|jpgファイル(*.jpg)|*.jpg|すべてのファイル(*.*)|*.*"
                    '[ファイルの種類]ではじめに選択されるようにする
                    sfd.FilterIndex = 3
                    If sfd.ShowDialog() = DialogResult.OK Then
                        img.Save(sfd.FileName, CODEC, myEncoderParameters)
                    End If
                    sfd.Dispose()

                Else
                    '「キャンセル」が選択されたとき

                End If
            End If
        End If

        ' クリア_保存する
        If Me.CBDataClear.Checked Then
            ' Runs once the format branch finishes, whether or not a file was written, including
            ' after Cancel.
            Me.init()
        Else
            System.GC.Collect()
        End If
    End Sub

#Region "タブ1"
    ''' <summary>
    ''' Lets the user pick an image, records its full path, then hands off to fileopen, which reads
    ''' filefullpath.
    ''' </summary>
    Private Sub ButtonOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click
        'OpenFileDialogクラスのインスタンスを作成
        Dim ofd As New OpenFileDialog()

        'はじめのファイル名を指定する
        'はじめに「ファイル名」で表示される文字列を指定する
        ofd.FileName = "bitmap.bmp"
        'はじめに表示されるフォルダを指定する
        'プレビューで選択されていたフォルダが選ばれた状態に
        If Not filepath = "" Then
            ' Starts in the folder of the previously opened file. Before any file has been opened,
            ' it starts at the root of drive C.
            ofd.InitialDirectory = filepath
        Else
            ofd.InitialDirectory = "C:\"
        End If
        '[ファイルの種類]に表示される選択肢を指定する
        ofd.Filter = "JPEGファイル(*.jpg;*.jpeg)|*.jpg;*.jpeg|ビットマップファイル(*.bmp)|*.bmp|Portable Network Graphicsファイル(*.png)|*.png|すべてのファイル(*.*)|*.*"
        '[ファイルの種類]ではじめに選択されるようにする
        ofd.FilterIndex = 2

        'タイトルを設定する
        ofd.Title = "画像ファイルを選択してください"
        'ダイアログを表示する
        If ofd.ShowDialog() = DialogResult.OK Then
            '選択されたファイル名を表示する
            Me.TextBoxFilePath.Text = ofd.FileName
            ' Must be set before fileopen runs, because fileopen builds both the bitmap and the
            ' file-name fields from this path.
            Me.filefullpath = ofd.FileName
            'ファイルを開く
            fileopen()
        End If
    End Sub
    ''' <summary>
    ''' Loading order: optionally clear settings, remove tabs, load the bitmap, show it in the
    ''' angle, trim and preview boxes, then split the path into folder, name and extension.
    ''' </summary>
    Private Sub fileopen()
        If Me.CheckBoxClearSetting.Checked Then
            Me.ClearSettings()
        End If
        '①開く
        removetabpage()

        System.GC.Collect()
        '・一回BMPとして開く
        Dim srcbmp As New Bitmap(Me.filefullpath)
        Me.orgimg = New Bitmap(srcbmp, srcbmp.Width, srcbmp.Height)
        srcbmp.Dispose()
        ' imagefix and both rough picture boxes share the same orgimg object rather than separate
        ' copies.
        Me.imagefix = Me.orgimg
        Me.PBAngleRough.SizeMode = PictureBoxSizeMode.Zoom
        Me.PBAngleRough.Image = orgimg
        Me.PBTrimRough.Image = orgimg
        ' Builds the first rotated view with the current angle and offset settings.
        Me.rotatemove()
        Me.PBAngleRough.Focus()

        Me.PictureBoxPreview.SizeMode = PictureBoxSizeMode.Zoom
        Me.PictureBoxPreview.Image = orgimg

        '②ファイル情報
        '   File Info用オブジェクトを生成
        Dim finfo As New System.IO.FileInfo(Me.filefullpath)
        Me.filepath = finfo.DirectoryName
        Me.filenameext = finfo.Name
        Me.fileext = finfo.Extension
        ' Strips the extension from the file name. Example: "photo.jpg" with ".jpg" removes 4
        ' characters starting at 9 - 4 = 5, leaving "photo". A name with no extension removes zero
        ' characters and stays whole.
        Me.filename = Me.filenameext.Remove(Me.filenameext.Length - Me.fileext.Length, Me.fileext.Length)

        Me.ButtonNext1.Enabled = True

        Me.PictureBoxPreview.Focus()
        '⑩タブセレクト後
        If Me.CheckBoxAutoNext1.Checked Then
            ' With auto-next on, the chosen jump target is reached straight after loading, as if
            ' ButtonNext1 had been pressed.
            Me.JumpSelect()
        End If
        ' The title now differs from the bare "kujira", which enables the preview's Enter, Space,
        ' numpad-plus and side-button shortcuts.
        Me.Text = "kujira  " + Me.TextBoxFilePath.Text
    End Sub
    ''' <summary>
    ''' Stores the chosen margin colour, shows it on the swatch and selects the custom-margin
    ''' option. This method doesn't redraw by itself.
    ''' </summary>
    Private Sub ButtonMarginColorSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMarginColorSelect.Click
        '色選択ボタンが押された時の処理
        '色選択ボタンが押された時はカラーダイアログを表示する
        Dim dlg As New ColorDialog()
        '現在の色を初期表示する場合は次のようにする
        dlg.Color = Me.TextBoxMarginColor.BackColor

        'ダイアログを表示する
        If dlg.ShowDialog() = DialogResult.OK Then
            ' ラベルの背景色を変更
            Me.margincolor = dlg.Color
            Me.TextBoxMarginColor.BackColor = Me.margincolor
            Me.RadioButtonMarginColor.Checked = True
        End If
    End Sub

#End Region

#Region "タブ4"
    ''' <summary>
    ''' Removes every character not allowed in file names and warns the user. Setting Text again
    ''' raises TextChanged a second time, but that pass finds nothing to remove, so it doesn't loop.
    ''' </summary>
    Private Sub TextBoxSuffix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSuffix.TextChanged
        Dim s As String = TextBoxSuffix.Text

        Dim invalidChars As Char() = System.IO.Path.GetInvalidFileNameChars()
        'ファイル名に使用できない文字が含まれているか調べる
        If s.IndexOfAny(invalidChars) >= 0 Then
            MsgBox("ファイル名には使用できない文字です")
            For Each c As Char In invalidChars
                s = s.Replace(c, "")
            Next
            TextBoxSuffix.Text = s
            ' After the text is rewritten, the caret moves to the end so typing can continue.
            TextBoxSuffix.SelectionStart = Len(TextBoxSuffix.Text)
        End If
    End Sub
    ''' <summary>
    ''' Same cleanup as for the suffix, applied to the prefix that goes before the file name.
    ''' </summary>
    Private Sub TextBoxPrefix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxPrefix.TextChanged
        Dim s As String = TextBoxPrefix.Text

        Dim invalidChars As Char() = System.IO.Path.GetInvalidFileNameChars()
        'ファイル名に使用できない文字が含まれているか調べる
        If s.IndexOfAny(invalidChars) >= 0 Then
            MsgBox("ファイル名には使用できない文字です")
            For Each c As Char In invalidChars
                s = s.Replace(c, "")
            Next
            TextBoxPrefix.Text = s
            TextBoxPrefix.SelectionStart = Len(TextBoxPrefix.Text)
        End If
    End Sub
#End Region

#Region "タブ1"

    ''' <summary>
    ''' Switches all fifteen tooltips on or off together, following the checkbox.
    ''' </summary>
    Private Sub CBToolTipEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBToolTipEnabled.CheckedChanged
        If Me.CBToolTipEnabled.Checked Then
            Me.ToolTipAngleRough.Active = True
            Me.ToolTipDivide.Active = True
            Me.ToolTipDivideZoom.Active = True
            Me.ToolTipFineBL.Active = True
            Me.ToolTipFineBM.Active = True
            Me.ToolTipFineBR.Active = True
            Me.ToolTipFineML.Active = True
            Me.ToolTipFineMM.Active = True
            Me.ToolTipFineMR.Active = True
            Me.ToolTipFineUL.Active = True
            Me.ToolTipFineUM.Active = True
            Me.ToolTipFineUR.Active = True
            Me.ToolTipTrimRough.Active = True
            Me.ToolTipParallelo.Active = True
            Me.ToolTipParalleloZoom.Active = True
        Else
            Me.ToolTipAngleRough.Active = False
            Me.ToolTipDivide.Active = False
            Me.ToolTipDivideZoom.Active = False
            Me.ToolTipFineBL.Active = False
            Me.ToolTipFineBM.Active = False
            Me.ToolTipFineBR.Active = False
            Me.ToolTipFineML.Active = False
            Me.ToolTipFineMM.Active = False
            Me.ToolTipFineMR.Active = False
            Me.ToolTipFineUL.Active = False
            Me.ToolTipFineUM.Active = False
            Me.ToolTipFineUR.Active = False
            Me.ToolTipTrimRough.Active = False
            Me.ToolTipParallelo.Active = False
            Me.ToolTipParalleloZoom.Active = False
        End If
    End Sub

    Private Sub LinkLabelHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelHelp.LinkClicked
        ' On Unix the help page is passed to xdg-open. Elsewhere the address is passed to
        ' Process.Start directly, for the shell to open.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", "http://help.example/top/kujirahelp.html")
        Else
            Process.Start("http://help.example/top/kujirahelp.html")
        End If
    End Sub

    ''' <summary>
    ''' Opens the about form as a modal dialog owned by this form.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim aboutForm As New FormAbout()
        aboutForm.Owner = Me
        aboutForm.ShowDialog(Me)
    End Sub

#End Region

    ''' <summary>
    ''' Putting focus on the preview box whenever the mouse moves over it lets the KeyUp handler
    ''' below receive key presses.
    ''' </summary>
    Private Sub PictureBoxPreview_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxPreview.MouseMove
        'ピクチャーボックスをクリックした時に、そこにフォーカスする
        ' またはMouseEnterを使う
        ' 上記案が一々Focus付きなので、とりあえず下記に採用
        Me.PictureBoxPreview.Focus()

    End Sub
    ''' <summary>
    ''' Enter, numpad plus and Space each move on to the chosen jump target. They do this only after
    ''' a file is open, which is detected by the title differing from the bare "kujira".
    ''' </summary>
    Private Sub pictureboxpreview_Keyup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PictureBoxPreview.KeyUp
        If Not Me.Text = "kujira" Then
            If e.KeyCode = Keys.Enter Then
                ' Enterキーが押された時の処理
                Me.JumpSelect()
            ElseIf e.KeyCode = Keys.Add Then
                ' テンキーの+キーが押された時の処理
                Me.JumpSelect()
            ElseIf e.KeyCode = Keys.Space Then
                ' SPACEキーが押された時の処理
                Me.JumpSelect()
            End If
        End If
    End Sub
    Private Sub PictureBoxPreview_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxPreview.MouseUp
        ' XButton1 is the first side button of the mouse. Like the keys above, it does nothing
        ' until an image is loaded.
        If e.Button = System.Windows.Forms.MouseButtons.XButton1 AndAlso Not Me.Text = "kujira" Then ' マウスサイドのボタン１が押された時
            Me.JumpSelect()
        End If
    End Sub
    ''' <summary>
    ''' Goes through JumpSelect, so the button follows the same jump setting as the keys and the
    ''' side mouse button.
    ''' </summary>
    Private Sub ButtonNext1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext1.Click
        '⑩タブセレクト
        Me.JumpSelect()
    End Sub
    ''' <summary>
    ''' Adds tab 2 the first time it is needed and moves TabDispTill to 2. That also lets the
    ''' grid-colour handlers start redrawing.
    ''' </summary>
    Private Sub next1()
        If Me.TabDispTill = 1 Then
            Me.TabControl1.TabPages.Add(Me.TabPage2)
            Me.TabDispTill = 2
        End If
        ' SetIniTab2 runs only on the first visit, and is skipped when settings are to be cleared
        ' on open. Setting TabDispTillFirst to 2 makes the step one-time.
        If Me.TabDispTillFirst = 1 Then
            If Me.CheckBoxClearSetting.Checked = False Then
                Me.SetIniTab2()
            End If
            Me.TabDispTillFirst = 2
        End If
        ' Selects tab 2, highlights step 2 in the workflow labels, and redraws the rotation view.
        Me.TabControl1.SelectedIndex = 1
        ' WF2
        Me.workflow(2)

        Me.rotatemove()
    End Sub
    ''' <summary>
    ''' Picks how far to advance from the jump radio buttons. If none of them is checked, nothing
    ''' happens.
    ''' </summary>
    Private Sub JumpSelect()
        If Me.RBJumpNone.Checked Then
            ' 「ジャンプなし」が選択されている場合、②のタブのみを表示する
            Me.next1()
        ElseIf Me.RBJumpTo3.Checked Then
            Me.JumpTo3()
        ElseIf Me.RBJumpTo4.Checked Then
            Me.JumpTo4()
        ElseIf Me.RBJumpTo5.Checked Then
            Me.JumpTo5()
        ElseIf Me.RBJumpTo6.Checked Then
            Me.JumpTo6()
        End If
    End Sub
#Region "tab2 workflow2 angle rough"
    ''' <summary>
    ''' Focus lets mouse-wheel events reach the angle box, so the wheel adjusts the angle only while
    ''' the pointer is over it.
    ''' </summary>
    Private Sub PBAngleRough_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBAngleRough.MouseEnter
        Me.PBAngleRough.Focus()
    End Sub
    Private Sub PBAngleRough_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBAngleRough.MouseWheel
        ' Scrolling the wheel down increases the angle and scrolling up decreases it, 0.1 degree
        ' per notch, stopping at the control's Minimum and Maximum, past which setting Value throws.
        If e.Delta < 0 Then
            Me.NumericUpDownAngle.Value = Math.Min(Me.NumericUpDownAngle.Value + 0.1D, Me.NumericUpDownAngle.Maximum)
        ElseIf e.Delta > 0 Then
            Me.NumericUpDownAngle.Value = Math.Max(Me.NumericUpDownAngle.Value - 0.1D, Me.NumericUpDownAngle.Minimum)
        End If
    End Sub
    ''' <summary>
    ''' Every angle change, from the spin box, the wheel or the preset buttons, ends up here and
    ''' redraws.
    ''' </summary>
    Private Sub NumericUpDownAngle_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownAngle.ValueChanged
        Me.rotatemove()
    End Sub

    Private Sub ButtonRotate090_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRotate090.Click
        ' Setting the value goes through ValueChanged, so the redraw happens there. Setting a
        ' value it already holds raises no event and redraws nothing.
        Me.NumericUpDownAngle.Value = 90
    End Sub
    Private Sub ButtonRotate180_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRotate180.Click
        Me.NumericUpDownAngle.Value = 180
    End Sub
    Private Sub ButtonRotate270_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRotate270.Click
        Me.NumericUpDownAngle.Value = 270
    End Sub
    Private Sub ButtonResetAngle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResetAngle.Click
        Me.NumericUpDownAngle.Value = 0
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both for the button being unchecked and the one being checked, so the
    ''' colour changes only on the checked side. Redrawing waits until TabDispTill passes 1, once
    ''' tab 2 has been shown.
    ''' </summary>
    Private Sub RadioButtonGridViolet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonGridViolet.CheckedChanged
        If Me.RadioButtonGridViolet.Checked Then
            Me.gridcolor = System.Drawing.Color.Violet
        End If
        If Me.TabDispTill > 1 Then
            Me.rotatemove()
        End If
    End Sub
    Private Sub RadioButtonGridLavender_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonGridLavender.CheckedChanged
        If Me.RadioButtonGridLavender.Checked Then
            Me.gridcolor = System.Drawing.Color.Lavender
        End If
        If Me.TabDispTill > 1 Then
            Me.rotatemove()
        End If
    End Sub
    ''' <summary>
    ''' Takes the colour from the custom swatch, set by ButtonGridColorSelect.
    ''' </summary>
    Private Sub RadioButtonGridColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonGridColor.CheckedChanged
        If Me.RadioButtonGridColor.Checked Then
            Me.gridcolor = Me.TextBoxGridColor.BackColor
        End If
        If Me.TabDispTill > 1 Then
            Me.rotatemove()
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen grid colour, shows it on the swatch and selects the custom option. It then
    ''' redraws, even when the dialog was cancelled.
    ''' </summary>
    Private Sub ButtonGridColorSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGridColorSelect.Click
        'カラーダイアログを表示する
        Dim dlg As New ColorDialog()
        '現在の色を初期表示する場合は次のようにする
        dlg.Color = Me.TextBoxGridColor.BackColor

        'ダイアログを表示する
        If dlg.ShowDialog() = DialogResult.OK Then
            ' ラベルの背景色を変更
            Me.gridcolor = dlg.Color
            Me.TextBoxGridColor.BackColor = Me.gridcolor
            Me.RadioButtonGridColor.Checked = True
        End If
        Me.rotatemove()
    End Sub

    Private Sub CheckBoxShowGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxShowGrid.CheckedChanged
        Me.rotatemove()
    End Sub
    ''' <summary>
    ''' The grid is drawn at paint time over the displayed image, so it never becomes part of
    ''' workimg. Lines use alpha 128 of 255 and are 20 pixels apart. Example: a box 200 pixels wide
    ''' gets vertical lines at x = 20, 40 … 200.
    ''' </summary>
    Private Sub PBAngleRough_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PBAngleRough.Paint
        If Me.CheckBoxShowGrid.Checked Then
            Dim myPen As New Pen(Color.FromArgb(128, Me.gridcolor))
            Dim x As Integer
            Dim y As Integer
            For x = 20 To Me.PBAngleRough.Width Step 20
                e.Graphics.DrawLine(myPen, x, 0, x, Me.PBAngleRough.Height)
            Next
            For y = 20 To Me.PBAngleRough.Height Step 20
                e.Graphics.DrawLine(myPen, 0, y, Me.PBAngleRough.Width, y)
            Next
            myPen.Dispose()
        End If

    End Sub
#Region "移動"
#Region "上下左右押された時の処理"
    Private Sub ButtonUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUp.Click
        ' Adds one step to Y, capped at Maximum, because setting Value outside the control's range
        ' throws. A larger Y moves the image up, since rotatemove negates Y.
        Me.NumericUpDownY.Value = Math.Min(Me.NumericUpDownY.Value + Me.NumericUpDownStep.Value, Me.NumericUpDownY.Maximum)
    End Sub
    Private Sub ButtonDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDown.Click
        ' Subtracts one step from Y, floored at Minimum, for the same reason.
        Me.NumericUpDownY.Value = Math.Max(Me.NumericUpDownY.Value - Me.NumericUpDownStep.Value, Me.NumericUpDownY.Minimum)
    End Sub
    Private Sub ButtonLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLeft.Click
        ' Horizontal moves are clamped the same way. A positive X shifts the image right.
        Me.NumericUpDownX.Value = Math.Max(Me.NumericUpDownX.Value - Me.NumericUpDownStep.Value, Me.NumericUpDownX.Minimum)
    End Sub
    Private Sub ButtonRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRight.Click
        Me.NumericUpDownX.Value = Math.Min(Me.NumericUpDownX.Value + Me.NumericUpDownStep.Value, Me.NumericUpDownX.Maximum)
    End Sub
#End Region
#Region "x,yの変更処理"
    ''' <summary>
    ''' Both offset values redraw on every change, including the clamped button steps and resets.
    ''' </summary>
    Private Sub NumericUpDownX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownX.ValueChanged
        Me.rotatemove()
    End Sub
    Private Sub NumericUpDownY_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownY.ValueChanged
        Me.rotatemove()
    End Sub
#End Region
#Region "リセットボタンを押された時の処理"
    Private Sub ButtonXreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonXreset.Click
        Me.NumericUpDownX.Value = 0
    End Sub
    Private Sub ButtonYreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonYreset.Click
        Me.NumericUpDownY.Value = 0
    End Sub
#End Region
#End Region
    ''' <summary>
    ''' Converts degrees to radians for Math.Cos and Math.Sin. Example: 180 becomes π.
    ''' </summary>
    Private Shared Function ToRadian(ByVal Degrees As Double) As Double
        Return Math.PI / 180.0 * Degrees
    End Function
    ''' <summary>
    ''' Switches between keeping the original canvas size and enlarging it to fit the rotated image.
    ''' </summary>
    Private Sub CheckBoxSizeAdjust_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSizeAdjust.CheckedChanged
        Me.rotatemove()
    End Sub
    ''' <summary>
    ''' Redraws orgimg into a new bitmap every time, so rotations never build up on each other. The
    ''' result goes to the angle box and to workimg2, then ShowImageTab4 runs and the trim box
    ''' refreshes.
    ''' </summary>
    Private Sub rotatemove()
        System.GC.Collect()
        ' 影をつけたりする画像
        If Not Me.CheckBoxSizeAdjust.Checked Then
            ' 幅を変えない場合
            Dim workimg As New Bitmap(Me.orgimg.Width, Me.orgimg.Height)
            Dim g As Graphics = Graphics.FromImage(workimg)
            ' 余白の色
            If Me.RadioButtonMarginWhite.Checked Then
                ' If no margin option is checked, the canvas isn't cleared and stays transparent.
                g.Clear(Color.White)
            ElseIf Me.RadioButtonMarginBlack.Checked Then
                g.Clear(Color.Black)
            ElseIf Me.RadioButtonMarginColor.Checked Then
                g.Clear(Me.margincolor)
            End If
            ' 真ん中
            Dim center1 As Integer = CInt(Me.orgimg.Width / 2)
            Dim center2 As Integer = CInt(Me.orgimg.Height / 2)
            ' 角度
            Dim shiftangle As Double = Me.NumericUpDownAngle.Value
            ' Example: -30 becomes 330, the same rotation expressed as a non-negative angle.
            If shiftangle < 0 Then
                shiftangle += 360.0
            End If
            ' Each Append transform applies after the ones before it: move the centre to the
            ' origin, rotate about it, then move it back. Together they rotate around the image
            ' centre.
            g.TranslateTransform(0 - center1, 0 - center2)
            g.RotateTransform(CType(shiftangle, Single), Drawing2D.MatrixOrder.Append)
            g.TranslateTransform(center1, center2, Drawing2D.MatrixOrder.Append)
            ' ずらし
            g.TranslateTransform(CType(Me.NumericUpDownX.Value, Single), CType(0 - Me.NumericUpDownY.Value, Single), Drawing2D.MatrixOrder.Append)
            ' 描画
            g.DrawImage(Me.orgimg, 0, 0)
            g.Dispose()
            ' PictureBoxに表示する
            Me.PBAngleRough.Refresh()
            Me.PBAngleRough.Image = workimg
            ' Kept in workimg2 so other methods of the form can read the rotated result.
            Me.workimg2 = workimg
        Else
            ' 幅を変える場合

            ' ベース画像サイズを決める
            Dim ww As Integer = CInt(Me.orgimg.Width * Math.Abs(Math.Cos(ToRadian(CDbl(Me.NumericUpDownAngle.Value)))) + Me.orgimg.Height * Math.Abs(Math.Sin(ToRadian(CDbl(Me.NumericUpDownAngle.Value)))))
            Dim hh As Integer = CInt(Me.orgimg.Height * Math.Abs(Math.Cos(ToRadian(CDbl(Me.NumericUpDownAngle.Value)))) + Me.orgimg.Width * Math.Abs(Math.Sin(ToRadian(CDbl(Me.NumericUpDownAngle.Value)))))
            Dim workimg As New Bitmap(ww, hh)
            Dim g As Graphics = Graphics.FromImage(workimg)
            ' 余白の色
            If Me.RadioButtonMarginWhite.Checked Then
                g.Clear(Color.White)
            ElseIf Me.RadioButtonMarginBlack.Checked Then
                g.Clear(Color.Black)
            ElseIf Me.RadioButtonMarginColor.Checked Then
                g.Clear(Me.margincolor)
            End If
            ' 真ん中
            Dim center1 As Integer = CInt(Me.orgimg.Width / 2)
            Dim center2 As Integer = CInt(Me.orgimg.Height / 2)
            ' 角度
            Dim shiftangle As Double = Me.NumericUpDownAngle.Value
            If shiftangle < 0 Then
                shiftangle += 360.0
            End If
            g.TranslateTransform(0 - center1, 0 - center2)
            g.RotateTransform(CType(shiftangle, Single), Drawing2D.MatrixOrder.Append)
            ' Besides moving back to the centre, the image is shifted by half the growth so it
            ' sits in the middle of the larger canvas. For the 496×460 example, Int floors (96/2,
            ' 160/2) to (48, 80).
            g.TranslateTransform(center1 + Microsoft.VisualBasic.Int((ww - Me.orgimg.Width) / 2), center2 + Microsoft.VisualBasic.Int((hh - Me.orgimg.Height) / 2), Drawing2D.MatrixOrder.Append)
            ' ずらし
            g.TranslateTransform(CType(Me.NumericUpDownX.Value, Single), CType(0 - Me.NumericUpDownY.Value, Single), Drawing2D.MatrixOrder.Append)
            ' 描画
            g.DrawImage(Me.orgimg, 0, 0)
            g.Dispose()
            ' PictureBoxに表示する
            Me.PBAngleRough.Refresh()
            Me.PBAngleRough.Image = workimg
            Me.workimg2 = workimg
        End If
        ' The downstream view and the trim box are refreshed only after workimg2 has been updated,
        ' so they show the new rotation.
        Me.ShowImageTab4()
        Me.PBTrimRough.Refresh()
    End Sub
#End Region

End Class
