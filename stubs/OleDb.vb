' Stand-in for the Jet database through System.Data.OleDb, which Mono does not implement and whose
' Jet engine does not exist off Windows. It declares the OleDb members that the program calls and
' hands each call to SQLite through Mono.Data.Sqlite; rss.mdb is then an SQLite file made from
' src/rss.sql. Types declared here take precedence over System.Data's of the same name.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Inner As SqliteConnection

        ''' <summary>
        ''' Keeps only the path after "Data Source=", with its backslashes turned into '/'.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)
            Dim path As String = Mid(connectionString, InStr(connectionString, "Data Source=") + Len("Data Source="))
            Inner = New SqliteConnection("Data Source=" & path.Split(";"c)(0).Replace("\", "/"))
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Inner As New SqliteCommand
        Private conn As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal sql As String)
            CommandText = sql
        End Sub

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            CommandText = sql
            Me.Connection = connection
        End Sub

        Public Property CommandText() As String
            Get
                Return Inner.CommandText
            End Get
            Set(ByVal value As String)
                Inner.CommandText = value
            End Set
        End Property

        Public Property CommandType() As CommandType
            Get
                Return Inner.CommandType
            End Get
            Set(ByVal value As CommandType)
                Inner.CommandType = value
            End Set
        End Property

        Public Property Connection() As OleDbConnection
            Get
                Return conn
            End Get
            Set(ByVal value As OleDbConnection)
                conn = value
                Inner.Connection = value.Inner
            End Set
        End Property

        ''' <summary>
        ''' Positional "?" markers, as OleDb takes them; SQLite binds them in the order added.
        ''' </summary>
        Public ReadOnly Property Parameters() As SqliteParameterCollection
            Get
                Return Inner.Parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Inner.ExecuteReader())
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return reader(name)
            End Get
        End Property

        Public Sub Close()
            reader.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly connectionString As String
        Public SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Like OleDb's, this adapter opens its own connection from the string for each Fill.
        ''' </summary>
        Public Sub New(ByVal sql As String, ByVal connectionString As String)
            SelectCommand = New OleDbCommand(sql)
            Me.connectionString = connectionString
        End Sub

        ''' <summary>
        ''' The command's connection is read here, so it may be set after SelectCommand.
        ''' </summary>
        Public Function Fill(ByVal ds As DataSet, Optional ByVal table As String = "Table") As Integer
            If connectionString IsNot Nothing Then
                SelectCommand.Connection = New OleDbConnection(connectionString)
            End If
            Using adapter As New SqliteDataAdapter(SelectCommand.Inner)
                Return adapter.Fill(ds, table)
            End Using
        End Function
    End Class

End Namespace
