' Shows approved, uncancelled sale order lines in a filterable grid with quantity and sale totals.
' BindData builds one SQL string from the session level, the search boxes and the sort choice,
' runs it on the connection string held in the session, and binds the result to GridSOMain. During
' that binding the RowDataBound handler fills each row's labels and adds the row's quantity and
' VAT-exclusive amount to two page fields, which BindData then writes to the total boxes.
' Page_Load binds on the first request, and the search button rebinds on postback.
Imports System.Data.OleDb
Imports System.Web.UI.WebControls

Partial Class SaleOrderReport
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shared by BindData: it gets its connection string from Session("ConnString"), serves objCmd,
    ''' and is closed and released after the grid is filled.
    ''' </summary>
    Dim objConn As New OleDbConnection
    Dim objCmd As New OleDbCommand
    Dim strSQL As String
    Dim strSQLWhere As String
    Dim i As Integer
    Dim bFound As Boolean
    Dim strWhere As String
    ''' <summary>
    ''' Running totals that only GridSOMain_RowDataBound adds to; they start at zero on each new
    ''' page instance.
    ''' </summary>
    Dim dblTotalSale As Double, B As Integer
    Dim dblTotalQty As Double
    ''' <summary>
    ''' Used only to convert and format the date filters in BindData.
    ''' </summary>
    Dim vs4std As New Syrono.DraneNix.StandardObject
    ''' <summary>
    ''' Used only for FormatSQL, which rewrites the finished query for the "MSSQL" target.
    ''' </summary>
    Dim vs4dbl As New Syrono.VS4Database.DatabaseObject
    Dim SystemPassword As String = WebConfigurationManager.AppSettings("SystemPassword")

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Level 0 users get the salesperson label disabled on every request, while the salesperson
        ' box is filled and locked only on first load.
        If Session("Level") = 0 Then
            lblSale.Enabled = False
        Else
            lblSale.Enabled = True
        End If

        If Not Page.IsPostBack Then

            If Session("Level") = 0 Then
                txtSale.Text = Session("EmpCode")
                txtSale.Enabled = False
            End If

            ' The start date defaults to today, so the first bind shows only orders dated today or
            ' later.
            txtDateStart.SelectedValue = FormatDateTime(Date.Today, DateFormat.ShortDate)

            txtDateStart.SelectedDate = CDate(FormatDateTime(Date.Today, DateFormat.ShortDate))
            BindData()  'Load data from database
        End If
    End Sub

    ''' <summary>
    ''' Turns any value into text, with Nothing becoming an empty string, and doubles each single
    ''' quote so it stays inside the quoted SQL literal, e.g. O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Dim text As String = "" & value
        Return text.Replace("'", "''")
    End Function

    Sub BindData()
        Dim da As New OleDbDataAdapter
        Dim ds As New DataSet                   '//In-Memory Table

        ' The session level sets the base scope: level 0 sees only its own orders, level 1 its own
        ' plus its subordinates', and any other level all orders, optionally narrowed by the
        ' salesperson box.
        Select Case Session("Level")
            Case 0
                strSQL = "Select * from VS4VSO WHERE TSODNo<>''"
                strSQL = strSQL & " AND TSODTEmpCode='" & SqlText(Session("EmpCode")) & "'"
            Case 1

                ' With EmpCode "E1" and box "E2", this builds WHERE ((TSODTEmpCode)='E1') OR
                ' ((TSODTEmpCode)='E2' AND (TARHParent)='E1')), so the box narrows only the
                ' subordinate branch. An empty box leaves every employee whose TARHParent is E1.
                strSQL = "Select VS4VSO.*, VS4TARHolder.TARHParent FROM VS4VSO LEFT JOIN VS4TARHolder ON VS4VSO.TSODTEmpCode = VS4TARHolder.TARHCode WHERE (  ((TSODTEmpCode)='" & SqlText(Session("EmpCode")) & "') OR ("
                If txtSale.Text.Trim <> "" Then
                    strSQL = strSQL & " (TSODTEmpCode)='" & SqlText(txtSale.Text.Trim) & "' AND "
                End If
                strSQL = strSQL & "(VS4TARHolder.TARHParent)='" & SqlText(Session("EmpCode")) & "') )"

            Case Else
                strSQL = "Select * from VS4VSO WHERE TSODNo<>''"
                If txtSale.Text.Trim <> "" Then
                    strSQL = strSQL & " AND (TSODTEmpCode)='" & SqlText(txtSale.Text.Trim) & "' "
                End If
        End Select

        ' Both date bounds are inclusive and apply only when the picker holds a valid date. Each
        ' is converted by CTDATE, formatted by FormatEnglish and wrapped in the same markers on
        ' both sides.
        If IsDate(txtDateStart.SelectedValue) Then
            strSQL = strSQL & " AND TSODDate>=#$" & vs4std.FormatEnglish(vs4std.CTDATE(CStr(txtDateStart.SelectedValue))) & "#$"
        End If

        If IsDate(txtDateEnd.SelectedValue) Then
            strSQL = strSQL & " AND TSODDate<=#$" & vs4std.FormatEnglish(vs4std.CTDATE(CStr(txtDateEnd.SelectedValue))) & "#$"
        End If

        If txtTPS2Code.Text.Trim <> "" Then
            strSQL = strSQL & " AND TPdtTPS2Code='" & SqlText(txtTPS2Code.Text.Trim) & "'"
        End If

        ' This local hides the strWhere field. Index 0 of DLPdt matches the code column and every
        ' other index matches the name column. Index 1 means contains, 2 equals, 3 not equal, and
        ' anything else starts with. For example, index 0 and "AB" gives " AND TSOBTPOSCode Like
        ' 'AB%'".
        Dim strWhere As String = ""
        If txtPdtCode.Text.Trim <> "" Then
            If DLPdt.SelectedIndex = 0 Then
                strWhere = " AND TSOBTPOSCode"
            Else
                strWhere = " AND TSOBPOSName"
            End If

            Select Case DLPdt.SelectedIndex
                Case 1
                    strWhere = strWhere & " Like '%" & SqlText(txtPdtCode.Text.Trim) & "%'"
                Case 2
                    strWhere = strWhere & " ='" & SqlText(txtPdtCode.Text.Trim) & "'"
                Case 3
                    strWhere = strWhere & " <>'" & SqlText(txtPdtCode.Text.Trim) & "'"
                Case Else
                    strWhere = strWhere & " Like '" & SqlText(txtPdtCode.Text.Trim) & "%'"
            End Select
        End If

        strSQL = strSQL & strWhere

        ' Every branch above already ends in a WHERE clause, so these conditions can always be
        ' joined with AND. They keep only approved, uncancelled orders.
        strSQL = strSQL & " AND TSODApproveStatus=1 AND TSODCancelStatus=0"

        ' DLSORT index 1 sorts by product code, 2 by group code, 3 by TSODTARNCode, and anything
        ' else by date. Most choices end with order number and line number so the order's lines
        ' stay together.
        Select Case DLSORT.SelectedIndex
            Case 1
                strSQL = strSQL & " Order By TSOBTPOSCode,TSODDate,TSODNo"
            Case 2
                strSQL = strSQL & " Order By TPdtTPS2Code,TSOBTPOSCode,TSODNo,TSOBLn"
            Case 3
                strSQL = strSQL & " Order By TSODTARNCode,TSODDate,TSODNo,TSOBLn"
            Case Else
                strSQL = strSQL & " Order By TSODDate,TSODNo,TSOBLn"
        End Select

        strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL", False, False)

        objConn.ConnectionString = Session("ConnString")

        With objCmd
            .Connection = objConn
            .CommandText = strSQL
            .CommandType = CommandType.Text
        End With

        da.SelectCommand = objCmd
        ' Fill opens and closes the connection itself when the connection is closed.
        da.Fill(ds)

        ' DataBind raises RowDataBound for each row, and that is what fills dblTotalQty and
        ' dblTotalSale. The totals below must therefore be written after this call.
        GridSOMain.DataSource = ds          '//Bind To Grid
        GridSOMain.DataBind()

        da = Nothing

        objConn.Close()
        objConn = Nothing

        ' The bill box shows the summed line quantities with no decimals, and the sale box shows
        ' the summed VAT-exclusive amounts with two decimals.
        txtTotalBill.Text = FormatNumber(dblTotalQty, 0, TriState.True)
        txtTotalSale.Text = FormatNumber(dblTotalSale, 2, TriState.True)

    End Sub

    Private Sub GridSOMain_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles GridSOMain.RowDataBound

        ' Hover highlighting: mouseout restores white for even row indexes and light grey for odd
        ' ones.
        If e.Row.RowType = DataControlRowType.DataRow Then

            If e.Row.RowIndex Mod 2 = 0 Then
                e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#A7C4F0';")
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='#fff';")
            Else
                e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#A7C4F0';")
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='#F0F0F0';")
            End If

        End If

        Dim lblPdtNamE As Label
        Dim lblTSODVATType, lblTSODVATRate As Label

        Dim lblTSOBQuantity, lblTSOBTUntCode, lblTSOBNetAmount As Label
        Dim strVat As Double
        Dim TSODDate, TSOBTPOSCode, TSODTARNCode, TPdtTPS2Code, TSODTEmpCode As Label

        ' Every FindControl result is checked for Nothing, because the handler runs for all row
        ' types and only data rows hold these controls.
        Dim lnkTSODNo As HyperLink = CType(e.Row.FindControl("lblTSODNo"), HyperLink)
        If Not IsNothing(lnkTSODNo) Then
            lnkTSODNo.Text = e.Row.DataItem("TSODNo")
            ' The link opens the order by passing its number as SONo.
            lnkTSODNo.NavigateUrl = "SaleOrder.aspx?SONo=" & lnkTSODNo.Text
        End If

        TSODDate = CType(e.Row.FindControl("lblTSODDate"), Label)
        If Not IsNothing(TSODDate) Then
            If Not IsDBNull(e.Row.DataItem("TSODDate")) Then
                TSODDate.Text = "" & e.Row.DataItem("TSODDate")
            End If
        End If

        TSODTARNCode = CType(e.Row.FindControl("lblTSODTARNCode"), Label)
        If Not IsNothing(TSODTARNCode) Then
            If Not IsDBNull(e.Row.DataItem("TSODTARNCode")) Then
                TSODTARNCode.Text = "" & e.Row.DataItem("TSODTARNCode")
            End If
        End If

        TSOBTPOSCode = CType(e.Row.FindControl("lblTSOBTPOSCode"), Label)
        If Not IsNothing(TSOBTPOSCode) Then
            If Not IsDBNull(e.Row.DataItem("TSOBTPOSCode")) Then
                TSOBTPOSCode.Text = "" & e.Row.DataItem("TSOBTPOSCode")
            End If
        End If
        TPdtTPS2Code = CType(e.Row.FindControl("lblTPdtTPS2Code"), Label)
        If Not IsNothing(TPdtTPS2Code) Then
            If Not IsDBNull(e.Row.DataItem("TPdtTPS2Code")) Then
                TPdtTPS2Code.Text = "" & e.Row.DataItem("TPdtTPS2Code")
            End If
        End If
        lblPdtNamE = CType(e.Row.FindControl("lblTSOBPOSName"), Label)
        If Not IsNothing(lblPdtNamE) Then
            If Not IsDBNull(e.Row.DataItem("TSOBPOSName")) Then
                lblPdtNamE.Text = "" & e.Row.DataItem("TSOBPOSName")
            End If
        End If

        ' Quantity counts toward the total only when it is not DBNull.
        lblTSOBQuantity = CType(e.Row.FindControl("lblTSOBQuantity"), Label)
        If Not IsNothing(lblTSOBQuantity) Then
            If Not IsDBNull(e.Row.DataItem("TSOBQuantity")) Then
                lblTSOBQuantity.Text = "" & e.Row.DataItem("TSOBQuantity")
                dblTotalQty = dblTotalQty + e.Row.DataItem("TSOBQuantity")
            End If
        End If

        lblTSOBTUntCode = CType(e.Row.FindControl("lblTSOBTUntCode"), Label)
        If Not IsNothing(lblTSOBTUntCode) Then
            If Not IsDBNull(e.Row.DataItem("TSOBTUntCode")) Then
                lblTSOBTUntCode.Text = "" & e.Row.DataItem("TSOBTUntCode")
            End If
        End If

        lblTSODVATType = CType(e.Row.FindControl("lblTSODVATType"), Label)
        If Not IsNothing(lblTSODVATType) Then
            If Not IsDBNull(e.Row.DataItem("TSODVATType")) Then
                lblTSODVATType.Text = FormatNumber(Val("" & e.Row.DataItem("TSODVATType")), 0)
            End If
        End If

        lblTSODVATRate = CType(e.Row.FindControl("lblTSODVATRate"), Label)
        If Not IsNothing(lblTSODVATRate) Then
            If Not IsDBNull(e.Row.DataItem("TSODVATRate")) Then
                lblTSODVATRate.Text = FormatNumber(Val("" & e.Row.DataItem("TSODVATRate")), 2)
            End If
        End If

        lblTSOBNetAmount = CType(e.Row.FindControl("lblTSOBNetAmount"), Label)
        If Not IsNothing(lblTSOBNetAmount) Then
            If Not IsDBNull(e.Row.DataItem("TSOBNetAmount")) Then
                ' When VAT type is 2, the net amount is treated as VAT-inclusive and divided back
                ' out, e.g. 107 at rate 7 gives 107*100/107 = 100. Any other type is used as
                ' stored, and the shown value is what goes into dblTotalSale.
                strVat = Val("" & e.Row.DataItem("TSODVATType"))
                If strVat = 2 Then
                    strVat = Val("" & (e.Row.DataItem("TSOBNetAmount")) * 100 / (100 + Val("" & e.Row.DataItem("TSODVATRate"))))
                Else
                    strVat = Val("" & e.Row.DataItem("TSOBNetAmount"))
                End If
                lblTSOBNetAmount.Text = FormatNumber(strVat, 2)
                dblTotalSale = dblTotalSale + strVat

            End If
        End If

        TSODTEmpCode = CType(e.Row.FindControl("lblTSODTEmpCode"), Label)
        If Not IsNothing(TSODTEmpCode) Then
            If Not IsDBNull(e.Row.DataItem("TSODTEmpCode")) Then
                TSODTEmpCode.Text = e.Row.DataItem("TSODTEmpCode")
            End If
        End If

    End Sub

    Protected Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        BindData()
    End Sub

    ''' <summary>
    ''' Resets the logon flag and employee code in the session, then hands the request to
    ''' default.aspx on the server side.
    ''' </summary>
    Protected Sub btnLogOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLogOn.Click
        Session("Logon") = 0
        Session("EmpCode") = 0
        Server.Transfer("default.aspx")
    End Sub

    Protected Sub btnMainMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMainMenu.Click
        Server.Transfer("MainMenu.aspx")
    End Sub

End Class
