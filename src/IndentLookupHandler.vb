Imports System.Web
Imports System.Web.Script.Serialization
Imports Cylaza.Mediware.CAS.Core

' The page's look-ups, as JSON rows: items (kind=item, with their stock in the store and the
' outlet), outlets of the store (kind=outlet) and suppliers (kind=supplier) whose names hold term.
Public Class IndentLookupHandler
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            ' Reuse is possible because ProcessRequest keeps no state in fields.
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim Obj As New IndentPreparationBLL
        Dim dt As New DataTable
        ' Appending "" turns a missing term into an empty string, which the look-ups match against
        ' every name.
        Dim strTerm As String = context.Request.QueryString("term") + ""
        Select Case context.Request.QueryString("kind")
            Case "item"
                ' A missing store or outlet goes as NULL, so the stock columns come back null.
                dt = Obj.GetItemLookup(strTerm, context.Request.QueryString("store"), context.Request.QueryString("outlet"))
            Case "outlet"
                dt = Obj.GetOutletLookup(strTerm, context.Request.QueryString("store"))
            Case "supplier"
                dt = Obj.GetSupplierLookup(strTerm)
            Case Else
                ' An unknown or missing kind gets status 400 with an empty body.
                context.Response.StatusCode = 400
                Exit Sub
        End Select
        Dim lstRows As New List(Of Dictionary(Of String, Object))
        For Each dr As DataRow In dt.Rows
            ' Each row becomes a dictionary keyed by column name, so the JSON is an array of
            ' objects.
            Dim row As New Dictionary(Of String, Object)
            For Each col As DataColumn In dt.Columns
                ' DBNull is replaced by Nothing so the serializer writes JSON null.
                If IsDBNull(dr(col)) Then
                    row(col.ColumnName) = Nothing
                Else
                    row(col.ColumnName) = dr(col)
                End If
            Next
            lstRows.Add(row)
        Next
        context.Response.ContentType = "application/json"
        context.Response.Write(New JavaScriptSerializer().Serialize(lstRows))
    End Sub

End Class
