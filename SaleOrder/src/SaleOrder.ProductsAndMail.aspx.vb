' Supports the sale order page's product picking, order numbering and mail sending. Clicking Add
' Product copies every GridSO line into the page table dt and shows the product panel. There,
' deleting a GridPdt row appends that product to dt through AddPdtTemp, and deleting a
' GridPdtSelect row removes it. Button3 binds Session("SelectPdt") back into GridSO and returns to
' the order panel. After each postback's handlers finish, PreRenderComplete calls Recalculate.
' RunID keeps the running order number in RunSO.txt under a lock shared by all requests.
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Web
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.IO
Imports System.Net
Imports System.Web.UI.WebControls
Imports System.Linq

Partial Public Class SaleOrder
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Formats each product row. Data rows get a blue hover colour, and mouse-out restores white on
    ''' even indexes or light grey on odd ones, matching the alternating row colours. Each label
    ''' lookup is guarded by IsNothing, so header or footer rows without these controls are skipped.
    ''' </summary>
    Private Sub Gridpdt_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles GridPdt.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            If e.Row.RowIndex Mod 2 = 0 Then
                e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#A7C4F0';")
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='#fff';")
            Else
                e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#A7C4F0';")
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='#F0F0F0';")
            End If
        End If

        Dim lblSelect2 As Label
        lblSelect2 = e.Row.FindControl("lblSelect2")
        If IsNothing(lblSelect2) = False Then
            lblSelect2.Text = e.Row.DataItem("TPLPTPOSCode")
        End If

        Dim lblTPLPName As Label
        lblTPLPName = e.Row.FindControl("lblTPLPName")
        If IsNothing(lblTPLPName) = False Then
            If IsDBNull(e.Row.DataItem("TPLPName")) = False Then
                lblTPLPName.Text = e.Row.DataItem("TPLPName")
            End If
            ' Width and border are set even when the name is DBNull and the label stays empty.
            lblTPLPName.Width = 300
            lblTPLPName.BorderStyle = BorderStyle.None
        End If

        Dim lblPrice As Label
        lblPrice = e.Row.FindControl("lblPrice")
        If IsNothing(lblPrice) = False Then

            lblPrice.Attributes.Add("style", "text-align:right")
            ' Session("PriceChannel") picks one of ten price columns: channel 0 reads TPLPPrice1
            ' and channel 3 reads TPLPPrice4. Any value outside 0 to 9 falls back to TPLPPrice1.
            ' The price is formatted to two decimals, and GridPdt_RowDeleting later strips the
            ' commas from that text before reading it back.
            Select Case Session("PriceChannel")
                Case 0
                    If IsDBNull(e.Row.DataItem("TPLPPrice1")) = False Then
                        lblPrice.Text = FormatNumber(e.Row.DataItem("TPLPPrice1"), 2)
                    End If
                Case 1
                    If IsDBNull(e.Row.DataItem("TPLPPrice2")) = False Then
                        lblPrice.Text = FormatNumber(e.Row.DataItem("TPLPPrice2"), 2)
                    End If
                Case 2
                    If IsDBNull(e.Row.DataItem("TPLPPrice3")) = False Then
                        lblPrice.Text = FormatNumber(e.Row.DataItem("TPLPPrice3"), 2)
                    End If
                Case 3
                    If IsDBNull(e.Row.DataItem("TPLPPrice4")) = False Then
                        lblPrice.Text = FormatNumber(e.Row.DataItem("TPLPPrice4"), 2)
                    End If
                Case 4
                    If IsDBNull(e.Row.DataItem("TPLPPrice5")) = False Then
                        lblPrice.Text = FormatNumber(e.Row.DataItem("TPLPPrice5"), 2)
                    End If
                Case 5
                    If IsDBNull(e.Row.DataItem("TPLPPrice6")) = False Then
                        lblPrice.Text = FormatNumber(e.Row.DataItem("TPLPPrice6"), 2)
                    End If
                Case 6
                    If IsDBNull(e.Row.DataItem("TPLPPrice7")) = False Then
                        lblPrice.Text = FormatNumber(e.Row.DataItem("TPLPPrice7"), 2)
                    End If
                Case 7
                    If IsDBNull(e.Row.DataItem("TPLPPrice8")) = False Then
                        lblPrice.Text = FormatNumber(e.Row.DataItem("TPLPPrice8"), 2)
                    End If
                Case 8
                    If IsDBNull(e.Row.DataItem("TPLPPrice9")) = False Then
                        lblPrice.Text = FormatNumber(e.Row.DataItem("TPLPPrice9"), 2)
                    End If
                Case 9
                    If IsDBNull(e.Row.DataItem("TPLPPrice10")) = False Then
                        lblPrice.Text = FormatNumber(e.Row.DataItem("TPLPPrice10"), 2)
                    End If
                Case Else
                    If IsDBNull(e.Row.DataItem("TPLPPrice1")) = False Then
                        lblPrice.Text = FormatNumber(e.Row.DataItem("TPLPPrice1"), 2)
                    End If
            End Select


        End If


        Dim lblTPLPBarCode As Label
        lblTPLPBarCode = e.Row.FindControl("lblTPLPBarCode")
        If IsNothing(lblTPLPBarCode) = False Then
            If IsDBNull(e.Row.DataItem("TPLPBarCode")) = False Then
                lblTPLPBarCode.Text = e.Row.DataItem("TPLPBarCode")
            End If

        End If


        Dim lblTPLPTUntCode As Label
        lblTPLPTUntCode = e.Row.FindControl("lblTPLPTUntCode")
        If IsNothing(lblTPLPTUntCode) = False Then
            If IsDBNull(e.Row.DataItem("TPLPTUntCode")) = False Then
                lblTPLPTUntCode.Text = e.Row.DataItem("TPLPTUntCode")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Removes the clicked selection line from dt by grid index, which assumes GridPdtSelect rows
    ''' line up with dt rows. The table is then saved to the session and rebound.
    ''' </summary>
    Private Sub GridPdtSelect_RowDeleting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewDeleteEventArgs) Handles GridPdtSelect.RowDeleting
        dt.Rows(e.RowIndex).Delete()
        Session("SelectPdt") = dt
        GridPdtSelect.DataSource = dt
        GridPdtSelect.DataBind()
    End Sub

    ''' <summary>
    ''' The product grid's Delete command acts as "add to selection". It reads the key and the
    ''' displayed labels of the clicked row. A shown price of "1,234.50" becomes 1234.5 after commas
    ''' are removed and Val is applied.
    ''' </summary>
    Private Sub GridPdt_RowDeleting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewDeleteEventArgs) Handles GridPdt.RowDeleting
        Dim bPdtCode As String
        bPdtCode = GridPdt.DataKeys(e.RowIndex).Value

        Dim bPdtName As Label, bPrice As Label, bUnit As Label
        bPdtName = GridPdt.Rows(e.RowIndex).FindControl("lblTPLPName")
        bPrice = GridPdt.Rows(e.RowIndex).FindControl("lblPrice")
        bUnit = GridPdt.Rows(e.RowIndex).FindControl("lblTPLPTUntCode")

        bPdtName = GridPdt.Rows(e.RowIndex).FindControl("lblTPLPName")
        AddPdtTemp(bPdtCode, bPdtName.Text, Val(Replace(bPrice.Text, ",", "")), bUnit.Text)
    End Sub

    ''' <summary>
    ''' Appends one product line to dt and stamps it with the discount text currently held in
    ''' txtgetDisc. The grid is rebound so its first row can be inspected.
    ''' </summary>
    Protected Sub AddPdtTemp(ByVal bPdtCode As String, ByVal bPdtName As String, ByVal bPricr As Double, ByVal bUnit As String)
        Dim nrow As DataRow 'Local Dim
        nrow = dt.NewRow
        nrow("TSOBTPOSCode") = bPdtCode
        nrow("TSOBPOSName") = bPdtName
        nrow("TSOBPrice") = bPricr
        nrow("TSOBTUntCode") = bUnit
        nrow("TSOBDiscountText") = txtgetDisc.Text
        dt.Rows.Add(nrow)
        GridPdtSelect.DataSource = dt
        GridPdtSelect.DataBind()

        Dim lblSelect2 As Label
        ' If the first bound row shows an empty lblSelect2, dt's first row is deleted and the grid
        ' rebound. A leading line without that value therefore does not stay in the selection.
        lblSelect2 = GridPdtSelect.Rows(0).FindControl("lblSelect2")
        If lblSelect2.Text = "" Then
            dt.Rows(0).Delete()
            GridPdtSelect.DataSource = dt
            GridPdtSelect.DataBind()
        End If
    End Sub

    ''' <summary>
    ''' Shared across all requests in the application, so only one RunID call at a time reads or
    ''' rewrites RunSO.txt.
    ''' </summary>
    Private Shared ReadOnly RunSOLock As New Object

    Public Sub RunID(ByVal bGetorSent As Byte)
        SyncLock RunSOLock
        Dim strReader As StreamReader
        strReader = File.OpenText(Server.MapPath("RunSO.txt"))

        ' Each line read overwrites txtRunID with that line's value plus one, so only the last
        ' line counts. An empty file leaves the previous text in place.
        While strReader.EndOfStream <> True
            txtRunID.Text = Val(strReader.ReadLine) + 1
        End While
        strReader.Close()

        Dim Run As Integer
        ' Adds one more on top of the loop's increment. A file holding 41 gives 42 after the loop
        ' and 43 here.
        Run = Val(txtRunID.Text) + 1
        txtRunID.Text = Run

        ' Only mode 2 writes the new number back to the file and keeps it in Session("ARRunID").
        ' Any other value just shows the number without reserving it.
        If bGetorSent = 2 Then ' ID Use not get
            Dim MyFile2 As System.IO.StreamWriter
            MyFile2 = File.CreateText(Server.MapPath("RunSO.txt"))
            MyFile2.Write(Run)
            MyFile2.Close()
            Session("ARRunID") = Run
        End If
        End SyncLock

    End Sub

    ''' <summary>
    ''' Switches to the product panel and rebuilds dt from the current order grid so the selection
    ''' starts with the existing lines.
    ''' </summary>
    Protected Sub btnAddProduct_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddProduct.Click


        panelSO.Visible = False
        pPdt.Visible = True
        Session("DiscountText") = TextBox5.Text
        Session("SelectPdt") = Nothing

        Dim i As Integer
        ' Calls Delete on row 0 once for each row counted before the loop starts.
        For i = 0 To dt.Rows.Count - 1 Step 1
            dt.Rows(0).Delete()
        Next
        Dim Row As Integer
        Dim nrow As DataRow 'Local Dim

        Dim lblSelect2 As Label
        Dim lblItemNumber As CheckBox
        Dim lblDescription As TextBox
        Dim lblQTY As TextBox
        Dim lblUM As Label
        Dim lblPayType As Label
        Dim lblPayTypeDP As DropDownList
        Dim lblCode As Label
        Dim lblCodeDP As DropDownList
        Dim lblPriceShow As TextBox
        Dim lblPriceNotShow As Label 'Using for SO DetailID
        Dim lblDiscNumber As Label
        Dim lblTotal As Label
        Dim lblDisc As TextBox
        ' Quantity, price, discount and total are read with commas stripped before Val. The
        ' premium flag is the pay-type dropdown's selected index, and the free code goes through
        ' GetPrimary. txtgetDisc ends up with the last line's discount text, which AddPdtTemp then
        ' copies into newly added products.
        For Row = 0 To GridSO.Rows.Count - 1 Step 1
            lblSelect2 = GridSO.Rows(Row).FindControl("lblSelect2")
            lblItemNumber = GridSO.Rows(Row).FindControl("lblItemNumber")
            lblDescription = GridSO.Rows(Row).FindControl("lblDescription")
            lblQTY = GridSO.Rows(Row).FindControl("lblQTY")
            lblUM = GridSO.Rows(Row).FindControl("lblUM")
            lblPayType = GridSO.Rows(Row).FindControl("lblPayType")
            lblPayTypeDP = GridSO.Rows(Row).FindControl("lblPayTypeDP")
            lblCode = GridSO.Rows(Row).FindControl("lblCode")
            lblCodeDP = GridSO.Rows(Row).FindControl("lblCodeDP")
            lblPriceShow = GridSO.Rows(Row).FindControl("lblPriceShow")
            lblPriceNotShow = GridSO.Rows(Row).FindControl("lblPriceNotShow")
            lblDiscNumber = GridSO.Rows(Row).FindControl("lblDiscNumber")
            lblTotal = GridSO.Rows(Row).FindControl("lblTotal")
            lblDisc = GridSO.Rows(Row).FindControl("lblDisc")

            nrow = dt.NewRow
            nrow("TSOBLn") = Val(lblSelect2.Text)
            nrow("TSOBTPOSCode") = lblItemNumber.Text
            nrow("TSOBPOSName") = lblDescription.Text
            nrow("TSOBQuantity") = Val(Replace(lblQTY.Text, ",", ""))
            nrow("TSOBTUntCode") = lblUM.Text
            nrow("TSOBIsPremium") = lblPayTypeDP.SelectedIndex
            nrow("TSOBFreeCode") = GetPrimary(lblCodeDP.SelectedValue)
            nrow("TSOBPrice") = Val(Replace(lblPriceShow.Text, ",", ""))
            nrow("lblDiscNumber") = Val(Replace(lblDiscNumber.Text, ",", ""))
            nrow("TSOBNetAmount") = Val(Replace(lblTotal.Text, ",", ""))
            nrow("TSOBDiscountText") = lblDisc.Text
            txtgetDisc.Text = lblDisc.Text
            dt.Rows.Add(nrow)
            ' Set inside the loop, so Session("SelectPdt") stays Nothing when GridSO has no rows.
            Session("SelectPdt") = dt

        Next
        GridPdtSelect.DataSource = Session("SelectPdt")
        GridPdtSelect.DataBind()

        BindDataPdt()
    End Sub

    ''' <summary>
    ''' Copies the selection back into the order grid from the session rather than from dt, then
    ''' swaps the panels.
    ''' </summary>
    Protected Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        GridSO.DataSource = Session("SelectPdt")
        GridSO.DataBind()
        pPdt.Visible = False
        panelSO.Visible = True
    End Sub

    ''' <summary>
    ''' PreRenderComplete runs after the control event handlers, so totals are recomputed from
    ''' whatever any postback handler left in the grids.
    ''' </summary>
    Private Sub SaleOrder_PreRenderComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PreRenderComplete
        If Me.Page.IsPostBack Then
            Recalculate()
        End If
    End Sub

    Protected Sub btnCloseAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseAR.Click
        pAR.Visible = False
        panelSO.Visible = True
    End Sub

    ''' <summary>
    ''' Empty exception type that adds nothing to SystemException.
    ''' </summary>
    Public Class AuthenticationException
        Inherits SystemException
    End Class

    Protected Sub btnPdtClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPdtClose.Click
        pPdt.Visible = False
        panelSO.Visible = True
    End Sub

    Protected Sub btnSearchAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchAR.Click
        SearchAR()
    End Sub

    Protected Sub btnSearchPdt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchPdt.Click
        SearchPdt()
    End Sub

    ''' <summary>
    ''' Clears the logon and employee session values before handing the request to default.aspx.
    ''' </summary>
    Protected Sub btnLogOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLogOn.Click
        Session("Logon") = 0
        Session("EmpCode") = 0
        Server.Transfer("default.aspx")
    End Sub

    ''' <summary>
    ''' Sends one HTML message encoded as UTF-8 through the given SMTP host.
    ''' </summary>
    Public Sub sendMail(ByVal MFr As String, ByVal MTo As String, ByVal Msubj As String, ByVal MBody As String, ByVal MAtt As String, ByVal MSmtp As String, ByVal MPw As String)
        ' The message goes from MFr to MTo. MFr is also the SMTP login name.
        Dim toAddress As New System.Net.Mail.MailAddress(MTo)
        Dim fromAddress As New System.Net.Mail.MailAddress(MFr)
        Dim message As New System.Net.Mail.MailMessage(fromAddress, toAddress)

        message.Subject = Msubj
        message.Body = MBody
        message.IsBodyHtml = True
        message.BodyEncoding = System.Text.Encoding.UTF8

        Dim smtp As New System.Net.Mail.SmtpClient

        ' Port 587 with EnableSsl makes SmtpClient switch the connection to TLS with STARTTLS
        ' before sending the credentials.
        smtp.Port = 587
        smtp.EnableSsl = True
        smtp.UseDefaultCredentials = False
        smtp.Credentials = New System.Net.NetworkCredential(MFr, MPw)
        smtp.Host = MSmtp

        smtp.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.Network

        ' Send failures raise an exception that is not caught here, so they reach the caller.
        smtp.Send(message)
    End Sub

    ''' <summary>
    ''' Drops the page's reference to dt when the page unloads at the end of each request.
    ''' </summary>
    Private Sub SaleOrder_Unload(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Unload
        dt = Nothing
    End Sub

    Protected Sub btnMainMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        Server.Transfer("MainMenu.aspx")
    End Sub

    ''' <summary>
    ''' Has no body, so a click only causes a postback, which still triggers Recalculate through
    ''' PreRenderComplete.
    ''' </summary>
    Protected Sub btnUpdate6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate6.Click

    End Sub

End Class
