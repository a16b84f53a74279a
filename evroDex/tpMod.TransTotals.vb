' Computes per-row totals on the module's transaction table in two passes over the rows in table
' order. TPCalcTransOutTotals measures the gap between each clock-out and the next clock-in, folds
' break statuses back to clock statuses, and, when the profile enables ignoring, marks short gaps
' as ignored BreakOUT/BreakIN pairs; for gaps up to the excess limit it appends a negative row
' through tpInsertExcessBreakTime. TPCalcTransTotals reads the Ignore and Status values that pass
' writes, so its result depends on TPCalcTransOutTotals having run first. It skips ignored rows,
' so a shift split by an ignored break is totalled from its first clock-in to its last clock-out,
' less any auto lunch. Plus and minus time rows get a total only when both tpQualify and
' tpOTQualify accept their type, and each pass returns True when it finds two ins or two outs in a
' row.
Partial Module tpMod
    ''' <summary>
    ''' Set to True after an excess break row is inserted; the code here only ever sets it to True,
    ''' never back to False.
    ''' </summary>
    Private Excess_F As Boolean
    Private dsTransCalc As dsTransCalc

    ' SUB-ROUTINE ACCURATELY CAN SET NULL FOR EXCESS BREAK TIME BECAUSE OF IGNORE SETTINGS
    Private Function TPCalcTransOutTotals() As Boolean
        ' Stays False unless an out-of-order in or out is found, in which case the row gets the
        ' Exception marker and the function returns True.
        TPCalcTransOutTotals = False
        ' Holds the idxTransaction of the most recent clock-out, which is written to the next
        ' clock-in's inptrPrevTrans; before any clock-out it is 0.
        Dim PrevTrans As Double
        Dim rowTrans As DataRow
        ' True after a clock-in and False after a clock-out, so seeing the same kind twice in a
        ' row reveals a missing partner.
        Dim TransOut_datetm_F As Boolean = False
        Dim OldClockOutTime As DateTime
        ' This date acts as a sentinel meaning no clock-out has been seen yet, so the first
        ' clock-in of the table gets no gap.
        Dim CalcOutTime As DateTime = CDate("January 1, 2000")
        Dim OutCalTime As DateTime
        Dim OutTransTime As DateTime
        Dim ExcessMinutes As Integer

        Dim TInde As Integer
        Dim transOut As DataRow

        'Go through the transactions and calculate the time out between each clock out and the next clock in.
        For TInde = 0 To dtTrans.Rows.Count - 1
            transOut = dtTrans.Rows(TInde)
            With transOut
                Select Case .Item("Status")
                    Case TPStatus.ClockIn, TPStatus.BreakIN
                        ' Ignore is cleared and BreakIN folded back to ClockIn so each pass starts
                        ' from plain pairs; the checks below re-mark breaks from the current
                        ' profile settings.
                        .Item("Ignore") = False
                        .Item("Status") = TPStatus.ClockIn
                        OutCalTime = .Item("CalcAsTransDate")
                        OutTransTime = .Item("TransDate")
                        If Not TransOut_datetm_F Then
                            .Item("inptrPrevTrans") = PrevTrans
                            'If the clockout times are not NULL
                            If CalcOutTime <> CDate("January 1, 2000") Then
                                ' Gap in minutes from the previous clock-out's TransDate to this
                                ' clock-in's TransDate; DateDiff counts minute boundaries crossed,
                                ' not elapsed seconds.
                                .Item("OutTransTotal") = DateDiff(DateInterval.Minute, CalcOutTime, OutTransTime)
                                'check if the outtrans total is less than or equal to break time
                                If rowProfile.Item("EnableIgnore") Then
                                    ' Example with BreakTime 30: an out at 12:00 and an in at
                                    ' 12:20 give 20, so both rows become an ignored break pair
                                    ' with blank totals.
                                    If .Item("OutTransTotal") <= rowProfile.Item("BreakTime") Then
                                        'UPDATE ALL FIELDS + SET IGNORE FLAGS TO TRUE
                                        .Item("Ignore") = True
                                        .Item("Status") = TPStatus.BreakIN
                                        .Item("TimeAmount") = 0
                                        .Item("RunningTotal") = TPTotalContants.Blank
                                        .Item("RegularTime") = TPTotalContants.Blank
                                        .Item("RegularTotal") = TPTotalContants.Blank
                                        .Item("DailyTotal") = TPTotalContants.Blank
                                        .Item("WeekTotal") = TPTotalContants.Blank
                                        .Item("inptrPrevTrans") = DBNull.Value
                                        'Set out transaction
                                        rowTrans.Item("Ignore") = True
                                        rowTrans.Item("Status") = TPStatus.BreakOUT
                                        rowTrans.Item("TransTotal") = TPTotalContants.Blank
                                        rowTrans.Item("RunningTotal") = TPTotalContants.Blank
                                        rowTrans.Item("AutoLunchValue") = TPTotalContants.Blank
                                        rowTrans.Item("inptrPrevTrans") = DBNull.Value
                                        rowTrans.Item("RegularTime") = TPTotalContants.Blank
                                        rowTrans.Item("RegularTotal") = TPTotalContants.Blank
                                        rowTrans.Item("DailyTotal") = TPTotalContants.Blank
                                        rowTrans.Item("WeekTotal") = TPTotalContants.Blank
                                    ElseIf rowProfile.Item("EnableExcess") Then
                                        ' Example with BreakTime 30 and ExcessTime 45: a 40 minute
                                        ' gap is still ignored as a break, but the extra 10
                                        ' minutes are charged by a new row.
                                        If (.Item("OutTransTotal") <= rowProfile.Item("ExcessTime")) Then
                                            'set ignore flags
                                            .Item("Ignore") = True
                                            .Item("Status") = TPStatus.BreakIN
                                            .Item("inptrPrevTrans") = DBNull.Value
                                            rowTrans.Item("Ignore") = True
                                            rowTrans.Item("Status") = TPStatus.BreakOUT
                                            rowTrans.Item("TransTotal") = TPTotalContants.Blank
                                            rowTrans.Item("RunningTotal") = TPTotalContants.Blank
                                            rowTrans.Item("AutoLunchValue") = TPTotalContants.Blank
                                            rowTrans.Item("inptrPrevTrans") = DBNull.Value
                                            'This is where excess time is added
                                            ExcessMinutes = .Item("OutTransTotal") - rowProfile.Item("BreakTime")
                                            tpInsertExcessBreakTime(transOut, ExcessMinutes)
                                            Excess_F = True
                                        Else
                                            'Here we set the ignore flags to false because they must have been set to true at an earlier transaction whenever it was decided to do something about the excess break time
                                            ' but at this state there is no more excess break time
                                            .Item("Ignore") = False
                                            rowTrans.Item("Ignore") = False

                                        End If
                                        'Else of the ignore condition. Ignore flags remain false by default
                                    Else
                                        .Item("Ignore") = False
                                        rowTrans.Item("Ignore") = False
                                    End If
                                End If 'If EnableIgnore
                            Else
                                ' First clock-in of the table, with no earlier clock-out, so there
                                ' is no gap to report.
                                .Item("OutTransTotal") = TPTotalContants.Blank
                            End If
                        Else
                            'If no prevtrans index is found then set it to an exception text
                            .Item("TransTotal") = TPTotalContants.Exception
                            ' Reached when this clock-in follows another clock-in with no
                            ' clock-out between them.
                            .Item("inptrPrevTrans") = DBNull.Value
                            TPCalcTransOutTotals = True
                            .Item("OutTransTotal") = TPTotalContants.Exception
                        End If
                        TransOut_datetm_F = True

                    Case TPStatus.ClockOut, TPStatus.BreakOUT
                        .Item("Ignore") = False
                        ' BreakOUT is folded back to ClockOut so the following clock-in can decide
                        ' again whether this out starts a break.
                        .Item("Status") = TPStatus.ClockOut
                        PrevTrans = .Item("idxTransaction")
                        ' Kept so that the following clock-in can re-mark this clock-out row as a
                        ' BreakOUT.
                        rowTrans = transOut
                        If TransOut_datetm_F Then
                            OldClockOutTime = .Item("CalcAsTransDate")
                            ' The gap to the next clock-in is measured from the raw TransDate, not
                            ' CalcAsTransDate.
                            CalcOutTime = .Item("TransDate")
                            .Item("TransTotal") = TPTotalContants.Blank

                        Else
                            ' A clock-out with no open clock-in, either the first row or the
                            ' second of two outs in a row.
                            .Item("TransTotal") = TPTotalContants.Exception
                            .Item("inptrPrevTrans") = DBNull.Value
                            TPCalcTransOutTotals = True
                        End If

                        TransOut_datetm_F = False
                    ' Plus and minus time rows are passed over without touching the in/out flag,
                    ' so a gap is measured across them.
                    Case TPStatus.PlusTime

                    Case TPStatus.MinusTime

                End Select
            End With
        Next TInde
    End Function

    ' SUB-ROUTINE ACCURATELY CAN SET NULL FOR EXCESS BREAK TIME BECAUSE OF IGNORE SETTINGS
    Public Function tpInsertExcessBreakTime(ByVal rT As DataRow, ByVal timeToEnter As Integer) As Boolean
        ' Always returns True; the only effect is the appended row.
        tpInsertExcessBreakTime = True
        ' This local shadows the module-level dtTrans and points at tblTransactions of the
        ' module's dsTransCalc.
        Dim dtTrans As DataTable = dsTransCalc.tblTransactions
        ' NewRow gives a row with the table's schema that is not part of the table until it is
        ' added at the end.
        Dim rowTrans As DataRow = dtTrans.NewRow
        With rowTrans
            .Item("idxTransaction") = TPGENPRIMARYKEY()
            .Item("Status") = TPStatus.MinusTime
            ' The transaction type is looked up by its display name rather than taken from
            ' TPTransType.
            .Item("TransType") = TPReturnTransTypeIndex("Excess Break Time")
            ' Owner, profile and location pointers are copied from the clock-in row so the charge
            ' belongs to the same employee and context.
            .Item("ptrAccessUser") = rT.Item("ptrAccessUser")
            .Item("ptrProfile") = rT.Item("ptrProfile")
            .Item("ptrLocation") = rT.Item("ptrLocation")
            .Item("ptrShift") = rT.Item("ptrShift")
            .Item("ptrCompany") = rT.Item("ptrCompany")
            .Item("ptrDepartment") = rT.Item("ptrDepartment")
            ' Both dates are taken from the clock-in's raw TransDate, so the charge sits at the
            ' moment the late return was recorded.
            .Item("TransDate") = rT.Item("TransDate")
            .Item("ModifiedDate") = Date.Now
            .Item("DollarAmount") = 0
            .Item("Inserted") = True
            .Item("Note") = ""
            ' Stored as a negative amount, so 10 excess minutes become -10 and reduce time when
            ' TransTotal is later set to TimeAmount.
            .Item("TimeAmount") = timeToEnter * -1
            ' Display totals get a dash marker, while the regular and overtime numeric fields are
            ' zeroed.
            .Item("AutoLunchValue") = TP_TotalValues.Dash
            .Item("TransTotal") = TP_TotalValues.Dash
            .Item("DailyTotal") = TP_TotalValues.Dash
            .Item("WeekTotal") = TP_TotalValues.Dash
            .Item("RunningTotal") = TP_TotalValues.Dash
            .Item("StationName") = rT.Item("StationName")
            .Item("CalcAsTransDate") = rT.Item("TransDate")
            .Item("OnTimeStatus") = TP_TotalValues.Dash
            .Item("OT1Total") = 0
            .Item("OT2Total") = 0
            .Item("OT3Total") = 0
            .Item("RegularTime") = 0
            .Item("LeaveUnSnapped") = True
            .Item("OT1") = 0
            .Item("OT2") = 0
            .Item("OT3") = 0
            .Item("RegularTotal") = 0
            .Item("Ignore") = False
        End With
        ' Appending after all fields are set means the row enters the table already complete.
        dtTrans.Rows.Add(rowTrans)

    End Function

    ' SUB-ROUTINE THIS SHOULD WORK FINE FOR ALL CONDITIONS
    ' Calculates the transaction totals between each clock in and the next clock out,
    ' including the auto lunch deduction, and the totals of the plus and minus time entries.
    Private Function TPCalcTransTotals() As Boolean
        ' Set to True only when a clock-in follows another open clock-in or a clock-out has no
        ' open clock-in.
        TPCalcTransTotals = False
        Dim CalcInTime As DateTime
        Dim TransInTime As DateTime
        Dim OldClockOutTime As DateTime
        Dim OutTransTime As DateTime = CDate("January 1, 2000")
        Dim PrevTrans As Double
        Dim transOut2 As DataRow
        Dim TransIn_datetm_F As Boolean = False
        ' Only rows with status ClockIn or ClockOut are paired; BreakIN and BreakOUT rows left by
        ' the earlier pass match no Case here and are skipped.
        For Index As Integer = 0 To dtTrans.Rows.Count - 1
            transOut2 = dtTrans.Rows(Index)
            With transOut2
                Select Case .Item("Status")
                    Case TPStatus.ClockIn
                        'If not marked ignore too! BE VERY CAREFUL WITH THIS IGNORE LOGIC
                        If Not .Item("Ignore") Then
                            CalcInTime = .Item("CalcAsTransDate")
                            TransInTime = .Item("TransDate")
                            PrevTrans = .Item("idxTransaction")
                            ' A second clock-in while one is already open gets the Exception
                            ' marker, but its times still replace the open ones.
                            If Not TransIn_datetm_F Then
                                .Item("TransTotal") = TPTotalContants.Blank
                            Else
                                .Item("TransTotal") = TPTotalContants.Exception
                                TPCalcTransTotals = True
                            End If
                            TransIn_datetm_F = True
                        End If
                    Case TPStatus.ClockOut

                        'If not marked ignore too! 
                        If Not .Item("Ignore") Then
                            If TransIn_datetm_F Then
                                OldClockOutTime = .Item("CalcAsTransDate")
                                OutTransTime = .Item("TransDate")
                                ' Links this clock-out to the clock-in it was totalled from.
                                .Item("inptrPrevTrans") = PrevTrans
                                Dim AutoLunch As Integer = 0
                                If rowProfile.Item("AutoLunch") Then
                                    ' Span uses CalcAsTransDate on both ends, unlike the gap pass,
                                    ' which uses TransDate.
                                    Dim Spacing As Integer = DateDiff(DateInterval.Minute, CalcInTime, OldClockOutTime)
                                    'Method modifies the auto lunch qty calculations depending on what is set.
                                    If Spacing > tpBririniaMod.TPTimeBeforeAutoLunch Then
                                        ' This guard also keeps the integer division below from
                                        ' dividing by zero.
                                        If tpBririniaMod.TPTimeBeforeAutoLunch > 0 Then
                                            'AllowMULT
                                            If tpBririniaMod.TPAllowMultiAutoLunch Then
                                                ' Integer division drops the remainder: a 650 minute
                                                ' span with a 300 minute threshold gives 2, so with
                                                ' AutoLunchTime 30 the deduction is 60.
                                                Dim multiplier As Integer = Spacing \ tpBririniaMod.TPTimeBeforeAutoLunch
                                                .Item("AutoLunchValue") = multiplier * rowProfile.Item("AutoLunchTime")
                                                AutoLunch = multiplier * rowProfile.Item("AutoLunchTime")
                                            Else
                                                .Item("AutoLunchValue") = rowProfile.Item("AutoLunchTime")
                                                AutoLunch = rowProfile.Item("AutoLunchTime")
                                            End If
                                        Else 'Nothing meaningful will occur if the minimum time is not set. 
                                            .Item("AutoLunchValue") = TPTotalContants.Blank
                                        End If
                                    Else
                                        .Item("AutoLunchValue") = TPTotalContants.Blank
                                    End If
                                Else
                                    .Item("AutoLunchValue") = TPTotalContants.Blank
                                End If

                                ' Continuing the example, 650 - 60 + TimeAmount; with TimeAmount 0
                                ' the total is 590, or 620 when only one lunch is allowed.
                                .Item("TransTotal") = DateDiff(DateInterval.Minute, CalcInTime, OldClockOutTime) - AutoLunch + .Item("TimeAmount")
                            Else
                                'If no prevtrans index is found to feed in off happens if 2 clock ins follow each other
                                .Item("TransTotal") = TPTotalContants.Exception
                                .Item("inptrPrevTrans") = DBNull.Value
                                TPCalcTransTotals = True
                            End If
                            ' Closes the open pair so the next clock-in starts a new one.
                            TransIn_datetm_F = False
                        End If
                    Case TPStatus.PlusTime
                        'if transtotal=timeamount if it is within scope. Otherwise it is a blank
                        .Item("inptrPrevTrans") = DBNull.Value
                        ' And evaluates both calls even if the first is False; when the profile's
                        ' OTQualify is False, tpOTQualify returns False, so every plus and minus
                        ' row gets a blank total.
                        If tpQualify(.Item("TransType")) And tpOTQualify(rowProfile.Item("OTQualify"), .Item("TransType")) Then
                            .Item("TransTotal") = .Item("TimeAmount")
                        Else
                            .Item("TransTotal") = TPTotalContants.Blank
                        End If
                    Case TPStatus.MinusTime
                        'if transtotal=timeamount if it is within scope. Otherwise it is a blank
                        .Item("inptrPrevTrans") = DBNull.Value
                        If tpQualify(.Item("TransType")) And tpOTQualify(rowProfile.Item("OTQualify"), .Item("TransType")) Then
                            .Item("TransTotal") = .Item("TimeAmount")
                        Else
                            .Item("TransTotal") = TPTotalContants.Blank
                        End If
                End Select

            End With
        Next Index
    End Function


    ''' <summary>
    ''' Returns whether a transaction type counts toward overtime, using the include flags in rowOT;
    ''' any type not listed keeps the initial False.
    ''' </summary>
    Public Function tpOTQualify(ByVal OTQualify As Boolean, ByVal TransType As Integer) As Boolean
        tpOTQualify = False

        ' With OTQualify off, no type qualifies and the function returns False.
        If OTQualify = True Then
            With rowOT
                Select Case TransType
                    ' Select Case takes the first matching Case, so a named member that shares a
                    ' value with a literal below is decided by its named Case.
                    Case TPTransType.VacStat, TPTransType.VacUnStat
                        If .Item("IncludeVacation") Then
                            Return True
                        End If
                    Case TPTransType.SickStat, TPTransType.SickUnStat
                        If .Item("IncludeSick") Then
                            Return True
                        End If
                    Case TPTransType.PTO
                        If .Item("IncludePTO") Then
                            Return True
                        End If
                    Case TPTransType.JuryDuty
                        If .Item("IncludeJury") Then
                            Return True
                        End If
                    Case TPTransType.BereavementDay
                        If .Item("IncludeBereavement") Then
                            Return True
                        End If
                    Case TPTransType.HolStat, TPTransType.HolUnStat
                        If .Item("IncludeHoliday") Then
                            Return True
                        End If
                    Case TPTransType.REGFULLTIME, TPTransType.Regular
                        Return True
                    ' Excess break time never counts toward overtime here, although tpQualify
                    ' accepts it.
                    Case TPTransType.ExcessBreakTime
                        Return False
                    Case TPTransType.Unpaid_LeaveStat, TPTransType.Unpaid_Leave
                        Return False 'When added, include option to enable OT
                    ' These numeric types qualify for overtime unconditionally, without checking
                    ' any rowOT flag.
                    Case 1, 2, 3, 4, 5, 22, 25, 26, 27
                        Return True
                    Case 70
                        Return True
                    ' 69 is listed here as False, while tpQualify accepts 69.
                    Case 16, 18, 19, 20, 21, 24, 31, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 60, 61, 62, 63, 64, 65, 66, 67, 68, 69
                        Return False
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns whether a transaction type qualifies, using the flags in rowProfile; unlike
    ''' tpOTQualify there is no master switch, and an unlisted type keeps the initial False.
    ''' </summary>
    Public Function tpQualify(ByVal Q As Integer) As Boolean
        tpQualify = False
        With rowProfile
            Select Case Q
                Case TPTransType.VacStat, TPTransType.VacUnStat
                    If .Item("VacQualify") Then
                        Return True
                    End If
                Case TPTransType.SickStat, TPTransType.SickUnStat
                    If .Item("SickQualify") Then
                        Return True
                    End If
                Case TPTransType.PTO
                    If .Item("PTOQualify") Then
                        Return True
                    End If
                Case TPTransType.JuryDuty
                    If .Item("JuryQualify") Then
                        Return True
                    End If
                Case TPTransType.BereavementDay
                    If .Item("BereavementQualify") Then
                        Return True
                    End If
                Case TPTransType.HolStat, TPTransType.HolUnStat
                    If .Item("HolQualify") Then
                        Return True
                    End If
                Case TPTransType.REGFULLTIME, TPTransType.Regular
                    Return True
                ' Accepted here but rejected by tpOTQualify, so a row of this type still gets a
                ' blank total in TPCalcTransTotals when OTQualify is on.
                Case TPTransType.ExcessBreakTime
                    Return True
                Case TPTransType.Unpaid_LeaveStat, TPTransType.Unpaid_Leave
                    Return True 'When added, include option to enable OT
                Case 1, 2, 3, 4, 5, 22, 25, 26, 27
                    Return True
                ' 69 qualifies here but is rejected by tpOTQualify, so a row of that type ends
                ' with a blank total whenever OTQualify is on.
                Case 69
                    Return True
                Case 70
                    Return True
                ' Every type in this list is rejected by both functions, so plus and minus rows of
                ' these types always get a blank total.
                Case 16, 18, 19, 20, 21, 24, 31, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 60, 61, 62, 63, 64, 65, 66, 67, 68
                    Return False
            End Select
        End With
    End Function
End Module
