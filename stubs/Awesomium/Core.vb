' Stand-in for Awesomium.Core, the Chromium-based renderer's core, which no registry serves and which
' can't run here. It holds only the types and members that Wave calls; WebControl.vb does the loading.
Imports System.ComponentModel
Imports System.IO
Imports System.Threading

Namespace Core
    Public Delegate Sub DownloadEventHandler(sender As Object, e As DownloadEventArgs)

    Public Enum NetError
        FAILED
        ABORTED
        FILE_NOT_FOUND
        TIMED_OUT
        CONNECTION_REFUSED
        NAME_NOT_RESOLVED
    End Enum

    Public Enum MediaType
        None
        Image
        Video
        Audio
        File
        Canvas
    End Enum

    Public Class FrameEventArgs
        Inherits EventArgs
        Public Property IsMainFrame As Boolean
        Public Property Url As Uri
    End Class

    Public Class LoadingFrameEventArgs
        Inherits FrameEventArgs
    End Class

    Public Class LoadingFrameFailedEventArgs
        Inherits FrameEventArgs
        Public Property ErrorCode As NetError
    End Class

    Public Class TitleChangedEventArgs
        Inherits EventArgs
        Public Property Title As String
    End Class

    Public Class ContextMenuInfo
        Public Property HasSelection As Boolean
        Public Property SelectionText As String
        Public Property HasLinkURL As Boolean
        Public Property MediaType As MediaType
        Public Property SourceURL As Uri
    End Class

    Public Class ContextMenuEventArgs
        Inherits EventArgs
        Public Property Handled As Boolean
        Public Property Info As ContextMenuInfo
    End Class

    Public Class WindowSpecs
        Public Property Name As String
        Public Property InitialPosition As Rectangle
        Public Property Resizable As Boolean
        Public Property FullScreen As Boolean
    End Class

    Public Class ShowCreatedWebViewEventArgs
        Inherits EventArgs
        Public Property IsWindowOpen As Boolean
        Public Property TargetURL As Uri
        Public Property Specs As New WindowSpecs
    End Class

    Public Class LoginRequestEventArgs
        Inherits EventArgs
    End Class

    Public Class PrintRequestEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class PrintCompleteEventArgs
        Inherits EventArgs
        Public Property Files As String()
    End Class

    Public Class PrintConfig
        Public Shared ReadOnly [Default] As New PrintConfig
    End Class

    ''' <summary>
    ''' This stub only stores these settings, and nothing in the WebControl stub reads them, whereas
    ''' in Awesomium they switch smooth scrolling, plugins and JavaScript on or off for the view.
    ''' </summary>
    Public Class WebPreferences
        Public Shared ReadOnly [Default] As New WebPreferences
        Public Property SmoothScrolling As Boolean
        Public Property Plugins As Boolean
        Public Property Javascript As Boolean
    End Class

    Public Class DownloadEventArgs
        Inherits CancelEventArgs
        Public Property Handled As Boolean
        Public Property SelectedFile As String
        Public Property SuggestedFileName As String
        Public Property Url As Uri
    End Class

    Public Class DownloadBeginEventArgs
        Inherits EventArgs
        Public Property Info As DownloadItem
    End Class

    Public Class DownloadItem
        Public Event ProgressChanged As CancelEventHandler
        Public Property FileName As String
        Public Property Url As Uri
        Public Property SavePath As String
        Public Property TotalBytes As Long
        Public Property ReceivedBytes As Long
        Public Property IsActive As Boolean = True
        Public Property IsComplete As Boolean
        Public Property CanOpenDownloadedFile As Boolean

        Public ReadOnly Property Progress As Integer
            Get
                Return If(TotalBytes > 0, CInt(ReceivedBytes * 100 \ TotalBytes), 0)
            End Get
        End Property

        ' Runs on a worker thread. Progress is reported on the UI thread, and only the last report has
        ' every byte, so no earlier one looks finished.
        Friend Sub Save(body As Stream, ui As SynchronizationContext)
            Dim received As Long, done As Boolean
            Try
                Directory.CreateDirectory(Path.GetDirectoryName(SavePath.Replace("\", "/")))
                Using file As New FileStream(SavePath, FileMode.Create)
                    Dim buffer(65535) As Byte
                    Dim count = body.Read(buffer, 0, buffer.Length)
                    Do While count > 0
                        file.Write(buffer, 0, count)
                        received += count
                        count = body.Read(buffer, 0, buffer.Length)
                        Dim sofar = received
                        If count > 0 Then ui.Post(Sub(s) Report(sofar, True, False), Nothing)
                    Loop
                End Using
                done = True
            Catch ex As Exception
            End Try
            body.Dispose()
            ui.Post(Sub(s) Report(received, False, done), Nothing)
        End Sub

        Private Sub Report(received As Long, active As Boolean, complete As Boolean)
            ReceivedBytes = received
            IsActive = active
            IsComplete = complete
            CanOpenDownloadedFile = complete
            RaiseEvent ProgressChanged(Me, New CancelEventArgs)
        End Sub
    End Class

    Public NotInheritable Class WebCore
        Public Shared Event Download As DownloadEventHandler
        Public Shared Event DownloadBegin As EventHandler(Of DownloadBeginEventArgs)

        ' Views live only inside their WebControl here, so none is left without one.
        Public Shared Sub DestroyUnwrappedViews()
        End Sub

        ' On the UI thread: Download's handlers choose the file, then the body is written there.
        Friend Shared Sub Start(body As Stream, url As Uri, name As String, length As Long, ui As SynchronizationContext)
            Dim asked As New DownloadEventArgs With {.Url = url, .SuggestedFileName = name}
            RaiseEvent Download(Nothing, asked)
            If Not asked.Handled OrElse asked.Cancel OrElse String.IsNullOrEmpty(asked.SelectedFile) Then
                body.Dispose()
                Return
            End If
            Dim item As New DownloadItem With {.FileName = name, .Url = url, .SavePath = asked.SelectedFile, .TotalBytes = length}
            RaiseEvent DownloadBegin(Nothing, New DownloadBeginEventArgs With {.Info = item})
            ThreadPool.QueueUserWorkItem(Sub(s) item.Save(body, ui))
        End Sub
    End Class
End Namespace
