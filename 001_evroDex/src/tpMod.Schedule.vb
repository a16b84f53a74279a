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


    ''' <summary>
    ''' The total is in minutes, not hours: a 08:00 to 17:00 day with a 12:00 to 12:30 lunch adds
    ''' 540 - 30 = 510 for each matching date in the range.
    ''' </summary>
    Public Function tpDetermineHoursFromSchedule(ByVal idxShift As Double, ByVal BDate As Date, ByVal EDate As Date) As Integer

        Dim dsTransCalc As New dsTransCalc
        Dim dt As DataTable
        Dim rw As DataRow = Nothing
        Dim tpHoursFromSchedule As Integer = 0
        ' Slots 0 to 6 follow DayOfWeek numbering, with Sunday at 0 and Saturday at 6; slot 7 is
        ' never set or read.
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

        ' Needs at least one shift row for idxShift, or indexing row 0 throws.
        rw = dt.Rows(0)
        With rw
            If CBool(.Item("EnableMon")) = True Then
                tpDaysOfWeek(1) = DateDiff(DateInterval.Minute, CDate(.Item("BeginMon")), .Item("EndMon"))
                ' Lunch is deducted only on enabled days, so a disabled day stays at 0 even when
                ' EnableLunches is set.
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
        ' Both ends of the range count, so Monday to Friday gives idxEnd 4 and five passes; if
        ' EDate is before BDate the loop does not run and the result is 0.
        idxEnd = DateDiff(DateInterval.Day, BDate, EDate)
        For idxStart = 0 To idxEnd
            tmpDate = CDate(DateAdd(DateInterval.Day, idxStart, BDate))
            idxDayOfWeek = CInt(tmpDate.DayOfWeek)
            tpHoursFromSchedule = tpHoursFromSchedule + tpDaysOfWeek(idxDayOfWeek)
        Next

        Return tpHoursFromSchedule

    End Function

End Module

Module tpRegistryMod

    Public TPDataPath As TPDataPath_Rec

    Public Declare Function WNetGetConnection Lib "mpr.dll" Alias "WNetGetConnectionA" (ByVal lpszLocalName As String, ByVal lpszRemoteName As String, ByRef cbRemoteName As Integer) As Integer

    '*******************************************************************
    'Convert OLEDB connection string to alternate datapath/database.
    '   Modified Jet connection string to access additional data-path 
    '   parameters.
    '*******************************************************************
    Public Function TPChangeDatabaseDataSource(ByVal constring As String, ByVal newdatapath As String) As String
        Dim ojmlepe As String = "Provider=Microsoft.Jet.OLEDB.4.0;" _
                                & "Data Source=" & newdatapath & ";" _
                                & "Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        Return ojmlepe
    End Function

    Public Sub TPGetRegistryEntries()

        ' The keys must exist before TPGetDataPath reads them; End stops the whole application on
        ' failure.
        If Not CreateRegistryPathKeys("Software\ZalvaRex Corporation\Time and Attendance IV", "CurrentUser") Then
            MsgBox("Error creating 'CurrentUser' Registry keys.   Check the registry permissions for this login.", MsgBoxStyle.Critical)
            End
        End If

        If Not TPGetDataPath() Then
            MsgBox("Error creating or retrieving datapath from 'CurrentUser' Registry keys.   Check the registry permissions for this login.", MsgBoxStyle.Critical)
            End
        End If

    End Sub

    Public Function CreateRegistryPathKeys(ByVal RegPath As String, ByVal RegType As String) As Boolean

        Dim objLastPath As String
        Dim TmpStr() As String
        Dim TmpStr2 As String
        Dim x As Integer
        Dim TmpKey As Microsoft.Win32.RegistryKey

        TmpKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("", True)
        If RegType = "CurrentUser" Then
            TmpStr = RegPath.Split(CChar("\"))
            TmpStr2 = ""
            objLastPath = ""
            ' Walks the path one segment at a time and creates each missing key under its parent,
            ' held in objLastPath.
            For x = 0 To TmpStr.GetUpperBound(0)
                ' Empty segments are skipped, so a leading, trailing or doubled backslash does no
                ' harm.
                If TmpStr(x) <> "" Then
                    TmpStr2 = TmpStr2 & TmpStr(x)
                    ' "Software" always exists under HKEY_CURRENT_USER, so it is never created.
                    If TmpStr2 <> "Software" Then
                        If TmpKey IsNot Nothing Then TmpKey.Close()
                        TmpKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(TmpStr2, True)
                        If TmpKey Is Nothing Then
                            TmpKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(objLastPath, True)
                            TmpKey.CreateSubKey(TmpStr(x)).Close()
                        End If
                    End If
                    objLastPath = TmpStr2
                    TmpStr2 = TmpStr2 & "\"
                End If
            Next
            TmpKey.Close()
            Return True
        End If

        ' Any RegType other than "CurrentUser" ends up here; Nothing as Boolean is False.
        Return (Nothing)

    End Function

    Public Function TPGetDataPath() As Boolean

        Dim tmpKey As Microsoft.Win32.RegistryKey

        Dim RegPath As String = "Software\ZalvaRex Corporation\Time and Attendance IV\DataPath\"
        Dim rtn As Integer
        Dim MaxLen As Integer
        Dim RemoteName As String

        If Not CreateRegistryPathKeys(RegPath, "CurrentUser") Then
            Return False
        End If
        tmpKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegPath, True)
        If tmpKey Is Nothing Then
            Return False
        End If

        With TPDataPath
            ' Values named "0" to "9" fill Root to Root9; a missing value reads as "".
            .Root = CStr(tmpKey.GetValue("0", ""))
            .Root1 = CStr(tmpKey.GetValue("1", ""))
            .Root2 = CStr(tmpKey.GetValue("2", ""))
            .Root3 = CStr(tmpKey.GetValue("3", ""))
            .Root4 = CStr(tmpKey.GetValue("4", ""))
            .Root5 = CStr(tmpKey.GetValue("5", ""))
            .Root6 = CStr(tmpKey.GetValue("6", ""))
            .Root7 = CStr(tmpKey.GetValue("7", ""))
            .Root8 = CStr(tmpKey.GetValue("8", ""))
            .Root9 = CStr(tmpKey.GetValue("9", ""))
            ' With no value "0", the lookup of drive and UNC is skipped and the call still counts
            ' as success with blank fields.
            If .Root = "" Then
                .Database = ""
                .Drive = ""
                .Root = ""
                .UNC = ""
                tmpKey.Close()
                Return True
            End If
        End With

        tmpKey.Close()

        RemoteName = New String(CChar(" "), 260)
        MaxLen = 260

        With TPDataPath
            ' A root of "X:\Data\" gives "X:\" from GetPathRoot and then "X:", the form
            ' WNetGetConnection takes.
            .Drive = System.IO.Path.GetPathRoot(.Root).Replace("\", "")
            ' The buffer and MaxLen are both 260 characters; when the drive is not a mapped
            ' network drive the buffer stays blanks and UNC ends up empty.
            rtn = WNetGetConnection(.Drive, RemoteName, MaxLen)
            RemoteName = Trim(RemoteName)
            RemoteName = TPTrimNull(RemoteName)
            .UNC = RemoteName
            ' Root must end with a separator: "X:\Data\" gives "X:\Data\tpData.mdb".
            .Database = .Root & "tpData.mdb"
        End With

        Return True

    End Function

    Public Function TPTrimNull(ByVal inStr As String) As String
        inStr = Trim(inStr)
        ' Removes CR, LF and the terminating null anywhere in the string, not only at the ends.
        inStr = inStr.Replace(Chr(0), "")
        inStr = inStr.Replace(Chr(13) & Chr(10), "")
        inStr = inStr.Replace(Chr(13), "")
        inStr = inStr.Replace(Chr(10), "")
        Return inStr
    End Function

    Public Structure TPDataPath_Rec
        Dim Drive As String
        Dim Root As String
        Dim UNC As String
        Dim Database As String
        Dim Root1 As String
        Dim Root2 As String
        Dim Root3 As String
        Dim Root4 As String
        Dim Root5 As String
        Dim Root6 As String
        Dim Root7 As String
        Dim Root8 As String
        Dim Root9 As String
        'Export Path Current Pay Period Results 
        Dim currentPayPeriod As Boolean
    End Structure
End Module

Module tpUtilityMod

    Public Function Trim_CRLF(ByVal StrIn As String) As String

        If StrIn <> "" Then
            StrIn = StrIn.Replace(Chr(10), "")
            StrIn = StrIn.Replace(Chr(13), "")
        End If
        Return StrIn

    End Function

    Public Function tpWriteFile(ByVal FileName As String, ByVal fc() As String) As Boolean

        Dim objWriter As System.IO.StreamWriter
        Dim ltr As String

        tpWriteFile = True
        ' False overwrites any existing file; Encoding.Default is the system ANSI code page.
        objWriter = New System.IO.StreamWriter(FileName, False, System.Text.Encoding.Default)
        objWriter.NewLine = vbCrLf
        Try
            For x As Integer = 0 To fc.GetUpperBound(0)
                ltr = Trim_CRLF(fc(x))
                ' Line breaks inside an element are removed so each element becomes one line;
                ' elements left empty are not written.
                If ltr <> "" Then objWriter.WriteLine(Trim_CRLF(fc(x)))
            Next
            objWriter.Close()
        Catch ex As Exception
            tpWriteFile = False
        End Try
    End Function

    Public Function tpReadFile(ByVal FileName As String) As String

        Try
            ' The same code page that tpWriteFile writes in.
            Dim reader As New StreamReader(FileName, System.Text.Encoding.Default)
            Try
                tpReadFile = reader.ReadToEnd()
                reader.Close()
            Catch
                reader.Close()
                MsgBox("Error Reading: " & FileName, MsgBoxStyle.Critical)
                tpReadFile = ""
            End Try
        Catch ex As Exception
            ' Returns "" when the file cannot be opened; a message is shown only when reading
            ' fails after opening.
            tpReadFile = ""
        End Try
    End Function

    Public Function FormatIPAddress(IPAddress As String) As String
        Dim MStr() As String
        MStr = IPAddress.Split(CChar("."))
        ' Exactly four parts are required, otherwise the all-zero address is returned.
        If MStr.GetUpperBound(0) = 3 Then
            Return MStr(0).PadLeft(3, CChar("0")) & "." & _
                    MStr(1).PadLeft(3, CChar("0")) & "." & _
                    MStr(2).PadLeft(3, CChar("0")) & "." & _
                    MStr(3).PadLeft(3, CChar("0"))
        Else
            Return "000.000.000.000"
        End If

    End Function

    Public Function TPGetAppPath() As Boolean

        Dim objCurAssembly As Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim objAssemName As System.Reflection.AssemblyName = objCurAssembly.GetName()

        tpAppPath.AppName = objAssemName.Name
        ' Minor and Revision are joined with no dot: 2, 1, 3 and build 45 give "2.13  Build: 45".
        tpAppPath.AppVersion = objAssemName.Version.Major & "." & objAssemName.Version.Minor & objAssemName.Version.Revision & "  Build: " & objAssemName.Version.Build
        tpAppPath.Root = System.IO.Path.GetDirectoryName(objCurAssembly.Location)

    End Function

End Module
