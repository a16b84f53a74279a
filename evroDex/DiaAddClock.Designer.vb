<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiaAddClock
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbNetworkSetup = New System.Windows.Forms.GroupBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.rbStatic = New System.Windows.Forms.RadioButton
        Me.gbStatic = New System.Windows.Forms.GroupBox
        Me.txtSubnetMask = New evroDex.IPTextBox
        Me.txtIPAddress = New evroDex.IPTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.rbDHCP = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtAdminPassword = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtStationName = New System.Windows.Forms.TextBox
        Me.lblClockSN = New System.Windows.Forms.Label
        Me.txtClockSN = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.rbNetwork = New System.Windows.Forms.RadioButton
        Me.rbUSB = New System.Windows.Forms.RadioButton
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbNetworkSetup.SuspendLayout()
        Me.gbStatic.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbNetworkSetup
        '
        Me.gbNetworkSetup.Controls.Add(Me.btnSearch)
        Me.gbNetworkSetup.Controls.Add(Me.rbStatic)
        Me.gbNetworkSetup.Controls.Add(Me.gbStatic)
        Me.gbNetworkSetup.Controls.Add(Me.rbDHCP)
        Me.gbNetworkSetup.Controls.Add(Me.Label1)
        Me.gbNetworkSetup.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbNetworkSetup.Location = New System.Drawing.Point(38, 213)
        Me.gbNetworkSetup.Name = "gbNetworkSetup"
        Me.gbNetworkSetup.Size = New System.Drawing.Size(400, 274)
        Me.gbNetworkSetup.TabIndex = 57
        Me.gbNetworkSetup.TabStop = False
        Me.gbNetworkSetup.Text = "Network Setup"
        Me.gbNetworkSetup.Visible = False
        '
        'btnSearch
        '
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSearch.Location = New System.Drawing.Point(293, 72)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(69, 24)
        Me.btnSearch.TabIndex = 6
        Me.btnSearch.Text = "Search..."
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'rbStatic
        '
        Me.rbStatic.AutoSize = True
        Me.rbStatic.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbStatic.Location = New System.Drawing.Point(42, 116)
        Me.rbStatic.Name = "rbStatic"
        Me.rbStatic.Size = New System.Drawing.Size(218, 20)
        Me.rbStatic.TabIndex = 4
        Me.rbStatic.Text = "Static IP - Use the following IP address"
        Me.rbStatic.UseVisualStyleBackColor = True
        '
        'gbStatic
        '
        Me.gbStatic.Controls.Add(Me.txtSubnetMask)
        Me.gbStatic.Controls.Add(Me.txtIPAddress)
        Me.gbStatic.Controls.Add(Me.Label4)
        Me.gbStatic.Controls.Add(Me.Label3)
        Me.gbStatic.Location = New System.Drawing.Point(32, 119)
        Me.gbStatic.Name = "gbStatic"
        Me.gbStatic.Size = New System.Drawing.Size(330, 121)
        Me.gbStatic.TabIndex = 5
        Me.gbStatic.TabStop = False
        '
        'txtSubnetMask
        '
        Me.txtSubnetMask.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubnetMask.IPAddress = "255.255.255.0"
        Me.txtSubnetMask.Location = New System.Drawing.Point(131, 66)
        Me.txtSubnetMask.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSubnetMask.Name = "txtSubnetMask"
        Me.txtSubnetMask.Size = New System.Drawing.Size(176, 30)
        Me.txtSubnetMask.TabIndex = 4
        Me.txtSubnetMask.TextBackColor = System.Drawing.SystemColors.Window
        Me.txtSubnetMask.TextColor = System.Drawing.SystemColors.WindowText
        '
        'txtIPAddress
        '
        Me.txtIPAddress.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIPAddress.IPAddress = "192.168.0.1"
        Me.txtIPAddress.Location = New System.Drawing.Point(132, 28)
        Me.txtIPAddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.Size = New System.Drawing.Size(176, 30)
        Me.txtIPAddress.TabIndex = 3
        Me.txtIPAddress.TextBackColor = System.Drawing.SystemColors.Window
        Me.txtIPAddress.TextColor = System.Drawing.SystemColors.WindowText
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(45, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Subnet Mask:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(45, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "IP Address:"
        '
        'rbDHCP
        '
        Me.rbDHCP.AutoSize = True
        Me.rbDHCP.Checked = True
        Me.rbDHCP.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDHCP.Location = New System.Drawing.Point(42, 76)
        Me.rbDHCP.Name = "rbDHCP"
        Me.rbDHCP.Size = New System.Drawing.Size(222, 20)
        Me.rbDHCP.TabIndex = 3
        Me.rbDHCP.TabStop = True
        Me.rbDHCP.Text = "DHCP - Obtain IP address automatically"
        Me.rbDHCP.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Enabled = False
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(344, 47)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Ask your network administrator for the appropriate settings to be entered below."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(306, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 16)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "(6 digit number only)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(219, 91)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(139, 16)
        Me.Label8.TabIndex = 70
        Me.Label8.Text = "Administrator Password:"
        '
        'txtAdminPassword
        '
        Me.txtAdminPassword.Location = New System.Drawing.Point(235, 113)
        Me.txtAdminPassword.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtAdminPassword.MaxLength = 6
        Me.txtAdminPassword.Name = "txtAdminPassword"
        Me.txtAdminPassword.Size = New System.Drawing.Size(65, 20)
        Me.txtAdminPassword.TabIndex = 68
        Me.txtAdminPassword.Text = "123456"
        Me.txtAdminPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(35, 91)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 16)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "Clock Name:"
        '
        'TxtStationName
        '
        Me.TxtStationName.Location = New System.Drawing.Point(51, 113)
        Me.TxtStationName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TxtStationName.MaxLength = 20
        Me.TxtStationName.Name = "TxtStationName"
        Me.TxtStationName.Size = New System.Drawing.Size(156, 20)
        Me.TxtStationName.TabIndex = 67
        Me.TxtStationName.Text = "Job Site #1"
        '
        'lblClockSN
        '
        Me.lblClockSN.AutoSize = True
        Me.lblClockSN.BackColor = System.Drawing.Color.Transparent
        Me.lblClockSN.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClockSN.Location = New System.Drawing.Point(38, 27)
        Me.lblClockSN.Name = "lblClockSN"
        Me.lblClockSN.Size = New System.Drawing.Size(121, 16)
        Me.lblClockSN.TabIndex = 73
        Me.lblClockSN.Text = "Clock Serial Number:"
        '
        'txtClockSN
        '
        Me.txtClockSN.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClockSN.Location = New System.Drawing.Point(102, 48)
        Me.txtClockSN.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtClockSN.MaxLength = 6
        Me.txtClockSN.Name = "txtClockSN"
        Me.txtClockSN.Size = New System.Drawing.Size(57, 23)
        Me.txtClockSN.TabIndex = 72
        Me.txtClockSN.Text = "000001"
        Me.txtClockSN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(53, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 18)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "4520 - "
        '
        'rbNetwork
        '
        Me.rbNetwork.AutoSize = True
        Me.rbNetwork.Location = New System.Drawing.Point(256, 170)
        Me.rbNetwork.Name = "rbNetwork"
        Me.rbNetwork.Size = New System.Drawing.Size(81, 20)
        Me.rbNetwork.TabIndex = 76
        Me.rbNetwork.Text = "Networked"
        Me.rbNetwork.UseVisualStyleBackColor = True
        '
        'rbUSB
        '
        Me.rbUSB.AutoSize = True
        Me.rbUSB.Checked = True
        Me.rbUSB.Location = New System.Drawing.Point(40, 170)
        Me.rbUSB.Name = "rbUSB"
        Me.rbUSB.Size = New System.Drawing.Size(191, 20)
        Me.rbUSB.TabIndex = 75
        Me.rbUSB.TabStop = True
        Me.rbUSB.Text = "Standalone - USB Flash Drive Only"
        Me.rbUSB.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAdd.Location = New System.Drawing.Point(360, 513)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(69, 24)
        Me.btnAdd.TabIndex = 77
        Me.btnAdd.Text = "Add Clock"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(256, 513)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(69, 24)
        Me.btnCancel.TabIndex = 78
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'DiaAddClock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(475, 562)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.rbNetwork)
        Me.Controls.Add(Me.rbUSB)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblClockSN)
        Me.Controls.Add(Me.txtClockSN)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtAdminPassword)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtStationName)
        Me.Controls.Add(Me.gbNetworkSetup)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "DiaAddClock"
        Me.Text = "New Clock Setup"
        Me.gbNetworkSetup.ResumeLayout(False)
        Me.gbNetworkSetup.PerformLayout()
        Me.gbStatic.ResumeLayout(False)
        Me.gbStatic.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbNetworkSetup As System.Windows.Forms.GroupBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents rbStatic As System.Windows.Forms.RadioButton
    Friend WithEvents gbStatic As System.Windows.Forms.GroupBox
    Friend WithEvents txtSubnetMask As evroDex.IPTextBox
    Friend WithEvents txtIPAddress As evroDex.IPTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbDHCP As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtAdminPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtStationName As System.Windows.Forms.TextBox
    Friend WithEvents lblClockSN As System.Windows.Forms.Label
    Friend WithEvents txtClockSN As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rbNetwork As System.Windows.Forms.RadioButton
    Friend WithEvents rbUSB As System.Windows.Forms.RadioButton
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
