''' <summary>
''' Loads the sync mode from TxTime_Enabled and the interval from the Vetro entries, then on close
''' writes both choices into every row of the table and saves them.
''' </summary>
Public Class FrmAllDateTime

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim dt As DataTable
        Dim ta As New dsNetworkTableAdapters.tbl4520TableAdapter

        dt = ta.GetData()

        For i = 0 To dt.Rows.Count - 1
            dt.Rows(i).Item("Sync_Enabled") = rbSync.Checked
            dt.Rows(i).Item("Sync_Interval") = nudInterval.Value
        Next
        ' Saving the whole table pushes the same settings to every row at once.
        ta.Update(dt)

        Me.Close()
    End Sub
    Private Sub FrmAllDateTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If TxTime_Enabled Then
            rbSync.Checked = True
        Else
            rbManual.Checked = True
        End If

        For i = 0 To 19
            If Vetro(i).Visible = True Then
                If Vetro(i).DateTimeSync_Enabled Then
                    ' Each match overwrites the value, so the last visible entry with sync enabled
                    ' among indexes 0 to 19 wins.
                    nudInterval.Value = Vetro(i).DateTimeSync_Interval
                End If
            End If
        Next
    End Sub

    Private Sub rbSync_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSync.CheckedChanged

    End Sub
End Class
