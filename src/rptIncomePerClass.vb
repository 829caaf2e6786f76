' Builds a date-filtered income report grouped by contract class and either previews it or prints
' it. fillData empties the IncomeperClass table and refills it from contracts inside the chosen
' range. bindReport then reads that table into a Crystal report, along with header parameters
' taken from the mst_business row. Load must run first, because it sets the shared path field to
' the database file that the report table is pointed at. The rpt field built by bindReport is then
' used by whichever button was clicked.
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Drawing.Printing
Imports System.IO
Imports System.Resources

Public Class rptIncomePerClass
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Dim path As String = ""
    Private ds As DataSet
    Private objCon As connect
    Dim sqlqry As String
    Private rpt As CRIncomePerClass
    ''' <summary>
    ''' The start date box takes whatever the calendar returns from getdate after setdate runs.
    ''' </summary>
    Private Sub btnstDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStDate.Click
        Dim cd As New CalendarClass
        cd.setdate()
        txtStDate.Text = cd.getdate
    End Sub

    Private Sub btnEnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndate.Click
        Dim cd As New CalendarClass
        cd.setdate()
        txtEnDate.Text = cd.getdate
    End Sub

    ''' <summary>
    ''' Each click builds a new report through bindReport, so the data always matches the current
    ''' date boxes.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        bindReport()
        PrintDialog1.Document = PrintDocument1
        PrintDialog1.ShowHelp = True
        Dim rla As DialogResult = PrintDialog1.ShowDialog(Me)
        If rla = Windows.Forms.DialogResult.OK Then
            Dim printername As String
            printername = PrintDialog1.PrinterSettings.PrinterName
            rpt.PrintOptions.PrinterName = printername
            ' Prints one uncollated copy; start and end pages of 0 tell Crystal to print every
            ' page.
            rpt.PrintToPrinter(1, False, 0, 0)
        End If
        ' The report is closed and disposed whether or not the dialog was confirmed.
        rpt.Close()
        rpt.Dispose()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        bindReport()
        ' The report is handed to the viewer and not disposed here, because the open viewer still
        ' renders it.
        Dim rptv As New frmReportViewer
        rptv.Text = "Rental Management - " + Me.Text + " Report"
        rptv.crv.ReportSource = rpt
        rptv.Show()
    End Sub

    Private Sub rptIncome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
        ' Both boxes default to yesterday as text in the current culture's date format; fillData
        ' later parses this text with CDate.
        txtStDate.Text = Date.Today.AddDays(-1)
        txtEnDate.Text = Date.Today.AddDays(-1)

        ' The database is looked for beside the executable. For example, "C:\App\x.exe" splits
        ' into three parts, and the loop keeps the first two, each followed by "\", giving
        ' "C:\App\".
        path = Application.ExecutablePath
        Dim str() As String
        Dim i As Integer
        str = Split(path, "\")
        path = Nothing
        For i = 0 To str.GetUpperBound(0) - 1
            path = path & str(i) & "\"
        Next i
        path = path + "\DB_CRM.mdb"

    End Sub

    ''' <summary>
    ''' fillData must run first, because it refills the summary table that the report's rows are
    ''' read from.
    ''' </summary>
    Private Function bindReport()
        fillData()
        sqlqry = " SELECT `IncomeperClass`.`Class`, `IncomeperClass`.`Income` FROM   `IncomeperClass` `IncomeperClass` ORDER BY `IncomeperClass`.`Class`, `IncomeperClass`.`Income`"
        objCon = New connect
        objCon.Query = sqlqry
        ds = objCon.CRM_Find
        rpt = New CRIncomePerClass
        rpt.Database.Tables("IncomePerClass").Location = path

        Dim Address, Email, Phone, Fax, busname As String
        Dim Heading As Object
        Dim tel1 As Boolean = False
        ' The heading shows the raw text of the two date boxes, not dates reformatted by the
        ' report.
        Heading = "From " & txtStDate.Text & " To " & txtEnDate.Text & " Sorted By Car Type"
        rpt.SetParameterValue("heading", Heading)
        objCon.Query = "Select business_name,address,tel_no1,tel_no2,tel_no3,Fax_no,Email from mst_business"
        Dim dsBusiness As New DataSet
        dsBusiness = objCon.CRM_Find
        ' The tel1 flag records whether Phone already holds a number, so later numbers are
        ' appended after a comma. For example, with Tel_No1 null, Tel_No2 "555" and Tel_No3 "777",
        ' Phone becomes "555,777".
        tel1 = False
        ' Only the first mst_business row is used. With no row, the header parameters are set
        ' empty.
        If dsBusiness.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("business_name")) Then
                busname = dsBusiness.Tables(0).Rows(0).Item("business_name")
            End If
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("email")) Then
                Email = dsBusiness.Tables(0).Rows(0).Item("email")
            End If
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("address")) Then
                Address = dsBusiness.Tables(0).Rows(0).Item("address")
            End If
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("Tel_No1")) Then
                Phone = dsBusiness.Tables(0).Rows(0).Item("Tel_No1")
                tel1 = True
            End If
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("Tel_No2")) Then
                If tel1 Then
                    Phone = Phone & "," & dsBusiness.Tables(0).Rows(0).Item("Tel_No2")
                Else
                    Phone = dsBusiness.Tables(0).Rows(0).Item("Tel_No2")
                    tel1 = True
                End If

            End If
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("Tel_No3")) Then
                If tel1 Then
                    Phone = Phone & "," & dsBusiness.Tables(0).Rows(0).Item("Tel_No3")
                Else
                    Phone = dsBusiness.Tables(0).Rows(0).Item("Tel_No3")
                End If

            End If
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("fax_No")) Then
                Fax = dsBusiness.Tables(0).Rows(0).Item("fax_No")
            End If

        End If
        ' Fields whose column was null are passed to the report uninitialised.
        rpt.SetParameterValue("business", busname)
        rpt.SetParameterValue("Email", Email)
        rpt.SetParameterValue("Address", Address)
        rpt.SetParameterValue("Phone", Phone)
        rpt.SetParameterValue("Fax", Fax)
        rpt.SetDataSource(ds)
        ' The first sort field is set to Class, so rows are ordered by class inside the report as
        ' well as in the query.
        rpt.DataDefinition.SortFields(0).Field = rpt.Database.Tables("IncomeperClass").Fields("Class")
    End Function
    Function LoadResource()
        ' Captions change only when Strings.resources exists. Otherwise the designer text stays.
        Dim readResult As Integer = TextToResource.Read("Strings")
        If System.IO.File.Exists("Strings.resources") Then
            Dim DictEntry As DictionaryEntry
            Dim DictEnumerator As IDictionaryEnumerator
            Dim ResourceReader As New ResourceReader("Strings.resources")
            DictEnumerator = ResourceReader.GetEnumerator()
            Dim key, resstring As String
            For Each DictEntry In ResourceReader
                ' Keys are upper-cased before matching, so their case in the resource file doesn't
                ' matter. Keys that match no case are ignored.
                key = DictEntry.Key.ToString().ToUpper()
                resstring = key
                Select Case resstring
                    Case "RPTINCOMEPERCLASS"
                        Me.Text = DictEntry.Value.ToString()
                    Case "GBOXSELECTDATE"
                        gboxSelectDate.Text = DictEntry.Value.ToString()
                    Case "LBLFROM"
                        lblFrom.Text = DictEntry.Value.ToString()
                    Case "LBLTO"
                        lblTo.Text = DictEntry.Value.ToString()
                    Case "BTNPREVIEW"
                        btnPreview.Text = DictEntry.Value.ToString()
                    Case "BTNCANCEL"
                        btnCancel.Text = DictEntry.Value.ToString()
                    Case "BTNPRINT"
                        btnPrint.Text = DictEntry.Value.ToString()
                End Select
            Next
            ResourceReader.Close()
        End If
    End Function
    Function fillData()
        Dim temp As String
        Dim cartype As Char
        Dim income As Double
        objCon = New connect
        ' The whole summary table is cleared first, so it holds rows from the latest date range
        ' only.
        objCon.nonQuery = "Delete from IncomeperClass"
        objCon.CRM_Save()
        ' Only contracts not flagged deleted that lie wholly inside the range are read: they start
        ' on or after the start date and end on or before the end date. Single quotes in the date
        ' text are doubled so that they stay inside the SQL literal.
        objCon.Query = "Select Cont_Id,Total_charge from Contract where del_flag = 'N' and cont_start >= CDate('" & Replace(txtStDate.Text, "'", "''") & "') and cont_End <= CDate('" & Replace(txtEnDate.Text, "'", "''") & "') "
        ds = objCon.CRM_Find
        If ds.Tables(0).Rows.Count > 0 Then
            Dim i As Integer
            For i = 0 To ds.Tables(0).Rows.Count - 1
                temp = ds.Tables(0).Rows(i).Item(0)
                ' The class is the first character of the contract id; for example, "A102" gives
                ' 'A'.
                cartype = temp.Substring(0, 1)
                ' A null Total_charge is stored as income 0 rather than skipping the contract.
                If Not IsDBNull(ds.Tables(0).Rows(i).Item(1)) Then
                    income = ds.Tables(0).Rows(i).Item(1)
                Else
                    income = 0.0
                End If
                ' The insert adds one row per contract, with columns in the table's order.
                ' Invariant culture keeps the decimal point as ".": 1250.5 is written as 1250.5,
                ' not 1250,5, which would split into two SQL values.
                objCon.nonQuery = "Insert into IncomeperClass values ('" & Replace(cartype, "'", "''") & "'," & income.ToString(System.Globalization.CultureInfo.InvariantCulture) & " )"
                objCon.CRM_Save()
            Next
        End If
    End Function
End Class
