Partial Public Class frmVetroComm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVetroComm))
        Me.cmnuRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDisNetwork = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUSBFunctions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUSBTransferSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChangeSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUSBNetworkSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNetworkFunctions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetDateTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetClockName = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGetTransactions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNetGetUserSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTransferChanges = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblVetroTitle0 = New System.Windows.Forms.Label()
        Me.lblVetroTitle1 = New System.Windows.Forms.Label()
        Me.lblVetroTitle2 = New System.Windows.Forms.Label()
        Me.lblVetroTitle3 = New System.Windows.Forms.Label()
        Me.lblVetroTitle4 = New System.Windows.Forms.Label()
        Me.lblVetroTitle5 = New System.Windows.Forms.Label()
        Me.lblVetroTitle6 = New System.Windows.Forms.Label()
        Me.lblVetroTitle7 = New System.Windows.Forms.Label()
        Me.lblVetroTitle8 = New System.Windows.Forms.Label()
        Me.lblVetroTitle9 = New System.Windows.Forms.Label()
        Me.lblVetroTitle10 = New System.Windows.Forms.Label()
        Me.lblVetroTitle11 = New System.Windows.Forms.Label()
        Me.lblVetroTitle12 = New System.Windows.Forms.Label()
        Me.lblVetroTitle13 = New System.Windows.Forms.Label()
        Me.lblVetroTitle14 = New System.Windows.Forms.Label()
        Me.lblVetroTitle15 = New System.Windows.Forms.Label()
        Me.lblVetroTitle16 = New System.Windows.Forms.Label()
        Me.lblVetroTitle17 = New System.Windows.Forms.Label()
        Me.lblVetroTitle18 = New System.Windows.Forms.Label()
        Me.lblVetroTitle19 = New System.Windows.Forms.Label()
        Me.tmrUSB = New System.Windows.Forms.Timer(Me.components)
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAsciiOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewBySN = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewByName = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewByIP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewStationWizard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUSBImportData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUSBAllSetupTransfer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNetAllSetupTransfer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDateTimeSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormatUSB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProduction = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUSBResetNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNetResetNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCheckNetworkTrans = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblConn0 = New System.Windows.Forms.Label()
        Me.tmrDisplay = New System.Windows.Forms.Timer(Me.components)
        Me.lblConn1 = New System.Windows.Forms.Label()
        Me.lblConn2 = New System.Windows.Forms.Label()
        Me.lblConn3 = New System.Windows.Forms.Label()
        Me.lblConn4 = New System.Windows.Forms.Label()
        Me.lblConn5 = New System.Windows.Forms.Label()
        Me.lblConn6 = New System.Windows.Forms.Label()
        Me.lblConn7 = New System.Windows.Forms.Label()
        Me.lblConn8 = New System.Windows.Forms.Label()
        Me.lblConn9 = New System.Windows.Forms.Label()
        Me.lblConn10 = New System.Windows.Forms.Label()
        Me.lblConn11 = New System.Windows.Forms.Label()
        Me.lblConn12 = New System.Windows.Forms.Label()
        Me.lblConn13 = New System.Windows.Forms.Label()
        Me.lblConn14 = New System.Windows.Forms.Label()
        Me.lblConn15 = New System.Windows.Forms.Label()
        Me.lblConn16 = New System.Windows.Forms.Label()
        Me.lblConn17 = New System.Windows.Forms.Label()
        Me.lblConn18 = New System.Windows.Forms.Label()
        Me.lblConn19 = New System.Windows.Forms.Label()
        Me.tmrTime = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAckTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSync = New System.Windows.Forms.Timer(Me.components)
        Me.picVetro19 = New System.Windows.Forms.PictureBox()
        Me.picVetro18 = New System.Windows.Forms.PictureBox()
        Me.picVetro17 = New System.Windows.Forms.PictureBox()
        Me.picVetro16 = New System.Windows.Forms.PictureBox()
        Me.picVetro15 = New System.Windows.Forms.PictureBox()
        Me.picVetro14 = New System.Windows.Forms.PictureBox()
        Me.picVetro13 = New System.Windows.Forms.PictureBox()
        Me.picVetro12 = New System.Windows.Forms.PictureBox()
        Me.picVetro11 = New System.Windows.Forms.PictureBox()
        Me.picVetro10 = New System.Windows.Forms.PictureBox()
        Me.picVetro9 = New System.Windows.Forms.PictureBox()
        Me.picVetro8 = New System.Windows.Forms.PictureBox()
        Me.picVetro7 = New System.Windows.Forms.PictureBox()
        Me.picVetro6 = New System.Windows.Forms.PictureBox()
        Me.picVetro5 = New System.Windows.Forms.PictureBox()
        Me.picVetro4 = New System.Windows.Forms.PictureBox()
        Me.picVetro3 = New System.Windows.Forms.PictureBox()
        Me.picVetro2 = New System.Windows.Forms.PictureBox()
        Me.picVetro1 = New System.Windows.Forms.PictureBox()
        Me.picVetro0 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.tmrUpdateChecker = New System.Windows.Forms.Timer(Me.components)
        Me.tmrThread = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCheckTrans = New System.Windows.Forms.Timer(Me.components)
        Me.cmnuRightClickForm = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddClock = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddClockManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblFailedNetTrans = New System.Windows.Forms.Label()
        Me.cmnuRightClick.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        CType(Me.picVetro19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVetro0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnuRightClickForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmnuRightClick
        '
        Me.cmnuRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDisNetwork, Me.ToolStripSeparator10, Me.mnuUSBFunctions, Me.mnuNetworkFunctions, Me.ToolStripSeparator5, Me.mnuRemove, Me.ToolStripSeparator8, Me.mnuProperties})
        Me.cmnuRightClick.Name = "cmnuRightClick"
        Me.cmnuRightClick.Size = New System.Drawing.Size(256, 132)
        '
        'mnuDisNetwork
        '
        Me.mnuDisNetwork.CheckOnClick = True
        Me.mnuDisNetwork.Name = "mnuDisNetwork"
        Me.mnuDisNetwork.Size = New System.Drawing.Size(255, 22)
        Me.mnuDisNetwork.Text = "Disable Network Communications"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(252, 6)
        '
        'mnuUSBFunctions
        '
        Me.mnuUSBFunctions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUSBTransferSetup, Me.mnuChangeSettings, Me.mnuUSBNetworkSettings})
        Me.mnuUSBFunctions.Name = "mnuUSBFunctions"
        Me.mnuUSBFunctions.Size = New System.Drawing.Size(255, 22)
        Me.mnuUSBFunctions.Text = "USB Functions"
        '
        'mnuUSBTransferSetup
        '
        Me.mnuUSBTransferSetup.Name = "mnuUSBTransferSetup"
        Me.mnuUSBTransferSetup.Size = New System.Drawing.Size(217, 22)
        Me.mnuUSBTransferSetup.Text = "Transfer Employee Setup..."
        '
        'mnuChangeSettings
        '
        Me.mnuChangeSettings.Name = "mnuChangeSettings"
        Me.mnuChangeSettings.Size = New System.Drawing.Size(217, 22)
        Me.mnuChangeSettings.Text = "Change Clock Settings..."
        '
        'mnuUSBNetworkSettings
        '
        Me.mnuUSBNetworkSettings.Name = "mnuUSBNetworkSettings"
        Me.mnuUSBNetworkSettings.Size = New System.Drawing.Size(217, 22)
        Me.mnuUSBNetworkSettings.Text = "Change Network Settings..."
        '
        'mnuNetworkFunctions
        '
        Me.mnuNetworkFunctions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSetDateTime, Me.mnuSetClockName, Me.mnuSetPassword, Me.ToolStripSeparator6, Me.mnuGetTransactions, Me.mnuNetGetUserSetup, Me.ToolStripSeparator3, Me.mnuTransferChanges})
        Me.mnuNetworkFunctions.Name = "mnuNetworkFunctions"
        Me.mnuNetworkFunctions.Size = New System.Drawing.Size(255, 22)
        Me.mnuNetworkFunctions.Text = "Network Functions"
        '
        'mnuSetDateTime
        '
        Me.mnuSetDateTime.Name = "mnuSetDateTime"
        Me.mnuSetDateTime.Size = New System.Drawing.Size(260, 22)
        Me.mnuSetDateTime.Text = "Set Date and Time..."
        '
        'mnuSetClockName
        '
        Me.mnuSetClockName.Name = "mnuSetClockName"
        Me.mnuSetClockName.Size = New System.Drawing.Size(260, 22)
        Me.mnuSetClockName.Text = "Set Clock Name..."
        '
        'mnuSetPassword
        '
        Me.mnuSetPassword.Name = "mnuSetPassword"
        Me.mnuSetPassword.Size = New System.Drawing.Size(260, 22)
        Me.mnuSetPassword.Text = "Set Admin Password..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(257, 6)
        '
        'mnuGetTransactions
        '
        Me.mnuGetTransactions.Name = "mnuGetTransactions"
        Me.mnuGetTransactions.Size = New System.Drawing.Size(260, 22)
        Me.mnuGetTransactions.Text = "Get New Transactions from Clock..."
        '
        'mnuNetGetUserSetup
        '
        Me.mnuNetGetUserSetup.Name = "mnuNetGetUserSetup"
        Me.mnuNetGetUserSetup.Size = New System.Drawing.Size(260, 22)
        Me.mnuNetGetUserSetup.Text = "Get User Setup from Clock..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(257, 6)
        '
        'mnuTransferChanges
        '
        Me.mnuTransferChanges.Name = "mnuTransferChanges"
        Me.mnuTransferChanges.Size = New System.Drawing.Size(260, 22)
        Me.mnuTransferChanges.Text = "Transfer User Setup to Clock..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(252, 6)
        '
        'mnuRemove
        '
        Me.mnuRemove.Name = "mnuRemove"
        Me.mnuRemove.Size = New System.Drawing.Size(255, 22)
        Me.mnuRemove.Text = "Delete Time Clock..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(252, 6)
        '
        'mnuProperties
        '
        Me.mnuProperties.Name = "mnuProperties"
        Me.mnuProperties.Size = New System.Drawing.Size(255, 22)
        Me.mnuProperties.Text = "Properties..."
        '
        'lblVetroTitle0
        '
        Me.lblVetroTitle0.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle0.Location = New System.Drawing.Point(26, 122)
        Me.lblVetroTitle0.Name = "lblVetroTitle0"
        Me.lblVetroTitle0.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle0.TabIndex = 1
        Me.lblVetroTitle0.Text = "4500-00123"
        Me.lblVetroTitle0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle0.Visible = False
        '
        'lblVetroTitle1
        '
        Me.lblVetroTitle1.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle1.Location = New System.Drawing.Point(130, 122)
        Me.lblVetroTitle1.Name = "lblVetroTitle1"
        Me.lblVetroTitle1.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle1.TabIndex = 3
        Me.lblVetroTitle1.Text = "4500-00123"
        Me.lblVetroTitle1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle1.Visible = False
        '
        'lblVetroTitle2
        '
        Me.lblVetroTitle2.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle2.Location = New System.Drawing.Point(230, 122)
        Me.lblVetroTitle2.Name = "lblVetroTitle2"
        Me.lblVetroTitle2.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle2.TabIndex = 5
        Me.lblVetroTitle2.Text = "4500-00123"
        Me.lblVetroTitle2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle2.Visible = False
        '
        'lblVetroTitle3
        '
        Me.lblVetroTitle3.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle3.Location = New System.Drawing.Point(330, 122)
        Me.lblVetroTitle3.Name = "lblVetroTitle3"
        Me.lblVetroTitle3.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle3.TabIndex = 7
        Me.lblVetroTitle3.Text = "4500-00123"
        Me.lblVetroTitle3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle3.Visible = False
        '
        'lblVetroTitle4
        '
        Me.lblVetroTitle4.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle4.Location = New System.Drawing.Point(430, 122)
        Me.lblVetroTitle4.Name = "lblVetroTitle4"
        Me.lblVetroTitle4.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle4.TabIndex = 9
        Me.lblVetroTitle4.Text = "4500-00123"
        Me.lblVetroTitle4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle4.Visible = False
        '
        'lblVetroTitle5
        '
        Me.lblVetroTitle5.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle5.Location = New System.Drawing.Point(27, 261)
        Me.lblVetroTitle5.Name = "lblVetroTitle5"
        Me.lblVetroTitle5.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle5.TabIndex = 11
        Me.lblVetroTitle5.Text = "4500-00123"
        Me.lblVetroTitle5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle5.Visible = False
        '
        'lblVetroTitle6
        '
        Me.lblVetroTitle6.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle6.Location = New System.Drawing.Point(131, 261)
        Me.lblVetroTitle6.Name = "lblVetroTitle6"
        Me.lblVetroTitle6.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle6.TabIndex = 13
        Me.lblVetroTitle6.Text = "4500-00123"
        Me.lblVetroTitle6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle6.Visible = False
        '
        'lblVetroTitle7
        '
        Me.lblVetroTitle7.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle7.Location = New System.Drawing.Point(230, 261)
        Me.lblVetroTitle7.Name = "lblVetroTitle7"
        Me.lblVetroTitle7.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle7.TabIndex = 15
        Me.lblVetroTitle7.Text = "4500-00123"
        Me.lblVetroTitle7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle7.Visible = False
        '
        'lblVetroTitle8
        '
        Me.lblVetroTitle8.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle8.Location = New System.Drawing.Point(330, 261)
        Me.lblVetroTitle8.Name = "lblVetroTitle8"
        Me.lblVetroTitle8.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle8.TabIndex = 17
        Me.lblVetroTitle8.Text = "4500-00123"
        Me.lblVetroTitle8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle8.Visible = False
        '
        'lblVetroTitle9
        '
        Me.lblVetroTitle9.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle9.Location = New System.Drawing.Point(428, 261)
        Me.lblVetroTitle9.Name = "lblVetroTitle9"
        Me.lblVetroTitle9.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle9.TabIndex = 19
        Me.lblVetroTitle9.Text = "4500-00123"
        Me.lblVetroTitle9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle9.Visible = False
        '
        'lblVetroTitle10
        '
        Me.lblVetroTitle10.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle10.Location = New System.Drawing.Point(27, 392)
        Me.lblVetroTitle10.Name = "lblVetroTitle10"
        Me.lblVetroTitle10.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle10.TabIndex = 21
        Me.lblVetroTitle10.Text = "4500-00123"
        Me.lblVetroTitle10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle10.Visible = False
        '
        'lblVetroTitle11
        '
        Me.lblVetroTitle11.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle11.Location = New System.Drawing.Point(131, 392)
        Me.lblVetroTitle11.Name = "lblVetroTitle11"
        Me.lblVetroTitle11.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle11.TabIndex = 23
        Me.lblVetroTitle11.Text = "4500-00123"
        Me.lblVetroTitle11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle11.Visible = False
        '
        'lblVetroTitle12
        '
        Me.lblVetroTitle12.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle12.Location = New System.Drawing.Point(230, 392)
        Me.lblVetroTitle12.Name = "lblVetroTitle12"
        Me.lblVetroTitle12.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle12.TabIndex = 25
        Me.lblVetroTitle12.Text = "4500-00123"
        Me.lblVetroTitle12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle12.Visible = False
        '
        'lblVetroTitle13
        '
        Me.lblVetroTitle13.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle13.Location = New System.Drawing.Point(330, 392)
        Me.lblVetroTitle13.Name = "lblVetroTitle13"
        Me.lblVetroTitle13.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle13.TabIndex = 27
        Me.lblVetroTitle13.Text = "4500-00123"
        Me.lblVetroTitle13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle13.Visible = False
        '
        'lblVetroTitle14
        '
        Me.lblVetroTitle14.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle14.Location = New System.Drawing.Point(428, 392)
        Me.lblVetroTitle14.Name = "lblVetroTitle14"
        Me.lblVetroTitle14.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle14.TabIndex = 29
        Me.lblVetroTitle14.Text = "4500-00123"
        Me.lblVetroTitle14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle14.Visible = False
        '
        'lblVetroTitle15
        '
        Me.lblVetroTitle15.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle15.Location = New System.Drawing.Point(27, 528)
        Me.lblVetroTitle15.Name = "lblVetroTitle15"
        Me.lblVetroTitle15.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle15.TabIndex = 31
        Me.lblVetroTitle15.Text = "4500-00123"
        Me.lblVetroTitle15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle15.Visible = False
        '
        'lblVetroTitle16
        '
        Me.lblVetroTitle16.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle16.Location = New System.Drawing.Point(131, 528)
        Me.lblVetroTitle16.Name = "lblVetroTitle16"
        Me.lblVetroTitle16.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle16.TabIndex = 33
        Me.lblVetroTitle16.Text = "4500-00123"
        Me.lblVetroTitle16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle16.Visible = False
        '
        'lblVetroTitle17
        '
        Me.lblVetroTitle17.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle17.Location = New System.Drawing.Point(230, 528)
        Me.lblVetroTitle17.Name = "lblVetroTitle17"
        Me.lblVetroTitle17.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle17.TabIndex = 35
        Me.lblVetroTitle17.Text = "4500-00123"
        Me.lblVetroTitle17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle17.Visible = False
        '
        'lblVetroTitle18
        '
        Me.lblVetroTitle18.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle18.Location = New System.Drawing.Point(330, 528)
        Me.lblVetroTitle18.Name = "lblVetroTitle18"
        Me.lblVetroTitle18.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle18.TabIndex = 37
        Me.lblVetroTitle18.Text = "4500-00123"
        Me.lblVetroTitle18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle18.Visible = False
        '
        'lblVetroTitle19
        '
        Me.lblVetroTitle19.ContextMenuStrip = Me.cmnuRightClick
        Me.lblVetroTitle19.Location = New System.Drawing.Point(428, 528)
        Me.lblVetroTitle19.Name = "lblVetroTitle19"
        Me.lblVetroTitle19.Size = New System.Drawing.Size(94, 18)
        Me.lblVetroTitle19.TabIndex = 39
        Me.lblVetroTitle19.Text = "4500-00123"
        Me.lblVetroTitle19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVetroTitle19.Visible = False
        '
        'tmrUSB
        '
        Me.tmrUSB.Interval = 500
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuView, Me.mnuTools, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(548, 24)
        Me.mnuMain.TabIndex = 40
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit, Me.mnuAsciiOutput})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(214, 22)
        Me.mnuExit.Text = "Exit"
        '
        'mnuAsciiOutput
        '
        Me.mnuAsciiOutput.Name = "mnuAsciiOutput"
        Me.mnuAsciiOutput.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuAsciiOutput.Size = New System.Drawing.Size(214, 22)
        Me.mnuAsciiOutput.Text = "AccessOutput"
        Me.mnuAsciiOutput.Visible = False
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewBySN, Me.mnuViewByName, Me.mnuViewByIP})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(44, 20)
        Me.mnuView.Text = "View"
        '
        'mnuViewBySN
        '
        Me.mnuViewBySN.Name = "mnuViewBySN"
        Me.mnuViewBySN.Size = New System.Drawing.Size(193, 22)
        Me.mnuViewBySN.Text = "View by Serial Number"
        '
        'mnuViewByName
        '
        Me.mnuViewByName.Checked = True
        Me.mnuViewByName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewByName.Name = "mnuViewByName"
        Me.mnuViewByName.Size = New System.Drawing.Size(193, 22)
        Me.mnuViewByName.Text = "View by Name"
        '
        'mnuViewByIP
        '
        Me.mnuViewByIP.Name = "mnuViewByIP"
        Me.mnuViewByIP.Size = New System.Drawing.Size(193, 22)
        Me.mnuViewByIP.Text = "View By IP Address"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewStationWizard, Me.ToolStripSeparator1, Me.mnuUSBImportData, Me.mnuUSBAllSetupTransfer, Me.mnuNetAllSetupTransfer, Me.ToolStripSeparator7, Me.mnuDateTimeSettings, Me.mnuFormatUSB, Me.ToolStripSeparator2, Me.mnuProduction, Me.mnuUSBResetNew, Me.mnuNetResetNew, Me.mnuCheckNetworkTrans})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(48, 20)
        Me.mnuTools.Text = "Tools"
        '
        'mnuNewStationWizard
        '
        Me.mnuNewStationWizard.Name = "mnuNewStationWizard"
        Me.mnuNewStationWizard.Size = New System.Drawing.Size(334, 22)
        Me.mnuNewStationWizard.Text = "Add New Vetro Time Clock Wizard..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(331, 6)
        '
        'mnuUSBImportData
        '
        Me.mnuUSBImportData.Name = "mnuUSBImportData"
        Me.mnuUSBImportData.Size = New System.Drawing.Size(334, 22)
        Me.mnuUSBImportData.Text = "USB Import Data..."
        '
        'mnuUSBAllSetupTransfer
        '
        Me.mnuUSBAllSetupTransfer.Name = "mnuUSBAllSetupTransfer"
        Me.mnuUSBAllSetupTransfer.Size = New System.Drawing.Size(334, 22)
        Me.mnuUSBAllSetupTransfer.Text = "USB Transfer Employee Setup to all clock..."
        '
        'mnuNetAllSetupTransfer
        '
        Me.mnuNetAllSetupTransfer.Name = "mnuNetAllSetupTransfer"
        Me.mnuNetAllSetupTransfer.Size = New System.Drawing.Size(334, 22)
        Me.mnuNetAllSetupTransfer.Text = "Network Transfer Employee Setup to All Clocks...."
        Me.mnuNetAllSetupTransfer.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(331, 6)
        Me.ToolStripSeparator7.Visible = False
        '
        'mnuDateTimeSettings
        '
        Me.mnuDateTimeSettings.Name = "mnuDateTimeSettings"
        Me.mnuDateTimeSettings.Size = New System.Drawing.Size(334, 22)
        Me.mnuDateTimeSettings.Text = "Date/Time Settings..."
        '
        'mnuFormatUSB
        '
        Me.mnuFormatUSB.Name = "mnuFormatUSB"
        Me.mnuFormatUSB.Size = New System.Drawing.Size(334, 22)
        Me.mnuFormatUSB.Text = "Configure USB Drive"
        Me.mnuFormatUSB.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(331, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'mnuProduction
        '
        Me.mnuProduction.Name = "mnuProduction"
        Me.mnuProduction.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuProduction.Size = New System.Drawing.Size(334, 22)
        Me.mnuProduction.Text = "Production Setup"
        Me.mnuProduction.Visible = False
        '
        'mnuUSBResetNew
        '
        Me.mnuUSBResetNew.Name = "mnuUSBResetNew"
        Me.mnuUSBResetNew.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuUSBResetNew.Size = New System.Drawing.Size(334, 22)
        Me.mnuUSBResetNew.Text = "USB Reset New Transaction..."
        Me.mnuUSBResetNew.Visible = False
        '
        'mnuNetResetNew
        '
        Me.mnuNetResetNew.Name = "mnuNetResetNew"
        Me.mnuNetResetNew.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNetResetNew.Size = New System.Drawing.Size(334, 22)
        Me.mnuNetResetNew.Text = "Network Reset New Transactions..."
        Me.mnuNetResetNew.Visible = False
        '
        'mnuCheckNetworkTrans
        '
        Me.mnuCheckNetworkTrans.Name = "mnuCheckNetworkTrans"
        Me.mnuCheckNetworkTrans.Size = New System.Drawing.Size(334, 22)
        Me.mnuCheckNetworkTrans.Text = "Collect Failed Transactions"
        Me.mnuCheckNetworkTrans.Visible = False
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpLink, Me.ToolStripSeparator4, Me.mnuUpdates, Me.ToolStripSeparator9, Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelpLink
        '
        Me.mnuHelpLink.Name = "mnuHelpLink"
        Me.mnuHelpLink.Size = New System.Drawing.Size(170, 22)
        Me.mnuHelpLink.Text = "Help..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(167, 6)
        '
        'mnuUpdates
        '
        Me.mnuUpdates.Name = "mnuUpdates"
        Me.mnuUpdates.Size = New System.Drawing.Size(170, 22)
        Me.mnuUpdates.Text = "Check for updates"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(167, 6)
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(170, 22)
        Me.mnuAbout.Text = "About..."
        '
        'lblConn0
        '
        Me.lblConn0.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn0.Location = New System.Drawing.Point(28, 38)
        Me.lblConn0.Name = "lblConn0"
        Me.lblConn0.Size = New System.Drawing.Size(10, 10)
        Me.lblConn0.TabIndex = 60
        Me.lblConn0.Visible = False
        '
        'tmrDisplay
        '
        Me.tmrDisplay.Interval = 1000
        '
        'lblConn1
        '
        Me.lblConn1.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn1.Location = New System.Drawing.Point(130, 38)
        Me.lblConn1.Name = "lblConn1"
        Me.lblConn1.Size = New System.Drawing.Size(10, 10)
        Me.lblConn1.TabIndex = 61
        Me.lblConn1.Visible = False
        '
        'lblConn2
        '
        Me.lblConn2.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn2.Location = New System.Drawing.Point(231, 38)
        Me.lblConn2.Name = "lblConn2"
        Me.lblConn2.Size = New System.Drawing.Size(10, 10)
        Me.lblConn2.TabIndex = 62
        Me.lblConn2.Visible = False
        '
        'lblConn3
        '
        Me.lblConn3.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn3.Location = New System.Drawing.Point(332, 38)
        Me.lblConn3.Name = "lblConn3"
        Me.lblConn3.Size = New System.Drawing.Size(10, 10)
        Me.lblConn3.TabIndex = 63
        Me.lblConn3.Visible = False
        '
        'lblConn4
        '
        Me.lblConn4.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn4.Location = New System.Drawing.Point(430, 38)
        Me.lblConn4.Name = "lblConn4"
        Me.lblConn4.Size = New System.Drawing.Size(10, 10)
        Me.lblConn4.TabIndex = 64
        Me.lblConn4.Visible = False
        '
        'lblConn5
        '
        Me.lblConn5.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn5.Location = New System.Drawing.Point(28, 177)
        Me.lblConn5.Name = "lblConn5"
        Me.lblConn5.Size = New System.Drawing.Size(10, 10)
        Me.lblConn5.TabIndex = 65
        Me.lblConn5.Visible = False
        '
        'lblConn6
        '
        Me.lblConn6.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn6.Location = New System.Drawing.Point(131, 177)
        Me.lblConn6.Name = "lblConn6"
        Me.lblConn6.Size = New System.Drawing.Size(10, 10)
        Me.lblConn6.TabIndex = 66
        Me.lblConn6.Visible = False
        '
        'lblConn7
        '
        Me.lblConn7.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn7.Location = New System.Drawing.Point(230, 177)
        Me.lblConn7.Name = "lblConn7"
        Me.lblConn7.Size = New System.Drawing.Size(10, 10)
        Me.lblConn7.TabIndex = 67
        Me.lblConn7.Visible = False
        '
        'lblConn8
        '
        Me.lblConn8.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn8.Location = New System.Drawing.Point(332, 177)
        Me.lblConn8.Name = "lblConn8"
        Me.lblConn8.Size = New System.Drawing.Size(10, 10)
        Me.lblConn8.TabIndex = 68
        Me.lblConn8.Visible = False
        '
        'lblConn9
        '
        Me.lblConn9.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn9.Location = New System.Drawing.Point(428, 177)
        Me.lblConn9.Name = "lblConn9"
        Me.lblConn9.Size = New System.Drawing.Size(10, 10)
        Me.lblConn9.TabIndex = 69
        Me.lblConn9.Visible = False
        '
        'lblConn10
        '
        Me.lblConn10.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn10.Location = New System.Drawing.Point(28, 312)
        Me.lblConn10.Name = "lblConn10"
        Me.lblConn10.Size = New System.Drawing.Size(10, 10)
        Me.lblConn10.TabIndex = 70
        Me.lblConn10.Visible = False
        '
        'lblConn11
        '
        Me.lblConn11.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn11.Location = New System.Drawing.Point(130, 312)
        Me.lblConn11.Name = "lblConn11"
        Me.lblConn11.Size = New System.Drawing.Size(10, 10)
        Me.lblConn11.TabIndex = 71
        Me.lblConn11.Visible = False
        '
        'lblConn12
        '
        Me.lblConn12.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn12.Location = New System.Drawing.Point(231, 312)
        Me.lblConn12.Name = "lblConn12"
        Me.lblConn12.Size = New System.Drawing.Size(10, 10)
        Me.lblConn12.TabIndex = 72
        Me.lblConn12.Visible = False
        '
        'lblConn13
        '
        Me.lblConn13.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn13.Location = New System.Drawing.Point(330, 312)
        Me.lblConn13.Name = "lblConn13"
        Me.lblConn13.Size = New System.Drawing.Size(10, 10)
        Me.lblConn13.TabIndex = 73
        Me.lblConn13.Visible = False
        '
        'lblConn14
        '
        Me.lblConn14.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn14.Location = New System.Drawing.Point(428, 312)
        Me.lblConn14.Name = "lblConn14"
        Me.lblConn14.Size = New System.Drawing.Size(10, 10)
        Me.lblConn14.TabIndex = 74
        Me.lblConn14.Visible = False
        '
        'lblConn15
        '
        Me.lblConn15.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn15.Location = New System.Drawing.Point(28, 447)
        Me.lblConn15.Name = "lblConn15"
        Me.lblConn15.Size = New System.Drawing.Size(10, 10)
        Me.lblConn15.TabIndex = 75
        Me.lblConn15.Visible = False
        '
        'lblConn16
        '
        Me.lblConn16.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn16.Location = New System.Drawing.Point(131, 447)
        Me.lblConn16.Name = "lblConn16"
        Me.lblConn16.Size = New System.Drawing.Size(10, 10)
        Me.lblConn16.TabIndex = 76
        Me.lblConn16.Visible = False
        '
        'lblConn17
        '
        Me.lblConn17.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn17.Location = New System.Drawing.Point(231, 447)
        Me.lblConn17.Name = "lblConn17"
        Me.lblConn17.Size = New System.Drawing.Size(10, 10)
        Me.lblConn17.TabIndex = 77
        Me.lblConn17.Visible = False
        '
        'lblConn18
        '
        Me.lblConn18.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn18.Location = New System.Drawing.Point(332, 447)
        Me.lblConn18.Name = "lblConn18"
        Me.lblConn18.Size = New System.Drawing.Size(10, 10)
        Me.lblConn18.TabIndex = 78
        Me.lblConn18.Visible = False
        '
        'lblConn19
        '
        Me.lblConn19.BackColor = System.Drawing.Color.DarkRed
        Me.lblConn19.Location = New System.Drawing.Point(428, 447)
        Me.lblConn19.Name = "lblConn19"
        Me.lblConn19.Size = New System.Drawing.Size(10, 10)
        Me.lblConn19.TabIndex = 79
        Me.lblConn19.Visible = False
        '
        'tmrTime
        '
        Me.tmrTime.Enabled = True
        Me.tmrTime.Interval = 500
        '
        'tmrAckTimeOut
        '
        Me.tmrAckTimeOut.Interval = 3000
        '
        'tmrSync
        '
        Me.tmrSync.Interval = 5000
        '
        'picVetro19
        '
        Me.picVetro19.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro19.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro19.Location = New System.Drawing.Point(445, 435)
        Me.picVetro19.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro19.Name = "picVetro19"
        Me.picVetro19.Size = New System.Drawing.Size(55, 89)
        Me.picVetro19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro19.TabIndex = 59
        Me.picVetro19.TabStop = False
        Me.picVetro19.Tag = "0"
        Me.picVetro19.Visible = False
        '
        'picVetro18
        '
        Me.picVetro18.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro18.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro18.Location = New System.Drawing.Point(348, 435)
        Me.picVetro18.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro18.Name = "picVetro18"
        Me.picVetro18.Size = New System.Drawing.Size(55, 89)
        Me.picVetro18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro18.TabIndex = 58
        Me.picVetro18.TabStop = False
        Me.picVetro18.Tag = "0"
        Me.picVetro18.Visible = False
        '
        'picVetro17
        '
        Me.picVetro17.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro17.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro17.Location = New System.Drawing.Point(247, 435)
        Me.picVetro17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro17.Name = "picVetro17"
        Me.picVetro17.Size = New System.Drawing.Size(55, 89)
        Me.picVetro17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro17.TabIndex = 57
        Me.picVetro17.TabStop = False
        Me.picVetro17.Tag = "0"
        Me.picVetro17.Visible = False
        '
        'picVetro16
        '
        Me.picVetro16.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro16.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro16.Location = New System.Drawing.Point(147, 435)
        Me.picVetro16.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro16.Name = "picVetro16"
        Me.picVetro16.Size = New System.Drawing.Size(55, 89)
        Me.picVetro16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro16.TabIndex = 56
        Me.picVetro16.TabStop = False
        Me.picVetro16.Tag = "0"
        Me.picVetro16.Visible = False
        '
        'picVetro15
        '
        Me.picVetro15.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro15.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro15.Location = New System.Drawing.Point(44, 435)
        Me.picVetro15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro15.Name = "picVetro15"
        Me.picVetro15.Size = New System.Drawing.Size(55, 89)
        Me.picVetro15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro15.TabIndex = 55
        Me.picVetro15.TabStop = False
        Me.picVetro15.Tag = "0"
        Me.picVetro15.Visible = False
        '
        'picVetro14
        '
        Me.picVetro14.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro14.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro14.Location = New System.Drawing.Point(445, 299)
        Me.picVetro14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro14.Name = "picVetro14"
        Me.picVetro14.Size = New System.Drawing.Size(55, 89)
        Me.picVetro14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro14.TabIndex = 54
        Me.picVetro14.TabStop = False
        Me.picVetro14.Tag = "0"
        Me.picVetro14.Visible = False
        '
        'picVetro13
        '
        Me.picVetro13.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro13.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro13.Location = New System.Drawing.Point(348, 299)
        Me.picVetro13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro13.Name = "picVetro13"
        Me.picVetro13.Size = New System.Drawing.Size(55, 89)
        Me.picVetro13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro13.TabIndex = 53
        Me.picVetro13.TabStop = False
        Me.picVetro13.Tag = "0"
        Me.picVetro13.Visible = False
        '
        'picVetro12
        '
        Me.picVetro12.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro12.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro12.Location = New System.Drawing.Point(247, 299)
        Me.picVetro12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro12.Name = "picVetro12"
        Me.picVetro12.Size = New System.Drawing.Size(55, 89)
        Me.picVetro12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro12.TabIndex = 52
        Me.picVetro12.TabStop = False
        Me.picVetro12.Tag = "0"
        Me.picVetro12.Visible = False
        '
        'picVetro11
        '
        Me.picVetro11.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro11.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro11.Location = New System.Drawing.Point(147, 299)
        Me.picVetro11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro11.Name = "picVetro11"
        Me.picVetro11.Size = New System.Drawing.Size(55, 89)
        Me.picVetro11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro11.TabIndex = 51
        Me.picVetro11.TabStop = False
        Me.picVetro11.Tag = "0"
        Me.picVetro11.Visible = False
        '
        'picVetro10
        '
        Me.picVetro10.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro10.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro10.Location = New System.Drawing.Point(44, 299)
        Me.picVetro10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro10.Name = "picVetro10"
        Me.picVetro10.Size = New System.Drawing.Size(55, 89)
        Me.picVetro10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro10.TabIndex = 50
        Me.picVetro10.TabStop = False
        Me.picVetro10.Tag = "0"
        Me.picVetro10.Visible = False
        '
        'picVetro9
        '
        Me.picVetro9.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro9.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro9.Location = New System.Drawing.Point(445, 168)
        Me.picVetro9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro9.Name = "picVetro9"
        Me.picVetro9.Size = New System.Drawing.Size(55, 89)
        Me.picVetro9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro9.TabIndex = 49
        Me.picVetro9.TabStop = False
        Me.picVetro9.Tag = "0"
        Me.picVetro9.Visible = False
        '
        'picVetro8
        '
        Me.picVetro8.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro8.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro8.Location = New System.Drawing.Point(348, 168)
        Me.picVetro8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro8.Name = "picVetro8"
        Me.picVetro8.Size = New System.Drawing.Size(55, 89)
        Me.picVetro8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro8.TabIndex = 48
        Me.picVetro8.TabStop = False
        Me.picVetro8.Tag = "0"
        Me.picVetro8.Visible = False
        '
        'picVetro7
        '
        Me.picVetro7.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro7.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro7.Location = New System.Drawing.Point(247, 168)
        Me.picVetro7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro7.Name = "picVetro7"
        Me.picVetro7.Size = New System.Drawing.Size(55, 89)
        Me.picVetro7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro7.TabIndex = 47
        Me.picVetro7.TabStop = False
        Me.picVetro7.Tag = "0"
        Me.picVetro7.Visible = False
        '
        'picVetro6
        '
        Me.picVetro6.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro6.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro6.Location = New System.Drawing.Point(147, 168)
        Me.picVetro6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro6.Name = "picVetro6"
        Me.picVetro6.Size = New System.Drawing.Size(55, 89)
        Me.picVetro6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro6.TabIndex = 46
        Me.picVetro6.TabStop = False
        Me.picVetro6.Tag = "0"
        Me.picVetro6.Visible = False
        '
        'picVetro5
        '
        Me.picVetro5.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro5.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro5.Location = New System.Drawing.Point(44, 168)
        Me.picVetro5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro5.Name = "picVetro5"
        Me.picVetro5.Size = New System.Drawing.Size(55, 89)
        Me.picVetro5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro5.TabIndex = 45
        Me.picVetro5.TabStop = False
        Me.picVetro5.Tag = "0"
        Me.picVetro5.Visible = False
        '
        'picVetro4
        '
        Me.picVetro4.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro4.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro4.Location = New System.Drawing.Point(445, 28)
        Me.picVetro4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro4.Name = "picVetro4"
        Me.picVetro4.Size = New System.Drawing.Size(55, 89)
        Me.picVetro4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro4.TabIndex = 44
        Me.picVetro4.TabStop = False
        Me.picVetro4.Tag = "0"
        Me.picVetro4.Visible = False
        '
        'picVetro3
        '
        Me.picVetro3.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro3.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro3.Location = New System.Drawing.Point(348, 28)
        Me.picVetro3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro3.Name = "picVetro3"
        Me.picVetro3.Size = New System.Drawing.Size(55, 89)
        Me.picVetro3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro3.TabIndex = 43
        Me.picVetro3.TabStop = False
        Me.picVetro3.Tag = "0"
        Me.picVetro3.Visible = False
        '
        'picVetro2
        '
        Me.picVetro2.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro2.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro2.Location = New System.Drawing.Point(247, 28)
        Me.picVetro2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro2.Name = "picVetro2"
        Me.picVetro2.Size = New System.Drawing.Size(55, 89)
        Me.picVetro2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro2.TabIndex = 42
        Me.picVetro2.TabStop = False
        Me.picVetro2.Tag = "0"
        Me.picVetro2.Visible = False
        '
        'picVetro1
        '
        Me.picVetro1.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro1.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro1.Location = New System.Drawing.Point(147, 28)
        Me.picVetro1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro1.Name = "picVetro1"
        Me.picVetro1.Size = New System.Drawing.Size(55, 89)
        Me.picVetro1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro1.TabIndex = 41
        Me.picVetro1.TabStop = False
        Me.picVetro1.Tag = "0"
        Me.picVetro1.Visible = False
        '
        'picVetro0
        '
        Me.picVetro0.ContextMenuStrip = Me.cmnuRightClick
        Me.picVetro0.Image = Global.evroDex.My.Resources.Resources.Vetro_icon4_64
        Me.picVetro0.Location = New System.Drawing.Point(44, 28)
        Me.picVetro0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVetro0.Name = "picVetro0"
        Me.picVetro0.Size = New System.Drawing.Size(55, 89)
        Me.picVetro0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVetro0.TabIndex = 0
        Me.picVetro0.TabStop = False
        Me.picVetro0.Tag = "0"
        Me.picVetro0.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Trebuchet MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(390, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(132, 21)
        Me.Button1.TabIndex = 80
        Me.Button1.Text = "Minimize to System Tray"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'tmrUpdateChecker
        '
        Me.tmrUpdateChecker.Interval = 5000
        '
        'tmrThread
        '
        Me.tmrThread.Interval = 4000
        '
        'tmrCheckTrans
        '
        Me.tmrCheckTrans.Interval = 10000
        '
        'cmnuRightClickForm
        '
        Me.cmnuRightClickForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddClock, Me.mnuAddClockManual})
        Me.cmnuRightClickForm.Name = "cmnuRightClickForm"
        Me.cmnuRightClickForm.Size = New System.Drawing.Size(299, 48)
        '
        'mnuAddClock
        '
        Me.mnuAddClock.Name = "mnuAddClock"
        Me.mnuAddClock.Size = New System.Drawing.Size(298, 22)
        Me.mnuAddClock.Text = "Add New Vetro Time Clock Using Wizard..."
        '
        'mnuAddClockManual
        '
        Me.mnuAddClockManual.Name = "mnuAddClockManual"
        Me.mnuAddClockManual.Size = New System.Drawing.Size(298, 22)
        Me.mnuAddClockManual.Text = "Add Vetro Time Clock Manually..."
        '
        'lblFailedNetTrans
        '
        Me.lblFailedNetTrans.AutoSize = True
        Me.lblFailedNetTrans.BackColor = System.Drawing.Color.Transparent
        Me.lblFailedNetTrans.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFailedNetTrans.ForeColor = System.Drawing.Color.Red
        Me.lblFailedNetTrans.Location = New System.Drawing.Point(217, 5)
        Me.lblFailedNetTrans.Name = "lblFailedNetTrans"
        Me.lblFailedNetTrans.Size = New System.Drawing.Size(162, 16)
        Me.lblFailedNetTrans.TabIndex = 81
        Me.lblFailedNetTrans.Text = "Failed Network Transactions"
        Me.lblFailedNetTrans.Visible = False
        '
        'frmVetroComm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(548, 564)
        Me.ContextMenuStrip = Me.cmnuRightClickForm
        Me.Controls.Add(Me.lblFailedNetTrans)
        Me.Controls.Add(Me.lblConn19)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblConn18)
        Me.Controls.Add(Me.lblConn17)
        Me.Controls.Add(Me.lblConn16)
        Me.Controls.Add(Me.lblConn15)
        Me.Controls.Add(Me.lblConn14)
        Me.Controls.Add(Me.lblConn13)
        Me.Controls.Add(Me.lblConn12)
        Me.Controls.Add(Me.lblConn11)
        Me.Controls.Add(Me.lblConn10)
        Me.Controls.Add(Me.lblConn9)
        Me.Controls.Add(Me.lblConn8)
        Me.Controls.Add(Me.lblConn7)
        Me.Controls.Add(Me.lblConn6)
        Me.Controls.Add(Me.lblConn5)
        Me.Controls.Add(Me.lblConn4)
        Me.Controls.Add(Me.lblConn3)
        Me.Controls.Add(Me.lblConn2)
        Me.Controls.Add(Me.lblConn1)
        Me.Controls.Add(Me.lblConn0)
        Me.Controls.Add(Me.picVetro19)
        Me.Controls.Add(Me.picVetro18)
        Me.Controls.Add(Me.picVetro17)
        Me.Controls.Add(Me.picVetro16)
        Me.Controls.Add(Me.picVetro15)
        Me.Controls.Add(Me.picVetro14)
        Me.Controls.Add(Me.picVetro13)
        Me.Controls.Add(Me.picVetro12)
        Me.Controls.Add(Me.picVetro11)
        Me.Controls.Add(Me.picVetro10)
        Me.Controls.Add(Me.picVetro9)
        Me.Controls.Add(Me.picVetro8)
        Me.Controls.Add(Me.picVetro7)
        Me.Controls.Add(Me.picVetro6)
        Me.Controls.Add(Me.picVetro5)
        Me.Controls.Add(Me.picVetro4)
        Me.Controls.Add(Me.picVetro3)
        Me.Controls.Add(Me.picVetro2)
        Me.Controls.Add(Me.picVetro1)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.lblVetroTitle19)
        Me.Controls.Add(Me.lblVetroTitle18)
        Me.Controls.Add(Me.lblVetroTitle17)
        Me.Controls.Add(Me.lblVetroTitle16)
        Me.Controls.Add(Me.lblVetroTitle15)
        Me.Controls.Add(Me.lblVetroTitle14)
        Me.Controls.Add(Me.lblVetroTitle13)
        Me.Controls.Add(Me.lblVetroTitle12)
        Me.Controls.Add(Me.lblVetroTitle11)
        Me.Controls.Add(Me.lblVetroTitle10)
        Me.Controls.Add(Me.lblVetroTitle9)
        Me.Controls.Add(Me.lblVetroTitle8)
        Me.Controls.Add(Me.lblVetroTitle7)
        Me.Controls.Add(Me.lblVetroTitle6)
        Me.Controls.Add(Me.lblVetroTitle5)
        Me.Controls.Add(Me.lblVetroTitle4)
        Me.Controls.Add(Me.lblVetroTitle3)
        Me.Controls.Add(Me.lblVetroTitle2)
        Me.Controls.Add(Me.lblVetroTitle1)
        Me.Controls.Add(Me.picVetro0)
        Me.Controls.Add(Me.lblVetroTitle0)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMain
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "frmVetroComm"
        Me.Text = "Vetro Data Manager"
        Me.cmnuRightClick.ResumeLayout(False)
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        CType(Me.picVetro19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVetro0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnuRightClickForm.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
