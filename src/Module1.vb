' Shared state and data helpers for the program, backed by the Access file rss.mdb in the
' application folder through the Jet OLE DB provider. main builds the connection string, opens one
' shared connection and runs the main form. Some helpers run commands on that open connection,
' while ExecuteSQL and so filllistview open their own through the connection string. Because of
' this, main must run before any of them. The public fields hold state that forms read and set
' between each other.
Imports System.Data.OleDb
Module Module1

    Public pass As Integer = 0
    Public t1 As Integer = 0
    Public t2 As Integer = 0
    Public t3 As Integer = 0
    Public pcid As Integer
    Public pcid1 As Integer
    Public nodepublic As TreeNode
    Public editid As Integer
    Public editenable As Boolean = False
    Public editenable1 As Boolean = False
    Public reflash As Boolean = False
    Public reflash2 As Boolean = False
    Public aurl As String
    Public atitle As String
    Public ADOcmd As OleDbDataAdapter
    Public myconn As OleDbConnection
    Public commstring As String
    Public SearchSQL As String
    Public compusername As String
    Public user As String = "我"


    Public Sub main()
        commstring = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\rss.mdb"
        myconn = New OleDbConnection(commstring)
        myconn.Open()

        Dim fm As New Frmrss()
        Application.Run(fm)

    End Sub

    ''' <summary>
    ''' Clears ds, then fills the named table. Errors show a message box and are not rethrown; the
    ''' result is True only when the table was filled.
    ''' </summary>
    Public Function ExecuteSQL(ByVal SQL As String, ByVal table As String, ByVal ds As DataSet) As Boolean
        Try
            ds.Clear()
            ADOcmd = New OleDbDataAdapter(SQL, commstring)
            ADOcmd.Fill(ds, table)
            ExecuteSQL = True
        Catch
            MsgBox(Err.Description)
        End Try
    End Function

    Public Function RunQuery(ByVal sqlQuery As OleDbCommand) As DataSet
        Dim ad As New OleDbDataAdapter
        ad.SelectCommand = sqlQuery
        sqlQuery.Connection = myconn
        Dim ds As New DataSet
        ad.Fill(ds)
        Return ds
    End Function

    Public Sub filllistview(ByVal sql As String, ByVal s As String, ByVal dv As DataGridView)
        Dim ds As New DataSet
        ds.Clear()
        If sql <> "" Then
            ' Non-empty sql text is appended directly to the base query s, so callers can pass a
            ' clause such as a WHERE condition, while an empty sql runs s unchanged.
            s = s & sql
        End If
        ' A failed fill has already shown its message, and the grid keeps its previous data.
        If Not ExecuteSQL(s, "dsbase", ds) Then Exit Sub
        With dv
            .DataSource = Nothing
            ' Columns are not generated, so only columns already defined on the grid are shown.
            .AutoGenerateColumns = False
            .DataSource = ds.Tables(0).DefaultView
        End With
    End Sub

    Public Function exenoquery(ByVal str As String) As Boolean
        Dim mycomm As OleDbCommand
        mycomm = New OleDbCommand(str, myconn)
        mycomm.CommandText = str
        mycomm.CommandType = CommandType.Text
        mycomm.Connection = myconn
        mycomm.ExecuteNonQuery()
        Return True
    End Function

    Public Function getdr(ByVal sqlstring As String) As OleDbDataReader
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand(sqlstring, myconn)
        Dim dr As OleDbDataReader = Nothing
        Try
            ' A failing query is swallowed and Nothing is returned, so callers must check for
            ' Nothing before reading.
            dr = cmd.ExecuteReader()
        Catch ex As Exception
        End Try
        Return dr
    End Function

    Public Function gets(ByVal s As String, ByVal i As Integer) As String
        ' Returns the field at zero-based index i of a pipe-separated string; for "a|b|c" and i =
        ' 1 the result is "b".
        Dim ss() As String = Split(s, "|")
        Return ss(i)
    End Function
End Module
