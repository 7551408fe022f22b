Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Syrono.DraneNix
Imports Syrono.VS4Database
Imports Syrono.VS4Database2
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb
Imports System.Configuration

Partial Class ARList
    Inherits System.Web.UI.Page


    Dim ConnStr As String = ConfigurationManager.ConnectionStrings("ConnStr").ConnectionString
    Dim vs4std As New Syrono.DraneNix.StandardObject
    Dim vs4dbl As New Syrono.VS4Database.DatabaseObject
    Dim vs4dbl2 As New Syrono.VS4Database2.Database2Object
    Dim bill As New Syrono.VS4Database2.BillFooterObject2
    Private ds As New DataSet

    Dim strSQLWhereAR As String
    Private sqlWhereParams As New List(Of Object)
    ''' <summary>
    ''' The connection string is copied into the session on every request because LoadData reads it
    ''' from there, not from the field.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Session("ConnString") = ConnStr

        If Not Page.IsPostBack Then
            ' Level 0 users are pinned to their own sales code: the box is filled and locked, so
            ' SearchAR always adds that code as a filter.
            If Session("Level") = 0 Then
                txtSales.Text = Session("EmpCode")
                txtSales.Enabled = False
            End If

            Call LoadData()
        End If
        ' Pressing Enter (key code 13) in the search box clicks btnSearchAR and returns false,
        ' which stops the browser's default form submit.
        txtARSearch.Attributes.Add("onkeydown", "if(event.which || event.keyCode){if ((event.which == 13) || (event.keyCode == 13)) {document.getElementById('btnSearchAR').click();return false;}} else {return true}; ")
        txtARSearch.Focus()
    End Sub
    ''' <summary>
    ''' Picks a base query by Session("Level"), appends the filter built by SearchAR, binds the rows
    ''' to GridView1 and sorts them by TARNCode.
    ''' </summary>
    Private Sub LoadData()

        Dim da As OleDbDataAdapter
        Dim objConn As OleDbConnection = New OleDbConnection()
        Dim objCommand As OleDbCommand = New OleDbCommand()
        Dim strSQL As String
        Dim sqlParams As New List(Of Object)

        ' Level 0 sees only rows whose TAR2SaleCode is the user's code, level 1 sees rows whose
        ' sales holder has the user as TARHParent, and any other level sees every row with a
        ' non-empty TARNCode.
        Select Case Session("Level")
            Case 0
                strSQL = "Select VS4TAR2.* ,VS4TAR.* from VS4TAR"
                strSQL = strSQL & " Left Join  VS4TAR2 on VS4TAR.TARNCode=VS4TAR2.TAR2TARNCode "
                strSQL = strSQL & " Where  VS4TAR2.TAR2SaleCode=?"
                sqlParams.Add(Session("EmpCode") & "")
            Case 1
                strSQL = "SELECT VS4TAR.*, VS4TAR2.*, VS4TARHolder.*, VS4TARHolder.TARHParent FROM (VS4TAR INNER JOIN VS4TAR2 ON VS4TAR.TARNCode = VS4TAR2.TAR2TARNCode) INNER JOIN VS4TARHolder ON VS4TAR2.TAR2SaleCode = VS4TARHolder.TARHCode WHERE (((VS4TARHolder.TARHParent)=?))"
                sqlParams.Add(Session("EmpCode") & "")
            Case Else
                strSQL = "Select VS4TAR2.* ,VS4TAR.* from VS4TAR"
                strSQL = strSQL & " Left Join  VS4TAR2 on VS4TAR.TARNCode=VS4TAR2.TAR2TARNCode "
                strSQL = strSQL & " Where  TARNCode<>''"
        End Select
        ' The filter fragment follows the level's WHERE clause, so the level parameters are added
        ' first and the filter parameters after; OleDb binds "?" by position, not by name.
        strSQL = strSQL & strSQLWhereAR & " ORDER BY TARNCode"
        sqlParams.AddRange(sqlWhereParams)


        objConn.ConnectionString = Session("ConnString")

        da = New OleDbDataAdapter(strSQL, objConn)
        For Each p As Object In sqlParams
            da.SelectCommand.Parameters.AddWithValue("?", p)
        Next
        ' ds is a page field, so the table is filled fresh on each request.
        da.Fill(ds, "VS4TAR")
        GridView1.DataSource = ds.Tables("VS4TAR").DefaultView
        GridView1.DataBind()


    End Sub

    ''' <summary>
    ''' Sets the grid to the requested page and reloads; the filter used is whatever SearchAR has
    ''' built during this request.
    ''' </summary>
    Sub ShowPageCommand(s As Object, e As GridViewPageEventArgs)
        ' Reset the grid page
        GridView1.PageIndex = e.NewPageIndex
        ' Rebind the filtered data
        LoadData()


    End Sub

    ''' <summary>
    ''' Builds strSQLWhereAR and sqlWhereParams from the salesperson box and the keyword box, then,
    ''' unless Skipblinding is True, goes back to page one and reloads; both fields start empty on
    ''' each request, so calling this once per request does not repeat clauses.
    ''' </summary>
    Protected Sub SearchAR(Optional ByVal Skipblinding As Boolean = False)
        If txtSales.Text <> "" Then
            strSQLWhereAR = strSQLWhereAR & " AND TAR2SaleCode=?"
            sqlWhereParams.Add(txtSales.Text)
        End If
        Dim strKeyWord As String
        If txtARSearch.Text.Trim = "" Then
            strKeyWord = ""
        Else
            Dim ND() As String
            Dim i As Integer
            Dim StrNew As String
            Dim StrKeyNew As String

            Dim s As String
            Dim Joins As String
            Dim keyParams As New List(Of Object)
            If Me.DRJOINAR.SelectedIndex = 0 Then
                s = " AND "
            Else
                s = "  OR "
            End If


            StrNew = txtARSearch.Text.Trim

            ' Twenty passes shrink runs of spaces; each pass roughly halves a run, so very long
            ' runs may leave doubles, which later yield empty tokens that are skipped.
            For i = 1 To 20
                StrNew = Replace(StrNew, "  ", " ")
            Next
            StrNew = Replace(StrNew, "'", "")
            ' "*" becomes the SQL wildcard; each token also gets a trailing "%", so "ab" matches
            ' values starting with "ab".
            StrNew = Replace(StrNew, "*", "%")
            StrNew = Replace(StrNew, " ", ",")
            ND = Split(StrNew, ",")
            i = UBound(ND)
            StrKeyNew = ""
            For i = 0 To UBound(ND)
                Joins = ""
                Dim tokenParams As New List(Of Object)
                If Trim(ND(i)) <> "" Then
                    Dim pattern As String = Trim(ND(i)) & "%"

                    Joins = Joins & " OR TARNCode LIKE ?"
                    tokenParams.Add(pattern)
                    Joins = Joins & " OR TARNName LIKE ?"
                    tokenParams.Add(pattern)
                    Joins = Joins & " OR TARNAddressBill LIKE ?"
                    tokenParams.Add(pattern)
                    Joins = Joins & " OR TARNPhone LIKE ?"
                    tokenParams.Add(pattern)
                End If

                ' Drops the leading " OR " and wraps the four LIKE tests, giving " (TARNCode LIKE
                ' ? OR ... TARNPhone LIKE ? ) ".
                If Left(Joins, 4) = " OR " Then Joins = " (" & Right(Joins, Len(Joins) - 4) & " ) "
                If Joins <> "" Then
                    ' Each group is put in front of the earlier ones, so its four values are also
                    ' inserted at the front, keeping values in the same order as the "?" marks.
                    StrKeyNew = s & Joins & StrKeyNew
                    keyParams.InsertRange(0, tokenParams)
                End If

            Next

            ' Strips the leading joiner (" AND " or "  OR ", both five characters, cut by four)
            ' and wraps everything; "ab cd" with AND gives two groups joined by AND, cd's group
            ' first.
            If Left(StrKeyNew, 5) = "  OR " Or Left(StrKeyNew, 5) = " AND " Then
                StrKeyNew = " (" & Right(StrKeyNew, Len(StrKeyNew) - 4) & " ) "
            End If

            strKeyWord = StrKeyNew
            If strKeyWord <> "" Then
                strKeyWord = " AND " & strKeyWord
                sqlWhereParams.AddRange(keyParams)
            End If
        End If
        strSQLWhereAR = strSQLWhereAR & strKeyWord

        If Not Skipblinding Then
            GridView1.PageIndex = 0
            Call LoadData()

        End If

    End Sub


    Protected Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ScriptManager.RegisterStartupScript(Me.Page, GetType(String), Date.Now.ToString(), "self.parent.tb_remove(); document.location = 'https://shop.example/order/';", True)
    End Sub

    ''' <summary>
    ''' The filter fields are empty on a paging postback, so they are rebuilt from the boxes without
    ''' querying or resetting the page.
    ''' </summary>
    Private Sub GridView1_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles GridView1.PageIndexChanging
        SearchAR(True)
    End Sub
    Private Sub GridView1_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles GridView1.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then
            e.Row.Attributes.Add("onmouseover", "this.style.backgroundColor='#CCCCCC';")
            ' Even rows, counting from 1, go back to grey when the mouse leaves and odd rows to
            ' white; RowIndex 1 gives (1+1) Mod 2 = 0, so grey.
            If (e.Row.RowIndex + 1) Mod 2 = 0 Then
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='#F0F0F0';")
            Else
                e.Row.Attributes.Add("onmouseout", "this.style.backgroundColor='#FFFFFF';")
            End If


            Dim lblCode As Label = CType(e.Row.FindControl("lblCode"), Label)
            If Not IsNothing(lblCode) Then
                ' Null columns leave the label as it is; name and address are HTML-encoded, while
                ' code, phone and mobile are set as stored.
                If Not IsDBNull(e.Row.DataItem("TARNCode")) Then lblCode.Text = e.Row.DataItem("TARNCode")
            End If

            Dim lblName As Label = CType(e.Row.FindControl("lblName"), Label)
            If Not IsNothing(lblName) Then
                If Not IsDBNull(e.Row.DataItem("TARNName")) Then lblName.Text = HttpUtility.HtmlEncode(CStr(e.Row.DataItem("TARNName")))
            End If
            Dim lblAddress As Label = CType(e.Row.FindControl("lblAddress"), Label)
            If Not IsNothing(lblAddress) Then
                If Not IsDBNull(e.Row.DataItem("TARNAddress")) Then lblAddress.Text = HttpUtility.HtmlEncode(CStr(e.Row.DataItem("TARNAddress")))
            End If
            Dim lblPhone As Label = CType(e.Row.FindControl("lblPhone"), Label)
            If Not IsNothing(lblPhone) Then
                If Not IsDBNull(e.Row.DataItem("TARNPhone")) Then lblPhone.Text = e.Row.DataItem("TARNPhone")
            End If
            Dim lblMobile As Label = CType(e.Row.FindControl("lblMobile"), Label)
            If Not IsNothing(lblMobile) Then
                If Not IsDBNull(e.Row.DataItem("TARNMobile")) Then lblMobile.Text = e.Row.DataItem("TARNMobile")
            End If

        End If

    End Sub

    Protected Sub btnSearchAR_Click(sender As Object, e As EventArgs) Handles btnSearchAR.Click
        SearchAR()

    End Sub

    Protected Sub GridView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GridView1.SelectedIndexChanged

    End Sub

    Protected Sub txtARSearch_TextChanged(sender As Object, e As EventArgs) Handles txtARSearch.TextChanged

    End Sub
End Class
