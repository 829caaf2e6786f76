' Stand-in for Crystal Reports' viewer control (CrystalDecisions.Windows.Forms). It does not render
' a layout: it shows its report's class name, parameter values and selection formula as text and
' the tables of its data source in a grid, so a user sees what the program computed.
Imports System.Drawing
Imports CrystalDecisions.CrystalReports.Engine

Namespace Global.CrystalDecisions.Windows.Forms
    Public Class ExceptionEventArgs
        Inherits EventArgs

        Public Sub New(ByVal exception As Exception)
            Me.Exception = exception
        End Sub

        Public ReadOnly Property Exception As Exception
        Public Property Handled As Boolean
    End Class

    Public Class CrystalReportViewer
        Inherits UserControl

        Public Event HandleException(ByVal source As Object, ByVal e As ExceptionEventArgs)

        Public ReadOnly Details As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Top, .Height = 160}
        Public ReadOnly Rows As New DataGrid With {.Dock = DockStyle.Fill, .ReadOnly = True}
        Private source As Object

        Public Property ShowRefreshButton As Boolean
        Public Property ShowCloseButton As Boolean
        Public Property ActiveViewIndex As Integer

        Public Sub New()
            Controls.Add(Rows)
            Controls.Add(Details)
        End Sub

        Public Property ReportSource As Object
            Get
                Return source
            End Get
            Set(ByVal value As Object)
                source = value
                Dim report As ReportDocument = TryCast(value, ReportDocument)
                If report Is Nothing Then
                    Details.Text = ""
                    Rows.SetDataBinding(Nothing, "")
                    Return
                End If
                Dim text As New System.Text.StringBuilder(report.GetType().Name & vbCrLf)
                For Each pair As KeyValuePair(Of String, Object) In report.ParameterValues
                    text.Append(pair.Key & ": " & Convert.ToString(pair.Value) & vbCrLf)
                Next
                text.Append("Selection: " & report.RecordSelectionFormula)
                Details.Text = text.ToString()
                Rows.SetDataBinding(report.DataSource, "")
            End Set
        End Property
    End Class
End Namespace
