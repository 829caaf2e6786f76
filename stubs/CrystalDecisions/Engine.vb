' Stand-in for Crystal Reports' CrystalDecisions.CrystalReports.Engine. The report document keeps
' what the program hands it (data source, parameter values, record selection formula, table
' locations, sort fields, printer name) so that the viewer can show it; there is no .rpt layout,
' so tables, fields and sort fields are made on first use and a report has no sections.
Imports System.ComponentModel

Namespace Global.CrystalDecisions.CrystalReports.Engine
    Public Class ReportDocument
        Inherits Component

        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property Database As New Database
        Public ReadOnly Property PrintOptions As New PrintOptions
        Public ReadOnly Property ParameterValues As New Dictionary(Of String, Object)
        Public Property DataSource As DataSet
        Public Property PrintedCopies As Integer
        ' The printer's last job.
        Public Shared Property LastPrinted As ReportDocument

        Public Property RecordSelectionFormula As String
            Get
                Return DataDefinition.RecordSelectionFormula
            End Get
            Set(ByVal value As String)
                DataDefinition.RecordSelectionFormula = value
            End Set
        End Property

        ''' <summary>
        ''' Any name is accepted and stored, whereas Crystal throws for a parameter the report does
        ''' not define. Values kept here are not seen through DataDefinition.ParameterFields.
        ''' </summary>
        Public Sub SetParameterValue(ByVal name As String, ByVal value As Object)
            ParameterValues(name) = value
        End Sub

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            DataSource = dataSet
        End Sub

        ' Stands in for the printer, a device: it only counts what was sent to PrintOptions.PrinterName.
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            PrintedCopies += nCopies
            LastPrinted = Me
        End Sub

        ' No .rpt layout or print job is open, so closing has nothing to release.
        Public Sub Close()
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
    End Class

    Public Class ParameterField
        Implements CrystalDecisions.Shared.IParameterField
    End Class

    Public Class DataDefinition
        Private ReadOnly parameters As New Dictionary(Of Integer, ParameterField)
        Private ReadOnly sorts As New Dictionary(Of Integer, SortField)

        Public Property RecordSelectionFormula As String

        Public ReadOnly Property ParameterFields(ByVal index As Integer) As CrystalDecisions.Shared.IParameterField
            Get
                ' Any index, even a negative one, gives a new empty field that later reads get
                ' back. Crystal throws for an index outside the report's parameter fields.
                If Not parameters.ContainsKey(index) Then parameters(index) = New ParameterField
                Return parameters(index)
            End Get
        End Property

        Public ReadOnly Property SortFields(ByVal index As Integer) As SortField
            Get
                If Not sorts.ContainsKey(index) Then sorts(index) = New SortField
                Return sorts(index)
            End Get
        End Property
    End Class

    Public Class SortField
        Public Property Field As FieldDefinition
        Public Property SortDirection As CrystalDecisions.Shared.SortDirection
    End Class

    Public Class FieldDefinition
        Public Property Name As String
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables
    End Class

    Public Class Tables
        Private ReadOnly items As New Dictionary(Of String, Table)

        Default Public ReadOnly Property Item(ByVal key As Object) As Table
            Get
                Dim name As String = CStr(key)
                If Not items.ContainsKey(name) Then items(name) = New Table
                Return items(name)
            End Get
        End Property
    End Class

    Public Class Table
        Private ReadOnly items As New Dictionary(Of String, FieldDefinition)

        Public Property Location As String

        Public ReadOnly Property Fields(ByVal name As String) As FieldDefinition
            Get
                If Not items.ContainsKey(name) Then items(name) = New FieldDefinition With {.Name = name}
                Return items(name)
            End Get
        End Property
    End Class

    Public Class PrintOptions
        Public Property PrinterName As String
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class Section
        Public Property Name As String
        Public ReadOnly Property ReportObjects As New List(Of ReportObject)
    End Class

    Public Class ReportObject
        Public Property Kind As CrystalDecisions.Shared.ReportObjectKind
        Public Property Name As String
    End Class

    Public Class TextObject
        Inherits ReportObject

        Public Property Text As String
    End Class

    Public Class EngineException
        Inherits Exception

        Public Property ErrorID As Integer
    End Class
End Namespace
