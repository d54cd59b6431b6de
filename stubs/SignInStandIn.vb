Imports System.Text
Imports System.Web
Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.Core
Imports Npgsql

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
            Dim cmd As New NpgsqlCommand("SELECT PHARMACYSTORE.ST_CODE, PHARMACYSTORE.STC_NAME, PHARMACYSTORE.HO_CODE FROM PHARMACYSTORE WHERE PHARMACYSTORE.ST_CODE = @StoreCode")
            cmd.Parameters.AddWithValue("StoreCode", context.Request.Form("store"))
            Dim dtStore As DataTable = DataAccess.GetTable(cmd)
            cmd = New NpgsqlCommand("SELECT USERS.US_CODE FROM USERS WHERE USERS.US_CODE = @UserCode")
            cmd.Parameters.AddWithValue("UserCode", context.Request.Form("user"))
            Dim dtUser As DataTable = DataAccess.GetTable(cmd)
            If dtStore.Rows.Count = 1 AndAlso dtUser.Rows.Count = 1 Then
                context.Session("UserCode") = dtUser.Rows(0)("US_CODE")
                context.Session("StoreCounter") = dtStore.Rows(0)("ST_CODE")
                context.Session("HoCode") = dtStore.Rows(0)("HO_CODE")
                context.Session("CounterName") = dtStore.Rows(0)("STC_NAME")
                context.Response.Redirect("~/PharmacyStore/IndentPreparation.aspx", False)
                Exit Sub
            End If
        End If
        Dim sbHtml As New StringBuilder()
        sbHtml.Append("<!DOCTYPE html><html><head><title>Sign in</title></head><body><h3>Sign in (stand-in)</h3><form method=""post"">")
        sbHtml.Append(Choice("user", "SELECT USERS.US_CODE, USERS.USC_NAME FROM USERS ORDER BY USERS.US_CODE"))
        sbHtml.Append(Choice("store", "SELECT PHARMACYSTORE.ST_CODE, PHARMACYSTORE.STC_NAME FROM PHARMACYSTORE ORDER BY PHARMACYSTORE.ST_CODE"))
        sbHtml.Append("<input type=""submit"" value=""Sign in""></form></body></html>")
        context.Response.ContentType = "text/html"
        context.Response.Write(sbHtml.ToString())
    End Sub

    Private Function Choice(ByVal Name As String, ByVal strSql As String) As String
        Dim sbHtml As New StringBuilder()
        sbHtml.Append("<p><label>" + Name + " <select name=""" + Name + """>")
        For Each dr As DataRow In DataAccess.GetTable(New NpgsqlCommand(strSql)).Rows
            sbHtml.Append("<option value=""" + HttpUtility.HtmlAttributeEncode(dr(0)) + """>" + HttpUtility.HtmlEncode(dr(1)) + "</option>")
        Next
        sbHtml.Append("</select></label></p>")
        Return sbHtml.ToString()
    End Function

End Class
