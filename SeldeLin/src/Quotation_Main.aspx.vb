' Lists quotations by building a filtered SELECT over VS4TQuotation, binding it to GridSOMain, and
' rendering each row with a link, formatted values and a derived status. Page_Load sets defaults
' and binds on the first request, and btnSearch rebinds on later requests. Session Level decides
' which quotations the query may return, Session EmpCode supplies the employee code, and Session
' ConnString supplies the connection. The other buttons move to the add form, the menu or the
' logon page through Server.Transfer.
Imports Syrono.DraneNix
Imports Syrono.VS4Database
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Web.UI.WebControls
Public Class QuotationMain
    Inherits System.Web.UI.Page
    Dim objConn As New OleDbConnection
    ''' <summary>
    ''' Shared by every BindData call. Its parameter list is cleared at the start of each call so
    ''' values from a previous search do not carry over.
    ''' </summary>
    Dim objCmd As New OleDbCommand
    Dim strSQL As String
    Dim strSQLWhere As String
    Dim i As Integer
    Dim bFound As Boolean
    Dim strWhere As String
    Private vs4std As New StandardObject 'DraneNix Object
    Private vs4dbl As New DatabaseObject 'VS4Database Object
    Private SystemPassword As String = WebConfigurationManager.AppSettings("SystemPassword")

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Level") = 0 Then
            lblSale.Enabled = False
        Else
            lblSale.Enabled = True
        End If

        If Not Page.IsPostBack Then
            ' On the first request a level-0 user sees their own EmpCode in the locked sales box.
            ' The level-0 query reads the session value directly, so the box only displays it.
            If Session("Level") = 0 Then
                txtSale.Text = Session("EmpCode")
                txtSale.Enabled = False
            End If
            ' Defaults the start date to today and the status list to index 1, so the first
            ' listing shows unapproved, uncancelled quotations dated from today.
            txtDateStart.SelectedValue = FormatDateTime(Date.Today, DateFormat.ShortDate)
            txtDateStart.SelectedDate = FormatDateTime(Date.Today, DateFormat.ShortDate)

            DLAR.SelectedIndex = 1
            BindData()
        End If
    End Sub
    'BIND DATA
    Sub BindData()

        Dim objDA As New OleDbDataAdapter
        Dim objDS As New DataSet

        objCmd.Parameters.Clear()

        Select Case Session("Level")
            ' A level-0 user only gets their own quotations, filtered on the session EmpCode.
            Case 0
                strSQL = "Select * from VS4TQuotation WHERE TQuoNo<>''"
                strSQL &= " AND TQuoTEmpCode=?"
                objCmd.Parameters.AddWithValue("@TQuoTEmpCode", "" & Session("EmpCode"))
            ' Level 1 sees its own quotations plus those of employees whose VS4TARHolder parent is
            ' this user. OleDb binds "?" by position, so values must be added in placeholder
            ' order. With sale code E01 and session code M1 the values are M1, E01, M1. Without a
            ' sale code the middle term drops out, leaving M1, M1.
            Case 1
                strSQL = "Select VS4TQuotation.*, VS4TARHolder.TARHParent FROM VS4TQuotation LEFT JOIN VS4TARHolder ON VS4TQuotation.TQuoTEmpCode = VS4TARHolder.TARHCode WHERE (  ((TQuoTEmpCode)=?) OR ("
                objCmd.Parameters.AddWithValue("@EmpCode", CStr(Session("EmpCode")))
                If txtSale.Text.Trim <> "" Then
                    strSQL &= " (TQuoTEmpCode)=? AND "
                    objCmd.Parameters.AddWithValue("@TQuoTEmpCode", txtSale.Text.Trim)
                End If
                strSQL &= "(VS4TARHolder.TARHParent)=?) )"
                objCmd.Parameters.AddWithValue("@TARHParent", CStr(Session("EmpCode")))
            ' Any other level sees every quotation, narrowed to one employee only when the sales
            ' box is filled.
            Case Else
                strSQL = "Select * from VS4TQuotation WHERE TQuoNo<>''"
                If txtSale.Text.Trim <> "" Then
                    strSQL &= " AND (TQuoTEmpCode)=? "
                    objCmd.Parameters.AddWithValue("@TQuoTEmpCode", txtSale.Text.Trim)
                End If
        End Select

        ' Each date bound is added only when the picker value parses as a date, so an empty picker
        ' leaves that side open. The value passes through CTDATE and FormatEnglish and is written
        ' into the SQL text between "#$" markers.
        If IsDate(txtDateStart.SelectedValue) Then
            strSQL &= " AND TQuoDate>=#$" & vs4std.FormatEnglish(vs4std.CTDATE(txtDateStart.SelectedValue)) & "#$"
        End If

        If IsDate(txtDateEnd.SelectedValue) Then
            strSQL &= " AND TQuoDate<=#$" & vs4std.FormatEnglish(vs4std.CTDATE(txtDateEnd.SelectedValue)) & "#$"
        End If

        ' Index 1 keeps unapproved, uncancelled rows, and 2 also requires confirm status 1. Index
        ' 3 keeps approved, uncancelled rows and 4 keeps cancelled ones. Any other index, such as
        ' 0, adds no status filter.
        Select Case DLAR.SelectedIndex
            Case Is = 1
                strSQL &= " AND TQuoApproveStatus<>1 AND TQuoCancelStatus=0"
            Case Is = 2
                strSQL &= " AND TQuoApproveStatus<>1 AND TQuoConfirmStatus=1 AND TQuoCancelStatus=0"
            Case Is = 3
                strSQL &= " AND TQuoApproveStatus=1 AND TQuoCancelStatus=0"
            Case Is = 4
                strSQL &= " AND TQuoCancelStatus=1"
            Case Else

        End Select

        ' ORDER BY goes last so it follows every WHERE condition. The whole text then passes
        ' through FormatSQL with the "MSSQL" target.
        strSQL &= " Order By TQuoDate,TQuoNo"

        strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL", False, False)

        objConn.ConnectionString = Session("ConnString")

        With objCmd
            .Connection = objConn
            .CommandText = strSQL
            .CommandType = System.Data.CommandType.Text

        End With


        objDA.SelectCommand = objCmd
        ' Fill opens a closed connection itself. The grid binds to the DataSet's first table.
        objDA.Fill(objDS)

        GridSOMain.DataSource = objDS
        GridSOMain.DataBind()

        objDA = Nothing
        objConn.Close()
        objConn = Nothing
    End Sub
    'Grid View -- GridSOMain
    Private Sub GridSOMain_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles GridSOMain.RowDataBound
        ' Only data rows get hover highlighting. On mouse-out, even rows return to white and odd
        ' rows to #F0F0F0.
        If e.Row.RowType = DataControlRowType.DataRow Then
            If (e.Row.RowIndex Mod 2 = 0) Then
                e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#A7C4F0';")
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='#fff';")
            Else
                e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#A7C4F0';")
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='#F0F0F0';")
            End If
        End If

        ' Each lookup is guarded because header and footer rows lack these controls, and
        ' FindControl returns Nothing there.
        Dim lblTQuoNo As HyperLink = CType(e.Row.FindControl("lblTQuoNo"), HyperLink)
        If Not IsNothing(lblTQuoNo) Then
            lblTQuoNo.Text = e.Row.DataItem("TQuoNo")
            lblTQuoNo.NavigateUrl = "Quotation.aspx?QuotationNo=" & lblTQuoNo.Text
        End If

        Dim lblTQuoDate As Label = CType(e.Row.FindControl("lblTQuoDate"), Label)
        If Not IsNothing(lblTQuoDate) Then
            If Not IsDBNull(e.Row.DataItem("TQuoDate")) Then
                lblTQuoDate.Text = "" & e.Row.DataItem("TQuoDate")
            End If
        End If

        Dim lblTQuoTARNCode As Label = CType(e.Row.FindControl("lblTQuoTARNCode"), Label)
        If Not IsNothing(lblTQuoTARNCode) Then
            If Not IsDBNull(e.Row.DataItem("TQuoTARNCode")) Then
                lblTQuoTARNCode.Text = "" & e.Row.DataItem("TQuoTARNCode")
            End If
        End If

        Dim lblTQuoCustomerName As Label = CType(e.Row.FindControl("lblTQuoCustomerName"), Label)
        If Not IsNothing(lblTQuoCustomerName) Then
            If Not IsDBNull(e.Row.DataItem("TQuoCustomerName")) Then
                ' Customer name and description are HTML-encoded; the code, date and employee
                ' labels get raw values.
                lblTQuoCustomerName.Text = Server.HtmlEncode("" & e.Row.DataItem("TQuoCustomerName"))
            End If
        End If

        Dim lblTQuoGrandTotal As Label = CType(e.Row.FindControl("lblTQuoGrandTotal"), Label)
        If Not IsNothing(lblTQuoGrandTotal) Then
            ' A DBNull total becomes an empty string, which Val turns into 0, shown as 0.00.
            ' 1234.5 shows as 1,234.50, using the current culture's separators.
            lblTQuoGrandTotal.Text = FormatNumber(Val("" & e.Row.DataItem("TQuoGrandTotal")), 2)
        End If

        Dim lblTQuoDeliveryDate As Label = CType(e.Row.FindControl("lblTQuoDeliveryDate"), Label)
        If Not IsNothing(lblTQuoDeliveryDate) Then
            If Not IsDBNull(e.Row.DataItem("TQuoDeliveryDate")) Then
                lblTQuoDeliveryDate.Text = e.Row.DataItem("TQuoDeliveryDate")
            End If
        End If

        Dim lblTQuoTEmpCode As Label = CType(e.Row.FindControl("lblTQuoTEmpCode"), Label)
        If Not IsNothing(lblTQuoTEmpCode) Then
            If Not IsDBNull(e.Row.DataItem("TQuoTEmpCode")) Then
                lblTQuoTEmpCode.Text = e.Row.DataItem("TQuoTEmpCode")
            End If
        End If

        ' Status follows a precedence of Cancel, Approved, Checked, then New. Each check runs only
        ' while the label is still blank, so a row with cancel and approve both 1 shows Cancel.
        ' The flags are compared as the text "1".
        Dim lblStatus As Label = CType(e.Row.FindControl("lblStatus"), Label)
        If Not IsNothing(lblStatus) Then
            If lblStatus.Text.Trim = "" Then
                Dim lblCancel As Label = CType(e.Row.FindControl("lblTQuoCancelStatus"), Label)
                If Not IsNothing(lblCancel) Then
                    If Not IsDBNull(e.Row.DataItem("TQuoCancelStatus")) Then
                        lblCancel.Text = e.Row.DataItem("TQuoCancelStatus")
                        If lblCancel.Text = "1" Then
                            lblStatus.Text = "Cancel"
                        End If
                    End If
                End If
            End If

            If lblStatus.Text.Trim = "" Then
                Dim lblApprove As Label = CType(e.Row.FindControl("lblTQuoApproveStatus"), Label)
                If Not IsNothing(lblApprove) Then
                    If Not IsDBNull(e.Row.DataItem("TQuoApproveStatus")) Then
                        lblApprove.Text = e.Row.DataItem("TQuoApproveStatus")
                        If lblApprove.Text = "1" Then
                            lblStatus.Text = "Approved"
                        End If
                    End If
                End If
            End If

            If lblStatus.Text.Trim = "" Then
                Dim lblConfirm As Label = CType(e.Row.FindControl("lblTQuoConfirmStatus"), Label)
                If Not IsNothing(lblConfirm) Then
                    If Not IsDBNull(e.Row.DataItem("TQuoConfirmStatus")) Then
                        lblConfirm.Text = e.Row.DataItem("TQuoConfirmStatus")
                        If lblConfirm.Text = "1" Then
                            lblStatus.Text = "Checked"
                        End If
                    End If
                End If
            End If

            ' Rows with no flag equal to 1, including all-DBNull rows, show as New.
            If lblStatus.Text.Trim = "" Then
                lblStatus.Text = "New"
            End If
        End If

        ' This control is looked up as TQuoDescription, without the lbl prefix the others use.
        Dim lblDescription As Label = CType(e.Row.FindControl("TQuoDescription"), Label)
        If Not IsNothing(lblDescription) Then
            If Not IsDBNull(e.Row.DataItem("TQuoDescription")) Then
                lblDescription.Text = Server.HtmlEncode("" & e.Row.DataItem("TQuoDescription"))
            End If
        End If
    End Sub


    Protected Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' RUNMODE is stored in session before Quotation.aspx runs. Server.Transfer runs that page
        ' within the same request, so the browser address does not change.
        Session("RUNMODE") = "ADD"
        Server.Transfer("Quotation.aspx")
    End Sub

    Protected Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Page_Load skips binding on postbacks, so filtered results come only from here.
        BindData()
    End Sub

    Protected Sub btnLogOn_Click(sender As Object, e As EventArgs) Handles btnLogOn.Click
        ' Only Logon and EmpCode are reset to 0; Level and ConnString stay in session.
        Session("Logon") = 0
        Session("EmpCode") = 0
        Server.Transfer("default.aspx")
    End Sub


    Protected Sub btnMainMenu_Click(sender As Object, e As EventArgs) Handles btnMainMenu.Click
        Server.Transfer("MainMenu.aspx")
    End Sub


End Class
