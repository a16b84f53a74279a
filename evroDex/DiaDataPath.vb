' Dialog that lets the user pick a data folder, puts the database files into it, records that path
' and reports the outcome through DialogResult. On load, the label shows the folder of the current
' database path, or a default folder. Browse replaces the label with the chosen folder. OK copies
' each file only if it is absent, then calls TPInsertTPDataPath, TPUpdateDataPathRegistry and
' TPGetDataPath in that order, and closes with OK only when the last returns True.
Option Strict On
Imports System.IO.File
Public Class DiaDataPath

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Copy Database to specified Location
        If Not System.IO.File.Exists(lblDefaultDataPath.Text & "\tpData.mdb") Then
            'Create Directory(ies) If Not Already There
            If Not System.IO.Directory.Exists(lblDefaultDataPath.Text) Then
                ' CreateDirectory also creates any missing parent folders.
                System.IO.Directory.CreateDirectory(lblDefaultDataPath.Text)
            End If
            'Copy Database
            Try
                System.IO.File.Copy(TPAppPath.Root & "\Database\tpData.mdb", lblDefaultDataPath.Text & "\tpData.mdb")
            Catch
                ' A failed copy shows both paths, then End stops the whole application rather than
                ' returning to the dialog.
                MsgBox("Error copying " & vbCrLf & vbCrLf & TPAppPath.Root & "\Database\tpData.mdb" & vbCrLf & vbCrLf & "To:" & vbCrLf & vbCrLf & lblDefaultDataPath.Text & _
                        "\tpData.mdb", MsgBoxStyle.Exclamation)
                End
            End Try
        Else
            Dim intRetVal As Integer = MsgBox("A ZalvaRex Database already exists in this directory.  There can only be one database per directory." & vbCrLf & vbCrLf & _
                                              "Do you want to use this database instead of creating a new one?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
            ' Answering No leaves the dialog open with nothing copied, so another folder can be
            ' chosen.
            If intRetVal = vbNo Then
                Exit Sub
            End If
        End If

        ' tpNetwork.mdb is checked on its own, so an existing copy is kept whatever happened to
        ' tpData.mdb.
        If Not System.IO.File.Exists(lblDefaultDataPath.Text & "\tpNetwork.mdb") Then
            Try
                System.IO.File.Copy(TPAppPath.Root & "\Database\tpNetwork.mdb", lblDefaultDataPath.Text & "\tpNetwork.mdb")
            Catch
                MsgBox("Error copying " & vbCrLf & vbCrLf & TPAppPath.Root & "\Database\tpNetwork.mdb" & vbCrLf & vbCrLf & "To:" & vbCrLf & vbCrLf & lblDefaultDataPath.Text & _
                       "\tpNetwork.mdb", MsgBoxStyle.Exclamation)
                End
            End Try
        End If
        'Set up Registry - TPDataPath record
        'Add Record to TPDATAPATH table with path value
        TPInsertTPDataPath(lblDefaultDataPath.Text)
        'Update Registry - TPDataPath record
        TPUpdateDataPathRegistry()


        'Get registry values to check and set values
        If Not TPGetDataPath() Then
            ' The path insert and registry update have already run even when this returns Cancel.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub diaDataPath_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Try
            ' In VB, a string compared with Nothing is equal when empty, so a blank or
            ' whitespace-only path uses the default folder.
            If TPDataPath.Database.Trim = Nothing Then
                lblDefaultDataPath.Text = "C:\tpData\"
            Else
                Dim strPath As String
                ' GetDirectoryName drops the file name, e.g. C:\tpData\tpData.mdb gives C:\tpData.
                strPath = System.IO.Path.GetDirectoryName(TPDataPath.Database)
                lblDefaultDataPath.Text = strPath
            End If
            fbdDataPath.SelectedPath = lblDefaultDataPath.Text
        Catch ex As Exception
            ' Any error reading the stored path, including Trim on a Nothing path, also falls back
            ' to the default folder.
            lblDefaultDataPath.Text = "C:\tpData\"
            fbdDataPath.SelectedPath = lblDefaultDataPath.Text
        End Try

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' The result of ShowDialog is not checked; the label always takes SelectedPath afterwards.
        fbdDataPath.ShowDialog()
        lblDefaultDataPath.Text = fbdDataPath.SelectedPath
    End Sub
End Class
