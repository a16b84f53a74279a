Partial Module tpMod
#Region " Module-level variables and objects "

#End Region

  ''' <summary>
  ''' Puts the last day of each complete work week into the 7th-day overtime tiers. Rows are read in
  ''' table order against a week boundary that only moves forward. A week is complete only when each
  ''' of days 0 to 6 has a counted row with a positive DailyTotal.
  ''' </summary>
  Public Sub tpCalcOT7Days()

    Dim dteCurr As Date
    Dim dteCurrDate As Date
    Dim dtePrev As Date
    Dim intCurrMinutes As Int32
    Dim arrBusinessDays() As Boolean

    Dim intRegularTimeLimit As Int32

    Dim intTotalMinutes As Int32
    Dim intRate1DayLimit As Int32
    Dim intRate2DayLimit As Int32
    Dim intRate3DayLimit As Int32
    Dim blnAllDaysComplete As Boolean

    If CBool(rowOT.Item("Rate17thDayEnable") Or rowOT.Item("Rate27thDayEnable") Or rowOT.Item("Rate37thDayEnable")) Then

      Dim intWeekDefinition As Int32 = rowProfile.Item("WeekDefinition")
      Dim dteTimePeriod As Date = rowProfile.Item("timePeriod")
      Dim intCurrDayOfWeek As Int32

      ' Indexed by DayOfWeek, Sunday 0 to Saturday 6. Slot 7 is never set or checked.
      ReDim arrBusinessDays(7)
      Dim strTimePeriod As String = ""

      Dim blnFirstDay As Boolean = True

      If dtTrans.Rows.Count > 0 Then

        Dim rowPrev As DataRow = dtTrans.Rows(0)
        Dim rowCurr As DataRow
        Dim rowLast As DataRow
        Dim rowWeekStart As DataRow
        Dim mintStatus As Int32

        For intRowIndex As Int32 = 0 To dtTrans.Rows.Count - 1

          rowCurr = dtTrans.Rows(intRowIndex)

          dteCurr = rowCurr.Item("CalcAsTransDate")
          intCurrDayOfWeek = dteCurr.DayOfWeek

          If blnFirstDay = True Then

            blnFirstDay = False

            strTimePeriod = " " & dteTimePeriod.TimeOfDay.ToString

            ' The boundary is the next WeekDefinition weekday strictly after the first row. For a
            ' Wednesday (3) row and WeekDefinition 1, that is 1 + 7 - 3 = 5 days ahead. If the
            ' weekdays match, it is a full 7 days ahead.
            If intWeekDefinition > intCurrDayOfWeek Then
              dteCurrDate = DateAdd(DateInterval.Day, intWeekDefinition - intCurrDayOfWeek, dteCurr).Date
            Else
              dteCurrDate = DateAdd(DateInterval.Day, intWeekDefinition + 7 - intCurrDayOfWeek, dteCurr).Date
            End If

            dteCurrDate = dteCurrDate & strTimePeriod

            intRegularTimeLimit = 0

            ' Initialize all days in the business-day array to false.
            For intBusinessDayIndex As Int32 = 0 To 7
              arrBusinessDays(intBusinessDayIndex) = False
            Next

          End If

          ' Minutes from the week boundary to this row. A value of zero or more means this row is
          ' at or past the boundary, so the week before it is closed.
          intCurrMinutes = CInt(DateDiff(DateInterval.Minute, dteCurrDate, dteCurr, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))

          ' If it is the last day in the Work Week then...
          If intCurrMinutes >= 0 Then

            ' Check to see if all the days of the Work Week have at least one transaction (aka "complete").
            blnAllDaysComplete = True
            For intBusinessDayIndex As Int32 = 0 To 6
              If arrBusinessDays(intBusinessDayIndex) = False Then blnAllDaysComplete = False
            Next

            ' Only calculate OT if the preceeding work week is complete.
            If blnAllDaysComplete Then
              ' rowLast still points to the last counted row of the closed week, because it is
              ' updated only after this block. Its whole DailyTotal is split again, which replaces
              ' its RegularTime and the overtime the daily split gave it.
              intTotalMinutes = rowLast.Item("DailyTotal")
              rowLast.Item("OT1") = 0 : rowLast.Item("OT2") = 0 : rowLast.Item("OT3") = 0

              ' Limits are in minutes, and 10080 is a full week. The names are crossed: the Rate1
              ' 7th-day hours feed intRate3DayLimit and OT1.
              intRate3DayLimit = 10080	'10080 = 7 days, 24 hour periods.  If RateXDay is disabled, then it shouldn't have an affect.
              If rowOT.Item("Rate17thDayEnable") Then intRate3DayLimit = rowOT.Item("Rate17thDayHours")

              intRate2DayLimit = 10080
              If rowOT.Item("Rate27thDayEnable") Then intRate2DayLimit = rowOT.Item("Rate27thDayHours")

              intRate1DayLimit = 10080
              If rowOT.Item("Rate37thDayEnable") Then intRate1DayLimit = rowOT.Item("Rate37thDayHours")

              ' Calculate time into correct OT Rates based on Rate 1, Rate 2, and Rate 3.
              If intTotalMinutes > intRate1DayLimit Then
                rowLast.Item("OT3") = intTotalMinutes - intRate1DayLimit
                intTotalMinutes = intRate1DayLimit
              End If

              If intTotalMinutes > intRate2DayLimit Then
                rowLast.Item("OT2") = intTotalMinutes - intRate2DayLimit
                intTotalMinutes = intRate2DayLimit
              End If

              If intTotalMinutes > intRate3DayLimit Then
                rowLast.Item("OT1") = intTotalMinutes - intRate3DayLimit
                intTotalMinutes = intRate3DayLimit
              End If

              rowLast.Item("RegularTime") = intTotalMinutes
            End If

            'Reset all days of week back to being empty
            intRegularTimeLimit = 0
            rowWeekStart = dtTrans.Rows(intRowIndex)
            rowPrev = dtTrans.Rows(intRowIndex)

            ' Moves the boundary in whole weeks, past the current row, so weeks with no rows are
            ' skipped. The current row is then counted in the new week below.
            Do
              dteCurrDate = DateAdd(DateInterval.Day, 7, dteCurrDate)
            Loop While dteCurr >= dteCurrDate

            ' Initialize all days in the business-day array to false.
            For intBusinessDayIndex As Int32 = 0 To 7
              arrBusinessDays(intBusinessDayIndex) = False
            Next

          End If

          dtePrev = rowPrev.Item("CalcAsTransDate").Date & strTimePeriod
          dteCurr = rowCurr.Item("CalcAsTransDate").Date & strTimePeriod
          rowPrev = rowCurr
          mintStatus = rowCurr.Item("Status")

          If mintStatus = TPStatus.ClockOut Or mintStatus = TPStatus.PlusTime Or mintStatus = TPStatus.MinusTime Then
            If rowCurr.Item("DailyTotal") > 0 Then
              ' An exception or blank entry sets the Exception marker. After that, no later row in
              ' the same week marks a day, so any day not yet marked leaves the week incomplete.
              If (rowCurr.Item("TransTotal") <> tpVetroMod.TPTotalContants.Exception And rowCurr.Item("TransTotal") <> tpVetroMod.TPTotalContants.Blank) And intRegularTimeLimit <> tpVetroMod.TPTotalContants.Exception Then
                intRegularTimeLimit += rowCurr.Item("RegularTime")
                arrBusinessDays(intCurrDayOfWeek) = True
              Else
                intRegularTimeLimit = tpVetroMod.TPTotalContants.Exception
              End If
            End If
            ' rowLast follows only rows with status ClockOut, PlusTime or MinusTime, including rows with no minutes.
            rowLast = rowCurr
          End If

        Next

        ' Handles the final week, since no later row crosses its boundary. mintStatus holds the
        ' last row's status, so this runs only when that row is a counted one.
        If mintStatus = TPStatus.ClockOut Or mintStatus = TPStatus.PlusTime Or mintStatus = TPStatus.MinusTime Then
          ' Check to see if all the days of the Work Week have at least one transaction (aka "complete").
          blnAllDaysComplete = True
          For intBusinessDayIndex As Int32 = 0 To 6
            If arrBusinessDays(intBusinessDayIndex) = False Then blnAllDaysComplete = False
          Next

          ' Only calculate OT if the week is complete.
          If blnAllDaysComplete Then
            intTotalMinutes = rowLast.Item("DailyTotal")
            rowLast.Item("OT1") = 0 : rowLast.Item("OT2") = 0 : rowLast.Item("OT3") = 0

            intRate3DayLimit = 10080 '10080 = 7 days, 24 hour periods.  If RateXDay is disabled, then it shouldn't have an affect.
            If rowOT.Item("Rate17thDayEnable") Then intRate3DayLimit = rowOT.Item("Rate17thDayHours")

            intRate2DayLimit = 10080
            If rowOT.Item("Rate27thDayEnable") Then intRate2DayLimit = rowOT.Item("Rate27thDayHours")

            intRate1DayLimit = 10080
            If rowOT.Item("Rate37thDayEnable") Then intRate1DayLimit = rowOT.Item("Rate37thDayHours")

            ' Calculate time into correct OT Rates based on Rate 1, Rate 2, and Rate 3.
            If intTotalMinutes > intRate1DayLimit Then
              rowLast.Item("OT3") = intTotalMinutes - intRate1DayLimit
              intTotalMinutes = intRate1DayLimit
            End If

            If intTotalMinutes > intRate2DayLimit Then
              rowLast.Item("OT2") = intTotalMinutes - intRate2DayLimit
              intTotalMinutes = intRate2DayLimit
            End If

            If intTotalMinutes > intRate3DayLimit Then
              rowLast.Item("OT1") = intTotalMinutes - intRate3DayLimit
              intTotalMinutes = intRate3DayLimit
            End If

            rowLast.Item("RegularTime") = intTotalMinutes
          End If
        End If
      End If
    End If

  End Sub

  ''' <summary>
  ''' On entry, RegularTime must hold the day's uncapped regular minutes. The OT columns are zeroed
  ''' and rebuilt from it, and RegularTime is left capped.
  ''' </summary>
  Public Sub tpCalcOTDaily(ByRef rowTrans As DataRow)

    Dim intRegularMinutes As Int32
    Dim intRate3DayLimit As Int32
    Dim intRate2DayLimit As Int32
    Dim intRate1DayLimit As Int32

    If CBool(rowOT.Item("Rate1DayEnable") Or rowOT.Item("Rate2DayEnable") Or rowOT.Item("Rate3DayEnable")) Then

      If rowTrans.Item("Status") = tpVetroMod.TPStatus.ClockOut Or rowTrans.Item("Status") = tpVetroMod.TPStatus.PlusTime Then

        rowTrans.Item("OT3") = 0
        rowTrans.Item("OT2") = 0
        rowTrans.Item("OT1") = 0

        intRegularMinutes = rowTrans.Item("RegularTime")

        If rowTrans.Item("RegularTime") > 0 Then
          With rowOT
            intRate3DayLimit = 10080		'10080 = 7 days, 24 hour periods.  If RateXDay is disabled, then it shouldn't have an affect.
            ' The names are crossed here too: the Rate1 daily hours become intRate3DayLimit and
            ' feed OT1.
            If rowOT.Item("Rate1DayEnable") Then intRate3DayLimit = .Item("Rate1DayHours")

            intRate2DayLimit = 10080
            If rowOT.Item("Rate2DayEnable") Then intRate2DayLimit = .Item("Rate2DayHours")

            intRate1DayLimit = 10080
            If rowOT.Item("Rate3DayEnable") Then intRate1DayLimit = .Item("Rate3DayHours")

            ' Calculate time into correct OT Rates based on Rate 1, Rate 2, and Rate 3.
            If intRegularMinutes > intRate1DayLimit Then
              rowTrans.Item("OT3") += (intRegularMinutes - intRate1DayLimit)
              intRegularMinutes = intRate1DayLimit
            End If

            If intRegularMinutes > intRate2DayLimit Then
              rowTrans.Item("OT2") += (intRegularMinutes - intRate2DayLimit)
              intRegularMinutes = intRate2DayLimit
            End If

            If intRegularMinutes > intRate3DayLimit Then
              rowTrans.Item("OT1") += (intRegularMinutes - intRate3DayLimit)
              intRegularMinutes = intRate3DayLimit
            End If

            rowTrans.Item("RegularTime") = intRegularMinutes
          End With
        End If
      End If
    End If

  End Sub

End Module
