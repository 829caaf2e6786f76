Partial Class dialogIssueVehicle
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.btnReport = New System.Windows.Forms.Button
		Me.btnSave = New System.Windows.Forms.Button
		Me.btnRevert = New System.Windows.Forms.Button
		Me.btnEdit = New System.Windows.Forms.Button
		Me.btnExit = New System.Windows.Forms.Button
		Me.btnInsert = New System.Windows.Forms.Button
		Me.btnPreBooking = New System.Windows.Forms.Button
		Me.Panel2 = New System.Windows.Forms.Panel
		Me.gboxPayments = New System.Windows.Forms.GroupBox
		Me.lblLoad = New System.Windows.Forms.Label
		Me.lblAgPriceInc = New System.Windows.Forms.Label
		Me.txtPriceInc = New System.Windows.Forms.TextBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.txtDeposit = New System.Windows.Forms.TextBox
		Me.lbldeposit1 = New System.Windows.Forms.Label
		Me.lblInsurance = New System.Windows.Forms.Label
		Me.txtAgPrice = New System.Windows.Forms.TextBox
		Me.txtLoclTax = New System.Windows.Forms.TextBox
		Me.txtTax = New System.Windows.Forms.TextBox
		Me.lblLocalTax = New System.Windows.Forms.Label
		Me.lblTax = New System.Windows.Forms.Label
		Me.txtIns = New System.Windows.Forms.TextBox
		Me.lblAgPrice = New System.Windows.Forms.Label
		Me.btnPayment = New System.Windows.Forms.Button
		Me.txtDue = New System.Windows.Forms.TextBox
		Me.lblDueAmt = New System.Windows.Forms.Label
		Me.txtTotal = New System.Windows.Forms.TextBox
		Me.lblTotal = New System.Windows.Forms.Label
		Me.gboxBook_Dtl = New System.Windows.Forms.GroupBox
		Me.cboxClass = New System.Windows.Forms.ComboBox
		Me.lblClass = New System.Windows.Forms.Label
		Me.txtReturn2 = New System.Windows.Forms.TextBox
		Me.lblReturn = New System.Windows.Forms.Label
		Me.lblPrtComsn = New System.Windows.Forms.Label
		Me.cboxNumPlate = New System.Windows.Forms.ComboBox
		Me.cboxCarType = New System.Windows.Forms.ComboBox
		Me.cboxPartner = New System.Windows.Forms.ComboBox
		Me.lblPartner = New System.Windows.Forms.Label
		Me.dtpTime = New System.Windows.Forms.DateTimePicker
		Me.lblCarNumPlate = New System.Windows.Forms.Label
		Me.txtDlvPlace = New System.Windows.Forms.TextBox
		Me.btnDtReturn = New System.Windows.Forms.Button
		Me.btnDtStart = New System.Windows.Forms.Button
		Me.txtReturn = New System.Windows.Forms.TextBox
		Me.txtStart = New System.Windows.Forms.TextBox
		Me.lblDlvTime = New System.Windows.Forms.Label
		Me.lblDlvPlace = New System.Windows.Forms.Label
		Me.lblEndDt = New System.Windows.Forms.Label
		Me.lblCar = New System.Windows.Forms.Label
		Me.lblStartDt = New System.Windows.Forms.Label
		Me.lblConId = New System.Windows.Forms.Label
		Me.lblCid = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.gboxCust = New System.Windows.Forms.GroupBox
		Me.btnCustomer = New System.Windows.Forms.Button
		Me.txtName = New System.Windows.Forms.TextBox
		Me.BtnCustDetails = New System.Windows.Forms.Button
		Me.lblRenterName = New System.Windows.Forms.Label
		Me.lblBNo = New System.Windows.Forms.Label
		Me.Panel1.SuspendLayout()
		Me.Panel2.SuspendLayout()
		Me.gboxPayments.SuspendLayout()
		Me.gboxBook_Dtl.SuspendLayout()
		Me.gboxCust.SuspendLayout()
		Me.SuspendLayout()
		'
		'Panel1
		'
		Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel1.Controls.Add(Me.btnReport)
		Me.Panel1.Controls.Add(Me.btnSave)
		Me.Panel1.Controls.Add(Me.btnRevert)
		Me.Panel1.Controls.Add(Me.btnEdit)
		Me.Panel1.Controls.Add(Me.btnExit)
		Me.Panel1.Controls.Add(Me.btnInsert)
		Me.Panel1.Controls.Add(Me.btnPreBooking)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel1.Location = New System.Drawing.Point(0, 471)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(578, 40)
		Me.Panel1.TabIndex = 0
		'
		'btnReport
		'
		Me.btnReport.Location = New System.Drawing.Point(440, 8)
		Me.btnReport.Name = "btnReport"
		Me.btnReport.Size = New System.Drawing.Size(64, 24)
		Me.btnReport.TabIndex = 17
		Me.btnReport.Text = "Report"
		'
		'btnSave
		'
		Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		Me.btnSave.Location = New System.Drawing.Point(376, 8)
		Me.btnSave.Name = "btnSave"
		Me.btnSave.Size = New System.Drawing.Size(64, 24)
		Me.btnSave.TabIndex = 16
		Me.btnSave.Text = "Save"
		'
		'btnRevert
		'
		Me.btnRevert.Location = New System.Drawing.Point(312, 8)
		Me.btnRevert.Name = "btnRevert"
		Me.btnRevert.Size = New System.Drawing.Size(64, 24)
		Me.btnRevert.TabIndex = 21
		Me.btnRevert.Text = "Revert"
		'
		'btnEdit
		'
		Me.btnEdit.Location = New System.Drawing.Point(184, 8)
		Me.btnEdit.Name = "btnEdit"
		Me.btnEdit.Size = New System.Drawing.Size(64, 24)
		Me.btnEdit.TabIndex = 18
		Me.btnEdit.Text = "Edit"
		'
		'btnExit
		'
		Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnExit.Location = New System.Drawing.Point(504, 8)
		Me.btnExit.Name = "btnExit"
		Me.btnExit.Size = New System.Drawing.Size(64, 24)
		Me.btnExit.TabIndex = 19
		Me.btnExit.Text = "Exit"
		'
		'btnInsert
		'
		Me.btnInsert.Location = New System.Drawing.Point(248, 8)
		Me.btnInsert.Name = "btnInsert"
		Me.btnInsert.Size = New System.Drawing.Size(64, 24)
		Me.btnInsert.TabIndex = 20
		Me.btnInsert.Text = "Insert"
		'
		'btnPreBooking
		'
		Me.btnPreBooking.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnPreBooking.ForeColor = System.Drawing.Color.Navy
		Me.btnPreBooking.Location = New System.Drawing.Point(8, 8)
		Me.btnPreBooking.Name = "btnPreBooking"
		Me.btnPreBooking.Size = New System.Drawing.Size(112, 24)
		Me.btnPreBooking.TabIndex = 22
		Me.btnPreBooking.Text = "Prebooking..."
		'
		'Panel2
		'
		Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel2.Controls.Add(Me.gboxPayments)
		Me.Panel2.Controls.Add(Me.gboxBook_Dtl)
		Me.Panel2.Controls.Add(Me.gboxCust)
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Panel2.Location = New System.Drawing.Point(0, 0)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(578, 471)
		Me.Panel2.TabIndex = 1
		'
		'gboxPayments
		'
		Me.gboxPayments.Controls.Add(Me.lblLoad)
		Me.gboxPayments.Controls.Add(Me.lblAgPriceInc)
		Me.gboxPayments.Controls.Add(Me.txtPriceInc)
		Me.gboxPayments.Controls.Add(Me.Label12)
		Me.gboxPayments.Controls.Add(Me.Label10)
		Me.gboxPayments.Controls.Add(Me.txtDeposit)
		Me.gboxPayments.Controls.Add(Me.lbldeposit1)
		Me.gboxPayments.Controls.Add(Me.lblInsurance)
		Me.gboxPayments.Controls.Add(Me.txtAgPrice)
		Me.gboxPayments.Controls.Add(Me.txtLoclTax)
		Me.gboxPayments.Controls.Add(Me.txtTax)
		Me.gboxPayments.Controls.Add(Me.lblLocalTax)
		Me.gboxPayments.Controls.Add(Me.lblTax)
		Me.gboxPayments.Controls.Add(Me.txtIns)
		Me.gboxPayments.Controls.Add(Me.lblAgPrice)
		Me.gboxPayments.Controls.Add(Me.btnPayment)
		Me.gboxPayments.Controls.Add(Me.txtDue)
		Me.gboxPayments.Controls.Add(Me.lblDueAmt)
		Me.gboxPayments.Controls.Add(Me.txtTotal)
		Me.gboxPayments.Controls.Add(Me.lblTotal)
		Me.gboxPayments.Location = New System.Drawing.Point(8, 208)
		Me.gboxPayments.Name = "gboxPayments"
		Me.gboxPayments.Size = New System.Drawing.Size(560, 232)
		Me.gboxPayments.TabIndex = 7
		Me.gboxPayments.TabStop = False
		Me.gboxPayments.Text = "Payment  Details"
		'
		'lblLoad
		'
		Me.lblLoad.Location = New System.Drawing.Point(424, 56)
		Me.lblLoad.Name = "lblLoad"
		Me.lblLoad.Size = New System.Drawing.Size(16, 16)
		Me.lblLoad.TabIndex = 43
		Me.lblLoad.Visible = False
		'
		'lblAgPriceInc
		'
		Me.lblAgPriceInc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAgPriceInc.Location = New System.Drawing.Point(96, 88)
		Me.lblAgPriceInc.Name = "lblAgPriceInc"
		Me.lblAgPriceInc.Size = New System.Drawing.Size(144, 16)
		Me.lblAgPriceInc.TabIndex = 42
		Me.lblAgPriceInc.Text = "Agreed Price Inc."
		Me.lblAgPriceInc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtPriceInc
		'
		Me.txtPriceInc.BackColor = System.Drawing.Color.White
		Me.txtPriceInc.Location = New System.Drawing.Point(288, 88)
		Me.txtPriceInc.MaxLength = 7
		Me.txtPriceInc.Name = "txtPriceInc"
		Me.txtPriceInc.Size = New System.Drawing.Size(88, 20)
		Me.txtPriceInc.TabIndex = 13
		Me.txtPriceInc.Text = ""
		Me.txtPriceInc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label12
		'
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.Location = New System.Drawing.Point(176, 192)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(200, 8)
		Me.Label12.TabIndex = 40
		Me.Label12.Text = "------------------------------------------------------"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label10
		'
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.Location = New System.Drawing.Point(176, 136)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(200, 8)
		Me.Label10.TabIndex = 39
		Me.Label10.Text = "------------------------------------------------------"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'txtDeposit
		'
		Me.txtDeposit.BackColor = System.Drawing.Color.White
		Me.txtDeposit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDeposit.Location = New System.Drawing.Point(288, 168)
		Me.txtDeposit.MaxLength = 8
		Me.txtDeposit.Name = "txtDeposit"
		Me.txtDeposit.ReadOnly = True
		Me.txtDeposit.Size = New System.Drawing.Size(88, 20)
		Me.txtDeposit.TabIndex = 32
		Me.txtDeposit.TabStop = False
		Me.txtDeposit.Text = "0.00"
		Me.txtDeposit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lbldeposit1
		'
		Me.lbldeposit1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbldeposit1.Location = New System.Drawing.Point(96, 168)
		Me.lbldeposit1.Name = "lbldeposit1"
		Me.lbldeposit1.Size = New System.Drawing.Size(144, 16)
		Me.lbldeposit1.TabIndex = 31
		Me.lbldeposit1.Text = "Deposite"
		Me.lbldeposit1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblInsurance
		'
		Me.lblInsurance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInsurance.Location = New System.Drawing.Point(96, 112)
		Me.lblInsurance.Name = "lblInsurance"
		Me.lblInsurance.Size = New System.Drawing.Size(144, 16)
		Me.lblInsurance.TabIndex = 20
		Me.lblInsurance.Text = "Insurance"
		Me.lblInsurance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtAgPrice
		'
		Me.txtAgPrice.BackColor = System.Drawing.Color.White
		Me.txtAgPrice.Location = New System.Drawing.Point(288, 16)
		Me.txtAgPrice.MaxLength = 8
		Me.txtAgPrice.Name = "txtAgPrice"
		Me.txtAgPrice.ReadOnly = True
		Me.txtAgPrice.Size = New System.Drawing.Size(88, 20)
		Me.txtAgPrice.TabIndex = 12
		Me.txtAgPrice.Text = ""
		Me.txtAgPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtLoclTax
		'
		Me.txtLoclTax.BackColor = System.Drawing.Color.White
		Me.txtLoclTax.Location = New System.Drawing.Point(288, 64)
		Me.txtLoclTax.MaxLength = 7
		Me.txtLoclTax.Name = "txtLoclTax"
		Me.txtLoclTax.ReadOnly = True
		Me.txtLoclTax.Size = New System.Drawing.Size(88, 20)
		Me.txtLoclTax.TabIndex = 28
		Me.txtLoclTax.TabStop = False
		Me.txtLoclTax.Text = ""
		Me.txtLoclTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtTax
		'
		Me.txtTax.BackColor = System.Drawing.Color.White
		Me.txtTax.Location = New System.Drawing.Point(288, 40)
		Me.txtTax.MaxLength = 7
		Me.txtTax.Name = "txtTax"
		Me.txtTax.ReadOnly = True
		Me.txtTax.Size = New System.Drawing.Size(88, 20)
		Me.txtTax.TabIndex = 26
		Me.txtTax.TabStop = False
		Me.txtTax.Text = ""
		Me.txtTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblLocalTax
		'
		Me.lblLocalTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLocalTax.Location = New System.Drawing.Point(96, 64)
		Me.lblLocalTax.Name = "lblLocalTax"
		Me.lblLocalTax.Size = New System.Drawing.Size(144, 16)
		Me.lblLocalTax.TabIndex = 24
		Me.lblLocalTax.Text = "Local TAX"
		Me.lblLocalTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblTax
		'
		Me.lblTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTax.Location = New System.Drawing.Point(96, 40)
		Me.lblTax.Name = "lblTax"
		Me.lblTax.Size = New System.Drawing.Size(144, 16)
		Me.lblTax.TabIndex = 22
		Me.lblTax.Text = "TAX"
		Me.lblTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtIns
		'
		Me.txtIns.BackColor = System.Drawing.Color.White
		Me.txtIns.Location = New System.Drawing.Point(288, 112)
		Me.txtIns.MaxLength = 6
		Me.txtIns.Name = "txtIns"
		Me.txtIns.Size = New System.Drawing.Size(88, 20)
		Me.txtIns.TabIndex = 14
		Me.txtIns.Text = "0.00"
		Me.txtIns.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblAgPrice
		'
		Me.lblAgPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAgPrice.Location = New System.Drawing.Point(96, 16)
		Me.lblAgPrice.Name = "lblAgPrice"
		Me.lblAgPrice.Size = New System.Drawing.Size(144, 16)
		Me.lblAgPrice.TabIndex = 10
		Me.lblAgPrice.Text = "Agreed Price"
		Me.lblAgPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'btnPayment
		'
		Me.btnPayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnPayment.ForeColor = System.Drawing.Color.Blue
		Me.btnPayment.Location = New System.Drawing.Point(384, 168)
		Me.btnPayment.Name = "btnPayment"
		Me.btnPayment.Size = New System.Drawing.Size(128, 24)
		Me.btnPayment.TabIndex = 15
		Me.btnPayment.Text = "Make Payments"
		'
		'txtDue
		'
		Me.txtDue.BackColor = System.Drawing.Color.White
		Me.txtDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtDue.Location = New System.Drawing.Point(256, 200)
		Me.txtDue.MaxLength = 8
		Me.txtDue.Name = "txtDue"
		Me.txtDue.ReadOnly = True
		Me.txtDue.Size = New System.Drawing.Size(120, 26)
		Me.txtDue.TabIndex = 38
		Me.txtDue.TabStop = False
		Me.txtDue.Text = "0.00"
		Me.txtDue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblDueAmt
		'
		Me.lblDueAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDueAmt.ForeColor = System.Drawing.Color.Navy
		Me.lblDueAmt.Location = New System.Drawing.Point(96, 208)
		Me.lblDueAmt.Name = "lblDueAmt"
		Me.lblDueAmt.Size = New System.Drawing.Size(144, 16)
		Me.lblDueAmt.TabIndex = 37
		Me.lblDueAmt.Text = "Due Amount"
		Me.lblDueAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtTotal
		'
		Me.txtTotal.BackColor = System.Drawing.Color.White
		Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTotal.Location = New System.Drawing.Point(288, 144)
		Me.txtTotal.MaxLength = 8
		Me.txtTotal.Name = "txtTotal"
		Me.txtTotal.ReadOnly = True
		Me.txtTotal.Size = New System.Drawing.Size(88, 20)
		Me.txtTotal.TabIndex = 36
		Me.txtTotal.TabStop = False
		Me.txtTotal.Text = ""
		Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblTotal
		'
		Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTotal.Location = New System.Drawing.Point(96, 144)
		Me.lblTotal.Name = "lblTotal"
		Me.lblTotal.Size = New System.Drawing.Size(144, 16)
		Me.lblTotal.TabIndex = 35
		Me.lblTotal.Text = "Total Amount"
		Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'gboxBook_Dtl
		'
		Me.gboxBook_Dtl.Controls.Add(Me.lblBNo)
		Me.gboxBook_Dtl.Controls.Add(Me.cboxClass)
		Me.gboxBook_Dtl.Controls.Add(Me.lblClass)
		Me.gboxBook_Dtl.Controls.Add(Me.txtReturn2)
		Me.gboxBook_Dtl.Controls.Add(Me.lblReturn)
		Me.gboxBook_Dtl.Controls.Add(Me.lblPrtComsn)
		Me.gboxBook_Dtl.Controls.Add(Me.cboxNumPlate)
		Me.gboxBook_Dtl.Controls.Add(Me.cboxCarType)
		Me.gboxBook_Dtl.Controls.Add(Me.cboxPartner)
		Me.gboxBook_Dtl.Controls.Add(Me.lblPartner)
		Me.gboxBook_Dtl.Controls.Add(Me.dtpTime)
		Me.gboxBook_Dtl.Controls.Add(Me.lblCarNumPlate)
		Me.gboxBook_Dtl.Controls.Add(Me.txtDlvPlace)
		Me.gboxBook_Dtl.Controls.Add(Me.btnDtReturn)
		Me.gboxBook_Dtl.Controls.Add(Me.btnDtStart)
		Me.gboxBook_Dtl.Controls.Add(Me.txtReturn)
		Me.gboxBook_Dtl.Controls.Add(Me.txtStart)
		Me.gboxBook_Dtl.Controls.Add(Me.lblDlvTime)
		Me.gboxBook_Dtl.Controls.Add(Me.lblDlvPlace)
		Me.gboxBook_Dtl.Controls.Add(Me.lblEndDt)
		Me.gboxBook_Dtl.Controls.Add(Me.lblCar)
		Me.gboxBook_Dtl.Controls.Add(Me.lblStartDt)
		Me.gboxBook_Dtl.Controls.Add(Me.lblConId)
		Me.gboxBook_Dtl.Controls.Add(Me.lblCid)
		Me.gboxBook_Dtl.Controls.Add(Me.Label2)
		Me.gboxBook_Dtl.Location = New System.Drawing.Point(8, 52)
		Me.gboxBook_Dtl.Name = "gboxBook_Dtl"
		Me.gboxBook_Dtl.Size = New System.Drawing.Size(560, 148)
		Me.gboxBook_Dtl.TabIndex = 6
		Me.gboxBook_Dtl.TabStop = False
		Me.gboxBook_Dtl.Text = "Booking Details"
		'
		'cboxClass
		'
		Me.cboxClass.Location = New System.Drawing.Point(96, 118)
		Me.cboxClass.Name = "cboxClass"
		Me.cboxClass.Size = New System.Drawing.Size(64, 21)
		Me.cboxClass.TabIndex = 8
		'
		'lblClass
		'
		Me.lblClass.Location = New System.Drawing.Point(8, 120)
		Me.lblClass.Name = "lblClass"
		Me.lblClass.Size = New System.Drawing.Size(88, 16)
		Me.lblClass.TabIndex = 52
		Me.lblClass.Text = "Class"
		'
		'txtReturn2
		'
		Me.txtReturn2.Location = New System.Drawing.Point(408, 93)
		Me.txtReturn2.MaxLength = 30
		Me.txtReturn2.Name = "txtReturn2"
		Me.txtReturn2.Size = New System.Drawing.Size(136, 20)
		Me.txtReturn2.TabIndex = 10
		Me.txtReturn2.Text = ""
		'
		'lblReturn
		'
		Me.lblReturn.Location = New System.Drawing.Point(280, 95)
		Me.lblReturn.Name = "lblReturn"
		Me.lblReturn.Size = New System.Drawing.Size(128, 16)
		Me.lblReturn.TabIndex = 51
		Me.lblReturn.Text = "Return"
		'
		'lblPrtComsn
		'
		Me.lblPrtComsn.Location = New System.Drawing.Point(256, 18)
		Me.lblPrtComsn.Name = "lblPrtComsn"
		Me.lblPrtComsn.Size = New System.Drawing.Size(280, 16)
		Me.lblPrtComsn.TabIndex = 50
		'
		'cboxNumPlate
		'
		Me.cboxNumPlate.BackColor = System.Drawing.Color.White
		Me.cboxNumPlate.Location = New System.Drawing.Point(408, 42)
		Me.cboxNumPlate.Name = "cboxNumPlate"
		Me.cboxNumPlate.Size = New System.Drawing.Size(136, 21)
		Me.cboxNumPlate.TabIndex = 5
		'
		'cboxCarType
		'
		Me.cboxCarType.BackColor = System.Drawing.Color.White
		Me.cboxCarType.Location = New System.Drawing.Point(96, 42)
		Me.cboxCarType.Name = "cboxCarType"
		Me.cboxCarType.Size = New System.Drawing.Size(152, 21)
		Me.cboxCarType.TabIndex = 4
		'
		'cboxPartner
		'
		Me.cboxPartner.BackColor = System.Drawing.Color.White
		Me.cboxPartner.Location = New System.Drawing.Point(96, 16)
		Me.cboxPartner.Name = "cboxPartner"
		Me.cboxPartner.Size = New System.Drawing.Size(152, 21)
		Me.cboxPartner.TabIndex = 3
		'
		'lblPartner
		'
		Me.lblPartner.Location = New System.Drawing.Point(8, 18)
		Me.lblPartner.Name = "lblPartner"
		Me.lblPartner.Size = New System.Drawing.Size(88, 16)
		Me.lblPartner.TabIndex = 38
		Me.lblPartner.Text = "Partner"
		'
		'dtpTime
		'
		Me.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
		Me.dtpTime.Location = New System.Drawing.Point(408, 118)
		Me.dtpTime.Name = "dtpTime"
		Me.dtpTime.ShowUpDown = True
		Me.dtpTime.Size = New System.Drawing.Size(136, 20)
		Me.dtpTime.TabIndex = 11
		'
		'lblCarNumPlate
		'
		Me.lblCarNumPlate.Location = New System.Drawing.Point(280, 44)
		Me.lblCarNumPlate.Name = "lblCarNumPlate"
		Me.lblCarNumPlate.Size = New System.Drawing.Size(128, 16)
		Me.lblCarNumPlate.TabIndex = 33
		Me.lblCarNumPlate.Text = "Car Number Plate"
		'
		'txtDlvPlace
		'
		Me.txtDlvPlace.Location = New System.Drawing.Point(408, 68)
		Me.txtDlvPlace.MaxLength = 30
		Me.txtDlvPlace.Name = "txtDlvPlace"
		Me.txtDlvPlace.Size = New System.Drawing.Size(136, 20)
		Me.txtDlvPlace.TabIndex = 9
		Me.txtDlvPlace.Text = ""
		'
		'btnDtReturn
		'
		Me.btnDtReturn.Location = New System.Drawing.Point(184, 91)
		Me.btnDtReturn.Name = "btnDtReturn"
		Me.btnDtReturn.Size = New System.Drawing.Size(24, 24)
		Me.btnDtReturn.TabIndex = 7
		Me.btnDtReturn.Text = "..."
		'
		'btnDtStart
		'
		Me.btnDtStart.Location = New System.Drawing.Point(184, 66)
		Me.btnDtStart.Name = "btnDtStart"
		Me.btnDtStart.Size = New System.Drawing.Size(24, 24)
		Me.btnDtStart.TabIndex = 6
		Me.btnDtStart.Text = "..."
		'
		'txtReturn
		'
		Me.txtReturn.BackColor = System.Drawing.Color.White
		Me.txtReturn.Location = New System.Drawing.Point(96, 93)
		Me.txtReturn.MaxLength = 10
		Me.txtReturn.Name = "txtReturn"
		Me.txtReturn.ReadOnly = True
		Me.txtReturn.Size = New System.Drawing.Size(88, 20)
		Me.txtReturn.TabIndex = 12
		Me.txtReturn.TabStop = False
		Me.txtReturn.Text = ""
		'
		'txtStart
		'
		Me.txtStart.BackColor = System.Drawing.Color.White
		Me.txtStart.Location = New System.Drawing.Point(96, 68)
		Me.txtStart.MaxLength = 10
		Me.txtStart.Name = "txtStart"
		Me.txtStart.ReadOnly = True
		Me.txtStart.Size = New System.Drawing.Size(88, 20)
		Me.txtStart.TabIndex = 11
		Me.txtStart.TabStop = False
		Me.txtStart.Text = ""
		'
		'lblDlvTime
		'
		Me.lblDlvTime.Location = New System.Drawing.Point(280, 120)
		Me.lblDlvTime.Name = "lblDlvTime"
		Me.lblDlvTime.Size = New System.Drawing.Size(128, 16)
		Me.lblDlvTime.TabIndex = 9
		Me.lblDlvTime.Text = "Delivery Time"
		'
		'lblDlvPlace
		'
		Me.lblDlvPlace.Location = New System.Drawing.Point(280, 70)
		Me.lblDlvPlace.Name = "lblDlvPlace"
		Me.lblDlvPlace.Size = New System.Drawing.Size(128, 16)
		Me.lblDlvPlace.TabIndex = 8
		Me.lblDlvPlace.Text = "Delivery Place"
		'
		'lblEndDt
		'
		Me.lblEndDt.Location = New System.Drawing.Point(8, 95)
		Me.lblEndDt.Name = "lblEndDt"
		Me.lblEndDt.Size = New System.Drawing.Size(88, 16)
		Me.lblEndDt.TabIndex = 7
		Me.lblEndDt.Text = "Return Date"
		'
		'lblCar
		'
		Me.lblCar.Location = New System.Drawing.Point(8, 44)
		Me.lblCar.Name = "lblCar"
		Me.lblCar.Size = New System.Drawing.Size(88, 16)
		Me.lblCar.TabIndex = 1
		Me.lblCar.Text = "Car Type"
		'
		'lblStartDt
		'
		Me.lblStartDt.Location = New System.Drawing.Point(8, 70)
		Me.lblStartDt.Name = "lblStartDt"
		Me.lblStartDt.Size = New System.Drawing.Size(88, 16)
		Me.lblStartDt.TabIndex = 2
		Me.lblStartDt.Text = "Start Date"
		'
		'lblConId
		'
		Me.lblConId.Location = New System.Drawing.Point(448, 16)
		Me.lblConId.Name = "lblConId"
		Me.lblConId.Size = New System.Drawing.Size(16, 16)
		Me.lblConId.TabIndex = 40
		Me.lblConId.Visible = False
		'
		'lblCid
		'
		Me.lblCid.Location = New System.Drawing.Point(416, 16)
		Me.lblCid.Name = "lblCid"
		Me.lblCid.Size = New System.Drawing.Size(16, 16)
		Me.lblCid.TabIndex = 41
		Me.lblCid.Visible = False
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(8, 120)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(88, 16)
		Me.Label2.TabIndex = 52
		Me.Label2.Text = "Class"
		'
		'gboxCust
		'
		Me.gboxCust.Controls.Add(Me.btnCustomer)
		Me.gboxCust.Controls.Add(Me.txtName)
		Me.gboxCust.Controls.Add(Me.BtnCustDetails)
		Me.gboxCust.Controls.Add(Me.lblRenterName)
		Me.gboxCust.Location = New System.Drawing.Point(8, 0)
		Me.gboxCust.Name = "gboxCust"
		Me.gboxCust.Size = New System.Drawing.Size(560, 48)
		Me.gboxCust.TabIndex = 0
		Me.gboxCust.TabStop = False
		Me.gboxCust.Text = "Renter"
		'
		'btnCustomer
		'
		Me.btnCustomer.Location = New System.Drawing.Point(256, 16)
		Me.btnCustomer.Name = "btnCustomer"
		Me.btnCustomer.Size = New System.Drawing.Size(24, 24)
		Me.btnCustomer.TabIndex = 0
		Me.btnCustomer.Text = "..."
		'
		'txtName
		'
		Me.txtName.BackColor = System.Drawing.Color.White
		Me.txtName.Location = New System.Drawing.Point(120, 18)
		Me.txtName.MaxLength = 30
		Me.txtName.Name = "txtName"
		Me.txtName.ReadOnly = True
		Me.txtName.Size = New System.Drawing.Size(136, 20)
		Me.txtName.TabIndex = 1
		Me.txtName.Text = ""
		'
		'BtnCustDetails
		'
		Me.BtnCustDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BtnCustDetails.ForeColor = System.Drawing.Color.Navy
		Me.BtnCustDetails.Location = New System.Drawing.Point(344, 16)
		Me.BtnCustDetails.Name = "BtnCustDetails"
		Me.BtnCustDetails.Size = New System.Drawing.Size(208, 24)
		Me.BtnCustDetails.TabIndex = 2
		Me.BtnCustDetails.Text = "Customer Details..."
		'
		'lblRenterName
		'
		Me.lblRenterName.Location = New System.Drawing.Point(13, 20)
		Me.lblRenterName.Name = "lblRenterName"
		Me.lblRenterName.Size = New System.Drawing.Size(99, 16)
		Me.lblRenterName.TabIndex = 0
		Me.lblRenterName.Text = "Name"
		'
		'lblBNo
		'
		Me.lblBNo.Location = New System.Drawing.Point(160, 120)
		Me.lblBNo.Name = "lblBNo"
		Me.lblBNo.Size = New System.Drawing.Size(96, 16)
		Me.lblBNo.TabIndex = 53
		'
		'dialogIssueVehicle
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.CancelButton = Me.btnExit
		Me.ClientSize = New System.Drawing.Size(578, 511)
		Me.Controls.Add(Me.Panel2)
		Me.Controls.Add(Me.Panel1)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dialogIssueVehicle"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Booking"
		Me.Panel1.ResumeLayout(False)
		Me.Panel2.ResumeLayout(False)
		Me.gboxPayments.ResumeLayout(False)
		Me.gboxBook_Dtl.ResumeLayout(False)
		Me.gboxCust.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
