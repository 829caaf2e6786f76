' Builds a Crystal expense report for a chosen date range and either shows it in a viewer window
' or sends it to a printer. On load, the form sets its captions from a resource file, defaults
' both dates to yesterday and works out the database file path beside the executable. Print and
' preview both call bindreport first. bindreport creates the report in the shared rpt field, loads
' expense rows joined to car rows, fills the header parameters from the business table, and sets
' record selection and sorting. Printing then closes and disposes rpt, while preview hands it to
' the viewer.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class rptExpenses

	''' <summary>
	''' Holds the database file location worked out in Load and applied to both report tables in
	''' bindreport; it stays empty until Load has run.
	''' </summary>
	Dim path As String = ""

    Dim ds As DataSet
    Dim objCon As connect
    Dim strOrder As String
    Dim sqlqry As String
    ''' <summary>
    ''' Replaced with a new report on every bindreport call, so print and preview must call
    ''' bindreport before they use it.
    ''' </summary>
    Private rpt As CRExpense

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fills the start date box from the calendar helper, which returns the picked date through
    ''' getdate once setdate returns.
    ''' </summary>
    Private Sub btnstDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnstDate.Click
        Dim objCalendar As New CalendarClass
        objCalendar.setdate()
        txtStDate.Text = objCalendar.getdate
    End Sub

    Private Sub btnEnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndate.Click
        Dim objCalendar As New CalendarClass
        objCalendar.setdate()
        txtEnDate.Text = objCalendar.getdate
    End Sub

    Private Sub rptExpenses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
        ' Both dates default to yesterday, so the first report covers a single day.
        txtStDate.Text = Date.Today.AddDays(-1)
        txtEnDate.Text = Date.Today.AddDays(-1)
        Dim pathsplit() As String

        Dim i As Integer

        path = Application.ExecutablePath
        pathsplit = Split(path, "\")
        path = ""
        ' Joins every part of the executable path except the last, which drops the file name. For
        ' example, C:\App\crm.exe splits into C:, App and crm.exe, and the loop keeps C:\App\
        ' before the database name is appended.
        For i = 0 To pathsplit.GetUpperBound(0) - 1
            path = path & pathsplit(i) & "\"
        Next
        path = path & "\DB_CRM.mdb"
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Must run before the dialog so that rpt exists when the printer name is assigned.
        bindreport()

        PrintDialog1.Document = PrintDocument1
        PrintDialog1.ShowHelp = True
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            Dim printerName As String = PrintDialog1.PrinterSettings.PrinterName
            rpt.PrintOptions.PrinterName = printerName
            ' Prints one uncollated copy; a start and end page of zero prints all pages.
            rpt.PrintToPrinter(1, False, 0, 0)
        End If
        ' Runs whether the dialog was accepted or cancelled.
        rpt.Close()
        rpt.Dispose()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        bindreport()

        Dim frm As New frmReportViewer

        frm.Text = "Rental Management - " & Me.Text & " Report"
        ' The viewer keeps a reference to rpt, so it is not disposed here.
        frm.crv.ReportSource = rpt
        frm.Show()
    End Sub

    Private Function bindreport()

        Dim Query, Address, BusinessName, Mobileno, Email, Telno1, Telno2, Telno3, Fax, Rentername, Cnic As String
        Dim Data As System.Data.OleDb.OleDbDataReader
        Dim strAdd As String
        Dim dsBusiness As DataSet

        ' The inner join keeps only expenses whose business and plate match a car row. Dates and
        ' the delete flag are not filtered here but by the selection formula set later.
        sqlqry = " SELECT DTL_EXPENSE.Expns_Date,DTL_EXPENSE.Expns_Type,DTL_EXPENSE.Expns_Subtype, DTL_EXPENSE.Expns_Cost,DTL_EXPENSE.Car_Num_Plate,MST_CAR.Car_Type FROM  DTL_EXPENSE DTL_EXPENSE INNER JOIN MST_CAR MST_CAR ON  DTL_EXPENSE.Business_ID = MST_CAR.Business_ID AND  DTL_EXPENSE.Car_Num_Plate = MST_CAR.Car_Num_Plate "
        objCon = New connect
        objCon.Query = sqlqry
        ds = objCon.CRM_Find

        rpt = New CRExpense

        ' Points both report tables at the database file found at load.
        rpt.Database.Tables.Item("MST_CAR").Location = path
        rpt.Database.Tables.Item("DTL_EXPENSE").Location = path

        Dim strHead As String

        'heading
        strHead = "From " + txtStDate.Text + " To " + txtEnDate.Text + " Sorted by `Car Type`,`Car Number Plate`"
        rpt.SetParameterValue("heading", strHead)


        objCon.Query = "Select business_name,address,tel_no1,tel_no2,tel_no3,Fax_no,Email from mst_business"

        dsBusiness = New DataSet

        dsBusiness = objCon.CRM_Find()

        ' Tracks whether any phone number has been taken yet, so later ones get a comma separator.
        ' For example, a null Tel_No1 with Tel_No2 111 and Tel_No3 222 gives 111,222.
        Dim gotnumber As Boolean
        gotnumber = False

        ' Only the first business row is read; with no row, the header parameters are set empty.
        If dsBusiness.Tables(0).Rows.Count > 0 Then

            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("business_name")) Then
                BusinessName = dsBusiness.Tables(0).Rows(0).Item("business_name")
            End If

            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("email")) Then
                Email = dsBusiness.Tables(0).Rows(0).Item("email")
            End If

            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("address")) Then
                Address = dsBusiness.Tables(0).Rows(0).Item("address")
            End If

            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("Tel_No1")) Then
                Telno1 = dsBusiness.Tables(0).Rows(0).Item("Tel_No1")
                gotnumber = True
            End If

            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("Tel_No2")) Then
                If gotnumber = True Then
                    Telno1 = Telno1 & "," & dsBusiness.Tables(0).Rows(0).Item("Tel_No2")
                Else
                    Telno1 = dsBusiness.Tables(0).Rows(0).Item("Tel_No2")
                End If
                gotnumber = True
            End If
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("Tel_No3")) Then
                If gotnumber = True Then
                    Telno1 = Telno1 & "," & dsBusiness.Tables(0).Rows(0).Item("Tel_No3")
                Else
                    Telno1 = dsBusiness.Tables(0).Rows(0).Item("Tel_No3")
                End If
            End If

            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("fax_No")) Then
                Fax = dsBusiness.Tables(0).Rows(0).Item("fax_No")
            End If

        End If
        ' Any value left unset because the row or column was missing is passed to the report as
        ' Nothing.
        rpt.SetParameterValue("business", BusinessName)
        rpt.SetParameterValue("Email", Email)
        rpt.SetParameterValue("Address", Address)
        rpt.SetParameterValue("Phone", Telno1)
        rpt.SetParameterValue("Fax", Fax)

        rpt.SetDataSource(ds)

        ' Keeps rows whose Del_Flag is N and whose cost is above zero, with dates inside the
        ' inclusive range. The text box contents go straight into CDate, so they must parse as
        ' dates for Crystal.
        rpt.RecordSelectionFormula = "{DTL_EXPENSE.Del_Flag} = 'N' AND {DTL_EXPENSE.Expns_Cost} > 0. AND " + _
        " {DTL_EXPENSE.Expns_Date} >= CDate('" + txtStDate.Text + "')" + _
        " AND " + _
        " {DTL_EXPENSE.Expns_Date} <= CDate('" + txtEnDate.Text + "') " + _
        " "
        ' Tables(1) and Tables(0) are positions in the report's table list, and the report must
        ' define at least two sort fields.
        rpt.DataDefinition.SortFields(0).Field = rpt.Database.Tables(1).Fields("Car_Type")
        rpt.DataDefinition.SortFields(1).Field = rpt.Database.Tables(0).Fields("Car_Num_Plate")

    End Function


    Function LoadResource()
        Dim loadStrtemp As Integer
        ' Calls TextToResource.Read with Strings before checking whether Strings.resources exists
        ' in the working directory.
        loadStrtemp = TextToResource.Read("Strings")

        If System.IO.File.Exists("Strings.resources") Then
            'open resource file.

            Dim objReader As New System.Resources.ResourceReader("Strings.resources")

            With objReader.GetEnumerator
            End With

            'Load resource strings 
            Dim objDictEntry As DictionaryEntry
            Dim objDictEnum As IDictionaryEnumerator

            Dim strKey As String
            objDictEnum = objReader.GetEnumerator

            While objDictEnum.MoveNext
                objDictEntry = objDictEnum.Current

                ' Keys are upper-cased before matching, so resource names match regardless of
                ' case; keys that match no case are skipped.
                strKey = objDictEntry.Key.ToString.ToUpper

                Select Case strKey
                    Case UCase("rptExpenses")
                        Me.Text = objDictEntry.Value.ToString()
                    Case UCase("gboxSelectDate")
                        Me.gboxSelectDate.Text = objDictEntry.Value.ToString()
                    Case UCase("lblFrom")
                        Me.lblFrom.Text = objDictEntry.Value.ToString()
                    Case UCase("lblTo")
                        Me.lblTo.Text = objDictEntry.Value.ToString()
                    Case UCase("btnPreview")
                        Me.btnPreview.Text = objDictEntry.Value.ToString()
                    Case UCase("btnCancel")
                        Me.btnCancel.Text = objDictEntry.Value.ToString()
                    Case UCase("btnPrint")
                        Me.btnPrint.Text = objDictEntry.Value.ToString()
                End Select
            End While
            ' The reader is closed only after every entry has been enumerated.
            objReader.Close()
        End If
    End Function

End Class
