Partial Class rptRentedOut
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
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnstDate As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents txtStDate As System.Windows.Forms.TextBox
    Friend WithEvents txtEnDate As System.Windows.Forms.TextBox
    Friend WithEvents btnEnDate As System.Windows.Forms.Button
    Friend WithEvents gboxSortBy As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnCarNum As System.Windows.Forms.RadioButton
    Friend WithEvents gboxSelectDate As System.Windows.Forms.GroupBox
    Friend WithEvents lblEnDate As System.Windows.Forms.Label
    Friend WithEvents lblStDate As System.Windows.Forms.Label
    Friend WithEvents rbtnStDate As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnEnDate As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents rbtnCarType As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.gboxSortBy = New System.Windows.Forms.GroupBox()
        Me.rbtnEnDate = New System.Windows.Forms.RadioButton()
        Me.rbtnStDate = New System.Windows.Forms.RadioButton()
        Me.rbtnCarType = New System.Windows.Forms.RadioButton()
        Me.rbtnCarNum = New System.Windows.Forms.RadioButton()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.gboxSelectDate = New System.Windows.Forms.GroupBox()
        Me.lblEnDate = New System.Windows.Forms.Label()
        Me.lblStDate = New System.Windows.Forms.Label()
        Me.btnEnDate = New System.Windows.Forms.Button()
        Me.txtEnDate = New System.Windows.Forms.TextBox()
        Me.btnstDate = New System.Windows.Forms.Button()
        Me.txtStDate = New System.Windows.Forms.TextBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.gboxSortBy.SuspendLayout()
        Me.gboxSelectDate.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(160, 128)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 8
        Me.btnPreview.Text = "Preview"
        '
        'gboxSortBy
        '
        Me.gboxSortBy.Controls.Add(Me.rbtnEnDate)
        Me.gboxSortBy.Controls.Add(Me.rbtnStDate)
        Me.gboxSortBy.Controls.Add(Me.rbtnCarType)
        Me.gboxSortBy.Controls.Add(Me.rbtnCarNum)
        Me.gboxSortBy.Location = New System.Drawing.Point(232, 8)
        Me.gboxSortBy.Name = "gboxSortBy"
        Me.gboxSortBy.Size = New System.Drawing.Size(136, 112)
        Me.gboxSortBy.TabIndex = 6
        Me.gboxSortBy.TabStop = False
        Me.gboxSortBy.Text = "Sort By"
        '
        'rbtnEnDate
        '
        Me.rbtnEnDate.Location = New System.Drawing.Point(8, 88)
        Me.rbtnEnDate.Name = "rbtnEnDate"
        Me.rbtnEnDate.Size = New System.Drawing.Size(120, 16)
        Me.rbtnEnDate.TabIndex = 3
        Me.rbtnEnDate.Text = "End Date"
        '
        'rbtnStDate
        '
        Me.rbtnStDate.Location = New System.Drawing.Point(8, 64)
        Me.rbtnStDate.Name = "rbtnStDate"
        Me.rbtnStDate.Size = New System.Drawing.Size(120, 16)
        Me.rbtnStDate.TabIndex = 2
        Me.rbtnStDate.Text = "Start Date"
        '
        'rbtnCarType
        '
        Me.rbtnCarType.Checked = True
        Me.rbtnCarType.Location = New System.Drawing.Point(8, 40)
        Me.rbtnCarType.Name = "rbtnCarType"
        Me.rbtnCarType.Size = New System.Drawing.Size(120, 16)
        Me.rbtnCarType.TabIndex = 1
        Me.rbtnCarType.TabStop = True
        Me.rbtnCarType.Text = "Car Type"
        '
        'rbtnCarNum
        '
        Me.rbtnCarNum.Location = New System.Drawing.Point(8, 16)
        Me.rbtnCarNum.Name = "rbtnCarNum"
        Me.rbtnCarNum.Size = New System.Drawing.Size(120, 16)
        Me.rbtnCarNum.TabIndex = 0
        Me.rbtnCarNum.Text = "Car Number"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(240, 128)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(80, 128)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 7
        Me.btnPrint.Text = "Print"
        '
        'gboxSelectDate
        '
        Me.gboxSelectDate.Controls.Add(Me.lblEnDate)
        Me.gboxSelectDate.Controls.Add(Me.lblStDate)
        Me.gboxSelectDate.Controls.Add(Me.btnEnDate)
        Me.gboxSelectDate.Controls.Add(Me.txtEnDate)
        Me.gboxSelectDate.Controls.Add(Me.btnstDate)
        Me.gboxSelectDate.Controls.Add(Me.txtStDate)
        Me.gboxSelectDate.Location = New System.Drawing.Point(12, 10)
        Me.gboxSelectDate.Name = "gboxSelectDate"
        Me.gboxSelectDate.Size = New System.Drawing.Size(212, 110)
        Me.gboxSelectDate.TabIndex = 5
        Me.gboxSelectDate.TabStop = False
        Me.gboxSelectDate.Text = "Select Date"
        '
        'lblEnDate
        '
        Me.lblEnDate.Location = New System.Drawing.Point(8, 72)
        Me.lblEnDate.Name = "lblEnDate"
        Me.lblEnDate.Size = New System.Drawing.Size(64, 16)
        Me.lblEnDate.TabIndex = 5
        Me.lblEnDate.Text = "End Date"
        '
        'lblStDate
        '
        Me.lblStDate.Location = New System.Drawing.Point(8, 24)
        Me.lblStDate.Name = "lblStDate"
        Me.lblStDate.Size = New System.Drawing.Size(64, 16)
        Me.lblStDate.TabIndex = 4
        Me.lblStDate.Text = "Start Date"
        '
        'btnEnDate
        '
        Me.btnEnDate.Location = New System.Drawing.Point(176, 72)
        Me.btnEnDate.Name = "btnEnDate"
        Me.btnEnDate.Size = New System.Drawing.Size(24, 24)
        Me.btnEnDate.TabIndex = 3
        Me.btnEnDate.Text = "..."
        '
        'txtEnDate
        '
        Me.txtEnDate.BackColor = System.Drawing.Color.White
        Me.txtEnDate.Location = New System.Drawing.Point(88, 72)
        Me.txtEnDate.Name = "txtEnDate"
        Me.txtEnDate.ReadOnly = True
        Me.txtEnDate.Size = New System.Drawing.Size(88, 20)
        Me.txtEnDate.TabIndex = 2
        Me.txtEnDate.Text = ""
        '
        'btnstDate
        '
        Me.btnstDate.Location = New System.Drawing.Point(176, 20)
        Me.btnstDate.Name = "btnstDate"
        Me.btnstDate.Size = New System.Drawing.Size(24, 24)
        Me.btnstDate.TabIndex = 1
        Me.btnstDate.Text = "..."
        '
        'txtStDate
        '
        Me.txtStDate.BackColor = System.Drawing.Color.White
        Me.txtStDate.Location = New System.Drawing.Point(88, 22)
        Me.txtStDate.Name = "txtStDate"
        Me.txtStDate.ReadOnly = True
        Me.txtStDate.Size = New System.Drawing.Size(88, 20)
        Me.txtStDate.TabIndex = 0
        Me.txtStDate.Text = ""
        '
        'rptRentedOut
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(378, 160)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gboxSortBy)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.gboxSelectDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "rptRentedOut"
        Me.ShowInTaskbar = False
        Me.Text = "Car(s) Rented Out"
        Me.gboxSortBy.ResumeLayout(False)
        Me.gboxSelectDate.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
