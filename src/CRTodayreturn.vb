''' <summary>
''' Wrapper over CRTodayreturn.rpt, the report of cars whose contract ends on the chosen date (rptReturnToday, the main window's Print).
''' </summary>
Public Class CRTodayreturn
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CRTodayreturn.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do nothing
        End Set
    End Property
End Class
