Partial Class frmExpense
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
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
    Friend WithEvents gboxExpanse As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents btnDate As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCarNumber As System.Windows.Forms.Button
    Friend WithEvents txtNumPlate As System.Windows.Forms.TextBox
    Friend WithEvents dgExpense As System.Windows.Forms.DataGrid
    Friend WithEvents rbtnCard As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnIns As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRTax As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnDamage As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRepay As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnOther As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnLabour As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSParts As System.Windows.Forms.RadioButton
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtSupplier As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents gboxType As System.Windows.Forms.GroupBox
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents gboxSubType As System.Windows.Forms.GroupBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents gboxOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblSupplier As System.Windows.Forms.Label
    Friend WithEvents lblCostValue As System.Windows.Forms.Label
    Friend WithEvents lblCarNum As System.Windows.Forms.Label
    Friend WithEvents lblExpDate As System.Windows.Forms.Label
    Friend WithEvents rbtnExpense As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnCost As System.Windows.Forms.RadioButton
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents rbtnCarNumber As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gboxExpanse = New System.Windows.Forms.GroupBox
        Me.gboxType = New System.Windows.Forms.GroupBox
        Me.rbtnCard = New System.Windows.Forms.RadioButton
        Me.rbtnIns = New System.Windows.Forms.RadioButton
        Me.rbtnRTax = New System.Windows.Forms.RadioButton
        Me.rbtnDamage = New System.Windows.Forms.RadioButton
        Me.rbtnRepay = New System.Windows.Forms.RadioButton
        Me.gboxSubType = New System.Windows.Forms.GroupBox
        Me.rbtnOther = New System.Windows.Forms.RadioButton
        Me.rbtnLabour = New System.Windows.Forms.RadioButton
        Me.rbtnSParts = New System.Windows.Forms.RadioButton
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.txtSupplier = New System.Windows.Forms.TextBox
        Me.txtValue = New System.Windows.Forms.TextBox
        Me.btnCarNumber = New System.Windows.Forms.Button
        Me.txtNumPlate = New System.Windows.Forms.TextBox
        Me.lblSupplier = New System.Windows.Forms.Label
        Me.lblCostValue = New System.Windows.Forms.Label
        Me.lblCarNum = New System.Windows.Forms.Label
        Me.btnDate = New System.Windows.Forms.Button
        Me.lblExpDate = New System.Windows.Forms.Label
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnInsert = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.dgExpense = New System.Windows.Forms.DataGrid
        Me.lblSearch = New System.Windows.Forms.Label
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.gboxOptions = New System.Windows.Forms.GroupBox
        Me.rbtnCost = New System.Windows.Forms.RadioButton
        Me.rbtnExpense = New System.Windows.Forms.RadioButton
        Me.rbtnCarNumber = New System.Windows.Forms.RadioButton
        Me.gboxExpanse.SuspendLayout()
        Me.gboxType.SuspendLayout()
        Me.gboxSubType.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgExpense, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxExpanse
        '
        Me.gboxExpanse.Controls.Add(Me.gboxType)
        Me.gboxExpanse.Controls.Add(Me.gboxSubType)
        Me.gboxExpanse.Controls.Add(Me.txtDesc)
        Me.gboxExpanse.Controls.Add(Me.lblDescription)
        Me.gboxExpanse.Controls.Add(Me.txtSupplier)
        Me.gboxExpanse.Controls.Add(Me.txtValue)
        Me.gboxExpanse.Controls.Add(Me.btnCarNumber)
        Me.gboxExpanse.Controls.Add(Me.txtNumPlate)
        Me.gboxExpanse.Controls.Add(Me.lblSupplier)
        Me.gboxExpanse.Controls.Add(Me.lblCostValue)
        Me.gboxExpanse.Controls.Add(Me.lblCarNum)
        Me.gboxExpanse.Controls.Add(Me.btnDate)
        Me.gboxExpanse.Controls.Add(Me.lblExpDate)
        Me.gboxExpanse.Controls.Add(Me.txtDate)
        Me.gboxExpanse.Location = New System.Drawing.Point(8, 72)
        Me.gboxExpanse.Name = "gboxExpanse"
        Me.gboxExpanse.Size = New System.Drawing.Size(472, 232)
        Me.gboxExpanse.TabIndex = 0
        Me.gboxExpanse.TabStop = False
        '
        'gboxType
        '
        Me.gboxType.Controls.Add(Me.rbtnCard)
        Me.gboxType.Controls.Add(Me.rbtnIns)
        Me.gboxType.Controls.Add(Me.rbtnRTax)
        Me.gboxType.Controls.Add(Me.rbtnDamage)
        Me.gboxType.Controls.Add(Me.rbtnRepay)
        Me.gboxType.Location = New System.Drawing.Point(16, 48)
        Me.gboxType.Name = "gboxType"
        Me.gboxType.Size = New System.Drawing.Size(280, 96)
        Me.gboxType.TabIndex = 15
        Me.gboxType.TabStop = False
        Me.gboxType.Text = "Expense Type"
        '
        'rbtnCard
        '
        Me.rbtnCard.Location = New System.Drawing.Point(8, 68)
        Me.rbtnCard.Name = "rbtnCard"
        Me.rbtnCard.Size = New System.Drawing.Size(152, 16)
        Me.rbtnCard.TabIndex = 7
        Me.rbtnCard.Text = "Credit Card Commission"
        '
        'rbtnIns
        '
        Me.rbtnIns.Location = New System.Drawing.Point(168, 48)
        Me.rbtnIns.Name = "rbtnIns"
        Me.rbtnIns.Size = New System.Drawing.Size(104, 16)
        Me.rbtnIns.TabIndex = 6
        Me.rbtnIns.Text = "Insurance"
        '
        'rbtnRTax
        '
        Me.rbtnRTax.Location = New System.Drawing.Point(168, 24)
        Me.rbtnRTax.Name = "rbtnRTax"
        Me.rbtnRTax.Size = New System.Drawing.Size(104, 16)
        Me.rbtnRTax.TabIndex = 5
        Me.rbtnRTax.Text = "Road Tax"
        '
        'rbtnDamage
        '
        Me.rbtnDamage.Location = New System.Drawing.Point(8, 46)
        Me.rbtnDamage.Name = "rbtnDamage"
        Me.rbtnDamage.Size = New System.Drawing.Size(152, 16)
        Me.rbtnDamage.TabIndex = 4
        Me.rbtnDamage.Text = "Consumables/Damages"
        '
        'rbtnRepay
        '
        Me.rbtnRepay.Checked = True
        Me.rbtnRepay.Location = New System.Drawing.Point(8, 24)
        Me.rbtnRepay.Name = "rbtnRepay"
        Me.rbtnRepay.Size = New System.Drawing.Size(152, 16)
        Me.rbtnRepay.TabIndex = 3
        Me.rbtnRepay.TabStop = True
        Me.rbtnRepay.Text = "Repayments"
        '
        'gboxSubType
        '
        Me.gboxSubType.Controls.Add(Me.rbtnOther)
        Me.gboxSubType.Controls.Add(Me.rbtnLabour)
        Me.gboxSubType.Controls.Add(Me.rbtnSParts)
        Me.gboxSubType.Location = New System.Drawing.Point(312, 48)
        Me.gboxSubType.Name = "gboxSubType"
        Me.gboxSubType.Size = New System.Drawing.Size(144, 96)
        Me.gboxSubType.TabIndex = 14
        Me.gboxSubType.TabStop = False
        Me.gboxSubType.Text = "SubType"
        '
        'rbtnOther
        '
        Me.rbtnOther.Checked = True
        Me.rbtnOther.Location = New System.Drawing.Point(16, 68)
        Me.rbtnOther.Name = "rbtnOther"
        Me.rbtnOther.Size = New System.Drawing.Size(112, 16)
        Me.rbtnOther.TabIndex = 2
        Me.rbtnOther.TabStop = True
        Me.rbtnOther.Text = "Others"
        '
        'rbtnLabour
        '
        Me.rbtnLabour.Location = New System.Drawing.Point(16, 46)
        Me.rbtnLabour.Name = "rbtnLabour"
        Me.rbtnLabour.Size = New System.Drawing.Size(112, 16)
        Me.rbtnLabour.TabIndex = 1
        Me.rbtnLabour.Text = "Labour"
        '
        'rbtnSParts
        '
        Me.rbtnSParts.Location = New System.Drawing.Point(16, 24)
        Me.rbtnSParts.Name = "rbtnSParts"
        Me.rbtnSParts.Size = New System.Drawing.Size(112, 16)
        Me.rbtnSParts.TabIndex = 0
        Me.rbtnSParts.Text = "Spare Parts"
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(120, 200)
        Me.txtDesc.MaxLength = 100
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(344, 20)
        Me.txtDesc.TabIndex = 13
        Me.txtDesc.Text = ""
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(16, 200)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(96, 16)
        Me.lblDescription.TabIndex = 12
        Me.lblDescription.Text = "Description"
        '
        'txtSupplier
        '
        Me.txtSupplier.Location = New System.Drawing.Point(120, 176)
        Me.txtSupplier.MaxLength = 50
        Me.txtSupplier.Name = "txtSupplier"
        Me.txtSupplier.Size = New System.Drawing.Size(344, 20)
        Me.txtSupplier.TabIndex = 11
        Me.txtSupplier.Text = ""
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(120, 152)
        Me.txtValue.MaxLength = 9
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(96, 20)
        Me.txtValue.TabIndex = 10
        Me.txtValue.Text = ""
        '
        'btnCarNumber
        '
        Me.btnCarNumber.Location = New System.Drawing.Point(440, 16)
        Me.btnCarNumber.Name = "btnCarNumber"
        Me.btnCarNumber.Size = New System.Drawing.Size(24, 24)
        Me.btnCarNumber.TabIndex = 9
        Me.btnCarNumber.Text = "..."
        '
        'txtNumPlate
        '
        Me.txtNumPlate.BackColor = System.Drawing.Color.White
        Me.txtNumPlate.Location = New System.Drawing.Point(320, 16)
        Me.txtNumPlate.Name = "txtNumPlate"
        Me.txtNumPlate.ReadOnly = True
        Me.txtNumPlate.Size = New System.Drawing.Size(120, 20)
        Me.txtNumPlate.TabIndex = 8
        Me.txtNumPlate.Text = ""
        '
        'lblSupplier
        '
        Me.lblSupplier.Location = New System.Drawing.Point(16, 176)
        Me.lblSupplier.Name = "lblSupplier"
        Me.lblSupplier.Size = New System.Drawing.Size(96, 16)
        Me.lblSupplier.TabIndex = 6
        Me.lblSupplier.Text = "Supplier"
        '
        'lblCostValue
        '
        Me.lblCostValue.Location = New System.Drawing.Point(16, 152)
        Me.lblCostValue.Name = "lblCostValue"
        Me.lblCostValue.Size = New System.Drawing.Size(96, 16)
        Me.lblCostValue.TabIndex = 5
        Me.lblCostValue.Text = "Cost/Value"
        '
        'lblCarNum
        '
        Me.lblCarNum.Location = New System.Drawing.Point(232, 16)
        Me.lblCarNum.Name = "lblCarNum"
        Me.lblCarNum.Size = New System.Drawing.Size(88, 16)
        Me.lblCarNum.TabIndex = 4
        Me.lblCarNum.Text = "Car Number"
        '
        'btnDate
        '
        Me.btnDate.Location = New System.Drawing.Point(200, 16)
        Me.btnDate.Name = "btnDate"
        Me.btnDate.Size = New System.Drawing.Size(24, 24)
        Me.btnDate.TabIndex = 2
        Me.btnDate.Text = "..."
        '
        'lblExpDate
        '
        Me.lblExpDate.Location = New System.Drawing.Point(8, 18)
        Me.lblExpDate.Name = "lblExpDate"
        Me.lblExpDate.Size = New System.Drawing.Size(104, 16)
        Me.lblExpDate.TabIndex = 1
        Me.lblExpDate.Text = "Expense Date"
        '
        'txtDate
        '
        Me.txtDate.BackColor = System.Drawing.Color.White
        Me.txtDate.Location = New System.Drawing.Point(112, 16)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = True
        Me.txtDate.Size = New System.Drawing.Size(88, 20)
        Me.txtDate.TabIndex = 0
        Me.txtDate.Text = ""
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnEdit)
        Me.Panel1.Controls.Add(Me.btnInsert)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 464)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(490, 40)
        Me.Panel1.TabIndex = 1
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(288, 8)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(64, 24)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "Delete"
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(160, 8)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(64, 24)
        Me.btnEdit.TabIndex = 3
        Me.btnEdit.Text = "Edit"
        '
        'btnInsert
        '
        Me.btnInsert.Location = New System.Drawing.Point(224, 8)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(64, 24)
        Me.btnInsert.TabIndex = 2
        Me.btnInsert.Text = "Insert"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(416, 8)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(64, 24)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(352, 8)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(64, 24)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        '
        'dgExpense
        '
        Me.dgExpense.CaptionVisible = False
        Me.dgExpense.DataMember = ""
        Me.dgExpense.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgExpense.Location = New System.Drawing.Point(8, 312)
        Me.dgExpense.Name = "dgExpense"
        Me.dgExpense.ReadOnly = True
        Me.dgExpense.Size = New System.Drawing.Size(472, 144)
        Me.dgExpense.TabIndex = 2
        '
        'lblSearch
        '
        Me.lblSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.Location = New System.Drawing.Point(16, 8)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(88, 16)
        Me.lblSearch.TabIndex = 3
        Me.lblSearch.Text = "Search String"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(120, 8)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(112, 20)
        Me.txtSearch.TabIndex = 4
        Me.txtSearch.Text = ""
        '
        'gboxOptions
        '
        Me.gboxOptions.Controls.Add(Me.rbtnCost)
        Me.gboxOptions.Controls.Add(Me.rbtnExpense)
        Me.gboxOptions.Controls.Add(Me.rbtnCarNumber)
        Me.gboxOptions.Location = New System.Drawing.Point(336, 0)
        Me.gboxOptions.Name = "gboxOptions"
        Me.gboxOptions.Size = New System.Drawing.Size(144, 72)
        Me.gboxOptions.TabIndex = 5
        Me.gboxOptions.TabStop = False
        Me.gboxOptions.Text = "Search Option"
        '
        'rbtnCost
        '
        Me.rbtnCost.Location = New System.Drawing.Point(8, 48)
        Me.rbtnCost.Name = "rbtnCost"
        Me.rbtnCost.Size = New System.Drawing.Size(120, 16)
        Me.rbtnCost.TabIndex = 2
        Me.rbtnCost.Text = "Cost"
        '
        'rbtnExpense
        '
        Me.rbtnExpense.Location = New System.Drawing.Point(8, 32)
        Me.rbtnExpense.Name = "rbtnExpense"
        Me.rbtnExpense.Size = New System.Drawing.Size(120, 16)
        Me.rbtnExpense.TabIndex = 1
        Me.rbtnExpense.Text = "Expense Type"
        '
        'rbtnCarNumber
        '
        Me.rbtnCarNumber.Checked = True
        Me.rbtnCarNumber.Location = New System.Drawing.Point(8, 16)
        Me.rbtnCarNumber.Name = "rbtnCarNumber"
        Me.rbtnCarNumber.Size = New System.Drawing.Size(120, 16)
        Me.rbtnCarNumber.TabIndex = 0
        Me.rbtnCarNumber.TabStop = True
        Me.rbtnCarNumber.Text = "Car Number"
        '
        'frmExpense
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(490, 504)
        Me.Controls.Add(Me.gboxOptions)
        Me.Controls.Add(Me.dgExpense)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.gboxExpanse)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lblSearch)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExpense"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enter Expenses"
        Me.gboxExpanse.ResumeLayout(False)
        Me.gboxType.ResumeLayout(False)
        Me.gboxSubType.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgExpense, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
