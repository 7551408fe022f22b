' Fills each sale-order line row of GridSO from its data item and builds that row's pay-type,
' free-code, welfare-code and campaign-code dropdowns. The code lists come from rows already bound
' in GridFreeCode, GridWelfare and GridCampaign, so those grids must be filled before GridSO
' binds. GETCode and RunCode produce a sale number, either from a database numbering routine or
' from a counter kept in a text file. chkUpdate validates the customer, the line items and, unless
' a system setting skips it, the customer's remaining credit against the net total. It stores any
' error in Session("ErrorMsg") and calls Update and Setbuttons only when no error was found.
Imports System.Data.SqlClient
Imports System.IO

Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Imports Syrono.DraneNix
Imports Syrono.VS4Database
Imports Syrono.VS4Database2

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Web
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Partial Public Class SaleOrder
    Inherits System.Web.UI.Page

#Region "GridSO_RowDataBound"
    ''' <summary>
    ''' Runs once per GridSO row, including header and footer rows, where FindControl returns
    ''' Nothing; each block therefore reads the data item only after it has found its control.
    ''' </summary>
    Private Sub GridSO_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles GridSO.RowDataBound

        Dim lblTFreCodeA As Label
        Dim lblFreCodeName As Label
        Dim lblWTCCode As Label

        ' The checkbox is always ticked, and its text carries the item code, which chkUpdate later
        ' requires to be non-empty.
        Dim lblItemNumber As CheckBox = CType(e.Row.FindControl("lblItemNumber"), CheckBox)
        If Not (IsNothing(lblItemNumber)) Then
            If Not IsDBNull(e.Row.DataItem("TSOBTPOSCode")) Then
                lblItemNumber.Text = e.Row.DataItem("TSOBTPOSCode")
            End If
            lblItemNumber.Checked = True
        End If

        Dim lblDescription As TextBox = CType(e.Row.FindControl("lblDescription"), TextBox)
        If Not (IsNothing(lblDescription)) Then
            If Not IsDBNull(e.Row.DataItem("TSOBPOSName")) Then
                lblDescription.Text = e.Row.DataItem("TSOBPOSName")
            End If
            lblDescription.ReadOnly = True
            lblDescription.Width = 300
            lblDescription.BorderStyle = BorderStyle.None
        End If

        Dim lblQty As TextBox = CType(e.Row.FindControl("lblQTY"), TextBox)
        If Not (IsNothing(lblQty)) Then
            If Not IsDBNull(e.Row.DataItem("TSOBQuantity")) Then
                lblQty.Text = e.Row.DataItem("TSOBQuantity")
            Else
                ' A line with no stored quantity shows 1. Auto postback sends quantity edits to
                ' the server straight away.
                lblQty.Text = 1
            End If

            lblQty.Width = 30
            lblQty.BorderStyle = BorderStyle.None
            lblQty.AutoPostBack = True
        End If

        Dim lblUM As Label = CType(e.Row.FindControl("lblUM"), Label)
        If Not (IsNothing(lblUM)) Then
            If Not IsDBNull(e.Row.DataItem("TSOBTUntCode")) Then
                lblUM.Text = e.Row.DataItem("TSOBTUntCode")
            End If
        End If

        Dim lblPayType As Label = CType(e.Row.FindControl("lblPayType"), Label)
        If Not (IsNothing(lblPayType)) Then
            If Not IsDBNull(e.Row.DataItem("TSOBIsPremium")) Then
                lblPayType.Text = e.Row.DataItem("TSOBIsPremium")
            End If
            ' An empty premium value becomes 0, so the dropdown below falls back to its first
            ' entry, Sale.
            If lblPayType.Text = "" Then lblPayType.Text = 0
        End If

        ' The stored TSOBIsPremium number is used directly as an index into these six entries, so
        ' their order must not change; for example, 1 selects Premium and 4 selects Set.
        Dim lblPayTypeDP As DropDownList = CType(e.Row.FindControl("lblPayTypeDP"), DropDownList)
        If Not (IsNothing(lblPayTypeDP)) Then
            lblPayTypeDP.Items.Add("Sale")
            lblPayTypeDP.Items.Add("Premium")
            lblPayTypeDP.Items.Add("Warranty")
            lblPayTypeDP.Items.Add("Internal")
            lblPayTypeDP.Items.Add("Set")
            lblPayTypeDP.Items.Add("Other")

            lblPayTypeDP.Width = 80
            lblPayTypeDP.BorderStyle = BorderStyle.None
            lblPayTypeDP.AutoPostBack = True
        End If

        If Not IsNothing(lblPayType) Then
            ' This must run after the items are added, because SelectedIndex can only point at an
            ' entry that already exists.
            lblPayTypeDP.SelectedIndex = vs4std.StrInt("" & lblPayType.Text, -1)
        End If

        Dim lblCode As Label = CType(e.Row.FindControl("lblCode"), Label)
        If Not (IsNothing(lblCode)) Then
            If Not IsDBNull(e.Row.DataItem("TSOBFreeCode")) Then
                lblCode.Text = e.Row.DataItem("TSOBFreeCode")
            End If
        End If

        Dim lblCodeDP As DropDownList = CType(e.Row.FindControl("lblCodeDP"), DropDownList)
        If Not (IsNothing(lblCodeDP)) Then
            ' The blank entry sits at index 0 and remains selected when no code matches.
            lblCodeDP.Items.Add(" ")
            For i As Integer = 0 To GridFreeCode.Rows.Count - 1
                lblTFreCodeA = CType(GridFreeCode.Rows(i).FindControl("lblTFreCode"), Label)
                lblFreCodeName = CType(GridFreeCode.Rows(i).FindControl("lblTFreName"), Label)
                If Not IsNothing(lblTFreCodeA) Then
                    ' Entries are "code/name" text, so the matching below compares the stored code
                    ' against GetPrimary of each entry. The welfare and campaign lists use plain
                    ' equality instead.
                    lblCodeDP.Items.Add(lblTFreCodeA.Text & "/" & lblFreCodeName.Text)
                End If
            Next
            lblCodeDP.Width = 100
            lblCodeDP.BorderStyle = BorderStyle.None
        End If

        If Not IsNothing(lblCode) Then
            ' The first matching entry wins, so if a code appears twice, the earlier entry is
            ' selected.
            For i As Integer = 0 To lblCodeDP.Items.Count - 1
                If lblCode.Text = GetPrimary(lblCodeDP.Items(i).Text) Then
                    lblCodeDP.SelectedIndex = i
                    Exit For
                End If
            Next
        End If

        Dim TSOBTARWCode As Label = CType(e.Row.FindControl("TSOBTARWCode"), Label)
        If Not (IsNothing(TSOBTARWCode)) Then
            If Not IsDBNull(e.Row.DataItem("TSOBTARWCode")) Then
                TSOBTARWCode.Text = e.Row.DataItem("TSOBTARWCode")
            End If
        End If

        Dim TSOBTARWCodeDP As DropDownList = CType(e.Row.FindControl("TSOBTARWCodeDP"), DropDownList)
        If Not (IsNothing(TSOBTARWCodeDP)) Then
            TSOBTARWCodeDP.Items.Add(" ")
            For i As Integer = 0 To GridWelfare.Rows.Count - 1
                lblWTCCode = CType(GridWelfare.Rows(i).FindControl("lblTARWCode"), Label)
                If Not IsNothing(lblWTCCode) Then
                    TSOBTARWCodeDP.Items.Add(lblWTCCode.Text)
                End If
            Next
            TSOBTARWCodeDP.Width = 100
            TSOBTARWCodeDP.BorderStyle = BorderStyle.None
        End If

        If Not IsNothing(TSOBTARWCode) Then
            For i As Integer = 0 To TSOBTARWCodeDP.Items.Count - 1
                If TSOBTARWCode.Text = TSOBTARWCodeDP.Items(i).Text Then
                    TSOBTARWCodeDP.SelectedIndex = i
                    Exit For
                End If
            Next
        End If

        Dim TSOBTRCACode As Label = CType(e.Row.FindControl("TSOBTRCACode"), Label)
        If Not (IsNothing(TSOBTRCACode)) Then
            If Not IsDBNull(e.Row.DataItem("TSOBTRCACode")) Then
                TSOBTRCACode.Text = e.Row.DataItem("TSOBTRCACode")
            End If
        End If

        Dim TSOBTRCACodeDP As DropDownList = CType(e.Row.FindControl("TSOBTRCACodeDP"), DropDownList)
        If Not (IsNothing(TSOBTRCACodeDP)) Then
            TSOBTRCACodeDP.Items.Add(" ")
            For i As Integer = 0 To GridCampaign.Rows.Count - 1
                ' Reuses the free-code label variable to hold campaign code labels.
                lblTFreCodeA = CType(GridCampaign.Rows(i).FindControl("lblTRCACode"), Label)
                If Not IsNothing(lblTFreCodeA) Then
                    TSOBTRCACodeDP.Items.Add(lblTFreCodeA.Text)
                End If
            Next
            TSOBTRCACodeDP.Width = 100
            TSOBTRCACodeDP.BorderStyle = BorderStyle.None
        End If

        If Not IsNothing(TSOBTRCACode) Then
            For i As Integer = 0 To TSOBTRCACodeDP.Items.Count - 1
                If TSOBTRCACode.Text = TSOBTRCACodeDP.Items(i).Text Then
                    TSOBTRCACodeDP.SelectedIndex = i
                    Exit For
                End If
            Next
        End If

        Dim TSOBWelfareRate As TextBox = CType(e.Row.FindControl("TSOBWelfareRate"), TextBox)
        If Not (IsNothing(TSOBWelfareRate)) Then
            If Not IsDBNull(e.Row.DataItem("TSOBWelfareRate")) Then
                TSOBWelfareRate.Text = e.Row.DataItem("TSOBWelfareRate")
            End If
            TSOBWelfareRate.Width = 50
            TSOBWelfareRate.BorderStyle = BorderStyle.None
            ' Without auto postback, rate edits reach the server only when another control posts
            ' back.
            TSOBWelfareRate.AutoPostBack = False
        End If

        Dim TSOBStockFlag As CheckBox = CType(e.Row.FindControl("TSOBStockFlag"), CheckBox)
        If Not (IsNothing(TSOBStockFlag)) Then
            If Not IsDBNull(e.Row.DataItem("TSOBStockFlag")) Then
                TSOBStockFlag.Checked = e.Row.DataItem("TSOBStockFlag")
            End If

        End If


        Dim TSOBFlag1 As CheckBox = CType(e.Row.FindControl("TSOBFlag1"), CheckBox)
        If Not (IsNothing(TSOBFlag1)) Then
            If Not IsDBNull(e.Row.DataItem("TSOBFlag1")) Then
                TSOBFlag1.Checked = e.Row.DataItem("TSOBFlag1")
            End If
        End If


        Dim lblPriceShow As TextBox = CType(e.Row.FindControl("lblPriceShow"), TextBox)
        If Not (IsNothing(lblPriceShow)) Then
            If Not IsDBNull(e.Row.DataItem("TSOBPrice")) Then
                ' Shows the price with two decimal places, e.g. 1234.5 becomes 1,234.50 under a
                ' culture that groups thousands.
                lblPriceShow.Text = FormatNumber(e.Row.DataItem("TSOBPrice"), 2)
            End If
            lblPriceShow.Width = 100
            lblPriceShow.Attributes.Add("style", "text-align:right")
            lblPriceShow.BorderStyle = BorderStyle.None
            lblPriceShow.AutoPostBack = True
        End If

        Dim lblPriceNotShow As Label = CType(e.Row.FindControl("lblPriceNotShow"), Label)
        If Not (IsNothing(lblPriceNotShow)) Then
            If Not IsDBNull(e.Row.DataItem("TSOBPrice")) Then
                ' Keeps the unformatted price next to the display text, so the number can be read
                ' without parsing grouping or rounding.
                lblPriceNotShow.Text = e.Row.DataItem("TSOBPrice")
            End If
        End If

        Dim lblDiscNumber As Label = CType(e.Row.FindControl("lblDiscNumber"), Label)

        Dim lblTotal As Label = CType(e.Row.FindControl("lblTotal"), Label)
        If Not (IsNothing(lblTotal)) Then
            If Not IsDBNull(e.Row.DataItem("TSOBNetAmount")) Then
                lblTotal.Text = e.Row.DataItem("TSOBNetAmount")
            End If
            ' Right-aligns the net amount so figures line up in the column.
            lblTotal.Attributes.Add("style", "text-align:right")
            lblTotal.Width = 80
        End If

        Dim lblDisc As TextBox = CType(e.Row.FindControl("lblDisc"), TextBox)
        If Not (IsNothing(lblDisc)) Then
            ' The discount is stored and shown as free text rather than as a number.
            If Not IsDBNull(e.Row.DataItem("TSOBDiscountText")) Then lblDisc.Text = e.Row.DataItem("TSOBDiscountText")
            lblDisc.Width = 50
            lblDisc.BorderStyle = BorderStyle.None
            lblDisc.AutoPostBack = True
        End If
    End Sub
#End Region

#Region "Code Function"
    ''' <summary>
    ''' Looks up the branch whose alias is HEADOFFICE. Only in ADD mode, and only when WSO numbering
    ''' is not manual, it asks GetCode16 for the next number, using the sale date, that branch,
    ''' DefaultBook and DefaultProject. In any other mode, or with manual numbering, the number
    ''' already in the box is kept.
    ''' </summary>
    Sub GETCode()
        ActiveBranchCode = vs4dbl.GETFieldTextSQL("TBraCode", "SELECT TBraCode From VS4TBranch WHERE TBraTBrTAlias='HEADOFFICE'", Session("ConnString"))
        If Session("RUNMODE") = "ADD" And Not vs4dbl2.isManualCode2("WSO", Session("ConnString")) Then
            txtSaleNo.Text = vs4dbl2.GetCode16("WSO", Session("ConnString"), Session("ConnString"), vs4std.CTDATE(txtSaleDate.Text), ActiveBranchCode, False, False, 0, False, DefaultBook, "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", DefaultProject, "", "", False, 0)
        End If
    End Sub

#End Region
#Region "Run Running Code"
    ''' <summary>
    ''' Each line read from SaleCode.txt overwrites the box, so only the last line's value plus one
    ''' survives. A non-numeric line counts as 0, giving 1. With an empty file the loop does not run
    ''' and the box keeps its current text. Only bGetorSent = 2 writes the new number back; any
    ''' other value just previews it.
    ''' </summary>
    Sub RunCode(ByVal bGetorSent As Byte)
        Dim iNo, ilen As Integer
        Dim objReader As StreamReader
        objReader = File.OpenText(Server.MapPath("SaleCode.txt"))
        Do While Not objReader.EndOfStream
            txtSaleNo.Text = Val(objReader.ReadLine) + 1
        Loop
        objReader.Close()
        iNo = Val(txtSaleNo.Text)
        ' The digit count decides the padding to four digits after "SO". For example, a last value
        ' of 41 becomes 42 and then "SO0042". Numbers of five or more digits match no case and get
        ' no prefix.
        ilen = Len(txtSaleNo.Text)
        Select Case ilen
            Case 1
                txtSaleNo.Text = "SO000" & txtSaleNo.Text
            Case 2
                txtSaleNo.Text = "SO00" & txtSaleNo.Text
            Case 3
                txtSaleNo.Text = "SO0" & txtSaleNo.Text
            Case 4
                txtSaleNo.Text = "SO" & txtSaleNo.Text
        End Select
        If bGetorSent = 2 Then
            Dim objWrite As System.IO.StreamWriter
            objWrite = System.IO.File.CreateText(Server.MapPath("SaleCode.txt"))
            ' Writes the unpadded number, so the next read resumes from it and Val never sees the
            ' prefix.
            objWrite.Write(iNo)
            objWrite.Close()
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Runs its checks in order, and each later check runs only while Session("ErrorMsg") is still
    ''' empty, so only the first error found is reported.
    ''' </summary>
    Protected Sub chkUpdate()
        Session("ErrorMsg") = ""

        ' A blank customer name stops the save before the lines are checked.
        If txtARName.Text = "" Then
            Session("ErrorMsg") = "กรุณา ระบุรหัสลูกค้า"
        End If

        If Session("ErrorMsg") = "" Then
            Dim i As Integer
            Dim lblItemNumber As CheckBox

            ' Every row needs item code text; the loop stops at the first empty row.
            For i = 0 To GridSO.Rows.Count - 1
                lblItemNumber = CType(GridSO.Rows(i).FindControl("lblItemNumber"), CheckBox)
                If lblItemNumber.Text = "" Then
                    Session("ErrorMsg") = "กรุณาระบุ รายละเอียดให้ครบ"
                    Exit For
                End If
            Next
        End If

        ' The credit check runs only when the ARCREDITBALANCESKIPCHECK setting is 0.
        If Session("ErrorMsg") = "" AndAlso vs4dbl2.GetSystemValue3("ARCREDITBALANCESKIPCHECK", Session("ConnString")) = 0 Then
            Dim oAmount As Double
            Dim olimit As Double
            ' The net total to compare is read from TextBox7, parsed to two decimals.
            Dim oAmountNumeric As Double = vs4std.StrVal2(TextBox7.Text, 2)
            olimit = vs4dbl.GetFieldValue("", 0, "TARNCode", Me.txtARCode.Text, "TARNCreditLimit", "VS4TAR", Session("ConnString"))

            ' Doubles single quotes so the customer code can sit inside the SQL string literals
            ' below.
            Dim safeARCode As String = Replace(Me.txtARCode.Text, "'", "''")

            ' When ARCREDITBALANCEIGNORECHEQUE is 1, the stored available balance is used as it
            ' is. Otherwise, the total of that customer's cheques with status 0 or 1 is
            ' subtracted; for example, a balance of 50,000 with 20,000 in such cheques leaves
            ' 30,000.
            If vs4dbl2.GetSystemValue3("ARCREDITBALANCEIGNORECHEQUE", Session("ConnString")) = 1 Then
                oAmount = vs4dbl.GETFieldValueSQL("TARNCreditAvaiBal", "SELECT TARNCreditAvaiBal FROM VS4TAR WHERE TARNCode='" & safeARCode & "'", Session("ConnString"))
            Else
                oAmount = vs4dbl.GETFieldValueSQL("TARNCreditAvaiBal", "SELECT TARNCreditAvaiBal FROM VS4TAR WHERE TARNCode='" & safeARCode & "'", Session("ConnString")) - vs4dbl.GETFieldValueSQL("TCHRTotalRate", "SELECT SUM(TCHRTotalRate) AS TCHRTotalRate FROM Vs4TChequeRec WHERE (TCHRChqStatus=1 OR  TCHRChqStatus=0) AND TCHRTARNCode='" & safeARCode & "'", Session("ConnString"))
            End If

            ' Only users at level 0 are blocked, and only for customers with a non-zero credit
            ' limit; a limit of 0 is never checked. For example, 30,000 available against a 35,000
            ' total produces the error, with 30,000.00 shown.
            If Session("Level") = 0 AndAlso (oAmount < oAmountNumeric And olimit <> 0) Then
                Session("ErrorMsg") = "วงเงินเครดิตคงเหลือ [" & FormatNumber(oAmount, 2, TriState.True) & "] ต่ำกว่ายอดรวมสุทธิ ไม่สามารถบันทึกได้"
            End If
        End If

        ' Saving and refreshing the buttons happen only when every check passed; otherwise the
        ' stored message is shown in lblMessage and nothing is saved.
        If Session("ErrorMsg") = "" Then
            Update()
            Setbuttons()
        Else
            lblMessage.Text = Session("ErrorMsg")
        End If
    End Sub

End Class
