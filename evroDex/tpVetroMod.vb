Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The Vetro clocks, the program's shared state and the routines the forms and the clock server
''' share.
''' </summary>
Module tpVetroMod

#Region "Enums"
    ''' <summary>Value of a transaction's Status column.</summary>
    Public Enum TPStatus
        ClockOut = 0
        ClockIn = 1
        PlusTime = 2
        MinusTime = 3
        BreakIN = 4
        BreakOUT = 5
    End Enum

    ''' <summary>Sentinels in the total columns.</summary>
    Public Enum TPTotalContants
        Blank = -1000000
        Exception = -1000001
    End Enum

    Public Enum TP_TotalValues
        Dash = -1000002
    End Enum

    ''' <summary>
    ''' Value of a transaction's TransType column. The named types take numbers that the literal
    ''' Case lists of tpQualify and tpOTQualify leave free.
    ''' </summary>
    Public Enum TPTransType
        Regular = 0
        VacStat = 6
        VacUnStat = 7
        SickStat = 8
        SickUnStat = 9
        PTO = 10
        JuryDuty = 11
        BereavementDay = 12
        HolStat = 13
        HolUnStat = 14
        REGFULLTIME = 15
        ExcessBreakTime = 17
        Unpaid_LeaveStat = 23
        Unpaid_Leave = 28
    End Enum

    ''' <summary>The same TransType column, by source: punches come from the keypad or an iButton.</summary>
    Public Enum TPTransTypeValue
        RegularTime = TPTransType.Regular
        Vacation = TPTransType.VacStat
        VacationX = TPTransType.VacUnStat
        Sick = TPTransType.SickStat
        SickX = TPTransType.SickUnStat
        PTO = TPTransType.PTO
        JuryDuty = TPTransType.JuryDuty
        Bereavement = TPTransType.BereavementDay
        HolidayAuto = TPTransType.HolStat
        HolidayManual = TPTransType.HolUnStat
        Keypad = 29
        iButton = 30
    End Enum

    ''' <summary>Direction of a punch for rounding, snapping and on-time status.</summary>
    Public Enum TPRoundingType
        [In] = 0
        Out = 1
    End Enum
#End Region

#Region "Records"
    ''' <summary>A clock: one of Vetro(), or VetroNew while one is being added.</summary>
    Public Structure VetroRec
        Dim Visible As Boolean
        Dim Idx As Integer
        Dim ModelNumber As String
        Dim SerialNumber As String
        Dim LogicalName As String
        Dim CompanyName As String
        Dim FirmwareVersion As String
        Dim MfgDateTime As String
        Dim Password As String
        Dim DateTimeSync_Enabled As Boolean
        Dim DateTimeSync_Interval As Integer
        Dim IPAddress As String
        Dim SubNetMask As String
        Dim MACAddress As String
        Dim DHCP_F As Boolean
        Dim Ethernet_Enabled As Boolean
        Dim Connected As Boolean
        Dim ConnCount As Integer
    End Structure

    Public Structure UDPState
        Dim EP As IPEndPoint
        Dim UDPClient As UdpClient
    End Structure

    Public Structure SysInfo
        Dim RegDate As Date
        Dim FirstName, LastName, Company, Address1, Address2, City, State, PostalCode, Country, Email, Phone, SN As String
        Dim AMPM As Boolean
        Dim InBuffer, OutBuffer, UserIDLength As Integer
        Dim Eval, Std, Pro, Ent, Retail, Australian As Boolean
    End Structure

    Public Structure Login
        Dim IdxUser As Double
        Dim AccessSystemAdmin As Boolean
        Dim AccessAdmin As Boolean
        Dim UserName As String
    End Structure

    Public Structure AppPath
        Dim AppName As String
        Dim AppVersion As String
        Dim Root As String
    End Structure

    Public Structure AsciiFile
        Dim Enabled As Boolean
        Dim tpDatabaseEnabled As Boolean
        Dim FileLocation As String
    End Structure

    Public Structure OnTime
        Dim OnTime_Value As Integer
        Dim OnTime_Amount As Integer
    End Structure

    Public Structure VetroUserRec
        Dim UID As Integer
        Dim IDEnable As Boolean
        Dim iButton As String
        Dim Name As String
    End Structure
#End Region

#Region "Shared state"
    Public Vetro(19) As VetroRec
    Public VetroNew As VetroRec
    Public VetroIndex As Integer
    Public VetroUDP As UDPState
    Public GlobalUDP As UDPState

    Public tpSysInfo As SysInfo
    Public tpLogin As Login
    Public tpAppPath As AppPath
    Public tpAsciiFile As AsciiFile
    Public tpOntime_Values As OnTime

    ' Set by the clock server as each reply arrives.
    Public Ack71_F, Ack72_F, Ack73_F, Ack74_F, Ack75_F, Ack80_F As Boolean
    Public AckStr As String = ""
    Public TimeOut_F As Boolean
    Public KeepRunning As Boolean = True
    Public Display_F As Boolean
    Public TxTime_F, TxTime_Enabled, TxGetTrans_F As Boolean
    Public TxTime_Interval As Integer
    Public tpNoTrans As Integer
    Public tpNoUsers As Integer
    Public tpFailedNetTransCount As Integer

    ' The new-station search.
    Public FoundNew_F, AddNew_F, AddNewStatic_F As Boolean
    Public SearchIP As String = ""

    Public DriveLetter As String = ""
#End Region

    Private Declare Function GetDriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer
    Private Const DRIVE_REMOVABLE As Integer = 2

    Private lastKey As Double
    Private ReadOnly keyLock As New Object

    ''' <summary>
    ''' The text of a fixed-width field up to its first NUL.
    ''' </summary>
    Public Function tpGetStringToFirstNull(ByVal s As String) As String
        Dim n As Integer = s.IndexOf(Chr(0))
        If n < 0 Then Return s
        Return s.Substring(0, n)
    End Function

    ''' <summary>
    ''' A new key for idxTransaction and idxTotals: unique for every call, from any thread, and
    ''' rising with time so keys from earlier runs are not met again.
    ''' </summary>
    Public Function TPGENPRIMARYKEY() As Double
        SyncLock keyLock
            lastKey = Math.Max(lastKey + 1, CDbl(Date.UtcNow.Ticks \ 1000))
            Return lastKey
        End SyncLock
    End Function

    ''' <summary>
    ''' The TransType of a type's display name, as "Excess Break Time".
    ''' </summary>
    Public Function TPReturnTransTypeIndex(ByVal TypeName As String) As Integer
        Return CInt([Enum].Parse(GetType(TPTransType), TypeName.Replace(" ", ""), True))
    End Function

    ''' <summary>
    ''' Rounds a punch by the company's rule to a multiple of RoundingMinutes: 0 leaves it, 1 takes
    ''' the nearest, 2 favours the company (a clock-in up, a clock-out down) and 3 the employee.
    ''' </summary>
    Public Function TPRound(ByVal TransDate As Date, ByVal ProcType As Integer, ByVal RoundingType As Integer, ByVal RoundingMinutes As Integer) As Date
        If RoundingType = 0 Or RoundingMinutes <= 0 Then Return TransDate
        Dim day As Date = TransDate.Date
        Dim minutes As Double = (TransDate - day).TotalMinutes / RoundingMinutes
        Select Case RoundingType
            Case 1
                minutes = Math.Round(minutes, MidpointRounding.AwayFromZero)
            Case 2
                minutes = If(ProcType = TPRoundingType.Out, Math.Floor(minutes), Math.Ceiling(minutes))
            Case Else
                minutes = If(ProcType = TPRoundingType.Out, Math.Ceiling(minutes), Math.Floor(minutes))
        End Select
        Return day.AddMinutes(minutes * RoundingMinutes)
    End Function

    ''' <summary>
    ''' The shift's scheduled start (a clock-in) or end (a clock-out) on the punch's day, or
    ''' Nothing where the shift does not work that day.
    ''' </summary>
    Private Function ScheduledTime(ByVal ProcType As Integer, ByVal TransDate As Date, ByVal ShiftRow As DataRow) As Date?
        Dim dayName As String = TransDate.DayOfWeek.ToString().Substring(0, 3)
        If Not CBool(ShiftRow("Enable" & dayName)) Then Return Nothing
        Dim scheduled As Date = CDate(ShiftRow(If(ProcType = TPRoundingType.Out, "End", "Begin") & dayName))
        Return TransDate.Date + scheduled.TimeOfDay
    End Function

    ''' <summary>
    ''' Moves a punch within the shift's SnapToMinutes of its scheduled time onto that time.
    ''' </summary>
    Public Function TPResolveSnapTo2(ByVal ProcType As Integer, ByVal TransDate As Date, ByRef Snapped As Boolean, ByVal ShiftRow As DataRow) As Date
        Dim scheduled As Date? = ScheduledTime(ProcType, TransDate, ShiftRow)
        Snapped = scheduled.HasValue AndAlso Math.Abs((TransDate - scheduled.Value).TotalMinutes) <= CInt(ShiftRow("SnapToMinutes"))
        Return If(Snapped, scheduled.Value, TransDate)
    End Function

    ''' <summary>
    ''' How a punch stands against the schedule: OnTime_Value 0 on time, 1 early, 2 late, and the
    ''' minutes early or late.
    ''' </summary>
    Public Function TPResolveOnTime2(ByVal ProcType As Integer, ByVal TransDate As Date, ByVal ShiftRow As DataRow) As OnTime
        Dim result As New OnTime
        Dim scheduled As Date? = ScheduledTime(ProcType, TransDate, ShiftRow)
        If scheduled.HasValue Then
            result.OnTime_Amount = CInt(Math.Abs(DateDiff(DateInterval.Minute, scheduled.Value, TransDate)))
            If TransDate < scheduled.Value And result.OnTime_Amount > 0 Then result.OnTime_Value = 1
            If TransDate > scheduled.Value And result.OnTime_Amount > 0 Then result.OnTime_Value = 2
        End If
        Return result
    End Function

    ''' <summary>
    ''' Moves a clock's file from the drive into the data folder's Vetro\Archive, so the next import
    ''' does not find it again.
    ''' </summary>
    Public Function tpArchiveVetroFile(ByVal FileName As String) As Boolean
        Dim archive As String = TPDataPath.Root & "Vetro\Archive"
        Directory.CreateDirectory(archive)
        File.Move(FileName, Path.Combine(archive, Format(Now, "yyyyMMddHHmmss") & "_" & Path.GetFileName(FileName)))
        Return True
    End Function

    ''' <summary>
    ''' True for a clock's user setup file, "V", its six-digit serial and "A.TPS"; N is the serial,
    ''' or "0".
    ''' </summary>
    Public Function IsVetroSetupFile(ByVal F As String, ByRef N As String) As Boolean
        Dim found As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(F, "V(\d{6})A\.TPS$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        N = If(found.Success, found.Groups(1).Value, "0")
        Return found.Success
    End Function

    Public Function isRemoveableDrive(ByVal DriveRoot As String) As Boolean
        Try
            Return GetDriveType(DriveRoot) = DRIVE_REMOVABLE
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A reply to the new-station search ("Discovery: Who is out there?"). The clock answers with
    ''' VETRO+MAC+4520-serial+name+made+firmware; a clock not yet among the shown ones fills
    ''' VetroNew, and a static-IP search takes only the clock at SearchIP.
    ''' </summary>
    Public Sub ReceiveCallBack(ByVal ar As IAsyncResult)
        Try
            Dim state As UDPState = CType(ar.AsyncState, UDPState)
            Dim sender As New IPEndPoint(IPAddress.Any, 0)
            Dim reply As String = System.Text.Encoding.ASCII.GetString(state.UDPClient.EndReceive(ar, sender))
            state.UDPClient.BeginReceive(AddressOf ReceiveCallBack, state)
            If Not AddNew_F Or Not reply.Contains("VETRO") Then Exit Sub
            If AddNewStatic_F And sender.Address.ToString <> SearchIP Then Exit Sub

            Dim fields() As String = (sender.Address.ToString & "+" & reply).Split("+"c)
            For x As Integer = 0 To Vetro.GetUpperBound(0)
                If Vetro(x).Visible AndAlso Vetro(x).ModelNumber & "-" & Vetro(x).SerialNumber = fields(3) Then Exit Sub
            Next
            VetroNew.IPAddress = fields(0)
            VetroNew.MACAddress = fields(2)
            VetroNew.ModelNumber = fields(3).Substring(0, 4)
            VetroNew.SerialNumber = fields(3).Substring(5)
            VetroNew.MfgDateTime = fields(5)
            VetroNew.FirmwareVersion = fields(6)
            FoundNew_F = True
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A punch from a clock, "71:" then the fields of a USB punch line: status (0 keypad out, 1
    ''' keypad in, 2 iButton out, 3 iButton in), user ID, date (yyyy-MM-dd) and time (HH:mm). It is
    ''' stored as the USB import stores a punch and the employee's totals are worked out again;
    ''' with the ASCII file output on, it is written to the output file, and to the database only
    ''' when that is ticked too. A record that cannot be stored is kept in Vetro\FailedTrans.TPD.
    ''' It runs on the clock server's thread, so it throws nothing.
    ''' </summary>
    Public Sub RecordVetroTransaction(ByVal Msg As String)
        Dim idxProfile As Double
        Try
            Dim fields() As String = Msg.Substring(3).Split(","c)
            Dim status As Integer = CInt(fields(0))
            Dim punch As Date = CDate(fields(2) & " " & fields(3))
            Dim profile As DataRow = New dsTransCalcTableAdapters.tblProfileTableAdapter().GetDataByUserID(CInt(fields(1))).Rows(0)
            Dim procType As Integer = If(status = 0 Or status = 2, TPRoundingType.Out, TPRoundingType.In)
            Dim stationName As String = ""
            For x As Integer = 0 To Vetro.GetUpperBound(0)
                If Vetro(x).Visible AndAlso Vetro(x).IPAddress = VetroUDP.EP.Address.ToString Then stationName = Vetro(x).LogicalName
            Next

            If tpAsciiFile.Enabled Then
                File.AppendAllText(Path.Combine(tpAsciiFile.FileLocation, "VetroTransactions.txt"), _
                                   status & "," & fields(1) & "," & Format(punch, "yyyy-MM-dd,HH:mm") & "," & stationName & vbCrLf)
                If Not tpAsciiFile.tpDatabaseEnabled Then Exit Sub
            End If

            Dim ds As New dsTransCalc
            Dim row As DataRow = ds.tblTransactions.NewRow
            Dim shiftRow As DataRow = New dsTransCalcTableAdapters.tblShiftTableAdapter().GetDataByIdx(profile("ptrShift")).Rows(0)
            Dim companies As New dsTransCalcTableAdapters.tblCompanyTableAdapter
            idxProfile = CDbl(profile("idxProfile"))
            row("idxTransaction") = TPGENPRIMARYKEY()
            row("Status") = If(procType = TPRoundingType.Out, TPStatus.ClockOut, TPStatus.ClockIn)
            row("TransType") = If(status = 2 Or status = 3, TPTransTypeValue.iButton, TPTransTypeValue.Keypad)
            row("TransDate") = punch
            row("Note") = ""
            row("ptrAccessUser") = tpLogin.IdxUser
            For Each column As String In New String() {"ptrLocation", "ptrShift", "ptrCompany", "ptrDepartment"}
                row(column) = profile(column)
            Next
            row("ptrProfile") = idxProfile
            For Each column As String In New String() {"TransTotal", "DailyTotal", "WeekTotal", "RunningTotal", "AutoLunchValue"}
                row(column) = TP_TotalValues.Dash
            Next
            For Each column As String In New String() {"DollarAmount", "TimeAmount", "OT1Total", "OT2Total", "OT3Total", "RegularTime", "RegularTotal", "OT1", "OT2", "OT3"}
                row(column) = 0
            Next
            row("ModifiedDate") = Date.Now
            row("Inserted") = False
            row("StationName") = stationName
            row("Snapped") = False
            row("CalcAsTransDate") = punch
            If CBool(profile("SnapToEnable")) Then row("CalcAsTransDate") = TPResolveSnapTo2(procType, punch, row("Snapped"), shiftRow)
            row("CalcAsTransDate") = TPRound(row("CalcAsTransDate"), procType, CInt(companies.GetRoundingType(profile("ptrCompany"))), CInt(companies.GetRoundingMinutes(profile("ptrCompany"))))
            tpOntime_Values = TPResolveOnTime2(procType, punch, shiftRow)
            row("OnTimeStatus") = tpOntime_Values.OnTime_Value
            row("OnTimeAmount") = tpOntime_Values.OnTime_Amount
            ds.tblTransactions.Rows.Add(row)
            Dim adapter As New dsTransCalcTableAdapters.tblTransactionsTableAdapter
            adapter.Update(ds.tblTransactions)
        Catch
            Try
                Directory.CreateDirectory(TPDataPath.Root & "\Vetro")
                File.AppendAllText(TPDataPath.Root & "\Vetro\FailedTrans.TPD", Msg & vbCrLf)
            Catch
            End Try
            Exit Sub
        End Try

        ' The punch is stored; totals that fail to work out are worked out again with the next one.
        Try
            tpCalcProfile(idxProfile)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A user record from the clock ("74:", fields 3 and 4: user ID and 16-character iButton)
    ''' gives the employee's profile the clock's iButton, as a USB setup file does. It runs on the
    ''' clock server's thread, so it throws nothing.
    ''' </summary>
    Public Sub UpdateEmployeeSetup(ByVal UserID As String, ByVal iButton As String)
        Try
            Dim profiles As New dsTransCalcTableAdapters.tblProfileTableAdapter
            Dim profile As DataRow = profiles.GetDataByUserID(CInt(UserID)).Rows(0)
            iButton = iButton.Trim
            If iButton.Length >= 16 AndAlso profile("iButtonCS").ToString & profile("iButton").ToString & profile("iButtonFamily").ToString <> iButton Then
                profiles.SetiButtonByIdx(iButton.Substring(0, 2), iButton.Substring(2, 12), iButton.Substring(14, 2), "Black", profile("idxProfile"))
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A licence check. This program holds no serial-number scheme, so no serial number is valid
    ''' here; the evaluation serial "Eval" is let through by GetSystemInformation itself.
    ''' </summary>
    Public Function tpValidateSerialNumber(ByVal SN As String) As String
        Return "Invalid"
    End Function

End Module
