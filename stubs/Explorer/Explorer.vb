' Stand-in for Windows Explorer, which the add-in runs as `explorer "<folder>"`: the folder, its
' "\" turned into "/", goes to the desktop's opener (xdg-open). Built as bin/explorer/explorer, a
' name Mono starts from the PATH; put that folder on the PATH.
Module Explorer
    Sub Main(args As String())
        Process.Start("xdg-open", """" & String.Join(" ", args).Replace("\", "/") & """").WaitForExit()
    End Sub
End Module
