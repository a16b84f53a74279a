' Sends the user profile table to a device over UDP and shows the progress of the transfer. On
' load a timer starts, and its first tick calls Transmit, so sending begins after the form is up.
' Transmit packs the rows into batches of up to five records and sends each batch as ASCII to
' Vetro(VetroIndex) on port 30304. It then polls the Ack80_F flag, which this form only clears,
' and the TimeOut_F flag, which tmrAckTimeOut sets. Each batch is tried up to five times, and a
' batch that is never acknowledged ends the transfer with an error status.
Imports System.Net
Imports System.Text
Imports System.Math

Public Class FrmProgress

    Private Sub FrmProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tmrProgress.Enabled = True

    End Sub
    Public Sub Transmit()
        'Transmit the user setup data
        Dim dst As New dstpData
        Dim tblUserData As DataTable
        Dim iButton As String
        Dim msgStr As String
        Dim msgTyp As String
        Dim response As Integer
        Dim tempData As String
        Dim rowStart As Integer
        Dim userName As String
        Dim userID As Integer
        Dim rowCount As Integer
        Dim adpProfile As New dstpDataTableAdapters.tblProfileTableAdapter

        Dim k As Integer
        Dim tempArr() As Byte

        ' Also turns off the start timer, so its Tick cannot call Transmit again while DoEvents
        ' runs below.
        tempData = "" : tmrProgress.Enabled = False
        adpProfile.Fill(dst.tblProfile)
        tblUserData = dst.tblProfile
        'Load data
        AckStr = ""

        If tblUserData.Rows.Count > 0 Then
            pBarProgress.Value = 0
            ' The bar gains 5 for each batch, and the extra 10 keeps it from overflowing. For
            ' example, 12 rows give a maximum of 22, and three batches add 15.
            pBarProgress.Maximum = tblUserData.Rows.Count + 10

            For rowStart = 0 To tblUserData.Rows.Count - 1 Step 5
                Ack80_F = False

                ' This takes the remaining row count, capped at 5. For example, with 12 rows and
                ' rowStart 10, it gives 12-1-10+1 = 2.
                If tblUserData.Rows.Count - 1 - rowStart >= 5 Then
                    rowCount = 5
                Else
                    rowCount = tblUserData.Rows.Count - 1 - rowStart + 1
                End If

                msgStr = ""

                For dataRow As Integer = rowStart To rowStart + rowCount - 1
                    With tblUserData.Rows(dataRow)
                        If IsDBNull(.Item("UserID")) Then 'Invalid userID - value Nothing
                            response = MsgBox("The User ID for employee:" & vbCrLf & vbCrLf & .Item("NameDisplay") & vbCrLf & vbCrLf &
                                                "Is invalid!" & vbCrLf & vbCrLf & "Do you want skip this employee and continue?",
                                                MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                            ' Answering No ends the transfer with no status text set.
                            If response = vbNo Then btnClose.Visible = True : Exit Sub
                            ' A skipped employee is not counted in the header.
                            rowCount -= 1
                        Else
                            userID = tblUserData.Rows(dataRow).Item("UserID")
                            userName = tblUserData.Rows(dataRow).Item("NameDisplay")
                            If IsDBNull(tblUserData.Rows(dataRow).Item("iButton")) Then
                                iButton = ""
                            Else : iButton = tblUserData.Rows(dataRow).Item("iButton")
                            End If
                            ' A 12-character number is widened to 16 characters. An all-zero
                            ' number gets zero padding, and any other number is wrapped in the
                            ' iButtonCS and iButtonFamily columns.
                            If iButton.Length = 12 Then
                                If iButton = "000000000000" Then
                                    iButton = iButton + "0000"
                                Else
                                    iButton = .Item("iButtonCS") & iButton & .Item("iButtonFamily")
                                End If
                            End If
                            ' An empty number becomes 16 zeros, so it passes the length check.
                            If iButton.Trim = "" Then iButton = "0000000000000000"

                            If CBool(.Item("IDEnable")) = True Then msgTyp = "1" Else msgTyp = "0"

                            ' A number that is not 16 characters long, including a widened one, is
                            ' offered for skipping.
                            If iButton.Length <> 16 Then
                                response = MsgBox("The iButton Number for employee:" & vbCrLf & vbCrLf & .Item("NameDisplay") & vbCrLf & vbCrLf &
                                                    "Is invalid!" & vbCrLf & vbCrLf & "Do you want skip this employee and continue?",
                                                    MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                                If response = vbNo Then btnClose.Visible = True : Exit Sub
                                rowCount -= 1
                                Continue For
                            End If
                            ' Each record is the enable digit, a 4-digit ID, the 16-character
                            ' iButton and the name quoted and padded to 20. A '+' closes the
                            ' record.
                            msgStr = msgStr + msgTyp + "," + userID.ToString.PadLeft(4, "0"c) + "," + iButton + ",""" + userName.PadRight(20, " "c) + """+"
                        End If
                    End With
                Next
                ' The header holds the first row index and the number of records kept. For
                ' example, rowStart 5 with one skipped record gives "43:005+04+".
                msgStr = "43:" + rowStart.ToString.PadLeft(3, "0"c) + "+" + rowCount.ToString.PadLeft(2, "0"c) + "+" + msgStr 'Construct the base message string

                For k = 1 To 5
                    tempArr = System.Text.Encoding.ASCII.GetBytes(msgStr)
                    VetroUDP.EP.Address = Net.IPAddress.Parse(Vetro(VetroIndex).IPAddress)
                    ' The endpoint is rebuilt on every attempt, always to port 30304.
                    VetroUDP.EP = New Net.IPEndPoint(VetroUDP.EP.Address, 30304)
                    VetroUDP.UDPClient.Send(tempArr, tempArr.Length, VetroUDP.EP)
                    tempData = tempData + rowStart.ToString + "+"
                    ' Each attempt waits up to 10 seconds for an acknowledgement.
                    TimeOut_F = False : tmrAckTimeOut.Interval = 10000 : tmrAckTimeOut.Enabled = True

                    Do While Not Ack80_F And Not TimeOut_F
                        ' DoEvents lets the timer Tick, and whatever sets Ack80_F, run while the
                        ' loop waits.
                        Application.DoEvents()
                    Loop 'Wait here for the acknowledgement (or timeout) 

                    tmrAckTimeOut.Enabled = False
                    If TimeOut_F = False Then
                        Exit For
                    End If
                Next

                ' This is reached only after all five attempts have timed out.
                If TimeOut_F = True Then
                    lblStatus.ForeColor = Color.Red : lblStatus.Text = "Not all of the data was transferred successfully!"
                    btnClose.Visible = True
                    Exit Sub
                End If
                pBarProgress.Value += 5
            Next
        End If

        pBarProgress.Value = pBarProgress.Maximum
        btnClose.Visible = True
        lblStatus.ForeColor = Color.Green
        lblStatus.Text = "The user setup data was transferred successfully!"
    End Sub

    Private Sub tmrAckTimeOut_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAckTimeOut.Tick
        ' Sets the flag that the wait loop in Transmit polls.
        TimeOut_F = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub tmrProgress_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrProgress.Tick
        ' The timer is disabled first so it fires only once.
        tmrProgress.Enabled = False
        Transmit()
    End Sub

End Class
