<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiaConfigureUSB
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
        Me.btnConfigure = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tmrUSB = New System.Windows.Forms.Timer(Me.components)
        Me.LblUSBDetected = New System.Windows.Forms.Label()
        Me.LblUSBDriveLetter = New System.Windows.Forms.Label()
        Me.LblPrompt = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnConfigure
        '
        Me.btnConfigure.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnConfigure.Location = New System.Drawing.Point(213, 258)
        Me.btnConfigure.Name = "btnConfigure"
        Me.btnConfigure.Size = New System.Drawing.Size(116, 35)
        Me.btnConfigure.TabIndex = 2
        Me.btnConfigure.Text = "Configure USB Drive"
        Me.btnConfigure.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblNote)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(343, 116)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Note:"
        '
        'lblNote
        '
        Me.lblNote.Location = New System.Drawing.Point(13, 27)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(304, 69)
        Me.lblNote.TabIndex = 4
        Me.lblNote.Text = "This process will simply write a small file onto the USB drive so that it can be q" & _
            "uickly identified in the future by this software and the Vetro as the drive to us" & _
            "e for transferring information."
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(28, 258)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(116, 35)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'tmrUSB
        '
        Me.tmrUSB.Enabled = True
        Me.tmrUSB.Interval = 200
        '
        'LblUSBDetected
        '
        Me.LblUSBDetected.AutoSize = True
        Me.LblUSBDetected.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUSBDetected.ForeColor = System.Drawing.Color.Red
        Me.LblUSBDetected.Location = New System.Drawing.Point(64, 208)
        Me.LblUSBDetected.Name = "LblUSBDetected"
        Me.LblUSBDetected.Size = New System.Drawing.Size(188, 16)
        Me.LblUSBDetected.TabIndex = 8
        Me.LblUSBDetected.Text = "USB Drive Detected on drive"
        Me.LblUSBDetected.Visible = False
        '
        'LblUSBDriveLetter
        '
        Me.LblUSBDriveLetter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUSBDriveLetter.ForeColor = System.Drawing.Color.Red
        Me.LblUSBDriveLetter.Location = New System.Drawing.Point(256, 208)
        Me.LblUSBDriveLetter.Name = "LblUSBDriveLetter"
        Me.LblUSBDriveLetter.Size = New System.Drawing.Size(31, 21)
        Me.LblUSBDriveLetter.TabIndex = 7
        Me.LblUSBDriveLetter.Text = "C:"
        Me.LblUSBDriveLetter.Visible = False
        '
        'LblPrompt
        '
        Me.LblPrompt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPrompt.Location = New System.Drawing.Point(25, 146)
        Me.LblPrompt.Name = "LblPrompt"
        Me.LblPrompt.Size = New System.Drawing.Size(330, 21)
        Me.LblPrompt.TabIndex = 6
        Me.LblPrompt.Text = "Remove the USB drive if it is inserted and then reinsert."
        '
        'DiaConfigureUSB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 322)
        Me.Controls.Add(Me.LblUSBDetected)
        Me.Controls.Add(Me.LblUSBDriveLetter)
        Me.Controls.Add(Me.LblPrompt)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnConfigure)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "DiaConfigureUSB"
        Me.Text = "Configure USB Drive"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnConfigure As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tmrUSB As System.Windows.Forms.Timer
    Friend WithEvents LblUSBDetected As System.Windows.Forms.Label
    Friend WithEvents LblUSBDriveLetter As System.Windows.Forms.Label
    Friend WithEvents LblPrompt As System.Windows.Forms.Label
End Class
