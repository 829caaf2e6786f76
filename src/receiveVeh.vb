' Lets the user receive a booked vehicle back. The car number is either typed in or picked from a
' lookup of booked cars. Each change to txtNumPlate refills the contract combo through
' selectContId. It also loads the first open contract for that plate into dsCont, and
' txtDate_TextChanged later reads dsCont to reject dates before the contract start. LoadResource
' has to run before any handler shows a message, because it fills the messages array they index
' into. btnReceive_Click only checks the fields in order and sets canReceive.
Imports System.Resources
Imports System.IO
''' <summary>
''' This form allows the user to Receive vehicle who are on booking
''' </summary>
''' <remarks>
''' Form class is used to access methods and functionalities of Form
''' TextBox class is used to access methods and functionalities of TextBox
''' MessageBox class is used to access methods and functionalities of MessageBox
''' myCalender is used to access the form that allows User to select calendar date
''' DialogResult is used to get the object of Dialog i.e the window action performed by the User.
''' frmFindCarNumber is user to access the form that shows the Car number of booked Cars
''' ComboBox class is used to access methods and functionalities of ComboBox
''' Label class is used to access methods and functionalities of Label
''' connect is used to access database connection
''' </remarks>
Public Class receiveVeh
    Private objCon As connect
    ''' <summary>
    ''' Holds the open-contract query result from txtNumPlate_TextChanged. It stays Nothing until a
    ''' plate is entered, which txtDate_TextChanged checks before reading it.
    ''' </summary>
    Private dsCont As DataSet
    Private strContId As String
    Private canReceive As Boolean = False
    ''' <summary>
    ''' User-facing texts at indices 0 to 5. LoadResource fills them with defaults, and the resource
    ''' file may override them.
    ''' </summary>
    Private messages As String()

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDate.Click
        Dim objCal As myCalendar
        Dim strDate As String

        objCal = New myCalendar

        ' Only a Yes result copies the calendar's Label1 text. Setting txtDate then fires
        ' txtDate_TextChanged, which checks the date against the contract start.
        If objCal.ShowDialog(Me) = DialogResult.Yes Then

            strDate = objCal.Label1.Text
            txtDate.Text = strDate

        End If
        objCal.Dispose()

    End Sub

    Private Sub btnCarNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCarNumber.Click
        Dim objFindCar As frmFindCarNumber
        Dim rowCounter As Integer
        Dim ds As DataSet

        objFindCar = New frmFindCarNumber

        objCon = New connect
        ' Lists only cars that are not deleted and are currently booked, so every car shown can be
        ' received.
        objCon.Query = "Select Car_Type,Car_Num_Plate from MST_CAR where Del_Flag = 'N' and Book_Flag = 'Y' "
        ds = New DataSet
        objFindCar.Owner = Me
        ds = objCon.CRM_Find
        objFindCar.dgCar.DataSource = ds.Tables(0)

        If objFindCar.ShowDialog(Me) = DialogResult.Yes Then

            ' CurrentRowIndex is -1 when the grid has no current row, for example when the query
            ' returned nothing, and then nothing is copied.
            rowCounter = objFindCar.dgCar.CurrentRowIndex

            If rowCounter <> -1 Then

                txtCarType.Text = objFindCar.dgCar.Item(rowCounter, 0)
                ' Setting the plate fires txtNumPlate_TextChanged, which loads the contract id,
                ' car type and end date for it.
                txtNumPlate.Text = objFindCar.dgCar.Item(rowCounter, 1)
                btnReceive.Enabled = True

            End If
        End If
    End Sub

    Private Sub receiveVeh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
        Dim objmain As New Form1
        ' Receive stays enabled only when the owner's name matches a fresh Form1's name. Otherwise
        ' it stays disabled until a car number is chosen, which enables it again.
        If objmain.Name <> Me.Owner.Name Then
            btnReceive.Enabled = False
        End If
        Me.selectContId()

    End Sub

    Public Function selectContId()
        cboxContID.Items.Clear()
        Dim loop1 As Integer
        Dim ds As DataSet
        objCon = New connect
        ' Single quotes are doubled so that a plate such as O'B becomes O''B inside the SQL
        ' literal. At load the plate is empty, so only contracts with an empty plate would match.
        objCon.Query = "select Cont_Id from CONTRACT where Car_num_plate = '" + Replace(txtNumPlate.Text, "'", "''") + "'"
        ds = objCon.CRM_Find

        If ds.Tables(0).Rows.Count > 0 Then

            For loop1 = 0 To ds.Tables(0).Rows.Count - 1

                cboxContID.Items.Add(ds.Tables(0).Rows(loop1).Item(0))

            Next

        End If
        ' txtNumPlate_TextChanged clears lblConID just before calling this, so after a plate
        ' change the combo text is blank and a booking number must be picked.
        cboxContID.Text = lblConID.Text
    End Function

    Private Sub btnReceive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceive.Click
        Dim strMessage As String = ""
        Dim ContId As String = ""

        ' The first failing check picks the message, in the order plate, date, booking number. For
        ' example, with a plate set and the date blank, messages(3) is chosen. canReceive becomes
        ' True only when all three are filled.
        If Trim(txtNumPlate.Text) = "" Then
            strMessage = messages(2)
        ElseIf Trim(txtDate.Text) = "" Then
            strMessage = messages(3)
        ElseIf cboxContID.Text = "" Then
            strMessage = messages(5)
        Else
            canReceive = True
        End If

    End Sub

    Private Sub txtNumPlate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumPlate.TextChanged

        If Trim(txtNumPlate.Text) <> "" Then
            lblConID.Text = ""
            Me.selectContId()
            btnReceive.Enabled = True

            objCon = New connect
            dsCont = New DataSet
            ' Joins car and contract on the plate and keeps only booked cars whose contract has
            ' Close_Flag 'N'. Only row 0 is used below.
            objCon.Query = " Select cont.Cont_Id,cont.Cont_Start, cont.Cont_End,car.Car_Type,Close_Flag From  Mst_Car car,Contract cont  Where cont.Car_Num_Plate = car.Car_Num_Plate and cont.Car_Num_Plate = '" + Replace(txtNumPlate.Text, "'", "''") + "' and car.Book_Flag = 'Y' and cont.Close_Flag =" + "'N'"

            dsCont = objCon.CRM_Find

            If dsCont.Tables(0).Rows.Count > 0 Then

                If Not IsDBNull(dsCont.Tables(0).Rows(0).Item("Car_Type")) Then
                    txtCarType.Text = dsCont.Tables(0).Rows(0).Item("Car_Type")
                End If

                If Not IsDBNull(dsCont.Tables(0).Rows(0).Item("Cont_End")) Then
                    ' dsCont is already set at this point, so the TextChanged fired here can
                    ' compare this end date with the contract start.
                    txtDate.Text = dsCont.Tables(0).Rows(0).Item("Cont_End")
                End If

                If Not IsDBNull(dsCont.Tables(0).Rows(0).Item("Close_Flag")) Then

                    ' Because the query keeps only Close_Flag 'N', a row reaching here sets
                    ' canReceive to True.
                    If dsCont.Tables(0).Rows(0).Item("Close_Flag") = "Y" Then
                        canReceive = False
                    Else
                        canReceive = True
                    End If

                End If

                strContId = dsCont.Tables(0).Rows(0).Item("Cont_Id")

            End If

        End If

    End Sub

    Private Sub txtDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.TextChanged
        Dim startDate As Date
        Dim returnDate As Date


        If Trim(txtDate.Text) <> "" AndAlso Not dsCont Is Nothing Then
            If dsCont.Tables(0).Rows.Count > 0 Then

                If Not IsDBNull(dsCont.Tables(0).Rows(0).Item("cont_Start")) Then
                    startDate = dsCont.Tables(0).Rows(0).Item("cont_Start")
                    returnDate = CDate(txtDate.Text)

                    ' Counts whole days from the start to the entered date. For example, a start
                    ' on the 10th and an entry on the 8th gives -2, so messages(4) is shown and
                    ' the date is cleared. Clearing fires this handler again, but the empty text
                    ' skips the check.
                    If DateDiff(DateInterval.Day, startDate, CDate(txtDate.Text)) < 0 Then
                        MessageBox.Show(messages(4))
                        txtDate.Text = ""
                    End If

                End If
            End If
        End If

    End Sub

    Public Function LoadResource()
        ' ReDim gives indices 0 to 6. The defaults fill 0 to 5, so the handlers have text even
        ' when no resource file exists.
        ReDim messages(6)
        messages(0) = "Vehicle Received..."
        messages(1) = "Vehicle Already Received..."
        messages(2) = "Select Car Number..."
        messages(3) = "Select Receiving Date..."
        messages(4) = "Select a Valid Date"
        messages(5) = "Select Booking Number"

        Dim rw As Integer
        rw = TextToResource.Read("Strings")

        ' The file is looked up by relative name in the current directory. If it is absent, the
        ' defaults and the designer captions stay.
        If File.Exists("Strings.resources") Then
            Dim resources As New ResourceReader("Strings.resources")
            Dim idic As IDictionaryEnumerator = resources.GetEnumerator
            Dim ent As DictionaryEntry
            For Each ent In resources
                ' Keys are upper-cased so they match regardless of case. Keys not listed below are
                ' ignored.
                Dim entkey As String = ent.Key.ToString.ToUpper
                Select Case entkey
                    Case "RECEIVEVEH"
                        Me.Text = ent.Value.ToString

                    Case "LBLCARNUMBER"
                        lblCarNumber.Text = ent.Value.ToString
                    Case "LBLCARTYPE"
                        lblCarType.Text = ent.Value.ToString
                    Case "LBLDATE"
                        lblDate.Text = ent.Value.ToString
                    Case "LBLTIME"
                        lblTime.Text = ent.Value.ToString
                    Case "LBLBOOKINGNO"
                        lblBookingNo.Text = ent.Value.ToString
                    Case "BTNRECEIVE"
                        btnReceive.Text = ent.Value.ToString
                    Case "BTNEXIT"
                        btnExit.Text = ent.Value.ToString
                    Case "MSGRECVEH1"
                        messages(0) = ent.Value.ToString
                    Case "MSGRECVEH2"
                        messages(1) = ent.Value.ToString
                    Case "MSGCARNUMBER"
                        messages(2) = ent.Value.ToString
                    Case "MSGRECDATE"
                        messages(3) = ent.Value.ToString
                    Case "MSGVALIDDATE"
                        messages(4) = ent.Value.ToString
                    Case "MSGSELECTBOOKINGNO"
                        messages(5) = ent.Value.ToString
                End Select
            Next
            ' Closing the reader releases the resources file once every entry has been applied.
            resources.Close()
        End If

    End Function


End Class
