<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiaVetroDataImport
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
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.lblSetupMsg = New System.Windows.Forms.Label
        Me.lblClockName = New System.Windows.Forms.Label
        Me.tmrProcess = New System.Windows.Forms.Timer(Me.components)
        Me.lblImportMsg = New System.Windows.Forms.Label
        Me.pbarImport = New System.Windows.Forms.ProgressBar
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cancel_Button.Location = New System.Drawing.Point(227, 127)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 28)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'lblSetupMsg
        '
        Me.lblSetupMsg.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetupMsg.Location = New System.Drawing.Point(100, 24)
        Me.lblSetupMsg.Name = "lblSetupMsg"
        Me.lblSetupMsg.Size = New System.Drawing.Size(339, 28)
        Me.lblSetupMsg.TabIndex = 2
        Me.lblSetupMsg.Text = "Synchronizing Setup Information with Vetro time clock:"
        '
        'lblClockName
        '
        Me.lblClockName.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClockName.Location = New System.Drawing.Point(193, 52)
        Me.lblClockName.Name = "lblClockName"
        Me.lblClockName.Size = New System.Drawing.Size(139, 28)
        Me.lblClockName.TabIndex = 3
        Me.lblClockName.Text = "Production Time Clock"
        '
        'tmrProcess
        '
        '
        'lblImportMsg
        '
        Me.lblImportMsg.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImportMsg.Location = New System.Drawing.Point(100, 24)
        Me.lblImportMsg.Name = "lblImportMsg"
        Me.lblImportMsg.Size = New System.Drawing.Size(232, 28)
        Me.lblImportMsg.TabIndex = 4
        Me.lblImportMsg.Text = "Importing data from Vetro time clock:"
        Me.lblImportMsg.Visible = False
        '
        'pbarImport
        '
        Me.pbarImport.Location = New System.Drawing.Point(122, 90)
        Me.pbarImport.Name = "pbarImport"
        Me.pbarImport.Size = New System.Drawing.Size(290, 12)
        Me.pbarImport.TabIndex = 5
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Vetro_icon4_32
        Me.PictureBox1.Location = New System.Drawing.Point(32, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 52)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'DiaVetroDataImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(504, 180)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblSetupMsg)
        Me.Controls.Add(Me.pbarImport)
        Me.Controls.Add(Me.lblImportMsg)
        Me.Controls.Add(Me.lblClockName)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DiaVetroDataImport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "   Vetro Data Import"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblSetupMsg As System.Windows.Forms.Label
    Friend WithEvents lblClockName As System.Windows.Forms.Label
    Friend WithEvents tmrProcess As System.Windows.Forms.Timer
    Friend WithEvents lblImportMsg As System.Windows.Forms.Label
    Friend WithEvents pbarImport As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
