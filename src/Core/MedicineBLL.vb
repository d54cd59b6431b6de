Namespace Cylaza.Mediware.CAS.Core

    Public Class MedicineBLL

        ' The medicine categories; all of them for an empty code.
        Public Function GetMedCategory(ByVal categoryCode As String) As DataTable
            Return DataAccess.GetTable("SELECT medcatcode, medcatdesc FROM medcategory WHERE $1 = '' OR medcatcode = $1 ORDER BY medcatdesc", If(categoryCode, ""))
        End Function

    End Class

End Namespace
