Imports System.Data.OleDb
Imports System.Data
Imports System.Data.SqlClient
Imports System.Configuration

Imports Syrono.DraneNix
Imports Syrono.VS4Database
Imports Syrono.VS4Database2


''' <summary>
''' Page that saves a new customer as rows in VS4TAR, VS4TAR2 and VS4TAR3 in a single transaction,
''' and can fill in a suggested customer code.
''' </summary>
Public Class NewCus
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' This is read when the page object is built. Page_Load copies it into Session, and both click
    ''' handlers read it back from there. Load runs before click events, so the session value is set
    ''' before either handler uses it.
    ''' </summary>
    Dim ConnStr As String = ConfigurationManager.ConnectionStrings("ConnStr").ConnectionString

    Dim vs4std As New StandardObject
    Dim vs4dbl As New DatabaseObject
    Dim vs4dbl2 As New Database2Object
    Dim bill As New BillFooterObject2


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Session("ConnString") = ConnStr

    End Sub

    ''' <summary>
    ''' Opens a connection, starts a ReadCommitted transaction and runs three INSERTs through one
    ''' reused command. Cookies and the closing script are set only after a successful commit.
    ''' </summary>
    Protected Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim SQLCmd, SQLCmd2 As OleDb.OleDbCommand
        Dim objConn As New OleDb.OleDbConnection

        SQLCmd = New OleDbCommand
        SQLCmd2 = New OleDbCommand

        'เปิดทรานแอ็ค 

        objConn.ConnectionString = Session("ConnString")

        objConn.Open()
        Dim objTrans As OleDb.OleDbTransaction
        objTrans = objConn.BeginTransaction(IsolationLevel.ReadCommitted)

        Try

            With SQLCmd
                .Connection = objConn
                .Transaction = objTrans
                .CommandType = CommandType.Text
            End With

            Dim strSQL As String

            ' OleDb binds "?" markers by position, not by name. The AddWithValue calls below must
            ' follow this column order: code, gender into TARNIntro, first name into TARNName,
            ' email, phone, fax, mobile, bill address. TARNType is the dropdown's SelectedIndex
            ' written straight into the SQL, so the second item gives 1.
            strSQL = "INSERT INTO VS4TAR " & _
            "(" & _
            "TARNCode," & _
            "TARNType," & _
            "TARNTARTCode," & _
            "TARNTCouCode," & _
            "TARNTARSAlias," & _
            "TARNTBsTCode," & _
            "TARNIntro," & _
            "TARNName," & _
            "TARNEmail," & _
            "TARNPhone," & _
            "TARNFax," & _
            "TARNMobile," & _
            "TARNAddressBill," & _
            "TARNRegisterDate," & _
            "TARNCreateDate" & _
            ")" & _
            " VALUES " & _
            "(" & _
            "?," & _
            "" & DropDownList1.SelectedIndex & "," & _
            "'GENERAL'," & _
            "'TH'," & _
            "'ACTIVE'," & _
            "'0000'," & _
            "?," & _
            "?," & _
            "?," & _
            "?," & _
            "?," & _
            "?," & _
            "?," & _
            "#$" & vs4std.FormatQueryDate(Now.Date) & "#$" & "," & _
            "#$" & vs4std.FormatQueryDate(Now.Date) & "#$)"

            strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL", False, False)

            SQLCmd.CommandText = strSQL
            ' The command is reused for all three inserts, so each insert clears the old
            ' parameters before adding its own. Otherwise extra values would be bound to the next
            ' statement.
            SQLCmd.Parameters.Clear()
            SQLCmd.Parameters.AddWithValue("?", txtARCode.Text)
            SQLCmd.Parameters.AddWithValue("?", txtGender.Text)
            SQLCmd.Parameters.AddWithValue("?", txtFirstName.Text)
            SQLCmd.Parameters.AddWithValue("?", txtEmail.Text)
            SQLCmd.Parameters.AddWithValue("?", txtTel.Text)
            SQLCmd.Parameters.AddWithValue("?", txtFax.Text)
            SQLCmd.Parameters.AddWithValue("?", txtMobile.Text)
            SQLCmd.Parameters.AddWithValue("?", txtAddressBill.Text)

            SQLCmd.ExecuteNonQuery()

            strSQL = "INSERT INTO VS4TAR2 " & _
             "(" & _
             "TAR2TARNCode," & _
             "TAR2TSpvCode," & _
             "TAR2TPrvCode," & _
             "TAR2Ln," & _
             "TAR2SaleCode," & _
             "TAR2Flag3" & _
             ")" & _
             " VALUES " & _
             "(" & _
             "?," & _
             "'-'," & _
             "'-'," & _
             "1," & _
             "?" & "," & _
             "#$" & vs4std.FormatQueryDate(Now.Date) & "#$)"


            strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL", False, False)
            SQLCmd.CommandText = strSQL
            SQLCmd.Parameters.Clear()
            SQLCmd.Parameters.AddWithValue("?", txtARCode.Text)
            SQLCmd.Parameters.AddWithValue("?", "" & Session("EmpCode"))

            SQLCmd.ExecuteNonQuery()

            ' The gender text is stored as the title name, and the nickname gets one space.
            strSQL = "INSERT INTO VS4TAR3 " & _
            "(" & _
            "TAR3TARNCode," & _
            "TAR3TitleName," & _
            "TAR3FirstName," & _
            "TAR3LastName," & _
            "TAR3Ln," & _
            "TAR3NickName" & _
            ")" & _
            " VALUES " & _
            "(" & _
            "?," & _
            "?," & _
            "?," & _
            "?," & _
            "1," & _
            "' ')"

            strSQL = vs4dbl.FormatSQL(strSQL, "MSSQL", False, False)
            SQLCmd.CommandText = strSQL
            SQLCmd.Parameters.Clear()
            SQLCmd.Parameters.AddWithValue("?", txtARCode.Text)
            SQLCmd.Parameters.AddWithValue("?", txtGender.Text)
            SQLCmd.Parameters.AddWithValue("?", txtFirstName.Text)
            SQLCmd.Parameters.AddWithValue("?", txtLastName.Text)

            SQLCmd.ExecuteNonQuery()


            ' Reached only if all three inserts succeed. An exception in any of them rolls back
            ' all three, so no partial customer is left.
            objTrans.Commit()

        Catch ex As Exception

            ' The connection is closed here because Exit Sub skips the close after the Try block.
            ' The message shows the exception text.
            objTrans.Rollback()
            lblMessage.Text = "ไม่สามารถบันทึกได้ขณะนี้ - " & ex.Message
            objConn.Close()
            Exit Sub
        End Try

        objConn.Close()
        objConn = Nothing

        '------------------  Set Cookie -----------------------------------

        Dim PassCoChenCus As New HttpCookie("chkReloadCus")
        ' These cookies are added only after the commit, so a failed save never sets them.
        PassCoChenCus.Value = 1
        Response.Cookies.Add(PassCoChenCus)

        ' Generate Cocie chenck customer code
        Dim PassCoCusCode As New HttpCookie("CusCode")
        PassCoCusCode.Value = txtARCode.Text
        Response.Cookies.Add(PassCoCusCode)

        Dim PassCoCusName As New HttpCookie("CusName")
        PassCoCusName.Value = txtFirstName.Text
        Response.Cookies.Add(PassCoCusName)
        ' The key Date.Now.ToString() changes from call to call, so each registration is kept
        ' under its own key. The script runs tb_remove on the parent frame and then moves to
        ' another address.
        ScriptManager.RegisterStartupScript(Page, GetType(String), Date.Now.ToString(), "self.parent.tb_remove(); document.location = 'https://shop.example/order/';", True)

    End Sub

    ''' <summary>
    ''' Clears any of the three fields that holds only ".". It then replaces the code box with
    ''' GETIDTEXT4's result, called with the code column, the table, the connection string and the
    ''' current code text. Only the code text goes into that call.
    ''' </summary>
    Protected Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click


        If txtARCode.Text = "." Then
            txtARCode.Text = ""
        End If


        If txtFirstName.Text = "." Then
            txtFirstName.Text = ""
        End If

        If txtTel.Text = "." Then
            txtTel.Text = ""
        End If

        txtARCode.Text = vs4dbl.GETIDTEXT4("TARNCode", "VS4TAR", Session("ConnString"), "", txtARCode.Text)

    End Sub

End Class
