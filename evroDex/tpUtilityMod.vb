' Small helpers for text files, IP addresses and the program's own location. tpWriteFile and
' tpReadFile use the same system code page, so text written by one reads back through the other,
' apart from the dropped blank lines and line breaks.
Imports System.IO
Imports System.Reflection

Module tpUtilityMod

    ''' <summary>
    ''' Removes every CR and LF anywhere in the string; an empty string or Nothing comes back as it
    ''' was.
    ''' </summary>
    Public Function Trim_CRLF(ByVal StrIn As String) As String

        If StrIn <> "" Then
            StrIn = StrIn.Replace(Chr(10), "")
            StrIn = StrIn.Replace(Chr(13), "")
        End If
        Return StrIn

    End Function

    Public Function tpWriteFile(ByVal FileName As String, ByVal fc() As String) As Boolean

        Dim objWriter As System.IO.StreamWriter
        Dim ltr As String

        tpWriteFile = True
        ' The writer is created before the Try, so a file that cannot be opened raises an
        ' exception instead of returning False.
        objWriter = New System.IO.StreamWriter(FileName, False, System.Text.Encoding.Default)
        objWriter.NewLine = vbCrLf
        Try
            For x As Integer = 0 To fc.GetUpperBound(0)
                ltr = Trim_CRLF(fc(x))
                ' Lines that are empty after removing CR and LF are not written; each written line
                ' ends with CR LF.
                If ltr <> "" Then objWriter.WriteLine(Trim_CRLF(fc(x)))
            Next
            objWriter.Close()
        Catch ex As Exception
            tpWriteFile = False
        End Try
    End Function

    Public Function tpReadFile(ByVal FileName As String) As String

        ' Any failure gives an empty string; only a failure after the file is open also shows a
        ' message.
        Try
            ' The same code page that tpWriteFile writes in.
            Dim reader As New StreamReader(FileName, System.Text.Encoding.Default)
            Try
                tpReadFile = reader.ReadToEnd()
                reader.Close()
            Catch
                reader.Close()
                MsgBox("Error Reading: " & FileName, MsgBoxStyle.Critical)
                tpReadFile = ""
            End Try
        Catch ex As Exception
            tpReadFile = ""
        End Try
    End Function

    Public Function FormatIPAddress(IPAddress As String) As String
        Dim MStr() As String
        MStr = IPAddress.Split(CChar("."))
        If MStr.GetUpperBound(0) = 3 Then
            Return MStr(0).PadLeft(3, CChar("0")) & "." & _
                    MStr(1).PadLeft(3, CChar("0")) & "." & _
                    MStr(2).PadLeft(3, CChar("0")) & "." & _
                    MStr(3).PadLeft(3, CChar("0"))
        Else
            Return "000.000.000.000"
        End If

    End Function

    Public Function TPGetAppPath() As Boolean

        Dim objCurAssembly As Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim objAssemName As System.Reflection.AssemblyName = objCurAssembly.GetName()

        tpAppPath.AppName = objAssemName.Name
        tpAppPath.AppVersion = objAssemName.Version.Major & "." & objAssemName.Version.Minor & objAssemName.Version.Revision & "  Build: " & objAssemName.Version.Build
        ' The folder of the running assembly, without a trailing separator.
        tpAppPath.Root = System.IO.Path.GetDirectoryName(objCurAssembly.Location)

    End Function

End Module
