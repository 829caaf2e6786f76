''' <summary>
''' Wrapper over CRIncomePerClass.rpt, the report of the income per class (rptIncomePerClass).
''' </summary>
Public Class CRIncomePerClass
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CRIncomePerClass.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do nothing
        End Set
    End Property
End Class
