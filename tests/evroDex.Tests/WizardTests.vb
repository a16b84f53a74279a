Imports evroDex

''' <summary>
''' Adding a clock: the Data Manager's wizard pages for the network and the standalone branch,
''' against the clock stand-in, and the separate Vetro Setup Wizard's start.
''' </summary>
Public Class WizardTests
    Implements IDisposable

    Private ReadOnly root As String
    Private ReadOnly window As New frmVetroComm
    Private ReadOnly clock As VetroClock.Clock
    ''' <summary>
    ''' Root of the temp folder's drive, where the wizard writes its setup files and where the
    ''' marker file lives.
    ''' </summary>
    Private ReadOnly drive As String = IO.Path.GetPathRoot(IO.Path.GetTempPath())
    ''' <summary>
    ''' True only when this fixture created the V4520 marker, so Dispose deletes only a file it made
    ''' itself.
    ''' </summary>
    Private ReadOnly madeMarker As Boolean

    Public Sub New()
        root = NewDataFolder()
        clock = New VetroClock.Clock("127.0.0.2", "000123", root & "clock")
        clock.Start()
        ' What the first pages (WizIntro, WizGetNewStation) leave for these.
        VetroNew = New tpVetroMod.VetroRec With {.LogicalName = "Gate", .Password = "654321", .CompanyName = "Acme Manufacturing",
                                                 .IPAddress = "192.168.0.2", .SubNetMask = "255.255.255.0", .MACAddress = "123"}
        ' The window's station list is loaded before any wizard page runs.
        window.GetVetroStations()
        madeMarker = Not IO.File.Exists(drive & "V4520")
        If madeMarker Then IO.File.WriteAllText(drive & "V4520", "Do not delete this file.")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Removes the V000-prefixed files the wizard left at the drive root, such as V000000.TPI.
        For Each file As String In IO.Directory.GetFiles(drive, "V000*")
            IO.File.Delete(file)
        Next
        If madeMarker Then IO.File.Delete(drive & "V4520")
        clock.Dispose()
        window.Dispose()
    End Sub

    <Fact>
    Public Sub NetworkSearchFindsTheClockAndAddsIt()
        ' Discovery is aimed at the clock's loopback address, so the search can only find that
        ' clock.
        evroDex.My.Settings("DiscoveryAddress") = "127.0.0.2"
        StartClockServer(window)
        Try
            Dim searched As Boolean
            ' Search is clicked only on the first call; after that, Next is pressed as soon as the
            ' page enables it.
            ShowAndAct(New WizNetSearch, Function(page)
                                             If Not searched Then searched = Click(page.btnSearch)
                                             Return page.btnNext.Enabled AndAlso Click(page.btnNext)
                                         End Function)
        Finally
            StopClockServer()
        End Try
        ' The stored row, keyed by 4520 and the clock's serial, must hold the found address, the
        ' name from the earlier pages, and Ethernet switched on.
        Assert.Equal("127.0.0.2", ClockRow("4520-000123")("IPAddress"))
        Assert.Equal("Gate", ClockRow("4520-000123")("LogicalName"))
        Assert.True(CBool(ClockRow("4520-000123")("Ethernet_Enabled")))
        Assert.Equal("4520-000123", FinishPageSerialNumber())
        ' The name and password set in the constructor must have reached the clock itself.
        Assert.Equal("Gate", clock.Settings("Name"))
        Assert.Equal("654321", clock.Settings("Password"))
    End Sub

    <Fact>
    Public Sub StandaloneSetupGoesOverTheUsbDriveAndAddsTheClock()
        ' Listing the temp drive root as removable lets the wizard use it as the USB drive.
        Environment.SetEnvironmentVariable("VETRO_REMOVABLE_DRIVES", drive)
        Dim stick As String = IO.Path.Combine(root, "V4520")
        Dim removed As Date
        Try
            ' removed equals Nothing only while it holds the default Date. Once the wizard writes
            ' V000000.TPI, the marker is moved away to mimic unplugging. A second later the clock
            ' reads the drive and the marker returns.
            ShowAndAct(New WizNewStationSteps, Function(page)
                                                   ' The clock reads the drive once it has been taken out of this computer.
                                                   If removed = Nothing AndAlso IO.File.Exists(drive & "V000000.TPI") Then
                                                       IO.File.Move(drive & "V4520", stick)
                                                       removed = Now
                                                   ElseIf removed <> Nothing AndAlso IO.File.Exists(stick) AndAlso Now > removed.AddSeconds(1) Then
                                                       clock.Usb(drive)
                                                       IO.File.Move(stick, drive & "V4520")
                                                   End If
                                                   Return page.btnNext.Enabled AndAlso Click(page.btnNext)
                                               End Function)
        Finally
            Environment.SetEnvironmentVariable("VETRO_REMOVABLE_DRIVES", Nothing)
        End Try
        Assert.Equal("Gate", clock.Settings("Name"))
        ' After reading the drive, the clock holds three users. The row has Ethernet off and the
        ' clock's own MAC in place of the "123" entered earlier.
        Assert.Equal(3, clock.Users.Count)
        Assert.Equal("Gate", ClockRow("4520-000123")("LogicalName"))
        Assert.False(CBool(ClockRow("4520-000123")("Ethernet_Enabled")))
        Assert.Equal(clock.Settings("MAC"), ClockRow("4520-000123")("MACaddress"))
        Assert.Equal("4520-000123", FinishPageSerialNumber())
        ' No V000123A.TPI may remain at the drive root after setup.
        Assert.False(IO.File.Exists(drive & "V000123A.TPI"))
    End Sub

    ''' <summary>
    ''' Shows the finish page, captures its serial-number label, then clicks Next to close it.
    ''' </summary>
    Private Function FinishPageSerialNumber() As String
        Dim shown As String = Nothing
        ShowAndAct(New WizFinish, Function(page)
                                      shown = page.lblSerialNumber.Text
                                      Return Click(page.btnNext)
                                  End Function)
        Return shown
    End Function

    <Fact>
    Public Sub VetroWizardStartsFromTheRegisteredDataWithTheKnownClocks()
        ' Seeds one known, visible clock with serial 000123 for the wizard to load.
        Call New dsNetworkTableAdapters.tbl4520TableAdapter().Insert4520Row("Front Door", "4520-000123", "Acme", "", "02.19", "", "127.0.0.2", "255.0.0.0", "123", "123456", False, 1, True)
        Const key As String = "Software\ZalvaRex Corporation\Time and Attendance IV\DataPath\"
        Dim saved As Object = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(key).GetValue("0")
        HostData.HostData.RegisterDataPath(root)
        ' Twenty empty slots, and no data path, so both must be filled by the wizard's start from
        ' the registry.
        Vetro = New tpVetroMod.VetroRec(19) {}
        TPDataPath = Nothing
        ' WizIntro stays in Dismissed only for this call and is removed in Finally so other tests
        ' are unaffected.
        Dismissed.Add("WizIntro")
        Try
            Dismissing(Sub() VetroWizard.Main.Main())
        Finally
            Dismissed.Remove("WizIntro")
            If saved IsNot Nothing Then HostData.HostData.RegisterDataPath(CStr(saved))
        End Try
        Assert.Equal(root & "tpData.mdb", TPDataPath.Database)
        ' The single seeded row fills only the first slot, so the second stays hidden.
        Assert.True(Vetro(0).Visible)
        Assert.Equal("000123", Vetro(0).SerialNumber)
        Assert.False(Vetro(1).Visible)
    End Sub

End Class
