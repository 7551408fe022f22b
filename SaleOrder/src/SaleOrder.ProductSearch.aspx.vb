' Code-behind for the sale order page that handles product search, customer selection and the two
' product grids. SearchPdt turns the search box text into a parameterised LIKE filter, appends it
' to strSQLWherePdt and stores the matching values in pdtSearchValues. BindDataPdt then binds
' those values in the same order, after the optional customer parameter. Picking a customer in
' GridAR fills the header fields and session values, then copies the customer discount into the
' order rows through ChangeARname. BindDataPdtTemp loads the selected lines from either the saved
' order or the temporary table, depending on Session("RUNMODE"), and the row-bound handler formats
' them.
Imports System.Collections.Generic
Imports System.Web.UI.WebControls
Imports Syrono.VS4Database.DatabaseObject
Imports Syrono.DraneNix.StandardObject

Partial Public Class SaleOrder
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Values for the ? placeholders that SearchPdt adds, kept in placeholder order; ASP.NET builds
    ''' a new page instance per request, so the list starts empty on each request.
    ''' </summary>
    Private pdtSearchValues As New List(Of String)

    ' สำหรับ Search  Pdt
    Protected Sub SearchPdt()
        Dim strPdt As String
        ' A blank search box adds no filter text, but the grid is still rebound.
        If txtPdtCode.Text.Trim = "" Then
            strPdt = ""
        Else
            Dim aryItemCode() As String
            Dim i As Integer
            Dim strAndOr As String
            Dim strTemp As String
            Dim strTermClause As String
            Dim string_Item As String
            Dim strAnd As String
            Dim strTerm As String
            Dim lstValues As New List(Of String)
            ' Index 0 joins terms with AND and any other index joins them with OR; "  OR " has two
            ' leading spaces so both joiners are five characters long, which the prefix check
            ' further down relies on.
            If DRJOINPDT.SelectedIndex = 0 Then   'And
                strAndOr = " AND "
            Else   'OR
                strAndOr = "  OR "
            End If
            string_Item = txtPdtCode.Text.Trim
            ' Each pass shrinks a run of spaces to about half its length; empty items left after
            ' splitting are skipped anyway.
            For i = 1 To 20
                string_Item = Replace(string_Item, "  ", " ")
            Next
            ' Apostrophes are dropped, * becomes the SQL wildcard %, and both spaces and commas
            ' separate terms.
            string_Item = Replace(string_Item, "'", "")
            string_Item = Replace(string_Item, "*", "%")
            string_Item = Replace(string_Item, " ", ",")
            aryItemCode = Split(string_Item, ",")
            i = UBound(aryItemCode)
            strTemp = ""
            ' Each term is prepended to strTemp, so later terms come first in the SQL; InsertRange
            ' at 0 puts their three values first too, keeping parameter order equal to placeholder
            ' order. For example, "ab cd" with AND gives " AND (cd tests) AND (ab tests)" and the
            ' values cd%,cd%,cd%,ab%,ab%,ab%.
            For i = 0 To UBound(aryItemCode)
                strTermClause = ""
                If Trim(aryItemCode(i)) <> "" Then
                    ' The trailing % makes each term a prefix match against product code, name and
                    ' unit code.
                    strTerm = Trim(aryItemCode(i)) & "%"
                    strTermClause = strTermClause + " OR TPLPTPOSCode LIKE ?"
                    strTermClause = strTermClause + " OR TPLPName LIKE ?"
                    strTermClause = strTermClause + " OR TPLPTUntCode LIKE ?"
                    lstValues.InsertRange(0, New String() {strTerm, strTerm, strTerm})
                End If
                ' Drops the leading " OR " and wraps one term's three LIKE tests in parentheses.
                If Left(strTermClause, 4) = " OR " Then
                    strTermClause = " (" & Right(strTermClause, Len(strTermClause) - 4) & " ) "
                End If
                If strTermClause <> "" Then
                    strTemp = strAndOr & strTermClause & strTemp
                End If
            Next
            ' Cutting four characters off the leading five-character joiner leaves a single space,
            ' and the whole term list is then wrapped in one pair of parentheses.
            If Left(strTemp, 5) = "  OR " Or Left(strTemp, 5) = " AND " Then
                strTemp = " (" & Right(strTemp, Len(strTemp) - 4) & " ) "
            End If
            strPdt = strTemp
            ' If every term was empty, for example input made only of apostrophes or commas, no
            ' filter and no values are added.
            If strPdt <> "" Then
                strPdt = " AND " & strPdt
                pdtSearchValues.AddRange(lstValues)
            End If
        End If
        ' The new fragment is appended to the existing strSQLWherePdt rather than replacing it.
        strSQLWherePdt = strSQLWherePdt & strPdt
        BindDataPdt()
    End Sub

    ' Bind Grid GridAR
    Protected Sub btnAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAR.Click
        ' Switches from the order panel to the customer list.
        panelSO.Visible = False
        pAR.Visible = True
        BindDataAR()
    End Sub
    'Change ARname
    Sub ChangeARname()
        ' Clears TextBox3 and TextBox4, then puts the discount in txtgetDisc into the lblDisc box
        ' of each order row.
        Dim txtDisc As TextBox
        ' Discounts are copied only when the order grid has at least one row.
        If GridSO.Rows.Count > 0 Then
            TextBox3.Text = ""
            TextBox4.Text = ""
            For i As Integer = 0 To GridSO.Rows.Count - 1
                Dim lblItemNumber As CheckBox = CType(GridSO.Rows(i).FindControl("lblItemNumber"), CheckBox)
                txtDisc = CType(GridSO.Rows(i).FindControl("lblDisc"), TextBox)
                If Not IsNothing(lblItemNumber) Then
                    ' Only rows whose lblItemNumber checkbox exists and has non-empty text receive
                    ' the discount.
                    If lblItemNumber.Text <> "" Then
                        txtDisc.Text = txtgetDisc.Text
                    End If
                End If
            Next
        End If
    End Sub
    ' ปิด GridAR Selected
    Private Sub GridAR_RowDeleting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewDeleteEventArgs) Handles GridAR.RowDeleting
        ' The grid's Delete command serves as "choose this customer": nothing is removed; the
        ' row's values are read and the order panel is shown again.
        pAR.Visible = False
        panelSO.Visible = True
        Dim lblTARNCode As Label = CType(GridAR.Rows(e.RowIndex).FindControl("lblTARNCode"), Label)
        Dim lblTARNName As Label = CType(GridAR.Rows(e.RowIndex).FindControl("lblTARNName"), Label)
        Dim lblTARNAddress As Label = CType(GridAR.Rows(e.RowIndex).FindControl("lblTARNAddressBill"), Label)
        Dim lblTel As Label = CType(GridAR.Rows(e.RowIndex).FindControl("lblTel"), Label)
        Dim lblPriceChannel As Label = CType(GridAR.Rows(e.RowIndex).FindControl("lblPriceChannel"), Label)
        Dim lblTARNDiscount As Label = CType(GridAR.Rows(e.RowIndex).FindControl("lblTARNDiscount"), Label)
        Dim lblTARNContactName As Label = CType(GridAR.Rows(e.RowIndex).FindControl("lblTARNContactName"), Label)
        Dim lblTARNCreditDay As Label = CType(GridAR.Rows(e.RowIndex).FindControl("lblTARNCreditDay"), Label)

        txtARCode.Text = lblTARNCode.Text
        Session("PriceChannel") = vs4std.StrInt("" & lblPriceChannel.Text, -1)
        Session("DiscountAR") = lblTARNDiscount.Text
        ' The address is read from VS4TAR by customer code through vs4dbl.GetFieldText, not from
        ' the grid's address label.
        Session("Address") = vs4dbl.GetFieldText("", 0, "TARNCode", lblTARNCode.Text, "TARNAddressBill", "VS4TAR", Session("ConnString"))
        txtARName.Text = lblTARNName.Text
        txtCredit.Text = lblTARNCreditDay.Text
        txtAddress.Text = Session("Address")
        ' txtgetDisc must be filled before ChangeARname runs, because that method copies it into
        ' the order rows.
        txtgetDisc.Text = Session("DiscountAR")
        ChangeARname()
    End Sub

    'BindDataPdt
    Sub BindDataPdt()
        Dim objConn As New System.Data.OleDb.OleDbConnection
        Dim objCmd As New System.Data.OleDb.OleDbCommand
        Dim objDA As New System.Data.OleDb.OleDbDataAdapter
        Dim objDS As New DataSet
        ' The base query keeps only price rows that have a product code.
        strSQL = "Select * from VS4TPOSLastPrice Where TPLPTPOSCode<>''"
        ' With a customer code, rows for that customer and rows with no customer are shown;
        ' without one, only rows with no customer.
        If txtARCode.Text <> "" Then
            strSQL = strSQL & " AND (TPLPTARNCode=? OR TPLPTARNCode='' OR  TPLPTARNCode IS NULL)"
            ' OleDb binds ? placeholders by position, not by name, so this parameter must be added
            ' before the search values because its placeholder comes first in the text.
            objCmd.Parameters.AddWithValue("@ARCode", txtARCode.Text)
        Else
            strSQL = strSQL & " AND (TPLPTARNCode=''  OR  TPLPTARNCode IS NULL)"
        End If
        If IsNothing(strSQLWherePdt) Then
            strSQLWherePdt = ""
        End If
        ' Search values are bound only when filter text exists, so placeholder and parameter
        ' counts stay equal.
        If strSQLWherePdt <> "" Then
            For n As Integer = 0 To pdtSearchValues.Count - 1
                objCmd.Parameters.AddWithValue("@Pdt" & n, pdtSearchValues(n))
            Next
        End If
        objConn.ConnectionString = Session("ConnString")
        With objCmd
            .Connection = objConn
            .CommandText = strSQL & strSQLWherePdt & " ORDER BY TPLPTPOSCode"
            .CommandType = CommandType.Text
        End With
        objDA.SelectCommand = objCmd
        ' Fill opens the closed connection itself and closes it again when it finishes.
        objDA.Fill(objDS)
        GridPdt.DataSource = objDS
        GridPdt.DataBind()
        objDA = Nothing
        objConn.Close()
        objConn = Nothing
    End Sub

    Sub BindDataPdtTemp()
        Dim objConn As New System.Data.OleDb.OleDbConnection
        Dim objCmd As New System.Data.OleDb.OleDbCommand
        Dim objDA As New System.Data.OleDb.OleDbDataAdapter
        Dim objDS As New DataSet
        ' In any mode other than ADD, the saved lines of the current sale number come from
        ' VS4TSOMB; in ADD mode, the temporary table on the second connection is read.
        If Session("RUNMODE") <> "ADD" Then
            strSQL = " Select * from VS4TSOMB"
            objConn.ConnectionString = Session("ConnString")
            strSQLWhere = " Where TSOBTSODNo =?"
            objCmd.Parameters.AddWithValue("@SaleNo", txtSaleNo.Text)
        Else
            strSQL = " Select * from VS4TTempSO"
            ' In ADD mode strSQLWhere is used as it stands and is not set here.
            objConn.ConnectionString = Session("ConnString2")
        End If
        With objCmd
            .Connection = objConn
            .CommandText = strSQL & strSQLWhere
            .CommandType = CommandType.Text
        End With
        objDA.SelectCommand = objCmd
        objDA.Fill(objDS)
        GridPdtSelect.DataSource = objDS
        GridPdtSelect.DataBind()
        objDA = Nothing
        objConn.Close()
        objConn = Nothing
    End Sub
    'Change First pgae First Hide
    Sub ShowPageCommandGridPdtSelect(ByVal s As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs)
        ' The page index is set before rebinding so that the requested page is the one shown.
        GridPdtSelect.PageIndex = e.NewPageIndex
        BindDataPdtTemp()
    End Sub
    'Change First pgae First Hide
    Sub ShowPageCommandGridPdt(ByVal s As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs)
        GridPdt.PageIndex = e.NewPageIndex
        ' The search is run again from the current search text, which rebuilds the filter and
        ' rebinds GridPdt.
        SearchPdt()
    End Sub
    ' สี Grid สลับสี
    Private Sub GridPdtselect_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles GridPdtSelect.RowDataBound
        ' Hovering highlights a data row; on mouse out, even rows return to white and odd rows to
        ' light gray.
        If e.Row.RowType = DataControlRowType.DataRow Then
            If e.Row.RowIndex Mod 2 = 0 Then
                e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#A7C4F0';")
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='" & "" & "#fff" & "';")
            Else

                e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#A7C4F0';")
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='" & "" & "#F0F0F0" & "';")
            End If

        End If
        ' FindControl returns Nothing in rows without these controls, such as header and footer
        ' rows, hence the checks below.
        Dim lblTPLPTPOSCode As Label = CType(e.Row.FindControl("lblSelect2"), Label)
        Dim lblTPLPName As Label = CType(e.Row.FindControl("lblTPLPName"), Label)
        Dim lblTPLPPrice As Label = CType(e.Row.FindControl("lblPrice"), Label)
        Dim lblTPLPTUnt As Label = CType(e.Row.FindControl("lblUM"), Label)

        ' Both branches read the same TSOB columns; only ADD mode also right-aligns the price.
        If Session("RUNMODE") <> "ADD" Then
            If Not IsNothing(lblTPLPTPOSCode) Then
                lblTPLPTPOSCode.Text = e.Row.DataItem("TSOBTPOSCode")
            End If
            If Not IsNothing(lblTPLPName) Then
                If Not IsDBNull(e.Row.DataItem("TSOBPOSName")) Then
                    lblTPLPName.Text = e.Row.DataItem("TSOBPOSName")
                End If
                lblTPLPName.Width = 150
                lblTPLPName.BorderStyle = BorderStyle.None
            End If
            If Not IsNothing(lblTPLPPrice) Then
                If Not IsDBNull(e.Row.DataItem("TSOBPrice")) Then
                    ' FormatNumber shows two decimals, so 12.5 appears as 12.50.
                    lblTPLPPrice.Text = FormatNumber(e.Row.DataItem("TSOBPrice"), 2)
                End If
            End If
            If Not IsNothing(lblTPLPTUnt) Then
                If Not IsDBNull(e.Row.DataItem("TSOBTUntCode")) Then
                    lblTPLPTUnt.Text = e.Row.DataItem("TSOBTUntCode")
                End If
            End If
        Else
            If Not IsNothing(lblTPLPTPOSCode) Then
                lblTPLPTPOSCode.Text = e.Row.DataItem("TSOBTPOSCode")
            End If
            If Not IsNothing(lblTPLPName) Then
                If Not IsDBNull(e.Row.DataItem("TSOBPOSName")) Then
                    lblTPLPName.Text = e.Row.DataItem("TSOBPOSName")
                End If
                lblTPLPName.Width = 150
                lblTPLPName.BorderStyle = BorderStyle.None
            End If
            If Not IsNothing(lblTPLPPrice) Then
                lblTPLPPrice.Attributes.Add("style", "text-align:right")
                If Not IsDBNull(e.Row.DataItem("TSOBPrice")) Then
                    lblTPLPPrice.Text = FormatNumber(e.Row.DataItem("TSOBPrice"), 2)
                End If
            End If
            If Not IsNothing(lblTPLPTUnt) Then
                If Not IsDBNull(e.Row.DataItem("TSOBTUntCode")) Then
                    lblTPLPTUnt.Text = e.Row.DataItem("TSOBTUntCode")
                End If
            End If
        End If
    End Sub


End Class
