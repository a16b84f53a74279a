''' <summary>
''' tpNetwork.mdb: the clocks (tbl4520) and the database version (tblSys).
''' </summary>
Partial Public Class dsNetwork
    Inherits DataSet

    Public Sub New()
        DataSetName = "dsNetwork"
        Tables.Add(New tbl4520DataTable())
    End Sub

    Public ReadOnly Property tbl4520() As tbl4520DataTable
        Get
            Return CType(Tables("tbl4520"), tbl4520DataTable)
        End Get
    End Property

    Public Class tbl4520DataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("tbl4520")
        End Sub
    End Class

End Class

Namespace dsNetworkTableAdapters

    Public Class tbl4520TableAdapter
        Inherits tpTableAdapter

        Public Sub New()
            MyBase.New("tpNetworkConnectionString")
        End Sub

        Public Function Fill(ByVal dataTable As dsNetwork.tbl4520DataTable) As Integer
            Return FillBy(dataTable, "SELECT * FROM tbl4520 ORDER BY PKey")
        End Function

        Public Function GetData() As dsNetwork.tbl4520DataTable
            ' Each call builds a new table, so changes made to a table returned earlier do not
            ' show in it.
            Dim dataTable As New dsNetwork.tbl4520DataTable()
            Fill(dataTable)
            Return dataTable
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            ' Writes the pending changes of the given table to tbl4520. The parameter is a plain
            ' DataTable, so an untyped table with matching columns can be passed too.
            Return UpdateTable(dataTable, "tbl4520")
        End Function

        Public Function Insert4520Row(ByVal LogicalName As String, ByVal SerialNumber As String, ByVal CompanyName As String, ByVal MfgDateTime As String, ByVal FirmwareVersion As String, ByVal LastImportDateTime As String, ByVal IPAddress As String, ByVal SubnetMask As String, ByVal MACaddress As String, ByVal Password As String, ByVal Sync_Enabled As Boolean, ByVal Sync_Interval As Integer, ByVal Ethernet_Enabled As Boolean) As Integer
            ' The thirteen values follow the order of the column list and of the ? marks. Moving
            ' one without the other puts values into the wrong columns. The date fields are passed
            ' as strings here.
            Return NonQuery("INSERT INTO tbl4520 (LogicalName, SerialNumber, CompanyName, MfgDateTime, FirmwareVersion, LastImportDateTime, IPAddress, SubnetMask, MACaddress, Password, Sync_Enabled, Sync_Interval, Ethernet_Enabled) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", _
                            LogicalName, SerialNumber, CompanyName, MfgDateTime, FirmwareVersion, LastImportDateTime, IPAddress, SubnetMask, MACaddress, Password, Sync_Enabled, Sync_Interval, Ethernet_Enabled)
        End Function

        Public Function DeleteByIdx(ByVal PKey As Integer) As Integer
            ' Deletes by key, while every other writer in this adapter matches on SerialNumber.
            Return NonQuery("DELETE FROM tbl4520 WHERE PKey = ?", PKey)
        End Function

        Public Function GetDataBySN(ByVal SerialNumber As String) As dsNetwork.tbl4520DataTable
            Dim dataTable As New dsNetwork.tbl4520DataTable()
            ' When no clock has that serial number, the result is an empty table, not Nothing.
            FillBy(dataTable, "SELECT * FROM tbl4520 WHERE SerialNumber = ?", SerialNumber)
            Return dataTable
        End Function

        Public Function GetNamebySerialNumber(ByVal SerialNumber As String) As String
            ' Gives the same result as GetLogicalName, including "" for an unknown serial number.
            Return GetLogicalName(SerialNumber)
        End Function

        ''' <summary>
        ''' The clock's name, or "" where no clock has that serial number.
        ''' </summary>
        Public Function GetLogicalName(ByVal SerialNumber As String) As String
            Return If(CStr(ScalarQuery("SELECT LogicalName FROM tbl4520 WHERE SerialNumber = ?", SerialNumber)), "")
        End Function

        Public Function GetIPCount(ByVal IPAddress As String) As Integer
            ' Counts every clock row with that address. A result of 0 means no clock has it yet,
            ' and checking a clock's own current address gives at least 1.
            Return CInt(ScalarQuery("SELECT COUNT(*) FROM tbl4520 WHERE IPAddress = ?", IPAddress))
        End Function

        Public Function SetClockSettings(ByVal LogicalName As String, ByVal Password As String, ByVal CompanyName As String, ByVal MfgDateTime As String, ByVal FirmwareVersion As String, ByVal DHCP_Enabled As Boolean, ByVal IPAddress As String, ByVal SubnetMask As String, ByVal SerialNumber As String) As Integer
            ' Every row with the given serial number gets the eight values. MACaddress, the Sync
            ' and Ethernet flags and LastImportDateTime keep their values. The serial number is
            ' passed last because its ? is the last one in the text.
            Return NonQuery("UPDATE tbl4520 SET LogicalName = ?, Password = ?, CompanyName = ?, MfgDateTime = ?, FirmwareVersion = ?, DHCP_Enabled = ?, IPAddress = ?, SubnetMask = ? WHERE SerialNumber = ?", _
                            LogicalName, Password, CompanyName, MfgDateTime, FirmwareVersion, DHCP_Enabled, IPAddress, SubnetMask, SerialNumber)
        End Function

        Public Function SetNamePasswordBySN(ByVal LogicalName As String, ByVal Password As String, ByVal SerialNumber As String) As Integer
            Return NonQuery("UPDATE tbl4520 SET LogicalName = ?, Password = ? WHERE SerialNumber = ?", LogicalName, Password, SerialNumber)
        End Function

        Public Function SetEthernetEnabled(ByVal SerialNumber As String) As Integer
            ' The flag is passed as a parameter rather than written into the SQL, so this query
            ' and ClearEthernetEnabled differ only in True or False.
            Return NonQuery("UPDATE tbl4520 SET Ethernet_Enabled = ? WHERE SerialNumber = ?", True, SerialNumber)
        End Function

        Public Function ClearEthernetEnabled(ByVal SerialNumber As String) As Integer
            Return NonQuery("UPDATE tbl4520 SET Ethernet_Enabled = ? WHERE SerialNumber = ?", False, SerialNumber)
        End Function

    End Class

    Public Class tblSysTableAdapter
        Inherits tpTableAdapter

        Public Sub New()
            ' Uses the tpNetwork connection, so the tblSys read here is a different table from the
            ' tblSystem in tpData that dstpData reads.
            MyBase.New("tpNetworkConnectionString")
        End Sub

        Public Function GetDBVersion() As String
            ' The version is read as text here, while dstpData reads the tpData version as a
            ' Double.
            Return CStr(ScalarQuery("SELECT DBVersion FROM tblSys"))
        End Function

        Public Function SetDBVersion(ByVal DBVersion As String) As Integer
            ' There is no WHERE clause, so every row of tblSys gets the new version.
            Return NonQuery("UPDATE tblSys SET DBVersion = ?", DBVersion)
        End Function

    End Class

End Namespace
