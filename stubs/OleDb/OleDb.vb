' Stand-in for System.Data.OleDb, compiled into the site's own assembly: Mono's OleDb is not
' implemented and Linux has no Access engine. It hands each command on to SQLite through
' Mono.Data.Sqlite, with only the members that the pages call.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Public ReadOnly ConnectionString As String

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>Each command opens SQLite for its own run, so nothing is held open here.</summary>
        Public Sub Open()
        End Sub

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly sql As String
        Private ReadOnly connection As OleDbConnection
        Public Property CommandType As CommandType = CommandType.Text
        Public ReadOnly Parameters As New OleDbParameterCollection()

        Public Sub New(sql As String, connection As OleDbConnection)
            Me.sql = sql
            Me.connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using con As New SqliteConnection(connection.ConnectionString)
                con.Open()
                Return Bound(con).ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>Reads every row at once, so a reader left open holds no lock on the file.</summary>
        Public Function ExecuteReader() As OleDbDataReader
            Dim table As New DataTable()
            Using con As New SqliteConnection(connection.ConnectionString)
                con.Open()
                table.Load(Bound(con).ExecuteReader())
            End Using
            Return New OleDbDataReader(table)
        End Function

        ''' <summary>OLE DB binds by position: the n-th value goes to the n-th placeholder, whatever its name.</summary>
        Private Function Bound(con As SqliteConnection) As SqliteCommand
            Dim command As New SqliteCommand(sql, con)
            Dim placeholders = Regex.Matches(sql, "@\w+")
            For i = 0 To placeholders.Count - 1
                command.Parameters.AddWithValue(placeholders(i).Value, Parameters.Values(i))
            Next
            Return command
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>The name is not used: OLE DB binds by position.</summary>
        Public Sub AddWithValue(name As String, value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly table As DataTable
        Private row As Integer = -1

        Friend Sub New(table As DataTable)
            Me.table = table
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return table.Rows.Count > 0
            End Get
        End Property

        Public Function Read() As Boolean
            row += 1
            Return row < table.Rows.Count
        End Function

        ''' <summary>The rows were read at once, so there is nothing left open to release.</summary>
        Public Sub Close()
        End Sub

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return table.Rows(row)(name)
            End Get
        End Property
    End Class
End Namespace
