Imports System.Data.SqlClient
Imports System.Data.OleDb

Imports Syrono.DraneNix
Imports Syrono.VS4Database

''' <summary>
''' Shows a menu page that greets the signed-in employee with the EmpCode and EmpName session values
''' and sends each button click to another page. The sale order, report and quotation buttons first
''' set RUNMODE to an empty string and SelectPdt to Nothing, so the next page starts without a
''' leftover mode or product selection. Log off sets Logon and EmpCode to 0 before going to
''' default.aspx. Every move uses Server.Transfer, so the browser address stays on this page.
''' </summary>
Public Class MainMenu
    Inherits System.Web.UI.Page

    Dim objConn As New OleDb.OleDbConnection
    Dim objCmd As New OleDb.OleDbCommand

    Dim strSQL As String
    Dim strSQLWhere As String

    Dim i As Integer
    Dim bFound As Boolean

    Dim strWhere As String

    Dim vs4std As New StandardObject
    Dim vs4dbl As New DatabaseObject

    Dim SystemPassword As String = WebConfigurationManager.AppSettings("SystemPassword")

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        lblSaleName.Text = "Welcome: " & Session("EmpCode") & " - " & Session("EmpName")


    End Sub

    Protected Sub btnSOMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSOMain.Click

        Session("RUNMODE") = ""
        Session("SelectPdt") = Nothing

        Server.Transfer("SaleOrderMain.aspx")


    End Sub

    Protected Sub btnSOReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSOReport.Click

        Session("RUNMODE") = ""
        Session("SelectPdt") = Nothing

        Server.Transfer("SaleOrderReport.aspx")

    End Sub

    Protected Sub btnLogOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLogOn.Click

        Session("Logon") = 0
        Session("EmpCode") = 0

        Server.Transfer("default.aspx")

    End Sub

    Protected Sub btnQuotation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuotation.Click
        Session("RUNMODE") = ""
        Session("SelectPdt") = Nothing

        Server.Transfer("QuotationMain.aspx")
    End Sub
End Class
