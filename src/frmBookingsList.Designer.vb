Partial Public Class frmBookingsList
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
    Friend WithEvents btnTo As System.Windows.Forms.Button
    Friend WithEvents btnFrom As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblFromDate As System.Windows.Forms.Label
    Friend WithEvents txtStDate As System.Windows.Forms.TextBox
    Friend WithEvents lblToDate As System.Windows.Forms.Label
    Friend WithEvents gboxOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents rbtnCarType As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnCustName As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPartner As System.Windows.Forms.RadioButton
    Friend WithEvents txtEnDate As System.Windows.Forms.TextBox
    Friend WithEvents rbtnCont As System.Windows.Forms.RadioButton
    Friend WithEvents btnShowAll As System.Windows.Forms.Button
    Friend WithEvents rbtnClass As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnCarNumber As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmBookingsList))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtStDate = New System.Windows.Forms.TextBox()
        Me.txtEnDate = New System.Windows.Forms.TextBox()
        Me.lblFromDate = New System.Windows.Forms.Label()
        Me.lblToDate = New System.Windows.Forms.Label()
        Me.btnFrom = New System.Windows.Forms.Button()
        Me.btnTo = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.gboxOptions = New System.Windows.Forms.GroupBox()
        Me.rbtnPartner = New System.Windows.Forms.RadioButton()
        Me.rbtnCustName = New System.Windows.Forms.RadioButton()
        Me.rbtnCarType = New System.Windows.Forms.RadioButton()
        Me.rbtnCarNumber = New System.Windows.Forms.RadioButton()
        Me.rbtnClass = New System.Windows.Forms.RadioButton()
        Me.rbtnCont = New System.Windows.Forms.RadioButton()
        Me.btnShowAll = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.gboxOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(0, 104)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 224)
        Me.Panel1.TabIndex = 0
        '
        'txtStDate
        '
        Me.txtStDate.BackColor = System.Drawing.Color.White
        Me.txtStDate.Location = New System.Drawing.Point(88, 8)
        Me.txtStDate.Name = "txtStDate"
        Me.txtStDate.ReadOnly = True
        Me.txtStDate.Size = New System.Drawing.Size(88, 20)
        Me.txtStDate.TabIndex = 1
        Me.txtStDate.TabStop = False
        Me.txtStDate.Text = ""
        '
        'txtEnDate
        '
        Me.txtEnDate.BackColor = System.Drawing.Color.White
        Me.txtEnDate.Location = New System.Drawing.Point(88, 40)
        Me.txtEnDate.Name = "txtEnDate"
        Me.txtEnDate.ReadOnly = True
        Me.txtEnDate.Size = New System.Drawing.Size(88, 20)
        Me.txtEnDate.TabIndex = 2
        Me.txtEnDate.TabStop = False
        Me.txtEnDate.Text = ""
        '
        'lblFromDate
        '
        Me.lblFromDate.Location = New System.Drawing.Point(8, 8)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.Size = New System.Drawing.Size(72, 16)
        Me.lblFromDate.TabIndex = 3
        Me.lblFromDate.Text = "From Date"
        '
        'lblToDate
        '
        Me.lblToDate.Location = New System.Drawing.Point(8, 40)
        Me.lblToDate.Name = "lblToDate"
        Me.lblToDate.Size = New System.Drawing.Size(72, 16)
        Me.lblToDate.TabIndex = 4
        Me.lblToDate.Text = "To Date"
        '
        'btnFrom
        '
        Me.btnFrom.Location = New System.Drawing.Point(176, 8)
        Me.btnFrom.Name = "btnFrom"
        Me.btnFrom.Size = New System.Drawing.Size(24, 24)
        Me.btnFrom.TabIndex = 5
        Me.btnFrom.Text = "..."
        '
        'btnTo
        '
        Me.btnTo.Location = New System.Drawing.Point(176, 40)
        Me.btnTo.Name = "btnTo"
        Me.btnTo.Size = New System.Drawing.Size(24, 24)
        Me.btnTo.TabIndex = 6
        Me.btnTo.Text = "..."
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(704, 336)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 24)
        Me.btnExit.TabIndex = 8
        Me.btnExit.Text = "E&xit"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(400, 72)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(112, 20)
        Me.txtSearch.TabIndex = 9
        Me.txtSearch.Text = ""
        '
        'lblSearch
        '
        Me.lblSearch.Location = New System.Drawing.Point(320, 72)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(72, 16)
        Me.lblSearch.TabIndex = 10
        Me.lblSearch.Text = "Search"
        '
        'gboxOptions
        '
        Me.gboxOptions.Controls.Add(Me.rbtnPartner)
        Me.gboxOptions.Controls.Add(Me.rbtnCustName)
        Me.gboxOptions.Controls.Add(Me.rbtnCarType)
        Me.gboxOptions.Controls.Add(Me.rbtnCarNumber)
        Me.gboxOptions.Controls.Add(Me.rbtnClass)
        Me.gboxOptions.Controls.Add(Me.rbtnCont)
        Me.gboxOptions.Location = New System.Drawing.Point(320, 0)
        Me.gboxOptions.Name = "gboxOptions"
        Me.gboxOptions.Size = New System.Drawing.Size(440, 64)
        Me.gboxOptions.TabIndex = 11
        Me.gboxOptions.TabStop = False
        Me.gboxOptions.Text = "Search Options"
        '
        'rbtnPartner
        '
        Me.rbtnPartner.Location = New System.Drawing.Point(296, 40)
        Me.rbtnPartner.Name = "rbtnPartner"
        Me.rbtnPartner.Size = New System.Drawing.Size(128, 16)
        Me.rbtnPartner.TabIndex = 5
        Me.rbtnPartner.Text = "Partner's Name"
        '
        'rbtnCustName
        '
        Me.rbtnCustName.Location = New System.Drawing.Point(296, 16)
        Me.rbtnCustName.Name = "rbtnCustName"
        Me.rbtnCustName.Size = New System.Drawing.Size(128, 16)
        Me.rbtnCustName.TabIndex = 4
        Me.rbtnCustName.Text = "Customer's Name"
        '
        'rbtnCarType
        '
        Me.rbtnCarType.Location = New System.Drawing.Point(152, 16)
        Me.rbtnCarType.Name = "rbtnCarType"
        Me.rbtnCarType.Size = New System.Drawing.Size(128, 16)
        Me.rbtnCarType.TabIndex = 3
        Me.rbtnCarType.Text = "Car Type"
        '
        'rbtnCarNumber
        '
        Me.rbtnCarNumber.Location = New System.Drawing.Point(152, 40)
        Me.rbtnCarNumber.Name = "rbtnCarNumber"
        Me.rbtnCarNumber.Size = New System.Drawing.Size(128, 16)
        Me.rbtnCarNumber.TabIndex = 2
        Me.rbtnCarNumber.Text = "Car Number"
        '
        'rbtnClass
        '
        Me.rbtnClass.Checked = True
        Me.rbtnClass.Location = New System.Drawing.Point(8, 16)
        Me.rbtnClass.Name = "rbtnClass"
        Me.rbtnClass.Size = New System.Drawing.Size(128, 16)
        Me.rbtnClass.TabIndex = 1
        Me.rbtnClass.TabStop = True
        Me.rbtnClass.Text = "Class"
        '
        'rbtnCont
        '
        Me.rbtnCont.Location = New System.Drawing.Point(8, 40)
        Me.rbtnCont.Name = "rbtnCont"
        Me.rbtnCont.Size = New System.Drawing.Size(128, 16)
        Me.rbtnCont.TabIndex = 0
        Me.rbtnCont.Text = "Cont ID"
        '
        'btnShowAll
        '
        Me.btnShowAll.Location = New System.Drawing.Point(664, 72)
        Me.btnShowAll.Name = "btnShowAll"
        Me.btnShowAll.Size = New System.Drawing.Size(96, 24)
        Me.btnShowAll.TabIndex = 12
        Me.btnShowAll.Text = "Show &All"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(520, 72)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(72, 24)
        Me.btnSearch.TabIndex = 13
        Me.btnSearch.Text = "Search"
        '
        'frmBookingsList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(786, 367)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.btnShowAll)
        Me.Controls.Add(Me.gboxOptions)
        Me.Controls.Add(Me.lblSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnTo)
        Me.Controls.Add(Me.btnFrom)
        Me.Controls.Add(Me.lblToDate)
        Me.Controls.Add(Me.lblFromDate)
        Me.Controls.Add(Me.txtEnDate)
        Me.Controls.Add(Me.txtStDate)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBookingsList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bookings List"
        Me.gboxOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
