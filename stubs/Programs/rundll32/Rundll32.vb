' Stand-in for Windows' rundll32.exe, which Wave starts to clear the tracks that Windows keeps of browsing
' ("InetCpl.cpl,ClearMyTracksByProcess 1"). There are none here: it prints what it was asked to do.
Module Rundll32
    Sub Main(args As String())
        Console.WriteLine("rundll32 was asked to run " & String.Join(" ", args))
    End Sub
End Module
