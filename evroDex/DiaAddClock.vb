''' <summary>
''' Collects settings for a model 4520 clock and saves them as a new row through a table adapter.
''' The Add handler fills VetroNew from the form controls, blanking fields the form doesn't collect,
''' inserts a row built from those values, then closes; Cancel closes without saving. Both
''' radio-button handlers show the network setup group only while the network option is checked.
''' </summary>
Public Class DiaAddClock

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim ta As New dsNetworkTableAdapters.tbl4520TableAdapter

        VetroNew.CompanyName = ""
        VetroNew.DHCP_F = rbDHCP.Checked
        VetroNew.Ethernet_Enabled = rbNetwork.Checked
        VetroNew.FirmwareVersion = ""
        VetroNew.IPAddress = txtIPAddress.IPAddress
        VetroNew.LogicalName = TxtStationName.Text
        VetroNew.MACAddress = ""
        VetroNew.MfgDateTime = ""
        VetroNew.ModelNumber = "4520"
        VetroNew.Password = txtAdminPassword.Text
        VetroNew.SerialNumber = txtClockSN.Text
        VetroNew.SubNetMask = txtSubnetMask.IPAddress
        VetroNew.Visible = True

        ' these are the new defaults for firmware version 2.19 and up
        VetroNew.DateTimeSync_Enabled = True
        VetroNew.DateTimeSync_Interval = 1

        ' The second column joins model and serial, so serial "1234" gives "4520-1234". The sixth
        ' argument is always empty, and DHCP_F and Visible are set above but not passed here.
        ta.Insert4520Row(VetroNew.LogicalName, _
                         VetroNew.ModelNumber & "-" & VetroNew.SerialNumber, _
                         VetroNew.CompanyName, _
                         VetroNew.MfgDateTime, _
                         VetroNew.FirmwareVersion, _
                         "", _
                         VetroNew.IPAddress, _
                         VetroNew.SubNetMask, _
                         VetroNew.MACAddress, _
                         VetroNew.Password, _
                         VetroNew.DateTimeSync_Enabled, _
                         VetroNew.DateTimeSync_Interval, _
                         VetroNew.Ethernet_Enabled)

        Me.Close()


    End Sub

    Private Sub rbNetwork_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNetwork.CheckedChanged
        If rbNetwork.Checked Then
            gbNetworkSetup.Visible = True
        Else
            gbNetworkSetup.Visible = False
        End If

    End Sub

    Private Sub rbUSB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUSB.CheckedChanged
        ' This tests rbNetwork rather than rbUSB, so it gives the same visibility as the network
        ' handler.
        If rbNetwork.Checked Then
            gbNetworkSetup.Visible = True
        Else
            gbNetworkSetup.Visible = False
        End If
    End Sub

End Class
