<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptIncome_Expense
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
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cboxCar As System.Windows.Forms.ComboBox
    Friend WithEvents cboxNumPlate As System.Windows.Forms.ComboBox
    Friend WithEvents cboxYear As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCarType As System.Windows.Forms.Label
    Friend WithEvents lblCarNumber As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.cboxCar = New System.Windows.Forms.ComboBox
        Me.cboxNumPlate = New System.Windows.Forms.ComboBox
        Me.cboxYear = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblYear = New System.Windows.Forms.Label
        Me.lblCarNumber = New System.Windows.Forms.Label
        Me.lblCarType = New System.Windows.Forms.Label
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(32, 128)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 0
        Me.btnPreview.Text = "Preview"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(117, 128)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "Print"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(205, 128)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'cboxCar
        '
        Me.cboxCar.Location = New System.Drawing.Point(144, 16)
        Me.cboxCar.Name = "cboxCar"
        Me.cboxCar.Size = New System.Drawing.Size(128, 21)
        Me.cboxCar.TabIndex = 3
        '
        'cboxNumPlate
        '
        Me.cboxNumPlate.Location = New System.Drawing.Point(144, 48)
        Me.cboxNumPlate.Name = "cboxNumPlate"
        Me.cboxNumPlate.Size = New System.Drawing.Size(128, 21)
        Me.cboxNumPlate.TabIndex = 4
        '
        'cboxYear
        '
        Me.cboxYear.Location = New System.Drawing.Point(144, 80)
        Me.cboxYear.Name = "cboxYear"
        Me.cboxYear.Size = New System.Drawing.Size(128, 21)
        Me.cboxYear.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblYear)
        Me.GroupBox1.Controls.Add(Me.lblCarNumber)
        Me.GroupBox1.Controls.Add(Me.lblCarType)
        Me.GroupBox1.Controls.Add(Me.cboxCar)
        Me.GroupBox1.Controls.Add(Me.cboxNumPlate)
        Me.GroupBox1.Controls.Add(Me.cboxYear)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(288, 112)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'lblYear
        '
        Me.lblYear.Location = New System.Drawing.Point(16, 80)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(120, 16)
        Me.lblYear.TabIndex = 8
        Me.lblYear.Text = "Year"
        '
        'lblCarNumber
        '
        Me.lblCarNumber.Location = New System.Drawing.Point(16, 48)
        Me.lblCarNumber.Name = "lblCarNumber"
        Me.lblCarNumber.Size = New System.Drawing.Size(120, 16)
        Me.lblCarNumber.TabIndex = 7
        Me.lblCarNumber.Text = "Car Number"
        '
        'lblCarType
        '
        Me.lblCarType.Location = New System.Drawing.Point(16, 16)
        Me.lblCarType.Name = "lblCarType"
        Me.lblCarType.Size = New System.Drawing.Size(120, 16)
        Me.lblCarType.TabIndex = 6
        Me.lblCarType.Text = "Car Type"
        '
        'rptIncome_Expense
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(306, 160)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnPreview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "rptIncome_Expense"
        Me.ShowInTaskbar = False
        Me.Text = "Car Income and  Expenses"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
