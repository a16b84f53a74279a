''' <summary>
''' Pulls stored transactions from the selected Vetro unit over UDP. On load it sends "46:" to port
''' 30304 and waits up to 10 seconds for Ack73_F. It then shows the count held in tpNoTrans and
''' offers btnRetrieve only when that count is nonzero. Retrieval sends "42:" once and then waits
''' for one Ack71_F per transaction, each with its own timeout, counting tpNoTrans down and
''' advancing pBar. Both waits are DoEvents loops that end on the shared flag or on TimeOut_F from
''' tmrAckTimeOut.
''' </summary>
Public Class DiaNetGetTransactions
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub DiaNetGetTransactions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Cleared first so that only an acknowledgement arriving after this send ends the
            ' wait.
            Ack73_F = False
            Dim strCommand As String
            Dim bytCommand() As Byte


            strCommand = "46:"
            bytCommand = System.Text.Encoding.ASCII.GetBytes(strCommand)
            VetroUDP.EP.Address = System.Net.IPAddress.Parse(Vetro(VetroIndex).IPAddress)
            VetroUDP.EP = New System.Net.IPEndPoint(VetroUDP.EP.Address, 30304)
            VetroUDP.UDPClient.Send(bytCommand, bytCommand.Length, VetroUDP.EP)

            'wait for acknlegment from vetro
            TimeOut_F = False
            Me.tmrAckTimeOut.Interval = 10000
            Me.tmrAckTimeOut.Enabled = True
            While Ack73_F = False And TimeOut_F = False
                Application.DoEvents()
            End While
            Me.tmrAckTimeOut.Enabled = False

            If TimeOut_F = True Then
                MsgBox("Timed Out!", MsgBoxStyle.Exclamation)
                ' On timeout the form opens with its designer labels; there is no count to
                ' retrieve.
                Me.btnRetrieve.Visible = False
                Exit Sub
            End If

            Me.pBar.Visible = False
            ' tpNoTrans is shared state and is read here only after Ack73_F has ended the wait.
            If tpNoTrans = 0 Then
                Me.lblProgress.Text = "There are no transactions to retrieve."
                Me.btnRetrieve.Visible = False
                Me.lblNumber.Visible = False
            Else
                Me.lblProgress.Text = "There are " & tpNoTrans & " transactions ready to retrieve."
                Me.btnRetrieve.Visible = True
                Me.lblNumber.Visible = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub tmrAckTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAckTimeOut.Tick
        ' Sets the flag that ends whichever wait loop this form is running.
        TimeOut_F = True
    End Sub

    Private Sub btnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetrieve.Click
        Dim intX As Integer

        ' Not clicked again while this retrieval waits.
        Me.btnRetrieve.Enabled = False
        ' The maximum is the count at the start, so the bar fills as each acknowledgement arrives.
        Me.pBar.Maximum = tpNoTrans
        Me.pBar.Visible = True
        Me.lblProgress.Text = "There are " & tpNoTrans & " transactions to retrieve."

        Try

            Dim strCommand As String
            Dim bytCommand() As Byte


            strCommand = "42:"
            bytCommand = System.Text.Encoding.ASCII.GetBytes(strCommand)
            VetroUDP.EP.Address = System.Net.IPAddress.Parse(Vetro(VetroIndex).IPAddress)
            VetroUDP.EP = New System.Net.IPEndPoint(VetroUDP.EP.Address, 30304)
            VetroUDP.UDPClient.Send(bytCommand, bytCommand.Length, VetroUDP.EP)

            ' The end value is evaluated once, so decrementing tpNoTrans inside the loop does not
            ' shorten it. With 3 transactions the loop runs three times, tpNoTrans goes 2, 1, 0
            ' and pBar.Value rises by 3.
            For intX = 1 To tpNoTrans

                ' Reset on every pass, so each transaction needs its own acknowledgement within
                ' its own 10-second window.
                Ack71_F = False
                TimeOut_F = False
                Me.tmrAckTimeOut.Interval = 10000
                Me.tmrAckTimeOut.Enabled = True
                Do While Ack71_F = False And TimeOut_F = False
                    Application.DoEvents()
                Loop
                Me.tmrAckTimeOut.Enabled = False

                ' A timeout skips the remaining waits. tpNoTrans keeps the count still
                ' outstanding, and btnRetrieve stays disabled.
                If TimeOut_F = True Then
                    MsgBox("Failed to retrieve all of the transactions.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                tpNoTrans = tpNoTrans - 1
                Me.pBar.Value = Me.pBar.Value + 1
                Me.lblProgress.Text = "There are " & tpNoTrans & " transactions to retrieve."
            Next intX

        Catch ex As Exception
            ' Catches an unparsable IP string or a send failure. Progress shown so far stays as it
            ' is.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
