<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataLocationOptions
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
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lboxDataSets = New System.Windows.Forms.ListBox()
        Me.lblExistingHeader = New System.Windows.Forms.Label()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnCreateNew = New System.Windows.Forms.Button()
        Me.btnFindDataset = New System.Windows.Forms.Button()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.ofdFindDatabase = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cancel_Button.Location = New System.Drawing.Point(534, 274)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 28)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'lboxDataSets
        '
        Me.lboxDataSets.FormattingEnabled = True
        Me.lboxDataSets.ItemHeight = 16
        Me.lboxDataSets.Location = New System.Drawing.Point(129, 93)
        Me.lboxDataSets.Name = "lboxDataSets"
        Me.lboxDataSets.Size = New System.Drawing.Size(390, 132)
        Me.lboxDataSets.TabIndex = 1
        '
        'lblExistingHeader
        '
        Me.lblExistingHeader.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExistingHeader.Location = New System.Drawing.Point(126, 49)
        Me.lblExistingHeader.Name = "lblExistingHeader"
        Me.lblExistingHeader.Size = New System.Drawing.Size(400, 40)
        Me.lblExistingHeader.TabIndex = 3
        Me.lblExistingHeader.Text = "Select an existing database and click ""Open,"" or click the button below to create" & _
            " a new database."
        '
        'btnOpen
        '
        Me.btnOpen.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOpen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOpen.Location = New System.Drawing.Point(534, 93)
        Me.btnOpen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(67, 28)
        Me.btnOpen.TabIndex = 4
        Me.btnOpen.Text = "Open"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'btnCreateNew
        '
        Me.btnCreateNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCreateNew.Location = New System.Drawing.Point(263, 231)
        Me.btnCreateNew.Name = "btnCreateNew"
        Me.btnCreateNew.Size = New System.Drawing.Size(128, 64)
        Me.btnCreateNew.TabIndex = 5
        Me.btnCreateNew.Text = "Create a new ZalvaRex database..."
        Me.btnCreateNew.UseVisualStyleBackColor = True
        Me.btnCreateNew.Visible = False
        '
        'btnFindDataset
        '
        Me.btnFindDataset.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFindDataset.Location = New System.Drawing.Point(129, 231)
        Me.btnFindDataset.Name = "btnFindDataset"
        Me.btnFindDataset.Size = New System.Drawing.Size(128, 64)
        Me.btnFindDataset.TabIndex = 6
        Me.btnFindDataset.Text = "Open an existing ZalvaRex database..."
        Me.btnFindDataset.UseVisualStyleBackColor = True
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.Font = New System.Drawing.Font("Trebuchet MS", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(124, 12)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(414, 29)
        Me.lblHeader.TabIndex = 7
        Me.lblHeader.Text = "Create or Open a ZalvaRex Database"
        '
        'ofdFindDatabase
        '
        Me.ofdFindDatabase.DefaultExt = "mdb"
        Me.ofdFindDatabase.DereferenceLinks = False
        Me.ofdFindDatabase.FileName = "tpData"
        Me.ofdFindDatabase.Filter = """ZalvaRex Database""|TPData.mdb"
        Me.ofdFindDatabase.InitialDirectory = "C:\"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Open_software_graphic
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(101, 290)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'DataLocationOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(613, 314)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.btnFindDataset)
        Me.Controls.Add(Me.btnCreateNew)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.lblExistingHeader)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lboxDataSets)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DataLocationOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lboxDataSets As System.Windows.Forms.ListBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblExistingHeader As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnCreateNew As System.Windows.Forms.Button
    Friend WithEvents btnFindDataset As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents ofdFindDatabase As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
