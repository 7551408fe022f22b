Imports System.Data
Imports System.Data.Odbc
Imports System.Math
Imports System.Net.Mail
Imports System.Convert

Partial Public Class _Default
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Each query method overwrites these two fields before building its adapter, so no text
    ''' carries over from an earlier query.
    ''' </summary>
    Dim strSQL, strSQLWhere As String
    ''' <summary>
    ''' These are filled only by ForgotPW, from the first row whose Email matches.
    ''' </summary>
    Dim GetUserName, GetPW As String
    Dim FoundRecd As Boolean
    Dim vs4std As New Syrono.DraneNix.StandardObject
    Dim vs4dbl As New Syrono.VS4Database.DatabaseObject
    ''' <summary>
    ''' Read from appSettings for each page instance. Every password compared or stored here goes
    ''' through EncryptBS with this key and then CalculateMD5, so changing the setting stops
    ''' existing TUsrPassword values from matching.
    ''' </summary>
    Dim SystemPassword As String = WebConfigurationManager.AppSettings("SystemPassword")

    ''' <summary>
    ''' Clears the error label on every request. On the first request it also shows only the login
    ''' panel and pre-fills the user name from cookies.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim GetRem As HttpCookie = Request.Cookies("V4Remember")
        Dim GetUName As HttpCookie = Request.Cookies("V4UserName")

        lblErr.Text = ""

        If IsNothing(Request.Cookies("V4remember")) = False Then
            GetRem.Value = Request.Cookies("V4remember").Value
        End If
        If IsNothing(Request.Cookies("V4UserName")) = False Then
            GetUName.Value = Request.Cookies("V4UserName").Value
        End If

        ' Only the first GET hides the change and forgot panels. On postbacks, visibility comes
        ' from view state as the navigation handlers left it.
        If Page.IsPostBack = False Then
            PCpw.Visible = False
            PFpw.Visible = False
        End If

        If Not Page.IsPostBack Then
            ' Both cookies must be present. If V4remember is "1", the name is pre-filled and focus
            ' goes to the password box. Any other value, such as "0", leaves the box empty and
            ' focuses the user name.
            If IsNothing(GetUName) = False And IsNothing(GetRem) = False Then
                If Request.Cookies("V4remember").Value = "1" Then
                    ChkRem.Checked = True
                    txtLUserName.Text = GetUName.Value
                    txtLpassword.Focus()
                Else
                    txtLUserName.Focus()
                End If
            Else
                txtLUserName.Focus()
            End If
        End If

    End Sub

    'Login
    Protected Sub btnlogin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLogin.Click

        Dim DCon As New System.Data.OleDb.OleDbConnection
        Dim Dcmd As New System.Data.OleDb.OleDbCommand
        Dim DDap As New System.Data.OleDb.OleDbDataAdapter
        Dim dt As New DataTable
        Dim GetUName As New System.Web.HttpCookie("V4Username")
        Dim GetRem As New System.Web.HttpCookie("V4Remember")

        ' Session values are reset to logged-out defaults first. A failed attempt therefore leaves
        ' UserID -1 and Login 0, even after an earlier success in the same session.
        Session("UserID") = -1
        Session("Username") = txtLUserName.Text.Trim
        Session("EmpCode") = ""
        Session("EmpName") = ""
        Session("Level") = 0
        Session("Login") = 0

        lblErr.Text = ""

        ' Session_Start copies this value from the ConnStr connection string when the session
        ' begins.
        DCon.ConnectionString = Session("ConnString")
        DCon.Open()

        strSQL = " Select * from VS4TUser "
        ' OLE DB binds ? placeholders by position, not by name. The parameters must be added in
        ' the same order as the placeholders: name first, then password.
        strSQLWhere = " Where TUsrName = ? and TUsrPassword = ?"

        DDap = New System.Data.OleDb.OleDbDataAdapter(strSQL & strSQLWhere, DCon)
        DDap.SelectCommand.Parameters.AddWithValue("@TUsrName", txtLUserName.Text)
        ' The typed password is derived the same way changPW stores it, so the comparison is
        ' between derived values, not plain text.
        DDap.SelectCommand.Parameters.AddWithValue("@TUsrPassword", vs4std.CalculateMD5(vs4std.EncryptBS(txtLpassword.Text, SystemPassword)))
        DDap.Fill(dt)

        ' A disabled user (TUsrDisable 1) is refused like a wrong password.
        If dt.Rows.Count > 0 AndAlso Val("" & dt.Rows(0).Item("TUsrDisable")) <> 1 Then
            Session("UserID") = dt.Rows(0).Item("TUsrID")
            Session("Username") = txtLUserName.Text
            ' The employee code comes from VS4TUserEmployee, keyed by the user id. The name is
            ' looked up in VS4TARHolder first and falls back to VS4TEmployee when that lookup
            ' returns an empty string.
            Session("EmpCode") = vs4dbl.GetFieldTextTR("TUsETUsrID", Session("UserID"), "", "", "TUsETEmpCode", "VS4TUserEmployee", DCon)
            Session("EmpName") = vs4dbl.GetFieldTextTR("", 0, "TARHCode", "" & Session("EmpCode"), "TARHName", "VS4TARHolder", DCon)
            If Session("EmpName") = "" Then
                Session("EmpName") = vs4dbl.GetFieldTextTR("", 0, "TEmpCode", "" & Session("EmpCode"), "TEmpFullName", "VS4TEmployee", DCon)
            End If
            Session("Level") = dt.Rows(0).Item("TUsrLevel")
            Session("Login") = 1
        End If
        ' The connection is closed before Server.Transfer, because Transfer ends this page's
        ' processing.
        DCon.Close()
        DCon = Nothing

        If Session("Login") = 1 Then
            GetUName.Value = txtLUserName.Text
            ' Cookies are written only after a successful login. Page_Load reads V4Remember as "1"
            ' or "0" on the next visit. No Expires is set, so the browser keeps them only for its
            ' session.
            GetRem.Value = If(ChkRem.Checked, "1", "0")
            Response.Cookies.Add(GetUName)
            Response.Cookies.Add(GetRem)
            ' MainMenu.aspx runs within the same request, so the browser's address does not
            ' change.
            Server.Transfer("MainMenu.aspx")
        Else
            lblErr.Text = "ชื่อผู้ใช้หรือรหัสไม่ถูกต้อง"
        End If

    End Sub

    Protected Sub Sendmail()

    End Sub

    ''' <summary>
    ''' Called from btnSubmit_Click only after the two new-password boxes match. The user name and
    ''' old password are checked the same way as at login, and the update runs only when a row
    ''' matches. On success, Login becomes 1 while UserID stays -1 and Level stays 0.
    ''' </summary>
    Protected Sub changPW() ' เปลี่ยน
        Dim DCon As New System.Data.OleDb.OleDbConnection
        Dim Dcmd As New System.Data.OleDb.OleDbCommand
        Dim DDap As New System.Data.OleDb.OleDbDataAdapter
        Dim dt As New DataTable
        Dim GetUName As New System.Web.HttpCookie("V4Username")
        Dim GetRem As New System.Web.HttpCookie("V4Remember")

        Session("UserID") = -1
        Session("Username") = txtCuser.Text.Trim
        Session("EmpCode") = ""
        Session("EmpName") = ""
        Session("Level") = 0
        Session("Login") = 0

        lblErr.Text = ""

        DCon.ConnectionString = Session("ConnString")
        DCon.Open()

        strSQL = " Select * from VS4TUser "
        strSQLWhere = " Where TUsrName = ? and TUsrPassword = ?"

        DDap = New System.Data.OleDb.OleDbDataAdapter(strSQL & strSQLWhere, DCon)
        DDap.SelectCommand.Parameters.AddWithValue("@TUsrName", txtCuser.Text)
        DDap.SelectCommand.Parameters.AddWithValue("@TUsrPassword", vs4std.CalculateMD5(vs4std.EncryptBS(txtCOPW.Text, SystemPassword)))
        DDap.Fill(dt)
        If dt.Rows.Count > 0 Then

            Session("Login") = 1

            ' The placeholder order here is the new password first, then the name. The update is
            ' keyed on TUsrName alone, so every row with that name receives the new value.
            strSQL = " Update VS4TUser set TUsrPassword = ? Where TUsrName = ?"
            With Dcmd
                .Connection = DCon
                .CommandText = strSQL
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@TUsrPassword", vs4std.CalculateMD5(vs4std.EncryptBS(txtCNPW.Text, SystemPassword)))
                .Parameters.AddWithValue("@TUsrName", txtCuser.Text)
            End With
            Dcmd.ExecuteNonQuery()
        End If
        DCon.Close()
        DCon = Nothing

        ' After a successful change, the page switches back to the login panel and shows the
        ' confirmation message.
        If Session("Login") = 1 Then
            lblErr.Text = "เปลี่ยนรหัสผ่านเรียบร้อยแล้ว"
            PLogin.Visible = True
            PCpw.Visible = False
            PFpw.Visible = False
        Else
            lblErr.Text = "ชื่อผู้ใช้หรือรหัสไม่ถูกต้อง"
        End If

    End Sub

    'Log out
    Protected Sub btnReaet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' Abandoning the session drops the login values. The next request starts a new session,
        ' and Session_Start reloads ConnString.
        Session.Abandon()
    End Sub

    'RegisterUser
    Protected Sub BtnSgin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSgin.Click
        ' The cookie travels in this response while Profile.aspx runs within the same request.
        Dim VRegis As New HttpCookie("V4Register")
        VRegis.Value = "1"
        Response.Cookies.Add(VRegis)
        Server.Transfer("Profile.aspx")

    End Sub

    'Back From ChgPassword
    Protected Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Each navigation handler leaves exactly one of PLogin, PCpw and PFpw visible.
        PLogin.Visible = True
        PCpw.Visible = False
        PFpw.Visible = False

    End Sub
    'Go To Forgot PW
    Protected Sub btnForgot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnForgot.Click
        PLogin.Visible = False
        PCpw.Visible = False
        PFpw.Visible = True

    End Sub
    'Go To ChangeP , W
    Protected Sub BtnChgpW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnChgpW.Click
        PLogin.Visible = False
        PCpw.Visible = True
        PFpw.Visible = False

    End Sub

    ''' <summary>
    ''' Does the same as btnBack_Click.
    ''' </summary>
    Protected Sub btnBack0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack0.Click
        PLogin.Visible = True
        PCpw.Visible = False
        PFpw.Visible = False

    End Sub

    'forgotPW
    Protected Sub btnSubmit0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSubmit0.Click

        ForgotPW()


    End Sub
    ''' <summary>
    ''' Looks up the user by the trimmed e-mail address and reads only the first matching row. When
    ''' no row matches, only the error label changes.
    ''' </summary>
    Sub ForgotPW()
        Dim DCon As New System.Data.OleDb.OleDbConnection
        Dim Dcmd As New System.Data.OleDb.OleDbCommand
        Dim DDap As New System.Data.OleDb.OleDbDataAdapter
        Dim dt As New DataTable


        DCon.ConnectionString = Session("ConnString")
        DCon.Open()

        strSQL = " Select * from VS4TUser "
        strSQLWhere = " Where Email = ?"


        DDap = New System.Data.OleDb.OleDbDataAdapter(strSQL & strSQLWhere, DCon)
        DDap.SelectCommand.Parameters.AddWithValue("@Email", txtSmail.Text.Trim)
        DDap.Fill(dt)
        If dt.Rows.Count > 0 Then
            ' A DBNull column is skipped, which leaves the page field as Nothing.
            If Not IsDBNull(dt.Rows(0).Item("TUsrPassword")) Then
                GetPW = dt.Rows(0).Item("TUsrPassword")
            End If
            If Not IsDBNull(dt.Rows(0).Item("TUsrName")) Then
                GetUserName = dt.Rows(0).Item("TUsrName")
            End If
        Else
            lblErr.Text = "ไม่พบ Email ที่ท่านระบุ"
        End If

        DCon.Close()
        DCon = Nothing
    End Sub

    Protected Sub btnSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        ' changPW runs only when the new password and its confirmation are equal. Otherwise only
        ' the mismatch message is shown.
        If txtCNPW.Text = txtCFPE.Text Then
            changPW()

        Else
            lblErr.Text = "รหัสใหม่ไม่เหมือนกัน"

        End If

    End Sub

End Class
