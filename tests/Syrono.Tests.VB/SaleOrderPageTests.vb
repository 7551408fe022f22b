Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' A user of the sale order page (SaleOrder.aspx): posts its form back with what a browser sends,
''' the text boxes, ticked boxes and chosen options too, so the order lines live through each round trip.
''' </summary>
Public Class OrderBrowser
    Inherits SiteBrowser

    ''' <summary>
    ''' Rebuilds what a browser would send from the current page: enabled text boxes with their
    ''' values, ticked checkboxes, each select's chosen option and each textarea; the given fields
    ''' are appended last and the whole list goes to Post.
    ''' </summary>
    Public Function Submit(ParamArray Fields() As String) As String
        Dim Form As New List(Of String)
        ' Names lose the ctl00$MainContent$ prefix, and values are HTML-decoded because the page
        ' writes them encoded.
        Dim Add = Sub(Name As String, Value As String) Form.AddRange({Name.Replace("ctl00$MainContent$", ""), WebUtility.HtmlDecode(Value)})
        ' The lookaheads find name and value anywhere in the tag; a box without a value sends an
        ' empty string, and disabled boxes are skipped as a browser skips them.
        For Each Box As Match In Regex.Matches(Html, "<input type=""text""(?![^>]*disabled)(?=[^>]*name=""([^""]+)"")(?:[^>]*value=""([^""]*)"")?")
            Add(Box.Groups(1).Value, Box.Groups(2).Value)
        Next
        ' Only boxes with a checked attribute are sent, each with the value on.
        For Each Box As Match In Regex.Matches(Html, "<input(?=[^>]*type=""checkbox"")(?=[^>]*checked=)[^>]*name=""([^""]+)""")
            Add(Box.Groups(1).Value, "on")
        Next
        For Each List As Match In Regex.Matches(Html, "<select name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            ' The chosen option is found only when written as selected="selected" followed by
            ' value=.
            Dim Chosen = Regex.Match(List.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            ' With no chosen option the first option's value is sent, as a browser does.
            Add(List.Groups(1).Value, If(Chosen.Success, Chosen, Regex.Match(List.Groups(2).Value, "value=""([^""]*)""")).Groups(1).Value)
        Next
        ' A line break right after the opening tag is not part of the text, so it is left out of
        ' the value.
        For Each Area As Match In Regex.Matches(Html, "<textarea name=""([^""]+)""[^>]*>\r?\n?([^<]*)</textarea>")
            Add(Area.Groups(1).Value, Area.Groups(2).Value)
        Next
        Form.AddRange(Fields)
        Return Post(Form.ToArray())
    End Function

    ''' <summary>Clicks an image button, such as a grid row's pick button.</summary>
    Public Function Pick(ByVal Name As String) As String
        ' An image button sends the click point as name.x and name.y rather than a value.
        Return Submit(Name & ".x", "1", Name & ".y", "1")
    End Function

    Public Function Buttons() As String()
        ' The page's btnUpdate buttons in their order, which shows what actions the order's state
        ' offers.
        Return Regex.Matches(Html, "type=""submit"" name=""ctl00\$MainContent\$(btnUpdate\d*)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToArray()
    End Function
End Class

Public Class SaleOrderPageTests
    Shared Sub New()
        Seed()
    End Sub

    ''' <summary>
    ''' Each test gets a new instance and so a fresh browser.
    ''' </summary>
    Private ReadOnly Site As New OrderBrowser

    ''' <summary>
    ''' A salesperson sale7 (E7, level 0); customer SOC1 without and SOC2 with a credit limit (1,000,
    ''' 500 available, pending cheques of 100 and 50, E7's customer); products SOP1 and SOP2; orders of July
    ''' 2024 with 45 credit days: SOE-1 and SOE-2 new, SOE-3 confirmed.
    ''' </summary>
    Private Shared Sub Seed()
        Execute("DELETE FROM VS4TUserEmployee WHERE TUsETEmpCode='E7'")
        Execute("DELETE FROM VS4TUser WHERE TUsrName='sale7'")
        ' sale7's password is stored as the hash that SalesSiteTests.PasswordHash gives for
        ' pwsale7.
        Execute("INSERT INTO VS4TUser (TUsrName, TUsrPassword, TUsrTEmpCode, TUsrLevel) VALUES ('sale7', ?, 'E7', 0)", SalesSiteTests.PasswordHash("pwsale7"))
        Execute("INSERT INTO VS4TUserEmployee (TUsETUsrID, TUsETEmpCode) SELECT TUsrID, 'E7' FROM VS4TUser WHERE TUsrName='sale7'")
        Execute("DELETE FROM VS4TAR WHERE TARNCode IN ('SOC1', 'SOC2')")
        Execute("DELETE FROM VS4TAR2 WHERE TAR2TARNCode IN ('SOC1', 'SOC2')")
        Execute("DELETE FROM VS4TChequeRec WHERE TCHRNo IN ('SOCHQ1', 'SOCHQ2')")
        ' SOC1 has 30 credit days and no limit; SOC2 has 15 days and a limit of 1,000 with 500
        ' available.
        Execute("INSERT INTO VS4TAR (TARNCode, TARNName, TARNAddressBill, TARNCreditDay, TARNPriceChannel, TARNCreditLimit, TARNCreditAvaiBal) VALUES ('SOC1', 'Shop One', '1 Main Road', 30, 0, 0, 0), ('SOC2', 'Shop Two', '2 Main Road', 15, 0, 1000, 500)")
        Execute("INSERT INTO VS4TAR2 (TAR2TARNCode, TAR2Ln, TAR2SaleCode) VALUES ('SOC2', 1, 'E7')")
        ' Cheques of 100 (status 0) and 50 (status 1) both come off SOC2's balance, as the 350 in
        ' the credit test shows.
        Execute("INSERT INTO VS4TChequeRec (TCHRNo, TCHRTARNCode, TCHRChqStatus, TCHRTotalRate) VALUES ('SOCHQ1', 'SOC2', 0, 100), ('SOCHQ2', 'SOC2', 1, 50)")
        Execute("DELETE FROM VS4TPOSLastPrice WHERE TPLPTPOSCode IN ('SOP1', 'SOP2')")
        ' Pen at 100 a piece and Paper at 250.5 a box are the prices the picked lines show.
        Execute("INSERT INTO VS4TPOSLastPrice (TPLPTPOSCode, TPLPTARNCode, TPLPTUntCode, TPLPName, TPLPPrice1) VALUES ('SOP1', '', 'PCS', 'Pen', 100), ('SOP2', '', 'BOX', 'Paper', 250.5)")
        Execute("DELETE FROM VS4TSOMB WHERE TSOBTSODNo LIKE 'SOE-%'")
        Execute("DELETE FROM VS4TSO WHERE TSODNo LIKE 'SOE-%'")
        For Each Order In {New Object() {"SOE-1", 0}, New Object() {"SOE-2", 0}, New Object() {"SOE-3", 1}}
            ' Every order is dated 1 July 2024 with VAT type 1 and 45 condition days; only SOE-3
            ' is confirmed.
            Execute("INSERT INTO VS4TSO (TSODNo, TSODTARNCode, TSODCustomerName, TSODTEmpCode, TSODDate, TSODConfirmStatus, TSODApproveStatus, TSODCancelStatus, TSODVATType, TSODTSBkCode, TSODTRCACode, TSODTPrjCode, TSODConditionDay) VALUES (?, 'SOC1', 'Shop One', 'ADMIN', '2024-07-01', ?, 0, 0, 1, 'DM', '-', '-', 45)", Order)
            Execute("INSERT INTO VS4TSOMB (TSOBTSODNo, TSOBLn, TSOBTPOSCode, TSOBPOSName, TSOBQuantity, TSOBTUntCode, TSOBPrice) VALUES (?, 1, 'SOP1', 'Pen', 1, 'PCS', 100), (?, 2, 'SOP2', 'Paper', 1, 'BOX', 250.5)", Order(0), Order(0))
        Next
    End Sub

    ''' <summary>
    ''' Runs SQL with positional ? parameters in the order given and answers the first row, or
    ''' Nothing when there is none; Fill opens and closes the connection.
    ''' </summary>
    Private Shared Function Row(ByVal SQL As String, ParamArray Values() As Object) As DataRow
        Dim Table As New DataTable
        Dim Adapter As New OleDbDataAdapter(SQL, New OleDbConnection(ConnectionString))
        For Each Value In Values
            ' OleDb binds by position, so the empty names don't matter.
            Adapter.SelectCommand.Parameters.AddWithValue("", Value)
        Next
        Adapter.Fill(Table)
        Return If(Table.Rows.Count = 0, Nothing, Table.Rows(0))
    End Function

    ''' <summary>Opens a new order from the list and picks the customer and each product that its search finds.</summary>
    Private Sub NewOrder(ByVal Customer As String, ParamArray Products() As String)
        Site.Click("btnSOMain")
        Site.Post("btnAdd", "New sale order")
        Site.Submit("btnAR", "...")
        Site.Submit("txtARSearch", Customer, "btnSearchAR", "Search")
        ' ctl02 is the first data row of an ASP.NET grid, after the header, so this picks the
        ' first customer found.
        Site.Pick("GridAR$ctl02$ctl00")
        Site.Submit("btnAddProduct", "Products...")
        For Each Product In Products
            Site.Submit("txtPdtCode", Product, "btnSearchPdt", "Search")
            Site.Pick("GridPdt$ctl02$ctl00")
        Next
        Site.Submit("Button3", "OK")
    End Sub

    Private Function Change(ByVal Field As String, ByVal Value As String) As String
        ' Naming the field as __EVENTTARGET posts back as if its value had changed, so the page
        ' recalculates.
        Return Site.Submit(Field, Value, "__EVENTTARGET", "ctl00$MainContent$" & Field)
    End Function

    Private Function Totals() As String()
        ' Subtotal, discount, VAT and grand total, in that order.
        Return {Site.Value("TextBox3"), Site.Value("TextBox4"), Site.Value("TextBox6"), Site.Value("TextBox7")}
    End Function

    <Fact>
    Public Sub NewOrderIsNumberedAndSavedWithItsTotals()
        Site.LogIn("admin", "admin")
        NewOrder("SOC1", "SOP1", "SOP2")
        Dim No As String = Site.Value("txtSaleNo")
        Assert.Matches("^SO" & Date.Today.ToString("yyMM") & "-\d{4}$", No)
        Assert.Equal({"Shop One", "1 Main Road", "30"}, {Site.Value("txtARName"), Site.Value("txtAddress"), Site.Value("txtCredit")})
        Site.Submit("GridSO$ctl02$lblQTY", "2", "GridSO$ctl02$lblDisc", "5%", "__EVENTTARGET", "ctl00$MainContent$GridSO$ctl02$lblQTY")
        Assert.Equal({"190.00", "250.50"}, Site.Texts("lblTotal"))
        ' 190 + 250.50 = 440.50 with 10.00 discount; VAT type 1 adds 7%: 440.50 × 0.07 = 30.835,
        ' shown as 30.84, for a grand total of 471.34.
        Assert.Equal({"440.50", "10.00", "30.84", "471.34"}, Totals())
        Change("ddlVATType", "0")
        Assert.Equal({"440.50", "10.00", "0.00", "440.50"}, Totals())
        Change("ddlVATType", "2")
        ' Type 2 takes the VAT out of the price: 440.50 × 7 / 107 = 28.82, and the grand total
        ' stays 440.50.
        Assert.Equal({"440.50", "10.00", "28.82", "440.50"}, Totals())
        Site.Submit("btnUpdate", "Save")
        Assert.Equal({"บันทึกเรียบร้อยแล้ว"}, Site.Texts("lblMessage"))
        Dim Order = Row("SELECT * FROM VS4TSO WHERE TSODNo=?", No)
        Assert.Equal("SOC1", Order("TSODTARNCode"))
        ' The saved figures are those of type 2, the type chosen last.
        Assert.Equal({440.5, 28.82, 440.5, 2}, {Order("TSODSubTotal"), Order("TSODVATTotal"), Order("TSODGrandTotal"), Order("TSODVATType")}.Select(Function(v) CDbl(v)))
        Assert.Equal("2 SOP1 190 | 1 SOP2 250.5", Lines(No))
    End Sub

    <Fact>
    Public Sub SalespersonCannotSaveAnOrderOverTheCustomersCredit()
        Site.LogIn("sale7", "pwsale7")
        NewOrder("SOC2", "SOP1")
        Dim No As String = Site.Value("txtSaleNo")
        ' Four pens at 100 plus 7% VAT give 428.00.
        Change("GridSO$ctl02$lblQTY", "4")
        Assert.Equal("428.00", Site.Value("TextBox7"))
        Site.Submit("btnUpdate", "Save")
        ' The available 500 less the cheques of 100 and 50 leaves 350, below 428, so the save is
        ' refused with that figure.
        Assert.Equal({"วงเงินเครดิตคงเหลือ [350.00] ต่ำกว่ายอดรวมสุทธิ ไม่สามารถบันทึกได้"}, Site.Texts("lblMessage"))
        Assert.Null(Row("SELECT TSODNo FROM VS4TSO WHERE TSODNo=?", No))
        ' Three pens give 321, within 350, so this save goes through.
        Change("GridSO$ctl02$lblQTY", "3")
        Site.Submit("btnUpdate", "Save")
        Assert.Equal({"บันทึกเรียบร้อยแล้ว"}, Site.Texts("lblMessage"))
        Assert.Equal("3 SOP1 300", Lines(No))
    End Sub

    <Fact>
    Public Sub SavingWithoutCustomerOrProductShowsWhatIsMissing()
        Site.LogIn("admin", "admin")
        Site.Click("btnSOMain")
        Site.Post("btnAdd", "New sale order")
        Dim No As String = Site.Value("txtSaleNo")
        Site.Submit("btnUpdate", "Save")
        Assert.Equal({"กรุณา ระบุรหัสลูกค้า"}, Site.Texts("lblMessage"))
        Site.Submit("btnAR", "...")
        Site.Submit("txtARSearch", "SOC1", "btnSearchAR", "Search")
        Site.Pick("GridAR$ctl02$ctl00")
        Site.Submit("btnUpdate", "Save")
        ' With a customer but no lines, a second message is shown.
        Assert.Equal({"กรุณาระบุ รายละเอียดให้ครบ"}, Site.Texts("lblMessage"))
        ' Neither attempt stored the order.
        Assert.Null(Row("SELECT TSODNo FROM VS4TSO WHERE TSODNo=?", No))
    End Sub

    <Fact>
    Public Sub OrderOpenedFromTheListIsChangedAndSaved()
        Site.LogIn("admin", "admin")
        Site.Click("btnSOMain")
        Site.Post("txtDateStart", "01/07/2024", "txtDateEnd", "31/07/2024", "DLAR", "1", "btnSearch", "Search")
        Assert.Contains("SOE-1", Site.Texts("lblTSODNo"))
        ' The list's link holds SONo=SOE-1, and decoding turns &amp; back into &.
        Site.Open(WebUtility.HtmlDecode(Regex.Match(Site.Html, "href=""([^""]*SONo=SOE-1)""").Groups(1).Value))
        Assert.Equal({"Sale Order Detail"}, Site.Texts("lblSaleOrder"))
        Assert.Equal({"100.00", "250.50"}, Site.Texts("lblTotal"))
        ' ctl03 is the second data row, the Paper line.
        Change("GridSO$ctl03$lblQTY", "2")
        Site.Submit("btnUpdate", "Save")
        Assert.Equal({"บันทึกเรียบร้อยแล้ว"}, Site.Texts("lblMessage"))
        ' 2 × 250.5 = 501.
        Assert.Equal("1 SOP1 100 | 2 SOP2 501", Lines("SOE-1"))
        Dim Order = Row("SELECT TSODGrandTotal, TSODConditionDay, TSODDueDate FROM VS4TSO WHERE TSODNo='SOE-1'")
        ' 100 + 501 = 601 with 7% VAT on top, checked to two decimals.
        Assert.Equal(601 * 1.07, CDbl(Order(0)), 2)
        ' 1 July plus 45 days is 15 August.
        Assert.Equal({"45", "2024-08-15"}, {Order(1).ToString(), CDate(Order(2)).ToString("yyyy-MM-dd")})
    End Sub

    ''' <summary>The subject of a message that the mail stand-in kept, its encoded words decoded.</summary>
    Private Shared Function Subject(ByVal Mail As String) As String
        ' The subject must be a single Q-encoded UTF-8 word on its own line; Words is the text
        ' between =?utf-8?Q? and ?=.
        Dim Words = Regex.Match(Mail, "^Subject: =\?utf-8\?Q\?(.*)\?=\r?$", RegexOptions.Multiline).Groups(1).Value
        ' Each =XX gives the byte of that hex value and every other character its own code; the
        ' bytes are then read as UTF-8 so the Thai text comes back.
        Return Text.Encoding.UTF8.GetString(Regex.Matches(Words, "=([0-9A-F]{2})|.").Cast(Of Match).Select(Function(m) If(m.Groups(1).Success, Convert.ToByte(m.Groups(1).Value, 16), CByte(AscW(m.Value(0))))).ToArray())
    End Function

    <Fact>
    Public Sub ConfirmAndApproveChangeTheStatusAndSendTheirMail()
        ' The mail directory comes from SMTP_RUN, or /tmp/syrono-smtp when it is unset, and new
        ' messages land in mail/new.
        Dim Mailbox As String = Path.Combine(If(Environment.GetEnvironmentVariable("SMTP_RUN"), "/tmp/syrono-smtp"), "mail", "new")
        ' Files already there are set aside so only mail from this test is checked.
        Dim Before = Directory.GetFiles(Mailbox)
        Site.LogIn("admin", "admin")
        Site.Open("SaleOrder.aspx?SONo=SOE-2")
        ' An unconfirmed order offers save and confirm.
        Assert.Equal({"btnUpdate", "btnUpdate5"}, Site.Buttons())
        Site.Submit("btnUpdate5", "Confirm")
        Assert.Equal({"ยืนยันเอกสารเรียบร้อยแล้ว"}, Site.Texts("lblMessage"))
        ' After confirming: approve, cancel and btnUpdate6.
        Assert.Equal({"btnUpdate7", "btnUpdate8", "btnUpdate6"}, Site.Buttons())
        Site.Submit("btnUpdate7", "Approve")
        Assert.Equal({"อนุมัติเอกสารเรียบร้อยแล้ว"}, Site.Texts("lblMessage"))
        Assert.Equal({"btnUpdate8", "btnUpdate6"}, Site.Buttons())
        Dim Order = Row("SELECT TSODConfirmStatus, TSODConfirmBy, TSODApproveStatus, TSODApproveBy FROM VS4TSO WHERE TSODNo='SOE-2'")
        ' Both statuses are 1, and both are recorded by Administrator.
        Assert.Equal({"1", "Administrator", "1", "Administrator"}, Order.ItemArray.Select(Function(v) v.ToString()))
        Dim Mails = Directory.GetFiles(Mailbox).Except(Before).Select(Function(f) File.ReadAllText(f)).ToArray()
        ' False sorts before True, so the confirm subject comes first and the approve subject
        ' second, whichever file was written first.
        Assert.Equal({"ยืนยัน SO เลขที่ : SOE-2", "อนุมัติ SO เลขที่ : SOE-2"}, Mails.Select(AddressOf Subject).OrderBy(Function(s) s.StartsWith("อ")))
        Assert.All(Mails, Sub(Mail) Assert.Contains("To: orders@mail.example", Mail))
    End Sub

    <Fact>
    Public Sub ConfirmedOrderIsPrintedAndCancelled()
        Site.LogIn("admin", "admin")
        Site.Open("SaleOrder.aspx?SONo=SOE-3")
        Site.Submit("btnPrint", "Print")
        ' Print answers with script that writes the order, SOP2 included, into a window and prints
        ' it.
        Assert.Matches("printWin\.document\.write\(""[^""]*SOP2[^""]*""\);printWin\.document\.close\(\);printWin\.focus\(\);printWin\.print\(\)", Site.Html)
        Assert.Equal({"100.00", "250.50"}, Site.Texts("lblTotal"))
        Site.Submit("btnUpdate8", "Cancel order")
        Assert.Equal({"ยกเลิกเอกสารเรียบร้อยแล้ว"}, Site.Texts("lblMessage"))
        ' After cancelling only btnUpdate6 is left, and it is disabled; the pattern below accepts
        ' disabled before or after the name.
        Assert.Equal({"btnUpdate6"}, Site.Buttons())
        Assert.Matches("<input[^>]*disabled[^>]*btnUpdate6|btnUpdate6[^>]*disabled", Site.Html)
        Assert.Equal(1, CInt(Row("SELECT TSODCancelStatus FROM VS4TSO WHERE TSODNo='SOE-3'")(0)))
    End Sub

    Private Shared Function Lines(ByVal No As String) As String
        Dim Text As New List(Of String)
        For Ln As Integer = 1 To 9
            Dim Line = Row("SELECT TSOBQuantity, TSOBTPOSCode, TSOBNetAmount FROM VS4TSOMB WHERE TSOBTSODNo=? AND TSOBLn=?", No, Ln)
            If Line Is Nothing Then Exit For
            Text.Add(CDbl(Line(0)) & " " & Line(1).ToString() & " " & CDbl(Line(2)))
        Next
        Return String.Join(" | ", Text)
    End Function
End Class
