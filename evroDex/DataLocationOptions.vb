' A dialog that lists up to ten known dataset locations and lets the user open one, browse to a
' database file, or start a new one through DiaDataPath. Opening or browsing passes the chosen
' file's folder to TPInsertTPDataPath, then TPUpdateDataPathRegistry writes the Root slots to the
' current-user registry, then TPGetDataPath runs. The dialog closes with OK only when
' TPGetDataPath returns True, otherwise with Cancel. The registry is written after the insert, so
' it is built from the Root values as they stand after it.
Imports Microsoft.Win32
Imports System.IO

Public Class DataLocationOptions

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each non-empty slot, in order Root to Root9, becomes one entry holding the full database
    ''' path (the folder plus tpData.mdb). Empty slots are skipped, so a list position need not
    ''' match its slot number.
    ''' </summary>
    Private Sub DataLocationOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        If TPDataPath.Root <> "" Then Me.lboxDataSets.Items.Add(TPDataPath.Root & "\tpData.mdb")
        If TPDataPath.Root1 <> "" Then Me.lboxDataSets.Items.Add(TPDataPath.Root1 & "\tpData.mdb")
        If TPDataPath.Root2 <> "" Then Me.lboxDataSets.Items.Add(TPDataPath.Root2 & "\tpData.mdb")
        If TPDataPath.Root3 <> "" Then Me.lboxDataSets.Items.Add(TPDataPath.Root3 & "\tpData.mdb")
        If TPDataPath.Root4 <> "" Then Me.lboxDataSets.Items.Add(TPDataPath.Root4 & "\tpData.mdb")
        If TPDataPath.Root5 <> "" Then Me.lboxDataSets.Items.Add(TPDataPath.Root5 & "\tpData.mdb")
        If TPDataPath.Root6 <> "" Then Me.lboxDataSets.Items.Add(TPDataPath.Root6 & "\tpData.mdb")
        If TPDataPath.Root7 <> "" Then Me.lboxDataSets.Items.Add(TPDataPath.Root7 & "\tpData.mdb")
        If TPDataPath.Root8 <> "" Then Me.lboxDataSets.Items.Add(TPDataPath.Root8 & "\tpData.mdb")
        If TPDataPath.Root9 <> "" Then Me.lboxDataSets.Items.Add(TPDataPath.Root9 & "\tpData.mdb")

    End Sub

    ''' <summary>
    ''' This dialog closes with OK only if DiaDataPath returned OK. Otherwise it stays open so the
    ''' user can pick another option.
    ''' </summary>
    Private Sub btnCreateNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateNew.Click
        Dim tpDataPath As New DiaDataPath
        tpDataPath.ShowDialog()
        If tpDataPath.DialogResult = Windows.Forms.DialogResult.OK Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Only the folder of the chosen file is stored, not the file name. Cancelling the file dialog
    ''' changes nothing and leaves this dialog open.
    ''' </summary>
    Private Sub btnFindDataset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindDataset.Click
        If Me.ofdFindDatabase.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TPInsertTPDataPath(IO.Path.GetDirectoryName(Me.ofdFindDatabase.FileName))
            TPUpdateDataPathRegistry()
            If Not TPGetDataPath() Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Exit Sub
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when no entry is selected. A missing or unreachable file shows a warning and
    ''' keeps the dialog open, and no slot or registry value changes.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        If Me.lboxDataSets.SelectedItems.Count > 0 Then
            Dim sSelectedDatabase As String = CStr(Me.lboxDataSets.SelectedItem)
            If Not File.Exists(sSelectedDatabase) Then
                MsgBox("The ZalvaRex database does not exist or is not accessible at the following location: " & vbNewLine & vbNewLine & _
                     sSelectedDatabase & vbNewLine & vbNewLine & _
                     "Check to be sure that you have access to the drive, folder and file.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            TPInsertTPDataPath(IO.Path.GetDirectoryName(sSelectedDatabase))
            TPUpdateDataPathRegistry()
            If Not TPGetDataPath() Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Exit Sub
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes Root to value "0" even when it is empty. Non-empty Root1 to Root9 are then packed
    ''' into consecutive values starting at "1", and the remaining values up to "9" are blanked.
    ''' Example: with only Root2 and Root5 set, "1" holds Root2, "2" holds Root5, and "3" to "9" are
    ''' empty.
    ''' </summary>
    Function TPUpdateDataPathRegistry() As Boolean
        Dim strSubKey As String = "Software\ZalvaRex Corporation\Time and Attendance IV\DataPath\"
        Dim TPsubKey As RegistryKey = Registry.CurrentUser.OpenSubKey(strSubKey, True)

        TPsubKey.SetValue("0", TPDataPath.Root)
        ' strRoot is a String holding a number. Each += 1 converts it, adds one and stores the
        ' result back, so "1" becomes "2".
        Dim strRoot As String = 1
        If TPDataPath.Root1 <> "" Then
            TPsubKey.SetValue(strRoot, TPDataPath.Root1)
            strRoot += 1
        End If
        If TPDataPath.Root2 <> "" Then
            TPsubKey.SetValue(strRoot, TPDataPath.Root2)
            strRoot += 1
        End If
        If TPDataPath.Root3 <> "" Then
            TPsubKey.SetValue(strRoot, TPDataPath.Root3)
            strRoot += 1
        End If
        If TPDataPath.Root4 <> "" Then
            TPsubKey.SetValue(strRoot, TPDataPath.Root4)
            strRoot += 1
        End If
        If TPDataPath.Root5 <> "" Then
            TPsubKey.SetValue(strRoot, TPDataPath.Root5)
            strRoot += 1
        End If
        If TPDataPath.Root6 <> "" Then
            TPsubKey.SetValue(strRoot, TPDataPath.Root6)
            strRoot += 1
        End If
        If TPDataPath.Root7 <> "" Then
            TPsubKey.SetValue(strRoot, TPDataPath.Root7)
            strRoot += 1
        End If
        If TPDataPath.Root8 <> "" Then
            TPsubKey.SetValue(strRoot, TPDataPath.Root8)
            strRoot += 1
        End If
        If TPDataPath.Root9 <> "" Then
            TPsubKey.SetValue(strRoot, TPDataPath.Root9)
            strRoot += 1
        End If
        ' If all nine slots are set, strRoot reaches "10" and this loop does not run. The loop
        ' bound is fixed at the start, and strRoot advances in step with intLoop.
        For intLoop As Integer = CInt(strRoot) To 9
            TPsubKey.SetValue(strRoot, "")
            strRoot += 1
        Next
        TPsubKey.Close()


    End Function
End Class
