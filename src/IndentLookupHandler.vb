Imports System.Web
Imports System.Web.Script.Serialization
Imports Cylaza.Mediware.CAS.Core

' The page's look-ups, as JSON rows: items (kind=item, with their stock in the store and the
' outlet), outlets of the store (kind=outlet) and suppliers (kind=supplier) whose names hold term.
Public Class IndentLookupHandler
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim query = context.Request.QueryString
        Dim table As DataTable
        Select Case query("kind")
            Case "item" : table = New IndentPreparationBLL().GetItemLookup(query("term"), query("store"), query("outlet"))
            Case "outlet" : table = New IndentPreparationBLL().GetOutletLookup(query("term"), query("store"))
            Case "supplier" : table = New IndentPreparationBLL().GetSupplierLookup(query("term"))
            Case Else
                context.Response.StatusCode = 400
                Return
        End Select
        Dim rows = table.Rows.Cast(Of DataRow)().Select(Function(row) table.Columns.Cast(Of DataColumn)().ToDictionary(Function(column) column.ColumnName, Function(column) If(IsDBNull(row(column)), Nothing, row(column))))
        context.Response.ContentType = "application/json"
        context.Response.Write(New JavaScriptSerializer().Serialize(rows.ToList()))
    End Sub

End Class
