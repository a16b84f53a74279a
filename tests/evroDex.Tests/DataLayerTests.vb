Imports evroDex

''' <summary>
''' Each test starts from a fresh data folder made in the constructor, because xUnit builds a new
''' instance of the class for every test, so clocks and punches added by one test never reach
''' another.
''' </summary>
Public Class DataLayerTests

    Public Sub New()
        NewDataFolder()
    End Sub

    ''' <summary>
    ''' Only the name and serial differ between the clocks a test adds, so the tests tell rows apart
    ''' by these two. Every other column is fixed, and the stored DHCP flag reads back False and
    ''' Ethernet True.
    ''' </summary>
    Private Shared Sub AddClock(ByVal adapter As dsNetworkTableAdapters.tbl4520TableAdapter, ByVal name As String, ByVal serial As String)
        adapter.Insert4520Row(name, serial, "Acme", "2010-01-01 12:00", "02.19", "", "127.0.0.2", "255.0.0.0", "00-11-22-33-44-55", "123456", True, 1, True)
    End Sub

    <Fact>
    Public Sub InsertedClockComesBackFromFillAndBySerial()
        Dim adapter As New dsNetworkTableAdapters.tbl4520TableAdapter
        AddClock(adapter, "Front Door", "4520-000123")
        AddClock(adapter, "Warehouse", "4520-000124")

        Dim ds As New dsNetwork
        adapter.Fill(ds.tbl4520)
        ' The test depends on Fill returning the rows in the order they were inserted, so Rows(0)
        ' is the first clock added.
        Assert.Equal(2, ds.tbl4520.Rows.Count)
        Assert.Equal("Front Door", ds.tbl4520.Rows(0)("LogicalName"))
        Assert.False(CBool(ds.tbl4520.Rows(0)("DHCP_Enabled")))

        Dim row As DataRow = adapter.GetDataBySN("4520-000124").Rows(0)
        Assert.Equal("Warehouse", row("LogicalName"))
        Assert.True(CBool(row("Ethernet_Enabled")))
    End Sub

    <Fact>
    Public Sub ClockSettingsChangeOnlyTheNamedSerial()
        Dim adapter As New dsNetworkTableAdapters.tbl4520TableAdapter
        AddClock(adapter, "Front Door", "4520-000123")
        AddClock(adapter, "Warehouse", "4520-000124")

        ' SetClockSettings returns the number of rows it changed, which is 1 here because only the
        ' row with the given serial matches. The second clock keeps its name, as the
        ' GetLogicalName check below shows.
        Assert.Equal(1, adapter.SetClockSettings("Lobby", "654321", "Acme", "2011-02-03 04:05", "03.01", True, "127.0.0.3", "255.255.255.0", "4520-000123"))
        Dim row As DataRow = adapter.GetDataBySN("4520-000123").Rows(0)
        Assert.Equal("Lobby", row("LogicalName"))
        Assert.Equal("654321", row("Password"))
        Assert.True(CBool(row("DHCP_Enabled")))
        Assert.Equal("Warehouse", adapter.GetLogicalName("4520-000124"))

        ' A serial number that no clock has: nothing changes and no name is found.
        Assert.Equal(0, adapter.SetClockSettings("X", "1", "X", "", "", False, "", "", "4520-999999"))
        ' For an unknown serial, GetLogicalName gives an empty string, not Nothing.
        Assert.Equal("", adapter.GetLogicalName("4520-999999"))
    End Sub

    <Fact>
    Public Sub PunchRangeGivesTheNewestPunchFirst()
        Dim adapter As New dsTransCalcTableAdapters.tblTransactionsTableAdapter
        Dim ds As New dsTransCalc
        ' Three punches fall inside the queried range of 1/5 to 1/8. The 1/9 punch falls after its
        ' end, so it must be left out.
        Dim times() As Date = {#1/5/2026 8:00:00 AM#, #1/5/2026 5:00:00 PM#, #1/6/2026 8:00:00 AM#, #1/9/2026 8:00:00 AM#}
        For i As Integer = 0 To times.Length - 1
            Dim row As DataRow = ds.tblTransactions.NewRow()
            row("idxTransaction") = i + 1
            row("ptrProfile") = 1
            ' (i + 1) Mod 2 gives 1, 0, 1, 0, so the punches alternate between in and out.
            row("Status") = (i + 1) Mod 2
            row("TransDate") = times(i)
            row("CalcAsTransDate") = times(i)
            ds.tblTransactions.Rows.Add(row)
        Next
        adapter.Update(ds.tblTransactions)

        ' The range ends at midnight starting 1/8, so the 1/9 punch is excluded. The rows come
        ' newest first, so Rows(0) is 1/6 08:00 and Rows(2) is 1/5 08:00.
        Dim found As DataTable = adapter.GetDataByProfileIdxDateRange(CDec(1), #1/5/2026#, #1/8/2026#)
        Assert.Equal(3, found.Rows.Count)
        Assert.Equal(#1/6/2026 8:00:00 AM#, found.Rows(0)("CalcAsTransDate"))
        Assert.Equal(#1/5/2026 8:00:00 AM#, found.Rows(2)("CalcAsTransDate"))
        ' Profile 2 has no punches, so the same range gives no rows.
        Assert.Equal(0, adapter.GetDataByProfileIdxDateRange(2, #1/5/2026#, #1/8/2026#).Rows.Count)
    End Sub

End Class
