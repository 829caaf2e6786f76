Partial Public Class rptReturnToday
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
    Friend WithEvents btnDate As System.Windows.Forms.Button
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents gboxSortBy As System.Windows.Forms.GroupBox
    Friend WithEvents gboxSelectDate As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnCarNum As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents rbtnCarType As System.Windows.Forms.RadioButton
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.gboxSortBy = New System.Windows.Forms.GroupBox
        Me.rbtnCarType = New System.Windows.Forms.RadioButton
        Me.rbtnCarNum = New System.Windows.Forms.RadioButton
        Me.gboxSelectDate = New System.Windows.Forms.GroupBox
        Me.btnDate = New System.Windows.Forms.Button
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.gboxSortBy.SuspendLayout()
        Me.gboxSelectDate.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(232, 96)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(152, 96)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 8
        Me.btnPreview.Text = "Preview"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(72, 96)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 7
        Me.btnPrint.Text = "Print"
        '
        'gboxSortBy
        '
        Me.gboxSortBy.Controls.Add(Me.rbtnCarType)
        Me.gboxSortBy.Controls.Add(Me.rbtnCarNum)
        Me.gboxSortBy.Location = New System.Drawing.Point(176, 8)
        Me.gboxSortBy.Name = "gboxSortBy"
        Me.gboxSortBy.Size = New System.Drawing.Size(128, 80)
        Me.gboxSortBy.TabIndex = 6
        Me.gboxSortBy.TabStop = False
        Me.gboxSortBy.Text = "Sort By"
        '
        'rbtnCarType
        '
        Me.rbtnCarType.Checked = True
        Me.rbtnCarType.Location = New System.Drawing.Point(8, 48)
        Me.rbtnCarType.Name = "rbtnCarType"
        Me.rbtnCarType.Size = New System.Drawing.Size(112, 16)
        Me.rbtnCarType.TabIndex = 1
        Me.rbtnCarType.TabStop = True
        Me.rbtnCarType.Text = "Car Type"
        '
        'rbtnCarNum
        '
        Me.rbtnCarNum.Location = New System.Drawing.Point(8, 24)
        Me.rbtnCarNum.Name = "rbtnCarNum"
        Me.rbtnCarNum.Size = New System.Drawing.Size(112, 16)
        Me.rbtnCarNum.TabIndex = 0
        Me.rbtnCarNum.Text = "Car Number"
        '
        'gboxSelectDate
        '
        Me.gboxSelectDate.Controls.Add(Me.btnDate)
        Me.gboxSelectDate.Controls.Add(Me.txtDate)
        Me.gboxSelectDate.Location = New System.Drawing.Point(8, 8)
        Me.gboxSelectDate.Name = "gboxSelectDate"
        Me.gboxSelectDate.Size = New System.Drawing.Size(160, 80)
        Me.gboxSelectDate.TabIndex = 5
        Me.gboxSelectDate.TabStop = False
        Me.gboxSelectDate.Text = "Select Date"
        '
        'btnDate
        '
        Me.btnDate.Location = New System.Drawing.Point(120, 32)
        Me.btnDate.Name = "btnDate"
        Me.btnDate.Size = New System.Drawing.Size(24, 24)
        Me.btnDate.TabIndex = 1
        Me.btnDate.Text = "..."
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(8, 32)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(104, 20)
        Me.txtDate.TabIndex = 0
        Me.txtDate.Text = ""
        '
        'rptReturnToday
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(314, 128)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.gboxSortBy)
        Me.Controls.Add(Me.gboxSelectDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "rptReturnToday"
        Me.ShowInTaskbar = False
        Me.Text = "Car(s) Returning Today"
        Me.gboxSortBy.ResumeLayout(False)
        Me.gboxSelectDate.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
