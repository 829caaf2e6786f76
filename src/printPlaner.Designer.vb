Partial Class printPlaner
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
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents gboxScale As System.Windows.Forms.GroupBox
    Friend WithEvents lblFontSize As System.Windows.Forms.Label
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents gboxOrientation As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnLandscape As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPortrate As System.Windows.Forms.RadioButton
    Friend WithEvents gboxNoOfCoppies As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(printPlaner))
        Me.gboxScale = New System.Windows.Forms.GroupBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.lblFontSize = New System.Windows.Forms.Label
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblWidth = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.gboxOrientation = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.rbtnLandscape = New System.Windows.Forms.RadioButton
        Me.rbtnPortrate = New System.Windows.Forms.RadioButton
        Me.gboxNoOfCoppies = New System.Windows.Forms.GroupBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.gboxScale.SuspendLayout()
        Me.gboxOrientation.SuspendLayout()
        Me.gboxNoOfCoppies.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxScale
        '
        Me.gboxScale.Controls.Add(Me.ComboBox2)
        Me.gboxScale.Controls.Add(Me.lblFontSize)
        Me.gboxScale.Controls.Add(Me.lblHeight)
        Me.gboxScale.Controls.Add(Me.lblWidth)
        Me.gboxScale.Controls.Add(Me.ComboBox3)
        Me.gboxScale.Controls.Add(Me.ComboBox1)
        Me.gboxScale.Location = New System.Drawing.Point(8, 8)
        Me.gboxScale.Name = "gboxScale"
        Me.gboxScale.Size = New System.Drawing.Size(168, 136)
        Me.gboxScale.TabIndex = 0
        Me.gboxScale.TabStop = False
        Me.gboxScale.Text = "Scale"
        '
        'ComboBox2
        '
        Me.ComboBox2.Items.AddRange(New Object() {"Fit to Page", "25%", "33.33%", "50%", "66.7%", "100%", "150%", "200%"})
        Me.ComboBox2.Location = New System.Drawing.Point(64, 64)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(96, 21)
        Me.ComboBox2.TabIndex = 6
        '
        'lblFontSize
        '
        Me.lblFontSize.Location = New System.Drawing.Point(8, 104)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(56, 16)
        Me.lblFontSize.TabIndex = 5
        Me.lblFontSize.Text = "Font Size"
        '
        'lblHeight
        '
        Me.lblHeight.Location = New System.Drawing.Point(8, 68)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(40, 16)
        Me.lblHeight.TabIndex = 4
        Me.lblHeight.Text = "Height"
        '
        'lblWidth
        '
        Me.lblWidth.Location = New System.Drawing.Point(8, 32)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(40, 16)
        Me.lblWidth.TabIndex = 3
        Me.lblWidth.Text = "Width"
        '
        'ComboBox3
        '
        Me.ComboBox3.Items.AddRange(New Object() {"6", "8", "10", "12", "14"})
        Me.ComboBox3.Location = New System.Drawing.Point(64, 99)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(96, 21)
        Me.ComboBox3.TabIndex = 2
        '
        'ComboBox1
        '
        Me.ComboBox1.Items.AddRange(New Object() {"Fit to Page", "25%", "33.33%", "50%", "66.7%", "100%", "150%", "200%"})
        Me.ComboBox1.Location = New System.Drawing.Point(64, 27)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(96, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'gboxOrientation
        '
        Me.gboxOrientation.Controls.Add(Me.PictureBox1)
        Me.gboxOrientation.Controls.Add(Me.rbtnLandscape)
        Me.gboxOrientation.Controls.Add(Me.rbtnPortrate)
        Me.gboxOrientation.Location = New System.Drawing.Point(184, 8)
        Me.gboxOrientation.Name = "gboxOrientation"
        Me.gboxOrientation.Size = New System.Drawing.Size(160, 72)
        Me.gboxOrientation.TabIndex = 1
        Me.gboxOrientation.TabStop = False
        Me.gboxOrientation.Text = "Orientation"
        '
        'PictureBox1
        '
        Me.PictureBox1.Enabled = False
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'rbtnLandscape
        '
        Me.rbtnLandscape.Location = New System.Drawing.Point(72, 40)
        Me.rbtnLandscape.Name = "rbtnLandscape"
        Me.rbtnLandscape.Size = New System.Drawing.Size(80, 16)
        Me.rbtnLandscape.TabIndex = 1
        Me.rbtnLandscape.Text = "Landscape"
        '
        'rbtnPortrate
        '
        Me.rbtnPortrate.Checked = True
        Me.rbtnPortrate.Location = New System.Drawing.Point(72, 16)
        Me.rbtnPortrate.Name = "rbtnPortrate"
        Me.rbtnPortrate.Size = New System.Drawing.Size(64, 16)
        Me.rbtnPortrate.TabIndex = 0
        Me.rbtnPortrate.TabStop = True
        Me.rbtnPortrate.Text = "Portrate"
        '
        'gboxNoOfCoppies
        '
        Me.gboxNoOfCoppies.Controls.Add(Me.ListBox1)
        Me.gboxNoOfCoppies.Location = New System.Drawing.Point(184, 88)
        Me.gboxNoOfCoppies.Name = "gboxNoOfCoppies"
        Me.gboxNoOfCoppies.Size = New System.Drawing.Size(160, 56)
        Me.gboxNoOfCoppies.TabIndex = 2
        Me.gboxNoOfCoppies.TabStop = False
        Me.gboxNoOfCoppies.Text = "Number of coppies"
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.ListBox1.Location = New System.Drawing.Point(16, 20)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(112, 20)
        Me.ListBox1.TabIndex = 0
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(168, 152)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "&Print"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(256, 152)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        '
        'printPlaner
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(352, 181)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.gboxNoOfCoppies)
        Me.Controls.Add(Me.gboxOrientation)
        Me.Controls.Add(Me.gboxScale)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "printPlaner"
        Me.ShowInTaskbar = False
        Me.Text = "Print Planner Sheet"
        Me.gboxScale.ResumeLayout(False)
        Me.gboxOrientation.ResumeLayout(False)
        Me.gboxNoOfCoppies.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
