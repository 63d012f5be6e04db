Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

''' <summary>
''' Typed wrapper over CRT_PATIENTS_City.rpt. It has nine sections at indexes 0 to 8 and no
''' parameters.
''' </summary>
Public Class CRT_PATIENTS_City
    Inherits ReportClass
    
    '''<summary>
    '''Returns the filename of this report.
    '''</summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name. Assignments are ignored.
            Return "CRT_PATIENTS_City.rpt"
        End Get
        Set
        End Set
    End Property
    
    '''<summary>
    '''Returns the section named Section1 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property Section1() As Section
        Get
            ' A section added in the designer moves every later index, so these accessors would
            ' then return the wrong section.
            Return MyBase.ReportDefinition.Sections(0)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section2 in the report.
    '''</summary>
    <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As Section
        Get
            Return MyBase.ReportDefinition.Sections(1)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named GroupHeaderSection1 in the report.
    '''</summary>
    <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As Section
        Get
            Return MyBase.ReportDefinition.Sections(2)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named GroupHeaderSection2 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property GroupHeaderSection2() As Section
        Get
            ' Group headers open outer to inner. GroupHeaderSection1 is at index 2 and
            ' GroupHeaderSection2 at 3.
            Return MyBase.ReportDefinition.Sections(3)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section3 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property Section3() As Section
        Get
            Return MyBase.ReportDefinition.Sections(4)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named GroupFooterSection2 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property GroupFooterSection2() As Section
        Get
            ' Footers close in reverse order. GroupFooterSection2 at index 5 comes before
            ' GroupFooterSection1 at 6, so the names do not follow index order.
            Return MyBase.ReportDefinition.Sections(5)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named GroupFooterSection1 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property GroupFooterSection1() As Section
        Get
            Return MyBase.ReportDefinition.Sections(6)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section4 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property Section4() As Section
        Get
            Return MyBase.ReportDefinition.Sections(7)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section5 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property Section5() As Section
        Get
            Return MyBase.ReportDefinition.Sections(8)
        End Get
    End Property
End Class

''' <summary>
''' Cacheable component that builds CRT_PATIENTS_City instances on request.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedCRT_PATIENTS_City
    Inherits Component
    Implements ICachedReport
    
    '''<summary>
    '''Indicates whether the report content can be shared across users and sessions.
    '''</summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Always True. The setter ignores assignments.
            Return True
        End Get
        Set
        End Set
    End Property
    
    '''<summary>
    '''Indicates whether this is a shared cache or not.
    '''</summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Always False. Assignments have no effect.
            Return False
        End Get
        Set
        End Set
    End Property
    
    '''<summary>
    '''Timespan indicating how long the Report content is cached for
    '''</summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' Default library timeout. The setter ignores any other value.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property
    
    '''<summary>
    '''Creates a ReportDocument based on the specific sub class
    '''</summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        ' A new instance is created on every call.
        Dim newReport As New CRT_PATIENTS_City
        ' The report takes over this component's Site, so it lives in the same container.
        newReport.Site = Me.Site
        Return newReport
    End Function
    
    '''<summary>
    '''Get a customized cache key
    '''</summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Returning Nothing means no per-request key is supplied.
        Dim key As String = Nothing
        Return key
    End Function
End Class
