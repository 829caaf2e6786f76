Option Explicit On 

Partial Public Class rptRentedToday
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gboxSelectDate = New System.Windows.Forms.GroupBox
        Me.btnDate = New System.Windows.Forms.Button
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.gboxSortBy = New System.Windows.Forms.GroupBox
        Me.rbtnCarType = New System.Windows.Forms.RadioButton
        Me.rbtnStDate = New System.Windows.Forms.RadioButton
        Me.rbtnCarNum = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.gboxSelectDate.SuspendLayout()
        Me.gboxSortBy.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxSelectDate
        '
        Me.gboxSelectDate.Controls.Add(Me.btnDate)
        Me.gboxSelectDate.Controls.Add(Me.txtDate)
        Me.gboxSelectDate.Location = New System.Drawing.Point(8, 8)
        Me.gboxSelectDate.Name = "gboxSelectDate"
        Me.gboxSelectDate.Size = New System.Drawing.Size(176, 88)
        Me.gboxSelectDate.TabIndex = 0
        Me.gboxSelectDate.TabStop = False
        Me.gboxSelectDate.Text = "Select Date"
        '
        'btnDate
        '
        Me.btnDate.Location = New System.Drawing.Point(128, 32)
        Me.btnDate.Name = "btnDate"
        Me.btnDate.Size = New System.Drawing.Size(24, 24)
        Me.btnDate.TabIndex = 1
        Me.btnDate.Text = "..."
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(8, 32)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(120, 20)
        Me.txtDate.TabIndex = 0
        Me.txtDate.Text = ""
        '
        'gboxSortBy
        '
        Me.gboxSortBy.Controls.Add(Me.rbtnCarType)
        Me.gboxSortBy.Controls.Add(Me.rbtnStDate)
        Me.gboxSortBy.Controls.Add(Me.rbtnCarNum)
        Me.gboxSortBy.Location = New System.Drawing.Point(192, 8)
        Me.gboxSortBy.Name = "gboxSortBy"
        Me.gboxSortBy.Size = New System.Drawing.Size(128, 88)
        Me.gboxSortBy.TabIndex = 1
        Me.gboxSortBy.TabStop = False
        Me.gboxSortBy.Text = "Sort By"
        '
        'rbtnCarType
        '
        Me.rbtnCarType.Location = New System.Drawing.Point(8, 64)
        Me.rbtnCarType.Name = "rbtnCarType"
        Me.rbtnCarType.Size = New System.Drawing.Size(112, 16)
        Me.rbtnCarType.TabIndex = 2
        Me.rbtnCarType.Text = "Car Type"
        '
        'rbtnStDate
        '
        Me.rbtnStDate.Location = New System.Drawing.Point(8, 40)
        Me.rbtnStDate.Name = "rbtnStDate"
        Me.rbtnStDate.Size = New System.Drawing.Size(112, 16)
        Me.rbtnStDate.TabIndex = 1
        Me.rbtnStDate.Text = "Start Date"
        '
        'rbtnCarNum
        '
        Me.rbtnCarNum.Location = New System.Drawing.Point(8, 16)
        Me.rbtnCarNum.Name = "rbtnCarNum"
        Me.rbtnCarNum.Size = New System.Drawing.Size(112, 16)
        Me.rbtnCarNum.TabIndex = 0
        Me.rbtnCarNum.Text = "Car Number"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(160, 104)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 2
        Me.btnPreview.Text = "Preview"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(240, 104)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(80, 104)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "Print"
        '
        'rptRentedToday
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(328, 144)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gboxSortBy)
        Me.Controls.Add(Me.gboxSelectDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "rptRentedToday"
        Me.ShowInTaskbar = False
        Me.Text = "Car(s) Issued Today"
        Me.gboxSelectDate.ResumeLayout(False)
        Me.gboxSortBy.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents btnDate As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents rbtnStDate As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnCarNum As System.Windows.Forms.RadioButton
    Friend WithEvents gboxSelectDate As System.Windows.Forms.GroupBox
    Friend WithEvents gboxSortBy As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents rbtnCarType As System.Windows.Forms.RadioButton
End Class
