Imports System.IO

''' <summary>
''' Each test closes the form to write the settings file, starts a new form and checks which values
''' come back, and when.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub SettingsWrittenOnCloseComeBackOnNextStart()
        Run(Sub()
                Dim file = MakePicture(NewFolder(), "scan01", 800, 600)
                Dim form = Start()
                ' With the clear-setting box off the written values are used on the next start;
                ' with data clearing off the open picture's angle is still there to write.
                form.CheckBoxClearSetting.Checked = False
                form.CBDataClear.Checked = False
                form.RBJPG.Checked = True
                form.TextBoxSuffix.Text = "_x"
                OpenAndNext(form, file)
                form.NumericUpDownAngle.Value = 12.5D
                form.Close()

                form = Start()
                Assert.True(form.RBJPG.Checked)
                Assert.False(form.RBBMP.Checked)
                Assert.Equal("_x", form.TextBoxSuffix.Text)
                ' The angle is not there straight after start: it reads 0 until a picture is
                ' opened.
                Assert.Equal(0D, form.NumericUpDownAngle.Value)
                OpenAndNext(form, file)
                Assert.Equal(12.5D, form.NumericUpDownAngle.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClearedSettingsDoNotComeBack()
        Run(Sub()
                Dim file = MakePicture(NewFolder(), "scan01", 800, 600)
                ' データをクリア… ticked at close clears the angle before it is written.
                Dim form = Start()
                form.CheckBoxClearSetting.Checked = False
                ' Data clearing stays as the form starts it, ticked, so closing clears the angle
                ' before it is written.
                OpenAndNext(form, file)
                form.NumericUpDownAngle.Value = 12.5D
                form.Close()
                form = Start()
                OpenAndNext(form, file)
                Assert.Equal(0D, form.NumericUpDownAngle.Value)

                ' 前回の…をクリア ticked leaves a written angle unused.
                form.CBDataClear.Checked = False
                form.NumericUpDownAngle.Value = 12.5D
                ' Ticking the clear-setting box last lets the angle be written but leaves it
                ' unused when the next picture opens.
                form.CheckBoxClearSetting.Checked = True
                form.Close()
                form = Start()
                OpenAndNext(form, file)
                Assert.Equal(0D, form.NumericUpDownAngle.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub EveryLineOfTheIniIsReadBackInItsPlace()
        Run(Sub()
                Dim file = MakePicture(NewFolder(), "scan01", 800, 600)
                Dim form = Start()
                form.CheckBoxClearSetting.Checked = False
                form.CBDataClear.Checked = False
                form.RBJumpTo6.Checked = True
                OpenAndNext(form, file)
                form.ComboBoxDivNoX.SelectedIndex = 2
                form.NUDBorder1.Value = 300
                form.ComboBoxNumbering.SelectedIndex = 3
                form.Close()
                Dim lines = IO.File.ReadAllLines(IniPath)
                ' The first line is a format tag; kujira200 names the layout that is read back.
                Assert.Equal("kujira200", lines(0))

                form = Start()
                Assert.True(form.RBJumpTo6.Checked)
                OpenAndNext(form, file)
                Assert.Equal(2, form.ComboBoxDivNoX.SelectedIndex)
                Assert.Equal(300D, form.NUDBorder1.Value)
                Assert.Equal(3, form.ComboBoxNumbering.SelectedIndex)
                form.Close()
                ' From the sixth line on, a file written after reading must match the first one,
                ' so each value was read into its own place and written back unchanged.
                Assert.Equal(lines.Skip(5), IO.File.ReadAllLines(IniPath).Skip(5))

                ' A file of another format is not read at all.
                lines(0) = "kujira100"
                IO.File.WriteAllLines(IniPath, lines)
                form = Start()
                Assert.True(form.RBJumpNone.Checked)
            End Sub)
    End Sub
End Class
