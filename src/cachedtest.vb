''' <summary>
''' Report source that lets the viewer cache a new test report. Every property setter below ignores
''' the assigned value.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> Public Class Cachedtest
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument _
    Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport

        ' Each call builds a fresh report instance.
        Dim rpt As New test

        ' The report takes this component's site, so it shares the same container.
        rpt.Site = Me.Site
        Return rpt

    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) _
    As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey

        ' The same Nothing key is returned for every request, whatever it holds.
        Dim key As String = Nothing

        Return key

    End Function

    ' Boolean value indicating whether or not to save the
    ' report object or report pages in the Cache'
    ' The default is True
    Public Overridable Property IsCacheable() As Boolean _
    Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable

        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set

    End Property

    ' Boolean value indicating whether the Credential information
    ' should be shared across users/sessions
    ' The default is False. This means that by default the Credential information is NOT shared.
    Public Overridable Property ShareDBLogonInfo() As Boolean _
    Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    ' This should be >= 1 minute


    Public Overridable Property CacheTimeOut() As System.TimeSpan _
    Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Always the library default, whatever was assigned.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property

End Class
