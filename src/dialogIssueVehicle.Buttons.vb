' Switches the Enabled state of the buttons sitting directly in one group box.
Imports System.Drawing.Drawing2D
Partial Public Class dialogIssueVehicle
    Inherits System.Windows.Forms.Form

    Public Function enableButtons(ByVal container As GroupBox, ByVal enable As Boolean)
        Dim gb As New GroupBox
        gb = container
        Dim btn As Button
        Dim ctl As Control
        For Each ctl In gb.Controls
            btn = New Button
            ' Non-button controls are skipped, and buttons inside nested containers are never
            ' reached because only direct children are walked.
            If TypeOf (ctl) Is Button Then
                btn = ctl
                btn.Enabled = enable
            End If
        Next
    End Function

End Class
