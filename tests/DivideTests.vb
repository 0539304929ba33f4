Imports System.IO

Public Class DivideTests
    ''' <summary>Opens an 800x600 picture and goes straight on to step 6.</summary>
    Private Function AtStep6(folder As String) As Form1
        Dim form = Start()
        form.RBJumpTo6.Checked = True
        Drop(form, MakePicture(folder, "scan01", 800, 600))
        form.ButtonNext1.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub FiveStripsAfterALateSecondCutStayInOrder()
        Run(Sub()
                Dim folder = NewFolder()
                Dim form = AtStep6(folder)
                form.RBPNG.Checked = True
                form.ComboBoxDivNoX.SelectedIndex = 2
                form.NUDBorder2.Value = 799
                form.ComboBoxDivNoX.SelectedIndex = 4
                form.ButtonSave6.PerformClick()

                Dim widths As New List(Of Integer)
                For number = 1 To 5
                    Using strip As New Bitmap(Path.Combine(folder, "scan01_kujira_" & number & ".png"))
                        widths.Add(strip.Width)
                    End Using
                Next
                Assert.All(widths, Sub(width) Assert.True(width > 0))
                Assert.Equal(800, widths.Sum())
            End Sub)
    End Sub
End Class
