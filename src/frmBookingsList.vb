Imports System.Resources
Imports System.IO
Imports RentalManagement.CRSample
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmBookingsList

    ''' <summary>
    ''' Grid is created in code during Load rather than by the designer, so it is Nothing until the
    ''' Load handler runs, and bindgrid and the double-click handler both depend on it.
    ''' </summary>
    Dim dglist As DataGrid
    ''' <summary>
    ''' Holds the result of the most recent query. bindgrid and bindReport each replace it, so after
    ''' a report is built it no longer holds the grid's rows; the grid keeps its own reference to
    ''' the table it was bound to.
    ''' </summary>
    Dim ds As DataSet
    ''' <summary>
    ''' A new connect instance is created for every query; only its Query property and CRM_Find are
    ''' used here.
    ''' </summary>
    Dim objCon As connect

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Captions are applied from Strings.resources first. The grid is then created, docked into
    ''' Panel1 and filled by bindgrid. Because the date and search boxes are still empty at this
    ''' point, the first load lists every contract whose Del_Flag is 'N'.
    ''' </summary>
    Private Sub frmBookingsList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
        Dim intCYear As Integer = Date.Now.Year
        Dim intDays As Integer = Date.DaysInMonth(intCYear, Date.Now.Month)


        ' The grid is read-only and fills Panel1. Its DoubleClick event is wired by hand because
        ' the control is created in code rather than declared WithEvents. It must exist before
        ' bindgrid runs, since bindgrid sets its column width and data source.
        dglist = New System.Windows.Forms.DataGrid()
        dglist.Dock = DockStyle.Fill
        dglist.ReadOnly = True
        AddHandler dglist.DoubleClick, AddressOf dglist_DoubleClick
        Panel1.Controls.Add(dglist)
        bindgrid()
    End Sub

    ''' <summary>
    ''' Builds and opens the rental agreement report for the selected grid row. The form is disabled
    ''' while the report is built so repeated double-clicks cannot start a second build. The Finally
    ''' block re-enables it on every path, including when an exception escapes.
    ''' </summary>
    Private Sub dglist_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Enabled = False
        Try
        ' CurrentRowIndex is -1 when no row is current; that case skips straight to re-enabling
        ' the form.
        Dim intSlctRow As Integer = dglist.CurrentRowIndex
        If intSlctRow <> -1 Then
            ' Column 0 is CONTRACT.Cont_ID because bindgrid's SELECT lists it first. Reordering
            ' that SELECT would change which value is read here.
            strClassID = dglist.Item(intSlctRow, 0).ToString
            ' The first character of the ID is taken as the class and the rest as the booking
            ' number, e.g. "B123" gives 'B' and "123". An empty ID makes Substring(0, 1) throw;
            ' the Finally block still re-enables the form. These must be set before
            ' LoadAgreementResource, because SetAgreementDefaults copies them into rpclass2 and
            ' rpnumber2.
            chClass = strClassID.Substring(0, 1)
            strBookingNumber = strClassID.Substring(1)
            LoadAgreementResource()

            ' Derives the executable's folder by splitting on "\" and rebuilding every piece
            ' except the last, each followed by "\". For "C:\App\bin\app.exe" the pieces are "C:",
            ' "App", "bin" and "app.exe"; the upper bound is 3, so i runs 0 to 2 and yields
            ' "C:\App\bin\". The database file name is then appended. Starting from Nothing works
            ' because concatenating Nothing with a String treats it as empty.
            path = Application.ExecutablePath
            Dim abc() As String
            Dim i As Integer
            abc = Split(path, "\")
            path = Nothing
            For i = 0 To (abc.GetUpperBound(0) - 1)
                path += abc(i) + "\"
            Next

            path = path + "\db_CRM.mdb"

            ' bindReport reads path, strClassID and all the rp fields, so it has to run after the
            ' path is built and after LoadAgreementResource has filled the labels.
            bindReport()
            Dim frmObj As New frmReportViewer
            frmObj.Text = "Rental Management - " & Me.Text & " Report"
            ' The viewer is shown modeless, so each double-click opens a separate report window
            ' holding the report object built for that click.
            frmObj.crv.ReportSource = rpt
            Me.Enabled = True
            frmObj.Show()
        Else
            Me.Enabled = True
        End If
        Finally
            Me.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the date range and search box. Each filled input adds one condition,
    ''' and bitFlag records whether a condition already exists so the next one is prefixed with "
    ''' and ". The Del_Flag = 'N' check is always appended last, so deleted contracts never appear
    ''' in the grid.
    ''' </summary>
    Public Function bindgrid()
        dglist.PreferredColumnWidth = 150
        Dim strCond As String = ""

        Dim bitFlag As Boolean = False

        If txtStDate.Text <> "" Then
            ' Both date bounds are inclusive and both compare Cont_start; the end box limits the
            ' start date, not Cont_end. Single quotes in the typed text are doubled so they stay
            ' inside the SQL string literal, e.g. "a'b" becomes "a''b".
            strCond = " Contract.Cont_start >= CDate('" & txtStDate.Text.Replace("'", "''") & "')"
            bitFlag = True
        End If

        If txtEnDate.Text <> "" Then
            If bitFlag = True Then
                strCond += " and "
            End If
            strCond = strCond & " Contract.Cont_start <= CDate('" & txtEnDate.Text.Replace("'", "''") & "')"
            bitFlag = True

        End If

        ' Only a non-empty search box adds a condition, which also guarantees Substring(0, 1) in
        ' the class branch has a character to take. Each checked radio button appends its own LIKE
        ' clause.
        If txtSearch.Text <> "" Then
            If bitFlag = True Then
                strCond += " and "
            End If
            If rbtnClass.Checked = True Then
                ' Class search uses only the first typed character as a prefix match on Cont_ID.
                ' For example, "B77" becomes Cont_ID like 'B%', matching every contract of class
                ' B. The other options match the text anywhere in the column.
                strCond = strCond & " Cont_ID like '" & txtSearch.Text.Substring(0, 1).Replace("'", "''") & "%'"
            End If
            If rbtnCont.Checked = True Then
                strCond = strCond & " Cont_ID like '%" & txtSearch.Text.Replace("'", "''") & "%'"
            End If
            If rbtnCarType.Checked = True Then
                strCond = strCond & " MST_CAR.Car_Type like '%" & txtSearch.Text.Replace("'", "''") & "%'"
            End If
            If rbtnCarNumber.Checked = True Then
                strCond = strCond & " MST_CAR.Car_Num_Plate like '%" & txtSearch.Text.Replace("'", "''") & "%'"
            End If
            If rbtnCustName.Checked = True Then
                strCond = strCond & " CUSTOMER.Cust_Name like '%" & txtSearch.Text.Replace("'", "''") & "%'"
            End If
            If rbtnPartner.Checked = True Then
                strCond = strCond & " MST_PARTNER.prtnr_Name like '%" & txtSearch.Text.Replace("'", "''") & "%'"
            End If
            bitFlag = True
        End If

        ' Example with no dates, the car type option and "van" typed: " Where  MST_CAR.Car_Type
        ' like '%van%' and CONTRACT.Del_Flag = 'N'". With all inputs empty, only the Del_Flag
        ' condition remains.
        If bitFlag = True Then
            strCond = " Where " & strCond & " and CONTRACT.Del_Flag = 'N'"
        Else
            strCond = " Where CONTRACT.Del_Flag = 'N'"
        End If

        objCon = New connect
        ' The inner joins keep only contracts that have both a matching car and a matching
        ' customer. The outer RIGHT JOIN keeps those contracts even when no partner matches,
        ' leaving prtnr_Name empty. Column order matters because the double-click handler reads
        ' the ID from column 0.
        objCon.Query = "SELECT CONTRACT.Cont_ID, CUSTOMER.Cust_Name, MST_CAR.Car_Num_Plate, MST_CAR.Car_Type, CONTRACT.Cont_Start, CONTRACT.Cont_end, CONTRACT.place_returned, CONTRACT.time_returned,  CONTRACT.return, CONTRACT.Ag_price, CONTRACT.Tax, CONTRACT.Local_Tax, CONTRACT.Insurance, CONTRACT.Ag_price_Inc, CONTRACT.Total_Charge, CONTRACT.Net_Due_Charge, MST_PARTNER.prtnr_Name,  CONTRACT.prtnr_Commisn FROM MST_PARTNER Right JOIN (CUSTOMER INNER JOIN (MST_CAR INNER JOIN CONTRACT  ON MST_CAR.Car_Num_Plate = CONTRACT.Car_Num_Plate) ON CUSTOMER.Cust_ID = CONTRACT.Cust_ID)  ON MST_PARTNER.prtnr_ID = CONTRACT.prtnr_ID "
        objCon.Query = objCon.Query & strCond
        ds = objCon.CRM_Find

        ' UnSelectRows is called on the grid before the new table is bound.
        UnSelectRows(dglist)
        dglist.DataSource = ds.Tables(0)
    End Function

    ''' <summary>
    ''' Builds the agreement report for strClassID. The SQL fetches every contract joined to its
    ''' customer and car with no WHERE clause, and narrowing to one contract is left to the
    ''' RecordSelectionFormula set at the end. Callers must set path, strClassID and the rp label
    ''' fields first.
    ''' </summary>
    Public Function bindReport()
        Dim strQry As Object
        strQry = " SELECT CUSTOMER.Cust_Name, CUSTOMER.Cust_Adrs, CUSTOMER.Cust_PassportNo, CUSTOMER.Cust_DrLicenseNo, CUSTOMER.Cust_LocalAdrs, CONTRACT.Car_Num_Plate, MST_CAR.Car_Type, CONTRACT.Cont_Start, CONTRACT.Cont_end, CONTRACT.place_returned, CONTRACT.time_returned, CONTRACT.Ag_price_Inc, CONTRACT.Insurance, CONTRACT.Total_Charge, CONTRACT.Deposite,CONTRACT.Return,CUSTOMER.Other  FROM   (CONTRACT CONTRACT INNER JOIN CUSTOMER CUSTOMER ON CONTRACT.Cust_ID=CUSTOMER.Cust_ID) INNER JOIN MST_CAR MST_CAR ON CONTRACT.Car_Num_Plate=MST_CAR.Car_Num_Plate"

        objCon = New connect
        ds = New DataSet

        objCon.Query = strQry

        ds = objCon.CRM_Find
        rpt = New CRSample
        ' The report's three tables are pointed at the database file computed in the double-click
        ' handler. Only MST_CAR, CONTRACT and CUSTOMER are repointed, matching the tables in the
        ' query above.
        rpt.Database.Tables("MST_CAR").Location = path
        rpt.Database.Tables("CONTRACT").Location = path
        rpt.Database.Tables("CUSTOMER").Location = path

        rpt.SetDataSource(ds)

        ' Each named report parameter receives one label field filled by SetAgreementDefaults and
        ' optionally overridden from rptStrings.resources. The "class1" and "number1" parameters
        ' carry the selected contract's class character and booking number rather than label text.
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

        Dim objs As ReportObject
        Dim objt As TextObject

        Dim section As CrystalDecisions.CrystalReports.Engine.Section
        ' Text objects are overwritten by name. In Section6 only, objects named Demo and
        ' DemoDetail receive the demo strings. Then, in every section including Section6, objects
        ' named Text3 to Text14 receive the description, agreement and note texts. Objects with
        ' other names keep the text stored in the report.
        For Each section In rpt.ReportDefinition.Sections
            Select Case section.Name
                Case "Section6"
                    For Each objs In section.ReportObjects
                        If objs.Kind = ReportObjectKind.TextObject Then
                            objt = CType(objs, TextObject)
                            Select Case objs.Name
                                Case "Demo"
                                    objt.Text = rptDemo
                                Case "DemoDetail"
                                    objt.Text = rptDemoDetails
                            End Select
                        End If
                    Next
            End Select
            ' This second pass runs for every section, not only those matched by the Select Case
            ' above, so a Text3 to Text14 object is filled wherever it sits in the report.
            For Each objs In section.ReportObjects
                If objs.Kind = ReportObjectKind.TextObject Then
                    objt = CType(objs, TextObject)
                    Select Case objs.Name
                        Case "Text3"
                            objt.Text = rpdescription1_1
                        Case "Text5"
                            objt.Text = rpdescription1_2
                        Case "Text6"
                            objt.Text = rpagreement1
                        Case "Text7"
                            objt.Text = rpagreement2
                        Case "Text8"
                            objt.Text = rptext8
                        Case "Text9"
                            objt.Text = rpdescription2_1
                        Case "Text10"
                            objt.Text = rpdescription2_2
                        Case "Text11"
                            objt.Text = rptext11
                        Case "Text12"
                            objt.Text = rpdescription3_1
                        Case "Text13"
                            objt.Text = rpdescription3_2
                        Case "Text14"
                            objt.Text = rpnote
                    End Select
                End If
            Next
        Next


        ' Restricts the report to the one contract whose Cont_Id equals the full ID from the grid,
        ' e.g. "B123", not just its numeric part.
        rpt.RecordSelectionFormula = "{CONTRACT.Cont_Id} = '" & strClassID & "'"

    End Function


    ''' <summary>
    ''' Fills the report label fields in two stages. Defaults are assigned first, then any matching
    ''' key in rptStrings.resources replaces its default. A key missing from the file therefore
    ''' keeps its default, and a missing file leaves all defaults in place.
    ''' </summary>
    Public Function LoadAgreementResource()

        SetAgreementDefaults()

        Dim intResult As Integer
        ' TextToResource.Read is asked to produce rptStrings; the code below proceeds on whether
        ' rptStrings.resources exists and does not check the returned integer.
        intResult = TextToResource.Read("rptStrings")

        ' The relative name is resolved against the process's current directory, not the
        ' executable's folder used for the database path.
        If File.Exists("rptStrings.resources") Then

            Dim rsReader As ResourceReader = New ResourceReader("rptStrings.resources")
            Dim idEnumerator As IDictionaryEnumerator = rsReader.GetEnumerator
            Dim deKey As DictionaryEntry
            Dim strKey As String
            For Each deKey In rsReader
                ' Keys are upper-cased before matching, so key case in the resource file does not
                ' matter; keys not listed are ignored. rpclass2 and rpnumber2 have no key here and
                ' always come from the selected contract.
                strKey = deKey.Key.ToString.ToUpper
                Select Case strKey
                    Case "RPT1HEADING"
                        rpheading = deKey.Value.ToString
                    Case "RPT1CLASS"
                        rpclass1 = deKey.Value.ToString
                    Case "RPT1NUMBER"
                        rpnumber1 = deKey.Value.ToString
                    Case "RPT1RENTER"
                        rprenter = deKey.Value.ToString
                    Case "RPT1ADDRESS"
                        rpaddress = deKey.Value.ToString
                    Case "RPT1PASSPORT"
                        rppassport = deKey.Value.ToString
                    Case "RPT1LICENCE"
                        rplicence = deKey.Value.ToString
                    Case "RPT1LOCALADDRESS"
                        rplocaladdress = deKey.Value.ToString
                    Case "RPT1COMPANYNAME"
                        rpcompname = deKey.Value.ToString
                    Case "RPT1ACTIVITY"
                        rpactivity = deKey.Value.ToString
                    Case "RPT1ADDRIVER"
                        rpaddriver = deKey.Value.ToString
                    Case "RPT1LICENCE2"
                        rplicence2 = deKey.Value.ToString
                    Case "RPT1VEHICLENO"
                        rpvehicleno = deKey.Value.ToString
                    Case "RPT1VEHICLENO2"
                        rpvehicleno2 = deKey.Value.ToString
                    Case "RPT1VEHICLETYPE"
                        rpvehicletype = deKey.Value.ToString
                    Case "RPT1VEHICLETYPE2"
                        rpvehicletype2 = deKey.Value.ToString
                    Case "RPT1DATEOUT"
                        rpdateout = deKey.Value.ToString
                    Case "RPT1DATEOUT2"
                        rpdateout2 = deKey.Value.ToString
                    Case "RPT1RETURNDATE"
                        rpreturndate = deKey.Value.ToString
                    Case "RPT1RETURNDATE2"
                        rpreturndate2 = deKey.Value.ToString
                    Case "RPT1PLACE_TIME"
                        rpplace_time = deKey.Value.ToString
                    Case "RPT1PLACE_TIME2"
                        rpplace_time2 = deKey.Value.ToString
                    Case "RPT1AGREED"
                        rpagreed = deKey.Value.ToString
                    Case "RPT1AGREED2"
                        rpagreed2 = deKey.Value.ToString
                    Case "RPT1INSURANCE"
                        rpinsurance = deKey.Value.ToString
                    Case "RPT1INSURANCE2"
                        rpinsurance2 = deKey.Value.ToString
                    Case "RPT1VAT"
                        rpvat = deKey.Value.ToString
                    Case "RPT1TAX"
                        rptax = deKey.Value.ToString
                    Case "RPT1TOTAL"
                        rptotal = deKey.Value.ToString
                    Case "RPT1TOTAL2"
                        rptotal2 = deKey.Value.ToString
                    Case "RPT1TOTALCHARGE"
                        rptotalcharge = deKey.Value.ToString
                    Case "RPT1TOTALCHARGE2"
                        rptotalcharge2 = deKey.Value.ToString
                    Case "RPT1LESSDEPOSIT"
                        rplessdeposit = deKey.Value.ToString
                    Case "RPT1LESSDEPOSIT2"
                        rplessdeposit2 = deKey.Value.ToString
                    Case "RPT1RETURN"
                        rpreturn1 = deKey.Value.ToString
                    Case "RPT1RETURN2"
                        rpreturn2 = deKey.Value.ToString
                    Case "RPT1DAMAGE"
                        rpdamage = deKey.Value.ToString
                    Case "RPT1DAMAGE2"
                        rpdamage2 = deKey.Value.ToString
                    Case "RPT1SIGNATURE"
                        rpsignature = deKey.Value.ToString
                    Case "RPT1GRANDTOTAL"
                        rpgrandtotal = deKey.Value.ToString
                    Case "RPT1GRANDTOTAL2"
                        rpgrandtotal2 = deKey.Value.ToString
                    Case "RPT1SIGNATURE2"
                        rpsignature2 = deKey.Value.ToString
                    Case "RPT1DELIVERER"
                        rpdeliverer = deKey.Value.ToString
                    Case "RPT1DELIVERER2"
                        rpdeliverer2 = deKey.Value.ToString
                    Case "RPT1DESCRIPTION1_1"
                        rpdescription1_1 = deKey.Value.ToString
                    Case "RPT1DESCRIPTION1_2"
                        rpdescription1_2 = deKey.Value.ToString
                    Case "RPT1DESCRIPTION2_1"
                        rpdescription2_1 = deKey.Value.ToString
                    Case "RPT1DESCRIPTION2_2"
                        rpdescription2_2 = deKey.Value.ToString
                    Case "RPT1DESCRIPTION3_1"
                        rpdescription3_1 = deKey.Value.ToString
                    Case "RPT1DESCRIPTION3_2"
                        rpdescription3_2 = deKey.Value.ToString
                    Case "RPT1TEXT1"
                        rptext1 = deKey.Value.ToString
                    Case "RPT1TEXT2"
                        rptext2 = deKey.Value.ToString
                    Case "RPT1TEXT3"
                        rptext3 = deKey.Value.ToString
                    Case "RPT1TEXT4"
                        rptext4 = deKey.Value.ToString
                    Case "RPT1TEXT8"
                        rptext8 = deKey.Value.ToString
                    Case "RPT1TEXT11"
                        rptext11 = deKey.Value.ToString
                    Case "RPT1NOTE"
                        rpnote = deKey.Value.ToString
                    Case "RPT1AGREEMENT1"
                        rpagreement1 = deKey.Value.ToString
                    Case "RPT1AGREEMENT2"
                        rpagreement2 = deKey.Value.ToString
                    Case "RPTDEMO"
                        rptDemo = deKey.Value.ToString
                    Case "RPTDEMODETAIL"
                        rptDemoDetails = deKey.Value.ToString
                End Select
            Next
            ' Closing releases the resource file once every entry has been read.
            rsReader.Close()
        End If
    End Function

    ''' <summary>
    ''' Resets every label field on each call, so text loaded for an earlier report never carries
    ''' over. It also copies chClass and strBookingNumber into rpclass2 and rpnumber2, which only
    ''' hold the current selection if the double-click handler has already set them.
    ''' </summary>
    Public Function SetAgreementDefaults()
        rpheading = "RENTAL AGREEMENT"
        rpclass1 = "CLASS"
        rpnumber1 = "NUMBER"
        rpclass2 = chClass
        rpnumber2 = strBookingNumber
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
    ''' Applies translated captions to the form and its controls from Strings.resources, using the
    ''' same read-then-enumerate pattern as LoadAgreementResource. Keys are matched without regard
    ''' to case, and controls whose key is absent keep their designer text.
    ''' </summary>
    Public Function LoadResource()

        Dim intResult As Integer
        intResult = TextToResource.Read("Strings")

        If File.Exists("Strings.resources") Then

            Dim rsReader As ResourceReader = New ResourceReader("Strings.resources")
            Dim idEnumerator As IDictionaryEnumerator = rsReader.GetEnumerator
            Dim deKey As DictionaryEntry
            Dim strKey As String
            For Each deKey In rsReader
                strKey = deKey.Key.ToString.ToUpper
                Select Case strKey
                    Case "FRMBOOKINGSLIST"
                        Me.Text = deKey.Value.ToString
                    Case "GBOXOPTIONS"
                        gboxOptions.Text = deKey.Value.ToString
                    Case "LBLFROMDATE"
                        lblFromDate.Text = deKey.Value.ToString
                    Case "LBLTODATE"
                        lblToDate.Text = deKey.Value.ToString
                    Case "LBLSEARCH"
                        lblSearch.Text = deKey.Value.ToString
                    Case "BTNEXIT"
                        btnExit.Text = deKey.Value.ToString
                    Case "BTNSHOWALL"
                        btnShowAll.Text = deKey.Value.ToString
                    Case "BTNSEARCH"
                        btnSearch.Text = deKey.Value.ToString
                    Case "RBTNCLASS"
                        rbtnClass.Text = deKey.Value.ToString
                    Case "RBTNCONT"
                        rbtnCont.Text = deKey.Value.ToString
                    Case "RBTNCARTYPE"
                        rbtnCarType.Text = deKey.Value.ToString
                    Case "RBTNCARNUMBER"
                        rbtnCarNumber.Text = deKey.Value.ToString
                    Case "RBTNPARTNER"
                        rbtnPartner.Text = deKey.Value.ToString
                    Case "RBTNCUSTNAME"
                        rbtnCustName.Text = deKey.Value.ToString
                End Select
            Next
            rsReader.Close()
        End If
    End Function


    ''' <summary>
    ''' The date picked through CalendarClass is written into the start box. That change fires
    ''' txtStDate_TextChanged, which refreshes the grid whenever the text is non-empty.
    ''' </summary>
    Private Sub btnFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFrom.Click
        Dim calobj As New CalendarClass
        calobj.setdate()
        txtStDate.Text = calobj.getdate()
    End Sub


    Private Sub btnTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTo.Click
        Dim calobj As New CalendarClass
        calobj.setdate()
        txtEnDate.Text = calobj.getdate()
    End Sub

    ''' <summary>
    ''' Clearing the boxes fires their TextChanged handlers, but these skip empty text, so the
    ''' single bindgrid call at the end does the refresh. It lists every contract with Del_Flag 'N'.
    ''' </summary>
    Private Sub btnShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAll.Click
        txtStDate.Clear()
        txtEnDate.Clear()
        txtSearch.Clear()
        bindgrid()
    End Sub

    ''' <summary>
    ''' Only non-empty text triggers a refresh, so clearing the start date does not by itself widen
    ''' the list; Show All or Search is needed.
    ''' </summary>
    Private Sub txtStDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStDate.TextChanged
        If txtStDate.Text <> "" Then
            bindgrid()
        End If
    End Sub

    Private Sub txtEnDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEnDate.TextChanged
        If txtEnDate.Text <> "" Then
            bindgrid()
        End If
    End Sub

    ''' <summary>
    ''' The search box has no TextChanged handler, so a typed search applies only when this button
    ''' is pressed or a date change causes a rebind.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        bindgrid()
    End Sub

    ''' <summary>
    ''' Report built by the most recent double-click. Each bindReport call replaces it, while
    ''' viewers already open keep the report they were given.
    ''' </summary>
    Dim rpt As CRSample
    ''' <summary>
    ''' Database file location derived from the executable's folder in the double-click handler and
    ''' applied to the report's tables in bindReport.
    ''' </summary>
    Dim path As String
    ''' <summary>
    ''' The rp fields are the texts passed to the report as parameters or written into its text
    ''' objects. SetAgreementDefaults gives each one a value, and LoadAgreementResource may override
    ''' it.
    ''' </summary>
    Dim rpheading As String
    Dim rpclass1 As String
    Dim rpnumber1 As String
    Dim rpclass2 As String
    Dim rpnumber2 As String
    Dim rprenter As String
    Dim rpaddress As String
    Dim rppassport As String
    Dim rplicence As String
    Dim rplocaladdress As String
    Dim rpcompname As String
    Dim rpactivity As String
    Dim rptext1 As String
    Dim rptext2 As String
    Dim rptext3 As String
    Dim rptext4 As String
    Dim rpaddriver As String
    Dim rplicence2 As String
    Dim rpvehicleno As String
    Dim rpvehicletype As String
    Dim rpdateout As String
    Dim rpreturndate As String
    Dim rpplace_time As String
    Dim rpinsurance As String
    Dim rptotal As String
    Dim rptotalcharge As String
    Dim rplessdeposit As String
    Dim rpreturn1 As String
    Dim rpdamage As String
    Dim rpsignature As String
    Dim rpdeliverer As String
    Dim rpvehicleno2 As String
    Dim rpvehicletype2 As String
    Dim rpdateout2 As String
    Dim rpreturndate2 As String
    Dim rpplace_time2 As String
    Dim rpagreed As String
    Dim rpagreed2 As String
    Dim rpinsurance2 As String
    Dim rptotal2 As String
    Dim rptotalcharge2 As String
    Dim rplessdeposit2 As String
    Dim rpreturn2 As String
    Dim rpdamage2 As String
    Dim rpgrandtotal2 As String
    Dim rpsignature2 As String
    Dim rpdeliverer2 As String
    Dim rpgrandtotal As String
    Dim rpdescription1_1 As String
    Dim rpdescription1_2 As String
    Dim rpdescription2_1 As String
    Dim rpdescription2_2 As String
    Dim rpdescription3_1 As String
    Dim rpdescription3_2 As String
    Dim rpnote As String
    Dim rpagreement1 As String
    Dim rpagreement2 As String
    Dim rptext8 As String
    Dim rptext11 As String
    Dim rpvat As String
    Dim rptax As String
    Dim rptDemo As String
    Dim rptDemoDetails As String
    ''' <summary>
    ''' chClass and strBookingNumber are the two parts of strClassID split in the double-click
    ''' handler. strClassID itself is the full Cont_ID used in the report's record selection.
    ''' </summary>
    Dim chClass As Char
    Dim strBookingNumber As String
    Dim strClassID As String
End Class
