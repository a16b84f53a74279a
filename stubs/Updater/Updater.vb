' STAND-IN for the maker's updater, ZalvaRexVetroUpdater.exe, which the Vetro Data Manager starts
' from beside its own executable (/checknow from Help > Check for Updates, /silent from the timed
' check). The updater is not rebuilt: this only records how it was started, one line a start, in
' ZalvaRexVetroUpdater.log beside itself, and checks nothing.
Public Module Updater

    Public Sub Main(ByVal args() As String)
        ' The program names this file with a Windows separator before its name.
        Dim here As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\", "/"))
        Dim log As String = IO.Path.Combine(here, "ZalvaRexVetroUpdater.log")
        IO.File.AppendAllText(log, Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & String.Join(" ", args) & Environment.NewLine)
    End Sub

End Module
