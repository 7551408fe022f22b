' Defines a Crystal Reports report class tied to the embedded CrystalReport1.rpt resource, and a
' component that supplies it to the caching machinery. CachedCrystalReport1 implements
' ICachedReport: the caller asks whether the report may be cached, for how long and under which
' key, and calls CreateReport to build a fresh CrystalReport1. Every property setter in both
' classes discards the assigned value, so each property keeps returning its fixed value.
Imports System.ComponentModel
Imports System.Drawing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Web

''' <summary>
''' The resource names below are how the report engine finds the layout. They must stay in step with
''' the embedded .rpt file name and the "SeldeLin" prefix.
''' </summary>
Public Class CrystalReport1
    Inherits ReportClass
    Public Sub New()
        MyBase.New
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "CrystalReport1.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property


    Public Overrides Property FullResourceName() As String
        Get
            Return "SeldeLin.CrystalReport1.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

''' <summary>
''' Section1 to Section5 return sections by zero-based position, so Section1 is Sections(0). They
''' are hidden from the property grid and from designer serialization. A position past the report's
''' section count fails only when the getter runs.
''' </summary>
<Browsable(false)>  _
<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

<Browsable(false)>  _
<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

<Browsable(false)>  _
<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

<Browsable(false)>  _
<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

<Browsable(false)>  _
<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

End Class

''' <summary>
''' CachedCrystalReport1 caches the report data. While this can improve performance, please remember
''' that the data may change when setting the CacheTimeout property and creating CachedCrystalReport1
''' carefully.
''' </summary>
''' <remarks>
''' For more information about caching and the CacheTimeout property, please see the documentation.
''' </remarks>
<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedCrystalReport1
    Inherits Component
        Implements ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        get
            return True
        End get
        set
            'Do nothing
        End set
    End Property
    

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        get
            return False
        End get
        set
            'Do nothing
        End set
    End Property
    

    ''' <summary>
    ''' Returns the library's default timeout constant and ignores assignments. A different lifetime
    ''' needs an override in a derived class, which the Overridable members allow.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Builds a new CrystalReport1 on every call and passes it this component's Site, so the report
    ''' joins the same designer container.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim report As CrystalReport1 = New CrystalReport1
        report.Site = Site

        Return report
    End Function

    ''' <summary>
    ''' Returns Nothing whatever the request, so no request-specific cache key is supplied.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing

        return key
    End Function
End Class
