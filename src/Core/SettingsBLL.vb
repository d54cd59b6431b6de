Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    Public Class SettingsBLL

        Public Function GetFinancialYear(ByVal FinDate As DateTime) As String
            ' CAST to DATE drops the time of day, and BETWEEN includes both ends, so any time on
            ' the last day still falls in the year.
            Dim cmd As New NpgsqlCommand("SELECT FINYEAR.FY_CODE FROM FINYEAR WHERE CAST(@FinDate AS DATE) BETWEEN FINYEAR.FYD_FROM AND FINYEAR.FYD_TO")
            cmd.Parameters.AddWithValue("FinDate", FinDate)
            Dim dt As New DataTable
            dt = DataAccess.GetTable(cmd)
            ' A date in no financial year gives Nothing.
            If dt.Rows.Count > 0 Then
                Return dt.Rows(0)("FY_CODE").ToString()
            End If
            Return Nothing
        End Function

    End Class

End Namespace
