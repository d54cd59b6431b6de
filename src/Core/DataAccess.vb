Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    ' Runs SQL on the database of the "PharmacyDB" connection string; values go as the
    ' positional parameters $1, $2, ...
    Public Class DataAccess

        Public Shared Function Open() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("PharmacyDB").ConnectionString)
            connection.Open()
            Return connection
        End Function

        Public Shared Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Using connection = Open()
                Return GetTable(connection, sql, values)
            End Using
        End Function

        Public Shared Function GetTable(ByVal connection As NpgsqlConnection, ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim table As New DataTable()
            Using reader = Command(connection, sql, values).ExecuteReader()
                table.Load(reader)
            End Using
            Return table
        End Function

        Public Shared Function Execute(ByVal connection As NpgsqlConnection, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Return Command(connection, sql, values).ExecuteNonQuery()
        End Function

        Public Shared Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Using connection = Open()
                Return Execute(connection, sql, values)
            End Using
        End Function

        Private Shared Function Command(ByVal connection As NpgsqlConnection, ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, connection)
            For Each value In values
                cmd.Parameters.Add(New NpgsqlParameter With {.Value = If(value, DBNull.Value)})
            Next
            Return cmd
        End Function

        ' A list that the page built for a quoted SQL list (a','b, quotes doubled), as an array.
        Public Shared Function QuotedList(ByVal list As String) As String()
            If String.IsNullOrEmpty(list) Then Return New String() {}
            Return list.Split(New String() {"','"}, StringSplitOptions.None).Select(Function(code) code.Replace("''", "'")).ToArray()
        End Function

    End Class

End Namespace
