' Runs a wizard step that waits for a setup drive, writes a new station's setup records and an
' employee list onto it, then waits for the station's reply file and registers that station in the
' network database. A timer polls the logical drives on every tick. The first time a drive with
' the marker file appears, CreateNewStationFile builds Records from VetroNew, the records are
' written to V000000.TPI, and tpWriteEmployeeSetupFile writes V000000.TPS. Later ticks look for a
' V******A.TPI file, which tpReadStationFile parses into VetroNew, registers and deletes.
' Complete_F and Done_F keep each phase from running twice, and WndProc answers the registered
' AutoPlay-cancel message.
Imports System.IO

Public Class WizNewStationSteps
    ''' <summary>
    ''' Holds the records built by CreateNewStationFile, only until tmrDrive_Tick writes them out
    ''' and sets this to Nothing.
    ''' </summary>
    Dim Records() As String
#Region "Variables"
    ''' <summary>
    ''' Complete_F turns True once the setup files are written, which switches later ticks to
    ''' waiting for the reply file. Done_F turns True once that reply has been read, so the station
    ''' is registered only once.
    ''' </summary>
    Dim Complete_F As Boolean = False
    Dim Done_F As Boolean = False

    ''' <summary>
    ''' A drive root as returned by Directory.GetLogicalDrives, such as "E:\", so file names are
    ''' appended straight onto it; "" means no setup drive was found.
    ''' </summary>
    Dim DriveLetter As String = ""

    ''' <summary>
    ''' Set by the Load handler to the ID returned by RegisterWindowMessage, and compared against
    ''' every incoming message in WndProc.
    ''' </summary>
    Dim g_QueryCanceLAutoPlay As UInt32 = 0

    Private Declare Unicode Function RegisterWindowMessage Lib "user32.dll" (ByVal lpString As String) As UInt32

#End Region

    ' Process the registered message ID
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        'If g_QueryCanceLAutoPlay is 0 then registration failed
        If m.Msg = g_QueryCanceLAutoPlay Then
            'Set the result to 1 to tell the system the application is handling AutoPlay
            m.Result = CType(1, IntPtr)
        Else
            ' Every other message gets the form's normal handling.
            MyBase.WndProc(m)
        End If
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Re-scans the drives on every tick, so removing or inserting the drive is noticed. Complete_F
    ''' and Done_F pick the phase: write the setup files, then wait for the reply file, then do
    ''' nothing more.
    ''' </summary>
    Private Sub tmrDrive_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDrive.Tick

        DriveLetter = tpGetVetroDrive()

        If Not Complete_F Then

            If DriveLetter <> "" Then
                lblDriveText.Visible = True
                lblDrive.Visible = True

                lblDrive.Text = DriveLetter
                lblChk1.Visible = True

                ' Records must be filled before tpWriteFile uses them. Complete_F is set before
                ' the files are written, so a later tick never rebuilds them.
                CreateNewStationFile()
                Complete_F = True
                tpWriteFile(DriveLetter & "V000000.TPI", Records)
                Records = Nothing

                ' Writes to the DriveLetter field found on this same tick.
                tpWriteEmployeeSetupFile()

            Else
                ' With no drive the step cannot move on, so Next stays disabled and the drive
                ' indicators are hidden.
                btnNext.Enabled = False
                lblDriveText.Visible = False
                lblDrive.Visible = False
                lblChk1.Visible = False
                DriveLetter = ""
            End If

        Else
            ' After the setup files are written, a tick with no drive shows lblChk2, and this
            ' handler never hides it again.
            If DriveLetter = "" Then
                lblChk2.Visible = True
            Else

                If Not Done_F Then

                    ' Dir returns only the first matching file name, without the path, or "" when
                    ' nothing matches.
                    Dim FName As String = Dir(DriveLetter & "V******A.TPI", FileAttribute.Normal)

                    If FName <> "" Then
                        Done_F = True
                        ' Reading fills VetroNew, which the labels below show. Exit is hidden, so
                        ' from here the wizard can only be left through Next.
                        tpReadStationFile()
                        gboxNewStation.Visible = True
                        lblLogicalName.Text = VetroNew.LogicalName
                        lblSerialNumber.Text = VetroNew.SerialNumber

                        lblChk3.Visible = True

                        btnNext.Enabled = True

                        btnExit.Visible = False

                    End If

                End If

            End If

        End If


        If DriveLetter.Trim <> "" Then


        End If

    End Sub


    ''' <summary>
    ''' Returns the first root, in GetLogicalDrives order, that has a file named V4520, or "" if
    ''' none does. Any exception while probing a drive, such as a drive that is not ready, is
    ''' swallowed so the scan goes on. It also assigns the DriveLetter field directly.
    ''' </summary>
    Function tpGetVetroDrive() As String
        Dim DriveString() As String

        DriveLetter = ""

        DriveString = Directory.GetLogicalDrives

        DriveLetter = ""

        For Each Drive As String In DriveString

            Try

                If File.Exists(Drive & "V4520") Then
                    ' Station Setup drive found
                    DriveLetter = Drive
                    Exit For
                End If

            Catch
            End Try

        Next

        Return DriveLetter

    End Function

    ''' <summary>
    ''' Writes one line per active tblProfile row, then a "99:Y" trailer padded to 46 characters. A
    ''' line holds the IDEnable flag, the UserID padded to four digits, the 16-character iButton,
    ''' and the display name quoted and padded to 20. For example, IDEnable True, UserID 7 and name
    ''' "Ann" give 1,0007,&lt;iButton&gt;,"Ann" followed by 17 spaces.
    ''' </summary>
    Sub tpWriteEmployeeSetupFile()
        Dim I As Integer
        Dim dt As DataTable
        Dim strID As String
        Dim strRec As String
        Dim intID As Integer
        Dim MsgResult As Integer
        Dim strNameDisplay As String
        Dim Active As Boolean
        Dim IDEnable As Boolean

        ' File.CreateText replaces any existing V000000.TPS on that drive.
        Dim FilePath As String = System.IO.Path.Combine(DriveLetter, "V000000.TPS")

        Dim F As StreamWriter = File.CreateText(FilePath)

        Dim ds_Profile As New dstpData
        Dim tableAdapter As New dstpDataTableAdapters.tblProfileTableAdapter

        ' The connection string is pointed at the database path before Fill runs.
        tableAdapter.Connection.ConnectionString = _
        TPChangeDatabaseDataSource(My.Settings.TPDataConnectionString, _
        TPDataPath.Database)

        tableAdapter.Fill(ds_Profile.tblProfile)

        dt = ds_Profile.tblProfile

        If dt.Rows.Count > 0 Then

            For I = 0 To dt.Rows.Count - 1

                With dt.Rows(I)
                    ' ------------------------------------------------
                    ' check that the UserID field is present
                    ' ------------------------------------------------

                    If IsDBNull(.Item("UserID")) Then
                        ' Answering Yes skips this employee, because the Else branch that writes
                        ' the line is not taken.
                        MsgResult = MsgBox("The User ID for employee:" & vbCrLf & vbCrLf & .Item("NameDisplay") & vbCrLf & vbCrLf & "Is invalid!" & vbCrLf & vbCrLf & "Do you want skip this employee and continue?" & vbCrLf & vbCrLf & "If you select 'No' the process will be cancelled.", vbQuestion + vbYesNo)
                        ' No leaves V000000.TPS with only the rows already written and no 99:Y
                        ' line, and the wizard is cancelled.
                        If MsgResult = MsgBoxResult.No Then
                            F.Close()
                            Me.DialogResult = Windows.Forms.DialogResult.Cancel
                            Exit Sub    ' this cancels the whole process
                        End If
                    Else
                        ' ------------------------------------------------
                        ' Read the employee's Active field
                        ' ------------------------------------------------
                        Active = dt.Rows(I).Item("Active")
                        ' Inactive employees are skipped without a prompt.
                        If Active Then
                            ' ------------------------------------------------
                            ' Read the employee's UserID field
                            ' ------------------------------------------------
                            intID = dt.Rows(I).Item("UserID")
                            strNameDisplay = dt.Rows(I).Item("NameDisplay")

                            ' ------------------------------------------------
                            ' Read the employee's iButton field
                            ' ------------------------------------------------
                            strID = dt.Rows(I).Item("iButton")


                            ' A 12-character value is wrapped with iButtonCS in front and
                            ' iButtonFamily behind; if those add two characters each, the result
                            ' is 16.
                            If strID.Length = 12 Then
                                strID = .Item("iButtonCS") & strID & .Item("iButtonFamily")
                            End If

                            ' A blank iButton is replaced with sixteen zeros, so the employee is
                            ' still written.
                            If strID.Trim = "" Then
                                strID = "0000000000000000"
                            End If

                            ' Any length other than 16 prompts the user. Yes skips the employee
                            ' through Continue For, and No closes the file and cancels.
                            If strID.Length <> 16 Then
                                MsgResult = MsgBox("The iButton Number for employee:" & vbCrLf & vbCrLf & .Item("NameDisplay") & vbCrLf & vbCrLf & "Is invalid!" & vbCrLf & vbCrLf & "Do you want skip this employee and continue?", vbQuestion + vbYesNo)
                                If MsgResult = MsgBoxResult.No Then
                                    F.Close()
                                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                                    Exit Sub    ' this cancels the whole process
                                End If
                                Continue For    ' skip this employee
                            End If

                            ' ------------------------------------------------
                            ' Read the employee's IDEnable field
                            ' ------------------------------------------------

                            IDEnable = dt.Rows(I).Item("IDEnable")
                            If IDEnable Then
                                strRec = "1"
                            Else
                                strRec = "0"
                            End If

                            ' Force the name's display field to be 20 chars
                            F.WriteLine(strRec & "," & intID.ToString.PadLeft(4, "0"c) & "," & strID & ",""" & strNameDisplay.PadRight(20, " "c) & """")
                        End If
                    End If
                End With

            Next

            ' The trailer is written only after all rows have been processed. When the table is
            ' empty, the file is left empty and only the message is shown.
            strRec = "99:Y"
            strRec = strRec.PadRight(46, " "c)
            F.WriteLine(strRec)

        Else
            MsgBox("There are no active employees setup in ZalvaRex Central to transfer to the clocks.", vbInformation)

        End If

        F.Close()

    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Parses the station's reply file, split on CR, as "NN:value" lines into VetroNew, stopping at
    ''' the first unknown record ID. It then looks the serial number up in tbl4520 and inserts a row
    ''' only when none is found. The file is deleted at the end, so it is read just once.
    ''' </summary>
    Sub tpReadStationFile()

        Dim RecID As String
        Dim FileData As String
        Dim Data As String
        Dim Lines() As String
        Dim Line As String
        Dim Value As String
        Dim SerialNo As String
        Dim FileName As String
        Dim tableAdapter As New dsNetworkTableAdapters.tbl4520TableAdapter

        tableAdapter.Connection.ConnectionString = _
        TPChangeDatabaseDataSource(My.Settings.tpNetworkConnectionString, _
        IO.Path.Combine(TPDataPath.Root, "tpNetwork.mdb"))

        FileName = Dir(DriveLetter & "V******A.TPI", FileAttribute.Normal)
        FileData = IO.Path.Combine(DriveLetter, FileName)
        Data = tpReadFile(FileData)
        Lines = Data.Split(ControlChars.Cr)
        ' Note: The last line will be the reset "V," command, so it can be ignored
        SerialNo = ""
        ' Stopping one short of the upper bound leaves out the last element, as the note above
        ' says.
        For I As Integer = 0 To Lines.GetUpperBound(0) - 1
            Line = Lines(I) : Line = Trim_CRLF(Line)
            ' Only lines with a colon as the third character are parsed; any other line is passed
            ' over.
            If Line.Substring(2, 1) = ":" Then
                RecID = Line.Substring(0, 2) : Value = Line.Substring(3)
                Select Case RecID
                    Case "50" 'Report Name
                        SerialNo = Trim(Value)
                    Case "51" 'Download Name
                        SerialNo = Trim(Value)
                        ' The "51" value replaces any serial number taken from "50" and is split
                        ' into 4 and 6 characters, so "1234567890" becomes "1234-567890". The
                        ' value needs at least ten characters.
                        SerialNo = SerialNo.Substring(0, 4) & "-" & SerialNo.Substring(4, 6)

                        VetroNew.SerialNumber = SerialNo
                    Case "52" 'Report Time
                        VetroNew.MfgDateTime = FormatVetroDate(Trim(Value))
                    Case "53" 'Report Version
                        VetroNew.FirmwareVersion = FormatVersion(Trim(Value))
                    Case "54" 'Clock Name
                        VetroNew.LogicalName = Trim(Value)
                    Case "55" 'Business Name
                        VetroNew.CompanyName = Trim(Value)
                    Case "56" 'Last Service Date
                        Continue For
                    Case "57" 'Password
                        ' The password is kept untrimmed, unlike the other fields.
                        VetroNew.Password = Value
                    Case Else
                        ' An unrecognised record ID ends the parse, so no later lines are read.
                        Exit For
                End Select
            End If
        Next

        ' An empty result leads to a new row being inserted. Otherwise the existing logical name
        ' is shown and nothing is inserted.
        Line = tableAdapter.GetLogicalName(VetroNew.SerialNumber)

        If Line = "" Then
            tableAdapter.Insert4520Row(VetroNew.LogicalName, VetroNew.SerialNumber, VetroNew.CompanyName, VetroNew.MfgDateTime, VetroNew.FirmwareVersion, "Jan 1, 2010", VetroNew.IPAddress, VetroNew.SubNetMask, VetroNew.MACAddress, VetroNew.Password, VetroNew.DateTimeSync_Enabled, CShort(VetroNew.DateTimeSync_Interval), False)
        Else
            MsgBox("This Vetro Station is already registered in the system as station: " & vbCrLf & vbCrLf & "         " & Line, MsgBoxStyle.Exclamation)
        End If

        ' The file is deleted whether or not a row was inserted.
        File.Delete(FileData)

    End Sub

    ''' <summary>
    ''' Twelve characters are read as year, month, day, hour and minute, and ten characters get "20"
    ''' put in front of the year. IsDate then checks the result; an impossible value, or any other
    ''' length, returns "".
    ''' </summary>
    Function FormatVetroDate(ByVal S As String) As String
        Select Case S.Length
            Case Is = 12
                'YYYYMMDDHHMM -> YYYY-MM-DD HH:MM
                S = S.Substring(0, 4) & "-" & S.Substring(4, 2) & "-" & S.Substring(6, 2) & " " & S.Substring(8, 2) & ":" & S.Substring(10, 2)
                If IsDate(S) Then
                    Return S
                Else
                    Return ""
                End If
            Case Is = 10
                'YYMMDDHHMM -> 20YY-MM-DD HH:MM
                S = "20" & S.Substring(0, 2) & "-" & S.Substring(2, 2) & "-" & S.Substring(4, 2) & " " & S.Substring(6, 2) & ":" & S.Substring(8, 2)
                If IsDate(S) Then
                    Return S
                Else
                    Return ""
                End If
            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Any length above 4 also gives "00.00". For example, "205" gives "2.05".
    ''' </summary>
    Function FormatVersion(ByVal S As String) As String

        Dim Dec As String
        Dec = "00.00"

        ' Len In    Out
        ' 1   1     1.00
        ' 2   12    12.00
        ' 3   123   1.23
        ' 4   1234  12.34

        Select Case S.Length
            Case Is = 0
                Return "00.00"
            Case Is = 1
                Return S & ".00"
            Case Is = 2
                Return S & ".00"
            Case Is = 3
                Return S.Substring(0, 1) & "." & S.Substring(1, 2)
            Case Is = 4
                Dec = S.Substring(0, 2) & "." & S.Substring(2, 2)
            Case Else
                Return "00.00"
        End Select

        Return Dec

    End Function

    ''' <summary>
    ''' Each record is a two-digit ID, a colon and a value padded to 29 characters, followed by "+".
    ''' Because the string ends with "+", Split turns the 8 records into 9 elements, the last one
    ''' empty. Only the company name is cut to 29 characters. IPAddress and SubNetMask in VetroNew
    ''' are replaced by their FormatIPAddress results.
    ''' </summary>
    Sub CreateNewStationFile()
        Dim Data As String
        Dim B As String
        Dim DHCP_F As String
        Dim Company As String

        Data = "24:" & VetroNew.LogicalName.PadRight(29, " "c) & "+" ' Time clock name

        Company = VetroNew.CompanyName

        If Company.Length > 29 Then
            Company = Company.Substring(0, 29)
        Else
            Company = Company.PadRight(29, " "c)
        End If

        Data = Data & "25:" & Company & "+"   ' Business code

        Data = Data & "27:" & VetroNew.Password.PadRight(29, " "c) & "+"   ' Password

        ' ________________________ network info ________________________

        VetroNew.IPAddress = FormatIPAddress(VetroNew.IPAddress)
        Data = Data & "28:" & VetroNew.IPAddress.PadRight(29, " "c) & "+"

        VetroNew.SubNetMask = FormatIPAddress(VetroNew.SubNetMask)
        Data = Data & "29:" & VetroNew.SubNetMask.PadRight(29, " "c) & "+"

        ' The "31:" record is written either way, holding Y or N.
        If VetroNew.DHCP_F Then
            DHCP_F = "Y"
            Data = Data & "31:" & DHCP_F.PadRight(29, " "c) & "+"
        Else
            DHCP_F = "N"
            Data = Data & "31:" & DHCP_F.PadRight(29, " "c) & "+"
        End If

        B = " "
        Data = Data & "04:" & B.PadRight(29, " "c) & "+"

        B = "Y"
        Data = Data & "99:" & B.PadRight(29, " "c) & "+"

        Records = Data.Split("+"c)

    End Sub

    ''' <summary>
    ''' Registers the message on Load, before any drive is inserted, so WndProc can recognise it
    ''' when the shell sends it.
    ''' </summary>
    Private Sub WizNewStationSteps_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Register a message that is unique system wide
        'Examining WPARAM in WM_QUERYCANCELAUTOPLAY is the app specific way of determing
        'if the app internally has a handler for AutoPlay and shell should not show its default UI
        g_QueryCanceLAutoPlay = RegisterWindowMessage("QueryCancelAutoPlay")
    End Sub

End Class
