Partial Class frmPay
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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbPaymentType As System.Windows.Forms.ListBox
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblPayment As System.Windows.Forms.Label
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gboxPayment As System.Windows.Forms.GroupBox
    Friend WithEvents dgPayDtl As System.Windows.Forms.DataGrid
    Friend WithEvents lblPaymentAmount As System.Windows.Forms.Label
    Friend WithEvents lblPaymentType As System.Windows.Forms.Label
    Friend WithEvents lblSelecPaymentType As System.Windows.Forms.Label
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents lblContID As System.Windows.Forms.Label
    Friend WithEvents lblChangeInAmount As System.Windows.Forms.Label
    Friend WithEvents lblCustName As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.dgPayDtl = New System.Windows.Forms.DataGrid
        Me.gboxPayment = New System.Windows.Forms.GroupBox
        Me.lblPaymentAmount = New System.Windows.Forms.Label
        Me.lbPaymentType = New System.Windows.Forms.ListBox
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.lblPaymentType = New System.Windows.Forms.Label
        Me.lblSelecPaymentType = New System.Windows.Forms.Label
        Me.lblPayment = New System.Windows.Forms.Label
        Me.lblChangeInAmount = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblContID = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAccept = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.lblCustName = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        CType(Me.dgPayDtl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxPayment.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.dgPayDtl)
        Me.Panel1.Controls.Add(Me.gboxPayment)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(394, 336)
        Me.Panel1.TabIndex = 0
        '
        'dgPayDtl
        '
        Me.dgPayDtl.AllowNavigation = False
        Me.dgPayDtl.CaptionVisible = False
        Me.dgPayDtl.DataMember = ""
        Me.dgPayDtl.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgPayDtl.Location = New System.Drawing.Point(8, 152)
        Me.dgPayDtl.Name = "dgPayDtl"
        Me.dgPayDtl.ReadOnly = True
        Me.dgPayDtl.Size = New System.Drawing.Size(376, 136)
        Me.dgPayDtl.TabIndex = 8
        '
        'gboxPayment
        '
        Me.gboxPayment.Controls.Add(Me.lblPaymentAmount)
        Me.gboxPayment.Controls.Add(Me.lbPaymentType)
        Me.gboxPayment.Controls.Add(Me.txtAmount)
        Me.gboxPayment.Controls.Add(Me.lblPaymentType)
        Me.gboxPayment.Controls.Add(Me.lblSelecPaymentType)
        Me.gboxPayment.Controls.Add(Me.lblPayment)
        Me.gboxPayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboxPayment.Location = New System.Drawing.Point(8, 0)
        Me.gboxPayment.Name = "gboxPayment"
        Me.gboxPayment.Size = New System.Drawing.Size(376, 144)
        Me.gboxPayment.TabIndex = 7
        Me.gboxPayment.TabStop = False
        '
        'lblPaymentAmount
        '
        Me.lblPaymentAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentAmount.Location = New System.Drawing.Point(152, 114)
        Me.lblPaymentAmount.Name = "lblPaymentAmount"
        Me.lblPaymentAmount.Size = New System.Drawing.Size(96, 16)
        Me.lblPaymentAmount.TabIndex = 6
        Me.lblPaymentAmount.Text = "Payment"
        Me.lblPaymentAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbPaymentType
        '
        Me.lbPaymentType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPaymentType.Items.AddRange(New Object() {"CASH", "VISA", "MASTER", "AMEX"})
        Me.lbPaymentType.Location = New System.Drawing.Point(16, 48)
        Me.lbPaymentType.Name = "lbPaymentType"
        Me.lbPaymentType.Size = New System.Drawing.Size(120, 82)
        Me.lbPaymentType.TabIndex = 0
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.Color.White
        Me.txtAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAmount.Location = New System.Drawing.Point(248, 101)
        Me.txtAmount.MaxLength = 8
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(112, 29)
        Me.txtAmount.TabIndex = 2
        Me.txtAmount.Text = ""
        '
        'lblPaymentType
        '
        Me.lblPaymentType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentType.Location = New System.Drawing.Point(16, 16)
        Me.lblPaymentType.Name = "lblPaymentType"
        Me.lblPaymentType.Size = New System.Drawing.Size(128, 24)
        Me.lblPaymentType.TabIndex = 3
        Me.lblPaymentType.Text = "Payment Types"
        '
        'lblSelecPaymentType
        '
        Me.lblSelecPaymentType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelecPaymentType.Location = New System.Drawing.Point(224, 24)
        Me.lblSelecPaymentType.Name = "lblSelecPaymentType"
        Me.lblSelecPaymentType.Size = New System.Drawing.Size(136, 16)
        Me.lblSelecPaymentType.TabIndex = 4
        Me.lblSelecPaymentType.Text = "Selected Payment Type"
        '
        'lblPayment
        '
        Me.lblPayment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPayment.Location = New System.Drawing.Point(248, 48)
        Me.lblPayment.Name = "lblPayment"
        Me.lblPayment.Size = New System.Drawing.Size(112, 24)
        Me.lblPayment.TabIndex = 5
        Me.lblPayment.Text = "CASH"
        Me.lblPayment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblChangeInAmount
        '
        Me.lblChangeInAmount.Location = New System.Drawing.Point(104, 16)
        Me.lblChangeInAmount.Name = "lblChangeInAmount"
        Me.lblChangeInAmount.Size = New System.Drawing.Size(16, 8)
        Me.lblChangeInAmount.TabIndex = 7
        Me.lblChangeInAmount.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblContID)
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Controls.Add(Me.btnAccept)
        Me.Panel2.Controls.Add(Me.btnEdit)
        Me.Panel2.Controls.Add(Me.lblChangeInAmount)
        Me.Panel2.Controls.Add(Me.lblCustName)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 296)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(394, 40)
        Me.Panel2.TabIndex = 1
        '
        'lblContID
        '
        Me.lblContID.Location = New System.Drawing.Point(72, 16)
        Me.lblContID.Name = "lblContID"
        Me.lblContID.Size = New System.Drawing.Size(16, 8)
        Me.lblContID.TabIndex = 6
        Me.lblContID.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(304, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'btnAccept
        '
        Me.btnAccept.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.btnAccept.Location = New System.Drawing.Point(224, 8)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Size = New System.Drawing.Size(72, 24)
        Me.btnAccept.TabIndex = 3
        Me.btnAccept.Text = "Accept"
        '
        'btnEdit
        '
        Me.btnEdit.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnEdit.Location = New System.Drawing.Point(144, 8)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(72, 24)
        Me.btnEdit.TabIndex = 5
        Me.btnEdit.Text = "Edit"
        '
        'lblCustName
        '
        Me.lblCustName.Location = New System.Drawing.Point(16, 16)
        Me.lblCustName.Name = "lblCustName"
        Me.lblCustName.Size = New System.Drawing.Size(16, 16)
        Me.lblCustName.TabIndex = 7
        Me.lblCustName.Visible = False
        '
        'frmPay
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(394, 336)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPay"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Payment"
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgPayDtl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxPayment.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
