' Manages up to 20 clock records held in the Vetro array, reached through menu, timer and dialog
' handlers. The USB actions look for a removable drive that holds a marker file, write one setup
' file per visible clock to it, and then hand off to dialogs. The network actions send short ASCII
' commands over UDP to port 30304 for each visible, Ethernet-enabled clock. Each send is followed
' by a message-loop spin that ends when an acknowledgement flag or TimeOut_F turns True, and the
' outcome marks the clock Connected or not. tmrSync and tmrCheckTrans share Polling_F, so only one
' of them polls at a time. Other handlers start or activate the updater process, detect a second
' running copy, and replay lines from the failed-transaction file.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Text
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class frmVetroComm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' After the confirmation dialog returns OK, it writes one employee setup file per visible
    ''' clock to the marker drive and then opens the transfer dialog. Each file holds one "1,"
    ''' record per valid employee and ends with a padded "99:Y" line.
    ''' </summary>
    Private Sub mnuUSBAllSetupTransfer_Click(sender As System.Object, e As System.EventArgs) Handles mnuUSBAllSetupTransfer.Click
        Dim myMsg As New DiaUSBTransferAllMsg

        myMsg.ShowDialog()

        If myMsg.DialogResult <> DialogResult.OK Then
            Exit Sub
        End If

        'Load a string with all valid drive letters in the system 
        Dim strDrives() As String
        ' GetLogicalDrives returns roots that already end in a backslash, such as "E:\", so file
        ' names are appended directly to each root.
        strDrives = Directory.GetLogicalDrives()
        Dim sTmp As String = ""

        Dim i As Integer
        Dim blFirst As Boolean = False

        ' Drives are scanned in order and the scan stops at the first removable drive holding the
        ' marker file, so sTmp then holds that root and serves as the folder for every file
        ' written below. An exception while checking one drive is swallowed and the scan moves on.
        For i = 0 To strDrives.GetUpperBound(0)
            Try
                sTmp = strDrives(i)
                If isRemoveableDrive(sTmp) Then
                    If File.Exists(sTmp & "V4520") Then
                        blFirst = True
                        Exit For
                    End If
                End If
            Catch
            End Try
        Next

        ' When no drive qualifies, sTmp still holds the last root examined, so this check must
        ' come before any file is created.
        If blFirst = False Then
            MsgBox("No Vetro enabled USB drive was found!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Load all employee profiles.
        taProfile.Fill(dsData.tblProfile)
        ' An empty profile table stops the transfer before any setup file exists on the drive.
        dtProfile = dsData.tblProfile

        If dtProfile.Rows.Count <= 0 Then
            MsgBox("There are no active employees setup in ZalvaRex Central to transfer to the clocks.", vbInformation)
            Exit Sub
        End If

        ' Slots 0 to 19 are the fixed clock positions, and only visible ones get a file. The path
        ' is the drive root, "V", the serial number and ".TPS", so serial 123 on E:\ gives
        ' E:\V123.TPS. CreateText replaces any file already at that path.
        For i = 0 To 19
            If Vetro(i).Visible Then
                Dim sFilePath As String = sTmp & "V" & Vetro(i).SerialNumber & ".TPS"


                Dim sw As StreamWriter = File.CreateText(sFilePath)
                Dim response As Integer

                Dim lngUserID As Integer
                Dim sNameDisplay As String
                Dim sIButton As String

                Dim j As Integer

                For j = 0 To dtProfile.Rows.Count - 1
                    With dtProfile.Rows(j)
                        ' For a null UserID, answering No closes and deletes only this clock's
                        ' partial file and aborts the rest. Files already finished for earlier
                        ' clocks stay on the drive. Answering Yes skips the employee with no line
                        ' written.
                        If IsDBNull(.Item("UserID")) Then
                            response = MsgBox("The User ID for employee:" & vbCrLf & vbCrLf & .Item("NameDisplay") & vbCrLf & vbCrLf & "Is invalid!" & vbCrLf & vbCrLf & "Do you want skip this employee and continue?", vbYesNo + MsgBoxStyle.Question)
                            If response = vbNo Then
                                'Close streamwriter and and delete this setup file.
                                sw.Close()
                                File.Delete(sFilePath)
                                Exit Sub
                            End If
                        Else
                            lngUserID = dtProfile.Rows(j).Item("UserID")
                            sNameDisplay = dtProfile.Rows(j).Item("NameDisplay")
                            sIButton = dtProfile.Rows(j).Item("iButton")
                            ' A 12-character iButton value gets iButtonCS in front and
                            ' iButtonFamily behind, and a blank value becomes sixteen zeros.
                            ' Whatever results must be exactly 16 characters long or the employee
                            ' is rejected.
                            If sIButton.Length = 12 Then
                                sIButton = .Item("iButtonCS") & sIButton & .Item("iButtonFamily")
                            End If
                            If sIButton.Trim = "" Then sIButton = "0000000000000000"
                            If sIButton.Length <> 16 Then
                                response = MsgBox("The iButton Number for employee:" & vbCrLf & vbCrLf & .Item("NameDisplay") & vbCrLf & vbCrLf & "Is invalid!" & vbCrLf & vbCrLf & "Do you want skip this employee and continue?", vbYesNo + MsgBoxStyle.Question)
                                If response = vbNo Then
                                    'Close streamwriter and and delete this setup file.
                                    sw.Close()
                                    File.Delete(sFilePath)
                                    Exit Sub
                                End If
                                ' Reached only when the user chose to skip, so the invalid
                                ' employee gets no record in the file.
                                Continue For
                            End If
                            ' Record layout is "1,", then the UserID left-padded with zeros to 4
                            ' digits, then a comma and the 16-character iButton. After another
                            ' comma comes the display name in double quotes, right-padded with
                            ' spaces to 20. For example, UserID 7 and name "Ann" give
                            ' 1,0007,<iButton>,"Ann" followed by 17 spaces. Longer IDs or names
                            ' are written in full, not cut.
                            sw.WriteLine("1," & lngUserID.ToString.PadLeft(4, "0") & "," & sIButton & ",""" & sNameDisplay.PadRight(20, " ") & """")
                        End If
                    End With
                Next

                ' Each file ends with "99:Y" padded with spaces to 46 characters.
                Dim sLine As String = "99:Y"
                sLine = sLine.PadRight(46, " ")
                sw.WriteLine(sLine)

                ' Closing flushes the writer; the next visible clock then gets its own new file.
                sw.Close()

            End If
        Next

        'Launch dialog to transfer all setups to all clocks.
        Dim myAllSetupTransfer As New DiaUSBAllTransfers

        ' Opens only after every visible clock's file has been written and closed.
        myAllSetupTransfer.ShowDialog()

    End Sub

    ''' <summary>
    ''' After the date/time dialog closes, the clock list is reloaded and redrawn, then
    ''' SetDateTimeSync runs.
    ''' </summary>
    Private Sub mnuDateTimeSettings_Click(sender As System.Object, e As System.EventArgs) Handles mnuDateTimeSettings.Click
        'dates and time on all clocks....

        Dim myDateTime As New FrmAllDateTime

        myDateTime.ShowDialog()

        GetVetroStations()
        DisplayVetroStations()

        'Reset the internal syncial clock
        SetDateTimeSync()

    End Sub

    Private Sub mnuMain_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuMain.ItemClicked

    End Sub

    ''' <summary>
    ''' Set while the sync or the transaction poll waits for a clock: the wait runs the message
    ''' loop, and a tick of either inside it would reset the shared acknowledgement timer.
    ''' </summary>
    Private Polling_F As Boolean

    ''' <summary>
    ''' Sends each visible, Ethernet-enabled clock a "03:" command carrying the current local time
    ''' and waits up to 5 seconds for Ack80_F. The command is "03:", a 12-digit yyyyMMddHHmm stamp,
    ''' and "+1" or "+0" from GetAMPM, 17 characters in all. The outcome of each wait sets that
    ''' clock's Connected state.
    ''' </summary>
    Private Sub tmrSync_Tick(sender As System.Object, e As System.EventArgs) Handles tmrSync.Tick
        'Synchronize all stations with the server time.
        If Polling_F Then Exit Sub
        ' Set before the first send and cleared only after the last clock, so tmrCheckTrans ticks
        ' that arrive during the DoEvents waits return at once.
        Polling_F = True
        Dim taSystem As New dstpDataTableAdapters.tblSystemTableAdapter

        Dim sXmit As String
        Dim Msg() As Byte


        Dim i As Integer

        For i = 0 To 19
            If Vetro(i).Visible Then
                Try
                    ' Continue For inside the Try still moves to the next slot; clocks without
                    ' Ethernet keep their Connected value unchanged.
                    If Vetro(i).Ethernet_Enabled = False Then Continue For
                    'Send a cmd=3 message
                    Ack80_F = False
                    sXmit = "03:" & Format(Now, "yyyyMMddHHmm")
                    If taSystem.GetAMPM Then
                        sXmit &= "+1"
                    Else
                        sXmit &= "+0"
                    End If


                    'Encode the String str into a byte array.
                    Msg = Encoding.ASCII.GetBytes(sXmit)
                    'Send the message to the server.
                    VetroUDP.EP.Address = IPAddress.Parse(Vetro(i).IPAddress)
                    ' The endpoint is rebuilt from each clock's IPAddress with port 30304 before
                    ' every send. If IPAddress.Parse fails, the Catch below skips that clock.
                    VetroUDP.EP = New IPEndPoint(VetroUDP.EP.Address, 30304)
                    VetroUDP.UDPClient.Send(Msg, Msg.Length, VetroUDP.EP)
                    'Check for timeout when polling for transactions
                    TimeOut_F = False
                    ' The acknowledgement timer gets 5000 ms per clock and is shared with the
                    ' transaction poll, which sets its own intervals.
                    tmrAckTimeOut.Interval = 5000
                    tmrAckTimeOut.Enabled = True
                    ' Ack80_F and TimeOut_F are both cleared before the send, so a flag left from
                    ' the previous clock cannot end this wait. The wait ends on the
                    ' acknowledgement or after the 5-second timer. DoEvents keeps the message loop
                    ' running, so menu clicks can run inside this loop; Polling_F keeps out the
                    ' two polling timers.
                    Do While Ack80_F = False And TimeOut_F = False
                        Application.DoEvents()
                    Loop
                    ' Stopped as soon as the wait ends, whichever flag ended it.
                    tmrAckTimeOut.Enabled = False
                    Cursor.Current = Cursors.Default
                    ' A timeout marks the clock disconnected and an acknowledgement marks it
                    ' connected. When both flags are True, TimeOut_F decides.
                    If TimeOut_F Then
                        Vetro(i).Connected = False
                    Else
                        Vetro(i).Connected = True
                    End If
                    ' Reapplies the sync timer's interval and enabled state from TxTime_Interval
                    ' and TxTime_Enabled after each clock.
                    tmrSync.Interval = TxTime_Interval
                    tmrSync.Enabled = TxTime_Enabled
                    ' Redrawn after each clock, so status changes show while the loop is still
                    ' running.
                    DisplayVetroStations()
                Catch ex As Exception

                End Try
            End If
        Next
        Polling_F = False

    End Sub

    Private Sub mnuUSBNetworkSettings_Click(sender As System.Object, e As System.EventArgs) Handles mnuUSBNetworkSettings.Click
        '=================================================================================================================
        'NETWORK SETTINGS
        '=================================================================================================================


        'Load the setup files from the removeable drive to Vetro record.
        Dim frmNetworkSettings As New DiaUSBNetwork
        frmNetworkSettings.ShowDialog()
        If frmNetworkSettings.DialogResult <> DialogResult.OK Then
            Exit Sub
        End If


        Dim frmSteps As New DiaUSBSteps
        frmSteps.ShowDialog()

        'Reload Vetro stations and make sure that connection is established.
        GetVetroStations()
        DisplayVetroStations()

    End Sub

    Private Sub mnuNetGetUserSetup_Click(sender As System.Object, e As System.EventArgs) Handles mnuNetGetUserSetup.Click
        ' The transaction, time and display timers are stopped while the dialog can be open, and
        ' all three are turned back on afterwards whether or not it was shown.
        tmrCheckTrans.Enabled = False
        tmrTime.Enabled = False
        tmrDisplay.Enabled = False
        Dim frmNetXFerAllUsers As New diaNetGetUserSetup
        ' The dialog is shown only for the selected clock (VetroIndex) and only when it is marked
        ' Connected.
        If Vetro(VetroIndex).Connected Then
            frmNetXFerAllUsers.ShowDialog()
        Else
            MsgBox("This function can not be performed until there is an established network connection to the clock.", MsgBoxStyle.Information)
        End If
        tmrTime.Enabled = True
        tmrDisplay.Enabled = True
        tmrCheckTrans.Enabled = True
    End Sub

    Private Sub mnuUSBImportData_Click(sender As System.Object, e As System.EventArgs) Handles mnuUSBImportData.Click
        '=================================================================================================================
        'Retrieve ZalvaRex Transactions from a vetro
        '=================================================================================================================


        'Load the setup files from the removeable drive to Vetro record.
        Dim frmStationReset As New DiaUSBImportData
        frmStationReset.ShowDialog()

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        tpMod.minToTray.restore(Me, e)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Same flow as the network settings item: stop on a result other than OK, run the steps
    ''' dialog, then reload and redraw the clocks.
    ''' </summary>
    Private Sub mnuUSBResetNew_Click(sender As System.Object, e As System.EventArgs) Handles mnuUSBResetNew.Click
        '=================================================================================================================
        'NEW STATION / SETTINGS WIZARD
        '=================================================================================================================


        'Load the setup files from the removeable drive to Vetro record.
        Dim frmNewStation As New DiaUSBResetNew
        frmNewStation.ShowDialog()
        If frmNewStation.DialogResult <> DialogResult.OK Then
            Exit Sub
        End If

        Dim frmSteps As New DiaUSBSteps
        frmSteps.ShowDialog()

        'Reload Vetro stations and make sure that connection is established.
        GetVetroStations()
        DisplayVetroStations()

    End Sub


    Private Sub mnuNetResetNew_Click(sender As System.Object, e As System.EventArgs) Handles mnuNetResetNew.Click
        '=================================================================================================================
        'OLD NETWORK TRANSACTIONS (days=1-15/all)
        '=================================================================================================================

        If Vetro(VetroIndex).Connected = False Then
            MsgBox("This function can not be performed until there is an established network connection to the clock.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim frmStationOldTrans As New DiaOldTransactions

        frmStationOldTrans.ShowDialog()
    End Sub

    Private Sub tmrUpdateChecker_Tick(sender As System.Object, e As System.EventArgs) Handles tmrUpdateChecker.Tick
        ' The timer disables itself first, so the automatic update check runs once per enable.
        tmrUpdateChecker.Enabled = False
        tpAutoCheckForUpdates()
    End Sub

    ''' <summary>
    ''' Starts the updater from the startup folder with "/silent". When a process with the updater's
    ''' name already exists, that process is activated instead of starting another. Launch failure
    ''' shows a message, and any other exception is ignored.
    ''' </summary>
    Public Function tpAutoCheckForUpdates() As Boolean
        Dim startpath As String
        Dim proc As ProcessStartInfo = New ProcessStartInfo
        Dim allProcess() As Process
        Dim processesByName() As Process
        Dim i As Integer
        Dim P As Integer

        Try

            startpath = System.Windows.Forms.Application.StartupPath
            proc.FileName = startpath & "\ZalvaRexVetroUpdater.exe"
            proc.Arguments = "/silent"

            processesByName = Process.GetProcessesByName("ZalvaRexVetroUpdater")

            If processesByName.Length > 0 Then
                allProcess = Process.GetProcesses
                For i = 0 To allProcess.GetUpperBound(0)
                    ' The first process in the full list with the updater's name supplies the id
                    ' that AppActivate brings forward.
                    If allProcess(i).ProcessName = "ZalvaRexVetroUpdater" Then
                        P = allProcess(i).Id
                        Exit For
                    End If
                Next
                AppActivate(P)
            Else
                Try
                    Process.Start(proc)
                Catch ex As Exception
                    MsgBox("Failed to launch ZalvaRex PrineLia Updater." & vbCrLf & vbCrLf & "Check to make sure that ZalvaRex PrineLia Updater is installed on this computer.", MsgBoxStyle.Exclamation)
                End Try
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Same lookup as tpAutoCheckForUpdates, but a new updater is started with "/checknow"; the
    ''' Updates menu calls this one.
    ''' </summary>
    Public Function tpCheckForUpdates() As Boolean
        Dim startpath As String
        Dim proc As ProcessStartInfo = New ProcessStartInfo
        Dim allProcess() As Process
        Dim processesByName() As Process
        Dim i As Integer
        Dim P As Integer

        Try

            startpath = System.Windows.Forms.Application.StartupPath
            proc.FileName = startpath & "\ZalvaRexVetroUpdater.exe"
            proc.Arguments = "/checknow"

            processesByName = Process.GetProcessesByName("ZalvaRexVetroUpdater")

            If processesByName.Length > 0 Then
                allProcess = Process.GetProcesses
                For i = 0 To allProcess.GetUpperBound(0)
                    If allProcess(i).ProcessName = "ZalvaRexVetroUpdater" Then
                        P = allProcess(i).Id
                        Exit For
                    End If
                Next
                AppActivate(P)
            Else
                Try
                    Process.Start(proc)
                Catch ex As Exception
                    MsgBox("Failed to launch ZalvaRex PrineLia Updater." & vbCrLf & vbCrLf & "Check to make sure that ZalvaRex PrineLia Updater is installed on this computer.", MsgBoxStyle.Exclamation)
                End Try
            End If
        Catch ex As Exception

        End Try
    End Function

    Public Sub CheckForExistingInstance()
        ' A count above one means another process shares this executable's process name. The
        ' message is shown and Application.Exit is requested.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MessageBox.Show("This application is already running.", "Multiple Instances are not allowed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Returns True at the first process named "evroDex" whose id differs from this process. The
    ''' message is shown only when AppRun is True. Returns False when none is found or when
    ''' enumeration throws.
    ''' </summary>
    Public Function CheckIfAlreadyRunning(AppRun As Boolean) As Boolean

        Dim allProcess() As Process
        Dim processesByName() As Process
        Dim i As Integer

        Try

            processesByName = Process.GetProcessesByName("evroDex")

            If processesByName.Length > 0 Then
                allProcess = Process.GetProcesses
                For i = 0 To allProcess.GetUpperBound(0)
                    ' This program's own process is not another copy.
                    If allProcess(i).ProcessName = "evroDex" AndAlso allProcess(i).Id <> Process.GetCurrentProcess.Id Then
                        If AppRun Then
                            'the application is already running on this computer.
                            MsgBox("The Vetro Data Manager is already running!" & vbCrLf & vbCrLf & "Double click the Vetro Data Manager icon in the Windows task bar.", MsgBoxStyle.Information)
                        End If
                        Return True
                    End If
                Next
            End If
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

    Private Sub mnuHelpLink_Click(sender As System.Object, e As System.EventArgs) Handles mnuHelpLink.Click

        Dim hlpLink As String = tpVetroMod.tpAppPath.Root & "\Help\index.htm"

        Try
            ' Starting a path to an .htm file opens it with the shell's default handler for that
            ' file type. Any failure shows the full path that was tried.
            System.Diagnostics.Process.Start(hlpLink)
        Catch ex As Exception
            MsgBox("Error opening the file: " & vbCrLf & vbCrLf & hlpLink, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub mnuUpdates_Click(sender As System.Object, e As System.EventArgs) Handles mnuUpdates.Click
        tpCheckForUpdates()
    End Sub

    Private Sub tmrThread_Tick(sender As System.Object, e As System.EventArgs) Handles tmrThread.Tick
        ' Starts the UDP server thread, disables this timer, waits 250 ms on the UI thread, and
        ' only then enables tmrCheckTrans, so transaction polling begins after the thread start.
        thdUDPServer.Start()
        tmrThread.Enabled = False
        System.Threading.Thread.Sleep(250)
        tmrCheckTrans.Enabled = True
    End Sub

    Private Sub mnuAsciiOutput_Click(sender As System.Object, e As System.EventArgs) Handles mnuAsciiOutput.Click
        '=================================================================================================================
        'Retrieve ZalvaRex Transactions from a vetro
        '=================================================================================================================


        'Load the setup files from the removeable drive to Vetro record.
        Dim dlgData As New DiaAsciiFile
        dlgData.ShowDialog()
    End Sub

    Private Sub cmnuRightClick_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles cmnuRightClick.Opening
        ' The menu state mirrors the selected clock's Ethernet_Enabled: the disable item is
        ' checked when Ethernet is off, and the network functions submenu is enabled only when it
        ' is on.
        If Vetro(VetroIndex).Ethernet_Enabled Then
            mnuDisNetwork.Checked = False
            mnuNetworkFunctions.Enabled = True
        Else
            mnuDisNetwork.Checked = True
            mnuNetworkFunctions.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the failed-transaction count from FailedTrans.TPD, then polls each visible,
    ''' Ethernet-enabled clock. It sends "46:" and waits up to 5 seconds for Ack73_F. If that answer
    ''' arrives, it sends "42:" and waits for up to tpNoTrans Ack71_F acknowledgements of 10 seconds
    ''' each.
    ''' </summary>
    Private Sub tmrCheckTrans_Tick(sender As System.Object, e As System.EventArgs) Handles tmrCheckTrans.Tick
        '
        '7.28.2010
        '
        'Check that failed transactions are in sync.
        '1.Read failed transactions file.
        If Polling_F Then Exit Sub
        Polling_F = True

        tpFailedNetTransCount = 0

        Dim arrFailedTrans As String()

        If File.Exists(tpDataPath.Root & "\Vetro\FailedTrans.TPD") Then
            arrFailedTrans = System.IO.File.ReadAllLines(tpDataPath.Root & "\Vetro\FailedTrans.TPD")
            ' The count equals the number of lines: 3 lines give upper bound 2, plus 1, which is
            ' 3. An empty file gives an empty array, with upper bound -1 and a count of 0.
            tpFailedNetTransCount = arrFailedTrans.GetUpperBound(0) + 1
        Else
            tpFailedNetTransCount = 0
        End If

        ' A nonzero count shows the label and the menu item that replays the file; zero hides
        ' both.
        If tpFailedNetTransCount > 0 Then
            lblFailedNetTrans.Visible = True
            lblFailedNetTrans.Text = tpFailedNetTransCount & " Failed Network Transactions"
            mnuCheckNetworkTrans.Visible = True
        Else
            lblFailedNetTrans.Visible = False
            mnuCheckNetworkTrans.Visible = False
        End If

        Dim i As Integer


        'Check To see if ethernet polling is enabled
        For i = 0 To 19
            If Vetro(i).Visible Then
                Try
                    If Vetro(i).Ethernet_Enabled = False Then Continue For
                    'Ethernet polling is enabled....
                    Ack73_F = False
                    Dim sXmit As String = "46:"
                    'Encode the String str into a byte array.
                    Dim Msg() As Byte = Encoding.ASCII.GetBytes(sXmit)
                    'Send the message to the server.
                    VetroUDP.EP.Address = IPAddress.Parse(Vetro(i).IPAddress)
                    ' Every command goes to port 30304 at the clock's own address; the endpoint is
                    ' rebuilt before each send.
                    VetroUDP.EP = New IPEndPoint(VetroUDP.EP.Address, 30304)
                    VetroUDP.UDPClient.Send(Msg, Msg.Length, VetroUDP.EP)
                    'Check for timeout when polling for transactions
                    TimeOut_F = False
                    tmrAckTimeOut.Interval = 5000
                    tmrAckTimeOut.Enabled = True
                    Do While Ack73_F = False And TimeOut_F = False
                        Application.DoEvents()
                    Loop
                    tmrAckTimeOut.Enabled = False
                    ' Each "46:" timeout adds one to ConnCount. When it passes 3, on the fourth
                    ' counted timeout, it is reset to 0 and UDP_Restart sends a discovery message.
                    If TimeOut_F Then
                        Vetro(i).Connected = False
                        Vetro(i).ConnCount += 1
                        If Vetro(i).ConnCount > 3 Then
                            Vetro(i).ConnCount = 0
                            'Restart UDP client & server receive.
                            UDP_Restart()
                        End If
                    Else
                        Vetro(i).Connected = True
                        ' "42:" is sent only after "46:" was acknowledged.
                        sXmit = "42:"
                        'Encode the String str into a byte array.
                        Dim Msg42() As Byte = Encoding.ASCII.GetBytes(sXmit)
                        'Send the message to the server.
                        VetroUDP.EP.Address = IPAddress.Parse(Vetro(i).IPAddress)
                        VetroUDP.EP = New IPEndPoint(VetroUDP.EP.Address, 30304)
                        VetroUDP.UDPClient.Send(Msg42, Msg42.Length, VetroUDP.EP)
                        'Check for timeout when polling for transactions
                        Dim j As Integer

                        ' Ack71_F is cleared before each wait, so each of the tpNoTrans rounds
                        ' needs a fresh acknowledgement. The first 10-second timeout marks the
                        ' clock disconnected, resets ConnCount and stops the rounds. When
                        ' tpNoTrans is 0 or less, no round runs.
                        For j = 1 To tpNoTrans
                            Ack71_F = False
                            TimeOut_F = False
                            tmrAckTimeOut.Interval = 10000
                            tmrAckTimeOut.Enabled = True
                            Do While Ack71_F = False And TimeOut_F = False
                                Application.DoEvents()
                            Loop
                            tmrAckTimeOut.Enabled = False
                            If TimeOut_F Then
                                Vetro(i).Connected = False
                                Vetro(i).ConnCount = 0
                                Exit For
                            End If
                        Next
                    End If
                Catch ex As Exception

                End Try
            End If
        Next

        'Reset the display variable.
        Display_F = True
        ' Display_F is raised after every pass, and Polling_F is cleared last, which lets tmrSync
        ' run again.
        Polling_F = False

    End Sub

    ''' <summary>
    ''' Sends a fixed discovery text through GlobalUDP to My.Settings.DiscoveryAddress on port
    ''' 30303. The transaction poll calls it after repeated timeouts. A failure shows the exception
    ''' text followed by a connectivity hint.
    ''' </summary>
    Public Sub UDP_Restart()

        Try
            '2.Check to make sure that the server is able to receive data through UDP.
            Dim msg() As Byte = Encoding.ASCII.GetBytes("Discovery: Who is out there?")
            GlobalUDP.UDPClient.Send(msg, msg.Length, New System.Net.IPEndPoint(System.Net.IPAddress.Parse(My.Settings.DiscoveryAddress), 30303))
        Catch ex As Exception
            MsgBox(ex.Message)
            MsgBox("Unable to transmit discovery message.   Check network connectivity and ensure that no other instances of this program are running.")
        End Try
    End Sub

    ''' <summary>
    ''' Same discovery send and error messages as UDP_Restart.
    ''' </summary>
    Private Sub btnRestart_Click(sender As System.Object, e As System.EventArgs)
        Try
            '2.Check to make sure that the server is able to receive data through UDP.
            Dim msg() As Byte = Encoding.ASCII.GetBytes("Discovery: Who is out there?")
            GlobalUDP.UDPClient.Send(msg, msg.Length, New System.Net.IPEndPoint(System.Net.IPAddress.Parse(My.Settings.DiscoveryAddress), 30303))
        Catch ex As Exception
            MsgBox(ex.Message)
            MsgBox("Unable to transmit discovery message.   Check network connectivity and ensure that no other instances of this program are running.")
        End Try

    End Sub

    Private Sub mnuAddClock_Click(sender As System.Object, e As System.EventArgs) Handles mnuAddClock.Click
        'Add a clock manually....
        mnuNewStationWizard.PerformClick()
    End Sub

    Private Sub mnuAddClockManual_Click(sender As System.Object, e As System.EventArgs) Handles mnuAddClockManual.Click
        'Add a clock manually....
        Dim dlgAddClock As New DiaAddClock

        dlgAddClock.ShowDialog()

        ' The clock list is reloaded and redrawn whatever result the dialog returned.
        GetVetroStations()
        DisplayVetroStations()
    End Sub

    Private Sub mnuViewByIP_Click(sender As System.Object, e As System.EventArgs) Handles mnuViewByIP.Click
        ' Only one view mode is checked at a time, and the redraw applies the new mode.
        mnuViewBySN.Checked = False
        mnuViewByName.Checked = False
        mnuViewByIP.Checked = True
        DisplayVetroStations()
    End Sub

    ''' <summary>
    ''' Replays every line of FailedTrans.TPD through RecordVetroTransaction.
    ''' </summary>
    Private Sub mnuCheckNetworkTrans_Click(sender As System.Object, e As System.EventArgs) Handles mnuCheckNetworkTrans.Click
        '6.17.2010
        'Try to collect network transactions.
        Dim sFileName As String = tpDataPath.Root & "\Vetro\FailedTrans.TPD"

        If System.IO.File.Exists(sFileName) Then

            Dim arrFailedTrans As String()
            Dim str As String


            arrFailedTrans = File.ReadAllLines(sFileName)
            'Delete the existing transaction file.
            File.Delete(sFileName)

            For Each str In arrFailedTrans
                RecordVetroTransaction(str)

            Next


            If File.Exists(sFileName) Then
                MsgBox("Attempt to collect failed transactions is complete." & vbCrLf & vbCrLf & "Not all transactions were successfully imported.", vbInformation)
            Else
                MsgBox("All failed transactions were successfully collected.", vbInformation)
            End If
        End If
    End Sub

    Private Sub picVetro0_Click(sender As System.Object, e As System.EventArgs) Handles picVetro0.Click

    End Sub

    ''' <summary>
    ''' A checked item turns Ethernet off for the selected clock and an unchecked one turns it on.
    ''' The same change goes into memory, into the record keyed by "4520-" plus the serial number,
    ''' and into the visibility of that clock's connection label.
    ''' </summary>
    Private Sub mnuDisNetwork_Click(sender As System.Object, e As System.EventArgs) Handles mnuDisNetwork.Click
        'Disable the network polling for this prinelia.
        If mnuDisNetwork.Checked Then
            Vetro(VetroIndex).Ethernet_Enabled = False
            ta4520.ClearEthernetEnabled("4520-" & Vetro(VetroIndex).SerialNumber)
            lblConnLst(VetroIndex).Visible = False
        Else
            Vetro(VetroIndex).Ethernet_Enabled = True
            ta4520.SetEthernetEnabled("4520-" & Vetro(VetroIndex).SerialNumber)
            lblConnLst(VetroIndex).Visible = True
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)
        ' Both the tray helper's restore state and the form's own window state are set to Normal.
        tpMod.minToTray.restoreWindowState = FormWindowState.Normal
        Me.WindowState = FormWindowState.Normal
    End Sub
#Region "UDP Client and Server variables"

#End Region


End Class
