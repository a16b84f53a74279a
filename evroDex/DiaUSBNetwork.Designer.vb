<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiaUSBNetwork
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
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.rbDHCP = New System.Windows.Forms.RadioButton
        Me.rbStatic = New System.Windows.Forms.RadioButton
        Me.gbStatic = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtIPAddress = New evroDex.IPTextBox
        Me.txtSubnetMask = New evroDex.IPTextBox
        Me.gbStatic.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cancel_Button.Location = New System.Drawing.Point(203, 265)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 28)
        Me.Cancel_Button.TabIndex = 6
        Me.Cancel_Button.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OK_Button.Location = New System.Drawing.Point(294, 265)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 28)
        Me.OK_Button.TabIndex = 7
        Me.OK_Button.Text = "Next >>"
        '
        'rbDHCP
        '
        Me.rbDHCP.AutoSize = True
        Me.rbDHCP.Checked = True
        Me.rbDHCP.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDHCP.Location = New System.Drawing.Point(51, 52)
        Me.rbDHCP.Name = "rbDHCP"
        Me.rbDHCP.Size = New System.Drawing.Size(264, 20)
        Me.rbDHCP.TabIndex = 0
        Me.rbDHCP.TabStop = True
        Me.rbDHCP.Text = "Obtain IP address automatically (DHCP Enabled)"
        Me.rbDHCP.UseVisualStyleBackColor = True
        '
        'rbStatic
        '
        Me.rbStatic.AutoSize = True
        Me.rbStatic.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbStatic.Location = New System.Drawing.Point(51, 99)
        Me.rbStatic.Name = "rbStatic"
        Me.rbStatic.Size = New System.Drawing.Size(165, 20)
        Me.rbStatic.TabIndex = 1
        Me.rbStatic.Text = "Use the following IP address"
        Me.rbStatic.UseVisualStyleBackColor = True
        '
        'gbStatic
        '
        Me.gbStatic.Controls.Add(Me.txtSubnetMask)
        Me.gbStatic.Controls.Add(Me.txtIPAddress)
        Me.gbStatic.Controls.Add(Me.Label1)
        Me.gbStatic.Controls.Add(Me.Label2)
        Me.gbStatic.Location = New System.Drawing.Point(31, 104)
        Me.gbStatic.Name = "gbStatic"
        Me.gbStatic.Size = New System.Drawing.Size(330, 121)
        Me.gbStatic.TabIndex = 11
        Me.gbStatic.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(45, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Subnet Mask:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(45, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "IP Address:"
        '
        'txtIPAddress
        '
        Me.txtIPAddress.IPAddress = "127.0.0.1"
        Me.txtIPAddress.Location = New System.Drawing.Point(131, 26)
        Me.txtIPAddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.Size = New System.Drawing.Size(184, 32)
        Me.txtIPAddress.TabIndex = 12
        Me.txtIPAddress.TextBackColor = System.Drawing.SystemColors.Window
        Me.txtIPAddress.TextColor = System.Drawing.SystemColors.WindowText
        '
        'txtSubnetMask
        '
        Me.txtSubnetMask.IPAddress = "127.0.0.1"
        Me.txtSubnetMask.Location = New System.Drawing.Point(131, 60)
        Me.txtSubnetMask.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtSubnetMask.Name = "txtSubnetMask"
        Me.txtSubnetMask.Size = New System.Drawing.Size(184, 32)
        Me.txtSubnetMask.TabIndex = 13
        Me.txtSubnetMask.TextBackColor = System.Drawing.SystemColors.Window
        Me.txtSubnetMask.TextColor = System.Drawing.SystemColors.WindowText
        '
        'DiaUSBNetwork
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(418, 334)
        Me.Controls.Add(Me.rbStatic)
        Me.Controls.Add(Me.gbStatic)
        Me.Controls.Add(Me.rbDHCP)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "DiaUSBNetwork"
        Me.Text = "   Change Network Settings"
        Me.gbStatic.ResumeLayout(False)
        Me.gbStatic.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents rbDHCP As System.Windows.Forms.RadioButton
    Friend WithEvents rbStatic As System.Windows.Forms.RadioButton
    Friend WithEvents gbStatic As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtIPAddress As evroDex.IPTextBox
    Friend WithEvents txtSubnetMask As evroDex.IPTextBox
End Class
