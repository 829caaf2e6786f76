Partial Class frmCustomer_Grid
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
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lviewCustomer As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtLocalAddrs As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtLicense As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtAdrs As System.Windows.Forms.TextBox
    Friend WithEvents txtPassport As System.Windows.Forms.TextBox
    Friend WithEvents gboxCust As System.Windows.Forms.GroupBox
    Friend WithEvents lblPPortNo As System.Windows.Forms.Label
    Friend WithEvents lblDrvLicense As System.Windows.Forms.Label
    Friend WithEvents lblLocalAddress As System.Windows.Forms.Label
    Friend WithEvents lblCustPhone As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents lblCustName As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblSearch = New System.Windows.Forms.Label
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnInsert = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.lviewCustomer = New System.Windows.Forms.ListView
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.txtName = New System.Windows.Forms.TextBox
        Me.txtAdrs = New System.Windows.Forms.TextBox
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.txtLocalAddrs = New System.Windows.Forms.TextBox
        Me.txtLicense = New System.Windows.Forms.TextBox
        Me.txtPassport = New System.Windows.Forms.TextBox
        Me.gboxCust = New System.Windows.Forms.GroupBox
        Me.lblPPortNo = New System.Windows.Forms.Label
        Me.lblDrvLicense = New System.Windows.Forms.Label
        Me.lblLocalAddress = New System.Windows.Forms.Label
        Me.lblCustPhone = New System.Windows.Forms.Label
        Me.lblAddress = New System.Windows.Forms.Label
        Me.lblCustName = New System.Windows.Forms.Label
        Me.gboxCust.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSearch
        '
        Me.lblSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.Location = New System.Drawing.Point(8, 16)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(128, 16)
        Me.lblSearch.TabIndex = 15
        Me.lblSearch.Text = "Search String"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(136, 12)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(136, 20)
        Me.txtSearch.TabIndex = 14
        Me.txtSearch.Text = ""
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(232, 360)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(64, 24)
        Me.btnEdit.TabIndex = 13
        Me.btnEdit.Text = "Edit"
        '
        'btnInsert
        '
        Me.btnInsert.Location = New System.Drawing.Point(304, 360)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(64, 24)
        Me.btnInsert.TabIndex = 12
        Me.btnInsert.Text = "Insert"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(376, 360)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(64, 24)
        Me.btnDelete.TabIndex = 11
        Me.btnDelete.Text = "Delete"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(448, 360)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(64, 24)
        Me.btnSave.TabIndex = 10
        Me.btnSave.Text = "Save"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(520, 360)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(64, 24)
        Me.btnExit.TabIndex = 9
        Me.btnExit.Text = "Exit"
        '
        'lviewCustomer
        '
        Me.lviewCustomer.AutoArrange = False
        Me.lviewCustomer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lviewCustomer.FullRowSelect = True
        Me.lviewCustomer.GridLines = True
        Me.lviewCustomer.LabelEdit = True
        Me.lviewCustomer.Location = New System.Drawing.Point(8, 168)
        Me.lviewCustomer.MultiSelect = False
        Me.lviewCustomer.Name = "lviewCustomer"
        Me.lviewCustomer.Size = New System.Drawing.Size(576, 184)
        Me.lviewCustomer.TabIndex = 16
        Me.lviewCustomer.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = ""
        Me.ColumnHeader8.Width = 1
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Cust ID"
        Me.ColumnHeader1.Width = 61
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Name"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Address"
        Me.ColumnHeader3.Width = 150
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Phone"
        Me.ColumnHeader4.Width = 100
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Drv. License"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Passport No"
        Me.ColumnHeader6.Width = 100
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Local Address"
        Me.ColumnHeader7.Width = 150
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(128, 14)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(144, 20)
        Me.txtName.TabIndex = 17
        Me.txtName.Text = ""
        '
        'txtAdrs
        '
        Me.txtAdrs.Location = New System.Drawing.Point(320, 38)
        Me.txtAdrs.Name = "txtAdrs"
        Me.txtAdrs.Size = New System.Drawing.Size(248, 20)
        Me.txtAdrs.TabIndex = 18
        Me.txtAdrs.Text = ""
        Me.txtAdrs.WordWrap = False
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(128, 38)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(144, 20)
        Me.txtPhone.TabIndex = 19
        Me.txtPhone.Text = ""
        '
        'txtLocalAddrs
        '
        Me.txtLocalAddrs.Location = New System.Drawing.Point(320, 86)
        Me.txtLocalAddrs.Name = "txtLocalAddrs"
        Me.txtLocalAddrs.Size = New System.Drawing.Size(248, 20)
        Me.txtLocalAddrs.TabIndex = 20
        Me.txtLocalAddrs.Text = ""
        Me.txtLocalAddrs.WordWrap = False
        '
        'txtLicense
        '
        Me.txtLicense.Location = New System.Drawing.Point(128, 62)
        Me.txtLicense.Name = "txtLicense"
        Me.txtLicense.Size = New System.Drawing.Size(144, 20)
        Me.txtLicense.TabIndex = 21
        Me.txtLicense.Text = ""
        '
        'txtPassport
        '
        Me.txtPassport.Location = New System.Drawing.Point(128, 86)
        Me.txtPassport.Name = "txtPassport"
        Me.txtPassport.Size = New System.Drawing.Size(144, 20)
        Me.txtPassport.TabIndex = 22
        Me.txtPassport.Text = ""
        '
        'gboxCust
        '
        Me.gboxCust.Controls.Add(Me.txtAdrs)
        Me.gboxCust.Controls.Add(Me.txtLocalAddrs)
        Me.gboxCust.Controls.Add(Me.lblPPortNo)
        Me.gboxCust.Controls.Add(Me.lblDrvLicense)
        Me.gboxCust.Controls.Add(Me.lblLocalAddress)
        Me.gboxCust.Controls.Add(Me.lblCustPhone)
        Me.gboxCust.Controls.Add(Me.lblAddress)
        Me.gboxCust.Controls.Add(Me.lblCustName)
        Me.gboxCust.Controls.Add(Me.txtPhone)
        Me.gboxCust.Controls.Add(Me.txtPassport)
        Me.gboxCust.Controls.Add(Me.txtLicense)
        Me.gboxCust.Controls.Add(Me.txtName)
        Me.gboxCust.Location = New System.Drawing.Point(8, 40)
        Me.gboxCust.Name = "gboxCust"
        Me.gboxCust.Size = New System.Drawing.Size(576, 120)
        Me.gboxCust.TabIndex = 23
        Me.gboxCust.TabStop = False
        '
        'lblPPortNo
        '
        Me.lblPPortNo.Location = New System.Drawing.Point(8, 88)
        Me.lblPPortNo.Name = "lblPPortNo"
        Me.lblPPortNo.Size = New System.Drawing.Size(112, 16)
        Me.lblPPortNo.TabIndex = 28
        Me.lblPPortNo.Text = "Passport No"
        '
        'lblDrvLicense
        '
        Me.lblDrvLicense.Location = New System.Drawing.Point(8, 64)
        Me.lblDrvLicense.Name = "lblDrvLicense"
        Me.lblDrvLicense.Size = New System.Drawing.Size(112, 16)
        Me.lblDrvLicense.TabIndex = 27
        Me.lblDrvLicense.Text = "Drv License"
        '
        'lblLocalAddress
        '
        Me.lblLocalAddress.Location = New System.Drawing.Point(320, 66)
        Me.lblLocalAddress.Name = "lblLocalAddress"
        Me.lblLocalAddress.Size = New System.Drawing.Size(168, 16)
        Me.lblLocalAddress.TabIndex = 26
        Me.lblLocalAddress.Text = "Local Address"
        Me.lblLocalAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCustPhone
        '
        Me.lblCustPhone.Location = New System.Drawing.Point(8, 40)
        Me.lblCustPhone.Name = "lblCustPhone"
        Me.lblCustPhone.Size = New System.Drawing.Size(112, 16)
        Me.lblCustPhone.TabIndex = 25
        Me.lblCustPhone.Text = "Phone"
        '
        'lblAddress
        '
        Me.lblAddress.Location = New System.Drawing.Point(320, 18)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(184, 16)
        Me.lblAddress.TabIndex = 24
        Me.lblAddress.Text = "Address"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCustName
        '
        Me.lblCustName.Location = New System.Drawing.Point(8, 16)
        Me.lblCustName.Name = "lblCustName"
        Me.lblCustName.Size = New System.Drawing.Size(112, 16)
        Me.lblCustName.TabIndex = 23
        Me.lblCustName.Text = "Name"
        '
        'frmCustomer_Grid
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(594, 392)
        Me.Controls.Add(Me.gboxCust)
        Me.Controls.Add(Me.lviewCustomer)
        Me.Controls.Add(Me.lblSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnInsert)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustomer_Grid"
        Me.ShowInTaskbar = False
        Me.Text = "Customer Details"
        Me.gboxCust.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
