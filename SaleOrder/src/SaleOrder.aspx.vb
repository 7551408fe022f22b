' Holds the page-level state for a sale order web page: two OleDb connection/command pairs with
' SQL text buffers and a transaction, discount and grid total accumulators, outgoing mail
' settings, default book, campaign, project and branch codes, and helper objects from the imported
' libraries.
Imports System.Data
Imports System.Net.Mail
Imports Syrono.DraneNix
Imports Syrono.VS4Database
Imports Syrono.VS4Database2

Partial Class SaleOrder : Inherits System.Web.UI.Page

    'Program begin

    Dim objConn As New OleDb.OleDbConnection
    Dim objCmd As New OleDb.OleDbCommand
    Dim objConn2 As New OleDb.OleDbConnection
    Dim objCmd2 As New OleDb.OleDbCommand

    Dim strSQL As String

    Dim strSQLWhere As String
    Dim strSQLWhere2 As String
    Dim strSQL2 As String
    Dim Trans As OleDb.OleDbTransaction

    ''' <summary>
    ''' ASP.NET builds a new Page instance per request, so these initial values are reset on every
    ''' postback rather than kept between requests.
    ''' </summary>
    Dim ii As Integer = 0

    Dim strSQLWhereAR As String
    Dim strSQLWherePdt As String
    Dim getDisCount() As String
    Dim getTotalDisc As Double = 0

    Dim BufHyperLink As String

    Dim GridsumRow As Double

    Dim dt As New DataTable
    Dim MailFrom As String = "sales.system@mail.example"
    ''' <summary>
    ''' AppSettings returns Nothing when the key is absent, so the value is read again for each
    ''' request and may be Nothing.
    ''' </summary>
    Dim mailPW As String = WebConfigurationManager.AppSettings("MailPassword")
    Dim MailSMTP As String = "smtp.gmail.com"
    Dim mailAttachment As String = ""
    Dim MailTO As String = "orders@mail.example"
    Dim mailSubj As String
    Dim Mailbody As String


    ''''''''''POC'''''''''''''
    Dim DefaultBook As String = "DM"
    Dim DefaultCampaign As String = "-"
    Dim DefaultProject As String = "-"
    Dim ActiveBranchCode As String = "00"
    Dim vs4std As New StandardObject
    Dim vs4dbl As New DatabaseObject
    Dim vs4dbl2 As New Database2Object
    Dim bill As New BillFooterObject2

    ''' <summary>
    ''' Also read per request from AppSettings, so it may be Nothing.
    ''' </summary>
    Dim SystemPassword As String = WebConfigurationManager.AppSettings("SystemPassword")

End Class
