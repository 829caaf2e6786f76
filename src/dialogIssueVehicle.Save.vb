Partial Public Class dialogIssueVehicle
    Inherits System.Windows.Forms.Form

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Apostrophes in these three fields become backticks, so the values can sit inside the
        ' single-quoted SQL literals built below without ending a literal early; the text boxes
        ' also show the replaced text afterwards.
        txtName.Text = txtName.Text.Replace("'", "`")
        txtDlvPlace.Text = txtDlvPlace.Text.Replace("'", "`")
        txtReturn2.Text = txtReturn2.Text.Replace("'", "`")
        ' chk is reused in turn: first for the input checks, then for customer completeness.
        Dim dsCustomer As New DataSet, chk As Boolean, chk2 As Boolean, chk3 As Boolean

        Dim dtmRet As DateTime, ErrorString As String = "", i As Integer, i2 As Integer
        chk = False
        chk2 = False
        chk3 = False
        'check If customer infortmation input is ok

        If Trim(txtName.Text) = "" Then
            ' The checks run as one ElseIf chain, so only the first failure is reported. Example:
            ' an empty name and an empty start date show only messages(3).
            ErrorString = messages(3)
        ElseIf txtStart.Text = "" Then
            ErrorString = messages(4)
        ElseIf txtReturn.Text = "" Then
            ErrorString = messages(5)
        ElseIf cboxCarType.Text = "" Then
            ErrorString = messages(6)
        ElseIf cboxNumPlate.Text = "" Then
            ErrorString = messages(7)
        ElseIf Trim(txtAgPrice.Text) = "" Then
            ErrorString = messages(8)
        ElseIf cboxClass.SelectedIndex = -1 Then
            ' A class must be picked from the list, because nextBookingNumber builds the contract
            ' ID from the class text.
            ErrorString = messages(16)
        ElseIf Not CheckInput.isRational(txtAgPrice.Text, 99999.99) Then
            ErrorString = messages(9)
        ElseIf Trim(txtDlvPlace.Text) = "" Then
            ErrorString = messages(10)
        ElseIf (Not CheckInput.isRational(txtIns.Text, 999.99)) Then
            ErrorString = messages(11)
        ElseIf Not CheckInput.isRational(txtPriceInc.Text, 99999.99) Then
            ErrorString = messages(12)
        Else
            ' chk becomes True only when every check in the chain passed.
            chk = True
        End If

        ' These defaults run after the validation chain and whether or not it passed. Empty
        ' insurance and deposit become "0.00", so the unquoted numeric slots in the SQL below are
        ' never blank.
        If Trim(txtIns.Text) = "" Then
            txtIns.Text = "0.00"
            strIns = "0.00"
        End If
        If Trim(txtDeposit.Text) = "" Then
            txtDeposit.Text = "0.00"
            strDeposit = "0.00"
            ' The literal text "NULL" as deposit type is one of the two values the expense step
            ' further down treats as having no card expense.
            strDepType = "NULL"
        End If

        ' ---------------------------------------------------------------------
        If Not (cboxPartner.Text = "") Then
            Dim strPrtnrID As String
            ' This is the same characters-two-to-seven slice as in the partner selection handler.
            ' Item text shorter than seven characters throws here, before the Try block below.
            strPrtnrID = cboxPartner.Text.Substring(1, 6)
            objCon = New connect()
            objCon.Query = "Select prtnr_commisn from mst_partner where prtnr_id = '" & strPrtnrID & "'"
            ds = New DataSet
            ds = objCon.CRM_Find()
            If Not ds.Tables(0).Rows.Count = 0 AndAlso Not IsDBNull(ds.Tables(0).Rows(0).Item(0)) Then
                dblPrtnrCommisnRate = CType(ds.Tables(0).Rows(0).Item(0), Double)

            End If
            ' dblPrtnrCommisn is set only on this branch and is written into every contract
            ' statement below. Example: rate 10 and price 250 give 25.
            dblPrtnrCommisn = Val(txtAgPrice.Text) * dblPrtnrCommisnRate / 100
            lblPrtComsn.Text = strprtCommission & ": " & dblPrtnrCommisn.ToString & "(" & dblPrtnrCommisnRate & "%)"
        Else
            lblPrtComsn.Text = ""
        End If
        '----------------------------------------------------------------------

        If chk = False Then
            ' Nothing is written when validation fails. The partner label may still have been
            ' refreshed above.
            MessageBox.Show(ErrorString)
        Else
            chk = False

            ' The customer must already exist under strCustID and have the required fields filled
            ' before a contract can be saved.
            objCon = New connect
            objCon.Query = "Select Cust_Id,Cust_Name,Cust_Phone,Cust_Adrs,Cust_LocalAdrs,Cust_PassportNo,Cust_DrLicenseNo  from Customer where cust_Id = '" & strCustID & "'"
            dsCustomer = objCon.CRM_Find()


            If dsCustomer.Tables(0).Rows.Count > 0 Then
                ' Name, phone, passport and licence must all be non-null. The address part passes
                ' when Cust_Adrs is present or Cust_LocalAdrs is null. VB's And/Or evaluate every
                ' operand.
                If Not IsDBNull(dsCustomer.Tables(0).Rows(0).Item("Cust_Name")) And Not IsDBNull(dsCustomer.Tables(0).Rows(0).Item("cust_Phone")) And Not IsDBNull(dsCustomer.Tables(0).Rows(0).Item("Cust_PassportNo")) And Not IsDBNull(dsCustomer.Tables(0).Rows(0).Item("Cust_DrLicenseNo")) And (Not IsDBNull(dsCustomer.Tables(0).Rows(0).Item("Cust_Adrs")) Or IsDBNull(dsCustomer.Tables(0).Rows(0).Item("Cust_LocalAdrs"))) Then
                    chk = True
                Else
                    chk = False
                End If
            Else
                chk = False
            End If

            If chk = True Then
                'Query to list all the car in the contract and check if the car is using in the period of booking
                'Then dont let customer do the booking
                '1 Check if car is alredy 
                Dim ExsistedBefore As Boolean = False
                objCon = New connect
                ' All undeleted contracts for the chosen plate are loaded, including closed ones,
                ' and each is tested against the requested period.
                objCon.Query = "Select Cont_Id,Cont_Start, Cont_end,Close_Flag from Contract where Car_Num_Plate = '" & cboxNumPlate.Text & "' and Del_Flag = 'N' "
                ds = objCon.CRM_Find()
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    Dim tmpDate1 As Date, tmpDate2 As Date, tmpContId As String
                    tmpDate1 = ds.Tables(0).Rows(i).Item("Cont_Start")
                    tmpDate2 = ds.Tables(0).Rows(i).Item("Cont_End")
                    tmpContId = ds.Tables(0).Rows(i).Item("Cont_ID")
                    ' The contract being edited is skipped, so it is never counted as overlapping
                    ' itself.
                    If Not tmpContId = strContId Then




                        ' The four tests use inclusive bounds, so sharing a single day counts as
                        ' overlap. Example: an existing 5–10 and a new 10–12 match here because 5
                        ' <= 10 and 10 >= 10. An unparsable start or return text throws outside
                        ' the Try below.
                        If tmpDate1 <= CType(txtStart.Text, Date) And tmpDate2 >= CType(txtStart.Text, Date) Then
                            ExsistedBefore = True
                            Exit For
                        End If
                        'Nho` la ko` bang nhau

                        'case 2 nho hon da di vao` ben a~ ma nho hon hoac bang ngay ket thuc cua ben b tuc la ket thuc cua ben a cung phai lon hon hoac bang noi di vao trong ben b tuc la khong duoc
                        If tmpDate1 <= CType(txtStart.Text, Date) And tmpDate2 >= CType(txtReturn.Text, Date) Then
                            ExsistedBefore = True
                            Exit For
                        End If
                        'case 3 nho hon sau khi di vao` ben a~ ma nho hon ngay ket thuct cua ben b tuc la ket thuc cua ben a cung phai nho hon ngay ket thuc cua ben b  thi dam bao ko xay ra cho rong nhau 
                        If tmpDate1 >= CType(txtStart.Text, Date) And tmpDate2 <= CType(txtReturn.Text, Date) Then
                            ExsistedBefore = True
                            Exit For

                        End If
                        ' Contracts that begin within the new period. Example: an existing 8–15
                        ' against a new 5–10, which the first test misses because 8 > 5.
                        If tmpDate1 >= CType(txtStart.Text, Date) And tmpDate1 <= CType(txtReturn.Text, Date) Then
                            ExsistedBefore = True
                            Exit For
                        End If
                        ' The flag is reset only when this contract passed all four tests. Any
                        ' match exits the loop with it set.
                        ExsistedBefore = False
                    End If
                Next

                If ExsistedBefore = False Then

                    Dim conStart As Date, PaymentExists As Boolean = False
                    Dim tmpStart As Date, tmpStart1 As Date, tmpTime As String, tmpId As Integer
                    Dim earlyReturn As Date
                    Dim strSQL As String = "", strCheckDetailExp As String, strCardExp As String, strCardName As String
                    Dim stPaymentType As String = "", strPaymentId As String = "", dblExpnsCost As Double, strExpnsId As String, strDetailExp As String = ""

                    ' The time of day is joined to a fixed date, so time_returned stores only the
                    ' delivery time picked in dtpTime.
                    tmpTime = "01-01-1900 " & dtpTime.Text
                    tmpStart = CType(tmpTime, Date)
                    'Get the cust_ID that is exists with Business_ID 

                    objCon = New connect()
                    ' "old" here means this business and customer already have an undeleted
                    ' contract, not merely that the customer exists.
                    objCon.Query = "Select Cont_ID,Cust_ID,Business_ID from Contract where  Business_Id = '" & strBusinessID & "' and Del_Flag = 'N' and Cust_Id = '" & strCustID & "' "
                    ds = New DataSet
                    ds = objCon.CRM_Find()

                    If ds.Tables(0).Rows.Count > 0 Then
                        currentCustomer = "old"
                        strContId = CType(ds.Tables(0).Rows(0).Item(0), String)
                        ' strContId is taken from lblConId, the ID the form shows. The update
                        ' branch below targets that ID.
                        strContId = lblConId.Text
                    Else
                        currentCustomer = "new"
                    End If


                    ' Five branches follow, chosen by currentCustomer and currentOperation. Four
                    ' insert a new contract with a fresh ID; old with update or edit rewrites the
                    ' existing one. Any other pair leaves strSQL empty.
                    If currentCustomer = "new" And currentOperation = "update" Then

                        objCon = New connect
                        objCon.Query = "Select Cont_ID from Contract con where con.Business_ID = '" & strBusinessID & "'"
                        ds = New DataSet()
                        ds = objCon.CRM_Find()

                        ' nextBookingNumber also sets chClass, which the class-change step after
                        ' saving compares with chOldClass.
                        strContId = nextBookingNumber()

                        ' Optional columns are appended in the same order as their values further
                        ' down. The partner, pre-booking and deposit additions in both lists must
                        ' stay in step, or values land in the wrong columns.
                        strSQL = "Insert Into Contract ( Business_ID,Cont_ID,Cust_ID, Car_Num_Plate, cont_Start, cont_end, place_returned,time_returned,Ag_price,Ag_Price_Inc,Insurance,Tax,Tax_Rate,Local_Tax,Local_Tax_Rate, Total_Charge, Net_Due_Charge,prtnr_Commisn,Return,Del_Flag "
                        If Not cboxPartner.Text = "" Then
                            strSQL = strSQL & ",prtnr_ID "
                        End If
                        If Not strPreBookID = "" Then
                            strSQL = strSQL & ",PreBook_ID"
                        End If
                        ' The deposit columns are included only when the deposit is non-zero and
                        ' amountIsChanged is set. The same condition guards their values below.
                        If Not Val(txtDeposit.Text) = 0 And amountIsChanged Then
                            strSQL = strSQL & ",Deposite,Deposite_Type"
                        End If
                        ' Start and return dates are passed inside CDate(...) calls in the SQL
                        ' text. The price, tax and total boxes go in unquoted, so they must hold
                        ' plain numeric text.
                        strSQL = strSQL & ") values  (" & _
                                                "'" & strBusinessID & "','" & _
                                                 strContId & "','" & _
                                                strCustID & "', '" & _
                                                cboxNumPlate.Text & "',CDate('" & _
                                                txtStart.Text & "'),CDate('" & _
                                                txtReturn.Text & "'),'" & _
                                                txtDlvPlace.Text & "', '" & _
                                                tmpTime & "'," & _
                                                txtAgPrice.Text & "," & _
                                                txtPriceInc.Text & "," & _
                                                txtIns.Text & "," & _
                                                txtTax.Text & "," & _
                                                dblTax & ", " & _
                                                txtLoclTax.Text & "," & _
                                                dblLTax & ", " & _
                                                txtTotal.Text & "," & _
                                                txtDue.Text & "," & _
                                                dblPrtnrCommisn & ",'" & _
                                                txtReturn2.Text & "','N'"

                        If Not cboxPartner.Text = "" Then
                            ' The partner ID value uses the same slice of the combo text as the
                            ' lookup above.
                            strSQL = strSQL & ",'" & cboxPartner.Text.Substring(1, 6) & "' "
                        End If
                        If Not strPreBookID = "" Then
                            strSQL = strSQL & ",'" & strPreBookID & "'"
                        End If

                        If Not Val(txtDeposit.Text) = 0 And amountIsChanged Then
                            strSQL = strSQL & "," & txtDeposit.Text & ",'" & strDepType & "'"
                        End If

                        strSQL = strSQL & ")"

                    ElseIf (currentCustomer = "old" And currentOperation = "update") Or (currentCustomer = "old" And currentOperation = "edit") Then
                        objCon = New connect()
                        objCon.Query = "Select cont_start from CONTRACT where Cont_ID = '" & strContId & "' "
                        ds = New DataSet
                        ds = objCon.CRM_Find()
                        If ds.Tables(0).Rows.Count > 0 Then
                            If Not IsDBNull(ds.Tables(0).Rows(0).Item(0)) Then
                                ' When no row or a null start is found, conStart keeps its default
                                ' date. The comparison below then differs, and the dependent rows
                                ' are re-dated.
                                conStart = ds.Tables(0).Rows(0).Item(0)
                            End If
                        End If


                        ' for Using payment detail to substitute for time delete 

                        If DateTime.Compare(conStart, CDate(txtStart.Text)) <> 0 Then


                            ' Expense and payment dates move with the contract start.
                            ' Payment_Details rows are linked to the contract through Pay_ID, not
                            ' Payment_ID.
                            objCon.nonQuery = "Update DTL_EXPENSE set Expns_Date = '" & txtStart.Text & "' where cont_ID = '" & strContId & "'"

                            objCon.CRM_Save()

                            objCon.nonQuery = "Update Payment_Details set Pay_date = '" & txtStart.Text & "' where pay_ID = '" & strContId & "'"
                            objCon.CRM_Save()
                        End If



                        ' strNumPlate holds the plate the contract had before editing, so a change
                        ' of car is copied to its expenses and payments.
                        If Not strNumPlate = cboxNumPlate.Text Then
                            objCon.nonQuery = "Update DTL_EXPENSE set car_num_plate = '" & cboxNumPlate.Text & "' where cont_ID = '" & strContId & "'"
                            objCon.CRM_Save()
                            objCon.nonQuery = "Update Payment_Details set car_num_plate = '" & cboxNumPlate.Text & "' where pay_ID = '" & strContId & "'"
                            objCon.CRM_Save()
                        End If
                        ' A changed name is written to the customer row keyed by lblCid. The
                        ' expense notes are then rebuilt so they show the new name.
                        If Not strCustName = txtName.Text Then
                            strCardExp = ""
                            strCardName = ""


                            objCon.nonQuery = "Update Customer set Cust_Name = '" & txtName.Text & "' where cust_Id = '" & lblCid.Text & "' "
                            objCon.CRM_Save()

                            objCon.Query = "Select PaymentType from DTL_Expense Where Cont_ID = '" & strContId & "'"
                            ds = New DataSet
                            ds = objCon.CRM_Find()
                            If ds.Tables(0).Rows.Count > 0 Then
                                If Not IsDBNull(ds.Tables(0).Rows(0).Item(0)) Then
                                    strCardExp = CType(ds.Tables(0).Rows(0).Item(0), String)
                                End If

                                ' Only the first expense row's payment type is read. A type other
                                ' than VISA, AMEX or MASTER leaves the card name empty in the
                                ' note.
                                Select Case strCardExp
                                    Case "VISA"
                                        strCardName = strNoteVisa
                                    Case "AMEX"
                                        strCardName = strNoteAmex
                                    Case "MASTER"
                                        strCardName = strNoteMaster
                                End Select

                            End If

                            ' The note has the form "<expense>: <card>, <car>: <type>(<plate>),
                            ' <customer>: <name>", using the localized captions loaded by
                            ' LoadResource.
                            strCheckDetailExp = strNoteExpense & ": " & strCardName & ", " & strNoteCar & ": " & cboxCarType.Text & "(" & cboxNumPlate.Text & "), " & strNoteCustomer & ": " & txtName.Text
                            objCon.nonQuery = "Update DTL_EXPENSE set Notes = '" & strCheckDetailExp & "' where cont_ID = '" & strContId & "'"
                            objCon.CRM_Save()
                        End If


                        ' Unlike the inserts, the dates here are quoted text rather than CDate
                        ' calls. The partner is always written: the sliced ID, or null when the
                        ' combo is empty.
                        strSQL = " UPDATE Contract SET " & _
                                                "Car_Num_Plate = '" & cboxNumPlate.Text & "', " & _
                                                "cont_Start= '" & txtStart.Text & "', " & _
                                                "cont_end='" & txtReturn.Text & "' , " & _
                                                "place_returned='" & txtDlvPlace.Text & "', " & _
                                                "time_returned = '" & tmpTime & "'," & _
                                                "Ag_price = " & txtAgPrice.Text & ", " & _
                                                "Ag_Price_Inc = " & txtPriceInc.Text & "," & _
                                                "Insurance=" & txtIns.Text & ", " & _
                                                "Tax = " & txtTax.Text & "," & _
                                                "Tax_Rate =" & dblTax & ", " & _
                                                "Local_Tax=" & txtLoclTax.Text & "," & _
                                                "Local_Tax_Rate =" & dblLTax & " , " & _
                                                "Total_Charge = " & txtTotal.Text & ", " & _
                                                "Net_Due_Charge = " & txtDue.Text & ", " & _
                                                "prtnr_Commisn = " & dblPrtnrCommisn & ", " & _
                                                "Return = '" & txtReturn2.Text & "'"
                        If Not cboxPartner.Text = "" Then
                            strSQL = strSQL & ",prtnr_ID = '" & cboxPartner.Text.Substring(1, 6) & "' "
                        Else
                            strSQL = strSQL & ",prtnr_ID = null "
                        End If

                        If Not Val(txtDeposit.Text) = 0 And amountIsChanged Then
                            strSQL = strSQL & ",Deposite =" & txtDeposit.Text & ",Deposite_Type ='" & strDepType & "'"


                        End If
                        ' Cust_ID is reassigned only when the name differs from strCustName, and
                        ' then to the ID in lblCid.
                        If Not strCustName = txtName.Text Then
                            strSQL = strSQL & ",Cust_ID = '" & lblCid.Text & "'"
                        End If
                        ' Both the business ID and the contract ID must match, so the statement
                        ' touches only this business's contract.
                        strSQL = strSQL & " WHERE  Business_ID = '" & strBusinessID & "' and Cont_Id = '" & strContId & "'"
                    ElseIf currentOperation = "insert" And currentCustomer = "old" Then

                        objCon = New connect
                        objCon.Query = "Select Cont_ID from Contract con where con.Business_ID = '" & strBusinessID & "'"
                        ds = New DataSet()
                        ds = objCon.CRM_Find()

                        ' Inserts for an existing business/customer pair also record strPreBookID
                        ' when one is set.
                        strContId = nextBookingNumber()
                        strSQL = "Insert Into Contract ( Business_ID,Cont_ID,Cust_ID, Car_Num_Plate, cont_Start, cont_end, place_returned,time_returned,Ag_price,Ag_Price_Inc,Insurance,Tax,Tax_Rate,Local_Tax,Local_Tax_Rate, Total_Charge, Net_Due_Charge,prtnr_Commisn,Return,Del_Flag "
                        If Not cboxPartner.Text = "" Then
                            strSQL = strSQL & ",prtnr_ID "
                        End If
                        If Not strPreBookID = "" Then
                            strSQL = strSQL & ",PreBook_Id"
                        End If
                        If Not Val(txtDeposit.Text) = 0 And amountIsChanged Then
                            strSQL = strSQL & ",Deposite,Deposite_Type "

                        End If
                        strSQL = strSQL & ") values  (" & _
                                                "'" & strBusinessID & "','" & _
                                                 strContId & "','" & _
                                                strCustID & "', '" & _
                                                cboxNumPlate.Text & "',CDate('" & _
                                                txtStart.Text & "'),CDate('" & _
                                                txtReturn.Text & "'),'" & _
                                                txtDlvPlace.Text & "', '" & _
                                                tmpTime & "'," & _
                                                txtAgPrice.Text & "," & _
                                                txtPriceInc.Text & "," & _
                                                txtIns.Text & "," & _
                                                txtTax.Text & "," & _
                                                dblTax & ", " & _
                                                txtLoclTax.Text & "," & _
                                                dblLTax & ", " & _
                                                txtTotal.Text & "," & _
                                                txtDue.Text & "," & _
                                                dblPrtnrCommisn & ",'" & _
                                                txtReturn2.Text & "','N'"
                        If Not cboxPartner.Text = "" Then
                            strSQL = strSQL & ",'" & cboxPartner.Text.Substring(1, 6) & "'"
                        End If
                        If Not strPreBookID = "" Then
                            strSQL = strSQL & ",'" & strPreBookID & "'"
                        End If

                        If Not Val(txtDeposit.Text) = 0 And amountIsChanged Then
                            strSQL = strSQL & "," & txtDeposit.Text & ",'" & strDepType & "'"
                        End If
                        strSQL = strSQL & ")"

                    ElseIf currentOperation = "insert" And currentCustomer = "new" Then
                        objCon = New connect
                        objCon.Query = "Select Cont_ID from Contract con where con.Business_ID = '" & strBusinessID & "'"
                        ds = New DataSet()
                        ds = objCon.CRM_Find()
                        ' The new-customer insert has no PreBook_ID column, so a pre-booking link
                        ' is never stored on this path.
                        strContId = nextBookingNumber()
                        strSQL = "Insert Into Contract ( Business_ID,Cont_ID,Cust_ID, Car_Num_Plate, cont_Start, cont_end, place_returned,time_returned,Ag_price,Ag_Price_Inc,Insurance,Tax,Tax_Rate,Local_Tax,Local_Tax_Rate, Total_Charge, Net_Due_Charge,prtnr_Commisn,Return,Del_Flag"

                        If Not cboxPartner.Text = "" Then
                            strSQL = strSQL & ",prtnr_ID "
                        End If

                        If Not Val(txtDeposit.Text) = 0 And amountIsChanged Then
                            strSQL = strSQL & ",Deposite,Deposite_Type"

                        End If
                        strSQL = strSQL & ") values  (" & _
                                                "'" & strBusinessID & "','" & _
                                                 strContId & "','" & _
                                                strCustID & "', '" & _
                                                cboxNumPlate.Text & "',Cdate('" & _
                                                txtStart.Text & "'), CDate('" & _
                                                txtReturn.Text & "'),'" & _
                                                txtDlvPlace.Text & "', '" & _
                                                tmpTime & "'," & _
                                                txtAgPrice.Text & "," & _
                                                txtPriceInc.Text & "," & _
                                                txtIns.Text & "," & _
                                                txtTax.Text & "," & _
                                                dblTax & "," & _
                                                txtLoclTax.Text & "," & _
                                                dblLTax & "," & _
                                                txtTotal.Text & "," & _
                                                txtDue.Text & "," & _
                                                dblPrtnrCommisn & ",'" & _
                                                txtReturn2.Text & "','N'"
                        If Not cboxPartner.Text = "" Then
                            strSQL = strSQL & ",'" & cboxPartner.Text.Substring(1, 6) & "'"
                        End If
                        If Not Val(txtDeposit.Text) = 0 And amountIsChanged Then
                            strSQL = strSQL & "," & txtDeposit.Text & ",'" & strDepType & "'"
                        End If

                        strSQL = strSQL & ")"

                    ElseIf currentCustomer = "new" And currentOperation = "edit" Then
                        objCon = New connect
                        objCon.Query = "Select Cont_ID from Contract con where con.Business_ID = '" & strBusinessID & "'"
                        ds = New DataSet()
                        ds = objCon.CRM_Find()
                        ' The new-customer edit path converts a pre-booking into a contract. The
                        ' pre-booking is marked deleted after the insert below.
                        strContId = nextBookingNumber()
                        strSQL = "Insert Into Contract ( Business_ID,Cont_ID,Cust_ID, Car_Num_Plate, cont_Start, cont_end, place_returned,time_returned,Ag_price,Ag_Price_Inc,Insurance,Tax,Tax_Rate, Local_Tax,Local_Tax_Rate,Total_Charge, Net_Due_Charge,prtnr_Commisn,Return,Del_Flag "
                        'Added Partner in Sql
                        If Not cboxPartner.Text = "" Then
                            strSQL = strSQL & ",prtnr_ID "
                        End If
                        If Not Val(txtDeposit.Text) = 0 And amountIsChanged Then
                            strSQL = strSQL & ",Deposite,Deposite_Type"


                        End If


                        strSQL = strSQL & ") values  (" & _
                                                "'" & strBusinessID & "','" & _
                                                 strContId & "','" & _
                                                strCustID & "', '" & _
                                                cboxNumPlate.Text & "',CDate('" & _
                                                txtStart.Text & "'), CDate('" & _
                                                txtReturn.Text & "'),'" & _
                                                txtDlvPlace.Text & "', '" & _
                                                tmpTime & "'," & _
                                                txtAgPrice.Text & "," & _
                                                txtPriceInc.Text & "," & _
                                                txtIns.Text & "," & _
                                                txtTax.Text & "," & _
                                                dblTax & "," & _
                                                txtLoclTax.Text & "," & _
                                                dblLTax & "," & _
                                                txtTotal.Text & "," & _
                                                txtDue.Text & "," & _
                                                dblPrtnrCommisn & ",'" & _
                                                txtReturn2.Text & "','N'"


                        If Not cboxPartner.Text = "" Then
                            strSQL = strSQL & ",'" & cboxPartner.Text.Substring(1, 6) & "'"
                        End If
                        If Not Val(txtDeposit.Text) = 0 And amountIsChanged Then
                            strSQL = strSQL & "," & txtDeposit.Text & ",'" & strDepType & "'"

                        End If
                        strSQL = strSQL & ")"
                    End If

                    ' Only the database writes are inside this Try. An exception shows its full
                    ' text, and the buttons stay as they were.
                    Try

                        'update the car status that an edited booking's old Num plate is available and new Numplate is book
                        If Not currentOperation = "insert" And Not strNumPlate = "" And Not (strNumPlate = cboxNumPlate.Text) Then

                            objCon.Query = "Select count(*) from CONTRACT where car_num_plate = '" & strNumPlate & "' and close_flag = 'N' "
                            ds = New DataSet
                            ds = objCon.CRM_Find()
                            If ds.Tables(0).Rows(0).Item(0) = 1 Then
                                'free the first Numplate
                                objCon.nonQuery = "Update MST_CAR set Book_Flag = 'N' Where Car_Num_Plate = '" & strNumPlate & "'"
                                objCon.CRM_Save()
                            End If

                            ' book this just add Num plate
                            objCon.nonQuery = "Update MST_CAR set Book_Flag = 'Y' Where Car_Num_Plate = '" & cboxNumPlate.Text & "'"
                            objCon.CRM_Save()
                        End If

                        ' And binds tighter than Or, so this reads: insert, or edit with a new
                        ' customer, or update with a new customer. Each of these marks the chosen
                        ' car as booked.
                        If currentOperation = "insert" Or (currentOperation = "edit" And currentCustomer = "new") Or currentOperation = "update" And currentCustomer = "new" Then
                            objCon.nonQuery = "Update MST_CAR set Book_Flag = 'Y' Where Car_Num_Plate = '" & cboxNumPlate.Text & "'"
                            objCon.CRM_Save()
                        End If

                        ' The contract statement runs after the car flags. If it throws, the flag
                        ' updates already made stay written.
                        objCon = New connect
                        objCon.nonQuery = strSQL
                        objCon.CRM_Save()

                        '------ update pre-book_flag if update or edit

                        If currentCustomer = "new" And currentOperation = "edit" Then

                            ' The converted pre-booking is marked deleted, and its link is removed
                            ' from any customer rows pointing to it.
                            objCon.nonQuery = "Update PRE_BOOKING Set Del_Flag = 'Y' Where PreBook_Id = '" & strPreBookID & "' "
                            objCon.CRM_Save()

                            objCon.nonQuery = "Update CUSTOMER Set PreBook_ID = null where preBook_ID = '" & strPreBookID & "' "
                            objCon.CRM_Save()
                        End If

                        ' A payment row is written only for a positive deposit that was changed in
                        ' this session. deposit2 is the amount recorded before.
                        If Val(txtDeposit.Text) > 0 And amountIsChanged = True Then
                            objCon = New connect
                            i2 = DateDiff(DateInterval.Day, CDate(txtStart.Text), CDate(txtReturn.Text)) + 1
                            ' The payment is the size of the change. Example: deposit 300 with
                            ' deposit2 100 gives 200.
                            dblPayment = Math.Abs(Val(txtDeposit.Text) - deposit2)
                            If dblPayment > 0 Then
                                objCon = New connect
                                objCon.Query = "Select payment_Id from Payment_Details"
                                ds = New DataSet()
                                ds = objCon.CRM_Find()
                                strPaymentId = "PAY"

                                ' The payment ID is "PAY" followed by IDString applied to the
                                ' current Payment_Details row count with 4 as its second argument.
                                strPaymentId = strPaymentId + IDString(ds.Tables(0).Rows.Count, 4)

                                ' A total at or above the earlier deposit counts as paid;
                                ' otherwise the amount is stored negative as a refund. Example:
                                ' total 80 with deposit2 100 gives a refund of -dblPayment.
                                If Val(txtTotal.Text) - deposit2 >= 0 And dblPayment > 0 Then
                                    stPaymentType = "Amount Payed"
                                Else
                                    stPaymentType = "Amount Refunded"
                                End If
                                If stPaymentType = "Amount Refunded" Then
                                    dblPayment = -dblPayment
                                End If
                                ' Pay_Id carries the contract ID, which links this row to the
                                ' date, plate and class-change updates. Payment_ID carries the
                                ' generated PAY ID.
                                objCon.nonQuery = " Insert into PAYMENT_DETAILS (Pay_Id,Pay_Date,Car_Num_Plate,TotalAmount," & _
                                                  " Amount,Payment,Dep_Type,details,Payment_ID) " & _
                                                   " values ('" & strContId & "','" & Date.Now.Date & "','" & cboxNumPlate.Text & "', " & txtTotal.Text & _
                                                    "," & txtDue.Text & "," & dblPayment & ",'" & strDepType & "', '" & stPaymentType & "','" & strPaymentId & "')"
                                objCon.CRM_Save()
                            End If
                        End If


                        ' The card expense is added only for paid amounts. amountIsChanged is
                        ' cleared here, so saving again does not repeat it, though it stays set
                        ' after a refund.
                        If amountIsChanged = True And stPaymentType = "Amount Payed" Then
                            amountIsChanged = False
                            'with insert into detail expense
                            If strDepType = "CASH" Or strDepType = "NULL" Then

                            Else
                                objCon = New connect
                                objCon.Query = "select expns_Id from dtl_expense order by expns_Id"
                                ds = New DataSet()
                                ds = objCon.CRM_Find()

                                strExpnsId = "EXP"
                                ' The expense ID is "EXP" followed by IDString applied to the
                                ' DTL_EXPENSE row count with 6 as its second argument.
                                strExpnsId = strExpnsId + IDString(ds.Tables(0).Rows.Count, 6)
                                Select Case strDepType
                                    Case "VISA"
                                        ' The card cost is the payment times the card's percentage
                                        ' rate. Example: 200 at a rate of 3 gives 6. An unlisted
                                        ' type leaves cost 0 and an empty card note.
                                        dblExpnsCost = dblPayment * dblVisa / 100
                                        strDetailExp = strNoteExpense & ": " & strNoteVisa

                                    Case "AMEX"
                                        dblExpnsCost = dblPayment * dblAmex / 100
                                        strDetailExp = strNoteExpense & ": " & strNoteAmex
                                    Case "MASTER"
                                        dblExpnsCost = dblPayment * dblMast / 100
                                        strDetailExp = strNoteExpense & ": " & strNoteMaster

                                End Select

                                strDetailExp = strDetailExp & ", " & strNoteCar & ": " & cboxCarType.Text & "(" & cboxNumPlate.Text & "), " & strNoteCustomer & ": " & txtName.Text
                                ' Expense type and subtype come from CreditCardCommission and
                                ' other, which LoadResource fills from the RBTNCARD and RBTNOTHER
                                ' keys.
                                strSQL = " Insert into DTL_EXPENSE (Business_ID,Expns_Id,Expns_date,Expns_Type,Expns_Subtype,Expns_Cost, " & _
                                   " Car_Num_Plate,Notes,Cont_ID,Payment_ID,PaymentType) values ('" & strBusinessID & "','" & strExpnsId & "',CDate('" & Date.Now.Date & "'), '" & CreditCardCommission & "','" & other & "'," & dblExpnsCost & _
                                   ",'" & cboxNumPlate.Text & "','" & strDetailExp & "','" & strContId & "','" & strPaymentId & "','" & strDepType & "')"
                                objCon = New connect
                                objCon.nonQuery = strSQL
                                objCon.CRM_Save()
                            End If
                        End If

                        ' The report can be printed only after a save, since bindReport selects
                        ' the contract by strContId.
                        btnReport.Enabled = True

                        'Changing rental class
                        If Not chClass = chOldClass And Not chOldClass = Nothing Then
                            Dim tmpConId As String
                            ' nextBookingNumber reads the current class again and returns the next
                            ' free ID in that class.
                            tmpConId = nextBookingNumber()
                            ' The new ID is copied to the contract, its expenses and its payments,
                            ' so all links stay intact.
                            objCon.nonQuery = "Update Contract set Cont_id = '" & tmpConId & "' where cont_id = '" & strContId & "'"
                            objCon.CRM_Save()
                            objCon.nonQuery = "Update DTL_Expense set Cont_id = '" & tmpConId & "' where cont_id = '" & strContId & "'"
                            objCon.CRM_Save()
                            objCon.nonQuery = "Update Payment_Details set Pay_id = '" & tmpConId & "' where pay_id = '" & strContId & "'"
                            objCon.CRM_Save()
                            ' The current ID and chOldClass are updated, so a later save compares
                            ' against this class and uses the new ID.
                            strContId = tmpConId

                            chOldClass = chClass
                        Else
                            chOldClass = chClass
                        End If
                        MessageBox.Show(messages(0))
                        ' The label shows the final ID, and a later save of an existing contract
                        ' reads it back as strContId.
                        lblConId.Text = strContId
                        'set readonly for all edittext
                        txtReadonly(True)
                        ' After a save the form is locked; Edit or Insert must be used before the
                        ' next save.
                        btnRevert.Enabled = False
                        btnCustomer.Enabled = False

                        btnEdit.Enabled = True
                        btnInsert.Enabled = True
                        btnPayment.Enabled = False
                        btnSave.Enabled = False
                        edit(True)
                    Catch ex As Exception
                        ' The full exception text, including the stack trace, is shown to the
                        ' user.
                        MessageBox.Show(ex.ToString)
                    End Try
                Else
                    ' The chosen car already has an overlapping undeleted contract, so nothing is
                    ' written.
                    MessageBox.Show(messages(1))
                End If
            Else
                ' The customer row is missing or lacks a required field, so the customer details
                ' must be completed first.
                MessageBox.Show(messages(2))
            End If
        End If

    End Sub

End Class
