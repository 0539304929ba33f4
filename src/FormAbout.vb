' Fills the about form's version label from the running assembly's file version, and opens a web
' page in a browser when the link label is clicked.
Imports System.Reflection


''' <summary>
''' バージョン表示
''' </summary>
Public Class FormAbout

    Private Sub FormAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---アセンブリのバージョン情報を取得する
        Dim thisAsm As Assembly = Assembly.GetExecutingAssembly
        Dim fileVersion As FileVersionInfo = _
                    FileVersionInfo.GetVersionInfo(thisAsm.Location)

        Me.LabelVersion.Text = "version " + _
        CType(fileVersion.FileMajorPart, String) + "." + _
        CType(fileVersion.FileMinorPart, String) + "." + _
        CType(fileVersion.FileBuildPart, String)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' On Unix the address is passed to xdg-open; elsewhere Process.Start opens it with the
        ' default handler.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            System.Diagnostics.Process.Start("xdg-open", "http://hoshizora-works.example/")
        Else
            System.Diagnostics.Process.Start("http://hoshizora-works.example/")
        End If
    End Sub
End Class
