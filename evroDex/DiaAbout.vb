' Fills the About dialog when it loads, taking the name, version and folder from the running
' assembly, the database path from tpRegistryMod, and edition and licence details from tpSysInfo,
' then writing them into labels; OK closes the dialog with an OK result.
Imports tpRegistryMod
Imports tpVetroMod
Imports System.Reflection.Assembly
Public Class DiaAbout

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DiaAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim assemblyName As System.Reflection.AssemblyName


        Dim currentAssembly As System.Reflection.Assembly
        currentAssembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim appName As String
        Dim firstName As String
        Dim lastName As String
        Dim userCompany As String
        Dim userKey As String

        assemblyName = currentAssembly.GetName
        appName = assemblyName.Name

        ' Each true flag overwrites the label in turn, so the last true flag wins: if Std and Pro
        ' are both true, the label shows "Professional Edition". If no flag is true, the label
        ' keeps its designer text.
        If tpSysInfo.Retail Then lblEdition.Text = "Retail Edition"
        If tpSysInfo.Std Then lblEdition.Text = "Standard Edition"
        If tpSysInfo.Pro Then lblEdition.Text = "Professional Edition"
        If tpSysInfo.Ent Then lblEdition.Text = "Enterprise Edition"
        If tpSysInfo.Australian Then lblEdition.Text = "Australian Edition"

        lblVersion.Text = "Version: " & assemblyName.Version.Major & "." & assemblyName.Version.Minor & _
        "     Build:" & assemblyName.Version.Build

        lblDataPathValue.Text = tpRegistryMod.TPDataPath.Database
        lblAppPathValue.Text = System.IO.Path.GetDirectoryName(currentAssembly.Location)

        Me.Text = String.Format("About {0}", appName)

        lblProductName.Text = "Vetro Data Manager"

        lblCopyright.Text = My.Application.Info.Copyright
        ' The name label is always overwritten below, either by the licensee's name or by the
        ' not-activated message.
        lblName.Text = My.Application.Info.CompanyName

        firstName = tpVetroMod.tpSysInfo.FirstName
        lastName = tpVetroMod.tpSysInfo.LastName
        userCompany = tpVetroMod.tpSysInfo.Company
        userKey = tpVetroMod.tpSysInfo.SN

        ' If either name is missing, the licence counts as not activated.
        If firstName Is Nothing Or lastName Is Nothing Then
            lblName.Text = "This software license has not been activated."
        Else
            lblName.Text = firstName & " " & lastName
        End If

        lblCompany.Text = userCompany

        If userKey = "Eval" Then
            lblSerial.Text = "Evaluation"
        Else
            ' Takes characters 0–3 and 5–9 and skips index 4, so "ABCD-EFGHI" shows as
            ' "ABCD-EFGHI". A key shorter than 10 characters makes Substring throw
            ' ArgumentOutOfRangeException.
            lblSerial.Text = "Serial No:      " & userKey.Substring(0, 4) & "-" & userKey.Substring(5, 5)
        End If
    End Sub
End Class
