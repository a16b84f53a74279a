''' <summary>
''' What to do at each clock once the employee setup of every clock is on the USB drive; the
''' clocks are listed.
''' </summary>
Public Class DiaUSBAllTransfers

    Private Sub DiaUSBAllTransfers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 0 To 19
            If Vetro(i).Visible Then lstClocks.Items.Add(Vetro(i).LogicalName & "   (" & Vetro(i).ModelNumber & "-" & Vetro(i).SerialNumber & ")")
        Next
    End Sub

End Class
