' Shows a Crystal Reports viewer whose report the caller supplies through crv.ReportSource. Three
' engine error IDs are turned into message boxes. When the form closes, it releases whatever
' ReportDocument is still assigned there.
Option Explicit On 

Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmReportViewer
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Only an EngineException with one of the three listed ErrorIDs is marked handled. Any other
    ''' exception leaves e.Handled unchanged, so the viewer deals with it.
    ''' </summary>
    Private Sub crv_HandleException(ByVal source As Object, ByVal e As CrystalDecisions.Windows.Forms.ExceptionEventArgs) Handles crv.HandleException
        If TypeOf e.Exception Is CrystalDecisions.CrystalReports.Engine.EngineException Then
            Dim eng As CrystalDecisions.CrystalReports.Engine.EngineException
            eng = CType(e.Exception, CrystalDecisions.CrystalReports.Engine.EngineException)
            If eng.ErrorID = 5888 Then
                e.Handled = True
                MessageBox.Show("An Error has occurred while connecting to the database.")
            ElseIf eng.ErrorID = 6144 Then
                e.Handled = True
                MessageBox.Show("Incorrect Logon Parameters. Check your user name and password.")
            ElseIf eng.ErrorID = 4864 Then
                e.Handled = True
                MessageBox.Show("An error occured while printing the report.")
            End If
        End If
    End Sub

    Private Sub crv_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles crv.Load

    End Sub

    Private Sub frmReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        crv.ShowRefreshButton = False
        crv.ShowCloseButton = True
    End Sub

    Private Sub frmReportViewer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The viewer is the last user of the report it was handed, so the report is released here.
        Dim report As ReportDocument = TryCast(crv.ReportSource, ReportDocument)
        ' A report source that is not a ReportDocument makes TryCast return Nothing, and it is
        ' then left alone rather than closed.
        If Not report Is Nothing Then
            report.Close()
            report.Dispose()
        End If
    End Sub

End Class
