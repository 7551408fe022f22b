Imports Syrono.VS4Database.DatabaseObject
Imports Syrono.DraneNix.StandardObject
Imports Syrono.VS4Database
Imports Syrono.DraneNix

''' <summary>
''' Holds the signed-in user's session values: login, employee names, branch codes and access,
''' document and security levels. Every property only stores and returns its value, with no checks.
''' </summary>
Public Class PrivateEnvironment3
    Private std As New StandardObject
    Private dbl As New DatabaseObject

    ''' <summary>
    ''' String fields start as Nothing, so a getter read before its setter returns Nothing; VB's =
    ''' operator treats that as equal to "", but calling a String method on it throws.
    ''' </summary>
    Private mvarUserLoginName As String
    Private mvarUserLoginPassword As String
    Private mvarUserEmployeeCode As String
    ''' <summary>
    ''' ActiveBranchCode and UserBranchCode are kept apart, so the working branch can be changed
    ''' without losing the user's own branch.
    ''' </summary>
    Private mvarActiveBranchCode As String
    Private mvarUserBranchCode As String
    ''' <summary>
    ''' Numeric fields default to 0, so UserID and UserAccessID both read 0 until something assigns
    ''' them.
    ''' </summary>
    Private mvarUserID As Long
    ''' <summary>
    ''' The four name fields are independent of each other: setting UserEmployeeName does not fill
    ''' UserEmployeeFullName or either of the 2 variants, and each must be assigned on its own.
    ''' </summary>
    Private mvarUserEmployeeFullName2 As String
    Private mvarUserEmployeeName2 As String
    Private mvarUserEmployeeFullName As String
    Private mvarUserEmployeeName As String
    Private mvarUserAccessID As Long
    ''' <summary>
    ''' Both levels start at 0 and accept any Integer, negatives included, since the setters store
    ''' the value as given.
    ''' </summary>
    Private mvarDocumentLevel As Integer
    Private mvarSecurityLevel As Integer
    ''' <summary>
    ''' IsMasterKey is an Integer that starts at 0 until something sets it.
    ''' </summary>
    Private mvarIsMasterKey As Integer = 0

    Public Sub SetDefault()

    End Sub

    Public Property ActiveBranchCode() As String
        Get
            ActiveBranchCode = mvarActiveBranchCode
        End Get
        Set(ByVal vNewValue As String)
            mvarActiveBranchCode = vNewValue
        End Set
    End Property

    Public Property DocumentLevel() As Integer
        Get
            DocumentLevel = mvarDocumentLevel
        End Get
        Set(ByVal vNewValue As Integer)
            mvarDocumentLevel = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The setter keeps the exact value, so 2 or -1 are stored as they are rather than reduced to 0
    ''' or 1.
    ''' </summary>
    Public Property IsMasterKey() As Integer
        Get
            IsMasterKey = mvarIsMasterKey
        End Get
        Set(ByVal vNewValue As Integer)
            mvarIsMasterKey = vNewValue
        End Set
    End Property

    Public Property SecurityLevel() As Integer
        Get
            SecurityLevel = mvarSecurityLevel
        End Get
        Set(ByVal vNewValue As Integer)
            mvarSecurityLevel = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Like UserID this is a Long, so values beyond the Integer range fit; the getter hands back
    ''' exactly what was stored.
    ''' </summary>
    Public Property UserAccessID() As Long
        Get
            UserAccessID = mvarUserAccessID
        End Get
        Set(ByVal vNewValue As Long)
            mvarUserAccessID = vNewValue
        End Set
    End Property

    Public Property UserBranchCode() As String
        Get
            UserBranchCode = mvarUserBranchCode
        End Get
        Set(ByVal vNewValue As String)
            mvarUserBranchCode = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' UserEmployeeCode is a String and UserID a Long, and the class keeps no link between them, so
    ''' one can change while the other keeps its old value.
    ''' </summary>
    Public Property UserEmployeeCode() As String
        Get
            UserEmployeeCode = mvarUserEmployeeCode
        End Get
        Set(ByVal vNewValue As String)
            mvarUserEmployeeCode = vNewValue
        End Set
    End Property

    Public Property UserEmployeeFullName() As String
        Get
            UserEmployeeFullName = mvarUserEmployeeFullName
        End Get
        Set(ByVal vNewValue As String)
            mvarUserEmployeeFullName = vNewValue
        End Set
    End Property

    Public Property UserEmployeeFullName2() As String
        Get
            UserEmployeeFullName2 = mvarUserEmployeeFullName2
        End Get
        Set(ByVal vNewValue As String)
            mvarUserEmployeeFullName2 = vNewValue
        End Set
    End Property

    Public Property UserEmployeeName() As String
        Get
            UserEmployeeName = mvarUserEmployeeName
        End Get
        Set(ByVal vNewValue As String)
            mvarUserEmployeeName = vNewValue
        End Set
    End Property

    Public Property UserEmployeeName2() As String
        Get
            UserEmployeeName2 = mvarUserEmployeeName2
        End Get
        Set(ByVal vNewValue As String)
            mvarUserEmployeeName2 = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' This UserID is a Long, separate from the String UserID on DatabaseEnvironment. The two are
    ''' never synchronised here.
    ''' </summary>
    Public Property UserID() As Long
        Get
            UserID = mvarUserID
        End Get
        Set(ByVal vNewValue As Long)
            mvarUserID = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The login name is kept exactly as assigned, with no trimming or case change, so a name set
    ''' with a trailing space is returned with that space.
    ''' </summary>
    Public Property UserLoginName() As String
        Get
            UserLoginName = mvarUserLoginName
        End Get
        Set(ByVal vNewValue As String)
            mvarUserLoginName = vNewValue
        End Set
    End Property

    Public Property UserLoginPassword() As String
        Get
            UserLoginPassword = mvarUserLoginPassword
        End Get
        Set(ByVal vNewValue As String)
            mvarUserLoginPassword = vNewValue
        End Set
    End Property

End Class
