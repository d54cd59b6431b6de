Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    Public Class MedicineBLL

        ''' <summary>
        ''' An empty or Nothing CatCode returns every category; otherwise only the matching one.
        ''' Results are ordered by description in both cases.
        ''' </summary>
        Public Function GetMedCategory(ByVal CatCode As String) As DataTable
            Dim cmd As New NpgsqlCommand()
            Dim strSql As String = "SELECT MEDCATEGORY.MEDCATCODE, MEDCATEGORY.MEDCATDESC FROM MEDCATEGORY"
            If Not String.IsNullOrEmpty(CatCode) Then
                strSql = strSql + " WHERE MEDCATEGORY.MEDCATCODE = @CatCode"
                cmd.Parameters.AddWithValue("CatCode", CatCode)
            End If
            cmd.CommandText = strSql + " ORDER BY MEDCATEGORY.MEDCATDESC"
            Return DataAccess.GetTable(cmd)
        End Function

    End Class

End Namespace
