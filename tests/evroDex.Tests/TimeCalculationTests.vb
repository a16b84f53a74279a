Imports System.Net
Imports evroDex

''' <summary>
''' Punches come in as the clock sends them (71: records through RecordVetroTransaction), which
''' stores each one and works the employee's totals out again with tpCalcProfile.
''' </summary>
Public Class TimeCalculationTests

    Private ReadOnly root As String

    Public Sub New()
        root = NewDataFolder()
        VetroUDP.EP = New IPEndPoint(IPAddress.Loopback, 30304)
        tpBririniaMod.TPTimeBeforeAutoLunch = 300
        tpAsciiFile = Nothing
    End Sub

    ''' <summary>Ann Baker (user 1, profile 1): her punches, the newest first.</summary>
    Private Shared Function Punch(ByVal ParamArray records() As String) As DataTable
        For Each record As String In records
            RecordVetroTransaction("71:" & record)
        Next
        Return New dsTransCalcTableAdapters.tblTransactionsTableAdapter().GetDataByProfileIdxDateRange(1, #1/1/2026#, #12/31/2026#)
    End Function

    Private Shared Function ProfileException() As Boolean
        Return CBool(New dsTransCalcTableAdapters.tblProfileTableAdapter().GetDataByUserID(1).Rows(0)("Exception"))
    End Function

    <Fact>
    Public Sub InAndOutGiveTheDaysMinutes()
        Dim rows As DataTable = Punch("1,0001,2026-01-05,08:00", "0,0001,2026-01-05,12:00")
        Dim out As DataRow = rows.Rows(0)
        Assert.Equal(CInt(TPStatus.ClockOut), out("Status"))
        Assert.Equal(240, out("TransTotal"))
        Assert.Equal(240, out("DailyTotal"))
        Assert.Equal(240, out("WeekTotal"))
        Assert.Equal(240, out("RegularTime"))
        Assert.False(ProfileException())
    End Sub

    <Fact>
    Public Sub ShortBreakIsIgnoredAndLunchTakenPastTheThreshold()
        ' A 10-minute break is under the shift's 15-minute BreakTime: 08:00 to 13:00 is one stretch
        ' of 300 minutes, not over the 300-minute threshold, so no automatic lunch.
        Dim rows As DataTable = Punch("1,0001,2026-01-05,08:00", "0,0001,2026-01-05,12:00", "1,0001,2026-01-05,12:10", "0,0001,2026-01-05,13:00")
        Assert.Equal(300, rows.Rows(0)("TransTotal"))
        Assert.True(CBool(rows.Rows(1)("Ignore")))
        Assert.True(CBool(rows.Rows(2)("Ignore")))

        ' 540 minutes is past the threshold: the shift's 30-minute lunch comes off.
        rows = Punch("1,0001,2026-01-06,08:00", "0,0001,2026-01-06,17:00")
        Assert.Equal(510, rows.Rows(0)("TransTotal"))
        Assert.Equal(30, rows.Rows(0)("AutoLunchValue"))
        Assert.Equal(810, rows.Rows(0)("WeekTotal"))
    End Sub

    <Fact>
    Public Sub UnpairedPunchIsAnException()
        Dim rows As DataTable = Punch("1,0001,2026-01-05,08:00", "1,0001,2026-01-05,09:00")
        Assert.Equal(CInt(TPTotalContants.Exception), rows.Rows(0)("TransTotal"))
        Assert.True(ProfileException())
    End Sub

    <Fact>
    Public Sub OvertimeSplitsAtTheDailyAndWeeklyLimits()
        ' The company pays overtime past 480 minutes a day and 2400 a week (Sunday to Saturday).
        Dim rows As DataTable = Punch("1,0001,2026-01-05,07:00", "0,0001,2026-01-05,18:00")
        Assert.Equal(480, rows.Rows(0)("RegularTime"))
        Assert.Equal(150, rows.Rows(0)("OT1"))

        For day As Integer = 6 To 10
            rows = Punch("1,0001,2026-01-" & day.ToString("00") & ",08:00", "0,0001,2026-01-" & day.ToString("00") & ",16:30")
        Next
        ' Monday's 480 regular minutes and Tuesday to Friday make the week's 2400; Saturday's 480
        ' are all overtime.
        Assert.Equal(0, rows.Rows(0)("RegularTime"))
        Assert.Equal(480, rows.Rows(0)("OT1"))
        Dim totals As New DSTransTotals
        Call New DSTransTotalsTableAdapters.tblTotalsTableAdapter().FillByProfileIdx(totals.tblTotals, 1)
        Assert.Equal(1, totals.tblTotals.Rows.Count)
        Assert.Equal(150 + 480, totals.tblTotals.Rows(0)("OT1"))
    End Sub

    <Fact>
    Public Sub WeeklyOvertimeSplitsOneDayAcrossBothTiers()
        ' 480 minutes a day: Thursday ends the week's first 1920, and Friday's 480 run past both
        ' the 2000 and the 2200 limit.
        HostSql(root, "UPDATE tblCompany SET Rate1DayEnable = 0, Rate1WeekHours = ?, Rate2WeekEnable = 1, Rate2WeekHours = ?", 2000, 2200)
        Dim rows As DataTable = Nothing
        For day As Integer = 5 To 9
            rows = Punch("1,0001,2026-01-" & day.ToString("00") & ",08:00", "0,0001,2026-01-" & day.ToString("00") & ",16:30")
        Next
        Assert.Equal({80, 200, 200}, {rows.Rows(0)("RegularTime"), rows.Rows(0)("OT1"), rows.Rows(0)("OT2")})
    End Sub

    <Fact>
    Public Sub MonthlyPeriodsFirstWeekCountsTheArchivedOvertime()
        ' The week from Sunday 28 December lies partly in December's closed period: 2400 regular
        ' and 120 overtime minutes there. Thursday's 480 take the week from 2520 to 3000.
        HostSql(root, "UPDATE tblCompany SET PayCycle = ?, Rate1DayEnable = 0, Rate2WeekEnable = 1, Rate2WeekHours = ?", "Monthly", 2600)
        Dim archive As String = HostData.HostData.CreateDataFolder(root & "Acme Manufacturing/2025-12-01 to 2025-12-31")
        HostData.HostData.Run(archive & "tpData.mdb", "INSERT INTO tblTransactions (idxTransaction, ptrProfile, Status, CalcAsTransDate, DailyTotal, RegularTime, OT1Total, OT2Total, OT3Total) VALUES (1, 1, 0, ?, 1200, 1200, 0, 0, 0), (2, 1, 0, ?, 1320, 1200, 120, 0, 0)", #12/29/2025 11:00:00 PM#, #12/30/2025 11:00:00 PM#)
        Dim rows As DataTable = Punch("1,0001,2026-01-01,08:00", "0,0001,2026-01-01,16:30")
        Assert.Equal({0, 80, 400}, {rows.Rows(0)("RegularTime"), rows.Rows(0)("OT1"), rows.Rows(0)("OT2")})
    End Sub

    ''' <summary>Ann works a Monday, then nothing for two weeks, then each of the days given.</summary>
    Private Shared Function WeekAfterAGap(ByVal firstDay As Integer, ByVal lastDayOut As String) As DataTable
        Punch("1,0001,2025-12-15,08:00", "0,0001,2025-12-15,16:30")
        For day As Integer = firstDay To 9
            Punch("1,0001,2026-01-" & day.ToString("00") & ",08:00", "0,0001,2026-01-" & day.ToString("00") & ",16:30")
        Next
        Return Punch("1,0001,2026-01-10,08:00", "0,0001,2026-01-10," & lastDayOut)
    End Function

    <Fact>
    Public Sub SixthDayCountsTheWeekAfterWeeksWithoutPunches()
        ' Monday to Saturday: the 6th day is all overtime.
        HostSql(root, "UPDATE tblCompany SET Rate1WeekEnable = 0, Rate16thDayEnable = 1, Rate16thDayHours = 0")
        Dim rows As DataTable = WeekAfterAGap(5, "16:30")
        Assert.Equal({0, 480}, {rows.Rows(0)("RegularTime"), rows.Rows(0)("OT1")})
    End Sub

    <Fact>
    Public Sub SeventhDaySplitReplacesTheDailyOne()
        ' Sunday to Saturday, 600 minutes on Saturday: past the daily 480 but not the 7th day's
        ' 720, so the 7th-day rule leaves the whole day regular.
        HostSql(root, "UPDATE tblCompany SET Rate1WeekEnable = 0, Rate17thDayEnable = 1, Rate17thDayHours = 720")
        Dim rows As DataTable = WeekAfterAGap(4, "18:30")
        Assert.Equal({600, 0}, {rows.Rows(0)("RegularTime"), rows.Rows(0)("OT1")})
    End Sub

    <Fact>
    Public Sub PunchIsRoundedToTheCompanysMinutes()
        HostSql(root, "UPDATE tblCompany SET RoundingType = ?, RoundingMinutes = ?", 1, 15)
        Dim rows As DataTable = Punch("1,0001,2026-01-05,08:07", "0,0001,2026-01-05,16:53")
        Assert.Equal(#1/5/2026 8:00:00 AM#, rows.Rows(1)("CalcAsTransDate"))
        Assert.Equal(#1/5/2026 4:53:00 PM#, rows.Rows(0)("TransDate"))
        Assert.Equal(#1/5/2026 5:00:00 PM#, rows.Rows(0)("CalcAsTransDate"))
    End Sub

    <Fact>
    Public Sub RecordThatCannotBeStoredIsKeptInFailedTrans()
        RecordVetroTransaction("71:1,9999,2026-01-05,08:00")
        RecordVetroTransaction("71:1,0001,not a date,08:00")
        Assert.Equal(New String() {"71:1,9999,2026-01-05,08:00", "71:1,0001,not a date,08:00"}, IO.File.ReadAllLines(root & "Vetro/FailedTrans.TPD"))
        Assert.Equal(0, Punch().Rows.Count)
    End Sub

End Class
