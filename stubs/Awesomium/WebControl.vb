' Stand-in for Awesomium.Windows.Forms.WebControl, the Chromium-based browser view, which no registry
' serves and which can't run here. It renders nothing: it loads pages for real and shows each document's
' HTML source as text in a TextBox that fills it, raising on the UI thread the events that Wave listens to.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Awesomium.Core

Namespace Windows.Forms
    Public Class WebControl
        Inherits Control

        Public Event LoadingFrame As EventHandler(Of LoadingFrameEventArgs)
        Public Event LoadingFrameComplete As EventHandler(Of FrameEventArgs)
        Public Event LoadingFrameFailed As EventHandler(Of LoadingFrameFailedEventArgs)
        Public Event TitleChanged As EventHandler(Of TitleChangedEventArgs)
        Public Event ShowContextMenu As EventHandler(Of ContextMenuEventArgs)
        Public Event ShowCreatedWebView As EventHandler(Of ShowCreatedWebViewEventArgs)
        Public Event LoginRequest As EventHandler(Of LoginRequestEventArgs)
        Public Event PrintRequest As EventHandler(Of PrintRequestEventArgs)
        Public Event PrintComplete As EventHandler(Of PrintCompleteEventArgs)

        ' Group 1 is where the pointer must be; group 2 the address.
        Private Const LinkPattern = "<a\s[^>]*?href\s*=\s*([""']([^""']*)[""'])[^>]*>"
        Private Const ImagePattern = "<img\s[^>]*?src\s*=\s*([""']([^""']*)[""'])[^>]*>"
        Private Const OpenPattern = "(window\.open\(\s*'([^']*)'(?:\s*,\s*'([^']*)')?(?:\s*,\s*'([^']*)')?\s*\))"

        Private WithEvents View As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .ContextMenu = New ContextMenu}
        Private ReadOnly UI As SynchronizationContext
        Private ReadOnly History As New List(Of Uri)
        Private HistoryIndex As Integer = -1
        Private Pending As Object
        Private PendingUrl As Uri
        Private CurrentSource As New Uri("about:blank")
        Private LastLink As Uri
        Private LastImage As Uri

        Public Sub New()
            Controls.Add(View)
            UI = If(SynchronizationContext.Current, New WindowsFormsSynchronizationContext())
        End Sub

        ' Mono leaves the view's docking undone when the control is sized before it is shown.
        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            PerformLayout()
        End Sub

        Public ReadOnly Property HTML As String = ""
        Public ReadOnly Property Title As String = ""

        Public Property BorderStyle As BorderStyle
            Get
                Return View.BorderStyle
            End Get
            Set(value As BorderStyle)
                View.BorderStyle = value
            End Set
        End Property

        ' Setting Source starts a load that runs once the setter has returned.
        Public Property Source As Uri
            Get
                Return CurrentSource
            End Get
            Set(value As Uri)
                Navigate(value, True)
            End Set
        End Property

        Public Sub LoadHTML(html As String)
            Supersede(Nothing, Nothing)
            Display(html)
        End Sub

        Public Sub GoBack()
            If HistoryIndex > 0 Then
                HistoryIndex -= 1
                Navigate(History(HistoryIndex), False)
            End If
        End Sub

        Public Sub GoForward()
            If HistoryIndex < History.Count - 1 Then
                HistoryIndex += 1
                Navigate(History(HistoryIndex), False)
            End If
        End Sub

        ''' <summary>
        ''' ignoreCache has no effect here: the stub keeps no cache and always fetches the page
        ''' again, unlike Awesomium, which bypasses its cache only when the flag is true.
        ''' </summary>
        Public Sub Reload(ignoreCache As Boolean)
            Navigate(CurrentSource, False)
        End Sub

        Public Sub Cut()
            View.Cut()
        End Sub

        Public Sub Copy()
            View.Copy()
        End Sub

        Public Sub Paste()
            View.Paste()
        End Sub

        ' Mono sizes the view to one line when its font changes, so it is laid out again to fill the control.
        Public Sub ZoomIn()
            ' Zooming here only changes the source text's font by one point per step, whereas
            ' Awesomium scales the rendered page.
            View.Font = New Font(View.Font.FontFamily, View.Font.Size + 1)
            PerformLayout()
        End Sub

        Public Sub ZoomOut()
            View.Font = New Font(View.Font.FontFamily, Math.Max(1, View.Font.Size - 1))
            PerformLayout()
        End Sub

        Public Sub CopyLinkAddress()
            If LastLink IsNot Nothing Then Clipboard.SetText(LastLink.ToString)
        End Sub

        Public Sub CopyImageAt(x As Integer, y As Integer)
            Dim url = ImageAt(x, y)
            If url Is Nothing Then Return
            Using body = Request(url).Body, copy As New MemoryStream
                body.CopyTo(copy)
                Clipboard.SetImage(Image.FromStream(copy))
            End Using
        End Sub

        Public Sub SaveImageAt(x As Integer, y As Integer)
            Dim url = ImageAt(x, y)
            If url Is Nothing Then Return
            ThreadPool.QueueUserWorkItem(Sub(work)
                                             Try
                                                 Dim answer = Request(url)
                                                 UI.Post(Sub(s) WebCore.Start(answer.Body, url, answer.FileName, answer.Length, UI), Nothing)
                                             Catch ex As Exception
                                             End Try
                                         End Sub)
        End Sub

        ' Writes the document's text as a PDF into folder.
        Public Sub PrintToFile(folder As String, config As PrintConfig)
            ' config is ignored in this stub, whereas Awesomium prints the rendered page according
            ' to it.
            Directory.CreateDirectory(folder)
            Dim file = Path.Combine(folder, "page " & Date.Now.ToString("yyyyMMdd HHmmss") & ".pdf")
            Dim text = Regex.Replace(Regex.Replace(HTML, "<(script|style|title)\b.*?</\1>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase), "<[^>]*>", "")
            WritePdf(file, WebUtility.HtmlDecode(text).Replace(vbCr, "").Split(ChrW(10)))
            UI.Post(Sub(s) RaiseEvent PrintComplete(Me, New PrintCompleteEventArgs With {.Files = {file}}), Nothing)
        End Sub

        Private Sub Navigate(url As Uri, record As Boolean)
            Dim load As New Object, previous = CurrentSource
            Supersede(load, url)
            CurrentSource = url
            UI.Post(Sub(s)
                        If Pending IsNot load Then Return
                        RaiseEvent LoadingFrame(Me, New LoadingFrameEventArgs With {.IsMainFrame = True, .Url = url})
                        ThreadPool.QueueUserWorkItem(Sub(work) Fetch(load, url, record, previous))
                    End Sub, Nothing)
        End Sub

        ' A load or LoadHTML started while another load is pending ends that one with ABORTED.
        Private Sub Supersede(load As Object, url As Uri)
            If Pending IsNot Nothing Then
                Pending = Nothing
                RaiseEvent LoadingFrameFailed(Me, New LoadingFrameFailedEventArgs With {.IsMainFrame = True, .Url = PendingUrl, .ErrorCode = NetError.ABORTED})
            End If
            Pending = load
            PendingUrl = url
        End Sub

        ' Runs on a worker thread and hands its outcome to the UI thread, unless a later load superseded it.
        Private Sub Fetch(load As Object, url As Uri, record As Boolean, previous As Uri)
            Dim outcome As Action
            Try
                Dim answer = Request(url)
                If answer.IsDocument Then
                    Dim text As String
                    If answer.Type.StartsWith("image/") Then
                        ' An image opened as a page is shown in a document of its own, titled by its address.
                        answer.Body.Dispose()
                        text = "<html><body><img src=""" & WebUtility.HtmlEncode(url.ToString) & """></body></html>"
                    Else
                        Using reader As New StreamReader(answer.Body)
                            text = reader.ReadToEnd()
                        End Using
                        If Not answer.Type.Contains("html") Then text = "<html><body><pre>" & WebUtility.HtmlEncode(text) & "</pre></body></html>"
                    End If
                    outcome = Sub()
                                  If answer.Unauthorized Then RaiseEvent LoginRequest(Me, New LoginRequestEventArgs)
                                  If record Then Remember(url)
                                  Display(text)
                                  RaiseEvent LoadingFrameComplete(Me, New FrameEventArgs With {.IsMainFrame = True, .Url = url})
                              End Sub
                Else
                    outcome = Sub()
                                  CurrentSource = previous
                                  WebCore.Start(answer.Body, url, answer.FileName, answer.Length, UI)
                              End Sub
                End If
            Catch ex As Exception
                outcome = Sub()
                              If record Then Remember(url)
                              RaiseEvent LoadingFrameFailed(Me, New LoadingFrameFailedEventArgs With {.IsMainFrame = True, .Url = url, .ErrorCode = ErrorOf(ex)})
                          End Sub
            End Try
            UI.Post(Sub(s)
                        If Pending IsNot load Then Return
                        Pending = Nothing
                        outcome()
                    End Sub, Nothing)
        End Sub

        Private Sub Remember(url As Uri)
            History.RemoveRange(HistoryIndex + 1, History.Count - HistoryIndex - 1)
            History.Add(url)
            HistoryIndex += 1
        End Sub

        Private Sub Display(document As String)
            _HTML = document
            View.Text = Regex.Replace(document, "\r?\n", vbCrLf)
            Dim named = Regex.Match(document, "<title[^>]*>(.*?)</title>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            _Title = If(named.Success, WebUtility.HtmlDecode(named.Groups(1).Value.Trim()), CurrentSource.ToString)
            RaiseEvent TitleChanged(Me, New TitleChangedEventArgs With {.Title = Title})
        End Sub

        Private Class Answer
            Public Body As Stream
            Public Type As String = "text/html"
            Public Disposition As String = ""
            Public FileName As String
            Public Length As Long = -1
            Public Unauthorized As Boolean

            Public ReadOnly Property IsDocument As Boolean
                Get
                    Return (Type.StartsWith("text/") OrElse Type.StartsWith("image/")) AndAlso Not Disposition.StartsWith("attachment")
                End Get
            End Property
        End Class

        ' about:blank is an empty document, file URIs and local paths come from disk, the rest from the web.
        Private Shared Function Request(url As Uri) As Answer
            Dim name = Path.GetFileName(Uri.UnescapeDataString(url.AbsolutePath))
            If url.Scheme = "about" Then Return New Answer With {.Body = New MemoryStream}
            If url.IsFile Then
                Dim extension = Path.GetExtension(url.LocalPath).ToLowerInvariant()
                Dim type = If(extension = ".html" OrElse extension = ".htm", "text/html", If(extension = ".txt", "text/plain", "application/octet-stream"))
                If {".png", ".gif", ".bmp", ".jpg", ".jpeg"}.Contains(extension) Then type = "image/" & extension.Substring(1)
                Return New Answer With {.Body = File.OpenRead(url.LocalPath), .Length = New FileInfo(url.LocalPath).Length, .Type = type, .FileName = name}
            End If
            Dim response As HttpWebResponse
            Try
                response = DirectCast(WebRequest.Create(url).GetResponse(), HttpWebResponse)
            Catch ex As WebException When TypeOf ex.Response Is HttpWebResponse
                response = DirectCast(ex.Response, HttpWebResponse)
            End Try
            Dim disposition = If(response.Headers("Content-Disposition"), "")
            Dim given = Regex.Match(disposition, "filename\s*=\s*""?([^"";]+)")
            Return New Answer With {.Body = response.GetResponseStream(), .Type = If(response.ContentType, "").ToLowerInvariant(), .Disposition = disposition.ToLowerInvariant(),
                                    .FileName = If(given.Success, Path.GetFileName(given.Groups(1).Value), name), .Length = response.ContentLength,
                                    .Unauthorized = response.StatusCode = HttpStatusCode.Unauthorized}
        End Function

        Private Shared Function ErrorOf(ex As Exception) As NetError
            If TypeOf ex Is FileNotFoundException OrElse TypeOf ex Is DirectoryNotFoundException Then Return NetError.FILE_NOT_FOUND
            Select Case If(TryCast(ex, WebException)?.Status, WebExceptionStatus.UnknownError)
                Case WebExceptionStatus.NameResolutionFailure
                    Return NetError.NAME_NOT_RESOLVED
                Case WebExceptionStatus.ConnectFailure
                    Return NetError.CONNECTION_REFUSED
                Case WebExceptionStatus.Timeout
                    Return NetError.TIMED_OUT
            End Select
            Return NetError.FAILED
        End Function

        ' The match of pattern whose group 1 holds the character at index, else Nothing.
        Private Function MatchAt(index As Integer, pattern As String) As Match
            For Each found As Match In Regex.Matches(View.Text, pattern, RegexOptions.IgnoreCase)
                If index >= found.Groups(1).Index AndAlso index < found.Groups(1).Index + found.Groups(1).Length Then Return found
            Next
            Return Nothing
        End Function

        ' The address in group 2 of a link or image match, made absolute; Nothing without a match.
        Private Function Address(found As Match) As Uri
            Return If(found Is Nothing, Nothing, New Uri(CurrentSource, WebUtility.HtmlDecode(found.Groups(2).Value)))
        End Function

        Private Function AddressAt(index As Integer, pattern As String) As Uri
            Return Address(MatchAt(index, pattern))
        End Function

        ' The image at a point in the control's coordinates, else Nothing.
        Private Function ImageAt(x As Integer, y As Integer) As Uri
            Return AddressAt(View.GetCharIndexFromPosition(View.PointToClient(PointToScreen(New Point(x, y)))), ImagePattern)
        End Function

        Private Sub View_MouseUp(sender As Object, e As MouseEventArgs) Handles View.MouseUp
            If e.Button <> MouseButtons.Right Then Return
            Dim index = View.GetCharIndexFromPosition(e.Location)
            LastLink = AddressAt(index, LinkPattern)
            LastImage = AddressAt(index, ImagePattern)
            Dim info As New ContextMenuInfo With {.HasSelection = View.SelectionLength > 0, .SelectionText = View.SelectedText, .HasLinkURL = LastLink IsNot Nothing,
                                                  .MediaType = If(LastImage Is Nothing, MediaType.None, MediaType.Image), .SourceURL = LastImage}
            RaiseEvent ShowContextMenu(Me, New ContextMenuEventArgs With {.Info = info})
        End Sub

        Private Sub View_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles View.MouseDoubleClick
            Dim index = View.GetCharIndexFromPosition(e.Location)
            ' No script runs in this stub, so a new view opens only when the user double-clicks a
            ' literal window.open call with single-quoted arguments in the source text. Awesomium
            ' raises ShowCreatedWebView when the page's script makes that call.
            Dim opened = MatchAt(index, OpenPattern)
            If opened IsNot Nothing Then
                RaiseEvent ShowCreatedWebView(Me, New ShowCreatedWebViewEventArgs With {.IsWindowOpen = True, .TargetURL = New Uri(CurrentSource, opened.Groups(2).Value),
                                                                                    .Specs = SpecsOf(opened.Groups(3).Value, opened.Groups(4).Value)})
                Return
            End If
            ' Links here are followed on a double-click inside their tag's quoted address, not on
            ' a single click on rendered text as in Awesomium.
            Dim link = MatchAt(index, LinkPattern)
            If link Is Nothing Then Return
            Dim target = Address(link)
            If Regex.IsMatch(link.Value, "target\s*=\s*[""']_blank", RegexOptions.IgnoreCase) Then
                RaiseEvent ShowCreatedWebView(Me, New ShowCreatedWebViewEventArgs With {.TargetURL = target})
            Else
                Source = target
            End If
        End Sub

        Private Sub View_KeyDown(sender As Object, e As KeyEventArgs) Handles View.KeyDown
            If e.Control AndAlso e.KeyCode = Keys.P Then
                e.SuppressKeyPress = True
                RaiseEvent PrintRequest(Me, New PrintRequestEventArgs)
            End If
        End Sub

        ' window.open's features, e.g. "width=300,height=200,left=10,top=20,resizable=no".
        Private Shared Function SpecsOf(name As String, features As String) As WindowSpecs
            Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each pair In features.Split(","c)
                Dim parts = pair.Split("="c)
                If parts.Length = 2 Then values(parts(0).Trim()) = parts(1).Trim().ToLowerInvariant()
            Next
            Dim number = Function(key As String) If(values.ContainsKey(key), CInt(Val(values(key))), 0)
            Dim flag = Function(key As String, unset As Boolean) If(values.ContainsKey(key), values(key) = "yes" OrElse values(key) = "1", unset)
            Return New WindowSpecs With {.Name = If(name = "", Nothing, name), .InitialPosition = New Rectangle(number("left"), number("top"), number("width"), number("height")),
                                         .Resizable = flag("resizable", True), .FullScreen = flag("fullscreen", False)}
        End Function

        ' A plain PDF: Helvetica, 60 lines to an A4 page.
        Private Shared Sub WritePdf(file As String, lines As String())
            Dim objects As New List(Of String) From {"<< /Type /Catalog /Pages 2 0 R >>", "", "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>"}
            Dim kids As New List(Of String)
            For first = 0 To Math.Max(0, lines.Length - 1) Step 60
                Dim content As New StringBuilder("BT /F1 10 Tf 12 TL 40 810 Td")
                For Each line In lines.Skip(first).Take(60)
                    content.Append(" (" & line.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") '")
                Next
                content.Append(" ET")
                objects.Add("<< /Length " & content.Length & " >>" & vbLf & "stream" & vbLf & content.ToString & vbLf & "endstream")
                objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & objects.Count & " 0 R >>")
                kids.Add(objects.Count & " 0 R")
            Next
            objects(1) = "<< /Type /Pages /Kids [" & String.Join(" ", kids) & "] /Count " & kids.Count & " >>"
            Dim pdf As New StringBuilder("%PDF-1.4" & vbLf)
            Dim offsets As New List(Of Integer)
            For i = 0 To objects.Count - 1
                offsets.Add(pdf.Length)
                pdf.Append((i + 1) & " 0 obj" & vbLf & objects(i) & vbLf & "endobj" & vbLf)
            Next
            Dim table = pdf.Length
            pdf.Append("xref" & vbLf & "0 " & (objects.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each offset In offsets
                pdf.Append(offset.ToString("D10") & " 00000 n " & vbLf)
            Next
            pdf.Append("trailer << /Size " & (objects.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & table & vbLf & "%%EOF")
            IO.File.WriteAllBytes(file, Encoding.GetEncoding(28591).GetBytes(pdf.ToString))
        End Sub
    End Class
End Namespace
