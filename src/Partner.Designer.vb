Partial Class Partner
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents dgPartner As System.Windows.Forms.DataGrid
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents gboxPartnerDtl As System.Windows.Forms.GroupBox
    Friend WithEvents txtContact As System.Windows.Forms.TextBox
    Friend WithEvents txtCommission As System.Windows.Forms.TextBox
    Friend WithEvents lblContactDetails As System.Windows.Forms.Label
    Friend WithEvents lblPrtnrCommission As System.Windows.Forms.Label
    Friend WithEvents lblPrtnrName As System.Windows.Forms.Label
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    'Windows Form Designer required method.

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Partner))
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnInsert = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnPrev = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.dgPartner = New System.Windows.Forms.DataGrid
        Me.btnFind = New System.Windows.Forms.Button
        Me.txtFind = New System.Windows.Forms.TextBox
        Me.lblSearch = New System.Windows.Forms.Label
        Me.gboxPartnerDtl = New System.Windows.Forms.GroupBox
        Me.txtCommission = New System.Windows.Forms.TextBox
        Me.txtContact = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblPrtnrCommission = New System.Windows.Forms.Label
        Me.lblContactDetails = New System.Windows.Forms.Label
        Me.lblPrtnrName = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        CType(Me.dgPartner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxPartnerDtl.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnNext
        '
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.Location = New System.Drawing.Point(384, 8)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(24, 24)
        Me.btnNext.TabIndex = 15
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(360, 176)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(64, 24)
        Me.btnExit.TabIndex = 8
        Me.btnExit.Text = "Exit"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(360, 144)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(64, 24)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "Save"
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(360, 48)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(64, 24)
        Me.btnEdit.TabIndex = 4
        Me.btnEdit.Text = "Edit"
        '
        'btnInsert
        '
        Me.btnInsert.Location = New System.Drawing.Point(360, 80)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(64, 24)
        Me.btnInsert.TabIndex = 7
        Me.btnInsert.Text = "Insert"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(360, 112)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(64, 24)
        Me.btnDelete.TabIndex = 9
        Me.btnDelete.Text = "Delete"
        '
        'btnPrev
        '
        Me.btnPrev.Image = CType(resources.GetObject("btnPrev.Image"), System.Drawing.Image)
        Me.btnPrev.Location = New System.Drawing.Point(360, 8)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(24, 24)
        Me.btnPrev.TabIndex = 14
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.dgPartner)
        Me.Panel2.Controls.Add(Me.btnFind)
        Me.Panel2.Controls.Add(Me.txtFind)
        Me.Panel2.Controls.Add(Me.lblSearch)
        Me.Panel2.Controls.Add(Me.gboxPartnerDtl)
        Me.Panel2.Controls.Add(Me.btnEdit)
        Me.Panel2.Controls.Add(Me.btnInsert)
        Me.Panel2.Controls.Add(Me.btnDelete)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.btnExit)
        Me.Panel2.Controls.Add(Me.btnNext)
        Me.Panel2.Controls.Add(Me.btnPrev)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(434, 376)
        Me.Panel2.TabIndex = 1
        '
        'dgPartner
        '
        Me.dgPartner.CaptionVisible = False
        Me.dgPartner.DataMember = ""
        Me.dgPartner.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgPartner.Location = New System.Drawing.Point(8, 216)
        Me.dgPartner.Name = "dgPartner"
        Me.dgPartner.PreferredColumnWidth = 100
        Me.dgPartner.ReadOnly = True
        Me.dgPartner.Size = New System.Drawing.Size(416, 152)
        Me.dgPartner.TabIndex = 16
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(240, 8)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(64, 24)
        Me.btnFind.TabIndex = 3
        Me.btnFind.Text = "Find"
        '
        'txtFind
        '
        Me.txtFind.Location = New System.Drawing.Point(104, 8)
        Me.txtFind.MaxLength = 30
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(128, 20)
        Me.txtFind.TabIndex = 2
        Me.txtFind.Text = ""
        '
        'lblSearch
        '
        Me.lblSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.Location = New System.Drawing.Point(16, 8)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(80, 16)
        Me.lblSearch.TabIndex = 1
        Me.lblSearch.Text = "Search"
        '
        'gboxPartnerDtl
        '
        Me.gboxPartnerDtl.Controls.Add(Me.txtCommission)
        Me.gboxPartnerDtl.Controls.Add(Me.txtContact)
        Me.gboxPartnerDtl.Controls.Add(Me.txtName)
        Me.gboxPartnerDtl.Controls.Add(Me.lblPrtnrCommission)
        Me.gboxPartnerDtl.Controls.Add(Me.lblContactDetails)
        Me.gboxPartnerDtl.Controls.Add(Me.lblPrtnrName)
        Me.gboxPartnerDtl.Location = New System.Drawing.Point(16, 40)
        Me.gboxPartnerDtl.Name = "gboxPartnerDtl"
        Me.gboxPartnerDtl.Size = New System.Drawing.Size(328, 160)
        Me.gboxPartnerDtl.TabIndex = 0
        Me.gboxPartnerDtl.TabStop = False
        '
        'txtCommission
        '
        Me.txtCommission.Location = New System.Drawing.Point(128, 128)
        Me.txtCommission.MaxLength = 5
        Me.txtCommission.Name = "txtCommission"
        Me.txtCommission.Size = New System.Drawing.Size(88, 20)
        Me.txtCommission.TabIndex = 10
        Me.txtCommission.Text = ""
        '
        'txtContact
        '
        Me.txtContact.Location = New System.Drawing.Point(128, 48)
        Me.txtContact.MaxLength = 150
        Me.txtContact.Multiline = True
        Me.txtContact.Name = "txtContact"
        Me.txtContact.Size = New System.Drawing.Size(192, 72)
        Me.txtContact.TabIndex = 8
        Me.txtContact.Text = ""
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(128, 16)
        Me.txtName.MaxLength = 30
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(192, 20)
        Me.txtName.TabIndex = 7
        Me.txtName.Text = ""
        '
        'lblPrtnrCommission
        '
        Me.lblPrtnrCommission.Location = New System.Drawing.Point(8, 130)
        Me.lblPrtnrCommission.Name = "lblPrtnrCommission"
        Me.lblPrtnrCommission.Size = New System.Drawing.Size(112, 16)
        Me.lblPrtnrCommission.TabIndex = 3
        Me.lblPrtnrCommission.Text = "Commission %"
        '
        'lblContactDetails
        '
        Me.lblContactDetails.Location = New System.Drawing.Point(8, 80)
        Me.lblContactDetails.Name = "lblContactDetails"
        Me.lblContactDetails.Size = New System.Drawing.Size(112, 21)
        Me.lblContactDetails.TabIndex = 1
        Me.lblContactDetails.Text = "Contact Details"
        '
        'lblPrtnrName
        '
        Me.lblPrtnrName.Location = New System.Drawing.Point(8, 24)
        Me.lblPrtnrName.Name = "lblPrtnrName"
        Me.lblPrtnrName.Size = New System.Drawing.Size(112, 16)
        Me.lblPrtnrName.TabIndex = 0
        Me.lblPrtnrName.Text = "Name"
        '
        'Partner
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(434, 376)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Partner"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Partner"
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgPartner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxPartnerDtl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
