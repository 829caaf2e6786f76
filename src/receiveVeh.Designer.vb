Partial Class receiveVeh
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

    Friend WithEvents dtpTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtCarType As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCarNumber As System.Windows.Forms.Button
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents btnDate As System.Windows.Forms.Button
    Friend WithEvents btnReceive As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtNumPlate As System.Windows.Forms.TextBox
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblCarType As System.Windows.Forms.Label
    Friend WithEvents lblCarNumber As System.Windows.Forms.Label
    Friend WithEvents cboxContID As System.Windows.Forms.ComboBox
    Friend WithEvents lblBookingNo As System.Windows.Forms.Label
    Friend WithEvents lblConID As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtNumPlate = New System.Windows.Forms.TextBox
        Me.dtpTime = New System.Windows.Forms.DateTimePicker
        Me.txtCarType = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblBookingNo = New System.Windows.Forms.Label
        Me.cboxContID = New System.Windows.Forms.ComboBox
        Me.lblTime = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.btnDate = New System.Windows.Forms.Button
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.lblCarType = New System.Windows.Forms.Label
        Me.lblCarNumber = New System.Windows.Forms.Label
        Me.btnCarNumber = New System.Windows.Forms.Button
        Me.btnReceive = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblConID = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNumPlate
        '
        Me.txtNumPlate.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumPlate.Location = New System.Drawing.Point(128, 16)
        Me.txtNumPlate.MaxLength = 20
        Me.txtNumPlate.Name = "txtNumPlate"
        Me.txtNumPlate.ReadOnly = True
        Me.txtNumPlate.Size = New System.Drawing.Size(104, 20)
        Me.txtNumPlate.TabIndex = 0
        Me.txtNumPlate.Text = ""
        '
        'dtpTime
        '
        Me.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTime.Location = New System.Drawing.Point(128, 144)
        Me.dtpTime.Name = "dtpTime"
        Me.dtpTime.ShowUpDown = True
        Me.dtpTime.Size = New System.Drawing.Size(104, 20)
        Me.dtpTime.TabIndex = 1
        '
        'txtCarType
        '
        Me.txtCarType.BackColor = System.Drawing.SystemColors.Window
        Me.txtCarType.Location = New System.Drawing.Point(128, 48)
        Me.txtCarType.MaxLength = 30
        Me.txtCarType.Name = "txtCarType"
        Me.txtCarType.ReadOnly = True
        Me.txtCarType.Size = New System.Drawing.Size(144, 20)
        Me.txtCarType.TabIndex = 2
        Me.txtCarType.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblBookingNo)
        Me.GroupBox1.Controls.Add(Me.cboxContID)
        Me.GroupBox1.Controls.Add(Me.lblTime)
        Me.GroupBox1.Controls.Add(Me.lblDate)
        Me.GroupBox1.Controls.Add(Me.btnDate)
        Me.GroupBox1.Controls.Add(Me.txtDate)
        Me.GroupBox1.Controls.Add(Me.lblCarType)
        Me.GroupBox1.Controls.Add(Me.lblCarNumber)
        Me.GroupBox1.Controls.Add(Me.btnCarNumber)
        Me.GroupBox1.Controls.Add(Me.txtNumPlate)
        Me.GroupBox1.Controls.Add(Me.txtCarType)
        Me.GroupBox1.Controls.Add(Me.dtpTime)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 176)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'lblBookingNo
        '
        Me.lblBookingNo.Location = New System.Drawing.Point(16, 80)
        Me.lblBookingNo.Name = "lblBookingNo"
        Me.lblBookingNo.Size = New System.Drawing.Size(104, 16)
        Me.lblBookingNo.TabIndex = 11
        Me.lblBookingNo.Text = "Booking Number"
        '
        'cboxContID
        '
        Me.cboxContID.Location = New System.Drawing.Point(128, 80)
        Me.cboxContID.Name = "cboxContID"
        Me.cboxContID.Size = New System.Drawing.Size(144, 21)
        Me.cboxContID.TabIndex = 10
        '
        'lblTime
        '
        Me.lblTime.Location = New System.Drawing.Point(16, 144)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(104, 16)
        Me.lblTime.TabIndex = 9
        Me.lblTime.Text = "Time"
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(16, 112)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(104, 16)
        Me.lblDate.TabIndex = 8
        Me.lblDate.Text = "Date"
        '
        'btnDate
        '
        Me.btnDate.Location = New System.Drawing.Point(240, 112)
        Me.btnDate.Name = "btnDate"
        Me.btnDate.Size = New System.Drawing.Size(24, 24)
        Me.btnDate.TabIndex = 7
        Me.btnDate.Text = "..."
        '
        'txtDate
        '
        Me.txtDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtDate.Location = New System.Drawing.Point(128, 112)
        Me.txtDate.MaxLength = 10
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = True
        Me.txtDate.Size = New System.Drawing.Size(104, 20)
        Me.txtDate.TabIndex = 6
        Me.txtDate.Text = ""
        '
        'lblCarType
        '
        Me.lblCarType.Location = New System.Drawing.Point(16, 48)
        Me.lblCarType.Name = "lblCarType"
        Me.lblCarType.Size = New System.Drawing.Size(104, 16)
        Me.lblCarType.TabIndex = 5
        Me.lblCarType.Text = "Car Type"
        '
        'lblCarNumber
        '
        Me.lblCarNumber.Location = New System.Drawing.Point(16, 16)
        Me.lblCarNumber.Name = "lblCarNumber"
        Me.lblCarNumber.Size = New System.Drawing.Size(104, 16)
        Me.lblCarNumber.TabIndex = 4
        Me.lblCarNumber.Text = "Car Number"
        '
        'btnCarNumber
        '
        Me.btnCarNumber.Location = New System.Drawing.Point(240, 16)
        Me.btnCarNumber.Name = "btnCarNumber"
        Me.btnCarNumber.Size = New System.Drawing.Size(24, 24)
        Me.btnCarNumber.TabIndex = 3
        Me.btnCarNumber.Text = "..."
        '
        'btnReceive
        '
        Me.btnReceive.Location = New System.Drawing.Point(88, 192)
        Me.btnReceive.Name = "btnReceive"
        Me.btnReceive.Size = New System.Drawing.Size(64, 24)
        Me.btnReceive.TabIndex = 4
        Me.btnReceive.Text = "Receive"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(160, 192)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(64, 24)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "Exit"
        '
        'lblConID
        '
        Me.lblConID.Location = New System.Drawing.Point(256, 200)
        Me.lblConID.Name = "lblConID"
        Me.lblConID.Size = New System.Drawing.Size(32, 16)
        Me.lblConID.TabIndex = 6
        Me.lblConID.Visible = False
        '
        'receiveVeh
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(312, 223)
        Me.Controls.Add(Me.lblConID)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnReceive)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "receiveVeh"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Receive Vehicle"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
