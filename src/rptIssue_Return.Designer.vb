<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptIssue_Return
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
#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents txtStDate As System.Windows.Forms.TextBox
    Friend WithEvents btnDate As System.Windows.Forms.Button
    Friend WithEvents radioName As System.Windows.Forms.RadioButton
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gboxSelectDate As System.Windows.Forms.GroupBox
    Friend WithEvents gboxSortBy As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents radioCarNum As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gboxSelectDate = New System.Windows.Forms.GroupBox
        Me.btnDate = New System.Windows.Forms.Button
        Me.txtStDate = New System.Windows.Forms.TextBox
        Me.gboxSortBy = New System.Windows.Forms.GroupBox
        Me.radioName = New System.Windows.Forms.RadioButton
        Me.radioCarNum = New System.Windows.Forms.RadioButton
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gboxSelectDate.SuspendLayout()
        Me.gboxSortBy.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxSelectDate
        '
        Me.gboxSelectDate.Controls.Add(Me.btnDate)
        Me.gboxSelectDate.Controls.Add(Me.txtStDate)
        Me.gboxSelectDate.Location = New System.Drawing.Point(8, 16)
        Me.gboxSelectDate.Name = "gboxSelectDate"
        Me.gboxSelectDate.Size = New System.Drawing.Size(168, 80)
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
        'txtStDate
        '
        Me.txtStDate.Location = New System.Drawing.Point(16, 32)
        Me.txtStDate.Name = "txtStDate"
        Me.txtStDate.Size = New System.Drawing.Size(104, 20)
        Me.txtStDate.TabIndex = 0
        Me.txtStDate.Text = ""
        '
        'gboxSortBy
        '
        Me.gboxSortBy.Controls.Add(Me.radioName)
        Me.gboxSortBy.Controls.Add(Me.radioCarNum)
        Me.gboxSortBy.Location = New System.Drawing.Point(184, 16)
        Me.gboxSortBy.Name = "gboxSortBy"
        Me.gboxSortBy.Size = New System.Drawing.Size(120, 80)
        Me.gboxSortBy.TabIndex = 1
        Me.gboxSortBy.TabStop = False
        Me.gboxSortBy.Text = "Sort By"
        '
        'radioName
        '
        Me.radioName.Location = New System.Drawing.Point(12, 48)
        Me.radioName.Name = "radioName"
        Me.radioName.Size = New System.Drawing.Size(96, 16)
        Me.radioName.TabIndex = 1
        Me.radioName.Text = "Name"
        '
        'radioCarNum
        '
        Me.radioCarNum.Location = New System.Drawing.Point(8, 24)
        Me.radioCarNum.Name = "radioCarNum"
        Me.radioCarNum.Size = New System.Drawing.Size(96, 16)
        Me.radioCarNum.TabIndex = 0
        Me.radioCarNum.Text = "Vehicle No"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(72, 112)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 2
        Me.btnPrint.Text = "&Print"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(152, 112)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Pre&view"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(232, 112)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        '
        'rptIssue_Return
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(312, 141)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.gboxSortBy)
        Me.Controls.Add(Me.gboxSelectDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "rptIssue_Return"
        Me.ShowInTaskbar = False
        Me.Text = "Issue and Return Report"
        Me.gboxSelectDate.ResumeLayout(False)
        Me.gboxSortBy.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
