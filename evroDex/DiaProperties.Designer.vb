<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiaProperties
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
        Me.components = New System.ComponentModel.Container()
        Me.picVetro = New System.Windows.Forms.PictureBox()
        Me.lblLogicalName = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSerialNumber = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblMfgDate = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.tmrAckTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.gboxNetwork = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblDHCP = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblSubnetMask = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblIPAddress = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblConnected = New System.Windows.Forms.Label()
        Me.btnAdvanced = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblNetworkComm = New System.Windows.Forms.Label()
        CType(Me.picVetro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxNetwork.SuspendLayout()
        Me.SuspendLayout()
        '
        'picVetro
        '
        Me.picVetro.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_32
        Me.picVetro.Location = New System.Drawing.Point(34, 25)
        Me.picVetro.Name = "picVetro"
        Me.picVetro.Size = New System.Drawing.Size(32, 52)
        Me.picVetro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVetro.TabIndex = 0
        Me.picVetro.TabStop = False
        '
        'lblLogicalName
        '
        Me.lblLogicalName.Location = New System.Drawing.Point(191, 39)
        Me.lblLogicalName.Name = "lblLogicalName"
        Me.lblLogicalName.Size = New System.Drawing.Size(157, 15)
        Me.lblLogicalName.TabIndex = 1
        Me.lblLogicalName.Text = "Vetro Station"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(144, 39)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(41, 16)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "Name:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(98, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Serial Number:"
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.Location = New System.Drawing.Point(191, 72)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(157, 15)
        Me.lblSerialNumber.TabIndex = 3
        Me.lblSerialNumber.Text = "4520-123456"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(77, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Firmware Version:"
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(191, 106)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(157, 15)
        Me.lblVersion.TabIndex = 5
        Me.lblVersion.Text = "0.00"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(123, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Company:"
        '
        'lblCompany
        '
        Me.lblCompany.Location = New System.Drawing.Point(191, 140)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(157, 15)
        Me.lblCompany.TabIndex = 7
        Me.lblCompany.Text = "Company Name"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(175, 432)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(77, 28)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(59, 174)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Date of Manufacturer:"
        '
        'lblMfgDate
        '
        Me.lblMfgDate.Location = New System.Drawing.Point(191, 175)
        Me.lblMfgDate.Name = "lblMfgDate"
        Me.lblMfgDate.Size = New System.Drawing.Size(157, 15)
        Me.lblMfgDate.TabIndex = 10
        Me.lblMfgDate.Text = "January 1, 2010"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(46, 209)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(139, 16)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Administrator Password:"
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(191, 209)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(157, 15)
        Me.lblPassword.TabIndex = 12
        Me.lblPassword.Text = "123456"
        '
        'tmrAckTimeOut
        '
        Me.tmrAckTimeOut.Interval = 3000
        '
        'gboxNetwork
        '
        Me.gboxNetwork.Controls.Add(Me.Label10)
        Me.gboxNetwork.Controls.Add(Me.lblDHCP)
        Me.gboxNetwork.Controls.Add(Me.Label8)
        Me.gboxNetwork.Controls.Add(Me.lblSubnetMask)
        Me.gboxNetwork.Controls.Add(Me.Label7)
        Me.gboxNetwork.Controls.Add(Me.lblIPAddress)
        Me.gboxNetwork.Controls.Add(Me.Label6)
        Me.gboxNetwork.Controls.Add(Me.lblConnected)
        Me.gboxNetwork.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboxNetwork.Location = New System.Drawing.Point(34, 271)
        Me.gboxNetwork.Name = "gboxNetwork"
        Me.gboxNetwork.Size = New System.Drawing.Size(351, 140)
        Me.gboxNetwork.TabIndex = 14
        Me.gboxNetwork.TabStop = False
        Me.gboxNetwork.Text = "Network Settings"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 53)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(139, 16)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "DHCP:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDHCP
        '
        Me.lblDHCP.Location = New System.Drawing.Point(157, 53)
        Me.lblDHCP.Name = "lblDHCP"
        Me.lblDHCP.Size = New System.Drawing.Size(157, 15)
        Me.lblDHCP.TabIndex = 20
        Me.lblDHCP.Text = "On"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(139, 16)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Subnet Mask:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSubnetMask
        '
        Me.lblSubnetMask.Location = New System.Drawing.Point(157, 102)
        Me.lblSubnetMask.Name = "lblSubnetMask"
        Me.lblSubnetMask.Size = New System.Drawing.Size(157, 15)
        Me.lblSubnetMask.TabIndex = 18
        Me.lblSubnetMask.Text = "255.255.255.000"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(139, 16)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "IP Address:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblIPAddress
        '
        Me.lblIPAddress.Location = New System.Drawing.Point(157, 78)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Size = New System.Drawing.Size(157, 15)
        Me.lblIPAddress.TabIndex = 16
        Me.lblIPAddress.Text = "000.000.000.000"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(139, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Connected:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblConnected
        '
        Me.lblConnected.Location = New System.Drawing.Point(157, 26)
        Me.lblConnected.Name = "lblConnected"
        Me.lblConnected.Size = New System.Drawing.Size(157, 15)
        Me.lblConnected.TabIndex = 14
        Me.lblConnected.Text = "No"
        '
        'btnAdvanced
        '
        Me.btnAdvanced.Font = New System.Drawing.Font("Trebuchet MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdvanced.Location = New System.Drawing.Point(314, 106)
        Me.btnAdvanced.Name = "btnAdvanced"
        Me.btnAdvanced.Size = New System.Drawing.Size(71, 22)
        Me.btnAdvanced.TabIndex = 15
        Me.btnAdvanced.Text = "Advanced..."
        Me.btnAdvanced.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(35, 243)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(150, 16)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Network Communications:"
        '
        'lblNetworkComm
        '
        Me.lblNetworkComm.Location = New System.Drawing.Point(191, 243)
        Me.lblNetworkComm.Name = "lblNetworkComm"
        Me.lblNetworkComm.Size = New System.Drawing.Size(157, 15)
        Me.lblNetworkComm.TabIndex = 17
        Me.lblNetworkComm.Text = "-"
        '
        'DiaProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(425, 472)
        Me.Controls.Add(Me.lblNetworkComm)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnAdvanced)
        Me.Controls.Add(Me.gboxNetwork)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblMfgDate)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSerialNumber)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblLogicalName)
        Me.Controls.Add(Me.picVetro)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "DiaProperties"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "    Vetro time clock properties"
        CType(Me.picVetro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxNetwork.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picVetro As System.Windows.Forms.PictureBox
    Friend WithEvents lblLogicalName As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSerialNumber As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblMfgDate As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents tmrAckTimeOut As System.Windows.Forms.Timer
    Friend WithEvents gboxNetwork As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblConnected As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblDHCP As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblSubnetMask As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblIPAddress As System.Windows.Forms.Label
    Friend WithEvents btnAdvanced As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblNetworkComm As System.Windows.Forms.Label
End Class
