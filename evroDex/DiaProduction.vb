Imports System.IO
Imports System.Runtime.InteropServices

Public Class DiaProduction

    ''' <summary>
    ''' This stays 0 until Load registers the message.
    ''' </summary>
    Dim g_QueryCanceLAutoPlay As UInt32 = 0

    <DllImport("user32.dll", SetLastError:=True, CharSet:=CharSet.Unicode)> _
    Private Shared Function RegisterWindowMessage(ByVal lpString As String) As UInt32
    End Function

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Reject WM_QUERYCANCELAUTOPLAY since we do not want to start the autorun application

        If m.Msg = g_QueryCanceLAutoPlay Then
            ' A nonzero result tells the shell to cancel AutoPlay for the inserted media.
            m.Result = New IntPtr(1)
        Else
            MyBase.WndProc(m)
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim v_OutputFile As String
        Dim v_RemovDriveLetter = ""

        Dim v_LogicalDrives() As String = System.IO.Directory.GetLogicalDrives()
        Dim v_Found As Boolean

        v_Found = False

        ' ok you must find the configured USB stick.
        For Each DriveLetter In v_LogicalDrives
            v_RemovDriveLetter = DriveLetter
            ' GetLogicalDrives returns roots such as "E:\". The first drive whose root holds V4520
            ' is used.
            If System.IO.File.Exists(v_RemovDriveLetter & "V4520") Then
                v_Found = True
                Exit For
            End If
        Next

        If Not v_Found Then
            MsgBox("A Vetro configured USB drive was not located.")
            Exit Sub
        End If

        Dim v_WriteString As String
        Dim v_NowString As String
        Dim v_SkSerialNumber As String


        v_WriteString = "20:4520+"


        ' The maximum of 999999 means the zero-padded serial always fits six digits, so 100
        ' becomes "000100".
        v_SkSerialNumber = CStr(nudSerialNumber.Value).PadLeft(6, "0"c)
        v_WriteString = v_WriteString & "21:" & v_SkSerialNumber & "+"

        ' One reading of the clock, so the parts cannot straddle a minute, hour or day.
        v_NowString = Format(Now, "yyyyMMddHHmm")

        v_WriteString = v_WriteString & "22:" & v_NowString & "+"
        ' "+" ends a record, so it cannot stand in the names.
        v_WriteString = v_WriteString & "24:" & txtLogicalName.Text.Replace("+", " ") & "+"
        v_WriteString = v_WriteString & "25:" & txtCompanyName.Text.Replace("+", " ") & "+"

        ' create template for future additions

        v_WriteString = v_WriteString & "99:Y                +"

        Dim tmparray() As String

        tmparray = v_WriteString.Split("+"c)

        Dim i As Integer

        ' Every field is padded to 32 characters, so "21:000100" gets 23 trailing spaces. The last
        ' element is the empty string after the final "+" and stays unpadded. Fields over 32
        ' characters are not truncated.
        For i = 0 To tmparray.GetUpperBound(0) - 1
            tmparray(i) = tmparray(i).PadRight(32, " "c)
        Next

        v_OutputFile = v_RemovDriveLetter & "V000000.TPI"

        tpWriteFile(v_OutputFile, tmparray)
        tmparray = Nothing

        DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub DiaStationSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The label shows the load time, but the file gets the time when OK is clicked.
        lblMfgDate.Text = Format(Now, "yyyy-MM-dd HH:mm")

        ' Register the QueryCancelAutoPlay string message

        g_QueryCanceLAutoPlay = RegisterWindowMessage("QueryCancelAutoPlay")

    End Sub
End Class
