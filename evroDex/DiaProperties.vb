' Shows the settings of the station selected by VetroIndex: labels are first filled from the
' in-memory Vetro record, then refreshed from the tbl4520 database table if the station answers a
' network request. The Load handler sends the "45:" command over UDP and waits until Ack72_F is
' set outside this form or the timer sets TimeOut_F. On timeout the cached values stay and a
' warning is shown.
Option Explicit On

Public Class DiaProperties

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Private Sub DiaProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim TA As New dsNetworkTableAdapters.tbl4520TableAdapter
        Dim DT As DataTable, sSN As String, sSetCmd As String, byt() As Byte

        ' Filling labels from the cached record first means something is displayed even if the
        ' network refresh below fails or is skipped.
        With Vetro(VetroIndex)
            lblLogicalName.Text = .LogicalName
            lblSerialNumber.Text = .ModelNumber & "-" & .SerialNumber
            lblVersion.Text = .FirmwareVersion
            lblCompany.Text = .CompanyName
            lblMfgDate.Text = .MfgDateTime
            lblPassword.Text = .Password

            lblConnected.Text = "No"
            If .Ethernet_Enabled Then
                If .Connected Then
                    lblConnected.Text = "Yes"
                Else
                    lblConnected.Text = "No"
                End If
                lblNetworkComm.Text = "Enabled"
            Else
                lblNetworkComm.Text = "Disabled"
            End If

            If .DHCP_F Then
                lblDHCP.Text = "On"
            Else
                lblDHCP.Text = "No"
            End If

            lblIPAddress.Text = .IPAddress
            lblSubnetMask.Text = .SubNetMask

            If Vetro(VetroIndex).Connected Then
                Try
                    ' Clear the acknowledgement flag before sending so an earlier acknowledgement
                    ' cannot end the wait at once.
                    Ack72_F = False

                    sSetCmd = "45:"
                    byt = System.Text.Encoding.ASCII.GetBytes(sSetCmd)
                    ' Parse throws on a malformed address, which the Catch below reports.
                    VetroUDP.EP.Address = System.Net.IPAddress.Parse(Vetro(VetroIndex).IPAddress)
                    VetroUDP.EP = New System.Net.IPEndPoint(VetroUDP.EP.Address, 30304)
                    VetroUDP.UDPClient.Send(byt, byt.Length, VetroUDP.EP)

                    ' The Tick handler sets TimeOut_F after 10000 ms, bounding the wait to about
                    ' ten seconds.
                    TimeOut_F = False
                    tmrAckTimeOut.Interval = 10000
                    tmrAckTimeOut.Enabled = True

                    ' DoEvents keeps the message loop running so the timer Tick can fire while
                    ' this handler waits.
                    Do Until Ack72_F Or TimeOut_F
                        Application.DoEvents()
                    Loop

                    ' Stop the timer so a late Tick does not leave TimeOut_F set for the next
                    ' wait.
                    tmrAckTimeOut.Enabled = False

                    If TimeOut_F Then
                        MsgBox("Failed to communicate with Vetro station over the network." & vbCrLf & vbCrLf & _
                               "Displayed are the last known settings.", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If

                    sSN = Vetro(VetroIndex).ModelNumber & "-" & Vetro(VetroIndex).SerialNumber
                    ' Rows are looked up by "Model-Serial". If none match, Rows(0) throws, the
                    ' Catch shows the message, and the cached values stay.
                    DT = TA.GetDataBySN(sSN)

                    With DT.Rows(0)
                        lblLogicalName.Text = .Item("LogicalName")
                        lblSerialNumber.Text = sSN
                        lblVersion.Text = .Item("FirmwareVersion")
                        lblCompany.Text = .Item("CompanyName")
                        lblMfgDate.Text = .Item("MfgDateTime")
                        lblPassword.Text = .Item("Password")
                        lblConnected.Text = "Yes"

                        If .Item("DHCP_Enabled") Then
                            lblDHCP.Text = "On"
                        Else
                            lblDHCP.Text = "Off"
                        End If

                        lblIPAddress.Text = .Item("IPAddress")
                        lblSubnetMask.Text = .Item("SubnetMask")
                    End With
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        End With
    End Sub


    ''' <summary>
    ''' Only raises the flag; the wait loop in the Load handler reads it.
    ''' </summary>
    Private Sub tmrAckTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAckTimeOut.Tick
        TimeOut_F = True
    End Sub

    Private Sub btnAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvanced.Click
        Dim DiaUSBReset As New DiaUSBResetNew

        ' Opened modally, so this form waits until that dialog closes.
        DiaUSBReset.ShowDialog()
    End Sub
End Class
