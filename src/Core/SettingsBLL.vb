Namespace Cylaza.Mediware.CAS.Core

    Public Class SettingsBLL

        ' The financial year that holds the date.
        Public Function GetFinancialYear(ByVal day As DateTime) As String
            Dim table = DataAccess.GetTable("SELECT fy_code FROM finyear WHERE $1::date BETWEEN fyd_from AND fyd_to", day)
            Return If(table.Rows.Count > 0, table.Rows(0)(0).ToString(), Nothing)
        End Function

    End Class

End Namespace
