Imports System.Data.SqlClient
Partial Public Class frmConfiguration
    '*****************************************************
    ' Purpose: Text,MsgBox need to assign that is mentioned in the Strings.resource file
    '          	 Read the messages from Stings.resources file then assign it to the variable 
    '			 to show the Text and MsgBox Message
    '**********************************************************
    '**********************************************************************
    'Declaration section
    '**********************************************************************
    'Declare variable
    Dim ds, dsBusiness, dsTax, dsClass As DataSet
    Dim dr As SqlDataReader
    Dim strResetBtnText As String = "&Revert"
    Dim strDeleteBtnText As String = "&Delete"
    Dim objCon As connect 'Declare a variable for Connection class
    Dim Id As Integer
    Dim strID As String = "CRM001" 'Value of the MST_Business Primary key is set to CRM001
    Dim messages() As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        '************************************************************************
        'Purpose: Close the form on click
        '
        'Inputs: None
        'Outputs: None
        'Calls: None
        'Pre: Screen opened
        'Post: Screen closed
        '************************************************************************

        'Unload the form
        Me.Close()

    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        '************************************************************************
        'Purpose: Saving Business Info,Tax,Class Info to the Database
        '
        'Inputs: None
        'Outputs: Message that Data saved
        'Calls: None
        'Pre: Screen opened, Clicks on save button
        'Post: Insert or Update data to the Database
        '************************************************************************

        'Declare variable
        Dim flg As Boolean
        Dim intCount As Integer
        Dim strSql, strMsg As String
        'Replace '
        Dim txtControls As Control
        Dim strArr() As String
        For Each txtControls In Me.GroupBox1.Controls
            If TypeOf txtControls Is TextBox Then
                txtControls.Text = txtControls.Text.Replace("'", "`")
            End If
        Next txtControls

        flg = False
        strSql = ""
        strMsg = ""
        'Checking for Business Info in the tab
        If tabConfig.SelectedIndex = 0 Then

            objCon = New connect
            objCon.Query = "Select Business_ID from MST_BUSINESS"
            ds = New DataSet
            ds = objCon.CRM_Find()
            intCount = ds.Tables(0).Rows.Count
            If Trim(txtBusiness.Text) = "" Then
                strMsg = messages(11)
            ElseIf Trim(txtAddress.Text) = "" Then
                strMsg = messages(12)
            ElseIf Trim(txtphone1.Text) = "" And Trim(txtPhone2.Text) = "" And Trim(txtPhone3.Text) = "" Then
                strMsg = messages(13)
            Else
                flg = True
            End If

            'If no data available for business in the Business table
            If intCount = 0 Then
                'Insert into business table
                If (flg) Then
                    strSql = " Insert  into MST_BUSINESS (Business_ID,Business_Name,Address"
                    If Not (txtphone1.Text = "") Then
                        strSql = strSql & ",Tel_No1"
                    End If
                    If Not (txtPhone2.Text = "") Then
                        strSql = strSql & ",Tel_No2"
                    End If
                    If Not (txtPhone3.Text = "") Then
                        strSql = strSql & ",Tel_No3"
                    End If
                    If Not txtMail.Text = "" Then
                        strSql = strSql & ",Email"
                    End If
                    If Not (txtFax.Text = "") Then
                        strSql = strSql & ",Fax_No"
                    End If
                    If Not (txtWeb.Text = "") Then
                        strSql = strSql & ",Website"
                    End If
                    If Not (txtVat_Tax.Text = "") Then
                        strSql = strSql & ",Tax_Vat"
                    End If
                    If Not (txtLogo.Text = "") Then
                        strSql = strSql & ",Business_Logo"
                    End If

                    strSql = strSql & ") values ('" & strID & "','" & txtBusiness.Text & "','" & txtAddress.Text & "' "
                    If Not (txtphone1.Text = "") Then
                        strSql = strSql & ",'" & txtphone1.Text & "'"
                    End If
                    If Not (txtPhone2.Text = "") Then
                        strSql = strSql & ",'" & txtPhone2.Text & "'"
                    End If
                    If Not (txtPhone3.Text = "") Then
                        strSql = strSql & ",'" & txtPhone3.Text & "'"
                    End If
                    If Not txtMail.Text = "" Then
                        strSql = strSql & ",'" & txtMail.Text & "'"
                    End If
                    If Not (txtFax.Text = "") Then
                        strSql = strSql & ",'" & txtFax.Text & "'"
                    End If
                    If Not (txtWeb.Text = "") Then
                        strSql = strSql & ",'" & txtWeb.Text & "'"
                    End If
                    If Not (txtVat_Tax.Text = "") Then
                        strSql = strSql & ",'" & txtVat_Tax.Text & "'"
                    End If
                    If Not (txtLogo.Text = "") Then
                        strSql = strSql & ",'" & txtLogo.Text & "'"
                    End If
                    strSql = strSql & ")"
                    objCon.nonQuery = strSql
                    objCon.CRM_Save()
                    MessageBox.Show(messages(10))
                    strMsg = ""
                    flg = False
                    'Disable the textboxes
                    Editable(GroupBox1, True)
                    btnSave.Enabled = False
                    btnEdit.Enabled = True
                    btnReset.Enabled = False
                Else
                    'Show the error message
                    If Not strMsg = "" Then
                        MsgBox(strMsg)
                    End If
                End If

            Else
                'Update Business table
                strID = ds.Tables(0).Rows(0).Item(0)
                If (flg) Then
                    strSql = " Update MST_BUSINESS Set Business_Name ='" & txtBusiness.Text & "', Address = '" & txtAddress.Text & "'"
                    If Not (txtLogo.Text = "") Then
                        strSql = strSql & ",Business_Logo = '" & txtLogo.Text & "'"
                    Else
                        strSql = strSql & ",Business_Logo =null"
                    End If

                    If Not (txtphone1.Text = "") Then
                        strSql = strSql & ", Tel_No1 = '" & txtphone1.Text & "'"
                    Else
                        strSql = strSql & ", Tel_No1 =null"
                    End If
                    If Not (txtPhone2.Text = "") Then
                        strSql = strSql & ", Tel_No2 = '" & txtPhone2.Text & "'"
                    Else
                        strSql = strSql & ", Tel_No2 =null"
                    End If
                    If Not (txtPhone3.Text = "") Then
                        strSql = strSql & ", Tel_No3 = '" & txtPhone3.Text & "'"
                    Else
                        strSql = strSql & ", Tel_No3 =null"
                    End If

                    If Not txtMail.Text = "" Then
                        strSql = strSql & ", EMail = '" & txtMail.Text & "'"
                    Else
                        strSql = strSql & ", EMail = null"
                    End If
                    If Not (txtFax.Text = "") Then
                        strSql = strSql & ",Fax_No = '" & txtFax.Text & "'"
                    Else
                        strSql = strSql & ",Fax_No =null"
                    End If
                    If Not txtWeb.Text = "" Then
                        strSql = strSql & ",Website ='" & txtWeb.Text & "'"
                    Else
                        strSql = strSql & ",Website =null"
                    End If
                    If Not txtVat_Tax.Text = "" Then
                        strSql = strSql & ",Tax_Vat ='" & txtVat_Tax.Text & "'"
                    Else
                        strSql = strSql & ",Tax_Vat =null"
                    End If

                    strSql = strSql & " where Business_ID = '" & strID & "'"
                    objCon.nonQuery = strSql
                    objCon.CRM_Save()
                    MessageBox.Show(messages(10))
                    flg = False
                    strMsg = ""
                    'Disable the textboxes
                    Editable(GroupBox1, True)
                    btnSave.Enabled = False
                    btnEdit.Enabled = True
                    btnReset.Enabled = False
                Else
                    'Show the error message
                    If Not strMsg = "" Then
                        MsgBox(strMsg)
                    End If

                End If

            End If
            'Checking for Tax Info in the tab
        ElseIf tabConfig.SelectedIndex = 1 Then
            objCon = New connect
            objCon.Query = "Select Business_ID from MST_TAX"
            ds = New DataSet
            ds = objCon.CRM_Find()
            flg = False
            'Check the vaild inputs for Tax info table
            If Trim(txtLocalTax.Text) = "" Then
                strMsg = messages(0)
                txtLocalTax.Focus()
            ElseIf CheckInput.isRational(txtLocalTax.Text, 99.99) = False Then
                strMsg = messages(1)
                txtLocalTax.Focus()
            ElseIf txtTax.Text = "" Then
                strMsg = messages(2)
                txtTax.Focus()
            ElseIf CheckInput.isRational(txtTax.Text, 99.99) = False Then
                strMsg = messages(3)
                txtTax.Focus()
            ElseIf txtVisa.Text = "" Then
                strMsg = messages(4)
                txtVisa.Focus()
            ElseIf CheckInput.isRational(txtVisa.Text, 99.99) = False Then
                strMsg = messages(5)
                txtVisa.Focus()
            ElseIf txtMaster.Text = "" Then
                strMsg = messages(6)
                txtMaster.Focus()
            ElseIf CheckInput.isRational(txtMaster.Text, 99.99) = False Then
                strMsg = messages(7)
                txtMaster.Focus()
            ElseIf Trim(txtAmex.Text) = "" Then
                strMsg = messages(8)
                txtAmex.Focus()
            ElseIf CheckInput.isRational(txtAmex.Text, 99.99) = False Then
                strMsg = messages(9)
                txtAmex.Focus()
            Else : flg = True
            End If
            'If no data exist for tax info in the tax table
            If ds.Tables(0).Rows.Count = 0 Then
                If (flg) Then
                    'Insert into tax table
                    objCon.nonQuery = "Insert into MST_TAX (Business_ID,LocTax_Rate,Tax_Rate,VISA_Commisn,MASTER_Commisn,AMEX_Commisn)" & _
                    " values ( '" & strID & "'," & txtLocalTax.Text & "," & txtTax.Text & "," & txtVisa.Text & "," & _
                        txtMaster.Text & "," & txtAmex.Text & ")"
                    objCon.CRM_Save()
                    MessageBox.Show(messages(10))
                    strMsg = ""
                    flg = False
                    'Disable the Tax textboxes
                    Editable(gboxTax, True)
                    btnSave.Enabled = False
                    btnEdit.Enabled = True
                    btnReset.Enabled = False
                Else
                    If Not strMsg = "" Then
                        MsgBox(strMsg)
                    End If
                End If

            Else
                If (flg) Then
                    'Update Tax Info Table
                    strID = ds.Tables(0).Rows(0).Item(0)
                    objCon.nonQuery = "Update MST_TAX set LocTax_Rate =" & txtLocalTax.Text & ",Tax_Rate = " & _
                                       txtTax.Text & ",VISA_Commisn = " & txtVisa.Text & ",MASTER_Commisn = " & _
                                       txtMaster.Text & ",AMEX_Commisn = " & txtAmex.Text & " where Business_ID = '" & strID & "' "
                    objCon.CRM_Save()
                    MessageBox.Show(messages(10))
                    strMsg = ""
                    flg = False
                    'Disable the Tax textboxes
                    Editable(gboxTax, True)
                    btnSave.Enabled = False
                    btnEdit.Enabled = True
                    btnReset.Enabled = False
                Else
                    If Not strMsg = "" Then
                        MsgBox(strMsg)
                    End If
                End If
            End If
            'Checking for Class Info in the tab
        Else
            If Trim(txtStartNumber.Text) = "" Then
                txtStartNumber.Text = 0
            End If
            'Checking for vaild inputs for Class info
            If Trim(txtClass.Text) = "" Then
                MsgBox(messages(14))
                txtClass.Focus()
            ElseIf System.Text.RegularExpressions.Regex.IsMatch(txtClass.Text, "^\p{L}+$") = False Then
                MsgBox(messages(15))
                txtClass.Focus()
            ElseIf CheckInput.isRational(txtStartNumber.Text, 999999) = False Then
                MsgBox(messages(16))
                txtStartNumber.Focus()
            Else
                objCon.Query = "Select class,start from Class where class = '" & txtClass.Text & "'"
                ds = New DataSet
                ds = objCon.CRM_Find
                If ds.Tables(0).Rows.Count > 0 Then
                    'Updating Class table
                    If MessageBox.Show(messages(20), messages(21), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        objCon.nonQuery = "Update Class set start = " & txtStartNumber.Text & "  where class = '" & txtClass.Text & "'"
                        objCon.CRM_Save()
                        bindClass()
                    End If
                Else
                    'Inserting into class table
                    objCon.nonQuery = "Insert into Class (class,start) values ('" & txtClass.Text & "'," & txtStartNumber.Text & ")"
                    objCon.CRM_Save()
                    bindClass()
                End If

            End If
        End If

    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        '************************************************************************
        'Purpose: Select Logo
        '
        'Inputs: None
        'Outputs: Logo selected
        'Calls: None
        'Pre: Screen opened
        'Post: Opens the Logo selected
        '************************************************************************

        'Initialize the Filter
        OpenFileDialog1.InitialDirectory = ".\"
        OpenFileDialog1.Filter = "Bitmap Files(*.bmp)|*.bmp|JPG Files ( *.jpg)|*.jpg |JPEG Files (*.jpeg)|*.jpeg |All Files (*.*)|*.*"
        'Open the Dialog box
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Add path to the given Logo textbox
            txtLogo.Text = OpenFileDialog1.FileName
        End If

    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        '************************************************************************
        'Purpose: Reset the Business ,Tax,Class info to the Database
        '
        'Inputs: None
        'Outputs: None
        'Calls: None
        'Pre: Screen opened, Click on Reset button
        'Post: Shows the details from Database or Delete the Information
        '************************************************************************

        'Disable Save button and Reset button and Enable Edit button
        btnEdit.Enabled = True
        btnSave.Enabled = False
        btnReset.Enabled = False

        'Declare variable
        Dim txtControls As Control
        Dim txtControl As TextBox
        'If the Business tab is selected then lock the Business controls and reload the data
        If tabConfig.SelectedIndex = 0 Then
            For Each txtControls In Me.GroupBox1.Controls
                txtControl = New TextBox
                'check the control is an textbox then lock the control
                If txtControls.GetType.Equals(txtControl.GetType) Then
                    txtControl = CType(txtControls, TextBox)
                    txtControl.ReadOnly = True
                    txtControl.BackColor = Color.White
                    txtControl.ForeColor = Color.BurlyWood
                End If
                binddata(0)

            Next

            'If the Tax tab is selected then lock the Tax controls
        ElseIf tabConfig.SelectedIndex = 1 Then
            Dim txtControls1 As Control

            For Each txtControls1 In Me.gboxTax.Controls

                Dim txtControl1 As New TextBox
                If txtControls1.GetType.Equals(txtControl1.GetType) Then
                    txtControl1 = CType(txtControls1, TextBox)
                    txtControl1.ReadOnly = True
                    txtControl1.BackColor = Color.White
                    txtControl1.ForeColor = Color.BurlyWood
                End If

            Next

            'Populate the Tax info
            binddata(1)
        Else
            'Check the class is available in the contracts or not
            objCon.Query = "select count(cont_id) from Contract where cont_id like '" & dgClass.Item(dgClass.CurrentRowIndex, 0) & "%'"
            ds = objCon.CRM_Find()
            'If no bookings then delete the class else display the message
            If ds.Tables(0).Rows(0).Item(0) = 0 Then
                If MessageBox.Show(messages(18), messages(19), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    objCon.nonQuery = "Delete from Class where class = '" & dgClass.Item(dgClass.CurrentRowIndex, 0) & "'"
                    objCon.CRM_Save()
                    bindClass()
                End If
            Else
                'Show the message
                MessageBox.Show(messages(17))
            End If
            btnReset.Enabled = True
            btnSave.Enabled = True

        End If

    End Sub

    Private Sub frnConfiguration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '************************************************************************
        'Purpose: Initial display of the screen
        '
        'Inputs: None
        'Outputs: None
        'Calls: None
        'Pre: Screen loaded
        'Post: Bind details to the objects
        '************************************************************************

        'Disable the screen to change the information

        LoadResource()
        btnReset.Enabled = False
        objCon = New connect
        objCon.Query = " select * from MST_BUSINESS"
        dsBusiness = New DataSet
        dsBusiness = objCon.CRM_Find()

        objCon.Query = " select * from MST_TAX"
        dsTax = New DataSet
        dsTax = objCon.CRM_Find()
        bindClass()

        If dsBusiness.Tables(0).Rows.Count > 0 Then
            Editable(GroupBox1, True)
            binddata(0)
            btnSave.Enabled = False
            btnEdit.Enabled = True
        Else
            Editable(GroupBox1, False)
            btnSave.Enabled = True
            btnEdit.Enabled = False
        End If
        If dsTax.Tables(0).Rows.Count > 0 Then
            Editable(gboxTax, True)

            binddata(1)
        Else
            Editable(gboxTax, False)

        End If
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        '************************************************************************
        'Purpose: Allow the user to edit the configuration details
        '
        'Inputs: None
        'Outputs: None
        'Calls: None
        'Pre: Click the button to edit the field
        'Post: Field makes editable
        '************************************************************************

        'Enable the Save and Reset button and disable the Edit button &Contorls
        btnSave.Enabled = True
        btnReset.Enabled = True
        btnEdit.Enabled = False

        'If the selected tab is Business then enable the textboxes in Business tab else enable the textboxes in Tax tab
        If tabConfig.SelectedIndex = 0 Then
            Editable(GroupBox1, False)
        Else
            Editable(gboxTax, False)
        End If

    End Sub

    Function Editable(ByVal container As GroupBox, ByVal edit As Boolean)
        '************************************************************************
        'Purpose: To make control editable
        '
        'Inputs: None
        'Outputs: None
        'Calls: None
        'Pre: Click on Edit button
        'Post: Enable the control
        '************************************************************************

        Dim txtControls As Control
        Dim txtControl As TextBox
        Dim con1 As New GroupBox
        con1 = container
        'Disable textboxes
        If edit = True Then
            For Each txtControls In con1.Controls
                txtControl = New TextBox
                If txtControls.GetType.Equals(txtControl.GetType) Then
                    txtControl = CType(txtControls, TextBox)
                    txtControl.ReadOnly = True
                    txtControl.BackColor = Color.White
                    txtControl.ForeColor = Color.BurlyWood
                End If
            Next

            'Enable textboxes
        Else
            For Each txtControls In con1.Controls
                txtControl = New TextBox
                If txtControls.GetType.Equals(txtControl.GetType) Then
                    txtControl = CType(txtControls, TextBox)
                    'If the textbox is logo path then don't enable it
                    If Not UCase(txtControl.Name) = UCase("txtlogo") Then
                        txtControl.ReadOnly = False
                        txtControl.BackColor = Color.White
                        txtControl.ForeColor = Color.Black
                    End If
                End If
            Next

        End If
    End Function
    Function binddata(ByVal intflg As Integer)
        '************************************************************************
        'Purpose: Assign the values from the configuration  tables
        '
        'Inputs: int flag whether the tax or business info
        'Outputs: Shows the data from the database
        'Calls: None
        'Pre: intflg is passed
        'Post: Data is displayed
        '************************************************************************

        Dim txtControls As Control
        Dim txtControl As TextBox
        objCon = New connect
        '*************************************************************
        ' New SQL for Logo
        '*************************************************************


        If intflg = 0 Then
            ds = New DataSet
            objCon = New connect
            objCon.Query = " Select Business_Logo,Business_Name,Address,Tel_No1,Tel_No2,Tel_No3,Fax_No,EMail,Website,Tax_Vat from MST_BUSINESS"
            ds = objCon.CRM_Find()

            If ds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("Business_Logo")) Then
                    txtLogo.Text = ds.Tables(0).Rows(0).Item("Business_Logo")
                End If

                If Not IsDBNull(ds.Tables(0).Rows(0).Item("Business_Name")) Then
                    txtBusiness.Text = ds.Tables(0).Rows(0).Item("Business_Name")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("Address")) Then
                    txtAddress.Text = ds.Tables(0).Rows(0).Item("Address")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("Tel_No1")) Then
                    txtphone1.Text = ds.Tables(0).Rows(0).Item("Tel_No1")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("Tel_No2")) Then
                    txtPhone2.Text = ds.Tables(0).Rows(0).Item("Tel_No2")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("Tel_No3")) Then
                    txtPhone3.Text = ds.Tables(0).Rows(0).Item("Tel_No3")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("Fax_No")) Then
                    txtFax.Text = ds.Tables(0).Rows(0).Item("Fax_No")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("Website")) Then
                    txtWeb.Text = ds.Tables(0).Rows(0).Item("Website")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("EMail")) Then
                    txtMail.Text = ds.Tables(0).Rows(0).Item("EMail")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("Tax_Vat")) Then
                    txtVat_Tax.Text = ds.Tables(0).Rows(0).Item("Tax_Vat")
                End If
            Else
                For Each txtControls In Me.GroupBox1.Controls
                    txtControl = New TextBox
                    'check the control is an textbox then clear the control
                    If txtControls.GetType.Equals(txtControl.GetType) Then
                        txtControl = CType(txtControls, TextBox)
                        txtControl.Text = ""

                    End If
                Next
            End If
            '*************************************************************
            'END ON NEW SQL FOR LOGO
            '*************************************************************

            'Selecting Tax Info from the MST_TAX table
        Else
            objCon.Query = "select LocTax_Rate,Tax_Rate,VISA_Commisn,MASTER_Commisn,AMEX_Commisn from MST_TAX"

            ds = New DataSet
            ds = objCon.CRM_Find

            If ds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("LocTax_Rate")) Then
                    txtLocalTax.Text = ds.Tables(0).Rows(0).Item("LocTax_Rate")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("Tax_Rate")) Then
                    txtTax.Text = ds.Tables(0).Rows(0).Item("Tax_Rate")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("VISA_Commisn")) Then
                    txtVisa.Text = ds.Tables(0).Rows(0).Item("VISA_Commisn")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("MASTER_Commisn")) Then
                    txtMaster.Text = ds.Tables(0).Rows(0).Item("MASTER_Commisn")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("AMEX_Commisn")) Then
                    txtAmex.Text = ds.Tables(0).Rows(0).Item("AMEX_Commisn")
                End If
            Else
                Dim txtControls1 As Control
                Dim txtControl1 As TextBox
                For Each txtControls1 In Me.gboxTax.Controls

                    txtControl1 = New TextBox
                    If txtControls1.GetType.Equals(txtControl1.GetType) Then
                        txtControl1 = CType(txtControls1, TextBox)
                        txtControl1.Text = ""
                    End If

                Next
            End If
        End If
    End Function

    Private Sub tabConfig_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabConfig.SelectedIndexChanged
        '************************************************************************
        'Purpose: Actions  when you Selected Index is changed
        '
        'Inputs: Tab Index Changed
        'Outputs: None
        'Calls: None
        'Pre: Screen opened and Tab index changed
        'Post: Changing the controls
        '************************************************************************

        'Change to the Business tab
        If tabConfig.SelectedIndex = 0 Then
            objCon = New connect
            objCon.Query = " select * from MST_BUSINESS"
            dsBusiness = objCon.CRM_Find()
            If dsBusiness.Tables(0).Rows.Count > 0 Then
                btnEdit.Enabled = True
                btnSave.Enabled = False
            Else
                btnSave.Enabled = True
                btnEdit.Enabled = False
            End If
        End If

        'Change to the Tax tab
        If tabConfig.SelectedIndex = 1 Then
            objCon = New connect
            objCon.Query = " select * from MST_TAX"
            dsTax = objCon.CRM_Find()
            If dsTax.Tables(0).Rows.Count > 0 Then
                btnEdit.Enabled = True
                btnReset.Enabled = False
                btnSave.Enabled = False
            Else
                btnSave.Enabled = True
                btnEdit.Enabled = False
                btnReset.Enabled = False
            End If
        End If

        'Change to the Class tab
        If tabConfig.SelectedIndex = 2 Then
            'Hide the Edit button on Class index
            btnSave.Enabled = True
            btnEdit.Visible = False
            btnReset.Enabled = False
            btnReset.Text = strDeleteBtnText
        Else
            btnSave.Visible = True
            btnEdit.Visible = True
            btnReset.Visible = True
            btnReset.Enabled = False
            btnReset.Text = strResetBtnText
        End If

    End Sub
    Function LoadResource()
        '***********************************************************************
        'Purpose: Read the messages from Stings.resources file then assign it to the variable 
        '			to show the Text and MsgBox Message
        'Inputs: None
        'Outputs: None 
        'Calls: None
        'Pre:Form load
        'Post: Text and message is read from Stings.resources file and assigned to the variables
        '***********************************************************************
        Dim intResult As Integer
        ReDim messages(22)
        'Message for Business Settings
        messages(0) = "Enter Local Tax %"
        messages(1) = "Enter a valid Local Tax Rate"
        messages(2) = "Enter Tax %"
        messages(3) = "Enter a valid Tax Rate"
        messages(4) = "Enter Visa %"
        messages(5) = "Enter a valid Visa Card Rate"
        messages(6) = "Enter Master Card %"
        messages(7) = "Enter a valid Master Card Rate"
        messages(8) = "Enter AMEX %"
        messages(9) = "Enter a valid AMEX Rate"
        messages(10) = "Data Saved Successfully..."
        messages(11) = "Enter Business Name"
        messages(12) = "Enter Address"
        messages(13) = "Enter AtLeast One Phone Number"
        messages(14) = "Enter Class"
        messages(15) = "Only Alphabet is Required for the Class"

        messages(16) = "Enter Valid Start Number (positive integer Only)"
        messages(17) = "Cannot Delete Class. There are Bookings for this class"
        messages(18) = "Are you Sure? Delete this Class."
        messages(19) = "Delete Operation"
        messages(20) = "Class Already Exist.Do you want to Replace?"
        messages(21) = "Update Operation"


        intResult = TextToResource.Read("strings")

        If System.IO.File.Exists("Strings.resources") Then
            Dim reader As New System.Resources.ResourceReader("Strings.resources") 'Read the resourceManager file
            Dim res As System.Collections.DictionaryEntry
            Dim dict As System.Collections.IDictionaryEnumerator
            dict = reader.GetEnumerator
            Dim strResourceName As String
            Dim strText As String
            For Each res In reader 'assign the text from the resource file  to the field and MsgBox
                strResourceName = res.Key.ToString.ToUpper
                Select Case strResourceName
                    Case "FRMCONFIGURATION"
                        Me.Text = res.Value.ToString

                    Case "BTNSELECT"
                        btnSelect.Text = res.Value.ToString

                    Case "BTNEXIT"
                        btnExit.Text = res.Value.ToString

                    Case "BTNSAVE"
                        btnSave.Text = res.Value.ToString

                    Case "BTNRESET"
                        btnReset.Text = res.Value.ToString
                        strResetBtnText = res.Value.ToString

                    Case "BTNDELETE"
                        strDeleteBtnText = res.Value.ToString

                    Case "BTNEDIT"
                        btnEdit.Text = res.Value.ToString
                    Case "TABPAGEBUSINESS"
                        tabpageBusiness.Text = res.Value.ToString
                    Case "TABPAGEGENERAL"
                        tabpageGeneral.Text = res.Value.ToString
                    Case "TABPAGECLASS"
                        tabpageClass.Text = res.Value.ToString
                    Case "LBLVAT"
                        lblVat.Text = res.Value.ToString
                    Case "LBLWEB"
                        lblWeb.Text = res.Value.ToString
                    Case "LBLEMAIL"
                        lblEmail.Text = res.Value.ToString
                    Case "LBLFAX"
                        lblFax.Text = res.Value.ToString
                    Case "LBLPHONE3"
                        lblPhone3.Text = res.Value.ToString
                    Case "LBLPHONE2"
                        lblPhone2.Text = res.Value.ToString
                    Case "LBLPHONE1"
                        lblPhone1.Text = res.Value.ToString
                    Case "LBLADDRESS"
                        lblAddress.Text = res.Value.ToString
                    Case "LBLBUSINESS"
                        lblBusiness.Text = res.Value.ToString
                    Case "LBLLOGO"
                        lblLogo.Text = res.Value.ToString
                    Case "LBLAMEXCOMMISN"
                        lblAmexCommisn.Text = res.Value.ToString
                    Case "LBLMASTCOMMISN"
                        lblMastCommisn.Text = res.Value.ToString
                    Case "LBLVISACOMMISN"
                        lblVisaCommisn.Text = res.Value.ToString
                    Case "LBLTAXRATE"
                        lblTaxRate.Text = res.Value.ToString
                    Case "LBLLTAXRATE"
                        lblLTaxRate.Text = res.Value.ToString
                    Case "LBLCLASS"
                        lblClass.Text = res.Value.ToString
                    Case "LBLSTARTNUMBER"
                        lblStartNumber.Text = res.Value.ToString
                    Case "MSGLTAX"
                        messages(0) = res.Value.ToString
                    Case "MSGLTAXRATE"
                        messages(1) = res.Value.ToString
                    Case "MSGTAX"
                        messages(2) = res.Value.ToString
                    Case "MSGTAXRATE"
                        messages(3) = res.Value.ToString
                    Case "MSGVISA"
                        messages(4) = res.Value.ToString
                    Case "MSGVISARATE"
                        messages(5) = res.Value.ToString
                    Case "MSGMASTER"
                        messages(6) = res.Value.ToString
                    Case "MSGMASTERRATE"
                        messages(7) = res.Value.ToString
                    Case "MSGAMEX"
                        messages(8) = res.Value.ToString
                    Case "MSGAMEXRATE"
                        messages(9) = res.Value.ToString
                    Case "MSGSAVE"
                        messages(10) = res.Value.ToString
                    Case "MSGBUSINESS"
                        messages(11) = res.Value.ToString
                    Case "MSGBUSINESSADDRESS"
                        messages(12) = res.Value.ToString
                    Case "MSGBUSINESSPHONE"
                        messages(13) = res.Value.ToString
                    Case "MSGCLASS"
                        messages(14) = res.Value.ToString
                    Case "MSGALPHABET"
                        messages(15) = res.Value.ToString
                    Case "MSGSTART"
                        messages(16) = res.Value.ToString
                    Case "MSGDELETECLASS1"
                        messages(17) = res.Value.ToString
                    Case "MSGDELETECLASS2"
                        messages(18) = res.Value.ToString
                    Case "MSGDELETEOPERATION"
                        messages(19) = res.Value.ToString
                    Case "MSGUPDATECLASS"
                        messages(20) = res.Value.ToString
                    Case "MSGUPDATEOPERATION"
                        messages(21) = res.Value.ToString

                End Select
            Next
            reader.Close()
        End If

    End Function

    Private Sub dgClass_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgClass.Click
        '************************************************************************
        'Purpose: Fill the class from the datagrid
        '
        'Inputs: None
        'Outputs: None
        'Calls: None
        'Pre: Click a class from datagrid
        'Post: Bind the class from datagrid to the textbox
        '************************************************************************

        'Declare variable
        Dim intId As Integer

        intId = dgClass.CurrentRowIndex
        'Bind the class and start number to textbox from the current row index
        If intId <> -1 Then
            txtClass.Text = dgClass.Item(intId, 0)
            txtStartNumber.Text = dgClass.Item(intId, 1)
            btnReset.Enabled = True
        End If
    End Sub

    Function bindClass()
        '************************************************************************
        'Purpose: To bind the class info
        '
        'Inputs: None
        'Outputs: None
        'Calls: None
        'Pre: None
        'Post: Bind Class
        '************************************************************************

        objCon.Query = "Select Class as CLASS, start as [START NUMBER] from class"
        Dim dsClass As DataSet
        dsClass = objCon.CRM_Find()
        UnSelectRows(dgClass)
        dgClass.DataSource = dsClass.Tables(0)
        'Changing the Width of the grid
        dgClass.Width = (2 * dgClass.PreferredColumnWidth + dgClass.RowHeaderWidth) + 4

    End Function
End Class
