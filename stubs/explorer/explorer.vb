' Stand-in for Windows' explorer.exe: lists the folder it is given instead of opening a window.
Imports System.IO
Module explorer
    Function Main(ByVal args As String()) As Integer
        Dim folder As String = String.Join(" ", args).Trim(""""c).Replace("\", "/")
        If Not Directory.Exists(folder) Then Console.WriteLine("explorer stand-in: no folder " & folder) : Return 1
        Console.WriteLine("explorer stand-in: " & folder)
        For Each entry As String In Directory.GetFileSystemEntries(folder)
            Console.WriteLine("  " & Path.GetFileName(entry))
        Next
        Return 0
    End Function
End Module
