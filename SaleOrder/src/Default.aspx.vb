' Lists approved, uncancelled sale order lines in a grid, filtered by the signed-in user's level.
' Page_Load prepares the filter controls from session values and calls BindData on first load, and
' the search button calls it again on postback. BindData builds one SQL string from the session
' level and employee code, the date range, product, TPS2 and sort choices. It runs that string
' over OleDb with the session connection string and binds the DataSet to GridSOMain, whose
' RowDataBound handler copies each column into the row's template controls. The other two buttons
' clear the logon or move to the main menu.
Imports System.Data.OleDb
Public Class SaleOrderReport
    Inherits System.Web.UI.Page

#Region "Decleration"
    ''' <summary>
    ''' objConn and objCmd are per-page fields that BindData wires together; BindData closes objConn
    ''' and sets it to Nothing when it is done.
    ''' </summary>
    Dim objConn As New System.Data.OleDb.OleDbConnection
    Dim objCmd As New System.Data.OleDb.OleDbCommand
    Dim strSQL As String
    Dim strSQLWhere As String
    Dim i As Integer, bFound As Boolean
    Dim strWhere As String
    ''' <summary>
    ''' vs4std formats the date bounds and vs4dbl adapts the finished SQL text; both are used only
    ''' in BindData.
    ''' </summary>
    Dim vs4std As New Syrono.DraneNix.StandardObject
    Dim vs4dbl As New Syrono.VS4Database.DatabaseObject
    Dim SystemPassword As String = WebConfigurationManager.AppSettings("SystemPassword")
#End Region

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'USEREDIT
        If Session("Level") = 0 Then
            lblSale.Enabled = False
        Else
            lblSale.Enabled = True
        End If

        'RUNFIRSTTIME
        If Not Page.IsPostBack Then
            ' Only on first load, a level 0 user's salesperson box is filled with their own
            ' EmpCode and disabled.
            If Session("Level") = 0 Then
                txtSale.Text = Session("EmpCode")
                txtSale.Enabled = False
            End If
            ' Only the start date is set here, so unless the end picker has a value of its own,
            ' the first listing is bounded below by today and not above.
            txtDateStart.SelectedValue = FormatDateTime(Date.Today, DateFormat.ShortDate)
            txtDateStart.SelectedDate = FormatDateTime(Date.Today, DateFormat.ShortDate)
            BindData()
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so a quote in user text is read as part of the quoted literal it
    ''' is pasted into, e.g. O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Sub BindData()
        Dim objAdapter As New OleDbDataAdapter
        Dim objDs As New DataSet
        Dim pdtsort As String
        ' Level decides whose orders appear: 0 only the user's own, 1 the user's own plus those of
        ' employees whose TARHParent is the user, and any other level every order, optionally
        ' narrowed to the code in txtSale.
        Select Case Session("Level")
            Case 0
                strSQL = "Select * from VS4VSO WHERE TSODNo<>''"
                strSQL &= " AND TSODTEmpCode='" & SqlText(CStr(Session("EmpCode"))) & "'"
            Case 1
                ' With EmpCode M01 and txtSale E02 this yields WHERE ((TSODTEmpCode='M01') OR (
                ' TSODTEmpCode='E02' AND TARHParent='M01')), so the narrowing applies only to
                ' subordinates and the user's own orders still show; the outer parentheses keep
                ' the later AND conditions applying to both branches.
                strSQL = "Select VS4VSO.*, VS4TARHolder.TARHParent" & _
                            " FROM VS4VSO LEFT JOIN VS4TARHolder ON VS4VSO.TSODTEmpCode = VS4TARHolder.TARHCode" & _
                            " WHERE (  ((TSODTEmpCode)='" & SqlText(CStr(Session("EmpCode"))) & "') OR ("
                If txtSale.Text.Trim <> "" Then strSQL &= " (TSODTEmpCode)='" & SqlText(txtSale.Text.Trim) & "' AND "
                strSQL &= "(VS4TARHolder.TARHParent)='" & SqlText(CStr(Session("EmpCode"))) & "') )"
            Case Else
                strSQL = "Select * from VS4VSO WHERE TSODNo<>''"
                If txtSale.Text.Trim <> "" Then strSQL &= " AND (TSODTEmpCode)='" & SqlText(txtSale.Text.Trim) & "' "
        End Select
        ' A date bound is added only when the picker value parses as a date; the literal is
        ' written with #$ around it and reaches FormatSQL in that form.
        If IsDate(txtDateStart.SelectedValue) Then strSQL &= " AND TSODDate>=#$" & vs4std.FormatEnglish(txtDateStart.SelectedValue) & "#$"
        If IsDate(txtDateEnd.SelectedValue) Then strSQL &= " AND TSODDate<=#$" & vs4std.FormatEnglish(txtDateEnd.SelectedValue) & "#$"

        If txtTPS2Code.Text.Trim <> "" Then strSQL &= " AND TPdtTPS2Code='" & SqlText(txtTPS2Code.Text.Trim) & "'"
        pdtsort = ""
        ' DLPdt index 0 matches on product code and every other index on product name; index 1 is
        ' contains, 2 equals, 3 not equal, and anything else starts-with, so index 0 with AB gives
        ' AND TSOBTPOSCode Like 'AB%'.
        If txtPdtCode.Text.Trim <> "" Then
            If DLPdt.SelectedIndex = 0 Then pdtsort = " AND TSOBTPOSCode" Else pdtsort = " AND TSOBPOSName"
            Select Case DLPdt.SelectedIndex
                Case 1 : pdtsort &= " Like '%" & SqlText(txtPdtCode.Text.Trim) & "%'"
                Case 2 : pdtsort &= " ='" & SqlText(txtPdtCode.Text.Trim) & "'"
                Case 3 : pdtsort &= " <>'" & SqlText(txtPdtCode.Text.Trim) & "'"
                Case Else : pdtsort &= " Like '" & SqlText(txtPdtCode.Text.Trim) & "%'"
            End Select
        End If
        strSQL &= pdtsort

        ' Every query ends its WHERE with these fixed conditions, so only approved, uncancelled
        ' orders appear; ORDER BY has to come after them.
        strSQL &= " AND TSODApproveStatus=1 AND TSODCancelStatus=0"
        ' DLSORT index 1 sorts by product code, 2 by TPS2 code, 3 by TSODTARNCode, anything else
        ' by date; each keeps TSODNo as a tie-breaker and most also add TSOBLn.
        Select Case DLSORT.SelectedIndex
            Case 1 : strSQL &= " Order By TSOBTPOSCode,TSODDate,TSODNo"
            Case 2 : strSQL &= " Order By TPdtTPS2Code,TSOBTPOSCode,TSODNo,TSOBLn"
            Case 3 : strSQL &= " Order By TSODTARNCode,TSODDate,TSODNo,TSOBLn"
            Case Else : strSQL &= " Order By TSODDate,TSODNo,TSOBLn"
        End Select

        ' The finished text goes through vs4dbl.FormatSQL with target MSSQL, and the returned
        ' string is what gets executed.
        strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL", False, False)
        objConn.ConnectionString = Session("ConnString")
        With objCmd
            .Connection = objConn
            .CommandText = strSQL
            .CommandType = CommandType.Text
        End With
        objAdapter.SelectCommand = objCmd
        ' Fill opens the closed connection itself for the query and returns it to the closed state
        ' afterwards.
        objAdapter.Fill(objDs)
        GridSOMain.DataSource = objDs
        GridSOMain.DataBind()
        objAdapter = Nothing
        objConn.Close()
        objConn = Nothing
        Exit Sub
    End Sub

    ''' <summary>
    ''' Runs for every grid row, header and footer included; hover colours are set only for data
    ''' rows, and the FindControl null checks below skip rows that lack a given template control.
    ''' </summary>
    Private Sub GridSOMain_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles GridSOMain.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            'CHANGE ROW COLOR
            If (e.Row.RowIndex Mod 2 = 0) Then
                e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#A7C4F0';")
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='#fff';")
            Else
                e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#A7C4F0';")
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='#F0F0F0';")
            End If
        End If
        'SONo
        Dim TSODNo As System.Web.UI.WebControls.HyperLink = e.Row.FindControl("lblTSODNo")
        If Not IsNothing(TSODNo) Then
            TSODNo.Text = e.Row.DataItem("TSODNo")
            ' The order number doubles as the SONo query value of the link to SaleOrder.aspx.
            TSODNo.NavigateUrl = "SaleOrder.aspx?SONo=" & TSODNo.Text
        End If

        'Date
        Dim TSODDate As System.Web.UI.WebControls.Label = e.Row.FindControl("lblTSODDate")
        If Not IsNothing(TSODDate) Then
            ' Each value is copied only when not DBNull, and prefixing "" turns it into a string;
            ' a null column leaves the label's markup text unchanged.
            If Not IsDBNull(e.Row.DataItem("TSODDate")) Then TSODDate.Text = "" & e.Row.DataItem("TSODDate")
        End If
        Dim lblTSODTARNCode As System.Web.UI.WebControls.Label = e.Row.FindControl("lblTSODTARNCode")
        If Not IsNothing(lblTSODTARNCode) Then
            If Not IsDBNull(e.Row.DataItem("TSODTARNCode")) Then lblTSODTARNCode.Text = "" & e.Row.DataItem("TSODTARNCode")
        End If
        Dim TSOBTPOSCode As System.Web.UI.WebControls.Label = e.Row.FindControl("lblTSOBTPOSCode")
        If Not IsNothing(TSOBTPOSCode) Then
            If Not IsDBNull(e.Row.DataItem("TSOBTPOSCode")) Then TSOBTPOSCode.Text = "" & e.Row.DataItem("TSOBTPOSCode")
        End If
        Dim lblTPdtTPS2Code As System.Web.UI.WebControls.Label = e.Row.FindControl("lblTPdtTPS2Code")
        If Not IsNothing(lblTPdtTPS2Code) Then
            If Not IsDBNull(e.Row.DataItem("TPdtTPS2Code")) Then lblTPdtTPS2Code.Text = "" & e.Row.DataItem("TPdtTPS2Code")
        End If
        Dim lblTSOBPOSName As System.Web.UI.WebControls.Label = e.Row.FindControl("lblTSOBPOSName")
        If Not IsNothing(lblTSOBPOSName) Then
            If Not IsDBNull(e.Row.DataItem("TSOBPOSName")) Then lblTSOBPOSName.Text = "" & e.Row.DataItem("TSOBPOSName")
        End If
        Dim lblTSOBQuantity As System.Web.UI.WebControls.Label = e.Row.FindControl("lblTSOBQuantity")
        If Not IsNothing(lblTSOBQuantity) Then
            If Not IsDBNull(e.Row.DataItem("TSOBQuantity")) Then lblTSOBQuantity.Text = "" & e.Row.DataItem("TSOBQuantity")
        End If
        Dim TSOBTUntCode As System.Web.UI.WebControls.Label = e.Row.FindControl("lblTSOBTUntCode")
        If Not IsNothing(TSOBTUntCode) Then
            If Not IsDBNull(e.Row.DataItem("TSOBTUntCode")) Then TSOBTUntCode.Text = "" & e.Row.DataItem("TSOBTUntCode")
        End If
        Dim TSOBNetAmount As System.Web.UI.WebControls.Label = e.Row.FindControl("lblTSOBNetAmount")
        If Not IsNothing(TSOBNetAmount) Then
            ' Val parses the text to a number and FormatNumber shows two decimals, so 1234.5
            ' becomes 1234.50 with any group separators the current culture uses.
            If Not IsDBNull(e.Row.DataItem("TSOBNetAmount")) Then TSOBNetAmount.Text = FormatNumber(Val("" & e.Row.DataItem("TSOBNetAmount")), 2)
        End If
        Dim lblTSODTEmpCode As System.Web.UI.WebControls.Label = e.Row.FindControl("lblTSODTEmpCode")
        If Not IsNothing(lblTSODTEmpCode) Then
            ' Unlike the other columns, this one is assigned without the "" prefix and relies on
            ' implicit conversion to string.
            If Not IsDBNull(e.Row.DataItem("TSODTEmpCode")) Then lblTSODTEmpCode.Text = e.Row.DataItem("TSODTEmpCode")
        End If
    End Sub

    Protected Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Page_Load does not rebind on postback, so this is how new filter values take effect.
        BindData()
    End Sub
    Protected Sub btnLogOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLogOn.Click
        ' Clears the logon flag and employee code, then Server.Transfer hands the same request to
        ' default.aspx without a new browser round trip.
        Session("Logon") = 0
        Session("EmpCode") = 0
        Server.Transfer("default.aspx")
    End Sub
    Protected Sub btnMainMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMainMenu.Click
        Server.Transfer("MainMenu.aspx")
    End Sub
End Class
