' Prepares a new Vetro station through a removable drive. A timer polls the logical drives for a
' removable one that has a V4520 marker file at its root. Once it finds one, the form writes a
' station setup file and an employee file to that drive. It then waits for the drive to return
' with a file the station wrote, reads its values into VetroNew and registers the station in the
' network database. Complete_F and Done_F track how far this has got, so each step runs once per
' form instance, and every method that touches the drive uses DriveLetter. While the form is open
' it also answers the shell's AutoPlay query.
Imports System.IO

Public Class WizNewStationSteps
    Declare Function GetDriveType Lib "kernel32" Alias "GetDriveTypeA" _
            (ByVal nDrive As String) As Integer
    ''' <summary>
    ''' Setup records built by CreateNewStationFile; they are kept only until the tick handler
    ''' writes them, then set to Nothing.
    ''' </summary>
    Dim Records() As String
    ''' <summary>
    ''' Set once the setup files are on the drive; after that the tick handler only watches for the
    ''' drive to be removed and to come back.
    ''' </summary>
    Dim Complete_F As Boolean = False
    ''' <summary>
    ''' Set when the station's reply file is found, so that file is read and registered only once.
    ''' </summary>
    Dim Done_F As Boolean = False
    ''' <summary>
    ''' Root path of the detected drive as GetLogicalDrives gives it, with a trailing backslash
    ''' (e.g. "E:\"), or empty while no marked drive is present; file names are appended to it
    ''' directly.
    ''' </summary>
    Dim DriveLetter As String = ""
    Private Declare Unicode Function RegisterWindowMessage Lib "user32.dll" Alias _
    "RegisterWindowMessage" (ByVal lpString As String) As UInteger
    ''' <summary>
    ''' Message number for the shell's QueryCancelAutoPlay message; it is assigned in the Load
    ''' handler and is 0 until then.
    ''' </summary>
    Dim g_QueryCanceLAutoPlay As UInteger = 0
    Protected Overrides Sub WndProc( _
    ByRef m As System.Windows.Forms.Message)

        ' Answering this registered message with 1 tells the shell to cancel AutoPlay for the
        ' inserted media; the message is not passed on to the base handler.
        If m.Msg = g_QueryCanceLAutoPlay Then
            m.Result = CType(1, IntPtr)
            Exit Sub

        End If

        MyBase.WndProc(m)
    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub tmrDrive_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDrive.Tick


        ' The drives are re-scanned on every tick, so DriveLetter becomes empty as soon as the
        ' drive is removed, and that choice drives the branches below.
        DriveLetter = tpGetVetroDrive()

        '***************************************************************
        'NOTE: Do not change the Order of the steps in this form.
        '       The Driveletter needs to be discovered before processing
        '       the rest of the form.
        '***************************************************************

        If Not (Complete_F) Then
            'Detects the letter of the mounted USB, C is default
            If DriveLetter <> "" Then
                Me.lblDriveText.Visible = True
                Me.lblDrive.Visible = True
                Me.lblDrive.Text = DriveLetter
                Me.lblChk1.Visible = True
                ' CreateNewStationFile must run before tpWriteFile because it is what fills
                ' Records; the result is written to the drive root as V000000.TPI.
                CreateNewStationFile()
                Complete_F = True
                Dim FileName As String = DriveLetter & "V000000.TPI"
                tpWriteFile(FileName, Records)
                Records = Nothing
                tpWriteEmployeeSetupFile()

            Else
                ' No marked drive yet: Next stays disabled and the drive indicators stay hidden
                ' until one appears.
                Me.btnNext.Enabled = False
                Me.lblDriveText.Visible = False
                Me.lblDrive.Visible = False
                Me.lblChk1.Visible = False
                DriveLetter = ""
            End If
        ElseIf DriveLetter = "" Then

            ' Once the files are written, an empty DriveLetter means the drive was taken out, and
            ' that is shown as the second completed check.
            Me.lblChk2.Visible = True
        ElseIf Not (Done_F) Then
            'Detects when the New file is moved back into the pc
            Dim FileName As String = Dir(DriveLetter & "V******A.TPI")
            If FileName <> "" Then
                Done_F = True
                tpReadStationFile()

                ' display clock info
                Me.gboxNewStation.Visible = True
                ' tpReadStationFile has just filled these VetroNew values.
                Me.lblLogicalName.Text = VetroNew.LogicalName
                Me.lblSerialNumber.Text = VetroNew.SerialNumber
                Me.lblChk3.Visible = True
                Me.btnNext.Enabled = True
                Me.btnExit.Visible = False


            End If
        End If
        If DriveLetter.Trim <> "" Then

        End If
    End Sub
    ''' <summary>
    ''' Returns the first drive, in GetLogicalDrives order, that isRemoveableDrive accepts and that
    ''' has a file named V4520 at its root, or an empty string; an error while probing a drive skips
    ''' that drive.
    ''' </summary>
    Public Function tpGetVetroDrive() As String

        Dim strTempDrive As String = ""
        DriveLetter = ""
        Dim Drives() As String = System.IO.Directory.GetLogicalDrives
        DriveLetter = ""
        For I As Integer = 0 To Drives.GetUpperBound(0)
            Try


                strTempDrive = Drives(I)
                Select Case strTempDrive
                    Case "A:\", "B:\" 'Bypass the A and B: drives to preven floppy check
                    Case Else
                        If isRemoveableDrive(strTempDrive) Then
                            If File.Exists(strTempDrive & "V4520") Then
                                DriveLetter = strTempDrive
                                Exit For
                            End If
                        End If
                End Select
            Catch
            End Try
        Next
        Return DriveLetter

    End Function
    ''' <summary>
    ''' Writes V000000.TPS to the drive root, one line per active profile, then a trailer. A profile
    ''' with a null UserID or a bad iButton number brings up a Yes/No prompt. No closes the file as
    ''' written so far and sets DialogResult to Cancel; Yes skips that profile.
    ''' </summary>
    Sub tpWriteEmployeeSetupFile()
        'Creates and writes the file that will later be transferred to the Vetro station
        Dim strFile As String = System.IO.Path.Combine(DriveLetter, "V000000.TPS")
        Dim strIButton As String
        Dim intUserID As Integer
        Dim strNameDisplay As String
        Dim objWriter As System.IO.StreamWriter
        objWriter = System.IO.File.CreateText(strFile)
        Dim dst As New dstpData
        Dim ta As New dstpDataTableAdapters.tblProfileTableAdapter
        ' The data source in the configured connection string is replaced with the database path
        ' from tpRegistryMod before the profile table is filled.
        ta.Connection.ConnectionString = _
                             tpRegistryMod.TPChangeDatabaseDataSource(CStr(My.Settings("TPDataConnectionString")), _
                                                             tpRegistryMod.TPDataPath.Database)
        ta.Fill(dst.tblProfile)
        Dim dt As DataTable = dst.tblProfile
        If dt.Rows.Count > 0 Then

            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)

                Dim strIDEnable As String
                Dim k As Integer
                ' A row with a null UserID is never written: after Yes the loop moves on, because
                ' the ElseIf branch is not entered for it.
                If IsDBNull(dr("UserID")) Then
                    k = MsgBox("The User ID for employee:" & vbCrLf & vbCrLf _
                                & dr("NameDisplay") & vbCrLf & vbCrLf _
                                & "Is invalid!" & vbCrLf & vbCrLf _
                                & "Do you want skip this employee and continue?" & vbCrLf & vbCrLf _
                                & "If you select 'No' the process will be cancelled.", _
                                    CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle))
                    If k = MsgBoxResult.No Then
                        objWriter.Close()
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                        Exit Sub
                    End If

                ElseIf dt.Rows(i).Item("Active") Then
                    ' Only rows whose Active value is true get here; inactive profiles are left
                    ' out without a prompt.
                    intUserID = dt.Rows(i).Item("UserID")
                    strNameDisplay = dt.Rows(i).Item("NameDisplay")

                    'test if iButton is OK
                    strIButton = dt.Rows(i).Item("iButton")
                    'Pad correctly for transfer to the clock
                    If strIButton.Length = 12 Then
                        ' A 12-character number gets the iButtonCS value in front and the
                        ' iButtonFamily value behind; with two characters each, this gives the 16
                        ' characters that are checked below.
                        strIButton = dr.Item("iButtonCS") & strIButton & dr.Item("iButtonFamily")
                    End If
                    If strIButton.Trim = "" Then
                        ' A blank number is sent as 16 zeros, which passes the length check.
                        strIButton = "0000000000000000"
                    End If
                    If strIButton.Length <> 16 Then

                        k = MsgBox("The iButton Number for employee:" & vbCrLf & vbCrLf _
                            & dr("NameDisplay") & vbCrLf & vbCrLf _
                            & "Is invalid!" & vbCrLf & vbCrLf _
                            & "Do you want skip this employee and continue?", _
                                CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle))
                        ' Answering No ends the whole file and cancels the wizard. Answering Yes
                        ' leaves this employee out of the file.
                        If k = MsgBoxResult.No Then
                            objWriter.Close()
                            Me.DialogResult = Windows.Forms.DialogResult.Cancel
                            Exit Sub
                        Else
                            Continue For
                        End If
                    End If

                    If dt.Rows(i).Item("IDEnable") Then
                        strIDEnable = "1"
                    Else
                        strIDEnable = "0"
                    End If
                    ' Line layout: ID flag, UserID padded to four digits, iButton, then the name
                    ' in quotes padded to 20. Example: enabled user 42 named Ann gives
                    ' 1,0042,<iButton>,"Ann" with 17 spaces after Ann inside the quotes. Longer
                    ' IDs and names are not cut.
                    objWriter.WriteLine(strIDEnable & "," & intUserID.ToString.PadLeft(4, "0") & "," & _
                                         strIButton & ",""" & strNameDisplay.PadRight(20, " ") & """")
                End If

            Next

            ' Trailer line that ends the employee list, padded to 46 characters.
            Dim strTemp As String = "99:Y"

            strTemp = strTemp.PadRight(46, " ")

            objWriter.WriteLine(strTemp)
        Else
            ' With no rows the file is still created, then closed empty with no trailer.
            MsgBox("There are no active employees setup in ZalvaRex Central to transfer to the clocks.", _
                    MsgBoxStyle.OkOnly Or MsgBoxStyle.Information)
        End If
        objWriter.Close()

    End Sub
    ''' <summary>
    ''' Reads the station's reply file into VetroNew and registers the station in tbl4520 if its
    ''' serial number is unknown. The file is then deleted whether or not the station was
    ''' registered.
    ''' </summary>
    Sub tpReadStationFile()
        Dim strTag, strMAddr As String
        Dim Lines() As String
        Dim intD3 As Integer = 0

        ' COMPUTE THE OFFSET TO THE BEGINNING OF THE RECORD
        Dim taTbl4520 As New dsNetworkTableAdapters.tbl4520TableAdapter

        ' The data source of the configured connection string is replaced with tpNetwork.mdb under
        ' the data root.
        taTbl4520.Connection.ConnectionString = _
                                           tpRegistryMod.TPChangeDatabaseDataSource(CStr(My.Settings("tpNetworkConnectionString")), _
                                                                           IO.Path.Combine(tpRegistryMod.TPDataPath.Root, "tpNetwork.mdb"))

        ' Same pattern the tick handler used; Dir returns only the bare name, so it is combined
        ' with the drive root.
        Dim FileName As String = Dir(DriveLetter & "V******A.TPI")
        FileName = System.IO.Path.Combine(DriveLetter, FileName)
        Dim strData As String = tpReadFile(FileName)
        ' CREATE A DELIMITED ARRAY OF LINES THAT EXISTS IN THE RECORD
        Lines = strData.Split(New [Char]() {Chr(13)})

        strMAddr = ""
        Dim tempRecord As String
        ' The file is split on CR only, so the LF of each CR LF pair stays at the start of the
        ' next piece until Trim_CRLF runs. The last piece, whatever follows the final CR, is not
        ' read.
        For intD3 = 0 To Lines.GetUpperBound(0) - 1
            tempRecord = Lines(intD3)
            tempRecord = Trim_CRLF(tempRecord)
            ' Only records shaped like NN:value are parsed; "51:1234567890" gives tag 51 and value
            ' 1234567890. Other lines are ignored.
            If tempRecord.Substring(2, 1) = ":" Then
                strTag = tempRecord.Substring(0, 2)
                strData = tempRecord.Substring(3)

                Select Case strTag
                    Case "50" ' MAC address
                        VetroNew.MACAddress = Trim(strData)
                    Case "51" ' serial number
                        strMAddr = Trim(strData)
                        ' The serial number is stored with a dash after four characters:
                        ' 1234567890 becomes 1234-567890.
                        strMAddr = strMAddr.Substring(0, 4) & "-" & strMAddr.Substring(4, 6)
                        VetroNew.SerialNumber = strMAddr
                    Case "52" ' manufacture date
                        VetroNew.MfgDateTime = FormatVetroDate(Trim(strData))
                    Case "53" ' firmware version
                        VetroNew.FirmwareVersion = FormatVersion(Trim(strData))
                    Case "54" ' logical name
                        VetroNew.LogicalName = Trim(strData)
                    Case "55" ' company name
                        VetroNew.CompanyName = Trim(strData)
                    Case "56" ' IP address
                        ' The IP address in the file is not read; VetroNew.IPAddress keeps its
                        ' earlier value.
                        Continue For
                    Case "57" ' password
                        ' The password is kept untrimmed, unlike the other values.
                        VetroNew.Password = strData
                    Case Else
                        ' An unknown tag ends parsing, so no record after it is read.
                        Exit For
                End Select
            End If
        Next
        ' An empty logical name from this serial-number lookup means the station is new.
        Dim strLogicalName As String = taTbl4520.GetLogicalName(VetroNew.SerialNumber)

        If strLogicalName = "" Then
            ' New stations are inserted with date-time sync and Ethernet switched off, a sync
            ' interval of 0 and a fixed date string.
            VetroNew.DateTimeSync_Enabled = False
            VetroNew.DateTimeSync_Interval = 0
            VetroNew.Ethernet_Enabled = False

            taTbl4520.Insert4520Row(VetroNew.LogicalName, VetroNew.SerialNumber, _
                                   VetroNew.CompanyName, VetroNew.MfgDateTime, VetroNew.FirmwareVersion, _
                                   "Jan 1, 2010", VetroNew.IPAddress, VetroNew.SubNetMask, _
                                      VetroNew.MACAddress, VetroNew.Password, _
                                   VetroNew.DateTimeSync_Enabled, VetroNew.DateTimeSync_Interval, VetroNew.Ethernet_Enabled)

        Else
            MsgBox("This Vetro Station is already registered in the system as station: " & vbCrLf _
                 & vbCrLf & "         " & strLogicalName, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation)

        End If

        ' The reply file is removed in both branches, so the same file is not matched again.
        System.IO.File.Delete(FileName)

    End Sub
    ''' <summary>
    ''' Turns a packed station date into yyyy-mm-dd hh:nn text. Twelve digits carry a four-digit
    ''' year; ten digits carry a two-digit year, which gets "20" in front. Text that IsDate rejects,
    ''' or any other length, gives an empty string.
    ''' </summary>
    Function FormatVetroDate(ByVal S As String) As String
        ' this procedure converts the date for the Vetro formats
        ' given to the format VB expects
        ' Indentify the length of the date to determine correct format.
        Dim strValidDate As String = ""
        Select Case S.Length
            Case 12
                ' yyyymmddhhnn
                S = S.Substring(0, 4) & "-" & S.Substring(4, 2) & "-" & _
                     S.Substring(6, 2) & " " & S.Substring(8, 2) & ":" & S.Substring(10, 2)
                If IsDate(S) Then
                    strValidDate = S
                Else
                    strValidDate = ""
                End If

            Case 10
                ' yymmddhhnn
                S = "20" & S.Substring(0, 2) & "-" & S.Substring(2, 2) & "-" & _
                     S.Substring(4, 2) & " " & S.Substring(6, 2) & ":" & S.Substring(8, 2)
                If IsDate(S) Then
                    strValidDate = S
                Else
                    strValidDate = ""
                End If
            Case Else
                strValidDate = ""
        End Select
        Return strValidDate

    End Function

    ''' <summary>
    ''' Inserts the decimal point: "412" gives "4.12" and "0412" gives "04.12". One or two
    ''' characters get ".00" appended, and empty or longer input gives "00.00".
    ''' </summary>
    Function FormatVersion(ByVal S As String) As String
        ' make the string xx.xx by inserting the decimal
        Dim strValidVersion As String = "00.00"
        Select Case S.Length
            Case 0
                Return "00.00"
            Case 1
                Return S & ".00"
            Case 2
                Return S & ".00"
            Case 3
                Return S.Substring(0, 1) + "." + S.Substring(1, 2)

            Case 4
                strValidVersion = S.Substring(0, 2) + "." + S.Substring(2, 2)
            Case Else
                Return "00.00"
        End Select

        Return strValidVersion
    End Function

    ''' <summary>
    ''' Builds the setup records in a fixed order (tags 24, 25, 27, 28, 29, 31, 04 and 99), each a
    ''' tag, a colon and a value padded to 29 characters. The records are joined with "+" and then
    ''' split on it into Records, so the trailing "+" leaves an empty last element.
    ''' </summary>
    Sub CreateNewStationFile()
        ' Creates a new Vetro clock file that will be transfered located in drivePath
        ' THIS is a one time record that may change based on the clock firmware
        ' Therefore the file is Not dynamical for future changes in the firmware
        Dim strCompanyName As String
        Dim strData As String
        Dim strTemp As String
        Dim strDHCP_F As String

        strData = "24:" & VetroNew.LogicalName.PadRight(29, " ") & "+"
        strCompanyName = VetroNew.CompanyName
        ' The company name is cut to 29 characters; the other values are only padded.
        If strCompanyName.Length > 29 Then
            strCompanyName = strCompanyName.Substring(0, 29)
        End If

        strData = strData & "25:" & strCompanyName.PadRight(29, " ") & "+"
        strData = strData & "27:" & VetroNew.Password.PadRight(29, " ") & "+"
        ' The formatted address is stored back in VetroNew, so the same form reaches the tbl4520
        ' insert in tpReadStationFile.
        VetroNew.IPAddress = FormatIPAddress(VetroNew.IPAddress)
        strData = strData & "28:" & VetroNew.IPAddress.PadRight(29, " ") & "+"
        VetroNew.SubNetMask = FormatIPAddress(VetroNew.SubNetMask)
        strData = strData & "29:" & VetroNew.SubNetMask.PadRight(29, " ") & "+"
        If VetroNew.DHCP_F Then
            strDHCP_F = "Y"
            strData = strData & "31:" & strDHCP_F.PadRight(29, " ") & "+"
        Else
            strDHCP_F = "N"
            strData = strData & "31:" & strDHCP_F.PadRight(29, " ") & "+"

        End If
        strTemp = " "
        ' Tag 04 is sent with a blank value, and 99:Y marks station setup as complete.
        strData = strData & "04:" & strTemp.PadRight(29, " ") & "+"
        strTemp = "Y"
        'reset 99 Station setup complete

        strData = strData & "99:" & strTemp.PadRight(29, " ") & "+"
        Me.Records = strData.Split(New Char() {"+"c})
    End Sub
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Next and Previous both just close the form; DialogResult is not set here.
        Me.Close()
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        Me.Close()

    End Sub

    Private Sub WizNewStationSteps_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Registering the same name returns the same message number system-wide, which lets
        ' WndProc recognize the shell's AutoPlay query.
        g_QueryCanceLAutoPlay = RegisterWindowMessage("QueryCancelAutoPlay")
    End Sub

End Class
