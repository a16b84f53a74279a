' Turns one profile's time transactions into totals: it splits them into work days with daily and
' regular-time sums, runs the overtime calculators over each row and then over the whole period,
' and saves one totals record for the profile. The routines share module state: dtTrans holds the
' transaction rows, rowProfile the profile row, dsTotals the dataset that persists totals, and
' Hol_F/HolDayPart_F are flags for the holiday day-part pass. dtTrans and rowProfile are read
' without null checks, and tpCalcOvertimeTotals also needs dsTotals, so callers must assign them
' first. Later routines read columns earlier ones write: TPInsertNonQualifyingRegTime fills
' TransTotal for minus-time rows summed by tpReInsertIntoRegTotals, and tpCalcOvertimeTotals sums
' the OT1–OT3 and RegularTime columns.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Math
Imports System.Data.SqlClient

Partial Module tpMod
#Region "Totals"
    ''' <summary>
    ''' Transaction rows that every routine here reads and updates in place, processed in their row
    ''' order.
    ''' </summary>
    Dim dtTrans As DataTable
    ''' <summary>
    ''' Profile row supplying idxProfile, DayBoundary and OTQualify to the routines below.
    ''' </summary>
    Dim rowProfile As DataRow
    ''' <summary>
    ''' Set by tpCalcOvertime only around the tpCalcDayPartHoliday call and cleared before the PRx
    ''' passes.
    ''' </summary>
    Dim Hol_F As Boolean
    Dim HolDayPart_F As Boolean
    ''' <summary>
    ''' Typed dataset whose tblTotals table is filled, rebuilt and saved by tpCalcOvertimeTotals.
    ''' </summary>
    Dim dsTotals As DSTransTotals
    ''' <summary>
    ''' Replaces the profile's stored totals with one new row built from dtTrans, and also writes
    ''' per-week running OT and regular sums back onto the transaction rows.
    ''' </summary>
    Public Sub tpCalcOvertimeTotals()
        Dim ClockedTotal As Integer
        Dim OTTotal1 As Integer
        Dim OTTotal2 As Integer
        Dim OTTotal3 As Integer
        Dim RegularTotal As Integer
        Dim ProfileIdx As Double
        Dim Ctr As Integer

        Dim daTotals As New DSTransTotalsTableAdapters.tblTotalsTableAdapter
        Dim TotalsTable As DataTable
        Dim rowTotals As DataRow
        ProfileIdx = CDbl(rowProfile.Item("idxProfile"))
        ' Existing rows are only marked Deleted, so the index loop stays valid, and the later
        ' Update removes them from the database.
        daTotals.FillByProfileIdx(dsTotals.tblTotals, ProfileIdx)
        TotalsTable = dsTotals.tblTotals
        If TotalsTable.Rows.Count > 0 Then
            For Ctr = 0 To TotalsTable.Rows.Count - 1
                TotalsTable.Rows(Ctr).Delete()
            Next
        End If
        ' Every total starts at zero, so an empty dtTrans still saves a row of zeros.
        rowTotals = TotalsTable.NewRow
        rowTotals.Item("idxTotals") = TPGENPRIMARYKEY()
        rowTotals.Item("ptrProfile") = rowProfile.Item("idxProfile")
        rowTotals.Item("ClockedTotal") = 0
        rowTotals.Item("HolTotal") = 0
        rowTotals.Item("VacTotal") = 0
        rowTotals.Item("SickTotal") = 0
        rowTotals.Item("PTOTotal") = 0
        rowTotals.Item("JuryTotal") = 0
        rowTotals.Item("BereavementTotal") = 0
        rowTotals.Item("OT1") = 0
        rowTotals.Item("OT2") = 0
        rowTotals.Item("OT3") = 0
        rowTotals.Item("RegularTotal") = 0
        rowTotals.Item("ClockedTotal") = 0
        ClockedTotal = 0
        OTTotal1 = 0
        OTTotal2 = 0
        OTTotal3 = 0
        RegularTotal = 0
        If dtTrans.Rows.Count > 0 Then
            For Ctr = 0 To dtTrans.Rows.Count - 1
                ' Only plus/minus time adjustments with a real amount feed the per-type totals;
                ' Blank and Exception amounts are skipped.
                If (dtTrans.Rows(Ctr).Item("Status") = TPStatus.PlusTime _
                Or dtTrans.Rows(Ctr).Item("Status") = TPStatus.MinusTime) _
                And (dtTrans.Rows(Ctr).Item("TimeAmount") <> TPTotalContants.Blank) _
                And (dtTrans.Rows(Ctr).Item("TimeAmount") <> TPTotalContants.Exception) Then
                    Select Case dtTrans.Rows(Ctr).Item("TransType")
                        Case TPTransTypeValue.HolidayAuto, TPTransTypeValue.HolidayManual
                            rowTotals.Item("HolTotal") = rowTotals.Item("HolTotal") + dtTrans.Rows(Ctr).Item("TimeAmount")
                        Case TPTransTypeValue.Vacation, TPTransTypeValue.VacationX
                            rowTotals.Item("VacTotal") = rowTotals.Item("VacTotal") + dtTrans.Rows(Ctr).Item("TimeAmount")
                        Case TPTransTypeValue.Sick, TPTransTypeValue.SickX
                            rowTotals.Item("SickTotal") = rowTotals.Item("SickTotal") + dtTrans.Rows(Ctr).Item("TimeAmount")
                        Case TPTransTypeValue.PTO
                            rowTotals.Item("PTOTotal") = rowTotals.Item("PTOTotal") + dtTrans.Rows(Ctr).Item("TimeAmount")
                        Case TPTransTypeValue.JuryDuty
                            rowTotals.Item("JuryTotal") = rowTotals.Item("JuryTotal") + dtTrans.Rows(Ctr).Item("TimeAmount")
                        Case TPTransTypeValue.Bereavement
                            rowTotals.Item("BereavementTotal") = rowTotals.Item("BereavementTotal") + dtTrans.Rows(Ctr).Item("TimeAmount")
                        Case TPTransTypeValue.RegularTime
                            rowTotals.Item("ClockedTotal") = rowTotals.Item("ClockedTotal") + dtTrans.Rows(Ctr).Item("TimeAmount")
                    End Select
                    ' Qualifying adjustments other than RegularTime are collected separately so
                    ' they can be taken out of the regular total at the end.
                    If tpQualify(dtTrans.Rows(Ctr).Item("TransType")) Then
                        If dtTrans.Rows(Ctr).Item("TransType") <> TPTransTypeValue.RegularTime Then ClockedTotal = ClockedTotal + dtTrans.Rows(Ctr).Item("TimeAmount")
                    End If

                End If
                ' Each OT and regular amount goes both into the grand total row and into a running
                ' sum that resets at each week-ending row.
                If (dtTrans.Rows(Ctr).Item("OT1") <> TPTotalContants.Blank) _
                And (dtTrans.Rows(Ctr).Item("OT1") <> TPTotalContants.Exception) Then
                    rowTotals.Item("OT1") = rowTotals.Item("OT1") + dtTrans.Rows(Ctr).Item("OT1")
                    OTTotal1 = OTTotal1 + dtTrans.Rows(Ctr).Item("OT1")
                End If
                If (dtTrans.Rows(Ctr).Item("OT2") <> TPTotalContants.Blank) _
                And (dtTrans.Rows(Ctr).Item("OT2") <> TPTotalContants.Exception) Then
                    rowTotals.Item("OT2") = rowTotals.Item("OT2") + dtTrans.Rows(Ctr).Item("OT2")
                    OTTotal2 = OTTotal2 + dtTrans.Rows(Ctr).Item("OT2")
                End If
                If (dtTrans.Rows(Ctr).Item("OT3") <> TPTotalContants.Blank) _
                And (dtTrans.Rows(Ctr).Item("OT3") <> TPTotalContants.Exception) Then
                    rowTotals.Item("OT3") = rowTotals.Item("OT3") + dtTrans.Rows(Ctr).Item("OT3")
                    OTTotal3 = OTTotal3 + dtTrans.Rows(Ctr).Item("OT3")
                End If
                If (dtTrans.Rows(Ctr).Item("RegularTime") <> TPTotalContants.Blank) _
                And (dtTrans.Rows(Ctr).Item("RegularTime") <> TPTotalContants.Exception) Then
                    rowTotals.Item("RegularTotal") = rowTotals.Item("RegularTotal") + dtTrans.Rows(Ctr).Item("RegularTime")
                    RegularTotal = RegularTotal + dtTrans.Rows(Ctr).Item("RegularTime")
                End If
                ' A positive WeekTotal marks the row that closes a week; it receives the sums
                ' since the previous such row. Example: OT1 of 60 and 30 on two rows, the second
                ' with WeekTotal > 0, gives that row OT1Total 90 and the first 0.
                If dtTrans.Rows(Ctr).Item("WeekTotal") > 0 Then
                    dtTrans.Rows(Ctr).Item("OT1Total") = OTTotal1
                    OTTotal1 = 0
                    dtTrans.Rows(Ctr).Item("OT2Total") = OTTotal2
                    OTTotal2 = 0
                    dtTrans.Rows(Ctr).Item("OT3Total") = OTTotal3
                    OTTotal3 = 0
                    dtTrans.Rows(Ctr).Item("RegularTotal") = RegularTotal
                    RegularTotal = 0
                Else
                    dtTrans.Rows(Ctr).Item("OT1Total") = 0
                    dtTrans.Rows(Ctr).Item("OT2Total") = 0
                    dtTrans.Rows(Ctr).Item("OT3Total") = 0
                    dtTrans.Rows(Ctr).Item("RegularTotal") = 0
                End If
            Next
            ' When rows exist, this replaces the ClockedTotal column. Example: RegularTotal 2400
            ' with 480 of qualifying vacation gives 1920.
            rowTotals.Item("ClockedTotal") = rowTotals.Item("RegularTotal") - ClockedTotal
        End If
        TotalsTable.Rows.Add(rowTotals)
        ' One Update sends both the deletions and the new row.
        daTotals.Update(TotalsTable)
    End Sub

    ''' <summary>
    ''' Splits non-ignored rows into work days that begin at the profile's DayBoundary time and puts
    ''' each day's total in DailyTotal on the last row of that day. It also adds that day's
    ''' qualifying non-OT minus-time and clock-out amounts to the same row's RegularTime; any other
    ''' row's DailyTotal becomes Blank.
    ''' </summary>
    Public Sub tpReInsertIntoRegTotals()
        Dim TransDate As Date
        Dim nDay As Integer
        Dim DoFirstCalc As Boolean
        Dim ctr As Integer
        Dim rowClData As DataRow
        Dim rowCalc As DataRow
        Dim TodayTotal As Integer
        Dim CalcAsTransType As Integer
        Dim RegularTimeTmp As Integer
        Dim StartDay As String
        Dim WorkDayStart As Date
        ' Only the time of day of the boundary is kept, so it can be joined to each transaction's
        ' date.
        StartDay = CDate(rowProfile.Item("DayBoundary")).TimeOfDay.ToString

        DoFirstCalc = True
        TodayTotal = 0
        RegularTimeTmp = 0
        If dtTrans.Rows.Count > 0 Then
            rowCalc = dtTrans.Rows(0)
            For ctr = 0 To dtTrans.Rows.Count - 1
                rowClData = dtTrans.Rows(ctr)
                If Not (rowClData.Item("Ignore")) Then
                    TransDate = rowClData.Item("CalcAsTransDate")

                    rowClData.Item("DailyTotal") = TPTotalContants.Blank
                    ' A transaction earlier than the boundary belongs to the previous work day.
                    ' Example: with a 06:00 boundary, a 05:30 punch gives a start of 06:00 the day
                    ' before, so nDay is 1410 and the day stays the same.
                    If DoFirstCalc Then
                        DoFirstCalc = False
                        WorkDayStart = CDate(TransDate.Date & " " & StartDay)
                        nDay = DateDiff(DateInterval.Minute, WorkDayStart, TransDate)
                        If nDay < 0 Then WorkDayStart = DateAdd(DateInterval.Day, -1, WorkDayStart)
                        rowCalc = dtTrans.Rows(ctr)

                    End If
                    nDay = DateDiff(DateInterval.Minute, WorkDayStart, TransDate)
                    ' A gap of 1440 minutes or more means a new work day, so the pending totals
                    ' are written to the previous day's last row before being reset.
                    If nDay >= 1440 Then
                        rowCalc.Item("DailyTotal") = TodayTotal
                        rowCalc.Item("RegularTime") += RegularTimeTmp
                        TodayTotal = 0
                        RegularTimeTmp = 0
                        rowCalc = dtTrans.Rows(ctr)
                        WorkDayStart = CDate(TransDate.Date & " " & StartDay)
                        nDay = DateDiff(DateInterval.Minute, WorkDayStart, TransDate)
                        If nDay < 0 Then WorkDayStart = DateAdd(DateInterval.Day, -1, WorkDayStart)
                    Else
                        ' rowCalc follows the latest row of the current day, so the flush above
                        ' lands on that day's final transaction.
                        rowCalc = rowClData
                    End If
                    CalcAsTransType = rowClData.Item("Status")
                    Select Case CalcAsTransType
                        Case tpBririniaMod.TPStatus.ClockIn
                            ' Once TodayTotal is Exception it stays Exception until the next
                            ' day starts. A paired clock-in has a Blank total and adds nothing;
                            ' an unpaired one (Exception) marks the day as Exception.
                            If rowClData.Item("TransTotal") <> TPTotalContants.Exception _
                            And rowClData.Item("TransTotal") <> TPTotalContants.Blank _
                            And (TodayTotal <> TPTotalContants.Exception) Then
                                TodayTotal += rowClData.Item("TransTotal")
                            ElseIf rowClData.Item("TransTotal") = TPTotalContants.Exception Then
                                TodayTotal = TPTotalContants.Exception
                            End If
                    End Select
                    ' An Exception on the row, or a day already in Exception, makes the whole day
                    ' Exception; a Blank total adds nothing.
                    If CalcAsTransType = tpBririniaMod.TPStatus.ClockOut _
                    Or CalcAsTransType = tpBririniaMod.TPStatus.MinusTime Then
                        If rowClData.Item("TransTotal") <> TPTotalContants.Exception _
                        And (TodayTotal <> TPTotalContants.Exception) Then
                            If rowClData.Item("TransTotal") <> TPTotalContants.Blank Then
                                TodayTotal += rowClData.Item("TransTotal")
                                ' Only amounts whose type qualifies but is not OT-qualifying for
                                ' this profile count toward regular time.
                                If tpQualify(rowClData.Item("TransType")) _
                                And Not tpOTQualify(rowProfile.Item("OTQualify"), rowClData.Item("TransType")) Then
                                    RegularTimeTmp += rowClData.Item("TransTotal")
                                End If
                            End If
                        Else
                            TodayTotal = TPTotalContants.Exception
                        End If
                    End If
                    ' A plus-time row adds nothing to the day, but its Exception still poisons the
                    ' day.
                    If CalcAsTransType = tpBririniaMod.TPStatus.PlusTime _
                    And rowClData.Item("TransTotal") = TPTotalContants.Exception Then TodayTotal = TPTotalContants.Exception
                End If
            Next

            ' The last day is never flushed inside the loop, so it is written here using the
            ' status and row from the final loop pass. For a plus-time ending, only Exception or
            ' Blank is set and the pending regular time is not added.
            Select Case CalcAsTransType
                Case tpBririniaMod.TPStatus.ClockIn, tpBririniaMod.TPStatus.ClockOut, tpBririniaMod.TPStatus.MinusTime
                    rowClData.Item("DailyTotal") = TodayTotal
                    rowClData.Item("RegularTime") += RegularTimeTmp
                Case tpBririniaMod.TPStatus.PlusTime
                    If TodayTotal = TPTotalContants.Exception Then
                        rowClData.Item("DailyTotal") = TPTotalContants.Exception
                    Else
                        rowClData.Item("DailyTotal") = TPTotalContants.Blank
                    End If
            End Select
        End If
    End Sub
#End Region
#Region "OT Qualified to be moved to 'RegularTime'"
    ''' <summary>
    ''' Copies TimeAmount into TransTotal for plus and minus time rows whose type qualifies but is
    ''' not OT-qualifying for the profile, so the daily pass can count them; clock-in and clock-out
    ''' rows are left as they are.
    ''' </summary>
    Public Sub TPInsertNonQualifyingRegTime()
        Dim ctr As Integer
        Dim rowClData As DataRow
        For ctr = 0 To dtTrans.Rows.Count - 1
            rowClData = dtTrans.Rows(ctr)
            With rowClData
                Select Case rowClData.Item("Status")
                    Case TPStatus.ClockIn
                    Case TPStatus.ClockOut
                    Case TPStatus.PlusTime
                        If tpQualify(rowClData.Item("TransType")) _
                        And Not tpOTQualify(rowProfile.Item("OTQualify"), rowClData.Item("TransType")) Then
                            rowClData.Item("TransTotal") = rowClData.Item("TimeAmount")
                        End If
                    Case TPStatus.MinusTime
                        If tpQualify(rowClData.Item("TransType")) _
                        And Not tpOTQualify(rowProfile.Item("OTQualify"), rowClData.Item("TransType")) Then
                            rowClData.Item("TransTotal") = rowClData.Item("TimeAmount")
                        End If
                End Select
            End With
        Next
    End Sub

#End Region
#Region "Calc OverTime"
    ''' <summary>
    ''' Fills the overtime and premium columns. Each row runs the holiday, Saturday, Sunday and
    ''' daily calculators in that order, then the 6-day, 7-day and weekly calculators run over the
    ''' whole table.
    ''' </summary>
    Public Sub tpCalcOvertime()
        Dim ctr As Integer
        Dim rowCl As DataRow
        For ctr = 0 To dtTrans.Rows.Count - 1
            rowCl = dtTrans.Rows(ctr)
            ' Every row starts each run with zero OT and PR values before the per-row calculators
            ' fill them in.
            rowCl.Item("OT1") = 0
            rowCl.Item("OT2") = 0
            rowCl.Item("OT3") = 0
            rowCl.Item("PR4") = 0
            rowCl.Item("PR5") = 0
            rowCl.Item("PR6") = 0
            tpCalcOTHoliday(rowCl)
            tpCalcOTSaturday(rowCl)
            tpCalcOTSunday(rowCl)
            tpCalcOTDaily(rowCl)
        Next
        ' The day-part passes run only when tpSysInfo.Ent is set: the holiday pass with Hol_F on,
        ' then one pass per OT and PR column with Hol_F off.
        If tpSysInfo.Ent Then
            Hol_F = True
            HolDayPart_F = False
            tpCalcDayPartHoliday()
            Hol_F = False
            tpCalcDayPartPRx("OT1")
            tpCalcDayPartPRx("OT2")
            tpCalcDayPartPRx("OT3")
            tpCalcDayPartPRx("PR4")
            tpCalcDayPartPRx("PR5")
            tpCalcDayPartPRx("PR6")
        End If
        ' These period-wide passes come after every row's per-row and day-part values are set.
        tpCalcOT6Days()
        tpCalcOT7Days()
        tpCalcOTWeekly()
    End Sub

#End Region

End Module
