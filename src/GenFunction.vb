Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Public Class GenFunction

    Public Sub CheckSession()
        ' The one-argument Response.Redirect ends the current request, so code after the call does
        ' not run.
        If IsNothing(HttpContext.Current.Session) OrElse IsNothing(HttpContext.Current.Session("UserCode")) Then
            HttpContext.Current.Response.Redirect("~/SignIn.axd")
        End If
    End Sub

    ' Runs the script in the browser after a full postback and after an UpdatePanel postback;
    ' AfterLoad runs it once the page is ready.
    Public Sub RunScript(ByVal pg As Page, ByVal Script As String, ByVal AfterLoad As Boolean)
        If AfterLoad Then
            Script = "$(function () { " + Script + " });"
        End If
        ' The script text doubles as the registration key, so the same script registered twice on
        ' one page runs once.
        ScriptManager.RegisterStartupScript(pg, pg.GetType(), Script, Script, True)
    End Sub

    Public Sub AddToLogFile(ByVal Message As String, ByVal ex As Exception, ByVal UserCode As String, ByVal FormName As String)
        ' Entries go to log.txt under the application's App_Data folder. CreateDirectory does
        ' nothing when the folder already exists.
        Dim strFolder As String = HttpRuntime.AppDomainAppPath + "App_Data"
        ' One line per entry with fields separated by " | " and an invariant-culture timestamp;
        ' the exception's full text is appended when present.
        Dim strLine As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) + " | " + Message + " | " + UserCode + " | " + FormName + " | "
        If Not IsNothing(ex) Then
            strLine = strLine + ex.ToString()
        End If
        Directory.CreateDirectory(strFolder)
        File.AppendAllText(Path.Combine(strFolder, "log.txt"), strLine + Environment.NewLine)
    End Sub

    Public Function GetDateString(ByVal dt As DateTime, ByVal DateFormat As String) As String
        Return dt.ToString(DateFormat, CultureInfo.InvariantCulture)
    End Function

    Public Function ConvertToDate(ByVal strDate As String, ByRef dt As DateTime, ByVal DateFormat As String) As Boolean
        ' Needs an exact match of the format, read with invariant culture; on failure it returns
        ' False and dt holds DateTime.MinValue.
        Return DateTime.TryParseExact(strDate, DateFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, dt)
    End Function

End Class
