' Watches for a newly inserted drive and marks it so it can be recognised later. Loading records
' the current drive list. Each timer tick compares a fresh list with the last one, and when the
' list has grown it shows the new drive's letter and enables Configure. Configure writes a
' two-line V4520 file at that drive's root and closes the form.
Imports System.IO
Public Class DiaConfigureUSB
    Dim DriveList() As String
    Dim DriveCount As Integer

    Private Sub tmrUSB_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUSB.Tick
        Dim NewDriveList() As String
        Dim X As Integer
        Dim NotFound As Boolean

        NewDriveList = Directory.GetLogicalDrives

        ' Only a longer list counts as an insertion; a removal or an unchanged count just
        ' refreshes DriveList below. For example, old {C:\, D:\} and new {C:\, E:\, D:\} first
        ' differ at index 1, so E:\ is reported.
        If DriveList.GetUpperBound(0) < NewDriveList.GetUpperBound(0) Then ' then a new drive has been added
            NotFound = False
            For X = 0 To DriveList.GetUpperBound(0)
                If NewDriveList(X) <> DriveList(X) Then
                    LblUSBDriveLetter.Text = NewDriveList(X)
                    LblUSBDriveLetter.Visible = True
                    LblUSBDetected.Visible = True
                    btnConfigure.Enabled = True
                    NotFound = True
                    Exit For
                End If
            Next X
            ' If every old position still matches, the new drive was added at the end of the list.
            If Not NotFound Then                ' handle case where it is on list last drive
                X = NewDriveList.GetUpperBound(0)
                LblUSBDriveLetter.Text = NewDriveList(X)
                LblUSBDriveLetter.Visible = True
                LblUSBDetected.Visible = True
                btnConfigure.Enabled = True
            End If
        End If

        ' Keeping the latest list means each insertion is reported only on the tick where it first
        ' appears.
        DriveList = NewDriveList
    End Sub
    Private Sub DiaConfigureUSB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This is the baseline that the first tick compares against.
        DriveList = Directory.GetLogicalDrives
        DriveCount = DriveList.GetUpperBound(0)
        btnConfigure.Enabled = False
    End Sub
    Private Sub btnConfigure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigure.Click
        ' Drive names end in a backslash, so E:\ gives E:\V4520.
        Dim strDriveConfig As String = LblUSBDriveLetter.Text & "V4520"
        Using file As System.IO.StreamWriter = System.IO.File.CreateText(strDriveConfig)
            file.WriteLine("Do not delete this file.")
            file.WriteLine("oo345u8995")
        End Using

        Call MsgBox("The USB drive has been configured!", MsgBoxStyle.Information)

        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()
    End Sub
End Class
