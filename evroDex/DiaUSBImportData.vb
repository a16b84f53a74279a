''' <summary>
''' Polls the logical drives on a timer and, when a drive root holds a file named V4520, opens the
''' DiaVetroDataImport dialog modally, once per appearance of that drive. Load starts the polling
''' and registers the QueryCancelAutoPlay message, which WndProc answers with 1 to cancel Windows
''' AutoPlay.
''' </summary>
Public Class DiaUSBImportData
    Private Declare Unicode Function RegisterWindowMessage Lib "user32.dll" Alias "RegisterWindowMessage" (ByVal lpString As String) As UInt32
    Private g_QueryCanceLAutoPlay As UInt32 = 0

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = g_QueryCanceLAutoPlay Then
            m.Result = CType(1, IntPtr)
            Exit Sub
        End If
        MyBase.WndProc(m)
    End Sub

    Private Sub tmrVetroScan_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrVetroScan.Tick
        ' The static flag survives between ticks, and it is cleared only on a tick that finds no
        ' drive.
        Static blOpenDlg As Boolean = False

        DriveLetter = tpGetVetroDrive()

        If DriveLetter <> "" Then
            If blOpenDlg = False Then
                blOpenDlg = True
                Dim Dlg As DiaVetroDataImport = New DiaVetroDataImport
                ' Ticks can still fire while the modal dialog runs, and the flag stops a second
                ' dialog from opening.
                Dlg.ShowDialog()
                Dlg.Dispose()

            End If
        Else
            blOpenDlg = False
        End If
    End Sub

    Function tpGetVetroDrive() As String
        Dim Drive As String
        Dim sDrives() As String
        Dim i As Integer
        Dim strOutPath As String = ""

        sDrives = IO.Directory.GetLogicalDrives
        strOutPath = ""
        For i = 0 To sDrives.GetUpperBound(0)
            ' An exception from any drive is swallowed, so the scan moves on to the next root.
            Try
                Drive = sDrives(i)
                If Drive <> "A:\" And Drive <> "B:\" Then
                    If System.IO.File.Exists(Drive & "V4520") Then
                        strOutPath = Drive
                        Exit For
                    End If
                End If
            Catch
            End Try
        Next
        ' Returns the first matching root, such as "E:\", or "" when none matches.
        tpGetVetroDrive = strOutPath
    End Function

    Private Sub DiaUSBImportData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tmrVetroScan.Enabled = True
        g_QueryCanceLAutoPlay = RegisterWindowMessage("QueryCancelAutoPlay")
    End Sub

End Class
