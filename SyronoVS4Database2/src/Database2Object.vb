Imports System.Data
Imports System.Data.OleDb
Imports Syrono.DraneNix
Imports Syrono.VS4Database

''' <summary>
''' System values, document numbering and customer points for the web programs. Numbering follows
''' the document type's row in VS4TCode: TCodTable and TCodPrimaryKey name where its numbers are
''' stored, TCodFormat how they are built and TCodSupportManual (1) that they are typed by hand.
''' </summary>
Public Class Database2Object
    Private std As New StandardObject
    Private dbl As New DatabaseObject

    Public Function GetSystemValue3(ByVal SystemName As String, ByVal ConnectionString As String) As Double
        Return New AppEnvironment().GetSystemValue3(SystemName, ConnectionString)
    End Function

    Public Function isManualCode2(ByVal DocType As String, ByVal ConnectionString As String) As Boolean
        Return dbl.GetFieldValue("TCodAlias", DocType, "", "", "TCodSupportManual", "VS4TCode", ConnectionString) = 1
    End Function

    ''' <summary>
    ''' The next number of a document type. In TCodFormat {BRA}, {BOOK} and {PRJ} stand for the
    ''' document codes of the branch (TBraDocCode), sale order book (TSBKDocCode) and project
    ''' (TPrjDocCode, or ProjectDocCode when given), {YYYY}, {YY}, {MM} and {DD} for the date, and a
    ''' run of # for the running number, which follows the largest number already stored with the
    ''' same text around it. A type with no VS4TCode row gets "".
    ''' </summary>
    Public Function GetCode16(ByVal DocType As String, ByVal ConnectionString As String, ByVal ConnectionString2 As String, ByVal DocDate As Date, ByVal BranchCode As String, ByVal Reserve6 As Boolean, ByVal Reserve7 As Boolean, ByVal Reserve8 As Long, ByVal Reserve9 As Boolean, ByVal BookCode As String, ByVal ARCode As String, _
                              ByVal Reserve12 As String, ByVal Reserve13 As String, ByVal Reserve14 As String, ByVal Reserve15 As String, ByVal Reserve16 As String, ByVal Reserve17 As String, ByVal Reserve18 As String, ByVal Reserve19 As String, ByVal Reserve20 As String, ByVal Reserve21 As String, ByVal Reserve22 As String, ByVal Reserve23 As String, ByVal Reserve24 As String, _
                              ByVal Reserve25 As String, ByVal Reserve26 As String, ByVal Reserve27 As String, ByVal Reserve28 As String, ByVal Reserve29 As String, ByVal Reserve30 As String, ByVal Reserve31 As String, ByVal Reserve32 As String, ByVal Reserve33 As String, ByVal Reserve34 As String, ByVal Reserve35 As String, ByVal Reserve36 As String, _
                              ByVal ProjectCode As String, ByVal ARCode2 As String, ByVal ProjectDocCode As String, ByVal Reserve40 As Boolean, ByVal Reserve41 As Short) As String
        Dim Setup As New DataTable
        Dim Adapter As New OleDbDataAdapter("SELECT TCodTable, TCodPrimaryKey, TCodFormat FROM VS4TCode WHERE TCodAlias=?", New OleDbConnection(ConnectionString))
        Adapter.SelectCommand.Parameters.AddWithValue("TCodAlias", DocType)
        Adapter.Fill(Setup)
        If Setup.Rows.Count = 0 Then Return ""
        Dim TableName As String = "" & Setup.Rows(0)("TCodTable")
        Dim KeyName As String = "" & Setup.Rows(0)("TCodPrimaryKey")
        If ProjectDocCode = "" Then ProjectDocCode = dbl.GetFieldText("TPrjCode", ProjectCode, "", "", "TPrjDocCode", "VS4TProject", ConnectionString)
        Dim Year As String = Right("0000" & std.Year2000(DocDate), 4)
        Dim Format As String = ("" & Setup.Rows(0)("TCodFormat")).Replace("{YYYY}", Year).Replace("{YY}", Right(Year, 2)) _
            .Replace("{MM}", Right("00" & Month(DocDate), 2)).Replace("{DD}", Right("00" & Day(DocDate), 2)) _
            .Replace("{BRA}", dbl.GetFieldText("TBraCode", BranchCode, "", "", "TBraDocCode", "VS4TBranch", ConnectionString)) _
            .Replace("{BOOK}", dbl.GetFieldText("TSBKCode", BookCode, "", "", "TSBKDocCode", "VS4TSOBook", ConnectionString)) _
            .Replace("{PRJ}", ProjectDocCode)
        Dim First As Integer = InStr(Format, "#")
        If First = 0 Then Return Format
        Dim Width As Integer = 0
        Do While Mid(Format, First + Width, 1) = "#"
            Width += 1
        Loop
        Dim Prefix As String = Left(Format, First - 1)
        Dim Suffix As String = Mid(Format, First + Width)

        Dim Numbers As New DataTable
        Adapter = New OleDbDataAdapter("SELECT " & KeyName & " FROM " & TableName & " WHERE " & KeyName & " LIKE ?", New OleDbConnection(ConnectionString))
        Adapter.SelectCommand.Parameters.AddWithValue(KeyName, Prefix & "%" & Suffix)
        Adapter.Fill(Numbers)
        Dim Last As Long = 0
        For Each Row As DataRow In Numbers.Rows
            Dim Number As String = "" & Row(0)
            Number = Mid(Number, Len(Prefix) + 1, Len(Number) - Len(Prefix) - Len(Suffix))
            If Number <> "" AndAlso Number Like New String("#"c, Len(Number)) AndAlso CLng(Number) > Last Then Last = CLng(Number)
        Next
        Return Prefix & Right(New String("0"c, Width) & (Last + 1), Math.Max(Width, Len(CStr(Last + 1)))) & Suffix
    End Function

    ''' <summary>
    ''' A customer's points from the transactions dated FromDate to ToDate (whole days) that are not
    ''' cancelled; with ActiveOnly, lines that expired before ToDate are left out.
    ''' </summary>
    Public Function GetCustomerPoint2(ByVal DataObj As DatabaseEnvironment, ByVal CustomerID As String, ByVal FromDate As Date, ByVal ToDate As Date, Optional ByVal ActiveOnly As Boolean = True) As Double
        Dim Adapter As New OleDbDataAdapter("SELECT SUM(TPTMPoint) AS TotalPoint FROM VS4VPointOnHandDT WHERE TPTrTARNCode=? AND TPTrDate>=? AND TPTrDate<?" & If(ActiveOnly, " AND (TPTMExpireDate IS NULL OR TPTMExpireDate>=?)", ""), New OleDbConnection(DataObj.ConnectionString))
        With Adapter.SelectCommand.Parameters
            .AddWithValue("TPTrTARNCode", CustomerID)
            .AddWithValue("FromDate", FromDate.Date)
            .AddWithValue("ToDate", ToDate.Date.AddDays(1))
            If ActiveOnly Then .AddWithValue("TPTMExpireDate", ToDate.Date)
        End With
        Dim Points As New DataTable
        Adapter.Fill(Points)
        If IsDBNull(Points.Rows(0)("TotalPoint")) Then Return 0
        Return CDbl(Points.Rows(0)("TotalPoint"))
    End Function

    Public Function GetCustomerPoint2(ByVal Obj As Database2Object, ByVal DataObj As DatabaseEnvironment, ByVal CustomerID As String, ByVal FromDate As Date, ByVal ToDate As Date, Optional ByVal ActiveOnly As Boolean = True) As Double
        Return Obj.GetCustomerPoint2(DataObj, CustomerID, FromDate, ToDate, ActiveOnly)
    End Function

    ''' <summary>
    ''' The SQL that lists a customer's point transaction lines dated FromDate to ToDate, for the
    ''' caller to run; with ActiveOnly, cancelled transactions and lines expired before ToDate are
    ''' left out.
    ''' </summary>
    Public Function GetCustomerPointTransaction(ByVal Obj As Database2Object, ByVal DataObj As DatabaseEnvironment, ByVal CustomerID As String, ByVal FromDate As Date, ByVal ToDate As Date, Optional ByVal ActiveOnly As Boolean = True) As String
        Dim SQL As String = "SELECT * FROM VS4VPointTrans WHERE TPTrTARNCode='" & Replace(CustomerID, "'", "''") & "'" &
            " AND TPTrDate>=#$" & std.FormatEnglish(FromDate) & "#$ AND TPTrDate<#$" & std.FormatEnglish(ToDate.AddDays(1)) & "#$"
        If ActiveOnly Then
            SQL &= " AND ISNULL(TPTrCancelStatus,0)<>1 AND (TPTMExpireDate IS NULL OR TPTMExpireDate>=#$" & std.FormatEnglish(ToDate) & "#$)"
        End If
        Return dbl.FormatSQL(SQL & " ORDER BY TPTrDate, TPTrNo, TPTMLn", DataObj.DataType)
    End Function
End Class
