Imports System.Data
Imports System.Data.OleDb
Imports Syrono.DraneNix

''' <summary>
''' SQL helpers shared by the data layer: FormatSQL turns the #$…#$ date markers into literals,
''' and the lookups run one query on the connection string (or open connection) they are given and
''' return the first row's column. With no row, text reads as "", numbers as 0 and dates as
''' Date.MinValue, so that a later date found elsewhere always wins a comparison.
''' </summary>
Public Class DatabaseObject
    Private std As New StandardObject

    ''' <summary>
    ''' Every #$ that stands around a date or date-time written by FormatEnglish or FormatQueryDate
    ''' becomes a quote, so #$2024-3-5#$ reads '2024-3-5'. Nothing else in the text changes.
    ''' </summary>
    Public Function FormatSQL(ByVal SQLText As String, ByVal DataType As String, Optional ByVal Reserve1 As Boolean = False, Optional ByVal Reserve2 As Boolean = False) As String
        Return Replace("" & SQLText, "#$", "'")
    End Function

    Public Function RemoveQ(ByVal iString As String) As String
        Return Replace(iString & "", "'", "")
    End Function

    Public Function GetFieldText(ByVal KeyName1 As String, ByVal KeyValue1 As Object, ByVal KeyName2 As String, ByVal KeyValue2 As Object, ByVal FieldName As String, ByVal TableName As String, ByVal ConnectionString As String) As String
        Using ConObj As New OleDbConnection(ConnectionString)
            Return GetFieldTextTR(KeyName1, KeyValue1, KeyName2, KeyValue2, FieldName, TableName, ConObj)
        End Using
    End Function

    ''' <summary>
    ''' Runs on the open connection it is given. A key pair with an empty name is not used; the
    ''' table may carry its own WHERE, which the keys then extend.
    ''' </summary>
    Public Function GetFieldTextTR(ByVal KeyName1 As String, ByVal KeyValue1 As Object, ByVal KeyName2 As String, ByVal KeyValue2 As Object, ByVal FieldName As String, ByVal TableName As String, ByVal ConObj As Object) As String
        Return "" & GetFieldTR(KeyName1, KeyValue1, KeyName2, KeyValue2, FieldName, TableName, ConObj)
    End Function

    Private Function GetFieldTR(ByVal KeyName1 As String, ByVal KeyValue1 As Object, ByVal KeyName2 As String, ByVal KeyValue2 As Object, ByVal FieldName As String, ByVal TableName As String, ByVal ConObj As Object) As Object
        Dim SQL As String = "SELECT " & FieldName & " FROM " & TableName
        Dim Joiner As String = If(InStr(UCase(TableName), " WHERE ") > 0, " AND ", " WHERE ")
        Dim Adapter As New OleDbDataAdapter("", ConObj)
        If KeyName1 <> "" Then
            SQL &= Joiner & KeyName1 & "=?"
            Joiner = " AND "
            Adapter.SelectCommand.Parameters.AddWithValue(KeyName1, KeyValue1)
        End If
        If KeyName2 <> "" Then
            SQL &= Joiner & KeyName2 & "=?"
            Adapter.SelectCommand.Parameters.AddWithValue(KeyName2, KeyValue2)
        End If
        Adapter.SelectCommand.CommandText = SQL
        Return FirstValue(Adapter, FieldName)
    End Function

    Public Function GetFieldValue(ByVal KeyName1 As String, ByVal KeyValue1 As Object, ByVal KeyName2 As String, ByVal KeyValue2 As Object, ByVal FieldName As String, ByVal TableName As String, ByVal ConnectionString As String) As Double
        Using ConObj As New OleDbConnection(ConnectionString)
            Return ToDouble(GetFieldTR(KeyName1, KeyValue1, KeyName2, KeyValue2, FieldName, TableName, ConObj))
        End Using
    End Function

    Public Function GETFieldTextSQL(ByVal FieldName As String, ByVal SQL As String, ByVal ConnectionString As String) As String
        Return "" & FirstValue(New OleDbDataAdapter(SQL, New OleDbConnection(ConnectionString)), FieldName)
    End Function

    Public Function GETFieldValueSQL(ByVal FieldName As String, ByVal SQL As String, ByVal ConnectionString As String) As Double
        Return ToDouble(FirstValue(New OleDbDataAdapter(SQL, New OleDbConnection(ConnectionString)), FieldName))
    End Function

    Public Function GETFieldDateSQL(ByVal FieldName As String, ByVal SQL As String, ByVal ConnectionString As String) As Date
        Dim Value As Object = FirstValue(New OleDbDataAdapter(SQL, New OleDbConnection(ConnectionString)), FieldName)
        If Value Is Nothing OrElse IsDBNull(Value) Then Return Date.MinValue
        Return CDate(Value)
    End Function

    ''' <summary>
    ''' The next free code of a table's column: StartCode when it is free, else the codes after it
    ''' (IncreaseString) until one is free. With no StartCode it starts after the largest code.
    ''' </summary>
    Public Function GETIDTEXT4(ByVal FieldName As String, ByVal TableName As String, ByVal ConnectionString As String, ByVal Reserve1 As String, ByVal StartCode As String) As String
        Dim Code As String = StartCode
        If Code = "" Then
            Code = std.IncreaseString(GETFieldTextSQL("MaxCode", "SELECT MAX(" & FieldName & ") AS MaxCode FROM " & TableName, ConnectionString), "1")
        End If
        Do While GetFieldText(FieldName, Code, "", "", FieldName, TableName, ConnectionString) <> ""
            Code = std.IncreaseString(Code, "1")
        Loop
        Return Code
    End Function

    ''' <summary>The first row's column, or Nothing when the query gives no row.</summary>
    Private Function FirstValue(ByVal Adapter As OleDbDataAdapter, ByVal FieldName As String) As Object
        Dim Table As New DataTable
        Adapter.Fill(Table)
        If Table.Rows.Count = 0 Then Return Nothing
        Return Table.Rows(0)(FieldName)
    End Function
    Private Function ToDouble(ByVal Value As Object) As Double
        If Value Is Nothing OrElse IsDBNull(Value) Then Return 0
        Return CDbl(Value)
    End Function
End Class
