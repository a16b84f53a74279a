Imports evroDex

''' <summary>
''' The main window's start decisions and its own clock jobs, through frmVetroComm's routines.
''' </summary>
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' Data folder made for this test instance; HostSql needs it to change the host program's
    ''' tables.
    ''' </summary>
    Private ReadOnly root As String
    ''' <summary>
    ''' Each test gets its own window, because xUnit builds a new instance per test, and Dispose
    ''' releases it.
    ''' </summary>
    Private ReadOnly window As New frmVetroComm

    ''' <summary>
    ''' NewDataFolder also points the program's global data path and both connection strings at the
    ''' new folder, so every test starts from the host's fresh data.
    ''' </summary>
    Public Sub New()
        root = NewDataFolder()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        window.Dispose()
    End Sub

    ''' <summary>Answers the login dialog once it is up, as a user would.</summary>
    Private Shared Sub AnswerLogin(ByVal password As String, ByVal ok As Boolean)
        ' Declared first and assigned later so the lambda can refer to itself when it removes its
        ' own handler.
        Dim answer As EventHandler = Nothing
        answer = Sub()
                     ' Runs on every idle pass and skips other open forms until the login dialog
                     ' is among them.
                     For Each form As Form In Application.OpenForms
                         Dim login As FrmLogin = TryCast(form, FrmLogin)
                         If login Is Nothing Then Continue For
                         ' Unhooked before clicking, so later idle passes do not answer the dialog
                         ' a second time.
                         RemoveHandler Application.Idle, answer
                         login.txtPassword.Text = password
                         If ok Then login.OK_Button.PerformClick() Else login.Cancel_Button.PerformClick()
                         Exit For
                     Next
                 End Sub
        ' Hooked before the caller starts the login, because that call blocks in the dialog's
        ' message loop and only idle events reach it.
        AddHandler Application.Idle, answer
    End Sub

    <Fact>
    Public Sub LoginAsksForThePasswordOnlyWhenTheAdministratorHasOne()
        ' Cleared so the assertion proves TPGetLogin set it; the fresh data's administrator has no
        ' password, so no dialog is answered here.
        tpLogin = Nothing
        Assert.True(window.TPGetLogin())
        Assert.Equal("Administrator", tpLogin.UserName)

        HostSql(root, "UPDATE tblAccessUsers SET Password = ?", "secret")
        tpLogin = Nothing
        ' Armed before the call because TPGetLogin shows the dialog and waits.
        AnswerLogin("secret", ok:=True)
        Assert.True(window.TPGetLogin())
        Assert.Equal("Administrator", tpLogin.UserName)
        Assert.True(tpLogin.AccessSystemAdmin)

        ' Cancel makes TPGetLogin return False.
        AnswerLogin("secret", ok:=False)
        Assert.False(window.TPGetLogin())
    End Sub

    <Fact>
    Public Sub DataFolderDialogStartsAtTheDataInUse()
        Dim shown As String = Nothing
        ShowAndAct(New DiaDataPath, Function(d)
                                        shown = d.lblDefaultDataPath.Text
                                        ' Click returns True, so act runs only once.
                                        Return Click(d.btnCancel)
                                    End Function)
        Assert.Equal(IO.Path.GetDirectoryName(TPDataPath.Database), shown)
    End Sub

    <Fact>
    Public Sub OnlyTheEvaluationSerialPassesTheLicenceCheck()
        ' With the fresh data's serial the check passes, and it also loads the automatic-lunch
        ' threshold of 300.
        Assert.True(window.GetSystemInformation())
        Assert.Equal(300, tpBririniaMod.TPTimeBeforeAutoLunch)

        HostSql(root, "UPDATE tblSystem SET SerialNumber = ?", "ABCD-12345-EFGH")
        Assert.False(window.GetSystemInformation())

        HostSql(root, "UPDATE tblSystem SET SerialNumber = NULL")
        Assert.False(window.GetSystemInformation())
    End Sub

    <Fact>
    Public Sub ClocksComeFromTbl4520AndDeleteAndDisableStayThere()
        Dim clocks As New dsNetworkTableAdapters.tbl4520TableAdapter
        ' The flag before each number decides the sync interval: the Warehouse row has False
        ' before its 5, and its interval reads 0.
        clocks.Insert4520Row("Front Door", "4520-000123", "Acme", "", "02.19", "", "127.0.0.2", "255.0.0.0", "00-11-22-33-44-55", "123456", True, 2, True)
        clocks.Insert4520Row("Warehouse", "4520-000124", "Acme", "", "02.19", "", "127.0.0.3", "255.0.0.0", "00-11-22-33-44-56", "654321", False, 5, True)
        clocks.Insert4520Row("Dock", "4520-000125", "Acme", "", "02.19", "", "127.0.0.4", "255.0.0.0", "00-11-22-33-44-57", "111111", False, 1, True)

        window.GetVetroStations()
        ' Three rows fill slots 0 to 2, and the unused fourth slot stays hidden.
        Assert.Equal({True, True, True, False}, {Vetro(0).Visible, Vetro(1).Visible, Vetro(2).Visible, Vetro(3).Visible})
        ' The stored "4520-000124" is split at the dash into model and serial.
        Assert.Equal("4520", Vetro(1).ModelNumber)
        Assert.Equal("000124", Vetro(1).SerialNumber)
        Assert.Equal("Warehouse", Vetro(1).LogicalName)
        Assert.Equal(2, Vetro(0).DateTimeSync_Interval)
        Assert.Equal(0, Vetro(1).DateTimeSync_Interval)

        ' Delete Time Clock removes the clock by its key; the rest move up.
        clocks.DeleteByIdx(Vetro(0).Idx)
        ' Disable Network Communications, which the start's database upgrade must leave alone.
        clocks.ClearEthernetEnabled("4520-" & Vetro(2).SerialNumber)
        ' Run between the changes to show that the database upgrade keeps the cleared Ethernet
        ' flag.
        window.UpdatetpNetworkDatabase()
        window.GetVetroStations()
        ' Front Door is gone, so Warehouse and Dock each move up one slot and slot 2 is hidden.
        Assert.Equal("Warehouse", Vetro(0).LogicalName)
        Assert.Equal("Dock", Vetro(1).LogicalName)
        Assert.False(Vetro(2).Visible)
        Assert.True(Vetro(0).Ethernet_Enabled)
        Assert.False(Vetro(1).Ethernet_Enabled)
    End Sub

End Class
