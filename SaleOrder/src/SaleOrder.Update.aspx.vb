Imports System
Imports System.Text
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.Page

Imports vs4std = Syrono.DraneNix.StdFunctions
Imports vs4dbl = Syrono.VS4Database.DBLFunctions
Imports bill = Syrono.DraneNix.BillFunctions
Imports System.Data.OleDb
Imports System.Web.UI.HtmlTextWriter
Imports System.Net.Mail
Imports System.IO.StringWriter
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Web
Imports CrystalDecisions.Shared
Imports CrystalDecisions
Imports System.Drawing.Color


Partial Public Class SaleOrder
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Saves the whole order in one transaction on objConn2. In edit mode it first removes the
    ''' stored item and delivery rows; in add mode it first creates a bare header row. It then fills
    ''' the header with two UPDATEs and rebuilds the item and delivery rows from the checked rows of
    ''' GridSO. It ends by setting objConn2 to Nothing, so only one call to this or UpdateConfirm
    ''' can succeed per request.
    ''' </summary>
    Protected Sub Update()
        Image2.Visible = True
        objConn2.ConnectionString = Session("ConnString")
        objConn2.Open()
        ' OLE DB needs every command on a connection with an open transaction to carry that
        ' transaction, so objCmd2 is bound to Trans before any statement runs.
        Trans = objConn2.BeginTransaction(IsolationLevel.ReadCommitted)
        Try
            With objCmd2
                .Connection = objConn2
                .Transaction = Trans
                .CommandType = CommandType.Text

            End With
            ' Any mode other than ADD deletes the stored delivery rows and item rows for the
            ' order. The loop below recreates them from the grid, so a row left unchecked is
            ' dropped from the order on save.
            If Session("RUNMODE") <> "ADD" Then
                strSQL = "DELETE FROM VS4TSODelivery WHERE TMDSTSOBTSODNO='" & Session("SONo") & "'"
                strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL")
                objCmd2.CommandText = strSQL
                objCmd2.ExecuteNonQuery()
                strSQL = "DELETE FROM VS4TSOMB WHERE TSOBTSODNO='" & Session("SONo") & "'"
                strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL")
                objCmd2.CommandText = strSQL
                objCmd2.ExecuteNonQuery()
            End If

            ' In ADD mode the order number is read from txtSaleNo after GETCode runs and copied
            ' into Session("SONo"), which every header statement below filters on.
            If Session("RUNMODE") = "ADD" Then
                GETCode()
                Session("SONo") = txtSaleNo.Text
                ' Only the key and code columns are inserted here. The UPDATE that follows writes
                ' the full header, so both modes share one path once a row exists.
                strSQL = "INSERT INTO VS4TSO (TSODNo,TSODTARNCode,TSODTEmpCode,TSODTSBkCode,TSODTRCACode,TSODTPrjCode,TSODType) VALUES ('" & Session("SONo") & "','" & txtARCode.Text.Replace("'", "''") & "','" & Session("EmpCode") & "','" & DefaultBook & "','" & DefaultCampaign & "','" & DefaultProject & "',0" & ")"
                strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL")
                objCmd2.CommandText = strSQL
                objCmd2.ExecuteNonQuery()
            End If
            strSQL = "UPDATE VS4TSO SET "
            strSQL = strSQL & "TSODNo='" & Session("SONo") & "'"
            strSQL = strSQL & ",TSODTARNCode='" & txtARCode.Text.Replace("'", "''") & "'"
            strSQL = strSQL & ",TSODTEmpCode='" & Session("EmpCode") & "'"
            strSQL = strSQL & ",TSODSaleName='" & Session("EmpName") & "'"
            strSQL = strSQL & ",TSODTSBkCode='" & DefaultBook & "'"
            strSQL = strSQL & ",TSODTRCACode='" & DefaultCampaign & "'"
            strSQL = strSQL & ",TSODTPrjCode='" & DefaultProject & "'"
            strSQL = strSQL & ",TSODTBraCode='" & ActiveBranchCode & "'"
            strSQL = strSQL & ",TSODType=0"
            ' The order date falls back to today when txtSaleDate holds no parseable date.
            Dim SoDate As Date
            If IsDate(txtSaleDate.Text) Then
                SoDate = txtSaleDate.Text
            Else
                SoDate = Date.Today
            End If

            strSQL = strSQL & ",TSODDate=#$" & vs4std.FormatEnglish(SoDate) & "#$"
            strSQL = strSQL & ",TSODCustomerName='" & txtARName.Text.Trim.Replace("'", "''") & "'"
            strSQL = strSQL & ",TSODRefNo='" & txtRefNo.Text.Replace("'", "''") & "'"
            ' With no valid reference date the column is left out of the SET list, so the stored
            ' value is kept.
            If IsDate(txtRefDate.SelectedValue) Then
                strSQL = strSQL & ",TSODRefDate=#$" & vs4std.FormatEnglish(txtRefDate.SelectedValue) & "#$"
            End If
            ' From here SoDate is the delivery date when one is picked, otherwise still the order
            ' date. The delivery, due and aging dates and every item and delivery row use it.
            ' Example: order date D, delivery D+4 and credit 30 give a due date of D+34.
            If IsDate(txtDeliveryDate.SelectedValue) Then
                SoDate = txtDeliveryDate.SelectedValue
            End If
            strSQL = strSQL & ",TSODDeliveryDate=#$" & vs4std.FormatEnglish(SoDate) & "#$"
            strSQL = strSQL & ",TSODDueDate=#$" & vs4std.FormatEnglish(SoDate.AddDays(vs4std.StrVal("" & txtCredit.Text))) & "#$"
            strSQL = strSQL & ",TSODStartAgingDate=#$" & vs4std.FormatEnglish(SoDate) & "#$"
            strSQL = strSQL & ",TSODTSOTCode='NORMAL'"
            strSQL = strSQL & ",TSODApproveStatus=0"
            strSQL = strSQL & ",TSODCancelStatus=0"
            strSQL = strSQL & ",TSODConfirmStatus=0"
            strSQL = strSQL & ",TSODFlag1=1"
            strSQL = strSQL & ",TSODFlag3=0"
            strSQL = strSQL & ",TSODCusAddress='" & txtAddress.Text.Replace("'", "''") & "'"
            strSQL = strSQL & ",TSODDeliveryTo='" & txtAddress.Text.Replace("'", "''") & "'"
            strSQL = strSQL & ",TSODDescription='" & TextBox8.Text.Replace("'", "''") & "'"
            strSQL = strSQL & " WHERE TSODNO='" & Session("SONo") & "'"
            strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL")
            objCmd2.CommandText = strSQL
            objCmd2.ExecuteNonQuery()

            ' The second header UPDATE writes the money figures, taken from the footer text boxes
            ' rather than summed from the item rows.
            strSQL = "UPDATE VS4TSO SET "
            ' The discount text is normalized and written back into TextBox5, so the page shows
            ' the same text that is stored and used for nDiscount.
            TextBox5.Text = bill.ValidDiscountTextList(TextBox5.Text)
            Dim nDiscount, nFOB As Double
            nDiscount = bill.GetValueDiscountTextList(vs4std.StrVal("" & TextBox3.Text), TextBox5.Text)
            ' The pre-VAT base is the grand total minus VAT. For example, 1070 in TextBox7 and 70
            ' in TextBox6 give 1000, which is stored as tax base, net total, total, FOB total and
            ' total in rate.
            nFOB = vs4std.StrVal("" & TextBox7.Text) - vs4std.StrVal("" & TextBox6.Text)

            strSQL = strSQL & "TSODTaxBase=" & nFOB
            strSQL = strSQL & ",TSODVATType=" & ddlVATType.SelectedIndex
            strSQL = strSQL & ",TSODWTaxRate=" & 0
            ' Currency and exchange rate are fixed at THB and 1, which is why the total in rate
            ' equals nFOB.
            strSQL = strSQL & ",TSODTCurCode='THB'"
            strSQL = strSQL & ",TSODNetTotal=" & nFOB
            strSQL = strSQL & ",TSODTotal=" & nFOB
            strSQL = strSQL & ",TSODTotalFOB=" & nFOB
            strSQL = strSQL & ",TSODExchangeRate=" & 1
            strSQL = strSQL & ",TSODTotalInRate=" & nFOB
            strSQL = strSQL & ",TSODVATRate=" & vs4std.StrVal("" & txtVATRate.Text)
            strSQL = strSQL & ",TSODSubTotal=" & vs4std.StrVal("" & TextBox3.Text)
            strSQL = strSQL & ",TSODDiscountList=" & vs4std.StrVal("" & TextBox4.Text)
            strSQL = strSQL & ",TSODVATTotal=" & vs4std.StrVal("" & TextBox6.Text)
            strSQL = strSQL & ",TSODGrandTotal=" & vs4std.StrVal("" & TextBox7.Text)
            strSQL = strSQL & ",TSODConditionDay=" & vs4std.StrVal("" & txtCredit.Text)
            strSQL = strSQL & ",TSODDiscountText='" & TextBox5.Text.Replace("'", "''") & "'"
            strSQL = strSQL & ",TSODDiscountTotal=" & nDiscount
            strSQL = strSQL & ",TSODPriceChannel=" & vs4std.StrInt("" & Session("PriceChannel"), -1)
            strSQL = strSQL & " WHERE TSODNO='" & Session("SONo") & "'"
            strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL")
            objCmd2.CommandText = strSQL
            objCmd2.ExecuteNonQuery()

            Dim nCount As Long = 0
            Dim I As Integer
            For I = 0 To GridSO.Rows.Count - 1
                ' The "lblItemNumber" CheckBox does two jobs: Checked selects the row, and its
                ' Text carries the product code. A row without this control yields Nothing, and
                ' the resulting exception rolls back the whole save.
                Dim chkSel As CheckBox = GridSO.Rows(I).FindControl("lblItemNumber")
                If chkSel.Checked = True Then

                    nCount = nCount + 1

                    Dim lblItemNumber As CheckBox = GridSO.Rows(I).FindControl("lblItemNumber")

                    Dim lblDescription As TextBox = GridSO.Rows(I).FindControl("lblDescription")
                    Dim lblQTY As TextBox = GridSO.Rows(I).FindControl("lblQTY")
                    Dim lblUM As Label = GridSO.Rows(I).FindControl("lblUM")
                    Dim lblPayType As DropDownList = GridSO.Rows(I).FindControl("lblPayTypeDP")
                    Dim bFreeCode As DropDownList = GridSO.Rows(I).FindControl("lblCodeDP")
                    Dim lblPrice As TextBox = GridSO.Rows(I).FindControl("lblPriceShow")
                    Dim lblDiscount As TextBox = GridSO.Rows(I).FindControl("lblDisc")
                    Dim bPlan As Label = GridSO.Rows(I).FindControl("lblTotal")
                    Dim bWelfareCode As DropDownList = GridSO.Rows(I).FindControl("TSOBTARWCodeDP")
                    Dim bCampaignCode As DropDownList = GridSO.Rows(I).FindControl("TSOBTRCACodeDP")
                    Dim bWelFare As TextBox = GridSO.Rows(I).FindControl("TSOBWelfareRate")
                    Dim bStockFlag As CheckBox = GridSO.Rows(I).FindControl("TSOBStockFlag")
                    Dim bFlag1 As CheckBox = GridSO.Rows(I).FindControl("TSOBFlag1")
                    ' Each item is inserted with its key only and then completed by two UPDATEs
                    ' matched on order number and line number.
                    strSQL = "INSERT INTO VS4TSOMB (TSOBTSODNo,TSOBLn,TSOBTPOSCode,TSOBTUntCode) VALUES ('" & Me.txtSaleNo.Text.Trim().Replace("'", "''") & "'," & nCount & ",'" & lblItemNumber.Text.Replace("'", "''") & "','" & lblUM.Text.Replace("'", "''") & "')"
                    strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL")
                    objCmd2.CommandText = strSQL
                    objCmd2.ExecuteNonQuery()

                    strSQL = "UPDATE VS4TSOMB SET "
                    strSQL = strSQL & "TSOBPOSName='" & lblDescription.Text.Replace("'", "''") & "'"
                    strSQL = strSQL & ",TSOBPOSCode='" & lblItemNumber.Text.Replace("'", "''") & "'"
                    strSQL = strSQL & ",TSOBType=0"
                    strSQL = strSQL & ",TSOBStatus=1"
                    strSQL = strSQL & ",TSOBPerQuantity=1"
                    strSQL = strSQL & ",TSOBUnitFactor=1"
                    strSQL = strSQL & ",TSOBTaxType=1"
                    strSQL = strSQL & ",TSOBUnitCalc=0"
                    strSQL = strSQL & ",TSOBFlag3=0"
                    strSQL = strSQL & ",TSOBUseDate=#$" & vs4std.FormatEnglish(SoDate) & "#$"
                    strSQL = strSQL & " WHERE TSOBTSODNO='" & Me.txtSaleNo.Text.Trim().Replace("'", "''") & "' And TSOBLn=" & nCount
                    strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL")
                    With objCmd2
                        .CommandText = strSQL
                    End With
                    objCmd2.ExecuteNonQuery()

                    strSQL = "UPDATE VS4TSOMB SET "
                    ' As with the header, the line's discount text is normalized and written back
                    ' to its box before the discount amount is derived from it.
                    lblDiscount.Text = bill.ValidDiscountTextList(lblDiscount.Text)
                    Dim sTmp As String
                    Dim nAmount As Double
                    nAmount = bill.GetValueDiscountTextList(vs4std.StrVal("" & lblPrice.Text), lblDiscount.Text, vs4std.StrVal("" & lblQTY.Text))

                    strSQL = strSQL & "TSOBQuantity=" & vs4std.StrVal("" & lblQTY.Text)
                    strSQL = strSQL & ",TSOBQuantityCalc=" & vs4std.StrVal("" & lblQTY.Text)
                    strSQL = strSQL & ",TSOBTotalArrear=" & vs4std.StrVal("" & lblQTY.Text)
                    strSQL = strSQL & ",TSOBTotalDelivery=" & 0
                    strSQL = strSQL & ",TSOBPrice=" & vs4std.StrVal("" & lblPrice.Text)
                    strSQL = strSQL & ",TSOBDiscountText='" & lblDiscount.Text.Replace("'", "''") & "'"
                    ' GetPrimary is applied only to the free code. The welfare and campaign codes
                    ' are stored as the trimmed display text of their dropdowns.
                    strSQL = strSQL & ",TSOBFreeCode='" & Trim(GetPrimary(bFreeCode.SelectedItem.Text)).Replace("'", "''") & "'"
                    strSQL = strSQL & ",TSOBTARWCode='" & Trim(bWelfareCode.SelectedItem.Text).Replace("'", "''") & "'"
                    strSQL = strSQL & ",TSOBTRCACode='" & Trim(bCampaignCode.SelectedItem.Text).Replace("'", "''") & "'"
                    strSQL = strSQL & ",TSOBWelfareRate='" & bWelFare.Text.Replace("'", "''") & "'"
                    ' sTmp is a String, so the flags are appended as the characters 1 or 0.
                    If bStockFlag.Checked = True Then
                        sTmp = 1
                    Else
                        sTmp = 0
                    End If
                    strSQL = strSQL & ",TSOBStockFlag=" & sTmp
                    If bFlag1.Checked = True Then
                        sTmp = 1
                    Else
                        sTmp = 0
                    End If
                    strSQL = strSQL & ",TSOBFlag1=" & sTmp
                    strSQL = strSQL & ",TSOBIsPremium=" & lblPayType.SelectedIndex
                    ' The amount is price times quantity, and the net amount and tax base are that
                    ' minus the line discount. Example: price 100, quantity 3 and a discount of 30
                    ' give an amount of 300 and a net of 270.
                    strSQL = strSQL & ",TSOBAmount=" & vs4std.StrVal("" & lblPrice.Text) * vs4std.StrVal("" & lblQTY.Text)
                    strSQL = strSQL & ",TSOBDiscountTotal=" & nAmount
                    strSQL = strSQL & ",TSOBNetAmount=" & vs4std.StrVal("" & lblPrice.Text) * vs4std.StrVal("" & lblQTY.Text) - nAmount
                    strSQL = strSQL & ",TSOBTaxBase=" & vs4std.StrVal("" & lblPrice.Text) * vs4std.StrVal("" & lblQTY.Text) - nAmount
                    ' VAT uses a fixed 7 per 100 on the net, so 270 gives 18.9. It reads neither
                    ' txtVATRate nor the VAT type.
                    strSQL = strSQL & ",TSOBAmountVAT=" & (vs4std.StrVal("" & lblPrice.Text) * vs4std.StrVal("" & lblQTY.Text) - nAmount) * 7 / 100
                    strSQL = strSQL & " WHERE TSOBTSODNO='" & Me.txtSaleNo.Text.Trim().Replace("'", "''") & "' And TSOBLn=" & nCount
                    strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL")
                    objCmd2.CommandText = strSQL
                    objCmd2.ExecuteNonQuery()

                    ' Each item gets exactly one delivery row, numbered 1 within the item,
                    ' carrying the full quantity as arrear and nothing delivered.
                    Dim nLn As Integer
                    nLn = 1

                    strSQL = "INSERT INTO VS4TSODelivery (TMDSTSOBTSODNo,TMDSTSOBLn,TMDSLn,TMDSMapTPdtCode,TMDSMapTUntCode) VALUES ('" & Me.txtSaleNo.Text.Trim().Replace("'", "''") & "'," & nCount & "," & nLn & ",'" & lblItemNumber.Text.Replace("'", "''") & "','" & lblUM.Text.Replace("'", "''") & "')"
                    strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL")
                    objCmd2.CommandText = strSQL
                    objCmd2.ExecuteNonQuery()

                    strSQL = "UPDATE VS4TSODelivery SET "
                    strSQL = strSQL & "TMDSProductName='" & lblDescription.Text.Replace("'", "''") & "'"
                    strSQL = strSQL & ",TMDSProductCode='" & lblItemNumber.Text.Replace("'", "''") & "'"
                    strSQL = strSQL & ",TMDSUnitCode='" & lblUM.Text.Replace("'", "''") & "'"
                    strSQL = strSQL & ",TMDSFlag1=1"
                    strSQL = strSQL & ",TMDSFlag3=0"
                    strSQL = strSQL & ",TMDSUnitCalc=0"
                    strSQL = strSQL & ",TMDSMapUnitRatio=1"
                    strSQL = strSQL & ",TMDSQuantityBase=" & vs4std.StrVal("" & lblQTY.Text)
                    strSQL = strSQL & ",TMDSDeliveryBase=" & 0
                    strSQL = strSQL & ",TMDSArrearBase=" & vs4std.StrVal("" & lblQTY.Text)

                    strSQL = strSQL & ",TMDSDate=#$" & vs4std.FormatEnglish(SoDate) & "#$"
                    strSQL = strSQL & ",TMDSDateTime=#$" & vs4std.FormatEnglish(SoDate) & "#$"
                    strSQL = strSQL & ",TMDSQuantity=" & vs4std.StrVal("" & lblQTY.Text)
                    strSQL = strSQL & ",TMDSTotalArrear=" & vs4std.StrVal("" & lblQTY.Text)
                    strSQL = strSQL & ",TMDSTotalDelivery=" & 0
                    strSQL = strSQL & " WHERE TMDSTSOBTSODNO='" & Me.txtSaleNo.Text.Trim().Replace("'", "''") & "' And TMDSTSOBLn=" & nCount & " AND TMDSLn=" & nLn
                    strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL")
                    objCmd2.CommandText = strSQL
                    objCmd2.ExecuteNonQuery()

                End If
            Next
            ' After commit the page switches to EDIT, so a later save of this order takes the
            ' delete-and-rebuild path instead of inserting a new header.
            Trans.Commit()
            Session("RUNMODE") = "EDIT"
            lblMessage.Text = "บันทึกเรียบร้อยแล้ว"
        Catch ex As Exception
            Trans.Rollback()
            lblMessage.Text = "ไม่สามารถบันทึกได้ขณะนี้ - " & ex.Message
        End Try
        ' These run on both paths. An exception from Open or BeginTransaction happens before the
        ' Try and skips them.
        objConn2.Close()
        objConn2 = Nothing
        Image2.Visible = False
    End Sub
    ''' <summary>
    ''' Renders GridSO to HTML and registers a startup script that opens a popup, writes that HTML
    ''' into it, prints it and closes it.
    ''' </summary>
    Protected Sub PrintCurrentPage(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sw = New System.IO.StringWriter()
        Dim hw = New HtmlTextWriter(sw)
        GridSO.RenderControl(hw)
        ' The HTML goes inside a double-quoted JavaScript string, so double quotes become single
        ' quotes and newlines are removed; either would otherwise end or break the literal.
        Dim gridHTML = sw.ToString().Replace("""", "'").Replace(System.Environment.NewLine, "")
        Dim sb = New StringBuilder()
        sb.Append("<script type = 'text/javascript'>")
        ' Because of new, the anonymous function runs as soon as the script is parsed rather than
        ' on the load event.
        sb.Append("window.onload = new function(){")
        sb.Append("var printWin = window.open('', '', 'left=0")
        sb.Append(",top=0,width=1000,height=600,status=0');")
        sb.Append("printWin.document.write(" & """")
        sb.Append(gridHTML)
        sb.Append(""");")
        sb.Append("printWin.document.close();")
        sb.Append("printWin.focus();")
        sb.Append("printWin.print();")
        sb.Append("printWin.close();};")
        sb.Append("</script>")
        ClientScript.RegisterStartupScript(Me.GetType(), "GridPrint", sb.ToString())
        GridSO.PagerSettings.Visible = True
        ' No DataBind here: GridSO has no data source on this request, so binding it emptied the order.
    End Sub
    ' PrintCurrentPage renders GridSO on its own, outside the page's form.
    Public Overrides Sub VerifyRenderingInServerForm(ByVal control As Control)
    End Sub
    ''' <summary>
    ''' Sets one status flag on the header together with who set it and when: choice 1 sets the
    ''' confirm columns, 2 the approve columns and 3 the cancel columns. It returns True only when
    ''' the update commits; on failure it keeps its default False and shows the error. Like Update,
    ''' it leaves objConn2 as Nothing.
    ''' </summary>
    Protected Function UpdateConfirm(ByVal bChoice As Byte) As Boolean
        Image2.Visible = True
        objConn2.ConnectionString = Session("ConnString")
        objConn2.Open()
        Trans = objConn2.BeginTransaction(IsolationLevel.ReadCommitted)
        Try
            Select Case bChoice
                Case 1
                    strSQL = "Update  VS4TSO  set " & _
                             " TSODConfirmStatus =1," & _
                             "TSODConfirmBy = '" & Session("EmpName") & "'," & _
                                     "TSODConfirmDate=#$" & _
                                     vs4std.FormatEnglish(Date.Today) & " " & _
                                     vs4std.FormatTime(Date.Now) & "#$"
                Case 2 'ตรวจเช็คแล้ว
                    strSQL = "Update  VS4TSO  set " & _
                           " TSODApproveStatus =1," & _
                           "TSODApproveBy = '" & Session("EmpName") & "'," & _
                                   "TSODApproveDate=#$" & _
                                   vs4std.FormatEnglish(Date.Today) & " " & _
                                   vs4std.FormatTime(Date.Now) & "#$"
                Case 3 'ยกเลิก
                    strSQL = "Update  VS4TSO  set " & _
                           " TSODCancelStatus =1," & _
                           "TSODCancelBy = '" & Session("EmpName") & "'," & _
                                   "TSODCancelDate=#$" & _
                                   vs4std.FormatEnglish(Date.Today) & " " & _
                                   vs4std.FormatTime(Date.Now) & "#$"
                Case 4
            End Select
            ' The WHERE is appended to the SET clause built by the chosen case and targets the
            ' order held in Session("SONo").
            strSQL = strSQL & " Where TSODNo = '" & Session("SONo") & "'"
            strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL")
            With objCmd2
                .Connection = objConn2
                .Transaction = Trans
                .CommandText = strSQL
                .CommandType = CommandType.Text
            End With
            objCmd2.ExecuteNonQuery()
            Trans.Commit()
            UpdateConfirm = True
        Catch ex As Exception
            Trans.Rollback()
            lblMessage.Text = "ไม่สามารถบันทึกได้ขณะนี้ - " & ex.Message
        End Try
        objConn2.Close()
        objConn2 = Nothing
        Image2.Visible = False
    End Function
    ''' <summary>
    ''' Clearing RUNMODE and SelectPdt makes the next load of SaleOrder rebuild a fresh placeholder
    ''' item table. Server.Transfer runs the other page within the same request, so the browser's
    ''' address does not change.
    ''' </summary>
    Protected Sub btnSOMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSOMain.Click
        Session("RUNMODE") = ""
        Session("SelectPdt") = Nothing

        Server.Transfer("SaleOrderMain.aspx")
    End Sub

End Class
