' Stand-in for Visual Basic's Kill: Mono's FileSystem.Kill skips hidden files, so a file named like
' ".TXT" or ".GEV" (a report written with no project or model loaded, FILENAME = "") is never
' deleted and Kill throws "No files found". This module in the global namespace is found before the
' imported Microsoft.VisualBasic.FileSystem.Kill, as BatchShell's Shell is. It deletes every file
' that the name or wildcard matches, hidden ones too, and throws as Kill does when none matches.
Public Module FileKill
    Public Sub Kill(ByVal PathName As String)
        PathName = PathName.Replace("\"c, IO.Path.DirectorySeparatorChar)
        Dim folder As String = IO.Path.GetDirectoryName(PathName)
        Dim files As String() = IO.Directory.GetFiles(If(folder = "", ".", folder), IO.Path.GetFileName(PathName))
        If files.Length = 0 Then Throw New IO.FileNotFoundException("No files found matching '" & PathName & "'.")
        For Each file As String In files
            IO.File.Delete(file)
        Next
    End Sub
End Module
