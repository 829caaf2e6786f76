Partial Class CustomerDetails
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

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
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents txtPPortNo As System.Windows.Forms.TextBox
    Friend WithEvents txtDrvLicense As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtLocalAddrs As System.Windows.Forms.TextBox
    Friend WithEvents txtAddrs As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents txtCustId As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents gboxCustDtl As System.Windows.Forms.GroupBox
    Friend WithEvents lblCustId As System.Windows.Forms.Label
    Friend WithEvents lblCustPassPort As System.Windows.Forms.Label
    Friend WithEvents lblCustDrLicense As System.Windows.Forms.Label
    Friend WithEvents lblCustPhone As System.Windows.Forms.Label
    Friend WithEvents lblCustLocalAdd As System.Windows.Forms.Label
    Friend WithEvents lblCustAddress As System.Windows.Forms.Label
    Friend WithEvents lblCustName As System.Windows.Forms.Label
    Friend WithEvents lblOther As System.Windows.Forms.Label
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gboxCustDtl = New System.Windows.Forms.GroupBox()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.txtPPortNo = New System.Windows.Forms.TextBox()
        Me.lblCustPassPort = New System.Windows.Forms.Label()
        Me.txtDrvLicense = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.lblCustDrLicense = New System.Windows.Forms.Label()
        Me.txtLocalAddrs = New System.Windows.Forms.TextBox()
        Me.txtAddrs = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblCustPhone = New System.Windows.Forms.Label()
        Me.lblCustLocalAdd = New System.Windows.Forms.Label()
        Me.lblCustAddress = New System.Windows.Forms.Label()
        Me.lblCustName = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.txtCustId = New System.Windows.Forms.TextBox()
        Me.lblCustId = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblOther = New System.Windows.Forms.Label()
        Me.txtOther = New System.Windows.Forms.TextBox()
        Me.gboxCustDtl.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxCustDtl
        '
        Me.gboxCustDtl.Controls.Add(Me.txtOther)
        Me.gboxCustDtl.Controls.Add(Me.lblOther)
        Me.gboxCustDtl.Controls.Add(Me.btnSelect)
        Me.gboxCustDtl.Controls.Add(Me.txtPPortNo)
        Me.gboxCustDtl.Controls.Add(Me.lblCustPassPort)
        Me.gboxCustDtl.Controls.Add(Me.txtDrvLicense)
        Me.gboxCustDtl.Controls.Add(Me.txtPhone)
        Me.gboxCustDtl.Controls.Add(Me.lblCustDrLicense)
        Me.gboxCustDtl.Controls.Add(Me.txtLocalAddrs)
        Me.gboxCustDtl.Controls.Add(Me.txtAddrs)
        Me.gboxCustDtl.Controls.Add(Me.txtName)
        Me.gboxCustDtl.Controls.Add(Me.lblCustPhone)
        Me.gboxCustDtl.Controls.Add(Me.lblCustLocalAdd)
        Me.gboxCustDtl.Controls.Add(Me.lblCustAddress)
        Me.gboxCustDtl.Controls.Add(Me.lblCustName)
        Me.gboxCustDtl.Location = New System.Drawing.Point(8, 56)
        Me.gboxCustDtl.Name = "gboxCustDtl"
        Me.gboxCustDtl.Size = New System.Drawing.Size(448, 264)
        Me.gboxCustDtl.TabIndex = 0
        Me.gboxCustDtl.TabStop = False
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(320, 16)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(24, 24)
        Me.btnSelect.TabIndex = 1
        Me.btnSelect.Text = "..."
        Me.btnSelect.Visible = False
        '
        'txtPPortNo
        '
        Me.txtPPortNo.Location = New System.Drawing.Point(144, 112)
        Me.txtPPortNo.MaxLength = 20
        Me.txtPPortNo.Name = "txtPPortNo"
        Me.txtPPortNo.Size = New System.Drawing.Size(128, 20)
        Me.txtPPortNo.TabIndex = 5
        Me.txtPPortNo.Text = ""
        '
        'lblCustPassPort
        '
        Me.lblCustPassPort.Location = New System.Drawing.Point(16, 112)
        Me.lblCustPassPort.Name = "lblCustPassPort"
        Me.lblCustPassPort.Size = New System.Drawing.Size(120, 16)
        Me.lblCustPassPort.TabIndex = 25
        Me.lblCustPassPort.Text = "Passport No."
        '
        'txtDrvLicense
        '
        Me.txtDrvLicense.Location = New System.Drawing.Point(144, 136)
        Me.txtDrvLicense.MaxLength = 15
        Me.txtDrvLicense.Name = "txtDrvLicense"
        Me.txtDrvLicense.Size = New System.Drawing.Size(128, 20)
        Me.txtDrvLicense.TabIndex = 6
        Me.txtDrvLicense.Text = ""
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(144, 40)
        Me.txtPhone.MaxLength = 20
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(128, 20)
        Me.txtPhone.TabIndex = 2
        Me.txtPhone.Text = ""
        '
        'lblCustDrLicense
        '
        Me.lblCustDrLicense.Location = New System.Drawing.Point(16, 136)
        Me.lblCustDrLicense.Name = "lblCustDrLicense"
        Me.lblCustDrLicense.Size = New System.Drawing.Size(120, 16)
        Me.lblCustDrLicense.TabIndex = 14
        Me.lblCustDrLicense.Text = "Driving License"
        '
        'txtLocalAddrs
        '
        Me.txtLocalAddrs.Location = New System.Drawing.Point(144, 88)
        Me.txtLocalAddrs.MaxLength = 150
        Me.txtLocalAddrs.Name = "txtLocalAddrs"
        Me.txtLocalAddrs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLocalAddrs.Size = New System.Drawing.Size(296, 20)
        Me.txtLocalAddrs.TabIndex = 4
        Me.txtLocalAddrs.Text = ""
        Me.txtLocalAddrs.WordWrap = False
        '
        'txtAddrs
        '
        Me.txtAddrs.Location = New System.Drawing.Point(144, 64)
        Me.txtAddrs.MaxLength = 150
        Me.txtAddrs.Name = "txtAddrs"
        Me.txtAddrs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAddrs.Size = New System.Drawing.Size(296, 20)
        Me.txtAddrs.TabIndex = 3
        Me.txtAddrs.Text = ""
        Me.txtAddrs.WordWrap = False
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(144, 16)
        Me.txtName.MaxLength = 30
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(168, 20)
        Me.txtName.TabIndex = 0
        Me.txtName.Text = ""
        '
        'lblCustPhone
        '
        Me.lblCustPhone.Location = New System.Drawing.Point(16, 40)
        Me.lblCustPhone.Name = "lblCustPhone"
        Me.lblCustPhone.Size = New System.Drawing.Size(120, 16)
        Me.lblCustPhone.TabIndex = 6
        Me.lblCustPhone.Text = "Phone"
        '
        'lblCustLocalAdd
        '
        Me.lblCustLocalAdd.Location = New System.Drawing.Point(16, 88)
        Me.lblCustLocalAdd.Name = "lblCustLocalAdd"
        Me.lblCustLocalAdd.Size = New System.Drawing.Size(120, 16)
        Me.lblCustLocalAdd.TabIndex = 3
        Me.lblCustLocalAdd.Text = "Local Address"
        '
        'lblCustAddress
        '
        Me.lblCustAddress.Location = New System.Drawing.Point(16, 64)
        Me.lblCustAddress.Name = "lblCustAddress"
        Me.lblCustAddress.Size = New System.Drawing.Size(120, 16)
        Me.lblCustAddress.TabIndex = 2
        Me.lblCustAddress.Text = "Address"
        '
        'lblCustName
        '
        Me.lblCustName.Location = New System.Drawing.Point(16, 16)
        Me.lblCustName.Name = "lblCustName"
        Me.lblCustName.Size = New System.Drawing.Size(120, 16)
        Me.lblCustName.TabIndex = 1
        Me.lblCustName.Text = "Name"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(304, 8)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(64, 24)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "Save"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(384, 8)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(64, 24)
        Me.btnExit.TabIndex = 9
        Me.btnExit.Text = "Exit"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnEdit)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 328)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(466, 48)
        Me.Panel1.TabIndex = 1
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(224, 8)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(64, 24)
        Me.btnEdit.TabIndex = 8
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.Visible = False
        '
        'txtCustId
        '
        Me.txtCustId.BackColor = System.Drawing.Color.White
        Me.txtCustId.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.txtCustId.Location = New System.Drawing.Point(112, 16)
        Me.txtCustId.MaxLength = 7
        Me.txtCustId.Name = "txtCustId"
        Me.txtCustId.ReadOnly = True
        Me.txtCustId.Size = New System.Drawing.Size(96, 20)
        Me.txtCustId.TabIndex = 28
        Me.txtCustId.TabStop = False
        Me.txtCustId.Text = ""
        '
        'lblCustId
        '
        Me.lblCustId.Location = New System.Drawing.Point(8, 16)
        Me.lblCustId.Name = "lblCustId"
        Me.lblCustId.Size = New System.Drawing.Size(88, 16)
        Me.lblCustId.TabIndex = 28
        Me.lblCustId.Text = "CustomerID"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtCustId)
        Me.Panel2.Controls.Add(Me.lblCustId)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(466, 48)
        Me.Panel2.TabIndex = 3
        '
        'lblOther
        '
        Me.lblOther.Location = New System.Drawing.Point(16, 168)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(120, 16)
        Me.lblOther.TabIndex = 26
        Me.lblOther.Text = "Other"
        '
        'txtOther
        '
        Me.txtOther.Location = New System.Drawing.Point(144, 160)
        Me.txtOther.Multiline = True
        Me.txtOther.Name = "txtOther"
        Me.txtOther.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtOther.Size = New System.Drawing.Size(296, 96)
        Me.txtOther.TabIndex = 27
        Me.txtOther.Text = ""
        Me.txtOther.WordWrap = False
        '
        'CustomerDetails
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(466, 376)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.gboxCustDtl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CustomerDetails"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customer Details"
        Me.gboxCustDtl.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
