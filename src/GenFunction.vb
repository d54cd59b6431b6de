Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

' The screens' common helpers: session check, scripts for the browser, the log, dates.
Public Class GenFunction

    ' Sends a visitor with no signed-in user to the sign-in page.
    Public Sub CheckSession()
        Dim context = HttpContext.Current
        If context.Session Is Nothing OrElse context.Session("UserCode") Is Nothing Then
            context.Response.Redirect("~/SignIn.axd")
        End If
    End Sub

    ' Runs the script in the browser after a full postback and after an UpdatePanel postback;
    ' afterLoad runs it once the page is ready.
    Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal afterLoad As Boolean)
        If afterLoad Then script = "$(function () { " & script & " });"
        ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, True)
    End Sub

    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userCode As String, ByVal formName As String)
        Dim folder = HttpRuntime.AppDomainAppPath & "App_Data"
        Directory.CreateDirectory(folder)
        File.AppendAllText(Path.Combine(folder, "log.txt"), String.Join(" | ", {DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture), message, userCode, formName, If(ex Is Nothing, "", ex.ToString())}) & Environment.NewLine)
    End Sub

    Public Function GetDateString(ByVal value As DateTime, ByVal format As String) As String
        Return value.ToString(format, CultureInfo.InvariantCulture)
    End Function

    Public Function ConvertToDate(ByVal text As String, ByRef value As DateTime, ByVal format As String) As Boolean
        Return DateTime.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
    End Function

End Class
