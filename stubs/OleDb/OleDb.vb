' Stand-in for the Jet OLE DB provider, which Mono's System.Data.OleDb doesn't implement: the classes that
' the forms call, in namespace AutoFill so that they come before System.Data.OleDb, handing the work on to
' SQLite (Mono.Data.Sqlite). The Data Source of the connection string names the SQLite file.
Imports System.Data
Imports Mono.Data.Sqlite

Public Class OleDbConnection
    Friend ReadOnly Sqlite As New SqliteConnection

    ' A missing file is an error, as it is for Jet, not a new empty database.
    Public Property ConnectionString As String
        Get
            Return Sqlite.ConnectionString
        End Get
        Set(ByVal value As String)
            Sqlite.ConnectionString = value & ";FailIfMissing=True"
        End Set
    End Property
    Public ReadOnly Property State As ConnectionState
        Get
            Return Sqlite.State
        End Get
    End Property
    Public Sub Open()
        Sqlite.Open()
    End Sub
    Public Sub Close()
        Sqlite.Close()
    End Sub
End Class

Public Class OleDbCommand
    Public Property Connection As OleDbConnection
    Public Property CommandText As String
    Public ReadOnly Property Parameters As New OleDbParameterCollection

    Public Function ExecuteNonQuery() As Integer
        Using command As SqliteCommand = Prepared()
            Return command.ExecuteNonQuery()
        End Using
    End Function

    ' Parameters bind by position, as OLE DB's ? do, whatever their names.
    Friend Function Prepared() As SqliteCommand
        Dim command As New SqliteCommand(CommandText, Connection.Sqlite)
        For Each value As Object In Parameters.Values
            command.Parameters.Add(New SqliteParameter With {.Value = value})
        Next
        Return command
    End Function
End Class

Public Class OleDbParameterCollection
    Friend ReadOnly Values As New List(Of Object)
    Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
        Values.Add(value)
    End Sub
End Class

Public Class OleDbDataAdapter
    Public Property SelectCommand As OleDbCommand
    Public Function Fill(ByVal dataTable As DataTable) As Integer
        Using command As SqliteCommand = SelectCommand.Prepared()
            Return New SqliteDataAdapter(command).Fill(dataTable)
        End Using
    End Function
End Class
