' Stand-in for Windows Explorer, which cannot be had here: "explorer.exe folder" lists the folder's
' entries, one a line, instead of opening a window on it.
Imports System.IO

Module Explorer

    Sub Main(ByVal args As String())
        For Each entry As String In Directory.GetFileSystemEntries(If(args.Length > 0, args(0), "."))
            Console.WriteLine(Path.GetFileName(entry))
        Next
    End Sub

End Module
