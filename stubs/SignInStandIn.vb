Imports System.Text
Imports System.Web
Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.Core

' STAND-IN for the sign-in of the larger program, which is not part of this project: pick a user
' and a store of the database; it sets the session values the screen reads and opens the screen.
Public Class SignInStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        If context.Request.HttpMethod = "POST" Then
            Dim store = DataAccess.GetTable("SELECT st_code, stc_name, ho_code FROM pharmacystore WHERE st_code = $1", context.Request.Form("store"))
            Dim user = DataAccess.GetTable("SELECT us_code FROM users WHERE us_code = $1", context.Request.Form("user"))
            If store.Rows.Count = 1 AndAlso user.Rows.Count = 1 Then
                context.Session("UserCode") = user.Rows(0)("us_code")
                context.Session("StoreCounter") = store.Rows(0)("st_code")
                context.Session("HoCode") = store.Rows(0)("ho_code")
                context.Session("CounterName") = store.Rows(0)("stc_name")
                context.Response.Redirect("~/PharmacyStore/IndentPreparation.aspx", False)
                Return
            End If
        End If
        Dim html As New StringBuilder("<!DOCTYPE html><html><head><title>Sign in</title></head><body><h3>Sign in (stand-in)</h3><form method=""post"">")
        html.Append(Choice("user", "SELECT us_code, usc_name FROM users ORDER BY us_code"))
        html.Append(Choice("store", "SELECT st_code, stc_name FROM pharmacystore ORDER BY st_code"))
        html.Append("<input type=""submit"" value=""Sign in""></form></body></html>")
        context.Response.ContentType = "text/html"
        context.Response.Write(html.ToString())
    End Sub

    Private Shared Function Choice(ByVal name As String, ByVal sql As String) As String
        Dim html As New StringBuilder(String.Format("<p><label>{0} <select name=""{0}"">", name))
        For Each row As DataRow In DataAccess.GetTable(sql).Rows
            html.AppendFormat("<option value=""{0}"">{1}</option>", HttpUtility.HtmlAttributeEncode(row(0)), HttpUtility.HtmlEncode(row(1)))
        Next
        Return html.Append("</select></label></p>").ToString()
    End Function

End Class
