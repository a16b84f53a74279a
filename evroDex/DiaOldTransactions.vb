''' <summary>
''' Asks the selected clock to mark a chosen number of its stored transactions as new again, so a
''' later "Get Transactions" run can fetch them. The button sends a "47:" command over the shared
''' UDP client, then spins until either Ack80_F or TimeOut_F is set. Ack80_F is never set in this
''' class, so the wait ends only when code outside it sets the flag or the ten-second timer fires.
''' </summary>
Public Class DiaOldTransactions

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'Re-acquire x number of transactions
        If Vetro(VetroIndex).Connected = True Then
            Try
                ' Cleared before sending so that a flag left over from an earlier command cannot
                ' end the wait at once.
                Ack80_F = False

                Dim cmd As String = "47:"
                ' The count is zero-padded to five digits; for example, 120 gives "47:00120".
                cmd = cmd & nudNoTrans.Value.ToString.PadLeft(5, "0"c)
                Dim send_buffer As [Byte]() = System.Text.Encoding.ASCII.GetBytes(cmd)

                ' Sent to the selected clock like every other command, without connecting the
                ' shared socket (a connected socket refuses the later sends that name an endpoint).
                VetroUDP.EP = New System.Net.IPEndPoint(System.Net.IPAddress.Parse(Vetro(VetroIndex).IPAddress), 30304)
                VetroUDP.UDPClient.Send(send_buffer, send_buffer.Length, VetroUDP.EP)

                TimeOut_F = False
                tmrAckTimeOut.Interval = 10000
                tmrAckTimeOut.Enabled = True

                'Wait for ack.
                While Ack80_F = False And TimeOut_F = False
                    ' Pumping messages here lets the timer tick and other handlers run; without it
                    ' the loop could never see either flag change.
                    Application.DoEvents()
                End While

                tmrAckTimeOut.Enabled = False

                If TimeOut_F = True Then
                    MsgBox("This function failed.", MsgBoxStyle.Exclamation)
                    Exit Sub
                Else
                    MsgBox(nudNoTrans.Value & " transactions have been marked as new within this clock." & vbCrLf & vbCrLf &
                           "Use the network or USB function 'Get Transactions...' to retrieve these transactions.", MsgBoxStyle.Information)
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub tmrAckTimeOut_Tick(sender As Object, e As EventArgs) Handles tmrAckTimeOut.Tick
        ' Only sets the flag; the waiting loop stops the timer itself.
        TimeOut_F = True
    End Sub
End Class
