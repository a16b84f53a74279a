''' <summary>
''' Dialog that, on load, fills the shared VetroNew object with the default company name and
''' starting network values, then closes with OK or Cancel.
''' </summary>
Public Class WizIntro

    Private Sub WizIntro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim taCompany As New dstpDataTableAdapters.tblCompanyTableAdapter

        ' Points the adapter at the TPDataPath.Database location before the company query below,
        ' so this must come first.
        taCompany.Connection.ConnectionString = TPChangeDatabaseDataSource(My.Settings("TPDataConnectionString"), TPDataPath.Database)
        VetroNew.CompanyName = taCompany.GetDefaultCompanyName
        VetroNew.LogicalName = " "

        ' Ethernet starts off with DHCP on, and the static address fields get starting values.
        VetroNew.Ethernet_Enabled = False
        VetroNew.DHCP_F = True
        VetroNew.IPAddress = "192.168.0.2"
        VetroNew.SubNetMask = "255.255.255.0"
        VetroNew.MACAddress = "123"

    End Sub


    Private Sub OK_Button_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult before Close tells a ShowDialog caller which button ended the
        ' dialog.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
