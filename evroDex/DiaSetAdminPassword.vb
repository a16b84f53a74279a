''' <summary>
''' Dialog that sends a new six-digit administrator password to the selected clock over UDP and
''' stores it only once the clock acknowledges it. Load fills the box with the current password. OK
''' validates the text, sends a "27:" command to port 30304 and pumps messages until something
''' outside this class sets Ack80_F, or until the Tick handler sets TimeOut_F after 10 seconds.
''' After an acknowledgement, the in-memory Vetro entry and the table row keyed by model-serial are
''' updated, and the dialog closes with OK.
''' </summary>
Public Class DiaSetAdminPassword

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' IsNumeric alone passes "12345" and "+1.234", and MaxLength only caps the length at 6.
        If Not IsNumeric(txtAdminPassword.Text) Or txtAdminPassword.Text Like "*[!0-9]*" Then
            MsgBox("The password must be a 6 digit number.", vbExclamation)
            Exit Sub
        ElseIf txtAdminPassword.Text.Length <> 6 Then
            MsgBox("The password must be a 6 digit number.", vbExclamation)
            Exit Sub
        End If

        Dim bEA() As Byte
        Dim Cmd As String

        ' Cleared before sending so that an acknowledgement left over from an earlier command
        ' isn't taken as the reply to this one.
        Ack80_F = False

        Try

            ' For example, "123456" becomes "27:123456" followed by 14 spaces, which is 23 ASCII
            ' bytes.
            Cmd = "27" & ":" & txtAdminPassword.Text.PadRight(20)
            bEA = System.Text.Encoding.ASCII.GetBytes(Cmd)

            VetroUDP.EP.Address = System.Net.IPAddress.Parse(Vetro(VetroIndex).IPAddress)
            VetroUDP.EP = New System.Net.IPEndPoint(VetroUDP.EP.Address, 30304)
            VetroUDP.UDPClient.Send(bEA, bEA.Length, VetroUDP.EP)

            TimeOut_F = False
            tmrAckTimeOut.Interval = 10000
            tmrAckTimeOut.Enabled = True

            ' DoEvents keeps the message loop running so the timer's Tick can fire and end the
            ' wait.
            Do While Not Ack80_F And Not TimeOut_F
                Application.DoEvents()
            Loop

            tmrAckTimeOut.Enabled = False
            If TimeOut_F Then
                MsgBox("Setting the clock administrator password was unsuccessful!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            MsgBox("The clock administrator password was set successfully!", MsgBoxStyle.Information)

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Reached only after an acknowledgement; the timeout and exception paths both exit
        ' earlier, leaving the stored password unchanged.
        Vetro(VetroIndex).Password = txtAdminPassword.Text

        Dim TA As New dsNetworkTableAdapters.tbl4520TableAdapter
        TA.SetNamePasswordBySN(Vetro(VetroIndex).LogicalName, Vetro(VetroIndex).Password, Vetro(VetroIndex).ModelNumber & "-" & Vetro(VetroIndex).SerialNumber)


        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub tmrAckTimeOut_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAckTimeOut.Tick
        TimeOut_F = True
    End Sub
    Private Sub DiaSetAdminPassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtAdminPassword.Text = Vetro(VetroIndex).Password
    End Sub
End Class
