Partial Class rptExisting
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

    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents txtDatefrom As System.Windows.Forms.TextBox
    Friend WithEvents btnDateFrom As System.Windows.Forms.Button
    Friend WithEvents gboxSelectDate As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.txtDatefrom = New System.Windows.Forms.TextBox()
        Me.btnDateFrom = New System.Windows.Forms.Button()
        Me.gboxSelectDate = New System.Windows.Forms.GroupBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.gboxSelectDate.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(88, 80)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 18
        Me.btnPreview.Text = "Preview"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(168, 80)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 19
        Me.btnCancel.Text = "Cancel"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(8, 80)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 17
        Me.btnPrint.Text = "Print"
        '
        'lblFrom
        '
        Me.lblFrom.Location = New System.Drawing.Point(16, 26)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(80, 16)
        Me.lblFrom.TabIndex = 21
        Me.lblFrom.Text = "Date From"
        '
        'txtDatefrom
        '
        Me.txtDatefrom.BackColor = System.Drawing.Color.White
        Me.txtDatefrom.Location = New System.Drawing.Point(104, 24)
        Me.txtDatefrom.Name = "txtDatefrom"
        Me.txtDatefrom.ReadOnly = True
        Me.txtDatefrom.Size = New System.Drawing.Size(96, 20)
        Me.txtDatefrom.TabIndex = 22
        Me.txtDatefrom.Text = ""
        '
        'btnDateFrom
        '
        Me.btnDateFrom.Location = New System.Drawing.Point(200, 22)
        Me.btnDateFrom.Name = "btnDateFrom"
        Me.btnDateFrom.Size = New System.Drawing.Size(24, 24)
        Me.btnDateFrom.TabIndex = 23
        Me.btnDateFrom.Text = "..."
        '
        'gboxSelectDate
        '
        Me.gboxSelectDate.Controls.Add(Me.txtDatefrom)
        Me.gboxSelectDate.Controls.Add(Me.lblFrom)
        Me.gboxSelectDate.Controls.Add(Me.btnDateFrom)
        Me.gboxSelectDate.Location = New System.Drawing.Point(8, 8)
        Me.gboxSelectDate.Name = "gboxSelectDate"
        Me.gboxSelectDate.Size = New System.Drawing.Size(232, 64)
        Me.gboxSelectDate.TabIndex = 24
        Me.gboxSelectDate.TabStop = False
        Me.gboxSelectDate.Text = "Select Date"
        '
        'rptExisting
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(250, 112)
        Me.Controls.Add(Me.gboxSelectDate)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "rptExisting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Existing Pre-Booking"
        Me.gboxSelectDate.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
