' Stand-in for SQL Server (System.Data.SqlClient), which cannot be had here. It hands the work to
' PostgreSQL through Npgsql: the server, database, user and password come from the code's own
' connection string ("(local)" is this machine), and a stored procedure call such as
' "spFindNums 'x'" becomes a call of the PostgreSQL function of that name (serials.sql).
' Only the members that SerialsDB calls are here.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Npgsql

Namespace SqlClient

    Public Class SqlConnection
        Friend ReadOnly Connection As NpgsqlConnection

        Public Sub New(ByVal ConnectionString As String)
            Dim Given As New DbConnectionStringBuilder
            Dim Builder As New NpgsqlConnectionStringBuilder
            Given.ConnectionString = ConnectionString
            Builder.Host = CStr(Given("Server")).Replace("(local)", "localhost")
            Builder.Database = CStr(Given("database"))
            Builder.Username = CStr(Given("uid"))
            Builder.Password = CStr(Given("pwd"))
            Connection = New NpgsqlConnection(Builder.ConnectionString)
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class SqlCommand
        Private ReadOnly Command As NpgsqlCommand

        Public Sub New(ByVal CommandText As String, ByVal Connection As SqlConnection)
            Command = New NpgsqlCommand(ToPostgreSQL(CommandText), Connection.Connection)
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Command.ExecuteNonQuery()
        End Function

        ''' <summary>
        ''' "spGetNumsForCat 3" becomes "SELECT * FROM spGetNumsForCat(3)"; other SQL passes unchanged.
        ''' </summary>
        Friend Shared Function ToPostgreSQL(ByVal CommandText As String) As String
            Dim Procedure As Match = Regex.Match(CommandText, "^\s*(sp[A-Z]\w*)\s+(.*)$", RegexOptions.Singleline)
            If Not Procedure.Success Then Return CommandText
            Return "SELECT * FROM " & Procedure.Groups(1).Value & "(" & Procedure.Groups(2).Value & ")"
        End Function
    End Class

    Public Class SqlDataAdapter
        Private ReadOnly Adapter As NpgsqlDataAdapter

        Public Sub New(ByVal SelectCommandText As String, ByVal Connection As SqlConnection)
            Adapter = New NpgsqlDataAdapter(SqlCommand.ToPostgreSQL(SelectCommandText), Connection.Connection)
        End Sub

        Public Function Fill(ByVal DataSet As DataSet, ByVal SourceTable As String) As Integer
            Return Adapter.Fill(DataSet, SourceTable)
        End Function
    End Class

End Namespace
