Imports evroDex

''' <summary>
''' The USB jobs through the program's own code. Under Mono the USB drive is the root folder "/"
''' holding the marker file V4520 (README), so the writer test uses it and cleans up after itself.
''' </summary>
Public Class UsbTests
    Implements IDisposable

    Private ReadOnly root As String
    Private ReadOnly window As New frmVetroComm
    ''' <summary>
    ''' Root of the temp folder's volume, used as the USB drive; on Mono this is "/".
    ''' </summary>
    Private ReadOnly drive As String = IO.Path.GetPathRoot(IO.Path.GetTempPath())
    ''' <summary>
    ''' Records whether this test created the marker, so Dispose deletes only a marker it made
    ''' itself.
    ''' </summary>
    Private ReadOnly madeMarker As Boolean

    Public Sub New()
        root = NewDataFolder()
        ' Gives the program a logged-in user with IdxUser 1 before any USB routine runs.
        tpLogin = New tpVetroMod.Login With {.IdxUser = 1}
        ' One clock with serial 000123; every file the tests write on the drive is named V000123
        ' followed by a suffix.
        Call New dsNetworkTableAdapters.tbl4520TableAdapter().Insert4520Row("Front Door", "4520-000123", "Acme", "", "02.19", "", "127.0.0.2", "255.0.0.0", "123", "123456", False, 1, False)
        window.GetSystemInformation()
        window.GetVetroStations()
        ' Loads the stations so slot 0 is Front Door, then selects it.
        VetroIndex = 0
        madeMarker = Not IO.File.Exists(drive & "V4520")
        ' The V4520 marker is what makes the drive count as the clock's USB drive.
        If madeMarker Then IO.File.WriteAllText(drive & "V4520", "Do not delete this file.")
        ' Dismissed is shared module state, so the entry is removed again in Dispose.
        Dismissed.Add("DiaUSBSteps")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dismissed.Remove("DiaUSBSteps")
        ' The drive is a real folder, so every V000123 file written during the test is deleted.
        For Each file As String In IO.Directory.GetFiles(drive, "V000123*")
            IO.File.Delete(file)
        Next
        If madeMarker Then IO.File.Delete(drive & "V4520")
        window.Dispose()
    End Sub

    <Fact>
    Public Sub EmployeeSetupIsWrittenForTheClockAndTheClockTakesIt()
        ' Invoke runs the menu handler inside Dismissing, so message boxes and the steps dialog
        ' close by themselves.
        Invoke(window, "mnuUSBTransferSetup_Click")
        Dim lines() As String = IO.File.ReadAllLines(drive & "V000123.TPS")
        ' Each user line holds the status, a four-digit user number, the iButton and the name
        ' padded to a fixed width inside quotes.
        Assert.Equal("1,0001,010000012A3B4CE5,""Ann Baker           """, lines(0))
        Assert.Equal("0,0007,0000000000000000,""Eve Frank           """, lines(2))
        Assert.StartsWith("99:Y", lines(3))

        ' The clock model reads the drive, takes the three users and removes the setup file it
        ' consumed.
        Using clock As New VetroClock.Clock("127.0.0.2", "000123", root & "clock")
            clock.Usb(drive)
            Assert.Equal(3, clock.Users.Count)
            Assert.False(IO.File.Exists(drive & "V000123.TPS"))
        End Using
    End Sub

    <Fact>
    Public Sub ResetNewWaitsForTheDriveThenWritesTheCount()
        Dim tries As Integer
        Dim result As DialogResult = ShowAndAct(New DiaUSBResetNew, Function(d)
                                                                        tries += 1
                                                                        If tries = 1 Then
                                                                            ' No drive: the dialog stays open for another try.
                                                                            IO.File.Move(drive & "V4520", root & "V4520")
                                                                            d.btnReset.PerformClick()
                                                                            IO.File.Move(root & "V4520", drive & "V4520")
                                                                            Return False
                                                                        End If
                                                                        d.nudNoTrans.Value = 3
                                                                        Return Click(d.btnReset)
                                                                    End Function)
        Assert.Equal(2, tries)
        Assert.Equal(DialogResult.OK, result)
        ' The count of 3 is written zero-padded to five digits after "47:".
        Assert.StartsWith("47:00003", IO.File.ReadAllLines(drive & "V000123.TPI")(0))
    End Sub

    <Fact>
    Public Sub PunchFileIsImportedWithTotalsAndArchived()
        ' The punch file is placed in the data folder, not on the drive.
        Dim file As String = root & "V000123A.TPD"
        ' The unknown user 0099 is reported and left out; the rest is imported. The company rounds
        ' to its favour: the clock-out at 16:53 counts as 16:45.
        HostSql(root, "UPDATE tblCompany SET RoundingType = ?, RoundingMinutes = ?", 2, 15)
        IO.File.WriteAllText(file, "1,0001,2026-01-05,08:00" & vbCrLf & "1,0099,2026-01-05,08:05" & vbCrLf & "0,0001,2026-01-05,16:53" & vbCrLf & "3,0002,2026-01-05,09:00" & vbCrLf)
        Dim imported As Boolean
        ' Dismissing closes the report about the unknown user 0099.
        Dismissing(Sub() imported = New DiaVetroDataImport().tpReadVetroDataFile(file, "Front Door"))
        Assert.True(imported)
        Dim ann As DataTable = New dsTransCalcTableAdapters.tblTransactionsTableAdapter().GetDataByProfileIdxDateRange(1, #1/5/2026#, #1/6/2026#)
        ' Only Ann's in and out rows are stored; the 0099 record adds nothing.
        Assert.Equal(2, ann.Rows.Count)
        Assert.Equal(#1/5/2026 4:45:00 PM#, ann.Rows(0)("CalcAsTransDate"))
        ' 08:00 to the rounded 16:45 is 525 minutes, which is past the 300-minute threshold set in
        ' the constructor, so the 30-minute lunch leaves 495.
        Assert.Equal(495, ann.Rows(0)("TransTotal"))
        Assert.Equal("Front Door", ann.Rows(0)("StationName"))
        Dim carl As DataTable = New dsTransCalcTableAdapters.tblTransactionsTableAdapter().GetDataByProfileIdxDateRange(2, #1/5/2026#, #1/6/2026#)
        Assert.Equal(CInt(TPTransTypeValue.iButton), carl.Rows(0)("TransType"))

        tpArchiveVetroFile(file)
        Assert.False(IO.File.Exists(file))
        ' Archiving moves the file into Vetro/Archive under a name ending in its original name.
        Assert.Single(IO.Directory.GetFiles(root & "Vetro/Archive", "*V000123A.TPD"))
    End Sub

    <Fact>
    Public Sub SetupFileGivesTheEmployeesTheClocksIButtons()
        Dim serial As String = Nothing
        ' No such file is on the drive here, so the result comes from the name alone: .TPS gives
        ' the serial, .TPD gives False and "0".
        Assert.True(IsVetroSetupFile(drive & "V000123A.TPS", serial))
        Assert.Equal("000123", serial)
        Assert.False(IsVetroSetupFile(drive & "V000123A.TPD", serial))
        Assert.Equal("0", serial)

        Dim file As String = root & "V000123A.TPS"
        IO.File.WriteAllText(file, "1,0002,01FFFFFF999999E5,""Carl Diaz""" & vbCrLf)
        Dim read As Boolean
        Dismissing(Sub() read = New DiaVetroDataImport().tpReadVetroSetupFile(file))
        Assert.True(read)
        ' From 01FFFFFF999999E5 only the middle twelve characters are stored, with the first two
        ' and last two dropped.
        Assert.Equal("FFFFFF999999", New dsTransCalcTableAdapters.tblProfileTableAdapter().GetDataByUserID(2).Rows(0)("iButton"))
    End Sub

End Class
