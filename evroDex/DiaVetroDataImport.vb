' Imports punch data from a Vetro clock's flash drive into the transactions database through a
' dialog that starts work on its own once shown. The load handler enables a timer, and the first
' tick runs ProcessUSBFiles once. ProcessUSBFiles scans the drive twice. The first pass takes each
' setup file whose serial number maps to a known station name, applies it with
' tpReadVetroSetupFile, and then imports the matching data file with tpReadVetroDataFile. The
' second pass offers to import any data file still found on the drive. Each successfully read file
' is handed to tpVetroMod.tpArchiveVetroFile, and the imported profiles are recalculated after the
' rows are saved.
Imports evroDex.dsTransCalc
Imports evroDex.dsNetworkTableAdapters
Imports System.IO

Public Class DiaVetroDataImport

    ''' <summary>
    ''' Both counters are reset at the start of every data file read; Valid_Count feeds the success
    ''' message and Invalid_Count counts the lines that were skipped.
    ''' </summary>
    Private Invalid_Count As Integer
    Private Valid_Count As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub DiaVetroDataImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Processing runs from the timer instead of from Load, so the dialog can appear and show
        ' its labels before the long import blocks the UI thread.
        tmrProcess.Enabled = True
        Me.BringToFront()
    End Sub

    Sub ProcessUSBFiles()
        Dim myFiles() As String
        Dim StationAdapt As tbl4520TableAdapter = New tbl4520TableAdapter()
        Dim SerialNumber As String = ""
        Dim MyNoFilesMsg As Boolean
        Dim MyFileImportSuccess As Boolean
        Dim MyVetroName As String = ""
        Dim SetupFileOK As Boolean

        ' Nothing in this method reads MyFileImportSuccess after it is set.
        MyFileImportSuccess = False

        Try
            myFiles = Directory.GetFiles(DriveLetter)
            ' Stays True only if neither pass finds a matching setup or data file, and that case
            ' triggers the "no data files" message below.
            MyNoFilesMsg = True
            '
            For x As Integer = 0 To myFiles.GetUpperBound(0)
                SetupFileOK = False

                ' SerialNumber, as it stands after this call, builds both the "4520-" station key
                ' and the data file name "V<serial>A.TPD" on the drive.
                If IsVetroSetupFile(myFiles(x), SerialNumber) = True Then
                    MyNoFilesMsg = False
                    MyVetroName = StationAdapt.GetNamebySerialNumber("4520-" & SerialNumber)
                    ' An empty name means no station row exists for this serial, so the setup file
                    ' is skipped and SetupFileOK stays False, which also holds back its data file
                    ' in this pass.
                    If MyVetroName <> "" Then
                        lblSetupMsg.Visible = True
                        lblImportMsg.Visible = False
                        lblClockName.Text = MyVetroName
                        ' DoEvents lets the label changes paint before the synchronous read
                        ' starts.
                        Application.DoEvents()
                        If Me.tpReadVetroSetupFile(myFiles(x)) = True Then
                            tpVetroMod.tpArchiveVetroFile(myFiles(x))
                            SetupFileOK = True
                        Else
                            ' A failed setup read abandons all remaining files on the drive,
                            ' including the second pass.
                            Exit Sub
                        End If
                    End If
                End If
                ' A data file is imported in this pass only right after its own setup file was
                ' applied and archived.
                If SetupFileOK AndAlso File.Exists(DriveLetter & "V" & SerialNumber & "A.TPD") Then
                    MyNoFilesMsg = False
                    lblSetupMsg.Visible = False
                    lblImportMsg.Visible = True
                    lblClockName.Text = MyVetroName
                    Application.DoEvents()
                    If (Me.tpReadVetroDataFile(DriveLetter & "V" & SerialNumber & "A.TPD", MyVetroName) = True) Then
                        tpVetroMod.tpArchiveVetroFile(DriveLetter & "V" & SerialNumber & "A.TPD")
                        MyFileImportSuccess = False
                    Else
                        MyFileImportSuccess = True
                    End If
                End If
            Next

            ' Look for data files with no setup file
            myFiles = Directory.GetFiles(DriveLetter)
            '
            For x As Integer = 0 To myFiles.GetUpperBound(0)
                ' Here SerialNumber is the six-digit value extracted by IsVetroDataFile, so the
                ' file name rebuilt in the prompt matches the file found.
                If IsVetroDataFile(myFiles(x), SerialNumber) = True Then
                    MyNoFilesMsg = False
                    Dim MyResponse As Integer = MsgBox("The following Vetro data file exists without a Setup file?" & vbCrLf & vbCrLf & "   " & DriveLetter & "V" & SerialNumber & "A.TPD" & vbCrLf & vbCrLf & " Do you want to import this file anyway?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                    If MyResponse = vbYes Then
                        ' The punches carry this file's own clock name, not one left from the first pass.
                        MyVetroName = StationAdapt.GetNamebySerialNumber("4520-" & SerialNumber)
                        lblSetupMsg.Visible = False
                        lblImportMsg.Visible = True
                        lblClockName.Text = MyVetroName
                        Application.DoEvents()
                        If (Me.tpReadVetroDataFile(DriveLetter & "V" & SerialNumber & "A.TPD", MyVetroName) = True) Then
                            tpVetroMod.tpArchiveVetroFile(DriveLetter & "V" & SerialNumber & "A.TPD")
                            MyFileImportSuccess = False
                        Else
                            MyFileImportSuccess = True
                        End If
                    End If
                End If
            Next

            If MyNoFilesMsg = True Then
                ' Closing and exiting here skips the normal Close below, so the dialog closes once
                ' in either path.
                MsgBox("There are no data files on this ZalvaRex flash drive.", MsgBoxStyle.Exclamation)
                Me.Close()
                Exit Sub
            End If
            Me.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub
    Private Sub tmrProcess_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrProcess.Tick
        ' The timer is disabled before processing, so the import runs exactly once even though the
        ' timer would otherwise keep ticking.
        tmrProcess.Enabled = False
        ProcessUSBFiles()
    End Sub
    ''' <summary>
    ''' Recognises a data file name by locating "A.TPD" and requiring a "V" seven characters before
    ''' it with six numeric characters in between. For "E:\V001234A.TPD", "A.TPD" is at index 10,
    ''' index 3 holds "V", and N becomes "001234". In every other case N is "0" and the result is
    ''' False.
    ''' </summary>
    Public Function IsVetroDataFile(ByVal F As String, ByRef N As String) As Boolean
        Dim tmpChar As String
        Dim tmpIndex As Integer

        N = "0"
        If F.IndexOf("A.TPD") >= 7 Then
            tmpIndex = F.IndexOf("A.TPD")
            tmpChar = F.Substring(tmpIndex - 7, 1)
            If tmpChar = "V" Then
                N = F.Substring(tmpIndex - 6, 6)
                If IsNumeric(N) Then
                    Return True
                Else
                    N = "0"
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds one transaction row per line of the data file in an in-memory dsTransCalc table. It
    ''' writes all valid rows to the database in one Update, then recalculates each profile that had
    ''' a punch. It returns True on success and False if the user cancels or any exception occurs.
    ''' </summary>
    Public Function tpReadVetroDataFile(ByVal F As String, ByVal StnName As String) As Boolean
        Dim dsTrans As New dsTransCalc
        Dim MyShiftTable, MyTransactions As DataTable
        Dim MyProfiles As DataTable
        Dim TransAdapt As New dsTransCalcTableAdapters.tblTransactionsTableAdapter
        Dim ProfAdapt As New dsTransCalcTableAdapters.tblProfileTableAdapter
        Dim ShiftAdapt As New dsTransCalcTableAdapters.tblShiftTableAdapter
        Dim CompanyAdapt As New dsTransCalcTableAdapters.tblCompanyTableAdapter

        ' Slots 0 to 10000 are indexed directly by user ID, and -1 marks an unused slot, so each
        ' profile is recalculated once however many punches it has. A user ID above 10000 raises
        ' an exception that lands in the Catch below.
        Dim ProfileList(10000) As Double

        Dim TransDate As DateTime
        Dim CompanyIndex As Long
        Dim tmpClockRow As DataRow
        Dim tmpRounding As Integer
        Dim tmpRoundingMinutes As Integer
        Dim ProcType As Integer
        Dim MyResponse As Integer
        Dim Result As Boolean = False

        Try
            Invalid_Count = 0
            Valid_Count = 0

            ' READ A TPV VETRO DATA FILE
            Dim TPVText As String
            Dim TPVContents() As String
            Dim TPVLines() As String
            Dim X As Integer
            Dim TempRow As DataRow
            Dim TempStr As String

            For cx As Integer = 0 To 10000
                ProfileList(cx) = -1
            Next

            MyTransactions = dsTrans.tblTransactions

            tpReadVetroDataFile = True

            TPVText = tpReadFile(F)
            TPVContents = TPVText.Split(Chr(13))
            pbarImport.Maximum = TPVContents.GetUpperBound(0)
            pbarImport.Value = 0

            ' Lines are split on carriage return, and the last piece, which is the remainder after
            ' the final CR, is not processed.
            For X = 0 To TPVContents.GetUpperBound(0) - 1

                pbarImport.Value = X
                TempStr = TPVContents(X)

                TempStr = Trim_CRLF(TempStr)

                TPVLines = TempStr.Split(",")

                TempRow = MyTransactions.NewRow

                ' Field 0 is the punch code: even codes are outs and odd codes are ins, 0 and 1
                ' are keypad punches and 2 and 3 are iButton punches. Any other code is treated as
                ' a keypad clock-in.
                Select Case TPVLines(0)
                    Case 0
                        TempRow("Status") = tpVetroMod.TPStatus.ClockOut
                        TempRow("TransType") = tpVetroMod.TPTransTypeValue.Keypad
                    Case 1
                        TempRow("Status") = tpVetroMod.TPStatus.ClockIn
                        TempRow("TransType") = tpVetroMod.TPTransTypeValue.Keypad
                    Case 2
                        TempRow("Status") = tpVetroMod.TPStatus.ClockOut
                        TempRow("TransType") = tpVetroMod.TPTransTypeValue.iButton
                    Case 3
                        TempRow("Status") = tpVetroMod.TPStatus.ClockIn
                        TempRow("TransType") = tpVetroMod.TPTransTypeValue.iButton
                    Case Else
                        TempRow("Status") = tpVetroMod.TPStatus.ClockIn
                        TempRow("TransType") = tpVetroMod.TPTransTypeValue.Keypad
                End Select
                ' Snapping, rounding and the on-time check take the punch as an in or an out.
                ProcType = If(TempRow("Status") = tpVetroMod.TPStatus.ClockOut, tpVetroMod.TPRoundingType.Out, tpVetroMod.TPRoundingType.In)

                ' Fields 2 and 3 hold date and time. If they do not parse together but the date
                ' alone does, the time is cut to its first five characters, for example
                ' "08:15:30x" becomes "08:15", and parsing is tried again.
                If IsDate(TPVLines(2) & " " & TPVLines(3)) Then
                    TransDate = CDate(TPVLines(2) & " " & TPVLines(3))
                    TempRow("TransDate") = TransDate
                    TempRow("CalcAsTransDate") = TransDate
                ElseIf IsDate(TPVLines(2)) Then
                    TPVLines(3) = TPVLines(3).Substring(0, 5)
                    If IsDate(TPVLines(2) & " " & TPVLines(3)) Then
                        TransDate = CDate(TPVLines(2) & " " & TPVLines(3))
                        TempRow("TransDate") = TransDate
                        TempRow("CalcAsTransDate") = TransDate
                    Else
                        Result = True
                    End If
                Else
                    Result = True
                End If

                ' BEGIN HANDLING PROFILE-RELATED STUFF
                If IsNumeric(TPVLines(1)) = True Then
                    MyProfiles = ProfAdapt.GetDataByUserID(TPVLines(1))
                    If MyProfiles.Rows.Count = 0 Then
                        Result = True
                    Else
                        ' Recording the profile index under the user ID collapses repeat punches,
                        ' so three punches by user 42 leave one entry in slot 42.
                        ProfileList(TPVLines(1)) = MyProfiles.Rows(0).Item("idxProfile")
                    End If
                Else
                    Result = True
                End If

                ' RECORDS IN TPV FILE ARE ALREADY SORTED IN CHRONO ORDER

                If Result = False Then
                    TempRow("idxTransaction") = TPGENPRIMARYKEY()
                    TempRow("Note") = ""
                    ' The importing login's user index is stored as the row's access user.
                    TempRow("ptrAccessUser") = tpLogin.IdxUser
                    TempRow("ptrProfile") = MyProfiles.Rows(0).Item("idxProfile")
                    TempRow("ptrLocation") = MyProfiles.Rows(0).Item("ptrLocation")
                    TempRow("ptrShift") = MyProfiles.Rows(0).Item("ptrShift")
                    TempRow("ptrCompany") = MyProfiles.Rows(0).Item("ptrCompany")
                    TempRow("ptrDepartment") = MyProfiles.Rows(0).Item("ptrDepartment")
                    ' Running totals start at Dash and the amount and overtime fields start at
                    ' zero.
                    TempRow("TransTotal") = TP_TotalValues.Dash
                    TempRow("DailyTotal") = TP_TotalValues.Dash
                    TempRow("WeekTotal") = TP_TotalValues.Dash
                    TempRow("RunningTotal") = TP_TotalValues.Dash
                    TempRow("AutoLunchValue") = TP_TotalValues.Dash
                    TempRow("ModifiedDate") = Date.Now
                    TempRow("Inserted") = False
                    TempRow("DollarAmount") = 0
                    TempRow("TimeAmount") = 0
                    '
                    TempRow("StationName") = StnName

                    ' SETUP THE CALC AS TRANS DATE
                    TempRow("CalcAsTransDate") = TPVLines(2) & " " & TPVLines(3)
                    TempRow("Snapped") = False
                    ' Only the first row of the shift is used, so a profile whose shift index
                    ' finds no row raises an exception that aborts the whole file.
                    MyShiftTable = ShiftAdapt.GetDataByIdx((MyProfiles.Rows(0).Item("ptrShift")))
                    tmpClockRow = MyShiftTable.Rows(0)

                    If CBool(MyProfiles.Rows(0)("SnapToEnable")) Then
                        TempRow("CalcAsTransDate") = TPResolveSnapTo2(ProcType, TransDate, TempRow("Snapped"), tmpClockRow)
                    End If

                    ' ROUND THE CALC AS TRANS DATE
                    CompanyIndex = MyProfiles.Rows(0)("ptrCompany")
                    ' Rounding type and minutes come from the profile's company, so punches from
                    ' different companies can round differently within one file.
                    tmpRounding = CType(CompanyAdapt.GetRoundingType(CompanyIndex), Int32)
                    tmpRoundingMinutes = CType(CompanyAdapt.GetRoundingMinutes(CompanyIndex), Int32)
                    TempRow("CalcAsTransDate") = tpVetroMod.TPRound(TempRow("CalcAsTransDate"), ProcType, tmpRounding, tmpRoundingMinutes)


                    ' The on-time result passes through the shared tpVetroMod.tpOntime_Values
                    ' before it is copied into the row, and it is computed from the unrounded
                    ' TransDate.
                    tpVetroMod.tpOntime_Values = tpVetroMod.TPResolveOnTime2(ProcType, TempRow("TransDate"), tmpClockRow)
                    TempRow("OnTimeStatus") = tpVetroMod.tpOntime_Values.OnTime_Value
                    TempRow("OnTimeAmount") = tpVetroMod.tpOntime_Values.OnTime_Amount
                    TempRow("OT1Total") = 0
                    TempRow("OT2Total") = 0
                    TempRow("OT3Total") = 0
                    TempRow("RegularTime") = 0
                    TempRow("RegularTotal") = 0
                    TempRow("OT1") = 0
                    TempRow("OT2") = 0
                    TempRow("OT3") = 0

                    MyTransactions.Rows.Add(TempRow)
                    Valid_Count += 1
                Else
                    Invalid_Count += 1
                    ' The same prompt appears for bad dates as for unknown users.
                    MyResponse = MsgBox("The User ID associated with the following transaction does not match a profile in ZalvaRex Central." & vbCrLf & vbCrLf & "User ID: " & TPVLines(1) & vbCrLf & "Date/Time:  " & TPVLines(2) & " " & TPVLines(3) & vbCrLf & vbCrLf & "Do you want to cancel this operation?" & vbCrLf & vbCrLf & "If you select 'Yes' no transactions will be imported or lost.  You can then create a profile in ZalvaRex Central with the above User ID and try importing the transactions again." & vbCrLf & vbCrLf & "If you select 'No' than this transaction will be ignored.", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                    ' Answering Yes leaves before Update, so rows already built stay only in the
                    ' in-memory table and nothing from this file reaches the database.
                    If MyResponse = vbYes Then
                        MsgBox("No transactions were imported.", MsgBoxStyle.Information)
                        tpReadVetroDataFile = False
                        Exit Function
                    End If
                    ' Answering No clears the flag so that the next line is judged on its own.
                    Result = False
                End If

                TempRow = Nothing

            Next

            ' All rows are written in one batch only after every line has passed, and the profile
            ' recalculation below runs after they are stored.
            TransAdapt.Update(MyTransactions)

            For bx As Integer = 0 To 10000
                If ProfileList(bx) <> -1 Then
                    tpCalcProfile(ProfileList(bx))
                End If
            Next

            MsgBox(CStr(Valid_Count) & " transactions were imported successfully!", MsgBoxStyle.Information)
            tpReadVetroDataFile = True

        Catch
            MsgBox("Importing transactions failed!" & vbCrLf & vbCrLf & "Collect data from the clock and try again.", MsgBoxStyle.Exclamation)
            tpReadVetroDataFile = False

        End Try

    End Function

    ''' <summary>
    ''' Applies a setup file line by line by checking each user ID against ZalvaRex Central and
    ''' updating a profile's iButton when it differs from the file. It stops with False at the first
    ''' unknown user or at any exception, and returns True at the first line whose ID field is not
    ''' numeric.
    ''' </summary>
    Public Function tpReadVetroSetupFile(ByVal F As String) As Boolean
        Dim resultok As Boolean = True
        Dim SetupTableAdapter As tbl4520TableAdapter = New tbl4520TableAdapter()
        Dim ProfileAdapt As New dsTransCalcTableAdapters.tblProfileTableAdapter
        Dim x As Integer
        Dim profiletable As DataTable
        Dim tmpFileStr As String
        Dim tmpStr As String
        Dim UsrRec As VetroUserRec
        Dim SetupContents() As String
        Dim SetupLines() As String

        ' Points this adapter's connection at tpNetwork.mdb under TPDataPath.Root before the file
        ' is read.
        SetupTableAdapter.Connection.ConnectionString = TPChangeDatabaseDataSource(My.Settings.tpNetworkConnectionString, IO.Path.Combine(TPDataPath.Root, "tpNetwork.mdb"))

        ' READ A TPV VETRO SETUP FILE
        tmpFileStr = tpReadFile(F)
        SetupContents = tmpFileStr.Split(Chr(13))
        pbarImport.Maximum = SetupContents.GetUpperBound(0)
        For x = 0 To SetupContents.GetUpperBound(0) - 1
            pbarImport.Value = x
            tmpStr = SetupContents(x)
            tmpStr = Trim_CRLF(tmpStr)
            SetupLines = tmpStr.Split(",")
            ' Field 1 is the user ID; the first non-numeric ID is taken as the end of the file and
            ' returns success.
            If IsNumeric(SetupLines(1)) = True Then
                Try
                    UsrRec.UID = CInt(SetupLines(1))
                    UsrRec.IDEnable = True
                    ' Field 0 enables the ID only when it equals 1; any other value disables it.
                    If SetupLines(0) <> 1 Then
                        UsrRec.IDEnable = False
                    End If
                    UsrRec.iButton = SetupLines(2).Trim
                    UsrRec.Name = ""
                    ' Fields 3 onward are joined back with commas, because a name containing a
                    ' comma is split apart by Split. For example, fields "Smith and Jo" become
                    ' "Smith, Jo", after the quotes and the trailing comma are removed.
                    For y As Integer = 3 To SetupLines.GetUpperBound(0)
                        UsrRec.Name = UsrRec.Name & SetupLines(y) & ","
                    Next
                    UsrRec.Name = UsrRec.Name.Replace(Chr(34), "")
                    UsrRec.Name = UsrRec.Name.Substring(0, UsrRec.Name.Length - 1)

                    ' ID WAS READ PROPERLY
                    ' SETUP THE PROFILE TABLE
                    profiletable = ProfileAdapt.GetDataByUserID(UsrRec.UID)
                    If profiletable.Rows.Count > 0 Then
                        Dim tmpString As String
                        ' Set the Profile to the Central Database
                        tmpString = profiletable.Rows(0).Item("iButtonCS") & profiletable.Rows(0).Item("iButton") & profiletable.Rows(0).Item("iButtonFamily")
                        If tmpString <> UsrRec.iButton Then
                            ' The file value is split into a 2-character prefix, 12 middle
                            ' characters and a 2-character suffix, and these are saved to the
                            ' profile's three iButton columns.
                            ProfileAdapt.SetiButtonByIdx(UsrRec.iButton.Substring(0, 2), UsrRec.iButton.Substring(2, 12), UsrRec.iButton.Substring(14, 2), "Black", profiletable.Rows(0).Item("idxProfile"))
                        End If
                    Else
                        MsgBox("User " & UsrRec.UID & ":" & UsrRec.Name & "in Vetro Station is not in the ZalvaRex Central database!" & vbCrLf & vbCrLf & "The data import process is aborted!", MsgBoxStyle.Exclamation)
                        resultok = False
                        Exit For
                    End If
                Catch wx As Exception
                    MsgBox(wx.Message)
                    resultok = False
                    Exit For
                End Try

            Else
                ' END OF FILE
                Return True
            End If

        Next

        ' Reached when the loop ends or is left early; it is False only when an unknown user or an
        ' exception stopped the loop.
        Return resultok

    End Function

End Class
