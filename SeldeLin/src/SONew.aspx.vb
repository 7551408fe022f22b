Imports System.Data.OleDb
Imports System.Configuration
Imports System.Web
Imports Syrono.DraneNix
Imports Syrono.VS4Database
Imports Syrono.VS4Database2
Imports System.Web.UI

''' <summary>
''' Books one product for one or more days in a month-sized calendar and saves them as a sales order
''' header with one line per chosen day. Page_Load reads the product, price and calendar window from
''' the query string, fills thirty-one day cells and marks the clicked cell. save_Click then runs
''' Update inside one transaction and hands the results back to the calling page through cookies and
''' a startup script.
''' </summary>
Public Class SONew
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Read when the page object is built; Page_Load copies it into Session, and GETCode, Update
    ''' and chkStock all read the connection string from Session rather than from this field.
    ''' </summary>
    Dim ConnStr As String = ConfigurationManager.ConnectionStrings("ConnStr").ConnectionString
    Dim vs4std As New StandardObject
    Dim vs4dbl As New DatabaseObject
    Dim vs4dbl2 As New Database2Object
    Dim bill As New BillFooterObject2
    Dim ds As New DataSet
    ''' <summary>
    ''' These three defaults are written as literal text into both the header INSERT and the UPDATE
    ''' in Update. DefaultBook and DefaultProject are also passed to GetCode16 when a new number is
    ''' generated.
    ''' </summary>
    Dim DefaultBook As String = "SD"
    Dim DefaultCampaign As String = "-"
    Dim DefaultProject As String = "-"
    ''' <summary>
    ''' Holds "00" until GETCode overwrites it with the branch code of the row aliased HEADOFFICE;
    ''' Update writes it to TSODTBraCode, or an empty string if the lookup gave Nothing.
    ''' </summary>
    Dim ActiveBranchCode As String = "00"

    ''' <summary>
    ''' The product fields are filled from the query string on every request; SONo is set only in
    ''' Update and then keys the header and all of its lines.
    ''' </summary>
    Dim SONo, bPdtCode, bPdtName, bDataUse, bUnit As String
    Dim bPrice As Double = 0
    ''' <summary>
    ''' Built in Update as a comma list of remaining capacity, one entry per booked day in line
    ''' order, e.g. "2,1", and sent back in the iStock cookie.
    ''' </summary>
    Dim bStock As String = ""
    ''' <summary>
    ''' Set in Page_Load before ShowDateInDiv runs and read by GetDateOfDay, so the day-cell titles
    ''' depend on that order.
    ''' </summary>
    Dim lastDay As Date

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set on every request, postbacks included, because GETCode and Update run in the click
        ' handler and read it from Session.
        Session("ConnString") = ConnStr

        bPdtCode = Request.QueryString("PdtCode")
        bPdtName = Request.QueryString("PdtName")
        bUnit = Request.QueryString("PdtUnitCode")
        ' Commas are stripped before conversion, so "1,250.00" becomes 1250. TSOBPrice must be
        ' present and numeric, or the load throws before anything is shown.
        bPrice = CDbl(Request.QueryString("TSOBPrice").Replace(",", ""))

        Dim containerCookie As New HttpCookie("CookiePrice")
        ' The Double is converted to text implicitly, so the cookie holds the unformatted number,
        ' e.g. "1250".
        containerCookie.Value = bPrice
        Response.Cookies.Add(containerCookie)

        ' On first load only, the form gets the formatted price, a day count of 1 and a grand
        ' total equal to one day's price. On postback the posted values stay, and Update later
        ' reads txtGrandTotal as the header total.
        If Not Page.IsPostBack Then
            txtPrice.Text = FormatNumber(bPrice, 2)
            txtAmountDay.Text = "1"
            txtGrandTotal.Text = txtPrice.Text
        End If
        '\เช็คquery สินค้าหลัก
        txtNPdtCode.Text = Request.QueryString("PdtCode")
        ' These copies of the query string are refreshed on every request; save_Click copies them
        ' into cookies so the calling page can restore its position.
        txtNPdtName.Text = Request.QueryString("PdtName")
        txtNPdtUnit.Text = Request.QueryString("PdtUnitCode")
        txtNYear.Text = Request.QueryString("Year")
        txtNMonth.Text = Request.QueryString("Month")
        txtNDay.Text = Request.QueryString("Day")
        txtNCol.Text = Request.QueryString("IndexCol")
        txtNRow.Text = Request.QueryString("IndexRow")

        ' Cell ids are "D" plus the column index, e.g. IndexCol=5 gives "D5", matching the
        ' server-side cells D1 to D31.
        txtDateArr.Text = "D" & txtNCol.Text
        If Not Page.IsPostBack Then
            '\เช็คtxt ที่จะต้องmaskตัวช่อง ที่order
            MaskDiv(txtDateArr.Text)
            ' The hidden field starts with only the clicked cell id. Update splits its value on
            ' commas and writes one order line per id, so a list such as "D5,D6" books two days.
            HFtxtArray.Value = txtDateArr.Text

            ' Kept across postbacks so that save_Click can return the column from the first load
            ' in the iCol cookie.
            HF1.Value = Request.QueryString("IndexCol")

        End If

        '\ CheckReload for update 
        If Not Request.Cookies("chkReload") Is Nothing Then
            Dim aCookie As HttpCookie = Request.Cookies("chkReload")
        End If

        ' RUNMODE is reset to ADD on every load, so whether GETCode generates a number depends
        ' only on whether the WSO code is entered by hand.
        Session("RUNMODE") = "ADD"

        ' Today's date as text in the server culture; GETCode passes it through vs4std.CTDATE as
        ' the document date for number generation.
        txtSaleDate.Text = CType(Date.Today, String)

        ' The year goes through CYear first, so a start year equal to the current year is shifted
        ' by 543 before the date text is built. For example, day 5, month 3 and year 2024 give
        ' "5/3/2567" when the current year is 2024.
        Dim startDate As Date = vs4std.CTDATE(Request.QueryString("StartDay") & "/" & Request.QueryString("StartMonth") & "/" & CYear(Request.QueryString("StartYear")))
        ' Moving forward one month and then back by the start day lands on the last day of the
        ' start month; e.g. 15 March plus one month is 15 April, and minus 15 days is 31 March.
        lastDay = startDate.AddMonths(1).AddDays(startDate.Day * -1)

        Dim totalDays As Integer = lastDay.Day 'Day in Month

        ''เช็ค Div ว่า จะถูกเลือกช่องetc
        Call ShowDateInDiv()
        ' The link opens ARList.aspx in a thickbox iframe of 700 by 500 pixels; the thickbox
        ' script reads the keepThis and TB_iframe parameters because of the css class set below.
        Dim targetLink As String = "ARList.aspx?kk=1234"     'kk=1234 for pass Httpcontext.current.request
        targetLink += "&keepThis=true&TB_iframe=true&height=500&width=700"
        Me.HyperLink1.NavigateUrl = targetLink
        Me.HyperLink1.CssClass = "thickbox"
        Me.HyperLink1.Attributes.Add("title", "ลูกค้า")

        ' Hidden on every request and shown only by Update on failure, which is how save_Click
        ' tells whether the save in this request succeeded.
        lblMessage.Visible = False
    End Sub

    ''' <summary>
    ''' Converts a Gregorian year to the Thai Buddhist year by adding 543, but only when it equals
    ''' the current year; any other year is returned unchanged. In 2024, "2024" gives "2567" and
    ''' "2023" stays "2023". Non-numeric text makes CInt throw.
    ''' </summary>
    Private Function CYear(ByVal bYear As String) As String
        Dim aYear As Integer
        aYear = CInt(bYear)
        If Now.Year - aYear = 0 Then
            Return CStr(aYear + 543)
        Else
            Return CStr(aYear)
        End If
    End Function

    ''' <summary>
    ''' Fills cells D1 to D31 with consecutive day numbers starting at StartDay and wrapping to 1
    ''' after EndDay, and sets each cell's title to the full date from GetDateOfDay. With StartDay
    ''' 25 and EndDay 31, D1 to D7 show 25 to 31. At D8 the counter 32 exceeds 31 and resets, so D8
    ''' shows 1 with a title in the following month.
    ''' </summary>
    Private Sub ShowDateInDiv()
        Dim dStart As Integer
        Dim dEnd As Integer
        dStart = Request.QueryString("StartDay")
        dEnd = Request.QueryString("EndDay")
        Dim bOverMonth As Boolean = False
        ' The loop runs 35 times but only cases 1 to 31 match, so iterations 32 to 35 change no
        ' cell and do not advance dStart.
        For m As Integer = 1 To 35
            ' The wrap check runs before each cell is filled, so EndDay is the last number shown
            ' before counting restarts at 1.
            If dStart > dEnd Then
                dStart = 1
            End If
            Select Case m
                Case 1
                    ' Every case passes the original StartDay rather than the running counter,
                    ' which lets GetDateOfDay tell days before the wrap from days after it.
                    D1.InnerText = dStart
                    D1.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 2
                    D2.InnerHtml = dStart
                    D2.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 3
                    D3.InnerHtml = dStart
                    D3.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 4
                    D4.InnerHtml = dStart
                    D4.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 5
                    D5.InnerHtml = dStart
                    D5.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 6
                    D6.InnerHtml = dStart
                    D6.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 7
                    D7.InnerHtml = dStart
                    D7.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 8
                    D8.InnerHtml = dStart
                    D8.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 9
                    D9.InnerHtml = dStart
                    D9.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 10
                    D10.InnerHtml = dStart
                    D10.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 11
                    D11.InnerHtml = dStart
                    D11.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 12
                    D12.InnerHtml = dStart
                    D12.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 13
                    D13.InnerHtml = dStart
                    D13.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 14
                    D14.InnerHtml = dStart
                    D14.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 15
                    D15.InnerHtml = dStart
                    D15.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 16
                    D16.InnerHtml = dStart
                    D16.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 17
                    D17.InnerHtml = dStart
                    D17.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 18
                    D18.InnerHtml = dStart
                    D18.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 19
                    D19.InnerHtml = dStart
                    D19.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 20
                    D20.InnerHtml = dStart
                    D20.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 21
                    D21.InnerHtml = dStart
                    D21.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 22
                    D22.InnerHtml = dStart
                    D22.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 23
                    D23.InnerHtml = dStart
                    D23.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 24
                    D24.InnerHtml = dStart
                    D24.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 25
                    D25.InnerHtml = dStart
                    D25.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 26
                    D26.InnerHtml = dStart
                    D26.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 27
                    D27.InnerHtml = dStart
                    D27.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 28
                    D28.InnerHtml = dStart
                    D28.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 29
                    D29.InnerHtml = dStart
                    D29.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 30
                    D30.InnerHtml = dStart
                    D30.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
                Case 31
                    D31.InnerHtml = dStart
                    D31.Attributes("title") = GetDateOfDay(dStart, CInt(Request.QueryString("StartDay")))
                    dStart = dStart + 1
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Sets the SelectD css class on the one cell whose id matches, replacing its class attribute
    ''' rather than appending to it. Any other text, such as "D0" or "D32", matches no case and
    ''' leaves every cell unchanged.
    ''' </summary>
    Private Sub MaskDiv(ByVal dd As String)
        Select Case dd
            Case "D1"
                D1.Attributes("class") = "SelectD"
            Case "D2"
                D2.Attributes("class") = "SelectD"
            Case "D3"
                D3.Attributes("class") = "SelectD"
            Case "D4"
                D4.Attributes("class") = "SelectD"
            Case "D5"
                D5.Attributes("class") = "SelectD"
            Case "D6"
                D6.Attributes("class") = "SelectD"
            Case "D7"
                D7.Attributes("class") = "SelectD"
            Case "D8"
                D8.Attributes("class") = "SelectD"
            Case "D9"
                D9.Attributes("class") = "SelectD"
            Case "D10"
                D10.Attributes("class") = "SelectD"
            Case "D11"
                D11.Attributes("class") = "SelectD"
            Case "D12"
                D12.Attributes("class") = "SelectD"
            Case "D13"
                D13.Attributes("class") = "SelectD"
            Case "D14"
                D14.Attributes("class") = "SelectD"
            Case "D15"
                D15.Attributes("class") = "SelectD"
            Case "D16"
                D16.Attributes("class") = "SelectD"
            Case "D17"
                D17.Attributes("class") = "SelectD"
            Case "D18"
                D18.Attributes("class") = "SelectD"
            Case "D19"
                D19.Attributes("class") = "SelectD"
            Case "D20"
                D20.Attributes("class") = "SelectD"
            Case "D21"
                D21.Attributes("class") = "SelectD"
            Case "D22"
                D22.Attributes("class") = "SelectD"
            Case "D23"
                D23.Attributes("class") = "SelectD"
            Case "D24"
                D24.Attributes("class") = "SelectD"
            Case "D25"
                D25.Attributes("class") = "SelectD"
            Case "D26"
                D26.Attributes("class") = "SelectD"
            Case "D27"
                D27.Attributes("class") = "SelectD"
            Case "D28"
                D28.Attributes("class") = "SelectD"
            Case "D29"
                D29.Attributes("class") = "SelectD"
            Case "D30"
                D30.Attributes("class") = "SelectD"
            Case "D31"
                D31.Attributes("class") = "SelectD"
        End Select
    End Sub

    ''' <summary>
    ''' First looks up the head-office branch code, because GetCode16 needs it. Then, in ADD mode
    ''' and only when the WSO code is not entered by hand, it fills txtSaleNo with a generated
    ''' number; otherwise txtSaleNo keeps what it held, and Update falls back to a timestamp number
    ''' when that is empty.
    ''' </summary>
    Public Sub GETCode()
        ActiveBranchCode = vs4dbl.GETFieldTextSQL("TBraCode", "SELECT TBraCode From VS4TBranch WHERE TBraTBrTAlias='HEADOFFICE'", Session("ConnString"))

        ' When isManualCode2 returns True, the sale number is left exactly as posted.
        If Session("RUNMODE") = "ADD" And vs4dbl2.isManualCode2("WSO", Session("ConnString")) = False Then
            txtSaleNo.Text = vs4dbl2.GetCode16("WSO", Session("ConnString"), Session("ConnString"), vs4std.CTDATE(txtSaleDate.Text), ActiveBranchCode, _
                                                False, False, 0, False, DefaultBook, "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", DefaultProject, "", "", False, 0)
        End If
    End Sub
    ''' <summary>
    ''' Builds a d/M/yyyy string: days at or after StartDate belong to lastDay's month, and smaller
    ''' days to the month after it. With lastDay 31/3/2024 and StartDate 25, day 28 gives
    ''' "28/3/2024" and day 2 gives "2/4/2024". For a December lastDay the year rolls over, e.g. day
    ''' 3 gives "3/1/2025".
    ''' </summary>
    Private Function GetDateOfDay(ByVal dayText As String, ByVal StartDate As Integer) As String
        Dim bDay As Integer
        bDay = CInt(dayText)
        Dim ddate As String = ""
        If bDay >= StartDate Then
            ddate = bDay & "/" & lastDay.Month & "/" & lastDay.Year
        Else
            ddate = bDay & "/" & lastDay.AddMonths(1).Month & "/" & lastDay.AddMonths(1).Year
        End If

        Return ddate
    End Function

    ''' <summary>
    ''' Writes the order header and one line per selected cell inside a single ReadCommitted
    ''' transaction, collects the remaining capacity per day, and sets the iStock and iSOMID
    ''' cookies. Any exception inside the Try rolls everything back and shows the error in
    ''' lblMessage instead of propagating.
    ''' </summary>
    Private Sub Update()
        Dim MyConn As New OleDbConnection
        Dim MyCmd As New OleDbCommand
        Dim Cmd1 As New OleDbCommand
        MyConn.ConnectionString = Session("ConnString")
        MyConn.Open()
        Dim MyTrans As OleDbTransaction = MyConn.BeginTransaction(IsolationLevel.ReadCommitted)
        Try
            ' The command is tied to the transaction because ADO.NET will not execute a command on
            ' a connection with a pending transaction unless the command's Transaction is set.
            With MyCmd
                .Connection = MyConn
                .Transaction = MyTrans
                .CommandType = CommandType.Text
            End With

            Dim sql As String
            '\หา Code SO ใหม่ 
            Call GETCode()
            '\เช็ค ว่า SO ใช่ null SO No ใหม่หรือ Stock แรก (insert → Add else update →Edit)
            If txtSaleNo.Text = "" Then
                ' With no generated number, the order number is the current date and time digits
                ' joined without padding, e.g. 5 March 2024 09:07:03 gives "202435973".
                SONo = CStr(Now.Year) & CStr(Now.Month) & CStr(Now.Day) & CStr(Now.Hour) & CStr(Now.Minute) & CStr(Now.Second)
            Else
                SONo = txtSaleNo.Text
            End If

            'Save VS4TSO Stock แรก
            sql = "INSERT INTO VS4TSO (TSODNo,TSODTARNCode,TSODTEmpCode,TSODTSBkCode,TSODTRCACode,TSODTPrjCode) VALUES (?,?,'" & "444" & "','" & DefaultBook & "','" & DefaultCampaign & "','" & DefaultProject & "')"
            ' The header row is first inserted with only its key columns and fixed defaults, then
            ' completed by the UPDATE below, which is keyed on the same SONo. The UPDATE replaces
            ' the literal employee code "444" with the session employee code.
            sql = vs4dbl.FormatSQL(sql, "MSSQL", False, False)
            MyCmd.CommandText = sql
            ' OleDb parameters are positional: names are ignored and values bind to the ? markers
            ' in the order they are added, so this order must follow the SQL.
            MyCmd.Parameters.Clear()
            MyCmd.Parameters.AddWithValue("TSODNo", SONo)
            MyCmd.Parameters.AddWithValue("TSODTARNCode", txtARCode.Text.Trim)
            MyCmd.ExecuteNonQuery()

            sql = "UPDATE VS4TSO SET "
            sql &= "TSODNo=?"
            sql &= ",TSODTARNCode=?"
            sql &= ",TSODTEmpCode=?"
            sql &= ",TSODSaleName=?"
            sql &= ",TSODTSBkCode='" & DefaultBook & "'"
            sql &= ",TSODTRCACode='" & DefaultCampaign & "'"
            sql &= ",TSODTPrjCode='" & DefaultProject & "'"
            sql &= ",TSODTBraCode=?"
            sql &= ",TSODType=0"
            ' The date text is wrapped in #$ markers and left for vs4dbl.FormatSQL to process,
            ' like the other date values in this method.
            sql &= ",TSODDate=#$" & vs4std.FormatQueryDate(Now) & "#$"
            sql &= ",TSODCustomerName=?"
            sql &= ",TSODStartAgingDate=#$" & vs4std.FormatQueryDate(Now) & "#$"
            sql &= ",TSODTSOTCode='NORMAL'"
            sql &= ",TSODDeliveryStatus=0"
            sql &= ",TSODInvoiceStatus=0"
            sql &= ",TSODApproveStatus=0"
            sql &= ",TSODCancelStatus=0"
            sql &= ",TSODConfirmStatus=0"
            sql &= ",TSODFlag1=1"
            sql &= ",TSODFlag3=0"
            sql &= ",TSODContactNote=?"
            sql &= ",TSODCusAddress=?"
            sql &= ",TSODDeliveryTo=?"
            sql &= ",TSODDescription=?"
            ' The grand total is concatenated as a number after commas are removed; text that CDbl
            ' cannot read throws, and the catch rolls back the insert above.
            sql &= ",TSODGrandTotal=" & CDbl(txtGrandTotal.Text.Replace(",", ""))
            sql &= " WHERE TSODNO=?"
            sql = vs4dbl.FormatSQL(sql, "MSSQL", False, False)
            MyCmd.CommandText = sql
            MyCmd.Parameters.Clear()
            ' Eleven values for eleven markers, in SQL order. The first sets TSODNo to the same
            ' SONo that the last, WhereTSODNo, uses to find the row.
            MyCmd.Parameters.AddWithValue("TSODNo", SONo)
            MyCmd.Parameters.AddWithValue("TSODTARNCode", txtARCode.Text.Trim)
            ' CStr of a missing session value gives Nothing, which If turns into an empty string.
            MyCmd.Parameters.AddWithValue("TSODTEmpCode", If(CStr(Session("EmpCode")), ""))
            MyCmd.Parameters.AddWithValue("TSODSaleName", If(CStr(Session("EmpName")), ""))
            MyCmd.Parameters.AddWithValue("TSODTBraCode", If(ActiveBranchCode, ""))
            MyCmd.Parameters.AddWithValue("TSODCustomerName", txtARName.Text.Trim)
            MyCmd.Parameters.AddWithValue("TSODContactNote", txtPhone.Text)
            MyCmd.Parameters.AddWithValue("TSODCusAddress", txtAddress.Text)
            ' Both address columns take the same text box.
            MyCmd.Parameters.AddWithValue("TSODDeliveryTo", txtAddress.Text)
            MyCmd.Parameters.AddWithValue("TSODDescription", txtDescription.Text)
            MyCmd.Parameters.AddWithValue("WhereTSODNo", SONo)
            MyCmd.ExecuteNonQuery()
            '\if txtArray > 0 is Array
            Dim txtArray As String() = HFtxtArray.Value.Split(",")
            Dim XArray As String()
            If IsArray(txtArray) Then
                Dim s As String = ""
            End If

            Dim dXArr As String = "0"
            '\Keep chk Stock
            Dim Count As Integer = 0
            ' Count doubles as the line number TSOBLn, starting at 0, and as the flag that tells
            ' the stock step whether to start bStock or extend it.
            bStock = "0"

            For Each item As String In txtArray
                ' The cell titles read here were set by ShowDateInDiv during this request's
                ' Page_Load, which runs before the click handler, so they follow the current
                ' query-string window.
                Dim strDate As String = GetDateFromDiv(item)
                ' The d/M/yyyy title is split and reassembled as day/month/year for vs4std.CTDATE,
                ' e.g. "2/4/2024" gives the parts 2, 4 and 2024.
                XArray = strDate.Split("/")
                Dim tDate As Date = vs4std.CTDATE(XArray(0) & "/" & XArray(1) & "/" & XArray(2))

                '\Save Many Date
                sql = "INSERT INTO VS4TSOMB (TSOBTSODNo,TSOBLn,TSOBTPOSCode,TSOBTUntCode) VALUES (?," & Count & ",?,?)"
                ' Each line is inserted with its key (SONo, Count) plus the product and unit
                ' codes, then updated with price, flags and use date under the same key.
                sql = vs4dbl.FormatSQL(sql, "MSSQL", False, False)
                MyCmd.CommandText = sql
                MyCmd.Parameters.Clear()
                MyCmd.Parameters.AddWithValue("TSOBTSODNo", SONo)
                MyCmd.Parameters.AddWithValue("TSOBTPOSCode", If(bPdtCode, ""))
                MyCmd.Parameters.AddWithValue("TSOBTUntCode", If(bUnit, ""))
                MyCmd.ExecuteNonQuery()

                sql = "UPDATE VS4TSOMB SET "
                sql &= "TSOBPOSName=?"
                sql &= ",TSOBPOSCode=?"
                sql &= ",TSOBType=0"
                sql &= ",TSOBStatus=1"
                sql &= ",TSOBPerQuantity=1"
                sql &= ",TSOBUnitFactor=1"
                sql &= ",TSOBTaxType=1"
                sql &= ",TSOBUnitCalc=0"
                sql &= ",TSOBFlag1=1"
                sql &= ",TSOBFlag3=0"

                ' bPrice comes from this request's query string and is concatenated as a number,
                ' so every line gets the same price.
                sql &= ",TSOBPrice=" & bPrice
                sql &= ",TSOBUseDate=#$" & vs4std.FormatQueryDate(tDate) & "#$"
                ' The WHERE clause pairs the order number parameter with the literal Count, which
                ' matches the row just inserted.
                sql &= " WHERE TSOBTSODNO=? and  TSOBLn=" & Count
                sql = vs4dbl.FormatSQL(sql, "MSSQL", False, False)
                MyCmd.CommandText = sql
                MyCmd.Parameters.Clear()
                MyCmd.Parameters.AddWithValue("TSOBPOSName", If(bPdtName, ""))
                MyCmd.Parameters.AddWithValue("TSOBPOSCode", If(bPdtCode, ""))
                MyCmd.Parameters.AddWithValue("TSOBTSODNo", SONo)
                MyCmd.ExecuteNonQuery()
                '\chkมียอดขายของที่ยังไม่ ลบ, คันจำนวนของวัน นั้น

                Dim MaxUsePerDay As Integer = 0
                ' Capacity is the sum of TPdtMaxUsePerDay over the rows for this product code; a
                ' SUM over no rows returns NULL, which the check below turns into 0. This query
                ' and the count below are not passed through FormatSQL.
                sql = "Select Sum(TPdtMaxUsePerDay) from VS4TProduct where TPdtCode=?"
                With MyCmd
                    .CommandText = sql
                    .Parameters.Clear()
                    .Parameters.AddWithValue("TPdtCode", If(bPdtCode, ""))
                End With
                ' ExecuteScalar runs twice, once for the null check and once for the value, so
                ' each lookup queries the database two times.
                If Not IsDBNull(MyCmd.ExecuteScalar) Then
                    MaxUsePerDay = MyCmd.ExecuteScalar
                Else
                    MaxUsePerDay = 0
                End If
                ' The date literal is built without zero padding, e.g. 5 March 2024 becomes
                ' '2024-3-5', and only rows with no cancel status are counted. chkStock builds the
                ' same expression.
                sql = "Select count(TSOBLn) from VS4VSO where TSOBPOSCode=? and TSOBUseDate='" & tDate.Year & "-" & tDate.Month & "-" & tDate.Day & "' And TSODCancelStatus=0"
                With MyCmd
                    .CommandText = sql
                    .Parameters.Clear()
                    .Parameters.AddWithValue("TSOBPOSCode", If(bPdtCode, ""))
                End With
                If Not IsDBNull(MyCmd.ExecuteScalar) Then
                    ' The first line starts the list and later lines append to it. With capacity 3
                    ' and existing counts of 1 and 2 for two days, the result is "2,1".
                    If Count <> 0 Then
                        bStock &= "," & (MaxUsePerDay - MyCmd.ExecuteScalar)
                    Else
                        bStock = (MaxUsePerDay - MyCmd.ExecuteScalar)
                    End If
                Else
                    bStock = "0"
                End If

                Count += 1
            Next
            ' iStock carries the list built above, and iSOMID carries the order number for the
            ' calling page.
            Dim containerCookie As New HttpCookie("iStock")
            containerCookie.Value = bStock
            Response.Cookies.Add(containerCookie)
            '\Set Cookies for ชี้ withm ModelChoice
            Dim SOCookie As New HttpCookie("iSOMID")
            SOCookie.Value = SONo
            Response.Cookies.Add(SOCookie)

            MyTrans.Commit()
        Catch ex As Exception
            ' After the rollback the message is shown, and save_Click checks lblMessage.Visible to
            ' stop before writing its cookies.
            MyTrans.Rollback()
            lblMessage.Text = "ไม่สามารถบันทึกได้ขณะนี้ - " & ex.Message
            lblMessage.Visible = True
        End Try

        MyCmd = Nothing
        ' Runs after both success and failure because the catch does not rethrow; an exception
        ' from Open or BeginTransaction happens before the Try and leaves the method.
        MyConn.Close()
        MyConn = Nothing
    End Sub
    ''' <summary>
    ''' Years below 1900 get 543 added, years above 2500 lose 543, and years in between are
    ''' unchanged. Val reads leading digits, so "2567" gives 2024, and "abc" gives 0 and then 543.
    ''' </summary>
    Private Function chkYear(ByVal yearText As String) As Integer
        Dim iYear As Integer
        iYear = Val(yearText)
        If iYear < 1900 Then
            iYear += 543
        ElseIf iYear > 2500 Then
            iYear -= 543
        End If
        Return iYear
    End Function
    ''' <summary>
    ''' Returns the number of non-cancelled lines booked for the product on the date, using its own
    ''' connection outside any transaction. The parameter bPdtCode hides the page field of the same
    ''' name.
    ''' </summary>
    Public Function chkStock(ByVal bPdtCode As String, ByVal bDate As DateTime) As Integer
        Dim MyConn As New OleDbConnection
        Dim MyCmd As New OleDbCommand
        Dim sql As String = "Select count(TSOBLn) from VS4VSO where TSOBPOSCode=? and TSOBUseDate='" & bDate.Year & "-" & bDate.Month & "-" & bDate.Day & "'  And TSODCancelStatus=0"
        MyConn.ConnectionString = Session("ConnString")
        MyConn.Open()
        With MyCmd
            .Connection = MyConn
            .CommandType = CommandType.Text
            .CommandText = sql
            .Parameters.AddWithValue("TSOBPOSCode", If(bPdtCode, ""))
        End With

        ' As in Update, the count query runs once for the null check and again for the value.
        If Not IsDBNull(MyCmd.ExecuteScalar) Then
            chkStock = MyCmd.ExecuteScalar
        Else
            chkStock = 0
        End If

        MyConn.Close()
    End Function

    ''' <summary>
    ''' Runs Update and, only if it showed no error, writes cookies that carry the grid position,
    ''' date window, product and customer. It then registers a script that closes the thickbox frame
    ''' through the parent page and navigates this document away.
    ''' </summary>
    Protected Sub save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles save.Click
        ' Registers an empty startup script under the page's UniqueID.
        ScriptManager.RegisterStartupScript(Me, GetType(Page), Me.UniqueID, "", True)

        Call Update()
        ' lblMessage is hidden in every Page_Load and only Update shows it, so a visible label
        ' here means this save failed.
        If lblMessage.Visible Then Exit Sub

        ' Page_Load only tests whether chkReload exists, not its value.
        Dim myCookie As HttpCookie = New HttpCookie("chkReload")
        myCookie.Value = "1"
        Response.Cookies.Add(myCookie)

        ' HF1 is used instead of txtNCol, so the cookie holds the column from the first load.
        Dim containerCookie As New HttpCookie("iCol")
        containerCookie.Value = HF1.Value
        Response.Cookies.Add(containerCookie)

        Dim iRowCookie As New HttpCookie("iRow")
        iRowCookie.Value = txtNRow.Text
        Response.Cookies.Add(iRowCookie)

        Dim iYearCookie As New HttpCookie("iYear")
        iYearCookie.Value = txtNYear.Text
        Response.Cookies.Add(iYearCookie)

        Dim iMonthCookie As New HttpCookie("iMonth")
        iMonthCookie.Value = txtNMonth.Text
        Response.Cookies.Add(iMonthCookie)

        Dim iDayCookie As New HttpCookie("iDay")
        iDayCookie.Value = txtNDay.Text
        Response.Cookies.Add(iDayCookie)

        '\inex for m-year
        Dim startDayCookie As New HttpCookie("StartDay")
        ' The window bounds are passed through from the query string unchanged, not taken from the
        ' computed lastDay.
        startDayCookie.Value = Request.QueryString("StartDay")
        Response.Cookies.Add(startDayCookie)  'Keep view for  New Date Ancher แคนซิลต้อง update startOld, StartNew click

        Dim endDayCookie As New HttpCookie("EndDay")
        endDayCookie.Value = Request.QueryString("EndDay")

        Response.Cookies.Add(endDayCookie)

        Dim startMonthCookie As New HttpCookie("StartMonth")
        startMonthCookie.Value = Request.QueryString("StartMonth")
        Response.Cookies.Add(startMonthCookie)  'Keep view for  New Date Ancher แคนซิลต้อง update startOld, StartNew click

        Dim startYearCookie As New HttpCookie("StartYear")
        startYearCookie.Value = Request.QueryString("StartYear")
        Response.Cookies.Add(startYearCookie) 'Keep view for  New Date Ancher แคนซิลต้อง update startOld, StartNew click

        Dim iPdtCodeCookie As New HttpCookie("iPdtCode")
        iPdtCodeCookie.Value = txtNPdtCode.Text
        Response.Cookies.Add(iPdtCodeCookie)

        Dim iPdtNameCookie As New HttpCookie("iPdtName")
        iPdtNameCookie.Value = txtNPdtName.Text
        Response.Cookies.Add(iPdtNameCookie)

        Dim iPdtUnitCookie As New HttpCookie("iPdtUnit")
        iPdtUnitCookie.Value = txtNPdtUnit.Text
        Response.Cookies.Add(iPdtUnitCookie)

        Dim iARCodeCookie As New HttpCookie("iARCode")
        iARCodeCookie.Value = txtARCode.Text
        Response.Cookies.Add(iARCodeCookie)

        Dim iARNameCookie As New HttpCookie("iARName")
        iARNameCookie.Value = txtARName.Text
        Response.Cookies.Add(iARNameCookie)

        ' The key uses the current time, so it differs from the key registered at the start of
        ' this handler.
        ScriptManager.RegisterStartupScript(Me.Page, GetType(String), DateTime.Now.ToString, "self.parent.tb_remove(); document.location = 'https://shop.example/order/';", True)
    End Sub

    ''' <summary>
    ''' Returns the title of the cell with the given id, which ShowDateInDiv set to a d/M/yyyy date;
    ''' ids outside D1 to D31 fall to Case Else.
    ''' </summary>
    Public Function GetDateFromDiv(ByVal bDay1 As String) As String
        Dim bDay As String = "0"
        Select Case bDay1
            Case "D1"
                bDay = D1.Attributes("title")
            Case "D2"
                bDay = D2.Attributes("title")
            Case "D3"
                bDay = D3.Attributes("title")
            Case "D4"
                bDay = D4.Attributes("title")
            Case "D5"
                bDay = D5.Attributes("title")
            Case "D6"
                bDay = D6.Attributes("title")
            Case "D7"
                bDay = D7.Attributes("title")
            Case "D8"
                bDay = D8.Attributes("title")
            Case "D9"
                bDay = D9.Attributes("title")
            Case "D10"
                bDay = D10.Attributes("title")
            Case "D11"
                bDay = D11.Attributes("title")
            Case "D12"
                bDay = D12.Attributes("title")
            Case "D13"
                bDay = D13.Attributes("title")
            Case "D14"
                bDay = D14.Attributes("title")
            Case "D15"
                bDay = D15.Attributes("title")
            Case "D16"
                bDay = D16.Attributes("title")
            Case "D17"
                bDay = D17.Attributes("title")
            Case "D18"
                bDay = D18.Attributes("title")
            Case "D19"
                bDay = D19.Attributes("title")
            Case "D20"
                bDay = D20.Attributes("title")
            Case "D21"
                bDay = D21.Attributes("title")
            Case "D22"
                bDay = D22.Attributes("title")
            Case "D23"
                bDay = D23.Attributes("title")
            Case "D24"
                bDay = D24.Attributes("title")
            Case "D25"
                bDay = D25.Attributes("title")
            Case "D26"
                bDay = D26.Attributes("title")
            Case "D27"
                bDay = D27.Attributes("title")
            Case "D28"
                bDay = D28.Attributes("title")
            Case "D29"
                bDay = D29.Attributes("title")
            Case "D30"
                bDay = D30.Attributes("title")
            Case "D31"
                bDay = D31.Attributes("title")
            Case Else
                ' Now is converted to a string in the server culture, so its format can differ
                ' from the d/M/yyyy titles, yet Update still splits it on "/".
                bDay = Now
        End Select

        Return bDay
    End Function

End Class
