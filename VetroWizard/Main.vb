''' <summary>
''' The Vetro Setup Wizard's start, as the Data Manager starts it (VetroWizard.exe beside
''' evroDex.exe): the data folder from the registry as the Data Manager reads it, the clocks it
''' already knows, then the Data Manager's own first wizard pages, and this program's network
''' search or standalone (USB) page for the new clock.
''' </summary>
Module Main

    <STAThread()>
    Public Sub Main()
        Application.EnableVisualStyles()
        TPGetRegistryEntries()
        My.Settings("TPDataConnectionString") = TPChangeDatabaseDataSource(My.Settings("TPDataConnectionString"), TPDataPath.Database)
        My.Settings("tpNetworkConnectionString") = TPChangeDatabaseDataSource(My.Settings("tpNetworkConnectionString"), TPDataPath.Root & "tpNetwork.mdb")
        Using manager As New frmVetroComm
            manager.GetVetroStations()
        End Using

NewStation:
        If New WizIntro().ShowDialog() = DialogResult.Cancel Then Exit Sub
IDClock:
        Select Case New WizGetNewStation().ShowDialog()
            Case DialogResult.Retry
                GoTo NewStation
            Case DialogResult.Cancel
                Exit Sub
        End Select

        Dim networked As Boolean = MsgBox("Is the new Vetro clock connected to your network?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Vetro Setup Wizard") = MsgBoxResult.Yes
        Dim page As Form = If(networked, CType(New WizNetSearch, Form), New WizNewStationSteps)
        Select Case page.ShowDialog()
            Case DialogResult.Retry
                GoTo IDClock
            Case DialogResult.OK
                Call New WizFinish().ShowDialog()
        End Select
    End Sub

End Module
