Imports System.IO

''' <summary>
''' Each test opens a generated picture, goes to the splitting step and checks the strips written,
''' their names, the scroll, or the limits the cut positions keep.
''' </summary>
Public Class DivideTests
    ''' <summary>Opens a picture, 800x600 unless told, and goes straight on to step 6.</summary>
    Private Function AtStep6(folder As String, Optional width As Integer = 800, Optional height As Integer = 600) As Form1
        ' RBJumpTo6 must be checked before the picture is opened, so that Next leads from step 1
        ' straight to step 6.
        Dim form = Start()
        form.RBJumpTo6.Checked = True
        OpenAndNext(form, MakePicture(folder, "scan01", width, height))
        Return form
    End Function

    <Fact>
    Public Sub FiveStripsAfterALateSecondCutStayInOrder()
        Run(Sub()
                Dim folder = NewFolder()
                Dim form = AtStep6(folder)
                form.RBPNG.Checked = True
                ' Index n asks for n + 1 strips: index 2 gives three strips and two cuts.
                form.ComboBoxDivNoX.SelectedIndex = 2
                ' 799 is the last column but one of the 800 px picture, the furthest right a cut
                ' may go.
                form.NUDBorder2.Value = 799
                ' Going to five strips with the second cut already at 799 must still give five
                ' non-empty strips, numbered from left to right.
                form.ComboBoxDivNoX.SelectedIndex = 4
                form.ButtonSave6.PerformClick()

                Dim widths As New List(Of Integer)
                For number = 1 To 5
                    Using strip As New Bitmap(Path.Combine(folder, "scan01_kujira_" & number & ".png"))
                        widths.Add(strip.Width)
                    End Using
                Next
                Assert.All(widths, Sub(width) Assert.True(width > 0))
                ' Widths that are all above 0 and add up to 800 mean no column is lost or saved
                ' twice.
                Assert.Equal(800, widths.Sum())
            End Sub)
    End Sub

    <Fact>
    Public Sub EachNumberingStyleNamesTheStrips()
        Run(Sub()
                Dim form = AtStep6(NewFolder())
                ' Data clearing off keeps the picture open, so the same form can save four times
                ' in a row.
                form.CBDataClear.Checked = False
                form.RBPNG.Checked = True
                form.RBFolderName.Checked = True
                form.RBSaveSame.Checked = True
                form.ComboBoxDivNoX.SelectedIndex = 1
                ' Numbering styles 0 to 3 give numbers, lower-case letters, upper-case letters and
                ' X with a number; with folder naming on, the names carry no "_kujira" part.
                Dim styles = {({"_1", "_2"}), ({"_a", "_b"}), ({"_A", "_B"}), ({"_X1", "_X2"})}
                For style = 0 To 3
                    Dim outFolder = NewFolder()
                    form.TextBoxFolder.Text = outFolder
                    form.ComboBoxNumbering.SelectedIndex = style
                    form.ButtonSave6.PerformClick()
                    ' Ordinal sorting orders by character code, so the expected order holds
                    ' whatever the culture.
                    Dim names = Directory.GetFiles(outFolder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal)
                    Assert.Equal(styles(style).Select(Function(suffix) "scan01" & suffix & ".png"), names)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub WheelOverASplitNarrowerThanItsPanelKeepsTheScrollAtTheStart()
        Run(Sub()
                ' A 300x900 picture is much taller than wide, so its split view is narrower than
                ' the panel it sits in.
                Dim form = AtStep6(NewFolder(), 300, 900)
                ' A delta of -120 is one wheel notch toward the user, sent to both the overview
                ' box and the zoom box.
                Raise(form.PictureBoxDivide, "OnMouseWheel", New HandledMouseEventArgs(MouseButtons.None, 0, 10, 10, -120))
                Raise(form.PictureBoxDivideZoom, "OnMouseWheel", New HandledMouseEventArgs(MouseButtons.None, 0, 10, 10, -120))
                ' With nothing to scroll sideways, the horizontal scroll must stay at 0.
                Assert.Equal(0, form.PanelDivideZoomMask.HorizontalScroll.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub CutsAreKeptApartAndInsideThePicture()
        Run(Sub()
                Dim form = AtStep6(NewFolder())
                form.ComboBoxDivNoX.SelectedIndex = 1
                ' 800 is past the last column of an 800 px picture, so the cut is held at 799.
                form.NUDBorder1.Value = 800
                Assert.Equal(799D, form.NUDBorder1.Value)
                form.NUDBorder1.Value = 1
                ' Left would move the cut one column left; at 1 it stays put, so a cut never
                ' reaches column 0.
                Raise(form.PictureBoxDivide, "OnPreviewKeyDown", New PreviewKeyDownEventArgs(Keys.Left))
                Assert.Equal(1D, form.NUDBorder1.Value)

                form.ComboBoxDivNoX.SelectedIndex = 4
                ' Cuts keep 20 px apart: asking for 5 px below the next cut leaves the cut 20
                ' below it.
                form.NUDBorder1.Value = form.NUDBorder2.Value - 5
                Assert.Equal(form.NUDBorder2.Value - 20, form.NUDBorder1.Value)
                form.NUDBorder3.Value = form.NUDBorder4.Value - 5
                Assert.Equal(form.NUDBorder4.Value - 20, form.NUDBorder3.Value)
                ' The gap holds from the other side too: a cut cannot come within 20 px above the
                ' cut before it.
                form.NUDBorder4.Value = form.NUDBorder3.Value + 5
                Assert.Equal(form.NUDBorder3.Value + 20, form.NUDBorder4.Value)

                ' 設定クリア leaves every cut at 1, which the next split takes as unset and spreads evenly.
                Answer(Sub() form.ButtonDivideClear.PerformClick(), DialogResult.Yes)
                ' Clearing also sets the split count back to index 0.
                Assert.Equal(0, form.ComboBoxDivNoX.SelectedIndex)
                form.ComboBoxDivNoX.SelectedIndex = 4
                ' 800 px spread over five strips puts a cut every 160 px.
                Assert.Equal({160D, 320D, 480D, 640D}, {form.NUDBorder1.Value, form.NUDBorder2.Value, form.NUDBorder3.Value, form.NUDBorder4.Value})

                ' A later cut left at 1 by 設定クリア does not free the cut before it from the one below.
                Answer(Sub() form.ButtonDivideClear.PerformClick(), DialogResult.Yes)
                form.ComboBoxDivNoX.SelectedIndex = 2
                form.NUDBorder2.Value = form.NUDBorder1.Value - 100
                Assert.Equal(form.NUDBorder1.Value + 20, form.NUDBorder2.Value)
                form.NUDBorder1.Value = form.NUDBorder2.Value + 50
                Assert.Equal(form.NUDBorder2.Value - 20, form.NUDBorder1.Value)
                form.ComboBoxDivNoX.SelectedIndex = 3
                form.NUDBorder3.Value = form.NUDBorder2.Value - 100
                Assert.Equal(form.NUDBorder2.Value + 20, form.NUDBorder3.Value)

                ' Near the right edge that 20 px gap gives way to the picture's last column but one.
                form.ComboBoxDivNoX.SelectedIndex = 1
                form.NUDBorder1.Value = 790
                form.ComboBoxDivNoX.SelectedIndex = 2
                ' RBBorder2 chooses which cut the arrow keys move.
                form.RBBorder2.Checked = True
                Raise(form.PictureBoxDivide, "OnPreviewKeyDown", New PreviewKeyDownEventArgs(Keys.Left))
                ' With cut 1 at 790 the 20 px gap would ask for 810, past the picture, so the
                ' second cut's lower limit becomes 799 and Left cannot move it.
                Assert.Equal(799D, form.NUDBorder2.Value)
            End Sub)
    End Sub
End Class
