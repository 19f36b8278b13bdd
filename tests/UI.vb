Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on one UI thread, where the program's default form instances live, and answers
''' the modal dialogs that the code under test opens, in the order they open.
''' </summary>
Public NotInheritable Class UI
    Private Shared host As Form
    Private Shared ReadOnly answers As New Queue(Of Action(Of Form))
    Private Shared ReadOnly answered As New HashSet(Of Form)
    ''' <summary>
    ''' The titles of dialogs that opened with no answer queued; they are closed.
    ''' </summary>
    Public Shared ReadOnly Unanswered As New List(Of String)

    ''' <summary>
    ''' Starts the UI thread on first use; its form is the target of every Invoke.
    ''' </summary>
    Private Shared Function UiHost() As Form
        SyncLock answers
            If host Is Nothing Then
                Dim ready As New ManualResetEvent(False)
                Dim created As Form = Nothing
                Dim t As New Thread(Sub()
                                        created = New Form()
                                        Dim handle As IntPtr = created.Handle
                                        ready.Set()
                                        Application.Run()
                                    End Sub)
                t.SetApartmentState(ApartmentState.STA)
                t.IsBackground = True
                t.Start()
                ready.WaitOne()
                host = created
                host.Invoke(Sub()
                                Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                                AddHandler timer.Tick, AddressOf AnswerDialog
                                timer.Start()
                            End Sub)
                AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf DisposeForms
            End If
            Return host
        End SyncLock
    End Function

    ''' <summary>
    ''' Disposes the forms still open when the tests end: left to the finalizer, Mono disposes a
    ''' tool strip's combo box off the UI thread and fails.
    ''' </summary>
    Private Shared Sub DisposeForms(ByVal sender As Object, ByVal e As EventArgs)
        host.Invoke(Sub()
                        DModeller.MGlobals.MyModel = Nothing
                        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                            f.Dispose()
                        Next
                    End Sub)
    End Sub

    Public Shared Sub Run(ByVal action As Action)
        Dim failure As Exception = Nothing
        UiHost().Invoke(Sub()
                            Try
                                action()
                            Catch ex As Exception
                                failure = ex
                            End Try
                        End Sub)
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Public Shared Function [Get](Of T)(ByVal getter As Func(Of T)) As T
        Dim value As T
        Run(Sub() value = getter())
        Return value
    End Function

    ''' <summary>
    ''' Queues answers for the next modal dialogs; each is handed the dialog's form.
    ''' </summary>
    Public Shared Sub Answer(ByVal ParamArray handlers() As Action(Of Form))
        SyncLock answers
            Unanswered.Clear()
            answers.Clear()
            For Each h As Action(Of Form) In handlers
                answers.Enqueue(h)
            Next
        End SyncLock
    End Sub

    Private Shared Sub AnswerDialog(ByVal sender As Object, ByVal e As EventArgs)
        ' A dialog that was closed may be shown again, and is answered again then.
        answered.RemoveWhere(Function(x) Not x.Visible)
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            If f.Modal AndAlso f.Visible AndAlso Not answered.Contains(f) Then
                answered.Add(f)
                Dim handler As Action(Of Form) = Nothing
                SyncLock answers
                    If answers.Count > 0 Then handler = answers.Dequeue()
                End SyncLock
                If handler Is Nothing Then
                    Unanswered.Add(f.Text)
                    handler = Sub(d) d.Close()
                End If
                ' Answered from the message loop, so that a dialog the answer opens is answered too.
                host.BeginInvoke(Sub() handler(f))
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clicks the first button of a dialog whose text, without its access key, starts with text.
    ''' </summary>
    Public Shared Function Click(ByVal dialog As Control, ByVal text As String) As Boolean
        For Each c As Control In dialog.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "").StartsWith(text) Then
                CType(c, Button).PerformClick()
                Return True
            End If
            If Click(c, text) Then Return True
        Next
        Return False
    End Function

    Public Shared Function Ok() As Action(Of Form)
        Return Sub(d) Click(d, "OK")
    End Function

    ''' <summary>
    ''' Answers Mono's open or save file dialog with a full path.
    ''' </summary>
    Public Shared Function ChooseFile(ByVal path As String) As Action(Of Form)
        Return Sub(d)
                   For Each c As Control In d.Controls
                       If c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = path
                   Next
                   If Not Click(d, "Save") Then Click(d, "Open")
               End Sub
    End Function
End Class
