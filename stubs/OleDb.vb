' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0), which does not exist off Windows.
' It keeps the file database as SQLite through Mono.Data.Sqlite and, like Jet, never creates a
' missing database file. Only the members that SerialsDB calls are here.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace OleDb

    Public Class OleDbConnection
        Friend ReadOnly Connection As SqliteConnection

        ''' <summary>
        ''' Takes the Data Source of a Jet connection string and opens that file as SQLite.
        ''' </summary>
        Public Sub New(ByVal ConnectionString As String)
            Dim Builder As New DbConnectionStringBuilder
            Builder.ConnectionString = ConnectionString
            Connection = New SqliteConnection("Data Source=" & CStr(Builder("Data Source")) & ";FailIfMissing=True")
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly Command As SqliteCommand

        Public Sub New(ByVal CommandText As String, ByVal Connection As OleDbConnection)
            Command = New SqliteCommand(CommandText, Connection.Connection)
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Command.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly Adapter As SqliteDataAdapter

        Public Sub New(ByVal SelectCommandText As String, ByVal Connection As OleDbConnection)
            Adapter = New SqliteDataAdapter(SelectCommandText, Connection.Connection)
        End Sub

        Public Function Fill(ByVal DataSet As DataSet, ByVal SourceTable As String) As Integer
            Return Adapter.Fill(DataSet, SourceTable)
        End Function
    End Class

End Namespace
