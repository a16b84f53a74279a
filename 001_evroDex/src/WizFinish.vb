''' <summary>
''' The wizard's last step: the new clock, already stored, is shown. Finish is OK, Exit is Cancel.
''' </summary>
Public Class WizFinish

    Private Sub WizFinish_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblLogicalName.Text = VetroNew.LogicalName
        lblSerialNumber.Text = VetroNew.ModelNumber & "-" & VetroNew.SerialNumber
        lblIPAddress.Text = If(VetroNew.Ethernet_Enabled, VetroNew.IPAddress, "Standalone (USB drive)")
    End Sub

End Class
