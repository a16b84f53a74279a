Public Class IPTextBoxTests

    ' The static-IP pages (WizEthernet, DiaUSBNetwork) read the clock's address from this box:
    ' a well-formed address is taken, a malformed one (out of range, short, or a name) is refused
    ' and the last good one stays.
    <Fact>
    Public Sub RefusesAnAddressOutOfRange()
        Using box As New evroDex.IPTextBox
            box.IPAddress = "192.168.0.20"
            Assert.ThrowsAny(Of Exception)(Sub() box.IPAddress = "192.168.0.300")
            Assert.ThrowsAny(Of Exception)(Sub() box.IPAddress = "192.168.0")
            Assert.ThrowsAny(Of Exception)(Sub() box.IPAddress = "gate.local")
            Assert.Equal("192.168.0.20", box.IPAddress)
        End Using
    End Sub

End Class
