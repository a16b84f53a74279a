<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiaAsciiFile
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkEnableAscii = New System.Windows.Forms.CheckBox()
        Me.gboxEnabled = New System.Windows.Forms.GroupBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.lblFileLocation = New System.Windows.Forms.Label()
        Me.txtFileLocation = New System.Windows.Forms.TextBox()
        Me.chktpDatabaseEnable = New System.Windows.Forms.CheckBox()
        Me.fbdLocation = New System.Windows.Forms.FolderBrowserDialog()
        Me.gboxEnabled.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(458, 247)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(368, 247)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkEnableAscii
        '
        Me.chkEnableAscii.AutoSize = True
        Me.chkEnableAscii.Location = New System.Drawing.Point(37, 33)
        Me.chkEnableAscii.Name = "chkEnableAscii"
        Me.chkEnableAscii.Size = New System.Drawing.Size(118, 20)
        Me.chkEnableAscii.TabIndex = 2
        Me.chkEnableAscii.Text = "Enable File Output"
        Me.chkEnableAscii.UseVisualStyleBackColor = True
        '
        'gboxEnabled
        '
        Me.gboxEnabled.Controls.Add(Me.btnBrowse)
        Me.gboxEnabled.Controls.Add(Me.lblFileLocation)
        Me.gboxEnabled.Controls.Add(Me.txtFileLocation)
        Me.gboxEnabled.Controls.Add(Me.chktpDatabaseEnable)
        Me.gboxEnabled.Location = New System.Drawing.Point(52, 69)
        Me.gboxEnabled.Name = "gboxEnabled"
        Me.gboxEnabled.Size = New System.Drawing.Size(496, 151)
        Me.gboxEnabled.TabIndex = 3
        Me.gboxEnabled.TabStop = False
        '
        'btnBrowse
        '
        Me.btnBrowse.Font = New System.Drawing.Font("Trebuchet MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.Location = New System.Drawing.Point(418, 82)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(59, 20)
        Me.btnBrowse.TabIndex = 6
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'lblFileLocation
        '
        Me.lblFileLocation.AutoSize = True
        Me.lblFileLocation.Location = New System.Drawing.Point(72, 57)
        Me.lblFileLocation.Name = "lblFileLocation"
        Me.lblFileLocation.Size = New System.Drawing.Size(76, 16)
        Me.lblFileLocation.TabIndex = 5
        Me.lblFileLocation.Text = "File Location:"
        '
        'txtFileLocation
        '
        Me.txtFileLocation.Location = New System.Drawing.Point(71, 82)
        Me.txtFileLocation.Name = "txtFileLocation"
        Me.txtFileLocation.Size = New System.Drawing.Size(341, 20)
        Me.txtFileLocation.TabIndex = 4
        '
        'chktpDatabaseEnable
        '
        Me.chktpDatabaseEnable.AutoSize = True
        Me.chktpDatabaseEnable.Location = New System.Drawing.Point(19, 19)
        Me.chktpDatabaseEnable.Name = "chktpDatabaseEnable"
        Me.chktpDatabaseEnable.Size = New System.Drawing.Size(251, 17)
        Me.chktpDatabaseEnable.TabIndex = 3
        Me.chktpDatabaseEnable.Text = "Write data to ZalvaRex database simultaneously"
        Me.chktpDatabaseEnable.UseVisualStyleBackColor = True
        '
        'DiaAsciiFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(591, 292)
        Me.Controls.Add(Me.gboxEnabled)
        Me.Controls.Add(Me.chkEnableAscii)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "DiaAsciiFile"
        Me.Text = "Ascii File Output Setup"
        Me.gboxEnabled.ResumeLayout(False)
        Me.gboxEnabled.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkEnableAscii As System.Windows.Forms.CheckBox
    Friend WithEvents gboxEnabled As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lblFileLocation As System.Windows.Forms.Label
    Friend WithEvents txtFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents chktpDatabaseEnable As System.Windows.Forms.CheckBox
    Friend WithEvents fbdLocation As System.Windows.Forms.FolderBrowserDialog
End Class
