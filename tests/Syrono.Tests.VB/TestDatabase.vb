Imports System.Data.OleDb

''' <summary>
''' The database of the programs on the SQL Server stand-in, which run-tests.sh starts afresh. Each test adds the rows
''' it needs, under codes of its own.
''' </summary>
Public Module TestDatabase
    Public ReadOnly ConnectionString As String = "Provider=SQLOLEDB;Data Source=127.0.0.1,1433;Initial Catalog=ERP;User ID=sa;Password=sa"

    Public Sub Execute(ByVal SQL As String, ParamArray Values() As Object)
        Using Con As New OleDbConnection(ConnectionString)
            Con.Open()
            Dim Cmd As New OleDbCommand With {.Connection = Con, .CommandText = SQL}
            For Each Value In Values
                Cmd.Parameters.AddWithValue("", Value)
            Next
            Cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub SetSystem(ByVal Name As String, ByVal Value As Object, ByVal Text As String)
        Execute("DELETE FROM VS4TSystem WHERE TSysName=?", Name)
        Execute("INSERT INTO VS4TSystem (TSysName, TSysValue, TSysText) VALUES (?, ?, ?)", Name, Value, Text)
    End Sub
End Module
