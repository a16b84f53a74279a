' Moves transaction-row minutes in dtTrans from regular time into three overtime tiers, using
' weekly running totals and, separately, sixth- and seventh-day rules. tpCalcOTWeekly walks the
' rows in order and groups them into weeks that start on the profile's week-definition weekday at
' its start time. It passes each row to calcOT123, which splits the row's regular time against the
' week's running total and writes the split back into the row. For monthly and semi-monthly
' cycles, the first week is seeded with archived totals read from period databases by
' tpGetPastTransData. tpCalcOT6Days rewrites the split of a whole day once enough weekdays of a
' week have counted rows. All of them read the overtime settings in rowOT, and the callers also
' read rowProfile and dtTrans, so these must be set before any call.
Imports System.IO

Partial Module tpMod
  ''' <summary>
  ''' Overtime settings row shared by both calculations: the enable flags and thresholds for the
  ''' weekly and sixth-day rates.
  ''' </summary>
  Dim rowOT As DataRow

  ''' <summary>
  ''' Splits regular time into OT1 to OT3 by cumulative minutes per week. Each row is compared with
  ''' the total already booked in its week, and calcOT123 updates both the row and the running
  ''' totals.
  ''' </summary>
  Public Sub tpCalcOTWeekly()
    Dim r As DataRow = rowOT  'Recorded Object
    ' With no rows there is no first transaction to anchor a week on, so nothing is done.
    If dtTrans.Rows.Count = 0 Then GoTo ExitProc
    With r
      Dim WeekDef, TimeMinute, iCurrDayWeek As Integer
      Dim OT1Hours, OT2Hours, OT3Hours As Integer
      Dim RegTotal, OT1Total, OT2Total As Integer
      Dim RegTimeTot As Integer
      Dim StartTime, CurrTransDate, CalcAsStartDate As Date
      Dim dRowLast, dRow, dRowNext As DataRow
      Dim TransStr As String
      Dim FirstOTStart As Boolean
      ' The weekly calculation runs only if at least one of the three weekly rates is enabled. A
      ' disabled rate still takes part, with a threshold it cannot reach.
      If (.Item("Rate1WeekEnable") Or .Item("Rate2WeekEnable") Or .Item("Rate3WeekEnable")) Then
        '*****************
        '*   bi-weekly   *
        '*****************
        If rowProfile.Item("PayCycle") = "Weekly" _
        Or rowProfile.Item("PayCycle") = "Bi-Weekly" Then
          ' WeekDef is compared with DayOfWeek, so it is a weekday number on the same scale, where
          ' 0 is Sunday.
          WeekDef = rowProfile.Item("WeekDefinition")
          '------------ fix for time available (start 1) -----------------
          StartTime = rowProfile.Item("timePeriod")
          TransStr = ""
          FirstOTStart = True
          If dtTrans.Rows.Count > 0 Then
            dRowLast = dtTrans.Rows(0)
            For idxTrans As Integer = 0 To dtTrans.Rows.Count - 1
              dRow = dtTrans.Rows(idxTrans)
              CurrTransDate = dRow.Item("CalcAsTransDate")

              If FirstOTStart Then
                FirstOTStart = False
                iCurrDayWeek = CurrTransDate.DayOfWeek
                TransStr = " " & StartTime.TimeOfDay.ToString
                ' Finds the most recent WeekDef weekday on or before the transaction day. Example:
                ' WeekDef 1 and a Wednesday row (3) take the else branch, 1-3 = -2 days, giving
                ' Monday. A Sunday row (0) takes this branch, 1-0-7 = -6, giving the previous
                ' Monday.
                If WeekDef > iCurrDayWeek Then
                  CalcAsStartDate = _
                      DateAdd(DateInterval.Day, WeekDef - iCurrDayWeek - 7, _
                              CurrTransDate).Date  'Initialize Start Date
                Else
                  CalcAsStartDate = _
                      DateAdd(DateInterval.Day, WeekDef + 7 - iCurrDayWeek - 7, _
                              CurrTransDate).Date  'Initialize Start Date
                End If
                ' The date and the time text are joined and read back as a Date, so the boundary
                ' is the start day at the profile's time of day rather than at midnight.
                CalcAsStartDate += TransStr
                RegTimeTot = 0
              End If

              ' Minutes from the week start to this row. Rows are assumed to be in ascending
              ' CalcAsTransDate order, because the week only ever moves forward.
              TimeMinute = _
                  DateDiff(DateInterval.Minute, CalcAsStartDate, _
                           CurrTransDate, FirstDayOfWeek.Sunday, _
                           FirstWeekOfYear.Jan1)
              ' 10080 is the number of minutes in seven days. The new week is anchored on the
              ' current row itself, so any empty weeks in between are skipped without looping.
              If TimeMinute >= 10080 Then  ' We have 1 week
                ' This begins the start of the next week
                RegTimeTot = 0
                RegTotal = 0
                OT1Total = 0
                OT2Total = 0
                dRowNext = dtTrans.Rows(idxTrans)
                dRowLast = dtTrans.Rows(idxTrans)

                iCurrDayWeek = CurrTransDate.DayOfWeek
                TransStr = " " & StartTime.TimeOfDay.ToString
                If WeekDef > iCurrDayWeek Then
                  CalcAsStartDate = _
                      DateAdd(DateInterval.Day, WeekDef - iCurrDayWeek - 7, _
                              CurrTransDate).Date  'Initialize Start Date
                Else
                  CalcAsStartDate = _
                      DateAdd(DateInterval.Day, WeekDef + 7 - iCurrDayWeek - 7, _
                              CurrTransDate).Date  'Initialize Start Date
                End If
                CalcAsStartDate += TransStr
              End If

              dRowLast = dRow
              Dim stata As Integer
              stata = dRow.Item("Status")
              If dRow.Item("RegularTime") > 0 Then
                ' Once a row with an exception total appears, the running total itself becomes the
                ' exception marker. Every later row of that week then skips the overtime split
                ' until the next week boundary resets it to 0.
                If dRow.Item("TransTotal") <> TPTotalContants.Exception _
                And RegTimeTot <> TPTotalContants.Exception Then

                  ' A disabled rate gets 10080, a full week in minutes, as its threshold, which
                  ' the running total of one week does not pass.
                  OT1Hours = 10080 'include Full week
                  If rowOT.Item("Rate1WeekEnable") Then
                    OT1Hours = r.Item("Rate1WeekHours")
                  End If
                  OT2Hours = 10080 'include Full week
                  If rowOT.Item("Rate2WeekEnable") Then
                    OT2Hours = r.Item("Rate2WeekHours")
                  End If
                  OT3Hours = 10080 'include Full week
                  If rowOT.Item("Rate3WeekEnable") Then
                    OT3Hours = r.Item("Rate3WeekHours")
                  End If

                  ' The row's RegularTime and OT columns are passed ByRef, so VB copies the
                  ' adjusted values back into the row after the call. The running totals likewise
                  ' carry forward to the next row.
                  calcOT123(RegTimeTot, RegTotal, OT1Total, OT2Total, _
                                    dRow.Item("RegularTime"), dRow.Item("OT1"), _
                                   dRow.Item("OT2"), dRow.Item("OT3"), OT1Hours, _
                                   OT2Hours, OT3Hours)

                  ' Save reg, OT1, OT2
                Else
                  'Check for Grouped Exceptions
                  RegTimeTot = TPTotalContants.Exception
                End If
              End If

            Next

          End If
        End If
        '*****************
        '*   Month       *
        '*****************
        If rowProfile.Item("PayCycle") = "Monthly" _
        Or rowProfile.Item("PayCycle") = "Semi-Monthly" Then
          ' Same week grouping as above. The difference is that the first week's running total
          ' starts from archived data, because that week may have started before the first row in
          ' dtTrans.
          WeekDef = rowProfile.Item("WeekDefinition")
          '------------ fix for time available (start 1) -----------------
          StartTime = rowProfile.Item("timePeriod")
          ' The first row decides the week start used for the archive lookup. The loop below
          ' recomputes the same boundary for that row.
          dRow = dtTrans.Rows(0)
          CurrTransDate = dRow.Item("CalcAsTransDate")
          iCurrDayWeek = CurrTransDate.DayOfWeek
          TransStr = " " & StartTime.TimeOfDay.ToString
          If WeekDef > iCurrDayWeek Then
            CalcAsStartDate = _
                DateAdd(DateInterval.Day, WeekDef - iCurrDayWeek - 7, _
                        CurrTransDate).Date  'Initialize Start Date
          Else
            CalcAsStartDate = _
                DateAdd(DateInterval.Day, WeekDef + 7 - iCurrDayWeek - 7, _
                        CurrTransDate).Date  'Initialize Start Date
          End If

          CalcAsStartDate += TransStr

          Dim PastEndTime, PastRegTimeTot, PastOT1, PastOT2 As Integer
          Dim mmTotTrans As Integer = 0

          ' The first week may have begun in an earlier period, so archived totals from its start
          ' up to the first row are read. PastEndTime receives the archived regular time, the next
          ' three the archived OT1 to OT3, and together they seed mmTotTrans for that week.
          tpGetPastTransData(CalcAsStartDate, CurrTransDate, _
                             PastEndTime, PastRegTimeTot, PastOT1, _
                             PastOT2, rowProfile.Item("idxProfile"), rowProfile.Item("NameCompany"))

          TransStr = ""
          FirstOTStart = True
          If dtTrans.Rows.Count > 0 Then
            dRowLast = dtTrans.Rows(0)
            For idxTrans As Integer = 0 To dtTrans.Rows.Count - 1
              dRow = dtTrans.Rows(idxTrans)
              CurrTransDate = dRow.Item("CalcAsTransDate")

              If FirstOTStart Then
                FirstOTStart = False

                iCurrDayWeek = CurrTransDate.DayOfWeek
                TransStr = " " & StartTime.TimeOfDay.ToString
                If WeekDef > iCurrDayWeek Then
                  CalcAsStartDate = _
                      DateAdd(DateInterval.Day, WeekDef - iCurrDayWeek - 7, _
                              CurrTransDate).Date  'Initialize Start Date
                Else
                  CalcAsStartDate = _
                      DateAdd(DateInterval.Day, WeekDef + 7 - iCurrDayWeek - 7, _
                              CurrTransDate).Date  'Initialize Start Date
                End If
                CalcAsStartDate += TransStr

                ' Only the first row seeds the total. Archived regular time plus all three
                ' archived overtime amounts give the minutes already worked in that week.
                mmTotTrans = PastEndTime + PastRegTimeTot + PastOT1 + PastOT2
              End If

              TimeMinute = _
                  DateDiff(DateInterval.Minute, CalcAsStartDate, _
                           CurrTransDate, FirstDayOfWeek.Sunday, _
                           FirstWeekOfYear.Jan1)
              ' When a new week starts, the archive seed no longer applies, so the total restarts
              ' at zero.
              If TimeMinute >= 10080 Then  ' We have 1 week
                mmTotTrans = 0
                RegTotal = 0
                OT1Total = 0
                OT2Total = 0

                dRowNext = dtTrans.Rows(idxTrans)
                dRowLast = dtTrans.Rows(idxTrans)

                iCurrDayWeek = CurrTransDate.DayOfWeek
                TransStr = " " & StartTime.TimeOfDay.ToString
                If WeekDef > iCurrDayWeek Then
                  CalcAsStartDate = _
                      DateAdd(DateInterval.Day, WeekDef - iCurrDayWeek - 7, _
                              CurrTransDate).Date  'Initialize Start Date
                Else
                  CalcAsStartDate = _
                      DateAdd(DateInterval.Day, WeekDef + 7 - iCurrDayWeek - 7, _
                              CurrTransDate).Date  'Initialize Start Date
                End If
                CalcAsStartDate += TransStr
              End If

              dRowLast = dRow
              Dim stata As Integer
              stata = dRow.Item("Status")
              If dRow.Item("RegularTime") > 0 Then
                ' Same exception rule as the weekly branch: one exception row freezes the total
                ' for the rest of its week.
                If dRow.Item("TransTotal") <> TPTotalContants.Exception _
                And mmTotTrans <> TPTotalContants.Exception Then
                  OT1Hours = 10080 'include Full week
                  If rowOT.Item("Rate1WeekEnable") Then
                    OT1Hours = r.Item("Rate1WeekHours")
                  End If
                  OT2Hours = 10080 'include Full week
                  If rowOT.Item("Rate2WeekEnable") Then
                    OT2Hours = r.Item("Rate2WeekHours")
                  End If
                  OT3Hours = 10080 'include Full week
                  If rowOT.Item("Rate3WeekEnable") Then
                    OT3Hours = r.Item("Rate3WeekHours")
                  End If

                  ' mmTotTrans is the running total for the current week. It is updated in place
                  ' just like RegTimeTot above.
                  calcOT123(mmTotTrans, RegTotal, OT1Total, OT2Total, _
                                    dRow.Item("RegularTime"), dRow.Item("OT1"), _
                                   dRow.Item("OT2"), dRow.Item("OT3"), OT1Hours, _
                                   OT2Hours, OT3Hours)

                  ' Save reg, OT1, OT2
                Else
                  'Check for Grouped Exceptions
                  mmTotTrans = TPTotalContants.Exception
                End If

              End If
            Next

          End If

        End If

      End If

    End With

ExitProc:
  End Sub

  ''' <summary>
  ''' Adds up a profile's archived time between BeginDate and EndDate from period folders under the
  ''' company's data directory. The results are added onto the ByRef arguments, so callers must pass
  ''' zeroed variables.
  ''' </summary>
  Public Sub tpGetPastTransData(ByVal BeginDate As Date, _
                                ByVal EndDate As Date, _
                                ByRef RegTime As Integer, _
                                ByRef OT1 As Integer, _
                                ByRef OT2 As Integer, ByRef OT3 As Integer, _
                                ByVal pidx As Double, _
                                ByVal strCompany As String)

    Dim pdsExtract As New dsExtract
    Dim builder As dsExtractTableAdapters.tblTransactionsTableAdapter
    Dim DataPath As String = Path.Combine(TPDataPath.Root, strCompany)

    ' if subdirectory does not exist, bail
    If Not Directory.Exists(DataPath) Then
      ' If the company has no data folder, the ByRef totals are left unchanged.
      Exit Sub
    End If

    ' Get Subdirectories of main folder
    Dim dirs() As String = Directory.GetDirectories(DataPath)
    ' The folders are sorted and then scanned from the last one backwards, so the scan starts from
    ' the highest-sorting period name.
    Array.Sort(dirs)  ' resort folders

    Dim folderName As String

    Dim OpenDate As String
    Dim CloseDate As String
    Dim fldr As Integer

    For iFolder As Integer = dirs.GetUpperBound(0) To 0 Step -1

      ' fldr is also the row loop variable below. After a folder is read it equals that folder's
      ' row count, so the scan stops once a matching folder has returned two or more rows.
      If fldr > 1 Then Exit For

      ' Only the last 24 characters of a folder name are used: a 10-character open date, four
      ' separator characters, then a 10-character close date. Folders whose name is shorter, or
      ' whose parts are not dates, are ignored.
      If dirs(iFolder).Length >= 24 Then
        folderName = dirs(iFolder).Substring(Len(dirs(iFolder)) - 24, 24)
        OpenDate = folderName.Substring(0, 10)
        CloseDate = folderName.Substring(14, 10)
        If IsDate(OpenDate) And IsDate(CloseDate) Then
          ' And binds tighter than Or here. A folder matches when its period strictly contains
          ' BeginDate or strictly contains EndDate. A date equal to an open or close instant does
          ' not count.
          If DateDiff(DateInterval.Minute, CDate(OpenDate), BeginDate, _
                      FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0 And _
                      DateDiff(DateInterval.Minute, CDate(CloseDate), BeginDate, _
                      FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Or _
                             DateDiff(DateInterval.Minute, CDate(OpenDate), EndDate, _
                      FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0 And _
                      DateDiff(DateInterval.Minute, CDate(CloseDate), EndDate, _
                      FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then

            ' Each matching period folder holds its own tpData.mdb. The adapter's connection is
            ' pointed at that file before the fill.
            Dim dbFile As String = Path.Combine(dirs(iFolder), "tpData.mdb")
            builder = New dsExtractTableAdapters.tblTransactionsTableAdapter
            builder.Connection.ConnectionString = _
                 TPChangeDatabaseDataSource(My.Settings.TPDataConnectionString, dbFile)
            builder.FillByProfileIdxDateRange(pdsExtract.tblTransactions, pidx, BeginDate, EndDate)

            Dim dtTrans As DataTable = pdsExtract.tblTransactions

            If dtTrans.Rows.Count > 0 Then
              dtTrans = pdsExtract.tblTransactions
              For fldr = 0 To dtTrans.Rows.Count - 1
                ' Only rows with a positive DailyTotal are counted. Their regular time and the
                ' three overtime totals are summed separately into the four outputs.
                If dtTrans.Rows(fldr).Item("DailyTotal") > 0 Then
                  RegTime += dtTrans.Rows(fldr).Item("RegularTime")
                  OT1 += dtTrans.Rows(fldr).Item("OT1Total")
                  OT2 += dtTrans.Rows(fldr).Item("OT2Total")
                  OT3 += dtTrans.Rows(fldr).Item("OT3Total")
                End If
              Next
            End If
          End If
        End If
      End If
    Next
  End Sub

  ''' <summary>
  ''' Clamps a negative minute count to zero.
  ''' </summary>
  Public Function PosResult(ByVal V As Integer) As Integer
    If V < 0 Then
      Return 0
    Else
      Return V
    End If
  End Function
  '******************
  '*  Active
  '******************
  Public Sub calcOT123(ByRef RegTotal As Integer, ByRef OT1Total As Integer, _
                ByRef OT2Total As Integer, ByRef OT3Total As Integer, _
                ByRef RegTime As Integer, ByRef OT1 As Integer, _
                ByRef OT2 As Integer, ByRef OT3 As Integer, _
                ByVal OT1Hours As Integer, ByVal OT2Hours As Integer, _
                ByVal OT3Hours As Integer)

    Dim OT1Value As Integer
    Dim OT2Value As Integer
    Dim OT3Value As Integer
    Dim TempTotal As Integer
    ' TempTotal is the week total including this row. At the end it becomes the new RegTotal, so
    ' the running total counts all worked minutes, overtime included, and each threshold is
    ' compared with time actually worked.
    TempTotal = RegTotal + RegTime

    OT1Value = 0
    OT2Value = 0
    OT3Value = 0

    ' At or below OT1Hours nothing moves. The totals below still receive the zero values.
    If TempTotal > OT1Hours Then

      ' Below OT2Hours, only the part above OT1Hours becomes OT1, capped at the row's own time.
      ' Example: RegTotal 2200, RegTime 600, OT1Hours 2400 gives OT1 400 and leaves RegTime 200.
      If RegTotal + RegTime > OT1Hours Then
        If RegTotal + RegTime < OT2Hours Then
          OT1Value = PosResult((RegTotal + RegTime) - OT1Hours)
          If OT1Value < RegTime Then
            RegTime = RegTime - OT1Value
          Else
            OT1Value = RegTime
            RegTime = 0
          End If
        Else
          ' Only the part past OT1Hours leaves regular time; the OT2 split below takes its share.
          OT1Value = Math.Min(RegTime, PosResult((RegTotal + RegTime) - OT1Hours))
          RegTime = RegTime - OT1Value
        End If
      End If

      ' After the OT1 step, RegTotal+RegTime+OT1Value equals the original total again. Anything
      ' above OT2Hours is moved from OT1 to OT2. Example: RegTotal 2200, RegTime 1000, OT1Hours
      ' 2400, OT2Hours 3000 first gives OT1 800 and RegTime 200. Here it becomes OT2 200 and OT1
      ' 600.
      If RegTotal + RegTime + OT1Value > OT2Hours Then
        If RegTotal + RegTime < OT2Hours Then
          OT2Value = (RegTotal + RegTime + OT1Value) - OT2Hours
          OT1Value = OT2Hours - (RegTotal + RegTime)
        Else

          OT2Value = OT1Value
          OT1Value = 0
        End If
      End If

      ' The same carving repeats one tier up: the part of the total above OT3Hours moves from OT2
      ' to OT3. If regular time plus OT1 already reach OT3Hours, all of OT2 becomes OT3.
      If RegTotal + RegTime + OT1Value + OT2Value > OT3Hours Then
        If RegTotal + RegTime + OT1Value < OT3Hours Then
          OT3Value = (RegTotal + RegTime + OT1Value + OT2Value) - OT3Hours
          OT2Value = OT3Hours - (RegTotal + RegTime + OT1Value)
        Else

          OT3Value = OT2Value
          OT2Value = 0
        End If
      End If

      ' The row's own OT columns receive the split only when something crossed a threshold. The
      ' row's other values stay as they were.
      OT1 += OT1Value
      OT2 += OT2Value
      OT3 += OT3Value
    End If

    OT1Total += OT1Value
    OT2Total += OT2Value
    OT3Total += OT3Value

    RegTotal = TempTotal

  End Sub
  '******************
  '* 6th and 7th day overtime
  '******************
  Public Sub tpCalcOT6Days()

    ' Reassigns the split of whole days once a week has counted rows on enough weekdays. Here
    ' CalcAsStartDate is the end of the current week, and crossing it closes the week. This
    ' calculation runs only if at least one sixth-day rate is enabled.
    If rowOT.Item("Rate16thDayEnable") _
       Or rowOT.Item("Rate26thDayEnable") _
       Or rowOT.Item("Rate36thDayEnable") Then

      Dim WeekDef As Integer
      WeekDef = rowProfile.Item("WeekDefinition")

      Dim StartTime As Date, CurrTransDate As Date, CalcAsStartDate As Date
      ' BeginDate is different from StartDate
      StartTime = rowProfile.Item("timePeriod")

      Dim TransStr As String

      Dim RegTotal As Integer
      Dim OT1Hours As Integer, OT2Hours As Integer, _
          OT3Hours As Integer, TimeMinutes As Integer
      Dim dRowLast, dRow, dRowNext As DataRow
      Dim stata As Integer

      ' One flag per DayOfWeek value (0 to 6). A flag is set when a finished, non-exception row
      ' falls on that weekday in the current week. Index 7 is only cleared.
      Dim DayBoolean(7) As Boolean

      TransStr = ""
      Dim FirstOTStart As Boolean
      FirstOTStart = True
      Dim AllTrue As Boolean
      Dim iCurrDayWeek As Integer

      If dtTrans.Rows.Count > 0 Then
        dRowLast = dtTrans.Rows(0)
        dRowNext = dtTrans.Rows(0)
        For idxTrans As Integer = 0 To dtTrans.Rows.Count - 1
          dRow = dtTrans.Rows(idxTrans)
          CurrTransDate = dRow.Item("CalcAsTransDate")
          iCurrDayWeek = CurrTransDate.DayOfWeek
          If FirstOTStart Then
            FirstOTStart = False
            TransStr = " " & StartTime.TimeOfDay.ToString
            ' Unlike the weekly code, this picks the next WeekDef weekday strictly after the row's
            ' day. Example: WeekDef 1 and a Wednesday row (3) give 1+7-3 = 5 days ahead, the next
            ' Monday. A Monday row gives 7 days ahead.
            If WeekDef > iCurrDayWeek Then
              CalcAsStartDate = _
                  DateAdd(DateInterval.Day, WeekDef - iCurrDayWeek, _
                          CurrTransDate).Date  'Initialize Start Date
            Else
              CalcAsStartDate = _
                  DateAdd(DateInterval.Day, WeekDef + 7 - iCurrDayWeek, _
                          CurrTransDate).Date  'Initialize Start Date
            End If
            CalcAsStartDate += TransStr
            RegTotal = 0
            For x As Integer = 0 To 7
              DayBoolean(x) = False
            Next
          End If

          TimeMinutes = DateDiff(DateInterval.Minute, CalcAsStartDate, _
                                 CurrTransDate, FirstDayOfWeek.Sunday, _
                                 FirstWeekOfYear.Jan1)
          ' A non-negative difference means this row is at or past the end of the tracked week.
          ' The finished week is evaluated before the row is counted.
          If TimeMinutes >= 0 Then ' We have 1 week
            '*************************************
            '*    Compute 6th day and 7th day OT
            '*************************************
            OT1Hours = 10080 'include Full week
            If rowOT.Item("Rate16thDayEnable") Then
              OT1Hours = rowOT.Item("Rate16thDayHours")
            End If
            OT2Hours = 10080 'include Full week
            If rowOT.Item("Rate26thDayEnable") Then
              OT2Hours = rowOT.Item("Rate26thDayHours")
            End If
            OT3Hours = 10080 'include Full week
            If rowOT.Item("Rate36thDayEnable") Then
              OT3Hours = rowOT.Item("Rate36thDayHours")
            End If

            Dim RegHours As Integer
            AllTrue = True
            ' Checks that Monday through Saturday each have a counted row.
            For x As Integer = 1 To 6
              If Not DayBoolean(x) Then
                AllTrue = False
              End If
            Next

            ' The latest counted row's DailyTotal is re-split from the top tier down. Example: 720
            ' minutes with OT1Hours 480, OT2Hours 600 and OT3Hours 10080 give OT2 120, OT1 120 and
            ' regular 480.
            If AllTrue Then
              RegHours = dRowLast.Item("DailyTotal")
              dRowLast.Item("OT1") = 0 : dRowLast.Item("OT2") = 0 : dRowLast.Item("OT3") = 0
              If RegHours > OT3Hours Then
                dRowLast.Item("OT3") = RegHours - OT3Hours
                RegHours = OT3Hours
              End If
              If RegHours > OT2Hours Then
                dRowLast.Item("OT2") = RegHours - OT2Hours
                RegHours = OT2Hours
              End If
              If RegHours > OT1Hours Then
                dRowLast.Item("OT1") = RegHours - OT1Hours
                RegHours = OT1Hours
              End If
              dRowLast.Item("RegularTime") = RegHours
            End If


            AllTrue = True
            ' Sunday through Friday all counted triggers the same re-split, but on the
            ' second-latest counted row.
            For x As Integer = 0 To 5
              If Not DayBoolean(x) Then
                AllTrue = False
              End If
            Next
            If AllTrue Then
              RegHours = dRowNext.Item("DailyTotal")
              dRowNext.Item("OT1") = 0 : dRowNext.Item("OT2") = 0 : dRowNext.Item("OT3") = 0
              If RegHours > OT3Hours Then
                dRowNext.Item("OT3") = RegHours - OT3Hours
                RegHours = OT3Hours
              End If
              If RegHours > OT2Hours Then
                dRowNext.Item("OT2") = RegHours - OT2Hours
                RegHours = OT2Hours
              End If
              If RegHours > OT1Hours Then
                dRowNext.Item("OT1") = RegHours - OT1Hours
                RegHours = OT1Hours
              End If
              dRowNext.Item("RegularTime") = RegHours
            End If
            RegTotal = 0

            ' The new week starts with the current row as both tracked rows. It is then re-tracked
            ' by the status check below if it is a finished day.
            dRowLast = dtTrans.Rows(idxTrans)
            dRowNext = dtTrans.Rows(idxTrans)

            ' The boundary moves in whole weeks from the previous boundary, past this row, so
            ' weeks with no rows are skipped.
            Do
              ' Example: if the row lies 16 days past the old end, the end moves forward three
              ' times, to 21 days.
              CalcAsStartDate = DateAdd(DateInterval.Day, 7, CalcAsStartDate)
            Loop While CurrTransDate >= CalcAsStartDate
            For x As Integer = 0 To 7
              DayBoolean(x) = False
            Next

          End If

          ' Only rows that close a day (clock-out or a plus or minus time adjustment) with a
          ' positive DailyTotal are tracked.
          If dRow.Item("Status") = TPStatus.ClockOut Or dRow.Item("Status") = TPStatus.PlusTime Or dRow.Item("Status") = TPStatus.MinusTime Then ' Finished Entering Day
            If dRow.Item("DailyTotal") > 0 Then
              ' The pair shifts on every finished day, exceptions included, so dRowLast is the
              ' latest finished day and dRowNext the one before it.
              dRowNext = dRowLast
              dRowLast = dRow
              stata = dRow.Item("Status")
              If dRow.Item("TransTotal") <> TPTotalContants.Exception And _
              dRow.Item("TransTotal") <> TPTotalContants.Blank _
              And RegTotal <> TPTotalContants.Exception Then
                ' A row counts toward its weekday only if neither the row nor the week total is an
                ' exception or blank. After an exception, RegTotal stays at the marker, and later
                ' days of that week are not flagged.
                RegTotal += dRow.Item("RegularTime")
                DayBoolean(iCurrDayWeek) = True
              Else
                'Check for Grouped Exceptions
                RegTotal = TPTotalContants.Exception
              End If
            End If
          End If


        Next

        'Finished Last Days
        If stata = 0 Or stata = 2 Or stata = 3 Then ' Finished Entering Day
          ' (Duplicate of above)
          AllTrue = True
          ' The last, still open week is evaluated here in the same way. stata holds the status of
          ' the last tracked row, or 0 if no row was tracked.
          For x As Integer = 1 To 6
            If Not DayBoolean(x) Then
              AllTrue = False
            End If
          Next
          Dim RegHours As Integer
          OT1Hours = 10080 'include Full week
          If rowOT.Item("Rate16thDayEnable") Then
            OT1Hours = rowOT.Item("Rate16thDayHours")
          End If
          OT2Hours = 10080 'include Full week
          If rowOT.Item("Rate26thDayEnable") Then
            OT2Hours = rowOT.Item("Rate26thDayHours")
          End If
          OT3Hours = 10080 'include Full week
          If rowOT.Item("Rate36thDayEnable") Then
            OT3Hours = rowOT.Item("Rate36thDayHours")
          End If

          ' Same top-down re-split of the latest counted row, for the final week.
          If AllTrue Then
            RegHours = dRowLast.Item("DailyTotal")
            dRowLast.Item("OT1") = 0 : dRowLast.Item("OT2") = 0 : dRowLast.Item("OT3") = 0
            If RegHours > OT3Hours Then
              dRowLast.Item("OT3") = RegHours - OT3Hours
              RegHours = OT3Hours
            End If
            If RegHours > OT2Hours Then
              dRowLast.Item("OT2") = RegHours - OT2Hours
              RegHours = OT2Hours
            End If
            If RegHours > OT1Hours Then
              dRowLast.Item("OT1") = RegHours - OT1Hours
              RegHours = OT1Hours
            End If
            dRowLast.Item("RegularTime") = RegHours
          End If

          ''''''''''''''''''''' Last two 7th Day

          AllTrue = True
          For x As Integer = 0 To 5
            If Not DayBoolean(x) Then
              AllTrue = False
            End If
          Next

          ' Same re-split of the second-latest counted row when Sunday through Friday were all
          ' counted in the final week.
          If AllTrue Then
            RegHours = dRowNext.Item("DailyTotal")
            dRowNext.Item("OT1") = 0 : dRowNext.Item("OT2") = 0 : dRowNext.Item("OT3") = 0

            If RegHours > OT3Hours Then
              dRowNext.Item("OT3") = RegHours - OT3Hours
              RegHours = OT3Hours
            End If
            If RegHours > OT2Hours Then
              dRowNext.Item("OT2") = RegHours - OT2Hours
              RegHours = OT2Hours
            End If
            If RegHours > OT1Hours Then
              dRowNext.Item("OT1") = RegHours - OT1Hours
              RegHours = OT1Hours
            End If

            dRowNext.Item("RegularTime") = RegHours
          End If

        End If

      End If

    End If

  End Sub ' Calculate OT 6dayWeek

End Module
