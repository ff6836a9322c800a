Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms in a message loop and answers the dialogs that they open from a timer.
''' </summary>
Module Ui
    ''' <summary>The texts of the message boxes that were answered, in order.</summary>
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
    ''' cancelled, so that a test never hangs.
    ''' </summary>
    Public Sub Run(ByVal f As Form, ByVal body As Action)
        Said.Clear()
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If Not d.Modal Then Continue For
                                   Dim text = d.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                   If text IsNot Nothing Then Said.Add(CStr(text.GetValue(d)))
                                   If answers.Count > 0 Then answers.Dequeue()(d) Else d.DialogResult = DialogResult.Cancel
                               Next
                           End Sub
        AddHandler f.Shown, Sub()
                                t.Start()
                                Try
                                    body()
                                Finally
                                    If Not f.IsDisposed Then f.Close()
                                End Try
                            End Sub
        Try
            Application.Run(f)
        Finally
            t.Stop()
            answers.Clear()
        End Try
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
