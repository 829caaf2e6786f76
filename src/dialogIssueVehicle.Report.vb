' Builds the rental contract report, looks up partner commission, applies localized captions and
' messages, and issues the next contract number for a class. bindReport reads many form-level rp*
' fields plus strContId, so those must be filled before it is called. Every database call follows
' the same pattern: a new connect object is stored in objCon, its Query text is set, and CRM_Find
' returns a DataSet that is kept in the shared ds field. LoadResource first fills messages with
' English defaults and then overwrites them, and the control captions, from Strings.resources when
' that file exists.
Imports System.Data
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class dialogIssueVehicle

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads contract, customer and car rows into a DataSet and hands them to a new CRSample report
    ''' stored in rpt. It then sets every report parameter, replaces the text of named text objects,
    ''' and finally limits the report to the contract in strContId.
    ''' </summary>
    Public Function bindReport()
        ' There is no WHERE clause, so every contract joined to its customer and car is fetched;
        ' the single contract is chosen later by the record selection formula.
        Dim strReportCommand As String = _
        " SELECT CUSTOMER.Cust_Name, CUSTOMER.Cust_Adrs, CUSTOMER.Cust_PassportNo, CUSTOMER.Cust_DrLicenseNo, CUSTOMER.Cust_LocalAdrs, CONTRACT.Car_Num_Plate, MST_CAR.Car_Type, CONTRACT.Cont_Start, CONTRACT.Cont_end, CONTRACT.place_returned, CONTRACT.time_returned, CONTRACT.Ag_price_Inc, CONTRACT.Insurance, CONTRACT.Total_Charge, CONTRACT.Deposite,CONTRACT.Return,CUSTOMER.Other " & _
        " FROM   (CONTRACT CONTRACT INNER JOIN CUSTOMER CUSTOMER ON CONTRACT.Cust_ID=CUSTOMER.Cust_ID) INNER JOIN MST_CAR MST_CAR ON CONTRACT.Car_Num_Plate=MST_CAR.Car_Num_Plate"

        objCon = New connect
        ds = New DataSet

        ' The query text is assigned first, and CRM_Find then returns its result set, which
        ' replaces the empty DataSet created just above.
        objCon.Query = strReportCommand
        ds = objCon.CRM_Find()
        'Bind It Dynamically with Crystal 
        rpt = New CRSample

        ' Each of the three table names must match a table defined in the report; all three are
        ' pointed at the same path value.
        rpt.Database.Tables("MST_CAR").Location = path
        rpt.Database.Tables("CONTRACT").Location = path
        rpt.Database.Tables("CUSTOMER").Location = path

        ' The data source is attached before any parameter is set; every parameter name below must
        ' exist in the report definition.
        rpt.SetDataSource(ds)
        rpt.SetParameterValue("heading", rpheading)
        rpt.SetParameterValue("class", rpclass1)
        rpt.SetParameterValue("number", rpnumber1)
        rpt.SetParameterValue("class1", rpclass2)
        rpt.SetParameterValue("number1", rpnumber2)
        rpt.SetParameterValue("name", rprenter)
        rpt.SetParameterValue("address", rpaddress)
        rpt.SetParameterValue("passport", rppassport)
        rpt.SetParameterValue("licence", rplicence)
        rpt.SetParameterValue("localaddress", rplocaladdress)
        rpt.SetParameterValue("companyname", rpcompname)
        rpt.SetParameterValue("activity", rpactivity)
        rpt.SetParameterValue("text1", rptext1)
        rpt.SetParameterValue("text2", rptext2)
        rpt.SetParameterValue("text3", rptext3)
        rpt.SetParameterValue("text4", rptext4)

        ' The additional driver, vehicle, date and charge values come from their own rp* fields.
        rpt.SetParameterValue("addriver", rpaddriver)
        rpt.SetParameterValue("licence2", rplicence2)
        rpt.SetParameterValue("vehicleno", rpvehicleno)
        rpt.SetParameterValue("vehicletype", rpvehicletype)
        rpt.SetParameterValue("dateout", rpdateout)
        rpt.SetParameterValue("returndate", rpreturndate)
        rpt.SetParameterValue("place_time", rpplace_time)
        rpt.SetParameterValue("insurance", rpinsurance)
        rpt.SetParameterValue("total", rptotal)
        rpt.SetParameterValue("totalcharge", rptotalcharge)
        rpt.SetParameterValue("lessdeposit", rplessdeposit)
        rpt.SetParameterValue("return", rpreturn1)
        rpt.SetParameterValue("damage", rpdamage)
        rpt.SetParameterValue("signature", rpsignature)
        rpt.SetParameterValue("deliverer", rpdeliverer)

        ' The parameter names ending in 2 form a second set of vehicle, date and charge fields,
        ' each filled from the matching rp*2 field.
        rpt.SetParameterValue("vehicleno2", rpvehicleno2)
        rpt.SetParameterValue("vehicletype2", rpvehicletype2)
        rpt.SetParameterValue("dateout2", rpdateout2)
        rpt.SetParameterValue("returndate2", rpreturndate2)
        rpt.SetParameterValue("place_time2", rpplace_time2)

        rpt.SetParameterValue("agreed", rpagreed)
        rpt.SetParameterValue("agreed2", rpagreed2)
        rpt.SetParameterValue("insurance2", rpinsurance2)
        rpt.SetParameterValue("total2", rptotal2)
        rpt.SetParameterValue("totalcharge2", rptotalcharge2)
        rpt.SetParameterValue("lessdeposit2", rplessdeposit2)
        rpt.SetParameterValue("return2", rpreturn2)
        rpt.SetParameterValue("damage2", rpdamage2)
        rpt.SetParameterValue("grandtotal2", rpgrandtotal2)
        rpt.SetParameterValue("signature2", rpsignature2)
        rpt.SetParameterValue("deliverer2", rpdeliverer2)

        ' The grand total, VAT and tax parameters are set last and do not depend on the parameters
        ' above.
        rpt.SetParameterValue("grandtotal", rpgrandtotal)
        rpt.SetParameterValue("vat", rpvat)
        rpt.SetParameterValue("tax", rptax)

        Dim Reportobj As ReportObject
        Dim ReportObjname As String

        ' Every section is visited. Only the section named Section6 gets the Demo and DemoDetail
        ' texts, while the loop after the Select runs for all sections, Section6 included.
        For Each sec As Section In rpt.ReportDefinition.Sections
            Select Case sec.Name
                Case "Section6"
                    For Each Reportobj In sec.ReportObjects
                        If Reportobj.Kind = ReportObjectKind.TextObject Then
                            ' The Kind check makes sure this implicit conversion to TextObject
                            ' succeeds; text objects with other names keep the text from the
                            ' report design.
                            Dim txt As TextObject = Reportobj
                            ReportObjname = Reportobj.Name
                            Select Case ReportObjname
                                Case "Demo"
                                    txt.Text = rptDemo

                                Case "DemoDetail"
                                    txt.Text = rptDemoDetails
                            End Select
                        End If
                    Next
            End Select

            ' Any text object named Text3 to Text14 receives its runtime string, in whichever
            ' section it sits.
            For Each Reportobj In sec.ReportObjects
                If Reportobj.Kind = ReportObjectKind.TextObject Then
                    Dim txt As TextObject = Reportobj
                    ReportObjname = Reportobj.Name
                    Select Case ReportObjname
                        Case "Text3"
                            txt.Text = rpdescription1_1

                        Case "Text5"
                            txt.Text = rpdescription1_2

                        Case "Text6"
                            txt.Text = rpagreement1

                        Case "Text7"
                            txt.Text = rpagreement2

                        Case "Text8"
                            txt.Text = rptext8

                        Case "Text9"
                            txt.Text = rpdescription2_1

                        Case "Text10"
                            txt.Text = rpdescription2_2

                        Case "Text11"
                            txt.Text = rptext11

                        Case "Text12"
                            txt.Text = rpdescription3_1

                        Case "Text13"
                            txt.Text = rpdescription3_2

                        Case "Text14"
                            txt.Text = rpnote
                    End Select
                End If
            Next

        Next
        ' This is applied after all parameters. For example, a strContId of A12 gives the formula
        ' {CONTRACT.Cont_Id} = 'A12', so only that contract's rows are printed.
        rpt.RecordSelectionFormula = "{CONTRACT.Cont_Id} = '" & strContId & "'"
    End Function
    ''' <summary>
    ''' The partner ID is the six characters starting at the second character of the combo text; for
    ''' example, "(P00012) Smith" gives P00012. Text shorter than seven characters makes Substring
    ''' throw ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub cboxPartner_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxPartner.SelectedIndexChanged
        Dim partnerID As String = cboxPartner.Text.Substring(1, 6)
        objCon = New connect
        ' Doubling any single quotes keeps the ID inside the SQL string literal.
        objCon.Query = "Select prtnr_Commisn from MST_PARTNER where prtnr_ID = '" & partnerID.Replace("'", "''") & "'"
        ds = objCon.CRM_Find
        ' When no partner row is found, dblPrtnrCommisnRate keeps its previous value; a null
        ' commission becomes 0.
        If ds.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0).Item(0)) Then
                dblPrtnrCommisnRate = CDbl(ds.Tables(0).Rows(0).Item(0))
            Else
                dblPrtnrCommisnRate = 0.0
            End If
        End If
        ' The commission amount is the rate times the agreed price divided by 100. For example, a
        ' rate of 5 and a price of 200 give the prefix text followed by ": 10(5%)". Val reads only
        ' the leading number in the price text, so non-numeric text counts as 0.
        lblPrtComsn.Text = strprtCommission & ": " & (dblPrtnrCommisnRate * Val(txtAgPrice.Text) / 100).ToString & "(" & dblPrtnrCommisnRate.ToString & "%)"
    End Sub
    ''' <summary>
    ''' Sets the English default messages, then overrides captions, note strings and messages with
    ''' any entries found in Strings.resources.
    ''' </summary>
    Public Function LoadResource()
        ' ReDim makes 18 slots, indices 0 to 17, and slots 0 to 16 are filled here.
        ReDim messages(17)
        messages(0) = "Data Saved Successfully..."
        messages(1) = "Overlapping Reservation is not Allowed..."
        messages(2) = "Enter Customer Details First..."
        messages(3) = "Enter Customer Name..."
        messages(4) = "Select Start Date..."
        messages(5) = "Select End Date..."
        messages(6) = "Select Car Type..."
        messages(7) = "Select Car Number..."
        messages(8) = "Enter Agreed Price..."
        messages(9) = "Enter a Valid Agreed Price..."
        messages(10) = "Enter Delivery Place..."
        messages(11) = "Enter a valid Insurace Amount..."
        messages(12) = "Enter a Valid Inclusive Amount..."
        messages(13) = "Payment not Accepted! Enter a Valid Amount"
        messages(14) = "End Date Must be Greater than or Equal to Start Date..."
        messages(15) = "Start Date Must be Less than or Equal to End Date..."
        messages(16) = "Select Class"

        Dim intReadResult As Integer
        ' TextToResource.Read is called with "Strings" before the file is looked for; the file
        ' check below runs whatever the call returns.
        intReadResult = TextToResource.Read("Strings")

        ' The path is relative, so the file is looked for in the current working directory.
        ' Without it, the defaults above and the designer captions stay in place.
        If File.Exists("Strings.resources") Then
            Dim myResourceReader As New Resources.ResourceReader("Strings.resources")
            Dim myDictionaryEntry As System.Collections.DictionaryEntry
            Dim myEnumerator As System.Collections.IDictionaryEnumerator = myResourceReader.GetEnumerator

            Dim strKey As String
            Dim strTempKey As String
            Dim myResourceReader1 As System.Collections.IDictionaryEnumerator = myResourceReader.GetEnumerator

            Do While myResourceReader1.MoveNext
                myDictionaryEntry = myResourceReader1.Current
                ' Keys are upper-cased before matching, so resource keys are case-insensitive;
                ' keys that match no case are ignored.
                strKey = myDictionaryEntry.Key.ToString.ToUpper
                strTempKey = strKey

                Select Case strTempKey
                    Case "DIALOGISSUEVEHICLE"
                        Me.Text = myDictionaryEntry.Value.ToString
                    Case "GBOXCUST"
                        gboxCust.Text = myDictionaryEntry.Value.ToString
                    Case "BTNCUSTDETAILS"
                        BtnCustDetails.Text = myDictionaryEntry.Value.ToString
                    Case "GBOXBOOK_DTL"
                        gboxBook_Dtl.Text = myDictionaryEntry.Value.ToString
                    Case "GBOXPAYMENTS"
                        gboxPayments.Text = myDictionaryEntry.Value.ToString
                    Case "BTNPAYMENT"
                        btnPayment.Text = myDictionaryEntry.Value.ToString
                    ' This key and the RBTN and STRNOTE keys fill string fields rather than
                    ' control captions.
                    Case "STRBTNPAYMENT"
                        strbtnPayment = myDictionaryEntry.Value.ToString
                    Case "BTNPREBOOKING"
                        btnPreBooking.Text = myDictionaryEntry.Value.ToString
                    Case "BTNEDIT"
                        btnEdit.Text = myDictionaryEntry.Value.ToString
                    Case "BTNINSERT"
                        btnInsert.Text = myDictionaryEntry.Value.ToString
                    Case "BTNREVERT"
                        btnRevert.Text = myDictionaryEntry.Value.ToString
                    Case "BTNREPORT"
                        btnReport.Text = myDictionaryEntry.Value.ToString
                    Case "BTNSAVE"
                        btnSave.Text = myDictionaryEntry.Value.ToString
                    Case "BTNEXIT"
                        btnExit.Text = myDictionaryEntry.Value.ToString
                    Case "LBLRENTERNAME"
                        lblRenterName.Text = myDictionaryEntry.Value.ToString
                    Case "LBLAGPRICE"
                        lblAgPrice.Text = myDictionaryEntry.Value.ToString
                    Case "LBLTAX"
                        lblTax.Text = myDictionaryEntry.Value.ToString
                    Case "LBLLOCALTAX"
                        lblLocalTax.Text = myDictionaryEntry.Value.ToString
                    Case "LBLAGPRICEINC"
                        lblAgPriceInc.Text = myDictionaryEntry.Value.ToString
                    Case "LBLINSURANCE"
                        lblInsurance.Text = myDictionaryEntry.Value.ToString
                    Case "LBLTOTAL"
                        lblTotal.Text = myDictionaryEntry.Value.ToString
                    Case "LBLDEPOSIT1"
                        lbldeposit1.Text = myDictionaryEntry.Value.ToString
                    Case "LBLDUEAMT"
                        lblDueAmt.Text = myDictionaryEntry.Value.ToString
                    Case "LBLPARTNER"
                        lblPartner.Text = myDictionaryEntry.Value.ToString
                    Case "LBLCAR"
                        lblCar.Text = myDictionaryEntry.Value.ToString
                    Case "LBLSTARTDT"
                        lblStartDt.Text = myDictionaryEntry.Value.ToString
                    Case "LBLENDDT"
                        lblEndDt.Text = myDictionaryEntry.Value.ToString
                    Case "LBLCARNUMPLATE"
                        lblCarNumPlate.Text = myDictionaryEntry.Value.ToString
                    Case "LBLDLVPLACE"
                        lblDlvPlace.Text = myDictionaryEntry.Value.ToString
                    Case "LBLDLVTIME"
                        lblDlvTime.Text = myDictionaryEntry.Value.ToString
                    Case "LBLRETURN"
                        lblReturn.Text = myDictionaryEntry.Value.ToString
                    Case "LBLCLASS"
                        lblClass.Text = myDictionaryEntry.Value.ToString
                    Case "RBTNCARD"
                        CreditCardCommission = myDictionaryEntry.Value.ToString
                    Case "RBTNOTHER"
                        other = myDictionaryEntry.Value.ToString
                    Case "STRNOTECUSTOMER"
                        strNoteCustomer = myDictionaryEntry.Value.ToString
                    Case "STRNOTECAR"
                        strNoteCar = myDictionaryEntry.Value.ToString
                    Case "STRNOTEEXPENSE"
                        strNoteExpense = myDictionaryEntry.Value.ToString
                    Case "STRNOTEVISA"
                        strNoteVisa = myDictionaryEntry.Value.ToString
                    Case "STRNOTEAMEX"
                        strNoteAmex = myDictionaryEntry.Value.ToString
                    Case "STRNOTEMASTER"
                        strNoteMaster = myDictionaryEntry.Value.ToString
                    ' strprtCommission is the prefix that the partner change handler writes in
                    ' front of the commission amount.
                    Case "STRPRTCOMMISN"
                        strprtCommission = myDictionaryEntry.Value.ToString
                    ' Each MSG key overwrites the default message at the same index set at the top
                    ' of this method.
                    Case "MSGSAVE"
                        messages(0) = myDictionaryEntry.Value.ToString
                    Case "MSGOVERLAPPING"
                        messages(1) = myDictionaryEntry.Value.ToString
                    Case "MSGCUSTDETAILS"
                        messages(2) = myDictionaryEntry.Value.ToString
                    Case "MSGCUSTNAME"
                        messages(3) = myDictionaryEntry.Value.ToString
                    Case "MSGSTDATE"
                        messages(4) = myDictionaryEntry.Value.ToString
                    Case "MSGENDATE"
                        messages(5) = myDictionaryEntry.Value.ToString
                    Case "MSGCARTYPE"
                        messages(6) = myDictionaryEntry.Value.ToString
                    Case "MSGCARNUMBER"
                        messages(7) = myDictionaryEntry.Value.ToString
                    Case "MSGAGPRICE"
                        messages(8) = myDictionaryEntry.Value.ToString
                    Case "MSGVALIDAGPRICE"
                        messages(9) = myDictionaryEntry.Value.ToString
                    Case "MSGDLVPLACE"
                        messages(10) = myDictionaryEntry.Value.ToString
                    Case "MSGVALIDINSAMOUNT"
                        messages(11) = myDictionaryEntry.Value.ToString
                    Case "MSGVALIDINCAMOUNT"
                        messages(12) = myDictionaryEntry.Value.ToString
                    Case "MSGPAYMENT"
                        messages(13) = myDictionaryEntry.Value.ToString
                    Case "MSGCOMPAREENDATE"
                        messages(14) = myDictionaryEntry.Value.ToString
                    Case "MSGCOMPARESTDATE"
                        messages(15) = myDictionaryEntry.Value.ToString
                    Case "MSGSELECTCLASS"
                        messages(16) = myDictionaryEntry.Value.ToString
                End Select
            Loop
            ' The reader is closed only after every entry has been enumerated.
            myResourceReader.Close()
        End If
    End Function
    ''' <summary>
    ''' Stores the agreed price as it stood when the box gained focus; Val turns empty or
    ''' non-numeric text into 0.
    ''' </summary>
    Private Sub txtAgPrice_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgPrice.GotFocus
        oldAgPrice = Val(txtAgPrice.Text)
    End Sub
    ''' <summary>
    ''' Stores the inclusive price as it stood when the box gained focus, in the same way as the
    ''' agreed price.
    ''' </summary>
    Private Sub txtPriceInc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPriceInc.GotFocus
        oldIncPrice = Val(txtPriceInc.Text)
    End Sub
    ''' <summary>
    ''' Marking every key press as handled discards typed characters, so a partner can only be
    ''' picked from the list.
    ''' </summary>
    Private Sub cboxPartner_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboxPartner.KeyPress
        e.Handled = True
    End Sub
    Private Sub cboxCarType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboxCarType.KeyPress
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Opening the list on click, together with the blocked key presses, makes the list the only
    ''' way to choose a car type.
    ''' </summary>
    Private Sub cboxCarType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxCarType.Click
        cboxCarType.DroppedDown = True
    End Sub
    ''' <summary>
    ''' Returns the class text followed by one more than the highest number already used for that
    ''' class. When no contract of the class exists, it uses the class's start value plus one
    ''' instead.
    ''' </summary>
    Public Function nextBookingNumber() As String
        objCon = New connect()
        ' chClass keeps the class text so the returned number uses the same prefix that was
        ' searched for.
        chClass = cboxClass.Text
        objCon.Query = "Select start from Class where class = '" & cboxClass.Text.Replace("'", "''") & "'"
        ds = objCon.CRM_Find
        If ds.Tables(0).Rows.Count > 0 Then
            ' When the class is not found in the Class table, the count starts from 0, so the
            ' first number is 1.
            intStart = CInt(ds.Tables(0).Rows(0).Item(0))
        Else
            intStart = 0
        End If
        ' LIKE with a trailing % matches every contract ID that begins with the class text.
        objCon.Query = "Select cont_ID from CONTRACT where cont_id like '" & cboxClass.Text.Replace("'", "''") & "%'"
        Dim dsContracts As New DataSet
        dsContracts = objCon.CRM_Find
        Dim intIdNumber As Integer
        Dim intHighestNum As Integer = 0
        If dsContracts.Tables(0).Rows.Count > 0 Then
            For i As Integer = 0 To dsContracts.Tables(0).Rows.Count - 1
                ' The number is read from the second character onward, so the scheme relies on
                ' one-character class names; a longer prefix leaves letters in the text and the
                ' implicit conversion to Integer throws.
                intIdNumber = dsContracts.Tables(0).Rows(i).Item(0).ToString.Substring(1)
                If intIdNumber > intHighestNum Then
                    intHighestNum = intIdNumber
                End If
            Next
            ' When contracts exist, the highest suffix replaces the start value even if the start
            ' value is larger. For example, with start 500 and existing IDs A3 and A7, the result
            ' is A8.
            intStart = intHighestNum
        End If
        ' For example, class A with start 100 and no contracts gives A101, and existing IDs A101
        ' and A105 give A106.
        intStart = intStart + 1
        nextBookingNumber = chClass & intStart.ToString
    End Function
End Class
