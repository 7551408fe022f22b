' Renders a grid of products against days, showing availability. There is one row per product
' whose code or name matches the search text and whose daily maximum is above zero, and one
' hyperlink column per day from the chosen start date. Page_Load fills the date box, or restores
' values stashed in Session by Button2_Click, before LoadData runs. LoadData adds the day columns
' on first load, queries products and bookings, binds GridPdt and fills each day cell. During
' binding, GridPdt_RowCreated builds a two-level header from the CountDate and lastDay fields that
' LoadData sets before DataBind, and Grid_RowDataBound fills the per-row labels that LoadData then
' reads. A day with bookings links to SODetail.aspx with the remaining capacity worked out through
' chkStock; a day without bookings links to SONew.aspx.
Imports System.Web
Imports System.Web.UI.WebControls
Imports Syrono.DraneNix
Imports System.Data.OleDb
Imports Syrono.VS4Database
Imports System.Drawing.Color

Public Class Machine
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Connection string named "ConnStr" from configuration. Page_Load copies it into Session, and
    ''' LoadData and chkStock read it from there.
    ''' </summary>
    Dim ConnStr As String = System.Configuration.ConfigurationManager.ConnectionStrings("ConnStr").ConnectionString
    ''' <summary>
    ''' Library object whose CTDATE turns the rejoined day/month/year text of txtDate into the
    ''' DateTime that LoadData starts from.
    ''' </summary>
    Dim vs4std As New StandardObject
    ''' <summary>
    ''' Only NewDataTable writes this field, and it replaces it with a new table before filling it.
    ''' </summary>
    Dim Dtable As New DataTable
    ''' <summary>
    ''' Number of days from the start date to the last day of its month, counted inclusively.
    ''' LoadData sets it and GridPdt_RowCreated reads it to split the month band in the header.
    ''' </summary>
    Dim CountDate As Integer
    ''' <summary>
    ''' Last day of the start date's month. The header takes its month and the following month for
    ''' labels, and the bookings query filters on those same two months.
    ''' </summary>
    Dim lastDay As DateTime
    Dim chkDayDuplicate As Boolean = False
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Must run on every request, because LoadData and chkStock open their connections from
        ' Session("ConnString") rather than from the field.
        Session("ConnString") = ConnStr
        ' A chkReload cookie holding "1" is answered with a cookie reset to "0"; no other code
        ' here reads it.
        If Request.Cookies("chkReload") IsNot Nothing Then
            Dim aCookie As HttpCookie = Request.Cookies("chkReload")
            If Server.HtmlEncode(aCookie.Value) = "1" Then
                Dim newCookie_page As New HttpCookie("chkReload")
                newCookie_page.Value = "0"
                Response.Cookies.Add(newCookie_page)
            End If
        End If
        ' Both Session values are set only by Button2_Click just before it transfers back to this
        ' page, and they are cleared after use so a later request starts fresh. If they exist but
        ' either is empty, neither the restore nor the default date runs.
        If Not IsNothing(Session("txtDate")) And Not IsNothing(Session("txtPdt")) Then
            If Session("txtDate") <> "" And Session("txtPdt") <> "" Then
                txtDate.Text = Session("txtDate")
                txtPdt.Text = Session("txtPdt")
                Session("txtDate") = Nothing
                Session("txtPdt") = Nothing
                LoadData()
            End If
        Else
            ' An empty date box gets today's date in day/month/year form. FixYear leaves the
            ' current year unchanged, so the 5th of March becomes "5/3/" followed by the current
            ' year.
            If txtDate.Text = "" Then
                txtDate.Text = Now.Day & "/" & Now.Month & "/" & FixYear(Now.Year)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Maps a month number given as text, "1" to "12", to its Thai month name for the header. When
    ''' called with lastDay.Month, the Integer converts to that text form. Any other text, such as
    ''' "01", reaches the Else branch.
    ''' </summary>
    Function cMonthToStr(ByVal bmonth As String) As String
        Dim sMonth As String
        Select Case bmonth
            Case "1"
                sMonth = "มกราคม"
            Case "2"
                sMonth = "กุมภาพันธ์"
            Case "3"
                sMonth = "มีนาคม"
            Case "4"
                sMonth = "เมษายน"
            Case "5"
                sMonth = "พฤษภาคม"
            Case "6"
                sMonth = "มิถุนายน"
            Case "7"
                sMonth = "กรกฎาคม"
            Case "8"
                sMonth = "สิงหาคม"
            Case "9"
                sMonth = "กันยายน"
            Case "10"
                sMonth = "ตุลาคม"
            Case "11"
                sMonth = "พฤศจิกายน"
            Case "12"
                sMonth = "ธันวาคม"
            Case Else
                sMonth = 0
        End Select
        Return sMonth
    End Function
    ''' <summary>
    ''' Inverse of cMonthToStr: a Thai month name gives 1 to 12, and any other text gives 0.
    ''' </summary>
    Function cMonthToInt(ByVal bmonth As String) As Integer
        Dim sMonth As Integer
        Select Case bmonth
            Case "มกราคม"
                sMonth = 1
            Case "กุมภาพันธ์"
                sMonth = 2
            Case "มีนาคม"
                sMonth = 3
            Case "เมษายน"
                sMonth = 4
            Case "พฤษภาคม"
                sMonth = 5
            Case "มิถุนายน"
                sMonth = 6
            Case "กรกฎาคม"
                sMonth = 7
            Case "สิงหาคม"
                sMonth = 8
            Case "กันยายน"
                sMonth = 9
            Case "ตุลาคม"
                sMonth = 10
            Case "พฤศจิกายน"
                sMonth = 11
            Case "ธันวาคม"
                sMonth = 12
            Case Else
                sMonth = 0
        End Select
        Return sMonth
    End Function
    ''' <summary>
    ''' Adds 543 only when the given year equals the current calendar year; any other year passes
    ''' through unchanged. Text that does not convert to an Integer throws on the first line.
    ''' </summary>
    Private Function CYear(ByVal bYear As String) As String
        Dim iBefore As Integer = bYear
        Dim iAfter As Integer
        If Now.Year - iBefore = 0 Then
            iAfter = iBefore + 543
        Else
            iAfter = iBefore
        End If
        Return iAfter
    End Function
    ''' <summary>
    ''' Opposite adjustment to CYear: the current year passes through unchanged, and any other year
    ''' has 543 subtracted. An input of the current year plus 543 therefore comes back as the
    ''' current year.
    ''' </summary>
    Private Function FixYear(ByVal bYear As String) As String
        Dim iBefore As Integer = bYear
        Dim iAfter As Integer
        If Now.Year - iBefore = 0 Then
            iAfter = iBefore
        Else
            iAfter = iBefore - 543
        End If
        Return iAfter
    End Function
    ''' <summary>
    ''' Paging handler for GridPdt. LoadData must run after the index changes so the rebind shows
    ''' the new page and the row numbers shift to match it.
    ''' </summary>
    Public Sub ShowPageCommand(ByVal s As Object, ByVal e As GridViewPageEventArgs)
        ' Set new page index.
        GridPdt.PageIndex = e.NewPageIndex
        ' Reload data.
        LoadData()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole grid: derives the date window from txtDate, adds day columns on first
    ''' load, fetches products and bookings, binds GridPdt and turns each day cell into a link.
    ''' txtDate must hold three "/"-separated parts, or the DataSplit indexing fails.
    ''' </summary>
    Private Sub LoadData()
        Dim objConn As New OleDbConnection
        Dim objCmd As New OleDbCommand
        Dim objCmd2 As New OleDbCommand
        Dim DataSplit() As String = txtDate.Text.Split(Convert.ToChar("/"))
        Dim bdate As DateTime
        Dim CDate1 As DateTime
        CDate1 = vs4std.CTDATE(DataSplit(0) & "/" & DataSplit(1) & "/" & DataSplit(2))
        ' The last day of the month is found by moving one month ahead and stepping back by that
        ' date's day number. A start of the 15th of January gives 15 February minus 15 days, which
        ' is 31 January, so CountDate = 31 - 15 + 1 = 17. A start of 31 January clamps to the end
        ' of February, and subtracting that day lands on 31 January again.
        Dim EndDate As DateTime = CDate1.AddMonths(1)
        lastDay = EndDate.AddDays(-EndDate.Day)
        Dim LastDayOfMonth As Integer = lastDay.Day
        CountDate = DateDiff(DateInterval.Day, CDate1, lastDay) + 1

        Dim tSDay As Integer = DataSplit(0) - 1
        bdate = CDate1
        bdate = bdate.AddDays(-1)
        Dim CountCol As Integer = 0
        ' Day columns are created only on the first load. On postbacks the GridView keeps its
        ' columns, so adding them again would duplicate them.
        If Not Page.IsPostBack Then
            Dim Field As New HyperLinkField
            ' Adds one column per day from the start date, at most 31, with the day of month as
            ' header text. DateDiff by month counts calendar-month boundaries, so days two months
            ' ahead get no column: from 31 January, the March days are skipped. A start of 1
            ' February stops at the first March day, which leaves only the February days.
            For idx = 0 To 30
                bdate = bdate.AddDays(1)
                If DateDiff(DateInterval.Month, CDate1, bdate) < 2 Then
                    If CDate1.Month = 2 And CDate1.Day = 1 And bdate.Month = 3 Then
                        Exit For
                    Else
                        Dim Field2 As New HyperLinkField
                        Field2.HeaderText = bdate.Day
                        Field2.ShowHeader = True
                        GridPdt.Columns.Add(Field2)
                        CountCol = CountCol + 1
                    End If
                End If
            Next

        Else

            ' On postback the day columns are the ones after the six fixed item columns.
            CountCol = GridPdt.Columns.Count - 6
        End If
        bdate = CDate1
        ' Selects products whose code or name contains the search text and whose daily maximum is
        ' above zero. OleDb "?" placeholders are positional, so both parameters below carry the
        ' same pattern in that order.
        Dim SQLStr As String = " Select TPdtCode,TPdtName,TPdtTUntCode,TPdtMaxUsePerDay,TPOSPrice " _
                                & " from VS4VPOS"
        SQLStr = SQLStr & " Where (TPdtCode like ? " _
                                           & " or TPdtName like ?)" _
                                           & " and (TPdtMaxUsePerDay > 0)"
        ' The search text is also written to a txtPdt cookie on every load.
        Dim cookieCat As New HttpCookie("txtPdt")
        cookieCat.Value = txtPdt.Text
        Response.Cookies.Add(cookieCat)
        objConn.ConnectionString = Session("ConnString")
        objConn.Open()

        Dim objDa As New OleDbDataAdapter(SQLStr, objConn)
        objDa.SelectCommand.Parameters.AddWithValue("?", "%" & txtPdt.Text & "%")
        objDa.SelectCommand.Parameters.AddWithValue("?", "%" & txtPdt.Text & "%")
        Dim objDs As New DataSet
        objDa.Fill(objDs, "VS4TProduct")
        ' Selects bookings in the start month or the month after, excluding cancelled orders. They
        ' are loaded once into the VS4VSO table and filtered in memory per cell below, instead of
        ' being queried per cell.
        SQLStr = " Select TSOBTSODNo,TSOBTPOSCode,TSOBPOSName,TSOBUseDate,TSOBPrice,TARNName2,TARNName " _
                                & " from VS4VSO"
        SQLStr = SQLStr & " Where (month(TSOBUseDate) = " & lastDay.Month & " Or month(TSOBUseDate) = " & lastDay.AddMonths(1).Month & ")"
        SQLStr = SQLStr & " And TSODCancelStatus=0"

        objDa = New OleDbDataAdapter(SQLStr, objConn)
        objDa.Fill(objDs, "VS4VSO")
        objConn.Close()
        ' DataBind raises RowCreated and RowDataBound. CountDate and lastDay must therefore be set
        ' before this call, and the labels read below hold data only after it.
        GridPdt.DataSource = objDs.Tables("VS4TProduct").DefaultView
        GridPdt.DataBind()
        Dim bdate2 As DateTime
        Dim closeday As Boolean = False

        ' First row number of the current page: page 0 gives 1, and page 2 with a PageSize of 10
        ' gives 21. This replaces the index-only number set in Grid_RowDataBound.
        Dim Rn As Integer = 0
        If GridPdt.PageIndex = 0 Then
            Rn = 1
        Else
            Rn = (GridPdt.PageIndex * GridPdt.PageSize) + 1
        End If

        Dim objView2 As DataView = objDs.Tables("VS4VSO").DefaultView
        Dim Url As String
        ' For each product row, the day columns start at cell 6, after the six fixed columns.
        ' bdate2 starts one day before the start date and advances one day per column, so cell 6
        ' is the start date.
        For indexrow As Integer = 0 To GridPdt.Rows.Count - 1

            Dim lblPdtCode As Label = DirectCast(GridPdt.Rows(indexrow).FindControl("lblPdtCode"), Label)
            Dim lblPdtName As Label = DirectCast(GridPdt.Rows(indexrow).FindControl("lblPdtName"), Label)
            Dim lblPrice As Label = DirectCast(GridPdt.Rows(indexrow).FindControl("lblPrice"), Label)
            Dim lblUnit As Label = DirectCast(GridPdt.Rows(indexrow).FindControl("lblUnit"), Label)
            Dim lblAmount As Label = DirectCast(GridPdt.Rows(indexrow).FindControl("lblAmount"), Label)
            Dim lblNo As Label = DirectCast(GridPdt.Rows(indexrow).FindControl("lblNo"), Label)
            lblNo.Text = Rn + indexrow
            bdate2 = CDate1.AddDays(-1)
            For index = 6 To CountCol + 5
                closeday = False
                bdate2 = bdate2.AddDays(1)
                ' Filters on product code and exact booking date, using the #year-month-day# date
                ' literal that DataView RowFilter expressions accept.
                objView2.RowFilter = "TSOBTPOSCode='" & lblPdtCode.Text & "' and TSOBUseDate=#" & bdate2.Year & "-" & bdate2.Month & "-" & bdate2.Day & "#"

                ' Any match marks the day as booked. Remaining capacity is the row's daily maximum
                ' (lblAmount) minus chkStock's count of non-cancelled bookings for that product
                ' and date. For example, a maximum of 5 with 2 bookings shows Number_3.png, while
                ' values above 99 show Number_0.png. With several matching bookings, the URL and
                ' title come from the last one, and one image is added per match.
                For Each DrView As DataRowView In objView2
                    closeday = True
                    ' The first control of each day cell is the hyperlink produced by the
                    ' HyperLinkField that LoadData added. AssId renames it D1 to D31 by column.
                    Dim FoundLink As HyperLink = DirectCast(GridPdt.Rows(indexrow).Cells(index).Controls(0), HyperLink)
                    Dim OutOfSO As Integer = Val(lblAmount.Text)
                    FoundLink.ID = AssId(index)
                    If Not IsNothing(FoundLink) Then
                        Dim BookedCount As Integer = 0
                        Dim OrderDate As Date
                        OrderDate = DrView.Item("TSOBUseDate")
                        BookedCount = chkStock(lblPdtCode.Text, OrderDate)
                        OutOfSO = OutOfSO - BookedCount
                        FoundLink.Text = ""
                        Dim stock As New ImageButton()
                        If OutOfSO > 99 Then
                            stock.ImageUrl = "images/Number/Number_0.png"
                        Else
                            stock.ImageUrl = "images/Number/Number_" & OutOfSO & ".png"
                        End If
                        Dim vDate As String = bdate2.Day & "/" & bdate2.Month & "/" & bdate2.Year
                        ' Builds the query string for the detail page, where IndexCol is the
                        ' 1-based day column. The thickbox class, together with the TB_iframe,
                        ' height and width parameters, opens the page in a 750 by 550 frame.
                        Url = "SODetail.aspx?"
                        Url += "IndexCol=" & (index - 5)
                        Url += "&IndexRow=" & indexrow
                        Url += "&StartDay=" & DataSplit(0)
                        Url += "&StartMonth=" & DataSplit(1)
                        Url += "&StartYear=" & DataSplit(2)
                        Url += "&EndDay=" & LastDayOfMonth
                        Url += "&Year=" & bdate2.Year
                        Url += "&Month=" & bdate2.Month
                        Url += "&Day=" & bdate2.Day
                        Url += "&SOMID=" & DrView.Item("TSOBTSODNo")
                        Url += "&PdtCode=" & DrView.Item("TSOBTPOSCode")
                        Url += "&PdtName=" & DrView.Item("TSOBPOSName")
                        Url += "&TSOBTPOSCode=" & DrView.Item("TSOBTPOSCode")
                        Url += "&TSOBPOSName=" & DrView.Item("TSOBPOSName")
                        Url += "&PdtUnitCode=" & lblUnit.Text
                        Url += "&TSOBUseDate=" & DrView.Item("TSOBUseDate")
                        Url += "&TSOBPrice=" & DrView.Item("TSOBPrice")

                        Url += "&TARNName2=" & DrView.Item("TARNName2")
                        Url += "&TARNName=" & DrView.Item("TARNName")
                        Url += "&Mode=Detail"
                        Url += "&Stock=" & OutOfSO
                        Url += "&keepThis=true&TB_iframe=true&height=550&width=750"

                        FoundLink.NavigateUrl = Url
                        FoundLink.CssClass = "thickbox"
                        FoundLink.Attributes.Add("title", "วันที่ " & vDate & ", รหัสสินค้า " & DrView.Item("TSOBTPOSCode") & ", available " & OutOfSO)
                        FoundLink.Controls.Add(stock)
                        GridPdt.Rows(indexrow).Cells(index).Width = Unit.Pixel(50)
                        GridPdt.Rows(indexrow).Cells(index).Height = Unit.Pixel(50)
                        GridPdt.Rows(indexrow).Cells(index).HorizontalAlign = HorizontalAlign.Center
                        GridPdt.Rows(indexrow).Cells(index).VerticalAlign = VerticalAlign.Middle
                    End If
                Next
                ' A day with no booking links to SONew.aspx in New mode. The link carries the
                ' row's own label values, SOMID 0 and zeros for the booking-only fields, and shows
                ' the KeyOpen2 image in a wider 100-pixel cell.
                If Not closeday Then
                    Dim FoundLink As HyperLink = DirectCast(GridPdt.Rows(indexrow).Cells(index).Controls(0), HyperLink)
                    If Not IsNothing(FoundLink) Then
                        FoundLink.ID = AssId(index)
                        Dim vOrderDate As String
                        vOrderDate = bdate2.Day & "/" & bdate2.Month & "/" & bdate2.Year

                        Url = "SONew.aspx?"
                        Url += "IndexCol=" & (index - 5)
                        Url += "&Mode=New"
                        Url += "&IndexRow=" & indexrow
                        Url += "&StartDay=" & DataSplit(0)
                        Url += "&StartMonth=" & DataSplit(1)
                        Url += "&StartYear=" & DataSplit(2)
                        Url += "&EndDay=" & LastDayOfMonth
                        Url += "&Year=" & bdate2.Year
                        Url += "&Month=" & bdate2.Month
                        Url += "&Day=" & bdate2.Day
                        Url += "&SOMID=0"
                        Url += "&PdtCode=" & lblPdtCode.Text
                        Url += "&PdtName=" & lblPdtName.Text
                        Url += "&TSOBTPOSCode=" & lblPdtCode.Text
                        Url += "&TSOBPOSName=" & lblPdtName.Text
                        Url += "&PdtUnitCode=" & lblUnit.Text
                        Url += "&TSOBUseDate=" & vOrderDate
                        Url += "&TSOBPrice=" & lblPrice.Text
                        Url += "&TARNName2=0"
                        Url += "&TARNName=0"
                        Url += "&Mode=New"
                        Url += "&Stock=Stock"
                        Url += "&keepThis=true&TB_iframe=true&height=550&width=750"
                        Dim AddStock As New ImageButton()
                        AddStock.ImageUrl = "images/KeyOpen2.png"
                        FoundLink.Text = ""
                        FoundLink.NavigateUrl = Url
                        FoundLink.CssClass = "thickbox"
                        FoundLink.Attributes.Add("title", "วันที่ " & vOrderDate & ", รหัสสินค้า " & lblPdtCode.Text & "")
                        FoundLink.Controls.Add(AddStock)
                        GridPdt.Rows(indexrow).Cells(index).Width = Unit.Pixel(100)
                        GridPdt.Rows(indexrow).Cells(index).Height = Unit.Pixel(50)
                        GridPdt.Rows(indexrow).Cells(index).HorizontalAlign = HorizontalAlign.Center
                        GridPdt.Rows(indexrow).Cells(index).VerticalAlign = VerticalAlign.Middle

                    End If
                End If

            Next
        Next
        objDa = Nothing

    End Sub
    ''' <summary>
    ''' Counts booking lines for a product on a date whose cancel status is not 1. The product code
    ''' is a positional parameter, while the date is written into the SQL as a 'year-month-day'
    ''' string. Each call opens and closes its own connection, and LoadData calls it once per
    ''' matching booking per cell. A DBNull result gives 0.
    ''' </summary>
    Function chkStock(ByVal bPdtCode As String, ByVal bDate As Date) As Integer
        Dim objConn As New OleDbConnection
        Dim objCmd As New OleDbCommand
        objConn.ConnectionString = Session("ConnString")
        objConn.Open()
        Dim strSQL As String = "Select count(TSOBLn) from VS4VSO " & _
                                     "where TSOBPOSCode=?" & _
                                     " and TSOBUseDate='" & bDate.Year & "-" & bDate.Month & "-" & bDate.Day & "' " & _
                                     " And TSODCancelStatus<>1"
        With objCmd
            .Connection = objConn
            .CommandType = CommandType.Text
            .CommandText = strSQL
            .Parameters.AddWithValue("?", bPdtCode)
        End With
        If Not IsDBNull(objCmd.ExecuteScalar) Then
            chkStock = objCmd.ExecuteScalar
        Else
            chkStock = 0
        End If

        objConn.Close()
        Return chkStock
    End Function

    ''' <summary>
    ''' Turns a grid cell index into the control ID for that day column: 6 gives "D1", 8 gives "D3"
    ''' and 36 gives "D31". VB compares the string argument against the integer cases, and any index
    ''' outside 6 to 36 yields "".
    ''' </summary>
    Private Function AssId(ByVal cellIndex As String) As String
        Dim a As String = ""
        Select Case cellIndex
            Case 5 + 1
                a = "D1"
            Case 5 + 2
                a = "D2"
            Case 5 + 3
                a = "D3"
            Case 5 + 4
                a = "D4"
            Case 5 + 5
                a = "D5"
            Case 5 + 6
                a = "D6"
            Case 5 + 7
                a = "D7"
            Case 5 + 8
                a = "D8"
            Case 5 + 9
                a = "D9"
            Case 5 + 10
                a = "D10"
            Case 5 + 11
                a = "D11"
            Case 5 + 12
                a = "D12"
            Case 5 + 13
                a = "D13"
            Case 5 + 14
                a = "D14"
            Case 5 + 15
                a = "D15"
            Case 5 + 16
                a = "D16"
            Case 5 + 17
                a = "D17"
            Case 5 + 18
                a = "D18"
            Case 5 + 19
                a = "D19"
            Case 5 + 20
                a = "D20"
            Case 5 + 21
                a = "D21"
            Case 5 + 22
                a = "D22"
            Case 5 + 23
                a = "D23"
            Case 5 + 24
                a = "D24"
            Case 5 + 25
                a = "D25"
            Case 5 + 26
                a = "D26"
            Case 5 + 27
                a = "D27"
            Case 5 + 28
                a = "D28"
            Case 5 + 29
                a = "D29"
            Case 5 + 30
                a = "D30"
            Case 5 + 31
                a = "D31"
        End Select
        AssId = a
    End Function

    ''' <summary>
    ''' Builds a table with the product columns and integer columns D1 to D31, adds a single row of
    ''' zeros, and stores the table in Session("Machine") as well as in the Dtable field.
    ''' </summary>
    Private Sub NewDataTable()
        Dtable = New DataTable
        Dtable.Columns.Add(New DataColumn("TPdtCode", GetType(String)))
        Dtable.Columns.Add(New DataColumn("TPdtName", GetType(String)))
        Dtable.Columns.Add(New DataColumn("TPdtTUntCode", GetType(String)))
        Dtable.Columns.Add(New DataColumn("TSOBPrice", GetType(Double)))
        Dtable.Columns.Add(New DataColumn("TAmountDate", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D1", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D2", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D3", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D4", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D5", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D6", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D7", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D8", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D9", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D10", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D11", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D12", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D13", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D14", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D15", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D16", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D17", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D18", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D19", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D20", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D21", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D22", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D23", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D24", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D25", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D26", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D27", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D28", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D29", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D30", GetType(Integer)))
        Dtable.Columns.Add(New DataColumn("D31", GetType(Integer)))
        Dim Rs As DataRow = Dtable.NewRow
        Rs("TPdtCode") = "0"
        Rs("TPdtName") = "0"
        Rs("TPdtTUntCode") = "0"
        Rs("TSOBPrice") = 0
        Rs("TAmountDate") = 0
        Rs("D1") = 0
        Rs("D2") = 0
        Rs("D3") = 0
        Rs("D4") = 0
        Rs("D5") = 0
        Rs("D6") = 0
        Rs("D7") = 0
        Rs("D8") = 0
        Rs("D9") = 0
        Rs("D10") = 0
        Rs("D11") = 0
        Rs("D12") = 0
        Rs("D13") = 0
        Rs("D14") = 0
        Rs("D15") = 0
        Rs("D16") = 0
        Rs("D17") = 0
        Rs("D18") = 0
        Rs("D19") = 0
        Rs("D20") = 0
        Rs("D21") = 0
        Rs("D22") = 0
        Rs("D23") = 0
        Rs("D24") = 0
        Rs("D25") = 0
        Rs("D26") = 0
        Rs("D27") = 0
        Rs("D28") = 0
        Rs("D29") = 0
        Rs("D30") = 0
        Rs("D31") = 0
        Dtable.Rows.Add(Rs)
        Session("Machine") = Dtable
    End Sub

    ''' <summary>
    ''' Runs during DataBind for the header row. It builds an extra header row and inserts it above
    ''' GridPdt's own header, inside the Table that is the grid's first control; if that control is
    ''' not a Table, nothing is inserted.
    ''' </summary>
    Private Sub GridPdt_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles GridPdt.RowCreated
        If e.Row.RowType = DataControlRowType.Header Then
            Dim gridview1 As GridView = DirectCast(sender, GridView)

            Dim gvrow As GridViewRow = New GridViewRow(0, 0, DataControlRowType.Header, DataControlRowState.Insert)

            ' The six fixed titles (row number, code, product name, price, quantity, unit) span
            ' two rows so they cover the fixed columns of both header lines. Grid_RowDataBound
            ' hides the grid's own header cells under them.
            Dim cell1 As TableCell = New TableCell()
            cell1.Text = "ลำดับ"
            cell1.RowSpan = 2
            cell1.CssClass = "pgr"
            cell1.ForeColor = White
            cell1.BackColor = System.Drawing.Color.FromName("274F7D")
            gvrow.Cells.Add(cell1)

            Dim cell2 As TableCell = New TableCell()
            cell2.Text = "รหัส"
            cell2.RowSpan = 2
            cell2.CssClass = "pgr"
            cell2.ForeColor = White
            cell2.BackColor = System.Drawing.Color.FromName("274F7D")
            cell2.HorizontalAlign = HorizontalAlign.Center
            gvrow.Cells.Add(cell2)

            Dim cell3 As TableCell = New TableCell()
            cell3.Text = "ชื่อสินค้า"
            cell3.RowSpan = 2
            cell3.CssClass = "pgr"
            cell3.HorizontalAlign = HorizontalAlign.Center
            cell3.ForeColor = White
            cell3.BackColor = System.Drawing.Color.FromName("274F7D")
            gvrow.Cells.Add(cell3)

            Dim cell4 As TableCell = New TableCell()
            cell4.Text = "ราคา"
            cell4.RowSpan = 2
            cell4.CssClass = "pgr"
            cell4.ForeColor = White
            cell4.BackColor = System.Drawing.Color.FromName("274F7D")
            gvrow.Cells.Add(cell4)

            Dim cell5 As TableCell = New TableCell()
            cell5.Text = "จำนวน"
            cell5.RowSpan = 2
            cell5.CssClass = "pgr"
            cell5.ForeColor = White
            cell5.BackColor = System.Drawing.Color.FromName("274F7D")
            gvrow.Cells.Add(cell5)

            Dim cell6 As TableCell = New TableCell()
            cell6.Text = "หน่วย"
            cell6.RowSpan = 2
            cell6.CssClass = "pgr"
            cell6.ForeColor = White
            cell6.BackColor = System.Drawing.Color.FromName("274F7D")
            gvrow.Cells.Add(cell6)

            ' CountDate equals lastDay.Day only when the start date is the 1st, and then one month
            ' band spans 31 columns. Otherwise the start month spans CountDate columns and the
            ' next month the remaining 31 - CountDate; a start on the 15th of a 31-day month gives
            ' 17 and 14. Years are shown as the calendar year plus 543.
            If CountDate = lastDay.Day Then
                Dim cell7 As TableCell = New TableCell()
                cell7.Text = cMonthToStr(lastDay.Month) & " " & (lastDay.Year + 543)
                cell7.ColumnSpan = 31
                cell7.HorizontalAlign = HorizontalAlign.Center
                cell7.CssClass = "pgr"
                cell7.ForeColor = White
                cell7.BackColor = System.Drawing.Color.FromName("274F7D")
                gvrow.Cells.Add(cell7)
            Else
                Dim cell7 As TableCell = New TableCell()
                cell7.Text = cMonthToStr(lastDay.Month) & " " & (lastDay.Year + 543)
                cell7.ColumnSpan = CountDate
                cell7.HorizontalAlign = HorizontalAlign.Center
                cell7.CssClass = "pgr"
                cell7.ForeColor = White
                cell7.BackColor = System.Drawing.Color.FromName("274F7D")
                gvrow.Cells.Add(cell7)

                Dim cell8 As TableCell = New TableCell()
                cell8.Text = cMonthToStr(lastDay.AddMonths(1).Month) & " " & (lastDay.AddMonths(1).Year + 543)
                cell8.ColumnSpan = 31 - CountDate
                cell8.HorizontalAlign = HorizontalAlign.Center
                cell8.CssClass = "pgr"
                cell8.ForeColor = White
                cell8.BackColor = System.Drawing.Color.FromName("274F7D")
                gvrow.Cells.Add(cell8)
            End If
            Dim tbl As Table = TryCast(GridPdt.Controls(0), Table)

            If (tbl IsNot Nothing) Then
                tbl.Rows.AddAt(0, gvrow)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hides the first six cells of the grid's own header row, which the inserted header covers,
    ''' and fills each row's template labels from the bound data. Each label block acts only where
    ''' FindControl finds that label in the row.
    ''' </summary>
    Private Sub Grid_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles GridPdt.RowDataBound
        If e.Row.RowType = DataControlRowType.Header Then
            e.Row.Cells(0).Visible = False
            e.Row.Cells(1).Visible = False
            e.Row.Cells(2).Visible = False
            e.Row.Cells(3).Visible = False
            e.Row.Cells(4).Visible = False
            e.Row.Cells(5).Visible = False
        End If

        Dim lblPdtCode As Label
        Dim lblPdtName As Label
        Dim lblUnit As Label
        Dim lblPrice As Label
        Dim lblAmount As Label
        Dim lblNo As Label


        ' This index-based number is replaced after DataBind by the page-aware number that
        ' LoadData computes.
        If e.Row.RowType = DataControlRowType.DataRow Then
            lblNo = DirectCast(e.Row.FindControl("lblNo"), Label)
            If Not IsNothing(lblNo) Then
                lblNo.Text = e.Row.RowIndex + 1
            End If
        End If

        lblPdtCode = DirectCast(e.Row.FindControl("lblPdtCode"), Label)
        If Not IsNothing(lblPdtCode) Then
            If Not IsDBNull(e.Row.DataItem("TPdtCode")) Then
                lblPdtCode.Text = e.Row.DataItem("TPdtCode")
                lblPdtCode.Width = Unit.Pixel(100)
            End If
        End If

        lblPdtName = DirectCast(e.Row.FindControl("lblPdtName"), Label)
        If Not IsNothing(lblPdtName) Then
            If Not IsDBNull(e.Row.DataItem("TPdtName")) Then
                lblPdtName.Text = e.Row.DataItem("TPdtName")
                lblPdtName.Width = Unit.Pixel(150)
            End If
        End If

        lblUnit = DirectCast(e.Row.FindControl("lblUnit"), Label)
        If Not IsNothing(lblUnit) Then
            If Not IsDBNull(e.Row.DataItem("TPdtTUntCode")) Then
                lblUnit.Text = e.Row.DataItem("TPdtTUntCode")
            End If
        End If

        ' Price is shown with two decimals; a null price shows "0.00" in red.
        lblPrice = DirectCast(e.Row.FindControl("lblPrice"), Label)
        If Not IsNothing(lblPrice) Then
            If Not IsDBNull(e.Row.DataItem("TPOSPrice")) Then
                lblPrice.Text = FormatNumber(e.Row.DataItem("TPOSPrice"), 2)
            Else
                lblPrice.Text = "0.00"
                lblPrice.ForeColor = Red
            End If
        End If

        ' Daily maximum with no decimals, or "0" when null. LoadData reads this text back with Val
        ' to compute the remaining stock for each booked day.
        lblAmount = DirectCast(e.Row.FindControl("lblAmount"), Label)
        If Not IsNothing(lblAmount) Then
            If Not IsDBNull(e.Row.DataItem("TPdtMaxUsePerDay")) Then
                lblAmount.Text = FormatNumber(e.Row.DataItem("TPdtMaxUsePerDay"), 0)
            Else
                lblAmount.Text = "0"
            End If
        End If

    End Sub

    Protected Sub GridPdt_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GridPdt.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Stashes the search text and date in Session and transfers to this page. Page_Load there
    ''' restores them into the boxes, clears them and calls LoadData.
    ''' </summary>
    Protected Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Session("txtPdt") = txtPdt.Text
        Session("txtDate") = txtDate.Text
        Server.Transfer("Machine.aspx")
    End Sub

End Class
