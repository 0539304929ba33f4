' Saves the working image, or its divided pieces, as image files. filesave6dash reads
' ComboBoxDivNoX to decide how many images to save, then calls filesave6 once for each, passing
' the image and a piece number. filesave6 builds the output path from the form's folder, naming
' and numbering controls and adds the extension of the chosen format. It writes the file in BMP,
' PNG or JPEG, and asks the user before replacing an existing file. Both methods read the shared
' form fields filepath, filename, workimg5 and tempdivide1 to tempdivide5. ComboBoxDivNoX is read
' again inside filesave6, so its index decides both the number of pieces and whether a piece
' suffix is added.
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Private Sub filesave6(ByVal img As Image, ByVal num As Integer)
        ' The path starts empty and is filled by exactly one branch below. If no folder/save radio
        ' pair matches, or the numbering index is outside 0–3, or num is outside 1–5 while
        ' dividing, it stays empty. In that case the path becomes just the extension that is added
        ' later.
        Dim tempfilename As String = ""
        ' The four branches cross two choices. RBFolderSame takes the folder from the filepath
        ' field and RBFolderName takes it from TextBoxFolder.Text. RBSaveSame uses filename alone
        ' and RBSaveName wraps it in TextBoxPrefix and TextBoxSuffix.
        If RBFolderSame.Checked And RBSaveSame.Checked Then
            ' Index 0 means the image was not divided, so no piece suffix is added whatever num
            ' is. This matches filesave6dash, which passes 0 in that case.
            If ComboBoxDivNoX.SelectedIndex = 0 Then
                tempfilename = filepath + "\" + filename
            ElseIf ComboBoxNumbering.SelectedIndex = 0 Then
                If num = 1 Then
                    tempfilename = filepath + "\" + filename + "_1"
                ElseIf num = 2 Then
                    tempfilename = filepath + "\" + filename + "_2"
                ElseIf num = 3 Then
                    tempfilename = filepath + "\" + filename + "_3"
                ElseIf num = 4 Then
                    tempfilename = filepath + "\" + filename + "_4"
                ElseIf num = 5 Then
                    tempfilename = filepath + "\" + filename + "_5"
                End If
            ElseIf ComboBoxNumbering.SelectedIndex = 1 Then
                If num = 1 Then
                    tempfilename = filepath + "\" + filename + "_a"
                ElseIf num = 2 Then
                    tempfilename = filepath + "\" + filename + "_b"
                ElseIf num = 3 Then
                    tempfilename = filepath + "\" + filename + "_c"
                ElseIf num = 4 Then
                    tempfilename = filepath + "\" + filename + "_d"
                ElseIf num = 5 Then
                    tempfilename = filepath + "\" + filename + "_e"
                End If
            ElseIf ComboBoxNumbering.SelectedIndex = 2 Then
                If num = 1 Then
                    tempfilename = filepath + "\" + filename + "_A"
                ElseIf num = 2 Then
                    tempfilename = filepath + "\" + filename + "_B"
                ElseIf num = 3 Then
                    tempfilename = filepath + "\" + filename + "_C"
                ElseIf num = 4 Then
                    tempfilename = filepath + "\" + filename + "_D"
                ElseIf num = 5 Then
                    tempfilename = filepath + "\" + filename + "_E"
                End If
            ElseIf ComboBoxNumbering.SelectedIndex = 3 Then
                If num = 1 Then
                    tempfilename = filepath + "\" + filename + "_X1"
                ElseIf num = 2 Then
                    tempfilename = filepath + "\" + filename + "_X2"
                ElseIf num = 3 Then
                    tempfilename = filepath + "\" + filename + "_X3"
                ElseIf num = 4 Then
                    tempfilename = filepath + "\" + filename + "_X4"
                ElseIf num = 5 Then
                    tempfilename = filepath + "\" + filename + "_X5"
                End If
            End If

        ElseIf RBFolderName.Checked And RBSaveSame.Checked Then
            ' The folder is the text the user typed, used as it stands; nothing here checks that
            ' it exists. For example, TextBoxFolder "D:\out", filename "cat", numbering index 3
            ' and num 4 give "D:\out\cat_X4".
            If ComboBoxDivNoX.SelectedIndex = 0 Then
                tempfilename = TextBoxFolder.Text + "\" + filename
            ElseIf ComboBoxNumbering.SelectedIndex = 0 Then
                If num = 1 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_1"
                ElseIf num = 2 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_2"
                ElseIf num = 3 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_3"
                ElseIf num = 4 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_4"
                ElseIf num = 5 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_5"
                End If
            ElseIf ComboBoxNumbering.SelectedIndex = 1 Then
                If num = 1 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_a"
                ElseIf num = 2 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_b"
                ElseIf num = 3 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_c"
                ElseIf num = 4 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_d"
                ElseIf num = 5 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_e"
                End If
            ElseIf ComboBoxNumbering.SelectedIndex = 2 Then
                If num = 1 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_A"
                ElseIf num = 2 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_B"
                ElseIf num = 3 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_C"
                ElseIf num = 4 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_D"
                ElseIf num = 5 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_E"
                End If
            ElseIf ComboBoxNumbering.SelectedIndex = 3 Then
                If num = 1 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_X1"
                ElseIf num = 2 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_X2"
                ElseIf num = 3 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_X3"
                ElseIf num = 4 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_X4"
                ElseIf num = 5 Then
                    tempfilename = TextBoxFolder.Text + "\" + filename + "_X5"
                End If
            End If

        ElseIf RBFolderSame.Checked And RBSaveName.Checked Then
            ' The name is TextBoxPrefix + filename + TextBoxSuffix, then the
            ' piece suffix. For example, prefix "s_", filename "cat", suffix "_v2", numbering
            ' index 1, num 3 and JPEG give filepath\s_cat_v2_c.jpg.
            If ComboBoxDivNoX.SelectedIndex = 0 Then
                tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text
            ElseIf ComboBoxNumbering.SelectedIndex = 0 Then
                If num = 1 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_1"
                ElseIf num = 2 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_2"
                ElseIf num = 3 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_3"
                ElseIf num = 4 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_4"
                ElseIf num = 5 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_5"
                End If
            ElseIf ComboBoxNumbering.SelectedIndex = 1 Then
                If num = 1 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_a"
                ElseIf num = 2 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_b"
                ElseIf num = 3 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_c"
                ElseIf num = 4 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_d"
                ElseIf num = 5 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_e"
                End If
            ElseIf ComboBoxNumbering.SelectedIndex = 2 Then
                If num = 1 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_A"
                ElseIf num = 2 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_B"
                ElseIf num = 3 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_C"
                ElseIf num = 4 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_D"
                ElseIf num = 5 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_E"
                End If
            ElseIf ComboBoxNumbering.SelectedIndex = 3 Then
                If num = 1 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_X1"
                ElseIf num = 2 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_X2"
                ElseIf num = 3 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_X3"
                ElseIf num = 4 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_X4"
                ElseIf num = 5 Then
                    tempfilename = filepath + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_X5"
                End If
            End If

        ElseIf RBFolderName.Checked And RBSaveName.Checked Then
            If ComboBoxDivNoX.SelectedIndex = 0 Then
                ' This combines the typed folder with the prefix and suffix. For example, folder
                ' "D:\out", prefix "s_", filename "cat", empty suffix, numbering index 0 and num 1
                ' give "D:\out\s_cat_1".
                tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text
            ElseIf ComboBoxNumbering.SelectedIndex = 0 Then
                If num = 1 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_1"
                ElseIf num = 2 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_2"
                ElseIf num = 3 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_3"
                ElseIf num = 4 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_4"
                ElseIf num = 5 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_5"
                End If
            ElseIf ComboBoxNumbering.SelectedIndex = 1 Then
                If num = 1 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_a"
                ElseIf num = 2 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_b"
                ElseIf num = 3 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_c"
                ElseIf num = 4 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_d"
                ElseIf num = 5 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_e"
                End If
            ElseIf ComboBoxNumbering.SelectedIndex = 2 Then
                If num = 1 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_A"
                ElseIf num = 2 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_B"
                ElseIf num = 3 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_C"
                ElseIf num = 4 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_D"
                ElseIf num = 5 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_E"
                End If
            ElseIf ComboBoxNumbering.SelectedIndex = 3 Then
                If num = 1 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_X1"
                ElseIf num = 2 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_X2"
                ElseIf num = 3 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_X3"
                ElseIf num = 4 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_X4"
                ElseIf num = 5 Then
                    tempfilename = TextBoxFolder.Text + "\" + TextBoxPrefix.Text + filename + TextBoxSuffix.Text + "_X5"
                End If
            End If
        End If
        ' The separator is swapped for the platform's one. Backslashes that come from filepath or
        ' TextBoxFolder are swapped as well, not only the ones added above.
        tempfilename = tempfilename.Replace("\", Path.DirectorySeparatorChar)


        ' The format radio buttons are tested in the order BMP, PNG, JPEG. If none is checked,
        ' nothing is written, but the clean-up at the end still runs.
        If RBBMP.Checked Then
            tempfilename = tempfilename + ".bmp"
            ' The extension is added before this check, so the existence test looks at the exact
            ' file that would be written.
            If Not File.Exists(tempfilename) Then
                img.Save(tempfilename, System.Drawing.Imaging.ImageFormat.Bmp)
            Else
                ' The default button is Button2, so pressing Enter chooses No. Yes overwrites the
                ' file, No opens a save-as dialog and Cancel skips this image; when called from
                ' filesave6dash, the remaining pieces are still saved.
                Dim result As DialogResult = MessageBox.Show("ファイルを上書きしますか？",
                                             "質問",
                                             MessageBoxButtons.YesNoCancel,
                                             MessageBoxIcon.Exclamation,
                                             MessageBoxDefaultButton.Button2)
                If result = DialogResult.Yes Then 'ファイルが存在しても上書き保存
                    img.Save(tempfilename, System.Drawing.Imaging.ImageFormat.Bmp)
                ElseIf result = DialogResult.No Then 'ファイルが存在する場合別名で保存
                    ' The save-as dialog opens on the generated name and folder, and FilterIndex 1
                    ' selects the bmp entry. Whatever name or filter the user picks, the image is
                    ' encoded as BMP.
                    Dim oFileDlg As New SaveFileDialog()
                    oFileDlg.FileName = System.IO.Path.GetFileName(tempfilename)
                    oFileDlg.InitialDirectory = System.IO.Path.GetDirectoryName(tempfilename)
                    oFileDlg.Filter = "bmpファイル(*.bmp)|*.bmp|pngファイル(*.png)|*.png|jpgファイル(*.jpg)|*.jpg|すべてのファイル(*.*)|*.*"
                    oFileDlg.FilterIndex = 1
                    If oFileDlg.ShowDialog() = DialogResult.OK Then
                        img.Save(oFileDlg.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    End If
                    ' The dialog is disposed whether or not the user confirmed; if they closed it
                    ' without OK, this image is not saved.
                    oFileDlg.Dispose()
                ElseIf result = DialogResult.Cancel Then 'キャンセル

                End If
            End If
        ElseIf RBPNG.Checked Then
            tempfilename = tempfilename + ".png"
            If Not File.Exists(tempfilename) Then
                img.Save(tempfilename, System.Drawing.Imaging.ImageFormat.Png)
            Else
                Dim result As DialogResult = MessageBox.Show("ファイルを上書きしますか？",
                                             "質問",
                                             MessageBoxButtons.YesNoCancel,
                                             MessageBoxIcon.Exclamation,
                                             MessageBoxDefaultButton.Button2)
                If result = DialogResult.Yes Then 'ファイルが存在しても上書き保存
                    img.Save(tempfilename, System.Drawing.Imaging.ImageFormat.Png)
                ElseIf result = DialogResult.No Then 'ファイルが存在する場合別名で保存
                    Dim oFileDlg As New SaveFileDialog()
                    oFileDlg.FileName = System.IO.Path.GetFileName(tempfilename)
                    oFileDlg.InitialDirectory = System.IO.Path.GetDirectoryName(tempfilename)
                    oFileDlg.Filter = "bmpファイル(*.bmp)|*.bmp|pngファイル(*.png)|*.png|jpgファイル(*.jpg)|*.jpg|すべてのファイル(*.*)|*.*"
                    ' FilterIndex is 1-based, so 2 selects the png entry; the image is still
                    ' encoded as PNG whatever extension is chosen.
                    oFileDlg.FilterIndex = 2
                    If oFileDlg.ShowDialog() = DialogResult.OK Then
                        img.Save(oFileDlg.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    End If
                    oFileDlg.Dispose()
                ElseIf result = DialogResult.Cancel Then 'キャンセル

                End If
            End If
        ElseIf RBJPG.Checked Then
            tempfilename = tempfilename + ".jpg"

            ' The quality encoder parameter is built from a Long here, so the decimal value of the
            ' up-down control is converted first.
            Dim quality As Long = Convert.ToInt64(NUDQuality.Value) 'System.Int64や "Long"で64bit値を表す

            Dim JpgInfo As System.Drawing.Imaging.ImageCodecInfo = Nothing
            ' This scans the installed encoders for the one whose FormatID equals the JPEG format
            ' GUID and keeps the first match. If none matches, JpgInfo stays Nothing.
            Dim Infos As System.Drawing.Imaging.ImageCodecInfo() =
                System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
            Dim Info As System.Drawing.Imaging.ImageCodecInfo
            For Each Info In Infos
                If Info.FormatID = System.Drawing.Imaging.ImageFormat.Jpeg.Guid Then
                    JpgInfo = Info
                    Exit For
                End If
            Next Info

            ' The parameter set has a single slot, holding only the quality. All three JPEG save
            ' calls below reuse this same set.
            Dim Ep As New System.Drawing.Imaging.EncoderParameter _
                (System.Drawing.Imaging.Encoder.Quality, quality)
            Dim Eps As New System.Drawing.Imaging.EncoderParameters(1)
            Eps.Param(0) = Ep

            ' The overwrite logic is the same as for BMP and PNG. Here the final Else catches
            ' every result other than Yes or No, which with YesNoCancel is Cancel.
            If Not File.Exists(tempfilename) Then
                img.Save(tempfilename, JpgInfo, Eps)
            Else
                Dim result As DialogResult = MessageBox.Show("ファイルを上書きしますか？",
                                             "質問",
                                             MessageBoxButtons.YesNoCancel,
                                             MessageBoxIcon.Exclamation,
                                             MessageBoxDefaultButton.Button2)
                If result = DialogResult.Yes Then 'ファイルが存在しても上書き保存
                    img.Save(tempfilename, JpgInfo, Eps)
                ElseIf result = DialogResult.No Then 'ファイルが存在する場合別名で保存
                    Dim oFileDlg As New SaveFileDialog()
                    oFileDlg.FileName = System.IO.Path.GetFileName(tempfilename)
                    oFileDlg.InitialDirectory = System.IO.Path.GetDirectoryName(tempfilename)
                    oFileDlg.Filter = "bmpファイル(*.bmp)|*.bmp|pngファイル(*.png)|*.png|jpgファイル(*.jpg)|*.jpg|すべてのファイル(*.*)|*.*"
                    ' FilterIndex 3 selects the jpg entry. The save-as path also uses JpgInfo and
                    ' the quality setting.
                    oFileDlg.FilterIndex = 3
                    If oFileDlg.ShowDialog() = DialogResult.OK Then
                        img.Save(oFileDlg.FileName, JpgInfo, Eps)
                    End If
                    oFileDlg.Dispose()
                Else

                End If
            End If
        End If

        ' This runs at the end of every call, not once per batch. With a divided image, init
        ' therefore runs after each piece that filesave6dash saves, before the next piece is
        ' written. Otherwise GC.Collect is called to reclaim memory from the image work.
        If CBDataClear.Checked Then
            init()
        Else
            GC.Collect()
        End If
    End Sub

    ''' <summary>
    ''' The divide-count index sets how many images are saved. Index 0 saves workimg5 whole with num
    ''' 0, so no suffix is added. Index k from 1 to 4 saves k+1 pieces, tempdivide1 through
    ''' tempdivide(k+1), numbered 1 to k+1. For example, index 2 with digit numbering writes three
    ''' files ending "_1", "_2" and "_3". Any other index, such as -1 when nothing is selected,
    ''' saves nothing. The pieces are saved one after another, and each one may show its own
    ''' overwrite prompt.
    ''' </summary>
    Private Sub filesave6dash()
        If ComboBoxDivNoX.SelectedIndex = 0 Then
            filesave6(workimg5, 0)
        ElseIf ComboBoxDivNoX.SelectedIndex = 1 Then
            filesave6(tempdivide1, 1)
            filesave6(tempdivide2, 2)
        ElseIf ComboBoxDivNoX.SelectedIndex = 2 Then
            filesave6(tempdivide1, 1)
            filesave6(tempdivide2, 2)
            filesave6(tempdivide3, 3)
        ElseIf ComboBoxDivNoX.SelectedIndex = 3 Then
            filesave6(tempdivide1, 1)
            filesave6(tempdivide2, 2)
            filesave6(tempdivide3, 3)
            filesave6(tempdivide4, 4)
        ElseIf ComboBoxDivNoX.SelectedIndex = 4 Then
            filesave6(tempdivide1, 1)
            filesave6(tempdivide2, 2)
            filesave6(tempdivide3, 3)
            filesave6(tempdivide4, 4)
            filesave6(tempdivide5, 5)
        End If
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is True, the designer's components container is disposed. The Finally
        ' block makes sure the base form's Dispose still runs if that call throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
