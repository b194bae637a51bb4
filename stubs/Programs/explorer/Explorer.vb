' Stand-in for Windows' explorer.exe, which Wave starts with "/n, /e, <folder>" to show a folder: it prints
' the folder and the files in it.
Module Explorer
    Sub Main(args As String())
        Dim folder = String.Join(" ", args).Split(","c).Last().Trim()
        Console.WriteLine(folder)
        For Each file In IO.Directory.GetFiles(folder)
            Console.WriteLine("  " & IO.Path.GetFileName(file))
        Next
    End Sub
End Module
