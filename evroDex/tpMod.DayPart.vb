' Works out how many minutes of a clock-in/clock-out pair fall inside a holiday day-part window,
' capped at the shift's regular time. ProcessDayPartHoliday loads the profile's holiday record and
' checks whether the previous or current punch date is a holiday. It then tries the first window
' (Start1Hol/End1Hol), and also the second (Start2Hol/End2Hol) when Enable2Hol is set, through a
' fixed sequence of tests. isBetweenTime and isINandOUTwithinDayPart compare times of day only and
' report minutes through a ByRef TAmount, which CalcDayPartTotal clamps before it is stored in
' DPTtl.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports System.Data.SqlClient
Partial Module tpMod

#Region "GPRDayPart"

    'check if a given date is matched with a given time
    ' so the transdate plus a given time is between a given begin - end time

    '*********************************************************************************
    'the HolCur_F HolDayPart_F are globals
    '*********************************************************************************

    Dim HolCur_F As Boolean
    ''' <summary>
    ''' DPTtl is written only when a window test matches; otherwise it keeps the caller's value. The
    ''' result is True when a window matches, or when the current punch date is a holiday even if
    ''' nothing matches.
    ''' </summary>
    Public Function ProcessDayPartHoliday(ByRef DPTtl As Integer, ByVal rowPrev As Object, ByVal rowCur As Object, ByVal rowDayPart As Object) As Boolean
        ProcessDayPartHoliday = False
        Dim TA As New dsTransCalcTableAdapters.tblHolidaysTableAdapter
        ' The adapter's connection string is replaced with the application setting before the
        ' query runs.
        TA.Connection.ConnectionString = My.Settings.TPDataConnectionString

        ' The profile's holiday pointer selects the holiday record, and only the first returned
        ' row is used.
        Dim Nh As Double = CDbl(rowProfile.Item("ptrHoliday"))
        Dim HolTbl As DataTable = TA.GetDataByIdx(Nh)
        Dim Hrow As DataRow

        Dim IsCurHol_F As Boolean
        Dim IsPrevHol_F As Boolean

        ' With no holiday record the function returns False and leaves DPTtl untouched.
        If HolTbl.Rows.Count > 0 Then
            Hrow = HolTbl.Rows(0)

            IsCurHol_F = isHoliday(Hrow, CDate(rowCur.Item("CalcAsTransDate")))
            ' Seeds the result with the current-date holiday flag, so a holiday date reports True
            ' even when no window below matches.
            ProcessDayPartHoliday = IsCurHol_F

            IsPrevHol_F = isHoliday(Hrow, CDate(rowPrev.Item("CalcAsTransDate")))

            ' The tests run in order and the first match wins: a pair spanning the window, a pair
            ' inside the window, the current punch alone, then the previous punch alone.
            If IsPrevHol_F Or IsCurHol_F Then
                Dim TAmount As Integer
                'check IN..out
                If isDayPartBetweenINandOut(rowPrev.Item("Status"), CDate(rowPrev.Item("CalcAsTransDate")), rowCur.Item("Status"), CDate(rowCur.Item("CalcAsTransDate")), rowDayPart("Start1Hol"), rowDayPart.Item("End1Hol"), TAmount, rowDayPart) Then
                    ' Clamped to RegularTime, e.g. RegularTime 480 and TAmount 510 give 480.
                    DPTtl = CalcDayPartTotal(rowCur.Item("RegularTime"), TAmount)
                    ProcessDayPartHoliday = True
                Else
                    'if the next(Prev) out is a holiday but the start is at the first day of a week = sunday
                    If isINandOUTwithinDayPart(rowPrev.Item("Status"), CDate(rowPrev.Item("CalcAsTransDate")), rowCur.Item("Status"), CDate(rowCur.Item("CalcAsTransDate")), rowDayPart("Start1Hol"), rowDayPart.Item("End1Hol"), TAmount) Then
                        DPTtl = CalcDayPartTotal(rowCur.Item("RegularTime"), TAmount)
                        ProcessDayPartHoliday = True
                    ElseIf isBetweenTime(rowCur.Item("Status"), CDate(rowCur.Item("CalcAsTransDate")), CDate(rowDayPart.Item("Start1Hol")), CDate(rowDayPart.Item("End1Hol")), TAmount) Then
                        DPTtl = CalcDayPartTotal(rowCur.Item("RegularTime"), TAmount)
                        ProcessDayPartHoliday = True
                    ElseIf isBetweenTime(rowPrev.Item("Status"), CDate(rowPrev.Item("CalcAsTransDate")), CDate(rowDayPart.Item("Start1Hol")), CDate(rowDayPart.Item("End1Hol")), TAmount) Then
                        DPTtl = CalcDayPartTotal(rowCur.Item("RegularTime"), TAmount)
                        ProcessDayPartHoliday = True
                    End If
                End If

            End If ' IsPrevHol_F Or

            ' When the second window matches on a holiday, its amount replaces any DPTtl set by
            ' the first window.
            If (IsPrevHol_F Or IsCurHol_F) AndAlso rowDayPart.Item("Enable2Hol") Then
                Dim TAmount2 As Integer
                If isDayPartBetweenINandOut(rowPrev.Item("Status"), CDate(rowPrev.Item("CalcAsTransDate")), rowCur.Item("Status"), CDate(rowCur.Item("CalcAsTransDate")), rowDayPart("Start2Hol"), rowDayPart.Item("End2Hol"), TAmount2, rowDayPart) Then
                    DPTtl = CalcDayPartTotal(rowCur.Item("RegularTime"), TAmount2)
                    ' A second-window match ends the function at once with True; if nothing in the
                    ' second window matches, the result and DPTtl from the first window stand.
                    Return True 'exit
                Else
                    'if the next(Prev) out is a holiday but the start is at the first day of a week = sunday
                    If isINandOUTwithinDayPart(rowPrev.Item("Status"), CDate(rowPrev.Item("CalcAsTransDate")), rowCur.Item("Status"), CDate(rowCur.Item("CalcAsTransDate")), rowDayPart("Start2Hol"), rowDayPart.Item("End2Hol"), TAmount2) Then
                        DPTtl = CalcDayPartTotal(rowCur.Item("RegularTime"), TAmount2)
                        Return True 'exit
                    ElseIf isBetweenTime(rowCur.Item("Status"), CDate(rowCur.Item("CalcAsTransDate")), CDate(rowDayPart.Item("Start2Hol")), CDate(rowDayPart.Item("End2Hol")), TAmount2) Then
                        DPTtl = CalcDayPartTotal(rowCur.Item("RegularTime"), TAmount2)
                        Return True 'exit
                    ElseIf isBetweenTime(rowPrev.Item("Status"), CDate(rowPrev.Item("CalcAsTransDate")), CDate(rowDayPart.Item("Start2Hol")), CDate(rowDayPart.Item("End2Hol")), TAmount2) Then
                        DPTtl = CalcDayPartTotal(rowCur.Item("RegularTime"), TAmount2)
                        Return True 'exit
                    End If
                End If
            End If

        End If


    End Function
    ''' <summary>
    ''' Returns the smaller of T and RT; a tie returns T.
    ''' </summary>
    Public Function CalcDayPartTotal(ByVal RT As Integer, ByVal T As Integer) As Integer
        If T <= RT Then
            CalcDayPartTotal = T
        Else
            CalcDayPartTotal = RT
        End If
    End Function
    Public Function isBetweenTime(ByVal Status As Integer, ByVal CV As Date, ByVal BTime As Date, ByVal ETime As Date, ByRef TAmount As Integer) As Boolean
        isBetweenTime = False
        ' Assigning the formatted string back to a Date keeps only the time of day on a common
        ' default date, so punches from any day compare against the window.
        CV = Format(CV, "HH:mm")
        BTime = Format(BTime, "HH:mm")
        ETime = Format(ETime, "HH:mm:ss")
        ' An end of 23:59:59 is pushed one second to midnight of the following default day, so a
        ' window running to end of day gives whole minutes: with 22:00–23:59:59, a clock-in at
        ' 22:30 yields 90.
        If ETime = CDate("23:59:59") Then
            ETime = DateAdd(DateInterval.Second, 1, ETime)
        End If
        TAmount = 0
        ' Both bounds are inclusive at minute resolution.
        If DateDiff(DateInterval.Minute, BTime, CV) >= 0 And DateDiff(DateInterval.Minute, CV, ETime) >= 0 Then
            ' A clock-in counts from the punch to the window end; a clock-out counts from the
            ' window start to the punch, e.g. start 22:00 and out at 23:15 give 75. Any other
            ' status returns False with TAmount 0.
            If Status = TPStatus.ClockIn Then
                TAmount = DateDiff(DateInterval.Minute, CV, ETime)
                isBetweenTime = True
                Exit Function
            ElseIf Status = TPStatus.ClockOut Then
                TAmount = DateDiff(DateInterval.Minute, BTime, CV)
                isBetweenTime = True
                Exit Function
            End If
        End If
    End Function
    ''' <summary>
    ''' Only a ClockIn followed by a ClockOut qualifies, and the whole pair must lie inside the
    ''' window; TAmount is then the pair's full length in minutes.
    ''' </summary>
    Public Function isINandOUTwithinDayPart(ByVal PreStatus As Integer, ByVal PreDate As Date, ByVal CurStatus As Integer, ByVal CurDate As Date, ByVal BTime As Date, ByVal ETime As Date, ByRef TAmount As Integer) As Boolean
        isINandOUTwithinDayPart = False
        If PreStatus = TPStatus.ClockIn And CurStatus = TPStatus.ClockOut Then
            If PreDate.Date = CurDate.Date Then
                'beginDate = endDate

                'if 'IN' and 'OUT' on the same day already covered
                If HolDayPart_F And HolCur_F Then
                    Exit Function
                End If
                CurDate = Format(CurDate, "HH:mm")
                PreDate = Format(PreDate, "HH:mm")
                BTime = Format(BTime, "HH:mm")
                ETime = Format(ETime, "HH:mm")
                ' A window end of 00:00 means midnight at the close of the day, so it moves one
                ' day forward: window 18:00–00:00 with in 19:00 and out 23:30 gives 270.
                If ETime = CDate("00:00") Then
                    ETime = DateAdd(DateInterval.Day, 1, ETime)
                End If
                If DateDiff(DateInterval.Minute, PreDate, BTime) <= 0 And DateDiff(DateInterval.Minute, CurDate, ETime) >= 0 Then
                    TAmount = DateDiff(DateInterval.Minute, PreDate, CurDate)
                    isINandOUTwithinDayPart = True
                    Exit Function
                End If

            ElseIf CurDate.ToString("HH:mm") = "00:00" Then
                ' An out at exactly 00:00 the day after the in is moved to the next default day,
                ' so in 19:00 and out 00:00 against window 18:00–00:00 give 300. This branch does
                ' not check the HolDayPart_F and HolCur_F flags.
                If DateDiff(DateInterval.Day, PreDate.Date, CurDate.Date) = 1 Then

                    PreDate = Format(PreDate, "HH:mm")
                    CurDate = Format(CurDate, "HH:mm")
                    CurDate = DateAdd(DateInterval.Day, 1, CurDate)
                    BTime = Format(BTime, "HH:mm")
                    ETime = Format(ETime, "HH:mm")
                    If ETime = CDate("00:00") Then
                        ETime = DateAdd(DateInterval.Day, 1, ETime)
                    End If
                    If DateDiff(DateInterval.Minute, PreDate, BTime) <= 0 And DateDiff(DateInterval.Minute, CurDate, ETime) >= 0 Then
                        TAmount = DateDiff(DateInterval.Minute, PreDate, CurDate)
                        isINandOUTwithinDayPart = True
                        Exit Function
                    End If
                End If
            End If

        End If
    End Function
#End Region
End Module
