<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WizNetSearch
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WizNetSearch))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.gboxNewStation = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblSerialNumber = New System.Windows.Forms.Label
        Me.picVetro = New System.Windows.Forms.PictureBox
        Me.lblLogicalName = New System.Windows.Forms.Label
        Me.btnPrev = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.LblCompanyName = New System.Windows.Forms.Label
        Me.btnSearch = New System.Windows.Forms.Button
        Me.tmrDisplay = New System.Windows.Forms.Timer(Me.components)
        Me.pBar = New System.Windows.Forms.ProgressBar
        Me.lblSearch = New System.Windows.Forms.Label
        Me.lblNewFound = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.tmrTimeOut = New System.Windows.Forms.Timer(Me.components)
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
        Me.PictureBox1.Size = New System.Drawing.Size(224, 591)
        Me.PictureBox1.TabIndex = 49
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(387, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 24)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "Network Search"
        '
        'gboxNewStation
        '
        Me.gboxNewStation.Controls.Add(Me.Label8)
        Me.gboxNewStation.Controls.Add(Me.Label7)
        Me.gboxNewStation.Controls.Add(Me.lblSerialNumber)
        Me.gboxNewStation.Controls.Add(Me.picVetro)
        Me.gboxNewStation.Controls.Add(Me.lblLogicalName)
        Me.gboxNewStation.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboxNewStation.Location = New System.Drawing.Point(291, 372)
        Me.gboxNewStation.Name = "gboxNewStation"
        Me.gboxNewStation.Size = New System.Drawing.Size(358, 145)
        Me.gboxNewStation.TabIndex = 63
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
        'lblSerialNumber
        '
        Me.lblSerialNumber.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerialNumber.Location = New System.Drawing.Point(239, 62)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(98, 14)
        Me.lblSerialNumber.TabIndex = 60
        Me.lblSerialNumber.Text = "4520-000000"
        '
        'picVetro
        '
        Me.picVetro.Image = My.Resources.Resources.Vetro_icon4_64
        Me.picVetro.Location = New System.Drawing.Point(55, 28)
        Me.picVetro.Name = "picVetro"
        Me.picVetro.Size = New System.Drawing.Size(64, 104)
        Me.picVetro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVetro.TabIndex = 58
        Me.picVetro.TabStop = False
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
        'btnPrev
        '
        Me.btnPrev.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrev.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.btnPrev.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrev.Location = New System.Drawing.Point(534, 533)
        Me.btnPrev.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(80, 28)
        Me.btnPrev.TabIndex = 66
        Me.btnPrev.Text = "<< Prev"
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnExit.Location = New System.Drawing.Point(263, 533)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 28)
        Me.btnExit.TabIndex = 65
        Me.btnExit.Text = "Exit Wizard"
        '
        'btnNext
        '
        Me.btnNext.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnNext.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnNext.Enabled = False
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNext.Location = New System.Drawing.Point(641, 533)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(80, 28)
        Me.btnNext.TabIndex = 64
        Me.btnNext.Text = "Finish >>"
        '
        'LblCompanyName
        '
        Me.LblCompanyName.BackColor = System.Drawing.Color.Transparent
        Me.LblCompanyName.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCompanyName.Location = New System.Drawing.Point(288, 113)
        Me.LblCompanyName.Name = "LblCompanyName"
        Me.LblCompanyName.Size = New System.Drawing.Size(433, 26)
        Me.LblCompanyName.TabIndex = 67
        Me.LblCompanyName.Text = "The power supply is plugged into a surge protector and into the bottom of the cloc" & _
            "k." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnSearch
        '
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSearch.Location = New System.Drawing.Point(291, 286)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(153, 31)
        Me.btnSearch.TabIndex = 68
        Me.btnSearch.Text = "Search for Vetro Clocks"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'tmrDisplay
        '
        Me.tmrDisplay.Interval = 200
        '
        'pBar
        '
        Me.pBar.Location = New System.Drawing.Point(346, 339)
        Me.pBar.Maximum = 30
        Me.pBar.Name = "pBar"
        Me.pBar.Size = New System.Drawing.Size(258, 13)
        Me.pBar.TabIndex = 69
        Me.pBar.Visible = False
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.Location = New System.Drawing.Point(328, 320)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(69, 16)
        Me.lblSearch.TabIndex = 70
        Me.lblSearch.Text = "Searching..."
        Me.lblSearch.Visible = False
        '
        'lblNewFound
        '
        Me.lblNewFound.AutoSize = True
        Me.lblNewFound.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewFound.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblNewFound.Location = New System.Drawing.Point(327, 327)
        Me.lblNewFound.Name = "lblNewFound"
        Me.lblNewFound.Size = New System.Drawing.Size(148, 22)
        Me.lblNewFound.TabIndex = 71
        Me.lblNewFound.Text = "New Clock Found!"
        Me.lblNewFound.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(259, 113)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 18)
        Me.Label9.TabIndex = 72
        Me.Label9.Text = "1."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(264, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(426, 39)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "Before having your local area network search for the Vetro clock, make sure you ha" & _
            "ve completed the following steps: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(259, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 18)
        Me.Label3.TabIndex = 75
        Me.Label3.Text = "2."
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(288, 143)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(402, 31)
        Me.Label4.TabIndex = 74
        Me.Label4.Text = "The clock is plugged into your Ethernet network." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(259, 174)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 18)
        Me.Label5.TabIndex = 77
        Me.Label5.Text = "3."
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(288, 174)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(433, 90)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(288, 264)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(402, 19)
        Me.Label10.TabIndex = 78
        Me.Label10.Text = "When items 1 through 3 have been completed, click the button below." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(260, 264)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 18)
        Me.Label11.TabIndex = 79
        Me.Label11.Text = "4."
        '
        'tmrTimeOut
        '
        Me.tmrTimeOut.Interval = 5000
        '
        'WizNetSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(742, 583)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblNewFound)
        Me.Controls.Add(Me.lblSearch)
        Me.Controls.Add(Me.pBar)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.LblCompanyName)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.gboxNewStation)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "WizNetSearch"
        Me.Text = "Vetro Setup Wizard"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxNewStation.ResumeLayout(False)
        Me.gboxNewStation.PerformLayout()
        CType(Me.picVetro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gboxNewStation As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblSerialNumber As System.Windows.Forms.Label
    Friend WithEvents picVetro As System.Windows.Forms.PictureBox
    Friend WithEvents lblLogicalName As System.Windows.Forms.Label
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents LblCompanyName As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents tmrDisplay As System.Windows.Forms.Timer
    Friend WithEvents pBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents lblNewFound As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tmrTimeOut As System.Windows.Forms.Timer
End Class
