' Dialog that writes a two-record instruction file to a USB drive for a Vetro clock, and keeps
' Windows AutoPlay from popping up while it is open. Load registers the QueryCancelAutoPlay
' message id, and WndProc answers that message so the shell cancels AutoPlay. On Reset,
' tpGetVetroDrive finds the drive that holds a V4520 marker file. The records are then built from
' the numeric control's value and passed to tpWriteFile. The dialog closes with OK only when no
' exception was raised along the way.
Imports System.Runtime.InteropServices
Public Class DiaUSBResetNew


    ' Windows API call and constant value needed to detect
    ' the "QueryCancelAutoPlay" message.
    ' ------------------------------------------------------
    <DllImport("user32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function RegisterWindowMessage(ByVal lpString As String) As UInteger
    End Function
    ''' <summary>
    ''' Holds the id returned by RegisterWindowMessage; it stays zero until the Load handler runs,
    ''' so before then only a message numbered zero would match in WndProc.
    ''' </summary>
    Private g_QueryCanceLAutoPlay As UInteger = 0

    Private Records As String()

    ' --------------------------------------------------------------
    ' Override the WndProc procedure to intercept the
    ' QueryCancelAutoPlay message.
    ' --------------------------------------------------------------
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        If (m.Msg = g_QueryCanceLAutoPlay) Then
            ' A nonzero result tells the shell to cancel AutoPlay, and returning early keeps the
            ' base form from also handling the message.
            m.Result = New IntPtr(1)         ' "Disabled"
            Return
        End If

        MyBase.WndProc(m)

    End Sub

    ''' <summary>
    ''' Returns the root of the first drive, in GetLogicalDrives order, that has a V4520 file at its
    ''' root, skipping A: and B:; a drive that throws is passed over by the empty Catch, and an
    ''' empty string means none was found.
    ''' </summary>
    Function tpGetVetroDrive() As String
        Dim lsVetroDrive As String = ""
        Dim lasDevices() As String
        Dim lsDevice As String

        lasDevices = System.IO.Directory.GetLogicalDrives
        lsVetroDrive = ""
        For liCount As Integer = 0 To lasDevices.GetUpperBound(0)
            Try
                lsDevice = lasDevices(liCount)
                If lsDevice <> "A:\" And lsDevice <> "B:\" Then
                    ' check the drive for a vetro 4500K file 
                    If System.IO.File.Exists(lsDevice & "V4520") Then
                        lsVetroDrive = lsDevice
                        Exit For
                    End If
                End If
            Catch
            End Try
        Next
        Return lsVetroDrive
    End Function
    Private Sub DiaUSBResetNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' --------------------------------------------
        ' Register for QueryCancelAutoPlay message.
        ' --------------------------------------------
        g_QueryCanceLAutoPlay = RegisterWindowMessage("QueryCancelAutoPlay")
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' --------------------------------------------------------------
        ' Identify the vetro Drive
        ' --------------------------------------------------------------
        Dim sDevice As String = tpGetVetroDrive()
        Try
            ' --------------------------------------------------------------
            ' Create the RF file to be copied to the USB drive
            ' --------------------------------------------------------------
            If sDevice <> "" Then
                Dim lsRecord As String
                Dim lsFileName As String

                Dim lsTempRecord As String

                ' Example: a value of 7 gives "00007"; each record is a three-character tag plus a
                ' field padded to 29 characters, 32 characters in all.
                lsTempRecord = nudNoTrans.Value.ToString.PadLeft(5, "0"c)

                ' create the third instructions
                lsRecord = "47:" & lsTempRecord.PadRight(29, " "c) & "+"
                ' create the next record
                lsTempRecord = "Y"
                lsRecord = lsRecord & "99:" & lsTempRecord.PadRight(29, " "c) & "+"
                ' Because the string ends with a plus sign, Split yields three entries, the last
                ' one empty, and that array is what tpWriteFile receives.
                Records = lsRecord.Split("+"c)

                ' The name is the drive root, then V, the selected clock's serial number and the
                ' .TPI extension.
                lsFileName = sDevice & "V" & Vetro(VetroIndex).SerialNumber & ".TPI"

                ' Write rf file to USB drive
                tpWriteFile(lsFileName, Records)

                ' kill the data from memory
                Records = Nothing
                MsgBox("The instruction was written to the USB drive successfully!" & vbNewLine & vbNewLine & _
                        "   - Remove the USB drive from the PC and insert it into the Vetro clock." & vbNewLine & _
                        "   - Enter Administrative mode on the clock and select 'Read USB drive'.", MsgBoxStyle.Information)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                MsgBox("Insert the ZalvaRex USB drive and try again.", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Any exception from building or writing the file lands here, and the dialog stays
            ' open so the user can retry.
            MsgBox("The file was not created successfully on the USB drive!" & vbNewLine & vbNewLine & _
                    "Remove the USB drive and try again.", MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
