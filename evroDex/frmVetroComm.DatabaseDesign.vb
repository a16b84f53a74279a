Imports System.Threading
Imports tpVetroMod
Imports tpRegistryMod.TPRegistry
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports tpResetMod
Imports System.IO
Imports System.IO.Ports

Partial Public Class frmVetroComm
    Inherits System.Windows.Forms.Form

  Private Declare Function ShowWindow Lib "user32.dll" (ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Integer

  ''' <summary>
  ''' Answer the shell's AutoPlay query with 1 so Windows cancels AutoPlay while this form is
  ''' active; every other message goes to the base handler.
  ''' </summary>
  Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

    If m.Msg = g_QueryCanceLAutoPlay Then

      m.Result = CType(1, IntPtr)

    Else

      MyBase.WndProc(m)

    End If

  End Sub

  ''' <summary>
  ''' The trailing End stops the whole process, so no other form or thread outlives this one.
  ''' </summary>
  Private Sub frmVetroComm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    Try

      'Kill all open threads
      If thdUDPServer.IsAlive = True Then

        ' Close the socket first so a thread blocked in a receive call is released before Abort.
        VetroUDP.UDPClient.Client.Close()
        thdUDPServer.Abort()

      End If

    Catch ex As Exception

      MsgBox(ex.Message)

    End Try

    End

  End Sub

  ''' <summary>
  ''' The version is read once, so every step compares against the starting value and all later
  ''' steps run in order. Example: a database at 4.2 gets the 4.3 and 4.35 steps and ends at 4.35.
  ''' A step that fails ends the upgrade at the version before it.
  ''' </summary>
  Public Sub tpUpdateDatabaseDesign()

    Dim oleConn As OleDbConnection
    Dim cmd As OleDbCommand
    Dim strSQL As String
    Dim dblDBVersion As Double = taSys.GetDBVersion

    ' Any new step must go after the last one and use a higher version number.
    If dblDBVersion < 4.1 Then

      Try

        oleConn = New OleDbConnection(My.Settings.TPDataConnectionString)
        oleConn.Open()

        strSQL = "ALTER TABLE tblShift ADD COLUMN BreakTime INTEGER, EnableIgnore YESNO, ExcessTime INTEGER, EnableExcess YESNO"

        cmd = New OleDbCommand(strSQL, oleConn)

        cmd.ExecuteNonQuery()
        oleConn.Close()

      Catch
        ' A failed step leaves the version where it is, so it is tried again at the next start.
        If oleConn IsNot Nothing Then oleConn.Close()
        Exit Sub
      End Try

      taSys.SetDBVersion(4.1)

    End If

    If dblDBVersion < 4.2 Then

      Try

        oleConn = New OleDbConnection(My.Settings.TPDataConnectionString)
        oleConn.Open()

        strSQL = "ALTER TABLE tblSystem ADD COLUMN SupportRegistration TEXT (50)"

        cmd = New OleDbCommand(strSQL, oleConn)

        cmd.ExecuteNonQuery()
        oleConn.Close()

      Catch ex As Exception
        If oleConn IsNot Nothing Then oleConn.Close()
        Exit Sub
      End Try

      taSys.SetDBVersion(4.2)

    End If

    If dblDBVersion < 4.3 Then

      Try

        oleConn = New OleDbConnection(My.Settings.TPDataConnectionString)
        oleConn.Open()

        strSQL = "ALTER TABLE tblSystem ADD COLUMN SuppressVetroWizard YESNO, SuppressSalaryInsert YESNO"

        cmd = New OleDbCommand(strSQL, oleConn)

        cmd.ExecuteNonQuery()
        oleConn.Close()

      Catch ex As Exception
        If oleConn IsNot Nothing Then oleConn.Close()
        Exit Sub
      End Try

      taSys.SetDBVersion(4.3)

    End If

    If dblDBVersion < 4.35 Then

      Try

        oleConn = New OleDbConnection(My.Settings.TPDataConnectionString)
        oleConn.Open()

        strSQL = "ALTER TABLE tblSystem ADD COLUMN AllowMultipleAutoLunch YESNO"

        cmd = New OleDbCommand(strSQL, oleConn)

        cmd.ExecuteNonQuery()
        oleConn.Close()

      Catch ex As Exception
        If oleConn IsNot Nothing Then oleConn.Close()
        Exit Sub
      End Try

      taSys.SetDBVersion(4.35)

    End If

  End Sub

  Public Sub AsciiFileSetup()

    Try

      Dim strRead As String()
      ' Root is joined with no separator, so it has to end with a backslash.
      Dim strFullPath As String = tpRegistryMod.TPDataPath.Root & "Vetro"

      If Not System.IO.Directory.Exists(strFullPath) Then

        System.IO.Directory.CreateDirectory(strFullPath)

      End If

      strFullPath = strFullPath & "\tpFileSetup.ini"

      If System.IO.File.Exists(strFullPath) Then

        strRead = System.IO.File.ReadAllLines(strFullPath)

        ' Contains is case-sensitive, so "true" counts as False.
        If strRead(0).Contains("True") Then

          tpVetroMod.tpAsciiFile.Enabled = True

        Else

          tpVetroMod.tpAsciiFile.Enabled = False

        End If

        If strRead(1).Contains("True") Then

          tpVetroMod.tpAsciiFile.tpDatabaseEnabled = True

        Else

          tpVetroMod.tpAsciiFile.tpDatabaseEnabled = False

        End If

        ' Only the first colon splits the label from the path, and the blank after it goes. Example: "Location: C:\Out\a.txt"
        ' gives "C:\Out\a.txt". With no colon, IndexOf returns -1 and the whole line is used.
        Dim intlocationstart As Integer = strRead(2).IndexOf(":")

        tpVetroMod.tpAsciiFile.FileLocation = (strRead(2).Substring((intlocationstart + 1))).Trim
        ' The menu only appears when the file exists and has at least three lines; a shorter file
        ' throws and the Catch leaves it hidden.
        mnuAsciiOutput.Visible = True

      End If

    Catch

    End Try

  End Sub

End Class
