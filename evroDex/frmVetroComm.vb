' Main window of the clock communications program. The Load handler runs a fixed startup sequence:
' the single-instance check, the login, the database updates, then the licence check. It then
' groups the twenty clock slots' controls into index-matched arrays, opens the two UDP sockets,
' loads and shows the clocks, and enables the timers. The dataset fields and the socket objects
' are form-level state that other members use after Load has finished.
Imports Microsoft.VisualBasic.Interaction
Imports System.Data
Imports System.Threading
Imports Microsoft.Win32.SafeHandles
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Security
Imports System.Data.SqlClient
Imports evroDex.clsLogin
Imports evroDex.clsActivityLogReader

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmVetroComm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for designer-created components; Dispose releases it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblConn19 As System.Windows.Forms.Label
    Friend WithEvents tmrTime As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUSBFunctions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUSBTransferSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNetworkFunctions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetDateTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetClockName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetPassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGetTransactions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTransferChanges As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrAckTimeOut As System.Windows.Forms.Timer
    Friend WithEvents mnuChangeSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuProduction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewStationWizard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUSBAllSetupTransfer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNetAllSetupTransfer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDateTimeSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrSync As System.Windows.Forms.Timer
    Friend WithEvents mnuUSBNetworkSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNetGetUserSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUSBImportData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents mnuUSBResetNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNetResetNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrUpdateChecker As System.Windows.Forms.Timer
    Friend WithEvents mnuHelpLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tmrThread As System.Windows.Forms.Timer
    Friend WithEvents mnuAsciiOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrCheckTrans As System.Windows.Forms.Timer
    Friend WithEvents cmnuRightClickForm As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddClock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddClockManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewByIP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblFailedNetTrans As System.Windows.Forms.Label
    Friend WithEvents mnuCheckNetworkTrans As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDisNetwork As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Typed datasets and table adapters shared across the form. The DataTable fields stay Nothing
    ''' until something assigns them.
    ''' </summary>
    Dim dsNet As New dsNetwork
    Dim ta4520 As New dsNetworkTableAdapters.tbl4520TableAdapter
    Dim dt4520 As Data.DataTable
    Dim dsData As New dstpData
    Dim taProfile As New dstpDataTableAdapters.tblProfileTableAdapter
    Dim dtProfile As Data.DataTable
    Dim taSys As New dstpDataTableAdapters.tblSystemTableAdapter


    ''' <summary>
    ''' Three parallel arrays filled in Load. Index i of each array refers to the same clock slot,
    ''' from 0 to 19. They are Nothing until Load runs.
    ''' </summary>
    Dim PicVetroLst() As PictureBox
    Dim lblVetroLst() As Label
    Dim lblConnLst() As Label

    'for the network communications thread
    Dim thdUDPServer As Object = New Thread(AddressOf ServerThread)

    ''' <summary>
    ''' Holds 0 until Load registers the message. RegisterWindowMessage returns the same nonzero id
    ''' to every process that registers the same string, or 0 on failure.
    ''' </summary>
    Dim g_QueryCanceLAutoPlay As UInteger = 0
    ''' <summary>
    ''' Declare Unicode marshals lpString as UTF-16 and binds to the wide-character export of
    ''' user32.
    ''' </summary>
    Private Declare Unicode Function RegisterWindowMessage Lib "user32.dll" (ByVal lpString As String) As UInt32

    ''' <summary>
    ''' InitializeComponent creates the picture boxes and labels that Load later collects into the
    ''' slot arrays, so it must run first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The start: where the data is and who logs in, the databases brought up to date, the
    ''' licence (a copy without a valid serial number stops here), then the clocks, the two UDP
    ''' sockets and the timers that start the clock server and the polling.
    ''' </summary>
    Private Sub frmVetroComm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CheckForExistingInstance()
        TPGetAppPath()
        TPGetRegistryEntries()
        ' End stops the process at once, before any settings or database is touched.
        If Not TPGetLogin() Then End
        ' Points the saved connection string's data source at tpNetwork.mdb under TPDataPath.Root.
        ' This happens before the two database update calls that follow.
        My.Settings("tpNetworkConnectionString") = TPChangeDatabaseDataSource(My.Settings("tpNetworkConnectionString"), TPDataPath.Root & "tpNetwork.mdb")
        tpUpdateDatabaseDesign()
        UpdatetpNetworkDatabase()
        If Not GetSystemInformation() Then
            MsgBox("The Vetro Data Manager is not registered: the ZalvaRex database at " & TPDataPath.Root & " holds no valid serial number.", MsgBoxStyle.Critical)
            End
        End If
        ' Runs only once the licence check has passed.
        GetRegInfo()
        AsciiFileSetup()
        g_QueryCanceLAutoPlay = RegisterWindowMessage("QueryCancelAutoPlay")

        ' The order of elements gives the slot index: picVetro5 is element 5, matched with
        ' lblVetroTitle5 and lblConn5.
        PicVetroLst = {picVetro0, picVetro1, picVetro2, picVetro3, picVetro4, picVetro5, picVetro6, picVetro7, picVetro8, picVetro9, _
                       picVetro10, picVetro11, picVetro12, picVetro13, picVetro14, picVetro15, picVetro16, picVetro17, picVetro18, picVetro19}
        lblVetroLst = {lblVetroTitle0, lblVetroTitle1, lblVetroTitle2, lblVetroTitle3, lblVetroTitle4, lblVetroTitle5, lblVetroTitle6, lblVetroTitle7, lblVetroTitle8, lblVetroTitle9, _
                       lblVetroTitle10, lblVetroTitle11, lblVetroTitle12, lblVetroTitle13, lblVetroTitle14, lblVetroTitle15, lblVetroTitle16, lblVetroTitle17, lblVetroTitle18, lblVetroTitle19}
        lblConnLst = {lblConn0, lblConn1, lblConn2, lblConn3, lblConn4, lblConn5, lblConn6, lblConn7, lblConn8, lblConn9, _
                      lblConn10, lblConn11, lblConn12, lblConn13, lblConn14, lblConn15, lblConn16, lblConn17, lblConn18, lblConn19}

        ' Commands and their replies on port 30304; the search for clocks on 30303.
        KeepRunning = True
        ' Binds port 30304 on every local address. If another process already holds the port, the
        ' constructor throws a SocketException and Load stops here.
        VetroUDP.UDPClient = New System.Net.Sockets.UdpClient(30304)
        ' IPAddress.Any with port 0 names no particular remote host.
        VetroUDP.EP = New System.Net.IPEndPoint(System.Net.IPAddress.Any, 0)
        ' Binding through an explicit IPEndPoint on any address, with EnableBroadcast set, lets
        ' this socket send to broadcast addresses on port 30303.
        GlobalUDP.UDPClient = New System.Net.Sockets.UdpClient(New System.Net.IPEndPoint(System.Net.IPAddress.Any, 30303))
        GlobalUDP.UDPClient.EnableBroadcast = True

        ' The clock list is loaded before it is displayed. DisplayVetroStations also runs after
        ' the slot arrays exist.
        GetVetroStations()
        DisplayVetroStations()
        SetDateTimeSync()
        ' The timers start only after the sockets, the station list and the date/time sync setup
        ' are in place.
        tmrThread.Enabled = True
        tmrDisplay.Enabled = True
        tmrUpdateChecker.Enabled = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block guarantees the base form is disposed even if disposing components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call, not when disposing is
            ' False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
