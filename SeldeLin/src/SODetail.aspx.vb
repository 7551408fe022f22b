Imports System.Drawing
Imports System.Web
Imports System.Web.UI.WebControls

Public Class SODetail
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Read from the "ConnStr" entry in the configuration; the database methods do not use this
    ''' field directly but read the copy Page_Load stores in Session("ConnString").
    ''' </summary>
    Dim ConnStr As String = System.Configuration.ConfigurationManager.ConnectionStrings("ConnStr").ConnectionString
    Dim vs4std As New Syrono.DraneNix.StandardObject
    Dim vs4dbl As New Syrono.VS4Database.DatabaseObject
    Dim vs4dbl2 As New Syrono.VS4Database2.Database2Object
    Dim bill As New Syrono.VS4Database2.BillFooterObject2
    Dim ds As New System.Data.DataSet

    Dim DefaultBook As String = "SD"
    Dim DefaultCampaign As String = "-"
    Dim DefaultProject As String = "-"
    Dim ActiveBranchCode As String = "00"
    ''' <summary>
    ''' Holders for the product code, product name and use date from the query string, filled in
    ''' Page_Load on every request so loaddata can use them.
    ''' </summary>
    Dim SONo As String
    Dim bPdtCode As String
    Dim bPdtName As String
    Dim bDataUse As String
    Dim bUnit As String


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Must run before any database method, since each one builds its OleDbConnection from this
        ' Session value.
        Session("ConnString") = ConnStr
        ' The displayed order number is HTML-encoded because it comes straight from the query
        ' string.
        lSaleNo.Text = HttpUtility.HtmlEncode(Request.QueryString("SOMID"))
        lSaleNo.NavigateUrl = "SaleOrder.aspx?SONO=" & Request.QueryString("SOMID")

        bPdtCode = Request.QueryString("TSOBTPOSCode")
        bPdtName = Request.QueryString("TSOBPOSName")
        tPdtCode.Text = bPdtCode
        tPdtName.Text = bPdtName
        ' Dashes become slashes so loaddata can split the date on "/"; the TSOBUseDate key must be
        ' present, because a missing key yields Nothing and the Replace call then throws.
        bDataUse = Request.QueryString("TSOBUseDate").Replace("-", "/")
        ' The buttons act on HDSoNo and split lDate: the booking and day this page was opened for.
        HDSoNo.Value = Request.QueryString("SOMID")
        lDate.Text = bDataUse
        ' The grid is only queried and bound on the first request; button postbacks do not rebind
        ' GV here.
        If Not Page.IsPostBack Then
            loaddata()
        End If
    End Sub
    ''' <summary>
    ''' Returns the year with 543 added only when it equals the current year (Now.Year); any other
    ''' year is returned unchanged, so a value that is already 543 higher is left as given. A
    ''' non-numeric string makes CInt throw.
    ''' </summary>
    Private Function CYear(ByVal bYear As String) As String
        Dim iYear As Integer = CInt(bYear)
        Dim iYear2 As Integer
        iYear2 = Now.Year - iYear
        If iYear2 = 0 Then
            CYear = CStr(iYear + 543)
        Else
            CYear = CStr(iYear)
        End If
    End Function
    ''' <summary>
    ''' Queries VS4VSO for every booking line that matches the product code and use date, and binds
    ''' the result to GV, which raises GV_RowDataBound once per data row.
    ''' </summary>
    Private Sub loaddata()
        Dim acon As New System.Data.OleDb.OleDbConnection
        Dim acmd As New System.Data.OleDb.OleDbCommand
        Dim tmp_str As String
        ' The use date must split into at least three parts on "/", or the index reads below
        ' throw.
        Dim bDate() As String = bDataUse.Split("/"c)
        Dim hDate As Date = vs4std.CTDATE(bDate(0) & "/" & bDate(1) & "/" & bDate(2))
        ' The select list names every column that GV_RowDataBound reads from DataItem; a column
        ' dropped here makes that lookup fail when the row binds.
        tmp_str = " Select TSOBTSODNo,TSOBLn,TSOBPrice,TARNName2,TARNName,TSODInvoiceStatus,TSODDeliveryStatus,TSODConfirmStatus,TSODApproveStatus,TSODCancelStatus,TSOBUseDate,TSODCusAddress,TSODDescription,TSODContactNote  from VS4VSO"
        tmp_str = tmp_str & " Where TSOBTPOSCode = ? and TSOBUseDate = ?"


        acon.ConnectionString = CStr(Session("ConnString"))
        acon.Open()

        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim ds As System.Data.DataSet
        Dim dv As System.Data.DataView
        da = New System.Data.OleDb.OleDbDataAdapter(tmp_str, acon)
        ' OleDb parameters are positional, so they are added in the same order as the "?" marks:
        ' product code first, then use date. A missing product code is sent as an empty string.
        da.SelectCommand.Parameters.AddWithValue("?", If(bPdtCode, ""))
        ' The date is sent as year-month-day text without zero padding; for example month 3 and
        ' day 7 of year Y become "Y-3-7", so the match depends on how the database compares that
        ' text with TSOBUseDate.
        da.SelectCommand.Parameters.AddWithValue("?", hDate.Year & "-" & hDate.Month & "-" & hDate.Day)
        ds = New System.Data.DataSet
        da.Fill(ds, "VS4VSO")
        dv = ds.Tables("VS4VSO").DefaultView

        GV.DataSource = dv
        GV.DataBind()
        acon.Close()
    End Sub
    ''' <summary>
    ''' Marks the order in HDSoNo as cancelled, but first collects the use dates of its
    ''' still-uncancelled lines for this product into the "MulDate" cookie.
    ''' </summary>
    Private Sub UpdateCancelStatus()
        Dim acon As New System.Data.OleDb.OleDbConnection
        Dim acmd As New System.Data.OleDb.OleDbCommand
        Dim tmp_str As String

        acon.ConnectionString = CStr(Session("ConnString"))
        ' The connection is opened before the Try, so a failure to open skips the Finally block;
        ' once open, Finally closes it even when a query throws.
        acon.Open()

        With acmd
            .Connection = acon
            .CommandType = Data.CommandType.Text
        End With
        Try
        Dim bDate() As String = Me.lDate.Text.Split("/"c)
        Dim hDate As Date = vs4std.CTDATE(bDate(0) & "/" & bDate(1) & "/" & CYear(bDate(2)))


        tmp_str = " Select TSOBTSODNo,TSOBPrice,TARNName2,TARNName,TSODInvoiceStatus,TSODCancelStatus,TSOBUseDate  from VS4VSO"
        ' The lines are read before the UPDATE below because, once TSODCancelStatus becomes 1, the
        ' TSODCancelStatus=0 filter would no longer match them.
        tmp_str = tmp_str & " Where TSOBTPOSCode = ? And TSODCancelStatus=0 and TSOBTSODNo=?"

        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim ds As System.Data.DataSet
        Dim dv As System.Data.DataView
        da = New System.Data.OleDb.OleDbDataAdapter(tmp_str, acon)
        da.SelectCommand.Parameters.AddWithValue("?", Me.tPdtCode.Text)
        da.SelectCommand.Parameters.AddWithValue("?", Me.HDSoNo.Value.Trim)
        ds = New System.Data.DataSet
        da.Fill(ds, "VS4VSO")
        dv = ds.Tables("VS4VSO").DefaultView

        Me.GridView1.DataSource = dv
        Me.GridView1.DataBind()

        Me.GridView1.DataSource = dv

        Dim bMulTextDate As String = ""
        ' Joins the trimmed text of cell 6 of each GridView1 row with commas. Cell 6 is the
        ' seventh cell, and TSOBUseDate is the seventh column in the select list above. Two rows
        ' holding "a" and "b" give "a,b"; with no rows the cookie value stays empty.
        For i As Integer = 0 To Me.GridView1.Rows.Count - 1
            If i = 0 Then
                bMulTextDate = Me.GridView1.Rows(i).Cells(6).Text.Trim
            Else
                bMulTextDate = bMulTextDate.Trim & "," & Me.GridView1.Rows(i).Cells(6).Text.Trim
            End If
        Next


        ' The cookie is added to the response before the transfer in Button6_Click, so it travels
        ' with the response that follows.
        Dim cookie2 As New HttpCookie("MulDate")
        cookie2.Value = bMulTextDate
        Response.Cookies.Add(cookie2)

        ' The flag is set on every VS4TSO row whose TSODNO equals the order number, not only on
        ' the lines for this product.
        tmp_str = "UPDATE VS4TSO SET TSODCancelStatus=1"
        tmp_str = tmp_str + " WHERE TSODNO=?"

        tmp_str = vs4dbl.FormatSQL(tmp_str, "MSSQL", False, False)
        acmd.CommandText = tmp_str
        acmd.Parameters.AddWithValue("?", Me.HDSoNo.Value.Trim)
        acmd.ExecuteNonQuery()
        Finally
            acon.Close()
        End Try
        acon = Nothing
    End Sub
    ''' <summary>
    ''' Sets TSODConfirmStatus to 1 for the order number held in HDSoNo; it opens its own connection
    ''' and has no Try block, so an error in ExecuteNonQuery skips the Close call.
    ''' </summary>
    Private Sub UpdateConfirm()
        Dim acon As New System.Data.OleDb.OleDbConnection
        Dim acmd As New System.Data.OleDb.OleDbCommand
        Dim tmp_str As String

        acon.ConnectionString = CStr(Session("ConnString"))
        acon.Open()

        With acmd
            .Connection = acon
            .CommandType = Data.CommandType.Text
        End With

        tmp_str = "UPDATE VS4TSO SET TSODConfirmStatus=1"
        tmp_str = tmp_str + " WHERE TSODNO=?"

        tmp_str = vs4dbl.FormatSQL(tmp_str, "MSSQL", False, False)
        acmd.CommandText = tmp_str
        acmd.Parameters.AddWithValue("?", Me.HDSoNo.Value.Trim)
        acmd.ExecuteNonQuery()
        acon.Close()
        acon = Nothing
    End Sub
    ''' <summary>
    ''' Sets TSODApproveStatus to 1 for the order number in HDSoNo, using the same steps as
    ''' UpdateConfirm.
    ''' </summary>
    Private Sub UpdateAppove()
        Dim acon As New System.Data.OleDb.OleDbConnection
        Dim acmd As New System.Data.OleDb.OleDbCommand
        Dim tmp_str As String

        acon.ConnectionString = CStr(Session("ConnString"))
        acon.Open()

        With acmd
            .Connection = acon
            .CommandType = Data.CommandType.Text
        End With

        tmp_str = "UPDATE VS4TSO SET TSODApproveStatus=1"
        tmp_str = tmp_str + " WHERE TSODNO=?"

        tmp_str = vs4dbl.FormatSQL(tmp_str, "MSSQL", False, False)
        acmd.CommandText = tmp_str
        acmd.Parameters.AddWithValue("?", Me.HDSoNo.Value.Trim)
        acmd.ExecuteNonQuery()
        acon.Close()
        acon = Nothing
    End Sub
    Private Sub GV_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles GV.RowDataBound
        ' Only data rows are styled; header, footer and pager rows pass through unchanged.
        If e.Row.RowType = DataControlRowType.DataRow Then
            e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#CCCCCC';")
            ' The mouse-out colour restores the row's stripe: RowIndex 0 gives 1 Mod 2 = 1 and
            ' turns white, while RowIndex 1 gives 2 Mod 2 = 0 and turns #F0F0F0, so the stripes
            ' alternate white and grey from the first row.
            If (e.Row.RowIndex + 1) Mod 2 = 0 Then
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='" & "#F0F0F0" & "';")
            Else
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='" & "#FFFFFF" & "';")
            End If

            ' Cancel has to be set from the cancel status before the other labels are filled,
            ' since each later label reads it to decide whether to turn red.
            Dim Cancel As Boolean = False
            Dim ArCode As Boolean = False
            Dim ArName As Boolean = False

            ' Every label follows the same rule: FindControl returns Nothing when the row template
            ' lacks that control, and a DBNull value leaves the label as it is in the markup.
            Dim lblCancel As System.Web.UI.WebControls.Label = CType(e.Row.FindControl("lblCancel"), System.Web.UI.WebControls.Label)
            If Not IsNothing(lblCancel) Then
                If Not IsDBNull(e.Row.DataItem("TSODCancelStatus")) Then
                    lblCancel.Text = e.Row.DataItem("TSODCancelStatus")
                    lblCancel.Width = Unit.Pixel(50)
                    ' Only the text "1" counts as set; any other stored value, including 0, shows
                    ' as "No". The same holds for the invoice, delivery, confirm and approve
                    ' labels.
                    If lblCancel.Text = "1" Then
                        Cancel = True
                        lblCancel.Text = "Yes"
                        lblCancel.ForeColor = Color.Red
                    Else
                        lblCancel.Text = "No"
                    End If
                End If
            End If
            Dim lblNo As System.Web.UI.WebControls.Label = CType(e.Row.FindControl("lblNo"), System.Web.UI.WebControls.Label)
            If Not IsNothing(lblNo) Then
                If Not IsDBNull(e.Row.DataItem("TSOBTSODNo")) Then
                    lblNo.Text = e.Row.DataItem("TSOBTSODNo")
                    lblNo.Width = Unit.Pixel(100)
                    If Cancel Then
                        lblNo.ForeColor = Color.Red
                    End If
                End If
            End If

            Dim lblPrice As System.Web.UI.WebControls.Label = CType(e.Row.FindControl("lblPrice"), System.Web.UI.WebControls.Label)
            If Not IsNothing(lblPrice) Then
                If Not IsDBNull(e.Row.DataItem("TSOBPrice")) Then
                    ' Shows the price with two decimal places; 1234.5 appears as 1,234.50 under a
                    ' culture that groups thousands with commas.
                    lblPrice.Text = FormatNumber(e.Row.DataItem("TSOBPrice"), 2)

                End If
            End If

            Dim lblARCode As System.Web.UI.WebControls.Label = CType(e.Row.FindControl("lblARCode"), System.Web.UI.WebControls.Label)
            If Not IsNothing(lblARCode) Then
                If Not IsDBNull(e.Row.DataItem("TARNName2")) Then
                    ' Customer names, address, description and contact note are HTML-encoded
                    ' because the labels render them as markup.
                    lblARCode.Text = HttpUtility.HtmlEncode(CStr(e.Row.DataItem("TARNName2")))
                    lblARCode.Width = Unit.Pixel(150)
                    If Cancel Then
                        lblARCode.ForeColor = Color.Red
                    End If
                End If
            End If

            Dim lblARName As System.Web.UI.WebControls.Label = CType(e.Row.FindControl("lblARName"), System.Web.UI.WebControls.Label)
            If Not IsNothing(lblARName) Then
                If Not IsDBNull(e.Row.DataItem("TARNName")) Then
                    lblARName.Text = HttpUtility.HtmlEncode(CStr(e.Row.DataItem("TARNName")))
                    lblARName.Width = Unit.Pixel(150)
                    If Cancel Then
                        lblARName.ForeColor = Color.Red
                    End If
                End If
            End If
            Dim lblInvoice As System.Web.UI.WebControls.Label = CType(e.Row.FindControl("lblInvoice"), System.Web.UI.WebControls.Label)
            If Not IsNothing(lblInvoice) Then
                If Not IsDBNull(e.Row.DataItem("TSODInvoiceStatus")) Then
                    lblInvoice.Text = e.Row.DataItem("TSODInvoiceStatus")
                    lblInvoice.Width = Unit.Pixel(50)
                    If lblInvoice.Text = "1" Then
                        lblInvoice.Text = "Yes"
                    Else
                        lblInvoice.Text = "No"
                    End If
                    If Cancel Then
                        lblInvoice.ForeColor = Color.Red
                    End If
                End If
            End If
            Dim lblDelivery As System.Web.UI.WebControls.Label = CType(e.Row.FindControl("lblDelivery"), System.Web.UI.WebControls.Label)
            If Not IsNothing(lblDelivery) Then
                If Not IsDBNull(e.Row.DataItem("TSODDeliveryStatus")) Then
                    lblDelivery.Text = e.Row.DataItem("TSODDeliveryStatus")
                    lblDelivery.Width = Unit.Pixel(50)
                    If lblDelivery.Text = "1" Then
                        lblDelivery.Text = "Yes"
                    Else
                        lblDelivery.Text = "No"
                    End If
                    If Cancel Then
                        lblDelivery.ForeColor = Color.Red
                    End If
                End If
            End If
            Dim lblConfirm As System.Web.UI.WebControls.Label = CType(e.Row.FindControl("lblConfirm"), System.Web.UI.WebControls.Label)
            If Not IsNothing(lblConfirm) Then
                If Not IsDBNull(e.Row.DataItem("TSODConfirmStatus")) Then
                    lblConfirm.Text = e.Row.DataItem("TSODConfirmStatus")
                    lblConfirm.Width = Unit.Pixel(50)
                    If lblConfirm.Text = "1" Then
                        lblConfirm.Text = "Yes"

                    Else
                        lblConfirm.Text = "No"
                    End If
                    If Cancel Then
                        lblConfirm.ForeColor = Color.Red
                    End If
                End If
            End If
            Dim lblApprove As System.Web.UI.WebControls.Label = CType(e.Row.FindControl("lblApprove"), System.Web.UI.WebControls.Label)
            If Not IsNothing(lblApprove) Then
                If Not IsDBNull(e.Row.DataItem("TSODApproveStatus")) Then
                    lblApprove.Text = e.Row.DataItem("TSODApproveStatus")
                    lblApprove.Width = Unit.Pixel(50)
                    If lblApprove.Text = "1" Then
                        lblApprove.Text = "Yes"
                    Else
                        lblApprove.Text = "No"
                    End If
                    If Cancel Then
                        lblApprove.ForeColor = Color.Red
                    End If
                End If
            End If

            Dim lblLn As System.Web.UI.WebControls.Label = CType(e.Row.FindControl("lblLn"), System.Web.UI.WebControls.Label)
            If Not IsNothing(lblLn) Then
                If Not IsDBNull(e.Row.DataItem("TSOBLn")) Then
                    lblLn.Text = e.Row.DataItem("TSOBLn")

                End If
            End If

            Dim lblDate As System.Web.UI.WebControls.Label = CType(e.Row.FindControl("lblDate"), System.Web.UI.WebControls.Label)
            If Not IsNothing(lblDate) Then
                If Not IsDBNull(e.Row.DataItem("TSOBUseDate")) Then
                    lblDate.Text = e.Row.DataItem("TSOBUseDate")
                End If
            End If
            Dim lblAddress As System.Web.UI.WebControls.Label = CType(e.Row.FindControl("lblAddress"), System.Web.UI.WebControls.Label)
            If Not IsNothing(lblAddress) Then
                If Not IsDBNull(e.Row.DataItem("TSODCusAddress")) Then
                    lblAddress.Text = HttpUtility.HtmlEncode(CStr(e.Row.DataItem("TSODCusAddress")))
                End If
            End If
            Dim lblDescription As System.Web.UI.WebControls.Label = CType(e.Row.FindControl("lblDescription"), System.Web.UI.WebControls.Label)
            If Not IsNothing(lblDescription) Then
                If Not IsDBNull(e.Row.DataItem("TSODDescription")) Then
                    lblDescription.Text = HttpUtility.HtmlEncode(CStr(e.Row.DataItem("TSODDescription")))
                End If
            End If
            Dim lblTel As System.Web.UI.WebControls.Label = CType(e.Row.FindControl("lblTel"), System.Web.UI.WebControls.Label)
            If Not IsNothing(lblTel) Then
                If Not IsDBNull(e.Row.DataItem("TSODContactNote")) Then
                    lblTel.Text = HttpUtility.HtmlEncode(CStr(e.Row.DataItem("TSODContactNote")))
                End If
            End If

        End If
    End Sub

    Protected Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        System.Web.UI.ScriptManager.RegisterStartupScript(Me, GetType(System.Web.UI.Page), Me.UniqueID, "", True)
        ' Hides ttDetail for the response to this click.
        Me.ttDetail.Visible = False
        UpdateConfirm()
        ' Server.Transfer ends this page's execution and processes SODetail.aspx again with the
        ' same query string, so nothing placed after it runs.
        Server.Transfer("SODetail.aspx" & Request.Url.Query)
    End Sub

    Protected Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        System.Web.UI.ScriptManager.RegisterStartupScript(Me, GetType(System.Web.UI.Page), Me.UniqueID, "", True)
        Me.ttDetail.Visible = False
        ' The cancel update runs first, so the "MulDate" cookie it writes and the two cookies
        ' below all go out with the transferred page's response.
        UpdateCancelStatus()
        Dim cookie1 As New HttpCookie("iCancel")
        cookie1.Value = CStr(1)
        Response.Cookies.Add(cookie1)
        Dim cookie2 As New HttpCookie("iRow")
        ' Copies the IndexRow query value into the "iRow" cookie; a missing key leaves the cookie
        ' empty.
        cookie2.Value = Request.QueryString("IndexRow")
        Response.Cookies.Add(cookie2)
        Server.Transfer("SODetail.aspx" & Request.Url.Query)
    End Sub

    Protected Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        System.Web.UI.ScriptManager.RegisterStartupScript(Me, GetType(System.Web.UI.Page), Me.UniqueID, "", True)
        Me.ttDetail.Visible = False

        UpdateAppove()

        ' After the approve flag is saved, the page reloads itself through the same transfer used
        ' by the other two buttons.
        Server.Transfer("SODetail.aspx" & Request.Url.Query)
    End Sub

    Protected Sub GV_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles GV.SelectedIndexChanged

    End Sub

    Protected Sub DropDownList1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles DropDownList1.SelectedIndexChanged

    End Sub
End Class
