<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WizEthernet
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
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.gbNetworkSetup = New System.Windows.Forms.GroupBox
        Me.rbStatic = New System.Windows.Forms.RadioButton
        Me.gbStatic = New System.Windows.Forms.GroupBox
        Me.txtSubnetMask = New evroDex.IPTextBox
        Me.txtIPAddress = New evroDex.IPTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.rbDHCP = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbYes = New System.Windows.Forms.RadioButton
        Me.rbNo = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.gbNetworkSetup.SuspendLayout()
        Me.gbStatic.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Black
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Location = New System.Drawing.Point(12, 198)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(131, 230)
        Me.Label10.TabIndex = 52
        Me.Label10.Text = "Connecting your Vetro station to your network is optional. Even if you do connect" & _
            " it to your network, you can still use your ZalvaRex USB drive to transfer data " & _
            "if your network is not available."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(392, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 24)
        Me.Label5.TabIndex = 57
        Me.Label5.Text = "Network Setup"
        '
        'gbNetworkSetup
        '
        Me.gbNetworkSetup.Controls.Add(Me.rbStatic)
        Me.gbNetworkSetup.Controls.Add(Me.gbStatic)
        Me.gbNetworkSetup.Controls.Add(Me.rbDHCP)
        Me.gbNetworkSetup.Controls.Add(Me.Label1)
        Me.gbNetworkSetup.Enabled = False
        Me.gbNetworkSetup.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbNetworkSetup.Location = New System.Drawing.Point(280, 198)
        Me.gbNetworkSetup.Name = "gbNetworkSetup"
        Me.gbNetworkSetup.Size = New System.Drawing.Size(400, 299)
        Me.gbNetworkSetup.TabIndex = 56
        Me.gbNetworkSetup.TabStop = False
        Me.gbNetworkSetup.Text = "Network Setup"
        Me.gbNetworkSetup.Visible = False
        '
        'rbStatic
        '
        Me.rbStatic.AutoSize = True
        Me.rbStatic.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbStatic.Location = New System.Drawing.Point(42, 116)
        Me.rbStatic.Name = "rbStatic"
        Me.rbStatic.Size = New System.Drawing.Size(206, 20)
        Me.rbStatic.TabIndex = 4
        Me.rbStatic.Text = "Use the following IP address (Static)"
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
        Me.txtSubnetMask.IPAddress = "127.0.0.1"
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
        Me.txtIPAddress.IPAddress = "127.0.0.1"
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
        Me.rbDHCP.Size = New System.Drawing.Size(223, 20)
        Me.rbDHCP.TabIndex = 3
        Me.rbDHCP.TabStop = True
        Me.rbDHCP.Text = "Obtain IP address automatically (DHCP)"
        Me.rbDHCP.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(344, 47)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Ask your network administrator for the appropriate settings to be entered below."
        '
        'rbYes
        '
        Me.rbYes.AutoSize = True
        Me.rbYes.Location = New System.Drawing.Point(474, 121)
        Me.rbYes.Name = "rbYes"
        Me.rbYes.Size = New System.Drawing.Size(44, 20)
        Me.rbYes.TabIndex = 55
        Me.rbYes.Text = "Yes"
        Me.rbYes.UseVisualStyleBackColor = True
        '
        'rbNo
        '
        Me.rbNo.AutoSize = True
        Me.rbNo.Checked = True
        Me.rbNo.Location = New System.Drawing.Point(323, 121)
        Me.rbNo.Name = "rbNo"
        Me.rbNo.Size = New System.Drawing.Size(128, 20)
        Me.rbNo.TabIndex = 54
        Me.rbNo.TabStop = True
        Me.rbNo.Text = "No, not at this time."
        Me.rbNo.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(260, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(437, 32)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "Do you plan to connect this Vetro station to your network?"
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnExit.Location = New System.Drawing.Point(252, 536)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(85, 30)
        Me.btnExit.TabIndex = 60
        Me.btnExit.Text = "Exit Wizard"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cancel_Button.Location = New System.Drawing.Point(497, 536)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(85, 30)
        Me.Cancel_Button.TabIndex = 59
        Me.Cancel_Button.Text = "<< Prev"
        '
        'btnNext
        '
        Me.btnNext.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnNext.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNext.Location = New System.Drawing.Point(608, 536)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(85, 30)
        Me.btnNext.TabIndex = 58
        Me.btnNext.Text = "Next >>"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.wizard_VetroHardware
        Me.PictureBox1.Location = New System.Drawing.Point(-2, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(226, 597)
        Me.PictureBox1.TabIndex = 49
        Me.PictureBox1.TabStop = False
        '
        'WizEthernet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(734, 592)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.gbNetworkSetup)
        Me.Controls.Add(Me.rbYes)
        Me.Controls.Add(Me.rbNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "WizEthernet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vetro Setup Wizard"
        Me.gbNetworkSetup.ResumeLayout(False)
        Me.gbNetworkSetup.PerformLayout()
        Me.gbStatic.ResumeLayout(False)
        Me.gbStatic.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gbNetworkSetup As System.Windows.Forms.GroupBox
    Friend WithEvents rbStatic As System.Windows.Forms.RadioButton
    Friend WithEvents gbStatic As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbDHCP As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbYes As System.Windows.Forms.RadioButton
    Friend WithEvents rbNo As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents txtSubnetMask As evroDex.IPTextBox
    Friend WithEvents txtIPAddress As evroDex.IPTextBox
End Class
