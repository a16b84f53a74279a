Imports System.Net.Sockets
Imports System.Text
Imports System.Net
Imports System.Threading

''' <summary>
''' Finds a new Vetro clock on the network and sends it its first setup. The Search button
''' broadcasts a discovery datagram on UDP port 30303 and listens there through ReceiveCallBack,
''' which stores the first unknown clock that answers in tpVetroMod.VetroNew and raises Display_F;
''' tmrDisplay, on the UI thread, turns that flag into the result panel or gives up after CountDown
''' ticks. Next then starts ServerThread on port 30304, sends the "44:" setup command and waits
''' until the thread sets Ack_F or tmrTimeOut sets TimeOut_F, and only without a timeout is the
''' clock saved to tbl4520. Search must come before Next, because Next sends to the endpoint and on
''' the port-30304 socket that the search set up.
''' </summary>
Public Class WizNetSearch
    Private Declare Unicode Function RegisterWindowMessage Lib "user32.dll" (ByVal lpString As String) As UInteger
    ''' <summary>
    ''' Stays 0 until Load registers the message, and WndProc compares every incoming message
    ''' against it.
    ''' </summary>
    Private g_QueryCanceLAutoPlay As UInteger = 0

    ''' <summary>
    ''' Discovery socket on port 30303. It is reopened on each search and closed when the countdown
    ''' runs out.
    ''' </summary>
    Dim GlobalUDP As UDPState
    ''' <summary>
    ''' Command socket on port 30304. ServerThread receives on it and Next sends on it, and its EP
    ''' is first set from the discovery reply.
    ''' </summary>
    Dim VetroUDP As UDPState
    Dim VetroIP As String
    Dim KeepRunning As Boolean = True
    ''' <summary>
    ''' Written on the receive callback's thread and read by tmrDisplay on the UI thread.
    ''' </summary>
    Dim Display_F As Boolean = False
    ''' <summary>
    ''' Set by ServerThread when an acknowledging code arrives, and polled by btnNext_Click's wait
    ''' loop.
    ''' </summary>
    Dim Ack_F As Boolean
    Dim TimeOut_F As Boolean
    Dim thdUDPServer = New System.Threading.Thread(AddressOf ServerThread)
    Public CountDown As Integer

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = g_QueryCanceLAutoPlay Then
            ' A result of 1 tells the shell to cancel AutoPlay for media inserted while this form
            ' gets the message.
            m.Result = 1
        Else
            MyBase.WndProc(m)
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            ' A search again lets go of the last search's ports first.
            If GlobalUDP.UDPClient IsNot Nothing Then GlobalUDP.UDPClient.Close()
            If VetroUDP.UDPClient IsNot Nothing Then VetroUDP.UDPClient.Close()
            GlobalUDP.UDPClient = New UdpClient
            GlobalUDP.EP = New IPEndPoint(IPAddress.Parse(My.Settings.DiscoveryAddress), 30303)

            Dim RecepIEP As New IPEndPoint(IPAddress.Any, 30303)
            Dim sendbuffer As Byte() = Encoding.ASCII.GetBytes("Discovery: Who is out there?")

            ' Binding port 30303 before sending lets replies sent to that port arrive on the same
            ' socket. Binding fails if another program already holds the port, and the Catch below
            ' then shows its message.
            GlobalUDP.UDPClient.Client.Bind(RecepIEP)
            GlobalUDP.UDPClient.EnableBroadcast = True
            GlobalUDP.UDPClient.MulticastLoopback = False
            ' GlobalUDP is passed by value here, so ReceiveCallBack works on its own copy of the
            ' structure.
            GlobalUDP.UDPClient.BeginReceive(AddressOf ReceiveCallBack, GlobalUDP)
            GlobalUDP.UDPClient.Send(sendbuffer, sendbuffer.Length, New IPEndPoint(IPAddress.Parse(My.Settings.DiscoveryAddress), 30303))

            VetroUDP.UDPClient = New UdpClient(30304)
            tpVetroMod.AddNew_F = True
            Display_F = False
            tpVetroMod.FoundNew_F = False
            tmrDisplay.Enabled = True
            pBar.Value = 0
            ' The search gives up after 40 ticks of tmrDisplay unless a new clock is found first.
            CountDown = 40
            lblSearch.Visible = True
            pBar.Visible = True
        Catch ex As Exception
            MsgBox("The Vetro Setup Wizard cannot be run at the same time the Vetro Data Manager!" & ControlChars.CrLf & ControlChars.CrLf & "Either shut down the Vetro Data Manager and try again or run 'Add New Vetro Time Clock...' from the Tools menu from within the Vetro Data Manager", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Public Sub ServerThread()
        Try
            Do While (KeepRunning)
                ' Receive blocks until a datagram arrives. Closing this socket in btnNext_Click
                ' makes it throw, and the empty Catch then ends the thread.
                Dim BytesReceived() As Byte = VetroUDP.UDPClient.Receive(VetroUDP.EP)
                Dim SerialReceived As String = Encoding.UTF8.GetString(BytesReceived)
                DetermineConnection(VetroUDP.EP.Address.ToString)
                Dim InCode As String

                ' A datagram shorter than three characters throws here, which also ends the thread
                ' through the Catch.
                InCode = SerialReceived.Substring(0, 3)
                Select Case InCode
                    Case "70:" 'Vetro Software Login
                    Case "71:" 'Vetro Software Login
                    Case "72:" 'Time Sync Complete
                        Ack_F = True
                    Case "73:" 'Time clock is turning on
                    Case "74:" 'Firmware Launch Complete
                        Ack_F = True
                    ' A time-sync time-out also counts as an acknowledgement, so Next treats it
                    ' like success.
                    Case "75:" 'Time Sync Timed-out
                        Ack_F = True
                    Case "80:"
                        Ack_F = True
                    Case "99:"
                End Select
            Loop

        Catch
        End Try
    End Sub


    Public Sub DetermineConnection(ByVal S As String)
        Dim X As Integer

        ' Only the first 20 entries are checked, and a clock is marked Connected only when it is
        ' visible and its IP matches the sender.
        For X = 0 To 19
            If tpVetroMod.Vetro(X).Visible AndAlso S = tpVetroMod.Vetro(X).IPAddress Then
                tpVetroMod.Vetro(X).Connected = True
            End If
        Next X
    End Sub

    Function ReceiveCallBack(ByVal ar As IAsyncResult)
        Dim IsNewStation As Boolean = False
        Dim FoundVetro As UDPState
        Dim ReceiveBuffer As String
        Dim NewStationInfo As String
        Dim tmpData() As String
        Dim X As Integer

        Try
            FoundVetro = ar.AsyncState
            ' EndReceive writes the sender's endpoint into the copy's EP, which is why the address
            ' is read from FoundVetro.
            ReceiveBuffer = System.Text.Encoding.ASCII.GetString(FoundVetro.UDPClient.EndReceive(ar, FoundVetro.EP))
            ReceiveBuffer = FoundVetro.EP.Address.ToString & "+" & ReceiveBuffer

            ' Receiving is started again before parsing, so a bad reply still leaves the search
            ' listening. Once the socket is closed, EndReceive throws and the empty Catch ends the
            ' chain.
            FoundVetro.UDPClient.BeginReceive(AddressOf ReceiveCallBack, FoundVetro)

            If ReceiveBuffer.Contains("VETRO") Then
                VetroIP = FoundVetro.EP.Address.ToString
                VetroUDP.EP = FoundVetro.EP
                ' Because the sender's IP was put in front, element 0 is the IP and element 3 is
                ' the reply's third field. That field is compared with "model-serial", for example
                ' "4520-000123".
                tmpData = ReceiveBuffer.Split("+")
                NewStationInfo = tmpData(3)
                IsNewStation = True
                For X = 0 To tpVetroMod.Vetro.GetUpperBound(0)
                    If tpVetroMod.Vetro(X).Visible AndAlso tpVetroMod.Vetro(X).ModelNumber & "-" & tpVetroMod.Vetro(X).SerialNumber = NewStationInfo Then
                        IsNewStation = False
                    End If
                Next X
                ' A reply matching any visible known clock is ignored, and each newer unknown
                ' reply overwrites VetroNew.
                If IsNewStation = True Then
                    SetVetroInfo(tmpData)
                    Display_F = True
                End If
            End If

        Catch ex As Exception
        End Try
    End Function

    Public Function SetVetroInfo(ByVal V() As String) As Boolean
        tpVetroMod.VetroNew.IPAddress = V(0)
        tpVetroMod.VetroNew.MACAddress = V(2)
        ' Elements 0, 2, 3, 5 and 6 are used, so fewer than seven fields throws inside the
        ' callback. "4520-000123" gives model "4520" and serial "000123", skipping the dash at
        ' index 4.
        tpVetroMod.VetroNew.ModelNumber = V(3).Substring(0, 4)
        tpVetroMod.VetroNew.SerialNumber = V(3).Substring(5)
        tpVetroMod.VetroNew.MfgDateTime = V(5)
        tpVetroMod.VetroNew.FirmwareVersion = V(6)
    End Function

    Private Sub tmrDisplay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDisplay.Tick
        ' The callback cannot touch controls from its own thread, so this tick shows its result
        ' and stops the timer.
        If Display_F Then
            gboxNewStation.Visible = True
            lblLogicalName.Text = "Vetro Clock"
            lblSerialNumber.Text = tpVetroMod.VetroNew.ModelNumber & "-" & tpVetroMod.VetroNew.SerialNumber
            pBar.Visible = False
            lblSearch.Visible = False
            tmrDisplay.Enabled = False
            lblNewFound.Visible = True
            btnNext.Enabled = True
        Else
            gboxNewStation.Visible = False
            pBar.Value += 1
            ' The bar wraps back to zero, so it only shows activity and not progress.
            If pBar.Value = pBar.Maximum Then pBar.Value = 0
        End If
        CountDown -= 1
        ' Reaching zero closes the discovery socket, which ends the receive chain.
        If CountDown = 0 Then
            pBar.Visible = False
            lblSearch.Visible = False
            GlobalUDP.UDPClient.Client.Close()
            MsgBox("No new Vetro clocks were located." & ControlChars.CrLf & ControlChars.CrLf & "Make sure that the clock is connected to the network and has DHCP enabled and try again.", MsgBoxStyle.Information)
            tmrDisplay.Enabled = False
        End If
    End Sub

    Private Sub WizNetSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gboxNewStation.Visible = False
        lblLogicalName.Text = "Vetro Clock"
        lblSerialNumber.Text = tpVetroMod.VetroNew.ModelNumber & "-" & tpVetroMod.VetroNew.SerialNumber
        pBar.Visible = False
        lblSearch.Visible = False
        tmrDisplay.Enabled = False
        lblNewFound.Visible = False
        g_QueryCanceLAutoPlay = RegisterWindowMessage("QueryCancelAutoPlay")
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim StationAdptr As New dsNetworkTableAdapters.tbl4520TableAdapter
        Dim SystemAdptr As New dstpDataTableAdapters.tblSystemTableAdapter
        Dim Cmd As String
        Dim Company As String

        My.Settings("TPDataConnectionString") = tpRegistryMod.TPChangeDatabaseDataSource(My.Settings("TPDataConnectionString"), tpRegistryMod.TPDataPath.Database)
        SystemAdptr.Connection.ConnectionString = My.Settings("TPDataConnectionString")

        ' A thread that has run cannot be started again.
        thdUDPServer = New System.Threading.Thread(AddressOf ServerThread)
        thdUDPServer.Start()
        Thread.Sleep(250)
        ' Clearing the flags before sending keeps an earlier acknowledgement or time-out from
        ' ending this wait.
        Ack_F = False
        TimeOut_F = False
        tmrTimeOut.Enabled = True
        Try
            Dim bytesToSend As Byte()

            'Set the time to the clock
            Cmd = "44:"
            Company = tpVetroMod.VetroNew.CompanyName
            ' The company is cut and padded to exactly 20 characters, whereas the name and
            ' password are padded but not cut. The command is "44:", 12 time digits, the three
            ' fields and a 1 or 0 for the 12- or 24-hour setting, joined by "+".
            If Company.Length > 20 Then
                Company = Company.Substring(0, 20)
            End If
            Company = Company.PadRight(20, " ")
            Cmd = Cmd & Format(Now, "yyyyMMddHHmm") & "+" & tpVetroMod.VetroNew.LogicalName.PadRight(20, " ") & "+" & Company & "+" & tpVetroMod.VetroNew.Password.PadRight(20, " ")
            If SystemAdptr.GetAMPM Then
                Cmd = Cmd & "+" & "1"       '12-hr
            Else
                Cmd = Cmd & "+" & "0"       '24-hr
            End If

            bytesToSend = Encoding.ASCII.GetBytes(Cmd)
            VetroUDP.EP.Address = IPAddress.Parse(tpVetroMod.VetroNew.IPAddress)
            ' The address comes from VetroNew and the port changes from the discovery port to
            ' 30304, where the clock takes commands.
            VetroUDP.EP = New System.Net.IPEndPoint(VetroUDP.EP.Address, 30304)
            VetroUDP.UDPClient.Send(bytesToSend, bytesToSend.Length, VetroUDP.EP)

            Do While (KeepRunning)
                ' DoEvents keeps the UI and tmrTimeOut ticking while this handler spins, and the
                ' loop ends on the first flag set.
                System.Windows.Forms.Application.DoEvents()
                If TimeOut_F Then
                    MsgBox("Timed Out!")
                    Exit Do
                End If
                If Ack_F Then
                    Ack_F = False
                    Exit Do
                End If
            Loop
            tmrTimeOut.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The row is written when the wait ended without a time-out, including when the send threw
        ' and the Catch above was taken.
        If Not TimeOut_F Then
            'Add new record to tbl4520
            Try
                tpVetroMod.VetroNew.DateTimeSync_Enabled = True
                tpVetroMod.VetroNew.DateTimeSync_Interval = 1
                tpVetroMod.VetroNew.Ethernet_Enabled = True
                tpVetroMod.TxTime_Enabled = True
                tpVetroMod.TxTime_Interval = 3600000
                tpVetroMod.VetroNew.IPAddress = VetroUDP.EP.Address.ToString
                StationAdptr.Insert4520Row(tpVetroMod.VetroNew.LogicalName,
                                tpVetroMod.VetroNew.ModelNumber & "-" & tpVetroMod.VetroNew.SerialNumber,
                                tpVetroMod.VetroNew.CompanyName,
                                tpVetroMod.VetroNew.MfgDateTime,
                                tpVetroMod.VetroNew.FirmwareVersion,
                                "",
                                tpVetroMod.VetroNew.IPAddress,
                                tpVetroMod.VetroNew.SubNetMask,
                                tpVetroMod.VetroNew.MACAddress,
                                tpVetroMod.VetroNew.Password,
                                tpVetroMod.VetroNew.DateTimeSync_Enabled,
                                tpVetroMod.VetroNew.DateTimeSync_Interval,
                                tpVetroMod.VetroNew.Ethernet_Enabled
                                )
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        Else
            MsgBox("The setup information was not successfully sent to the Vetro clock", MsgBoxStyle.Exclamation)
        End If
        Try
            ' Closing the socket breaks the thread's blocking Receive, and the thread is then
            ' aborted.
            If thdUDPServer.IsAlive = True Then
                VetroUDP.UDPClient.Client.Close()
                thdUDPServer.Abort()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub tmrTimeOut_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTimeOut.Tick
        ' The timer is one-shot: it raises the flag once and disables itself.
        TimeOut_F = True
        tmrTimeOut.Enabled = False
    End Sub

    ''' <summary>
    ''' A value type, so assigning or passing it copies the endpoint and client references rather
    ''' than sharing one state.
    ''' </summary>
    Structure UDPState
        Dim EP As IPEndPoint
        Dim UDPClient As UdpClient
    End Structure

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Main acts on the DialogResult the form closes with: Retry returns to the
        ' clock-identification page, and OK opens the finish page.
        Me.Close()
    End Sub

End Class
