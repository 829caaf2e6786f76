' Sets up and drives a vehicle-issue form, filling its lookup lists and enabling controls
' according to whether an existing record ID is shown in lblConId and whether lblLoad says NEW.
' The Load handler reads tax and card-commission rates, partners, car types, number plates and
' classes from the database. The pre-booking handler copies a chosen pre-booking's customer into
' the form, and the customer-details handler opens a modal with a new or existing customer ID. The
' handlers share state through fields such as currentOperation, currentCustomer, strCustID,
' strCustPhone and the rate fields. Load must set the rates before the name-change handler uses
' them to compute totals.
Partial Public Class dialogIssueVehicle
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    'declare variables
    'set agreed price > deposit
    Private Sub txtAgPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgPrice.TextChanged
    End Sub

    'start Custome details modal

    Private Sub BtnCustDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCustDetails.Click
        ' A fresh dialog is built on each click, so it only shows what is copied into it below.
        Dim custD As New CustomerDetails

        ' Any other combination of operation and customer state opens no dialog.
        If currentOperation = "insert" And currentCustomer = "new" Then
            'assign CustID for New Customer
            objCon = New connect
            ds = New DataSet
            ' The new ID comes from how many customer rows exist, not from the highest stored ID,
            ' so the ORDER BY does not change the result.
            objCon.Query = " select Cust_Id from customer order by Len(Cust_Id), Cust_Id"
            ds = objCon.CRM_Find
            Dim iCustID As Object = "CID"
            ' For example, with 12 existing customers the ID becomes "CID" joined to IDString(12,
            ' 3).
            iCustID = iCustID & IDString(ds.Tables(0).Rows.Count, 3)

            ' Kept in strCustID so later handlers use the same ID that the dialog shows.
            strCustID = iCustID
            custD.txtName.Text = txtName.Text
            custD.txtCustId.Text = strCustID
            ' The name is copied back only when the dialog returns Cancel and its name box is not
            ' blank, so a cleared box never wipes the form's name.
            If custD.ShowDialog(Me) = DialogResult.Cancel Then
                If custD.txtName.Text <> "" Then
                    txtName.Text = custD.txtName.Text
                End If
            End If
        ElseIf currentOperation = "edit" Or (currentOperation = "insert" And currentCustomer = "old") Then

            custD.txtName.Text = txtName.Text
            ' The phone comes from strCustPhone, which the pre-booking handler fills, so existing
            ' customers open with their stored number.
            custD.txtPhone.Text = strCustPhone
            custD.txtCustId.Text = strCustID
            If custD.ShowDialog(Me) = DialogResult.Cancel Then
                If custD.txtName.Text <> "" Then
                    txtName.Text = custD.txtName.Text
                End If
            End If

        End If

    End Sub
    'end customer detail modal

    'start click on pre-booking button
    Private Sub btnPreBooking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreBooking.Click
        objCon = New connect
        ' Lists undeleted pre-bookings that start today or later. The code below reads the columns
        ' by position: 1 is the customer name, 9 is Cust_ID and 10 is Cust_Phone, so the SELECT
        ' order must not change.
        objCon.Query = "SELECT PRE_BOOKING.PreBook_Date as [Pre-Book Date], CUSTOMER.Cust_Name as [Customer], " & _
                       "PRE_BOOKING.PreBook_Start as [Start Date], PRE_BOOKING.PreBook_End as [End Date],  " & _
                       "PRE_BOOKING.Delivery_Place as [Returning Place], PRE_BOOKING.Car_type as [Car Type], " & _
                       "PRE_BOOKING.Delivery_Time as [Delivery Time], PRE_BOOKING.AgPrice_Period as [Agreed Price], " & _
                       "MST_PARTNER.prtnr_Name as [Partner],CUSTOMER.Cust_ID ,CUSTOMER.Cust_Phone  FROM MST_PARTNER RIGHT JOIN  " & _
                       "(PRE_BOOKING INNER JOIN CUSTOMER ON PRE_BOOKING.PreBook_ID = CUSTOMER.PreBook_ID)  ON " & _
                       "MST_PARTNER.prtnr_ID = PRE_BOOKING.prtnr_ID " & _
                       "WHERE PRE_BOOKING.Del_Flag = 'N' AND  PRE_BOOKING.PreBook_Start >= CDate('" & Date.Today.Date & "') "

        Dim objFrm As New prebookingSelect
        Dim rowIndex As Integer

        Dim objds As New DataSet
        objds = objCon.CRM_Find
        ' If the query returns no dataset, the pre-booking picker is never shown.
        If objds Is Nothing Then Exit Sub
        objFrm.dgPreBooking.DataSource = objds.Tables(0)
        If objFrm.ShowDialog(Me) = DialogResult.Yes Then

            rowIndex = objFrm.dgPreBooking.CurrentRowIndex
            ' -1 means the grid has no current row, so nothing is copied.
            If rowIndex <> -1 Then
                txtReadonly(False)
                enableButtons(gboxBook_Dtl, True)
                btnSave.Enabled = True
                btnEdit.Enabled = False
                btnRevert.Enabled = True
                BtnCustDetails.Enabled = True
                ' Set before txtName changes below, so the name-change handler sees a new customer
                ' and recalculates the payment fields.
                currentCustomer = "new"
                currentOperation = "edit"
                ' A null Cust_ID leaves the previous lblCid and strCustID unchanged.
                If Not IsDBNull(objFrm.dgPreBooking.Item(rowIndex, 9)) Then
                    lblCid.Text = objFrm.dgPreBooking.Item(rowIndex, 9)
                    strCustID = lblCid.Text
                End If
                If Not IsDBNull(objFrm.dgPreBooking.Item(rowIndex, 10)) Then
                    strCustPhone = objFrm.dgPreBooking.Item(rowIndex, 10)
                Else
                    strCustPhone = ""
                End If
                If Not IsDBNull(objFrm.dgPreBooking.Item(rowIndex, 1)) Then

                    ' Assigning the name fires txtName_TextChanged, which recalculates the totals
                    ' and enables buttons.
                    txtName.Text = objFrm.dgPreBooking.Item(rowIndex, 1)

                    ' bindBooking runs only when the pre-booking has a customer name.
                    bindBooking()
                Else
                    txtName.Text = ""
                End If
                ' Runs whether or not a name was found.
                edit(False)

            End If

        End If

    End Sub
    'end click on pre-booking button
    Function cleartext()
        cleartext = Nothing
    End Function

    'start Changes of customer name
    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        'when new or pre-booking user add data and name != null, enable button of modal + price
        'enable if name changed
        cleartext()

        ' A blank name never disables these controls; this handler only turns them on.
        If txtName.Text <> "" Then

            BtnCustDetails.Enabled = True
            txtDlvPlace.ReadOnly = False
        End If
        'payment always enabled for new customer
        If currentCustomer = "new" Then
            ' Val reads non-numeric text as 0. For example, with a 10% tax rate, a 5% local tax
            ' rate, a 200 agreed price, 15 insurance and a 50 deposit, tax is 20, local tax is 10,
            ' the total is 245 and the amount due is 195.
            txtTax.Text = CStr(dblTax * Val(txtAgPrice.Text) / 100)
            txtLoclTax.Text = CStr(dblLTax * Val(txtAgPrice.Text) / 100)
            txtTotal.Text = CStr(Val(txtAgPrice.Text) + Val(txtTax.Text) + Val(txtLoclTax.Text) + Val(txtIns.Text))
            txtDue.Text = CStr(Val(txtTotal.Text) - Val(txtDeposit.Text))
            If txtName.Text <> "" Then
                BtnCustDetails.Enabled = True
                btnPayment.Enabled = True
                enableButtons(gboxBook_Dtl, True)
                btnEdit.Enabled = True
                btnSave.Enabled = True
            End If
        End If
    End Sub

    Private Sub dialogIssueVehicle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' LoadResource runs first, before any control state is set.
        LoadResource()
        Dim intI As Integer
        ' An empty lblConId means no existing record, so most controls are locked and the
        ' pre-booking button is the way in.
        If lblConId.Text = "" Then
            txtReadonly(True)
            btnPreBooking.Enabled = True
            enableButtons(gboxBook_Dtl, False)
            txtIns.ReadOnly = False
            btnSave.Enabled = False
            btnEdit.Enabled = False
            btnRevert.Enabled = False
            BtnCustDetails.Enabled = False
            btnCustomer.Enabled = False
            btnPayment.Enabled = False
            btnReport.Enabled = False


        Else

            ' An existing record is treated as an edit of an old customer, taking its customer ID
            ' from lblCid.
            currentCustomer = "old"
            currentOperation = "edit"

            strCustID = lblCid.Text
            btnCustomer.Enabled = False
            btnPayment.Enabled = False
            btnReport.Enabled = True
            ' The first character of the record ID is kept as the class. This branch runs only
            ' when the ID is non-empty, so Substring is safe here.
            chOldClass = lblConId.Text.Substring(0, 1)

        End If

        'Calculate taxes
        objCon = New connect
        objCon.Query = "SELECT Business_ID,LocTax_Rate,Tax_Rate,VISA_Commisn,MASTER_Commisn,AMEX_Commisn " & _
                        "FROM MST_TAX"

        ds = New DataSet
        ds = objCon.CRM_Find
        ' Only the first MST_TAX row is used, and a null column keeps that rate's previous value.
        If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0)("Tax_Rate")) Then
                dblTax = Val(ds.Tables(0).Rows(0)("Tax_Rate"))
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("LocTax_Rate")) Then
                dblLTax = Val(ds.Tables(0).Rows(0)("LocTax_Rate"))
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("VISA_Commisn")) Then
                dblVisa = Val(ds.Tables(0).Rows(0)("VISA_Commisn"))
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("MASTER_Commisn")) Then
                dblMast = Val(ds.Tables(0).Rows(0)("MASTER_Commisn"))
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("AMEX_Commisn")) Then
                dblAmex = Val(ds.Tables(0).Rows(0)("AMEX_Commisn"))
            End If
        End If
        'end tax caculation
        objCon.Query = " SELECT prtnr_ID,prtnr_Name,prtnr_Commisn From MST_PARTNER " & _
                 "WHERE Del_Flag = 'N' "
        ds = New DataSet
        ds = objCon.CRM_Find

        'check that dataset contains data
        If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
            'load data in combo
            For intI = 0 To ds.Tables(0).Rows.Count - 1
                ' Each partner appears as its ID in brackets, then two spaces, then the name.
                cboxPartner.Items.Add("[" & ds.Tables(0).Rows(intI)(0) & "]" & "  " & ds.Tables(0).Rows(intI)(1))
            Next intI
        End If
        'load type of car

        objCon.Query = "Select distinct Car_Type from MST_CAR Where Del_Flag= 'N'"

        ds = New DataSet
        ds = objCon.CRM_Find

        'check that dataset contains data
        If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
            'load data in combo
            For intI = 0 To ds.Tables(0).Rows.Count - 1
                ' DISTINCT in the query keeps each car type to one entry.
                cboxCarType.Items.Add(ds.Tables(0).Rows(intI)(0))
            Next intI
        End If
        'load num plate of car
        objCon.Query = "Select Car_Num_Plate from MST_CAR Where Del_Flag= 'N'"

        ds = New DataSet
        ds = objCon.CRM_Find

        'check that dataset contains data
        If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
            'load data in combo
            For intI = 0 To ds.Tables(0).Rows.Count - 1
                cboxNumPlate.Items.Add(ds.Tables(0).Rows(intI)(0))
            Next intI
        End If

        ' NEW overrides the read-only state set above and opens the form for inserting a new
        ' customer.
        If lblLoad.Text = "NEW" Then
            txtReadonly(False)
            currentOperation = "insert"
            currentCustomer = "new"
            btnInsert.Enabled = False
            btnCustomer.Enabled = True
            btnDtStart.Enabled = True
            btnDtReturn.Enabled = True
        Else

            txtReadonly(True)
            edit(True)
        End If

        'load class
        objCon.Query = "SELECT Class from CLASS"

        ds = New DataSet
        ds = objCon.CRM_Find

        'check that dataset contains data
        If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
            'load data in combo
            cboxClass.DisplayMember = "Class"
            ' DisplayMember is set before binding, so the list shows the Class column.
            cboxClass.DataSource = ds.Tables(0)
        End If
        ' With no record, the class list starts with nothing selected. Otherwise the class
        ' matching the first character of the record ID is selected.
        If lblConId.Text = "" Then
            cboxClass.SelectedIndex = -1
        Else
            cboxClass.Text = lblConId.Text.Substring(0, 1)
        End If
    End Sub

End Class
