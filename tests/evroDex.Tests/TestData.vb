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

    ''' <summary>Changes the host program's data, as its own screens would.</summary>
    Public Sub HostSql(ByVal root As String, ByVal sql As String, ByVal ParamArray values() As Object)
        HostData.HostData.Run(root & "tpData.mdb", sql, values)
    End Sub

End Module
