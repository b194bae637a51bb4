' Stand-in for Wave's installer.exe, which "Set Wave as default" starts from Wave's folder: it registers
' Wave.exe, in the folder that Wave stores as HKCU\Midenor\Wave "loc" (else the folder it was started from,
' which is Wave's), as this user's default browser for http and https, and says so.
Imports Microsoft.Win32

Module Installer
    Sub Main()
        Dim folder = If(Registry.CurrentUser.OpenSubKey("Midenor\Wave")?.GetValue("loc"), Environment.CurrentDirectory)
        Dim command = """" & IO.Path.Combine(folder, "Wave.exe") & """ ""%1"""
        For Each scheme In {"http", "https"}
            Using key = Registry.CurrentUser.CreateSubKey("Software\Classes\" & scheme & "\shell\open\command")
                key.SetValue("", command)
            End Using
        Next
        Console.WriteLine("Wave is now your default browser for http and https: " & command)
    End Sub
End Module
