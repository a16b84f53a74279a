''' <summary>
''' Synchronizes users from the selected clock over the shared UDP client. Loading the dialog sends
''' "49:" and waits for Ack75_F or a ten-second timeout, then shows the count held in tpNoUsers.
''' Retrieve then requests each user in turn with "48:" plus its index, waiting on Ack74_F and
''' resending up to five times. Neither ack flag nor tpNoUsers is set in this class, so both depend
''' on code outside it updating them during the message-pumping waits. TimeOut_F and the one timer
''' are shared by both waits, and each wait resets them first.
''' </summary>
Public Class diaNetGetUserSetup

    Private Sub diaNetGetUserSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'Check that the clock has users to be retrieved.
            Ack75_F = False

            ' The count query carries no argument.
            Dim cmd As String = "49:"
            Dim send_buffer As [Byte]() = System.Text.Encoding.ASCII.GetBytes(cmd)

            'Send the message.
            VetroUDP.EP.Address = Net.IPAddress.Parse(Vetro(VetroIndex).IPAddress)
            VetroUDP.EP = New Net.IPEndPoint(VetroUDP.EP.Address, 30304)
            VetroUDP.UDPClient.Send(send_buffer, send_buffer.Length, VetroUDP.EP)

            TimeOut_F = False
            tmrAckTimeOut.Interval = 10000
            tmrAckTimeOut.Enabled = True

            'Wait for ack.
            While Ack75_F = False And TimeOut_F = False
                Application.DoEvents()
            End While

            tmrAckTimeOut.Enabled = False

            If TimeOut_F = True Then
                MsgBox("Timed Out!", MsgBoxStyle.Exclamation)
                Me.Close()
            End If

            'We now have the number of users to retrieve.
            pBar.Visible = False
            ' Nothing here assigns tpNoUsers, so the message reflects whatever value it holds once
            ' the wait ends.
            If tpNoUsers = 0 Then
                lblProgress.Text = "There are no users setup in this clock."
                btnRetrieve.Visible = False
            Else
                lblProgress.Text = "There are " & tpNoUsers & " users to retrieve and synchronize."
                btnRetrieve.Visible = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnRetrieve_Click(sender As Object, e As EventArgs) Handles btnRetrieve.Click
        ' Not clicked again while this retrieval waits.
        btnRetrieve.Enabled = False
        pBar.Value = 0
        pBar.Visible = True
        lblProgress.Visible = False
        lblUpdating.Visible = True
        lblCount.Visible = True
        lblof.Visible = True

        ' Indices run from zero, so five users are requested as 0 to 4, and a count of zero sends
        ' nothing.
        For i = 0 To tpNoUsers - 1
            Try
                Ack74_F = False

                Dim cmd As String = "48:"
                ' The index is zero-padded to three digits; for example, user 7 gives "48:007".
                cmd = cmd & i.ToString.PadLeft(3, "0"c)

                Dim send_buffer As [Byte]() = System.Text.Encoding.ASCII.GetBytes(cmd)

                'Send the message.
                VetroUDP.EP.Address = Net.IPAddress.Parse(Vetro(VetroIndex).IPAddress)
                VetroUDP.EP = New Net.IPEndPoint(VetroUDP.EP.Address, 30304)
                VetroUDP.UDPClient.Send(send_buffer, send_buffer.Length, VetroUDP.EP)

                'Try a few times to wait for an ack, asking again each time.
                For j = 1 To 5
                    ' The first attempt was already sent above, so only attempts 2 to 5 resend the
                    ' same buffer.
                    If j > 1 Then VetroUDP.UDPClient.Send(send_buffer, send_buffer.Length, VetroUDP.EP)
                    ' Reset on every attempt so that only an ack arriving during this attempt ends
                    ' its wait.
                    Ack74_F = False
                    TimeOut_F = False
                    tmrAckTimeOut.Interval = 10000
                    tmrAckTimeOut.Enabled = True

                    'Wait for ack.
                    While Ack74_F = False And TimeOut_F = False
                        Application.DoEvents()
                    End While

                    tmrAckTimeOut.Enabled = False

                    ' A success stops the retries and leaves TimeOut_F False for the check below.
                    If TimeOut_F = False Then Exit For
                Next

                ' Reached only after all five attempts timed out, up to about fifty seconds for
                ' one user. The remaining users are then skipped.
                If TimeOut_F = True Then
                    MsgBox("Failed to retrieve all of the user information.", MsgBoxStyle.Exclamation)
                    Exit For
                End If

                ' The bar advances once per user that was acknowledged.
                pBar.Value = pBar.Value + 1

                lblCount.Text = CStr(i + 1)
                lblof.Text = "of " & tpNoUsers
            Catch ex As Exception
                MsgBox(ex.Message)
                ' Any exception ends the whole retrieval rather than moving on to the next user.
                Exit For
            End Try
        Next
    End Sub

    Private Sub tmrAckTimeOut_Tick(sender As Object, e As EventArgs) Handles tmrAckTimeOut.Tick
        ' Sets the flag for whichever wait is currently running.
        TimeOut_F = True
    End Sub
End Class
