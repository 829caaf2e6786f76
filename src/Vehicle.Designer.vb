Partial Class Vehicle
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnRevert As System.Windows.Forms.Button
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents gboxVehDtl As System.Windows.Forms.GroupBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnDtLicense As System.Windows.Forms.Button
    Friend WithEvents btnDtPurchase As System.Windows.Forms.Button
    Friend WithEvents btnInsEnd As System.Windows.Forms.Button
    Friend WithEvents btnInsStart As System.Windows.Forms.Button
    Friend WithEvents txtInsEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtInsStart As System.Windows.Forms.TextBox
    Friend WithEvents txtPower As System.Windows.Forms.TextBox
    Friend WithEvents txtValuePayment As System.Windows.Forms.TextBox
    Friend WithEvents txtNoPayment As System.Windows.Forms.TextBox
    Friend WithEvents txtDeposit As System.Windows.Forms.TextBox
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents txtDtLicense As System.Windows.Forms.TextBox
    Friend WithEvents txtDtPurchase As System.Windows.Forms.TextBox
    Friend WithEvents txtBrand As System.Windows.Forms.TextBox
    Friend WithEvents txtNumber As System.Windows.Forms.TextBox
    Friend WithEvents cBoxAvailable As System.Windows.Forms.CheckBox
    Friend WithEvents tbVehicleDetails As System.Windows.Forms.TabControl
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents lblInsEnDate As System.Windows.Forms.Label
    Friend WithEvents lblInsStDate As System.Windows.Forms.Label
    Friend WithEvents lblEnginePow As System.Windows.Forms.Label
    Friend WithEvents lblPaymentValue As System.Windows.Forms.Label
    Friend WithEvents lblNoOfPayments As System.Windows.Forms.Label
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents lblDtLicense As System.Windows.Forms.Label
    Friend WithEvents lblDtPurchase As System.Windows.Forms.Label
    Friend WithEvents lblDeposit As System.Windows.Forms.Label
    Friend WithEvents lblCarType As System.Windows.Forms.Label
    Friend WithEvents lblNumberPlate As System.Windows.Forms.Label
    Friend WithEvents tbVehDetails As System.Windows.Forms.TabPage
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Vehicle))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnPrev = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnRevert = New System.Windows.Forms.Button
        Me.btnInsert = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.tbVehicleDetails = New System.Windows.Forms.TabControl
        Me.tbVehDetails = New System.Windows.Forms.TabPage
        Me.gboxVehDtl = New System.Windows.Forms.GroupBox
        Me.cBoxAvailable = New System.Windows.Forms.CheckBox
        Me.btnDtLicense = New System.Windows.Forms.Button
        Me.btnDtPurchase = New System.Windows.Forms.Button
        Me.btnInsEnd = New System.Windows.Forms.Button
        Me.btnInsStart = New System.Windows.Forms.Button
        Me.txtInsEnd = New System.Windows.Forms.TextBox
        Me.txtInsStart = New System.Windows.Forms.TextBox
        Me.txtPower = New System.Windows.Forms.TextBox
        Me.lblInsEnDate = New System.Windows.Forms.Label
        Me.lblInsStDate = New System.Windows.Forms.Label
        Me.lblEnginePow = New System.Windows.Forms.Label
        Me.txtValuePayment = New System.Windows.Forms.TextBox
        Me.txtNoPayment = New System.Windows.Forms.TextBox
        Me.txtDeposit = New System.Windows.Forms.TextBox
        Me.lblPaymentValue = New System.Windows.Forms.Label
        Me.lblNoOfPayments = New System.Windows.Forms.Label
        Me.txtValue = New System.Windows.Forms.TextBox
        Me.txtDtLicense = New System.Windows.Forms.TextBox
        Me.txtDtPurchase = New System.Windows.Forms.TextBox
        Me.lblCost = New System.Windows.Forms.Label
        Me.lblDtLicense = New System.Windows.Forms.Label
        Me.lblDtPurchase = New System.Windows.Forms.Label
        Me.txtBrand = New System.Windows.Forms.TextBox
        Me.txtNumber = New System.Windows.Forms.TextBox
        Me.lblDeposit = New System.Windows.Forms.Label
        Me.lblCarType = New System.Windows.Forms.Label
        Me.lblNumberPlate = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblSearch = New System.Windows.Forms.Label
        Me.btnFind = New System.Windows.Forms.Button
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.Button12 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tbVehicleDetails.SuspendLayout()
        Me.tbVehDetails.SuspendLayout()
        Me.gboxVehDtl.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnNext)
        Me.Panel1.Controls.Add(Me.btnPrev)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnRevert)
        Me.Panel1.Controls.Add(Me.btnInsert)
        Me.Panel1.Controls.Add(Me.btnEdit)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 312)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(602, 48)
        Me.Panel1.TabIndex = 0
        '
        'btnNext
        '
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.Location = New System.Drawing.Point(56, 16)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(24, 24)
        Me.btnNext.TabIndex = 20
        '
        'btnPrev
        '
        Me.btnPrev.Image = CType(resources.GetObject("btnPrev.Image"), System.Drawing.Image)
        Me.btnPrev.Location = New System.Drawing.Point(24, 16)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(24, 24)
        Me.btnPrev.TabIndex = 19
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(520, 16)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(64, 24)
        Me.btnExit.TabIndex = 15
        Me.btnExit.Text = "Exit"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(448, 16)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(64, 24)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Text = "Save"
        '
        'btnRevert
        '
        Me.btnRevert.Location = New System.Drawing.Point(376, 16)
        Me.btnRevert.Name = "btnRevert"
        Me.btnRevert.Size = New System.Drawing.Size(64, 24)
        Me.btnRevert.TabIndex = 18
        Me.btnRevert.Text = "Revert"
        '
        'btnInsert
        '
        Me.btnInsert.Location = New System.Drawing.Point(304, 16)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(64, 24)
        Me.btnInsert.TabIndex = 17
        Me.btnInsert.Text = "Insert"
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(232, 16)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(64, 24)
        Me.btnEdit.TabIndex = 16
        Me.btnEdit.Text = "Edit"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tbVehicleDetails)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(602, 312)
        Me.Panel2.TabIndex = 1
        '
        'tbVehicleDetails
        '
        Me.tbVehicleDetails.Controls.Add(Me.tbVehDetails)
        Me.tbVehicleDetails.Location = New System.Drawing.Point(0, 8)
        Me.tbVehicleDetails.Name = "tbVehicleDetails"
        Me.tbVehicleDetails.SelectedIndex = 0
        Me.tbVehicleDetails.Size = New System.Drawing.Size(600, 296)
        Me.tbVehicleDetails.TabIndex = 0
        '
        'tbVehDetails
        '
        Me.tbVehDetails.Controls.Add(Me.gboxVehDtl)
        Me.tbVehDetails.Controls.Add(Me.Panel3)
        Me.tbVehDetails.Location = New System.Drawing.Point(4, 22)
        Me.tbVehDetails.Name = "tbVehDetails"
        Me.tbVehDetails.Size = New System.Drawing.Size(592, 270)
        Me.tbVehDetails.TabIndex = 0
        Me.tbVehDetails.Text = "Vehicle Details"
        '
        'gboxVehDtl
        '
        Me.gboxVehDtl.Controls.Add(Me.cBoxAvailable)
        Me.gboxVehDtl.Controls.Add(Me.btnDtLicense)
        Me.gboxVehDtl.Controls.Add(Me.btnDtPurchase)
        Me.gboxVehDtl.Controls.Add(Me.btnInsEnd)
        Me.gboxVehDtl.Controls.Add(Me.btnInsStart)
        Me.gboxVehDtl.Controls.Add(Me.txtInsEnd)
        Me.gboxVehDtl.Controls.Add(Me.txtInsStart)
        Me.gboxVehDtl.Controls.Add(Me.txtPower)
        Me.gboxVehDtl.Controls.Add(Me.lblInsEnDate)
        Me.gboxVehDtl.Controls.Add(Me.lblInsStDate)
        Me.gboxVehDtl.Controls.Add(Me.lblEnginePow)
        Me.gboxVehDtl.Controls.Add(Me.txtValuePayment)
        Me.gboxVehDtl.Controls.Add(Me.txtNoPayment)
        Me.gboxVehDtl.Controls.Add(Me.txtDeposit)
        Me.gboxVehDtl.Controls.Add(Me.lblPaymentValue)
        Me.gboxVehDtl.Controls.Add(Me.lblNoOfPayments)
        Me.gboxVehDtl.Controls.Add(Me.txtValue)
        Me.gboxVehDtl.Controls.Add(Me.txtDtLicense)
        Me.gboxVehDtl.Controls.Add(Me.txtDtPurchase)
        Me.gboxVehDtl.Controls.Add(Me.lblCost)
        Me.gboxVehDtl.Controls.Add(Me.lblDtLicense)
        Me.gboxVehDtl.Controls.Add(Me.lblDtPurchase)
        Me.gboxVehDtl.Controls.Add(Me.txtBrand)
        Me.gboxVehDtl.Controls.Add(Me.txtNumber)
        Me.gboxVehDtl.Controls.Add(Me.lblDeposit)
        Me.gboxVehDtl.Controls.Add(Me.lblCarType)
        Me.gboxVehDtl.Controls.Add(Me.lblNumberPlate)
        Me.gboxVehDtl.Location = New System.Drawing.Point(8, 48)
        Me.gboxVehDtl.Name = "gboxVehDtl"
        Me.gboxVehDtl.Size = New System.Drawing.Size(576, 216)
        Me.gboxVehDtl.TabIndex = 0
        Me.gboxVehDtl.TabStop = False
        '
        'cBoxAvailable
        '
        Me.cBoxAvailable.Checked = True
        Me.cBoxAvailable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cBoxAvailable.Location = New System.Drawing.Point(400, 18)
        Me.cBoxAvailable.Name = "cBoxAvailable"
        Me.cBoxAvailable.Size = New System.Drawing.Size(160, 16)
        Me.cBoxAvailable.TabIndex = 27
        Me.cBoxAvailable.Text = "Available for Rent"
        '
        'btnDtLicense
        '
        Me.btnDtLicense.Location = New System.Drawing.Point(544, 182)
        Me.btnDtLicense.Name = "btnDtLicense"
        Me.btnDtLicense.Size = New System.Drawing.Size(24, 24)
        Me.btnDtLicense.TabIndex = 13
        Me.btnDtLicense.Text = "..."
        '
        'btnDtPurchase
        '
        Me.btnDtPurchase.Location = New System.Drawing.Point(544, 154)
        Me.btnDtPurchase.Name = "btnDtPurchase"
        Me.btnDtPurchase.Size = New System.Drawing.Size(24, 24)
        Me.btnDtPurchase.TabIndex = 12
        Me.btnDtPurchase.Text = "..."
        '
        'btnInsEnd
        '
        Me.btnInsEnd.Location = New System.Drawing.Point(544, 126)
        Me.btnInsEnd.Name = "btnInsEnd"
        Me.btnInsEnd.Size = New System.Drawing.Size(24, 24)
        Me.btnInsEnd.TabIndex = 11
        Me.btnInsEnd.Text = "..."
        '
        'btnInsStart
        '
        Me.btnInsStart.Location = New System.Drawing.Point(544, 98)
        Me.btnInsStart.Name = "btnInsStart"
        Me.btnInsStart.Size = New System.Drawing.Size(24, 24)
        Me.btnInsStart.TabIndex = 10
        Me.btnInsStart.Text = "..."
        '
        'txtInsEnd
        '
        Me.txtInsEnd.BackColor = System.Drawing.Color.White
        Me.txtInsEnd.Location = New System.Drawing.Point(432, 128)
        Me.txtInsEnd.Name = "txtInsEnd"
        Me.txtInsEnd.ReadOnly = True
        Me.txtInsEnd.Size = New System.Drawing.Size(104, 20)
        Me.txtInsEnd.TabIndex = 0
        Me.txtInsEnd.TabStop = False
        Me.txtInsEnd.Text = ""
        '
        'txtInsStart
        '
        Me.txtInsStart.BackColor = System.Drawing.Color.White
        Me.txtInsStart.Location = New System.Drawing.Point(432, 100)
        Me.txtInsStart.Name = "txtInsStart"
        Me.txtInsStart.ReadOnly = True
        Me.txtInsStart.Size = New System.Drawing.Size(104, 20)
        Me.txtInsStart.TabIndex = 0
        Me.txtInsStart.TabStop = False
        Me.txtInsStart.Text = ""
        '
        'txtPower
        '
        Me.txtPower.Location = New System.Drawing.Point(136, 72)
        Me.txtPower.MaxLength = 15
        Me.txtPower.Name = "txtPower"
        Me.txtPower.Size = New System.Drawing.Size(104, 20)
        Me.txtPower.TabIndex = 5
        Me.txtPower.Text = ""
        '
        'lblInsEnDate
        '
        Me.lblInsEnDate.Location = New System.Drawing.Point(264, 130)
        Me.lblInsEnDate.Name = "lblInsEnDate"
        Me.lblInsEnDate.Size = New System.Drawing.Size(128, 16)
        Me.lblInsEnDate.TabIndex = 26
        Me.lblInsEnDate.Text = "Insurance End Date"
        '
        'lblInsStDate
        '
        Me.lblInsStDate.Location = New System.Drawing.Point(264, 102)
        Me.lblInsStDate.Name = "lblInsStDate"
        Me.lblInsStDate.Size = New System.Drawing.Size(136, 16)
        Me.lblInsStDate.TabIndex = 25
        Me.lblInsStDate.Text = "Insurance Start Date"
        '
        'lblEnginePow
        '
        Me.lblEnginePow.Location = New System.Drawing.Point(8, 74)
        Me.lblEnginePow.Name = "lblEnginePow"
        Me.lblEnginePow.Size = New System.Drawing.Size(128, 16)
        Me.lblEnginePow.TabIndex = 24
        Me.lblEnginePow.Text = "Engine Power"
        '
        'txtValuePayment
        '
        Me.txtValuePayment.Location = New System.Drawing.Point(136, 184)
        Me.txtValuePayment.MaxLength = 10
        Me.txtValuePayment.Name = "txtValuePayment"
        Me.txtValuePayment.Size = New System.Drawing.Size(104, 20)
        Me.txtValuePayment.TabIndex = 9
        Me.txtValuePayment.Text = ""
        '
        'txtNoPayment
        '
        Me.txtNoPayment.Location = New System.Drawing.Point(136, 156)
        Me.txtNoPayment.MaxLength = 3
        Me.txtNoPayment.Name = "txtNoPayment"
        Me.txtNoPayment.Size = New System.Drawing.Size(104, 20)
        Me.txtNoPayment.TabIndex = 8
        Me.txtNoPayment.Text = ""
        '
        'txtDeposit
        '
        Me.txtDeposit.Location = New System.Drawing.Point(136, 128)
        Me.txtDeposit.MaxLength = 10
        Me.txtDeposit.Name = "txtDeposit"
        Me.txtDeposit.Size = New System.Drawing.Size(104, 20)
        Me.txtDeposit.TabIndex = 7
        Me.txtDeposit.Text = ""
        '
        'lblPaymentValue
        '
        Me.lblPaymentValue.Location = New System.Drawing.Point(8, 186)
        Me.lblPaymentValue.Name = "lblPaymentValue"
        Me.lblPaymentValue.Size = New System.Drawing.Size(128, 16)
        Me.lblPaymentValue.TabIndex = 18
        Me.lblPaymentValue.Text = "Payment Value"
        '
        'lblNoOfPayments
        '
        Me.lblNoOfPayments.Location = New System.Drawing.Point(8, 158)
        Me.lblNoOfPayments.Name = "lblNoOfPayments"
        Me.lblNoOfPayments.Size = New System.Drawing.Size(128, 16)
        Me.lblNoOfPayments.TabIndex = 17
        Me.lblNoOfPayments.Text = "No of Payments"
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(136, 100)
        Me.txtValue.MaxLength = 10
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(104, 20)
        Me.txtValue.TabIndex = 6
        Me.txtValue.Text = ""
        '
        'txtDtLicense
        '
        Me.txtDtLicense.BackColor = System.Drawing.Color.White
        Me.txtDtLicense.Location = New System.Drawing.Point(432, 184)
        Me.txtDtLicense.Name = "txtDtLicense"
        Me.txtDtLicense.ReadOnly = True
        Me.txtDtLicense.Size = New System.Drawing.Size(104, 20)
        Me.txtDtLicense.TabIndex = 0
        Me.txtDtLicense.TabStop = False
        Me.txtDtLicense.Text = ""
        '
        'txtDtPurchase
        '
        Me.txtDtPurchase.BackColor = System.Drawing.Color.White
        Me.txtDtPurchase.Location = New System.Drawing.Point(432, 156)
        Me.txtDtPurchase.Name = "txtDtPurchase"
        Me.txtDtPurchase.ReadOnly = True
        Me.txtDtPurchase.Size = New System.Drawing.Size(104, 20)
        Me.txtDtPurchase.TabIndex = 0
        Me.txtDtPurchase.TabStop = False
        Me.txtDtPurchase.Text = ""
        '
        'lblCost
        '
        Me.lblCost.Location = New System.Drawing.Point(8, 102)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(128, 16)
        Me.lblCost.TabIndex = 13
        Me.lblCost.Text = "Cost/Value"
        '
        'lblDtLicense
        '
        Me.lblDtLicense.Location = New System.Drawing.Point(264, 186)
        Me.lblDtLicense.Name = "lblDtLicense"
        Me.lblDtLicense.Size = New System.Drawing.Size(176, 16)
        Me.lblDtLicense.TabIndex = 12
        Me.lblDtLicense.Text = "Date of publishing of license"
        '
        'lblDtPurchase
        '
        Me.lblDtPurchase.Location = New System.Drawing.Point(264, 158)
        Me.lblDtPurchase.Name = "lblDtPurchase"
        Me.lblDtPurchase.Size = New System.Drawing.Size(120, 16)
        Me.lblDtPurchase.TabIndex = 11
        Me.lblDtPurchase.Text = "Date of Purchase"
        '
        'txtBrand
        '
        Me.txtBrand.Location = New System.Drawing.Point(136, 16)
        Me.txtBrand.MaxLength = 30
        Me.txtBrand.Name = "txtBrand"
        Me.txtBrand.Size = New System.Drawing.Size(232, 20)
        Me.txtBrand.TabIndex = 3
        Me.txtBrand.Text = ""
        '
        'txtNumber
        '
        Me.txtNumber.Location = New System.Drawing.Point(136, 44)
        Me.txtNumber.MaxLength = 20
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.Size = New System.Drawing.Size(104, 20)
        Me.txtNumber.TabIndex = 4
        Me.txtNumber.Text = ""
        '
        'lblDeposit
        '
        Me.lblDeposit.Location = New System.Drawing.Point(8, 130)
        Me.lblDeposit.Name = "lblDeposit"
        Me.lblDeposit.Size = New System.Drawing.Size(128, 16)
        Me.lblDeposit.TabIndex = 5
        Me.lblDeposit.Text = "Deposit"
        '
        'lblCarType
        '
        Me.lblCarType.Location = New System.Drawing.Point(8, 18)
        Me.lblCarType.Name = "lblCarType"
        Me.lblCarType.Size = New System.Drawing.Size(128, 16)
        Me.lblCarType.TabIndex = 1
        Me.lblCarType.Text = "Car Type/Brand"
        '
        'lblNumberPlate
        '
        Me.lblNumberPlate.Location = New System.Drawing.Point(8, 46)
        Me.lblNumberPlate.Name = "lblNumberPlate"
        Me.lblNumberPlate.Size = New System.Drawing.Size(128, 16)
        Me.lblNumberPlate.TabIndex = 0
        Me.lblNumberPlate.Text = "Car Number Plate"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lblSearch)
        Me.Panel3.Controls.Add(Me.btnFind)
        Me.Panel3.Controls.Add(Me.txtSearch)
        Me.Panel3.Location = New System.Drawing.Point(8, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(576, 48)
        Me.Panel3.TabIndex = 34
        '
        'lblSearch
        '
        Me.lblSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.Location = New System.Drawing.Point(8, 16)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(96, 16)
        Me.lblSearch.TabIndex = 32
        Me.lblSearch.Text = "Search"
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(224, 14)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(72, 24)
        Me.btnFind.TabIndex = 2
        Me.btnFind.Text = "Find"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(112, 16)
        Me.txtSearch.MaxLength = 30
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(104, 20)
        Me.txtSearch.TabIndex = 1
        Me.txtSearch.Text = ""
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(256, 8)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(24, 24)
        Me.Button12.TabIndex = 34
        Me.Button12.Text = "..."
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 24)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Search"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(120, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(128, 20)
        Me.TextBox1.TabIndex = 7
        Me.TextBox1.Text = ""
        '
        'Vehicle
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(602, 360)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Vehicle"
        Me.ShowInTaskbar = False
        Me.Text = "Vehicle"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.tbVehicleDetails.ResumeLayout(False)
        Me.tbVehDetails.ResumeLayout(False)
        Me.gboxVehDtl.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
