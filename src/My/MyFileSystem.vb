' Stand-in for one member of Visual Basic's run-time library for Mono: there, My.Computer.FileSystem's
' DeleteFile(file, UIOption, RecycleOption) calls DeleteDirectory and throws DirectoryNotFoundException for a
' file, while Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile with the same arguments works. My.Computer.FileSystem
' is this class: every member that Wave calls hands on to the runtime, and that DeleteFile to the one that works.
Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.FileIO

Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As New MyFileSystem(MyBase.FileSystem)
    End Class

    Friend Class MyFileSystem
        Private ReadOnly Runtime As MyServices.FileSystemProxy

        Friend Sub New(runtime As MyServices.FileSystemProxy)
            Me.Runtime = runtime
        End Sub

        Public ReadOnly Property SpecialDirectories As MyServices.SpecialDirectoriesProxy
            Get
                Return Runtime.SpecialDirectories
            End Get
        End Property

        Public Sub DeleteFile(file As String, showUI As UIOption, recycle As RecycleOption)
            Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file, showUI, recycle)
        End Sub

        Public Sub DeleteFile(file As String)
            Runtime.DeleteFile(file)
        End Sub

        Public Sub CopyFile(source As String, destination As String)
            Runtime.CopyFile(source, destination)
        End Sub

        Public Sub CreateDirectory(directory As String)
            Runtime.CreateDirectory(directory)
        End Sub

        Public Function DirectoryExists(directory As String) As Boolean
            Return Runtime.DirectoryExists(directory)
        End Function

        Public Function FileExists(file As String) As Boolean
            Return Runtime.FileExists(file)
        End Function

        Public Function GetFileInfo(file As String) As IO.FileInfo
            Return Runtime.GetFileInfo(file)
        End Function

        Public Function GetFiles(directory As String) As ReadOnlyCollection(Of String)
            Return Runtime.GetFiles(directory)
        End Function

        Public Function GetName(path As String) As String
            Return Runtime.GetName(path)
        End Function

        Public Function OpenTextFileReader(file As String) As IO.StreamReader
            Return Runtime.OpenTextFileReader(file)
        End Function

        Public Function ReadAllText(file As String) As String
            Return Runtime.ReadAllText(file)
        End Function

        Public Sub WriteAllText(file As String, text As String, append As Boolean)
            Runtime.WriteAllText(file, text, append)
        End Sub
    End Class
End Namespace
