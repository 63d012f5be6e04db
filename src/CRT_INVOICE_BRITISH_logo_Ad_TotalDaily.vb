Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

''' <summary>
''' Typed wrapper over the report file CRT_INVOICE_BRITISH_logo_Ad_TotalDaily.rpt. Every accessor
''' below reaches into the report by position, so it stays correct only while the section and
''' parameter order in the .rpt matches these indexes.
''' </summary>
Public Class CRT_INVOICE_BRITISH_logo_Ad_TotalDaily
    Inherits ReportClass
    
    '''<summary>
    '''Returns the filename of this report.
    '''</summary>
    Public Overrides Property ResourceName() As String
        Get
            ' The report is located by this name, so it must match the .rpt file name. The setter
            ' discards any value, so the name cannot be changed at runtime.
            Return "CRT_INVOICE_BRITISH_logo_Ad_TotalDaily.rpt"
        End Get
        Set
        End Set
    End Property
    
    '''<summary>
    '''Returns the section named Section1 in the report.
    '''</summary>
    <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Section
        Get
            ' Sections are fetched by index, not by name. Adding, removing or reordering a section
            ' in the report designer shifts every later index here.
            Return MyBase.ReportDefinition.Sections(0)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section2 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property Section2() As Section
        Get
            Return MyBase.ReportDefinition.Sections(1)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section3 in the report.
    '''</summary>
    <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As Section
        Get
            Return MyBase.ReportDefinition.Sections(2)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named GroupHeaderSection1 in the report.
    '''</summary>
    <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As Section
        Get
            Return MyBase.ReportDefinition.Sections(3)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section4 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property Section4() As Section
        Get
            ' Names and indexes diverge. Section4 sits at index 4, right after the group header.
            ' Section5 does not come until index 7, after both group footers.
            Return MyBase.ReportDefinition.Sections(4)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named GroupFooterSection1 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property GroupFooterSection1() As Section
        Get
            Return MyBase.ReportDefinition.Sections(5)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named GroupFooterSection2 in the report.
    '''</summary>
    <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection2() As Section
        Get
            ' This report has one group header but two group footers, at indexes 5 and 6.
            Return MyBase.ReportDefinition.Sections(6)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section5 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property Section5() As Section
        Get
            Return MyBase.ReportDefinition.Sections(7)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section6 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property Section6() As Section
        Get
            Return MyBase.ReportDefinition.Sections(8)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section7 in the report.
    '''</summary>
    <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section7() As Section
        Get
            Return MyBase.ReportDefinition.Sections(9)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section8 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property Section8() As Section
        Get
            Return MyBase.ReportDefinition.Sections(10)
        End Get
    End Property
    
    '''<summary>
    '''Returns the parameter field named TotalAmounts in the report.
    '''</summary>
    <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_TotalAmounts() As IParameterField
        Get
            ' Parameters are also taken by position: TotalAmounts 0, TotalDiscount 1, date_from 2,
            ' date_to 3. Reordering them in the report would bind values to the wrong parameter.
            Return CType(MyBase.DataDefinition.ParameterFields(0), IParameterField)
        End Get
    End Property
    
    '''<summary>
    '''Returns the parameter field named TotalDiscount in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property Parameter_TotalDiscount() As IParameterField
        Get
            Return CType(MyBase.DataDefinition.ParameterFields(1), IParameterField)
        End Get
    End Property
    
    '''<summary>
    '''Returns the parameter field named date_from in the report.
    '''</summary>
    <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_date_from() As IParameterField
        Get
            ' date_from and date_to occupy neighbouring slots 2 and 3. Swapping them in the report
            ' would swap the two ends of the range.
            Return CType(MyBase.DataDefinition.ParameterFields(2), IParameterField)
        End Get
    End Property
    
    '''<summary>
    '''Returns the parameter field named date_to in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property Parameter_date_to() As IParameterField
        Get
            Return CType(MyBase.DataDefinition.ParameterFields(3), IParameterField)
        End Get
    End Property
End Class

''' <summary>
''' Component through which the invoice report can be cached. The toolbox icon is the report.bmp
''' resource in the assembly that holds ExportOptions.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedCRT_INVOICE_BRITISH_logo_Ad_TotalDaily
    Inherits Component
    Implements ICachedReport
    
    '''<summary>
    '''Indicates whether the report content can be shared across users and sessions.
    '''</summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Always True, so caching is permitted. The setter ignores assignments.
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
            ' Always False. The setter ignores assignments.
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
            ' Uses the library's default cache lifetime. Assigning a different value has no
            ' effect.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property
    
    '''<summary>
    '''Creates a ReportDocument based on the specific sub class
    '''</summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        ' Each call builds a fresh report instance rather than handing back a shared one.
        Dim newReport As New CRT_INVOICE_BRITISH_logo_Ad_TotalDaily
        ' Handing over this component's Site puts the report in the same container, so it can
        ' reach the same services through the site.
        newReport.Site = Me.Site
        Return newReport
    End Function
    
    '''<summary>
    '''Get a customized cache key
    '''</summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Nothing is returned, so no customized key is offered for any request.
        Dim key As String = Nothing
        Return key
    End Function
End Class
