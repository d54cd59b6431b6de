Namespace Cylaza.Mediware.CAS.Core

    Public Class PharmacyStoreBLL

        Public Function GetStoreParams(ByVal storeCode As String) As DataTable
            Return DataAccess.GetTable("SELECT * FROM pharmacystore WHERE st_code = $1", storeCode)
        End Function

        Public Function GetInventorySettingsForHospital() As DataTable
            Return DataAccess.GetTable("SELECT hon_decimal, hon_inventorydecimal FROM hospital ORDER BY ho_code LIMIT 1")
        End Function

        ' Marks an indent of the store cancelled; False when the store has no such indent.
        Public Function UpdateIndentCancellation(ByVal indentSlno As String, ByVal userCode As String, ByVal storeCode As String) As Boolean
            Return DataAccess.Execute("UPDATE indentmast SET inc_cancel = 'Y', inc_cancelby = $2, ind_canceldate = now() WHERE inc_slno = $1 AND st_code = $3", indentSlno, userCode, storeCode) > 0
        End Function

    End Class

End Namespace
