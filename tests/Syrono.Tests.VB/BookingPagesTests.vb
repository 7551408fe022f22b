Imports System.Net
Imports System.Text.RegularExpressions
Imports Syrono.VS4Database
Imports Xunit

''' <summary>
''' The booking pages of the sales site (SeldeLin Machine, SODetail, SONew, ARList, NewCus) over HTTP,
''' as a user of the site that run-tests.sh starts.
''' </summary>
Public Class BookingPagesTests
    ''' <summary>
    ''' Seeding runs once for the class, not before each test, so each test works on its own product
    ''' or customer codes and their changes don't meet.
    ''' </summary>
    Shared Sub New()
        Seed()
    End Sub

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets a fresh browser and logs in
    ''' again.
    ''' </summary>
    Private ReadOnly Site As New SiteBrowser

    ''' <summary>
    ''' Products BKP01-BKP11 (BKP01 booked on 20/3/2024), BKD1 and BKN1 (each booked on 16/3/2024)
    ''' at most two a day; customers BKC01-BKC12 of salespersons BE0 (BKC01-BKC11) and BE1; the
    ''' salesperson BE0 as user booker (level 0, password admin).
    ''' </summary>
    Private Shared Sub Seed()
        ' Orders go before their lines because the subquery finds them through those lines; in the
        ' other order it would match nothing and leave the orders behind.
        Execute("DELETE FROM VS4TSO WHERE TSODNo IN (SELECT TSOBTSODNo FROM VS4TSOMB WHERE TSOBTPOSCode LIKE 'BK%')")
        Execute("DELETE FROM VS4TSOMB WHERE TSOBTPOSCode LIKE 'BK%'")
        ' Each entry carries its table and key column, so appending LIKE 'BK%' completes every
        ' WHERE clause; BKX customers left by the new customer test go too.
        For Each Table In {"VS4TProduct WHERE TPdtCode", "VS4TPOS WHERE TPOSCode", "VS4TPOSMB WHERE TPoMTPOSCode", "VS4TAR WHERE TARNCode", "VS4TAR2 WHERE TAR2TARNCode", "VS4TAR3 WHERE TAR3TARNCode"}
            Execute("DELETE FROM " & Table & " LIKE 'BK%'")
        Next
        ' Thirteen products: BKP01 to BKP11, then BKD1 and BKN1.
        For Each Code In Enumerable.Range(1, 11).Select(Function(n) "BKP" & n.ToString("00")).Concat({"BKD1", "BKN1"})
            Execute("INSERT INTO VS4TProduct (TPdtCode, TPdtName, TPdtTUntCode, TPdtMaxUsePerDay) VALUES (?, ?, 'DAY', 2)", Code, "Boat " & Code)
            Execute("INSERT INTO VS4TPOS (TPOSCode, TPOSPrice) VALUES (?, 1500)", Code)
            Execute("INSERT INTO VS4TPOSMB (TPoMTPOSCode, TPoMTPdtCode, TPoMLn) VALUES (?, ?, 1)", Code, Code)
        Next
        For Each Booking In {New Object() {"BKS-1", "BKP01", "2024-03-20"}, New Object() {"BKS-2", "BKD1", "2024-03-16"}, New Object() {"BKS-3", "BKN1", "2024-03-16"}}
            ' All statuses start at 0, so the detail test can take BKS-2 through confirm, approve
            ' and cancel; every booking is BKC01's under book code SD.
            Execute("INSERT INTO VS4TSO (TSODNo, TSODTARNCode, TSODTSBkCode, TSODTRCACode, TSODTPrjCode, TSODConfirmStatus, TSODApproveStatus, TSODCancelStatus, TSODInvoiceStatus, TSODDeliveryStatus) VALUES (?, 'BKC01', 'SD', '-', '-', 0, 0, 0, 0, 0)", Booking(0))
            ' Seeded lines use line number 0, which keeps them out of the new booking test's
            ' lookup of TSOBLn=1.
            Execute("INSERT INTO VS4TSOMB (TSOBTSODNo, TSOBLn, TSOBTPOSCode, TSOBPOSCode, TSOBPOSName, TSOBPrice, TSOBUseDate) VALUES (?, 0, ?, ?, 'Boat', 1500, ?)", Booking(0), Booking(1), Booking(1), Booking(2))
        Next
        ' Only BKC12 is named Nok Tree and belongs to BE1; the phone 02-n gives BKC02 02-2 and
        ' BKC12 02-12, which the picker's searches rely on.
        For n = 1 To 12
            Dim Code As String = "BKC" & n.ToString("00")
            Execute("INSERT INTO VS4TAR (TARNCode, TARNName, TARNName2, TARNAddress, TARNPhone) VALUES (?, ?, ?, ?, ?)", Code, If(n = 12, "Nok Tree", "Customer " & n), Code, "Road " & n, "02-" & n)
            Execute("INSERT INTO VS4TAR2 (TAR2TARNCode, TAR2Ln, TAR2SaleCode) VALUES (?, 1, ?)", Code, If(n = 12, "BE1", "BE0"))
        Next
        ' Removing booker and its link first lets the seed run again without duplicates.
        Execute("DELETE FROM VS4TUserEmployee WHERE TUsETEmpCode='BE0'")
        Execute("DELETE FROM VS4TUser WHERE TUsrName='booker'")
        ' The booker row copies admin's stored password value, so booker signs in with admin's
        ' password.
        Execute("INSERT INTO VS4TUser (TUsrName, TUsrPassword, TUsrTEmpCode, TUsrLevel) SELECT 'booker', TUsrPassword, 'BE0', 0 FROM VS4TUser WHERE TUsrName='admin'")
        ' The link is found through the TUsrID that the insert above created, so it must come
        ' after it.
        Execute("INSERT INTO VS4TUserEmployee (TUsETUsrID, TUsETEmpCode) SELECT TUsrID, 'BE0' FROM VS4TUser WHERE TUsrName='booker'")
    End Sub

    ''' <summary>Opens the booking calendar from the main menu and shows March 2024 from the 15th.</summary>
    Private Sub ShowCalendar(ByVal Product As String)
        Site.LogIn("admin", "admin")
        Site.Click("btnSOBooking")
        Site.Post("txtPdt", Product, "txtDate", "15/3/2024", "Button2", "Show")
    End Sub

    ''' <summary>The link of a product's day in the calendar.</summary>
    Private Function DayLink(ByVal Product As String, ByVal Day As String) As String
        ' The day cell's title holds the date and product code, and group 1 is its href;
        ' HtmlDecode turns &amp; back into &, and with no match the result is an empty string.
        Return WebUtility.HtmlDecode(Regex.Match(Site.Html, "title=""วันที่ " & Day & ", รหัสสินค้า " & Product & "[^""]*"" href=""([^""]*)""").Groups(1).Value)
    End Function

    <Fact>
    Public Sub CalendarLinksBookedDaysToTheirDetailAndFreeDaysToANewBooking()
        ShowCalendar("BKP")
        ' The grid shows ten products a page, so BKP01 to BKP10 fill the first page.
        Assert.Equal(Enumerable.Range(1, 10).Select(Function(n) "BKP" & n.ToString("00")), Site.Texts("lblPdtCode"))
        Dim Booked As String = DayLink("BKP01", "20/3/2024")
        Assert.StartsWith("SODetail.aspx?", Booked)
        Assert.Contains("&SOMID=BKS-1&", Booked)
        ' BKP01 has one booking on the 20th against its limit of two, and the link shows Stock=1.
        Assert.Contains("&Stock=1&", Booked)
        Assert.Contains("&TSOBUseDate=20/03/2024&", Booked)
        ' A day without a booking links to a new booking rather than to a detail page.
        Assert.StartsWith("SONew.aspx?IndexCol=5&Mode=New&", DayLink("BKP01", "19/3/2024"))
        Assert.Contains("images/Number/Number_1.png", Site.Html)
        ' Paging is an ASP.NET postback naming the grid as event target and Page$2 as argument.
        Site.Post("__EVENTTARGET", "GridPdt", "__EVENTARGUMENT", "Page$2")
        Assert.Equal({"BKP11"}, Site.Texts("lblPdtCode"))
        ' The row number runs on from the first page, so the single row on page two is 11.
        Assert.Equal({"11"}, Site.Texts("lblNo"))
        Site.Post("txtPdt", "BKP", "txtDate", "1/2/2027", "Button2", "Show")
        Site.Post("__EVENTTARGET", "GridPdt", "__EVENTARGUMENT", "Page$2")
        Assert.Equal({"BKP11"}, Site.Texts("lblPdtCode"))
        Site.Open("images/Number/Number_1.png")
        Site.Open("images/KeyOpen2.png")
    End Sub

    <Fact>
    Public Sub DetailConfirmsApprovesAndCancelsTheBooking()
        ShowCalendar("BKD")
        Site.Open(DayLink("BKD1", "16/3/2024"))
        Assert.Equal({"BKS-2"}, Site.Texts("lblNo"))
        Assert.Contains("href=""SaleOrder.aspx?SONO=BKS-2""", Site.Html)
        Site.Post("Button2", "Confirm")
        Assert.Equal({"Yes"}, Site.Texts("lblConfirm"))
        Site.Post("Button7", "Approve")
        Assert.Equal({"Yes"}, Site.Texts("lblApprove"))
        Assert.Equal({"No"}, Site.Texts("lblCancel"))
        Site.Post("Button6", "Cancel booking")
        Assert.Equal({"Yes"}, Site.Texts("lblCancel"))
        ' Once cancelled, the booking no longer holds the day, and the calendar links it to a new
        ' booking again.
        ShowCalendar("BKD")
        Assert.StartsWith("SONew.aspx?", DayLink("BKD1", "16/3/2024"))
    End Sub

    <Fact>
    Public Sub NewBookingSavesItsDaysUnderTheNextNumberAndCountsThemAgainstTheDay()
        ShowCalendar("BKN")
        Site.Open(DayLink("BKN1", "15/3/2024"))
        Assert.Equal("D1", Site.Value("HFtxtArray"))
        Assert.Matches("href=""ARList\.aspx\?kk=1234&", Site.Html)
        ' D1,D2 books two days in a row, the 15th and the 16th, for customer BKC02.
        Site.Post("txtARCode", "BKC02", "txtARName", "Customer 2", "txtPhone", "02-2", "HFtxtArray", "D1,D2", "save", "Save")
        Dim No As String = New DatabaseObject().GETFieldTextSQL("TSOBTSODNo", "SELECT TSOBTSODNo FROM VS4TSOMB WHERE TSOBTPOSCode='BKN1' AND TSOBLn=1", ConnectionString)
        ' The number is SD, the book code, then four digits, a dash and four more.
        Assert.Matches("^SD\d{4}-\d{4}$", No)
        Assert.Equal("Customer 2", New DatabaseObject().GETFieldTextSQL("TSODCustomerName", "SELECT TSODCustomerName FROM VS4TSO WHERE TSODNo='" & No & "'", ConnectionString))
        ShowCalendar("BKN")
        Assert.Contains("&SOMID=" & No & "&", DayLink("BKN1", "15/3/2024"))
        ' The 15th holds one booking of two, leaving Stock=1; the 16th already had BKS-3 and now
        ' the new line too, so at two of two its Stock is 0.
        Assert.Contains("&Stock=1&", DayLink("BKN1", "15/3/2024"))
        Assert.Contains("&Stock=0&", DayLink("BKN1", "16/3/2024"))
    End Sub

    <Fact>
    Public Sub CustomerPickerSearchesPagesFollowsTheLevelAndHandsBackTheChoice()
        Site.LogIn("admin", "admin")
        Site.Open("ARList.aspx?kk=1234")
        Site.Post("txtARSearch", "BKC", "btnSearchAR", "Search")
        ' Ten customers fill the first page; BKC11 and BKC12 go to the second.
        Assert.Equal(Enumerable.Range(1, 10).Select(Function(n) "BKC" & n.ToString("00")), Site.Texts("lblCode"))
        ' The search text is posted again with the page change so the second page keeps the same
        ' filter.
        Site.Post("txtARSearch", "BKC", "__EVENTTARGET", "GridView1", "__EVENTARGUMENT", "Page$2")
        Assert.Equal({"BKC11", "BKC12"}, Site.Texts("lblCode"))
        ' With AND both parts must match: nok hits only Nok Tree, whose phone 02-12 fits 02-*2, so
        ' BKC12 alone stays.
        Site.Post("txtARSearch", "nok 02-*2", "DRJOINAR", "AND", "btnSearchAR", "Search")
        Assert.Equal({"BKC12"}, Site.Texts("lblCode"))
        ' With OR, BKC02 joins through its phone 02-2; other customers may match too, hence the BK
        ' filter.
        Site.Post("txtARSearch", "nok 02-*2", "DRJOINAR", "OR", "btnSearchAR", "Search")
        Assert.Equal({"BKC02", "BKC12"}, Site.Texts("lblCode").Where(Function(c) c.StartsWith("BK")))
        ' The choice goes back through the hidden fields, and the page answers with the script
        ' that closes its popup in the parent window.
        Site.Post("HlblSelectCode", "BKC12", "HlblSelectName", "Nok Tree", "Button4", "OK")
        Assert.Contains("self.parent.tb_remove();", Site.Html)
        Assert.Equal("BKC12", Site.Value("HlblSelectCode"))

        Site.LogIn("booker", "admin")
        Site.Open("ARList.aspx?kk=1234")
        Assert.Equal("BE0", Site.Value("txtSales"))
        Site.Post("txtARSearch", "BKC1", "btnSearchAR", "Search")
        ' BKC1 would hit BKC10, BKC11 and BKC12, but the level 0 booker sees only salesperson
        ' BE0's customers, and BKC12 belongs to BE1.
        Assert.Equal({"BKC10", "BKC11"}, Site.Texts("lblCode"))
    End Sub

    <Fact>
    Public Sub NewCustomerTakesTheNextFreeCodeAndNeedsAFirstName()
        ' With BKX01 taken, asking for the next code from BKX01 gives BKX02.
        Execute("INSERT INTO VS4TAR (TARNCode, TARNName) VALUES ('BKX01', 'Taken')")
        Site.LogIn("admin", "admin")
        Site.Open("NewCus.aspx")
        Site.Post("txtARCode", "BKX01", "Button2", "Next code")
        Assert.Equal("BKX02", Site.Value("txtARCode"))
        Site.Post("txtARCode", "BKX02", "txtGender", "Ms", "txtFirstName", "Malee", "txtLastName", "Dee", "txtTel", "02-9", "Button1", "Save")
        Assert.Contains("self.parent.tb_remove();", Site.Html)
        Dim db As New DatabaseObject
        Assert.Equal("Malee", db.GetFieldText("TARNCode", "BKX02", "", "", "TARNName", "VS4TAR", ConnectionString))
        ' The new customer is put under sales code ADMIN, and the last name is stored in VS4TAR3.
        Assert.Equal("ADMIN", db.GetFieldText("TAR2TARNCode", "BKX02", "", "", "TAR2SaleCode", "VS4TAR2", ConnectionString))
        Assert.Equal("Dee", db.GetFieldText("TAR3TARNCode", "BKX02", "", "", "TAR3LastName", "VS4TAR3", ConnectionString))
        ' An empty first name stops the save and shows a message.
        Site.Post("txtARCode", "BKX03", "txtFirstName", "", "txtTel", "02-9", "Button1", "Save")
        Assert.Contains("Enter the first name.", Site.Html)
    End Sub
End Class
