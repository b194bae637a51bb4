' Stand-in for Windows' explorer.exe, which Wave starts with "/n, /e, <folder>" to show a folder: it prints
' the folder and the files in it.
Imports System.IO

Module Explorer
    Sub Main(args As String())
        Dim folder = String.Join(" ", args).Split(","c).Last().Trim()
        Dim found = Find("/", folder.TrimStart("/"c))
        Console.WriteLine(If(found, folder & " (not found)"))
        For Each file In If(found Is Nothing, {}, Directory.GetFiles(found))
            Console.WriteLine("  " & Path.GetFileName(file))
        Next
    End Sub

    ' Mono drops the backslashes of Wave's Windows paths when it starts this program, so the folder is found
    ' name by name, with or without separators between the names.
    Function Find(folder As String, rest As String) As String
        If rest = "" Then Return folder
        For Each entry In Directory.GetDirectories(folder).Where(Function(found) rest.StartsWith(Path.GetFileName(found)))
            Dim deeper = Find(entry, rest.Substring(Path.GetFileName(entry).Length).TrimStart("/"c, "\"c))
            If deeper IsNot Nothing Then Return deeper
        Next
        Return Nothing
    End Function
End Module
