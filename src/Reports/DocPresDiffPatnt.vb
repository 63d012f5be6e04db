Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

''' <summary>
''' Typed wrapper over DocPresDiffPatnt.rpt (the .rpt resource itself is not in the repository).
''' </summary>
Public Class DocPresDiffPatnt
    Inherits ReportClass

    '''<summary>
    '''Returns the filename of this report.
    '''</summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name. Assignments are ignored.
            Return "DocPresDiffPatnt.rpt"
        End Get
        Set
        End Set
    End Property
End Class

''' <summary>
''' Cacheable component that builds DocPresDiffPatnt instances on request.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedDocPresDiffPatnt
    Inherits Component
    Implements ICachedReport

    '''<summary>
    '''Indicates whether the report content can be shared across users and sessions.
    '''</summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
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
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

    '''<summary>
    '''Creates a ReportDocument based on the specific sub class
    '''</summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim newReport As New DocPresDiffPatnt
        newReport.Site = Me.Site
        Return newReport
    End Function

    '''<summary>
    '''Get a customized cache key
    '''</summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function
End Class
