Partial Class frmConfiguration
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtVat_Tax As System.Windows.Forms.TextBox
    Friend WithEvents txtWeb As System.Windows.Forms.TextBox
    Friend WithEvents txtMail As System.Windows.Forms.TextBox
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone2 As System.Windows.Forms.TextBox
    Friend WithEvents txtphone1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtBusiness As System.Windows.Forms.TextBox
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents txtLogo As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents txtLocalTax As System.Windows.Forms.TextBox
    Friend WithEvents txtTax As System.Windows.Forms.TextBox
    Friend WithEvents txtVisa As System.Windows.Forms.TextBox
    Friend WithEvents txtMaster As System.Windows.Forms.TextBox
    Friend WithEvents txtAmex As System.Windows.Forms.TextBox
    Friend WithEvents tabConfig As System.Windows.Forms.TabControl
    Friend WithEvents tabpageBusiness As System.Windows.Forms.TabPage
    Friend WithEvents tabpageGeneral As System.Windows.Forms.TabPage
    Friend WithEvents lblVat As System.Windows.Forms.Label
    Friend WithEvents lblWeb As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents lblPhone3 As System.Windows.Forms.Label
    Friend WithEvents lblPhone2 As System.Windows.Forms.Label
    Friend WithEvents lblPhone1 As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents lblBusiness As System.Windows.Forms.Label
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents lblAmexCommisn As System.Windows.Forms.Label
    Friend WithEvents lblMastCommisn As System.Windows.Forms.Label
    Friend WithEvents lblVisaCommisn As System.Windows.Forms.Label
    Friend WithEvents lblTaxRate As System.Windows.Forms.Label
    Friend WithEvents lblLTaxRate As System.Windows.Forms.Label
    Friend WithEvents gboxTax As System.Windows.Forms.GroupBox
    Friend WithEvents tabpageClass As System.Windows.Forms.TabPage
    Friend WithEvents gboxClassSettings As System.Windows.Forms.GroupBox
    Friend WithEvents dgClass As System.Windows.Forms.DataGrid
    Friend WithEvents txtStartNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtClass As System.Windows.Forms.TextBox
    Friend WithEvents lblStartNumber As System.Windows.Forms.Label
    Friend WithEvents lblClass As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tabConfig = New System.Windows.Forms.TabControl
        Me.tabpageBusiness = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtVat_Tax = New System.Windows.Forms.TextBox
        Me.txtWeb = New System.Windows.Forms.TextBox
        Me.txtMail = New System.Windows.Forms.TextBox
        Me.txtFax = New System.Windows.Forms.TextBox
        Me.txtPhone3 = New System.Windows.Forms.TextBox
        Me.txtPhone2 = New System.Windows.Forms.TextBox
        Me.txtphone1 = New System.Windows.Forms.TextBox
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.txtBusiness = New System.Windows.Forms.TextBox
        Me.lblVat = New System.Windows.Forms.Label
        Me.lblWeb = New System.Windows.Forms.Label
        Me.lblEmail = New System.Windows.Forms.Label
        Me.lblFax = New System.Windows.Forms.Label
        Me.btnSelect = New System.Windows.Forms.Button
        Me.txtLogo = New System.Windows.Forms.TextBox
        Me.lblPhone3 = New System.Windows.Forms.Label
        Me.lblPhone2 = New System.Windows.Forms.Label
        Me.lblPhone1 = New System.Windows.Forms.Label
        Me.lblAddress = New System.Windows.Forms.Label
        Me.lblBusiness = New System.Windows.Forms.Label
        Me.lblLogo = New System.Windows.Forms.Label
        Me.tabpageGeneral = New System.Windows.Forms.TabPage
        Me.gboxTax = New System.Windows.Forms.GroupBox
        Me.txtAmex = New System.Windows.Forms.TextBox
        Me.lblAmexCommisn = New System.Windows.Forms.Label
        Me.lblMastCommisn = New System.Windows.Forms.Label
        Me.lblVisaCommisn = New System.Windows.Forms.Label
        Me.txtMaster = New System.Windows.Forms.TextBox
        Me.txtVisa = New System.Windows.Forms.TextBox
        Me.txtTax = New System.Windows.Forms.TextBox
        Me.lblTaxRate = New System.Windows.Forms.Label
        Me.txtLocalTax = New System.Windows.Forms.TextBox
        Me.lblLTaxRate = New System.Windows.Forms.Label
        Me.tabpageClass = New System.Windows.Forms.TabPage
        Me.gboxClassSettings = New System.Windows.Forms.GroupBox
        Me.lblStartNumber = New System.Windows.Forms.Label
        Me.lblClass = New System.Windows.Forms.Label
        Me.txtStartNumber = New System.Windows.Forms.TextBox
        Me.txtClass = New System.Windows.Forms.TextBox
        Me.dgClass = New System.Windows.Forms.DataGrid
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.tabConfig.SuspendLayout()
        Me.tabpageBusiness.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabpageGeneral.SuspendLayout()
        Me.gboxTax.SuspendLayout()
        Me.tabpageClass.SuspendLayout()
        Me.gboxClassSettings.SuspendLayout()
        CType(Me.dgClass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabConfig
        '
        Me.tabConfig.Controls.Add(Me.tabpageBusiness)
        Me.tabConfig.Controls.Add(Me.tabpageGeneral)
        Me.tabConfig.Controls.Add(Me.tabpageClass)
        Me.tabConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabConfig.Location = New System.Drawing.Point(0, 0)
        Me.tabConfig.Name = "tabConfig"
        Me.tabConfig.SelectedIndex = 0
        Me.tabConfig.Size = New System.Drawing.Size(490, 344)
        Me.tabConfig.TabIndex = 0
        '
        'tabpageBusiness
        '
        Me.tabpageBusiness.Controls.Add(Me.GroupBox1)
        Me.tabpageBusiness.Location = New System.Drawing.Point(4, 22)
        Me.tabpageBusiness.Name = "tabpageBusiness"
        Me.tabpageBusiness.Size = New System.Drawing.Size(482, 318)
        Me.tabpageBusiness.TabIndex = 0
        Me.tabpageBusiness.Text = "Business Settings"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtVat_Tax)
        Me.GroupBox1.Controls.Add(Me.txtWeb)
        Me.GroupBox1.Controls.Add(Me.txtMail)
        Me.GroupBox1.Controls.Add(Me.txtFax)
        Me.GroupBox1.Controls.Add(Me.txtPhone3)
        Me.GroupBox1.Controls.Add(Me.txtPhone2)
        Me.GroupBox1.Controls.Add(Me.txtphone1)
        Me.GroupBox1.Controls.Add(Me.txtAddress)
        Me.GroupBox1.Controls.Add(Me.txtBusiness)
        Me.GroupBox1.Controls.Add(Me.lblVat)
        Me.GroupBox1.Controls.Add(Me.lblWeb)
        Me.GroupBox1.Controls.Add(Me.lblEmail)
        Me.GroupBox1.Controls.Add(Me.lblFax)
        Me.GroupBox1.Controls.Add(Me.btnSelect)
        Me.GroupBox1.Controls.Add(Me.txtLogo)
        Me.GroupBox1.Controls.Add(Me.lblPhone3)
        Me.GroupBox1.Controls.Add(Me.lblPhone2)
        Me.GroupBox1.Controls.Add(Me.lblPhone1)
        Me.GroupBox1.Controls.Add(Me.lblAddress)
        Me.GroupBox1.Controls.Add(Me.lblBusiness)
        Me.GroupBox1.Controls.Add(Me.lblLogo)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(464, 288)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtVat_Tax
        '
        Me.txtVat_Tax.Location = New System.Drawing.Point(120, 255)
        Me.txtVat_Tax.MaxLength = 40
        Me.txtVat_Tax.Name = "txtVat_Tax"
        Me.txtVat_Tax.Size = New System.Drawing.Size(248, 20)
        Me.txtVat_Tax.TabIndex = 20
        Me.txtVat_Tax.Text = ""
        '
        'txtWeb
        '
        Me.txtWeb.Location = New System.Drawing.Point(120, 228)
        Me.txtWeb.MaxLength = 30
        Me.txtWeb.Name = "txtWeb"
        Me.txtWeb.Size = New System.Drawing.Size(248, 20)
        Me.txtWeb.TabIndex = 19
        Me.txtWeb.Text = ""
        '
        'txtMail
        '
        Me.txtMail.Location = New System.Drawing.Point(120, 201)
        Me.txtMail.MaxLength = 30
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(248, 20)
        Me.txtMail.TabIndex = 18
        Me.txtMail.Text = ""
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(120, 174)
        Me.txtFax.MaxLength = 15
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(152, 20)
        Me.txtFax.TabIndex = 17
        Me.txtFax.Text = ""
        '
        'txtPhone3
        '
        Me.txtPhone3.Location = New System.Drawing.Point(120, 147)
        Me.txtPhone3.MaxLength = 15
        Me.txtPhone3.Name = "txtPhone3"
        Me.txtPhone3.Size = New System.Drawing.Size(152, 20)
        Me.txtPhone3.TabIndex = 16
        Me.txtPhone3.Text = ""
        '
        'txtPhone2
        '
        Me.txtPhone2.Location = New System.Drawing.Point(120, 120)
        Me.txtPhone2.MaxLength = 15
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(152, 20)
        Me.txtPhone2.TabIndex = 15
        Me.txtPhone2.Text = ""
        '
        'txtphone1
        '
        Me.txtphone1.Location = New System.Drawing.Point(120, 93)
        Me.txtphone1.MaxLength = 15
        Me.txtphone1.Name = "txtphone1"
        Me.txtphone1.Size = New System.Drawing.Size(152, 20)
        Me.txtphone1.TabIndex = 14
        Me.txtphone1.Text = ""
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(120, 66)
        Me.txtAddress.MaxLength = 100
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(248, 20)
        Me.txtAddress.TabIndex = 13
        Me.txtAddress.Text = ""
        '
        'txtBusiness
        '
        Me.txtBusiness.Location = New System.Drawing.Point(120, 39)
        Me.txtBusiness.MaxLength = 50
        Me.txtBusiness.Name = "txtBusiness"
        Me.txtBusiness.Size = New System.Drawing.Size(248, 20)
        Me.txtBusiness.TabIndex = 12
        Me.txtBusiness.Text = ""
        '
        'lblVat
        '
        Me.lblVat.Location = New System.Drawing.Point(16, 257)
        Me.lblVat.Name = "lblVat"
        Me.lblVat.Size = New System.Drawing.Size(96, 16)
        Me.lblVat.TabIndex = 11
        Me.lblVat.Text = "VAT/TAX Info"
        Me.lblVat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblWeb
        '
        Me.lblWeb.Location = New System.Drawing.Point(16, 230)
        Me.lblWeb.Name = "lblWeb"
        Me.lblWeb.Size = New System.Drawing.Size(96, 16)
        Me.lblWeb.TabIndex = 10
        Me.lblWeb.Text = "Website"
        Me.lblWeb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(56, 203)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(56, 16)
        Me.lblEmail.TabIndex = 9
        Me.lblEmail.Text = "Email"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFax
        '
        Me.lblFax.Location = New System.Drawing.Point(40, 176)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(72, 16)
        Me.lblFax.TabIndex = 8
        Me.lblFax.Text = "Fascimile"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(280, 10)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(64, 24)
        Me.btnSelect.TabIndex = 7
        Me.btnSelect.Text = "Select"
        '
        'txtLogo
        '
        Me.txtLogo.BackColor = System.Drawing.Color.White
        Me.txtLogo.Location = New System.Drawing.Point(120, 12)
        Me.txtLogo.MaxLength = 30
        Me.txtLogo.Name = "txtLogo"
        Me.txtLogo.ReadOnly = True
        Me.txtLogo.Size = New System.Drawing.Size(152, 20)
        Me.txtLogo.TabIndex = 6
        Me.txtLogo.TabStop = False
        Me.txtLogo.Text = ""
        '
        'lblPhone3
        '
        Me.lblPhone3.Location = New System.Drawing.Point(16, 149)
        Me.lblPhone3.Name = "lblPhone3"
        Me.lblPhone3.Size = New System.Drawing.Size(96, 16)
        Me.lblPhone3.TabIndex = 5
        Me.lblPhone3.Text = "Telephone3"
        Me.lblPhone3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPhone2
        '
        Me.lblPhone2.Location = New System.Drawing.Point(16, 122)
        Me.lblPhone2.Name = "lblPhone2"
        Me.lblPhone2.Size = New System.Drawing.Size(96, 16)
        Me.lblPhone2.TabIndex = 4
        Me.lblPhone2.Text = "Telephone2"
        Me.lblPhone2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPhone1
        '
        Me.lblPhone1.Location = New System.Drawing.Point(16, 95)
        Me.lblPhone1.Name = "lblPhone1"
        Me.lblPhone1.Size = New System.Drawing.Size(96, 16)
        Me.lblPhone1.TabIndex = 3
        Me.lblPhone1.Text = "Telephone1"
        Me.lblPhone1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAddress
        '
        Me.lblAddress.Location = New System.Drawing.Point(16, 68)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(96, 16)
        Me.lblAddress.TabIndex = 2
        Me.lblAddress.Text = "Address"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBusiness
        '
        Me.lblBusiness.Location = New System.Drawing.Point(16, 41)
        Me.lblBusiness.Name = "lblBusiness"
        Me.lblBusiness.Size = New System.Drawing.Size(96, 16)
        Me.lblBusiness.TabIndex = 1
        Me.lblBusiness.Text = "Business Name"
        Me.lblBusiness.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLogo
        '
        Me.lblLogo.Location = New System.Drawing.Point(16, 14)
        Me.lblLogo.Name = "lblLogo"
        Me.lblLogo.Size = New System.Drawing.Size(96, 16)
        Me.lblLogo.TabIndex = 0
        Me.lblLogo.Text = "Business Logo"
        Me.lblLogo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabpageGeneral
        '
        Me.tabpageGeneral.Controls.Add(Me.gboxTax)
        Me.tabpageGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabpageGeneral.Name = "tabpageGeneral"
        Me.tabpageGeneral.Size = New System.Drawing.Size(482, 318)
        Me.tabpageGeneral.TabIndex = 1
        Me.tabpageGeneral.Text = "General Settings"
        '
        'gboxTax
        '
        Me.gboxTax.Controls.Add(Me.txtAmex)
        Me.gboxTax.Controls.Add(Me.lblAmexCommisn)
        Me.gboxTax.Controls.Add(Me.lblMastCommisn)
        Me.gboxTax.Controls.Add(Me.lblVisaCommisn)
        Me.gboxTax.Controls.Add(Me.txtMaster)
        Me.gboxTax.Controls.Add(Me.txtVisa)
        Me.gboxTax.Controls.Add(Me.txtTax)
        Me.gboxTax.Controls.Add(Me.lblTaxRate)
        Me.gboxTax.Controls.Add(Me.txtLocalTax)
        Me.gboxTax.Controls.Add(Me.lblLTaxRate)
        Me.gboxTax.Location = New System.Drawing.Point(16, 64)
        Me.gboxTax.Name = "gboxTax"
        Me.gboxTax.Size = New System.Drawing.Size(448, 176)
        Me.gboxTax.TabIndex = 0
        Me.gboxTax.TabStop = False
        Me.gboxTax.Text = "Tax"
        '
        'txtAmex
        '
        Me.txtAmex.Location = New System.Drawing.Point(256, 136)
        Me.txtAmex.MaxLength = 5
        Me.txtAmex.Name = "txtAmex"
        Me.txtAmex.Size = New System.Drawing.Size(104, 20)
        Me.txtAmex.TabIndex = 11
        Me.txtAmex.Text = ""
        '
        'lblAmexCommisn
        '
        Me.lblAmexCommisn.Location = New System.Drawing.Point(72, 138)
        Me.lblAmexCommisn.Name = "lblAmexCommisn"
        Me.lblAmexCommisn.Size = New System.Drawing.Size(136, 16)
        Me.lblAmexCommisn.TabIndex = 10
        Me.lblAmexCommisn.Text = "AMEX Commission (%)"
        '
        'lblMastCommisn
        '
        Me.lblMastCommisn.Location = New System.Drawing.Point(72, 110)
        Me.lblMastCommisn.Name = "lblMastCommisn"
        Me.lblMastCommisn.Size = New System.Drawing.Size(176, 16)
        Me.lblMastCommisn.TabIndex = 9
        Me.lblMastCommisn.Text = "MASTERCARD Commission (%)"
        '
        'lblVisaCommisn
        '
        Me.lblVisaCommisn.Location = New System.Drawing.Point(72, 82)
        Me.lblVisaCommisn.Name = "lblVisaCommisn"
        Me.lblVisaCommisn.Size = New System.Drawing.Size(120, 16)
        Me.lblVisaCommisn.TabIndex = 8
        Me.lblVisaCommisn.Text = "VISA Commission (%)"
        '
        'txtMaster
        '
        Me.txtMaster.Location = New System.Drawing.Point(256, 108)
        Me.txtMaster.MaxLength = 5
        Me.txtMaster.Name = "txtMaster"
        Me.txtMaster.Size = New System.Drawing.Size(104, 20)
        Me.txtMaster.TabIndex = 7
        Me.txtMaster.Text = ""
        '
        'txtVisa
        '
        Me.txtVisa.Location = New System.Drawing.Point(256, 80)
        Me.txtVisa.MaxLength = 5
        Me.txtVisa.Name = "txtVisa"
        Me.txtVisa.Size = New System.Drawing.Size(104, 20)
        Me.txtVisa.TabIndex = 6
        Me.txtVisa.Text = ""
        '
        'txtTax
        '
        Me.txtTax.Location = New System.Drawing.Point(256, 52)
        Me.txtTax.MaxLength = 5
        Me.txtTax.Name = "txtTax"
        Me.txtTax.Size = New System.Drawing.Size(104, 20)
        Me.txtTax.TabIndex = 5
        Me.txtTax.Text = ""
        '
        'lblTaxRate
        '
        Me.lblTaxRate.Location = New System.Drawing.Point(72, 54)
        Me.lblTaxRate.Name = "lblTaxRate"
        Me.lblTaxRate.Size = New System.Drawing.Size(104, 16)
        Me.lblTaxRate.TabIndex = 4
        Me.lblTaxRate.Text = "Tax Rate(%)"
        '
        'txtLocalTax
        '
        Me.txtLocalTax.Location = New System.Drawing.Point(256, 24)
        Me.txtLocalTax.MaxLength = 5
        Me.txtLocalTax.Name = "txtLocalTax"
        Me.txtLocalTax.Size = New System.Drawing.Size(104, 20)
        Me.txtLocalTax.TabIndex = 3
        Me.txtLocalTax.Text = ""
        '
        'lblLTaxRate
        '
        Me.lblLTaxRate.Location = New System.Drawing.Point(72, 26)
        Me.lblLTaxRate.Name = "lblLTaxRate"
        Me.lblLTaxRate.Size = New System.Drawing.Size(104, 16)
        Me.lblLTaxRate.TabIndex = 2
        Me.lblLTaxRate.Text = "Local Tax Rate(%)"
        '
        'tabpageClass
        '
        Me.tabpageClass.Controls.Add(Me.gboxClassSettings)
        Me.tabpageClass.Location = New System.Drawing.Point(4, 22)
        Me.tabpageClass.Name = "tabpageClass"
        Me.tabpageClass.Size = New System.Drawing.Size(482, 318)
        Me.tabpageClass.TabIndex = 2
        Me.tabpageClass.Text = "Class Settings"
        '
        'gboxClassSettings
        '
        Me.gboxClassSettings.Controls.Add(Me.lblStartNumber)
        Me.gboxClassSettings.Controls.Add(Me.lblClass)
        Me.gboxClassSettings.Controls.Add(Me.txtStartNumber)
        Me.gboxClassSettings.Controls.Add(Me.txtClass)
        Me.gboxClassSettings.Controls.Add(Me.dgClass)
        Me.gboxClassSettings.Location = New System.Drawing.Point(8, 8)
        Me.gboxClassSettings.Name = "gboxClassSettings"
        Me.gboxClassSettings.Size = New System.Drawing.Size(464, 296)
        Me.gboxClassSettings.TabIndex = 0
        Me.gboxClassSettings.TabStop = False
        '
        'lblStartNumber
        '
        Me.lblStartNumber.Location = New System.Drawing.Point(8, 64)
        Me.lblStartNumber.Name = "lblStartNumber"
        Me.lblStartNumber.Size = New System.Drawing.Size(88, 16)
        Me.lblStartNumber.TabIndex = 3
        Me.lblStartNumber.Text = "Start Number"
        Me.lblStartNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblClass
        '
        Me.lblClass.Location = New System.Drawing.Point(8, 24)
        Me.lblClass.Name = "lblClass"
        Me.lblClass.Size = New System.Drawing.Size(88, 16)
        Me.lblClass.TabIndex = 2
        Me.lblClass.Text = "Class"
        Me.lblClass.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtStartNumber
        '
        Me.txtStartNumber.Location = New System.Drawing.Point(104, 64)
        Me.txtStartNumber.MaxLength = 6
        Me.txtStartNumber.Name = "txtStartNumber"
        Me.txtStartNumber.Size = New System.Drawing.Size(72, 20)
        Me.txtStartNumber.TabIndex = 1
        Me.txtStartNumber.Text = ""
        '
        'txtClass
        '
        Me.txtClass.Location = New System.Drawing.Point(104, 24)
        Me.txtClass.MaxLength = 1
        Me.txtClass.Name = "txtClass"
        Me.txtClass.Size = New System.Drawing.Size(72, 20)
        Me.txtClass.TabIndex = 0
        Me.txtClass.Text = ""
        '
        'dgClass
        '
        Me.dgClass.CaptionVisible = False
        Me.dgClass.DataMember = ""
        Me.dgClass.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgClass.Location = New System.Drawing.Point(224, 24)
        Me.dgClass.Name = "dgClass"
        Me.dgClass.PreferredColumnWidth = 90
        Me.dgClass.ReadOnly = True
        Me.dgClass.Size = New System.Drawing.Size(216, 264)
        Me.dgClass.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnEdit)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnReset)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 344)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(490, 48)
        Me.Panel1.TabIndex = 1
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(80, 16)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(88, 24)
        Me.btnEdit.TabIndex = 3
        Me.btnEdit.Text = "Edit"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(392, 16)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(88, 24)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Exit"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(288, 16)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 24)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save"
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(184, 16)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(88, 24)
        Me.btnReset.TabIndex = 0
        Me.btnReset.Text = "Revert"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tabConfig)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(490, 344)
        Me.Panel2.TabIndex = 2
        '
        'frmConfiguration
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(490, 392)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfiguration"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuration Settings"
        Me.tabConfig.ResumeLayout(False)
        Me.tabpageBusiness.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.tabpageGeneral.ResumeLayout(False)
        Me.gboxTax.ResumeLayout(False)
        Me.tabpageClass.ResumeLayout(False)
        Me.gboxClassSettings.ResumeLayout(False)
        CType(Me.dgClass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
