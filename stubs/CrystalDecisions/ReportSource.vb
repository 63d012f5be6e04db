' Stand-in for Crystal Reports' CrystalDecisions.ReportSource (SAP Crystal Reports for Visual
' Studio): the cached-report interface that the generated Cached* components implement.
Option Strict Off
Option Explicit On

Namespace CrystalDecisions.ReportSource

    ''' <summary>
    ''' A component that builds a report on request and says how long it may be cached.
    ''' </summary>
    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        ''' <summary>
        ''' The default time a cached report is kept (six hours, as in Crystal Reports).
        ''' </summary>
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = New TimeSpan(6, 0, 0)
    End Class

End Namespace
