''' <summary>
''' Drives a Windows form for keeping pre-bookings: it lists PRE_BOOKING rows that are not
''' soft-deleted, joined to their Customer rows, in a grid, fills the edit controls from a clicked
''' row, and inserts, updates or soft-deletes records through SQL text passed to a connect object.
''' The field currentOperation decides what Save does: "insert", set by Insert, generates new PBN
''' and CID keys and inserts both rows, while any other value updates the rows named by strPreBookId
''' and strCustID, which a grid click or an insert sets. The date and price text-box handlers chain
''' into each other: the start and end dates set an inclusive day count, a new day count clears both
''' prices, and leaving one price box derives the other price from the day count. Load runs
''' LoadResource first, because every message box reads the messages array it fills. Editable locks
''' or unlocks the group box's own text boxes and buttons as the form moves between browsing and
''' editing.
''' </summary>
Public Class PreBooking
    '************************************************************************************************
    ' Class:     Prebooking
    ' Purpose:   the class is applied to display the window of PreBooking,
    '            read, search, insert, delete and save the records
    '*************************************************************************************************
    ' field definitions
    Dim dtFlag As Boolean = False
    ''' <summary>
    ''' Load replaces this default with the first Business_Id found in MST_Business. The inserts,
    ''' the updates and the key lookups in Save all filter by or write this value, so every record
    ''' the form makes shares it.
    ''' </summary>
    Dim strBusinessID As String = "CRM001"        'Stores the Business ID 
    ''' <summary>
    ''' Customer key used by the update branch of Save. It is generated by IDString on insert, or
    ''' taken from the clicked grid row and then from the Customer row that carries the same
    ''' PreBook_ID.
    ''' </summary>
    Dim strCustID As String = ""                  'Stores a single CustomerID
    ''' <summary>
    ''' Set by a grid click or by key generation on insert. Save's update branch and Delete act on
    ''' whichever booking it names last.
    ''' </summary>
    Dim strPreBookId As String = ""               'Single variable holding the Booking ID
    Dim strPartnrID As String = ""
    Dim strCustPhone As String = ""
    Dim strCustName As String = ""
    ''' <summary>
    ''' Holds the number IDString computes for the next key: 8 after a last key ending in 0007, or 1
    ''' when the table has no rows.
    ''' </summary>
    Dim intRowCount As Integer = 0                    'It stores the rowcount of the dataset
    'reference variables
    Dim objCon As connect
    ''' <summary>
    ''' Holds the latest lookup result. IDString reads the last row of its first table, so Save must
    ''' reload it with the matching key query just before each IDString call.
    ''' </summary>
    Dim ds As DataSet
    ''' <summary>
    ''' Backs the grid. dgPreBooking_Click checks its row count, and the grid's column positions
    ''' follow the SELECT order used to fill it.
    ''' </summary>
    Dim dsBooking As DataSet
    ''' <summary>
    ''' Holds "nothing", "edit" or "insert". Only "insert" makes Save insert; any other value sends
    ''' a valid Save down the update branch.
    ''' </summary>
    Dim currentOperation As String = "nothing"
    ''' <summary>
    ''' LoadResource gives it 16 slots, of which indexes 0 to 13 get text. Handlers show these
    ''' messages by fixed index, so the indexes must match the key cases in LoadResource.
    ''' </summary>
    Dim messages() As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    '*************************************************************************************************
    ' Sub:       btnExit_Click
    ' Purpose:   closes the Window of PreBooking 
    ' Arguments: sender - Contains a reference to the control that raised the event.  
    '            It's a standard parameter, which exists in most click events. 
    '            e - This is 'targeted' toward types of events.The EventArgs parameter is 
    '            special because it's an EventArgs object which contains a bunch of 
    '            events associated with a particular class of events.  
    '*************************************************************************************************
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()

    End Sub

    '**************************************************************************************************************************
    '                'btnStdate_Click' Event Procedure 
    'Purpose of the Procedure: To open the dialog box for entering the start date of Booking
    '**************************************************************************************************************************
    Private Sub btnStdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStdate.Click
        ' Opens the calendar modally. A Yes result means a date was picked, and its text is read
        ' from the dialog's Label1 into txtStart, which triggers the date checks in
        ' txtStart_TextChanged.
        Dim dlg As New myCalendar()
        Dim dResult As DialogResult = dlg.ShowDialog(Me)
        If (dResult = DialogResult.Yes) Then
            txtStart.Text = dlg.Label1.Text
        End If
        ' Forms shown with ShowDialog are not disposed when they close, so the dialog is released
        ' here after its label has been read.
        dlg.Dispose()

    End Sub
    '**********************************************************************************************
    '             Sub     : btnEdit_Click
    'Purpose of the Performs the edit functionality of PreBooking
    'Variables Used:
    '   Variable Name      Data Type           Purpose           Scope
    '   sender             Sender Object       Method            Procedure
    '   e                  Event Object        Method            Procedure
    '**********************************************************************************************
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        'Private variable set to edit
        currentOperation = "edit"
        'set true is passed the method is disabled 
        ' to enable false should be passed
        Editable(gboxBookInfo, False)
        ' With currentOperation set to "edit", the Save enabled here runs the update branch
        ' against the booking chosen in the grid.
        btnEdit.Enabled = False
        btnSave.Enabled = True

    End Sub

    '*************************************************************************************************
    ' Sub:       PreBooking_Load
    ' Purpose:   displays the BookingID in the textbox and fills the DataBase to the DataGrid
    ' Arguments: sender - Contains a reference to the control that raised the event.  
    '            It's a standard parameter, which exists in most click events. 
    '            e - This is 'targeted' toward types of events.The EventArgs parameter is 
    '            special because it's an EventArgs object which contains a bunch of 
    '            status associated with a particular class of events.  
    '*************************************************************************************************
    Private Sub PreBooking_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'reading and loading from the message file

        LoadResource()
        'Read BusinessID
        objCon = New connect()
        ' LoadResource has already run by this point, so messages exist before any query or
        ' handler needs them. Only the first business row is used; when there are no rows, the
        ' CRM001 default stays.
        objCon.Query = "Select Business_Id from MST_Business "
        ds = New DataSet()
        ds = objCon.CRM_Find
        If ds.Tables(0).Rows.Count > 0 Then
            strBusinessID = ds.Tables(0).Rows(0).Item(0)
        End If

        ' The list shows only bookings with Del_Flag N that have a matching Customer row.
        ' dgPreBooking_Click reads columns 0 to 12 by position in this SELECT order, and the same
        ' text is repeated in Save and Delete, so all copies must stay alike.
        objCon.Query = " Select b.PreBook_ID as [Booking ID]," + _
                              "Car_type as [Car Type], " + _
                              "PreBook_Date as [Booking On], " + _
                              "c.Cust_Name as Customer," + _
                              "PreBook_Type as Type, " + _
                              "PreBook_Start as [Start Date], " + _
                              " PreBook_End as [End Date], " + _
                              "AgPrice_Period  as [Agreed Price], " + _
                              "AgPrice_Day as [Price/Day], " + _
                              " Delivery_Place as [DeliveryPlace]," + _
                              "Delivery_Time as [Time]," + _
                              "b.prtnr_ID,b.Cust_Id As [Cust ID] " + _
        "FROM PRE_BOOKING b, Customer c " + _
        "WHERE b.Cust_Id = c.Cust_Id and  b.Del_Flag = 'N' "
        dsBooking = New DataSet()
        dsBooking = objCon.CRM_Find()
        ' The grid binds to the first table of the result, and dgPreBooking_Click reads that
        ' table's row count through dsBooking.
        dgPreBooking.DataSource = dsBooking.Tables(0)
        'Load the current date on to the Date textbox
        txtdate.Text = Date.Today.ToShortDateString

        'disabling Save,  Edit & Delete buttons
        btnSave.Enabled = False
        ' Nothing is selected yet, so Edit and Delete stay off until a grid row is clicked.
        ' Editable with True then locks the group box's text boxes and buttons.
        btnEdit.Enabled = False
        btnDelete.Enabled = False
        'disabling groupbox
        Editable(gboxBookInfo, True)

        ' set default time
        dtpTime.Text = "00:00:00"
        'retrieving Car Types from Car table for the combobox
        objCon.Query = "Select distinct Car_type from MST_CAR Where Del_Flag = 'N'"
        ' DISTINCT keeps one combo entry per car type even when several cars share that type. The
        ' combo text is what Save stores in Car_type.
        Dim ds4 As New DataSet
        ds4 = objCon.CRM_Find()
        If ds4.Tables(0).Rows.Count > 0 Then
            For i As Integer = 0 To ds4.Tables(0).Rows.Count - 1
                cboxCarType.Items.Add(ds4.Tables(0).Rows(i).Item(0))
            Next
        End If

        'retrieving Partners from Partners table for the combobox
        objCon.Query = "Select prtnr_ID,prtnr_Name,prtnr_Commisn from MST_PARTNER where Del_Flag  = 'N'"
        ds4 = New DataSet
        ds4 = objCon.CRM_Find()
        If ds4.Tables(0).Rows.Count > 0 Then
            For i As Integer = 0 To ds4.Tables(0).Rows.Count - 1
                ' Each item reads "[id]  name". Save and dgPreBooking_Click recover the partner ID
                ' as the six characters after the opening bracket, so they depend on this format
                ' and a six-character ID, as in "[AB1234]  name" giving AB1234.
                cboxPartner.Items.Add("[" & ds4.Tables(0).Rows(i).Item(0) & "]  " & ds4.Tables(0).Rows(i).Item(1))
            Next
        End If

    End Sub

    '**************************************************************************************************************************
    '                'btnEnDate_Click' Event Procedure 
    'Purpose of the Procedure: To open the dialog box for entering the End date of Booking
    '**************************************************************************************************************************
    Private Sub btnEnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnDate.Click

        'If Start date is not selected show messagebox
        If txtStart.Text = "" Then
            ' No end date can be picked until a start date exists, because txtEnd_TextChanged
            ' parses txtStart without checking it for empty text.
            MessageBox.Show(messages(0))
        Else
            Dim dlg As New myCalendar()
            Dim dResult As DialogResult = dlg.ShowDialog(Me)
            If (dResult = DialogResult.Yes) Then
                ' Setting txtEnd fires txtEnd_TextChanged, which checks the order of the dates and
                ' fills the day count.
                txtEnd.Text = dlg.Label1.Text
            End If
            dlg.Dispose()
        End If

    End Sub

    '*************************************************************************************************
    ' Function:  IDString 
    ' Purpose:   Sets the ID of the Booking
    ' Arguments: sender - Contains the number of rows in the dataset and length of the ID
    '*************************************************************************************************
    Public Function IDString(ByVal count As Integer, ByVal digits As Integer)
        ' Builds the numeric suffix of the next key from the shared ds field. That field must hold
        ' the key column sorted by length and then value, so that its last row is the highest key.
        ' count is that row count, and digits + 1 is the minimum width of the result.
        Dim zeros As String = ""
        Dim temp As String
        Dim intLen As Integer
        Dim j As Integer
        ' get the last id number from the dataset 
        If count = 0 Then
            ' An empty table starts numbering at 1, and the loop below then adds digits zeros,
            ' giving 0001 when digits is 3.
            intLen = 1
            intRowCount = 1
        Else
            ' Takes the last key, drops its first three characters (the PBN or CID prefix) and
            ' adds one: PBN0007 gives 7 and then 8.
            temp = ds.Tables(0).Rows(count - 1).Item(0)
            temp = temp.Substring(3)
            intRowCount = Integer.Parse(temp) + 1
            temp = intRowCount.ToString()
            intLen = temp.Length
        End If
        ' Pads to digits + 1 characters. With digits at 3, 8 gets three zeros (0008), 10 gets two
        ' (0010), and 1000 or more gets none, so keys only grow past four digits. Sorting by
        ' length first keeps those longer keys last.
        For j = intLen To digits
            zeros = zeros + "0"
        Next
        ' Appends the number after the zeros; Insert at the end of the string works like
        ' concatenation.
        zeros = zeros.Insert(zeros.Length, intRowCount)
        Return zeros
    End Function

    '*************************************************************************************************
    ' Sub:       btnSave_Click
    ' Purpose:   Does the save operation of the pre Booking.
    ' Arguments: sender - Contains a reference to the control that raised the event.  
    '            It's a standard parameter, which exists in most click events. 
    '            e - This is 'targeted' toward types of events.The EventArgs parameter is 
    '            special because it's an EventArgs object which contains a bunch of 
    '            events associated with a particular class of events.  
    ' Variables used:
    '            Variable Name        Data Type           Purpose                          Scope
    '            validflag            Boolean             Stores the status of data       Local
    '                                                      provided
    '            bookType             String              Stores the Booking type value   Local    
    '*************************************************************************************************
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Single quotes in these free-text fields become backquotes before the SQL is built, so a
        ' typed quote cannot end a string literal early. The replacement also shows in the boxes
        ' themselves.
        txtCustomer.Text = txtCustomer.Text.Replace("'", "`")
        txtDlvplace.Text = txtDlvplace.Text.Replace("'", "`")
        txtPhone.Text = txtPhone.Text.Replace("'", "`")
        Dim validflag As Boolean = False               'for checking validations
        Dim bookType As String                         'Declare Variable for holding booktype values
        Dim msgString As String = ""                   'Declare Variable for messages
        Dim strSql As String = ""
        ' The checks run in order, and the first failure picks the message. Both prices must pass
        ' CheckInput.isRational with a limit of 99999.99.
        If Trim(txtStart.Text) = "" Then
            msgString = messages(8)
        ElseIf Trim(txtEnd.Text) = "" Then
            msgString = messages(9)
        ElseIf cboxCarType.SelectedIndex = -1 Then
            msgString = messages(10)
        ElseIf Trim(txtCustomer.Text) = "" Then
            msgString = messages(11)
        ElseIf CheckInput.isRational(txtPeriodPrice.Text, 99999.99) = False Then
            msgString = messages(12)
        ElseIf CheckInput.isRational(txtDayPrice.Text, 99999.99) = False Then
            msgString = messages(13)
        Else
            ' On success, Edit and Delete come back on and the group is locked before the database
            ' work below runs.
            validflag = True
            btnEdit.Enabled = True
            btnDelete.Enabled = True
            btnSave.Enabled = False
            Editable(gboxBookInfo, True)
        End If
        objCon = New connect()
        'Initialise bookType
        bookType = ""

        ' The stored type is the caption of the chosen radio button, so captions replaced by
        ' LoadResource change the stored value. dgPreBooking_Click compares against the Paid
        ' caption in the same way.
        If rbtnPaid.Checked = True Then
            bookType = rbtnPaid.Text
        Else : bookType = rbtnUnPaid.Text
        End If

        Dim strDlvTime As String
        ' Delivery time is saved as a full date with the fixed day 01-01-1900, so only the time
        ' part from dtpTime carries meaning. CDate inside the SQL text is evaluated by the
        ' database.
        strDlvTime = "01-01-1900 " & dtpTime.Text
        ' Insert mode needs validflag. Any other mode falls to the ElseIf below, which also needs
        ' validflag, and a failed check on either path only shows msgString.
        If currentOperation = "insert" Then
            If validflag = True Then

                'Read the Details from PreBooking table 
                objCon.Query = "Select PreBook_ID from PRE_BOOKING where Business_ID = '" + strBusinessID + "' order by Len(PreBook_ID), PreBook_ID"

                ' This query must come straight before IDString, which reads the last row of ds.
                ' Sorting by length and then value puts PBN10000 after PBN9999.
                ds = New DataSet()
                ds = objCon.CRM_Find()

                'Sets the PreBooking ID
                strPreBookId = "PBN"
                strPreBookId += IDString(ds.Tables(0).Rows.Count, 3)

                'Read the Details from Customer table 
                objCon.Query = "Select Cust_ID from CUSTOMER where Business_ID = '" + strBusinessID + "' order by Len(Cust_ID), Cust_ID"
                ' ds is reloaded with Customer keys, so the second IDString call numbers customers
                ' separately from bookings. Each booking gets a new customer row.
                ds = New DataSet()
                ds = objCon.CRM_Find()

                'Sets the Customer ID
                strCustID = "CID"
                strCustID += IDString(ds.Tables(0).Rows.Count, 3)

                'Insert the Details to PREBOOKING Table

                strSql = "Insert into PRE_BOOKING (Business_ID,PreBook_ID,Cust_ID,PreBook_Date,PreBook_Type,Car_type, PreBook_Start,PreBook_End,Delivery_Time "
                If Trim(txtPeriodPrice.Text) <> "" Then
                    strSql += ",AgPrice_Period "
                End If
                If Trim(txtDayPrice.Text) <> "" Then
                    strSql += ",AgPrice_Day"
                End If
                If Trim(txtDlvplace.Text) <> "" Then
                    strSql += ",Delivery_Place"
                End If
                ' A partner counts as given when an item is selected or any text has been typed
                ' into the combo.
                If cboxPartner.SelectedIndex <> -1 Or cboxPartner.Text <> "" Then
                    strSql += ",prtnr_ID"
                End If
                ' Dates are wrapped in CDate inside the SQL so that the database converts the text
                ' from the date boxes. In the car type, quotes are doubled rather than replaced.
                strSql += ") values ('" + strBusinessID + "','" + strPreBookId + "','" + strCustID + "', CDate('" + txtdate.Text + "'),'" + bookType + "','" + cboxCarType.Text.Replace("'", "''") + "',  CDate('" + txtStart.Text + "'),CDate('" + txtEnd.Text + "'),CDate('" + strDlvTime + "') "
                If Trim(txtPeriodPrice.Text) <> "" Then
                    ' Prices go in unquoted as numeric literals, relying on the isRational checks
                    ' above.
                    strSql += "," + txtPeriodPrice.Text + ""
                End If
                If Trim(txtDayPrice.Text) <> "" Then
                    strSql += "," + txtDayPrice.Text + ""
                End If
                If Trim(txtDlvplace.Text) <> "" Then
                    strSql += ",'" + txtDlvplace.Text + "'"
                End If
                If cboxPartner.SelectedIndex <> -1 Or cboxPartner.Text <> "" Then
                    ' Characters 1 to 6 of "[id]  name" are the partner ID, and Substring needs
                    ' the text to be at least seven characters long.
                    strSql += ",'" + cboxPartner.Text.Substring(1, 6).Replace("'", "''") + "' "
                End If
                strSql += ")"

                objCon.nonQuery = strSql
                ' The booking row is written before its customer row, and each carries the other's
                ' key: PRE_BOOKING gets Cust_ID and Customer gets PreBook_Id.
                objCon.CRM_Save()

                strSql = " Insert into Customer (Business_Id,Cust_ID,Cust_Name,PreBook_Id,Del_Flag"
                If Trim(txtPhone.Text) <> "" Then
                    strSql += ",Cust_Phone"
                End If
                ' The new customer is stored with Del_Flag N, and the phone is added only when one
                ' was given.
                strSql += ") Values ( '" + strBusinessID + "','" + strCustID + "', '" + txtCustomer.Text + "', '" + strPreBookId + "','N'"
                If Trim(txtPhone.Text) <> "" Then
                    strSql += ",'" + txtPhone.Text + "'"
                End If
                strSql += ")"

                objCon.nonQuery = strSql
                objCon.CRM_Save()

                MsgBox(messages(6))
                btnEdit.Enabled = True
                btnDelete.Enabled = True
                ' Reloads the grid with the same SELECT as Load, so the new row appears and the
                ' column positions stay the same.
                objCon.Query = " Select b.PreBook_ID as [Booking ID]," + _
                                      "Car_type as [Car Type], " + _
                                      "PreBook_Date as [Booking On], " + _
                                      "c.Cust_Name as Customer," + _
                                      "PreBook_Type as Type, " + _
                                      "PreBook_Start as [Start Date], " + _
                                      " PreBook_End as [End Date], " + _
                                      "AgPrice_Period  as [Agreed Price], " + _
                                      "AgPrice_Day as [Price/Day], " + _
                                      " Delivery_Place as [DeliveryPlace]," + _
                                      "Delivery_Time as [Time]," + _
                                      "b.prtnr_ID,b.Cust_ID as [Cust ID]  " + _
                "FROM PRE_BOOKING b, Customer c " + _
                "WHERE b.Cust_Id = c.Cust_Id and  b.Del_Flag = 'N' "

                dsBooking = New DataSet()
                dsBooking = objCon.CRM_Find()
                dgPreBooking.DataSource = dsBooking.Tables(0)
            Else : MsgBox(msgString)
            End If
        ElseIf validflag = True Then
            ' In the update branch, the customer row is found by strCustID within the business. An
            ' empty phone box leaves the stored phone unchanged, because the column is then left
            ' out of the statement.
            strSql = "Update CUSTOMER set Cust_Name = '" + txtCustomer.Text + "'"
            If txtPhone.Text <> "" Then
                strSql += ",Cust_Phone ='" + txtPhone.Text + "' "
            End If
            strSql += " where Cust_Id = '" + strCustID + "' and Business_ID = '" + strBusinessID + "'"
            objCon.nonQuery = strSql
            objCon.CRM_Save()

            '*************End update ************************
            'Update the Details to PRE_BOOKING
            strSql = " Update PRE_BOOKING Set PreBook_Date = CDate('" + txtdate.Text + "'), " + _
                " PreBook_Type = '" + bookType + "',Car_Type='" + cboxCarType.Text.Replace("'", "''") + "', " + _
                "PreBook_Start = CDate('" + txtStart.Text + "')," + _
                "PreBook_End = CDate('" + txtEnd.Text + "'), Delivery_Time = CDate('" + strDlvTime + "')"
            ' Unlike insert, which leaves blank columns out, update overwrites them: empty prices
            ' become 0, and an empty place or partner becomes null.
            If Trim(txtPeriodPrice.Text) <> "" Then
                strSql += ",AgPrice_Period = " + txtPeriodPrice.Text + ""
            Else
                strSql += ",AgPrice_Period = 0"
            End If
            If Trim(txtDayPrice.Text) <> "" Then
                strSql += ",AgPrice_Day =" + txtDayPrice.Text + ""
            Else
                strSql += ",AgPrice_Day =0"
            End If
            If Trim(txtDlvplace.Text) <> "" Then
                strSql += ",Delivery_Place = '" + txtDlvplace.Text + "'"
            Else
                strSql += ",Delivery_Place = null"
            End If
            If cboxPartner.SelectedIndex <> -1 Or cboxPartner.Text <> "" Then
                strSql += ",prtnr_ID = '" + cboxPartner.Text.Substring(1, 6).Replace("'", "''") + "'"
            Else
                strSql += ",prtnr_ID = null"
            End If
            ' Only the booking last named by strPreBookId, whether from a grid click or an insert,
            ' is changed.
            strSql += " Where Business_ID = '" + strBusinessID + "'" + _
            " and  PreBook_ID = '" + strPreBookId + "'"

            objCon.nonQuery = strSql
            objCon.CRM_Save()

            MsgBox(messages(7))
            btnEdit.Enabled = True
            btnDelete.Enabled = True
            ' Refreshes the grid the same way as after an insert.
            objCon.Query = " Select b.PreBook_ID as [Booking ID]," + _
                                          "Car_type as [Car Type], " + _
                                          "PreBook_Date as [Booking On], " + _
                                          "c.Cust_Name as Customer," + _
                                          "PreBook_Type as Type, " + _
                                          "PreBook_Start as [Start Date], " + _
                                          " PreBook_End as [End Date], " + _
                                          "AgPrice_Period  as [Agreed Price], " + _
                                          "AgPrice_Day as [Price/Day], " + _
                                          " Delivery_Place as [DeliveryPlace]," + _
                                          "Delivery_Time as [Time]," + _
                                          "b.prtnr_ID,b.Cust_Id as [Cust ID]  " + _
                    "FROM PRE_BOOKING b, Customer c " + _
                    "WHERE b.Cust_Id = c.Cust_Id and  b.Del_Flag = 'N' "

            dsBooking = New DataSet()
            dsBooking = objCon.CRM_Find()
            dgPreBooking.DataSource = dsBooking.Tables(0)
        Else : MsgBox(msgString)
        End If
    End Sub
    Private Sub gboxBookInfo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gboxBookInfo.Enter

    End Sub

    '*************************************************************************************************
    ' Sub:       btnInsert_Click
    ' Purpose:   clears the text of the Booking section on clicking the button
    ' Arguments: sender - Contains a reference to the control that raised the event.  
    '            It's a standard parameter, which exists in most click events. 
    '            e - This is 'targeted' toward types of events.The EventArgs parameter is 
    '            special because it's an EventArgs object which contains a bunch of 
    '            events associated with a particular class of events.  
    ' Variables used:
    '    Variable Name          Data Type       Purpose                      Scope
    '    ctrl                  Control           holds the controls         local   
    '*************************************************************************************************

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        Dim ctrl As Control

        ' Clears every text box placed directly in the group except txtdate, which keeps the
        ' booking date. Clearing txtStart and txtEnd fires their handlers, which return at once on
        ' empty text.
        For Each ctrl In gboxBookInfo.Controls
            If TypeOf ctrl Is TextBox And ctrl.Name <> "txtdate" Then
                ctrl.Text = ""
            End If
        Next
        ' these two combo boxes are not textboxes and hence seperate code
        cboxCarType.SelectedIndex = -1
        cboxPartner.SelectedIndex = -1
        ' to identify when to insert new record
        currentOperation = "insert"

        ' From here Save is the way forward, and Editable with False unlocks the text boxes and
        ' buttons so dates and values can be entered.
        btnSave.Enabled = True
        btnEdit.Enabled = False
        btnDelete.Enabled = False
        Editable(gboxBookInfo, False)


    End Sub

    Private Sub txtCustomer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomer.TextChanged
        ' This handler fires on programmatic changes too. So when dgPreBooking_Click fills
        ' txtCustomer after turning Save off, Save comes back on.
        btnSave.Enabled = True

    End Sub

    '*************************************************************************************************
    ' Functions: Editable
    ' Purpose:   Checks if the controls have to be made editable or not
    'all the controls within a group box
    ' Arguments:    
    ' Variables used:
    '            Variable Name     Data Type       Purpose      Scope
    '                  ctrl        Control         control     Local
    '*************************************************************************************************
    Function Editable(ByVal container As GroupBox, ByVal edit As Boolean)
        ' True locks and False unlocks, acting only on direct children of the group box. Exact
        ' TextBox controls become read-only with burlywood text, or editable with black text, and
        ' buttons are disabled or enabled. Combo boxes, radio buttons, the time picker and
        ' controls inside nested containers are not changed.
        Dim Parent As New GroupBox()
        Parent = container
        Dim ctrl As Control
        Dim txt As TextBox
        Dim btn As Button
        ' to make the textbox read tonly and backgound white

        If edit = True Then
            For Each ctrl In Parent.Controls
                txt = New TextBox
                ' GetType.Equals matches only controls whose type is exactly TextBox, not
                ' subclasses; the new TextBox serves only to supply that type.
                If ctrl.GetType.Equals(txt.GetType) Then
                    txt = ctrl
                    txt.ReadOnly = True
                    txt.BackColor = Color.White
                    txt.ForeColor = Color.BurlyWood

                End If

            Next
            'to disable all buttons
            For Each ctrl In Parent.Controls
                btn = New Button()

                ' TypeOf also matches types derived from Button.
                If TypeOf ctrl Is Button Then
                    btn = ctrl
                    btn.Enabled = False

                End If
            Next

        ElseIf edit = False Then
            'to enable all textboxes
            For Each ctrl In Parent.Controls
                txt = New TextBox()
                If ctrl.GetType.Equals(txt.GetType) Then
                    txt = ctrl
                    txt.ReadOnly = False
                    txt.BackColor = Color.White
                    txt.ForeColor = Color.Black

                End If

            Next
            ' to Enable all buttons
            For Each ctrl In Parent.Controls
                btn = New Button()

                If TypeOf ctrl Is Button Then
                    btn = ctrl
                    btn.Enabled = True

                End If

            Next
        End If
    End Function

    Private Sub txtStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStart.TextChanged
        Dim dt As Date
        Dim inputDate As Date
        Dim CurrentDate As Date

        ' Returns on empty text, which also ends the nested call raised when the lines below clear
        ' this box.
        If txtStart.Text = "" Then Return
        ' The start date may not come before the booking date in txtdate. Grid clicks set txtdate
        ' before txtStart, so the check uses that row's booking date.
        dt = CDate(txtStart.Text)
        CurrentDate = CDate(txtdate.Text)
        Dim x As Integer = dt.CompareTo(CurrentDate)
        If dt.CompareTo(CurrentDate) < 0 Then
            MessageBox.Show(messages(1))
            txtStart.Clear()
            txtDays.Clear()
            Return
        End If
        ' The day count needs both dates, so it waits until an end date exists.
        If txtEnd.Text = "" Then Return

        CurrentDate = Date.Parse(txtEnd.Text)

        Dim dayDiff As Long = DateDiff(DateInterval.Day, dt, CurrentDate)
        If dayDiff < 0 Then
            MessageBox.Show(messages(2))
            txtEnd.Clear()
            txtDays.Clear()
            Return
        Else
            ' The count includes both end days: the 3rd to the 5th of a month gives a DateDiff of
            ' 2 and a count of 3. Setting txtDays clears both prices through txtDays_TextChanged.
            txtDays.Text = DateDiff(DateInterval.Day, dt, CurrentDate) + 1
        End If
    End Sub

    Private Sub txtEnd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEnd.TextChanged
        Dim dt As Date
        Dim inputDate As Date

        If txtEnd.Text = "" Then Return
        ' txtStart is parsed without an empty check. btnEnDate_Click only lets an end date be
        ' picked once a start date exists, and dgPreBooking_Click sets the start before the end.
        dt = Date.Parse(txtStart.Text)
        inputDate = Date.Parse(txtEnd.Text)
        Dim dayDiff As Long = DateDiff(DateInterval.Day, dt, inputDate)
        ' An end date before the start date clears the end and the day count; equal dates give a
        ' count of 1.
        If dayDiff < 0 Then
            MessageBox.Show(messages(3))
            txtEnd.Clear()
            txtDays.Clear()
            Return
        Else
            txtDays.Text = DateDiff(DateInterval.Day, dt, inputDate) + 1
        End If
    End Sub

    Private Sub dgPreBooking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgPreBooking.Click
        Dim ctrl As Control
        Dim txt As TextBox
        Dim rowSelected As Integer
        Dim bookType As String
        Dim i As Integer
        Dim strPartner As String
        Dim dsNew As DataSet
        ' for clearing all the text boxes
        For Each ctrl In gboxBookInfo.Controls
            ' Every text box in the group, txtdate included, is cleared first, so values from the
            ' previous row do not remain where the new row has nulls.
            If TypeOf ctrl Is TextBox Then
                txt = New TextBox
                txt = ctrl
                txt.Clear()
            End If
        Next
        If dsBooking.Tables(0).Rows.Count > 0 Then

            ' CurrentRowIndex is -1 when the grid has no current row. The column indexes below
            ' follow the SELECT order used to fill dsBooking.
            rowSelected = dgPreBooking.CurrentRowIndex
            If rowSelected <> -1 Then
                btnEdit.Enabled = True
                btnDelete.Enabled = True
                btnSave.Enabled = False
                ' The mode is reset so that a later Save updates this booking rather than
                ' inserting a new one.
                currentOperation = "nothing"
                strPreBookId = dgPreBooking.Item(rowSelected, 0)
                'insert the values into the controls
                If Not IsDBNull(dgPreBooking.Item(rowSelected, 2)) Then
                    ' txtdate is set before txtStart so that txtStart_TextChanged compares the
                    ' start with this row's booking date.
                    txtdate.Text = dgPreBooking.Item(rowSelected, 2)
                Else : txtdate.Clear()
                End If
                If Not IsDBNull(dgPreBooking.Item(rowSelected, 1)) Then
                    cboxCarType.Text = dgPreBooking.Item(rowSelected, 1)
                Else : cboxCarType.SelectedIndex = -1
                End If

                If Not IsDBNull(dgPreBooking.Item(rowSelected, 3)) Then
                    txtCustomer.Text = dgPreBooking.Item(rowSelected, 3)
                    ' strCustName keeps the name shown in the row, and the Customer lookup below
                    ' may replace it.
                    strCustName = txtCustomer.Text
                Else : txtCustomer.Clear()
                    txtPhone.Text = ""
                    strCustName = ""
                End If


                ' set the radio buttons
                If Not IsDBNull(dgPreBooking.Item(rowSelected, 4)) Then
                    ' The stored type is matched against the Paid caption; any other value, or
                    ' null, selects Unpaid.
                    bookType = dgPreBooking.Item(rowSelected, 4)
                    If rbtnPaid.Text = bookType Then
                        rbtnPaid.Checked = True
                    Else : rbtnUnPaid.Checked = True
                    End If

                Else : rbtnUnPaid.Checked = True
                End If

                If Not IsDBNull(dgPreBooking.Item(rowSelected, 5)) Then
                    txtStart.Text = dgPreBooking.Item(rowSelected, 5)
                Else : txtStart.Clear()
                End If

                If Not IsDBNull(dgPreBooking.Item(rowSelected, 6)) Then
                    ' Setting the end after the start lets txtEnd_TextChanged compute the day
                    ' count, which clears both prices. That is why the prices are filled only
                    ' after this step.
                    txtEnd.Text = dgPreBooking.Item(rowSelected, 6)
                Else : txtEnd.Clear()
                End If

                If Not IsDBNull(dgPreBooking.Item(rowSelected, 7)) Then
                    txtPeriodPrice.Text = dgPreBooking.Item(rowSelected, 7)
                Else : txtPeriodPrice.Clear()
                End If
                If Not IsDBNull(dgPreBooking.Item(rowSelected, 8)) Then
                    txtDayPrice.Text = dgPreBooking.Item(rowSelected, 8)
                Else : txtDayPrice.Clear()
                End If

                If Not IsDBNull(dgPreBooking.Item(rowSelected, 9)) Then
                    txtDlvplace.Text = dgPreBooking.Item(rowSelected, 9)
                Else : txtDlvplace.Clear()
                End If
                If Not IsDBNull(dgPreBooking.Item(rowSelected, 10)) Then
                    ' The stored time goes straight into dtpTime.Value, and a null time resets the
                    ' picker to midnight.
                    dtpTime.Value = dgPreBooking.Item(rowSelected, 10)
                Else
                    dtpTime.Text = "00:00:00.000"
                End If
                If Not IsDBNull(dgPreBooking.Item(rowSelected, 11)) Then
                    ' Looks for the partner item whose characters 1 to 6 equal the stored ID. If
                    ' none matches, the combo keeps whatever selection it had.
                    For i = 0 To cboxPartner.Items.Count - 1
                        strPartner = cboxPartner.Items(i)
                        If dgPreBooking.Item(rowSelected, 11) = strPartner.Substring(1, 6) Then
                            cboxPartner.SelectedIndex = i
                            Exit For
                        End If
                    Next

                Else : cboxPartner.SelectedIndex = -1
                End If

                If Not IsDBNull(dgPreBooking.Item(rowSelected, 12)) Then
                    strCustID = dgPreBooking.Item(rowSelected, 12)
                    'retreiving data from customer table based on strCustID
                    objCon = New connect()
                    ' The customer is looked up by the booking key, not by the Cust ID column. The
                    ' first match replaces strCustID and fills the name and the phone, and the
                    ' grid does not carry the phone.
                    objCon.Query = "Select Cust_Id,Cust_Name,Cust_Phone from Customer Where PreBook_ID = '" + strPreBookId + "' "
                    dsNew = objCon.CRM_Find()
                    If dsNew.Tables(0).Rows.Count > 0 Then
                        strCustID = dsNew.Tables(0).Rows(0).Item(0)
                        If Not IsDBNull(dsNew.Tables(0).Rows(0).Item(1)) Then
                            strCustName = dsNew.Tables(0).Rows(0).Item(1)
                            txtCustomer.Text = strCustName
                        End If
                        If Not IsDBNull(dsNew.Tables(0).Rows(0).Item(2)) Then
                            txtPhone.Text = dsNew.Tables(0).Rows(0).Item(2)
                        End If
                    End If

                End If
            End If
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim del As Boolean = False
        Dim ctrl As Control
        'Confirming for delete 
        If MessageBox.Show(messages(4), "Delete Operation", _
                           MessageBoxButtons.YesNo, MessageBoxIcon.None, _
                           MessageBoxDefaultButton.Button2, _
                           MessageBoxOptions.RtlReading) = DialogResult.Yes Then

            ' The confirmation defaults to No (Button2) and uses right-to-left reading. On Yes,
            ' the booking is only flagged Del_Flag Y, which hides it from every grid query, and
            ' the Customer row is left as it is.
            objCon = New connect()
            objCon.nonQuery = "Update PRE_BOOKING SET Del_Flag = 'Y' where PreBook_ID = '" + strPreBookId + "' "
            objCon.CRM_Save()
            objCon.Query = " Select b.PreBook_ID as [Booking ID]," + _
                                   "Car_type as [Car Type], " + _
                                   "PreBook_Date as [Booking On], " + _
                                   "c.Cust_Name as Customer," + _
                                   "PreBook_Type as Type, " + _
                                   "PreBook_Start as [Start Date], " + _
                                   " PreBook_End as [End Date], " + _
                                   "AgPrice_Period  as [Agreed Price], " + _
                                   "AgPrice_Day as [Price/Day], " + _
                                   " Delivery_Place as [DeliveryPlace]," + _
                                   "Delivery_Time as [Time]," + _
                                   "b.prtnr_ID,b.Cust_Id as [Cust ID]  " + _
                "FROM PRE_BOOKING b, Customer c " + _
                "WHERE b.Cust_Id = c.Cust_Id and  b.Del_Flag = 'N' "

            ' Called on the grid before its data source is replaced with the reloaded table.
            UnSelectRows(dgPreBooking)
            dsBooking = New DataSet()
            dsBooking = objCon.CRM_Find()
            dgPreBooking.DataSource = dsBooking.Tables(0)
            ' Resets the form like Insert does, but txtdate goes back to today because a grid
            ' click may have changed it.
            For Each ctrl In gboxBookInfo.Controls
                If TypeOf ctrl Is TextBox And ctrl.Name <> "txtdate" Then
                    ctrl.Text = ""
                End If
            Next
            ' handle combo boxes separately
            cboxCarType.SelectedIndex = -1
            cboxPartner.SelectedIndex = -1


            ' the date textBox
            txtdate.Text = CDate(Date.Today.Date)
            ' The time picker returns to midnight, the same default Load sets.
            dtpTime.Text = "00:00:00"

        End If
    End Sub

    Private Sub txtPeriodPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeriodPrice.TextChanged

    End Sub

    Private Sub txtDayPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDayPrice.TextChanged

    End Sub

    Private Sub txtPeriodPrice_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeriodPrice.LostFocus
        ' Calculate per day price when period price is entered

        If txtDays.Text <> Nothing Then
            ' Val reads the leading number and gives 0 for empty text: 1000 over 3 days gives
            ' 333.33, and an empty period price gives 0. Comparing with Nothing tests for empty
            ' text.
            txtDayPrice.Text = Math.Round(Val(txtPeriodPrice.Text) / Val(txtDays.Text), 2)
        Else
            txtDayPrice.Text = ""
            ' Without a day count no price can be derived, so the other box is emptied and focus
            ' moves to the start date button.
            btnStdate.Focus()
            MessageBox.Show(messages(5))
        End If

    End Sub

    Private Sub txtDayPrice_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDayPrice.LostFocus
        ' Calculate period price when per day price is entered
        If txtDays.Text <> Nothing Then
            ' Multiplies the day price by the days and rounds to two places: 50 over 3 days gives
            ' 150.
            txtPeriodPrice.Text = Math.Round(Val(txtDayPrice.Text) * Val(txtDays.Text), 2)
        Else
            txtPeriodPrice.Text = ""
            btnStdate.Focus()
            MessageBox.Show(messages(5))
        End If
    End Sub
    ''' <summary>
    ''' Loads captions and messages: built-in defaults first, then values from a Strings.resources
    ''' file when one exists.
    ''' </summary>
    Function LoadResource()
        Dim strLang As String
        Dim intSuccess As Integer
        Dim labels() As String
        Dim textbtn() As String
        Dim radiobtn() As String
        Dim Title As String
        Dim innerMsg As String
        ' The 16 slots get English defaults first, so the form still has messages when no resource
        ' file is found; slots 14 and 15 are left empty.
        ReDim messages(15)
        messages(0) = "StartDate must not be empty... "
        messages(1) = "Booking is not Possible at this Date! Select Again."
        messages(2) = "Start Date Must be Less than or Equal to End Date..."
        messages(3) = "End Date Must be Greater than or Equal to Start Date..."
        messages(4) = "Are You Sure ? Selected record(s) will be deleted..."
        messages(5) = "Select Start date and End Date First"
        messages(6) = "Data Saved Successfully..."
        messages(7) = "Data Updated Successfully..."
        messages(8) = "Select start date"
        messages(9) = "Select end date"
        messages(10) = "Select Car Type"
        messages(11) = "Enter Customer Name"
        messages(12) = "Enter a Valid Agreed Price..."
        messages(13) = "Enter a valid Agreed Price per Day"
        strLang = "Strings"
        ' TextToResource.Read is called with the base name Strings before the file is checked for.
        intSuccess = TextToResource.Read(strLang)
        ' The relative name resolves against the current working directory. If the file is absent,
        ' the defaults and the designer captions remain.
        If Not System.IO.File.Exists("Strings.resources") Then

            Exit Function

        End If

        Dim item As DictionaryEntry
        Dim myKey As String
        Dim s As System.Collections.IDictionaryEnumerator

        Dim Reader As New System.Resources.ResourceReader("Strings.resources")
        'open the resource file
        s = Reader.GetEnumerator()
        ' Keys are upper-cased before matching, so the case of keys in the file does not matter,
        ' and keys not listed below are ignored.
        For Each item In Reader
            myKey = item.Key.ToString.ToUpper
            Select Case myKey
                Case "PREBOOKING" ' menu item
                    Me.Text = item.Value.ToString
                Case "GBOXBOOKTYPE" 'label
                    gboxBookType.Text = item.Value.ToString
                Case "RBTNPAID" 'label
                    rbtnPaid.Text = item.Value.ToString
                Case "RBTNUNPAID" 'label
                    rbtnUnPaid.Text = item.Value.ToString
                Case "BTNEXIT"
                    btnExit.Text = item.Value.ToString
                Case "BTNEDIT"
                    btnEdit.Text = item.Value.ToString
                Case "BTNINSERT"
                    btnInsert.Text = item.Value.ToString
                Case "BTNSAVE"
                    btnSave.Text = item.Value.ToString
                Case "BTNDELETE"
                    btnDelete.Text = item.Value.ToString
                Case "LBLDATE"
                    lblDate.Text = item.Value.ToString
                Case "LBLSTARTDATE"
                    lblStartDate.Text = item.Value.ToString
                Case "LBLENDDATE"
                    lblEndDate.Text = item.Value.ToString
                Case "LBLDELIVERYTIME"
                    lblDeliveryTime.Text = item.Value.ToString
                Case "LBLDELIVERYPLACE"
                    lblDeliveryPlace.Text = item.Value.ToString
                Case "LBLDAYS"
                    lblDays.Text = item.Value.ToString
                Case "LBLCARTYPE"
                    lblCarType.Text = item.Value.ToString
                Case "LBLAGPRICEPERIOD"
                    lblAgPricePeriod.Text = item.Value.ToString
                Case "LBLAGPRICEDAY"
                    lblAgPriceDay.Text = item.Value.ToString
                Case "LBLPARTNERINVOLVED"
                    lblPartnerInvolved.Text = item.Value.ToString
                Case "LBLCUSTOMERNAME"
                    lblCustomerName.Text = item.Value.ToString
                Case "LBLPHONENUMBER"
                    lblPhoneNumber.Text = item.Value.ToString
                Case "MSGSTDATEEMPTY"
                    ' Each MSG key overrides the default message at the same fixed index the
                    ' handlers use.
                    messages(0) = item.Value.ToString
                Case "MSGSELECTAGAIN"
                    messages(1) = item.Value.ToString
                Case "MSGCOMPARESTDATE"
                    messages(2) = item.Value.ToString
                Case "MSGCOMPAREENDATE"
                    messages(3) = item.Value.ToString
                Case "MSGDELETE5"
                    messages(4) = item.Value.ToString
                Case "MSGSELECTDATE"
                    messages(5) = item.Value.ToString
                Case "MSGSAVE"
                    messages(6) = item.Value.ToString
                Case "MSGUPDATE"
                    messages(7) = item.Value.ToString
                Case "MSGSTDATE"
                    messages(8) = item.Value.ToString
                Case "MSGENDATE"
                    messages(9) = item.Value.ToString
                Case "MSGCARTYPE"
                    messages(10) = item.Value.ToString
                Case "MSGCUSTNAME"
                    messages(11) = item.Value.ToString
                Case "MSGVALIDAGPRICE"
                    messages(12) = item.Value.ToString
                Case "MSGVALIDAGPRICEPERDAY"
                    messages(13) = item.Value.ToString
            End Select
        Next
        ' Closing the reader releases the resource file.
        Reader.Close()


    End Function

    Private Sub txtDays_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDays.TextChanged
        ' Any change to the day count, from either date handler, empties both prices so they are
        ' derived again from the new count. This is why dgPreBooking_Click sets the prices after
        ' the dates.
        txtDayPrice.Clear()
        txtPeriodPrice.Clear()

    End Sub
End Class
