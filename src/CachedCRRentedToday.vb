''' <summary>
''' Wraps CRRentedToday so the report can be served through the cached report source.
''' </summary>
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedCRRentedToday
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport
    

    ''' <summary>
    ''' Builds a new report on every call and hands it this component's Site, so the report sees the
    ''' same container services.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim reportDoc As CRRentedToday
        reportDoc = New CRRentedToday
        reportDoc.Site = Site
        Return reportDoc
    End Function
    
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.[Shared].RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The default cache key is produced internally by 
        ' CrystalDecisions.ReportSource.CachedReportSourceBase
        ' and is derived from parameter values.  If you want to use 
        ' all default behaviors, just return Nothing.
        ' If you want to modify the cache key, return the key
        ' you want to use.
        Dim cacheKey As String = Nothing

        Return cacheKey
    End Function
    
    ''' <summary>
    ''' Always true, so every request may be served from the cache, and an assignment here is
    ''' discarded.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get 
            Return true
        End Get
        Set 
        End Set
    End Property
    
    ''' <summary>
    ''' Always false, so database logon info is not shared, and the setter has no effect.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get 
            Return false
        End Get
        Set 
        End Set
    End Property
    
    ''' <summary>
    ''' Uses the library's default expiry, and a value assigned here is ignored.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get 
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set 
        End Set
    End Property
    
End Class
