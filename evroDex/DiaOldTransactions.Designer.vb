<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiaOldTransactions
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
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(DiaOldTransactions))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudNoTrans = New System.Windows.Forms.NumericUpDown()
        Me.tmrAckTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        DirectCast(Me.nudNoTrans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        ' 
        ' btnClose
        ' 
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Location = New System.Drawing.Point(174, 355)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(81, 29)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        ' 
        ' lblNote
        ' 
        Me.lblNote.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.Location = New System.Drawing.Point(34, 27)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(380, 93)
        Me.lblNote.TabIndex = 1
        Me.lblNote.Text = resources.GetString("lblNote.Text")
        ' 
        ' Label1
        ' 
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(30, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(327, 44)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "The result may produce duplicate transactions in the database requiring additional" & " editing. "
        ' 
        ' GroupBox1
        ' 
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Red
        Me.GroupBox1.Location = New System.Drawing.Point(36, 146)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(378, 76)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Warning"
        ' 
        ' Button1
        ' 
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Location = New System.Drawing.Point(228, 299)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(126, 29)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Aquire Transactions"
        Me.Button1.UseVisualStyleBackColor = True
        ' 
        ' Label2
        ' 
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(66, 247)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(295, 37)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Select the number of transactions within this Vetro clock that you want to re-aqu" & "ire."
        ' 
        ' nudNoTrans
        ' 
        Me.nudNoTrans.Location = New System.Drawing.Point(103, 303)
        Me.nudNoTrans.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudNoTrans.Name = "nudNoTrans"
        Me.nudNoTrans.Size = New System.Drawing.Size(60, 20)
        Me.nudNoTrans.TabIndex = 7
        Me.nudNoTrans.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudNoTrans.ThousandsSeparator = True
        Me.nudNoTrans.Value = New Decimal(New Integer() {100, 0, 0, 0})
        ' 
        ' tmrAckTimeOut
        ' 
        Me.tmrAckTimeOut.Interval = 3000
        ' 
        ' DiaOldTransactions
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 16F)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(438, 396)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudNoTrans)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.btnClose)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "DiaOldTransactions"
        Me.Text = "    Re-aquire Transactions"
        Me.GroupBox1.ResumeLayout(False)
        DirectCast(Me.nudNoTrans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudNoTrans As System.Windows.Forms.NumericUpDown
    Friend WithEvents tmrAckTimeOut As System.Windows.Forms.Timer
End Class
