Namespace Cylaza.Mediware.CAS.Domain

    ' An indent (INDENTMAST) with its lines.
    Public Class IndentPreparationDto
        Public Property IN_NO As String
        ''' <summary>
        ''' Empty or Nothing marks a new indent; SaveIndentPreparation then fills this and IN_NO.
        ''' </summary>
        Public Property INC_SLNO As String
        Public Property IND_DATE As DateTime
        Public Property OU_CODE As String
        Public Property INC_TYPE As String
        Public Property INC_REMARK As String
        Public Property US_CODE As String
        Public Property ST_CODE As String
        Public Property IND_FINYEAR As String
        Public Property INC_MHCODE As String
        Public Property MultiHospitalCode As String
        ''' <summary>
        ''' Starts as an empty list, so the save loop runs zero times without a Nothing check.
        ''' </summary>
        Public Property LisDetial As New List(Of IndentpreparationDetailDTO)
    End Class

    ' One line of an indent (INDENTDETAIL) as the grid holds it.
    Public Class IndentpreparationDetailDTO
        Public Property IT_CODE As String
        Public Property IT_NAME As String
        Public Property INN_QTY As Decimal
        Public Property INN_ORDQTY As Decimal
        Public Property IND_DATE As DateTime
        Public Property SU_CODE As String
        ''' <summary>
        ''' "1" means the line is already stored; together with Removed it selects delete, update or
        ''' insert.
        ''' </summary>
        Public Property Saved As String
        Public Property Removed As String
        ''' <summary>
        ''' Converted with CInt for stored lines, so it must be numeric there.
        ''' </summary>
        Public Property ITN_SLNO As String
        ''' <summary>
        ''' Empty means the line did not come from a requisition.
        ''' </summary>
        Public Property ReqSlno As String
    End Class

End Namespace
