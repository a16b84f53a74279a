''' <summary>
''' Sets the clock of the selected Vetro unit over UDP and shows the PC's own time while the dialog
''' is open. The load handler fills both pickers and starts tmrTime, which redraws the label on each
''' tick. OK builds a "03:" command, sends it to port 30304 and then waits in a DoEvents loop. The
''' loop ends when the shared Ack80_F flag turns True or when tmrAckTimeOut sets TimeOut_F. The
''' dialog closes with OK only after an acknowledgement.
''' </summary>
Public Class DiaDateTime
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim mAdaSystem As New dstpDataTableAdapters.tblSystemTableAdapter
        Dim mStrCommand As String
        Dim mBytCommand() As Byte
        Try
            ' Cleared before sending so that an acknowledgement from an earlier command cannot end
            ' the wait below.
            Ack80_F = False
            If Me.rbNow.Checked = True Then
                mStrCommand = "03:" & Format(Now, "yyyyMMddHHmm")
                '03:yyyyMMddHHmm+x (=1 for PM and =0 for AM)
            Else
                ' The date comes from dtpDate and the hour and minute from dtpTime. HH is the
                ' 24-hour hour, so 2:05 PM gives 1405.
                mStrCommand = "03:" & Format(Me.dtpDate.Value, "yyyyMMdd") & Format(Me.dtpTime.Value, "HHmm")
            End If
            ' The suffix comes from the system table, not from the chosen time: it is +1 when
            ' GetAMPM is true and +0 otherwise.
            If mAdaSystem.GetAMPM Then
                mStrCommand = mStrCommand & "+1"
            Else
                mStrCommand = mStrCommand & "+0"
            End If

            Cursor.Current = Cursors.WaitCursor
            mBytCommand = System.Text.Encoding.ASCII.GetBytes(mStrCommand)
            ' VetroUDP.EP must already exist here. Its address is set first, and then the endpoint
            ' is rebuilt with that address and port 30304.
            VetroUDP.EP.Address = System.Net.IPAddress.Parse(Vetro(VetroIndex).IPAddress)
            VetroUDP.EP = New System.Net.IPEndPoint(VetroUDP.EP.Address, 30304)
            VetroUDP.UDPClient.Send(mBytCommand, mBytCommand.Length, VetroUDP.EP)
            'wait for acknowlegment from vetro
            TimeOut_F = False
            tmrAckTimeOut.Interval = 10000
            tmrAckTimeOut.Enabled = True
            ' DoEvents keeps messages flowing so the timer tick can fire. This form never sets
            ' Ack80_F itself.
            While Ack80_F = False And TimeOut_F = False
                Application.DoEvents()
            End While
            tmrAckTimeOut.Enabled = False
            Cursor.Current = Cursors.Default
            If TimeOut_F = True Then
                MsgBox("Error setting the date and time.", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                MsgBox("The date and time was set successfully!", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Reached on an unparsable IP string or a send failure. The dialog stays open so the
            ' user can try again.
            MsgBox("The setting the date and time was not successfu. " & vbCrLf & vbCrLf & _
            "Check your network connection and try again.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub DiaDateTime_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblDateTime.Text = Now.ToLongDateString & "  -  " & Now.ToLongTimeString
        Me.dtpDate.Value = Now
        Me.dtpTime.Value = Now
        Me.tmrTime.Enabled = True
    End Sub
    Private Sub tmrTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTime.Tick
        Me.lblDateTime.Text = Now.ToLongDateString & "  -  " & Now.ToLongTimeString
    End Sub

    Private Sub tmrAckTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAckTimeOut.Tick
        ' Ends the wait loop in OK_Button_Click once the 10000 ms interval passes.
        TimeOut_F = True
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
