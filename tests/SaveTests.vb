Imports System.IO

''' <summary>
''' Each test saves a generated 800x600 picture from one step and checks the file's folder, name,
''' format and size, or the question asked before overwriting.
''' </summary>
Public Class SaveTests
    <Fact>
    Public Sub Step2SaveLandsInThePicturesFolderWithPrefixAndSuffix()
        Run(Sub()
                Dim folder = NewFolder()
                Dim file = MakePicture(folder, "scan01", 800, 600)
                Dim form = Start()
                form.RBPNG.Checked = True
                ' The saved name is prefix, picture name, "_kujira", then the extension, written
                ' into the picture's own folder.
                form.TextBoxPrefix.Text = "s_"
                OpenAndNext(form, file)
                ' A quarter turn swaps the content's width and height, yet the saved canvas stays
                ' 800x600.
                form.ButtonRotate090.PerformClick()
                form.ButtonSave2.PerformClick()

                Using saved As New Bitmap(Path.Combine(folder, "s_scan01_kujira.png"))
                    ' RawFormat's Guid tells which format the file was read as, whatever its
                    ' extension.
                    Assert.Equal(Imaging.ImageFormat.Png.Guid, saved.RawFormat.Guid)
                    Assert.Equal(New Size(800, 600), saved.Size)
                    ' Turned a quarter, the 600 px tall picture leaves white margins left and right.
                    Assert.Equal(Color.White.ToArgb(), saved.GetPixel(50, 300).ToArgb())
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub Step6SplitSaveWritesNumberedStripsIntoTheTypedFolder()
        Run(Sub()
                Dim folder = NewFolder()
                Dim file = MakePicture(folder, "scan01", 800, 600)
                Dim outFolder = NewFolder()
                Dim form = Start()
                form.RBPNG.Checked = True
                ' With folder naming on, the strips go into the typed folder, and each name is the
                ' picture's name plus the numbering suffix only.
                form.RBFolderName.Checked = True
                form.TextBoxFolder.Text = outFolder
                form.RBSaveSame.Checked = True
                form.RBJumpTo6.Checked = True
                OpenAndNext(form, file)
                form.ComboBoxDivNoX.SelectedIndex = 2
                ' Numbering style 2 is upper-case letters, so three strips end in _A, _B and _C.
                form.ComboBoxNumbering.SelectedIndex = 2
                form.ButtonSave6.PerformClick()

                Dim total As Integer = 0
                For Each letter In {"A", "B", "C"}
                    Using strip As New Bitmap(Path.Combine(outFolder, "scan01_" & letter & ".png"))
                        Assert.Equal(600, strip.Height)
                        total += strip.Width
                    End Using
                Next
                ' Three full-height strips whose widths add up to 800 cover the picture exactly
                ' once.
                Assert.Equal(800, total)
                ' Exactly three files means nothing else was written into the folder.
                Assert.Equal(3, Directory.GetFiles(outFolder).Length)
            End Sub)
    End Sub

    <Fact>
    Public Sub JpgSaveWritesAJpeg()
        Run(Sub()
                Dim folder = NewFolder()
                Dim file = MakePicture(folder, "scan01", 800, 600)
                Dim form = Start()
                form.RBJPG.Checked = True
                ' Jumping to step 5 lets that step's save button be tested straight after the
                ' picture is opened.
                form.RBJumpTo5.Checked = True
                OpenAndNext(form, file)
                form.ButtonSave5.PerformClick()

                Dim saved = Path.Combine(folder, "scan01_kujira.jpg")
                ' Every JPEG file begins with the start-of-image marker FF D8 and then FF for the
                ' next marker, so the format is checked without decoding.
                Assert.Equal(New Byte() {&HFF, &HD8, &HFF}, IO.File.ReadAllBytes(saved).Take(3).ToArray())
                Using picture As New Bitmap(saved)
                    Assert.Equal(New Size(800, 600), picture.Size)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub SavingOverAnExistingFileAsksFirst()
        Run(Sub()
                Dim folder = NewFolder()
                Dim file = MakePicture(folder, "scan01", 800, 600)
                ' No format button is set here, so the file the form would write ends in .bmp.
                Dim saved = Path.Combine(folder, "scan01_kujira.bmp")
                ' The old file holds text, so finding it still reads "old" proves nothing was
                ' written.
                IO.File.WriteAllText(saved, "old")
                Dim form = Start()
                ' Data clearing off keeps the picture open, so step 2 can be saved a second time.
                form.CBDataClear.Checked = False
                OpenAndNext(form, file)

                Dim question As String = Nothing
                Answer(Sub() form.ButtonSave2.PerformClick(), DialogResult.Cancel, Sub(box) question = MessageOf(box))
                ' Cancel at this question must leave the old file untouched.
                Assert.Equal("ファイルを上書きしますか？", question)
                Assert.Equal("old", IO.File.ReadAllText(saved))

                ' Answering Yes replaces the text file with an 800x600 bitmap.
                Answer(Sub() form.ButtonSave2.PerformClick(), DialogResult.Yes)
                Using picture As New Bitmap(saved)
                    Assert.Equal(New Size(800, 600), picture.Size)
                End Using
            End Sub)
    End Sub
End Class
