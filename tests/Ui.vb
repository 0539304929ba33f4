Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly)>
<Assembly: AssemblyFixture(GetType(UiThreadEnd))>

''' <summary>Lets the UI thread end before the test process does.</summary>
Public NotInheritable Class UiThreadEnd
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Finish()
    End Sub
End Class

''' <summary>
''' Test helper. Each test's steps run on one STA thread, the thread that owns the forms as the
''' program's message loop does, and this module gives them the gestures that no control method
''' offers: a file drop, a link click and an answer to a modal box.
''' </summary>
Friend Module Ui
    Private ReadOnly steps As New BlockingCollection(Of Action)
    Private uiThread As Thread

    ''' <summary>
    ''' Runs body on the UI thread with no kujira.ini beside the program, then closes every form
    ''' it left open.
    ''' </summary>
    Public Sub Run(body As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      For Each stepToRun In steps.GetConsumingEnumerable()
                                          stepToRun()
                                      Next
                                  End Sub)
            uiThread.IsBackground = True
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
        End If
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim()
        steps.Add(Sub()
                      Try
                          File.Delete(IniPath)
                          body()
                      Catch ex As StackOverflowException
                          ' Rethrown as it is, it would stop the whole run instead of failing this test.
                          failure = ExceptionDispatchInfo.Capture(New InvalidOperationException("stack overflow", ex))
                      Catch ex As Exception
                          failure = ExceptionDispatchInfo.Capture(ex)
                      Finally
                          For Each openForm In Application.OpenForms.Cast(Of Form)().ToList()
                              openForm.Close()
                          Next
                          done.Set()
                      End Try
                  End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("the UI thread is still busy, likely behind an unanswered modal window")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Public Sub Finish()
        steps.CompleteAdding()
        If uiThread IsNot Nothing Then uiThread.Join(TimeSpan.FromSeconds(10))
    End Sub

    Public ReadOnly Property IniPath As String
        Get
            Return Path.Combine(Application.StartupPath, "kujira.ini")
        End Get
    End Property

    ''' <summary>Starts the main window as the program's Main does, up to the end of Form1_Load.</summary>
    Public Function Start() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Drops one file on a control, as the Explorer does.</summary>
    Public Sub Drop(target As Control, file As String)
        Dim data As New DataObject(DataFormats.FileDrop, New String() {file})
        Dim args As New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        Raise(target, "OnDragDrop", args)
    End Sub

    ''' <summary>Drops a picture on the window and presses 次へ.</summary>
    Public Sub OpenAndNext(form As Form1, file As String)
        Drop(form, file)
        form.ButtonNext1.PerformClick()
    End Sub

    ''' <summary>Raises a control's input event, such as OnMouseWheel or OnPreviewKeyDown, as a gesture does.</summary>
    Public Sub Raise(target As Control, onEvent As String, args As EventArgs)
        GetType(Control).GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {args})
    End Sub

    Public Sub ClickLink(link As LinkLabel)
        Dim args As New LinkLabelLinkClickedEventArgs(link.Links(0))
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, New Object() {args})
    End Sub

    ''' <summary>
    ''' Does gesture, closing the first modal window it opens with answer once seen has looked at
    ''' it. Fails when gesture opens none.
    ''' </summary>
    Public Sub Answer(gesture As Action, answer As DialogResult, Optional seen As Action(Of Form) = Nothing)
        Dim answered As Boolean = False
        Dim others As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        Dim watch As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler watch.Tick, Sub()
                                   Dim modal = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) Not others.Contains(f))
                                   If modal Is Nothing Then Return
                                   watch.Stop()
                                   If seen IsNot Nothing Then seen(modal)
                                   answered = True
                                   modal.DialogResult = answer
                               End Sub
        watch.Start()
        gesture()
        watch.Dispose()
        Assert.True(answered, "no modal window was opened")
    End Sub

    ''' <summary>The text of a message box that Answer sees.</summary>
    Public Function MessageOf(box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
    End Function

    ''' <summary>A fresh folder under the temp folder.</summary>
    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "kujira-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Writes a green PNG of the given size with a red 20x20 block in its top-left corner.
    ''' </summary>
    Public Function MakePicture(folder As String, name As String, width As Integer, height As Integer) As String
        Dim file As String = Path.Combine(folder, name & ".png")
        Using picture As New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(picture)
                g.Clear(Color.FromArgb(0, 128, 0))
                g.FillRectangle(Brushes.Red, 0, 0, 20, 20)
            End Using
            picture.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function
End Module
