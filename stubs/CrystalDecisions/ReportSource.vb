' Plain stand-in for the Crystal Reports renderer, which can't be had here: the cached-report contract that
' CachedYK1P06P implements. Nothing here caches.

Namespace CrystalDecisions.ReportSource

    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        ' No cache here, so a plain zero length.
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.Zero
    End Class

End Namespace
