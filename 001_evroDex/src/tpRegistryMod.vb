Partial Module tpRegistryMod

    ''' <summary>
    ''' Puts a data folder at the top of the known list (Root, then Root1 to Root9), dropping it
    ''' from further down and letting the oldest fall off. The folder keeps a trailing separator,
    ''' as Root must have one.
    ''' </summary>
    Public Sub TPInsertTPDataPath(ByVal NewPath As String)
        If Not NewPath.EndsWith("\") And Not NewPath.EndsWith("/") Then NewPath &= IO.Path.DirectorySeparatorChar
        Dim paths As New List(Of String) From {NewPath}
        With TPDataPath
            For Each known As String In New String() {.Root, .Root1, .Root2, .Root3, .Root4, .Root5, .Root6, .Root7, .Root8, .Root9}
                If known <> "" AndAlso Not paths.Contains(known) Then paths.Add(known)
            Next
            paths.AddRange(Enumerable.Repeat("", 10))
            .Root = paths(0) : .Root1 = paths(1) : .Root2 = paths(2) : .Root3 = paths(3) : .Root4 = paths(4)
            .Root5 = paths(5) : .Root6 = paths(6) : .Root7 = paths(7) : .Root8 = paths(8) : .Root9 = paths(9)
        End With
    End Sub

    ''' <summary>
    ''' Saves the known data folders to the registry, as the data-location dialog does.
    ''' </summary>
    Public Function TPUpdateDataPathRegistry() As Boolean
        Using options As New DataLocationOptions
            Return options.TPUpdateDataPathRegistry()
        End Using
    End Function

End Module
