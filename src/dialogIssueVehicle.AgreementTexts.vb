' Fills the labels and clause texts printed on the rental agreement report, and reacts to the
' vehicle class chosen on the issue dialog. SetAgreementDefaults writes a built-in text into the
' report fields. LoadAgreementResource calls it first and then overrides single fields with
' entries read from rptStrings.resources, so any key the file lacks keeps its default. The class
' combo box handler stores the chosen class in chClass, which SetAgreementDefaults copies into
' rpclass2, so the class should be picked before the agreement texts are loaded. The handler also
' looks up the class's start value and chooses which booking number the label shows.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class dialogIssueVehicle
    Inherits System.Windows.Forms.Form

#Region "Report Variables to store the World"
    ''' <summary>
    ''' Gives each report field a fixed value; the only inputs read are chClass and strContId.
    ''' Calling it again discards any text already loaded from the resource file. Most fields whose
    ''' names end in 2 start empty here and get content only if the resource file supplies them in
    ''' LoadAgreementResource.
    ''' </summary>
    Public Function SetAgreementDefaults()
        rpheading = "RENTAL AGREEMENT"
        rpclass1 = "CLASS"
        rpnumber1 = "NUMBER"
        ' chClass holds whatever cboxClass_SelectedIndexChanged last stored, so the report shows
        ' the class that was selected at the moment this runs.
        rpclass2 = CStr(chClass)
        ' Throws if strContId is Nothing or empty, so it must hold at least one character before
        ' SetAgreementDefaults runs. The leading character is dropped, e.g. "A123" gives "123".
        rpnumber2 = strContId.Substring(1)
        rprenter = "NAME OR RENTER"
        rpaddress = "ADDRESS"
        rppassport = "PASSPORT No"
        rplicence = "DRIVERS LICENCE"
        rplocaladdress = "LOCAL ADDRESS"
        rpcompname = "COMPANY NAME"
        rpactivity = "ACTIVITY"
        rptext1 = "A. f M."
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
        rpdescription1_1 = "The client lessee is responsible in any case and regardless of his/her fault for the companies car. If the client, however, accepts to pay the additional daily cost, as described in the price list, the company agrees to discharge him/her of any responsibility for damages their car's might undergo during the validity of the renting. The client, with his initials, agrees with the policies chosen and pays the according daily amount. The above discharges are not valid in case the client when driving the car does not comply with the highway code or the terms of the contract. The client is not covered if he or she insists on driving with a flat fire, or the overheat meter lit"
        rpdescription1_2 = ""
        ' The dotted runs in these waiver texts and in rpnote are literal characters. They stay as
        ' they are unless the resource file replaces the whole string.
        rpdescription2_1 = "COLLISSION DAMAGES WAIVER (daily Cost...............euro). It covers full damages of a value over 450 euro."
        rpdescription2_2 = ""
        rpdescription3_1 = "FULL DAMAGES WAIVER (daily cost..............euros). It covers full damages."
        rpdescription3_2 = ""
        rpagreement1 = "I have read and agreed on terms and conditions on both sides of this rental agreement. Furthermore accepting my responsibility. I agreed to allow this company to use my credit card, in which I have signed as a guarantee."
        rpagreement2 = ""
        rptext8 = "MIKTH"
        rptext11 = "MIKTH"
        rpvat = "V.A.T."
        rptax = "TAX"
        rpnote = "NOTE: ................................................................................"
    End Function
    ''' <summary>
    ''' Order matters: defaults are set first so that the resource entries below overwrite only the
    ''' keys they contain. TextToResource.Read runs before the existence check, and intOK is not
    ''' consulted afterwards, so the file is read whenever it exists, whatever Read returned.
    ''' </summary>
    Public Function LoadAgreementResource()
        Call SetAgreementDefaults()
        Dim intOK As Integer
        intOK = TextToResource.Read("rptStrings")
        ' The bare file name resolves against the process's current directory. When no such file
        ' exists, every field keeps the value set by SetAgreementDefaults.
        If System.IO.File.Exists("rptStrings.resources") = True Then
            Dim rr As System.Resources.ResourceReader = New System.Resources.ResourceReader("rptStrings.resources")
            Dim myEnumerator As System.Collections.IDictionaryEnumerator = rr.GetEnumerator()
            Dim de As System.Collections.DictionaryEntry
            Dim strKey As String
            myEnumerator = rr.GetEnumerator()
            While myEnumerator.MoveNext()
                de = CType(myEnumerator.Current, System.Collections.DictionaryEntry)
                ' Keys are uppercased, so matching ignores case: "Rpt1Heading" and "RPT1HEADING"
                ' both set rpheading. Keys not listed in the Select Case fall through and are
                ' ignored.
                strKey = de.Key.ToString.ToUpper
                Select Case strKey
                    Case "RPT1HEADING"
                        ' Each value passes through ToString, so a resource stored as a non-string
                        ' type ends up as its string form.
                        rpheading = de.Value.ToString
                    Case "RPT1CLASS"
                        rpclass1 = de.Value.ToString
                    Case "RPT1NUMBER"
                        rpnumber1 = de.Value.ToString
                    Case "RPT1RENTER"
                        rprenter = de.Value.ToString
                    Case "RPT1ADDRESS"
                        rpaddress = de.Value.ToString
                    Case "RPT1PASSPORT"
                        rppassport = de.Value.ToString
                    Case "RPT1LICENCE"
                        rplicence = de.Value.ToString
                    Case "RPT1LOCALADDRESS"
                        rplocaladdress = de.Value.ToString
                    Case "RPT1COMPANYNAME"
                        rpcompname = de.Value.ToString
                    Case "RPT1ACTIVITY"
                        rpactivity = de.Value.ToString
                    Case "RPT1ADDRIVER"
                        rpaddriver = de.Value.ToString
                    Case "RPT1LICENCE2"
                        rplicence2 = de.Value.ToString
                    Case "RPT1VEHICLENO"
                        rpvehicleno = de.Value.ToString
                    Case "RPT1VEHICLENO2"
                        rpvehicleno2 = de.Value.ToString
                    Case "RPT1VEHICLETYPE"
                        rpvehicletype = de.Value.ToString
                    Case "RPT1VEHICLETYPE2"
                        rpvehicletype2 = de.Value.ToString
                    Case "RPT1DATEOUT"
                        rpdateout = de.Value.ToString
                    Case "RPT1DATEOUT2"
                        rpdateout2 = de.Value.ToString
                    Case "RPT1RETURNDATE"
                        rpreturndate = de.Value.ToString
                    Case "RPT1RETURNDATE2"
                        rpreturndate2 = de.Value.ToString
                    Case "RPT1PLACE_TIME"
                        rpplace_time = de.Value.ToString
                    Case "RPT1PLACE_TIME2"
                        rpplace_time2 = de.Value.ToString
                    Case "RPT1AGREED"
                        rpagreed = de.Value.ToString
                    Case "RPT1AGREED2"
                        rpagreed2 = de.Value.ToString
                    Case "RPT1INSURANCE"
                        rpinsurance = de.Value.ToString
                    Case "RPT1INSURANCE2"
                        rpinsurance2 = de.Value.ToString
                    Case "RPT1VAT" ' v.a.t
                        rpvat = de.Value.ToString
                    Case "RPT1TAX"
                        rptax = de.Value.ToString
                    Case "RPT1TOTAL"
                        rptotal = de.Value.ToString
                    Case "RPT1TOTAL2"
                        rptotal2 = de.Value.ToString
                    Case "RPT1TOTALCHARGE"
                        rptotalcharge = de.Value.ToString
                    Case "RPT1TOTALCHARGE2"
                        rptotalcharge2 = de.Value.ToString
                    Case "RPT1LESSDEPOSIT"
                        rplessdeposit = de.Value.ToString
                    Case "RPT1LESSDEPOSIT2"
                        rplessdeposit2 = de.Value.ToString
                    Case "RPT1RETURN"
                        rpreturn1 = de.Value.ToString
                    Case "RPT1RETURN2"
                        rpreturn2 = de.Value.ToString
                    Case "RPT1DAMAGE"
                        rpdamage = de.Value.ToString
                    Case "RPT1DAMAGE2"
                        rpdamage2 = de.Value.ToString
                    Case "RPT1SIGNATURE"
                        rpsignature = de.Value.ToString
                    Case "RPT1GRANDTOTAL" ' grandtotal
                        rpgrandtotal = de.Value.ToString
                    Case "RPT1GRANDTOTAL2"
                        rpgrandtotal2 = de.Value.ToString
                    Case "RPT1SIGNATURE2"
                        rpsignature2 = de.Value.ToString
                    Case "RPT1DELIVERER"
                        rpdeliverer = de.Value.ToString
                    Case "RPT1DELIVERER2"
                        rpdeliverer2 = de.Value.ToString
                    Case "RPT1DESCRIPTION1_1"
                        rpdescription1_1 = de.Value.ToString
                    Case "RPT1DESCRIPTION1_2"
                        rpdescription1_2 = de.Value.ToString
                    Case "RPT1DESCRIPTION2_1"
                        rpdescription2_1 = de.Value.ToString
                    Case "RPT1DESCRIPTION2_2"
                        rpdescription2_2 = de.Value.ToString
                    Case "RPT1DESCRIPTION3_1"
                        rpdescription3_1 = de.Value.ToString
                    Case "RPT1DESCRIPTION3_2"
                        rpdescription3_2 = de.Value.ToString
                    Case "RPT1TEXT1"
                        rptext1 = de.Value.ToString
                    Case "RPT1TEXT2"
                        rptext2 = de.Value.ToString
                    Case "RPT1TEXT3"
                        rptext3 = de.Value.ToString
                    Case "RPT1TEXT4"
                        rptext4 = de.Value.ToString
                    Case "RPT1TEXT8"
                        rptext8 = de.Value.ToString
                    Case "RPT1TEXT11"
                        rptext11 = de.Value.ToString
                    Case "RPT1NOTE"
                        rpnote = de.Value.ToString
                    Case "RPT1AGREEMENT1"
                        rpagreement1 = de.Value.ToString
                    Case "RPT1AGREEMENT2"
                        rpagreement2 = de.Value.ToString
                    ' SetAgreementDefaults gives no default for rptDemo or rptDemoDetails, so both stay Nothing
                    ' unless the file supplies them.
                    Case "RPTDEMO"
                        rptDemo = de.Value.ToString
                    Case "RPTDEMODETAIL"
                        rptDemoDetails = de.Value.ToString
                End Select
            End While
            ' Closing the reader releases the handle on rptStrings.resources; this line is reached
            ' only after the enumeration finishes.
            rr.Close()
        End If
    End Function
#End Region

#Region "Rental Agreement"

    'Used to check if the current operation performed is an insert or an edit

    Private Sub cboxClass_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxClass.SelectedIndexChanged
        ' With no class selected, the booking number label is cleared and nothing else changes, so
        ' chClass and intStart keep their previous values.
        If cboxClass.SelectedIndex = -1 Then lblBNo.Text = ""    ' remove where there are entries of no booking number
        If cboxClass.SelectedIndex <> -1 Then
            chClass = cboxClass.Text
            ' get start value according class selected
            objCon.Query = "Select start from Class where class = '" & cboxClass.Text.Replace("'", "''") & "'"
            ds = objCon.CRM_Find
            ' A class with no row in Class gives intStart 0. Otherwise the first column of the
            ' first returned row is converted with CInt.
            If ds.Tables(0).Rows.Count > 0 Then
                intStart = CInt(ds.Tables(0).Rows(0)(0))
            Else
                intStart = 0
            End If
            ' For an insert, the shown number always comes from nextBookingNumber with its first
            ' character dropped, the same way rpnumber2 drops the first character of strContId.
            If currentOperation = "insert" Then
                lblBNo.Text = nextBookingNumber.Substring(1)
            Else
                ' if boking is already given
                If lblConId.Text.Length > 0 Then
                    ' The whole class text is compared with the first character of lblConId, so
                    ' the original number comes back only when the class text is exactly that
                    ' character. For example, id "B042" with class "B" shows "042", while class
                    ' "C" takes a new number.
                    If lblConId.Text.Substring(0, 1) <> cboxClass.Text Then
                        lblBNo.Text = nextBookingNumber.Substring(1)
                    Else    ' bring back original number for the same class
                        lblBNo.Text = lblConId.Text.Substring(1)
                    End If
                Else    ' if class is given for first time, retrieve new booking for the given class
                    ' An edit whose contract id is still empty behaves like an insert and takes
                    ' the next booking number.
                    lblBNo.Text = nextBookingNumber.Substring(1)
                End If
            End If

        End If
    End Sub
#End Region

    ''' <summary>
    ''' Clicking any of these three combo boxes opens its drop-down list at once, without waiting
    ''' for a click on the arrow.
    ''' </summary>
    Private Sub cboxClass_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxClass.Click
        cboxClass.DroppedDown = True
    End Sub
    Private Sub cboxPartner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxPartner.Click
        cboxPartner.DroppedDown = True
    End Sub
    Private Sub cboxNumPlate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxNumPlate.Click
        cboxNumPlate.DroppedDown = True
    End Sub
    Private Sub cboxClass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboxClass.KeyPress
        ' Marking every key press as handled stops typed characters from reaching the combo box,
        ' so the class can be changed only by picking from the list, which then raises
        ' SelectedIndexChanged.
        e.Handled = True
    End Sub
End Class
