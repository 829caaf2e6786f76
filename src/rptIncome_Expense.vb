' Builds a yearly income and expense report per car and shows it in a viewer or sends it to a
' printer. On load, the form fills the car type, number plate and year lists, and stores the
' database path next to the executable. Preview and Print both call bindreport. bindreport first
' calls fetchRecords, which empties Annual_Income_Expanse and refills it with totals for the
' chosen year. It then loads that table into the Crystal report, adds the business details as
' parameters and applies a car filter. The fields rpt, path, ds and objCon are shared across these
' handlers, and bindreport relies on path having been set by the load handler.
Imports System.IO
Public Class rptIncome_Expense
    Inherits System.Windows.Forms.Form
    Dim ds As DataSet
    Dim objCon As connect
    Dim strOrder As String
    Dim sqlqry As String
    Dim path As String
    ''' <summary>
    ''' The first and last days of the chosen year, set by fetchRecords and placed into every date
    ''' range of its queries.
    ''' </summary>
    Dim dtStart, dtEnd As Date
    'crystal report object
    Dim rpt As CRAnnualIncomeExpanse

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' bindreport leaves rpt unchanged when a list has no selection, so the viewer then gets
    ''' whatever report a previous call built.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        bindreport()
        Dim objForm As New frmReportViewer()
        objForm.Text = "Rental Management - " & Me.Text & " Report"
        objForm.crv.ReportSource = rpt
        objForm.Show()
    End Sub
    ''' <summary>
    ''' fetchRecords runs before the selection check, so the work table is rebuilt even when the
    ''' report itself is not rebuilt.
    ''' </summary>
    Private Function bindreport()
        fetchRecords()
        Dim i, row As Integer
        Dim Address, Email, strPhone, strFax, Bus As String
        Dim pre As Boolean
        If (cboxYear.SelectedIndex <> -1) And (cboxCar.SelectedIndex <> -1) And (cboxNumPlate.SelectedIndex <> -1) Then
            objCon = New connect
            ' Reads back only the rows fetchRecords just wrote; the ORDER BY keeps rows of the
            ' same type and plate next to each other.
            sqlqry = " SELECT Annual_Income_Expanse.Car_Type, " & _
                      "Annual_Income_Expanse.Car_Num_Plate, " & _
                     "Annual_Income_Expanse.Expns_Type, " & _
                     "Annual_Income_Expanse.Expns_Cost, Annual_Income_Expanse.Total_charge" & _
                     "  FROM   Annual_Income_Expanse Annual_Income_Expanse " & _
                     " ORDER BY Annual_Income_Expanse.Car_Type, Annual_Income_Expanse.Car_Num_Plate, " & _
                     " Annual_Income_Expanse.Expns_Type "
            objCon.Query = sqlqry
            Me.ds = objCon.CRM_Find
            rpt = New CRAnnualIncomeExpanse
            ' Points the report's first table at the database file whose path was built in the
            ' load handler.
            rpt.Database.Tables(0).Location = path
            Dim YearStr As String = "Year: " & cboxYear.Text
            rpt.SetDataSource(Me.ds)
            rpt.SetParameterValue("year", YearStr)
            objCon.Query = "Select business_name,address,tel_no1,tel_no2,tel_no3,Fax_no,Email from mst_business"
            Dim ds As New DataSet
            ds = objCon.CRM_Find
            ' pre records whether strPhone already holds a number, so later numbers are joined
            ' with commas; for example, a null Tel_No1 with Tel_No2 "555" and Tel_No3 "777" gives
            ' "555,777".
            pre = False
            ' Only the first mst_business row is used; with no row, or where a column is null, the
            ' parameter is set as Nothing.
            If ds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(ds.Tables(0).Rows(0)("business_name")) Then
                    Bus = ds.Tables(0).Rows(0)("business_name")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0)("email")) Then
                    Email = ds.Tables(0).Rows(0)("email")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0)("address")) Then
                    Address = ds.Tables(0).Rows(0)("address")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0)("Tel_No1")) Then
                    strPhone = ds.Tables(0).Rows(0)("Tel_No1")
                    pre = True
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0)("Tel_No2")) Then
                    If pre Then
                        strPhone = strPhone & "," & ds.Tables(0).Rows(0)("Tel_No2")
                    Else
                        strPhone = ds.Tables(0).Rows(0)("Tel_No2")
                    End If
                    pre = True

                End If
                If Not IsDBNull(ds.Tables(0).Rows(0)("Tel_No3")) Then
                    If pre Then
                        strPhone = strPhone & "," & ds.Tables(0).Rows(0)("Tel_No3")
                    Else
                        strPhone = ds.Tables(0).Rows(0)("Tel_No3")
                    End If
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0)("fax_No")) Then
                    strFax = ds.Tables(0).Rows(0)("fax_No")
                End If

            End If
            rpt.SetParameterValue("business", Bus)
            rpt.SetParameterValue("Email", Email)
            rpt.SetParameterValue("Address", Address)
            rpt.SetParameterValue("Phone", strPhone)
            rpt.SetParameterValue("Fax", strFax)
            ' When the car type is "ALL", no selection formula is set and every row is shown; a
            ' plate of "ALL" filters by type only. Single quotes are doubled so the text stays
            ' inside the formula's string literal.
            If cboxCar.Text <> "ALL" Then
                If cboxNumPlate.Text = "ALL" Then
                    rpt.DataDefinition.RecordSelectionFormula = "{Annual_Income_Expanse.Car_Type} = '" & Replace(cboxCar.Text, "'", "''") & "'"
                Else
                    rpt.DataDefinition.RecordSelectionFormula = "{Annual_Income_Expanse.Car_Type} = '" & Replace(cboxCar.Text, "'", "''") & "' AND " & _
                    " {Annual_Income_Expanse.Car_Num_Plate} = '" & Replace(cboxNumPlate.Text, "'", "''") & "'"
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' The captions from LoadResource are applied before the lists are filled.
    ''' </summary>
    Private Sub rptIncome_Expense_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
        Dim i As Integer
        objCon = New connect
        objCon.Query = "SELECT distinct Car_Type from MST_CAR"
        ds = New DataSet
        ds = objCon.CRM_Find
        If ds.Tables(0).Rows.Count > 0 Then
            For i = 0 To ds.Tables(0).Rows.Count - 1
                cboxCar.Items.Add(ds.Tables(0).Rows(i)(0))
            Next
        End If
        ' "ALL" is inserted at index 0 after the data rows, so it comes first even when MST_CAR
        ' has no rows.
        cboxCar.Items.Insert(0, "ALL")

        objCon.Query = "SELECT Car_Num_Plate from MST_CAR"
        ds = New DataSet
        Dim j As Integer
        ds = objCon.CRM_Find
        If ds.Tables(0).Rows.Count > 0 Then
            For j = 0 To ds.Tables(0).Rows.Count - 1
                cboxNumPlate.Items.Add(ds.Tables(0).Rows(j)(0))
            Next
        End If
        cboxNumPlate.Items.Insert(0, "ALL")
        ' The year list always covers 2000 through 2050, whatever data exists.
        For i = 2000 To 2050
            cboxYear.Items.Add(i)
        Next
        cboxYear.Text = Date.Today.Year
        path = System.Windows.Forms.Application.ExecutablePath
        ' Splitting the executable path on backslashes and rebuilding every piece except the last
        ' drops the file name; for "C:\App\Prog.exe" the loop yields "C:\App\".
        Dim commandArgument() As String = Split(path, "\")
        path = Nothing
        For j = 0 To commandArgument.GetUpperBound(0) - 1
            path = path & commandArgument(j) & "\"
        Next
        path = path & "\DB_CRM.mdb"
    End Sub

    ''' <summary>
    ''' Choosing "ALL" cuts the plate list down to a single selected "ALL". Any other type reloads
    ''' only that type's plates and clears the selection, so the user must pick a plate again before
    ''' bindreport will pass its check.
    ''' </summary>
    Private Sub cboxCar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboxCar.SelectedIndexChanged
        Dim i As Integer
        If cboxCar.SelectedIndex <> -1 Then
            If cboxCar.Text = "ALL" Then
                cboxNumPlate.Items.Clear()
                cboxNumPlate.Items.Add("ALL")
                cboxNumPlate.Text = "ALL"
            Else
                objCon = New connect
                objCon.Query = "Select Car_Num_Plate From MST_CAR where Car_Type = '" & Replace(cboxCar.Text, "'", "''") & "' "
                ds = New DataSet
                ds = objCon.CRM_Find()
                cboxNumPlate.Items.Clear()
                ' If the type has no plates, the list stays empty with no "ALL" entry, and
                ' bindreport's selection check cannot pass.
                If ds.Tables(0).Rows.Count > 0 Then
                    For i = 0 To ds.Tables(0).Rows.Count - 1
                        cboxNumPlate.Items.Add(ds.Tables(0).Rows(i)(0))
                    Next
                    cboxNumPlate.Items.Insert(0, "ALL")
                    cboxNumPlate.SelectedIndex = -1
                End If
            End If
        End If
    End Sub

    Private Sub cboxNumPlate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboxNumPlate.SelectedIndexChanged
        If cboxNumPlate.SelectedIndex <> -1 Then
            If cboxNumPlate.Text <> "ALL" Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' bindreport rebuilds rpt first; rpt is only Nothing here if no earlier call has ever built
    ''' it.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        bindreport()
        If rpt Is Nothing Then Exit Sub
        PrintDialog1.Document = PrintDocument1
        PrintDialog1.ShowHelp = True

        'Displays a Print dialog and enables the user to choose the printer
        Dim result As DialogResult = PrintDialog1.ShowDialog(Me)

        'Print the document when user clicks ok
        If result = DialogResult.OK Then
            rpt.PrintOptions.PrinterName = PrintDialog1.PrinterSettings.PrinterName
            ' Prints one uncollated copy; start and end pages of 0 ask Crystal for all pages.
            rpt.PrintToPrinter(1, False, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds Annual_Income_Expanse for the chosen year in three steps: find contracts that have
    ''' expenses, query the grouped totals, then replace the table's contents with them.
    ''' </summary>
    Function fetchRecords()
        ' Val turns non-numeric year text into 0 rather than throwing.
        dtStart = myDate._date(1, 1, CInt(Val(cboxYear.Text)))
        dtEnd = myDate._date(12, 31, CInt(Val(cboxYear.Text)))

        Dim carType As String
        Dim cost As Double
        Dim exp_type As String
        Dim veh As String
        Dim amount As Double
        Dim i As Integer

        'Retrieve record from Contract & DTL Expense
        Dim strSql As String = "Select c.cont_id from Contract c, DTL_Expense e where " & _
                 " e.car_num_plate = c.car_num_plate and c.Del_flag = 'N' " & _
                 "and c.cont_id = e.cont_id " & _
                 "and ((c.Cont_Start >= CDate('" & dtStart & "') AND  c.Cont_Start <= CDate('" & dtEnd & _
                 "')) AND  " & _
                 "(e.Expns_Date >= CDate('" & dtStart & "') AND  e.Expns_Date <= CDate('" & dtEnd & "'))) "

        objCon = New connect
        objCon.Query = strSql
        Dim ds As New DataSet
        ds = objCon.CRM_Find
        ' Builds an IN list from those ids. The trailing empty string keeps the list valid when no
        ' contract matched; ids 5 and 9 give "( '5','9','')".
        Dim xyz As String = "( "
        If ds.Tables(0).Rows.Count > 0 Then
            For i = 0 To ds.Tables(0).Rows.Count - 1
                xyz = xyz & "'" & ds.Tables(0).Rows(i)(0) & "',"
            Next
        End If
        xyz = xyz & "'')"
        ' The UNION has three parts. The first gives charges and summed expenses for contracts per
        ' plate and expense type. The second gives expenses not tied to any contract, with a
        ' charge of 0. The third sums the charges of contracts with no matching expense, started
        ' and ended within the year, under the type 'Credit Card Commission' with a cost of 0.
        strSql = "select c.Car_Num_Plate as [NumPlate],c.total_charge as [totalcharge], e.expns_type as [ExpnsType], " & _
                 "sum(expns_cost) as [ExpnsCost],  car.Car_type as [CarType] from Contract c,DTL_Expense e,MST_CAR car " & _
                 "where(c.car_num_plate = car.car_num_plate)  " & _
                 "and c.car_num_plate = e.car_num_plate " & _
                 "and c.cont_id = e.cont_id  " & _
                 "and ((c.Cont_Start >= CDate('" & dtStart & "') AND  c.Cont_Start <= CDate('" & dtEnd & _
                 "')) AND  (e.Expns_Date >= CDate('" & dtStart & "') AND  e.Expns_Date <= CDate('" & dtEnd & "'))) " & _
                 "AND c.Del_Flag = 'N'  " & _
                 "group by c.car_num_plate,e.expns_type,car.car_type,c.total_charge  " & _
                 "UNION  " & _
                 "select e.car_num_plate as [NumPlate], 0 as [totalcharge],e.expns_type as [ExpnsType], sum(expns_cost)  " & _
                 "as [ExpnsCost],car.car_type as [CarType] " & _
                 " from dtl_expense e,mst_car car " & _
                 " where e.car_num_plate = car.car_num_plate and e.cont_id is null " & _
                 " AND (e.Expns_Date >= CDate('" & dtStart & "') AND  e.Expns_Date <= CDate('" & dtEnd & "'))  " & _
                 "AND e.Del_Flag = 'N'  " & _
                 "group by e.car_num_plate,e.expns_type,car.car_type  union " & _
                 " select c.Car_Num_Plate as [NumPlate],sum(c.total_charge) as [totalcharge], 'Credit Card Commission' as [ExpnsType], " & _
                 "0 as [ExpnsCost],  car.Car_type as [CarType] from Contract c,MST_CAR car where " & _
                 "cont_id not in " & xyz & " and c.Del_flag = 'N' and car.Car_num_plate = c.car_num_plate and cont_Start >= CDate('" & dtStart & "') " & _
                 "and  cont_end <= CDate('" & dtEnd & "') group by c.car_num_plate,car.Car_type "

        objCon.Query = strSql
        ds = New DataSet
        ds = objCon.CRM_Find
        ' The whole table is emptied before inserting, so it only ever holds the most recent run,
        ' whichever year or car was chosen.
        objCon.nonQuery = "Delete from Annual_Income_Expanse"
        objCon.CRM_Save()
        If ds.Tables(0).Rows.Count > 0 Then
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' Columns are read by position (0 plate, 1 charge, 2 expense type, 3 cost, 4 car
                ' type); nulls become "" or 0, so every insert gets a value for each column.
                If Not IsDBNull(ds.Tables(0).Rows(i)(0)) Then
                    veh = ds.Tables(0).Rows(i)(0)
                Else
                    veh = ""
                End If
                If Not IsDBNull(ds.Tables(0).Rows(i)(1)) Then
                    amount = ds.Tables(0).Rows(i)(1)
                Else
                    amount = 0
                End If
                If Not IsDBNull(ds.Tables(0).Rows(i)(2)) Then
                    exp_type = ds.Tables(0).Rows(i)(2)
                Else
                    exp_type = ""
                End If
                If Not IsDBNull(ds.Tables(0).Rows(i)(3)) Then
                    cost = ds.Tables(0).Rows(i)(3)
                Else
                    cost = 0
                End If
                If Not IsDBNull(ds.Tables(0).Rows(i)(4)) Then
                    carType = ds.Tables(0).Rows(i)(4)
                Else
                    carType = ""
                End If
                ' The values rely on the table's column order: car type, plate, expense type,
                ' cost, then charge, which is the order bindreport reads back. The numbers are
                ' inserted unquoted, while the text has its quotes doubled.
                objCon.nonQuery = "Insert into Annual_Income_Expanse Values ( '" & Replace(carType, "'", "''") & "', '" & Replace(veh, "'", "''") & "','" & Replace(exp_type, "'", "''") & "'," & cost & "," & amount & ")"
                objCon.CRM_Save()
            Next
        End If
    End Function

    ''' <summary>
    ''' Sets the captions from Strings.resources when that file exists; otherwise the designer
    ''' captions stay.
    ''' </summary>
    Function LoadResource()
        Dim cache As Integer
        cache = TextToResource.Read("Strings")
        If File.Exists("Strings.resources") = True Then
            Dim myResourceSet As System.Resources.ResourceReader
            myResourceSet = New System.Resources.ResourceReader("Strings.resources")
            Dim currentEntry As DictionaryEntry
            Dim myEnumerator As System.Collections.IDictionaryEnumerator = myResourceSet.GetEnumerator()
            Dim Exp As String
            Dim myEnum As System.Collections.IDictionaryEnumerator = _
                myResourceSet.GetEnumerator()
            While myEnum.MoveNext
                currentEntry = CType(myEnum.Current, DictionaryEntry)
                ' Keys are upper-cased, so matching ignores case, and keys not listed below are
                ' skipped. LBLFROM and LBLTO set the car type and car number labels.
                Exp = currentEntry.Key.ToString.ToUpper
                Select Case Exp
                    Case "RPTINCOME_EXPENSE"
                        Me.Text = currentEntry.Value.ToString
                    Case "LBLYEAR"
                        lblYear.Text = currentEntry.Value.ToString
                    Case "LBLFROM"
                        lblCarType.Text = currentEntry.Value.ToString
                    Case "LBLTO"
                        lblCarNumber.Text = currentEntry.Value.ToString
                    Case "BTNPREVIEW"
                        btnPreview.Text = currentEntry.Value.ToString
                    Case "BTNCANCEL"
                        btnCancel.Text = currentEntry.Value.ToString
                    Case "BTNPRINT"
                        btnPrint.Text = currentEntry.Value.ToString
                End Select
            End While
            ' Closing the reader releases the resource file once every entry has been read.
            myResourceSet.Close()
        End If
    End Function
#End Region
End Class
