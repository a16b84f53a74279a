''' <summary>
''' Finds the data folder the Data Manager uses, kept under the current user's registry key, and
''' keeps it in the shared TPDataPath record. TPGetRegistryEntries must run before anything reads
''' TPDataPath: it makes sure the key path exists, then TPGetDataPath reads the ten remembered
''' folders and derives the drive, its network share and the tpData.mdb path from the first.
''' TPInsertTPDataPath reorders that list in memory, and TPUpdateDataPathRegistry writes it back.
''' TPChangeDatabaseDataSource turns a folder or file path into a Jet connection string.
''' </summary>
Module tpRegistryMod

    ''' <summary>
    ''' Shared by every module; it stays empty until TPGetDataPath has filled it.
    ''' </summary>
    Public TPDataPath As TPDataPath_Rec

    ''' <summary>
    ''' Win32 call that writes into lpszRemoteName the network share a drive name such as F: is
    ''' mapped to; cbRemoteName gives the buffer size in characters.
    ''' </summary>
    Public Declare Function WNetGetConnection Lib "mpr.dll" Alias "WNetGetConnectionA" (ByVal lpszLocalName As String, ByVal lpszRemoteName As String, ByRef cbRemoteName As Integer) As Integer

    '*******************************************************************
    'Convert OLEDB connection string to alternate datapath/database.
    '   Modified Jet connection string to access additional data-path 
    '   parameters.
    '*******************************************************************
    Public Function TPChangeDatabaseDataSource(ByVal constring As String, ByVal newdatapath As String) As String
        ' The result names the Jet 4.0 provider with newdatapath as its Data Source, for example
        ' F:\Data\tpData.mdb.
        Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;" _
                                & "Data Source=" & newdatapath & ";" _
                                & "Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        Return connectionString
    End Function

    Public Sub TPGetRegistryEntries()

        If Not CreateRegistryPathKeys("Software\ZalvaRex Corporation\Time and Attendance IV", "CurrentUser") Then
            ' End then closes the whole program at once, so no caller ever goes on with a
            ' half-filled TPDataPath.
            MsgBox("Error creating 'CurrentUser' Registry keys.   Check the registry permissions for this login.", MsgBoxStyle.Critical)
            End
        End If

        If Not TPGetDataPath() Then
            MsgBox("Error creating or retrieving datapath from 'CurrentUser' Registry keys.   Check the registry permissions for this login.", MsgBoxStyle.Critical)
            End
        End If

    End Sub

    Public Function CreateRegistryPathKeys(ByVal RegPath As String, ByVal RegType As String) As Boolean

        Dim objLastPath As String
        Dim TmpStr() As String
        Dim TmpStr2 As String
        Dim x As Integer
        Dim TmpKey As Microsoft.Win32.RegistryKey

        ' Starts from the writable root of HKEY_CURRENT_USER; while the loop is still on the
        ' Software piece, which it neither opens nor creates, this root stays the open key.
        TmpKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("", True)
        If RegType = "CurrentUser" Then
            TmpStr = RegPath.Split(CChar("\"))
            TmpStr2 = ""
            objLastPath = ""
            For x = 0 To TmpStr.GetUpperBound(0)
                ' Empty pieces are skipped, such as the one after a trailing backslash.
                If TmpStr(x) <> "" Then
                    TmpStr2 = TmpStr2 & TmpStr(x)
                    If TmpStr2 <> "Software" Then
                        If TmpKey IsNot Nothing Then TmpKey.Close()
                        ' Each pass opens the path built so far, e.g. Software\ZalvaRex
                        ' Corporation on the second pass; when it is missing, the parent from
                        ' objLastPath, made sure of by the previous pass, gets the one missing
                        ' piece.
                        TmpKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(TmpStr2, True)
                        If TmpKey Is Nothing Then
                            TmpKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(objLastPath, True)
                            TmpKey.CreateSubKey(TmpStr(x)).Close()
                        End If
                    End If
                    objLastPath = TmpStr2
                    TmpStr2 = TmpStr2 & "\"
                End If
            Next
            TmpKey.Close()
            Return True
        End If

        ' Any RegType other than "CurrentUser" ends up here.
        Return False

    End Function

    Public Function TPGetDataPath() As Boolean

        Dim tmpKey As Microsoft.Win32.RegistryKey

        Dim RegPath As String = "Software\ZalvaRex Corporation\Time and Attendance IV\DataPath\"
        Dim rtn As Integer
        Dim MaxLen As Integer
        Dim RemoteName As String

        If Not CreateRegistryPathKeys(RegPath, "CurrentUser") Then
            Return False
        End If
        tmpKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegPath, True)
        If tmpKey Is Nothing Then
            Return False
        End If

        With TPDataPath
            ' Values 0 to 9 hold the remembered folders, newest first; a missing value reads as an
            ' empty string.
            .Root = CStr(tmpKey.GetValue("0", ""))
            .Root1 = CStr(tmpKey.GetValue("1", ""))
            .Root2 = CStr(tmpKey.GetValue("2", ""))
            .Root3 = CStr(tmpKey.GetValue("3", ""))
            .Root4 = CStr(tmpKey.GetValue("4", ""))
            .Root5 = CStr(tmpKey.GetValue("5", ""))
            .Root6 = CStr(tmpKey.GetValue("6", ""))
            .Root7 = CStr(tmpKey.GetValue("7", ""))
            .Root8 = CStr(tmpKey.GetValue("8", ""))
            .Root9 = CStr(tmpKey.GetValue("9", ""))
            ' Having no data folder yet still counts as success, so TPGetRegistryEntries does not
            ' stop the program; Drive, UNC and Database are left empty.
            If .Root = "" Then
                .Database = ""
                .Drive = ""
                .Root = ""
                .UNC = ""
                tmpKey.Close()
                Return True
            End If
        End With

        tmpKey.Close()

        ' A buffer of 260 spaces for the API to write the share name into; Trim and TPTrimNull
        ' then strip the padding and the terminating null.
        RemoteName = New String(CChar(" "), 260)
        MaxLen = 260

        With TPDataPath
            ' For Root F:\Data\ the path root F:\ loses its backslash, giving the drive name F:
            ' that WNetGetConnection expects.
            .Drive = System.IO.Path.GetPathRoot(.Root).Replace("\", "")
            rtn = WNetGetConnection(.Drive, RemoteName, MaxLen)
            RemoteName = Trim(RemoteName)
            RemoteName = TPTrimNull(RemoteName)
            .UNC = RemoteName
            ' Root keeps a trailing separator, so F:\Data\ gives F:\Data\tpData.mdb.
            .Database = .Root & "tpData.mdb"
        End With

        Return True

    End Function

    Public Function TPTrimNull(ByVal inStr As String) As String
        inStr = Trim(inStr)
        ' Removes CR, LF and the terminating null anywhere in the string, not only at the ends.
        inStr = inStr.Replace(Chr(0), "")
        inStr = inStr.Replace(Chr(13) & Chr(10), "")
        inStr = inStr.Replace(Chr(13), "")
        inStr = inStr.Replace(Chr(10), "")
        Return inStr
    End Function

    Public Structure TPDataPath_Rec
        ''' <summary>
        ''' Drive letter and colon of Root, e.g. F:.
        ''' </summary>
        Dim Drive As String
        Dim Root As String
        ''' <summary>
        ''' Network share mapped to Drive, as the system reports it.
        ''' </summary>
        Dim UNC As String
        Dim Database As String
        ''' <summary>
        ''' Older data folders after Root, in order; TPInsertTPDataPath keeps them free of
        ''' duplicates.
        ''' </summary>
        Dim Root1 As String
        Dim Root2 As String
        Dim Root3 As String
        Dim Root4 As String
        Dim Root5 As String
        Dim Root6 As String
        Dim Root7 As String
        Dim Root8 As String
        Dim Root9 As String
        'Export Path Current Pay Period Results 
        Dim currentPayPeriod As Boolean
    End Structure

    ''' <summary>
    ''' Puts a data folder at the top of the known list (Root, then Root1 to Root9), dropping it
    ''' from further down and letting the oldest fall off. The folder keeps a trailing separator,
    ''' as Root must have one.
    ''' </summary>
    Public Sub TPInsertTPDataPath(ByVal NewPath As String)
        ' Either separator counts as already present; otherwise the platform's separator is added,
        ' so that Root & "tpData.mdb" makes a full file path.
        If Not NewPath.EndsWith("\") And Not NewPath.EndsWith("/") Then NewPath &= IO.Path.DirectorySeparatorChar
        Dim paths As New List(Of String) From {NewPath}
        With TPDataPath
            For Each known As String In New String() {.Root, .Root1, .Root2, .Root3, .Root4, .Root5, .Root6, .Root7, .Root8, .Root9}
                ' The comparison is exact and case-sensitive, so F:\Data\ and f:\data\ are both
                ' kept; empty slots are dropped, which closes any gaps.
                If known <> "" AndAlso Not paths.Contains(known) Then paths.Add(known)
            Next
            ' Ten empty strings pad the list so indexes 0 to 9 always exist; anything past the
            ' tenth falls off. Example: Root A\, Root1 B\ and new B give Root B\, Root1 A\, the
            ' rest empty.
            paths.AddRange(Enumerable.Repeat("", 10))
            .Root = paths(0) : .Root1 = paths(1) : .Root2 = paths(2) : .Root3 = paths(3) : .Root4 = paths(4)
            .Root5 = paths(5) : .Root6 = paths(6) : .Root7 = paths(7) : .Root8 = paths(8) : .Root9 = paths(9)
        End With
    End Sub

    ''' <summary>
    ''' Saves the known data folders to the registry, as the data-location dialog does.
    ''' </summary>
    Public Function TPUpdateDataPathRegistry() As Boolean
        ' Using disposes the dialog once its save has returned.
        Using options As New DataLocationOptions
            Return options.TPUpdateDataPathRegistry()
        End Using
    End Function

End Module
