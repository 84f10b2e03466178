Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Runs the tests' bodies on one thread, as the program runs on its UI thread, and answers the
''' program's modal windows (message boxes and dialogs) with handlers queued by the test.
''' </summary>
Friend Module UI
    Private ReadOnly Work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private UiThread As Thread
    Private WithEvents Poll As Windows.Forms.Timer
    Private ReadOnly Handlers As New Queue(Of Action(Of Form))
    Private ReadOnly Seen As New HashSet(Of Form)
    ''' <summary>The text of every message box and the caption of every other modal window shown.</summary>
    Friend ReadOnly Messages As New List(Of String)

    Friend Sub Run(ByVal body As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(Sub()
                                      Poll = New Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                                      AddHandler Application.ThreadException, Sub(o, e) Messages.Add("Unhandled: " & e.Exception.Message)
                                      For Each a As Action In Work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.IsBackground = True
            UiThread.Start()
        End If
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim
        Work.Add(Sub()
                     Messages.Clear()
                     Handlers.Clear()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     Finally
                         ' libgdiplus is not safe to use from two threads at once: its objects left
                         ' over are finalized here, while this thread waits, not while it draws.
                         GC.Collect()
                         GC.WaitForPendingFinalizers()
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(TimeSpan.FromSeconds(60)) Then
            Throw New TimeoutException("The UI thread did not finish; windows seen: " & String.Join(" | ", Messages.ToArray))
        End If
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>Queues a handler for the next modal window that opens.</summary>
    Friend Sub OnDialog(ByVal handler As Action(Of Form))
        Handlers.Enqueue(handler)
    End Sub

    ''' <summary>Answers the next modal windows, in order, with these results.</summary>
    Friend Sub Reply(ByVal ParamArray results() As DialogResult)
        For Each r As DialogResult In results
            Dim result As DialogResult = r
            OnDialog(Sub(f) f.DialogResult = result)
        Next
    End Sub

    ''' <summary>Answers the next file dialog with this path, typed in and confirmed.</summary>
    Friend Sub ChooseFile(ByVal path As String)
        ' Mono's file dialog opens on the desktop folder when it has no other, and reports a missing
        ' one in a message box of its own, which this thread, busy in the click, could not answer.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        OnDialog(Sub(f)
                     Dim owner As Object = f.GetType.GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                     CType(Field(owner, "fileNameComboBox"), ComboBox).Text = path
                     CType(Field(owner, "openSaveButton"), Button).PerformClick()
                 End Sub)
    End Sub

    ''' <summary>
    ''' Closes a window once the condition holds, checked by a timer of its own so that windows the
    ''' first one opens meanwhile are still answered.
    ''' </summary>
    Friend Sub CloseWhen(ByVal f As Form, ByVal condition As Func(Of Boolean))
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               If Not condition() Then Return
                               t.Dispose()
                               f.Close()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Runs an action from a one-shot timer of its own, for a click in a dialog that opens further
    ''' windows of its own (a handler that clicked it itself would hold the answering timer up).
    ''' </summary>
    Friend Sub Later(ByVal action As Action)
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               t.Dispose()
                               action()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Lets the UI thread handle its messages until the condition holds.</summary>
    Friend Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > until Then Throw New TimeoutException("Condition not met")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>A form's control or field by name, for the designer's Friend fields.</summary>
    Friend Function Field(ByVal owner As Object, ByVal name As String) As Object
        Dim t As Type = owner.GetType
        Do
            Dim p As PropertyInfo = t.GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(owner)
            Dim f As FieldInfo = t.GetField(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(owner)
            t = t.BaseType
        Loop While t IsNot Nothing
        Throw New MissingMemberException(owner.GetType.Name, name)
    End Function

    ''' <summary>Clicks a button or menu item of a shown form, as a user does.</summary>
    Friend Sub Click(ByVal owner As Object, ByVal name As String)
        Dim c As Object = Field(owner, name)
        If TypeOf c Is ToolStripItem Then
            CType(c, ToolStripItem).PerformClick()
        Else
            CType(c, Button).PerformClick()
        End If
    End Sub

    ''' <summary>Raises a control's DoubleClick as a user's double-click does.</summary>
    Friend Sub DoubleClick(ByVal c As Control)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Sub Poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Poll.Tick
        ' A dialog object shown again reuses its window, which then counts as new.
        Seen.RemoveWhere(Function(f) f.IsDisposed OrElse Not f.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            If Not f.Modal OrElse Not f.Visible OrElse Seen.Contains(f) Then Continue For
            Seen.Add(f)
            Dim text As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            Messages.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
            If Handlers.Count > 0 Then
                Handlers.Dequeue()(f)
            Else
                ' Nobody expected this window: close it so the test goes on and can fail on it.
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub
End Module
