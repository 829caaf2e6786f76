' Stand-in for Crystal Reports' CrystalDecisions.Shared and CrystalDecisions.ReportSource: only the
' types the program names. Crystal's renderer is not rebuilt here.
Namespace Global.CrystalDecisions.Shared
    Public Interface IParameterField
    End Interface

    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class

    ''' <summary>
    ''' Only TextObject is listed. Crystal's ReportObjectKind also has kinds such as FieldObject and
    ''' BoxObject.
    ''' </summary>
    Public Enum ReportObjectKind
        TextObject
    End Enum

    Public Enum SortDirection
        AscendingOrder
        DescendingOrder
    End Enum
End Namespace

Namespace Global.CrystalDecisions.ReportSource
    Public Interface ICachedReport
        Property IsCacheable() As Boolean
        Property ShareDBLogonInfo() As Boolean
        Property CacheTimeOut() As TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(6)
    End Class
End Namespace
