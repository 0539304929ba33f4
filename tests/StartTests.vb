''' <summary>
''' Starts the form afresh and checks that it shows only step 1, with Next disabled, until a picture
''' is loaded. A dropped picture shows in the preview at its own size and puts "kujira", two spaces
''' and the file's path in the title. Dropping at a later step removes every tab after step 1 and
''' loads the new picture in place of the old one.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsStep1Only()
        Run(Sub()
                Dim form = Start()
                Assert.True(form.Visible)
                Assert.Equal("kujira", form.Text)
                Assert.Equal(1, form.TabControl1.TabPages.Count)
                Assert.Same(form.TabPage1, form.TabControl1.SelectedTab)
                Assert.Equal("Step1: 設定・読込", form.TabPage1.Text)
                Assert.False(form.ButtonNext1.Enabled)

                ' The mouse's forward button does nothing before a picture is open.
                Raise(form.PictureBoxPreview, "OnMouseUp", New MouseEventArgs(MouseButtons.XButton1, 1, 10, 10, 0))
                ' A single tab means the button added no step.
                Assert.Equal(1, form.TabControl1.TabPages.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub DroppedPictureIsShownAndNextLeadsToStep2()
        Run(Sub()
                Dim file = MakePicture(NewFolder(), "scan01", 800, 600)
                Dim form = Start()
                Drop(form, file)
                Assert.Equal("kujira  " & file, form.Text)
                Assert.Equal(New Size(800, 600), form.PictureBoxPreview.Image.Size)
                Assert.True(form.ButtonNext1.Enabled)

                ' Next adds the second tab and selects it.
                form.ButtonNext1.PerformClick()
                Assert.Equal(2, form.TabControl1.TabPages.Count)
                Assert.Same(form.TabPage2, form.TabControl1.SelectedTab)
            End Sub)
    End Sub

    <Fact>
    Public Sub PictureDroppedOnALaterStepStartsOverAtStep1()
        Run(Sub()
                Dim folder = NewFolder()
                Dim form = Start()
                OpenAndNext(form, MakePicture(folder, "scan01", 800, 600))
                ' Next at step 2 brings in a third step, so the drop is tested from beyond step 2.
                form.ButtonNext2.PerformClick()
                Dim second = MakePicture(folder, "scan02", 640, 480)
                Drop(form, second)

                Assert.Equal(1, form.TabControl1.TabPages.Count)
                Assert.Same(form.TabPage1, form.TabControl1.SelectedTab)
                Assert.Equal("kujira  " & second, form.Text)
                Assert.Equal(New Size(640, 480), form.PictureBoxPreview.Image.Size)
            End Sub)
    End Sub
End Class
