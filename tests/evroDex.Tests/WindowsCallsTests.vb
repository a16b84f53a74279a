Imports evroDex

''' <summary>
''' The program's own Windows DLL declarations, answered by the stand-in (stubs/WinApi).
''' </summary>
Public Class WindowsCallsTests

    ''' <summary>
    ''' Registry key under the current user whose value "0" holds the data folder. The data-path
    ''' test saves and restores that value around its run.
    ''' </summary>
    Private Const DataPathKey As String = "Software\ZalvaRex Corporation\Time and Attendance IV\DataPath\"

    <Fact>
    Public Sub DataPathIsReadFromTheRegistry()
        Dim root As String = NewDataFolder()
        ' Read the earlier value first so the Finally block can put it back. If the value was
        ' never set, this returns Nothing and nothing is restored.
        Dim saved As Object = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(DataPathKey).GetValue("0")
        Try
            HostData.HostData.RegisterDataPath(root)
            ' A fresh record means the asserted fields can only come from TPGetDataPath and not
            ' from an earlier test.
            TPDataPath = New tpRegistryMod.TPDataPath_Rec
            Assert.True(TPGetDataPath())
            Assert.Equal(root, TPDataPath.Root)
            Assert.Equal(root & "tpData.mdb", TPDataPath.Database)
            Assert.Equal("", TPDataPath.UNC)
        Finally
            If saved IsNot Nothing Then HostData.HostData.RegisterDataPath(CStr(saved))
        End Try
    End Sub

    <Fact>
    Public Sub DriveNamedInTheSettingIsRemovable()
        Dim stick As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "vetro-tests", Guid.NewGuid().ToString("N"))).FullName
        ' Two colon-joined entries, the first naming no real folder, so only the new temp folder
        ' should count as removable.
        Environment.SetEnvironmentVariable("VETRO_REMOVABLE_DRIVES", "/nowhere:" & stick)
        Try
            ' A trailing separator still matches the listed folder. Its parent temp folder, and a
            ' path below it that does not exist, do not.
            Assert.True(isRemoveableDrive(stick & "\"))
            Assert.False(isRemoveableDrive(IO.Path.GetTempPath()))
            Assert.False(isRemoveableDrive(stick & "/missing"))
        Finally
            ' Clearing the variable stops later tests from seeing this folder as removable.
            Environment.SetEnvironmentVariable("VETRO_REMOVABLE_DRIVES", Nothing)
        End Try
    End Sub

End Class
