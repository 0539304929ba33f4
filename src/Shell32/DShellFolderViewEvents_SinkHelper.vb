' Receives shell folder view events through the DShellFolderViewEvents interface and forwards each
' one to a delegate held in a public field. The owner assigns those delegates after construction.
' An event whose delegate is Nothing does nothing, and the three Boolean events then return False.
' Because no class interface is generated, COM clients reach the object only through the
' interfaces it implements.
Imports kujira
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.ComTypes

Namespace Global.Shell32
    <ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(True)> Public NotInheritable Class DShellFolderViewEvents_SinkHelper
        Implements DShellFolderViewEvents
        ''' <summary>
        ''' Each field holds at most one handler, and the owner sets or clears it directly.
        ''' </summary>
        Public m_SelectionChangedDelegate As DShellFolderViewEvents_SelectionChangedEventHandler
        Public m_EnumDoneDelegate As DShellFolderViewEvents_EnumDoneEventHandler
        Public m_VerbInvokedDelegate As DShellFolderViewEvents_VerbInvokedEventHandler
        Public m_DefaultVerbInvokedDelegate As DShellFolderViewEvents_DefaultVerbInvokedEventHandler
        Public m_BeginDragDelegate As DShellFolderViewEvents_BeginDragEventHandler
        ''' <summary>
        ''' Starts at zero in the constructor; nothing in this class reads it or changes it
        ''' afterwards.
        ''' </summary>
        Public m_dwCookie As Integer
        Public Sub SelectionChanged() Implements DShellFolderViewEvents.SelectionChanged
            If (m_SelectionChangedDelegate IsNot Nothing) Then
                m_SelectionChangedDelegate()
            Else
            End If
        End Sub

        Public Sub EnumDone() Implements DShellFolderViewEvents.EnumDone
            If (m_EnumDoneDelegate IsNot Nothing) Then
                m_EnumDoneDelegate()
            Else
            End If
        End Sub

        ''' <summary>
        ''' With no delegate set, the function ends without a Return and yields False, the Boolean
        ''' default. DefaultVerbInvoked and BeginDrag work the same way.
        ''' </summary>
        Public Function VerbInvoked() As Boolean Implements DShellFolderViewEvents.VerbInvoked
            If (m_VerbInvokedDelegate IsNot Nothing) Then
                Return m_VerbInvokedDelegate()
            Else
            End If

        End Function

        Public Function DefaultVerbInvoked() As Boolean Implements DShellFolderViewEvents.DefaultVerbInvoked
            If (m_DefaultVerbInvokedDelegate IsNot Nothing) Then
                Return m_DefaultVerbInvokedDelegate()
            Else
            End If

        End Function

        Public Function BeginDrag() As Boolean Implements DShellFolderViewEvents.BeginDrag
            If (m_BeginDragDelegate IsNot Nothing) Then
                Return m_BeginDragDelegate()
            Else
            End If
        End Function

        ''' <summary>
        ''' Only code in this assembly can create the helper. All delegates start as Nothing, so
        ''' every event is ignored until a handler is assigned.
        ''' </summary>
        Friend Sub New()
            MyBase.New()
            m_dwCookie = 0
            m_SelectionChangedDelegate = Nothing
            m_EnumDoneDelegate = Nothing
            m_VerbInvokedDelegate = Nothing
            m_DefaultVerbInvokedDelegate = Nothing
            m_BeginDragDelegate = Nothing
        End Sub

    End Class
End Namespace
