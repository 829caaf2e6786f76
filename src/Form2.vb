' Builds a printable rental agreement and opens it in a report viewer window. When the form loads,
' it fills a set of label strings with built-in defaults and then replaces any of them found in
' the rptStrings.resources file. It also works out the path of the DB_CRM.mdb database in the
' executable's folder. bindReport then runs a join of contracts, customers and cars, binds the
' result to a new CRSample report, and pushes the label strings into report parameters and named
' text objects. The label fields and path are shared class state, so both must be set before f2
' builds the report.
Option Strict Off
Option Explicit On 
Imports System.Data.oledb
Partial Public Class Form2

    ''' <summary>
    ''' Standard designer constructor; all report work happens later in the Load handler, not here.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Full path to DB_CRM.mdb, built in Form2_Load and used by bindReport as the location of the
    ''' report's three tables; it stays empty until the form has loaded.
    ''' </summary>
    Private path As String = ""
    ''' <summary>
    ''' Holds the rows returned for the join query in bindReport, which are then set as the report's
    ''' data source.
    ''' </summary>
    Private ds As DataSet
    Private objCon As connect
    Dim strOrder As String
    Dim sqlqry As String
    ''' <summary>
    ''' A new report instance is created on every bindReport call; f2 hands that instance to the
    ''' viewer.
    ''' </summary>
    Dim rpt As CRSample
    ''' <summary>
    ''' Report labels and texts: set to defaults by SetAgreementDefaults, possibly replaced from rptStrings.resources
    ''' in LoadResource, then passed to the report by bindReport.
    ''' </summary>
    Dim heading As String
    Dim clas As String
    Dim number As String
    Dim class1 As String
    Dim number1 As String
    Dim renter As String
    Dim address As String
    Dim passport As String
    Dim licence As String
    Dim localaddress As String
    Dim compname As String
    Dim activity As String



    ''' <summary>
    ''' These four go to the report parameters text1 to text4, not to the report's text objects
    ''' named Text1 to Text4; the object named Text3, for example, receives description1_1.
    ''' </summary>
    Dim text1 As String
    Dim text2 As String
    Dim text3 As String
    Dim text4 As String

    Dim addriver As String
    Dim licence2 As String
    Dim vehicleno As String
    Dim vehicletype As String
    Dim dateout As String
    Dim returndate As String
    Dim place_time As String
    Dim insurance As String
    Dim total As String
    Dim totalcharge As String
    Dim lessdeposit As String
    Dim return1 As String
    Dim damage As String
    Dim signature As String
    Dim deliverer As String

    ''' <summary>
    ''' The fields ending in 2 default to empty strings in SetAgreementDefaults and are sent as
    ''' their own report parameters, so they show nothing unless the resource file supplies a value.
    ''' </summary>
    Dim vehicleno2 As String
    Dim vehicletype2 As String
    Dim dateout2 As String
    Dim returndate2 As String
    Dim place_time2 As String
    Dim agreed As String
    Dim agreed2 As String
    Dim insurance2 As String
    Dim total2 As String
    Dim totalcharge2 As String
    Dim lessdeposit2 As String
    Dim return2 As String
    Dim damage2 As String
    Dim grandtotal2 As String
    Dim signature2 As String
    Dim deliverer2 As String

    Dim grandtotal As String
    ''' <summary>
    ''' The description, note, agreement and text8/text11 fields are not parameters; bindReport
    ''' writes them straight into report text objects looked up by name.
    ''' </summary>
    Dim description1_1 As String
    Dim description1_2 As String
    Dim description2_1 As String
    Dim description2_2 As String
    Dim description3_1 As String
    Dim description3_2 As String

    Dim note As String
    Dim agreement1 As String
    Dim agreement2 As String
    Dim text8 As String
    Dim text11 As String

    ''' <summary>
    ''' Labels for the tax lines; like the other fields, they can be overridden by the RPT1VAT and
    ''' RPT1TAX resource keys.
    ''' </summary>
    Dim vat As String
    Dim tax As String

   

    ''' <summary>
    ''' Order matters here: the label strings and the database path must both be set before f2 runs,
    ''' because bindReport reads both.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---------------------------------------------------------------------------------------------
        Dim i As Integer
        Dim tmp() As String
        LoadResource()

        ' Example: an executable at C:\App\bin\Rent.exe splits into C:, App, bin and Rent.exe; the
        ' loop skips the last element and rebuilds C:\App\bin\, and then another backslash and the
        ' database file name are appended.
        path = Application.ExecutablePath
        tmp = Split(path, "\")
        ' Setting path to Nothing is harmless for the concatenation below, since VB treats Nothing
        ' as an empty string when joining strings with &.
        path = Nothing
        For i = 0 To tmp.GetUpperBound(0) - 1
            path = path & tmp(i) & "\"
        Next
        path = path & "\" & "DB_CRM.mdb"
        '---------------------------------------------------------------------------------------------
        f2()

    End Sub

    ''' <summary>
    ''' Each call runs the query again, builds a new report and opens a new viewer window; Show is
    ''' not modal, so this returns while the viewer stays open.
    ''' </summary>
    Function f2()
        bindReport()
        ''''''''''''''''''''''''''''''''''''''''''''
        'Shows the list of customers in report format
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim frmV As frmReportViewer = New frmReportViewer
        ' The viewer's title is built from this form's own caption.
        frmV.Text = "Rental Management - " & Me.Text & " Report"
        frmV.crv.ReportSource = rpt
        frmV.Show()
    End Function

    ''' <summary>
    ''' Fills the label fields: defaults from SetAgreementDefaults first, then any matching entries from
    ''' rptStrings.resources.
    ''' </summary>
    Function LoadResource()
        ''''''''''''''''''''''''''''''''''''
        'Load language specific strings
        ''''''''''''''''''''''''''''''''
        Dim rsReader As System.Resources.ResourceReader
        Dim de As DictionaryEntry
        Dim idenum As System.Collections.IDictionaryEnumerator

        ' SetAgreementDefaults sets the default strings first. Resource entries only overwrite, so a key missing
        ' from the file, or a missing file, leaves the default in place.
        SetAgreementDefaults()

        TextToResource.Read("rptStrings")
        ' The relative name is resolved against the current working directory, not the executable
        ' folder used for the database.
        If IO.File.Exists("rptStrings.resources") Then
            ' ResourceReader expects a compiled binary .resources file, not plain text.
            rsReader = New System.Resources.ResourceReader("rptStrings.resources")
            idenum = rsReader.GetEnumerator()
            Dim KeyName, KeyValue As String
            For Each de In rsReader
                ' Keys are upper-cased before matching, so rpt1Heading and RPT1HEADING both set
                ' heading; any key not listed below is ignored without error.
                KeyName = de.Key.ToString.ToUpper
                Select Case KeyName
                    Case "RPT1HEADING"
                        heading = de.Value.ToString
                    Case "RPT1CLASS"
                        clas = de.Value.ToString
                    Case "RPT1NUMBER"
                        number = de.Value.ToString
                    Case "RPT1RENTER"
                        renter = de.Value.ToString
                    Case "RPT1ADDRESS"
                        address = de.Value.ToString
                    Case "RPT1PASSPORT"
                        passport = de.Value.ToString
                    Case "RPT1LICENCE"
                        licence = de.Value.ToString
                    Case "RPT1LOCALADDRESS"
                        localaddress = de.Value.ToString
                    Case "RPT1COMPANYNAME"
                        compname = de.Value.ToString
                    Case "RPT1ACTIVITY"
                        activity = de.Value.ToString
                    Case "RPT1ADDRIVER"
                        addriver = de.Value.ToString
                    Case "RPT1LICENCE2"
                        licence2 = de.Value.ToString
                    Case "RPT1VEHICLENO"
                        vehicleno = de.Value.ToString
                    Case "RPT1VEHICLENO2"
                        vehicleno2 = de.Value.ToString
                    Case "RPT1VEHICLETYPE"
                        vehicletype = de.Value.ToString
                    Case "RPT1VEHICLETYPE2"
                        vehicletype2 = de.Value.ToString
                    Case "RPT1DATEOUT"
                        dateout = de.Value.ToString
                    Case "RPT1DATEOUT2"
                        dateout2 = de.Value.ToString

                    Case "RPT1RETURNDATE"
                        returndate = de.Value.ToString
                    Case "RPT1RETURNDATE2"
                        returndate2 = de.Value.ToString
                    Case "RPT1PLACE_TIME"
                        place_time = de.Value.ToString
                    Case "RPT1PLACE_TIME2"
                        place_time2 = de.Value.ToString
                    Case "RPT1AGREED"
                        agreed = de.Value.ToString
                    Case "RPT1AGREED2"
                        agreed2 = de.Value.ToString
                    Case "RPT1INSURANCE"
                        insurance = de.Value.ToString
                    Case "RPT1INSURANCE2"
                        insurance2 = de.Value.ToString

                    Case "RPT1VAT"
                        vat = de.Value.ToString
                    Case "RPT1TAX"
                        tax = de.Value.ToString

                    Case "RPT1TOTAL"
                        total = de.Value.ToString
                    Case "RPT1TOTAL2"
                        total2 = de.Value.ToString
                    Case "RPT1TOTALCHARGE"
                        totalcharge = de.Value.ToString
                    Case "RPT1TOTALCHARGE2"
                        totalcharge2 = de.Value.ToString
                    Case "RPT1LESSDEPOSIT"
                        lessdeposit = de.Value.ToString
                    Case "RPT1LESSDEPOSIT2"
                        lessdeposit2 = de.Value.ToString
                    Case "RPT1RETURN"
                        return1 = de.Value.ToString
                    Case "RPT1RETURN2"
                        return2 = de.Value.ToString
                    Case "RPT1DAMAGE"
                        damage = de.Value.ToString
                    Case "RPT1DAMAGE2"
                        damage2 = de.Value.ToString
                    Case "RPT1SIGNATURE"
                        signature = de.Value.ToString
                    Case "RPT1GRANDTOTAL"
                        grandtotal = de.Value.ToString
                    Case "RPT1GRANDTOTAL2"
                        grandtotal2 = de.Value.ToString
                    Case "RPT1SIGNATURE2"
                        signature2 = de.Value.ToString
                    Case "RPT1DELIVERER"
                        deliverer = de.Value.ToString
                    Case "RPT1DELIVERER2"
                        deliverer2 = de.Value.ToString
                    Case "RPT1DESCRIPTION1_1"
                        description1_1 = de.Value.ToString
                    Case "RPT1DESCRIPTION1_2"
                        description1_2 = de.Value.ToString
                    Case "RPT1DESCRIPTION2_1"
                        description2_1 = de.Value.ToString
                    Case "RPT1DESCRIPTION2_2"
                        description2_2 = de.Value.ToString
                    Case "RPT1DESCRIPTION3_1"
                        description3_1 = de.Value.ToString
                    Case "RPT1DESCRIPTION3_2"
                        description3_2 = de.Value.ToString
                    Case "RPT1TEXT1"
                        text1 = de.Value.ToString
                    Case "RPT1TEXT2"
                        text2 = de.Value.ToString
                    Case "RPT1TEXT3"
                        text3 = de.Value.ToString
                    Case "RPT1TEXT4"
                        text4 = de.Value.ToString
                    Case "RPT1TEXT8"
                        text8 = de.Value.ToString
                    Case "RPT1TEXT11"
                        text11 = de.Value.ToString
                    Case "RPT1NOTE"
                        note = de.Value.ToString
                    Case "RPT1AGREEMENT1"
                        agreement1 = de.Value.ToString
                    Case "RPT1AGREEMENT2"
                        agreement2 = de.Value.ToString

                End Select
            Next
            ' Closing the reader releases the file handle on rptStrings.resources once all entries
            ' have been read.
            rsReader.Close()
        End If

    End Function

    Private Function bindReport()

        ' The inner joins only return contracts that have both a matching customer and a matching
        ' car, and the selected column names are the fields the report layout binds to.
        sqlqry = " SELECT CUSTOMER.Cust_Name, CUSTOMER.Cust_Adrs, CUSTOMER.Cust_PassportNo, CUSTOMER.Cust_DrLicenseNo, CUSTOMER.Cust_LocalAdrs, CONTRACT.Car_Num_Plate, MST_CAR.Car_Type, CONTRACT.Cont_Start, CONTRACT.Cont_end, CONTRACT.place_returned, CONTRACT.time_returned, CONTRACT.Ag_price_Inc, CONTRACT.Insurance, CONTRACT.Total_Charge, CONTRACT.Deposite  FROM   (CONTRACT CONTRACT INNER JOIN CUSTOMER CUSTOMER ON CONTRACT.Cust_ID=CUSTOMER.Cust_ID) INNER JOIN MST_CAR MST_CAR ON CONTRACT.Car_Num_Plate=MST_CAR.Car_Num_Plate"

        objCon = New connect
        ds = New DataSet()
        objCon.Query = sqlqry
        ' The DataSet returned by CRM_Find takes the place of the empty one created just above,
        ' and it becomes the report's data source.
        ds = objCon.CRM_Find()

        rpt = New CRSample
        ' Each table name must match a table defined in CRSample; setting Location points the
        ' report at the database file found next to the executable.
        rpt.Database.Tables("MST_CAR").Location = path
        rpt.Database.Tables("CONTRACT").Location = path
        rpt.Database.Tables("CUSTOMER").Location = path


        ' Parameter names passed below must match the parameter fields defined in CRSample
        ' exactly. class1 and number1 have no resource key, so they always carry the values from
        ' SetAgreementDefaults.
        rpt.SetDataSource(ds)
        rpt.SetParameterValue("heading", heading)
        ' Some parameter names differ from the field names that feed them: class comes from clas,
        ' name from renter, companyname from compname and return from return1, so renaming a field
        ' or a report parameter means updating both sides.
        rpt.SetParameterValue("class", clas)
        rpt.SetParameterValue("number", number)
        rpt.SetParameterValue("class1", class1)
        rpt.SetParameterValue("number1", number1)
        rpt.SetParameterValue("name", renter)
        rpt.SetParameterValue("address", address)
        rpt.SetParameterValue("passport", passport)
        rpt.SetParameterValue("licence", licence)
        rpt.SetParameterValue("localaddress", localaddress)
        rpt.SetParameterValue("companyname", compname)
        rpt.SetParameterValue("activity", activity)
        rpt.SetParameterValue("text1", text1)
        rpt.SetParameterValue("text2", text2)
        rpt.SetParameterValue("text3", text3)
        rpt.SetParameterValue("text4", text4)


        rpt.SetParameterValue("addriver", addriver)
        rpt.SetParameterValue("licence2", licence2)
        rpt.SetParameterValue("vehicleno", vehicleno)
        rpt.SetParameterValue("vehicletype", vehicletype)

        rpt.SetParameterValue("dateout", dateout)

        rpt.SetParameterValue("returndate", returndate)

        rpt.SetParameterValue("place_time", place_time)
        rpt.SetParameterValue("insurance", insurance)

        rpt.SetParameterValue("total", total)
        rpt.SetParameterValue("totalcharge", totalcharge)

        rpt.SetParameterValue("lessdeposit", lessdeposit)
        ' The field is called return1 because Return is a reserved word in VB, but the report
        ' parameter is still named return.
        rpt.SetParameterValue("return", return1)
        rpt.SetParameterValue("damage", damage)
        rpt.SetParameterValue("signature", signature)
        rpt.SetParameterValue("deliverer", deliverer)

        rpt.SetParameterValue("vehicleno2", vehicleno2)
        rpt.SetParameterValue("vehicletype2", vehicletype2)

        rpt.SetParameterValue("dateout2", dateout2)

        rpt.SetParameterValue("returndate2", returndate2)

        rpt.SetParameterValue("place_time2", place_time2)
        rpt.SetParameterValue("agreed", agreed)
        rpt.SetParameterValue("agreed2", agreed2)

        rpt.SetParameterValue("insurance2", insurance2)

        rpt.SetParameterValue("total2", total2)
        rpt.SetParameterValue("totalcharge2", totalcharge2)

        rpt.SetParameterValue("lessdeposit2", lessdeposit2)
        rpt.SetParameterValue("return2", return2)
        rpt.SetParameterValue("damage2", damage2)

        rpt.SetParameterValue("grandtotal2", grandtotal2)
        rpt.SetParameterValue("signature2", signature2)
        rpt.SetParameterValue("deliverer2", deliverer2)

        rpt.SetParameterValue("grandtotal", grandtotal)

        rpt.SetParameterValue("vat", vat)
        rpt.SetParameterValue("tax", tax)

        Dim obj As CrystalDecisions.CrystalReports.Engine.ReportObject
        Dim section As CrystalDecisions.CrystalReports.Engine.Section
        Dim txtSubObj As CrystalDecisions.CrystalReports.Engine.TextObject

        ' This walks every section and every object in the report definition, changing only text
        ' objects whose names appear below; any other text object keeps the text it was designed
        ' with.
        For Each section In rpt.ReportDefinition.Sections

            For Each obj In section.ReportObjects
                Select Case obj.Kind
                    ' Apply only to text objects.
                    Case CrystalDecisions.Shared.ReportObjectKind.TextObject
                        ' Cast the ReportObject as a Text Object.
                        txtSubObj = CType(obj, CrystalDecisions.CrystalReports.Engine.TextObject)


                        ' The mapping between object names and fields is fixed here, for example
                        ' Text9 gets description2_1 and Text14 gets note; if text objects in the
                        ' report are renamed, they silently stop being updated.
                        Select Case txtSubObj.Name
                            Case "Text3"
                                txtSubObj.Text = description1_1
                            Case "Text5"
                                txtSubObj.Text = description1_2
                            Case "Text6"
                                txtSubObj.Text = agreement1
                            Case "Text7"
                                txtSubObj.Text = agreement2
                            Case "Text8"
                                txtSubObj.Text = text8
                            Case "Text9"
                                txtSubObj.Text = description2_1
                            Case "Text10"
                                txtSubObj.Text = description2_2
                            Case "Text11"
                                txtSubObj.Text = text11
                            Case "Text12"
                                txtSubObj.Text = description3_1
                            Case "Text13"
                                txtSubObj.Text = description3_2
                            Case "Text14"
                                txtSubObj.Text = note
                        End Select


                End Select
            Next obj
        Next section
    End Function

    ''' <summary>
    ''' Resets every label field to its built-in text, with the fields ending in 2 set to empty;
    ''' LoadResource calls it first so that any key missing from the resource file still has a value
    ''' when bindReport runs.
    ''' </summary>
    Public Function SetAgreementDefaults()

        heading = "RENTAL AGREEMENT"
        clas = "CLASS"
        number = "NUMBER"
        ' class1 and number1 are fixed sample values printed on the form, and no resource key
        ' changes them.
        class1 = "A"
        number1 = "101"
        renter = "NAME OR RENTER"
        address = "ADDRESS"
        passport = "PASSPORT No"

        licence = "DRIVERS LICENCE"
        localaddress = "LOCAL ADDRESS"

        compname = "COMPANY NAME"
        activity = "ACTIVITY"
        text1 = "A. f M."
        text2 = ""
        text3 = ""
        text4 = "THA"



        addriver = "ADDITIONAL DRIVER"
        licence2 = "DRIVER LICENCE NO"
        vehicleno = "NUMBER OF VEHICLE"
        vehicletype = "MAKE OF VEHICLE"

        dateout = "DATE OUT"

        returndate = "RETURN DATE"

        place_time = "PLACE & TIME OVERTURN"
        insurance = "INSURANCE"

        total = "TOTAL"
        totalcharge = "TOTAL CHARGED"

        lessdeposit = "LESS DEPOSIT"
        return1 = "RETURN"
        return2 = ""
        damage = "DAMAGE"
        signature = "CUSTOMER'S SIGNATURE"
        deliverer = "THE DELIVERER"

        vehicleno2 = ""
        vehicletype2 = ""

        dateout2 = ""

        returndate2 = ""

        place_time2 = ""
        agreed = "THE AGREED RENTAL"
        agreed2 = ""
        insurance2 = ""

        total2 = ""
        totalcharge2 = ""

        lessdeposit2 = ""
        return2 = ""
        damage2 = ""

        grandtotal2 = ""
        signature2 = ""
        deliverer2 = ""

        grandtotal = "GRAND TOTAL"

        ' The pieces are joined with no separator, so each one has to end with a space to keep the
        ' words apart in the printed text.
        description1_1 = "The client lessee is responsible in any case and regardless of " & _
                               "his/her fault for the companies car. If the client, however, accepts " & _
                               "to pay the additional daily cost, as described in the price list, the " & _
                               "company agrees to discharge him/her of any responsibility for damages " & _
                               "their car's might undergo during the validity of the renting. The client, " & _
                               "with his initials, agrees with the policies chosen and pays the according " & _
                               "daily amount. The above discharges are not valid in case the client when " & _
                               "driving the car does not comply with the highway code or the terms of the contract. " & _
                               "The client is not covered if he or she insists on driving with a flat fire, or the " & _
                               "overheat meter lit"
        description1_2 = ""
        ' The dotted gaps are part of the printed text itself and are passed to the Text9 object
        ' unchanged.
        description2_1 = "COLLISSION DAMAGES WAIVER (daily Cost...............euro). " & _
                                "It covers full damages of a value over 450 euro."
        description2_2 = ""
        description3_1 = "FULL DAMAGES WAIVER (daily cost..............euros). It covers full damages."
        description3_2 = ""

        ' This becomes the text of the report object named Text6; agreement2, set just below,
        ' fills Text7.
        agreement1 = "I have read and agreed on terms and conditions on both sides of this rental agreement. " & _
                               "Furthermore accepting my responsibility. I agreed to allow this company to " & _
                               "use my credit card, in which I have signed as a guarantee."
        agreement2 = ""
        text8 = "MIKTH"
        text11 = "MIKTH"

        vat = "V.A.T."
        tax = "TAX"
        ' The note goes to the text object named Text14 and can be overridden by the RPT1NOTE
        ' resource key.
        note = "NOTE: ................................................................................"

    End Function

End Class
