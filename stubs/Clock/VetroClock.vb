' STAND-IN for one Vetro 4520 time clock. The clock is a device and is not rebuilt: this answers
' the Vetro Data Manager's UDP messages from its own state (a folder), so the program's network
' jobs run end to end on this machine. It listens on its own loopback address (127.0.0.2,
' 127.0.0.3 ...), port 30304 for commands and 30303 for the search for clocks, and answers to the
' sender. A punch made at the clock is kept and sent on when the program asks for it.
'
'   mono VetroClock.exe <address> <6-digit serial> <state folder>
'   then, on its input:  punch <user> in|out [ibutton] [date and time]   usb <drive folder>
'                        show   quit
'
' State folder: clock.txt (Name=, Company=, Password=, ... one setting a line), users.txt (one
' user a line: enable,user ID,iButton,name) and punches.txt (one punch a line: status,user ID,
' yyyy-MM-dd,HH:mm,sent). A punch goes to the program as "71:" followed by status, user ID, date
' and time, the fields of a USB punch line: 0 keypad out, 1 keypad in, 2 iButton out, 3 iButton in.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class Clock
    Implements IDisposable

    Public ReadOnly Address As IPAddress
    Public ReadOnly Serial As String
    Public ReadOnly Folder As String
    Public Settings As New Dictionary(Of String, String)
    Public Users As New List(Of String)
    Public Punches As New List(Of String)
    ' The program's last 40: answer, the employee's hours.
    Public LastHours As String

    Private commands, search As UdpClient
    Private program As New IPEndPoint(IPAddress.Loopback, 30304)
    Private ReadOnly acknowledged As New AutoResetEvent(False)
    Private ReadOnly gate As New Object

    Public Sub New(ByVal address As String, ByVal serial As String, ByVal folder As String)
        Me.Address = IPAddress.Parse(address)
        Me.Serial = serial
        Me.Folder = folder
        IO.Directory.CreateDirectory(folder)
        For Each line As String In ReadLines("clock.txt")
            Settings(line.Split("="c)(0)) = line.Substring(line.IndexOf("="c) + 1)
        Next
        For Each pair As String() In {New String() {"Name", "Vetro Clock"}, New String() {"Company", ""}, New String() {"Password", "123456"},
                                      New String() {"IP", address}, New String() {"Mask", "255.0.0.0"}, New String() {"DHCP", "Off"},
                                      New String() {"MAC", "00-0A-35-00-" & serial.Substring(2, 2) & "-" & serial.Substring(4, 2)},
                                      New String() {"Made", "2010-01-01 12:00"}, New String() {"Firmware", "0219"}}
            If Not Settings.ContainsKey(pair(0)) Then Settings(pair(0)) = pair(1)
        Next
        Users.AddRange(ReadLines("users.txt"))
        Punches.AddRange(ReadLines("punches.txt"))
    End Sub

    Private Function ReadLines(ByVal name As String) As String()
        Dim file As String = IO.Path.Combine(Folder, name)
        Return If(IO.File.Exists(file), IO.File.ReadAllLines(file), New String() {})
    End Function

    Public Sub Save()
        SyncLock gate
            IO.File.WriteAllLines(IO.Path.Combine(Folder, "clock.txt"), Settings.Select(Function(s) s.Key & "=" & s.Value))
            IO.File.WriteAllLines(IO.Path.Combine(Folder, "users.txt"), Users)
            IO.File.WriteAllLines(IO.Path.Combine(Folder, "punches.txt"), Punches)
        End SyncLock
    End Sub

    ''' <summary>Both sockets share their ports with the program's, which binds every address.</summary>
    Private Function Bind(ByVal port As Integer) As UdpClient
        Dim client As New UdpClient(AddressFamily.InterNetwork)
        client.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        client.Client.Bind(New IPEndPoint(Address, port))
        Return client
    End Function

    Public Sub Start()
        commands = Bind(30304)
        search = Bind(30303)
        For Each work As ThreadStart In New ThreadStart() {AddressOf Listen, AddressOf AnswerSearch}
            Dim thread As New Thread(work) With {.IsBackground = True}
            thread.Start()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        commands?.Close()
        search?.Close()
    End Sub

    Private Sub Send(ByVal message As String, ByVal target As IPEndPoint)
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(message)
        commands.Send(bytes, bytes.Length, target)
    End Sub

    Private Sub AnswerSearch()
        Try
            Do
                Dim sender As New IPEndPoint(IPAddress.Any, 0)
                If Encoding.ASCII.GetString(search.Receive(sender)).StartsWith("Discovery") Then
                    Send("VETRO+" & Settings("MAC") & "+4520-" & Serial & "+" & Settings("Name") & "+" & Settings("Made") & "+" & Settings("Firmware").Insert(2, "."), sender)
                End If
            Loop
        Catch ex As ObjectDisposedException
        Catch ex As SocketException
        End Try
    End Sub

    Private Sub Listen()
        Try
            Do
                Dim sender As New IPEndPoint(IPAddress.Any, 0)
                Dim message As String = Encoding.ASCII.GetString(commands.Receive(sender))
                program = sender
                Dim reply As String = Answer(message)
                If reply IsNot Nothing Then Send(reply, sender)
            Loop
        Catch ex As ObjectDisposedException
        Catch ex As SocketException
        End Try
    End Sub

    ''' <summary>The clock's answer to one message from the program, or Nothing.</summary>
    Private Function Answer(ByVal message As String) As String
        Dim code As String = Left(message, 3)
        Dim text As String = Mid(message, 4)
        SyncLock gate
            Select Case code
                Case "03:"
                    Settings("DateTime") = text
                Case "24:"
                    Settings("Name") = text.Trim
                Case "27:"
                    Settings("Password") = text.Trim
                Case "43:"
                    ' start+count+ then one user a field: enable,ID,iButton,"name"
                    Dim fields() As String = text.Split("+"c)
                    If fields(0) = "000" Then Users.Clear()
                    For i As Integer = 2 To fields.Length - 1
                        If fields(i) = "" Then Continue For
                        Dim user() As String = fields(i).Split(New Char() {","c}, 4)
                        Users.Add(user(0) & "," & user(1) & "," & user(2) & "," & user(3).Trim(""""c).Trim)
                    Next
                Case "44:"
                    ' time+name+company+password+12-hour flag
                    Dim fields() As String = text.Split("+"c)
                    Settings("DateTime") = fields(0)
                    Settings("Name") = fields(1).Trim
                    Settings("Company") = fields(2).Trim
                    Settings("Password") = fields(3).Trim
                Case "45:"
                    Return "72:" & Settings("Firmware") & "+0+" & Settings("Name") & "+" & Settings("Company") & "+" & Settings("Password") & "+4520-" & Serial & "+" &
                           Settings("Made") & "+" & Settings("Firmware") & "+" & Settings("DHCP") & "+" & Settings("IP") & "+" & Settings("Mask")
                Case "46:"
                    Return "73:+" & Punches.Where(Function(p) p.EndsWith(",0")).Count
                Case "42:"
                    Dim sending As New Thread(AddressOf SendNewPunches) With {.IsBackground = True}
                    sending.Start()
                    Return Nothing
                Case "41:"
                    acknowledged.Set()
                    Return Nothing
                Case "47:"
                    MarkLastNew(CInt(text))
                Case "49:"
                    Return "75:+USERS+" & Users.Count
                Case "48:"
                    Dim user() As String = Users(CInt(text)).Split(New Char() {","c}, 4)
                    Thread.Sleep(200)
                    Return "74:" & text & "+" & user(0) & "+" & user(3) & "+" & user(1) & "+" & user(2)
                Case "40:"
                    LastHours = text
                    Console.WriteLine(text)
                    Return Nothing
                Case Else
                    Return Nothing
            End Select
        End SyncLock
        Save()
        Return "80:"
    End Function

    ' A punch line ends ",0" while new and ",1" once sent.
    Private Sub MarkSent(ByVal i As Integer)
        Punches(i) = Left(Punches(i), Punches(i).Length - 1) & "1"
    End Sub

    ' 47: the last count punches are sent again as new.
    Private Sub MarkLastNew(ByVal count As Integer)
        For i As Integer = Math.Max(0, Punches.Count - count) To Punches.Count - 1
            Punches(i) = Left(Punches(i), Punches(i).Length - 1) & "0"
        Next
    End Sub

    ''' <summary>Each new punch as a 71: record, the next one only after the program's 41:.</summary>
    Private Sub SendNewPunches()
        For i As Integer = 0 To Punches.Count - 1
            If Not Punches(i).EndsWith(",0") Then Continue For
            Thread.Sleep(200)
            acknowledged.Reset()
            Send("71:" & Left(Punches(i), Punches(i).Length - 2), program)
            If Not acknowledged.WaitOne(10000) Then Exit For
            SyncLock gate
                MarkSent(i)
            End SyncLock
            Save()
        Next
    End Sub

    ''' <summary>
    ''' An employee's keypad or iButton entry: the punch is kept as new, and the clock asks the
    ''' program for the employee's hours (70:); the 40: answer is shown.
    ''' </summary>
    Public Sub Punch(ByVal userID As Integer, ByVal clockIn As Boolean, ByVal iButton As Boolean, ByVal at As Date)
        Dim status As Integer = If(clockIn, 1, 0) + If(iButton, 2, 0)
        SyncLock gate
            Punches.Add(status & "," & userID.ToString("0000") & "," & Format(at, "yyyy-MM-dd,HH:mm") & ",0")
        End SyncLock
        Save()
        Send("70:" & userID.ToString("0000"), program)
    End Sub

    ''' <summary>
    ''' The clock's USB menu, "Read USB Drive": it takes the files the program left for it on the
    ''' drive (employees V&lt;serial&gt;.TPS, settings V&lt;serial&gt;.TPI, or V000000.TPS/.TPI for a
    ''' new station) into its state and removes them, then writes its identity (V&lt;serial&gt;A.TPI),
    ''' its users (V&lt;serial&gt;A.TPS) and its new punches (V&lt;serial&gt;A.TPD), CRLF lines.
    ''' </summary>
    Public Sub Usb(ByVal drive As String)
        SyncLock gate
            For Each name As String In New String() {"V000000.TPS", "V" & Serial & ".TPS"}
                Dim file As String = IO.Path.Combine(drive, name)
                If Not IO.File.Exists(file) Then Continue For
                Users.Clear()
                For Each line As String In IO.File.ReadAllLines(file)
                    Dim user() As String = line.Split(New Char() {","c}, 4)
                    If user.Length = 4 Then Users.Add(user(0) & "," & user(1) & "," & user(2) & "," & user(3).Trim.Trim(""""c).Trim)
                Next
                IO.File.Delete(file)
            Next
            For Each name As String In New String() {"V000000.TPI", "V" & Serial & ".TPI"}
                Dim file As String = IO.Path.Combine(drive, name)
                If Not IO.File.Exists(file) Then Continue For
                For Each line As String In IO.File.ReadAllLines(file)
                    Dim value As String = Mid(line, 4).Trim
                    Select Case Left(line, 3)
                        Case "22:" : Settings("Made") = Date.ParseExact(value, "yyyyMMddHHmm", Nothing).ToString("yyyy-MM-dd HH:mm")
                        Case "24:" : Settings("Name") = value
                        Case "25:" : Settings("Company") = value
                        Case "27:" : Settings("Password") = value
                        Case "28:" : Settings("IP") = value
                        Case "29:" : Settings("Mask") = value
                        Case "31:" : Settings("DHCP") = If(value = "Y", "On", "Off")
                        Case "47:" : MarkLastNew(CInt(value))
                    End Select
                Next
                IO.File.Delete(file)
            Next

            Dim made As String = Date.Parse(Settings("Made")).ToString("yyyyMMddHHmm")
            IO.File.WriteAllText(IO.Path.Combine(drive, "V" & Serial & "A.TPI"),
                                 String.Join(vbCrLf, {"50:" & Settings("MAC"), "51:4520" & Serial, "52:" & made, "53:" & Settings("Firmware"), "54:" & Settings("Name"),
                                                     "55:" & Settings("Company"), "56:", "57:" & Settings("Password")}) & vbCrLf)
            IO.File.WriteAllText(IO.Path.Combine(drive, "V" & Serial & "A.TPS"),
                                 String.Concat(Users.Select(Function(u) String.Join(",", u.Split(New Char() {","c}, 4).Take(3)) & ",""" & u.Split(New Char() {","c}, 4)(3) & """" & vbCrLf)))
            Dim sending As New List(Of String)
            For i As Integer = 0 To Punches.Count - 1
                If Not Punches(i).EndsWith(",0") Then Continue For
                sending.Add(Left(Punches(i), Punches(i).Length - 2) & vbCrLf)
                MarkSent(i)
            Next
            If sending.Count > 0 Then IO.File.WriteAllText(IO.Path.Combine(drive, "V" & Serial & "A.TPD"), String.Concat(sending))
        End SyncLock
        Save()
    End Sub

End Class

Public Module VetroClock

    Public Sub Main(ByVal args() As String)
        If args.Length <> 3 Then
            Console.Error.WriteLine("usage: mono VetroClock.exe <address> <6-digit serial> <state folder>")
            Environment.Exit(2)
        End If
        Using clock As New Clock(args(0), args(1), args(2))
            clock.Start()
            Console.WriteLine("Vetro 4520-" & clock.Serial & " on " & clock.Address.ToString)
            Do
                Dim line As String = Console.ReadLine()
                If line Is Nothing OrElse line = "quit" Then Exit Do
                Dim words() As String = line.Split(" "c)
                Select Case words(0)
                    Case "punch"
                        Dim at As String = String.Join(" ", words.Skip(3).Where(Function(w) w <> "ibutton"))
                        clock.Punch(CInt(words(1)), words(2) = "in", words.Contains("ibutton"), If(at = "", Now, Date.Parse(at)))
                    Case "usb"
                        clock.Usb(words(1))
                        Console.WriteLine("USB drive read and written.")
                    Case "show"
                        Console.WriteLine(String.Join(Environment.NewLine, clock.Settings.Select(Function(s) s.Key & "=" & s.Value).Concat(clock.Users).Concat(clock.Punches)))
                    Case Else
                        Console.WriteLine("commands: punch <user> in|out [ibutton] [date and time], usb <drive folder>, show, quit")
                End Select
            Loop
        End Using
    End Sub

End Module
