' Stand-in for the Windows Shell's COM library (Shell32), which is not to be had off Windows.
' It holds only what kujira calls: ShellClass.NameSpace, Folder.ParseName and Folder.GetDetailsOf
' (the Dimensions column of an image file), and the DShellFolderViewEvents interface with its
' delegates, which src/Shell32/DShellFolderViewEvents_SinkHelper.vb implements.
Imports System.Drawing
Imports System.IO

Public Delegate Sub DShellFolderViewEvents_SelectionChangedEventHandler()
Public Delegate Sub DShellFolderViewEvents_EnumDoneEventHandler()
Public Delegate Function DShellFolderViewEvents_VerbInvokedEventHandler() As Boolean
Public Delegate Function DShellFolderViewEvents_DefaultVerbInvokedEventHandler() As Boolean
Public Delegate Function DShellFolderViewEvents_BeginDragEventHandler() As Boolean

Public Interface DShellFolderViewEvents
    Sub SelectionChanged()
    Sub EnumDone()
    Function VerbInvoked() As Boolean
    Function DefaultVerbInvoked() As Boolean
    Function BeginDrag() As Boolean
End Interface

Public Class ShellClass
    Public Function [NameSpace](ByVal folder As String) As Folder
        Return New Folder(folder)
    End Function
End Class

Public Class Folder
    Private ReadOnly folderPath As String

    Friend Sub New(ByVal folderPath As String)
        Me.folderPath = folderPath
    End Sub

    Public Function ParseName(ByVal name As String) As FolderItem
        Return New FolderItem(Path.Combine(folderPath, name))
    End Function

    ''' <summary>
    ''' Column 31 (26 on XP) is Dimensions: the picture's size as "width x height". Any other
    ''' column gives "".
    ''' </summary>
    Public Function GetDetailsOf(ByVal item As FolderItem, ByVal column As Integer) As String
        If column <> 31 AndAlso column <> 26 Then Return ""
        Using stream As New FileStream(item.Path, FileMode.Open, FileAccess.Read)
            Using picture As Image = Image.FromStream(stream, False, False)
                Return picture.Width & " x " & picture.Height
            End Using
        End Using
    End Function
End Class

Public Class FolderItem
    Public ReadOnly Property Path As String

    Friend Sub New(ByVal itemPath As String)
        Path = itemPath
    End Sub
End Class
