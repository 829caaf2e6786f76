''' <summary>
''' Wrapper over CRPreBooking.rpt, the report of the existing pre-bookings (rptExisting, CachedCRPreBooking).
''' </summary>
Public Class CRPreBooking
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CRPreBooking.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do nothing
        End Set
    End Property
End Class
