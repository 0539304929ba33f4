Imports System.IO
Imports System.Reflection

''' <summary>
''' The tests drive the main form through its controls and check what a user would see: the form
''' after a save, the About box's version, the tooltips' switch, and the addresses the links hand to
''' the desktop opener.
''' </summary>
Public Class DialogTests
    <Fact>
    Public Sub SavingWithDataClearReturnsToABlankStep1()
        Run(Sub()
                Dim form = Start()
                OpenAndNext(form, MakePicture(NewFolder(), "scan01", 800, 600))
                ' The data-clear box is left as the form starts it, so saving at step 2 must bring
                ' the form back to a single step 1 tab with Next disabled.
                form.ButtonSave2.PerformClick()

                Assert.Equal("kujira", form.Text)
                Assert.Equal(1, form.TabControl1.TabPages.Count)
                Assert.False(form.ButtonNext1.Enabled)
                ' The preview then holds a bitmap exactly the size of its box; a pixel that reads
                ' 0 from ToArgb has all four channels at zero, so it is transparent, not a
                ' leftover picture.
                Dim preview = DirectCast(form.PictureBoxPreview.Image, Bitmap)
                Assert.Equal(form.PictureBoxPreview.Size, preview.Size)
                Assert.Equal(0, preview.GetPixel(10, 10).ToArgb())
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsVersion()
        Run(Sub()
                Dim form = Start()
                Dim shown As String = Nothing
                ' The callback reads the version label while the About box is open, and the box is
                ' then answered with OK.
                Answer(Sub() ClickLink(form.LinkLabel1), DialogResult.OK, Sub(about) shown = DirectCast(about, FormAbout).LabelVersion.Text)
                ' ToString(3) keeps only major, minor and build, so a file version a.b.c.d must
                ' show as "version a.b.c".
                Dim version = New Version(GetType(Form1).Assembly.GetCustomAttribute(Of AssemblyFileVersionAttribute)().Version)
                Assert.Equal("version " & version.ToString(3), shown)
            End Sub)
    End Sub

    <Fact>
    Public Sub TooltipsCanBeTurnedOff()
        Run(Sub()
                Dim form = Start()
                form.CBToolTipEnabled.Checked = False
                ' Unticking the box must deactivate each of these fifteen tooltips, and ticking it
                ' again must reactivate each one.
                Dim tips = {form.ToolTipAngleRough, form.ToolTipParallelo, form.ToolTipParalleloZoom, form.ToolTipTrimRough,
                    form.ToolTipFineUL, form.ToolTipFineUM, form.ToolTipFineUR, form.ToolTipFineML, form.ToolTipFineMM,
                    form.ToolTipFineMR, form.ToolTipFineBL, form.ToolTipFineBM, form.ToolTipFineBR, form.ToolTipDivide,
                    form.ToolTipDivideZoom}
                Assert.All(tips, Sub(tip) Assert.False(tip.Active))
                form.CBToolTipEnabled.Checked = True
                Assert.All(tips, Sub(tip) Assert.True(tip.Active))
            End Sub)
    End Sub

    <Fact>
    Public Sub LinksHandTheirAddressesToTheDesktop()
        Run(Sub()
                ' A stand-in xdg-open, first on the PATH, writes down each address it is handed.
                Dim folder = NewFolder()
                Dim opened = Path.Combine(folder, "opened.txt")
                Dim script = Path.Combine(folder, "xdg-open")
                ' The script appends its first argument to opened.txt, one address per line; the
                ' single quotes keep a path with spaces as one word.
                File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & opened & "'" & vbLf)
                ' Without the execute bit the shell would not run the script from the PATH;
                ' WaitForExit keeps chmod from racing the form's start.
                Process.Start("chmod", "+x " & script).WaitForExit()
                Environment.SetEnvironmentVariable("PATH", folder & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))

                Dim form = Start()
                ClickLink(form.LinkLabelHelp)
                ' The second link sits inside the About box, so it can only be clicked from the
                ' callback while that dialog is open.
                Answer(Sub() ClickLink(form.LinkLabel1), DialogResult.OK, Sub(about) ClickLink(DirectCast(about, FormAbout).LinkLabel1))

                Dim waited = Stopwatch.StartNew()
                ' The opener runs as its own process, so the test polls every 100 ms, for at most
                ' 10 seconds, until both addresses are written.
                While (Not File.Exists(opened) OrElse File.ReadAllLines(opened).Length < 2) AndAlso waited.Elapsed.TotalSeconds < 10
                    Threading.Thread.Sleep(100)
                End While
                ' The lines are sorted first, because the two launches may finish in either order.
                Assert.Equal({"http://help.example/top/kujirahelp.html", "http://hoshizora-works.example/"}, File.ReadAllLines(opened).OrderBy(Function(line) line))
                ' Following the links must leave the main form open.
                Assert.True(form.Visible)
            End Sub)
    End Sub
End Class
