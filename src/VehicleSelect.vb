''' <summary>
''' Lists the cars a vehicle search found in dgVehicleDtl. Choosing a row (Select or a double-click)
''' closes the dialog with DialogResult.Yes, and the caller reads dgVehicleDtl.CurrentRowIndex.
''' </summary>
Public Class VehicleSelect
    Inherits System.Windows.Forms.Form

    Public WithEvents dgVehicleDtl As New DataGrid
    Public WithEvents btnSelect As New Button
    Public btnCancel As New Button

    Public Sub New()
        MyBase.New()
        Text = "Select Vehicle"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(520, 300)
        dgVehicleDtl.Dock = DockStyle.Fill
        dgVehicleDtl.ReadOnly = True
        dgVehicleDtl.CaptionVisible = False
        btnSelect.Text = "Select"
        btnSelect.Dock = DockStyle.Bottom
        btnCancel.Text = "Cancel"
        btnCancel.Dock = DockStyle.Bottom
        btnCancel.DialogResult = DialogResult.Cancel
        Controls.Add(dgVehicleDtl)
        Controls.Add(btnSelect)
        Controls.Add(btnCancel)
        AcceptButton = btnSelect
        CancelButton = btnCancel
    End Sub

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelect.Click, dgVehicleDtl.DoubleClick
        DialogResult = DialogResult.Yes
    End Sub
End Class
