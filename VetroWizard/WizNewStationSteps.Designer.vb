<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WizNewStationSteps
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WizNewStationSteps))
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblCompanyName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.tmrDrive = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblChk1 = New System.Windows.Forms.Label()
        Me.lblChk2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblChk3 = New System.Windows.Forms.Label()
        Me.lblDriveText = New System.Windows.Forms.Label()
        Me.lblDrive = New System.Windows.Forms.Label()
        Me.picVetro = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblLogicalName = New System.Windows.Forms.Label()
        Me.lblSerialNumber = New System.Windows.Forms.Label()
        Me.gboxNewStation = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        CType(Me.picVetro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxNewStation.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnNext
        '
        Me.btnNext.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnNext.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnNext.Enabled = False
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNext.Location = New System.Drawing.Point(632, 547)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(80, 28)
        Me.btnNext.TabIndex = 0
        Me.btnNext.Text = "Next >>"
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnExit.Location = New System.Drawing.Point(254, 547)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 28)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit Wizard"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(283, 338)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(426, 45)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Remove the USB drive from the station, return to the PC and re-insert the USB dri" & _
    "ve into the PC’s USB port. You’ll see the clock’s name and serial number appear." & _
    " "
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(291, 217)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(401, 43)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Enter the Vetro station’s administrative menu by pressing ""99"" and then ""OK,"" follo" & _
    "wed by the factory-set password, ""123456"" on the clock’s keypad. "
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(283, 195)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(447, 18)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Remove the USB drive and plug it into the USB port on the side of the Vetro stati" & _
    "on."
        '
        'LblCompanyName
        '
        Me.LblCompanyName.AutoSize = True
        Me.LblCompanyName.BackColor = System.Drawing.Color.Transparent
        Me.LblCompanyName.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCompanyName.Location = New System.Drawing.Point(241, 97)
        Me.LblCompanyName.Name = "LblCompanyName"
        Me.LblCompanyName.Size = New System.Drawing.Size(328, 16)
        Me.LblCompanyName.TabIndex = 20
        Me.LblCompanyName.Text = "Perform the following steps to complete the setup process:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(281, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(380, 24)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "Transfer Information to Your Vetro Clock"
        '
        'btnPrev
        '
        Me.btnPrev.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrev.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.btnPrev.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrev.Location = New System.Drawing.Point(525, 547)
        Me.btnPrev.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(80, 28)
        Me.btnPrev.TabIndex = 50
        Me.btnPrev.Text = "<< Prev"
        '
        'tmrDrive
        '
        Me.tmrDrive.Enabled = True
        Me.tmrDrive.Interval = 300
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(283, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(394, 34)
        Me.Label2.TabIndex = 51
        Me.Label2.Text = "Insert the ZalvaRex USB flash drive into a USB port on this computer. If a windo" & _
    "w appears showing the contents of the drive, close the window." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblChk1
        '
        Me.lblChk1.AutoSize = True
        Me.lblChk1.Font = New System.Drawing.Font("Wingdings 2", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblChk1.Location = New System.Drawing.Point(240, 124)
        Me.lblChk1.Name = "lblChk1"
        Me.lblChk1.Size = New System.Drawing.Size(21, 17)
        Me.lblChk1.TabIndex = 52
        Me.lblChk1.Text = "P"
        Me.lblChk1.Visible = False
        '
        'lblChk2
        '
        Me.lblChk2.AutoSize = True
        Me.lblChk2.Font = New System.Drawing.Font("Wingdings 2", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblChk2.Location = New System.Drawing.Point(241, 195)
        Me.lblChk2.Name = "lblChk2"
        Me.lblChk2.Size = New System.Drawing.Size(21, 17)
        Me.lblChk2.TabIndex = 53
        Me.lblChk2.Text = "P"
        Me.lblChk2.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(291, 260)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(418, 73)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'lblChk3
        '
        Me.lblChk3.AutoSize = True
        Me.lblChk3.Font = New System.Drawing.Font("Wingdings 2", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblChk3.Location = New System.Drawing.Point(241, 338)
        Me.lblChk3.Name = "lblChk3"
        Me.lblChk3.Size = New System.Drawing.Size(21, 17)
        Me.lblChk3.TabIndex = 55
        Me.lblChk3.Text = "P"
        Me.lblChk3.Visible = False
        '
        'lblDriveText
        '
        Me.lblDriveText.BackColor = System.Drawing.Color.Transparent
        Me.lblDriveText.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDriveText.Location = New System.Drawing.Point(291, 162)
        Me.lblDriveText.Name = "lblDriveText"
        Me.lblDriveText.Size = New System.Drawing.Size(217, 18)
        Me.lblDriveText.TabIndex = 56
        Me.lblDriveText.Text = "ZalvaRex USB flash drive is in drive "
        Me.lblDriveText.Visible = False
        '
        'lblDrive
        '
        Me.lblDrive.BackColor = System.Drawing.Color.Transparent
        Me.lblDrive.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDrive.Location = New System.Drawing.Point(508, 162)
        Me.lblDrive.Name = "lblDrive"
        Me.lblDrive.Size = New System.Drawing.Size(23, 18)
        Me.lblDrive.TabIndex = 57
        Me.lblDrive.Text = "C:"
        Me.lblDrive.Visible = False
        '
        'picVetro
        '
        Me.picVetro.Image = Global.VetroWizard.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro.Location = New System.Drawing.Point(55, 28)
        Me.picVetro.Name = "picVetro"
        Me.picVetro.Size = New System.Drawing.Size(64, 104)
        Me.picVetro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVetro.TabIndex = 58
        Me.picVetro.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.VetroWizard.My.Resources.Resources.wizard_VetroHardware
        Me.PictureBox1.Location = New System.Drawing.Point(-1, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(224, 591)
        Me.PictureBox1.TabIndex = 48
        Me.PictureBox1.TabStop = False
        '
        'lblLogicalName
        '
        Me.lblLogicalName.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogicalName.Location = New System.Drawing.Point(239, 36)
        Me.lblLogicalName.Name = "lblLogicalName"
        Me.lblLogicalName.Size = New System.Drawing.Size(98, 14)
        Me.lblLogicalName.TabIndex = 59
        Me.lblLogicalName.Text = "Logical Name"
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerialNumber.Location = New System.Drawing.Point(239, 62)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(98, 14)
        Me.lblSerialNumber.TabIndex = 60
        Me.lblSerialNumber.Text = "4520-000000"
        '
        'gboxNewStation
        '
        Me.gboxNewStation.Controls.Add(Me.Label8)
        Me.gboxNewStation.Controls.Add(Me.Label7)
        Me.gboxNewStation.Controls.Add(Me.lblSerialNumber)
        Me.gboxNewStation.Controls.Add(Me.picVetro)
        Me.gboxNewStation.Controls.Add(Me.lblLogicalName)
        Me.gboxNewStation.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboxNewStation.Location = New System.Drawing.Point(280, 386)
        Me.gboxNewStation.Name = "gboxNewStation"
        Me.gboxNewStation.Size = New System.Drawing.Size(358, 145)
        Me.gboxNewStation.TabIndex = 62
        Me.gboxNewStation.TabStop = False
        Me.gboxNewStation.Text = "New Station"
        Me.gboxNewStation.Visible = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(130, 62)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 14)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "Serial Number:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(130, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 14)
        Me.Label7.TabIndex = 61
        Me.Label7.Text = "Logical Name:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(262, 123)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 18)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "1."
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(262, 194)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 18)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "2."
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(262, 338)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 18)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "3."
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Black
        Me.Label12.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label12.Location = New System.Drawing.Point(12, 190)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(133, 246)
        Me.Label12.TabIndex = 71
        Me.Label12.Text = resources.GetString("Label12.Text")
        '
        'WizNewStationSteps
        '
        Me.AcceptButton = Me.btnNext
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(734, 592)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblDrive)
        Me.Controls.Add(Me.lblDriveText)
        Me.Controls.Add(Me.lblChk3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblChk2)
        Me.Controls.Add(Me.lblChk1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblCompanyName)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.gboxNewStation)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WizNewStationSteps"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vetro Station Setup Wizard"
        CType(Me.picVetro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxNewStation.ResumeLayout(False)
        Me.gboxNewStation.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblCompanyName As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents tmrDrive As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblChk1 As System.Windows.Forms.Label
    Friend WithEvents lblChk2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblChk3 As System.Windows.Forms.Label
    Friend WithEvents lblDriveText As System.Windows.Forms.Label
    Friend WithEvents lblDrive As System.Windows.Forms.Label
    Friend WithEvents picVetro As System.Windows.Forms.PictureBox
    Friend WithEvents lblLogicalName As System.Windows.Forms.Label
    Friend WithEvents lblSerialNumber As System.Windows.Forms.Label
    Friend WithEvents gboxNewStation As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label

End Class
