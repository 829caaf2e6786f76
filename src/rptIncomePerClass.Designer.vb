<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptIncomePerClass
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents gboxSelectDate As System.Windows.Forms.GroupBox
    Friend WithEvents btnEndate As System.Windows.Forms.Button
    Friend WithEvents btnStDate As System.Windows.Forms.Button
    Friend WithEvents txtEnDate As System.Windows.Forms.TextBox
    Friend WithEvents txtStDate As System.Windows.Forms.TextBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gboxSelectDate = New System.Windows.Forms.GroupBox
        Me.btnEndate = New System.Windows.Forms.Button
        Me.btnStDate = New System.Windows.Forms.Button
        Me.txtEnDate = New System.Windows.Forms.TextBox
        Me.txtStDate = New System.Windows.Forms.TextBox
        Me.lblTo = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.gboxSelectDate.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxSelectDate
        '
        Me.gboxSelectDate.Controls.Add(Me.btnEndate)
        Me.gboxSelectDate.Controls.Add(Me.btnStDate)
        Me.gboxSelectDate.Controls.Add(Me.txtEnDate)
        Me.gboxSelectDate.Controls.Add(Me.txtStDate)
        Me.gboxSelectDate.Controls.Add(Me.lblTo)
        Me.gboxSelectDate.Controls.Add(Me.lblFrom)
        Me.gboxSelectDate.Location = New System.Drawing.Point(8, 8)
        Me.gboxSelectDate.Name = "gboxSelectDate"
        Me.gboxSelectDate.Size = New System.Drawing.Size(216, 96)
        Me.gboxSelectDate.TabIndex = 11
        Me.gboxSelectDate.TabStop = False
        Me.gboxSelectDate.Text = "Select Date"
        '
        'btnEndate
        '
        Me.btnEndate.Location = New System.Drawing.Point(184, 56)
        Me.btnEndate.Name = "btnEndate"
        Me.btnEndate.Size = New System.Drawing.Size(24, 24)
        Me.btnEndate.TabIndex = 5
        Me.btnEndate.Text = "..."
        '
        'btnStDate
        '
        Me.btnStDate.Location = New System.Drawing.Point(184, 24)
        Me.btnStDate.Name = "btnStDate"
        Me.btnStDate.Size = New System.Drawing.Size(24, 24)
        Me.btnStDate.TabIndex = 4
        Me.btnStDate.Text = "..."
        '
        'txtEnDate
        '
        Me.txtEnDate.BackColor = System.Drawing.Color.White
        Me.txtEnDate.Location = New System.Drawing.Point(96, 56)
        Me.txtEnDate.Name = "txtEnDate"
        Me.txtEnDate.ReadOnly = True
        Me.txtEnDate.Size = New System.Drawing.Size(88, 20)
        Me.txtEnDate.TabIndex = 3
        Me.txtEnDate.Text = ""
        '
        'txtStDate
        '
        Me.txtStDate.BackColor = System.Drawing.Color.White
        Me.txtStDate.Location = New System.Drawing.Point(96, 24)
        Me.txtStDate.Name = "txtStDate"
        Me.txtStDate.ReadOnly = True
        Me.txtStDate.Size = New System.Drawing.Size(88, 20)
        Me.txtStDate.TabIndex = 2
        Me.txtStDate.Text = ""
        '
        'lblTo
        '
        Me.lblTo.Location = New System.Drawing.Point(8, 56)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(80, 16)
        Me.lblTo.TabIndex = 1
        Me.lblTo.Text = "To"
        '
        'lblFrom
        '
        Me.lblFrom.Location = New System.Drawing.Point(8, 24)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(80, 16)
        Me.lblFrom.TabIndex = 0
        Me.lblFrom.Text = "From"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(240, 48)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 12
        Me.btnPrint.Text = "Print"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(240, 80)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "Cancel"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(240, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 13
        Me.btnPreview.Text = "Preview"
        '
        'rptIncomePerClass
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(320, 112)
        Me.Controls.Add(Me.gboxSelectDate)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "rptIncomePerClass"
        Me.ShowInTaskbar = False
        Me.Text = "Income Per Class"
        Me.gboxSelectDate.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
