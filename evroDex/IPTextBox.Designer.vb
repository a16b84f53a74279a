<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IPTextBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Quad1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Quad4 = New System.Windows.Forms.TextBox()
        Me.Quad3 = New System.Windows.Forms.TextBox()
        Me.Quad2 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Quad1
        '
        Me.Quad1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Quad1.Location = New System.Drawing.Point(3, 4)
        Me.Quad1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Quad1.MaxLength = 3
        Me.Quad1.Name = "Quad1"
        Me.Quad1.Size = New System.Drawing.Size(32, 20)
        Me.Quad1.TabIndex = 5
        Me.Quad1.Text = "127"
        Me.Quad1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(125, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 18)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(77, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 18)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(33, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 18)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "."
        '
        'Quad4
        '
        Me.Quad4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Quad4.Location = New System.Drawing.Point(138, 4)
        Me.Quad4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Quad4.MaxLength = 3
        Me.Quad4.Name = "Quad4"
        Me.Quad4.Size = New System.Drawing.Size(32, 20)
        Me.Quad4.TabIndex = 13
        Me.Quad4.Text = "1"
        Me.Quad4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Quad3
        '
        Me.Quad3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Quad3.Location = New System.Drawing.Point(91, 4)
        Me.Quad3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Quad3.MaxLength = 3
        Me.Quad3.Name = "Quad3"
        Me.Quad3.Size = New System.Drawing.Size(32, 20)
        Me.Quad3.TabIndex = 12
        Me.Quad3.Text = "0"
        Me.Quad3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Quad2
        '
        Me.Quad2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Quad2.Location = New System.Drawing.Point(45, 4)
        Me.Quad2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Quad2.MaxLength = 3
        Me.Quad2.Name = "Quad2"
        Me.Quad2.Size = New System.Drawing.Size(32, 20)
        Me.Quad2.TabIndex = 11
        Me.Quad2.Text = "0"
        Me.Quad2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'IPTextBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Quad4)
        Me.Controls.Add(Me.Quad3)
        Me.Controls.Add(Me.Quad2)
        Me.Controls.Add(Me.Quad1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "IPTextBox"
        Me.Size = New System.Drawing.Size(176, 30)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Quad1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Quad4 As System.Windows.Forms.TextBox
    Friend WithEvents Quad3 As System.Windows.Forms.TextBox
    Friend WithEvents Quad2 As System.Windows.Forms.TextBox

End Class
