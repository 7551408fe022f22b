' Holds database connection settings and one reusable OleDb connection, and guards opening,
' closing, transactions and statement execution with two integer flags that are 1 when active and
' 0 when not. Callers are expected to set ConnectionString, call OpenConnection, optionally call
' BeginTrans, run statements through Execute or Execute2, then call CommitTrans or RollbackTrans,
' and finally CloseConnection. Each of these returns 1 when it acted and 0 when the current flags
' do not allow it. Statements run while a transaction is active are attached to that transaction
' automatically.
Imports Syrono.VS4Database.DatabaseObject
Imports Syrono.DraneNix.StandardObject
Imports System.Data.OleDb
Imports System.Data
Imports Syrono.VS4Database
Imports Syrono.DraneNix
Imports Artinsoft.VB6.DB.ADODB
Public Class DatabaseEnvironment

    Private std As New StandardObject
    ''' <summary>
    ''' Used by Execute2 to rewrite SQL for the configured DataType before it runs.
    ''' </summary>
    Private dbl As New DatabaseObject
    Private mvarConnectionString As String
    Private mvarDataPath As String
    Private mvarDataName As String
    Private mvarDataPassword As String
    Private mvarDataType As String
    Private mvarServerName As String
    Private mvarAliasName As String
    Private mvarUserPassword As String
    Private mvarUserID As String
    Private mvarSystemDatabase As String
    Private mvarVersion As String
    Private mvarCustomConnectionString As String
    Private mvarTimeDiff As DateTime
    Private mvarTimeServer As String
    Private mvarActiveDate As DateTime

    ''' <summary>
    ''' Created once and reused across open and close cycles; OpenConnection reassigns its
    ''' connection string on each open.
    ''' </summary>
    Private mvarConObj As New System.Data.OleDb.OleDbConnection 'local copy
    ''' <summary>
    ''' 1 while the connection is open, 0 otherwise; every connection and transaction method checks
    ''' this first.
    ''' </summary>
    Private mvarConStatus As Integer = 0
    ''' <summary>
    ''' 1 while mvarTrans is active, so only one transaction can run at a time.
    ''' </summary>
    Private mvarTransActionStatus As Integer = 0
    ''' <summary>
    ''' Kept so Execute2 can enlist commands in it; cleared after a commit or rollback.
    ''' </summary>
    Private mvarTrans As OleDbTransaction

    Public mAppObj As AppEnvironment
    Public mClientObj As PrivateEnvironment3

    Public Sub SetAppObj(ByVal iAppObj As AppEnvironment)
        mAppObj = iAppObj
    End Sub

    Public Sub SetClientObj(ByVal iClientObj As PrivateEnvironment3)
        mClientObj = iClientObj
    End Sub

    Public Property AliasName() As String
        Get
            AliasName = mvarAliasName
        End Get
        Set(ByVal vNewValue As String)
            mvarAliasName = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 without starting anything if the connection is closed or a transaction is already
    ''' running. Trans is passed by reference so the caller receives the ReadCommitted transaction
    ''' and can later pass it to CommitTrans or RollbackTrans.
    ''' </summary>
    Public Function BeginTrans(ByRef Trans As OleDbTransaction) As Integer
        If mvarConStatus = 1 And mvarTransActionStatus = 0 Then
            mvarTrans = mvarConObj.BeginTransaction(IsolationLevel.ReadCommitted)
            Trans = mvarTrans
            mvarTransActionStatus = 1
            BeginTrans = 1
        Else
            BeginTrans = 0
        End If
    End Function

    ''' <summary>
    ''' Returns 0 while a transaction is active, so it must be committed or rolled back first.
    ''' Resetting the status to 0 lets OpenConnection reopen the same connection object later.
    ''' </summary>
    Public Function CloseConnection() As Integer
        If mvarConStatus = 1 And mvarTransActionStatus = 0 Then
            mvarConObj.Close()
            mvarConStatus = 0
            CloseConnection = 1
        Else
            CloseConnection = 0
        End If
    End Function

    ''' <summary>
    ''' Commits the transaction passed in, so callers should pass the one they got from BeginTrans.
    ''' The flags are reset afterwards, which allows a new BeginTrans or a CloseConnection.
    ''' </summary>
    Public Function CommitTrans(ByVal Trans As OleDbTransaction) As Integer
        If mvarConStatus = 1 And mvarTransActionStatus = 1 Then
            Trans.Commit()
            mvarTransActionStatus = 0
            mvarTrans = Nothing
            CommitTrans = 1
        Else
            CommitTrans = 0
        End If
    End Function

    Public Property ConnectionString() As String
        Get
            ConnectionString = mvarConnectionString
        End Get

        Set(ByVal vNewValue As String)
            mvarConnectionString = vNewValue
        End Set
    End Property

    Public Property CustomConnectionString() As String
        Get
            CustomConnectionString = mvarCustomConnectionString
        End Get
        Set(ByVal vNewValue As String)
            mvarCustomConnectionString = vNewValue
        End Set
    End Property

    Public Property DataName() As String
        Get
            DataName = mvarDataName
        End Get
        Set(ByVal vNewValue As String)
            mvarDataName = vNewValue
        End Set
    End Property

    Public Property DataPassword() As String
        Get
            DataPassword = mvarDataPassword
        End Get
        Set(ByVal vNewValue As String)
            mvarDataPassword = vNewValue
        End Set
    End Property

    Public Property DataPath() As String
        Get
            DataPath = mvarDataPath
        End Get
        Set(ByVal vNewValue As String)
            mvarDataPath = vNewValue
        End Set
    End Property

    Public Property DataType() As String
        Get
            DataType = mvarDataType
        End Get
        Set(ByVal vNewValue As String)
            mvarDataType = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Always formats the SQL, because Execute2's AutoFormatSQL defaults to True.
    ''' </summary>
    Public Function Execute(ByVal SQLStatement As String) As Integer
        Return Execute2(SQLStatement)
    End Function

    ''' <summary>
    ''' Returns 1 on success and 0 either when the connection is closed or when any exception
    ''' occurs. The exception detail is discarded, so callers only see 0.
    ''' </summary>
    Public Function Execute2(ByVal SQLStatement As String, Optional AutoFormatSQL As Boolean = True) As Integer
        Dim SQLCommand As New System.Data.OleDb.OleDbCommand
        Try
            ' A timeout of 0 lets the command wait indefinitely.
            SQLCommand.CommandTimeout = 0
            If mvarConStatus = 1 Then
                SQLCommand.Connection = mvarConObj
                ' OleDb requires a command on a connection with a pending transaction to carry
                ' that transaction, so ExecuteNonQuery would throw without this line.
                If mvarTransActionStatus = 1 Then SQLCommand.Transaction = mvarTrans
                If AutoFormatSQL = True Then
                    ' The statement is passed through FormatSQL with the current data type before
                    ' it runs. With AutoFormatSQL set to False, the text runs unchanged.
                    SQLCommand.CommandText = dbl.FormatSQL(SQLStatement, mvarDataType, False, False)
                    SQLCommand.ExecuteNonQuery()
                Else
                    SQLCommand.CommandText = SQLStatement
                    SQLCommand.ExecuteNonQuery()
                End If
                Execute2 = 1
            Else
                Execute2 = 0
            End If
        Catch ex As Exception
            Execute2 = 0

        End Try

    End Function

    ''' <summary>
    ''' Returns Nothing when the connection is not open, because the result is never assigned in
    ''' that case.
    ''' </summary>
    Public Function GetConnection() As OleDbConnection
        If mvarConStatus = 1 Then GetConnection = mvarConObj
    End Function

    ''' <summary>
    ''' Returns 0 if the connection is already open or the connection string is unset or empty. If
    ''' Open throws, the exception propagates and the status stays 0.
    ''' </summary>
    Public Function OpenConnection() As Integer
        If mvarConStatus = 0 And mvarConnectionString <> "" Then
            mvarConObj.ConnectionString = mvarConnectionString
            mvarConObj.Open()
            mvarConStatus = 1
            OpenConnection = 1
        Else
            OpenConnection = 0
        End If
    End Function

    ''' <summary>
    ''' Works like CommitTrans but rolls back the transaction passed in. It resets the same flags,
    ''' so a new BeginTrans or a CloseConnection can follow.
    ''' </summary>
    Public Function RollbackTrans(ByVal Trans As OleDbTransaction) As Integer
        If mvarConStatus = 1 And mvarTransActionStatus = 1 Then
            Trans.Rollback()
            mvarTransActionStatus = 0
            mvarTrans = Nothing
            RollbackTrans = 1
        Else
            RollbackTrans = 0
        End If
    End Function

    Public Property ServerName() As String
        Get
            ServerName = mvarServerName
        End Get
        Set(ByVal vNewValue As String)
            mvarServerName = vNewValue
        End Set
    End Property

    Public Property SystemDatabase() As String
        Get
            SystemDatabase = mvarSystemDatabase
        End Get
        Set(ByVal vNewValue As String)
            mvarSystemDatabase = vNewValue
        End Set
    End Property

    Public Property TimeServer() As String
        Get
            TimeServer = mvarTimeServer
        End Get
        Set(ByVal vNewValue As String)
            mvarTimeServer = vNewValue
        End Set
    End Property

    Public Property UserID() As String
        Get
            UserID = mvarUserID
        End Get
        Set(ByVal vNewValue As String)
            mvarUserID = vNewValue
        End Set
    End Property

    Public Property UserPassword() As String
        Get
            UserPassword = mvarUserPassword
        End Get
        Set(ByVal vNewValue As String)
            mvarUserPassword = vNewValue
        End Set
    End Property

    Public Property Version() As String
        Get
            Version = mvarVersion
        End Get
        Set(ByVal vNewValue As String)
            mvarVersion = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Only stored and returned; no method shown here reads it.
    ''' </summary>
    Public Property ActiveDate() As DateTime
        Get
            ActiveDate = mvarActiveDate
        End Get
        Set(ByVal vNewValue As DateTime)
            mvarActiveDate = vNewValue
        End Set
    End Property


End Class
