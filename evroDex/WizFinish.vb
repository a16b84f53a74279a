''' <summary>
''' The wizard's last step: the new clock, already stored, is shown. Finish is OK, Exit is Cancel.
''' </summary>
Public Class WizFinish

    Private Sub WizFinish_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblLogicalName.Text = VetroNew.LogicalName
        ' The network search keeps the model and the serial number apart; the standalone page keeps
        ' the whole serial number.
        lblSerialNumber.Text = If(VetroNew.Ethernet_Enabled, VetroNew.ModelNumber & "-" & VetroNew.SerialNumber, VetroNew.SerialNumber)
        lblIPAddress.Text = If(VetroNew.Ethernet_Enabled, VetroNew.IPAddress, "Standalone (USB drive)")
    End Sub

End Class
