Imports System.Threading
Imports System.Windows.Forms

''' <summary>Runs window tests on a thread of their own and waits on the window the way a user would.</summary>
Public Module Ui

    Private ReadOnly Work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()

    ''' <summary>One STA thread holds every window of the tests, as one program's windows share its thread.</summary>
    Private Function StartWorker() As Thread
        Dim thread As New Thread(Sub()
                                     For Each job In Work.GetConsumingEnumerable()
                                         job()
                                     Next
                                 End Sub) With {.IsBackground = True}
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        Return thread
    End Function

    ''' <summary>Runs the body on the window thread, closes the windows it left open, and rethrows its failure.</summary>
    Public Sub OnUiThread(ByVal body As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             For Each form In Application.OpenForms.Cast(Of Form)().ToList()
                                 form.Dispose()
                             Next
                             Application.DoEvents()
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>Lets the window work until the condition holds; fails after the timeout.</summary>
    Public Sub WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim until = Date.Now.AddSeconds(seconds)
        While Not condition()
            If Date.Now > until Then Throw New TimeoutException("The window did not get there in time.")
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    Public Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    ''' <summary>When a window with this caption opens (a modal one too), hands it to the action once.</summary>
    Public Sub WhenWindowOpens(ByVal caption As String, ByVal action As Action(Of Form))
        WhenWindowOpens(Function(f) f.Text = caption, action)
    End Sub

    ''' <summary>When a window of this type opens (a modal one too), hands it to the action once.</summary>
    Public Sub WhenOpens(Of T As Form)(ByVal action As Action(Of T))
        WhenWindowOpens(Function(f) TypeOf f Is T, Sub(f) action(CType(f, T)))
    End Sub

    Public Sub WhenWindowOpens(ByVal match As Func(Of Form, Boolean), ByVal action As Action(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso match(f))
                                   If form Is Nothing Then Return
                                   timer.Stop()
                                   action(form)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Clicks the button with this caption in the window.</summary>
    Public Sub Click(ByVal form As Control, ByVal caption As String)
        Descendants(form).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = caption).PerformClick()
    End Sub

End Module
