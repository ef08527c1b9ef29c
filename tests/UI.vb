Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests on one STA thread, as the program runs its forms, signs in through frmMDI as a
''' user does, and answers the modal windows (message boxes, dialogs) that an action opens.
''' </summary>
Public Module UI
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()

    ''' <summary>The texts of the message boxes answered since the last Run began.</summary>
    Public ReadOnly Messages As New List(Of String)

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each a As Action In Work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    ''' <summary>Runs body on the UI thread against a freshly loaded database.</summary>
    Public Sub Run(ByVal body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             Messages.Clear()
                             Db.Reset()
                             body()
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         Finally
                             For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                 f.Close()
                             Next
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' Runs action, answering each modal window it opens, in turn, with the next answer. A window
    ''' left open after its answer, or without one, is closed, so a test never hangs.
    ''' </summary>
    Public Sub Answering(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form))
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim answered As New HashSet(Of Form)
        Dim busy As New HashSet(Of Form)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                   If f Is Nothing OrElse busy.Contains(f) Then Exit Sub
                                   If answered.Contains(f) OrElse pending.Count = 0 Then
                                       f.Close()
                                       Exit Sub
                                   End If
                                   answered.Add(f)
                                   busy.Add(f)
                                   Dim answer As Action(Of Form) = pending.Dequeue()
                                   ' Answered later, not in Tick: Mono doesn't fire a timer again while its Tick runs.
                                   f.BeginInvoke(New MethodInvoker(Sub()
                                                                       Try
                                                                           answer(f)
                                                                       Finally
                                                                           busy.Remove(f)
                                                                       End Try
                                                                   End Sub))
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Assert.Empty(pending)
    End Sub

    ''' <summary>Answers a message box with the given button, keeping its text in Messages.</summary>
    Public Function Press(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f)
                   Messages.Add(String.Join(" ", f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))))
                   f.DialogResult = result
               End Sub
    End Function

    ''' <summary>Hands the dialog of type T to fill, which sets its fields and clicks a button.</summary>
    Public Function Dialog(Of T As Form)(ByVal fill As Action(Of T)) As Action(Of Form)
        Return Sub(f) fill(Assert.IsType(Of T)(f))
    End Function

    ''' <summary>Starts the program's main window and signs in through frmLogin.</summary>
    Public Function SignIn(ByVal user As String, ByVal password As String, ByVal ParamArray more() As Action(Of Form)) As frmMDI
        Dim mdi As New frmMDI
        Dim answers As New List(Of Action(Of Form))
        answers.Add(Dialog(Of frmLogin)(Sub(l)
                                            l.txtUserName.Text = user
                                            l.txtPassword.Text = password
                                            l.cmdOK.PerformClick()
                                        End Sub))
        answers.AddRange(more)
        Answering(Sub() mdi.Show(), answers.ToArray())
        Application.DoEvents()
        Return mdi
    End Function

    ''' <summary>Runs action in the named culture, as the program runs for a user of that culture.</summary>
    Public Sub InCulture(ByVal name As String, ByVal action As Action)
        Dim old As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(name)
        Try
            action()
        Finally
            Thread.CurrentThread.CurrentCulture = old
        End Try
    End Sub

    ''' <summary>The index of the first grid row whose column holds value.</summary>
    Public Function RowOf(ByVal g As DataGridView, ByVal column As String, ByVal value As String) As Integer
        Return g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(column).Value) = value).Index
    End Function

    ''' <summary>Clicks a menu entry of the main window and returns the child it opened.</summary>
    Public Function Open(Of T As Form)(ByVal mdi As Form, ByVal item As ToolStripMenuItem) As T
        item.PerformClick()
        Return mdi.MdiChildren.OfType(Of T).LastOrDefault()
    End Function
End Module
