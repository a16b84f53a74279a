' Calculates the scheduled working time for one shift across an inclusive date range. The shift's
' row is loaded through a typed table adapter, and each enabled weekday's begin-to-end span is
' turned into minutes, minus the lunch span when lunches are enabled. The code then steps through
' every date from BDate to EDate and adds the minutes for that date's weekday. The returned total
' is a count of minutes.
Imports System.Math
Imports System.Data.SqlClient
Imports System.Text
Imports System.IO
Imports System.Security
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports Ctl = System.Windows.Forms.Control
Imports System.Globalization.DateTimeFormatInfo
Imports System.Reflection
Imports System.Drawing.Printing
Imports System.Data.DataTableExtensions

Partial Module tpMod


    Public Function tpDetermineHoursFromSchedule(ByVal idxShift As Double, ByVal BDate As Date, ByVal EDate As Date) As Integer

        Dim dsTransCalc As New dsTransCalc
        Dim dt As DataTable
        Dim rw As DataRow = Nothing
        Dim tpHoursFromSchedule As Integer = 0
        ' Slots 0 to 6 follow DayOfWeek numbering, with Sunday at 0 and Saturday at 6, so a date's
        ' DayOfWeek value can index this array directly.
        Dim tpDaysOfWeek(7) As Integer
        Dim tadpTblShift As evroDex.dsTransCalcTableAdapters.tblShiftTableAdapter
        Dim idxDayOfWeek As Integer
        Dim idxStart As Integer
        Dim idxEnd As Integer
        Dim tmpDate As Date

        tadpTblShift = New dsTransCalcTableAdapters.tblShiftTableAdapter
        tadpTblShift.FillByIdxShift(dsTransCalc.tblShift, idxShift)
        dt = dsTransCalc.tblShift
        For idxDayOfWeek = 0 To 6
            tpDaysOfWeek(idxDayOfWeek) = 0
        Next

        ' Only the first row returned for idxShift is read, so a shift id with no matching row
        ' throws here.
        rw = dt.Rows(0)
        With rw
            If CBool(.Item("EnableMon")) = True Then
                ' The day's minutes are the gap from begin to end. For example, 08:00 to 17:00
                ' gives 540, and with a 12:00 to 12:30 lunch this becomes 510. An end time earlier
                ' than the begin time gives a negative count, because no wrap to the next day is
                ' applied.
                tpDaysOfWeek(1) = DateDiff(DateInterval.Minute, CDate(.Item("BeginMon")), .Item("EndMon"))
                ' One EnableLunches flag applies to all seven days. Disabled days keep 0 whatever
                ' their lunch columns hold.
                If CBool(.Item("EnableLunches")) = True Then
                    tpDaysOfWeek(1) = tpDaysOfWeek(1) - DateDiff(DateInterval.Minute, CDate(.Item("LunchBeginMon")), .Item("LunchEndMon"))
                End If
            End If
            If CBool(.Item("EnableTue")) = True Then
                tpDaysOfWeek(2) = DateDiff(DateInterval.Minute, CDate(.Item("BeginTue")), CDate(.Item("EndTue")))
                If CBool(.Item("EnableLunches")) = True Then
                    tpDaysOfWeek(2) = tpDaysOfWeek(2) - DateDiff(DateInterval.Minute, CDate(.Item("LunchBeginTue")), CDate(.Item("LunchEndTue")))
                End If
            End If
            If CBool(.Item("EnableWed")) = True Then
                tpDaysOfWeek(3) = DateDiff(DateInterval.Minute, CDate(.Item("BeginWed")), CDate(.Item("EndWed")))
                If CBool(.Item("EnableLunches")) = True Then
                    tpDaysOfWeek(3) = tpDaysOfWeek(3) - DateDiff(DateInterval.Minute, CDate(.Item("LunchBeginWed")), CDate(.Item("LunchEndWed")))
                End If
            End If
            If CBool(.Item("EnableThu")) = True Then
                tpDaysOfWeek(4) = DateDiff(DateInterval.Minute, CDate(.Item("BeginThu")), CDate(.Item("EndThu")))
                If CBool(.Item("EnableLunches")) = True Then
                    tpDaysOfWeek(4) = tpDaysOfWeek(4) - DateDiff(DateInterval.Minute, CDate(.Item("LunchBeginThu")), CDate(.Item("LunchEndThu")))
                End If
            End If
            If CBool(.Item("EnableFri")) = True Then
                tpDaysOfWeek(5) = DateDiff(DateInterval.Minute, CDate(.Item("BeginFri")), CDate(.Item("EndFri")))
                If CBool(.Item("EnableLunches")) = True Then
                    tpDaysOfWeek(5) = tpDaysOfWeek(5) - DateDiff(DateInterval.Minute, CDate(.Item("LunchBeginFri")), CDate(.Item("LunchEndFri")))
                End If
            End If
            If CBool(.Item("EnableSat")) = True Then
                tpDaysOfWeek(6) = DateDiff(DateInterval.Minute, CDate(.Item("BeginSat")), CDate(.Item("EndSat")))
                If CBool(.Item("EnableLunches")) = True Then
                    tpDaysOfWeek(6) = tpDaysOfWeek(6) - DateDiff(DateInterval.Minute, CDate(.Item("LunchBeginSat")), CDate(.Item("LunchEndSat")))
                End If
            End If
            If CBool(.Item("EnableSun")) = True Then
                tpDaysOfWeek(0) = DateDiff(DateInterval.Minute, CDate(.Item("BeginSun")), CDate(.Item("EndSun")))
                If CBool(.Item("EnableLunches")) = True Then
                    tpDaysOfWeek(0) = tpDaysOfWeek(0) - DateDiff(DateInterval.Minute, CDate(.Item("LunchBeginSun")), CDate(.Item("LunchEndSun")))
                End If
            End If
        End With

        rw = Nothing
        ' The loop runs from 0 to the day difference inclusive, so BDate equal to EDate counts one
        ' day. An EDate before BDate gives a negative bound, so the loop is skipped and 0 is
        ' returned.
        idxEnd = DateDiff(DateInterval.Day, BDate, EDate)
        For idxStart = 0 To idxEnd
            tmpDate = CDate(DateAdd(DateInterval.Day, idxStart, BDate))
            idxDayOfWeek = CInt(tmpDate.DayOfWeek)
            ' A Monday-to-Sunday week adds each weekday's minutes once. Longer ranges add each
            ' weekday once per time it occurs.
            tpHoursFromSchedule = tpHoursFromSchedule + tpDaysOfWeek(idxDayOfWeek)
        Next

        Return tpHoursFromSchedule

    End Function

End Module
