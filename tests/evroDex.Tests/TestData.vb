' The tests share the program's global state (My.Settings, the module globals), so they run one
' at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh data folder as the host program leaves it (stubs/HostData), with the program's two
''' connection strings pointed at it. They name the files with Windows separators, as the
''' program's own paths often do.
''' </summary>
Public Module TestData

    Public Function NewDataFolder() As String
        Dim root As String = HostData.HostData.CreateDataFolder(IO.Path.Combine(IO.Path.GetTempPath(), "vetro-tests", Guid.NewGuid().ToString("N")))
        evroDex.My.Settings("TPDataConnectionString") = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & root.Replace("/", "\") & "tpData.mdb"
        evroDex.My.Settings("tpNetworkConnectionString") = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & root.Replace("/", "\") & "tpNetwork.mdb"
        Return root
    End Function

End Module
