' Collects whether a device uses Ethernet and, if so, DHCP or a static address, then stores the
' choices on VetroNew and opens the WizNetSearch dialog. Its outcome is translated into this
' form's DialogResult: OK becomes Yes, Retry becomes Abort, and Cancel stays Cancel. On the static
' path, SearchIP and AddNewStatic_F are set and the database is checked for the IP before the
' search opens. The radio-button handlers show or enable the network and static group boxes and
' refill the address boxes from VetroNew.
#Region "Imports"
Imports System.IO.File
Imports evroDex.tpUtilityMod
#End Region

Public Class WizEthernet

#Region "Form Action"
    ''' <summary>
    ''' Copies the choices to VetroNew before any branching, so they are stored even when the
    ''' duplicate-IP check below stops the wizard.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        VetroNew.Ethernet_Enabled = rbYes.Checked
        VetroNew.DHCP_F = rbDHCP.Checked
        VetroNew.IPAddress = txtIPAddress.IPAddress
        VetroNew.SubNetMask = txtSubnetMask.IPAddress

        If rbYes.Checked Then
            If rbDHCP.Checked Then

                ' DHCP path: no database check is made, because no address is known yet; the
                ' search dialog decides the outcome.
                WizNetSearch.ShowDialog()
                Try
                    ' The three checks are independent, so only the branch matching the search
                    ' result sets this form's DialogResult; any other result falls through to the
                    ' final Close.
                    If WizNetSearch.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.DialogResult = Windows.Forms.DialogResult.Yes
                        Me.Close()
                    End If
                    If WizNetSearch.DialogResult = Windows.Forms.DialogResult.Retry Then
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                        Me.Close()
                    End If
                    If WizNetSearch.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                        Me.Close()
                    End If
                Catch
                End Try
            Else
                Dim daIP As New dsNetworkTableAdapters.tbl4520TableAdapter


                ' Set before the database check and not reset on the early exit, so they keep
                ' these values if the user edits the IP and presses Next again.
                AddNewStatic_F = True
                SearchIP = txtIPAddress.IPAddress
                ' Any existing row for this address blocks the wizard; Exit Sub leaves the form
                ' open so the user can change the IP.
                If daIP.GetIPCount(SearchIP) > 0 Then
                    MsgBox("A Clock with this IP is already registered in the database.", MsgBoxStyle.Exclamation)
                    Exit Sub
                Else


                    WizNetSearch.ShowDialog()

                    Try
                        If WizNetSearch.DialogResult = Windows.Forms.DialogResult.OK Then
                            Me.DialogResult = Windows.Forms.DialogResult.Yes
                            Me.Close()
                        End If
                        If WizNetSearch.DialogResult = Windows.Forms.DialogResult.Retry Then
                            Me.DialogResult = Windows.Forms.DialogResult.Abort
                            Me.Close()
                        End If
                        If WizNetSearch.DialogResult = Windows.Forms.DialogResult.Cancel Then
                            Me.DialogResult = Windows.Forms.DialogResult.Cancel
                            Me.Close()
                        End If
                    Catch
                    End Try
                End If
            End If
        End If
        ' Reached on every path that does not exit early, including when Ethernet is declined, in
        ' which case DialogResult has not been set by this method.
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the network group only while rbYes is checked.
    ''' </summary>
    Private Sub rbNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNo.CheckedChanged
        If rbYes.Checked Then
            gbNetworkSetup.Visible = True
        Else
            gbNetworkSetup.Visible = False
        End If
    End Sub

    Private Sub rbYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbYes.CheckedChanged
        If rbYes.Checked Then
            gbNetworkSetup.Visible = True
            gbNetworkSetup.Enabled = True
        Else
            gbNetworkSetup.Visible = False
        End If

        ' Restores the earlier DHCP or static choice from VetroNew. For the static case, the
        ' stored addresses go through FormatIPAddress before filling the text boxes.
        If VetroNew.DHCP_F Then
            rbDHCP.Enabled = True
            rbDHCP.Checked = True
            rbStatic.Enabled = True
            gbStatic.Enabled = False
        Else
            gbStatic.Enabled = True
            rbStatic.Enabled = True
            rbStatic.Checked = True
            txtIPAddress.Enabled = True
            txtIPAddress.Text = FormatIPAddress(VetroNew.IPAddress)
            txtSubnetMask.Enabled = True
            txtSubnetMask.Text = FormatIPAddress(VetroNew.SubNetMask)
        End If

    End Sub

    ''' <summary>
    ''' DHCP checked disables the static group. Otherwise static is selected and the boxes are
    ''' refilled from VetroNew.
    ''' </summary>
    Private Sub rbDHCP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDHCP.CheckedChanged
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
            txtIPAddress.Text = VetroNew.IPAddress
            txtSubnetMask.Enabled = True
            txtSubnetMask.Text = VetroNew.SubNetMask
        End If
    End Sub

    ''' <summary>
    ''' Unchecking static forces DHCP back on and disables rbStatic itself. rbStatic is enabled
    ''' again by the rbYes and rbDHCP handlers.
    ''' </summary>
    Private Sub rbStatic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbStatic.CheckedChanged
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
            txtIPAddress.Text = VetroNew.IPAddress
            txtSubnetMask.Enabled = True
            txtSubnetMask.Text = VetroNew.SubNetMask
        End If
    End Sub


    ''' <summary>
    ''' Opens the search directly with no database check and acts only on an OK result, which closes
    ''' this form with Yes.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        WizNetSearch.ShowDialog()
        Try
            If WizNetSearch.DialogResult = Windows.Forms.DialogResult.OK Then
                Me.DialogResult = Windows.Forms.DialogResult.Yes
                Me.Close()
            End If

        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Same duplicate-IP check and search as the static branch of btnNext_Click, but only an OK
    ''' result is acted on.
    ''' </summary>
    Private Sub btnSearchIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim daIP As New dsNetworkTableAdapters.tbl4520TableAdapter


        AddNewStatic_F = True
        SearchIP = txtIPAddress.IPAddress
        If daIP.GetIPCount(SearchIP) > 0 Then
            MsgBox("A Clock with this IP is already registered in the database.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else

            WizNetSearch.ShowDialog()
            Try
                If WizNetSearch.DialogResult = Windows.Forms.DialogResult.OK Then
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                    Me.Close()
                End If

            Catch
            End Try

        End If
    End Sub


#End Region

#Region "Form Initialization"
    Private Sub WizEthernet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtIPAddress.IPAddress = "192.168.0.1"
        txtSubnetMask.IPAddress = "255.255.255.0"
        gbStatic.Enabled = False
    End Sub

#End Region


End Class
