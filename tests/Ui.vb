Imports System.Threading

''' <summary>
''' Runs the program's forms on one thread of their own, with a message loop, as the running
''' program has them, and answers the dialogs they open as a user would: a timer finds the open
''' dialog and sets or clicks what the user would.
''' </summary>
Public Module Ui
    Private host As Control
    Private ReadOnly answers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly answering As New List(Of Form)
    Private ReadOnly openDialogs As New List(Of String)
    Private threadFailure As Exception

    ''' <summary>
    ''' Runs work on the forms' thread and waits for it; a failure in it, or in a handler of the
    ''' forms' thread meanwhile (a paint, say), fails the test.
    ''' </summary>
    Public Sub Run(ByVal work As Action)
        StartThread()
        Dim failure As Exception = Nothing
        threadFailure = Nothing
        Dim done As IAsyncResult = host.BeginInvoke(New MethodInvoker(Sub()
                                                                          Try
                                                                              work()
                                                                          Catch ex As Exception
                                                                              failure = ex
                                                                          Finally
                                                                              answers.Clear()
                                                                          End Try
                                                                      End Sub))
        If Not done.AsyncWaitHandle.WaitOne(60000) Then
            ' A dialog nobody answered: cancel the open dialogs so the next test can run.
            host.BeginInvoke(New MethodInvoker(AddressOf CancelDialogs))
            done.AsyncWaitHandle.WaitOne(20000)
            Throw New TimeoutException("A dialog was left open: " & String.Join(", ", openDialogs))
        End If
        If failure Is Nothing Then failure = threadFailure
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub CancelDialogs()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
            openDialogs.Add(f.GetType.Name & " """ & f.Text & """")
            f.DialogResult = DialogResult.Cancel
        Next
    End Sub

    ''' <summary>
    ''' Queues the answer to the next dialog of type T that opens.
    ''' </summary>
    Public Sub Answer(Of T As Form)(ByVal act As Action(Of T))
        answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T))))
    End Sub

    ''' <summary>
    ''' Queues a click on the button with this text in the next message box or file dialog, after
    ''' typing fileName into a file dialog's name box.
    ''' </summary>
    Public Sub Click(ByVal buttonText As String, Optional ByVal fileName As String = Nothing)
        Dim buttonOf As Func(Of Form, Button) = Function(f) FindAll(Of Button)(f).FirstOrDefault(Function(b) b.Text.Replace("&", "") = buttonText AndAlso b.Visible)
        answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
                    Function(f) f.Modal AndAlso buttonOf(f) IsNot Nothing,
                    Sub(f)
                        If fileName IsNot Nothing Then FindAll(Of ComboBox)(f).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                        buttonOf(f).PerformClick()
                    End Sub))
    End Sub

    ''' <summary>
    ''' How many queued answers no dialog has taken yet.
    ''' </summary>
    Public ReadOnly Property Unanswered() As Integer
        Get
            Return answers.Count
        End Get
    End Property

    ''' <summary>
    ''' Calls a control's own protected handler, such as OnMouseDown or OnDragDrop, with the event
    ''' a user's gesture raises.
    ''' </summary>
    Public Sub Raise(ByVal target As Control, ByVal handler As String, ByVal args As EventArgs)
        target.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(target, New Object() {args})
    End Sub

    Public Function FindAll(Of T As Control)(ByVal parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each child As Control In parent.Controls
            If TypeOf child Is T Then found.Add(DirectCast(child, T))
            found.AddRange(FindAll(Of T)(child))
        Next
        Return found
    End Function

    Private Sub StartThread()
        If host IsNot Nothing Then Exit Sub
        Dim ready As New ManualResetEvent(False)
        Dim uiThread As New Thread(Sub()
                                       AddHandler Application.ThreadException, Sub(sender, e) threadFailure = e.Exception
                                       Dim made As New Control
                                       made.CreateControl()
                                       Dim ticker As New Windows.Forms.Timer
                                       ticker.Interval = 50
                                       AddHandler ticker.Tick, AddressOf TakeAnswer
                                       ticker.Start()
                                       host = made
                                       ready.Set()
                                       Application.Run()
                                   End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>
    ''' Gives the first queued answer to the open dialog it fits. The answer runs after the timer's
    ''' tick returns, so the dialogs it opens in turn can be answered too.
    ''' </summary>
    Private Sub TakeAnswer(ByVal sender As Object, ByVal e As EventArgs)
        If answers.Count = 0 Then Exit Sub
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso Not answering.Contains(f) AndAlso answers(0).Key(f) Then
                Dim act As Action(Of Form) = answers(0).Value
                answers.RemoveAt(0)
                answering.Add(f)
                f.BeginInvoke(New MethodInvoker(Sub()
                                                    answering.Remove(f)
                                                    act(f)
                                                End Sub))
                Exit Sub
            End If
        Next
    End Sub
End Module
