''' <summary>
''' A Windows form that builds an income report by car for a chosen date range, then prints it or
''' shows it in a viewer. On Load, it sets captions from a resource file, defaults both dates to
''' yesterday and builds the database path from the executable's folder. Print and Preview each call
''' bindReport. bindReport queries contracts joined to cars, reads the business header details and
''' sets them as report parameters. It then filters rows by the two date boxes through a selection
''' formula. The fields path, ds and rpt carry state between these steps, so Load must run before
''' bindReport.
''' </summary>
Public Class rptIncome
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set by Load and used by bindReport as the file location of both report tables.
    ''' </summary>
    Dim path As String = ""

    Dim ds As DataSet
    Dim objCon As connect
    Dim sqlqry As String = ""
    ''' <summary>
    ''' A new instance is created on each bindReport call. Print closes and disposes it, while
    ''' Preview passes it to the viewer.
    ''' </summary>
    Dim rpt As CRIncomes

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub btnstDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStDate.Click
        Dim dt As New CalendarClass
        ' setdate is called before getdate is read. The value read becomes the range start used in
        ' the report heading and the selection formula.
        dt.setdate()
        Me.txtStDate.Text = dt.getdate
    End Sub

    Private Sub btnEnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndate.Click
        Dim dt As New CalendarClass
        dt.setdate()
        Me.txtEnDate.Text = dt.getdate
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' The report is rebuilt before the dialog opens. If the user cancels, it is still closed
        ' and disposed at the end.
        bindReport()
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.ShowHelp = True
        If Me.PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            Dim sPrinterName As String
            sPrinterName = Me.PrintDialog1.PrinterSettings.PrinterName
            rpt.PrintOptions.PrinterName = sPrinterName
            ' Prints one copy, not collated, on the printer picked in the dialog.
            rpt.PrintToPrinter(1, False, 0, 0)
        End If
        rpt.Close()
        rpt.Dispose()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        bindReport()
        Dim frmViewer As New frmReportViewer()
        frmViewer.Text = "Rental Management - " & Me.Text & " Report"
        ' The viewer keeps rpt as its source, so it is not disposed here.
        frmViewer.crv.ReportSource = rpt
        frmViewer.Show()
    End Sub

    Private Sub rptIncome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
        ' The Date is turned into text using the current culture, and bindReport later passes that
        ' text to CDate.
        Me.txtStDate.Text = Date.Today.AddDays(-1)
        Me.txtEnDate.Text = Date.Today.AddDays(-1)
        ' For an executable at C:\App\bin\rm.exe, the parts are C:, App, bin and rm.exe. The loop
        ' stops before the last part and builds C:\App\bin\, then the database file name is added.
        Dim strpath As String() = Split(Application.ExecutablePath, "\")
        path = Nothing
        For i As Integer = 0 To strpath.GetUpperBound(0) - 1
            path = path & strpath(i) & "\"

        Next
        path = path & "\DB_CRM.mdb"
    End Sub

    Private Function bindReport()
        ' The query has no date filter. Rows are matched on both plate and business ID, and the
        ' date range is applied later by the selection formula.
        sqlqry = "SELECT MST_CAR.Car_Type, MST_CAR.Car_Num_Plate, CONTRACT.Total_Charge " & _
        " FROM   CONTRACT CONTRACT INNER JOIN MST_CAR MST_CAR ON  (CONTRACT.Car_Num_Plate=MST_CAR.Car_Num_Plate) AND " & _
       " (CONTRACT.Business_ID=MST_CAR.Business_ID)" & _
        " WHERE  CONTRACT.Total_Charge>0" & _
        " ORDER BY MST_CAR.Car_Type, MST_CAR.Car_Num_Plate"

        objCon = New connect
        objCon.Query = sqlqry
        Me.ds = objCon.CRM_Find
        rpt = New CRIncomes
        rpt.Database.Tables("CONTRACT").Location = path
        rpt.Database.Tables("MST_CAR").Location = path
        rpt.SetParameterValue("heading", "From " & Me.txtStDate.Text & " To " & Me.txtEnDate.Text & " Sorted By Car Type")

        ' Each header value stays Nothing when its column is DBNull, and that Nothing is passed to
        ' the report parameter.
        Dim business, fax, email, address, phone As String
        objCon.Query = "Select business_name,address,tel_no1,tel_no2,tel_no3,Fax_no,Email from mst_business"
        Dim ds As New DataSet
        ds = objCon.CRM_Find
        Dim flag As Boolean = False
        ' Only the first business row is read. With no row, the header parameters are set empty.
        If ds.Tables(0).Rows.Count > 0 Then
            If IsDBNull(ds.Tables(0).Rows(0)("business_name")) = False Then
                business = ds.Tables(0).Rows(0)("business_name")
            End If

            If IsDBNull(ds.Tables(0).Rows(0)("email")) = False Then
                email = ds.Tables(0).Rows(0)("email")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("address")) = False Then
                address = ds.Tables(0).Rows(0)("address")
            End If

            ' Phone numbers are joined with commas, and flag records whether an earlier number was
            ' set. With Tel_No1 null, Tel_No2 "555" and Tel_No3 "777", phone becomes "555,777".
            If IsDBNull(ds.Tables(0).Rows(0)("Tel_No1")) = False Then
                phone = ds.Tables(0).Rows(0)("Tel_No1")
                flag = True
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("Tel_No2")) = False Then
                If flag = True Then
                    phone = phone & "," & ds.Tables(0).Rows(0)("Tel_No2")
                Else
                    phone = ds.Tables(0).Rows(0)("Tel_No2")
                    flag = True
                End If
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("Tel_No3")) = False Then
                If flag = True Then
                    phone = phone & "," & ds.Tables(0).Rows(0)("Tel_No3")
                Else
                    phone = ds.Tables(0).Rows(0)("Tel_No3")
                End If
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("fax_No")) = False Then
                fax = ds.Tables(0).Rows(0)("fax_No")
            End If
        End If
        rpt.SetParameterValue("business", business)
        rpt.SetParameterValue("Email", email)
        rpt.SetParameterValue("Address", address)
        rpt.SetParameterValue("Phone", phone)
        rpt.SetParameterValue("Fax", fax)


        ' The field Me.ds holds the contract query, not the local business DataSet.
        rpt.SetDataSource(Me.ds)


        ' Keeps rows with a positive charge, a Cont_Start between the two text box dates
        ' inclusive, and Del_Flag 'N'.
        rpt.RecordSelectionFormula = "{CONTRACT.Total_Charge} > 0. AND " & _
                " {CONTRACT.Cont_Start} >= CDate('" & Me.txtStDate.Text & "') AND " & _
                " {CONTRACT.Cont_Start} <= CDate('" & Me.txtEnDate.Text & "') " & _
                " AND {CONTRACT.Del_Flag} = 'N'"
        ' Replaces the first sort field with Car_Type.
        rpt.DataDefinition.SortFields(0).Field = rpt.Database.Tables("MST_CAR").Fields("Car_Type")

    End Function
    Public Function LoadResource()
        Dim result As Integer = TextToResource.Read("Strings")
        ' The resource file is read from the current working directory. If the file is missing,
        ' all captions keep their designer text.
        If System.IO.File.Exists("Strings.resources") Then
            Dim reader As New System.Resources.ResourceReader("Strings.resources")
            Dim d As IDictionaryEnumerator
            d = reader.GetEnumerator
            Dim entry As DictionaryEntry
            Dim tag, data As String
            Dim myenum As IDictionaryEnumerator = reader.GetEnumerator
            While myenum.MoveNext
                entry = myenum.Current
                ' Keys are upper-cased, so matching ignores their case, and keys not listed below
                ' are skipped.
                tag = entry.Key.ToString.ToUpper
                data = tag
                Select Case data
                    Case "RPTINCOME"
                        Me.Text = entry.Value.ToString
                    Case "GBOXSELECTDATE"
                        Me.gboxSelectDate.Text = entry.Value.ToString
                    Case "LBLFROM"
                        Me.lblFrom.Text = entry.Value.ToString
                    Case "LBLTO"
                        Me.lblTo.Text = entry.Value.ToString
                    Case "BTNPREVIEW"
                        Me.btnPreview.Text = entry.Value.ToString
                    Case "BTNCANCEL"
                        Me.btnCancel.Text = entry.Value.ToString
                    Case "BTNPRINT"
                        Me.btnPrint.Text = entry.Value.ToString
                End Select

            End While
            reader.Close()
        End If
    End Function
End Class
