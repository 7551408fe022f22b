' Loads and shows one sale order page. On every request it keeps a product-selection DataTable in
' session. On the first request it sets defaults, decides the run mode, adds grid command columns,
' fills the lookup grids, and then either loads an existing order's header and lines or starts a
' blank order. The order number held in session drives the rest: Page_Load sets it, BindDataSO
' reads the lines for it, and Setbuttons reads its stored cancel, approve and confirm flags to
' pick the visible action buttons. Each Bind routine runs its own query on a new connection built
' from the session connection string and binds the result to one grid.
Imports System.Data.OleDb
Imports System.Data
Imports Syrono.DraneNix.StandardObject
Imports Syrono.VS4Database.DatabaseObject
Imports Syrono.VS4Database2.Database2Object

Partial Public Class SaleOrder
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim cm As New Button
        lblMessage.Text = ""
        ' The selection table lives in session so it survives postbacks; it is created once with a
        ' single placeholder row and read back from session afterwards.
        If (Session("SelectPdt") Is Nothing) Then
            dt = New DataTable
            dt.Columns.Add(New DataColumn("TSOBLn"))
            dt.Columns.Add(New DataColumn("TSOBTPOSCode"))
            dt.Columns.Add(New DataColumn("TSOBPOSName"))
            dt.Columns.Add(New DataColumn("TSOBQuantity"))
            dt.Columns.Add(New DataColumn("TSOBTUntCode"))
            dt.Columns.Add(New DataColumn("TSOBIsPremium"))
            dt.Columns.Add(New DataColumn("lblPayTypeDP"))
            dt.Columns.Add(New DataColumn("TSOBFreeCode"))
            dt.Columns.Add(New DataColumn("lblCodeDP"))
            dt.Columns.Add(New DataColumn("TSOBPrice"))
            dt.Columns.Add(New DataColumn("lblPriceNotShow"))
            dt.Columns.Add(New DataColumn("lblDiscNumber"))
            dt.Columns.Add(New DataColumn("TSOBNetAmount"))
            dt.Columns.Add(New DataColumn("TSOBDiscountText"))
            dt.Columns.Add(New DataColumn("TSOBTARWCode"))
            dt.Columns.Add(New DataColumn("TSOBTARWCodeDP"))
            dt.Columns.Add(New DataColumn("TSOBWelfareRate"))
            dt.Columns.Add(New DataColumn("TSOBTRCACode"))
            dt.Columns.Add(New DataColumn("TSOBTRCACodeDP"))
            dt.Columns.Add(New DataColumn("TSOBStockFlag"))
            dt.Columns.Add(New DataColumn("TSOBFlag1"))

            Dim dtr As DataRow = dt.NewRow()
            dtr("TSOBLn") = 0
            dtr("TSOBTPOSCode") = ""
            dtr("TSOBPOSName") = ""
            dtr("TSOBQuantity") = 0
            dtr("TSOBTUntCode") = ""
            dtr("TSOBIsPremium") = ""
            dtr("TSOBFreeCode") = ""
            dtr("lblCodeDP") = ""
            dtr("TSOBPrice") = 0
            dtr("lblPriceNotShow") = 0
            dtr("lblDiscNumber") = 0
            dtr("TSOBNetAmount") = 0
            dtr("TSOBDiscountText") = ""
            dtr("TSOBTARWCode") = ""
            dtr("TSOBTARWCodeDP") = ""
            dtr("TSOBWelfareRate") = ""
            dtr("TSOBTRCACode") = ""
            dtr("TSOBTRCACodeDP") = ""
            dtr("TSOBStockFlag") = 1
            dtr("TSOBFlag1") = 1
            dt.Rows.Add(dtr)
            Session("SelectPdt") = dt
        Else
            dt = CType(Session("SelectPdt"), DataTable)
        End If


        ' Everything in this block runs only on the first request, so defaults and loaded values
        ' are not reset when the user posts back.
        If Not Page.IsPostBack Then
            Session("DiscountText") = ""
            Session("Remark") = ""
            Session("DiscountAR") = ""
            ' The VAT type is set up to three times in order: index 1, then the system default
            ' DefaultSOVATType, then the stored order's TSODVATType, so the last one reached wins.
            ddlVATType.SelectedIndex = 1
            Dim VAT As Double = 7.0
            ' FormatNumber with 2 decimals turns 7.0 into "7.00".
            txtVATRate.Text = FormatNumber(VAT, 2, TriState.True)    'V.1.0.1 เพิ่มเปอร์เซน VAT ที่หน้า Sale

            ' A level 0 user gets their own employee code locked into the sale field.
            If Session("Level") = 0 Then ' พนักงานขาย
                txtSale.Text = Session("EmpCode")
                txtSale.Enabled = False
            End If

            If Session("RUNMODE") = "ADD" Then
                Session("SONo") = ""
            Else
                Session("SONo") = "" & Request.QueryString("SONo")

                ' An existing order opens as VIEW once its confirm status is 1; any other status
                ' gives EDIT.
                If vs4dbl.GetFieldValue("", 0, "TSODNo", Session("SONo"), "TSODConfirmStatus", "VS4TSO", Session("ConnString")) = 1 Then
                    Session("RUNMODE") = "VIEW"
                Else
                    Session("RUNMODE") = "EDIT"
                End If
            End If
            'V.1.0.1 เพิ่มปุ่มภาษี เช่น ราคาแยกภาษี,ราคารวมภาษี,ไม่ภาษี
            ddlVATType.SelectedIndex = CInt(vs4dbl2.GetSystemValue3("DefaultSOVATType", Session("ConnString")))
            ' These are delete command fields, so a click raises the grid's RowDeleting event; the
            ' image and text only relabel that action as select, add or remove.
            Dim btnSelectAR As New CommandField
            btnSelectAR.HeaderText = "เลือก"
            btnSelectAR.ButtonType = ButtonType.Image
            btnSelectAR.ShowEditButton = False
            btnSelectAR.ShowDeleteButton = True
            btnSelectAR.DeleteImageUrl = "~/images/circle-plus.png"
            btnSelectAR.DeleteText = "เลือก"
            btnSelectAR.ItemStyle.HorizontalAlign = HorizontalAlign.Center
            btnSelectAR.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
            GridAR.Columns.Add(btnSelectAR)

            Dim btnAddPDt As New CommandField
            btnAddPDt.HeaderText = "เพิ่มเข้า"
            btnAddPDt.ButtonType = ButtonType.Image
            btnAddPDt.ShowEditButton = False
            btnAddPDt.ShowDeleteButton = True
            btnAddPDt.DeleteImageUrl = "~/images/circle-plus.png"
            btnAddPDt.ItemStyle.HorizontalAlign = HorizontalAlign.Center
            btnAddPDt.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
            GridPdt.Columns.Add(btnAddPDt)
            btnAddPDt.DeleteText = "เพิ่มเข้า"

            Dim btnDelectPdt As New CommandField
            btnDelectPdt.HeaderText = "เอาออก"
            btnDelectPdt.ButtonType = ButtonType.Image
            btnDelectPdt.ShowEditButton = False
            btnDelectPdt.ShowDeleteButton = True
            btnDelectPdt.DeleteImageUrl = "~/images/circle-delete.png"
            btnDelectPdt.ItemStyle.HorizontalAlign = HorizontalAlign.Center
            btnDelectPdt.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
            GridPdtSelect.Columns.Add(btnDelectPdt)
            btnDelectPdt.DeleteText = "เอาออก"

            Dim da As New OleDbDataAdapter

            ' This local table shadows the page-level dt, so the header query below leaves the
            ' session selection table untouched.
            Dim dt As New DataTable

            Call BindDataFreecode()
            Call BindDataWelfare()
            Call BindDataCampaign()

            objConn.ConnectionString = Session("ConnString")
            objConn.Open()
            ' OleDb binds "?" placeholders by position, so the parameter name passed below is only
            ' a label.
            strSQL = " Select * from VS4TSO WHERE TSODNo=?"
            'ข้อมูลใบเสนอขาย
            da = New OleDbDataAdapter(strSQL, objConn)
            ' Concatenating with "" turns a missing session value into an empty string; in ADD
            ' mode the number is empty, so the new-order branch runs unless some row has an empty
            ' TSODNo.
            da.SelectCommand.Parameters.AddWithValue("@TSODNo", "" & Session("SONo"))
            da.Fill(dt)

            If dt.Rows.Count > 0 Then
                txtARCode.Text = "" & dt.Rows(0)("TSODTARNCode")
                Session("PriceChannel") = vs4std.StrInt("" & dt.Rows(0)("TSODPriceChannel"), -1)
                txtARName.Text = "" & dt.Rows(0)("TSODCustomerName")
                txtAddress.Text = "" & dt.Rows(0)("TSODCusAddress")
                txtCredit.Text = "" & dt.Rows(0)("TSODConditionDay")
                txtRefNo.Text = "" & dt.Rows(0)("TSODRefNo")
                ' The contact is shown as "employee code - sale name".
                txtContactName.Text = "" & dt.Rows(0)("TSODTEmpCode") & " - " & dt.Rows(0)("TSODSaleName")

                ' A missing delivery date falls back to the order date.
                If Not IsDBNull(dt.Rows(0)("TSODDeliveryDate")) Then
                    txtDeliveryDate.SelectedDate = vs4std.FormatTDate(CType(dt.Rows(0)("TSODDeliveryDate"), Date), Syrono.DraneNix.StandardObject.CTDateType.VS4Detect, False, False)
                Else
                    txtDeliveryDate.SelectedDate = vs4std.FormatTDate(CType(dt.Rows(0)("TSODDate"), Date), Syrono.DraneNix.StandardObject.CTDateType.VS4Detect, False, False)
                End If


                If Not IsDBNull(dt.Rows(0)("TSODRefDate")) Then
                    txtRefDate.SelectedDate = vs4std.FormatTDate(CType(dt.Rows(0)("TSODRefDate"), Date), Syrono.DraneNix.StandardObject.CTDateType.VS4Detect, False, False)
                End If
                TextBox5.Text = "" & dt.Rows(0)("TSODDiscountText")
                TextBox8.Text = "" & dt.Rows(0)("TSODDescription")
                txtSaleNo.Text = "" & dt.Rows(0)("TSODNo")
                txtSaleDate.Text = vs4std.FormatTDate(CType(dt.Rows(0)("TSODDate"), Date), Syrono.DraneNix.StandardObject.CTDateType.VS4Detect, False, False)
                ddlVATType.SelectedIndex = vs4std.StrInt("" & dt.Rows(0)("TSODVATType"), -1) 'V.1.0.1 

                ' This call must come after txtSaleNo is filled, because BindDataSO filters order
                ' lines by that text box.
                Call BindDataSO()
                lblSaleOrder.Text = "Sale Order Detail"
            Else
                lblSaleOrder.Text = "New Sale Order Detail"
                Call addNewBlank()
            End If
        End If
        ' These calls run on every request, postbacks included, after the selection table has been
        ' set up.
        Call Recalculate()
        Call Setbuttons()
        Image2.Visible = False
    End Sub

    ''' <summary>
    ''' Sets the visible action buttons from the stored status flags, checked in this order of
    ''' precedence: cancel, then approve, then confirm, otherwise open. Example: confirm is 1, the
    ''' order is not approved or cancelled, and the user is level 0; buttons 7, 6 and 8 are shown,
    ''' then the level rule hides 8 and 7, so only button 6 remains.
    ''' </summary>
    Sub Setbuttons()

        btnUpdate9.Visible = False
        btnUpdate.Visible = False
        btnUpdate6.Visible = False
        btnUpdate5.Visible = False
        btnUpdate8.Visible = False
        btnUpdate3.Visible = False
        btnUpdate7.Visible = False

        ' An empty order number means a new order, and a new order gets only btnUpdate.
        If Session("SONo") <> "" Then

            If vs4dbl.GetFieldValue("", 0, "TSODNo", Session("SONo"), "TSODCancelStatus", "VS4TSO", Session("ConnString")) = 1 Then
                btnUpdate6.Visible = True
            Else
                If vs4dbl.GetFieldValue("", 0, "TSODNo", Session("SONo"), "TSODApproveStatus", "VS4TSO", Session("ConnString")) = 1 Then
                    btnUpdate6.Visible = True
                    btnUpdate8.Visible = True
                Else
                    If vs4dbl.GetFieldValue("", 0, "TSODNo", Session("SONo"), "TSODConfirmStatus", "VS4TSO", Session("ConnString")) = 1 Then
                        btnUpdate7.Visible = True
                        btnUpdate6.Visible = True
                        btnUpdate8.Visible = True
                    Else
                        btnUpdate5.Visible = True
                        btnUpdate.Visible = True
                    End If
                End If
            End If


            If Session("Level") = 0 Then ' พนักงานขาย
                btnUpdate8.Visible = False
                btnUpdate3.Visible = False
                btnUpdate7.Visible = False
            End If
        Else
            'ADD
            btnUpdate.Visible = True
        End If

        ' btnUpdate6 ends up disabled whenever it is shown.
        btnUpdate6.Enabled = False

    End Sub


    ''' <summary>
    ''' Starts a new order dated today and shows the session selection table in the order-line grid;
    ''' on a fresh session that table holds only the placeholder row.
    ''' </summary>
    Sub addNewBlank()
        txtSaleDate.Text = Date.Today
        Call GETCode()
        GridSO.DataSource = Session("SelectPdt")
        GridSO.DataBind()
    End Sub


    ''' <summary>
    ''' Loads the lines of the order whose number is in txtSaleNo into GridSO, passing the number as
    ''' a positional OleDb parameter.
    ''' </summary>
    Sub BindDataSO()
        'Detail Sale Order สินค้า
        Dim sConn As New OleDbConnection
        Dim sCmd As New OleDbCommand
        Dim sAdapter As New OleDbDataAdapter
        Dim sdataset As New DataSet
        strSQL = " Select * from VS4TSOMB"
        strSQLWhere2 = " Where TSOBTSODNo =?"
        sConn.ConnectionString = Session("ConnString")
        With sCmd
            .Connection = sConn
            .CommandText = strSQL & strSQLWhere2
            .CommandType = CommandType.Text
            .Parameters.AddWithValue("@TSOBTSODNo", txtSaleNo.Text)
        End With
        sAdapter.SelectCommand = sCmd
        ' Fill opens the closed connection for the query and closes it again, so no explicit Open
        ' is needed here.
        sAdapter.Fill(sdataset)
        GridSO.DataSource = sdataset
        GridSO.DataBind()
        sAdapter = Nothing
        sConn.Close()
        sConn = Nothing
    End Sub


    ''' <summary>
    ''' Loads every free code, ordered by TFreCode, into its lookup grid; Page_Load calls it only on
    ''' the first request.
    ''' </summary>
    Sub BindDataFreecode()
        Dim sConn As New OleDbConnection
        Dim sCmd As New OleDbCommand
        Dim sAdapter As New OleDbDataAdapter
        Dim sdataset As New DataSet

        strSQL = " Select * from VS4TFreeCode Order by TFreCode"
        sConn.ConnectionString = Session("ConnString")
        With sCmd
            .Connection = sConn
            .CommandText = strSQL
            .CommandType = CommandType.Text
        End With
        sAdapter.SelectCommand = sCmd
        sAdapter.Fill(sdataset)
        GridFreeCode.DataSource = sdataset
        GridFreeCode.DataBind()
        sAdapter = Nothing
        sConn.Close()
        sConn = Nothing
        sCmd = Nothing
    End Sub

    ''' <summary>
    ''' Follows the same pattern for welfare codes, ordered by TARWCode.
    ''' </summary>
    Sub BindDataWelfare()
        Dim sConn As New OleDbConnection
        Dim sCmd As New OleDbCommand
        Dim sAdapter As New OleDbDataAdapter
        Dim sdataset As New DataSet

        strSQL = " Select * from VS4TARWelfare Order by TARWCode"
        sConn.ConnectionString = Session("ConnString")
        With sCmd
            .Connection = sConn
            .CommandText = strSQL
            .CommandType = CommandType.Text
        End With
        sAdapter.SelectCommand = sCmd
        sAdapter.Fill(sdataset)
        GridWelfare.DataSource = sdataset
        GridWelfare.DataBind()
        sAdapter = Nothing
        sConn.Close()
        sConn = Nothing
        sCmd = Nothing
    End Sub

    ''' <summary>
    ''' Follows the same pattern for campaigns, ordered by TRCACode.
    ''' </summary>
    Sub BindDataCampaign()
        Dim sConn As New OleDbConnection
        Dim sCmd As New OleDbCommand
        Dim sAdapter As New OleDbDataAdapter
        Dim sdataset As New DataSet

        strSQL = " Select * from VS4TARCampaign Order by TRCACode"
        sConn.ConnectionString = Session("ConnString")
        With sCmd
            .Connection = sConn
            .CommandText = strSQL
            .CommandType = CommandType.Text
        End With
        sAdapter.SelectCommand = sCmd
        sAdapter.Fill(sdataset)
        GridCampaign.DataSource = sdataset
        GridCampaign.DataBind()
        sAdapter = Nothing
        sConn.Close()
        sConn = Nothing
        sCmd = Nothing
    End Sub

End Class
