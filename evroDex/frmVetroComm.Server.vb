Imports Microsoft.VisualBasic.ControlChars
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Text
Imports System.Net
Imports System.Net.Sockets

Partial Public Class frmVetroComm
    Inherits System.Windows.Forms.Form

    'Checks for Temp Directory and checks if admin thinks that comm is running
    Public Function CheckforTempAccessFile() As Boolean
        ' Starts as False so that a missing file or any IO error (swallowed by the empty Catch)
        ' reports False. TPDataPath.Root is joined to "Temp" with plain string concatenation, so
        ' Root must already end with a path separator.
        CheckforTempAccessFile = False
        Try
            Dim TmpFolder As String = TPDataPath.Root & "Temp"
            If Not Directory.Exists(TmpFolder) Then
                Directory.CreateDirectory(TmpFolder)
            End If
            Dim TmpFile As String = Path.Combine(TmpFolder, "Vdatamgr.tmp")

            ' The marker file is deleted as it is detected, so only the first call after it
            ' appears returns True. Later calls return False until something creates Vdatamgr.tmp
            ' again.
            If File.Exists(TmpFile) Then
                File.Delete(TmpFile)
                CheckforTempAccessFile = True
            End If
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Loads the single system row and copies the registration fields into tpSysInfo. Returns False
    ''' when the table is empty or one of the four required fields is null.
    ''' </summary>
    Public Function GetRegInfo() As Boolean
        Dim ta As New dsTransCalcTableAdapters.tblSystemTableAdapter
        Dim ds As New dsTransCalc
        ta.Fill(ds.tblSystem)

        With ds.tblSystem
            ' Only the first row is used. An empty table skips everything and falls through to
            ' Return False, leaving tpSysInfo untouched.
            If ds.tblSystem.Rows.Count > 0 Then
                With ds.tblSystem.Rows(0)
                    'Make sure that critical info is there. (First Name, Last Name, City , Country)
                    If IsDBNull(.Item("FirstName")) Or IsDBNull(.Item("LastName")) Or IsDBNull(.Item("City")) Or IsDBNull(.Item("Country")) Then
                        Return False
                    End If
                    ' Only FirstName, LastName, City and Country are checked for nulls before
                    ' these reads. CDate, CStr, CBool and CInt on a DBNull column raise an
                    ' exception, and nothing in this method catches it.
                    tpSysInfo.RegDate = CDate(.Item("RegistrationDate"))          'Registration Date
                    tpSysInfo.FirstName = CStr(.Item("FirstName"))          'First Name
                    tpSysInfo.LastName = CStr(.Item("LastName"))            'Last Name
                    tpSysInfo.Company = CStr(.Item("Company"))              'Company
                    tpSysInfo.Address1 = CStr(.Item("Address1"))            'Address1
                    tpSysInfo.Address2 = CStr(.Item("Address2"))            'Address2
                    tpSysInfo.City = CStr(.Item("City"))                    'City
                    tpSysInfo.State = CStr(.Item("State"))                  'State
                    tpSysInfo.PostalCode = CStr(.Item("PostalCode"))       'Zip
                    tpSysInfo.Country = CStr(.Item("Country"))              'Country
                    tpSysInfo.Email = CStr(.Item("Email"))                  'Email
                    tpSysInfo.Phone = CStr(.Item("Phone"))                  'Phone
                    tpSysInfo.AMPM = CBool(.Item("AMPM"))                   'AMPM
                    tpSysInfo.InBuffer = CInt(.Item("InBuffer"))            'Input Buffer Size
                    tpSysInfo.OutBuffer = CInt(.Item("OutBuffer"))          'Output buffer
                    Return True
                End With
            End If
        End With
        Return False
    End Function

    ''' <summary>
    ''' Loads the system row, then uses its serial number to decide whether the install may run. If
    ''' no row exists, it seeds a default one and returns False.
    ''' </summary>
    Public Function GetSystemInformation() As Boolean
        Dim ta As New dsTransCalcTableAdapters.tblSystemTableAdapter
        Dim ds As New dsTransCalc
        ta.Fill(ds.tblSystem)

        With ds.tblSystem
            ' The four edition flags are cleared on every call, whatever path follows. Nothing in
            ' this method sets them again.
            tpSysInfo.Eval = False
            tpSysInfo.Std = False
            tpSysInfo.Pro = False
            tpSysInfo.Ent = False

            If ds.tblSystem.Rows.Count > 0 Then
                With ds.tblSystem.Rows(0)
                    ' These two values are read before the serial-number check, so they are loaded
                    ' even when the method returns False.
                    tpSysInfo.UserIDLength = CInt(.Item("UserIDLength"))    'UserID Length
                    TPTimeBeforeAutoLunch = CInt(.Item("TimeBeforeAutoLunch"))

                    'Check to see if there is a serial number
                    If Not IsDBNull(.Item("SerialNumber")) Then
                        tpSysInfo.SN = CStr(.Item("SerialNumber"))              'Serial Number
                        'Check if this is and invalid serial number.
                        If tpValidateSerialNumber(tpSysInfo.SN) = "Valid" Then
                            Return True
                        Else
                            If tpSysInfo.SN = "Eval" Then
                                Return True
                            Else
                                Return False
                            End If
                        End If
                    Else
                        Return False
                    End If
                End With
            Else
                ' First run with an empty table: a row with idxSystem 1 and default settings is
                ' built, then written back through the adapter. The caller still gets False,
                ' because no serial number has been stored yet.
                Dim newRow As DataRow = ds.tblSystem.NewRow
                With newRow
                    .Item("idxSystem") = 1
                    .Item("UserIDLength") = 4
                    tpSysInfo.UserIDLength = 4
                    .Item("TimeBeforeAutoLunch") = 300
                    .Item("InBuffer") = 0
                    .Item("OutBuffer") = 0
                    .Item("AMPM") = True
                    ds.tblSystem.Rows.Add(newRow)
                    ta.Update(ds.tblSystem)
                    ' The value is read back from the new row, so TPTimeBeforeAutoLunch becomes
                    ' 300 here, matching the default just written.
                    TPTimeBeforeAutoLunch = CInt(.Item("TimeBeforeAutoLunch"))
                End With
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Makes sure a database file is reachable, points the saved connection string at it, then logs
    ''' in. When the admin password is null or blank, the user is logged in as Administrator without
    ''' a prompt. Otherwise the login form is shown.
    ''' </summary>
    Public Function TPGetLogin() As Boolean
        'Check if Data connection is set.
        Dim tbAccessLevel As String
        Dim TAUsers As New dsTransCalcTableAdapters.tblAccessUsersTableAdapter


        ' With no database path configured, or when the configured file is missing, the location
        ' dialog is shown. Cancelling either dialog ends the login with False.
        If TPDataPath.Database = "" Then
            Dim Options As New DataLocationOptions
            Options.ShowDialog()
            If Options.DialogResult = DialogResult.Cancel Then
                Return False
            End If
        Else
            'Check if the database exists there before continuing. If it exists then go on
            If Not IO.File.Exists(TPDataPath.Database) Then
                MsgBox("The ZalvaRex database does not exist or is inaccessible at the following location: " & vbCrLf & vbCrLf & TPDataPath.Database & vbCrLf & vbCrLf & "Check to be sure that you have access to the drive, folder and file and the database exists.", MsgBoxStyle.Exclamation)
                Dim Options As New DataLocationOptions
                Options.ShowDialog()
                If Options.DialogResult = DialogResult.Cancel Then
                    Return False
                End If
            End If
        End If
        ' The stored connection string is rebuilt from TPDataPath.Database and saved. This happens
        ' before TAUsers uses it, so a path picked in the dialog takes effect for the password
        ' lookup.
        My.Settings("TPDataConnectionString") = TPChangeDatabaseDataSource(My.Settings("TPDataConnectionString"), TPDataPath.Database)
        My.Settings.Save()

        TAUsers.Connection.ConnectionString = My.Settings("TPDataConnectionString")
        tbAccessLevel = TAUsers.GetAdminPassword

        ' A null result and a blank password lead to the same outcome: user index 1 with
        ' system-admin and admin access, and currentPayPeriod set to True.
        If tbAccessLevel Is Nothing Then
            TPDataPath.currentPayPeriod = True
            tpLogin.IdxUser = 1
            tpLogin.AccessSystemAdmin = True
            tpLogin.AccessAdmin = True
            tpLogin.UserName = "Administrator"
            Return True
        End If

        'Check to see if there is no password set for Administrator
        If tbAccessLevel.Trim = "" Then
            TPDataPath.currentPayPeriod = True
            tpLogin.IdxUser = 1
            tpLogin.AccessSystemAdmin = True
            tpLogin.AccessAdmin = True
            tpLogin.UserName = "Administrator"
            Return True
        Else
            'Load the login form
            Dim loginForm As New FrmLogin
            ' Only Cancel counts as failure. Any other result of the login form returns True, so
            ' setting tpLogin is left to FrmLogin.
            loginForm.ShowDialog()
            If loginForm.DialogResult = DialogResult.Cancel Then
                Return False
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Turns the sync timer off, then back on if any visible unit among indices 0 to 19 has
    ''' date/time sync enabled. Units are scanned in index order, so the last enabled unit decides
    ''' the interval.
    ''' </summary>
    Public Sub SetDateTimeSync()
        Try
            tmrSync.Enabled = False
            TxTime_Enabled = False
            Dim i As Integer
            For i = 0 To 19
                If Vetro(i).Visible = True Then
                    If Vetro(i).DateTimeSync_Enabled = True Then
                        tmrSync.Enabled = True
                        TxTime_Enabled = True
                        ' The interval is configured in hours and converted to milliseconds. For
                        ' example, 24 × 60 × 60 × 1000 = 86,400,000 ms. An interval of 0 makes the
                        ' Interval setter throw, and the empty Catch leaves the remaining units
                        ' unchecked.
                        tmrSync.Interval = Vetro(i).DateTimeSync_Interval * 60 * 60 * 1000
                        TxTime_Interval = Vetro(i).DateTimeSync_Interval * 60 * 60 * 1000
                    End If
                End If
            Next
        Catch
        End Try
    End Sub
    'This is the main communictions thread for the Vetro Communications Server
    Public Sub ServerThread()
        ' Blocking receive loop for UDP messages from the units. The first three characters of
        ' each datagram choose the handler, and replies go back to the sender's endpoint. The loop
        ' runs until KeepRunning is False and a datagram arrives to let the loop test it again.
        Dim ds As DataTable
        Dim ds2 As DataTable
        Dim dr As DataRow
        Dim ta As New dsTransCalcTableAdapters.tblTransactionsTableAdapter
        Dim ta2 As New dsTransCalcTableAdapters.tblProfileTableAdapter
        Dim ta3 As New dsTransCalcTableAdapters.tblCompanyTableAdapter
        Dim ta4 As New dsTransCalcTableAdapters.tblShiftTableAdapter
        Dim ta4520 As New dsNetworkTableAdapters.tbl4520TableAdapter

        Dim m As Integer
        Try
            Do While KeepRunning = True
                ' A message that cannot be handled is dropped; the server goes on with the next.
                Try
                Dim bReceive() As Byte
                Dim n() As Byte
                ' Receive blocks until a datagram arrives and overwrites VetroUDP.EP with the
                ' sender. Every Send below therefore answers whoever sent this message.
                bReceive = VetroUDP.UDPClient.Receive(VetroUDP.EP)
                Dim sMessage As String = Encoding.UTF8.GetString(bReceive)
                Dim sSent As String

                ' Any unit whose configured IP equals the sender's address is marked connected
                ' before the message is parsed, even if the message is later dropped.
                DetermineConnection(VetroUDP.EP.Address.ToString)
                sSent = Mid(sMessage, 1, 3)
                Select Case sSent
                    Case "70:"
                        ' GetStatus
                        Dim Status As Integer
                        Dim sStatus As String
                        Dim LastPunch As Date = CDate("2010-01-01")
                        Dim u As String
                        Dim nUserID As Integer
                        Dim Idx As Double
                        Dim lastShift As Date
                        Dim LastDay As Integer
                        Dim CurrentDay As Integer
                        Dim TotalHours As Integer
                        Dim LastRoundingPreference As Integer
                        Dim LastRoundingMinutes As Integer
                        Dim elapsedMinutes As Integer

                        ' The four characters after the "70:" prefix are the user ID. For example,
                        ' "70:0123" gives 123. A shorter message throws, and a non-numeric ID or
                        ' an unknown profile sends no reply.
                        u = sMessage.Substring(3, 4)
                        If IsNumeric(u) Then
                            nUserID = CInt(u)

                            ds = ta2.GetDataByUserID(nUserID)
                            If ds.Rows.Count > 0 Then
                                dr = ds.Rows(0)
                                Idx = ta2.GetIdxByUserID(CInt(u))
                                'Get the first date of this current week.
                                LastDay = Now.DayOfWeek
                                CurrentDay = CInt(dr("WeekDefinition"))
                                If CurrentDay > LastDay Then
                                    LastDay += 7
                                End If
                                lastShift = CDate(dr("TimePeriod"))

                                ' The profile's TimePeriod supplies only the time of day, which is
                                ' combined with today's date to form the boundary time.
                                lastShift = CDate(Now.ToShortDateString & " " & lastShift.ToShortTimeString)
                                If IsDate(lastShift) = False Then
                                    lastShift = Now
                                End If
                                ' Steps back to the start of the current week. For example, on
                                ' Wednesday (3) with a Monday start (1), it goes back 2 days. With
                                ' a Friday start (5), LastDay becomes 10 and it goes back 5 days,
                                ' to last Friday.
                                LastPunch = DateAdd(DateInterval.Day, -(LastDay - CurrentDay), lastShift)

                                'get the last punch for the current week

                                ds2 = ta.GetDataByProfileIdxDateRange(CDec(Idx), LastPunch, Now)

                                'Check to see that we got a day table back now
                                If ds2.Rows.Count > 0 Then
                                    ' When the profile's Exception flag is set, the hours are
                                    ' masked. Note that this text has a single space after the
                                    ' colon, unlike the other replies.
                                    If CBool(dr("Exception")) = True Then 'Exception is blank this period
                                        sStatus = "Hours: --:--"
                                    Else
                                        ' The Status of the first returned row chooses how the
                                        ' week's total is reported.
                                        Status = ds2.Rows(0).Item("Status")
                                        Select Case Status
                                            Case TPStatus.ClockOut

                                                TotalHours = ds2.Rows(0).Item("WeekTotal")
                                                If TotalHours >= 0 Then
                                                    ' WeekTotal is in minutes and is shown as hours with
                                                    ' two decimals. For example, 2430 becomes "40.50". A
                                                    ' negative total is shown as dashes.
                                                    sStatus = "Hours:   " & Format(TotalHours / 60, "0.00")
                                                Else
                                                    sStatus = "Hours:   --:--"
                                                End If
                                            Case TPStatus.ClockIn
                                                Dim LastPunchDateTime As Date = ds2.Rows(0).Item("CalcAsTransDate")
                                                Dim currentTime As Date = Now
                                                Dim idxShift As Double = CDbl(dr("PtrShift"))
                                                Dim idxCompany As Double = CDbl(dr("PtrCompany"))

                                                'Get the current rounding information
                                                LastRoundingPreference = ta3.GetRoundingType(CDec(idxCompany))
                                                LastRoundingMinutes = ta3.GetRoundingMinutes(CDec(idxCompany))
                                                Dim dsShift As dsTransCalc.tblShiftDataTable
                                                Dim drShift As DataRow

                                                dsShift = ta4.GetDataByIdx(CDec(idxShift))
                                                ' A missing shift row makes Rows(0) throw, and the
                                                ' inner Catch then drops the whole request without a
                                                ' reply.
                                                drShift = dsShift.Rows(0)

                                                ' The current time is rounded as if the user clocked
                                                ' out now, using the company's rounding type and
                                                ' minutes. The elapsed minutes then match what a
                                                ' real punch would record.
                                                currentTime = TPRound(currentTime, CStr(TPRoundingType.Out), LastRoundingPreference, LastRoundingMinutes)
                                                elapsedMinutes = CInt(DateDiff(DateInterval.Minute, LastPunchDateTime, currentTime))
                                                'We want to get a total of all clock out sessions less the elapsed time.
                                                TotalHours = 0
                                                If ds2.Rows.Count > 1 Then
                                                    'Make a running total of minutes worked for this day table before the last clock in.
                                                    TotalHours = 0
                                                    ' Sums TransTotal over the rows that are not
                                                    ' clock-ins, have a negative WeekTotal and have a
                                                    ' non-negative TransTotal. Rows with a real
                                                    ' WeekTotal, and the clock-ins, add nothing.
                                                    For m = 0 To ds2.Rows.Count - 1
                                                        If ds2.Rows(m).Item("Status") <> TPStatus.ClockIn Then
                                                            If ds2.Rows(m).Item("WeekTotal") < 0 Then
                                                                If ds2.Rows(m).Item("TransTotal") >= 0 Then
                                                                    TotalHours += ds2.Rows(m).Item("TransTotal")
                                                                End If
                                                            End If

                                                        End If
                                                    Next
                                                    sStatus = "                "
                                                End If

                                                If TotalHours >= 0 Then
                                                    ' The minutes of the open session are added to the
                                                    ' summed ones. For example, 240 summed plus 90
                                                    ' elapsed gives 330, shown as "Hours:   5.50".
                                                    TotalHours += elapsedMinutes
                                                    sStatus = "Hours:   " & Format(TotalHours / 60, "0.00")
                                                Else
                                                    sStatus = "Hours:   --:--"
                                                End If
                                            Case Else
                                                'Status not given but clocked out
                                                TotalHours = ds2.Rows(0).Item("WeekTotal")
                                                If TotalHours >= 0 Then
                                                    sStatus = "Hours:   " & Format(TotalHours / 60, "0.00")
                                                Else
                                                    sStatus = "Hours:   --:--"
                                                End If
                                        End Select
                                    End If
                                Else
                                    'No Hours so far.
                                    sStatus = "Hours:   0.00"
                                End If

                                ' Replies to a 70 request carry the prefix "40:". They are
                                ' ASCII-encoded, while the incoming message was decoded as UTF-8.
                                sStatus = "40:" & sStatus
                                n = System.Text.Encoding.ASCII.GetBytes(sStatus)
                                VetroUDP.UDPClient.Send(n, n.Length, VetroUDP.EP)
                            End If
                        End If

                    Case "71:"
                        ' The transaction is recorded before the "41:" acknowledgement is sent. If
                        ' recording throws, the inner Catch skips the acknowledgement and the flag
                        ' updates.
                        RecordVetroTransaction(sMessage)

                        n = System.Text.Encoding.ASCII.GetBytes("41:")
                        VetroUDP.UDPClient.Send(n, n.Length, VetroUDP.EP)

                        ' Each handled message sets its own Ack flag and appends "code:+" to
                        ' AckStr, so AckStr collects the sequence of codes received.
                        Ack71_F = True
                        AckStr &= "71:+"

                    Case "72:"
                        ' SetTimeConfig 
                        'Send the Time Configuration
                        Dim strArray() As String
                        ' Parts 2 to 10 of the "+"-separated message are read, so at least 11
                        ' parts are required. Fewer parts make the indexing throw, and the message
                        ' is dropped.
                        strArray = sMessage.Split("+")
                        Dim co As String
                        Dim sc As String
                        Dim bo As String
                        Dim fm As String
                        Dim tc As String
                        Dim ap As String
                        Dim ct As String
                        Dim bp As Boolean
                        Dim nd As String

                        co = tpGetStringToFirstNull(strArray(2))
                        sc = tpGetStringToFirstNull(strArray(3))
                        bo = tpGetStringToFirstNull(strArray(4))
                        fm = tpGetStringToFirstNull(strArray(5))
                        tc = tpGetStringToFirstNull(strArray(6))
                        ap = tpGetStringToFirstNull(strArray(7)) 'Autoclockout time
                        ' The auto-clock-out time arrives as four digits and is split with a dot.
                        ' For example, "0530" becomes "05.30". Fewer than four characters throws
                        ' and the message is dropped.
                        ap = ap.Substring(0, 2) & "." & ap.Substring(2, 2)
                        ' The on/off value is matched with Contains rather than equality, so any
                        ' part containing "On" counts as True.
                        If strArray(8).Contains("On") Then 'AutoclockoutOnOff
                            bp = True
                        Else
                            bp = False
                        End If
                        ct = tpGetStringToFirstNull(strArray(9)) 'Time buffer
                        nd = tpGetStringToFirstNull(strArray(10))
                        ' The argument order differs from the order the fields were parsed in: bo
                        ' comes before sc here.
                        ta4520.SetClockSettings(co, bo, sc, tc, ap, bp, ct, nd, fm)

                        Ack72_F = True
                        AckStr &= "72:+"

                    Case "73:"
                        Dim strArray() As String

                        strArray = sMessage.Split("+")

                        ' Double quotes are removed before Val parses the count. Text that does
                        ' not start with a number yields 0.
                        strArray(1) = strArray(1).Replace(Chr(34), "")
                        tpNoTrans = CInt(Val(strArray(1)))
                        Ack73_F = True
                        AckStr &= "73:+"

                    Case "74:"
                        Dim strArray() As String

                        strArray = sMessage.Split("+")
                        ' Only parts 3 and 4 of the message are passed on. Parts 1 and 2 are not
                        ' read by this handler.
                        UpdateEmployeeSetup(strArray(3), strArray(4))

                        Ack74_F = True
                        AckStr &= "74:+"

                    Case "75:"
                        Dim strArray() As String
                        strArray = sMessage.Split("+")
                        ' Val reads the leading number of part 2, so trailing text after the
                        ' digits is ignored.
                        tpNoUsers = CInt(Val(strArray(2)))

                        Ack75_F = True
                        AckStr &= "75:+"

                    Case "80:"
                        Ack80_F = True
                        AckStr &= "80:+"

                        ' A "80:" message triggers one "72:" request for transactions, and only
                        ' while TxGetTrans_F is set. Clearing the flag afterwards means each set
                        ' produces a single request.
                        If TxGetTrans_F = True Then
                            Try
                                Dim sRet As String

                                sRet = "72:"
                                Dim bSend As Byte()
                                bSend = Encoding.ASCII.GetBytes(sRet)
                                VetroUDP.UDPClient.Send(bSend, bSend.Length, VetroUDP.EP)
                            Catch ex As Exception
                                ' A send failure is shown in a message box. The flag is still
                                ' cleared, so the request is not retried on the next "80:".
                                MsgBox(ex.Message)
                            End Try
                            TxGetTrans_F = False
                        End If

                    ' Code 99 is accepted but does nothing. Unknown codes fall through the Select
                    ' without any action.
                    Case "99:"

                End Select
                Catch
                End Try
            Loop
        Catch
        End Try
    End Sub
    'Looks for incoming connect from the specific ip
    Public Sub DetermineConnection(ByVal S As String)
        ' Scans unit slots 0 to 19 and marks every visible unit whose IPAddress text equals the
        ' sender's address. Connected is only ever set to True here, never cleared.
        Dim i As Integer
        For i = 0 To 19
            If Vetro(i).Visible = True Then
                If S = Vetro(i).IPAddress Then
                    Vetro(i).Connected = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Brings the network database up to version 4.4 in steps. Each step runs when the stored
    ''' version is below its threshold, so an older database passes through every later step in
    ''' order.
    ''' </summary>
    Public Sub UpdatetpNetworkDatabase()
        Dim ta As New dsNetworkTableAdapters.tblSysTableAdapter
        Dim tn As String
        Dim tv As Double

        Try
            tn = ta.GetDBVersion
            ' Culture fallback: when the version text does not parse, commas and dots are swapped
            ' and the text is tried again. For example, "4,2" under a dot-decimal culture becomes
            ' "4.2". Anything still unparsable, or a failed read, is treated as 4, which runs
            ' every step.
            If IsNumeric(tn) Then
                tv = CDbl(tn)
            Else
                If tn.Contains(",") Then
                    tn = tn.Replace(",", ".")
                Else
                    tn = tn.Replace(".", ",")
                End If
                If IsNumeric(tn) Then
                    tv = CDbl(tn)
                Else
                    tv = 4
                End If
            End If
        Catch
            tv = 4
        End Try

        '4.1 changes updates database
        If tv < 4.1 Then
            Dim oleDbConn4 As OleDb.OleDbConnection
            Dim oleDbCmd4 As OleDb.OleDbCommand

            Dim strSQL4 As String
            Try
                oleDbConn4 = New OleDb.OleDbConnection(My.Settings.tpNetworkConnectionString)
                oleDbConn4.Open()

                strSQL4 = "CREATE TABLE tbl4520 ([PKey] COUNTER PRIMARY KEY UNIQUE, " & _
                    "[LogicalName] TEXT(30), " & _
                    "[SerialNumber] TEXT(12), " & _
                    "[CompanyName] TEXT(30), " & _
                    "[MfgDateTime] TEXT(30), " & _
                    "[FirmwareVersion] TEXT(6), " & _
                    " [LastImportDateTime] TEXT(30), " & _
                    "[IPAddress] Text(15), " & _
                    "[SubnetMask] Text(15), " & _
                    "[MACaddress] Text(50), " & _
                    "[Password] Text(6), " & _
                    "[Ethernet_Enabled] YESNO, " & _
                    "[Gateway] Text(15), " & _
                    "[DHCP_Enabled] YESNO, " & _
                    "[Sync_Enabled] YESNO, " & _
                    "[Sync_Interval] INTEGER)"

                oleDbCmd4 = New OleDb.OleDbCommand(strSQL4, oleDbConn4)
                oleDbCmd4.ExecuteNonQuery()
                oleDbConn4.Close()
                oleDbConn4.Dispose()

                ta.SetDBVersion("4.1")
            Catch EX As Exception
                If oleDbConn4 IsNot Nothing Then oleDbConn4.Dispose()
                ' The version is stamped in the Catch as well. A failed step, such as creating a
                ' table that already exists, is therefore not retried on the next start.
                ta.SetDBVersion("4.1")
            End Try
        End If

        If tv < 4.2 Then
            Dim oleDbConn4 As OleDb.OleDbConnection
            Dim oleDbCmd4 As OleDb.OleDbCommand

            Dim strSQL4 As String
            Try
                oleDbConn4 = New OleDb.OleDbConnection(My.Settings.tpNetworkConnectionString)
                oleDbConn4.Open()

                ' After the 4.1 create these columns already exist, so this ALTER raises, and the
                ' Catch still records 4.2.
                strSQL4 = "ALTER TABLE tbl4520 ADD COLUMN [Ethernet_Enabled] YESNO, [Gateway] Text(15), [DHCP_Enabled] YESNO"

                oleDbCmd4 = New OleDb.OleDbCommand(strSQL4, oleDbConn4)
                oleDbCmd4.ExecuteNonQuery()
                oleDbConn4.Close()
                oleDbConn4.Dispose()

                ta.SetDBVersion("4.2")
            Catch EX As Exception
                If oleDbConn4 IsNot Nothing Then oleDbConn4.Dispose()
                ta.SetDBVersion("4.2")
            End Try
        End If

        'Add  Sync_Enabled and Sync_Interval
        If tv < 4.3 Then
            Dim oleDbConn4 As OleDb.OleDbConnection
            Dim oleDbCmd4 As OleDb.OleDbCommand

            Dim strSQL4 As String
            Try
                oleDbConn4 = New OleDb.OleDbConnection(My.Settings.tpNetworkConnectionString)
                oleDbConn4.Open()

                ' As with 4.2, a table made by the 4.1 create already has these columns. The Catch
                ' then just stamps 4.3.
                strSQL4 = "ALTER TABLE tbl4520 ADD COLUMN [Sync_Enabled] YESNO, [Sync_Interval] INTEGER"

                oleDbCmd4 = New OleDb.OleDbCommand(strSQL4, oleDbConn4)
                oleDbCmd4.ExecuteNonQuery()
                oleDbConn4.Close()
                oleDbConn4.Dispose()

                ta.SetDBVersion("4.3")
            Catch EX As Exception
                If oleDbConn4 IsNot Nothing Then oleDbConn4.Dispose()
                ta.SetDBVersion("4.3")
            End Try
        End If

        ' Every existing unit row gets its Ethernet flag set through SetEthernetEnabled, keyed by
        ' SerialNumber. A null serial makes CStr throw, and the Catch then stamps 4.4 without
        ' visiting the remaining rows.
        If tv < 4.4 Then
            Try
                Dim i As Integer
                Dim s As String
                Dim ds As DataTable = ta4520.GetData
                If ds.Rows.Count > 0 Then
                    For i = 0 To ds.Rows.Count - 1
                        s = CStr(ds.Rows(i).Item("SerialNumber"))
                        ta4520.SetEthernetEnabled(s)
                    Next
                End If
                ta.SetDBVersion("4.4")
            Catch EX As Exception
                ta.SetDBVersion("4.4")
            End Try
        End If


    End Sub
End Class
