' Sends the station name typed in the dialog to the selected clock as a "24:" command over UDP
' port 30304. It then waits up to 10 seconds for the shared Ack80_F flag while the timer's Tick
' can set TimeOut_F. After an acknowledgement it saves the name in the Vetro entry and the
' database.
Imports System.Net

Public Class DiaSetLogicalName


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim bEA() As Byte
        Dim Cmd As String
        Dim TA As New dsNetworkTableAdapters.tbl4520TableAdapter
        Try
            ' The name is padded to 20 characters, so "Lobby" is sent as "24:Lobby" followed by 15
            ' spaces. PadRight never truncates, so a longer name is sent in full.
            Cmd = "24" & ":" & TxtStationName.Text.PadRight(20)
            bEA = System.Text.Encoding.ASCII.GetBytes(Cmd)

            ' Reset before sending so that only an acknowledgement arriving after this point ends
            ' the loop.
            Ack80_F = False
            VetroUDP.EP.Address = System.Net.IPAddress.Parse(Vetro(VetroIndex).IPAddress)
            VetroUDP.EP = New System.Net.IPEndPoint(VetroUDP.EP.Address, 30304)
            VetroUDP.UDPClient.Send(bEA, bEA.Length, VetroUDP.EP)

            TimeOut_F = False
            tmrAckTimeOut.Interval = 10000
            tmrAckTimeOut.Enabled = True

            ' The loop exits when Ack80_F is set elsewhere or when the Tick handler sets TimeOut_F
            ' after 10000 ms.
            Do While Not Ack80_F And Not TimeOut_F
                Application.DoEvents()
            Loop

            tmrAckTimeOut.Enabled = False
            If TimeOut_F Then
                MsgBox("Setting the clock name was unsuccessful!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            MsgBox("The clock name was set successfully!", MsgBoxStyle.Information)

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Updated only after an acknowledgement. The password is passed unchanged, so the database
        ' row keeps it.
        Vetro(VetroIndex).LogicalName = TxtStationName.Text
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

    Private Sub DiaSetLogicalName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TxtStationName.Text = Vetro(VetroIndex).LogicalName
    End Sub
End Class
