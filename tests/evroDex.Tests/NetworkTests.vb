Imports evroDex

''' <summary>
''' The network jobs, run through the program's own dialogs and timers against the clock
''' stand-in on 127.0.0.2, with the program's clock server listening on 30304 as at the start.
''' </summary>
Public Class NetworkTests
    Implements IDisposable

    Private ReadOnly root As String
    Private ReadOnly window As New frmVetroComm
    Private ReadOnly clock As VetroClock.Clock

    Public Sub New()
        root = NewDataFolder()
        ' The clock's state lives in a subfolder of this test's data root, so it starts empty each
        ' time.
        clock = New VetroClock.Clock("127.0.0.2", "000123", root & "clock")
        clock.Start()
        Call New dsNetworkTableAdapters.tbl4520TableAdapter().Insert4520Row("Front Door", "4520-000123", "Acme", "", "02.19", "", "127.0.0.2", "255.0.0.0", "00-0A-35-00-01-23", "123456", False, 1, True)
        window.GetVetroStations()
        VetroIndex = 0
        Vetro(0).Connected = True
        tpAsciiFile = Nothing
        ' The clock server must be running before any test punches, because Punch sends 70: to the
        ' program's 30304 endpoint.
        StartClockServer(window)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The server is stopped first, then the clock's sockets are closed, then the window is
        ' disposed.
        StopClockServer()
        clock.Dispose()
        window.Dispose()
    End Sub

    ''' <summary>
    ''' Returns every punch stored for profile 1 between 2000 and the present.
    ''' </summary>
    Private Shared Function Punches() As DataTable
        Return New dsTransCalcTableAdapters.tblTransactionsTableAdapter().GetDataByProfileIdxDateRange(1, #1/1/2000#, Now)
    End Function

    ''' <summary>
    ''' Polls for up to ten seconds and pumps window messages between tries, since the program's
    ''' dialogs and timers run on this thread. On timeout it returns quietly, so the assert that
    ''' follows reports the failure.
    ''' </summary>
    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(10)
        Do Until condition() Or Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    <Fact>
    Public Sub PollCollectsPunchesAndTheClockGetsTheHours()
        ' The week starts at midnight of the first punch's day.
        Dim started As Date = Now.AddHours(-2)
        ' The week definition becomes the weekday of the first punch, so the two punches fall in
        ' one week. They are one hour apart, which gives the TransTotal of 60 minutes checked
        ' below.
        HostSql(root, "UPDATE tblProfile SET WeekDefinition = ?", CInt(started.DayOfWeek))
        clock.Punch(1, True, False, started)
        clock.Punch(1, False, False, started.AddHours(1))
        ' Marked disconnected, so the assert after the tick shows that the poll reconnected.
        Vetro(0).Connected = False

        Invoke(window, "tmrCheckTrans_Tick")
        Assert.True(Vetro(0).Connected)
        Dim rows As DataTable = Punches()
        Assert.Equal(2, rows.Rows.Count)
        Assert.Equal(60, rows.Rows(0)("TransTotal"))
        Assert.Equal("Front Door", rows.Rows(0)("StationName"))
        WaitFor(Function() clock.Punches.All(Function(p) p.EndsWith(",1")))
        Assert.All(clock.Punches, Sub(p) Assert.EndsWith(",1", p))

        ' A datagram too short to hold a message code does not stop the clock server.
        Using stray As New Net.Sockets.UdpClient
            ' This one-byte datagram is shorter than the three-character message code.
            stray.Send({55}, 1, "127.0.0.1", 30304)
        End Using
        clock.LastHours = Nothing
        ' Punch sends 70:0001. The program answers with 40: and the hours, and the earlier in/out
        ' pair spans one hour, hence "1.00".
        clock.Punch(1, True, False, Now)
        WaitFor(Function() clock.LastHours IsNot Nothing)
        Assert.Equal("Hours:   1.00", clock.LastHours)
    End Sub

    <Fact>
    Public Sub GetNewTransactionsFromClock()
        ' User 7, clocking in by iButton, is punch status 3. Its row is looked up below under
        ' profile 3.
        clock.Punch(7, True, True, #1/5/2026 8:00:00 AM#)
        ShowAndAct(New DiaNetGetTransactions, Function(d) Click(d.btnRetrieve))
        Dim rows As DataTable = New dsTransCalcTableAdapters.tblTransactionsTableAdapter().GetDataByProfileIdxDateRange(3, #1/1/2026#, #1/6/2026#)
        Assert.Equal(1, rows.Rows.Count)
        Assert.Equal(CInt(TPTransTypeValue.iButton), rows.Rows(0)("TransType"))
    End Sub

    <Fact>
    Public Sub SetClockNameAndPassword()
        ' What cannot be sent to the clock is not saved either.
        Vetro(0).IPAddress = "no address"
        ShowAndAct(New DiaSetLogicalName, Function(d)
                                       d.TxtStationName.Text = "Lobby"
                                       d.OK_Button.PerformClick()
                                       Return Click(d.Cancel_Button)
                                   End Function)
        ShowAndAct(New DiaSetAdminPassword, Function(d)
                                         d.txtAdminPassword.Text = "654321"
                                         d.OK_Button.PerformClick()
                                         Return Click(d.Cancel_Button)
                                     End Function)
        Assert.Equal("Front Door", ClockRow("4520-000123")("LogicalName"))
        Assert.Equal("123456", ClockRow("4520-000123")("Password"))
        Vetro(0).IPAddress = "127.0.0.2"

        ' With the real address, OK alone sends the setting and closes the dialog.
        ShowAndAct(New DiaSetLogicalName, Function(d)
                                       d.TxtStationName.Text = "Lobby"
                                       d.OK_Button.PerformClick()
                                       Return True
                                   End Function)
        ShowAndAct(New DiaSetAdminPassword, Function(d)
                                         d.txtAdminPassword.Text = "654321"
                                         d.OK_Button.PerformClick()
                                         Return True
                                     End Function)
        ' The clock stored these from the program's 24: and 27: messages.
        Assert.Equal("Lobby", clock.Settings("Name"))
        Assert.Equal("654321", clock.Settings("Password"))
        Assert.Equal("Lobby", ClockRow("4520-000123")("LogicalName"))
        Assert.Equal("654321", ClockRow("4520-000123")("Password"))
    End Sub

    <Fact>
    Public Sub SetDateAndTimeNowAndChosen()
        ShowAndAct(New DiaDateTime, Function(d) Click(d.OK_Button))
        ' The clock keeps the text of the 03: message, and that text starts with the date as
        ' yyyyMMdd.
        Assert.StartsWith(Format(Now, "yyyyMMdd"), clock.Settings("DateTime"))
        ShowAndAct(New DiaDateTime, Function(d)
                                 d.rbCustom.Checked = True
                                 d.dtpDate.Value = #3/4/2025#
                                 d.OK_Button.PerformClick()
                                 Return True
                             End Function)
        Assert.StartsWith("20250304", clock.Settings("DateTime"))
    End Sub

    <Fact>
    Public Sub UserSetupGoesToTheClockAndComesBack()
        ' Carl's iButton number is malformed: he is skipped (the message's default answer) and
        ' not sent.
        HostSql(root, "UPDATE tblProfile SET iButton = ? WHERE UserID = ?", "12345", 2)
        ShowAndAct(New FrmProgress, Function(d)
                                 ' The lambda returns False until the status text reports success,
                                 ' and only then closes the form.
                                 If Not d.lblStatus.Text.Contains("successfully") Then Return False
                                 d.btnClose.PerformClick()
                                 Return True
                             End Function)
        Assert.Equal(2, clock.Users.Count)
        ' The iButton field joins "01", the 12-digit number and "E5". An employee with no iButton
        ' gets sixteen zeros.
        Assert.Equal("1,0001,010000012A3B4CE5,Ann Baker", clock.Users(0))
        Assert.Equal("0,0007,0000000000000000,Eve Frank", clock.Users(1))

        ' An iButton changed at the clock reaches the employee's profile.
        clock.Users(0) = "1,0001,01FFFFFF123456E5,Ann Baker"
        ShowAndAct(New diaNetGetUserSetup, Function(d) Click(d.btnRetrieve))
        Dim profile As DataRow = New dsTransCalcTableAdapters.tblProfileTableAdapter().GetDataByUserID(1).Rows(0)
        Assert.Equal("FFFFFF123456", profile("iButton"))
    End Sub

    <Fact>
    Public Sub PropertiesReadTheClocksSettings()
        clock.Settings("Company") = "Acme Corp"
        ' The clock sends "0305" in its 72: reply, and the row stores it as "03.05".
        clock.Settings("Firmware") = "0305"
        clock.Settings("DHCP") = "On"
        ShowAndAct(New DiaProperties, Function(d) Click(d.btnClose))
        Assert.Equal("Acme Corp", ClockRow("4520-000123")("CompanyName"))
        Assert.Equal("03.05", ClockRow("4520-000123")("FirmwareVersion"))
        Assert.True(CBool(ClockRow("4520-000123")("DHCP_Enabled")))
    End Sub

    <Fact>
    Public Sub NetResetNewAndThePollStillWorks()
        clock.Punch(1, True, False, #1/5/2026 8:00:00 AM#)
        clock.Punch(1, False, False, #1/5/2026 9:00:00 AM#)
        ' The first tick collects both punches and marks them sent.
        Invoke(window, "tmrCheckTrans_Tick")
        ShowAndAct(New DiaOldTransactions, Function(d)
                                        d.nudNoTrans.Value = 1
                                        ' Asking for the last 1 punch makes the clock mark its
                                        ' final punch new again, and the next tick collects it
                                        ' once more. That gives 3 stored rows, the repeat
                                        ' included.
                                        d.Button1.PerformClick()
                                        Return True
                                    End Function)
        Assert.EndsWith(",0", clock.Punches(1))
        Invoke(window, "tmrCheckTrans_Tick")
        WaitFor(Function() clock.Punches(1).EndsWith(",1"))
        Assert.EndsWith(",1", clock.Punches(1))
        Assert.Equal(3, Punches().Rows.Count)
    End Sub

    <Fact>
    Public Sub DateTimeSettingsForAllClocksAndTheTimedSync()
        ShowAndAct(New FrmAllDateTime, Function(d)
                                    d.rbSync.Checked = True
                                    ' With sync every 3 hours, the timer interval is 3 × 60 × 60 ×
                                    ' 1000 = 10,800,000 ms.
                                    d.nudInterval.Value = 3
                                    d.btnClose.PerformClick()
                                    Return True
                                End Function)
        Assert.True(CBool(ClockRow("4520-000123")("Sync_Enabled")))
        Assert.Equal(3, ClockRow("4520-000123")("Sync_Interval"))

        window.GetVetroStations()
        window.SetDateTimeSync()
        Assert.Equal(3 * 60 * 60 * 1000, TxTime_Interval)
        ' The timed sync sends today's date and time to the clock.
        Invoke(window, "tmrSync_Tick")
        Assert.StartsWith(Format(Now, "yyyyMMdd"), clock.Settings("DateTime"))
    End Sub

    <Fact>
    Public Sub FailedTransactionsAreCollectedAgain()
        IO.Directory.CreateDirectory(root & "Vetro")
        ' User 0001 has a profile and is stored. User 9999 has none, so its line is written back
        ' to the file and nothing else stays there.
        IO.File.WriteAllLines(root & "Vetro/FailedTrans.TPD", {"71:1,0001,2026-01-05,08:00", "71:1,9999,2026-01-05,08:00"})
        Invoke(window, "mnuCheckNetworkTrans_Click")
        Assert.Equal(1, Punches().Rows.Count)
        Assert.Equal({"71:1,9999,2026-01-05,08:00"}, IO.File.ReadAllLines(root & "Vetro/FailedTrans.TPD"))
    End Sub

End Class
