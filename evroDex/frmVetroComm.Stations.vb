' Drives the main station window: it loads station records from tbl4520 into the Vetro slot array,
' shows up to 20 station icons with labels and connection LEDs, and sends menu commands to dialogs
' that act on the station last clicked. GetVetroStations must run before DisplayVetroStations,
' because the display reads only the Vetro slots; handlers that can change the table call both in
' that order. VetroIndex, set by the icon MouseDown handlers, is the shared selection read by the
' remove, USB export and network commands. Timers redraw the view when Display_F is raised and
' push a time-sync datagram when TxTime_F is raised, and they are paused around long modal work.
Imports System.IO
Imports System.IO.FileStream
Imports evroDex.tpVetroMod
Imports System.Text

Partial Public Class frmVetroComm
    Inherits System.Windows.Forms.Form

#Region "Class Variables"

    'Network

    'Database

    'Display

#End Region

#Region "Internal Data Exchanges"

    ''' <summary>
    ''' Rebuilds the Vetro slots from tbl4520. Slots 0 to 19 are all hidden first, then row i fills
    ''' slot i, so slot order follows row order and slots past the last row stay hidden. If the load
    ''' fails, only a message is shown, and dt4520 keeps whatever it held before.
    ''' </summary>
    Sub GetVetroStations()

        Dim i As Integer

        'Turn all screens off
        For i = 0 To 19
            Vetro(i).Visible = False
        Next

        Try
            ta4520.Fill(dsNet.tbl4520)
            dt4520 = dsNet.tbl4520
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        'Create the data structure for each clock on the system
        If dt4520.Rows.Count > 0 Then
            For i = 0 To dt4520.Rows.Count - 1
                With dt4520.Rows(i)
                    ' Each row has its own Try, so a bad field shows a message and leaves the rest
                    ' of that slot as it was; the slot is already visible, and the next row is
                    ' still read. The SerialNumber column is split by position: "ABCD-12345" gives
                    ' model "ABCD" (characters 0 to 3) and label "12345" (from character 5).
                    ' Character 4 is skipped, and a value shorter than 5 characters throws into
                    ' the Catch.
                    Try
                        Vetro(i).Visible = True

                        'Global index to the record in (tbl4520) that contains the station data
                        Vetro(i).Idx = .Item("PKey")

                        'Set the display label of the station (can be changed .ini)
                        Vetro(i).SerialNumber = .Item("SerialNumber").ToString.Substring(5)

                        'Set the model number of the station
                        Vetro(i).ModelNumber = .Item("SerialNumber").ToString.Substring(0, 4)

                        Vetro(i).LogicalName = .Item("LogicalName")
                        Vetro(i).FirmwareVersion = .Item("FirmwareVersion")
                        Vetro(i).CompanyName = .Item("CompanyName")
                        Vetro(i).MfgDateTime = .Item("MfgDateTime")
                        Vetro(i).Password = .Item("Password")

                        'DateTime Sync
                        Vetro(i).DateTimeSync_Enabled = .Item("Sync_Enabled")
                        ' The interval is zeroed first so a disabled station never keeps an
                        ' interval from an earlier load; Sync_Interval is read only when sync is
                        ' enabled.
                        Vetro(i).DateTimeSync_Interval = 0
                        If Vetro(i).DateTimeSync_Enabled = True Then
                            Vetro(i).DateTimeSync_Interval = .Item("Sync_Interval")
                        End If

                        'Network Setup
                        Vetro(i).IPAddress = .Item("IPAddress")
                        Vetro(i).SubNetMask = .Item("SubnetMask")
                        Vetro(i).MACAddress = .Item("MACaddress")         ' EE Test variable
                        Vetro(i).DHCP_F = .Item("DHCP_Enabled")            ' EE Test variable
                        Vetro(i).Ethernet_Enabled = .Item("Ethernet_Enabled") ' EE Test variable
                        ' ConnCount restarts at 0 on every reload.
                        Vetro(i).ConnCount = 0

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End With
            Next
        End If
    End Sub

#End Region

#Region "Application UI Drivers"

    Public Sub DisplayVetroStations()

        ' Conn keeps one counter per slot across calls (Static). It counts consecutive calls in
        ' which a networked slot reported not connected.
        Static Conn(19) As Integer
        Dim i As Integer
        Dim ActiveClocks As Integer = 0

        'Set the window size 
        '0 Clock - set the display message
        '1-5 Clocks - set to single height
        '6-model - set double height
        For i = 0 To 19
            If Vetro(i).Visible = True Then
                PicVetroLst(i).Visible = True
                lblVetroLst(i).Visible = True
                lblConnLst(i).Visible = True

                'Set the workstation "nickname"
                'SN = Serial Number, NA = Logical Name
                If mnuViewBySN.Checked = True Then
                    lblVetroLst(i).Text = Vetro(i).SerialNumber
                End If
                ' These checks run in sequence and each overwrites the label, so if several view
                ' items were checked the last one (IP) would win; the view click handlers keep
                ' only one checked.
                If mnuViewByName.Checked = True Then
                    lblVetroLst(i).Text = Vetro(i).LogicalName
                End If
                If mnuViewByIP.Checked = True Then
                    ' A station whose MACAddress equals the literal compared here is labelled as
                    ' not networked instead of showing its IP address.
                    If Vetro(i).MACAddress <> "123" Then
                        lblVetroLst(i).Text = Vetro(i).IPAddress
                    Else
                        lblVetroLst(i).Text = "Not Networked"
                    End If
                End If

                'If the station is networked then set the LED
                'Green = Connected
                'Red = Disconnected
                If Vetro(i).Ethernet_Enabled = True Then
                    lblConnLst(i).Visible = True
                    'this is a counter that allows for checking the UDP pulse every 6 seconds
                    If Vetro(i).Connected = True Then
                        lblConnLst(i).BackColor = Color.LimeGreen
                        ' A connected call resets the miss counter, so one good pulse restarts the
                        ' grace period.
                        Conn(i) = 0
                    Else
                        ' Trace for a station that drops: calls 1 to 4 raise Conn from 0 to 4 and
                        ' leave the LED colour as it was, and the fifth consecutive call finds
                        ' Conn > 3 and paints it red. Conn then stays at 4 until a connected call
                        ' resets it.
                        If Conn(i) > 3 Then
                            lblConnLst(i).BackColor = Color.DarkRed
                        Else
                            Conn(i) += 1
                        End If
                    End If
                Else
                    ' Stations without Ethernet show no LED at all.
                    lblConnLst(i).Visible = False
                End If

                'Determine how many clocks have been defined as active
                ActiveClocks = ActiveClocks + 1
            Else
                PicVetroLst(i).Visible = False
                lblVetroLst(i).Visible = False
                lblConnLst(i).Visible = False
            End If
        Next

        ' Height grows in bands of five stations: 0 to 5 visible gives 190, and 7 visible gives
        ' 320. The loop counts at most 20 slots, so every possible count matches a Case.
        Select Case ActiveClocks
            Case 0, 1, 2, 3, 4, 5
                Me.Height = 190
            Case 6, 7, 8, 9, 10
                Me.Height = 320
            Case 11, 12, 13, 14, 15
                Me.Height = 450
            Case 16, 17, 18, 19, 20
                Me.Height = 600
        End Select

        'Set the reset status back to false
        Display_F = False

    End Sub

#End Region

#Region "Menu System"

    'USB FUNCTIONS
    Private Sub tmrUSB_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrUSB.Tick

    End Sub

    ''' <summary>
    ''' Opens the USB configuration dialog modally; nothing is reloaded afterwards.
    ''' </summary>
    Private Sub mnuFormatUSB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFormatUSB.Click
        Dim dlgSetupUSBConfig As DiaConfigureUSB

        dlgSetupUSBConfig = New DiaConfigureUSB
        dlgSetupUSBConfig.ShowDialog()

    End Sub

    'This is no longer needed as there is no cradles to initialize
    Function tpStartVetroWizard() As Boolean

        ' Starts VetroWizard.exe from the application folder and waits up to 65000 ms (65 s) for
        ' it, or brings an already running instance to the front instead of starting a second.
        ' Result is True when the process was found or started, even if the wait times out; a
        ' launch failure shows a message and returns False.
        Dim tpVetroWizard As String
        Dim Result As Boolean
        Dim vetroProcess() As Process
        Dim VetroProcessID As Integer
        Dim p As New ProcessStartInfo()
        tpVetroWizard = Application.StartupPath
        p.FileName = tpVetroWizard + "\VetroWizard.exe"
        Dim i As Integer

        If Process.GetProcessesByName("VetroWizard").Length > 0 Then
            'This should not be happening but if it is then kill the errant process
            vetroProcess = Process.GetProcesses
            ' Scans all processes for the first one with that name to get an ID for AppActivate.
            For i = 0 To vetroProcess.GetUpperBound(0)
                If vetroProcess(i).ProcessName = "VetroWizard" Then
                    VetroProcessID = vetroProcess(i).Id
                    Exit For
                End If
            Next i
            AppActivate(VetroProcessID)
            Result = True
        Else
            'Start the process and wait for it to finish
            Try
                Dim proc As Process = Process.Start(p)
                proc.WaitForExit(65000)
                Result = True
            Catch ex As Exception
                MsgBox("Failed to launch the Vetro Station Setup Wizard." + vbNewLine + vbNewLine + _
                       "To set up the Vetro stations select Vetro Wizard from the ZalvaRex IV program menu.", MsgBoxStyle.Exclamation)
            End Try
        End If
        Return Result
    End Function

    Private Sub mnuStationSetup_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim DlgProduction As DiaProduction

        DlgProduction = New DiaProduction

        DlgProduction.ShowDialog()

    End Sub

    ''' <summary>
    ''' Properties can change the station table, so the slots are reloaded and redrawn after the
    ''' dialog closes.
    ''' </summary>
    Private Sub mnuProperties_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuProperties.Click

        Dim DlgProperties As DiaProperties

        DlgProperties = New DiaProperties
        DlgProperties.ShowDialog()
        GetVetroStations()
        DisplayVetroStations()
    End Sub

    ''' <summary>
    ''' Each icon's MouseDown stores its slot number in VetroIndex, so menu commands that follow act
    ''' on that station; the index stays set until another icon is pressed.
    ''' </summary>
    Private Sub picVetro0_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro0.MouseDown
        VetroIndex = 0
    End Sub
    Private Sub picVetro1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro1.MouseDown
        VetroIndex = 1
    End Sub
    Private Sub picVetro2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro2.MouseDown
        VetroIndex = 2
    End Sub
    Private Sub picVetro3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro3.MouseDown
        VetroIndex = 3
    End Sub
    Private Sub picVetro4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro4.MouseDown
        VetroIndex = 4
    End Sub
    Private Sub picVetro5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro5.MouseDown
        VetroIndex = 5
    End Sub
    Private Sub picVetro6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro6.MouseDown
        VetroIndex = 6
    End Sub
    Private Sub picVetro7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro7.MouseDown
        VetroIndex = 7
    End Sub
    Private Sub picVetro8_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro8.MouseDown
        VetroIndex = 8
    End Sub
    Private Sub picVetro9_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro9.MouseDown
        VetroIndex = 9
    End Sub
    Private Sub picVetro10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro10.MouseDown
        VetroIndex = 10
    End Sub
    Private Sub picVetro11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro11.MouseDown
        VetroIndex = 11
    End Sub
    Private Sub picVetro12_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro12.MouseDown
        VetroIndex = 12
    End Sub
    Private Sub picVetro13_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro13.MouseDown
        VetroIndex = 13
    End Sub
    Private Sub picVetro14_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro14.MouseDown
        VetroIndex = 14
    End Sub
    Private Sub picVetro15_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro15.MouseDown
        VetroIndex = 15
    End Sub
    Private Sub picVetro16_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro16.MouseDown
        VetroIndex = 16
    End Sub
    Private Sub picVetro17_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro17.MouseDown
        VetroIndex = 17
    End Sub
    Private Sub picVetro18_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro18.MouseDown
        VetroIndex = 18
    End Sub
    Private Sub picVetro19_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVetro19.MouseDown
        VetroIndex = 19
    End Sub

    ''' <summary>
    ''' Makes the chosen view the only checked one and redraws at once rather than waiting for the
    ''' display timer.
    ''' </summary>
    Private Sub mnuViewByName_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewByName.Click
        mnuViewByName.Checked = True
        mnuViewBySN.Checked = False
        mnuViewByIP.Checked = False
        DisplayVetroStations()
    End Sub

    Private Sub mnuViewBySN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewBySN.Click
        mnuViewBySN.Checked = True
        mnuViewByName.Checked = False
        mnuViewByIP.Checked = False
        DisplayVetroStations()
    End Sub

    ''' <summary>
    ''' End stops the process immediately, without the normal form closing sequence.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click

        End

    End Sub

    Private Sub mnuRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRemove.Click

        Dim Result As Int32

        'Remove the current Vetro clocks configuration from the database (tb4520)
        Result = MsgBox("Are you sure you want to remove the Vetro time clock: " + Vetro(VetroIndex).LogicalName + " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        ' Deletes by the record key held in the slot, not by the slot number. After the reload,
        ' later rows move down a slot, so stations after the removed one change index.
        If Result = MsgBoxResult.Yes Then
            ta4520.DeleteByIdx(Vetro(VetroIndex).Idx)
            GetVetroStations()
            DisplayVetroStations()
        End If

    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAbout.Click

        Dim DlgAbout As DiaAbout

        'Display the about form
        DlgAbout = New DiaAbout
        DlgAbout.ShowDialog()

    End Sub

#End Region

#Region "System Timers"

    ''' <summary>
    ''' Redraws only while Display_F is set; DisplayVetroStations clears it, so each redraw needs
    ''' the flag raised again.
    ''' </summary>
    Private Sub tmrDisplay_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrDisplay.Tick

        'This is disabled during menu display and ending form, or during processing
        If Display_F = True Then
            DisplayVetroStations()
        End If

    End Sub

    'EE Time Transfer
    ' This timer checks every second if it is time to Transfer time to the Vetro Time clocks.
    ' The system checks the 4100 to see if (AM/PM) is within a certain range.
    Private Sub tmrTime_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrTime.Tick

        Static StartingValue As Integer = 0
        Dim SystemTableAdapter As dstpDataTableAdapters.tblSystemTableAdapter
        ' A new table adapter is made on every tick, though it is used only when a sync is due.
        SystemTableAdapter = New dstpDataTableAdapters.tblSystemTableAdapter()

        ' TxTime_F is a one-shot request cleared before sending, so an exception part way through
        ' is reported once and the remaining stations are not retried on the next tick.
        If TxTime_F = True Then
            TxTime_F = False
            StartingValue = 0
            Try
                For i = 0 To 19
                    If Vetro(i).Connected = True Then

                        ' The message is "03:", then the current time as 12 digits (year, month,
                        ' day, 24-hour hour, minute), then "+1" or "+0" from GetAMPM: 17 ASCII
                        ' bytes in all. It is rebuilt per station, so each gets the time at its
                        ' own send.
                        Dim msg As String = "03:" & Format(Now, "yyyyMMddHHmm")
                        If SystemTableAdapter.GetAMPM Then
                            msg = msg & "+1"
                        Else
                            msg = msg & "+0"
                        End If

                        ' The following is used to notify the Vetro clock that a DateTimeSync is due
                        Dim sendBuffP As [Byte]() = System.Text.Encoding.ASCII.GetBytes(msg)
                        ' The existing endpoint's address is set, then a new endpoint on port
                        ' 30304 replaces it, so VetroUDP.EP must already exist before the first
                        ' sync. Each connected station gets its own unicast datagram.
                        VetroUDP.EP.Address = System.Net.IPAddress.Parse(Vetro(i).IPAddress)
                        VetroUDP.EP = New System.Net.IPEndPoint(VetroUDP.EP.Address, 30304)
                        VetroUDP.UDPClient.Send(sendBuffP, sendBuffP.Length, VetroUDP.EP)
                    End If
                Next i
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
#End Region

#Region "USB - Data Exchange"

    ''' <summary>
    ''' Exports every employee profile to a text file on the USB drive for the selected station,
    ''' then shows the transfer steps. The file name is built from the drive root and the station
    ''' label: drive "E:\" and SerialNumber "12345" give "E:\V12345.TPS". File.CreateText overwrites
    ''' any existing file.
    ''' </summary>
    Private Sub mnuUSBTransferSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUSBTransferSetup.Click

        Dim VetroDrive As String
        Dim PIN As String
        Dim InputBuff As String
        Dim ID As Integer
        Dim Name As String
        Dim UserStatus As String
        Dim Result As Int32

        Dim TPS As String

        Dim writer As StreamWriter
        Dim TransferSteps As DiaUSBSteps

        'Find the USB drive for the Vetro clocks
        '  The view function displays the drive letter if available.
        '  If the drive is not found then this is a manufacturing feature only

        VetroDrive = tpGetVetroDrive()
        ' An empty string from tpGetVetroDrive means no drive held the marker file, so nothing is
        ' written.
        If VetroDrive = "" Then
            MsgBox("A ZalvaRex USB drive was not found." + vbNewLine + vbNewLine + _
                   "Insert the ZalvaRex USB drive and try again.", MsgBoxStyle.Information)
            Exit Sub
        End If

        TPS = VetroDrive + "V" + Vetro(VetroIndex).SerialNumber + ".TPS"
        writer = File.CreateText(TPS)


        taProfile.Fill(dsData.tblProfile)
        dtProfile = dsData.tblProfile

        ' With no profile rows, the file is left empty, without even the trailer line.
        If dtProfile.Rows.Count > 0 Then
            For i = 0 To dtProfile.Rows.Count - 1
                With dtProfile.Rows(i)

                    ' A null UserID lets the user skip the row or stop; stopping closes the file
                    ' with the lines written so far.
                    If IsDBNull(.Item("UserID")) Then
                        Result = MsgBox("The User ID for employee:" & vbNewLine & vbNewLine & _
                                .Item("NameDisplay") & vbNewLine & vbNewLine & _
                                "Is invalid!" & vbNewLine & vbNewLine & _
                                "Do you want skip this employee and continue?", _
                                MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                        If Result = MsgBoxResult.No Then
                            writer.Close()
                            Exit Sub
                        End If
                    Else

                        ID = dtProfile.Rows(i).Item("UserID")
                        Name = dtProfile.Rows(i).Item("NameDisplay")
                        PIN = dtProfile.Rows(i).Item("iButton")
                        ' A 12-character iButton value is wrapped with iButtonCS in front and
                        ' iButtonFamily behind. A 16-character value is kept as is, and any other
                        ' length goes on to the length check below.
                        Select Case PIN.Length
                            Case 12
                                PIN = .Item("iButtonCS") & PIN & .Item("iButtonFamily")

                            Case 16

                        End Select

                        ' A blank or all-space value becomes sixteen zeros, which passes the
                        ' length check.
                        If PIN.Trim = "" Then
                            PIN = "0000000000000000"
                        End If

                        ' UserStatus is "1" for enabled IDs and "0" otherwise. A written line
                        ' looks like 1,0007,<16-character PIN>,"Ann" with the name padded to 20
                        ' characters inside the quotes. PadLeft and PadRight never shorten, so IDs
                        ' over 4 digits and names over 20 characters are written in full.
                        If .Item("IDEnable") Then
                            UserStatus = "1"
                        Else
                            UserStatus = "0"
                        End If

                        ' Any PIN that is not exactly 16 characters is either skipped with
                        ' Continue For or ends the export on No. This includes a 12-character
                        ' value whose check and family fields do not add four characters.
                        If PIN.Length <> 16 Then
                            Result = MsgBox("The iButton Number for employee:" & vbNewLine & vbNewLine & _
                                                        .Item("NameDisplay") & vbNewLine & vbNewLine & _
                                                        "Is invalid!" & vbNewLine & vbNewLine & _
                                                        "Do you want skip this employee and continue?", _
                                                        MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                            If Result = MsgBoxResult.No Then
                                writer.Close()
                                Exit Sub
                            End If
                            Continue For
                        End If

                        'Write the users entry
                        writer.WriteLine(UserStatus + "," + ID.ToString.PadLeft(4, "0") + "," + _
                            PIN + ",""" + Name.PadRight(20, " ") + """")

                    End If
                End With
            Next

            ' Trailer after all employees: "99:Y" padded to 46 characters. WriteLine adds its own
            ' line end after the embedded vbNewLine, so an empty line follows it.
            InputBuff = "99:Y"
            InputBuff = InputBuff.PadRight(46, " ") + vbNewLine
            writer.WriteLine(InputBuff)
        End If

        ' Closing flushes the file before the user is shown the steps for taking the drive to the
        ' clock.
        writer.Close()

        'Show the Vetro startup steps
        TransferSteps = New DiaUSBSteps
        TransferSteps.ShowDialog()

    End Sub

    ''' <summary>
    ''' Returns the root of the first logical drive, in the order GetLogicalDrives lists them, that
    ''' holds the marker file checked here, or "" when none does. Errors from a single drive, such
    ''' as one that is not ready, are swallowed so the scan goes on.
    ''' </summary>
    Function tpGetVetroDrive() As String

        Dim VetroDrive As String
        Dim myDrives As String()

        'Query the system drives to see if the drive is present
        tpGetVetroDrive = ""
        myDrives = Directory.GetLogicalDrives()

        tpGetVetroDrive = ""
        For i = 0 To myDrives.GetUpperBound(0)
            Try
                VetroDrive = myDrives(i)
                If File.Exists(VetroDrive + "V4520") = True Then
                    tpGetVetroDrive = VetroDrive
                    Exit For
                End If
            Catch
            End Try
        Next


    End Function

#End Region

#Region "Manufacturing"

    Private Sub mnuSetDateTime_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSetDateTime.Click

        Dim DlgVetroDateTime As DiaDateTime

        DlgVetroDateTime = New DiaDateTime
        DlgVetroDateTime.ShowDialog()

    End Sub

    Private Sub mnuSetClockName_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSetClockName.Click

        Dim dlgSetLogicalName As DiaSetLogicalName

        dlgSetLogicalName = New DiaSetLogicalName

        ' Renaming needs a live connection to the selected station; afterwards the slots are
        ' reloaded so the new name shows.
        If Vetro(VetroIndex).Connected = True Then
            dlgSetLogicalName.ShowDialog()
            GetVetroStations()
            DisplayVetroStations()
        Else
            MsgBox("This function can not be performed until there is an established network connection to the clock.", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub mnuSetPassword_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSetPassword.Click

        Dim dlgSetAdminPassword As DiaSetAdminPassword

        dlgSetAdminPassword = New DiaSetAdminPassword

        ' Same connection gate and reload as the rename command.
        If Vetro(VetroIndex).Connected = True Then
            dlgSetAdminPassword.ShowDialog()
            GetVetroStations()
            DisplayVetroStations()
        Else
            MsgBox("This function can not be performed until there is an established network connection to the clock.", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub mnuGetTransactions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGetTransactions.Click

        Dim DlgVetroTrans As DiaNetGetTransactions

        DlgVetroTrans = New DiaNetGetTransactions

        ' Transactions are fetched only from a connected station, and no reload follows.
        If Vetro(VetroIndex).Connected = True Then
            DlgVetroTrans.ShowDialog()
        Else
            MsgBox("This function can not be performed until there is an established network connection to the clock.", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub mnuTransferChanges_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTransferChanges.Click

        Dim DlgProgress As FrmProgress

        ' WinForms timers keep ticking while a modal dialog runs, so the three timers are stopped
        ' to keep redraws, time syncs and transaction checks out of the transfer. They restart
        ' whatever the dialog's outcome.
        tmrCheckTrans.Enabled = False
        tmrTime.Enabled = False
        tmrDisplay.Enabled = False

        DlgProgress = New FrmProgress
        DlgProgress.ShowDialog()

        tmrTime.Enabled = True
        tmrDisplay.Enabled = True
        tmrCheckTrans.Enabled = True

    End Sub

#End Region

#Region "Network Timers"

    ''' <summary>
    ''' The tick only raises TimeOut_F; it neither stops this timer nor clears the flag.
    ''' </summary>
    Private Sub tmrAckTimeOut_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAckTimeOut.Tick

        TimeOut_F = True

    End Sub

#End Region

#Region "Menu - Station Setup"

    ''' <summary>
    ''' Only an OK result shows the USB steps and reloads the slots; any other result changes
    ''' nothing here.
    ''' </summary>
    Private Sub mnuChangeSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuChangeSettings.Click

        Dim ChangeSettings As DiaUSBChangeSettings

        ChangeSettings = New DiaUSBChangeSettings
        ChangeSettings.ShowDialog()

        'Copy the information from the 4520 Data Base to the Vetro Structure
        If ChangeSettings.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim TransferSteps As New DiaUSBSteps
            TransferSteps.ShowDialog()
            GetVetroStations()
            DisplayVetroStations()
        End If
    End Sub

    Private Sub mnuProduction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuProduction.Click

        Dim DlgProduction As DiaProduction

        DlgProduction = New DiaProduction

        DlgProduction.ShowDialog()

    End Sub

    ''' <summary>
    ''' Runs the new-station wizard as a chain of modal steps joined by GoTo labels, with each
    ''' step's DialogResult picking the next. Cancel always jumps to Done, Retry steps back one
    ''' stage, and any result not listed falls through to the next step. tmrCheckTrans is kept off
    ''' for the whole wizard.
    ''' </summary>
    Private Sub mnuNewStationWizard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNewStationWizard.Click

        Dim WizIntro As WizIntro
        Dim WizGetNewStation As WizGetNewStation
        Dim WizNewStationSteps As WizNewStationSteps
        Dim WizEthernet As WizEthernet
        Dim WizFinish As WizFinish

        Dim DResult As DialogResult

        tmrCheckTrans.Enabled = False

        'Step 1: intro - ID Device
NewStation:

        'Display the Introduction
        WizIntro = New WizIntro
        WizIntro.ShowDialog()

        If WizIntro.DialogResult = Windows.Forms.DialogResult.Cancel Then GoTo Done

        'Step 2: Get New Station (Walk through USB steps)
IDClock:
        tmrCheckTrans.Enabled = False
        WizGetNewStation = New WizGetNewStation
        WizGetNewStation.ShowDialog()

        DResult = WizGetNewStation.DialogResult

        Select Case DResult
            Case Windows.Forms.DialogResult.Retry
                GoTo NewStation
            Case Windows.Forms.DialogResult.Cancel
                GoTo Done
        End Select

        'Step 3: setup the stations network info
SetupNet:
        tmrCheckTrans.Enabled = False
        WizEthernet = New WizEthernet
        WizEthernet.ShowDialog()


        ' From the network step, Yes skips the send step and goes straight to Finish, Abort shows
        ' the network step again, and OK falls through to SaveID.
        Select Case WizEthernet.DialogResult
            Case Windows.Forms.DialogResult.OK
                'Go to the next task
            Case Windows.Forms.DialogResult.Cancel
                GoTo Done
            Case Windows.Forms.DialogResult.Retry
                GoTo IDClock
            Case Windows.Forms.DialogResult.Yes
                GoTo Finish
            Case Windows.Forms.DialogResult.Abort
                GoTo SetupNet
        End Select


        'Step 4: Send the new station setup & Admin info to the Vetro Station
SaveID:
        tmrCheckTrans.Enabled = False
        WizNewStationSteps = New WizNewStationSteps
        WizNewStationSteps.ShowDialog()

        Select Case WizNewStationSteps.DialogResult
            Case Windows.Forms.DialogResult.OK
            Case Windows.Forms.DialogResult.Cancel
                GoTo Done
            Case Windows.Forms.DialogResult.Retry
                GoTo SetupNet
        End Select

        'Step5: Finished - transition device to normal comm
Finish:
        tmrCheckTrans.Enabled = False
        WizFinish = New WizFinish
        WizFinish.ShowDialog()

        ' Any result but Cancel reloads and redraws the slots so the new station appears, and
        ' starts tmrSync with a 1000 ms interval.
        Select Case WizFinish.DialogResult
            Case Windows.Forms.DialogResult.Cancel

            Case Else
                GetVetroStations()
                DisplayVetroStations()
                tmrSync.Enabled = True
                tmrSync.Interval = 1000
        End Select

        'Exit the wizard - reenable the check for transactions from the clock
Done:
        ' Reached on every exit, including cancel. Transaction checks resume, and a discovery
        ' datagram is sent to My.Settings.DiscoveryAddress on port 30303, a different port from
        ' the 30304 used for time sync.
        tmrCheckTrans.Enabled = True

        Dim sendBuff As [Byte]() = System.Text.Encoding.ASCII.GetBytes("Discovery: Who is out there?")
        GlobalUDP.UDPClient.Send(sendBuff, sendBuff.Length, New System.Net.IPEndPoint(System.Net.IPAddress.Parse(My.Settings.DiscoveryAddress), 30303))

    End Sub

#End Region

End Class
