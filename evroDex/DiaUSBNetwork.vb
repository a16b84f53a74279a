' Dialog that edits the network settings (IP address, subnet mask, DHCP flag) of the selected
' Vetro entry, writes them to a file on a removable drive and updates a database record. Load
' copies the entry's values into the controls. OK first looks for a drive holding a V4520 marker
' file, then copies the controls back into the entry. It builds Records through
' CreateNetworkSettingsFile, writes and clears Records, and then calls SetClockSettings. Records
' is state shared between those two methods, so it must be rebuilt just before each write.
Imports System.IO
Public Class DiaUSBNetwork
    ''' <summary>
    ''' Filled by CreateNetworkSettingsFile and set back to Nothing right after the file is written.
    ''' </summary>
    Dim Records As String()

    Private Sub DiaUSBNetwork_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtIPAddress.IPAddress = Vetro(VetroIndex).IPAddress
        txtSubnetMask.IPAddress = Vetro(VetroIndex).SubNetMask
        rbDHCP.Checked = Vetro(VetroIndex).DHCP_F

        ' The static address group is usable only when DHCP is not selected.
        gbStatic.Enabled = Not rbDHCP.Checked

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim VetroDrive As String
        Dim FileName As String
        Dim ta As New dsNetworkTableAdapters.tbl4520TableAdapter

        ' An empty result means no drive carries the marker file; the entry is then left unchanged
        ' and the dialog stays open.
        VetroDrive = tpGetVetroDrive()

        If VetroDrive <> "" Then
            With Vetro(VetroIndex)
                .IPAddress = txtIPAddress.IPAddress
                .SubNetMask = txtSubnetMask.IPAddress
                .DHCP_F = rbDHCP.Checked
            End With

            CreateNetworkSettingsFile()
            ' For example, drive "E:\" and serial "123" give "E:\V123.TPI".
            FileName = VetroDrive & "V" & Vetro(VetroIndex).SerialNumber & ".TPI"
            tpWriteFile(FileName, Records)
            Records = Nothing

            ' update ZalvaRex 4520 record in database with new clock settings
            With Vetro(VetroIndex)
                ' The unit key passed last is the model and serial numbers joined by a hyphen.
                ta.SetClockSettings(.LogicalName, .Password, .CompanyName, .MfgDateTime, .FirmwareVersion, .DHCP_F, .IPAddress, .SubNetMask, .ModelNumber & "-" & .SerialNumber)
            End With

            ' finish here
            Me.DialogResult = DialogResult.Yes
            Me.Close()

        Else
            MsgBox("Insert the ZalvaRex USB drive and try again.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Sub CreateNetworkSettingsFile()
        Dim Data As String = "" ' create and save file to ZalvaRex
        Dim Pwr As String

        ' Network Settings
        With Vetro(VetroIndex)
            ' The formatted address is stored back into the entry, so the database update also
            ' receives the formatted value.
            .IPAddress = FormatIPAddress(.IPAddress)
            ' Each record is a two-digit key and a colon, then the value padded to 29 characters,
            ' with "+" as the separator.
            Data = Data & "28:" & .IPAddress.PadRight(29, " ") & "+"
            .SubNetMask = FormatIPAddress(.SubNetMask)
            Data = Data & "29:" & .SubNetMask.PadRight(29, " ") & "+"

            If .DHCP_F = True Then
                Pwr = "Y" : Data = Data & "31:" & Pwr.PadRight(29, " ") & "+"
            Else
                Pwr = "N" : Data = Data & "31:" & Pwr.PadRight(29, " ") & "+"
            End If

            ' Key 99 is written as "Y" whatever the other settings are.
            Pwr = "Y" : Data = Data & "99:" & Pwr.PadRight(29, " ") & "+" ' set flag to indicate ZalvaRex is ready for network connection
        End With

        ' Data ends with "+", so the split gives four records plus an empty last element.
        Records = Data.Split("+")

    End Sub

    Public Function tpGetVetroDrive() As String
        Dim Drives() As String
        Dim Drive As String

        tpGetVetroDrive = "" : Drives = Directory.GetLogicalDrives()

        ' Floppy drives A:\ and B:\ are skipped. An exception on one drive only skips that drive,
        ' and the first drive with the marker file wins.
        tpGetVetroDrive = "" : For I As Integer = 0 To Drives.GetUpperBound(0)
            Try
                Drive = Drives(I)
                If Drive <> "A:\" And Drive <> "B:\" Then
                    If File.Exists(Drive & "V4520") = True Then tpGetVetroDrive = Drive : Exit For
                End If
            Catch
            End Try
        Next

    End Function

    Private Sub rbDHCP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDHCP.CheckedChanged
        ' Leaving DHCP also checks rbStatic, which keeps the two buttons opposite.
        If rbDHCP.Checked Then
            rbDHCP.Enabled = True
            rbDHCP.Checked = True
            rbStatic.Enabled = True
            gbStatic.Enabled = False
        Else
            gbStatic.Enabled = True
            rbStatic.Enabled = True
            rbStatic.Checked = True
            txtIPAddress.Enabled = True
            txtSubnetMask.Enabled = True
        End If
    End Sub

    Private Sub rbStatic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbStatic.CheckedChanged
        ' When static is cleared, DHCP is forced on and rbStatic is disabled.
        If rbStatic.Checked = False Then
            rbDHCP.Enabled = True
            rbDHCP.Checked = True
            rbStatic.Enabled = False
            gbStatic.Enabled = False
        Else
            gbStatic.Enabled = True
            rbStatic.Enabled = True
            rbStatic.Checked = True
            txtIPAddress.Enabled = True
            txtSubnetMask.Enabled = True
        End If
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
