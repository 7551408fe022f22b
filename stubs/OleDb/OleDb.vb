' Stand-in for System.Data.OleDb, which Mono does not implement (constructing an OleDbConnection
' throws there). This source file is compiled into each VB project that uses OleDb, so that its
' types win over System.Data's. It holds only the members the code calls and hands the work on to
' System.Data.SqlClient: the connection string is the code's OLE DB string less its Provider, and
' positional ? parameters are bound in order.
' An OleDb object made in another VB assembly is another type of the same name, so members that
' take a connection from another assembly take it as Object and reach its SqlConnection.
Imports System.Data.SqlClient
Imports System.Text

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private mvarConnectionString As String = ""
        Public ReadOnly SqlConnection As SqlConnection

        Public Sub New()
            SqlConnection = New SqlConnection()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.New()
            Me.ConnectionString = connectionString
        End Sub

        Friend Sub New(ByVal connection As SqlConnection)
            SqlConnection = connection
        End Sub

        ''' <summary>Reaches the SqlConnection of an OleDbConnection of any VB assembly.</summary>
        Friend Shared Function FromAnyAssembly(ByVal connection As Object) As OleDbConnection
            If TypeOf connection Is OleDbConnection Then Return connection
            Return New OleDbConnection(CType(connection.SqlConnection, SqlConnection))
        End Function

        Public Property ConnectionString() As String
            Get
                Return mvarConnectionString
            End Get
            Set(ByVal value As String)
                mvarConnectionString = "" & value
                Dim builder As New Common.DbConnectionStringBuilder
                builder.ConnectionString = mvarConnectionString
                builder.Remove("Provider")
                SqlConnection.ConnectionString = builder.ConnectionString
            End Set
        End Property

        Public ReadOnly Property State() As ConnectionState
            Get
                Return SqlConnection.State
            End Get
        End Property

        Public Sub Open()
            SqlConnection.Open()
        End Sub

        Public Sub Close()
            SqlConnection.Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(SqlConnection.BeginTransaction())
        End Function

        Public Function BeginTransaction(ByVal isolationLevel As IsolationLevel) As OleDbTransaction
            Return New OleDbTransaction(SqlConnection.BeginTransaction(isolationLevel))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            SqlConnection.Dispose()
        End Sub
    End Class

    Public Class OleDbTransaction
        Friend ReadOnly SqlTransaction As SqlTransaction

        Friend Sub New(ByVal transaction As SqlTransaction)
            SqlTransaction = transaction
        End Sub

        Public Sub Commit()
            SqlTransaction.Commit()
        End Sub

        Public Sub Rollback()
            SqlTransaction.Rollback()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits Collections.ObjectModel.Collection(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim parameter As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Add(parameter)
            Return parameter
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String = ""
        Public Property CommandTimeout As Integer = 30
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As Object)
            Me.CommandText = commandText
            Me.Connection = OleDbConnection.FromAnyAssembly(connection)
        End Sub

        ''' <summary>The SqlClient command for this one: each ? outside quotes becomes @pN.</summary>
        Friend Function ToSqlCommand() As SqlCommand
            Dim text As New StringBuilder
            Dim inQuote As Boolean = False
            Dim n As Integer = 0
            For Each c As Char In CommandText
                If c = "'"c Then inQuote = Not inQuote
                If c = "?"c And Not inQuote Then
                    text.Append("@p" & n)
                    n += 1
                Else
                    text.Append(c)
                End If
            Next
            Dim command As New SqlCommand(text.ToString(), Connection.SqlConnection)
            command.CommandType = CommandType
            command.CommandTimeout = CommandTimeout
            If Transaction IsNot Nothing Then command.Transaction = Transaction.SqlTransaction
            For i As Integer = 0 To Parameters.Count - 1
                command.Parameters.AddWithValue("@p" & i, If(Parameters(i).Value, DBNull.Value))
            Next
            Return command
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return ToSqlCommand().ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return ToSqlCommand().ExecuteScalar()
        End Function

        ''' <summary>
        ''' Disposing does nothing in this stub, unlike System.Data's OleDbCommand, which releases
        ''' its provider command; each SqlCommand that ToSqlCommand builds is simply dropped.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As Object)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return New SqlDataAdapter(SelectCommand.ToSqlCommand()).Fill(dataTable)
        End Function

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return New SqlDataAdapter(SelectCommand.ToSqlCommand()).Fill(dataSet)
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return New SqlDataAdapter(SelectCommand.ToSqlCommand()).Fill(dataSet, srcTable)
        End Function

        ''' <summary>
        ''' Disposing does nothing here either, so a Using block around the adapter leaves its
        ''' SelectCommand untouched.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
