''' <summary>
''' Wrapper over CRIncomePerCar.rpt, the report of the income per car (rptIncomeCar).
''' </summary>
Public Class CRIncomePerCar
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CRIncomePerCar.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do nothing
        End Set
    End Property
End Class
