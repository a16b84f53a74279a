' Edits the ASCII file settings held on tpAsciiFile. Loading copies the current values into the
' form, Browse picks a folder, and OK stores the choices back on tpAsciiFile. OK also saves them
' as three labelled lines to tpFileSetup.ini in the Vetro folder under TPDataPath.Root. Cancel
' closes without saving.
Imports System.IO
Public Class DiaAsciiFile

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim strFileLocation As String
        Dim FileLine As String = ""

        ' Settings go onto tpAsciiFile first, so the ini text below is built from exactly what is
        ' now held in memory.
        tpAsciiFile.Enabled = chkEnableAscii.Checked
        tpAsciiFile.tpDatabaseEnabled = chktpDatabaseEnable.Checked
        tpAsciiFile.FileLocation = txtFileLocation.Text

        FileLine = "Enabled: " & tpAsciiFile.Enabled.ToString & vbCrLf
        FileLine = FileLine & "Database: " & tpAsciiFile.tpDatabaseEnabled.ToString & vbCrLf
        FileLine = FileLine & "Location: " & tpAsciiFile.FileLocation.ToString & vbCrLf

        strFileLocation = TPDataPath.Root & "Vetro\tpFileSetup.ini"

        ' WriteAllText replaces any earlier contents, so the ini keeps only these three lines.
        IO.File.WriteAllText(strFileLocation, FileLine)

        Me.Close()
    End Sub
    Private Sub DiaAsciiFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chkEnableAscii.Checked = tpAsciiFile.Enabled
        chktpDatabaseEnable.Checked = tpAsciiFile.tpDatabaseEnabled
        ' An empty location defaults to the Vetro folder, which is created first if absent, so the
        ' box never starts blank.
        If tpAsciiFile.FileLocation = "" Then
            If Not Directory.Exists(TPDataPath.Root & "Vetro") Then
                Directory.CreateDirectory(TPDataPath.Root & "Vetro")
            End If
            tpAsciiFile.FileLocation = TPDataPath.Root & "Vetro"
        End If
        txtFileLocation.Text = tpAsciiFile.FileLocation
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' The folder dialog opens at the stored location, not at whatever is typed in the text
        ' box.
        fbdLocation.SelectedPath = tpAsciiFile.FileLocation
        fbdLocation.ShowDialog()
        txtFileLocation.Text = fbdLocation.SelectedPath
    End Sub
End Class
