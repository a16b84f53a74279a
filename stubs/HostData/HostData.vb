' STAND-IN for the time-and-attendance program that the Vetro Data Manager is an add-on to. That
' program is not rebuilt. This does what it would have done before the Data Manager starts: it
' makes a data folder holding tpData.mdb and tpNetwork.mdb from the schemas that ship with the
' Data Manager, fills in a company, a shift, a holiday set, a few employee profiles and the system
' row (serial number "Eval", the evaluation serial the Data Manager itself accepts), and registers
' the folder where the Data Manager looks for it:
' HKCU\Software\ZalvaRex Corporation\Time and Attendance IV\DataPath\, value "0".
Imports Mono.Data.Sqlite

Public Module HostData

    Public Function Main(ByVal args() As String) As Integer
        If args.Length <> 1 Then
            Console.Error.WriteLine("usage: mono HostData.exe <data folder>")
            Return 2
        End If
        Dim root As String = CreateDataFolder(args(0))
        RegisterDataPath(root)
        Console.WriteLine("Data folder " & root & " made and registered.")
        Return 0
    End Function

    ''' <summary>
    ''' Makes the data folder anew and returns its path, ending with a separator as the Data
    ''' Manager expects of its data root.
    ''' </summary>
    Public Function CreateDataFolder(ByVal folder As String) As String
        Dim root As String = IO.Path.GetFullPath(folder).TrimEnd("/"c) & "/"
        Dim schemas As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database")
        IO.Directory.CreateDirectory(root)
        For Each name As String In New String() {"tpData", "tpNetwork"}
            IO.File.Delete(root & name & ".mdb")
            Run(root & name & ".mdb", IO.File.ReadAllText(IO.Path.Combine(schemas, name & ".sql")))
        Next

        Dim db As String = root & "tpData.mdb"
        Dim day As New Date(1899, 12, 30)
        Run(db, "UPDATE tblSystem SET SerialNumber = ?, FirstName = ?, LastName = ?, Company = ?, Address1 = ?, Address2 = ?, City = ?, State = ?, PostalCode = ?, Country = ?, Email = ?, Phone = ?, RegistrationDate = ? WHERE idxSystem = 1", _
            "Eval", "Pat", "Lee", "Acme Manufacturing", "1 Main Street", "", "Springfield", "IL", "62701", "USA", "pat@example.com", "555-0100", New Date(2026, 1, 5))
        Run(db, "INSERT INTO tblCompany (idxCompany, NameCompany, RoundingType, RoundingMinutes, PayCycle, Rate1DayEnable, Rate1DayHours, Rate1WeekEnable, Rate1WeekHours) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)", _
            1, "Acme Manufacturing", 0, 0, "Weekly", True, 480, True, 2400)
        Run(db, "INSERT INTO tblShift (idxShift, EnableMon, BeginMon, EndMon, LunchBeginMon, LunchEndMon, EnableTue, BeginTue, EndTue, LunchBeginTue, LunchEndTue, EnableWed, BeginWed, EndWed, LunchBeginWed, LunchEndWed, EnableThu, BeginThu, EndThu, LunchBeginThu, LunchEndThu, EnableFri, BeginFri, EndFri, LunchBeginFri, LunchEndFri, EnableLunches, BreakTime, EnableIgnore, AutoLunch, AutoLunchTime) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", _
            1, True, day.AddHours(8), day.AddHours(17), day.AddHours(12), day.AddHours(12.5), True, day.AddHours(8), day.AddHours(17), day.AddHours(12), day.AddHours(12.5), _
            True, day.AddHours(8), day.AddHours(17), day.AddHours(12), day.AddHours(12.5), True, day.AddHours(8), day.AddHours(17), day.AddHours(12), day.AddHours(12.5), _
            True, day.AddHours(8), day.AddHours(17), day.AddHours(12), day.AddHours(12.5), True, 15, True, True, 30)
        Run(db, "INSERT INTO tblHolidays (idxHoliday, HolidayDates) VALUES (?, ?)", 1, "2026-12-25;2027-01-01")
        Dim profiles(,) As Object = {{1, 1, "Ann Baker", "01", "0000012A3B4C", "E5", True}, _
                                     {2, 2, "Carl Diaz", "01", "0000012A3B4D", "E5", True}, _
                                     {3, 7, "Eve Frank", "", "", "", False}}
        For i As Integer = 0 To profiles.GetUpperBound(0)
            Run(db, "INSERT INTO tblProfile (idxProfile, UserID, NameDisplay, iButtonCS, iButton, iButtonFamily, IDEnable, Active, ptrCompany, ptrShift, ptrHoliday, ptrLocation, ptrDepartment, WeekDefinition, TimePeriod, DayBoundary) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", _
                profiles(i, 0), profiles(i, 1), profiles(i, 2), profiles(i, 3), profiles(i, 4), profiles(i, 5), profiles(i, 6), True, 1, 1, 1, 1, 1, 0, day, day)
        Next
        Return root
    End Function

    Public Sub RegisterDataPath(ByVal root As String)
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\ZalvaRex Corporation\Time and Attendance IV\DataPath\")
            key.SetValue("0", root)
        End Using
    End Sub

    Public Sub Run(ByVal file As String, ByVal sql As String, ByVal ParamArray values() As Object)
        Using connection As New SqliteConnection("Data Source=" & file), command As New SqliteCommand(sql, connection)
            For Each value As Object In values
                command.Parameters.Add(New SqliteParameter() With {.Value = value})
            Next
            connection.Open()
            command.ExecuteNonQuery()
        End Using
    End Sub

End Module
