Partial Class frm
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
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gboxType As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnCard As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnIns As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRTax As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnDamage As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRepay As System.Windows.Forms.RadioButton
    Friend WithEvents gboxSubType As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnOther As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnLabour As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSParts As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnInsert = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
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
        Me.gboxType.SuspendLayout()
        Me.gboxSubType.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(520, 400)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(64, 24)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(448, 400)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(64, 24)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(376, 400)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(64, 24)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "Delete"
        '
        'btnInsert
        '
        Me.btnInsert.Location = New System.Drawing.Point(304, 400)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(64, 24)
        Me.btnInsert.TabIndex = 4
        Me.btnInsert.Text = "Insert"
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(232, 400)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(64, 24)
        Me.btnEdit.TabIndex = 5
        Me.btnEdit.Text = "Edit"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(104, 16)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(136, 20)
        Me.TextBox1.TabIndex = 6
        Me.TextBox1.Text = "TextBox1"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Search String"
        '
        'gboxType
        '
        Me.gboxType.Controls.Add(Me.rbtnCard)
        Me.gboxType.Controls.Add(Me.rbtnIns)
        Me.gboxType.Controls.Add(Me.rbtnRTax)
        Me.gboxType.Controls.Add(Me.rbtnDamage)
        Me.gboxType.Controls.Add(Me.rbtnRepay)
        Me.gboxType.Location = New System.Drawing.Point(8, 48)
        Me.gboxType.Name = "gboxType"
        Me.gboxType.Size = New System.Drawing.Size(352, 72)
        Me.gboxType.TabIndex = 16
        Me.gboxType.TabStop = False
        Me.gboxType.Text = "Expense Type"
        '
        'rbtnCard
        '
        Me.rbtnCard.Location = New System.Drawing.Point(112, 48)
        Me.rbtnCard.Name = "rbtnCard"
        Me.rbtnCard.Size = New System.Drawing.Size(152, 16)
        Me.rbtnCard.TabIndex = 7
        Me.rbtnCard.Text = "Credit Card Commission"
        '
        'rbtnIns
        '
        Me.rbtnIns.Location = New System.Drawing.Point(264, 24)
        Me.rbtnIns.Name = "rbtnIns"
        Me.rbtnIns.Size = New System.Drawing.Size(80, 16)
        Me.rbtnIns.TabIndex = 6
        Me.rbtnIns.Text = "Insurance"
        '
        'rbtnRTax
        '
        Me.rbtnRTax.Location = New System.Drawing.Point(8, 48)
        Me.rbtnRTax.Name = "rbtnRTax"
        Me.rbtnRTax.Size = New System.Drawing.Size(88, 16)
        Me.rbtnRTax.TabIndex = 5
        Me.rbtnRTax.Text = "Road Tax"
        '
        'rbtnDamage
        '
        Me.rbtnDamage.Location = New System.Drawing.Point(112, 24)
        Me.rbtnDamage.Name = "rbtnDamage"
        Me.rbtnDamage.Size = New System.Drawing.Size(144, 16)
        Me.rbtnDamage.TabIndex = 4
        Me.rbtnDamage.Text = "Consumables/Damages"
        '
        'rbtnRepay
        '
        Me.rbtnRepay.Checked = True
        Me.rbtnRepay.Location = New System.Drawing.Point(8, 24)
        Me.rbtnRepay.Name = "rbtnRepay"
        Me.rbtnRepay.Size = New System.Drawing.Size(96, 16)
        Me.rbtnRepay.TabIndex = 3
        Me.rbtnRepay.TabStop = True
        Me.rbtnRepay.Text = "Repayments"
        '
        'gboxSubType
        '
        Me.gboxSubType.Controls.Add(Me.rbtnOther)
        Me.gboxSubType.Controls.Add(Me.rbtnLabour)
        Me.gboxSubType.Controls.Add(Me.rbtnSParts)
        Me.gboxSubType.Location = New System.Drawing.Point(8, 128)
        Me.gboxSubType.Name = "gboxSubType"
        Me.gboxSubType.Size = New System.Drawing.Size(352, 56)
        Me.gboxSubType.TabIndex = 17
        Me.gboxSubType.TabStop = False
        Me.gboxSubType.Text = "SubType"
        '
        'rbtnOther
        '
        Me.rbtnOther.Checked = True
        Me.rbtnOther.Location = New System.Drawing.Point(264, 24)
        Me.rbtnOther.Name = "rbtnOther"
        Me.rbtnOther.Size = New System.Drawing.Size(64, 16)
        Me.rbtnOther.TabIndex = 2
        Me.rbtnOther.TabStop = True
        Me.rbtnOther.Text = "Others"
        '
        'rbtnLabour
        '
        Me.rbtnLabour.Location = New System.Drawing.Point(112, 24)
        Me.rbtnLabour.Name = "rbtnLabour"
        Me.rbtnLabour.Size = New System.Drawing.Size(88, 16)
        Me.rbtnLabour.TabIndex = 1
        Me.rbtnLabour.Text = "Labour"
        '
        'rbtnSParts
        '
        Me.rbtnSParts.Location = New System.Drawing.Point(8, 24)
        Me.rbtnSParts.Name = "rbtnSParts"
        Me.rbtnSParts.Size = New System.Drawing.Size(88, 16)
        Me.rbtnSParts.TabIndex = 0
        Me.rbtnSParts.Text = "Spare Parts"
        '
        'frm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(634, 432)
        Me.Controls.Add(Me.gboxSubType)
        Me.Controls.Add(Me.gboxType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnInsert)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm"
        Me.ShowInTaskbar = False
        Me.Text = "Edit Expenses"
        Me.gboxType.ResumeLayout(False)
        Me.gboxSubType.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
