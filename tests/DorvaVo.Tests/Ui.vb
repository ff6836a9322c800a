Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms in a message loop and answers the dialogs that they open from a timer.
''' </summary>
Module Ui
    ''' <summary>The texts of the message boxes, and the class names of the other dialogs, that were answered.</summary>
    Public Said As New List(Of String)
    Private ReadOnly answers As New Queue(Of Action(Of Form))

    ''' <summary>
    ''' A fresh rss.mdb beside the exe, made from rss.sql and opened the way Module1.main opens it.
    ''' </summary>
    Public Sub FreshDatabase(ParamArray rows() As String)
        File.Delete(Application.StartupPath & "/rss.mdb")
        File.Delete(Application.StartupPath & "~doc.xml")
        commstring = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\rss.mdb"
        myconn = StandIn("OleDbConnection", commstring)
        myconn.Open()
        exenoquery(File.ReadAllText(Application.StartupPath & "/rss.sql"))
        For Each sql As String In rows
            exenoquery(sql)
        Next
    End Sub

    ''' <summary>
    ''' A class of the program's OleDb stand-in, which this assembly sees beside System.Data's.
    ''' </summary>
    Public Function StandIn(ByVal name As String, ParamArray args() As Object) As Object
        Return Activator.CreateInstance(GetType(Module1).Assembly.GetType("System.Data.OleDb." & name), args)
    End Function

    Public Function Scalar(ByVal sql As String) As String
        Dim ds As New DataSet
        ExecuteSQL(sql, "t", ds)
        If ds.Tables(0).Rows.Count = 0 Then Return Nothing
        Return ds.Tables(0).Rows(0)(0).ToString
    End Function

    ''' <summary>Answers the next modal dialog with a button.</summary>
    Public Sub Reply(ByVal result As DialogResult)
        answers.Enqueue(Sub(d) d.DialogResult = result)
    End Sub

    ''' <summary>Hands the next modal dialog to an action, such as filling it in and clicking 确定.</summary>
    Public Sub Reply(ByVal action As Action(Of Form))
        answers.Enqueue(action)
    End Sub

    ''' <summary>
    ''' Shows the form, runs body once it is shown, then closes it. A dialog with no answer queued is
    ''' cancelled, so that a test never hangs; an exception in body or in a handler fails the test.
    ''' </summary>
    Public Sub Run(ByVal f As Form, ByVal body As Action)
        Said.Clear()
        Dim failure As Exception = Nothing
        Dim t As New Timer With {.Interval = 50}
        Dim pending As Boolean = False
        Dim dialogs As New List(Of Form)
        AddHandler t.Tick, Sub()
                               Dim d As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(o) o.Modal)
                               If d Is Nothing Or pending Then Return
                               Dim text = d.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                               Said.Add(If(text Is Nothing, d.GetType().Name, CStr(text.GetValue(d))))
                               dialogs.Add(d)
                               Dim answer As Action(Of Form) = If(answers.Count > 0, answers.Dequeue(), Sub(x) x.DialogResult = DialogResult.Cancel)
                               ' Posted, so that a dialog the answer opens is answered by a later tick.
                               pending = True
                               d.BeginInvoke(Sub()
                                                 pending = False
                                                 answer(d)
                                             End Sub)
                           End Sub
        Dim failed As Threading.ThreadExceptionEventHandler = Sub(s, e) failure = If(failure, e.Exception)
        AddHandler Application.ThreadException, failed
        AddHandler f.Shown, Sub()
                                Try
                                    body()
                                Catch ex As Exception
                                    failure = If(failure, ex)
                                End Try
                                If Not f.IsDisposed Then f.Close()
                            End Sub
        t.Start()
        Try
            Application.Run(f)
        Finally
            t.Stop()
            answers.Clear()
            RemoveHandler Application.ThreadException, failed
            ' A closed dialog is not disposed, and Mono's finalizer fails on an undisposed form.
            dialogs.ForEach(Sub(d) d.Dispose())
        End Try
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Lets the message loop run, so that the form's own timers tick.</summary>
    Public Sub Pump(ByVal ms As Integer)
        Dim until As Date = Now.AddMilliseconds(ms)
        While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Texts of a tree node's children.</summary>
    Public Function Names(ByVal node As TreeNode) As String()
        Return node.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
    End Function
End Module
