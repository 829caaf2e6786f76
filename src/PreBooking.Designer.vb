Partial Public Class PreBooking
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents txtEnd As System.Windows.Forms.TextBox
    Friend WithEvents gboxBookType As System.Windows.Forms.GroupBox
    Friend WithEvents txtPeriodPrice As System.Windows.Forms.TextBox
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents txtDayPrice As System.Windows.Forms.TextBox
    Friend WithEvents gboxBookInfo As System.Windows.Forms.GroupBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnStdate As System.Windows.Forms.Button
    Friend WithEvents rbtnUnPaid As System.Windows.Forms.RadioButton
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnEnDate As System.Windows.Forms.Button
    Friend WithEvents txtDays As System.Windows.Forms.TextBox
    Friend WithEvents dtpTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbtnPaid As System.Windows.Forms.RadioButton
    Friend WithEvents txtDlvplace As System.Windows.Forms.TextBox
    Friend WithEvents dgPreBooking As System.Windows.Forms.DataGrid
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents lblPhoneNumber As System.Windows.Forms.Label
    Friend WithEvents txtdate As System.Windows.Forms.TextBox
    Friend WithEvents lblPartnerInvolved As System.Windows.Forms.Label
    Friend WithEvents lblAgPriceDay As System.Windows.Forms.Label
    Friend WithEvents txtStart As System.Windows.Forms.TextBox
    Friend WithEvents lblAgPricePeriod As System.Windows.Forms.Label
    Friend WithEvents lblCarType As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents lblDeliveryTime As System.Windows.Forms.Label
    Friend WithEvents lblDeliveryPlace As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents lblCustomerName As System.Windows.Forms.Label
    Friend WithEvents cboxPartner As System.Windows.Forms.ComboBox
    Friend WithEvents cboxCarType As System.Windows.Forms.ComboBox
    Friend WithEvents txtCustomer As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.gboxBookInfo = New System.Windows.Forms.GroupBox
        Me.cboxPartner = New System.Windows.Forms.ComboBox
        Me.lblPhoneNumber = New System.Windows.Forms.Label
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.cboxCarType = New System.Windows.Forms.ComboBox
        Me.dtpTime = New System.Windows.Forms.DateTimePicker
        Me.txtdate = New System.Windows.Forms.TextBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.gboxBookType = New System.Windows.Forms.GroupBox
        Me.rbtnUnPaid = New System.Windows.Forms.RadioButton
        Me.rbtnPaid = New System.Windows.Forms.RadioButton
        Me.txtDayPrice = New System.Windows.Forms.TextBox
        Me.txtPeriodPrice = New System.Windows.Forms.TextBox
        Me.txtDays = New System.Windows.Forms.TextBox
        Me.lblPartnerInvolved = New System.Windows.Forms.Label
        Me.lblAgPriceDay = New System.Windows.Forms.Label
        Me.lblAgPricePeriod = New System.Windows.Forms.Label
        Me.lblCarType = New System.Windows.Forms.Label
        Me.lblDays = New System.Windows.Forms.Label
        Me.btnEnDate = New System.Windows.Forms.Button
        Me.btnStdate = New System.Windows.Forms.Button
        Me.txtDlvplace = New System.Windows.Forms.TextBox
        Me.lblDeliveryTime = New System.Windows.Forms.Label
        Me.lblDeliveryPlace = New System.Windows.Forms.Label
        Me.txtEnd = New System.Windows.Forms.TextBox
        Me.txtStart = New System.Windows.Forms.TextBox
        Me.lblEndDate = New System.Windows.Forms.Label
        Me.lblStartDate = New System.Windows.Forms.Label
        Me.txtCustomer = New System.Windows.Forms.TextBox
        Me.lblCustomerName = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnInsert = New System.Windows.Forms.Button
        Me.dgPreBooking = New System.Windows.Forms.DataGrid
        Me.gboxBookInfo.SuspendLayout()
        Me.gboxBookType.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgPreBooking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(456, 8)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(64, 24)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Exit"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(384, 8)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(64, 24)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save"
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(168, 8)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(64, 24)
        Me.btnEdit.TabIndex = 0
        Me.btnEdit.Text = "Edit"
        '
        'gboxBookInfo
        '
        Me.gboxBookInfo.Controls.Add(Me.cboxPartner)
        Me.gboxBookInfo.Controls.Add(Me.lblPhoneNumber)
        Me.gboxBookInfo.Controls.Add(Me.txtPhone)
        Me.gboxBookInfo.Controls.Add(Me.cboxCarType)
        Me.gboxBookInfo.Controls.Add(Me.dtpTime)
        Me.gboxBookInfo.Controls.Add(Me.txtdate)
        Me.gboxBookInfo.Controls.Add(Me.lblDate)
        Me.gboxBookInfo.Controls.Add(Me.gboxBookType)
        Me.gboxBookInfo.Controls.Add(Me.txtDayPrice)
        Me.gboxBookInfo.Controls.Add(Me.txtPeriodPrice)
        Me.gboxBookInfo.Controls.Add(Me.txtDays)
        Me.gboxBookInfo.Controls.Add(Me.lblPartnerInvolved)
        Me.gboxBookInfo.Controls.Add(Me.lblAgPriceDay)
        Me.gboxBookInfo.Controls.Add(Me.lblAgPricePeriod)
        Me.gboxBookInfo.Controls.Add(Me.lblCarType)
        Me.gboxBookInfo.Controls.Add(Me.lblDays)
        Me.gboxBookInfo.Controls.Add(Me.btnEnDate)
        Me.gboxBookInfo.Controls.Add(Me.btnStdate)
        Me.gboxBookInfo.Controls.Add(Me.txtDlvplace)
        Me.gboxBookInfo.Controls.Add(Me.lblDeliveryTime)
        Me.gboxBookInfo.Controls.Add(Me.lblDeliveryPlace)
        Me.gboxBookInfo.Controls.Add(Me.txtEnd)
        Me.gboxBookInfo.Controls.Add(Me.txtStart)
        Me.gboxBookInfo.Controls.Add(Me.lblEndDate)
        Me.gboxBookInfo.Controls.Add(Me.lblStartDate)
        Me.gboxBookInfo.Controls.Add(Me.txtCustomer)
        Me.gboxBookInfo.Controls.Add(Me.lblCustomerName)
        Me.gboxBookInfo.Location = New System.Drawing.Point(8, 0)
        Me.gboxBookInfo.Name = "gboxBookInfo"
        Me.gboxBookInfo.Size = New System.Drawing.Size(520, 272)
        Me.gboxBookInfo.TabIndex = 1
        Me.gboxBookInfo.TabStop = False
        '
        'cboxPartner
        '
        Me.cboxPartner.Location = New System.Drawing.Point(152, 192)
        Me.cboxPartner.Name = "cboxPartner"
        Me.cboxPartner.Size = New System.Drawing.Size(168, 21)
        Me.cboxPartner.TabIndex = 46
        '
        'lblPhoneNumber
        '
        Me.lblPhoneNumber.Location = New System.Drawing.Point(8, 240)
        Me.lblPhoneNumber.Name = "lblPhoneNumber"
        Me.lblPhoneNumber.Size = New System.Drawing.Size(136, 16)
        Me.lblPhoneNumber.TabIndex = 45
        Me.lblPhoneNumber.Text = "Phone Number"
        '
        'txtPhone
        '
        Me.txtPhone.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhone.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.txtPhone.Location = New System.Drawing.Point(152, 240)
        Me.txtPhone.MaxLength = 20
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(120, 20)
        Me.txtPhone.TabIndex = 44
        Me.txtPhone.Text = ""
        '
        'cboxCarType
        '
        Me.cboxCarType.Location = New System.Drawing.Point(152, 120)
        Me.cboxCarType.Name = "cboxCarType"
        Me.cboxCarType.Size = New System.Drawing.Size(168, 21)
        Me.cboxCarType.TabIndex = 43
        '
        'dtpTime
        '
        Me.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTime.Location = New System.Drawing.Point(376, 48)
        Me.dtpTime.Name = "dtpTime"
        Me.dtpTime.ShowUpDown = True
        Me.dtpTime.Size = New System.Drawing.Size(96, 20)
        Me.dtpTime.TabIndex = 41
        Me.dtpTime.Value = New Date(2006, 3, 21, 15, 5, 0, 0)
        '
        'txtdate
        '
        Me.txtdate.BackColor = System.Drawing.SystemColors.Window
        Me.txtdate.Enabled = False
        Me.txtdate.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.txtdate.Location = New System.Drawing.Point(152, 16)
        Me.txtdate.Name = "txtdate"
        Me.txtdate.ReadOnly = True
        Me.txtdate.Size = New System.Drawing.Size(88, 20)
        Me.txtdate.TabIndex = 40
        Me.txtdate.Text = ""
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(8, 16)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(136, 16)
        Me.lblDate.TabIndex = 39
        Me.lblDate.Text = "Date"
        '
        'gboxBookType
        '
        Me.gboxBookType.Controls.Add(Me.rbtnUnPaid)
        Me.gboxBookType.Controls.Add(Me.rbtnPaid)
        Me.gboxBookType.Location = New System.Drawing.Point(384, 184)
        Me.gboxBookType.Name = "gboxBookType"
        Me.gboxBookType.Size = New System.Drawing.Size(120, 80)
        Me.gboxBookType.TabIndex = 24
        Me.gboxBookType.TabStop = False
        Me.gboxBookType.Text = "Booking Type"
        '
        'rbtnUnPaid
        '
        Me.rbtnUnPaid.Checked = True
        Me.rbtnUnPaid.Location = New System.Drawing.Point(8, 48)
        Me.rbtnUnPaid.Name = "rbtnUnPaid"
        Me.rbtnUnPaid.Size = New System.Drawing.Size(96, 16)
        Me.rbtnUnPaid.TabIndex = 1
        Me.rbtnUnPaid.TabStop = True
        Me.rbtnUnPaid.Text = "Unpaid"
        '
        'rbtnPaid
        '
        Me.rbtnPaid.Location = New System.Drawing.Point(8, 24)
        Me.rbtnPaid.Name = "rbtnPaid"
        Me.rbtnPaid.Size = New System.Drawing.Size(96, 16)
        Me.rbtnPaid.TabIndex = 0
        Me.rbtnPaid.Text = "Paid"
        '
        'txtDayPrice
        '
        Me.txtDayPrice.BackColor = System.Drawing.SystemColors.Window
        Me.txtDayPrice.Location = New System.Drawing.Point(152, 168)
        Me.txtDayPrice.MaxLength = 8
        Me.txtDayPrice.Name = "txtDayPrice"
        Me.txtDayPrice.Size = New System.Drawing.Size(80, 20)
        Me.txtDayPrice.TabIndex = 22
        Me.txtDayPrice.Text = ""
        '
        'txtPeriodPrice
        '
        Me.txtPeriodPrice.BackColor = System.Drawing.SystemColors.Window
        Me.txtPeriodPrice.Location = New System.Drawing.Point(152, 144)
        Me.txtPeriodPrice.MaxLength = 8
        Me.txtPeriodPrice.Name = "txtPeriodPrice"
        Me.txtPeriodPrice.Size = New System.Drawing.Size(80, 20)
        Me.txtPeriodPrice.TabIndex = 20
        Me.txtPeriodPrice.Text = ""
        '
        'txtDays
        '
        Me.txtDays.BackColor = System.Drawing.SystemColors.Window
        Me.txtDays.Enabled = False
        Me.txtDays.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.txtDays.Location = New System.Drawing.Point(152, 96)
        Me.txtDays.MaxLength = 2
        Me.txtDays.Name = "txtDays"
        Me.txtDays.ReadOnly = True
        Me.txtDays.Size = New System.Drawing.Size(64, 20)
        Me.txtDays.TabIndex = 19
        Me.txtDays.Text = ""
        '
        'lblPartnerInvolved
        '
        Me.lblPartnerInvolved.Location = New System.Drawing.Point(8, 192)
        Me.lblPartnerInvolved.Name = "lblPartnerInvolved"
        Me.lblPartnerInvolved.Size = New System.Drawing.Size(136, 16)
        Me.lblPartnerInvolved.TabIndex = 18
        Me.lblPartnerInvolved.Text = "Partner Involved"
        '
        'lblAgPriceDay
        '
        Me.lblAgPriceDay.Location = New System.Drawing.Point(8, 168)
        Me.lblAgPriceDay.Name = "lblAgPriceDay"
        Me.lblAgPriceDay.Size = New System.Drawing.Size(136, 16)
        Me.lblAgPriceDay.TabIndex = 17
        Me.lblAgPriceDay.Text = "Agreed Price per Day"
        '
        'lblAgPricePeriod
        '
        Me.lblAgPricePeriod.Location = New System.Drawing.Point(8, 144)
        Me.lblAgPricePeriod.Name = "lblAgPricePeriod"
        Me.lblAgPricePeriod.Size = New System.Drawing.Size(136, 16)
        Me.lblAgPricePeriod.TabIndex = 16
        Me.lblAgPricePeriod.Text = "Agreed Price For Period"
        '
        'lblCarType
        '
        Me.lblCarType.Location = New System.Drawing.Point(8, 120)
        Me.lblCarType.Name = "lblCarType"
        Me.lblCarType.Size = New System.Drawing.Size(136, 16)
        Me.lblCarType.TabIndex = 15
        Me.lblCarType.Text = "Car Type/Brand"
        '
        'lblDays
        '
        Me.lblDays.Location = New System.Drawing.Point(8, 96)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(136, 16)
        Me.lblDays.TabIndex = 14
        Me.lblDays.Text = "Days"
        '
        'btnEnDate
        '
        Me.btnEnDate.Location = New System.Drawing.Point(240, 72)
        Me.btnEnDate.Name = "btnEnDate"
        Me.btnEnDate.Size = New System.Drawing.Size(24, 24)
        Me.btnEnDate.TabIndex = 11
        Me.btnEnDate.Text = "..."
        '
        'btnStdate
        '
        Me.btnStdate.Location = New System.Drawing.Point(240, 48)
        Me.btnStdate.Name = "btnStdate"
        Me.btnStdate.Size = New System.Drawing.Size(24, 24)
        Me.btnStdate.TabIndex = 10
        Me.btnStdate.Text = "..."
        '
        'txtDlvplace
        '
        Me.txtDlvplace.Location = New System.Drawing.Point(376, 72)
        Me.txtDlvplace.MaxLength = 30
        Me.txtDlvplace.Name = "txtDlvplace"
        Me.txtDlvplace.Size = New System.Drawing.Size(128, 20)
        Me.txtDlvplace.TabIndex = 8
        Me.txtDlvplace.Text = ""
        '
        'lblDeliveryTime
        '
        Me.lblDeliveryTime.Location = New System.Drawing.Point(280, 48)
        Me.lblDeliveryTime.Name = "lblDeliveryTime"
        Me.lblDeliveryTime.Size = New System.Drawing.Size(96, 16)
        Me.lblDeliveryTime.TabIndex = 7
        Me.lblDeliveryTime.Text = "Delivery Time"
        '
        'lblDeliveryPlace
        '
        Me.lblDeliveryPlace.Location = New System.Drawing.Point(280, 72)
        Me.lblDeliveryPlace.Name = "lblDeliveryPlace"
        Me.lblDeliveryPlace.Size = New System.Drawing.Size(96, 16)
        Me.lblDeliveryPlace.TabIndex = 6
        Me.lblDeliveryPlace.Text = "Delivery Place"
        '
        'txtEnd
        '
        Me.txtEnd.BackColor = System.Drawing.SystemColors.Window
        Me.txtEnd.Enabled = False
        Me.txtEnd.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.txtEnd.Location = New System.Drawing.Point(152, 72)
        Me.txtEnd.Name = "txtEnd"
        Me.txtEnd.ReadOnly = True
        Me.txtEnd.Size = New System.Drawing.Size(88, 20)
        Me.txtEnd.TabIndex = 5
        Me.txtEnd.Text = ""
        '
        'txtStart
        '
        Me.txtStart.BackColor = System.Drawing.SystemColors.Window
        Me.txtStart.Enabled = False
        Me.txtStart.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.txtStart.Location = New System.Drawing.Point(152, 48)
        Me.txtStart.Name = "txtStart"
        Me.txtStart.ReadOnly = True
        Me.txtStart.Size = New System.Drawing.Size(88, 20)
        Me.txtStart.TabIndex = 4
        Me.txtStart.Text = ""
        '
        'lblEndDate
        '
        Me.lblEndDate.Location = New System.Drawing.Point(8, 72)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.Size = New System.Drawing.Size(136, 16)
        Me.lblEndDate.TabIndex = 3
        Me.lblEndDate.Text = "End Date"
        '
        'lblStartDate
        '
        Me.lblStartDate.Location = New System.Drawing.Point(8, 48)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(136, 16)
        Me.lblStartDate.TabIndex = 2
        Me.lblStartDate.Text = "Start Date"
        '
        'txtCustomer
        '
        Me.txtCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomer.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.txtCustomer.Location = New System.Drawing.Point(152, 216)
        Me.txtCustomer.MaxLength = 30
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.Size = New System.Drawing.Size(168, 20)
        Me.txtCustomer.TabIndex = 1
        Me.txtCustomer.Text = ""
        '
        'lblCustomerName
        '
        Me.lblCustomerName.Location = New System.Drawing.Point(8, 216)
        Me.lblCustomerName.Name = "lblCustomerName"
        Me.lblCustomerName.Size = New System.Drawing.Size(136, 16)
        Me.lblCustomerName.TabIndex = 0
        Me.lblCustomerName.Text = "Customer"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnInsert)
        Me.Panel1.Controls.Add(Me.btnEdit)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 424)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(538, 40)
        Me.Panel1.TabIndex = 2
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(312, 8)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(64, 24)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "Delete"
        '
        'btnInsert
        '
        Me.btnInsert.Location = New System.Drawing.Point(240, 8)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(64, 24)
        Me.btnInsert.TabIndex = 3
        Me.btnInsert.Text = "Insert"
        '
        'dgPreBooking
        '
        Me.dgPreBooking.CaptionVisible = False
        Me.dgPreBooking.DataMember = ""
        Me.dgPreBooking.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgPreBooking.Location = New System.Drawing.Point(8, 280)
        Me.dgPreBooking.Name = "dgPreBooking"
        Me.dgPreBooking.ReadOnly = True
        Me.dgPreBooking.Size = New System.Drawing.Size(520, 136)
        Me.dgPreBooking.TabIndex = 3
        '
        'PreBooking
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(538, 464)
        Me.Controls.Add(Me.dgPreBooking)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.gboxBookInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PreBooking"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enter Pre Booking"
        Me.gboxBookInfo.ResumeLayout(False)
        Me.gboxBookType.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgPreBooking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
