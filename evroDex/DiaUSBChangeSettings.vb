Option Explicit On
Public Class DiaUSBChangeSettings
    Dim tpNofDrives2 As Integer
    Dim Records() As String              'Array of strings
    'the following code is to disable autoplay when inserting the usb
    Private g_QueryCanceLAutoPlay As UInt32 = 0

    Private Declare Unicode Function RegisterWindowMessage Lib "user32.dll" Alias "RegisterWindowMessage" (ByVal lpString As String) As UInt32

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = g_QueryCanceLAutoPlay Then
            ' This is the WM_QUERYCANCELAUTOPLAY message. Normally you would pop up a MessageBox
            ' asking the user if they want to cancel AutoPlay, but in our case we always want to 
            ' cancel AutoPlay, so we return TRUE immediately
            m.Result = 1
        Else
            MyBase.WndProc(m) ' Call the base class WndProc, we do not want to effect normal processing
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim ts As New evroDex.dsNetworkTableAdapters.tbl4520TableAdapter()
        ' The numeric check comes before the length check, so non-numeric input gets its own
        ' message.
        If Not IsNumeric(txtAdminPassword.Text) Or txtAdminPassword.Text Like "*[!0-9]*" Then
            MsgBox("The password must be all numeric.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            If txtAdminPassword.Text.Length <> 6 Then
                MsgBox("The password must be a 6 digit number.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        Dim tpDrive As String = tpGetVetroDrive()
        If tpDrive <> "" Then
            Dim ModelSN As String = Vetro(VetroIndex).ModelNumber & "-" & Vetro(VetroIndex).SerialNumber
            ' The database and the in-memory Vetro entry are updated before the settings file is
            ' written.
            ts.SetNamePasswordBySN(TxtStationName.Text, txtAdminPassword.Text, ModelSN)
            Vetro(VetroIndex).LogicalName = TxtStationName.Text
            Vetro(VetroIndex).Password = txtAdminPassword.Text
            Call CreateChangeSettingsFile()
            ' Example: drive "E:\" and serial 123 give "E:\V123.TPI".
            Dim tpFilename As String = tpDrive & "V" & Vetro(VetroIndex).SerialNumber & ".TPI"
            tpWriteFile(tpFilename, Records)
            Records = Nothing
            Me.DialogResult = System.Windows.Forms.DialogResult.Yes
            Me.Close()
        Else
            MsgBox("Insert the ZalvaRex USB drive and try again.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Public Function tpGetVetroDrive() As String
        Dim tpUsbDrive As String
        Dim tpDrive As String
        Dim mylistOfDrives() As String = IO.Directory.GetLogicalDrives()
        tpUsbDrive = ""
        ' The first drive whose root holds a "V4520" file is taken as the clock's USB drive. Any
        ' drive that throws is skipped.
        For tpNofDrives As Integer = 0 To mylistOfDrives.GetUpperBound(0)
            Try
                tpDrive = mylistOfDrives(tpNofDrives)
                If System.IO.File.Exists(tpDrive & "V4520") Then
                    tpUsbDrive = tpDrive
                    Exit For
                End If
            Catch
            End Try
        Next

        Return (tpUsbDrive)

    End Function
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub DiaNewClock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtStationName.Text = Vetro(VetroIndex).LogicalName
        txtAdminPassword.Text = Vetro(VetroIndex).Password

        ' Windows assigns this message id at run time, so WndProc can only match it after Load has
        ' run.
        g_QueryCanceLAutoPlay = RegisterWindowMessage("QueryCancelAutoPlay")

    End Sub
    Sub CreateChangeSettingsFile()

        Dim SE As String
        Dim SG As String

        'Assembling contents of file
        ' "+" ends a record, so it cannot stand in the name.
        SE = "24:" & Vetro(VetroIndex).LogicalName.Replace("+", " ").PadRight(29, " ") & "+"
        SE = SE & "27:" & Vetro(VetroIndex).Password.PadRight(29, " ") & "+"
        SG = "Y"
        SE = SE & "99:" & SG.PadRight(29, " ") & "+"

        'Converting string to array of strings
        Records = SE.Split("+"c)

    End Sub

End Class
