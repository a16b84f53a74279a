<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WizFinish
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.gboxNewStation = New System.Windows.Forms.GroupBox
        Me.picVetro = New System.Windows.Forms.PictureBox
        Me.lblLogicalName = New System.Windows.Forms.Label
        Me.lblSerialNumber = New System.Windows.Forms.Label
        Me.lblIPAddress = New System.Windows.Forms.Label
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxNewStation.SuspendLayout()
        CType(Me.picVetro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.wizard_VetroHardware
        Me.PictureBox1.Location = New System.Drawing.Point(-3, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(226, 597)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(250, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(452, 30)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Setup Complete"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(250, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(452, 50)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "The new Vetro clock is set up. Click Finish to show it in the Vetro Data Manager."
        '
        'gboxNewStation
        '
        Me.gboxNewStation.Controls.Add(Me.picVetro)
        Me.gboxNewStation.Controls.Add(Me.lblLogicalName)
        Me.gboxNewStation.Controls.Add(Me.lblSerialNumber)
        Me.gboxNewStation.Controls.Add(Me.lblIPAddress)
        Me.gboxNewStation.Location = New System.Drawing.Point(250, 120)
        Me.gboxNewStation.Name = "gboxNewStation"
        Me.gboxNewStation.Size = New System.Drawing.Size(452, 100)
        Me.gboxNewStation.TabIndex = 3
        Me.gboxNewStation.TabStop = False
        Me.gboxNewStation.Text = "New Station"
        '
        'picVetro
        '
        Me.picVetro.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro.Location = New System.Drawing.Point(10, 22)
        Me.picVetro.Name = "picVetro"
        Me.picVetro.Size = New System.Drawing.Size(64, 64)
        Me.picVetro.TabIndex = 0
        Me.picVetro.TabStop = False
        '
        'lblLogicalName
        '
        Me.lblLogicalName.Location = New System.Drawing.Point(90, 22)
        Me.lblLogicalName.Name = "lblLogicalName"
        Me.lblLogicalName.Size = New System.Drawing.Size(350, 20)
        Me.lblLogicalName.TabIndex = 1
        Me.lblLogicalName.Text = "Logical Name"
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.Location = New System.Drawing.Point(90, 44)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(350, 20)
        Me.lblSerialNumber.TabIndex = 2
        Me.lblSerialNumber.Text = "4520-000000"
        '
        'lblIPAddress
        '
        Me.lblIPAddress.Location = New System.Drawing.Point(90, 66)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Size = New System.Drawing.Size(350, 20)
        Me.lblIPAddress.TabIndex = 3
        Me.lblIPAddress.Text = "IP Address"
        '
        'btnNext
        '
        Me.btnNext.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnNext.Location = New System.Drawing.Point(589, 541)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(78, 29)
        Me.btnNext.TabIndex = 4
        Me.btnNext.Text = "Finish"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(255, 541)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(78, 29)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "Exit Wizard"
        '
        'WizFinish
        '
        Me.AcceptButton = Me.btnNext
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(734, 592)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.gboxNewStation)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "WizFinish"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vetro Setup Wizard"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxNewStation.ResumeLayout(False)
        CType(Me.picVetro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gboxNewStation As System.Windows.Forms.GroupBox
    Friend WithEvents picVetro As System.Windows.Forms.PictureBox
    Friend WithEvents lblLogicalName As System.Windows.Forms.Label
    Friend WithEvents lblSerialNumber As System.Windows.Forms.Label
    Friend WithEvents lblIPAddress As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button

End Class
