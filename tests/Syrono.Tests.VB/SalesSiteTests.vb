Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Syrono.DraneNix
Imports Xunit

''' <summary>
''' A user of the sales web site that run-tests.sh starts (hosting/start-sales.sh): opens pages and
''' posts their forms back as a browser does, hidden fields included.
''' </summary>
Public Class SiteBrowser
    ''' <summary>
    ''' One client with a cookie container serves the whole browser, so the session cookie set at
    ''' login goes with each later request; page paths are relative to the local site root.
    ''' </summary>
    Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer}) With {.BaseAddress = New Uri("http://127.0.0.1:8080/")}
    ''' <summary>
    ''' Holds the last page received; Post, Click, Texts and Value all read it, so a page must be
    ''' opened or posted before any of them is used.
    ''' </summary>
    Public Html As String

    ''' <summary>
    ''' Blocks on the GET and keeps the page as the current one, whose form the next Post sends.
    ''' </summary>
    Public Function Open(ByVal Page As String) As String
        Html = Client.GetStringAsync(Page).Result
        Return Html
    End Function

    ''' <summary>Posts the page's form with the given fields; a control's name ends in its ID.</summary>
    Public Function Post(ParamArray Fields() As String) As String
        Dim Form As New Dictionary(Of String, String)
        ' Collects each hidden input, such as the view state, with its HTML-decoded value, so the
        ' post carries back what the server wrote into the page; the pattern only matches
        ' attributes in the order type, name, id, value.
        For Each Hidden As Match In Regex.Matches(Html, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
            Form(Hidden.Groups(1).Value) = WebUtility.HtmlDecode(Hidden.Groups(2).Value)
        Next
        ' Fields come in name/value pairs, e.g. Post("txtSale", "E2", "btnSearch", "Search") sets
        ' two entries; a given field replaces a hidden one of the same name.
        For i As Integer = 0 To Fields.Length - 1 Step 2
            ' Names starting with two underscores, such as __EVENTTARGET, are page-level and keep
            ' their name; others get the master page prefix when the current page has one, giving
            ' e.g. ctl00$MainContent$txtSale.
            Dim Name As String = If(Fields(i).StartsWith("__"), Fields(i), Prefix() & Fields(i))
            Form(Name) = Fields(i + 1)
        Next
        ' The post goes back to the form's own action, HTML-decoded and with leading slashes
        ' trimmed so it resolves against the base address; Click may have rewritten this action
        ' first.
        Dim Action As String = WebUtility.HtmlDecode(Regex.Match(Html, "<form method=""post"" action=""([^""]*)""").Groups(1).Value).TrimStart("/"c)
        ' Encoded here: FormUrlEncodedContent refuses a value (a large view state) past 65519 characters.
        Dim Body As String = String.Join("&", Form.Select(Function(f) WebUtility.UrlEncode(f.Key) & "=" & WebUtility.UrlEncode(f.Value)))
        ' Blocks on the post and on reading the body; the response becomes the current page, so a
        ' run of posts walks the site page by page.
        Html = Client.PostAsync(Action, New StringContent(Body, System.Text.Encoding.UTF8, "application/x-www-form-urlencoded")).Result.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    ''' <summary>Pages without the master page name their controls by ID alone.</summary>
    Private Function Prefix() As String
        ' Reads the current page's markup, so it has to be called before Html is replaced by a
        ' response.
        Return If(Html.Contains("ctl00$MainContent$"), "ctl00$MainContent$", "")
    End Function

    ''' <summary>A link with a PostBackUrl posts the form to that page.</summary>
    Public Function Click(ByVal LinkID As String) As String
        ' Finds the element whose id ends in _LinkID and captures the third argument of its
        ' postback call, the target URL.
        Dim Url As Match = Regex.Match(Html, "_" & LinkID & """ href=""javascript:WebForm_DoPostback\(&quot;[^&]*&quot;,&quot;&quot;,&quot;([^&]+)&quot;")
        ' When the link carries a URL, the stored page's form action is rewritten so the following
        ' Post goes there; otherwise the form posts back to its own page.
        If Url.Success Then Html = Regex.Replace(Html, "<form method=""post"" action=""[^""]*""", "<form method=""post"" action=""" & Url.Groups(1).Value & """")
        ' Posting __EVENTTARGET with the control's full name asks the server to raise that link's
        ' click event.
        Return Post("__EVENTTARGET", Prefix() & LinkID)
    End Function

    Public Function LogIn(ByVal UserName As String, ByVal Password As String) As String
        ' Starts from the login page so the post uses that page's form and hidden fields, whatever
        ' page was current.
        Open("default.aspx")
        Return Post("txtLUserName", UserName, "txtLpassword", Password, "btnLogin", "Log in")
    End Function

    ''' <summary>The text of each element whose ID ends with the given control ID, in page order.</summary>
    Public Function Texts(ByVal ControlID As String) As String()
        ' Matches an id equal to the control ID or ending in _ControlID, optionally followed by _n
        ' as repeated rows are numbered, and takes the text up to the next tag; an element whose
        ' content starts with a tag gives an empty string.
        Return Regex.Matches(Html, "id=""(?:[^""]*_)?" & ControlID & "(_\d+)?""[^>]*>([^<]*)<").Cast(Of Match).Select(Function(m) m.Groups(2).Value).ToArray()
    End Function

    Public Function Value(ByVal ControlID As String) As String
        ' The lookahead finds an input whose name is the control ID or ends in $ControlID,
        ' wherever the name sits in the tag, then takes its value; with no such input the result
        ' is an empty string.
        Return Regex.Match(Html, "<input(?=[^>]*name=""(?:[^""]*\$)?" & ControlID & """)[^>]*value=""([^""]*)""").Groups(1).Value
    End Function
End Class

Public Class SalesSiteTests
    ''' <summary>
    ''' Runs once, before the first test of the class creates its instance, so every test can rely
    ''' on the seeded rows.
    ''' </summary>
    Shared Sub New()
        Seed()
    End Sub

    ''' <summary>
    ''' xUnit creates a new instance for each test, so each test gets its own browser and cookie
    ''' session.
    ''' </summary>
    Private ReadOnly Site As New SiteBrowser

    ''' <summary>
    ''' Builds a stored password: the MD5 of the password scrambled by EncryptBS with the system
    ''' key.
    ''' </summary>
    Friend Shared Function PasswordHash(ByVal Password As String) As String
        Dim std As New StandardObject
        Return std.CalculateMD5(std.EncryptBS(Password, "<SYSTEM_PASSWORD>"))
    End Function

    ''' <summary>
    ''' A salesperson E0 (level 0) under supervisor S1 (level 1), a salesperson E2 elsewhere, and
    ''' their orders of May 2024: new, approved (two lines) and cancelled, and one of June.
    ''' </summary>
    Private Shared Sub Seed()
        ' Rows left by earlier runs are deleted first, so the inserts don't collide and the seed
        ' can run again.
        Execute("DELETE FROM VS4TUserEmployee WHERE TUsETEmpCode IN ('E0', 'S1')")
        Execute("DELETE FROM VS4TUser WHERE TUsrName IN ('sale0', 'sup1', 'pwuser', 'off0')")
        ' Each user is name, employee code, level and email; every password is "pw" plus the name,
        ' e.g. sale0 logs in with pwsale0.
        For Each User In {New Object() {"sale0", "E0", 0, "sale0@example.com"}, New Object() {"sup1", "S1", 1, ""}, New Object() {"pwuser", "E0", 0, ""}, New Object() {"off0", "E0", 0, ""}}
            Execute("INSERT INTO VS4TUser (TUsrName, TUsrPassword, TUsrTEmpCode, TUsrLevel, Email) VALUES (?, ?, ?, ?, ?)", User(0), PasswordHash("pw" & User(0)), User(1), User(2), User(3))
            ' Links the user to its employee code through the user ID the insert generated.
            Execute("INSERT INTO VS4TUserEmployee (TUsETUsrID, TUsETEmpCode) SELECT TUsrID, TUsrTEmpCode FROM VS4TUser WHERE TUsrName=?", User(0))
        Next
        ' off0 keeps a correct password but is disabled, the case the login test checks.
        Execute("UPDATE VS4TUser SET TUsrDisable=1 WHERE TUsrName='off0'")
        Execute("DELETE FROM VS4TARHolder WHERE TARHCode IN ('E0', 'S1', 'E2')")
        ' E0's parent is S1, the supervisor link the level test relies on; E2's parent is outside
        ' the seed.
        Execute("INSERT INTO VS4TARHolder (TARHCode, TARHName, TARHParent) VALUES ('E0', 'Sale Zero', 'S1'), ('S1', 'Super One', ''), ('E2', 'Sale Two', 'X')")
        Execute("DELETE FROM VS4TSOMB WHERE TSOBTSODNo LIKE 'SOT-%'")
        Execute("DELETE FROM VS4TSO WHERE TSODNo LIKE 'SOT-%'")
        ' Each order is number, salesperson, date, approve status and cancel status; SOT-4 is
        ' dated June, outside the May searches.
        For Each Order In {New Object() {"SOT-1", "E0", "2024-05-10", 0, 0}, New Object() {"SOT-2", "E2", "2024-05-11", 1, 0},
                           New Object() {"SOT-3", "S1", "2024-05-12", 0, 1}, New Object() {"SOT-4", "E0", "2024-06-01", 1, 0}}
            Execute("INSERT INTO VS4TSO (TSODNo, TSODTEmpCode, TSODDate, TSODApproveStatus, TSODCancelStatus, TSODConfirmStatus, TSODTSBkCode, TSODTRCACode, TSODTPrjCode, TSODTARNCode, TSODVATType, TSODVATRate) VALUES (?, ?, ?, ?, ?, 0, 'DM', '', '', 'AR1', 2, 7)", Order)
        Next
        ' Only SOT-2 and SOT-4 get lines; SOT-2 has quantities 3 and 2 with net amounts 321 and
        ' 107.
        Execute("INSERT INTO VS4TSOMB (TSOBTSODNo, TSOBLn, TSOBTPOSCode, TSOBQuantity, TSOBNetAmount) VALUES ('SOT-2', 1, 'P1', 3, 321), ('SOT-2', 2, 'P2', 2, 107), ('SOT-4', 1, 'P1', 9, 999)")
        Execute("DELETE FROM VS4TQuotation WHERE TQuoNo LIKE 'QTT-%'")
        Execute("INSERT INTO VS4TQuotation (TQuoNo, TQuoTEmpCode, TQuoDate, TQuoApproveStatus, TQuoCancelStatus, TQuoConfirmStatus) VALUES ('QTT-1', 'E0', '2024-05-10', 0, 0, 0), ('QTT-2', 'E2', '2024-05-11', 1, 0, 0)")
    End Sub

    ''' <summary>
    ''' Posts the current list page's search form for 1 to 31 May with a status value and,
    ''' optionally, a salesperson code, then returns order numbers followed by quotation numbers.
    ''' </summary>
    Private Function SearchMay(ByVal Status As String, Optional ByVal Sale As String = Nothing) As String()
        Dim Fields As New List(Of String) From {"txtDateStart", "01/05/2024", "txtDateEnd", "31/05/2024", "DLAR", Status, "btnSearch", "Search"}
        If Sale IsNot Nothing Then Fields.AddRange({"txtSale", Sale})
        Site.Post(Fields.ToArray())
        Return Site.Texts("lblTSODNo").Concat(Site.Texts("lblTQuoNo")).ToArray()
    End Function

    <Fact>
    Public Sub LoginRefusesAWrongPasswordOrADisabledUserThenOpensTheMenu()
        Site.Open("default.aspx")
        Site.Post("btnReset", "Reset")
        Site.LogIn("sale0", "wrong")
        ' The same message is expected for a wrong password and for off0, whose password is right
        ' but whose account is disabled.
        Assert.Contains("ชื่อผู้ใช้หรือรหัสไม่ถูกต้อง", Site.Html)
        Site.LogIn("off0", "pwoff0")
        Assert.Contains("ชื่อผู้ใช้หรือรหัสไม่ถูกต้อง", Site.Html)
        Site.LogIn("sale0", "pwsale0")
        ' A correct login greets the user with the employee code and the holder's name seeded for
        ' E0.
        Assert.Equal({"Welcome: E0 - Sale Zero"}, Site.Texts("lblSaleName"))
        Site.Click("btnLogOn")
        ' Logging off leads back to a page with the login box.
        Assert.Contains("txtLUserName", Site.Html)
    End Sub

    <Fact>
    Public Sub ChangePasswordPanelChangesIt()
        ' Puts back the password pwpwuser, which this test changes to new1, so the steps below
        ' start from the same state.
        Execute("UPDATE VS4TUser SET TUsrPassword=? WHERE TUsrName='pwuser'", PasswordHash("pwpwuser"))
        Site.Open("default.aspx")
        Site.Click("BtnChgpW")
        ' The new password and its confirmation differ here, so the change is expected to be
        ' refused.
        Site.Post("txtCuser", "pwuser", "txtCOPW", "pwpwuser", "txtCNPW", "new1", "txtCFPE", "other", "btnSubmit", "Submit")
        Assert.Contains("รหัสใหม่ไม่เหมือนกัน", Site.Html)
        Site.Post("txtCuser", "pwuser", "txtCOPW", "pwpwuser", "txtCNPW", "new1", "txtCFPE", "new1", "btnSubmit", "Submit")
        Assert.Contains("เปลี่ยนรหัสผ่านเรียบร้อยแล้ว", Site.Html)
        ' After the change the old password must fail and the new one succeed.
        Site.LogIn("pwuser", "pwpwuser")
        Assert.Contains("ชื่อผู้ใช้หรือรหัสไม่ถูกต้อง", Site.Html)
        Site.LogIn("pwuser", "new1")
        Assert.Equal({"Welcome: E0 - Sale Zero"}, Site.Texts("lblSaleName"))
    End Sub

    <Fact>
    Public Sub ForgotPasswordPanelFindsTheUserByEmail()
        Site.Open("default.aspx")
        Site.Click("btnForgot")
        ' An address no user has gives the not-found message; sale0's seeded address must not.
        Site.Post("txtSmail", "nobody@example.com", "btnSubmit0", "Submit")
        Assert.Contains("ไม่พบ Email ที่ท่านระบุ", Site.Html)
        Site.Post("txtSmail", "sale0@example.com", "btnSubmit0", "Submit")
        Assert.DoesNotContain("ไม่พบ Email", Site.Html)
    End Sub

    <Fact>
    Public Sub SaleOrdersFollowTheLevelRules()
        Site.LogIn("sale0", "pwsale0")
        Site.Click("btnSOMain")
        ' A level-0 salesperson gets their own code filled in and sees only their own May order,
        ' SOT-1.
        Assert.Equal("E0", Site.Value("txtSale"))
        Assert.Equal({"SOT-1"}, SearchMay("0"))
        Site.LogIn("sup1", "pwsup1")
        Site.Click("btnSOMain")
        ' The level-1 supervisor sees their own SOT-3 and SOT-1 of E0, whose holder's parent is
        ' S1, but not E2's SOT-2.
        Assert.Equal({"SOT-1", "SOT-3"}, SearchMay("0"))
        ' Naming E2 does not bring up SOT-2; the result stays SOT-3.
        Assert.Equal({"SOT-3"}, SearchMay("0", "E2"))
    End Sub

    <Fact>
    Public Sub SaleOrdersAreSearchedByStatusDatesAndSalesperson()
        Site.LogIn("admin", "admin")
        Site.Click("btnSOMain")
        ' Other orders in the database are dropped by the SOT- prefix; by the seed, status 1 keeps
        ' the new SOT-1, 3 the approved SOT-2 and 4 the cancelled SOT-3.
        Assert.Equal({"SOT-1", "SOT-2", "SOT-3"}, SearchMay("0").Where(Function(No) No.StartsWith("SOT-")))
        Assert.Equal({"SOT-1"}, SearchMay("1").Where(Function(No) No.StartsWith("SOT-")))
        Assert.Equal({"SOT-2"}, SearchMay("3").Where(Function(No) No.StartsWith("SOT-")))
        Assert.Equal({"SOT-3"}, SearchMay("4").Where(Function(No) No.StartsWith("SOT-")))
        Assert.Equal({"SOT-2"}, SearchMay("0", "E2"))
    End Sub

    <Fact>
    Public Sub ReportTotalsTheApprovedLines()
        Site.LogIn("admin", "admin")
        Site.Click("btnSOReport")
        Site.Post("txtDateStart", "01/05/2024", "txtDateEnd", "31/05/2024", "txtSale", "E2", "btnSearch", "Search")
        Assert.Equal({"SOT-2", "SOT-2"}, Site.Texts("lblTSODNo"))
        ' The seeded amounts 321 and 107 appear divided by 1.07, the order's VAT rate of 7: 300.00
        ' and 100.00.
        Assert.Equal({"300.00", "100.00"}, Site.Texts("lblTSOBNetAmount"))
        ' 5 equals the line quantities 3 + 2, and 400.00 is 300 + 100.
        Assert.Equal("5", Site.Value("txtTotalBill"))
        Assert.Equal("400.00", Site.Value("txtTotalSale"))
    End Sub

    <Fact>
    Public Sub QuotationListShowsTheUsersQuotations()
        Site.LogIn("sale0", "pwsale0")
        Site.Click("btnQuotation")
        ' The quotation list uses the same search form; sale0 sees only QTT-1, the quotation of
        ' E0.
        Assert.Equal({"QTT-1"}, SearchMay("0"))
        Site.Click("btnMainMenu")
        Assert.Equal({"Welcome: E0 - Sale Zero"}, Site.Texts("lblSaleName"))
    End Sub
End Class
