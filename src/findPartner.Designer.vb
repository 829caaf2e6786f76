Partial Class findPartner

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

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnCode As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnName As System.Windows.Forms.RadioButton
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents dgPartner As System.Windows.Forms.DataGrid
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Panel2 = New System.Windows.Forms.Panel
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.rbtnCode = New System.Windows.Forms.RadioButton
		Me.rbtnName = New System.Windows.Forms.RadioButton
		Me.btnSelect = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.btnFind = New System.Windows.Forms.Button
		Me.txtSearch = New System.Windows.Forms.TextBox
		Me.lblSearch = New System.Windows.Forms.Label
		Me.Panel3 = New System.Windows.Forms.Panel
		Me.dgPartner = New System.Windows.Forms.DataGrid
		Me.Panel2.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.Panel3.SuspendLayout()
		CType(Me.dgPartner, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Panel2
		'
		Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel2.Controls.Add(Me.GroupBox1)
		Me.Panel2.Controls.Add(Me.btnSelect)
		Me.Panel2.Controls.Add(Me.btnCancel)
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel2.Location = New System.Drawing.Point(0, 184)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(386, 64)
		Me.Panel2.TabIndex = 4
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.rbtnCode)
		Me.GroupBox1.Controls.Add(Me.rbtnName)
		Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(200, 48)
		Me.GroupBox1.TabIndex = 6
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Search Option"
		'
		'rbtnCode
		'
		Me.rbtnCode.Location = New System.Drawing.Point(120, 24)
		Me.rbtnCode.Name = "rbtnCode"
		Me.rbtnCode.Size = New System.Drawing.Size(56, 16)
		Me.rbtnCode.TabIndex = 1
		Me.rbtnCode.Text = "Code"
		'
		'rbtnName
		'
		Me.rbtnName.Checked = True
		Me.rbtnName.Location = New System.Drawing.Point(16, 24)
		Me.rbtnName.Name = "rbtnName"
		Me.rbtnName.Size = New System.Drawing.Size(56, 16)
		Me.rbtnName.TabIndex = 0
		Me.rbtnName.TabStop = True
		Me.rbtnName.Text = "Name"
		'
		'btnSelect
		'
		Me.btnSelect.DialogResult = System.Windows.Forms.DialogResult.Yes
		Me.btnSelect.Location = New System.Drawing.Point(256, 24)
		Me.btnSelect.Name = "btnSelect"
		Me.btnSelect.Size = New System.Drawing.Size(56, 24)
		Me.btnSelect.TabIndex = 3
		Me.btnSelect.Text = "Select"
		'
		'btnCancel
		'
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(320, 24)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(56, 24)
		Me.btnCancel.TabIndex = 2
		Me.btnCancel.Text = "Cancel"
		'
		'Panel1
		'
		Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel1.Controls.Add(Me.btnFind)
		Me.Panel1.Controls.Add(Me.txtSearch)
		Me.Panel1.Controls.Add(Me.lblSearch)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel1.Location = New System.Drawing.Point(0, 0)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(386, 48)
		Me.Panel1.TabIndex = 3
		'
		'btnFind
		'
		Me.btnFind.Location = New System.Drawing.Point(200, 16)
		Me.btnFind.Name = "btnFind"
		Me.btnFind.Size = New System.Drawing.Size(40, 24)
		Me.btnFind.TabIndex = 4
		Me.btnFind.Text = "Find"
		'
		'txtSearch
		'
		Me.txtSearch.Location = New System.Drawing.Point(80, 16)
		Me.txtSearch.Name = "txtSearch"
		Me.txtSearch.Size = New System.Drawing.Size(112, 20)
		Me.txtSearch.TabIndex = 1
		Me.txtSearch.Text = ""
		'
		'lblSearch
		'
		Me.lblSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSearch.Location = New System.Drawing.Point(24, 18)
		Me.lblSearch.Name = "lblSearch"
		Me.lblSearch.Size = New System.Drawing.Size(48, 16)
		Me.lblSearch.TabIndex = 0
		Me.lblSearch.Text = "Search"
		'
		'Panel3
		'
		Me.Panel3.Controls.Add(Me.dgPartner)
		Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel3.Location = New System.Drawing.Point(0, 48)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(386, 136)
		Me.Panel3.TabIndex = 5
		'
		'dgPartner
		'
		Me.dgPartner.DataMember = ""
		Me.dgPartner.Dock = System.Windows.Forms.DockStyle.Fill
		Me.dgPartner.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.dgPartner.Location = New System.Drawing.Point(0, 0)
		Me.dgPartner.Name = "dgPartner"
		Me.dgPartner.ReadOnly = True
		Me.dgPartner.Size = New System.Drawing.Size(386, 136)
		Me.dgPartner.TabIndex = 0
		'
		'findPartner
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(386, 248)
		Me.Controls.Add(Me.Panel3)
		Me.Controls.Add(Me.Panel2)
		Me.Controls.Add(Me.Panel1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "findPartner"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Select Partner"
		Me.Panel2.ResumeLayout(False)
		Me.GroupBox1.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		Me.Panel3.ResumeLayout(False)
		CType(Me.dgPartner, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class
