Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    Public Class PharmacyStoreBLL

        Public Function GetStoreParams(ByVal StoreCode As String) As DataTable
            Dim cmd As New NpgsqlCommand("SELECT * FROM PHARMACYSTORE WHERE PHARMACYSTORE.ST_CODE = @StoreCode")
            cmd.Parameters.AddWithValue("StoreCode", StoreCode)
            Return DataAccess.GetTable(cmd)
        End Function

        ''' <summary>
        ''' Reads the decimal settings from the hospital row with the lowest HO_CODE only, and
        ''' returns an empty table when there is none.
        ''' </summary>
        Public Function GetInventorySettingsForHospital() As DataTable
            Return DataAccess.GetTable(New NpgsqlCommand("SELECT HOSPITAL.HON_DECIMAL, HOSPITAL.HON_INVENTORYDECIMAL FROM HOSPITAL ORDER BY HOSPITAL.HO_CODE LIMIT 1"))
        End Function

        ' False when the store has no such indent.
        Public Function UpdateIndentCancellation(ByVal IndSlno As String, ByVal UserCode As String, ByVal StoreCode As String) As Boolean
            ' The store condition leaves other stores' indents untouched. A cancelled indent drops
            ' out of CheckItemPendingOrder, which counts only INC_CANCEL = 'N'.
            Dim cmd As New NpgsqlCommand("UPDATE INDENTMAST SET INC_CANCEL = 'Y', INC_CANCELBY = @UserCode, IND_CANCELDATE = NOW() WHERE INDENTMAST.INC_SLNO = @IndSlno AND INDENTMAST.ST_CODE = @StoreCode")
            cmd.Parameters.AddWithValue("IndSlno", IndSlno)
            cmd.Parameters.AddWithValue("UserCode", UserCode)
            cmd.Parameters.AddWithValue("StoreCode", StoreCode)
            Return DataAccess.Execute(cmd) > 0
        End Function

    End Class

End Namespace
