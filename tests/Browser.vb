Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.Web.Script.Serialization
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' A browser on the started site (README): signs in through the stand-in, opens the screen and
' posts its form back as a browser does (the fields it shows, the event target, the clicked
' image button), calls the page's web methods; and reads the database behind the site.
Public Class Browser
    Public Shared ReadOnly Site As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8787")
    Public Const Screen As String = "/PharmacyStore/IndentPreparation.aspx"

    Private ReadOnly client As HttpClient
    Public Property Html As String

    Public Sub New(Optional ByVal store As String = "ST01", Optional ByVal user As String = "U01")
        client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False})
        If store IsNot Nothing Then
            Send(HttpMethod.Post, "/SignIn.axd", New FormUrlEncodedContent({Pair("user", user), Pair("store", store)}))
            Open()
        End If
    End Sub

    Private Shared Function Pair(ByVal name As String, ByVal value As String) As KeyValuePair(Of String, String)
        Return New KeyValuePair(Of String, String)(name, value)
    End Function

    Public Function Send(ByVal method As HttpMethod, ByVal path As String, Optional ByVal content As HttpContent = Nothing) As HttpResponseMessage
        Return client.SendAsync(New HttpRequestMessage(method, Site & path) With {.Content = content}).Result
    End Function

    Public Sub Open(Optional ByVal query As String = "")
        Html = Send(HttpMethod.Get, Screen & query).Content.ReadAsStringAsync().Result
    End Sub

    ' The fields a browser posts: inputs that are not disabled (check boxes when ticked), selects, text areas.
    Public Function Fields() As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input([^>]*)>")
            Dim name = Attribute(input.Value, "name"), kind = If(Attribute(input.Value, "type"), "text")
            If name Is Nothing OrElse input.Value.Contains("disabled=""disabled""") OrElse {"submit", "button", "image", "radio"}.Contains(kind) Then Continue For
            If kind <> "checkbox" Then
                form(name) = If(Attribute(input.Value, "value"), "")
            ElseIf input.Value.Contains("checked=""checked""") Then
                form(name) = "on"
            End If
        Next
        For Each chooser As Match In Regex.Matches(Html, "<select([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            Dim name = Attribute(chooser.Groups(1).Value, "name")
            Dim options = Regex.Matches(chooser.Groups(2).Value, "<option[^>]*>").Cast(Of Match)().Select(Function(o) o.Value).ToList()
            If name IsNot Nothing AndAlso options.Any() Then form(name) = Attribute(If(options.FirstOrDefault(Function(o) o.Contains("selected")), options(0)), "value")
        Next
        For Each box As Match In Regex.Matches(Html, "<textarea([^>]*)>(.*?)</textarea>", RegexOptions.Singleline)
            form(Attribute(box.Groups(1).Value, "name")) = HttpUtility.HtmlDecode(box.Groups(2).Value).Trim()
        Next
        Return form
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim found = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(found.Success, HttpUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    ' A full postback: the event target (a control's name) or a clicked image button, with changed fields.
    Public Sub Post(Optional ByVal target As String = "", Optional ByVal image As String = Nothing, Optional ByVal changes As Dictionary(Of String, String) = Nothing)
        Dim form = Fields()
        form("__EVENTTARGET") = target
        form("__EVENTARGUMENT") = ""
        If image IsNot Nothing Then
            form(image & ".x") = "4"
            form(image & ".y") = "4"
        End If
        If changes IsNot Nothing Then
            For Each change In changes
                form(change.Key) = change.Value
            Next
        End If
        Dim action = Regex.Match(Html, "<form[^>]*action=""([^""]*)""").Groups(1).Value
        Html = Send(HttpMethod.Post, Screen.Substring(0, Screen.LastIndexOf("/") + 1) & HttpUtility.HtmlDecode(action), New FormUrlEncodedContent(form)).Content.ReadAsStringAsync().Result
    End Sub

    ' A page web method, as the page's script calls it; answers d.
    Public Function WebMethod(ByVal name As String, ByVal args As Object) As String
        Dim body As New StringContent(New JavaScriptSerializer().Serialize(args), Encoding.UTF8, "application/json")
        Dim answer = Send(HttpMethod.Post, Screen & "/" & name, body).Content.ReadAsStringAsync().Result
        Return New JavaScriptSerializer().Deserialize(Of Dictionary(Of String, Object))(answer)("d")
    End Function

    ' The names of the controls with this id: the grid's rows in order, the entry row last.
    Public Function Names(ByVal id As String) As List(Of String)
        Return Regex.Matches(Html, "name=""([^""]*\$" & id & ")""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    Public Function Entry(ByVal id As String) As String
        Return Names(id).Last()
    End Function

    ' The values of the grid rows' (or a list's) inputs with this id.
    Public Function Values(ByVal id As String) As List(Of String)
        Return Regex.Matches(Html, "<input[^>]*name=""[^""]*\$" & id & """[^>]*>").Cast(Of Match)().Select(Function(m) If(Attribute(m.Value, "value"), "")).ToList()
    End Function

    Public Function Value(ByVal id As String) As String
        Return Attribute(Regex.Match(Html, "<input[^>]*id=""" & id & """[^>]*>").Value, "value")
    End Function

    ' The messages the server has the page's script show: "Kind: text".
    Public Function Messages() As List(Of String)
        Return Regex.Matches(Html.Substring(Html.IndexOf("</head>") + 1), "ShowError\('(\w+)', ?'((?:[^'\\]|\\.)*)'\)").Cast(Of Match)().Select(Function(m) m.Groups(1).Value & ": " & Regex.Unescape(m.Groups(2).Value).Trim()).ToList()
    End Function

    ' Picks an outlet and enters an item in the entry row as the page's script does (the look-up's
    ' stocks go into the row's disabled boxes, which the script lets post), then clicks Add.
    Public Sub AddItem(ByVal itemCode As String, ByVal quantity As String, Optional ByVal outlet As String = "OP01")
        Dim item = Lookup("item", Database.Scalar("SELECT itc_name FROM item WHERE it_code = $1", itemCode), outlet).Single(Function(row) row("itemcode") = itemCode)
        Dim changes As New Dictionary(Of String, String) From {
            {"txtOutlet", outlet}, {"txtoutlethidden", outlet}, {Entry("TxtItem"), item("item")}, {Entry("TxtItemhidden"), itemCode},
            {Entry("TxtQty"), quantity}, {Entry("txtUnit"), item("unit")}, {Entry("txtSupplier"), item("supplier")}, {Entry("txtSupplierhidden"), item("supcode")},
            {Entry("txtfooterQOH"), item("pstitn_qoh")}, {Entry("hdnFootlocStock"), item("loc_stock")}, {Entry("txtFootROLQty"), item("rolqty")}, {Entry("txtFootPoQTy"), item("poqty")}}
        Post(image:=Entry("imgAdd"), changes:=changes)
    End Sub

    ' The page's look-up (IndentLookup.axd) for the store ST01: items, outlets or suppliers whose names hold the term.
    Public Function Lookup(ByVal kind As String, ByVal term As String, Optional ByVal outlet As String = "") As List(Of Dictionary(Of String, Object))
        Dim answer = Send(HttpMethod.Get, "/PharmacyStore/IndentLookup.axd?kind=" & kind & "&store=ST01&outlet=" & outlet & "&term=" & Uri.EscapeDataString(term))
        Return New JavaScriptSerializer().Deserialize(Of List(Of Dictionary(Of String, Object)))(answer.Content.ReadAsStringAsync().Result)
    End Function

    ' Saves a new Specific indent of these items (code, quantity) for the outlet; answers its number.
    Public Function SaveNewIndent(ByVal remark As String, ByVal ParamArray items()() As String) As String
        For Each item In items
            AddItem(item(0), item(1))
        Next
        Dim number = Value("indentnumber")
        Post("btSave", changes:=New Dictionary(Of String, String) From {{"txtRemarks", remark}})
        Return number
    End Function

    ' Opens an indent of the store from the view panel's search by its number.
    Public Sub OpenIndent(ByVal number As String)
        Post("btnView")
        Post("btnSearch", changes:=New Dictionary(Of String, String) From {{"txtDate", ""}, {"txtIndentNo", number}, {"CmbType", "Select"}})
        Post(image:=Names("ImageButton1").First())
    End Sub

End Class

' The site's database, through the connection string of its web.config.
Public Class Database

    Private Shared ReadOnly ConnectionString As String = XDocument.Load(Path.Combine(RepositoryRoot(), "site", "web.config")).Descendants("add").First(Function(e) e.@name = "PharmacyDB").@connectionString

    Private Shared Function RepositoryRoot() As String
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(folder, "site", "web.config"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return folder
    End Function

    Public Shared Function Table(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Using connection As New NpgsqlConnection(ConnectionString)
            connection.Open()
            Dim command As New NpgsqlCommand(sql, connection)
            For Each value In values
                command.Parameters.Add(New NpgsqlParameter With {.Value = value})
            Next
            Dim result As New DataTable()
            Using reader = command.ExecuteReader()
                result.Load(reader)
            End Using
            Return result
        End Using
    End Function

    Public Shared Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Dim result = Table(sql, values)
        Return If(result.Rows.Count = 0 OrElse IsDBNull(result.Rows(0)(0)), Nothing, result.Rows(0)(0))
    End Function

End Class
