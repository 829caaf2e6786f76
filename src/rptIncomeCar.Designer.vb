<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptIncomeCar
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

    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnEnDate As System.Windows.Forms.Button
    Friend WithEvents txtEnDate As System.Windows.Forms.TextBox
    Friend WithEvents btnstDate As System.Windows.Forms.Button
    Friend WithEvents txtStDate As System.Windows.Forms.TextBox
    Friend WithEvents gboxSortBy As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnCarNum As System.Windows.Forms.RadioButton
    Friend WithEvents gboxSelectDate As System.Windows.Forms.GroupBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents rbtnCarType As System.Windows.Forms.RadioButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.gboxSortBy = New System.Windows.Forms.GroupBox()
        Me.rbtnCarType = New System.Windows.Forms.RadioButton()
        Me.rbtnCarNum = New System.Windows.Forms.RadioButton()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.gboxSelectDate = New System.Windows.Forms.GroupBox()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.lblFrom = New System.Windows.Forms.Label()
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
        Me.btnPreview.Location = New System.Drawing.Point(136, 120)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 13
        Me.btnPreview.Text = "Pre&view"
        '
        'gboxSortBy
        '
        Me.gboxSortBy.Controls.Add(Me.rbtnCarType)
        Me.gboxSortBy.Controls.Add(Me.rbtnCarNum)
        Me.gboxSortBy.Location = New System.Drawing.Point(216, 3)
        Me.gboxSortBy.Name = "gboxSortBy"
        Me.gboxSortBy.Size = New System.Drawing.Size(120, 101)
        Me.gboxSortBy.TabIndex = 11
        Me.gboxSortBy.TabStop = False
        Me.gboxSortBy.Text = "Sort By"
        '
        'rbtnCarType
        '
        Me.rbtnCarType.Checked = True
        Me.rbtnCarType.Location = New System.Drawing.Point(8, 64)
        Me.rbtnCarType.Name = "rbtnCarType"
        Me.rbtnCarType.Size = New System.Drawing.Size(104, 16)
        Me.rbtnCarType.TabIndex = 1
        Me.rbtnCarType.TabStop = True
        Me.rbtnCarType.Text = "Car Type"
        '
        'rbtnCarNum
        '
        Me.rbtnCarNum.Location = New System.Drawing.Point(8, 24)
        Me.rbtnCarNum.Name = "rbtnCarNum"
        Me.rbtnCarNum.Size = New System.Drawing.Size(104, 16)
        Me.rbtnCarNum.TabIndex = 0
        Me.rbtnCarNum.Text = "Vehicle No"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(216, 120)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "&Cancel"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(56, 120)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 12
        Me.btnPrint.Text = "&Print"
        '
        'gboxSelectDate
        '
        Me.gboxSelectDate.Controls.Add(Me.lblTo)
        Me.gboxSelectDate.Controls.Add(Me.lblFrom)
        Me.gboxSelectDate.Controls.Add(Me.btnEnDate)
        Me.gboxSelectDate.Controls.Add(Me.txtEnDate)
        Me.gboxSelectDate.Controls.Add(Me.btnstDate)
        Me.gboxSelectDate.Controls.Add(Me.txtStDate)
        Me.gboxSelectDate.Location = New System.Drawing.Point(8, 3)
        Me.gboxSelectDate.Name = "gboxSelectDate"
        Me.gboxSelectDate.Size = New System.Drawing.Size(204, 101)
        Me.gboxSelectDate.TabIndex = 10
        Me.gboxSelectDate.TabStop = False
        Me.gboxSelectDate.Text = "Select Date"
        '
        'lblTo
        '
        Me.lblTo.Location = New System.Drawing.Point(8, 56)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(72, 16)
        Me.lblTo.TabIndex = 5
        Me.lblTo.Text = "To"
        '
        'lblFrom
        '
        Me.lblFrom.Location = New System.Drawing.Point(8, 24)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(72, 16)
        Me.lblFrom.TabIndex = 4
        Me.lblFrom.Text = "From"
        '
        'btnEnDate
        '
        Me.btnEnDate.Location = New System.Drawing.Point(168, 56)
        Me.btnEnDate.Name = "btnEnDate"
        Me.btnEnDate.Size = New System.Drawing.Size(24, 24)
        Me.btnEnDate.TabIndex = 3
        Me.btnEnDate.Text = "..."
        '
        'txtEnDate
        '
        Me.txtEnDate.BackColor = System.Drawing.Color.White
        Me.txtEnDate.Location = New System.Drawing.Point(88, 56)
        Me.txtEnDate.Name = "txtEnDate"
        Me.txtEnDate.ReadOnly = True
        Me.txtEnDate.Size = New System.Drawing.Size(80, 20)
        Me.txtEnDate.TabIndex = 2
        Me.txtEnDate.Text = ""
        '
        'btnstDate
        '
        Me.btnstDate.Location = New System.Drawing.Point(168, 24)
        Me.btnstDate.Name = "btnstDate"
        Me.btnstDate.Size = New System.Drawing.Size(24, 24)
        Me.btnstDate.TabIndex = 1
        Me.btnstDate.Text = "..."
        '
        'txtStDate
        '
        Me.txtStDate.BackColor = System.Drawing.Color.White
        Me.txtStDate.Location = New System.Drawing.Point(88, 24)
        Me.txtStDate.Name = "txtStDate"
        Me.txtStDate.ReadOnly = True
        Me.txtStDate.Size = New System.Drawing.Size(80, 20)
        Me.txtStDate.TabIndex = 0
        Me.txtStDate.Text = ""
        '
        'rptIncomeCar
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(354, 152)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gboxSortBy)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.gboxSelectDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "rptIncomeCar"
        Me.ShowInTaskbar = False
        Me.Text = "Income Per Car"
        Me.gboxSortBy.ResumeLayout(False)
        Me.gboxSelectDate.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
