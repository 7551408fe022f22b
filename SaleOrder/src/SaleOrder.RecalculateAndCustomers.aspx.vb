' Recalculates a sales order's line totals, discounts and VAT from the controls in the order grid,
' and handles the confirm, approve, cancel and back buttons, sending a notification mail for
' confirm and approve. It also fills the customer lookup grid. SearchAR appends filter text to the
' shared strSQLWhereAR, then BindDataAR picks a base query by session level, appends that filter,
' and binds GridAR, whose RowDataBound copies each record's columns into row labels. Recalculate
' adds each row's results into TextBox3 (net of line discounts) and TextBox4 (discount sum). It
' then applies the bill discount in TextBox5 and the VAT type to fill TextBox6 and TextBox7.
Imports System.Data.OleDb
Imports System.Web.UI.WebControls

Partial Public Class SaleOrder
    Inherits System.Web.UI.Page

    'สำหรับ ส่ง email

    Protected Sub Recalculate()
        Dim iCodeItem As Integer
        Dim lblCodeBuf1, lblCodeBuf2, lblPriceNumberBuf As Label
        Dim nPriceTotal As Double = 0
        lblCodeBuf1 = New Label
        lblCodeBuf2 = New Label
        lblPriceNumberBuf = New Label
        ' The loop adds into these boxes by parsing their own text, so they must start empty or
        ' totals from an earlier run would carry over.
        TextBox3.Text = ""
        TextBox4.Text = ""

        For i As Integer = 0 To GridSO.Rows.Count - 1
            Dim Discount As TextBox = DirectCast(GridSO.Rows(i).FindControl("lblDisc"), TextBox)
            Dim price As TextBox = DirectCast(GridSO.Rows(i).FindControl("lblPriceShow"), TextBox)
            Dim Pricex As Label = DirectCast(GridSO.Rows(i).FindControl("lblPriceNotShow"), Label)
            Dim Quantity As TextBox = DirectCast(GridSO.Rows(i).FindControl("lblQTY"), TextBox)
            Dim total As Label = DirectCast(GridSO.Rows(i).FindControl("lblTotal"), Label)
            Dim DiscountNumber As Label = DirectCast(GridSO.Rows(i).FindControl("lblDiscNumber"), Label)
            Dim PayType As Label = DirectCast(GridSO.Rows(i).FindControl("lblPayType"), Label)
            Dim PayTypeDropDL As DropDownList = DirectCast(GridSO.Rows(i).FindControl("lblPayTypeDP"), DropDownList)

            Dim Code As Label = DirectCast(GridSO.Rows(i).FindControl("lblCode"), Label)
            Dim CodeDropDL As DropDownList = DirectCast(GridSO.Rows(i).FindControl("lblCodeDP"), DropDownList)

            ' Resets the row's code label to the part of the selected code entry before its first
            ' "/"; entries without "/" give an empty code.
            Code.Text = GetPrimary(CodeDropDL.SelectedItem.Text)

            ' Any pay type other than the first entry locks the discount and re-selects the first
            ' code entry whose prefix matches. If two entries share prefix "A01", the earlier one
            ' becomes selected.
            If PayTypeDropDL.SelectedIndex > 0 Then
                Discount.ReadOnly = True
                CodeDropDL.Enabled = True

                For iCodeItem = 0 To CodeDropDL.Items.Count - 1
                    If Code.Text = GetPrimary(CodeDropDL.Items(iCodeItem).Text) Then

                        CodeDropDL.SelectedIndex = iCodeItem
                        Exit For
                    End If

                Next
            Else

                ' With the first pay type the discount stays editable, the code list goes back to
                ' its first entry and is disabled, and the price is redisplayed with two decimals.
                Discount.ReadOnly = False
                CodeDropDL.SelectedIndex = 0
                CodeDropDL.Enabled = False
                price.Text = FormatNumber(price.Text, 2)

            End If

            Dim iLineFactor As Integer
            iLineFactor = PayTypeDropDL.SelectedIndex

            ' iLineFactor is 1 only for the first pay type and 0 otherwise, so other pay types
            ' zero the line's total and discount. Quantity 3 at price 100 gives 300.00 with factor
            ' 1 and 0.00 with factor 0.
            If iLineFactor > 0 Then
                iLineFactor = 0
            Else
                iLineFactor = 1
            End If

            total.Text = FormatNumber(vs4std.StrVal("" & Quantity.Text) * vs4std.StrVal("" & price.Text) * iLineFactor, 2)
            ' The discount text is normalised by bill.ValidDiscountTextList before its amount is
            ' computed, so the row shows the same text that was used.
            Discount.Text = bill.ValidDiscountTextList(Discount.Text, 2)


            ' The discount amount comes from unit price, discount text and quantity, then is
            ' scaled by the line factor.
            DiscountNumber.Text = bill.GetValueDiscountTextList(vs4std.StrVal("" & price.Text),
              Discount.Text, vs4std.StrVal("" & Quantity.Text)) * iLineFactor
            ' The line total is gross minus discount, for example 300 - 30 = 270.00.
            total.Text = FormatNumber((vs4std.StrVal("" & total.Text) - vs4std.StrVal("" & DiscountNumber.Text)) * iLineFactor, 2)

            ' FormatNumber writes group separators and Val stops at the first comma, so commas are
            ' stripped first; unstripped, "1,234.00" would add only 1.
            TextBox3.Text = Val(Replace(TextBox3.Text, ",", "")) + Val(Replace(total.Text, ",", ""))
            TextBox4.Text = Val(Replace(TextBox4.Text, ",", "")) + Val(Replace(DiscountNumber.Text, ",", ""))


        Next

        ' nPriceTotal now holds the sum of line totals after line discounts, before the bill
        ' discount.
        nPriceTotal = Val(Replace(TextBox3.Text, ",", ""))
        TextBox3.Text = FormatNumber((nPriceTotal), 2)

        TextBox4.Text = FormatNumber(Val(Replace(TextBox4.Text, ",", "")), 2)
        TextBox5.Text = bill.ValidDiscountTextList(TextBox5.Text, 2) '--------==ค่าใน 5
        ' The bill discount is worked out against the net total with quantity 1. TextBox3 keeps
        ' showing the total before it; only nPriceTotal is reduced.
        Dim DiscountCash As Double = bill.GetValueDiscountTextList(
        vs4std.StrVal("" & TextBox3.Text),
          TextBox5.Text, 1) 'cal discout number
        nPriceTotal = nPriceTotal - DiscountCash

        Dim VatRate As Double = vs4std.StrVal("" & txtVATRate.Text)
        ' Index 0 means no VAT, index 1 adds VAT on top, any other index treats the total as
        ' VAT-inclusive. At rate 7 and net 1000, case 1 gives VAT 70.00 and grand total 1070.00,
        ' while the last case gives 1000*7/107 = 65.42 with the grand total left at 1000.00.
        Select Case ddlVATType.SelectedIndex
            Case 0

                TextBox6.Text = "0.00"
                TextBox7.Text = FormatNumber(nPriceTotal, 2)
            Case 1

                TextBox6.Text = FormatNumber(nPriceTotal * (VatRate / 100), 2)
                TextBox7.Text = FormatNumber(nPriceTotal + (nPriceTotal * (VatRate / 100)), 2)
            Case Else
                TextBox6.Text = FormatNumber(nPriceTotal * (VatRate / (100 + VatRate)), 2)
                TextBox7.Text = FormatNumber(nPriceTotal, 2)

        End Select
    End Sub

    Protected Sub btnUpdate5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate5.Click
        ' Buttons, mail and message are only handled after UpdateConfirm returns True; the mail
        ' fields are page members shared by the approve handler.
        If Not UpdateConfirm(1) Then Exit Sub
        Setbuttons()
        mailSubj = "ยืนยัน SO เลขที่ : " + txtSaleNo.Text
        Mailbody = "เอกสารได้รับการยืนยันแล้ว <br>"
        Call sendMail(MailFrom, MailTO, mailSubj, Mailbody, "", MailSMTP, mailPW)
        lblMessage.Text = "ยืนยันเอกสารเรียบร้อยแล้ว"
    End Sub

    Protected Sub btnUpdate7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate7.Click
        If Not UpdateConfirm(2) Then Exit Sub
        Setbuttons()
        mailSubj = "อนุมัติ SO เลขที่ : " + txtSaleNo.Text
        Mailbody = "เอกสารได้รับการอนุมัติแล้ว <br>"
        Call sendMail(MailFrom, MailTO, mailSubj, Mailbody, "", MailSMTP, mailPW)
        lblMessage.Text = "อนุมัติเอกสารเรียบร้อยแล้ว"
    End Sub

    Protected Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        chkUpdate()
    End Sub

    Protected Sub btnUpdate9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpdate9.Click
        ' Server.Transfer runs the main page within the same request, so the browser address stays
        ' on this page.
        Server.Transfer("SaleOrderMain.aspx")
    End Sub

    ''' <summary>
    ''' FindControl returns Nothing on rows without these labels, such as the header, so DataItem is
    ''' only read where a label exists; the code column is copied without a DBNull check.
    ''' </summary>
    Private Sub GridFreeCode_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles GridFreeCode.RowDataBound
        Dim lblTFreCode As Label = DirectCast(e.Row.FindControl("lblTFreCode"), Label)
        If Not IsNothing(lblTFreCode) Then lblTFreCode.Text = e.Row.DataItem("TFreCode")

        Dim lblTFreName As Label = DirectCast(e.Row.FindControl("lblTFreName"), Label)
        If Not IsNothing(lblTFreName) Then
            If Not IsDBNull(e.Row.DataItem("TFreName")) Then lblTFreName.Text = e.Row.DataItem("TFreName")
        End If
    End Sub

    ''' <summary>
    ''' Copies the code column into the row's label on rows that contain it.
    ''' </summary>
    Private Sub GridWelfare_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles GridWelfare.RowDataBound
        Dim lblTARWCode As Label = DirectCast(e.Row.FindControl("lblTARWCode"), Label)
        If Not IsNothing(lblTARWCode) Then lblTARWCode.Text = e.Row.DataItem("TARWCode")

        Dim LBL As Label = DirectCast(e.Row.FindControl("lblTARWCode"), Label)
        If Not IsNothing(LBL) Then
            If Not IsDBNull(e.Row.DataItem("TARWCode")) Then LBL.Text = e.Row.DataItem("TARWCode")
        End If
    End Sub


    ''' <summary>
    ''' Copies the code column into the row's label on rows that contain it.
    ''' </summary>
    Private Sub GridCampaign_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles GridCampaign.RowDataBound
        Dim lblTRCACode As Label = DirectCast(e.Row.FindControl("lblTRCACode"), Label)
        If Not IsNothing(lblTRCACode) Then lblTRCACode.Text = e.Row.DataItem("TRCACode")

        Dim LBL As Label = DirectCast(e.Row.FindControl("lblTRCACode"), Label)
        If Not IsNothing(LBL) Then
            If Not IsDBNull(e.Row.DataItem("TRCACode")) Then LBL.Text = e.Row.DataItem("TRCACode")
        End If
    End Sub

    Protected Sub btnUpdate8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate8.Click
        ' Unlike confirm and approve, cancelling sends no mail.
        If Not UpdateConfirm(3) Then Exit Sub
        Setbuttons()
        lblMessage.Text = "ยกเลิกเอกสารเรียบร้อยแล้ว"
    End Sub

    ' function getprimary
    Function GetPrimary(ByVal v As String) As String
        ' Returns the text before the first "/", so "A01/Widget" gives "A01" and "Widget" with no
        ' slash gives "".
        If InStr(v, "/") <> 0 Then
            GetPrimary = Left(v, InStr(v, "/") - 1)
        Else
            GetPrimary = ""
        End If
    End Function


    Public Sub BindDataAR()
        '--ส่วนกำหนดการ เรียกใช้ และ เปิด ฐานข้อมูล 
        Dim connectionAccess As New OleDbConnection()
        Dim commandAccess As New OleDbCommand()
        Dim adapterAccess As New OleDbDataAdapter()
        Dim dataSetAccess As New DataSet()
        Dim UseEmpCode As Boolean = False
        ' Level 0 lists customers linked to the session's employee code; level 1 lists customers
        ' whose sales code has a holder parent equal to that code; any other level lists every
        ' customer with a non-empty code.
        Select Case Session("Level")
            Case 0
                strSQL = "Select VS4TAR2.* ,VS4TAR.* from VS4TAR"
                strSQL += " Left Join  VS4TAR2 on VS4TAR.TARNCode=VS4TAR2.TAR2TARNCode "
                ' Filtering on a VS4TAR2 column in WHERE drops the unmatched rows the left join
                ' would keep, so only linked customers remain.
                strSQL += " Where  VS4TAR2.TAR2SaleCode=?"
                UseEmpCode = True
            Case 1
                strSQL = "SELECT VS4TAR.*, VS4TAR2.*, VS4TARHolder.*, VS4TARHolder.TARHParent " _
                       & "FROM (VS4TAR INNER JOIN VS4TAR2 ON VS4TAR.TARNCode = VS4TAR2.TAR2TARNCode) INNER JOIN VS4TARHolder ON VS4TAR2.TAR2SaleCode = VS4TARHolder.TARHCode " _
                       & "WHERE (((VS4TARHolder.TARHParent)=?))"
                UseEmpCode = True
            Case Else
                strSQL = "Select VS4TAR2.* ,VS4TAR.* from VS4TAR"
                strSQL += " Left Join  VS4TAR2 on VS4TAR.TARNCode=VS4TAR2.TAR2TARNCode "
                strSQL += " Where  TARNCode<>''"
        End Select

        connectionAccess.ConnectionString = Session("ConnString")
        With commandAccess
            .Connection = connectionAccess
            ' strSQLWhereAR holds clauses that each begin with " AND ", so it extends whichever
            ' WHERE the level chose.
            .CommandText = strSQL & strSQLWhereAR & " ORDER BY TARNCode"
            .CommandType = CommandType.Text
            ' OleDb binds "?" placeholders by position and ignores parameter names; each query
            ' that uses a parameter has exactly one "?".
            If UseEmpCode Then .Parameters.AddWithValue("@EmpCode", "" & Session("EmpCode"))
        End With
        adapterAccess.SelectCommand = commandAccess
        ' Fill opens a closed connection and closes it again when done, so no explicit Open is
        ' needed.
        adapterAccess.Fill(dataSetAccess)
        GridAR.DataSource = dataSetAccess
        GridAR.DataBind()
        adapterAccess = Nothing
        connectionAccess.Close()
        connectionAccess = Nothing
    End Sub

    Public Sub ShowPageCommand(ByVal s As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs)
        ' The grid keeps no data across postbacks, so each page change runs the query again;
        ' strSQLWhereAR is a page field and starts empty on each request, so the filter is
        ' built again from the search boxes.
        GridAR.PageIndex = e.NewPageIndex
        SearchAR()
    End Sub

    Private Sub GridAR_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles GridAR.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then
            ' Even and odd data rows share the hover colour but return to different backgrounds,
            ' keeping alternate row shading after the pointer leaves.
            If e.Row.RowIndex Mod 2 = 0 Then
                'สีแถว A  
                e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#A7C4F0';")
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='#fff';")
            Else ' สีแถว B
                e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#A7C4F0';")
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='#F0F0F0';")
            End If
        End If

        'Find labels.
        Dim lblTARNCode As Label = DirectCast(e.Row.FindControl("lblTARNCode"), Label)
        If Not IsNothing(lblTARNCode) Then
            lblTARNCode.Text = e.Row.DataItem("TARNCode")
            ' BufHyperLink is overwritten for every bound row, so after binding it holds the query
            ' string for the last row.
            BufHyperLink = "ARCode=" & e.Row.DataItem("TARNCode")
        End If

        Dim lblTARNName As Label = DirectCast(e.Row.FindControl("lblTARNName"), Label)
        If Not IsNothing(lblTARNName) Then
            If Not IsDBNull(e.Row.DataItem("TARNName")) Then lblTARNName.Text = e.Row.DataItem("TARNName")
        End If

        Dim lblAddress As Label = DirectCast(e.Row.FindControl("lblAddress"), Label)
        If Not IsNothing(lblAddress) Then
            If Not IsDBNull(e.Row.DataItem("TARNAddressBill")) Then lblAddress.Text = e.Row.DataItem("TARNAddressBill")
        End If

        Dim lblTel As Label = DirectCast(e.Row.FindControl("lblTel"), Label)
        If Not IsNothing(lblTel) Then
            If Not IsDBNull(e.Row.DataItem("TARNPhone")) Then lblTel.Text = e.Row.DataItem("TARNPhone")
        End If

        Dim lblAR2SaleCode As Label = DirectCast(e.Row.FindControl("lblAR2SaleCode"), Label)
        If Not IsNothing(lblAR2SaleCode) Then
            If Not IsDBNull(e.Row.DataItem("TAR2SaleCode")) Then lblAR2SaleCode.Text = e.Row.DataItem("TAR2SaleCode")
        End If

        Dim lblPriceChannel As Label = DirectCast(e.Row.FindControl("lblPriceChannel"), Label)
        If Not IsNothing(lblPriceChannel) Then
            If Not IsDBNull(e.Row.DataItem("TARNPriceChannel")) Then lblPriceChannel.Text = e.Row.DataItem("TARNPriceChannel")
            ' A customer without a price channel is shown with channel 1.
            If lblPriceChannel.Text = "" Then lblPriceChannel.Text = 1
        End If

        Dim lblTARNDiscount As Label = DirectCast(e.Row.FindControl("lblTARNDiscount"), Label)
        If Not IsNothing(lblTARNDiscount) Then
            If Not IsDBNull(e.Row.DataItem("TARNDiscount")) Then lblTARNDiscount.Text = e.Row.DataItem("TARNDiscount")
        End If

        Dim lblTARNContactName As Label = DirectCast(e.Row.FindControl("lblTARNContactName"), Label)
        If Not IsNothing(lblTARNContactName) Then
            If Not IsDBNull(e.Row.DataItem("TARNContactName")) Then lblTARNContactName.Text = e.Row.DataItem("TARNContactName")
        End If

        Dim LblTARNCreditDay As Label = DirectCast(e.Row.FindControl("lblTARNCreditDay"), Label)
        If Not IsNothing(LblTARNCreditDay) Then
            LblTARNCreditDay.Attributes.Add("style", "text-align:right")
            If Not IsDBNull(e.Row.DataItem("TARNCreditDay")) Then LblTARNCreditDay.Text = e.Row.DataItem("TARNCreditDay")
        End If
    End Sub

    Protected Sub SearchAR()
        ' Quotes in the sales code are doubled so the value stays one SQL string literal.
        If txtSale.Text <> "" Then strSQLWhereAR = strSQLWhereAR & " AND TAR2SaleCode='" & Replace(txtSale.Text, "'", "''") & "'"
        '---ส่วนการสร้าง Additional where   
        Dim CutQueryWhere As String
        If txtARSearch.Text.Trim = "" Then
            CutQueryWhere = ""
        Else

            ' The first DRJOINAR entry requires every search term to match (AND); any other entry
            ' accepts any term (OR). "  OR " has two leading spaces so both joiners are five
            ' characters long for the trimming step below.
            If DRJOINAR.SelectedIndex = 0 Then
                CutQueryWhere = " AND "
            Else
                CutQueryWhere = "  OR "
            End If


            Dim I_Loop As Integer
            Dim Sr_NoParse As String
            Dim L_Split() As String
            Dim Sr_Query As String
            Dim Sr_Where As String
            'สำหรับ ตัดช่องว่าง มากกว่า 1 เป็น 1 
            Sr_NoParse = txtARSearch.Text.Trim


            ' Twenty passes of replacing double spaces with one collapse any realistic run of
            ' spaces, so splitting yields no empty terms between words.
            For I_Loop = 1 To 20
                Sr_NoParse = Replace(Sr_NoParse, "  ", " ")
            Next

            ' Quotes are dropped, "*" becomes the SQL "%" wildcard, and spaces become commas, so
            ' both spaces and commas separate terms.
            Sr_NoParse = Replace(Sr_NoParse, "'", "")
            Sr_NoParse = Replace(Sr_NoParse, "*", "%")
            Sr_NoParse = Replace(Sr_NoParse, " ", ",")
            'สำหรรับ ตัดช่องว่างที่เป็น 1 ออกจากกัน 
            L_Split = Split(Sr_NoParse, ",")
            I_Loop = UBound(L_Split)  'ขนาด Array
            Sr_Where = ""
            'วน Loop เพื่อทำคำถามทั้งหมด
            For I_Loop = 0 To UBound(L_Split)
                Sr_Query = ""
                If Trim(L_Split(I_Loop)) <> "" Then
                    Sr_Query = Sr_Query & " OR TARNCode LIKE '" & Trim(L_Split(I_Loop)) & "%'"
                    Sr_Query = Sr_Query & " OR TARNName LIKE '" & Trim(L_Split(I_Loop)) & "%'"
                    Sr_Query = Sr_Query & " OR TARNAddressBill LIKE '" & Trim(L_Split(I_Loop)) & "%'"
                    Sr_Query = Sr_Query & " OR TARNPhone LIKE '" & Trim(L_Split(I_Loop)) & "%'"
                End If
                '--- ถ้าเป็น OR จัดให้อยู่ในวงเล็บ
                If Left(Sr_Query, 4) = " OR " Then Sr_Query = " (" & Right(Sr_Query, Len(Sr_Query) - 4) & " ) "
                If Sr_Query <> "" Then Sr_Where = CutQueryWhere & Sr_Query & Sr_Where
            Next
            '--- ถ้าเป็น  OR หรือ AND การ ตัดให้อยู่ในวงเล็บ
            If Left(Sr_Where, 5) = "  OR " Or Left(Sr_Where, 5) = " AND " Then Sr_Where = " (" & Right(Sr_Where, Len(Sr_Where) - 4) & " ) "
            CutQueryWhere = Sr_Where
            If CutQueryWhere <> "" Then
                CutQueryWhere = " AND " & CutQueryWhere
            End If
        End If
        ' The filter is appended to whatever strSQLWhereAR already holds, after the sales code
        ' clause added above.
        strSQLWhereAR &= CutQueryWhere

        BindDataAR()
    End Sub
End Class
