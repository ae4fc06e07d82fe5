' Stand-in for the Jet OLE DB provider, which Mono does not implement ("OleDb is not implemented").
' Only the members that the program calls. Each call hands on to SQLite (Mono.Data.Sqlite) on the
' file that the connection string's Data Source names; a reader takes its rows at once, so no
' statement stays open on the file, as Jet lets several readers and writers share it.
Imports System.Collections.Generic
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            Dim file As String = CStr(builder("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
            Sqlite = New SqliteConnection("Data Source=" & file & ";FailIfMissing=True")
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly command As SqliteCommand

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            command = New SqliteCommand(cmdText, connection.Sqlite)
            Parameters = New OleDbParameterCollection(command)
        End Sub

        Public ReadOnly Property Parameters As OleDbParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Return command.ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim rows As New List(Of Object())
            Using reader As SqliteDataReader = command.ExecuteReader()
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    rows.Add(row)
                End While
            End Using
            Return New OleDbDataReader(rows)
        End Function
    End Class

    ''' <summary>OLE DB binds parameters by position, whatever their names: so does this.</summary>
    Public Class OleDbParameterCollection
        Private ReadOnly command As SqliteCommand

        Friend Sub New(ByVal command As SqliteCommand)
            Me.command = command
        End Sub

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            command.Parameters.Add(New SqliteParameter() With {.Value = value})
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly rows As List(Of Object())
        Private current As Integer = -1

        Friend Sub New(ByVal rows As List(Of Object()))
            Me.rows = rows
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return rows.Count > 0
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return rows(current)(ordinal)
            End Get
        End Property

        Public Function Read() As Boolean
            current += 1
            Return current < rows.Count
        End Function

        Public Sub Close()
        End Sub
    End Class
End Namespace
