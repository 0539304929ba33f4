''' <summary>
''' Drives the main window through its numbered steps and checks the pictures and values each step
''' produces. Every test runs its body through Run on the shared UI thread, starts a fresh Form1 and
''' opens an 800x600 test picture made by MakePicture: green, with a red 20x20 block in the top-left
''' corner. Options set before the picture is opened, such as the margin colour or a jump option,
''' shape what the first 次へ does. Assertions read single pixels as ARGB integers, so a colour's
''' position tells where the block moved.
''' </summary>
Public Class StepTests
    ''' <summary>
    ''' This is the same green that MakePicture clears with. It is kept as an integer because Color
    ''' equality also compares names, while ToArgb compares only the channel values.
    ''' </summary>
    Private Shared ReadOnly Green As Integer = Color.FromArgb(0, 128, 0).ToArgb()

    ''' <summary>Opens an 800x600 picture and presses 次へ: step 2, or the step the jump option names.</summary>
    Private Shared Function OpenScan(form As Form1) As Form1
        ' Each call makes its own temp folder, so pictures from separate tests never share a path.
        OpenAndNext(form, MakePicture(NewFolder(), "scan01", 800, 600))
        Return form
    End Function

    ''' <summary>
    ''' The cast fails for any image that is not a Bitmap.
    ''' </summary>
    Private Shared Function PixelOf(picture As Image, x As Integer, y As Integer) As Integer
        Return DirectCast(picture, Bitmap).GetPixel(x, y).ToArgb()
    End Function

    <Fact>
    Public Sub Step2TurnsShiftsAndFillsTheMargin()
        Run(Sub()
                Dim form = Start()
                ' This is set before the picture opens, so the margin exposed by a shift or turn
                ' is black.
                form.RadioButtonMarginBlack.Checked = True
                OpenScan(form)

                ' Traced: a step of 100 moves the picture right by 100. Column 50 is then margin,
                ' and the red block spans columns 100 to 119, so column 110 is red.
                form.NumericUpDownStep.Value = 100
                form.ButtonRight.PerformClick()
                Assert.Equal(Color.Black.ToArgb(), PixelOf(form.PBAngleRough.Image, 50, 300))
                Assert.Equal(Color.Red.ToArgb(), PixelOf(form.PBAngleRough.Image, 110, 10))

                form.ButtonXreset.PerformClick()
                form.ButtonRotate090.PerformClick()
                ' Size adjust swaps 800x600 to 600x800. The red block then spans columns 580 to
                ' 599, which holds column 590.
                form.CheckBoxSizeAdjust.Checked = True
                Assert.Equal(New Size(600, 800), form.PBAngleRough.Image.Size)
                ' A quarter turn clockwise takes the red top-left corner to the top right.
                Assert.Equal(Color.Red.ToArgb(), PixelOf(form.PBAngleRough.Image, 590, 10))

                form.NumericUpDownAngle.Value = 45
                ' At 45 degrees the corner at (2, 2) falls outside the turned picture and shows
                ' the margin.
                Assert.Equal(Color.Black.ToArgb(), PixelOf(form.PBAngleRough.Image, 2, 2))

                ' Shift and angle stop at their boxes' limits, by button, arrow key or wheel.
                form.NumericUpDownX.Value = 500
                form.ButtonRight.PerformClick()
                Raise(form.PBAngleRough, "OnPreviewKeyDown", New PreviewKeyDownEventArgs(Keys.Right))
                Assert.Equal(500D, form.NumericUpDownX.Value)
                form.NumericUpDownAngle.Value = 359.95D
                ' A wheel delta of -120 here raises the angle; 359.95 plus the step is held at
                ' 359.99.
                Raise(form.PBAngleRough, "OnMouseWheel", New HandledMouseEventArgs(MouseButtons.None, 0, 10, 10, -120))
                Assert.Equal(359.99D, form.NumericUpDownAngle.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub Step3ShearWidensByHeightTimesPercent()
        Run(Sub()
                Dim form = OpenScan(Start())
                form.ButtonNext2.PerformClick()
                form.NUDPara.Value = 10

                Dim sheared = form.PBParaWhole.Image
                ' The width is 800 + 600 × 10% = 860, and the height stays 600.
                Assert.Equal(New Size(860, 600), sheared.Size)
                ' A positive percentage moves the top edge right and leaves the bottom edge at 0.
                Assert.Equal(Color.White.ToArgb(), PixelOf(sheared, 10, 0))
                Assert.Equal(Green, PixelOf(sheared, 10, 599))
            End Sub)
    End Sub

    <Fact>
    Public Sub Step4CutsTheTypedRectangle()
        Run(Sub()
                Dim form = Start()
                form.RBJumpTo4.Checked = True
                OpenScan(form)
                form.NumericUpDownWidth.Value = 300
                form.NumericUpDownHeight.Value = 200
                ' Starting at (11, 11), cut pixel (5, 5) comes from (16, 16) inside the red block,
                ' and (15, 15) comes from (26, 26) in the green.
                form.NumericUpDownStartX.Value = 11
                form.NumericUpDownStartY.Value = 11
                form.ButtonNext4.PerformClick()

                Assert.Equal("300 pixels", form.Labelworkimg3width.Text)
                Assert.Equal("200 pixels", form.Labelworkimg3height.Text)
                Dim cut = form.PictureBoxMM.BackgroundImage
                Assert.Equal(Color.Red.ToArgb(), PixelOf(cut, 5, 5))
                Assert.Equal(Green, PixelOf(cut, 15, 15))
            End Sub)
    End Sub

    <Fact>
    Public Sub Step5CutsTheTypedEdges()
        Run(Sub()
                Dim form = Start()
                form.RBJumpTo5.Checked = True
                OpenScan(form)
                ' The lower limit holds too: a wheel step from -359.99 leaves it there.
                form.NumericUpDownAngleFine.Value = -359.99D
                Raise(form.PictureBoxMM, "OnMouseWheel", New HandledMouseEventArgs(MouseButtons.None, 0, 10, 10, 120))
                Assert.Equal(-359.99D, form.NumericUpDownAngleFine.Value)
                form.ButtonAngleResetFine.PerformClick()
                form.NUDWidthFine.Value = 780
                form.NUDHeightFine.Value = 590
                ' 780 + 11 and 590 + 6 stay inside 800x600. Cut pixel (5, 5) maps to (16, 11),
                ' which is red, and (15, 15) maps to (26, 21), which is green.
                form.NUDStartXFine.Value = 11
                form.NUDStartYFine.Value = 6
                form.ButtonNext5.PerformClick()

                Dim cut = form.PictureBoxDivide.Image
                Assert.Equal(New Size(780, 590), cut.Size)
                Assert.Equal(Color.Red.ToArgb(), PixelOf(cut, 5, 5))
                Assert.Equal(Green, PixelOf(cut, 15, 15))
            End Sub)
    End Sub

    <Fact>
    Public Sub Step5ImportsADroppedPicturesSizeAndSaysWhetherItFits()
        Run(Sub()
                Dim folder = NewFolder()
                Dim form = Start()
                form.RBJumpTo5.Checked = True
                OpenAndNext(form, MakePicture(folder, "scan01", 800, 600))

                Dim message As String = Nothing
                ' Each drop opens a message box. Answer closes it with OK after reading its text.
                Answer(Sub() Drop(form.GBtrim, MakePicture(folder, "fits", 790, 595)), DialogResult.OK, Sub(box) message = MessageOf(box))
                Assert.Equal("画像ファイルから幅と高さをインポートしました", message)
                Assert.Equal(790D, form.NUDWidthFine.Value)
                Assert.Equal(595D, form.NUDHeightFine.Value)

                ' Only the 100 width is out of range here. The next picture fails on both width
                ' and height.
                Answer(Sub() Drop(form.GBtrim, MakePicture(folder, "small", 100, 595)), DialogResult.OK, Sub(box) message = MessageOf(box))
                Assert.Equal("画像ファイルの幅が現在の設定可能範囲外です", message)

                Answer(Sub() Drop(form.GBtrim, MakePicture(folder, "tiny", 100, 100)), DialogResult.OK, Sub(box) message = MessageOf(box))
                Assert.Equal("画像ファイルの幅および高さは現在の設定可能範囲外です", message)

                Answer(Sub() Drop(form.GBtrim, folder), DialogResult.OK, Sub(box) message = MessageOf(box))
                Assert.Equal("フォルダはドラッグ&ドロップできません", message)
            End Sub)
    End Sub

    <Fact>
    Public Sub GoingBackDropsTheLaterTabs()
        Run(Sub()
                Dim form = Start()
                form.RBJumpTo4.Checked = True
                OpenScan(form)
                ' Jumping to step 4 creates all four tabs.
                Assert.Equal(4, form.TabControl1.TabPages.Count)

                form.ButtonBack4.PerformClick()
                Assert.Equal(3, form.TabControl1.TabPages.Count)
                Assert.Same(form.TabPage3, form.TabControl1.SelectedTab)

                ' Selecting the first tab removes every tab after it.
                form.TabControl1.SelectedIndex = 0
                Assert.Equal(1, form.TabControl1.TabPages.Count)
            End Sub)
    End Sub
End Class
