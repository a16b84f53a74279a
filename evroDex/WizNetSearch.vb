Imports System.Net
Imports System.Text
Imports System.Net.Sockets

''' <summary>
''' Broadcasts a discovery packet and animates a progress bar until FoundNew_F is set. Next then
''' sends the setup record to the clock by UDP, waits for an acknowledgement or a timeout, and
''' stores the clock.
''' </summary>
Public Class WizNetSearch
    ''' <summary>
    ''' The wait loop in btnNext_Click runs while this is True and is left only through the timeout
    ''' or acknowledgement checks.
    ''' </summary>
    Dim KeepRunning As Boolean = True
    ''' <summary>
    ''' Set by tmrTimeOut_Tick and polled by the wait loop in btnNext_Click.
    ''' </summary>
    Dim TimeOut_F As Boolean
    ''' <summary>
    ''' Ticks of tmrDisplay left before the search gives up. btnSearch_Click sets it to 40.
    ''' </summary>
    Dim CountDown As Integer

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim n4520DA As dsNetworkTableAdapters.tbl4520TableAdapter = New dsNetworkTableAdapters.tbl4520TableAdapter
        Dim nSystemDA As dstpDataTableAdapters.tblSystemTableAdapter = New dstpDataTableAdapters.tblSystemTableAdapter

        'Set flag to initial false value
        Ack80_F = False
        ' Cleared and the timer started before anything is sent, so the wait below is bounded by
        ' one tmrTimeOut interval.
        TimeOut_F = False
        tmrTimeOut.Enabled = True

        'build setup data
        Try
            Dim sHeader, sData, Company As String
            Dim VT() As Byte

            sHeader = "44:"

            Company = VetroNew.CompanyName
            ' The company is cut to 20 characters and then padded, so it always fills exactly 20,
            ' for example "Acme" plus 16 spaces. The logical name and password are only padded, so
            ' longer values go out at full length.
            If Company.Length > 20 Then Company = Company.Substring(0, 20)
            Company = Company.PadRight(20, " ")

            '44:yyyyMMddHHmm+Logical Name+Company Name+Password+AM/PM flag
            sData = sHeader + Format(Now, "yyyyMMddHHmm") + "+" + VetroNew.LogicalName.PadRight(20, " ") + "+" + Company + "+" + VetroNew.Password.PadRight(20, " ")
            ' The AM/PM setting is the last field, "+1" when GetAMPM is True and "+0" otherwise.
            If nSystemDA.GetAMPM = True Then
                sData = sData & "+1"
            Else
                sData = sData & "+0"
            End If

            VT = Encoding.ASCII.GetBytes(sData)

            'Send to the clock
            VetroUDP.EP.Address = IPAddress.Parse(VetroNew.IPAddress)
            ' The address comes from VetroNew.IPAddress. A malformed address makes IPAddress.Parse
            ' throw, and the Catch below handles it.
            VetroUDP.EP = New IPEndPoint(VetroUDP.EP.Address, 30304)
            VetroUDP.UDPClient.Send(VT, VT.Length, VetroUDP.EP)

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Nothing was sent, so there is no acknowledgement to wait for.
            tmrTimeOut.Enabled = False
            Exit Sub
        End Try

        ' DoEvents keeps messages flowing so tmrTimeOut and other handlers can set the flags. This
        ' click handler does not return until one of them is set.
        While KeepRunning = True
            Application.DoEvents()
            If TimeOut_F = True Then
                MsgBox("Timed Out!")
                Exit While
            End If

            ' The flag is cleared after use so the next send waits for a fresh acknowledgement.
            If Ack80_F = True Then
                Ack80_F = False
                Exit While
            End If
        End While
        ' Stops the timer on both exits, so a late tick cannot set TimeOut_F afterwards.
        tmrTimeOut.Enabled = False

        'Save the setup to the local database
        If TimeOut_F = False Then
            Try
                ' After an acknowledgement the clock is recorded as networked with time sync
                ' enabled.
                VetroNew.DateTimeSync_Enabled = True
                VetroNew.DateTimeSync_Interval = 1
                TxTime_Enabled = True
                TxTime_Interval = 3600000
                VetroNew.IPAddress = VetroUDP.EP.Address.ToString
                VetroNew.Ethernet_Enabled = True


                ' The stored serial number joins model and serial with a hyphen, the same form the
                ' labels show.
                n4520DA.Insert4520Row(VetroNew.LogicalName, VetroNew.ModelNumber & "-" & VetroNew.SerialNumber, VetroNew.CompanyName, VetroNew.MfgDateTime, VetroNew.FirmwareVersion, "", VetroNew.IPAddress, VetroNew.SubNetMask, VetroNew.MACAddress, VetroNew.Password, VetroNew.DateTimeSync_Enabled, VetroNew.DateTimeSync_Interval, VetroNew.Ethernet_Enabled)

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                Exit Sub
            End Try
        Else
            ' Reached only when the wait ended by timeout.
            MsgBox("The setup information was not successfully sent to the Vetro clock", MsgBoxStyle.Exclamation)
        End If
    End Sub


    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


    Private Sub WizNetSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        gboxNewStation.Visible = False
        lblLogicalName.Text = "Vetro Clock"
        lblSerialNumber.Text = VetroNew.ModelNumber & "-" & VetroNew.SerialNumber

        pBar.Visible = False
        lblSearch.Visible = False
        tmrDisplay.Enabled = False
        lblNewFound.Visible = False
    End Sub

    ''' <summary>
    ''' Each tick either shows the found clock and stops the timer, or advances the progress bar and
    ''' wraps it to 0 at Maximum.
    ''' </summary>
    Private Sub tmrDisplay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDisplay.Tick
        If FoundNew_F Then
            gboxNewStation.Visible = True
            lblLogicalName.Text = "Vetro Clock"
            lblSerialNumber.Text = VetroNew.ModelNumber & "-" & VetroNew.SerialNumber

            pBar.Visible = False
            lblSearch.Visible = False
            tmrDisplay.Enabled = False
            lblNewFound.Visible = True
            btnNext.Enabled = True
        Else
            gboxNewStation.Visible = False
            pBar.Value += 1
            If pBar.Value = pBar.Maximum Then pBar.Value = 0
        End If
        ' This runs on every tick, including the one that finds a clock. Starting from 40, the "no
        ' clocks" message appears on the 40th tick unless the timer was stopped earlier.
        CountDown -= 1
        If CountDown = 0 Then
            pBar.Visible = False
            lblSearch.Visible = False
            MsgBox("No new Vetro clocks were located." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Make sure that the clock is connected to the network and has DHCP enabled and try again.", MsgBoxStyle.Information)
            tmrDisplay.Enabled = False
        End If


    End Sub

    Private Sub tmrTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimeOut.Tick

        ' The timer switches itself off, so it sets TimeOut_F once per send.
        TimeOut_F = True
        tmrTimeOut.Enabled = False
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        AddNew_F = True
        Display_F = False
        ' Cleared so tmrDisplay keeps searching until a new reply sets it again.
        FoundNew_F = False
        tmrDisplay.Enabled = True
        pBar.Value = 0
        CountDown = 40
        lblSearch.Visible = True
        pBar.Visible = True
        Dim gSendBytes() As Byte

        'Parse Global Commands
        gSendBytes = Encoding.ASCII.GetBytes("Discovery: Who is out there?")
        ' Broadcast must be enabled before Send so the discovery address may be a broadcast
        ' address.
        GlobalUDP.UDPClient.EnableBroadcast = True
        GlobalUDP.UDPClient.MulticastLoopback = False

        ' The receive is armed before the send so an early reply is not missed. ReceiveCallBack
        ' gets GlobalUDP as its state.
        GlobalUDP.UDPClient.BeginReceive(New AsyncCallback(AddressOf ReceiveCallBack), GlobalUDP)
        ' Discovery goes to port 30303, while the setup record in btnNext_Click goes to 30304.
        GlobalUDP.UDPClient.Send(gSendBytes, gSendBytes.Length, New IPEndPoint(IPAddress.Parse(My.Settings.DiscoveryAddress), 30303))


    End Sub
End Class
