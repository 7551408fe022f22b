' Lists sale orders in a grid, filtered by the user's access level, an optional salesperson code,
' a date range and a status choice. Page_Load sets defaults and binds the grid on first load, and
' the search button rebinds it on later postbacks. Both paths go through BindData, which builds
' one OleDb query on the shared command field and fills the grid. RowDataBound then formats each
' row: it encodes text, links the order number to SaleOrder.aspx and derives a status word from
' the cancel, approve and confirm flags. The other buttons move to other pages with
' Server.Transfer, setting session values first where needed.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data
Imports Syrono.DraneNix
Imports Syrono.VS4Database
Imports System.Data.OleDb
Public Class SaleOrderMain
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' BindData shares the connection and command: it adds parameters to objCmd while building the
    ''' SQL, and the same object then runs the query. Each request creates a new page instance, so
    ''' these fields start fresh every time.
    ''' </summary>
    Dim objConn As New OleDbConnection
    Dim objCmd As New OleDbCommand

    Dim strSQL, strSQLWhere As String
    Dim i As Integer
    Dim bFound As Boolean

    Dim strWhere As String

    Dim vs4std As New StandardObject
    Dim vs4dbl As New DatabaseObject
    Dim SystemPassword As String = WebConfigurationManager.AppSettings("SystemPassword")

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Level 0 users see only their own orders. The Level 0 query filters on the session
        ' employee code; on first load the box is filled with the user's code and locked.
        If Session("Level") = 0 Then
            lblSale.Enabled = False
        Else
            lblSale.Enabled = True
        End If

        ' Defaults are applied only on the first request. On postbacks the controls keep their
        ' posted values, and only the search button rebinds the grid.
        If Page.IsPostBack = False Then

            If Session("Level") = 0 Then
                txtSale.Text = Session("EmpCode")
                txtSale.Enabled = False
            End If

            ' The start date defaults to today and the end date is left unset, so the first
            ' listing shows orders from today onward.
            txtDateStart.SelectedValue = FormatDateTime(Date.Today, vbShortDate)
            txtDateStart.SelectedDate = FormatDateTime(Date.Today, vbShortDate)

            ' Index 1 is the open filter in BindData: not approved and not cancelled.
            DLAR.SelectedIndex = 1

            BindData()
        End If
    End Sub

    Sub BindData()
        Dim objDataAdapter As New OleDbDataAdapter
        Dim objDS As New DataSet

        ' OleDb binds ? placeholders by position, not by name, so parameters must be added in the
        ' same order as their ? appear in strSQL. Clearing first drops any parameters left from an
        ' earlier build.
        objCmd.Parameters.Clear()

        Select Case Session("Level")
            Case 0
                strSQL = "Select * from VS4TSO WHERE TSODNo<>''"
                strSQL += " AND TSODTEmpCode=?"
                objCmd.Parameters.AddWithValue("@TSODTEmpCode", "" & Session("EmpCode"))
            Case 1
                ' Level 1 sees its own orders plus those of employees whose holder row names this
                ' user as parent. With a code in txtSale the condition becomes (own) OR (code AND
                ' parent), so the code narrows only the subordinate branch and own orders still
                ' appear. The outer parentheses make the later date and status ANDs apply to both
                ' branches.
                strSQL = "Select VS4TSO.*, VS4TARHolder.TARHParent FROM VS4TSO LEFT JOIN VS4TARHolder ON VS4TSO.TSODTEmpCode = VS4TARHolder.TARHCode WHERE (  ((TSODTEmpCode)=?) OR ("
                objCmd.Parameters.AddWithValue("@EmpCode", "" & Session("EmpCode"))
                If txtSale.Text.Trim <> "" Then
                    strSQL += " (TSODTEmpCode)=? AND "
                    objCmd.Parameters.AddWithValue("@TSODTEmpCode", txtSale.Text.Trim)
                End If
                strSQL += "(VS4TARHolder.TARHParent)=?) )"
                objCmd.Parameters.AddWithValue("@TARHParent", "" & Session("EmpCode"))
            Case Else
                ' Higher levels see all numbered orders, optionally narrowed to one salesperson
                ' code.
                strSQL = "Select * from VS4TSO WHERE TSODNo<>''"
                If txtSale.Text.Trim <> "" Then
                    strSQL += " AND (TSODTEmpCode)=? "
                    objCmd.Parameters.AddWithValue("@TSODTEmpCode", txtSale.Text.Trim)
                End If
        End Select

        ' Dates go into the SQL as literals built by FormatEnglish rather than as parameters,
        ' wrapped in #$ markers that FormatSQL receives below. An empty or invalid date adds no
        ' bound.
        If IsDate(txtDateStart.SelectedValue) Then
            strSQL += " AND TSODDate>=#$" & vs4std.FormatEnglish(CDate(txtDateStart.SelectedValue)) & "#$"
        End If

        If IsDate(txtDateEnd.SelectedValue) Then
            strSQL += " AND TSODDate<=#$" & vs4std.FormatEnglish(CDate(txtDateEnd.SelectedValue)) & "#$"
        End If
        ' Index 0 adds no status condition. Index 2 needs confirmation without approval, 3 needs
        ' approval, and 4 shows cancelled orders whatever their other flags; indexes 1 to 3 all
        ' exclude cancelled orders.
        Select Case DLAR.SelectedIndex
            Case 1
                strSQL += " AND TSODApproveStatus<>1 AND TSODCancelStatus=0"
            Case 2
                strSQL += " AND TSODApproveStatus<>1 AND TSODConfirmStatus=1 AND TSODCancelStatus=0"
            Case 3
                strSQL += " AND TSODApproveStatus=1 AND TSODCancelStatus=0"
            Case 4
                strSQL += " AND TSODCancelStatus=1"
        End Select

        strSQL += " Order By TSODDate,TSODNo"
        strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL", False, False)

        objConn.ConnectionString = Session("ConnString")
        With objCmd
            .Connection = objConn
            .CommandText = strSQL
            .CommandType = CommandType.Text
        End With

        objDataAdapter.SelectCommand = objCmd
        ' Fill opens the closed connection itself and closes it again when done, so no explicit
        ' Open is needed before this call.
        objDataAdapter.Fill(objDS)
        GridSOMain.DataSource = objDS
        GridSOMain.DataBind()

        'Dispose OleDb object.
        objDataAdapter = Nothing
        objConn.Close()
        objConn = Nothing
    End Sub

    Private Sub GridSOMain_RowDataBound(ByVal sender As System.Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles GridSOMain.RowDataBound

        Dim lblStatus, lblTSODDate, lblTSODTaxBase, lblTSODTEmpCode, lblTSODDeliveryDate As Label
        Dim lblTSODCancelStatus, lblTSODApproveStatus, lblTSODConfirmStatus, TSODDescription As Label
        Dim lblTSODCustomerName, lblTSODTARNCode As Label
        Dim linkSONo As HyperLink

        'Add RowMouseOut and RowMouse
        If e.Row.RowType = DataControlRowType.DataRow Then
            ' Even rows return to white on mouse-out and odd rows to grey, so leaving a row
            ' restores its striped background; the hover colour is the same for both.
            If e.Row.RowIndex Mod 2 = 0 Then
                e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#A7C4F0';")
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='#fff';")
            Else
                e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#A7C4F0';")
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='#F0F0F0';")
            End If
        End If


        ' This handler runs for every row type, so each lookup below is guarded by IsNothing.
        ' DataItem is read only inside those guards, for rows that hold the control.
        linkSONo = CType(e.Row.FindControl("lblTSODNo"), HyperLink)
        If IsNothing(linkSONo) = False Then

            ' The text is HTML-encoded for display and URL-encoded for the query string, so an
            ' order number such as A&B links as SONo=A%26B.
            Dim strSONo As String = "" & e.Row.DataItem("TSODNo")
            linkSONo.Text = HttpUtility.HtmlEncode(strSONo)

            linkSONo.NavigateUrl = "SaleOrder.aspx?SONo=" & HttpUtility.UrlEncode(strSONo)
        End If

        lblTSODDate = CType(e.Row.FindControl("lblTSODDate"), Label)
        If IsNothing(lblTSODDate) = False Then
            If IsDBNull(e.Row.DataItem("TSODDate")) = False Then
                lblTSODDate.Text = "" & e.Row.DataItem("TSODDate")
            End If
        End If

        lblTSODTARNCode = CType(e.Row.FindControl("lblTSODTARNCode"), Label)
        If IsNothing(lblTSODTARNCode) = False Then
            If IsDBNull(e.Row.DataItem("TSODTARNCode")) = False Then
                lblTSODTARNCode.Text = HttpUtility.HtmlEncode("" & e.Row.DataItem("TSODTARNCode"))
            End If
        End If

        lblTSODCustomerName = CType(e.Row.FindControl("lblTSODCustomerName"), Label)
        If IsNothing(lblTSODCustomerName) = False Then
            If IsDBNull(e.Row.DataItem("TSODCustomerName")) = False Then
                lblTSODCustomerName.Text = HttpUtility.HtmlEncode("" & e.Row.DataItem("TSODCustomerName"))
            End If
        End If

        lblTSODTaxBase = CType(e.Row.FindControl("lblTSODTaxBase"), Label)
        If IsNothing(lblTSODTaxBase) = False Then
            ' A null TaxBase concatenates to an empty string and Val of that is 0, so it shows as
            ' 0.00. A value of 1234.5 shows with two decimals, such as 1,234.50 under comma
            ' grouping.
            lblTSODTaxBase.Text = FormatNumber(Val("" & e.Row.DataItem("TSODTaxBase")), 2)
        End If

        lblTSODDeliveryDate = CType(e.Row.FindControl("lblTSODDeliveryDate"), Label)
        If IsNothing(lblTSODDeliveryDate) = False Then
            If IsDBNull(e.Row.DataItem("TSODDeliveryDate")) = False Then
                lblTSODDeliveryDate.Text = HttpUtility.HtmlEncode("" & e.Row.DataItem("TSODDeliveryDate"))
            End If
        End If

        lblTSODTEmpCode = CType(e.Row.FindControl("lblTSODTEmpCode"), Label)
        If IsNothing(lblTSODTEmpCode) = False Then
            If IsDBNull(e.Row.DataItem("TSODTEmpCode")) = False Then
                lblTSODTEmpCode.Text = HttpUtility.HtmlEncode("" & e.Row.DataItem("TSODTEmpCode"))
            End If
        End If

        lblStatus = CType(e.Row.FindControl("lblStatus"), Label)
        If IsNothing(lblStatus) = False Then
            ' Status is filled only when still empty, checking cancel, then approve, then confirm,
            ' and the first flag equal to 1 wins. A row with both cancel and approve set shows
            ' Cancel. Each hidden label receives its raw flag value along the way, and if no flag
            ' is 1 the row shows New.
            If lblStatus.Text.Trim = "" Then
                lblTSODCancelStatus = CType(e.Row.FindControl("lblTSODCancelStatus"), Label)
                If IsNothing(lblTSODCancelStatus) = False Then
                    If IsDBNull(e.Row.DataItem("TSODCancelStatus")) = False Then
                        lblTSODCancelStatus.Text = e.Row.DataItem("TSODCancelStatus")
                        If lblTSODCancelStatus.Text = "1" Then
                            lblStatus.Text = "Cancel"
                        End If
                    End If
                End If
            End If

            If lblStatus.Text.Trim = "" Then
                lblTSODApproveStatus = CType(e.Row.FindControl("lblTSODApproveStatus"), Label)
                If IsNothing(lblTSODApproveStatus) = False Then
                    If IsDBNull(e.Row.DataItem("TSODApproveStatus")) = False Then
                        lblTSODApproveStatus.Text = e.Row.DataItem("TSODApproveStatus")
                        If lblTSODApproveStatus.Text = "1" Then
                            lblStatus.Text = "Approved"
                        End If
                    End If
                End If
            End If

            If lblStatus.Text.Trim = "" Then
                lblTSODConfirmStatus = CType(e.Row.FindControl("lblTSODConfirmStatus"), Label)
                If IsNothing(lblTSODConfirmStatus) = False Then
                    If IsDBNull(e.Row.DataItem("TSODConfirmStatus")) = False Then
                        lblTSODConfirmStatus.Text = e.Row.DataItem("TSODConfirmStatus")
                        If lblTSODConfirmStatus.Text = "1" Then
                            lblStatus.Text = "Checked"
                        End If
                    End If
                End If
            End If

            If lblStatus.Text.Trim = "" Then lblStatus.Text = "New"

        End If
        TSODDescription = CType(e.Row.FindControl("TSODDescription"), Label)
        If IsNothing(TSODDescription) = False Then
            If IsDBNull(e.Row.DataItem("TSODDescription")) = False Then
                TSODDescription.Text = HttpUtility.HtmlEncode("" & e.Row.DataItem("TSODDescription"))
            End If
        End If

    End Sub

    Protected Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The session flag is set before the transfer, so it is already in place when
        ' SaleOrder.aspx runs in the same request.
        Session("RUNMODE") = "ADD"
        Server.Transfer("SaleOrder.aspx")
    End Sub
    Protected Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Rebuilds the query from the current filter controls; this is the only path that rebinds
        ' the grid on a postback.
        BindData()
    End Sub

    Protected Sub btnLogOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLogOn.Click
        ' Clears the logon flag and employee code in session before moving to the start page.
        Session("Logon") = 0
        Session("EmpCode") = 0
        Server.Transfer("default.aspx")
    End Sub

    Protected Sub btnMainMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        Server.Transfer("MainMenu.aspx")
    End Sub
End Class
