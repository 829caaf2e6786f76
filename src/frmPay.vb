Public Class frmPay

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region


    ''' <summary>
    ''' Written as Business_ID on every commission expense this form inserts.
    ''' </summary>
    Private strBusinessID As String = "CRM001"
    ''' <summary>
    ''' Also the first expense number when DTL_EXPENSE is empty. IDString overwrites it with each
    ''' new number.
    ''' </summary>
    Private intRowCount As Integer = 1


    Private ds As DataSet
    Private dueAmount As Double             'Unshared Variable 
    Private dueAmountNew As Double          'Unshared Variable 
    Private dep_type As String              'Unshared Variable 
    Private dep_TypeNew As String           'Unshared Variable
    Private idx As Integer                  'Unshared Variable
    Private Payment_ID As String            'Unshared Variable 
    Private payment As Double               'Unshared Variable
    Private paymentNew As Double            'Unshared Variable
    Private rowCount As Integer             'Unshared Variable
    Private selectedRow As Integer          'Unshared Variable
    Private VisaTax As Double               'Unshared Variable
    Private masterTax As Double             'Unshared Variable
    Private amexTax As Double               'Unshared Variable
    Private objCon As RentalManagement.connect = Nothing        'Unshared Variable 'Instance for the database connection
    Private strNumPlate As String           'Unshared Variable
    Private strContID As String             'Unshared Variable
    Private Pay_Date As Date                'Unshared Variable
    Private dsExpense As DataSet            'Unshared Variable

    Private CreditCardCommission As String = "Credit Card Commission"
    Private other As String = "Others"
    Private strNoteVisa As String = "VISA Commission"
    Private strNoteAmex As String = "AMEX Commission"
    Private strNoteMaster As String = "MASTER Commission"
    Private strNoteCustomer As String = "Customer"
    Private strNoteExpns As String = "Expense"
    Private strNoteCar As String = "Car"

    Private customer As String

    Private car As String

    Private numPlate As String

    ''' <summary>
    ''' Shown when the amount fails the check. MSGPAYMENT in the resources can replace it.
    ''' </summary>
    Private message As String = "Payment not Accepted! Enter a valid Amount... "


    'Doubles the single quotes of a value that is placed between quotes in a query
    Private Function SqlText(ByVal value As String) As String
        ' Example: car's becomes car''s, so the quote stays inside the SQL string literal.
        Return Replace(value, "'", "''")
    End Function


    Private Sub dgPayDtl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgPayDtl.Click
        'Proceed only if there are records in the Payment Detail to select
        If ds.Tables(0).Rows.Count > 0 Then

            'get the Index of the selected Row of payment detail grid
            idx = dgPayDtl.CurrentRowIndex

            'Get values for Due Amt, Pay Amt, dep_type, payment Id
            If idx <> -1 Then
                ' Column numbers follow the order of the select in frmPay_Load: 0 contract ID, 1
                ' pay date, 2 car number, 4 due amount, 5 payment, 6 deposit type, 8 payment ID.
                dueAmount = dgPayDtl.Item(idx, 4)
                payment = dgPayDtl.Item(idx, 5)
                ' Starts equal to payment so the difference is zero until the amount text is
                ' changed.
                paymentNew = payment
                dep_type = dgPayDtl.Item(idx, 6)
                dep_TypeNew = dep_type
                Payment_ID = dgPayDtl.Item(idx, 8)
                strNumPlate = dgPayDtl.Item(idx, 2)
                strContID = dgPayDtl.Item(idx, 0)
                Pay_Date = dgPayDtl.Item(idx, 1)
                ' Edit stays off until a row is picked, since frmPay_Load disables it. This way
                ' idx, payment and Payment_ID are set before btnEdit_Click uses them.
                btnEdit.Enabled = True             'Enable the edit Button
                'display the selected Pay Amt and dep_Type
                txtAmount.Text = payment.ToString
                lblPayment.Text = dep_type
                ' Also fires lbPaymentType_SelectedIndexChanged, which writes the same type into
                ' lblPayment.
                lbPaymentType.SelectedItem = dep_type
                btnAccept.Enabled = False
            End If
        End If

    End Sub


    Private Sub frmPay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Runs first so the translated texts are in place before any edit, including the expense
        ' type and note strings written to DTL_EXPENSE.
        LoadResource()

        'Create Instance for the database connection
        objCon = New connect

        'Use respective Query for Customer ,Number Plate and Car Type
        objCon.Query = "Select cust.cust_name,car.car_num_plate,car.car_Type from CONTRACT cont,CUSTOMER cust, MST_CAR car where car.car_num_plate = cont.car_num_plate and cont.cust_id = cust.cust_id and cont_id = '" & SqlText(lblContID.Text) & "'"

        ds = New DataSet

        'Get Customer Name ,Number Plate and Car Type
        ds = objCon.CRM_Find()

        ' If the contract is not found, customer, numPlate and car stay Nothing, and the expense
        ' notes get empty parts.
        If ds.Tables(0).Rows.Count > 0 Then

            If Not IsDBNull(ds.Tables(0).Rows(0).Item(0)) Then
                customer = ds.Tables(0).Rows(0).Item(0)
            Else
                customer = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item(1)) Then
                numPlate = ds.Tables(0).Rows(0).Item(1)
            Else
                numPlate = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item(2)) Then
                car = ds.Tables(0).Rows(0).Item(2)
            Else
                car = ""
            End If

        End If

        'Use Query to get the Current Paid Details for selected Contract From Payment Detail Table with Dues
        objCon.Query = "Select Pay_Id as [Cont ID],Pay_Date as [Pay Date],Car_Num_Plate as [Car Number], TotalAmount as [Total Amount],Amount as [Due Amount], Payment,Dep_Type as [Deposit Type],Details,Payment_ID as [PayUniqueID] from PAYMENT_DETAILS where Pay_ID = '" & SqlText(lblContID.Text) & "' "

        'Create Instance of the DataSet
        ds = New DataSet

        'Get the Current Paid Details for selected Contract From Payment Detail Table with Dues
        ds = objCon.CRM_Find()

        'Get number of records 
        rowCount = ds.Tables(0).Rows.Count

        'Use Query to Load the VisaTax, MasterTax and AmexTax from Tax table
        objCon.Query = "select Visa_commisn,Master_commisn,AMEX_Commisn from MST_TAX"
        'Create Instance of the DataSet
        Dim dsTax As New DataSet

        'Get VisaTax, MasterTax and AmexTax from Tax table
        dsTax = objCon.CRM_Find()

        'Get values for VisaTax,MasterTax,AmexTax 
        If dsTax.Tables(0).Rows.Count > 0 Then
            ' A missing rate counts as 0, so card payments then get a zero commission. With no
            ' MST_TAX row all three rates stay 0.
            If Not IsDBNull(dsTax.Tables(0).Rows(0).Item(0)) Then
                VisaTax = dsTax.Tables(0).Rows(0).Item(0)
            Else
                VisaTax = 0
            End If

            If Not IsDBNull(dsTax.Tables(0).Rows(0).Item(1)) Then
                masterTax = dsTax.Tables(0).Rows(0).Item(1)
            Else
                masterTax = 0
            End If

            If Not IsDBNull(dsTax.Tables(0).Rows(0).Item(2)) Then
                amexTax = dsTax.Tables(0).Rows(0).Item(2)
            Else
                amexTax = 0
            End If
        End If

        'Default Button Edit Button will be disabled
        btnEdit.Enabled = False
    End Sub

    Private Sub lbPaymentType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbPaymentType.SelectedIndexChanged
        'Assign value of selected item into lblPayment
        lblPayment.Text = lbPaymentType.SelectedItem
    End Sub

    ' Edit Button useful to  edit the Existing record in the Data Grid that is the Payment done by the customer.
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click


        ' An exception stops at the failing statement and earlier saves stay in place. The label
        ' below is still set to "OK".
        Try

            'To check if the entered amount is right

            If CheckInput.isRational(txtAmount.Text, 99999.99) Then

                Dim diffAmount As Double            'Unshared Variable
                Dim amtAfterPayMentType As Double   'Unshared Variable
                Dim strNote As Object               'Unshared Variable
                Dim strNotes As String              'Unshared Variable
                Dim i As Integer                    'Unshared Variable

                'Calculate the difference between the previous Payment Amt and the enterd Payment Amt
                diffAmount = payment - paymentNew

                'Display the difference 
                lblChangeInAmount.Text = diffAmount

                'Add the difference to Due Amt
                dueAmount += diffAmount

                'load the enterd Payment Amt
                payment = Val(txtAmount.Text)

                'Calculate the AmtAfterPayMent type Amt and Assign respective Notes for Selected PayMent Type
                Select Case lblPayment.Text
                    ' These literals must match the list box items and lblPayment's default text,
                    ' and resource strings do not change them. CASH matches no case, so
                    ' amtAfterPayMentType stays 0. Rates are percentages: 200 at a rate of 3 gives
                    ' a commission of 6.
                    Case "VISA"
                        amtAfterPayMentType = payment * VisaTax / 100
                        strNote = strNoteVisa
                    Case "MASTER"
                        amtAfterPayMentType = payment * masterTax / 100
                        strNote = strNoteMaster
                    Case "AMEX"
                        amtAfterPayMentType = payment * amexTax / 100
                        strNote = strNoteAmex
                End Select

                'Assign the Commission, Car Num Plate, Name and Vehicle Type as Notes 
                strNotes = strNoteExpns + ": " & strNote & ", " & strNoteCar & ": " & car & "(" & numPlate & "), " & strNoteCustomer & ": " & customer

                'Use Query to Update the Payment, Due Amount and Payment Type in the Payment Details
                objCon = New connect
                ' Runs before the expense changes, so if one of those fails the payment row is
                ' already updated.
                objCon.nonQuery = "Update Payment_Details set payment = '" & payment & "',amount = '" & dueAmount & "', dep_type = '" & SqlText(lblPayment.Text) & "' where payment_id = '" & SqlText(Payment_ID) & "'"

                'Execute the given Query that is update Payment Details 
                objCon.CRM_Save()

                '------------------------------------------------
                'Use Query to Insert New Detail into Expense Table 
                'When PayMent Type changes from CASH to VISA, MASTER or AMEX
                '------------------------------------------------

                If dep_type = "CASH" And dep_type <> lblPayment.Text Then

                    'Use Query to Get the ExpnsID from the Expense table
                    objCon.Query = "Select Expns_ID from DTL_Expense order by Expns_ID"

                    'Create new Instance for DataSet
                    dsExpense = New DataSet

                    'To get the ExpnsID from the Expense Detail
                    dsExpense = objCon.CRM_Find

                    'Asign EXP as the Initail of ExpnsID
                    Dim strExpnsID As String = "EXP"

                    'Set Id from the IDString Function
                    strExpnsID &= IDString(dsExpense.Tables(0).Rows.Count, 6)

                    'Insert the New Paid Details of Expense into the Expense Table
                    objCon.nonQuery = " Insert into DTL_EXPENSE " & _
                                      "(Business_ID,Expns_Id,Expns_date,Expns_Type,Expns_Subtype,Expns_Cost, " & _
                                      " Car_Num_Plate,Notes,Cont_ID,Payment_Id,PaymentType) " & _
                                      "values ('" & strBusinessID & "','" & strExpnsID & "','" & _
                                      Pay_Date & "', '" & SqlText(CreditCardCommission) & "','" & SqlText(other) & "'," & amtAfterPayMentType & ",'" & _
                                      SqlText(strNumPlate) & "','" & SqlText(strNotes) & "','" & SqlText(strContID) & "','" & _
                                      SqlText(Payment_ID) & "','" & SqlText(lblPayment.Text) & "')"

                    'Execute the Query Insert New Record into Expense table
                    objCon.CRM_Save()

                    '------------------------------------------------
                    'Use Query to Delete the Record from Expense Table
                    'When PayMent Type changes from VISA, MASTER or AMEX to CASH
                    '------------------------------------------------

                ElseIf dep_type <> "CASH" And lblPayment.Text = "CASH" Then

                    'Use Query to Delete the Record from Expense Table
                    objCon.nonQuery = "delete from DTL_EXPENSE where payment_Id = '" & SqlText(Payment_ID) & "'"

                    'Execute the Query to Delete Record from Expense
                    objCon.CRM_Save()

                    '------------------------------------------------
                    'Use Query to Update Record in Expense Table when 
                    'Payment Type changes from VISA, MASTER or AMEX to VISA, MASTER or AMEX
                    '------------------------------------------------

                ElseIf dep_type <> "CASH" And lblPayment.Text <> "CASH" Then

                    'Use Query to Update Payment Type with New One
                    objCon.nonQuery = "Update DTL_Expense set expns_cost = " & amtAfterPayMentType & ",Notes = '" & _
                                      SqlText(strNotes) & "',paymentType = '" & SqlText(lblPayment.Text) & _
                                      "' where Payment_ID = '" & SqlText(Payment_ID) & "'"

                    'Execute the Update Query
                    objCon.CRM_Save()
                End If


                'Here there is a For Loop to update the Due Amount of the following payments when the Payment Amt is edited
                If rowCount > (idx + 1) Then
                    For i = (idx + 1) To rowCount - 1
                        ' Later rows take their due amount from the grid and shift by the same
                        ' difference. This assumes the grid rows are in the same order as when
                        ' rowCount was taken at load.
                        dueAmount = dgPayDtl.Item(i, 4)
                        dueAmount += diffAmount
                        ' Payment_ID is reused here, so after the loop it names the last row
                        ' rather than the edited payment.
                        Payment_ID = dgPayDtl.Item(i, 8)
                        objCon.nonQuery = "Update payment_details SET amount  = '" & dueAmount & "',notes = '" & _
                                          SqlText(strNotes) & "' where Payment_ID = '" & SqlText(Payment_ID) & "'"
                        objCon.CRM_Save()
                    Next
                End If

                'The Edit Button will be diabled 
                btnEdit.Enabled = False

                'The Query is used to display the Updated details of the Payment Details in the Data Grid  
                objCon.Query = "Select Pay_Id as [Cont ID],Pay_Date as [Pay Date],Car_Num_Plate as [Car Number], TotalAmount as [Total Amount],Amount as [Due Amount], Payment,Dep_Type as [Deposit Type],Details,Payment_ID as [PayUniqueID] from PAYMENT_DETAILS where Pay_ID = '" & SqlText(strContID) & "' "
                ' Rebinding shows the shifted due amounts. The click handler reads its columns
                ' from this grid.
                ds = New DataSet
                ds = objCon.CRM_Find()
                dgPayDtl.DataSource = ds.Tables(0)
            Else

                MsgBox(message)

            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' Set after the reload query, which takes the contract ID from the selected row.
        lblContID.Text = "OK"               'To capture OK after Edit Button is clicked

    End Sub

    ''' <summary>
    ''' Val reads only the leading numeric part, with a period as the decimal point. "12abc" gives
    ''' 12, and text with no leading number gives 0.
    ''' </summary>
    Private Sub txtAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmount.TextChanged
        'To capture the value when the payMent type is changed
        paymentNew = Val(txtAmount.Text)
    End Sub

    ''' <summary>
    ''' Builds the numeric part of the next expense ID from the last row of dsExpense, which must
    ''' already hold the Expns_ID list. The result is always digits + 1 characters long. Example:
    ''' last ID "EXP0000041" gives 42; five zeros are added for lengths 2 to 6, and "0000042" is
    ''' returned.
    ''' </summary>
    Public Function IDString(ByVal count As Integer, ByVal digits As Integer)
        Dim idLen As Integer            'Unshared Variable 'To Store the Ids
        Dim i As Integer                'Unshared Variable
        Dim IntID As String             'Unshared Variable

        'The If Condiition is used to get the Expense Id's sequently 
        'That is one after another instead of random number 
        If count = 0 Then
            ' With no expense rows the number comes from intRowCount, which starts at 1, so the
            ' first ID is "0000001".
            idLen = 1
        Else
            'Get one Id from the Expense table by using Previous Id
            Dim ID As String = dsExpense.Tables(0).Rows(count - 1).Item(0)

            ' Drops the three-character "EXP" prefix so the rest can be parsed as an integer.
            ID = ID.Substring(3)

            'Add one to the substracted Id value
            intRowCount = (Integer.Parse(ID) + 1)

            ID = intRowCount.ToString

            'Length of the new Id is found
            idLen = ID.Length
        End If
        'Asign zero to the Id Number if it is less than the defined digits
        For i = idLen To digits
            IntID += "0"
        Next i
        'Attach the new Id and returnthe new Id
        IntID = IntID.Insert(IntID.Length, intRowCount)
        Return IntID
    End Function

    'To capture it as YES after Accept Button is clicked
    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ' Replaces the contract ID in the label, as Edit does with "OK".
        lblContID.Text = "YES"
    End Sub

    Public Function LoadResource()
        'Declare Variables
        Dim intLangID As Integer
        Dim a_objReader As System.Resources.ResourceReader
        Dim a_objEnumerator As System.Collections.IDictionaryEnumerator
        Dim objEntry As System.Collections.DictionaryEntry
        Dim strKey As String

        intLangID = TextToResource.Read("Strings")
        If System.IO.File.Exists("Strings.resources") Then
            a_objReader = New System.Resources.ResourceReader("Strings.resources")
            a_objEnumerator = a_objReader.GetEnumerator
            For Each objEntry In a_objReader
                ' Keys are matched in upper case, so the case of resource keys does not matter.
                strKey = objEntry.Key.ToString.ToUpper
                Select Case strKey
                    'Form Name
                    Case "FRMPAY"
                        Me.Text = Trim(objEntry.Value.ToString)

                        'Button Constant Group
                    Case "BTNACCEPT"
                        btnAccept.Text = Trim(Trim(objEntry.Value.ToString))
                    Case "BTNCANCEL"
                        btnCancel.Text = Trim(Trim(objEntry.Value.ToString))
                    Case "BTNEDIT"
                        btnEdit.Text = Trim(Trim(objEntry.Value.ToString))

                        'Group Box Constant Group 
                    Case "LBLPAYMENTTYPE"
                        lblPaymentType.Text = Trim(Trim(objEntry.Value.ToString))
                    Case "LBLSELECPAYMENTTYPE"
                        lblSelecPaymentType.Text = Trim(Trim(objEntry.Value.ToString))
                    Case "LBLPAYMENTAMOUNT"
                        lblPaymentAmount.Text = Trim(Trim(objEntry.Value.ToString))

                        'Categories
                    Case "RBTNCARD"
                        ' These values are stored in Expns_Type and Expns_Subtype, so changing the
                        ' resource changes what new expense rows record.
                        CreditCardCommission = Trim(Trim(objEntry.Value.ToString))
                    Case "RBTNOTHER"
                        other = Trim(Trim(objEntry.Value.ToString))
                    Case "STRCUSTOMER"
                        strNoteCustomer = Trim(Trim(objEntry.Value.ToString))
                    Case "STRCAR"
                        strNoteCar = Trim(Trim(objEntry.Value.ToString))
                    Case "STREXPENSE"
                        strNoteExpns = Trim(Trim(objEntry.Value.ToString))
                    Case "STRNOTEVISA"
                        strNoteVisa = Trim(Trim(objEntry.Value.ToString))
                    Case "STRNOTEAMEX"
                        strNoteAmex = Trim(Trim(objEntry.Value.ToString))
                    Case "STRNOTEMASTER"
                        strNoteMaster = Trim(objEntry.Value.ToString)

                        'Message
                    Case "MSGPAYMENT"
                        message = Trim(objEntry.Value.ToString)
                End Select
            Next
            a_objReader.Close()
        End If

    End Function


End Class
