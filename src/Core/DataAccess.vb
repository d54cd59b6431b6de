Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    ' Runs the BLL's commands on the database of the "PharmacyDB" connection string; a command
    ' with no connection gets one of its own, a value of Nothing goes as NULL.
    Public Class DataAccess

        Public Shared Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("PharmacyDB").ConnectionString)
            con.Open()
            Return con
        End Function

        Public Shared Function GetTable(ByVal cmd As NpgsqlCommand) As DataTable
            If IsNothing(cmd.Connection) Then
                Using con As NpgsqlConnection = OpenConnection()
                    cmd.Connection = con
                    Return GetTable(cmd)
                End Using
            End If
            SetNullValues(cmd)
            Dim dt As New DataTable
            Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                dt.Load(dr)
            End Using
            Return dt
        End Function

        Public Shared Function Execute(ByVal cmd As NpgsqlCommand) As Integer
            If IsNothing(cmd.Connection) Then
                Using con As NpgsqlConnection = OpenConnection()
                    cmd.Connection = con
                    Return Execute(cmd)
                End Using
            End If
            SetNullValues(cmd)
            Return cmd.ExecuteNonQuery()
        End Function

        Private Shared Sub SetNullValues(ByVal cmd As NpgsqlCommand)
            For Each prm As NpgsqlParameter In cmd.Parameters
                If IsNothing(prm.Value) Then
                    prm.Value = DBNull.Value
                End If
            Next
        End Sub

        ' A list that the page built for a quoted SQL list (a','b, quotes doubled), as an array.
        Public Shared Function QuotedList(ByVal List As String) As String()
            Dim Codes As New List(Of String)
            If Not String.IsNullOrEmpty(List) Then
                For Each Code As String In List.Split(New String() {"','"}, StringSplitOptions.None)
                    Codes.Add(Code.Replace("''", "'"))
                Next
            End If
            Return Codes.ToArray()
        End Function

    End Class

End Namespace
