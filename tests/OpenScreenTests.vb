Imports System.Globalization
Imports System.Net
Imports System.Net.Http

Public Class OpenScreenTests

    <Fact>
    Public Sub SignedInUserSeesTheScreenWithTheDatabaseValues()
        Dim browser As New Browser()
        ' The expected number is 'ST01/IND/' plus the series' last number plus one, zero-padded to
        ' six digits; for example, sen_last 3 gives ST01/IND/000004.
        Assert.Equal(Database.Scalar("SELECT 'ST01/IND/' || lpad((sen_last + 1)::text, 6, '0') FROM series WHERE se_name = 'IND/ST01'"), browser.Value("indentnumber"))
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), browser.Value("Datelbl"))
        Assert.Contains("id=""SpnPurchaseDays"">90<", browser.Html)
        Assert.Equal("2", browser.Value("hdnQtyDecimal"))
        ' Every medicine type must appear as an option in exactly this markup: its code as the
        ' value, its description as the text.
        For Each type As DataRow In Database.Table("SELECT mt_code, mtc_desc FROM medicinetype").Rows
            Assert.Contains(String.Format("<option value=""{0}"">{1}</option>", type(0), type(1)), browser.Html)
        Next
        For Each category As DataRow In Database.Table("SELECT medcatcode, medcatdesc FROM medcategory").Rows
            Assert.Contains(category("medcatdesc"), browser.Html)
            Assert.Contains("value=""" & category("medcatcode") & """", browser.Html)
        Next
        ' A fresh screen has only the entry row and no grid rows.
        Assert.Single(browser.Names("TxtItem"))
        Assert.Empty(browser.Names("TxtQtybind"))
    End Sub

    <Fact>
    Public Sub VisitorWithNoSessionIsSentToSignIn()
        ' A store of Nothing skips sign-in. Because the client does not follow redirects, the 302
        ' and its Location header can be checked.
        Dim answer = New Browser(store:=Nothing).Send(HttpMethod.Get, Browser.Screen)
        Assert.Equal(HttpStatusCode.Found, answer.StatusCode)
        Assert.Equal("/SignIn.axd", answer.Headers.Location.OriginalString)
    End Sub

End Class
