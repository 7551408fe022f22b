' Holds application-wide settings for one running client: paths, connection strings, module mode
' flags, decimal precisions and caption texts. Most of them are plain properties that callers set.
' Refresh loads a subset from the VS4TSystem table over one OleDb connection taken from a
' DatabaseEnvironment, reading each setting through the TR readers. It then applies fixed defaults
' where a text comes back empty and derives the host name and host config file name from the
' environment. The plain GetSystem*3 readers open and close their own connection around the TR
' form, which works on a connection the caller supplies. Several getters and functions combine
' other properties, so AppPath and LogPath should be set before the members that build on them are
' used.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports Syrono.VS4Database
Imports Syrono.DraneNix
Imports Artinsoft.VB6.DB

Public Class AppEnvironment
    ''' <summary>
    ''' Helper objects shared by all calls: std.DecryptBS is used by GetSystemText3TR and
    ''' std.GETVirtualStore by VirtualAppPath, while dbl.RemoveQ is applied to every setting name
    ''' before it is bound as a parameter.
    ''' </summary>
    Private std As New StandardObject
    Private dbl As New DatabaseObject
    ''' <summary>
    ''' Becomes True only when a Refresh reaches its end; it is consulted only while the stop file
    ''' exists.
    ''' </summary>
    Private FirstRefreshDone As Boolean = False

    ''' <summary>
    ''' Refresh fills mvarCustomE1 to mvarCustomE5, each falling back to its own name, such as
    ''' "CustomE1", when VS4TSystem holds no text for it.
    ''' </summary>
    Private mvarSOCaption As String
    Private mvarProductCaption As String
    Private mvarUnitCaption As String
    Private mvarUnitCaption2 As String
    Private mvarUnitCaption3 As String
    Private mvarMachineOutletCaption As String
    Private mvarLOTCustom1 As String
    Private mvarCustomE1 As String
    Private mvarCustomE2 As String
    Private mvarCustomE3 As String
    Private mvarCustomE4 As String
    Private mvarCustomE5 As String

    ''' <summary>
    ''' These mode values, like the other Mode properties below, are plain auto-properties that
    ''' callers set; Refresh loads none of them.
    ''' </summary>
    Public Property AccountMode As Integer
    Public Property ActiveFormatCode As String
    Public Property ActiveModuleID As Integer
    Public Property ActiveModuleMode As Integer

    Private mvarAdvancedInput As Boolean
    ''' <summary>
    ''' Refresh reloads this from the UseAdvancedInput value, where any nonzero number means True,
    ''' and a change there from True to False also sets DOEND.
    ''' </summary>
    Public Property AdvancedInput() As Boolean
        Get
            AdvancedInput = mvarAdvancedInput
        End Get
        Set(value As Boolean)
            mvarAdvancedInput = value
        End Set
    End Property

    ''' <summary>
    ''' Plain holders set by callers; Refresh takes its connection string from its
    ''' DatabaseEnvironment argument, not from these.
    ''' </summary>
    Public Property AppConnectionString As String
    Public Property AppConnectionString2 As String
    Public Property AppConnectionString3 As String
    Public Property AppConnectionString4 As String

    Private mvarAppData As String
    ''' <summary>
    ''' Each Refresh overwrites this with the APPDATA environment variable, which Environ returns as
    ''' an empty string when the variable is unset.
    ''' </summary>
    Public Property AppData() As String
        Get
            AppData = mvarAppData
        End Get
        Set(value As String)
            mvarAppData = value
        End Set
    End Property

    Public Property AppDataPath As String
    Public Property ApplicationCenterMode As Integer

    Private mvarAppPath As String
    ''' <summary>
    ''' Base for both TemplatePath and VirtualAppPath; set it before reading VirtualAppPath, because
    ''' that value is cached on first read.
    ''' </summary>
    Public Property AppPath() As String
        Get
            AppPath = mvarAppPath
        End Get
        Set(value As String)
            mvarAppPath = value
        End Set
    End Property

    Public Property AppUserDataPath As String
    Public Property AppVersion As String
    Public Property AppVersion2 As String
    Public Property AppVersion3 As String
    Public Property AssetMode As Integer
    Public Property BackOfficeMode As Integer
    Public Property BackupPath As String
    Public Property BalanceLimit As Double

    Private mvarBaseIncoType As Integer
    ''' <summary>
    ''' Loaded by Refresh from the numeric DefaultBaseIncoType setting; a missing row gives 0.
    ''' </summary>
    Public Property BaseIncoType() As Integer
        Get
            BaseIncoType = mvarBaseIncoType
        End Get
        Set(value As Integer)
            mvarBaseIncoType = value
        End Set
    End Property

    Private mvarBillFooterObject As BillFooterObject2
    ''' <summary>
    ''' The getter never returns Nothing: a footer that was never set, or was set to Nothing, is
    ''' replaced by a new BillFooterObject2 on the next read.
    ''' </summary>
    Public Property BillFooterObject() As BillFooterObject2
        Get
            If mvarBillFooterObject Is Nothing Then
                Me.mvarBillFooterObject = New BillFooterObject2()
            End If
            BillFooterObject = mvarBillFooterObject
        End Get

        Set(value As BillFooterObject2)
            mvarBillFooterObject = value
        End Set
    End Property

    ''' <summary>
    ''' Drops the footer reference, so the next BillFooterObject read builds a fresh instance.
    ''' </summary>
    Private Sub Finalized()
        mvarBillFooterObject = Nothing
    End Sub

    Public Property BIMode As Integer
    Public Property ClientManagerMode As Integer
    Public Property ClientServiceMode As Integer
    Public Property ClothClientMode As Integer
    Public Property ClothMode As Integer
    Public Property CRMMode As Integer

    Private mvarCustom1 As String
    ''' <summary>
    ''' Refresh overwrites Custom1 to Custom5 from VS4TSystem and uses the property's own name when
    ''' the stored text is empty, so none of them is empty after a completed Refresh.
    ''' </summary>
    Public Property Custom1() As String
        Get
            Custom1 = mvarCustom1
        End Get
        Set(value As String)
            mvarCustom1 = value
        End Set
    End Property

    Private mvarCustom2 As String
    Public Property Custom2() As String
        Get
            Custom2 = mvarCustom2
        End Get
        Set(value As String)
            mvarCustom2 = value
        End Set
    End Property

    Private mvarCustom3 As String
    Public Property Custom3() As String
        Get
            Custom3 = mvarCustom3
        End Get
        Set(value As String)
            mvarCustom3 = value
        End Set
    End Property

    Private mvarCustom4 As String
    Public Property Custom4() As String
        Get
            Custom4 = mvarCustom4
        End Get
        Set(value As String)
            mvarCustom4 = value
        End Set
    End Property

    Private mvarCustom5 As String
    Public Property Custom5() As String
        Get
            Custom5 = mvarCustom5
        End Get
        Set(value As String)
            mvarCustom5 = value
        End Set
    End Property

    Public Property CustomerServiceMode As Integer

    Public Property DatabaseType As Integer
    Public Property DatabaseTypeName As String
    Public Property DataPath As String
    Public Property DataReplicateMode As Integer
    Public Property DataSecurePath As String
    Public Property DataSourceMode As Integer
    Public Property DataSourceName As String

    ''' <summary>
    ''' Each Decimal property holds a digit count read by Refresh. The Double returned by
    ''' GetSystemValue3TR is converted to Integer implicitly under Option Strict Off, which rounds
    ''' to the nearest even number, so a stored 2.5 becomes 2 and 3.5 becomes 4; a missing row gives
    ''' 0.
    ''' </summary>
    Private mvarDecimalBOM As Integer
    Public Property DecimalBOM() As Integer
        Get
            DecimalBOM = mvarDecimalBOM
        End Get
        Set(value As Integer)
            mvarDecimalBOM = value
        End Set
    End Property

    Private mvarDecimalCost As Integer
    Public Property DecimalCost() As Integer
        Get
            DecimalCost = mvarDecimalCost
        End Get
        Set(value As Integer)
            mvarDecimalCost = value
        End Set
    End Property

    Private mvarDecimalCounter As Integer
    Public Property DecimalCounter() As Integer
        Get
            DecimalCounter = mvarDecimalCounter
        End Get
        Set(value As Integer)
            mvarDecimalCounter = value
        End Set
    End Property

    Private mvarDecimalExchangeRate As Integer
    Public Property DecimalExchangeRate() As Integer
        Get
            DecimalExchangeRate = mvarDecimalExchangeRate
        End Get
        Set(value As Integer)
            mvarDecimalExchangeRate = value
        End Set
    End Property

    Private mvarDecimalMoney As Integer
    Public Property DecimalMoney() As Integer
        Get
            DecimalMoney = mvarDecimalMoney
        End Get
        Set(value As Integer)
            mvarDecimalMoney = value
        End Set
    End Property

    Private mvarDecimalPerQuantity As Integer
    Public Property DecimalPerQuantity() As Integer
        Get
            DecimalPerQuantity = mvarDecimalPerQuantity
        End Get
        Set(value As Integer)
            mvarDecimalPerQuantity = value
        End Set
    End Property

    Private mvarDecimalPrice As Integer
    Public Property DecimalPrice() As Integer
        Get
            DecimalPrice = mvarDecimalPrice
        End Get
        Set(value As Integer)
            mvarDecimalPrice = value
        End Set
    End Property

    Private mvarDecimalPurchasePerQuantity As Integer
    Public Property DecimalPurchasePerQuantity() As Integer
        Get
            DecimalPurchasePerQuantity = mvarDecimalPurchasePerQuantity
        End Get
        Set(value As Integer)
            mvarDecimalPurchasePerQuantity = value
        End Set
    End Property

    Private mvarDecimalPurchasePrice As Integer
    Public Property DecimalPurchasePrice() As Integer
        Get
            DecimalPurchasePrice = mvarDecimalPurchasePrice
        End Get
        Set(value As Integer)
            mvarDecimalPurchasePrice = value
        End Set
    End Property

    Private mvarDecimalRatio As Integer
    Public Property DecimalRatio() As Integer
        Get
            DecimalRatio = mvarDecimalRatio
        End Get
        Set(value As Integer)
            mvarDecimalRatio = value
        End Set
    End Property

    Private mvarDefaultCurrency As String
    ''' <summary>
    ''' Refresh falls back to "THB" when the DefaultCurrency text is empty or its row is missing.
    ''' </summary>
    Public Property DefaultCurrency() As String
        Get
            DefaultCurrency = mvarDefaultCurrency
        End Get
        Set(value As String)
            mvarDefaultCurrency = value
        End Set
    End Property

    Public Property DesktopMode As Integer
    Public Property DocumentLimit As Double

    Private mvarDOEND As Boolean
    ''' <summary>
    ''' Refresh sets this to True when AdvancedInput turns off; apart from the setter, nothing in
    ''' this class sets it back to False.
    ''' </summary>
    Public Property DOEND() As Boolean
        Get
            DOEND = mvarDOEND
        End Get
        Set(value As Boolean)
            mvarDOEND = value
        End Set
    End Property

    Public Property EmergencyPassword As String
    Public Property EnableToolBarFunctionKey As Boolean
    Public Property ExchangeLogFile As String
    Public Property ExchangeLogKey As String
    Public Property EXIMMode As Integer

    Public Property FinancialMode As Integer
    Public Property FirstShow As Boolean
    Public Property FunctionLimit As Long
    Public Property FunctionLimitString As String

    ''' <summary>
    ''' Opens a dedicated connection for a single lookup and closes it in Finally, even if the read
    ''' throws. If Open fails, the exception comes before the Try, so there is nothing to close.
    ''' When reading many settings, open one connection and call GetSystemText3TR instead, as
    ''' Refresh does.
    ''' </summary>
    Public Function GetSystemText3(ByVal SystemName As String, ByVal ConnectionString As String, Optional ByVal DecryptPassword As String = "") As String
        Dim Result As String
        Dim ConDB As New OleDbConnection
        ConDB.ConnectionString = ConnectionString
        ConDB.Open()
        Try
            Result = GetSystemText3TR(SystemName, ConDB, DecryptPassword)
        Finally
            ConDB.Close()
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Returns TSysText from the first row whose TSysName matches, or an empty string when no row
    ''' matches. The caller's connection is used as given; if it is closed, Fill opens it and closes
    ''' it again for this one query.
    ''' </summary>
    Public Function GetSystemText3TR(ByVal SystemName As String, ByVal ConObj As OleDbConnection, Optional ByVal DecryptPassword As String = "") As String
        Dim SysAdapter As New OleDbDataAdapter
        Dim SysTable As New DataTable
        ' The ? is an OleDb positional placeholder, so the bound value is matched by position and
        ' "TSysName" in AddWithValue serves only as a label.
        Dim SQL As String = "SELECT * FROM VS4TSystem WHERE TSysName=?"
        SysAdapter = New OleDbDataAdapter(SQL, ConObj)
        SysAdapter.SelectCommand.Parameters.AddWithValue("TSysName", dbl.RemoveQ(SystemName))
        SysAdapter.Fill(SysTable)
        Dim Result As String = ""
        If SysTable.Rows.Count > 0 Then
            ' With a non-empty DecryptPassword, the stored text is passed through std.DecryptBS
            ' with that password, and appending "" turns a Nothing result into an empty string.
            If DecryptPassword <> "" Then
                Result = std.DecryptBS(CStr(SysTable.Rows(0)("TSysText")), DecryptPassword) & ""
            Else
                ' Prefixing "" converts the field to text, so a null TSysText reads as an empty
                ' string.
                Result = "" & SysTable.Rows(0)("TSysText")
            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Same open, delegate and close pattern as GetSystemText3, here returning the numeric
    ''' TSysValue column.
    ''' </summary>
    Public Function GetSystemValue3(ByVal SystemName As String, ByVal ConnectionString As String) As Double
        Dim Result As Double
        Dim ConDB As New OleDbConnection
        ConDB.ConnectionString = ConnectionString
        ConDB.Open()
        Try
            Result = GetSystemValue3TR(SystemName, ConDB)
        Finally
            ConDB.Close()
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Returns TSysValue of the first matching row as a Double, or 0 when no row matches, so
    ''' callers such as Refresh cannot tell a missing setting from a stored zero.
    ''' </summary>
    Public Function GetSystemValue3TR(ByVal SystemName As String, ByVal ConObj As OleDbConnection) As Double
        Dim SysAdapter As New OleDbDataAdapter
        Dim SysTable As New DataTable
        Dim SQL As String = "SELECT * FROM VS4TSystem WHERE TSysName=?"
        SysAdapter = New OleDbDataAdapter(SQL, ConObj)
        SysAdapter.SelectCommand.Parameters.AddWithValue("TSysName", dbl.RemoveQ(SystemName))
        SysAdapter.Fill(SysTable)
        Dim Result As Double = 0
        If SysTable.Rows.Count > 0 Then
            Result = CDbl(SysTable.Rows(0)("TSysValue"))
        End If
        Return Result
    End Function

    Private mvarHostConfigFileName As String
    ''' <summary>
    ''' Rebuilt by every Refresh as LogPath, a backslash, then HOSTCONFIG-&lt;HOSTNAME&gt;.txt with
    ''' the host name upper-cased; for LogPath C:\Logs and host pc7 it becomes
    ''' C:\Logs\HOSTCONFIG-PC7.txt.
    ''' </summary>
    Public Property HostConfigFileName() As String
        Get
            HostConfigFileName = mvarHostConfigFileName
        End Get
        Set(value As String)
            mvarHostConfigFileName = value
        End Set
    End Property

    Private mvarHostName As String
    ''' <summary>
    ''' Set by Refresh from CLIENTNAME, falling back to COMPUTERNAME when that is empty or CONSOLE.
    ''' </summary>
    Public Property HostName() As String
        Get
            HostName = mvarHostName
        End Get
        Set(value As String)
            mvarHostName = value
        End Set
    End Property

    Public Property HRMode As Integer

    Public Property ImagePath As String
    Public Property ConfigPath As String
    Public Property InputPath As String
    Public Property InventoryMode As Integer
    Public Property isLocalAdministrator As Boolean
    Public Property ISOMode As Integer

    Private mvarJOBCodeCaption As String
    Public Property JobCodeCaption() As String
        Get
            JobCodeCaption = mvarJOBCodeCaption
        End Get
        Set(value As String)
            mvarJOBCodeCaption = value
        End Set
    End Property

    Private mvarLanguageNo As Integer
    ''' <summary>
    ''' LC only checks whether this is zero or not, so the exact nonzero value does not matter
    ''' there.
    ''' </summary>
    Public Property LanguageNo() As Integer
        Get
            LanguageNo = mvarLanguageNo
        End Get
        Set(value As Integer)
            mvarLanguageNo = value
        End Set
    End Property

    ''' <summary>
    ''' Returns "" for language 0 and "2" for any other number, so language numbers 1 and 3 both
    ''' give "2".
    ''' </summary>
    Public Function LC() As String
        If mvarLanguageNo = 0 Then
            LC = ""
        Else
            LC = "2"
        End If
    End Function

    ''' <summary>
    ''' Builds the name from today's date as year, month and day with zero padding. Right keeps the
    ''' last characters of a padded string: for month 3, Right("003", 2) gives "03". The name
    ''' changes daily; LogPath and a backslash are prepended only when LogPath is set, otherwise the
    ''' bare name is returned.
    ''' </summary>
    Public Function LogFile() As String
        LogFile = Right("0000" & Year(Date.Today), 4) & Right("00" & Month(Date.Today), 2) & Right("00" & Microsoft.VisualBasic.DateAndTime.Day(Date.Today), 2) & ".log"
        If mvarLogPath <> "" Then
            LogFile = mvarLogPath & "\" & LogFile
        End If
    End Function


    Public Property LogisticMode As Integer

    Private mvarLogPath As String
    ''' <summary>
    ''' Set this before Refresh, which writes it into HostConfigFileName; changing it later leaves
    ''' that name unchanged until the next Refresh.
    ''' </summary>
    Public Property LogPath() As String
        Get
            LogPath = mvarLogPath
        End Get
        Set(value As String)
            mvarLogPath = value
        End Set
    End Property

    Public Property MainPath As String
    Public Property MiscPath As String
    Public Property ModuleLevel As Integer
    Public Property MonitorServiceMode As Integer
    Public Property MRPClientMode As Integer
    Public Property MRPMode As Integer

    Public Property NumberOfClient As Integer
    Public Property NumberOfDatabaseServer As Integer
    Public Property NumberOfDocumentLimit As Long
    Public Property NumberOfOFFLineClient As Integer

    Public Property OutputPath As String

    Public Property PackPath As String
    ''' <summary>
    ''' Default values that callers may override; PDFPrinterMode starts at 1, while the other mode
    ''' properties start at 0.
    ''' </summary>
    Public Property PDFPrinterConfigFile As String = "C:\Program Files\BullZip\PDF Printer\data\settings.ini"
    Public Property PDFPrinterMode As Integer = 1
    Public Property POSMode As Integer
    Public Property PrivatePath As String
    Public Property ProductionMode As Integer
    Public Property ProductType As Integer
    Public Property ProductTypeName As String
    Public Property PurchaseMode As Integer

    Public Property ReceptionMode As Integer
    ''' <summary>
    ''' Reloads the database-backed settings and returns 1 when finished, or 0 when skipped because
    ''' of the stop file. Errors from Open or from any lookup reach the caller. A lookup failure
    ''' leaves the fields assigned before it updated and the later ones unchanged.
    ''' </summary>
    Public Function Refresh(ByRef DataObj As DatabaseEnvironment) As Integer
        Dim Obj As New Object

        ' If VS4StopAppRefresh.ini sits next to the executable, only the first refresh runs and
        ' later calls return 0 without opening a connection. FirstRefreshDone is set only at the
        ' end, so a call that fails partway is tried again next time.
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\VS4StopAppRefresh.ini") Then
            If FirstRefreshDone Then
                Return 0
            End If
        End If

        Dim VS4WKWeek As New OleDbDataAdapter
        Dim VS4WKW As New DataTable
        Dim ConDB As New OleDbConnection
        ConDB.ConnectionString = DataObj.ConnectionString
        ' One connection serves every lookup below, through the TR forms of the readers, instead
        ' of opening one per setting. It is closed even when a lookup throws.
        ConDB.Open()

        Try
        ' Keeps the previous AdvancedInput to detect a True-to-False change: True before and 0 now
        ' sets DOEND, while False to True, or no change, leaves DOEND as it was.
        Dim Sw As Boolean
        Sw = mvarAdvancedInput
        ' Any nonzero stored value, including a negative one, counts as enabled.
        mvarAdvancedInput = (GetSystemValue3TR("UseAdvancedInput", ConDB) <> 0)
        If Sw And mvarAdvancedInput = False Then
            mvarDOEND = True
        End If
        ' Each read below is its own query on the same open connection, run in this order, so a
        ' throw skips every assignment after it.
        mvarDecimalCost = GetSystemValue3TR("DecimalCost", ConDB)
        mvarDecimalCounter = GetSystemValue3TR("DecimalCounter", ConDB)
        mvarDecimalExchangeRate = GetSystemValue3TR("DecimalExchangeRate", ConDB)
        mvarDecimalMoney = GetSystemValue3TR("DecimalMoney", ConDB)
        mvarDecimalPrice = GetSystemValue3TR("DecimalPrice", ConDB)
        mvarDecimalPurchasePrice = GetSystemValue3TR("DecimalPurchasePrice", ConDB)
        mvarDecimalPurchasePerQuantity = GetSystemValue3TR("DecimalPurchasePerQuantity", ConDB)
        mvarDecimalPerQuantity = GetSystemValue3TR("DecimalPerQuantity", ConDB)
        mvarDecimalBOM = GetSystemValue3TR("DecimalBOM", ConDB)
        mvarDecimalRatio = GetSystemValue3TR("DecimalRatio", ConDB)
        mvarDefaultCurrency = GetSystemText3TR("DefaultCurrency", ConDB)
        If mvarDefaultCurrency = "" Then
            mvarDefaultCurrency = "THB"
        End If

        mvarBaseIncoType = GetSystemValue3TR("DefaultBaseIncoType", ConDB)
        mvarJOBCodeCaption = GetSystemText3TR("JobCodeCaption", ConDB)
        ' An empty or missing JobCodeCaption falls back to the fixed text on the next line.
        If mvarJOBCodeCaption = "" Then
            mvarJOBCodeCaption = "บัตรงาน"
        End If

        mvarSerialNoCaption = GetSystemText3TR("SerialNoCaption", ConDB)
        If mvarSerialNoCaption = "" Then
            mvarSerialNoCaption = "Serial No"
        End If

        ' Each Custom and CustomE setting follows the same pattern: read the text, and if it is
        ' empty use the setting's own name, so these captions are never left blank after a
        ' completed Refresh.
        mvarCustom1 = GetSystemText3TR("Custom1", ConDB)
        If mvarCustom1 = "" Then
            mvarCustom1 = "Custom1"
        End If
        mvarCustomE1 = GetSystemText3TR("CustomE1", ConDB)
        If mvarCustomE1 = "" Then
            mvarCustomE1 = "CustomE1"
        End If

        mvarCustom2 = GetSystemText3TR("Custom2", ConDB)
        If mvarCustom2 = "" Then
            mvarCustom2 = "Custom2"
        End If
        mvarCustomE2 = GetSystemText3TR("CustomE2", ConDB)
        If mvarCustomE2 = "" Then
            mvarCustomE2 = "CustomE2"
        End If

        mvarCustom3 = GetSystemText3TR("Custom3", ConDB)
        If mvarCustom3 = "" Then
            mvarCustom3 = "Custom3"
        End If
        mvarCustomE3 = GetSystemText3TR("CustomE3", ConDB)
        If mvarCustomE3 = "" Then
            mvarCustomE3 = "CustomE3"
        End If

        mvarCustom4 = GetSystemText3TR("Custom4", ConDB)
        If mvarCustom4 = "" Then
            mvarCustom4 = "Custom4"
        End If
        mvarCustomE4 = GetSystemText3TR("CustomE4", ConDB)
        If mvarCustomE4 = "" Then
            mvarCustomE4 = "CustomE4"
        End If

        mvarCustom5 = GetSystemText3TR("Custom5", ConDB)
        If mvarCustom5 = "" Then
            mvarCustom5 = "Custom5"
        End If
        mvarCustomE5 = GetSystemText3TR("CustomE5", ConDB)
        If mvarCustomE5 = "" Then
            mvarCustomE5 = "CustomE5"
        End If

        ' CLIENTNAME, which remote desktop sessions set to the connecting machine's name, is tried
        ' first. An empty value, or CONSOLE in any letter case since it is compared through
        ' ToUpper, falls back to COMPUTERNAME.
        mvarHostName = Environ("CLIENTNAME")
        mvarAppData = Environ("APPDATA")
        If mvarHostName = "" Or mvarHostName.ToUpper = "CONSOLE" Then
            mvarHostName = Environ("COMPUTERNAME")
        End If
        mvarHostConfigFileName = mvarLogPath & "\" & "HOSTCONFIG" & "-" & mvarHostName.ToUpper & ".txt"

        Finally
            ' Runs on every exit from the Try, whether it succeeded or threw, and is followed by
            ' Close.
            TransactionManager.DeEnlist(ConDB)
            ConDB.Close()
        End Try
        FirstRefreshDone = True
        Return 1
    End Function
    ''' <summary>
    ''' Deletes every single quote and treats Nothing as empty through the appended "", so O'Neil
    ''' becomes ONeil and Nothing becomes "".
    ''' </summary>
    Private Function RemoveQ(ByVal iString As String) As String
        RemoveQ = Replace(iString & "", "'", "")
    End Function

    Public Property ReportDesignerMode As Integer
    Public Property ReportPath As String

    Public Property ReportSettingFile As String

    Public Property ReportStudioMode As Integer

    Public Property RunningMode As String

    Public Property SaleMode As Integer
    Public Property SaleStationMode As Integer

    Public Property SCMMode As Integer
    Public Property SecurityProtectionLimit As Integer
    Public Property SecurityProtectionLimitName As String
    Public Property SelectDataSource As Integer

    Private mvarSerialNoCaption As String
    Public Property SerialNoCaption() As String
        Get
            SerialNoCaption = mvarSerialNoCaption
        End Get
        Set(value As String)
            mvarSerialNoCaption = value
        End Set
    End Property

    Public Property ServerIP As String
    Public Property ServerPort As Integer

    Public Property SMMode As Integer
    Public Property SpecPath As String
    Public Property StartUpCallPass As Boolean
    Public Property StartUpName As String
    Public Property StartUpParameterList As String
    Public Property StartUpType As String

    Private mvarSupportFolder As String
    ''' <summary>
    ''' The SystemSupportPath setter also writes this field, replacing any value set here earlier.
    ''' </summary>
    Public Property SupportFolder() As String
        Get
            SupportFolder = mvarSupportFolder
        End Get
        Set(value As String)
            mvarSupportFolder = value
        End Set
    End Property

    ''' <summary>
    ''' Returns SupportFolder, with Nothing becoming "" because VB string comparison treats Nothing
    ''' as equal to "", so the test is False.
    ''' </summary>
    Public Function SupportPath() As String
        If mvarSupportFolder <> "" Then
            SupportPath = mvarSupportFolder
        Else : SupportPath = ""
        End If

    End Function
    Public Property SystemConnectionString As String
    Public Property SystemReportPath As String

    Private mvarSystemSupportPath As String
    ''' <summary>
    ''' Setting this also picks SupportFolder under value\fscommand\program files: the first
    ''' candidate folder if that directory exists, otherwise the second, which is used without
    ''' checking. A value of D:\Sys gives D:\Sys\fscommand\program files\ERP2012\Support when that
    ''' folder is present.
    ''' </summary>
    Public Property SystemSupportPath() As String
        Get
            SystemSupportPath = mvarSystemSupportPath
        End Get
        Set(value As String)
            mvarSystemSupportPath = value
            mvarSupportFolder = mvarSystemSupportPath & "\fscommand\program files\ERP2012\Support"
            Dim Obj As Object = New Object()
            ' Directory.Exists also returns False for a path it cannot access, which likewise
            ' selects the fallback.
            If Not IO.Directory.Exists(mvarSupportFolder) Then
                mvarSupportFolder = mvarSystemSupportPath & "\fscommand\program files\ERP2009\Support"
            End If
        End Set
    End Property


    Private mvarTemplateFolder As String
    Public Property TemplateFolder() As String
        Get
            TemplateFolder = mvarTemplateFolder
        End Get
        Set(value As String)
            mvarTemplateFolder = value
        End Set
    End Property

    ''' <summary>
    ''' Joins AppPath and TemplateFolder with a backslash when both are set, returns AppPath alone
    ''' when the folder is empty, and returns "" whenever AppPath is empty, whatever the folder
    ''' holds. For example, C:\App with Templates gives C:\App\Templates.
    ''' </summary>
    Public Function TemplatePath() As String
        If mvarAppPath <> "" Then
            If mvarTemplateFolder <> "" Then
                TemplatePath = mvarAppPath & "\" & mvarTemplateFolder
            Else
                TemplatePath = mvarAppPath
            End If
        Else
            TemplatePath = ""
        End If


    End Function

    Public Property TimeRecordMode As Integer
    Public Property TourRegisterMode As Integer


    Private mvarVirtualAppPath As String
    ''' <summary>
    ''' Computed from AppPath through std.GETVirtualStore on first read and then cached. An empty
    ''' result is computed again on the next read, and setting the property to "" forces a new
    ''' computation. Changing AppPath later does not update the cached value.
    ''' </summary>
    Public Property VirtualAppPath() As String
        Get

            If mvarVirtualAppPath = "" Then
                mvarVirtualAppPath = std.GETVirtualStore(mvarAppPath)
            End If
            VirtualAppPath = mvarVirtualAppPath
        End Get
        Set(value As String)
            mvarVirtualAppPath = value

        End Set
    End Property

    ''' <summary>
    ''' Plain flags set by callers; no member of this class reads them.
    ''' </summary>
    Public Property ExportTaxBaseMode As Integer

    Public Property ImportTaxBaseMode As Integer

End Class
