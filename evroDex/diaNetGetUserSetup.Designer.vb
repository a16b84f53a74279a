<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class diaNetGetUserSetup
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
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.pBar = New System.Windows.Forms.ProgressBar()
        Me.btnRetrieve = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tmrAckTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.lblUpdating = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblof = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        ' 
        ' lblProgress
        ' 
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress.Location = New System.Drawing.Point(73, 73)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(243, 16)
        Me.lblProgress.TabIndex = 9
        Me.lblProgress.Text = "There are x users to retrieve and udpdate. "
        ' 
        ' pBar
        ' 
        Me.pBar.Location = New System.Drawing.Point(73, 95)
        Me.pBar.Maximum = 501
        Me.pBar.Name = "pBar"
        Me.pBar.Size = New System.Drawing.Size(245, 11)
        Me.pBar.TabIndex = 8
        ' 
        ' btnRetrieve
        ' 
        Me.btnRetrieve.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnRetrieve.Location = New System.Drawing.Point(208, 138)
        Me.btnRetrieve.Name = "btnRetrieve"
        Me.btnRetrieve.Size = New System.Drawing.Size(136, 28)
        Me.btnRetrieve.TabIndex = 7
        Me.btnRetrieve.Text = "Synchronize Users"
        Me.btnRetrieve.UseVisualStyleBackColor = True
        ' 
        ' btnClose
        ' 
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Location = New System.Drawing.Point(38, 138)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Cancel"
        Me.btnClose.UseVisualStyleBackColor = True
        ' 
        ' tmrAckTimeOut
        ' 
        Me.tmrAckTimeOut.Interval = 3000
        ' 
        ' lblUpdating
        ' 
        Me.lblUpdating.AutoSize = True
        Me.lblUpdating.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdating.Location = New System.Drawing.Point(73, 73)
        Me.lblUpdating.Name = "lblUpdating"
        Me.lblUpdating.Size = New System.Drawing.Size(86, 16)
        Me.lblUpdating.TabIndex = 11
        Me.lblUpdating.Text = "Synchronizing"
        Me.lblUpdating.Visible = False
        ' 
        ' lblCount
        ' 
        Me.lblCount.AutoSize = True
        Me.lblCount.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.Location = New System.Drawing.Point(165, 73)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(15, 16)
        Me.lblCount.TabIndex = 12
        Me.lblCount.Text = "x"
        Me.lblCount.Visible = False
        ' 
        ' lblof
        ' 
        Me.lblof.AutoSize = True
        Me.lblof.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblof.Location = New System.Drawing.Point(195, 73)
        Me.lblof.Name = "lblof"
        Me.lblof.Size = New System.Drawing.Size(19, 16)
        Me.lblof.TabIndex = 13
        Me.lblof.Text = "of"
        Me.lblof.Visible = False
        ' 
        ' lblNote
        ' 
        Me.lblNote.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.Location = New System.Drawing.Point(35, 20)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(335, 38)
        Me.lblNote.TabIndex = 14
        Me.lblNote.Text = "Clicking 'Synchronize Users' will copy the iButton number of each employee in the" & " Vetro clock to the ZalvaRex software." & vbCrLf & vbCrLf & ""
        ' 
        ' diaNetGetUserSetup
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 16F)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(391, 190)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.pBar)
        Me.Controls.Add(Me.btnRetrieve)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblof)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lblUpdating)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "diaNetGetUserSetup"
        Me.Text = "  Get User Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents pBar As System.Windows.Forms.ProgressBar
    Friend WithEvents btnRetrieve As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents tmrAckTimeOut As System.Windows.Forms.Timer
    Friend WithEvents lblUpdating As Label
    Friend WithEvents lblCount As Label
    Friend WithEvents lblof As Label
    Friend WithEvents lblNote As Label
End Class
