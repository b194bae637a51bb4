Imports Awesomium.Windows.Forms
Imports Awesomium.Core
Imports System.IO
''' <summary>
''' Manages the browser's tabs. Each tab is three controls tied together by one name prefix
''' ("TabN"): a label and a close label in TabsPanel, and a docked WebControl on the main form named
''' "TabNBrowser". Open builds and wires the three controls and selects the new tab. The handlers
''' find a tab's sibling controls by rebuilding these names, TabClick switches the visible browser,
''' and CloseTab disposes all three. SelectedTab and SelectedBrowser are shared by most handlers,
''' the drag fields link MouseDown, MouseMove and MouseUp, and the download handlers keep two list
''' boxes in step, one with display text and one with file paths.
''' </summary>
Module Tab
    ''' <summary>
    ''' Only read by Open when Setbrowser is True, so it must be assigned before such a call.
    ''' </summary>
    Public CustomBrowser As WebControl
    ''' <summary>
    ''' Set by TabClick; handlers compare its Name with a browser's prefix to decide whether to
    ''' update the address box.
    ''' </summary>
    Public SelectedTab As Label
    Public SelectedBrowser As WebControl

    ''' <summary>
    ''' Half the difference between outer and client width, taken once when the module is first
    ''' used; for example, 816 - 800 = 16 gives 8.
    ''' </summary>
    Private BorderWidth As Integer = (WaveMainForm.Width - WaveMainForm.ClientSize.Width) / 2
    ''' <summary>
    ''' Outer height minus client height minus one border, for example 639 - 600 - 8 = 31.
    ''' </summary>
    Private TitlebarHeight As Integer = WaveMainForm.Height - WaveMainForm.ClientSize.Height - BorderWidth
    ''' <summary>
    ''' Only ever increases, so tab names stay unique even after tabs are closed.
    ''' </summary>
    Private TabNumber As Integer
    Public Event Download As DownloadEventHandler
    Public Data As Awesomium.Core.WebPreferences
    ''' <summary>
    ''' Set by CloseTab to the closed tab's address before its browser is disposed.
    ''' </summary>
    Public LastCloseTabUrl As String
    ''' <summary>
    ''' Builds a tab label, its close label and a browser, all named from the same counter, wires
    ''' their events, then selects the new tab through TabClick.
    ''' </summary>
    Public Sub Open(ByVal Location As String, ByVal Setbrowser As Boolean, ByVal DoNavigation As Boolean)
        WaveMainForm.AddTab.Enabled = False
        Dim Tab As New Label
        Dim CloseTabButton As New Label
        Tab.AutoSize = False
        TabNumber += 1
        Tab.FlatStyle = FlatStyle.Flat
        ' Starts narrow and is handed to the form's slide-in timer below.
        Tab.Size = New Size(9, 37)
        Tab.TextAlign = ContentAlignment.MiddleCenter
        Tab.Font = New Font("Segoe UI", 9.75)
        Tab.ForeColor = Color.White
        Tab.BackColor = WaveMainForm.TabsPanel.BackColor
        Tab.BorderStyle = BorderStyle.None
        Tab.Margin = New Padding(0, 1, 0, 1)
        ' The later lookups by name ("Tab3", "Tab3Close", "Tab3Browser") all depend on this
        ' scheme.
        Tab.Name = "Tab" & TabNumber
        Tab.TabStop = False
        CloseTabButton.TextAlign = ContentAlignment.MiddleCenter
        CloseTabButton.AutoSize = False
        CloseTabButton.Text = "X"
        CloseTabButton.FlatStyle = FlatStyle.Flat
        CloseTabButton.Size = New Size(26, 37)
        CloseTabButton.BackColor = WaveMainForm.TabsPanel.BackColor
        CloseTabButton.Margin = New Padding(0, 1, 3, 1)
        CloseTabButton.Name = Tab.Name & "Close"
        Dim webbrowser As WebControl
        ' When Setbrowser is True the existing CustomBrowser is adopted, so its name and handlers
        ' are replaced here.
        If Setbrowser = True Then
            webbrowser = CustomBrowser
        Else
            webbrowser = New WebControl
        End If
        webbrowser.Name = Tab.Name & "Browser"
        webbrowser.BorderStyle = BorderStyle.None
        WaveMainForm.TabsPanel.Controls.Add(Tab)
        WaveMainForm.NewTabSlideIn = Tab
        WaveMainForm.SlideInTab.Start()
        While WaveMainForm.expandingtab = True
            Tab.Text = ""
        End While
        WaveMainForm.TabsPanel.Controls.Add(CloseTabButton)
        ' The browser goes on the form rather than the panel, which is why later lookups search
        ' WaveMainForm.Controls for "Browser" names.
        WaveMainForm.Controls.Add(webbrowser)
        Tab.ContextMenuStrip = WaveMainForm.TabOptions
        If DoNavigation = True Then
            ' An address that Uri rejects is ignored, and the tab stays blank.
            Try
                webbrowser.Source = New Uri(Location)
            Catch ex As Exception
            End Try
        End If
        webbrowser.BringToFront()
        webbrowser.Dock = DockStyle.Fill
        AddHandler Tab.Click, AddressOf TabClick
        AddHandler Tab.MouseMove, AddressOf TabDrag
        AddHandler CloseTabButton.Click, AddressOf CloseTab
        AddHandler Tab.MouseEnter, AddressOf TabEnter
        AddHandler Tab.MouseLeave, AddressOf TabLeave
        AddHandler Tab.MouseDown, AddressOf TabMouseDown
        AddHandler Tab.MouseUp, AddressOf TabMouseUp
        AddHandler webbrowser.PrintRequest, AddressOf PrintRequest
        AddHandler webbrowser.TitleChanged, AddressOf TitleChanged
        AddHandler webbrowser.ShowContextMenu, AddressOf WebContextMenu
        AddHandler webbrowser.PrintComplete, AddressOf PrintDone
        ' WebCore's events are shared by every tab, so their handlers are taken off before they are
        ' added: each download is handled once, whatever the number of tabs.
        RemoveHandler WebCore.Download, AddressOf Downloading
        AddHandler WebCore.Download, AddressOf Downloading
        RemoveHandler WebCore.DownloadBegin, AddressOf DownloadStarted
        AddHandler WebCore.DownloadBegin, AddressOf DownloadStarted
        AddHandler webbrowser.LoadingFrame, AddressOf WebbrowserNavigating
        AddHandler webbrowser.LoadingFrameComplete, AddressOf WebbrowserNavigated
        AddHandler webbrowser.ShowCreatedWebView, AddressOf NewWindow
        AddHandler webbrowser.LoginRequest, AddressOf LoginRequest
        AddHandler webbrowser.LoadingFrameFailed, AddressOf NavigationFailed
        ' The close label uses the shared hover and press colour handlers from Settings.
        AddHandler CloseTabButton.MouseEnter, AddressOf Settings.CloseLabelEnterColor
        AddHandler CloseTabButton.MouseLeave, AddressOf Settings.CloseLabelLeaveColor
        AddHandler CloseTabButton.MouseDown, AddressOf Settings.CloseLabelMouseDown
        AddHandler CloseTabButton.MouseUp, AddressOf Settings.CloseLabelMouseUp
        WaveMainForm.ResumeLayout()
        SelectedTab = Tab
        SelectedBrowser = webbrowser
        ' Selecting through TabClick hides every other browser and updates the address box.
        TabClick(SelectedTab, Nothing)
        ' SendToBack gives AddTab the last index in TabsPanel.Controls, so it follows the new tab;
        ' CloseTab's index arithmetic relies on this order.
        WaveMainForm.AddTab.SendToBack()
        WaveMainForm.TabsPanel.ScrollControlIntoView(WaveMainForm.AddTab)
        ' Placeholder text that TitleChanged replaces once the page reports a title.
        Tab.Text = "loading"
    End Sub
    ''' <summary>
    ''' Replaces the engine's own menu with the form's menu and enables its items according to what
    ''' was right-clicked.
    ''' </summary>
    Public Sub WebContextMenu(sender As Object, e As ContextMenuEventArgs)
        e.Handled = True
        WaveMainForm.ContextMenuStrip1.Show(Control.MousePosition)
        ' The two link items are usable only when a link was clicked.
        If e.Info.HasLinkURL = True Then
            WaveMainForm.ToolStripMenuItem7.Enabled = True
            WaveMainForm.ToolStripMenuItem8.Enabled = True
        Else
            WaveMainForm.ToolStripMenuItem7.Enabled = False
            WaveMainForm.ToolStripMenuItem8.Enabled = False
        End If
        If e.Info.HasSelection = True Then
            WaveMainForm.ToolStripMenuItem15.Enabled = True
            WaveMainForm.ToolStripMenuItem14.Enabled = True
        Else
            WaveMainForm.ToolStripMenuItem15.Enabled = False
            WaveMainForm.ToolStripMenuItem14.Enabled = False
        End If
        If e.Info.MediaType = MediaType.Image Then
            WaveMainForm.ToolStripMenuItem9.Enabled = True
            WaveMainForm.ToolStripMenuItem17.Enabled = True
            WaveMainForm.ToolStripMenuItem12.Enabled = True
            ' The image address and the click point, in the browser's coordinates, are stored for
            ' the image menu items to use.
            WaveMainForm.ImgToCopy = e.Info.SourceURL.ToString
            WaveMainForm.ImgToCopyAt = sender.PointToClient(Control.MousePosition)
        Else
            WaveMainForm.ToolStripMenuItem9.Enabled = False
            WaveMainForm.ToolStripMenuItem17.Enabled = False
            WaveMainForm.ToolStripMenuItem12.Enabled = False
        End If
        If e.Info.MediaType = MediaType.Audio Or e.Info.MediaType = MediaType.Canvas Or e.Info.MediaType = MediaType.File Or e.Info.MediaType = MediaType.Video Then
            e.Handled = True
        End If
        ' The search item is shown only when text is selected, and that text is kept in SrchText.
        If Not e.Info.SelectionText = "" Then
            WaveMainForm.SearchForToolStripMenuItem.Visible = True
            WaveMainForm.SrchText = e.Info.SelectionText
        Else
            WaveMainForm.SearchForToolStripMenuItem.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Replaces a failed main-frame page with the form's error template. Aborted loads are skipped,
    ''' so a navigation that is stopped or superseded leaves the page as it is.
    ''' </summary>
    Public Sub NavigationFailed(sender As Object, e As LoadingFrameFailedEventArgs)
        If e.IsMainFrame Then
            If e.ErrorCode <> NetError.ABORTED Then
                Dim ErrorMessage As String = WaveMainForm.ErrorPage.Text
                ' HTML-encoding keeps the address and error code as text inside the template; "<"
                ' becomes "&lt;".
                Dim URL As String = System.Net.WebUtility.HtmlEncode(e.Url.ToString)
                Dim ErrorCode As String = System.Net.WebUtility.HtmlEncode(e.ErrorCode.ToString)
                ErrorMessage = ErrorMessage.Replace("PlaceUrlHere", URL)
                ErrorMessage = ErrorMessage.Replace("PlaceErrorHere", ErrorCode)
                ' sender is late-bound, so LoadHTML is resolved on the WebControl at run time.
                sender.LoadHTML(ErrorMessage)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Set by TabMouseDown and cleared by TabMouseUp; while it is set, MouseMove scrolls the tab
    ''' strip.
    ''' </summary>
    Private IsDragging As Boolean
    ''' <summary>
    ''' The pointer's X in the panel at the press, which is the click offset plus the tab's left
    ''' edge.
    ''' </summary>
    Private TabMouseX As Integer
    ''' <summary>
    ''' The strip's horizontal scroll value at the press, used as the base for the drag offset.
    ''' </summary>
    Private ScrollAtMouseDown As Integer
    ''' <summary>
    ''' Turns the pointer's horizontal travel since the press into a scroll offset. The pointer's X
    ''' is made relative to the form's client area and then compared with TabMouseX. The distance is
    ''' negated and added to the starting scroll, so moving 30 px left of the press point scrolls 30
    ''' px further right, and the strip follows the pointer.
    ''' </summary>
    Public Sub TabDrag(sender As Label, e As MouseEventArgs)
        If IsDragging = True Then
            WaveMainForm.TabsPanel.AutoScrollPosition = New Point((Control.MousePosition.X - WaveMainForm.Location.X - BorderWidth - TabMouseX) * -1 + ScrollAtMouseDown, WaveMainForm.TabsPanel.AutoScrollPosition.Y)
        End If
    End Sub
    ''' <summary>
    ''' Finds the tab's three controls by name, keeps the closed address, disposes the controls,
    ''' then selects the last remaining tab. If none is left, a new tab is opened.
    ''' </summary>
    Public Sub CloseTab(ByVal sender As Object, ByVal e As EventArgs)
        ' Every failing statement in this method is skipped, so a missing control does not stop
        ' the steps after it.
        On Error Resume Next
        ' "Tab3Close" becomes "Tab3", the prefix shared by the three controls.
        Dim TabClosing As String = sender.name.replace("Close", "")
        Dim ClosingTab As Label = DirectCast(WaveMainForm.TabsPanel.Controls(TabClosing), Label)
        Dim CloseTabBtn As Label = DirectCast(WaveMainForm.TabsPanel.Controls(TabClosing & "Close"), Label)
        Dim WebBrowser As WebControl = DirectCast(WaveMainForm.Controls(TabClosing & "Browser"), WebControl)
        LastCloseTabUrl = WebBrowser.Source.ToString
        CloseTabBtn.Dispose()
        ClosingTab.Dispose()
        WebBrowser.Dispose()
        On Error Resume Next
        ' With the close label and tab gone, the panel order ends in [last tab, its close label,
        ' AddTab]. With two tabs closing to one, three controls remain and index 0 is Tab1.
        Dim NewSelectedTab As Label = DirectCast(WaveMainForm.TabsPanel.Controls(WaveMainForm.TabsPanel.Controls.Count - 3), Label)
        TabClick(NewSelectedTab, Nothing)
        ' Only AddTab remains, so a new default tab is opened so that a browser is still shown.
        If WaveMainForm.TabsPanel.Controls.Count = 1 Then
            Open("http://midenor.com/wave", False, True)
        End If
        RemoveHandler ClosingTab.Click, AddressOf TabClick
        RemoveHandler ClosingTab.MouseMove, AddressOf TabDrag
        RemoveHandler CloseTabBtn.Click, AddressOf CloseTab
        RemoveHandler ClosingTab.MouseEnter, AddressOf TabEnter
        RemoveHandler ClosingTab.MouseLeave, AddressOf TabLeave
        RemoveHandler ClosingTab.MouseDown, AddressOf TabMouseDown
        RemoveHandler ClosingTab.MouseUp, AddressOf TabMouseUp
        RemoveHandler WebBrowser.PrintRequest, AddressOf PrintRequest
        RemoveHandler WebBrowser.TitleChanged, AddressOf TitleChanged
        RemoveHandler WebBrowser.ShowContextMenu, AddressOf WebContextMenu
        RemoveHandler WebBrowser.PrintComplete, AddressOf PrintDone
        RemoveHandler WebBrowser.LoadingFrame, AddressOf WebbrowserNavigating
        RemoveHandler WebBrowser.LoadingFrameComplete, AddressOf WebbrowserNavigated
        RemoveHandler WebBrowser.ShowCreatedWebView, AddressOf NewWindow
        RemoveHandler WebBrowser.LoginRequest, AddressOf LoginRequest
        RemoveHandler WebBrowser.LoadingFrameFailed, AddressOf NavigationFailed
        RemoveHandler CloseTabBtn.MouseEnter, AddressOf Settings.CloseLabelEnterColor
        RemoveHandler CloseTabBtn.MouseLeave, AddressOf Settings.CloseLabelLeaveColor
        RemoveHandler CloseTabBtn.MouseDown, AddressOf Settings.CloseLabelMouseDown
        RemoveHandler CloseTabBtn.MouseUp, AddressOf Settings.CloseLabelMouseUp
    End Sub
    ''' <summary>
    ''' Makes sender the selected tab: recolours the strip, hides every WebControl on the form and
    ''' shows only the one named after this tab. It is also called directly with Nothing as the
    ''' EventArgs.
    ''' </summary>
    Public Sub TabClick(ByVal sender As Label, ByVal e As EventArgs)
        SelectedTab = sender
        ' Runs before this tab gets the selected colour, so that colour is set after UpdateTabs
        ' returns.
        Settings.UpdateTabs()
        sender.BackColor = Settings.TabSelectedColor
        WaveMainForm.TabsPanel.Controls(sender.Name & "Close").BackColor = sender.BackColor
        For Each Browser As WebControl In WaveMainForm.Controls.OfType(Of WebControl)()
            Browser.Hide()
        Next
        SelectedBrowser = DirectCast(WaveMainForm.Controls(sender.Name & "Browser"), WebControl)
        SelectedBrowser.BringToFront()
        SelectedBrowser.Show()
        ' The address box always shows the newly selected browser's address.
        WaveMainForm.URL.Text = SelectedBrowser.Source.ToString
    End Sub
    ''' <summary>
    ''' Updates the address box after a main-frame load, but only for the selected tab, so
    ''' background tabs don't overwrite it.
    ''' </summary>
    Public Sub WebbrowserNavigated(sender As WebControl, e As FrameEventArgs)
        On Error Resume Next
        If e.IsMainFrame = True Then
            Dim BrowserTabName As String = sender.Name.Replace("Browser", "")
            If SelectedTab.Name = BrowserTabName Then
                WaveMainForm.URL.Text = e.Url.ToString
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the page title on the tab label; a title over 19 characters becomes its first 16 plus
    ''' "...", so "A very long page title here" shows as "A very long page...".
    ''' </summary>
    Public Sub TitleChanged(ByVal sender As Object, ByVal e As TitleChangedEventArgs)
        Dim BrowserTabName As String = sender.Name.Replace("Browser", "")
        If sender.Title.Length > 19 Then
            WaveMainForm.TabsPanel.Controls(BrowserTabName).Text = e.Title.Substring(0, 16) & "..."
        Else
            WaveMainForm.TabsPanel.Controls(BrowserTabName).Text = e.Title
        End If
    End Sub
    ''' <summary>
    ''' For each main-frame navigation, appends the address to a history text file in Documents,
    ''' adds it to the address box's autocomplete list, and shows it when the tab is selected.
    ''' </summary>
    Public Sub WebbrowserNavigating(sender As WebControl, e As LoadingFrameEventArgs)
        On Error Resume Next
        If e.IsMainFrame = True Then
            Dim BrowserTabName As String = sender.Name.Replace("Browser", "") 'Gets the tab name that owns the webbrowser 
            My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\his.txt", vbNewLine & e.Url.ToString, True)
            WaveMainForm.URL.AutoCompleteCustomSource.Add(e.Url.ToString)
            If SelectedTab.Name = BrowserTabName Then
                WaveMainForm.URL.Text = e.Url.ToString
            End If

        End If
    End Sub
    Public Sub TabEnter(ByVal sender As Label, ByVal e As EventArgs)
        On Error Resume Next
        ' Records the hovered tab so that the tab context menu, which is attached in Open, can act
        ' on it.
        WaveMainForm.RightClickTab = sender
        ' The selected tab keeps its selected colour under the pointer; others take the hover
        ' colour, and the close label always matches.
        If sender.Name = SelectedTab.Name Then
            sender.BackColor = Settings.TabSelectedColor
        Else
            sender.BackColor = Settings.HoverColor
        End If
        WaveMainForm.TabsPanel.Controls(sender.Name & "Close").BackColor = sender.BackColor
    End Sub
    ''' <summary>
    ''' Returns the tab to its selected or normal colour when the pointer leaves.
    ''' </summary>
    Public Sub TabLeave(ByVal sender As Label, ByVal e As EventArgs)
        On Error Resume Next
        If sender.Name = SelectedTab.Name Then
            sender.BackColor = Settings.TabSelectedColor
        Else
            sender.BackColor = Settings.TabColor
        End If
        WaveMainForm.TabsPanel.Controls(sender.Name & "Close").BackColor = sender.BackColor
    End Sub
    Public Sub TabMouseDown(ByVal sender As Label, ByVal e As MouseEventArgs)
        WaveMainForm.TabsPanel.Controls(sender.Name & "Close").BackColor = Settings.TabSelectedColor
        sender.BackColor = Settings.TabSelectedColor
        ' Converts the click offset into panel coordinates for TabDrag.
        TabMouseX = e.X + sender.Location.X
        ScrollAtMouseDown = WaveMainForm.TabsPanel.HorizontalScroll.Value
        IsDragging = True
    End Sub
    Public Sub TabMouseUp(ByVal sender As Label, ByVal e As MouseEventArgs)
        WaveMainForm.TabsPanel.Controls(sender.Name & "Close").BackColor = Settings.TabSelectedColor
        sender.BackColor = Settings.TabSelectedColor
        ' Ends dragging; MouseMove no longer scrolls the strip.
        IsDragging = False
    End Sub
    ''' <summary>
    ''' Uses the Print button's text as a busy flag, so a second request while one is running is
    ''' cancelled. Otherwise it prints the selected browser to files in a Documents folder, and
    ''' PrintDone resets the flag.
    ''' </summary>
    Public Sub PrintRequest(ByVal sender As Object, ByVal e As PrintRequestEventArgs)
        ' The Print button hands on no event arguments.
        If WaveMainForm.PrintBtn.Text = "Processing" Then
            If e IsNot Nothing Then e.Cancel = True
            Exit Sub
        End If
        WaveMainForm.PrintBtn.Text = "Processing"
        SelectedBrowser.PrintToFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "/Midenor Programs/Wave", PrintConfig.Default)
    End Sub
    ''' <summary>
    ''' Opens each printed file with its shell-associated program, then restores the button text.
    ''' Any failure also restores the text and tells the user to install a PDF reader.
    ''' </summary>
    Public Sub PrintDone(sender As Object, e As PrintCompleteEventArgs)
        Try
            For Each file In e.Files
                WaveMainForm.PrintBtn.Text = "Opening PDF"
                Dim PdfProcess = New Process()
                Dim start = New ProcessStartInfo(file)
                start.UseShellExecute = True
                start.WindowStyle = ProcessWindowStyle.Normal

                PdfProcess.StartInfo = start
                PdfProcess.Start()
            Next
            WaveMainForm.PrintBtn.Text = "Print"
        Catch ex As Exception
            WaveMainForm.PrintBtn.Text = "Print"
            MsgBox("Couldn't open file to print. Please make sure you have a PDF reader installer. You can download Adobe Reader for free at http://get.adobe.com/reader", , "Failed to print.")
        End Try
    End Sub

    ''' <summary>
    ''' Count of downloads in progress, shown in the Downloads button text.
    ''' </summary>
    Public NewDwnCount As Integer = 0
    ''' <summary>
    ''' Handles every download from the shared WebCore. The file is saved under the suggested name
    ''' in a fixed Downloads folder. If a file with that name exists, the user either cancels or the
    ''' old file is deleted and the lists are rebuilt.
    ''' </summary>
    Private Sub Downloading(sender As Object, e As DownloadEventArgs)
        e.Handled = True
        ' Setting Handled and SelectedFile chooses the save path without showing a dialog.
        e.SelectedFile = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Downloads\" & e.SuggestedFileName
        If My.Computer.FileSystem.FileExists(e.SelectedFile) Then
            If MsgBox("There is a file with that download name that already exists, would you like to overwrite it?", MsgBoxStyle.YesNo, "Wave - Replace existing file") = MsgBoxResult.No Then
                e.Cancel = True
            Else
                Try
                    My.Computer.FileSystem.DeleteFile(e.SelectedFile, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    ' The lists are rebuilt from the folder only while no download is in progress.
                    If Not DownloadManager.ListBox1.Items.Cast(Of String).Any(Function(item) item.StartsWith("Currently downloading")) Then
                        DownloadManager.ListBox1.Items.Clear()
                        DownloadManager.ListBox2.Items.Clear()
                        ' ListBox2 holds full paths and ListBox1 holds display lines at the same
                        ' index.
                        For Each foundFile As String In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Downloads")
                            DownloadManager.ListBox2.Items.Add(foundFile)
                            DownloadManager.ListBox1.Items.Add(My.Computer.FileSystem.GetName(foundFile) & " downloaded on " & My.Computer.FileSystem.GetFileInfo(foundFile).CreationTime.Date & vbNewLine)
                        Next
                    End If
                Catch ex As Exception
                    ' If deletion fails, the user can open the folder; the download is cancelled
                    ' either way.
                    If MsgBox("Wave couldn't delete the old file. Would you like to open the folder where this download is located at?", MsgBoxStyle.YesNo, "Wave") = MsgBoxResult.Yes Then
                        Process.Start("explorer.exe", String.Format("/n, /e, {0}", My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Downloads"))
                    End If
                    e.Cancel = True
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hooks progress for this download, adds a "Currently downloading" line and its path to the
    ''' two lists, and selects both so the progress labels follow the newest download.
    ''' </summary>
    Public Sub DownloadStarted(ByVal sender As Object, ByVal e As DownloadBeginEventArgs)
        On Error Resume Next
        AddHandler e.Info.ProgressChanged, AddressOf ProgressChanged
        ' The overflow guard in ProgressChanged is rearmed for each new download.
        abort = False
        NewDwnCount += 1
        WaveMainForm.DownloadsBtn.Text = "Downloading (" & NewDwnCount & ")"
        DownloadManager.ListBox1.Items.Add("Currently downloading " & e.Info.FileName & " from " & e.Info.Url.Host)
        DownloadManager.ListBox1.SelectedItem = "Currently downloading " & e.Info.FileName & " from " & e.Info.Url.Host
        DownloadManager.ListBox2.Items.Add(e.Info.SavePath)
        ' Keeps the path list's selection at the same index as the display list's.
        DownloadManager.ListBox2.SelectedIndex = DownloadManager.ListBox1.SelectedIndex
    End Sub
    ''' <summary>
    ''' Shows progress for the selected download, and when a download finishes, moves its entry from
    ''' "Currently downloading" to "downloaded today".
    ''' </summary>
    Public Sub ProgressChanged(sender As DownloadItem, e As System.ComponentModel.CancelEventArgs)
        Try
            If DownloadManager.ListBox2.SelectedItem.ToString = sender.SavePath Then
                ' Bytes are shown as rounded megabytes of 1,000,000 bytes, so 2,600,000 of
                ' 10,000,000 shows "3 out of 10 mb". Errors while reading the selection are
                ' ignored.
                DownloadManager.Label3.Text = Math.Round((((sender.ReceivedBytes / 1000) / 1000))) & " out of " & Math.Round(((sender.TotalBytes / 1000) / 1000)) & " mb"
                DownloadManager.Label2.Text = sender.Progress & "%"
            End If
        Catch ex As Exception
        End Try
        ' Any one of these conditions counts as finished.
        If sender.ReceivedBytes = sender.TotalBytes Or sender.CanOpenDownloadedFile Or sender.IsComplete Or sender.IsActive = False Then
            For Each filep As String In DownloadManager.ListBox2.Items
                ' A path is matched only if its "Currently downloading" line is still present, so
                ' a finished download is moved only once.
                If filep = sender.SavePath And DownloadManager.ListBox1.Items.Contains("Currently downloading " & sender.FileName & " from " & sender.Url.Host) Then
                    DownloadManager.ListBox1.Items.Remove("Currently downloading " & sender.FileName & " from " & sender.Url.Host)
                    DownloadManager.ListBox1.Items.Add(sender.FileName & " downloaded today" & vbNewLine)
                    ' The path is removed and added again at the end, so it stays at the same
                    ' index as the display line just added.
                    DownloadManager.ListBox2.Items.Remove(sender.SavePath)
                    DownloadManager.ListBox2.Items.Add(sender.SavePath)
                    NewDwnCount -= 1
                    WaveMainForm.DownloadsBtn.Text = "Downloading (" & NewDwnCount & ")"
                    ' When the count reaches zero the button returns to "Downloads".
                    If WaveMainForm.DownloadsBtn.Text = "Downloading (0)" Then WaveMainForm.DownloadsBtn.Text = "Downloads"
                    Exit For
                End If
            Next
        Else
            If Not abort = True Then
                ' More bytes received than the total is also treated as finished, and abort makes
                ' this run once until the next download starts.
                If sender.ReceivedBytes > sender.TotalBytes Then
                    For Each filep As String In DownloadManager.ListBox2.Items
                        If filep = sender.SavePath And DownloadManager.ListBox1.Items.Contains("Currently downloading " & sender.FileName & " from " & sender.Url.Host) Then
                            DownloadManager.ListBox1.Items.Remove("Currently downloading " & sender.FileName & " from " & sender.Url.Host)
                            DownloadManager.ListBox1.Items.Add(sender.FileName & " downloaded today" & vbNewLine)
                            DownloadManager.ListBox2.Items.Remove(sender.SavePath)
                            DownloadManager.ListBox2.Items.Add(sender.SavePath)
                            NewDwnCount -= 1
                            WaveMainForm.DownloadsBtn.Text = "Downloading (" & NewDwnCount & ")"
                            If WaveMainForm.DownloadsBtn.Text = "Downloading (0)" Then WaveMainForm.DownloadsBtn.Text = "Downloads"
                            Exit For
                        End If
                    Next
                    abort = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' One flag shared by all downloads: set by the overflow branch in ProgressChanged and cleared
    ''' by each DownloadStarted.
    ''' </summary>
    Dim abort As Boolean
    ''' <summary>
    ''' A request for a window opens a popup form with its own browser, sized and placed from the
    ''' page's specs. Any other request opens the address as a new tab. The theme is reapplied
    ''' either way.
    ''' </summary>
    Public Sub NewWindow(ByVal sender As Object, ByVal e As ShowCreatedWebViewEventArgs)
        If e.IsWindowOpen = True Then

            Dim PopupMain As New PopupWindow()
            Dim BrowserMain As New Awesomium.Windows.Forms.WebControl
            If e.Specs.Resizable = False Then PopupMain.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            If e.Specs.FullScreen = True Then PopupMain.WindowState = FormWindowState.Maximized
            PopupMain.Controls.Add(BrowserMain)
            BrowserMain.BringToFront()
            BrowserMain.Dock = DockStyle.Fill
            BrowserMain.Source = e.TargetURL
            ' A zero width and height mean no size was given, so a default of 517 x 397 is used.
            If e.Specs.InitialPosition.Width = 0 And e.Specs.InitialPosition.Height = 0 Then
                PopupMain.Size = New Size(517, 397)
            Else
                PopupMain.Size = New Size(e.Specs.InitialPosition.Width, e.Specs.InitialPosition.Height)
            End If
            PopupMain.Location = New Point(e.Specs.InitialPosition.X, e.Specs.InitialPosition.Y)
            For Each c As Panel In PopupMain.Controls.OfType(Of Panel)()
                c.BackColor = Settings.WindowColor
            Next
            PopupMain.Show()
            PopupMain.TextBox1.Text = e.TargetURL.ToString
            ' The popup's title is the requested window name, or the address when there is none.
            If e.Specs.Name Is Nothing Then
                PopupMain.Text = e.TargetURL.ToString
            Else
                PopupMain.Text = e.Specs.Name
            End If
        Else
            Open(e.TargetURL.ToString, False, True)
        End If
        Settings.UpdateTheme(False)
    End Sub
    Public Sub LoginRequest(ByVal sender As Object, ByVal e As LoginRequestEventArgs)
    End Sub
End Module
