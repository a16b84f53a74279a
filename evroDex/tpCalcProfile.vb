Option Strict Off
Partial Module tpMod

    ''' <summary>
    ''' Works out again every total of one employee's punches in the current pay period (the ones
    ''' in tpData.mdb; closed periods lie archived in other folders) and saves them: the time of
    ''' each in/out pair, breaks, automatic lunch, day, running and week totals, overtime, the
    ''' period's totals row and the profile's Exception flag.
    ''' </summary>
    Public Sub tpCalcProfile(ByVal idxProfile As Double)
        Dim adapter As New dsTransCalcTableAdapters.tblTransactionsTableAdapter
        Dim system As New dsTransCalc
        Dim exceptions As Boolean

        Call New dsTransCalcTableAdapters.tblSystemTableAdapter().Fill(system.tblSystem)
        tpBririniaMod.TPAllowMultiAutoLunch = system.tblSystem.Rows.Count > 0 AndAlso CBool(system.tblSystem.Rows(0)("AllowMultipleAutoLunch"))
        rowProfile = New dsTransCalcTableAdapters.tblProfileTableAdapter().GetCalcRowByIdx(idxProfile)
        rowOT = rowProfile
        dsTotals = New DSTransTotals

        ' The excess-break entries are made anew from the breaks each time.
        adapter.DeleteInsertedByProfileIdx(idxProfile, TPTransType.ExcessBreakTime)
        LoadTransactions(adapter, idxProfile)
        Excess_F = False
        exceptions = TPCalcTransOutTotals()
        If Excess_F Then
            ' The new entries were added at the end of the table: save, then read back in time order.
            adapter.Update(dtTrans)
            LoadTransactions(adapter, idxProfile)
        End If
        exceptions = TPCalcTransTotals() Or exceptions
        TPInsertNonQualifyingRegTime()

        ' A day's regular time goes on the row that closes the day, where its DailyTotal lands.
        For Each row As DataRow In dtTrans.Rows
            If Not row("Ignore") Then row("RegularTime") = 0
        Next
        tpReInsertIntoRegTotals()
        For Each row As DataRow In dtTrans.Rows
            If Not row("Ignore") AndAlso row("DailyTotal") > 0 Then row("RegularTime") = row("DailyTotal")
        Next
        tpCalcWeekTotals()

        tpCalcOvertime()
        tpCalcOvertimeTotals()
        adapter.Update(dtTrans)
        Call New dsTransCalcTableAdapters.tblProfileTableAdapter().SetExceptionByIdx(exceptions, idxProfile)
    End Sub

    Private Sub LoadTransactions(ByVal adapter As dsTransCalcTableAdapters.tblTransactionsTableAdapter, ByVal idxProfile As Double)
        dsTransCalc = New dsTransCalc
        adapter.FillByProfileIdx(dsTransCalc.tblTransactions, idxProfile)
        dtTrans = dsTransCalc.tblTransactions
    End Sub

    ''' <summary>
    ''' RunningTotal: the week's time so far on each row. WeekTotal: the week's time on the row
    ''' that closes the week (the last one so far for the current week), Blank on the others; an
    ''' unpaired punch makes both Exception for the rest of its week. A week starts on the
    ''' profile's WeekDefinition weekday at its TimePeriod time of day.
    ''' </summary>
    Private Sub tpCalcWeekTotals()
        Dim weekStart As Date = Date.MinValue
        Dim running As Integer
        Dim lastRow As DataRow = Nothing
        For Each row As DataRow In dtTrans.Rows
            If row("Ignore") Then Continue For
            Dim rowWeek As Date = WeekStartOf(row("CalcAsTransDate"))
            If rowWeek <> weekStart Then
                If lastRow IsNot Nothing Then lastRow("WeekTotal") = running
                weekStart = rowWeek
                running = 0
            End If
            If row("TransTotal") = TPTotalContants.Exception Or running = TPTotalContants.Exception Then
                running = TPTotalContants.Exception
            ElseIf row("Status") <> TPStatus.ClockIn And row("TransTotal") > 0 Then
                running += row("TransTotal")
            End If
            row("RunningTotal") = running
            row("WeekTotal") = TPTotalContants.Blank
            lastRow = row
        Next
        If lastRow IsNot Nothing Then lastRow("WeekTotal") = running
    End Sub

    Private Function WeekStartOf(ByVal d As Date) As Date
        Dim start As Date = d.Date + CDate(rowProfile("TimePeriod")).TimeOfDay
        start = start.AddDays(-((d.DayOfWeek - CInt(rowProfile("WeekDefinition")) + 7) Mod 7))
        If start > d Then start = start.AddDays(-7)
        Return start
    End Function

    ''' <summary>True when D's date is one of the holiday set's dates (yyyy-MM-dd; ...).</summary>
    Public Function isHoliday(ByVal HolidayRow As DataRow, ByVal D As Date) As Boolean
        Return HolidayRow("HolidayDates").ToString.Split(";"c).Contains(D.ToString("yyyy-MM-dd"))
    End Function

    ''' <summary>
    ''' Holiday, Saturday and Sunday overtime: where the company's rule is on, the time of a row on
    ''' such a day is paid at the first overtime rate.
    ''' </summary>
    Public Sub tpCalcOTHoliday(ByRef rowTrans As DataRow)
        If rowOT("HolidayOTEnable") Then
            Dim holidays As DataTable = New dsTransCalcTableAdapters.tblHolidaysTableAdapter().GetDataByIdx(rowProfile("ptrHoliday"))
            If holidays.Rows.Count > 0 AndAlso isHoliday(holidays.Rows(0), rowTrans("CalcAsTransDate")) Then MoveToOT1(rowTrans)
        End If
    End Sub

    Public Sub tpCalcOTSaturday(ByRef rowTrans As DataRow)
        If rowOT("SaturdayOTEnable") AndAlso CDate(rowTrans("CalcAsTransDate")).DayOfWeek = DayOfWeek.Saturday Then MoveToOT1(rowTrans)
    End Sub

    Public Sub tpCalcOTSunday(ByRef rowTrans As DataRow)
        If rowOT("SundayOTEnable") AndAlso CDate(rowTrans("CalcAsTransDate")).DayOfWeek = DayOfWeek.Sunday Then MoveToOT1(rowTrans)
    End Sub

    Private Sub MoveToOT1(ByVal rowTrans As DataRow)
        If rowTrans("RegularTime") > 0 Then
            rowTrans("OT1") += rowTrans("RegularTime")
            rowTrans("RegularTime") = 0
        End If
    End Sub

    ''' <summary>
    ''' Enterprise: the part of each in/out pair that falls in the shift's holiday window(s) on a
    ''' holiday is paid at the first overtime rate.
    ''' </summary>
    Public Sub tpCalcDayPartHoliday()
        ForEachInOutPair(Sub(rowPrev As DataRow, rowCur As DataRow)
                             Dim DPTtl As Integer = 0
                             HolCur_F = ProcessDayPartHoliday(DPTtl, rowPrev, rowCur, rowProfile)
                             If HolCur_F Then MoveRegularTime(rowCur, "OT1", DPTtl)
                         End Sub)
    End Sub

    ''' <summary>
    ''' Enterprise: the part of each in/out pair that falls in the shift's day-part window for a
    ''' pay column (DayPart&lt;column&gt;Enable, Start and End) is paid in that column.
    ''' </summary>
    Public Sub tpCalcDayPartPRx(ByVal ColumnName As String)
        If Not rowOT("DayPart" & ColumnName & "Enable") Then Exit Sub
        Dim BTime As Date = rowOT("DayPart" & ColumnName & "Start")
        Dim ETime As Date = rowOT("DayPart" & ColumnName & "End")
        ForEachInOutPair(Sub(rowPrev As DataRow, rowCur As DataRow)
                             Dim TAmount As Integer
                             If isDayPartBetweenINandOut(rowPrev("Status"), rowPrev("CalcAsTransDate"), rowCur("Status"), rowCur("CalcAsTransDate"), BTime, ETime, TAmount, rowProfile) _
                             OrElse isINandOUTwithinDayPart(rowPrev("Status"), rowPrev("CalcAsTransDate"), rowCur("Status"), rowCur("CalcAsTransDate"), BTime, ETime, TAmount) Then
                                 MoveRegularTime(rowCur, ColumnName, CalcDayPartTotal(rowCur("RegularTime"), TAmount))
                             End If
                         End Sub)
    End Sub

    Private Sub ForEachInOutPair(ByVal work As Action(Of DataRow, DataRow))
        Dim rowPrev As DataRow = Nothing
        For Each rowCur As DataRow In dtTrans.Rows
            If rowCur("Ignore") Then Continue For
            If rowPrev IsNot Nothing AndAlso rowPrev("Status") = TPStatus.ClockIn AndAlso rowCur("Status") = TPStatus.ClockOut Then work(rowPrev, rowCur)
            rowPrev = rowCur
        Next
    End Sub

    Private Sub MoveRegularTime(ByVal rowTrans As DataRow, ByVal ColumnName As String, ByVal minutes As Integer)
        rowTrans(ColumnName) += minutes
        If ColumnName.StartsWith("OT") Then rowTrans("RegularTime") -= minutes
    End Sub

    ''' <summary>
    ''' True for an IN (1) then OUT (0) pair that covers the whole window BTime..ETime (an end at
    ''' or before the start runs past midnight); TAmount is then the window's minutes.
    ''' </summary>
    Public Function isDayPartBetweenINandOut(ByVal PreStatus As Integer, ByVal PreDate As Date, ByVal CurStatus As Integer, ByVal CurDate As Date, ByVal BTime As Date, ByVal ETime As Date, ByRef TAmount As Integer, ByVal rowDayPart As DataRow) As Boolean
        If PreStatus <> TPStatus.ClockIn Or CurStatus <> TPStatus.ClockOut Then Return False
        Dim windowStart As Date = PreDate.Date + BTime.TimeOfDay
        If windowStart < PreDate Then windowStart = windowStart.AddDays(1)
        Dim windowEnd As Date = windowStart.Date + ETime.TimeOfDay
        If windowEnd <= windowStart Then windowEnd = windowEnd.AddDays(1)
        If windowEnd > CurDate Then Return False
        TAmount = CInt(DateDiff(DateInterval.Minute, windowStart, windowEnd))
        ' The pair is counted here, so the within-window test does not count it again.
        If Hol_F Then HolDayPart_F = True
        Return True
    End Function

    ''' <summary>
    ''' Minimize to System Tray: the window is hidden behind an icon in the tray, and a click on
    ''' the icon brings it back as it was.
    ''' </summary>
    Public Class minToTray
        Public Shared restoreWindowState As FormWindowState = FormWindowState.Normal
        Private Shared tray As NotifyIcon

        Public Shared Sub restore(ByVal frm As Form, ByVal e As EventArgs)
            restoreWindowState = frm.WindowState
            If tray Is Nothing Then
                tray = New NotifyIcon With {.Icon = frm.Icon, .Text = frm.Text}
                AddHandler tray.Click, Sub()
                                           tray.Visible = False
                                           frm.WindowState = restoreWindowState
                                           frm.Show()
                                           frm.Activate()
                                       End Sub
            End If
            tray.Visible = True
            frm.Hide()
        End Sub
    End Class

End Module
