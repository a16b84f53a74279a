' The tests share the program's global state (My.Settings, the module globals), so they run one
' at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh data folder as the host program leaves it (stubs/HostData), with the program's data
''' path and its two connection strings pointed at it, as the program's start does.
''' </summary>
Public Module TestData

    Public Function NewDataFolder() As String
        Dim root As String = HostData.HostData.CreateDataFolder(IO.Path.Combine(IO.Path.GetTempPath(), "vetro-tests", Guid.NewGuid().ToString("N")))
        evroDex.tpRegistryMod.TPDataPath = New evroDex.tpRegistryMod.TPDataPath_Rec With {.Root = root, .Database = root & "tpData.mdb"}
        ' Windows separators, as the program's own paths often have them.
        evroDex.My.Settings("TPDataConnectionString") = evroDex.TPChangeDatabaseDataSource("", root.Replace("/", "\") & "tpData.mdb")
        evroDex.My.Settings("tpNetworkConnectionString") = evroDex.TPChangeDatabaseDataSource("", root.Replace("/", "\") & "tpNetwork.mdb")
        Return root
    End Function

    ''' <summary>The program's two UDP sockets and its clock server, as its start sets them up.</summary>
    Public Sub StartClockServer(ByVal window As evroDex.frmVetroComm)
        evroDex.KeepRunning = True
        evroDex.VetroUDP.UDPClient = New Net.Sockets.UdpClient(30304)
        evroDex.VetroUDP.EP = New Net.IPEndPoint(Net.IPAddress.Any, 0)
        evroDex.GlobalUDP.UDPClient = New Net.Sockets.UdpClient(New Net.IPEndPoint(Net.IPAddress.Any, 30303))
        Dim server As New Threading.Thread(AddressOf window.ServerThread) With {.IsBackground = True}
        server.Start()
    End Sub

    ''' <summary>A clock's row in tbl4520.</summary>
    Public Function ClockRow(ByVal serialNumber As String) As DataRow
        Return New evroDex.dsNetworkTableAdapters.tbl4520TableAdapter().GetDataBySN(serialNumber).Rows(0)
    End Function

    Public Sub StopClockServer()
        evroDex.KeepRunning = False
        evroDex.VetroUDP.UDPClient.Close()
        evroDex.GlobalUDP.UDPClient.Close()
    End Sub

    ''' <summary>Changes the host program's data, as its own screens would.</summary>
    Public Sub HostSql(ByVal root As String, ByVal sql As String, ByVal ParamArray values() As Object)
        HostData.HostData.Run(root & "tpData.mdb", sql, values)
    End Sub

End Module
