' Loads localized text for the main window's menus, toolbar, tabs, labels and popup items from a
' Strings.resources file, then builds the reservation planner when the form loads. mainForm_Load
' calls LoadResource first, so the translated toolbar captions, messages and car-type caption are
' in place before the Grid is created and drawn. It then reads the car list, draws the planner and
' car rows on monthTab, and loads contracts and bookings. Last, it works out the database path and
' calls bindBusiness, which copies the first business row into form-level fields. Fields such as
' year, month, grd, dsCar and objCon are state shared across the partial class.
Option Strict Off
Option Explicit On 
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.io
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Closes the main window through the normal Close path, so closing events fire as they would
    ''' for the title-bar close button.
    ''' </summary>
    Private Sub miExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExit.Click
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Shows the configuration form modally; the main form is blocked until it closes, and the
    ''' dialog result is not checked.
    ''' </summary>
    Private Sub miConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miConfiguration.Click
        Dim frmConfig As New frmConfiguration
        frmConfig.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fills ToolBarButtons and messages with English defaults, then overrides them and the control
    ''' captions with entries from Strings.resources. Keys are upper-cased before matching, so
    ''' "miExit" and "MIEXIT" reach the same case. Keys with no matching case are ignored, and a
    ''' control whose key is absent keeps its designer text. If a key appears twice, the entry
    ''' enumerated later wins.
    ''' </summary>
    Public Function LoadResource()

        ' ReDim with upper bound 16 gives 17 slots (0 to 16); only 0 to 15 receive default
        ' captions here, and the Select below writes those same indices.
        ReDim ToolBarButtons(16)
        ToolBarButtons(0) = "New"
        ToolBarButtons(1) = "Edit"
        ToolBarButtons(2) = "Invoice"
        ToolBarButtons(3) = "Unlock"
        ToolBarButtons(4) = "Cut"
        ToolBarButtons(5) = "Copy"
        ToolBarButtons(6) = "Paste"
        ToolBarButtons(7) = "Delete"
        ToolBarButtons(8) = "Prev Year"
        ToolBarButtons(9) = "This Month"
        ToolBarButtons(10) = "Next Year"
        ToolBarButtons(11) = "Print"
        ToolBarButtons(12) = "Sort Asc"
        ToolBarButtons(13) = "Sort Desc"
        ToolBarButtons(14) = "Find Fast"
        ToolBarButtons(15) = "Lock"
        ' Upper bound 5 gives six slots; only 0 and 1 get defaults, while slots 2 and 3 are filled
        ' only if the resource file supplies MSGASKDELETE and MSGDELETE.
        ReDim messages(5)
        messages(0) = "Vehicle Not Returned..."
        messages(1) = "Overlapping Reservation is not Allowed..."

        Dim iRetValue As Integer
        Dim sFileName As String
        sFileName = "Strings"
        Dim rStrings As Resources.ResourceReader

        ' Runs before the existence check below; localized text is applied only when
        ' Strings.resources exists, relative to the current working directory, once this call
        ' returns.
        iRetValue = TextToResource.Read("Strings")

        Dim rdData As System.Collections.DictionaryEntry
        Dim eEnumerator As System.Collections.IDictionaryEnumerator
        Dim upKey As String
        ' When the file is missing, the form keeps its designer text and the English defaults set
        ' above.
        If System.IO.File.Exists(sFileName & ".resources") Then

            rStrings = New Resources.ResourceReader(sFileName & ".resources")

            eEnumerator = rStrings.GetEnumerator

            Dim eEnumerator1 As System.Collections.IDictionaryEnumerator

            eEnumerator1 = rStrings.GetEnumerator
            ' Walks every entry once, dispatching each one by its upper-cased key.
            Do While eEnumerator1.MoveNext()
                rdData = eEnumerator1.Current
                upKey = rdData.Key.ToString.ToUpper
                Select Case upKey
                    Case "FORM1"
                        Me.Text = rdData.Value.ToString
                    Case "ADMINMENU"
                        AdminMenu.Text = rdData.Value.ToString
                    Case "MICONFIGURATION"
                        miConfiguration.Text = rdData.Value.ToString
                    Case "MIVEHICLE"
                        miVehicle.Text = rdData.Value.ToString
                    Case "MIPARTNER"
                        miPartner.Text = rdData.Value.ToString
                    Case "MIPURGE"
                        miPurge.Text = rdData.Value.ToString
                    Case "MIEXIT"
                        miExit.Text = rdData.Value.ToString
                    Case "EDITMENU"
                        EditMenu.Text = rdData.Value.ToString
                    ' The resource key must use one of these spellings for the menu text to be
                    ' replaced.
                    Case "MINEWRESERVATION", "MINEWRESEVVATION"
                        miNewReservation.Text = rdData.Value.ToString

                    Case "MIISSUEVEHICLE"
                        miIssueVehicle.Text = rdData.Value.ToString
                    Case "MIRECEIVEVEHICLE"
                        miReceiveVehicle.Text = rdData.Value.ToString
                    Case "MIEDITRESERVATION"
                        miEditReservation.Text = rdData.Value.ToString
                    Case "MICUTRESERVATION"
                        miCutReservation.Text = rdData.Value.ToString
                    Case "MIPASTERESERVATION"
                        miPasteReservation.Text = rdData.Value.ToString
                    Case "MIDELETERESERVATION"
                        miDeleteReservation.Text = rdData.Value.ToString
                    Case "MIEXPENSE"
                        miExpense.Text = rdData.Value.ToString
                    Case "MITRANSACTIONS"
                        miTransactions.Text = rdData.Value.ToString
                    Case "REPORTMENU"
                        ReportMenu.Text = rdData.Value.ToString
                    Case "MITODAYISSUE"
                        miTodayIssue.Text = rdData.Value.ToString
                    Case "MIRENTEDOUT"
                        miRentedOut.Text = rdData.Value.ToString
                    Case "MITODAY_RETURN"
                        miToday_Return.Text = rdData.Value.ToString
                    Case "MIINCOME_PERCAR"
                        miIncome_perCar.Text = rdData.Value.ToString
                    Case "MIINCOMECLASS"
                        miIncomeClass.Text = rdData.Value.ToString
                    Case "MIANUALINCOME_EXPENSE"
                        miAnualIncome_Expense.Text = rdData.Value.ToString
                    Case "MIBOOKINGEXIST"
                        miBookingExist.Text = rdData.Value.ToString
                    Case "MIDAILYSTATS"
                        miDailyStats.Text = rdData.Value.ToString
                    Case "MIDAILYEXPENSE"
                        miDailyExpense.Text = rdData.Value.ToString
                    Case "MIDAILYINCOME"
                        miDailyIncome.Text = rdData.Value.ToString
                    Case "MICARDPAYMENTS"
                        miCardPayments.Text = rdData.Value.ToString
                    Case "MIPARTNERCOMMISSION"
                        miPartnerCommission.Text = rdData.Value.ToString
                    Case "MIBOOKINGSLIST"
                        miBookingsList.Text = rdData.Value.ToString
                    Case "MIEDITCUSTOMER"
                        miEditCustomer.Text = rdData.Value.ToString
                    Case "YEARMENU"
                        YearMenu.Text = rdData.Value.ToString
                    Case "MINEXTYEAR"
                        miNextYear.Text = rdData.Value.ToString
                    Case "MIPREVYEAR"
                        miPrevYear.Text = rdData.Value.ToString
                    Case "MICURRENTMONTH"
                        miCurrentMonth.Text = rdData.Value.ToString
                    Case "VIEWMENU"
                        ViewMenu.Text = rdData.Value.ToString
                    Case "MITOGGLETOOLBAR"
                        miToggleToolBar.Text = rdData.Value.ToString
                    Case "MITOGGLESTATUSBAR"
                        miToggleStatusBar.Text = rdData.Value.ToString
                    Case "HELPMENU"
                        HelpMenu.Text = rdData.Value.ToString
                    Case "MIHELP"
                        miHelp.Text = rdData.Value.ToString
                    Case "MIABOUT"
                        miAbout.Text = rdData.Value.ToString
                    ' Toolbar keys update both the button's Text and the matching ToolBarButtons
                    ' slot, so code that reads captions from the array sees the localized value.
                    ' Each key writes the same index that holds its English default, e.g.
                    ' TOOLBARBUTTONPRINT writes slot 11.
                    Case "TOOLBARBUTTONNEW"
                        ToolBarButtonNew.Text = rdData.Value.ToString
                        ToolBarButtons(0) = rdData.Value.ToString
                    Case "TOOLBARBUTTONEDIT"
                        ToolBarButtonEdit.Text = rdData.Value.ToString
                        ToolBarButtons(1) = rdData.Value.ToString
                    Case "TOOLBARBUTTONINVOICE"
                        ToolBarButtonInvoice.Text = rdData.Value.ToString
                        ToolBarButtons(2) = rdData.Value.ToString
                    ' Unlike the other toolbar cases, the lock caption goes only into
                    ' ToolBarButtons(15) and sets no control's text, so anything that shows it
                    ' must read the array.
                    Case "TOOLBARBUTTONLOCK"
                        ToolBarButtons(15) = rdData.Value.ToString
                    Case "TOOLBARBUTTONUNLOCK"
                        ToolBarButtonUnlock.Text = rdData.Value.ToString
                        ToolBarButtons(3) = rdData.Value.ToString
                    Case "TOOLBARBUTTONCUT"
                        ToolBarButtonCut.Text = rdData.Value.ToString
                        ToolBarButtons(4) = rdData.Value.ToString
                    Case "TOOLBARBUTTONCOPY"
                        ToolBarButtonCopy.Text = rdData.Value.ToString
                        ToolBarButtons(5) = rdData.Value.ToString
                    Case "TOOLBARBUTTONPASTE"
                        ToolBarButtonPaste.Text = rdData.Value.ToString
                        ToolBarButtons(6) = rdData.Value.ToString
                    Case "TOOLBARBUTTONDELETE"
                        ToolBarButtonDelete.Text = rdData.Value.ToString
                        ToolBarButtons(7) = rdData.Value.ToString
                    Case "TOOLBARBUTTONPREVYEAR"
                        ToolBarButtonPrevYear.Text = rdData.Value.ToString
                        ToolBarButtons(8) = rdData.Value.ToString
                    Case "TOOLBARBUTTONTHISMONTH"
                        ToolBarButtonThisMonth.Text = rdData.Value.ToString
                        ToolBarButtons(9) = rdData.Value.ToString
                    Case "TOOLBARBUTTONNEXTYEAR"
                        ToolBarButtonNextYear.Text = rdData.Value.ToString
                        ToolBarButtons(10) = rdData.Value.ToString
                    Case "TOOLBARBUTTONPRINT"
                        ToolBarButtonPrint.Text = rdData.Value.ToString
                        ToolBarButtons(11) = rdData.Value.ToString
                    Case "TOOLBARBUTTONSORTASC"
                        ToolBarButtonSortAsc.Text = rdData.Value.ToString
                        ToolBarButtons(12) = rdData.Value.ToString
                    Case "TOOLBARBUTTONSORTDESC"
                        ToolBarButtonSortDesc.Text = rdData.Value.ToString
                        ToolBarButtons(13) = rdData.Value.ToString
                    Case "TOOLBARBUTTONFINDFAST"
                        ToolBarButtonFindFast.Text = rdData.Value.ToString
                        ToolBarButtons(14) = rdData.Value.ToString
                    Case "TABPAGE1"
                        TabPage1.Text = rdData.Value.ToString
                    Case "TABPAGE2"
                        TabPage2.Text = rdData.Value.ToString
                    Case "TABPAGE3"
                        TabPage3.Text = rdData.Value.ToString
                    Case "TABPAGE4"
                        TabPage4.Text = rdData.Value.ToString
                    Case "TABPAGE5"
                        TabPage5.Text = rdData.Value.ToString
                    Case "TABPAGEJANUARY"
                        tabpageJanuary.Text = rdData.Value.ToString
                    Case "TABPAGEFEBRUARY"
                        tabpageFebruary.Text = rdData.Value.ToString
                    Case "TABPAGEMARCH"
                        tabpageMarch.Text = rdData.Value.ToString
                    Case "TABPAGEAPRIL"
                        tabpageApril.Text = rdData.Value.ToString
                    Case "TABPAGEMAY"
                        tabpageMay.Text = rdData.Value.ToString
                    Case "TABPAGEJUNE"
                        tabpageJune.Text = rdData.Value.ToString
                    Case "TABPAGEJULY"
                        tabpageJuly.Text = rdData.Value.ToString
                    Case "TABPAGEAUGUST"
                        tabpageAugust.Text = rdData.Value.ToString
                    Case "TABPAGESEPTEMBER"
                        tabpageSeptember.Text = rdData.Value.ToString
                    Case "TABPAGEOCTOBER"
                        tabpageOctober.Text = rdData.Value.ToString
                    Case "TABPAGENOVEMBER"
                        tabpageNovember.Text = rdData.Value.ToString
                    Case "TABPAGEDECEMBER"
                        tabpageDecember.Text = rdData.Value.ToString
                    Case "SP1"
                        Sp1.Text = rdData.Value.ToString
                    Case "LBLSELECTDATE1"
                        lblSelectDate1.Text = rdData.Value.ToString
                    Case "LBLSELECTDATE2"
                        lblSelectDate2.Text = rdData.Value.ToString
                    Case "LBLFROMDATE"
                        lblFromDate.Text = rdData.Value.ToString
                    Case "LBLTODATE"
                        lblTodate.Text = rdData.Value.ToString
                    Case "CBSHOWALL"
                        cbShowAll.Text = rdData.Value.ToString
                    Case "POPNEWRES"
                        popNewRes.Text = rdData.Value.ToString
                    Case "POPEDITRES"
                        popEditRes.Text = rdData.Value.ToString
                    Case "POPCUTRES"
                        popCutRes.Text = rdData.Value.ToString
                    Case "POPCOPYRES"
                        popCopyRes.Text = rdData.Value.ToString
                    Case "POPPASTERES"
                        popPasteRes.Text = rdData.Value.ToString
                    Case "POPDELETERES"
                        popDeleteRes.Text = rdData.Value.ToString
                    Case "POPRECEIVEVEH"
                        popReceiveVeh.Text = rdData.Value.ToString

                    ' These two captions go to form fields rather than controls; strTypeofCar is
                    ' copied to the grid in mainForm_Load, which sees the localized value only
                    ' because LoadResource runs first.
                    Case "STRPRTCOMMISN"
                        strprtCommission = rdData.Value.ToString

                    Case "STRTYPEOFCAR"
                        strTypeofCar = rdData.Value.ToString

                    ' Message keys overwrite slots of the messages array; MSGVEHNOTRETURNED and
                    ' MSGOVERLAPPING replace the English defaults at 0 and 1.
                    Case "MSGVEHNOTRETURNED"
                        messages(0) = rdData.Value.ToString
                    Case "MSGOVERLAPPING"
                        messages(1) = rdData.Value.ToString
                    Case "MSGASKDELETE"
                        messages(2) = rdData.Value.ToString
                    Case "MSGDELETE"
                        messages(3) = rdData.Value.ToString
                End Select
            Loop
            ' Closes the reader together with the file handle it holds.
            rStrings.Close()
        End If

    End Function

    ''' <summary>
    ''' The order of steps matters here: localized text, then date state and layout, then car data,
    ''' grid drawing, contracts, bookings, and finally the database path and business details.
    ''' </summary>
    Private Sub mainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must come first, because it sets strTypeofCar and the toolbar captions that are handed
        ' to the grid and toolbar below.
        LoadResource()
        ' Top padding is the cell size plus 20 pixels; for example, an intSize of 30 gives 50.
        intTopPad = intSize + 20
        ' The planner starts at today's date; year and month drive the status bar, the selected
        ' month tab and the drawing calls.
        year = Date.Now.Year()
        month = Date.Now.Month()
        day = Date.Now.Day()
        ' Sizes monthTab relative to reportsTab: a reportsTab of 1000 by 700 gives a monthTab 790
        ' wide and 670 high, placed at left 210.
        monthTab.Height = reportsTab.Height - 30
        monthTab.Width = reportsTab.Width - 210
        monthTab.Left = 210

        StatusBar1.ShowPanels = True

        StatusBar1.Panels(0).Style = StatusBarPanelStyle.Text
        ' Shows the month name, a hyphen and the year; MonthName uses the current culture's month
        ' names.
        StatusBar1.Panels(0).Text = MonthName(month) & "-" & year


        ' Tab indexes are zero-based while month runs 1 to 12, so month 3 selects index 2, the
        ' third tab.
        monthTab.SelectedIndex = month - 1

        ' Resets the displacement and width-change counters to zero before any drawing.
        intDisplacement_X = 0
        intDisplacement_Y = 0
        intChangeInWidth = 0
        intLossInWidth = 0

        ' SelectCar must run before the row count is read; i, the row count of dsCar's first
        ' table, is passed to both drawPlaner calls.
        SelectCar()
        Dim i As Integer = 0
        Dim j As Integer
        Dim l As Integer = 0
        i = dsCar.Tables(0).Rows.Count
        clrbackColor = Color.LightSkyBlue
        clrForeColor = Color.Black

        ' The grid is given its layout and colors before drawing; Top and Left both use
        ' intLeftPad.
        grd = New Grid()
        grd.strTypeofCar = strTypeofCar
        grd.Top = intLeftPad
        grd.Left = intLeftPad
        grd.TopPad = intTopPad
        grd.Size = intSize
        grd.CarWidth = intCarWidth
        grd.Font = fnt
        grd.bkColor = clrbackColor
        grd.ForeColor = clrForeColor

        ' Draws the planner twice with the same arguments except the last flag, False and then
        ' True; only the second call's return value is kept in l.
        grd.drawPlaner(monthTab, year, i, Popup, False)

        l = grd.drawPlaner(monthTab, year, i, Popup, True)


        ' Colors are switched after the planner is drawn, so drawcar renders with a violet
        ' background and yellow text while the planner keeps LightSkyBlue and black.
        grd.bkColor = Color.Violet
        grd.ForeColor = Color.Yellow
        grd.drawcar(monthTab, year, dsCar)
        ' Contracts are selected before bookings are drawn, after the car rows are in place.
        SelectContract()
        drawBookings()
        tempLabel = New Label
        tempLabel.Name = "1-2-3"

        AddScrollBars(monthTab)
        ' The toolbar button at index 11 starts disabled.
        ToolBar1.Buttons(11).Enabled = False
        ' Builds the executable's folder by splitting on backslashes and rejoining every segment
        ' but the last, which is the file name, each followed by a backslash. For example,
        ' C:\App\rent.exe splits into C:, App and rent.exe, and the loop yields C:\App\ before the
        ' database file name is appended.
        path = Application.ExecutablePath
        Dim strPath As String() = Split(path, "\")
        ' In VB, Nothing concatenated with a string acts as an empty string, so the loop builds
        ' the path from scratch.
        path = Nothing
        For j = 0 To strPath.GetUpperBound(0) - 1
            path = path + strPath(j) & "\"
        Next
        path = path + "\DB_CRM.mdb"
        ' Runs last, after the database path has been set.
        bindBusiness()
    End Sub
    ''' <summary>
    ''' Reads business contact details from mst_business into form fields. Only the first row is
    ''' used, and any field whose column is DBNull keeps its previous value. When the table has no
    ''' rows, nothing changes.
    ''' </summary>
    Function bindBusiness()
        objCon.Query = "Select business_name,address,tel_no1,tel_no2,tel_no3,Fax_no,Email from mst_business"
        Dim dsBusiness As New DataSet
        dsBusiness = objCon.CRM_Find
        If dsBusiness.Tables(0).Rows.Count > 0 Then
            ' The column names here differ in case from the query (email and Email); DataRow
            ' lookup by name falls back to case-insensitive matching, so they resolve.
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("business_name")) Then
                bname = dsBusiness.Tables(0).Rows(0).Item("business_name")
            End If
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("email")) Then
                email = dsBusiness.Tables(0).Rows(0).Item("email")
            End If
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("address")) Then
                addrs = dsBusiness.Tables(0).Rows(0).Item("address")
            End If
            ' Up to three phone numbers are joined with commas, skipping nulls, and comma records
            ' whether phone already holds a number. For example, Tel_No1 null, Tel_No2 "111" and
            ' Tel_No3 "222" give "111,222".
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("Tel_No1")) Then
                phone = dsBusiness.Tables(0).Rows(0).Item("Tel_No1")
                ' This method only sets comma to True and does not reset it on entry, so its value
                ' on entry also affects how the numbers are joined.
                comma = True
            End If
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("Tel_No2")) Then
                If comma Then
                    phone = phone & "," & dsBusiness.Tables(0).Rows(0).Item("Tel_No2")
                Else
                    phone = dsBusiness.Tables(0).Rows(0).Item("Tel_No2")
                End If
                comma = True

            End If
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("Tel_No3")) Then
                If comma Then
                    phone = phone & "," & dsBusiness.Tables(0).Rows(0).Item("Tel_No3")
                Else
                    phone = dsBusiness.Tables(0).Rows(0).Item("Tel_No3")
                End If

            End If
            ' The query names this column Fax_no; the lookup by fax_No still resolves because name
            ' matching falls back to ignoring case.
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0).Item("fax_No")) Then
                fax = dsBusiness.Tables(0).Rows(0).Item("fax_No")
            End If

        End If

    End Function
End Class
