Option Strict Off
Option Explicit On 
Imports System.Resources
Imports System.IO

Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Builds the rental agreement report in the rpt field and returns no value. It runs the
    ''' contract, customer and car join through connect, feeds that DataSet to a new CRSample, and
    ''' passes every rp* string as a report parameter. It then overwrites the named text objects and
    ''' filters the report to the contract in strClassID. The rp* fields are filled only by
    ''' SetAgreementDefaults and LoadAgreementResource, so LoadAgreementResource should run first;
    ''' otherwise the report gets whatever those fields last held.
    ''' </summary>
    Public Function bindReport()
        ' The inner joins drop any contract whose customer or car row is missing. The query
        ' returns every such contract, and the record selection formula at the end of bindReport
        ' narrows the report to one.
        Dim strSQL As Object = " SELECT CUSTOMER.Cust_Name, CUSTOMER.Cust_Adrs, CUSTOMER.Cust_PassportNo, CUSTOMER.Cust_DrLicenseNo, CUSTOMER.Cust_LocalAdrs, CONTRACT.Car_Num_Plate, MST_CAR.Car_Type, CONTRACT.Cont_Start, CONTRACT.Cont_end, CONTRACT.place_returned, CONTRACT.time_returned, CONTRACT.Ag_price_Inc, CONTRACT.Insurance, CONTRACT.Total_Charge, CONTRACT.Deposite,CONTRACT.Return,CUSTOMER.Other " & " FROM   (CONTRACT CONTRACT INNER JOIN CUSTOMER CUSTOMER ON CONTRACT.Cust_ID=CUSTOMER.Cust_ID) INNER JOIN MST_CAR MST_CAR ON CONTRACT.Car_Num_Plate=MST_CAR.Car_Num_Plate"
        ' Loop variables for the two walks over the report's sections and their objects further
        ' down.
        Dim Sec As CrystalDecisions.CrystalReports.Engine.Section
        Dim rptField As CrystalDecisions.CrystalReports.Engine.ReportObject
        Dim rptTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
        Dim text As Object
        ' objCon, ds and rpt are not declared here, so this method replaces what they held; other
        ' methods of the form that use objCon also create their own connect before querying.
        objCon = New connect
        ds = New DataSet
        objCon.Query = strSQL
        ' CRM_Find returns the query's rows as a DataSet. The DataSet created on the line above is
        ' replaced by this result.
        ds = objCon.CRM_Find()
        ' A new CRSample is made on every call, so text objects changed by an earlier call do not
        ' carry over into this one.
        rpt = New CRSample
        ' All three tables are pointed at the same path, replacing the locations stored in the
        ' report definition.
        rpt.Database.Tables("MST_CAR").Location = path
        rpt.Database.Tables("CONTRACT").Location = path
        rpt.Database.Tables("CUSTOMER").Location = path
        ' The DataSet holds every joined contract, not just one. The row the report prints is
        ' chosen by the RecordSelectionFormula set at the end.
        rpt.SetDataSource(ds)
        ' Each name must match a parameter defined in CRSample. Renaming a parameter in the report
        ' means changing it here too.
        rpt.SetParameterValue("heading", rpheading)
        ' The first class and number parameters get the caption texts "CLASS" and "NUMBER" from
        ' SetAgreementDefaults.
        rpt.SetParameterValue("class", rpclass1)
        rpt.SetParameterValue("number", rpnumber1)
        ' The names are offset by one from the fields. class1 and number1 receive rpclass2 and
        ' rpnumber2, which hold chClass and strBookingNumber as copied in SetAgreementDefaults. So
        ' a class 'B' booking shows "CLASS" beside "B".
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
        rpt.SetParameterValue("addriver", rpaddriver)
        rpt.SetParameterValue("licence2", rplicence2)
        rpt.SetParameterValue("vehicleno", rpvehicleno)
        rpt.SetParameterValue("vehicletype", rpvehicletype)
        ' Each label parameter has a "2" partner. SetAgreementDefaults sets the partners to "", so
        ' dateout prints "DATE OUT" and dateout2 stays blank unless the resource file has
        ' RPT1DATEOUT2.
        rpt.SetParameterValue("dateout", rpdateout)
        rpt.SetParameterValue("returndate", rpreturndate)
        rpt.SetParameterValue("place_time", rpplace_time)
        rpt.SetParameterValue("insurance", rpinsurance)
        rpt.SetParameterValue("total", rptotal)
        rpt.SetParameterValue("totalcharge", rptotalcharge)
        rpt.SetParameterValue("lessdeposit", rplessdeposit)
        ' The parameter is "return" but the field is rpreturn1. The "return2" parameter below
        ' takes rpreturn2.
        rpt.SetParameterValue("return", rpreturn1)
        rpt.SetParameterValue("damage", rpdamage)
        rpt.SetParameterValue("signature", rpsignature)
        rpt.SetParameterValue("deliverer", rpdeliverer)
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
        rpt.SetParameterValue("grandtotal", rpgrandtotal)
        rpt.SetParameterValue("vat", rpvat)
        rpt.SetParameterValue("tax", rptax)


        ' Text objects are matched by their designer names. If an object is renamed in the report,
        ' it keeps its designed text with no error.
        For Each Sec In rpt.ReportDefinition.Sections
            ' Only Section6 gets the Demo and DemoDetail check. The TextN loop after this Select
            ' runs for every section.
            Select Case Sec.Name
                ' Demo and DemoDetail are replaced only when they sit in Section6. Elsewhere they
                ' keep their designed text.
                Case "Section6"
                    For Each rptField In Sec.ReportObjects
                        ' Objects of other kinds, such as field objects and lines, are skipped.
                        ' Only text objects can be cast to TextObject below.
                        If rptField.Kind = CrystalDecisions.[Shared].ReportObjectKind.TextObject Then
                            ' Option Strict Off allows this implicit narrowing. The Kind check
                            ' above ensures the object is a TextObject.
                            rptTextObject = rptField
                            ' Both Select blocks compare the object's designer Name, never its
                            ' displayed text, so changing a text object's wording in the designer
                            ' does not stop the replacement.
                            text = rptTextObject.Name
                            Select Case text
                                Case Is = "Demo"
                                    ' rptDemo and rptDemoDetails are set only from the RPTDEMO and
                                    ' RPTDEMODETAIL resource keys. SetAgreementDefaults does not
                                    ' reset them, so without those keys they keep their earlier
                                    ' value.
                                    rptTextObject.Text = rptDemo
                                Case Is = "DemoDetail"
                                    rptTextObject.Text = rptDemoDetails
                            End Select
                        End If
                    Next
            End Select
            ' This loop runs for every section, including Section6, so the TextN objects are
            ' replaced wherever they are placed.
            For Each rptField In Sec.ReportObjects
                If rptField.Kind = CrystalDecisions.[Shared].ReportObjectKind.TextObject Then
                    rptTextObject = rptField
                    text = rptTextObject.Name
                    Select Case text
                        ' The Text3 object gets rpdescription1_1, the long liability paragraph. It
                        ' is not rptext3, which goes to the "text3" parameter instead.
                        Case Is = "Text3"
                            rptTextObject.Text = rpdescription1_1
                        Case Is = "Text5"
                            rptTextObject.Text = rpdescription1_2
                        Case Is = "Text6"
                            rptTextObject.Text = rpagreement1
                        Case Is = "Text7"
                            rptTextObject.Text = rpagreement2
                        Case Is = "Text8"
                            ' Text8 and Text11 take rptext8 and rptext11, which default to the
                            ' same string in SetAgreementDefaults.
                            rptTextObject.Text = rptext8
                        Case Is = "Text9"
                            rptTextObject.Text = rpdescription2_1
                        Case Is = "Text10"
                            rptTextObject.Text = rpdescription2_2
                        Case Is = "Text11"
                            rptTextObject.Text = rptext11
                        Case Is = "Text12"
                            rptTextObject.Text = rpdescription3_1
                        Case Is = "Text13"
                            rptTextObject.Text = rpdescription3_2
                        Case Is = "Text14"
                            ' Text14 carries rpnote, the dotted NOTE line, unless RPT1NOTE
                            ' overrides it.
                            rptTextObject.Text = rpnote
                    End Select
                End If
            Next
        Next
        ' Single quotes in the ID are doubled so it stays one string literal in the Crystal
        ' formula. A Nothing ID becomes an empty string, so the filter matches only a Cont_Id of
        ' ''.
        rpt.RecordSelectionFormula = "{CONTRACT.Cont_Id} = '" & Replace(strClassID & "", "'", "''") & "'"
    End Function

    ''' <summary>
    ''' Loads default labels, then overrides them with any matching entries from
    ''' rptStrings.resources in the working directory. If the file is absent, the defaults from SetAgreementDefaults
    ''' are used unchanged.
    ''' </summary>
    Public Function LoadAgreementResource()
        ' SetAgreementDefaults must come first. Otherwise it would overwrite the values read from the resource file.
        SetAgreementDefaults()
        ' valueloadresource is only assigned. Whether any strings are read depends on the
        ' File.Exists check below, not on this result.
        Dim valueloadresource As Integer
        ' TextToResource.Read is called with the base name "rptStrings" before the check for
        ' rptStrings.resources, so whatever it writes there is visible to that check.
        valueloadresource = TextToResource.Read("rptStrings")
        Dim myent As DictionaryEntry
        Dim Left As String
        Dim files As String
        ' The relative file name resolves against the process's current directory, not the
        ' executable's folder, so changing the working directory changes which file is read.
        If File.Exists("rptStrings.resources") Then
            Dim rr As ResourceReader = New ResourceReader("rptStrings.resources")
            Dim mos As IDictionaryEnumerator = rr.GetEnumerator()
            'enumerating resources'
            Dim d As IDictionaryEnumerator = rr.GetEnumerator

            ' Each matching entry replaces the default set at the top of this method. Entries
            ' whose keys match no Case leave every field as it was, and they raise no error.
            While d.MoveNext()
                ' d.Current is Object and is narrowed to DictionaryEntry here, which Option Strict
                ' Off allows.
                myent = d.Current()
                ' Keys are upper-cased, so they match regardless of their case in the file. Keys
                ' not listed below are ignored.
                Left = myent.Key.ToString().ToUpper()
                files = Left
                Select Case files
                    ' There are no keys for rpclass2 or rpnumber2. The class and booking number
                    ' always come from chClass and strBookingNumber.
                    Case "RPT1HEADING"
                        ' Example: a file key "rpt1heading" becomes "RPT1HEADING" and replaces
                        ' "RENTAL AGREEMENT" in rpheading, which bindReport sends as the "heading"
                        ' parameter.
                        rpheading = myent.Value.ToString
                    Case "RPT1CLASS"
                        rpclass1 = myent.Value.ToString
                    Case "RPT1NUMBER"
                        rpnumber1 = myent.Value.ToString
                    Case "RPT1RENTER"
                        rprenter = myent.Value.ToString
                    Case "RPT1ADDRESS"
                        rpaddress = myent.Value.ToString
                    Case "RPT1PASSPORT"
                        rppassport = myent.Value.ToString
                    Case "RPT1LICENCE"
                        rplicence = myent.Value.ToString
                    Case "RPT1LOCALADDRESS"
                        rplocaladdress = myent.Value.ToString
                    Case "RPT1COMPANYNAME"
                        rpcompname = myent.Value.ToString
                    Case "RPT1ACTIVITY"
                        rpactivity = myent.Value.ToString
                    Case "RPT1ADDRIVER"
                        rpaddriver = myent.Value.ToString
                    Case "RPT1LICENCE2"
                        rplicence2 = myent.Value.ToString
                    Case "RPT1VEHICLENO"
                        rpvehicleno = myent.Value.ToString
                    Case "RPT1VEHICLENO2"
                        rpvehicleno2 = myent.Value.ToString
                    Case "RPT1VEHICLETYPE"
                        rpvehicletype = myent.Value.ToString
                    Case "RPT1VEHICLETYPE2"
                        rpvehicletype2 = myent.Value.ToString
                    Case "RPT1DATEOUT"
                        rpdateout = myent.Value.ToString
                    Case "RPT1DATEOUT2"
                        rpdateout2 = myent.Value.ToString
                    Case "RPT1RETURNDATE"
                        rpreturndate = myent.Value.ToString
                    Case "RPT1RETURNDATE2"
                        rpreturndate2 = myent.Value.ToString
                    Case "RPT1PLACE_TIME"
                        rpplace_time = myent.Value.ToString
                    Case "RPT1PLACE_TIME2"
                        rpplace_time2 = myent.Value.ToString
                    Case "RPT1AGREED"
                        rpagreed = myent.Value.ToString
                    Case "RPT1AGREED2"
                        rpagreed2 = myent.Value.ToString
                    Case "RPT1INSURANCE"
                        rpinsurance = myent.Value.ToString
                    Case "RPT1INSURANCE2"
                        rpinsurance2 = myent.Value.ToString
                    ' RPT1VAT and RPT1TAX feed the "vat" and "tax" parameters. They have no "2"
                    ' partners, unlike most neighbouring keys.
                    Case "RPT1VAT"
                        rpvat = myent.Value.ToString
                    Case "RPT1TAX"
                        rptax = myent.Value.ToString
                    Case "RPT1TOTAL"
                        rptotal = myent.Value.ToString
                    Case "RPT1TOTAL2"
                        rptotal2 = myent.Value.ToString
                    Case "RPT1TOTALCHARGE"
                        rptotalcharge = myent.Value.ToString
                    Case "RPT1TOTALCHARGE2"
                        rptotalcharge2 = myent.Value.ToString
                    Case "RPT1LESSDEPOSIT"
                        rplessdeposit = myent.Value.ToString
                    Case "RPT1LESSDEPOSIT2"
                        rplessdeposit2 = myent.Value.ToString
                    Case "RPT1RETURN"
                        rpreturn1 = myent.Value.ToString
                    Case "RPT1RETURN2"
                        rpreturn2 = myent.Value.ToString
                    Case "RPT1DAMAGE"
                        rpdamage = myent.Value.ToString
                    Case "RPT1DAMAGE2"
                        rpdamage2 = myent.Value.ToString
                    Case "RPT1SIGNATURE"
                        rpsignature = myent.Value.ToString
                    Case "RPT1GRANDTOTAL"
                        rpgrandtotal = myent.Value.ToString
                    Case "RPT1GRANDTOTAL2"
                        rpgrandtotal2 = myent.Value.ToString
                    Case "RPT1SIGNATURE2"
                        rpsignature2 = myent.Value.ToString
                    Case "RPT1DELIVERER"
                        rpdeliverer = myent.Value.ToString
                    Case "RPT1DELIVERER2"
                        rpdeliverer2 = myent.Value.ToString
                    ' The DESCRIPTION, AGREEMENT, TEXT8, TEXT11 and NOTE keys fill fields that
                    ' bindReport writes into the Text3 to Text14 objects, not into report
                    ' parameters.
                    Case "RPT1DESCRIPTION1_1"
                        rpdescription1_1 = myent.Value.ToString
                    Case "RPT1DESCRIPTION1_2"
                        rpdescription1_2 = myent.Value.ToString
                    Case "RPT1DESCRIPTION2_1"
                        rpdescription2_1 = myent.Value.ToString
                    Case "RPT1DESCRIPTION2_2"
                        rpdescription2_2 = myent.Value.ToString
                    Case "RPT1DESCRIPTION3_1"
                        rpdescription3_1 = myent.Value.ToString
                    Case "RPT1DESCRIPTION3_2"
                        rpdescription3_2 = myent.Value.ToString
                    ' RPT1TEXT1 to RPT1TEXT4 fill the text1 to text4 parameters. They are separate
                    ' from the Text3 object, which the description keys fill.
                    Case "RPT1TEXT1"
                        rptext1 = myent.Value.ToString
                    Case "RPT1TEXT2"
                        rptext2 = myent.Value.ToString
                    Case "RPT1TEXT3"
                        rptext3 = myent.Value.ToString
                    Case "RPT1TEXT4"
                        rptext4 = myent.Value.ToString
                    Case "RPT1TEXT8"
                        rptext8 = myent.Value.ToString
                    Case "RPT1TEXT11"
                        rptext11 = myent.Value.ToString
                    Case "RPT1NOTE"
                        rpnote = myent.Value.ToString
                    Case "RPT1AGREEMENT1"
                        rpagreement1 = myent.Value.ToString
                    Case "RPT1AGREEMENT2"
                        rpagreement2 = myent.Value.ToString
                    ' The Demo keys carry no RPT1 prefix, unlike the others.
                    Case "RPTDEMO"
                        rptDemo = myent.Value.ToString
                    Case "RPTDEMODETAIL"
                        rptDemoDetails = myent.Value.ToString
                End Select
            End While
            ' Releases the file handle on rptStrings.resources. This is reached only when the loop
            ' finishes.
            rr.Close()
        End If
    End Function
    ''' <summary>
    ''' Sets the default text for every report string. The empty strings leave those slots blank
    ''' unless the resource file supplies a value.
    ''' </summary>
    Public Function SetAgreementDefaults()
        'value field'

        rpheading = "RENTAL AGREEMENT"
        ' Every field set here is later passed by bindReport, either as a parameter or as text
        ' object content. Fields left out here keep their earlier values.
        rpclass1 = "CLASS"
        rpnumber1 = "NUMBER"
        ' The Char is converted to a one-character String under Option Strict Off.
        rpclass2 = chClass
        ' The booking number is copied now. If strBookingNumber changes later, rpnumber2 follows
        ' only when this method runs again, as it does at the start of every
        ' LoadAgreementResource.
        rpnumber2 = strBookingNumber
        rprenter = "NAME OR RENTER"
        rpaddress = "ADDRESS"
        rppassport = "PASSPORT No"
        rplicence = "DRIVERS LICENCE"
        rplocaladdress = "LOCAL ADDRESS"
        rpcompname = "COMPANY NAME"
        rpactivity = "ACTIVITY"
        rptext1 = "A. f M."
        ' Blank defaults leave those report slots empty unless the matching RPT1 key supplies
        ' text.
        rptext2 = ""
        rptext3 = ""
        rptext4 = "THA"
        rpaddriver = "ADDITIONAL DRIVER"
        rplicence2 = "DRIVER LICENCE NO"
        rpvehicleno = "NUMBER OF VEHICLE"
        rpvehicletype = "MAKE OF VEHICLE"
        rpdateout = "DATE OUT"
        rpreturndate = "RETURN DATE"
        rpplace_time = "PLACE & TIME OVERTURN"
        rpinsurance = "INSURANCE"
        rptotal = "TOTAL"
        rptotalcharge = "TOTAL CHARGED"
        rplessdeposit = "LESS DEPOSIT"
        rpreturn1 = "RETURN"
        rpreturn2 = ""
        rpdamage = "DAMAGE"
        rpsignature = "CUSTOMER'S SIGNATURE"
        rpdeliverer = "THE DELIVERER"
        rpvehicleno2 = ""
        rpvehicletype2 = ""
        rpdateout2 = ""
        rpreturndate2 = ""
        rpplace_time2 = ""
        ' rpagreed goes to the "agreed" parameter. rpagreed2 below is its blank partner.
        rpagreed = "THE AGREED RENTAL"
        rpagreed2 = ""
        rpinsurance2 = ""
        rptotal2 = ""
        rptotalcharge2 = ""
        rplessdeposit2 = ""
        rpreturn2 = ""
        rpdamage2 = ""
        rpgrandtotal2 = ""
        rpsignature2 = ""
        rpdeliverer2 = ""
        rpgrandtotal = "GRAND TOTAL"
        ' The whole paragraph is one string. A resource value for RPT1DESCRIPTION1_1 replaces all
        ' of it, not part of it.
        rpdescription1_1 = "The client lessee is responsible in any case and regardless of his/her fault for the companies car. If the client, however, accepts to pay the additional daily cost, as described in the price list, the company agrees to discharge him/her of any responsibility for damages their car's might undergo during the validity of the renting. The client, with his initials, agrees with the policies chosen and pays the according daily amount. The above discharges are not valid in case the client when driving the car does not comply with the highway code or the terms of the contract. The client is not covered if he or she insists on driving with a flat fire, or the overheat meter lit"
        rpdescription1_2 = ""
        ' The dotted gaps are printed as they stand unless RPT1DESCRIPTION2_1 replaces the whole
        ' string. The same holds for description 3_1 below.
        rpdescription2_1 = "COLLISSION DAMAGES WAIVER (daily Cost...............euro). It covers full damages of a value over 450 euro."
        rpdescription2_2 = ""
        rpdescription3_1 = "FULL DAMAGES WAIVER (daily cost..............euros). It covers full damages."
        rpdescription3_2 = ""
        ' rpagreement1 fills the Text6 object and rpagreement2 fills Text7.
        rpagreement1 = "I have read and agreed on terms and conditions on both sides of this rental agreement. Furthermore accepting my responsibility. I agreed to allow this company to use my credit card, in which I have signed as a guarantee."
        rpagreement2 = ""
        rptext8 = "MIKTH"
        rptext11 = "MIKTH"
        rpvat = "V.A.T."
        rptax = "TAX"
        ' The only default with a trailing dotted line. bindReport places it in the Text14 object.
        rpnote = "NOTE: ................................................................................"
    End Function

    ''' <summary>
    ''' Opens the income-per-class report as a modal dialog.
    ''' </summary>
    Private Sub miIncomeClass_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miIncomeClass.Click
        ' A new report form is built on each click, so it starts from scratch every time.
        ' ShowDialog blocks this handler until that form closes.
        Dim newIncomeClass As New rptIncomePerClass()
        newIncomeClass.ShowDialog()
    End Sub


    ''' <summary>
    ''' Opens the bookings list modally, with this form as its owner.
    ''' </summary>
    Private Sub miBookingsList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miBookingsList.Click
        Dim f2 As New frmBookingsList
        ' Passing Me makes this form the owner. The income dialog above is shown without one.
        f2.ShowDialog(Me)
    End Sub

End Class
