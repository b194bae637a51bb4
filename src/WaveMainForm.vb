''' <summary>
''' The main browser window draws its own title bar, border grips and tab strip, and wires its menus
''' and buttons to the currently selected Awesomium browser through the Tab module. Title-bar mouse
''' handlers drag the window, snap it to full or half screen and restore it, sharing the saved size
''' and location fields with the double-click toggle and the Move handler. On load it reads its
''' command-line arguments, and it opens them itself unless another process of the same name is
''' running, in which case it hands its first argument over through registry values and disposes. A
''' BackgroundWorker restarted after each run polls those values in the running window and opens
''' each handed-over link in a new tab on the UI thread. Popup forms for the menu, themes and
''' downloads are placed relative to the buttons that open them.
''' </summary>
Public Class WaveMainForm
    ''' <summary>
    ''' True from a title-bar MouseDown until MouseUp or a double-click; only then does MouseMove
    ''' drag the window.
    ''' </summary>
    Dim TryingToDragForm As Boolean
    ''' <summary>
    ''' Cursor offset inside the title bar when dragging began. It is subtracted from the screen
    ''' position so the grabbed point stays under the cursor.
    ''' </summary>
    Dim MouseDownLocX As Integer
    Dim MouseDownLocY As Integer
    ''' <summary>
    ''' Size to return to after a maximize or half-screen snap. It is saved before each of those and
    ''' on load.
    ''' </summary>
    Dim BeforeChangeSizeWidth As Integer
    Dim BeforeChangeSizeHeight As Integer
    ''' <summary>
    ''' One flag shared by the right, bottom and corner grips. The grip that was pressed receives
    ''' the moves, so only its handler resizes.
    ''' </summary>
    Dim Resizing As Boolean
    ''' <summary>
    ''' Tab label last right-clicked. The tab-options items build control names from its Name.
    ''' </summary>
    Public RightClickTab As Label
    Dim borderwidth As Integer
    Dim TitlebarHeight As Integer
    ''' <summary>
    ''' True when the first argument contained "-open". Such a window neither hands its link to
    ''' another process nor polls for handoffs.
    ''' </summary>
    Dim StartedWithOpen As Boolean
    Public ImgToCopy As String
    ' Where the page menu was opened over the image, in the browser's coordinates.
    Public ImgToCopyAt As Point
    ''' <summary>
    ''' Label widened step by step by the SlideInTab timer.
    ''' </summary>
    Public NewTabSlideIn As Label
    Public expandingtab As Boolean
    ''' <summary>
    ''' Tracks only the maximized state set by load, the top-edge snap and double-click. Dragging
    ''' away from full size clears it.
    ''' </summary>
    Dim Maximized As Boolean = False
    ''' <summary>
    ''' Location to return to when a double-click restores. It is saved on load and on double-click,
    ''' not by the snaps.
    ''' </summary>
    Dim OldLocX As Integer
    Dim OldLocY As Integer
    ''' <summary>
    ''' Text that the search menu item sends to the search engine.
    ''' </summary>
    Public SrchText As String
#Region "Titlebar Button"
    Private Sub TitlebarMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Titlebar.MouseDown
        TryingToDragForm = True
        MouseDownLocX = e.X
        MouseDownLocY = e.Y
    End Sub

    Private Sub TitlebarMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Titlebar.MouseUp
        ' Clears the snap highlight that MouseMove may have set. Titlebar_BackColorChanged also
        ' recolours the labels when the colour really changes.
        Titlebar.BackColor = WindowColor
        For Each TitlebarLabel As Label In (From ctrl As Control In Titlebar.Controls Where TypeOf ctrl Is Label)
            TitlebarLabel.BackColor = Titlebar.BackColor
        Next
        If TryingToDragForm Then
            ' A release with the cursor within 2 px of the top maximizes to the working area, in a
            ' corner too. Maximized is set only here and on double-click, not for the half-screen
            ' snaps.
            If Control.MousePosition.Y < 2 Then
                BeforeChangeSizeWidth = Width
                BeforeChangeSizeHeight = Height
                Me.Location = New Point(0, 0)
                RightBorder.Enabled = False
                BottomBorder.Enabled = False
                Me.Size = My.Computer.Screen.WorkingArea.Size
                Maximized = True
            ElseIf Control.MousePosition.X < 3 Then
                BeforeChangeSizeWidth = Width
                BeforeChangeSizeHeight = Height
                Me.Location = New Point(0, 0)
                Me.Width = My.Computer.Screen.WorkingArea.Width / 2
                Me.Height = My.Computer.Screen.WorkingArea.Height
            ElseIf Control.MousePosition.X = My.Computer.Screen.Bounds.Width - 4 Or Control.MousePosition.X = My.Computer.Screen.Bounds.Width - 3 Or Control.MousePosition.X = My.Computer.Screen.Bounds.Width - 2 Or Control.MousePosition.X = My.Computer.Screen.Bounds.Width - 1 Then
                BeforeChangeSizeWidth = Width
                BeforeChangeSizeHeight = Height
                Me.Location = New Point(My.Computer.Screen.WorkingArea.Width / 2, 0)
                Me.Width = My.Computer.Screen.WorkingArea.Width / 2
                Me.Height = My.Computer.Screen.WorkingArea.Height
            End If
        End If
        TryingToDragForm = False
    End Sub

    Private Sub TitlebarMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Titlebar.MouseMove
        If TryingToDragForm = True Then
            ' Pulling a full working-area window restores the saved size. Halving the grab offset
            ' keeps the cursor over the shrunk title bar: grabbed at X 800, it then sits 400 px
            ' from the new left edge.
            If Me.Size = New Size(My.Computer.Screen.WorkingArea.Width, My.Computer.Screen.WorkingArea.Height) Then
                Me.Location = New Point(Control.MousePosition.X - MouseDownLocX + (Width), Control.MousePosition.Y - MouseDownLocY)
                Me.Size = (New Size(BeforeChangeSizeWidth, BeforeChangeSizeHeight))
                MouseDownLocX = MouseDownLocX / 2
                RightBorder.Enabled = True
                BottomBorder.Enabled = True
                Maximized = False
                Math.Round(MouseDownLocX, MidpointRounding.AwayFromZero)
            End If
            ' A window exactly half the working area wide and full height (960 x 1040 on a 1920 x
            ' 1040 area) counts as snapped, and returns to the saved size once dragged.
            If Not Me.Size = New Size(My.Computer.Screen.WorkingArea.Width / 2, My.Computer.Screen.WorkingArea.Height) Then
            Else
                Me.Size = (New Size(BeforeChangeSizeWidth, BeforeChangeSizeHeight))
            End If
            ' Lights the title bar while the cursor is in a zone where releasing it would snap.
            ' The tests mirror those in TitlebarMouseUp.
            If Control.MousePosition.Y < 2 Then
                Titlebar.BackColor = TabSelectedColor
            Else
                If Control.MousePosition.X < 2 Then
                    Titlebar.BackColor = TabSelectedColor
                Else
                    If Control.MousePosition.X = My.Computer.Screen.Bounds.Width - 4 Or Control.MousePosition.X = My.Computer.Screen.Bounds.Width - 3 Or Control.MousePosition.X = My.Computer.Screen.Bounds.Width - 2 Or Control.MousePosition.X = My.Computer.Screen.Bounds.Width - 1 Then
                        Titlebar.BackColor = TabSelectedColor
                    Else
                        Titlebar.BackColor = WindowColor
                    End If
                End If
            End If
            ' Runs on every move, after any restore above, so the window follows the cursor at the
            ' stored offset.
            Me.Location = New Point(Control.MousePosition.X - MouseDownLocX, Control.MousePosition.Y - MouseDownLocY)
        End If
    End Sub
#End Region
#Region "Right Border"
    Private Sub RightBorder_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RightBorder.MouseDown
        Resizing = True
    End Sub

    Private Sub RightBorder_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RightBorder.MouseMove
        If Resizing Then
            ' MousePosition is in screen coordinates, so subtracting the left edge makes the right
            ' edge follow the cursor: a Location.X of 100 with the cursor at 900 gives width 800.
            Me.Size = New Size((MousePosition.X - Me.Location.X), Me.Height)
        End If
    End Sub

    Private Sub RightBorder_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RightBorder.MouseUp
        Resizing = False
    End Sub
#End Region
#Region "Bottom Border"
    Private Sub BottomBorder_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BottomBorder.MouseDown
        Resizing = True
    End Sub

    Private Sub BottomBorder_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BottomBorder.MouseMove
        If Resizing Then
            Me.Size = New Size(Me.Width, (MousePosition.Y - Me.Location.Y))
        End If
    End Sub

    Private Sub BottomBorder_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BottomBorder.MouseUp
        Resizing = False
    End Sub
#End Region
#Region "Resize All"
    Private Sub ResizeAll_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ResizeAll.MouseDown
        Resizing = True
    End Sub
    Private Sub ResizeAll_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ResizeAll.MouseMove
        If Resizing Then
            ' The corner grip sets height then width in two steps, so both edges follow the
            ' cursor.
            Me.Size = New Size(Me.Width, (MousePosition.Y - Me.Location.Y))
            Me.Size = New Size(MousePosition.X - Me.Location.X, Me.Height)
        End If
    End Sub

    Private Sub ResizeAll_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ResizeAll.MouseUp
        Resizing = False
    End Sub
#End Region
#Region "CloseButton"
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' Adds class style bit &H20000 to the parameters the base form uses whenever its
            ' window handle is created.
            Dim CP As CreateParams = MyBase.CreateParams
            CP.ClassStyle = CP.ClassStyle Or &H20000
            Return CP
        End Get
    End Property
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseBtn.Click
        ' Controls.Count - 1 over 2 is the tab count the message reports: 3 controls close at
        ' once, while 5 (two tabs) ask first. Dividing with "/" gives a Double.
        If TabsPanel.Controls.Count > 3 Then
            Dim TabsMessage As String
            ' Later blocks overwrite earlier ones, so the last block whose test matches sets the
            ' text: 69 tabs skip the block for 35 or more, and fewer than 25 get the plain count.
            If (TabsPanel.Controls.Count - 1) / 2 >= 25 Then
                TabsMessage = "You have, umm, hold on, wow" & (TabsPanel.Controls.Count - 1) / 2 & " tabs opened."
            End If
            If (TabsPanel.Controls.Count - 1) / 2 = 69 Then
                TabsMessage = "You have *censored* tabs opened."
            End If
            If (TabsPanel.Controls.Count - 1) / 2 >= 35 And (TabsPanel.Controls.Count - 1) / 2 <> 69 Then
                TabsMessage = "You must be a really busy or bored to have " & (TabsPanel.Controls.Count - 1) / 2 & " tabs opened!!!"
            End If
            If (TabsPanel.Controls.Count - 1) / 2 < 25 Then
                TabsMessage = "You have " & (TabsPanel.Controls.Count - 1) / 2 & " tabs opened"
            End If

            If MsgBox(TabsMessage & " Close tabs and exit Wave?", MsgBoxStyle.YesNo, "Wave") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub
#End Region
#Region "Minimize"
    Private Sub MinimizeBbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinimizeBtn.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
#End Region
#Region "Form_Load"
    Private Sub WaveMainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' CommandLineArgs(0) throws when there are no arguments, and the Catch leaves
            ' StartedWithOpen False. True means this instance was started with "-open" and must
            ' skip the single-instance handoff.
            If My.Application.CommandLineArgs(0).Contains("-open") Then
                StartedWithOpen = True
            End If
        Catch ex As Exception
            StartedWithOpen = False
        End Try
        Try
            ' Seeds alreadyrunning as "no" and an empty tabtoopen when alreadyrunning is not there
            ' yet. Any registry error here is ignored.
            If My.Computer.Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("alreadyrunning") Is Nothing Then
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "alreadyrunning", "no", Microsoft.Win32.RegistryValueKind.String)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "tabtoopen", "", Microsoft.Win32.RegistryValueKind.String)
            End If
        Catch ex As Exception

        End Try
        If Not StartedWithOpen Then
            ' A second process named "Wave" means another window is running. This instance writes
            ' its first argument to tabtoopen, then sets alreadyrunning to "yes" for the running
            ' window's BackgroundWorker to pick up, disposes itself and stops loading. Without an
            ' argument nothing is handed over, and it goes on as a window of its own.
            Dim AllW As Process() = Process.GetProcessesByName("Wave")
            ' The count includes this process, so more than one means another window exists.
            If AllW.Count > 1 Then
                Try
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "tabtoopen", My.Application.CommandLineArgs(0).ToString(), Microsoft.Win32.RegistryValueKind.String)
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "alreadyrunning", "yes", Microsoft.Win32.RegistryValueKind.String)
                    Splash.Hide()
                    Me.Dispose()
                    Exit Sub
                Catch ex As Exception
                End Try
            Else
                ' As the only window, it resets the flag so a stale "yes" is not acted on once its
                ' poller starts.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "alreadyrunning", "no", Microsoft.Win32.RegistryValueKind.String)
            End If
        End If
        Settings.Load()
        ' Mono gives a text box its own menu, which it shows instead of the ContextMenuStrip.
        URL.ContextMenu = Nothing
        ' Load ends maximized to the working area, with the designer size and position kept for
        ' the double-click restore. The border grips are disabled so the full-size window cannot
        ' be resized.
        borderwidth = LeftBorder.Width
        TitlebarHeight = Titlebar.Height
        BeforeChangeSizeWidth = Me.Width
        BeforeChangeSizeHeight = Me.Height
        OldLocX = Location.X
        OldLocY = Location.Y
        Me.Location = New Point(0, 0)
        Me.Width = My.Computer.Screen.WorkingArea.Width
        Me.Height = My.Computer.Screen.WorkingArea.Height
        RightBorder.Enabled = False
        BottomBorder.Enabled = False
        Maximized = True

        ' Set on the default preferences before any tab is opened below.
        Awesomium.Core.WebPreferences.Default.SmoothScrolling = True
        Awesomium.Core.WebPreferences.Default.Plugins = True
        Awesomium.Core.WebPreferences.Default.Javascript = True
        Try
            Dim wb As New Net.WebClient
            ' Only an exact "yes" reply shows the update form, modally, so loading waits until it
            ' closes. Network or other errors skip the check.
            Dim UpdateAnswer As String = wb.DownloadString("http://midenor.example/wave/wave6update/update.txt")
            If UpdateAnswer = "yes" Then
                My.Forms.Update.TopMost = True
                My.Forms.Update.ShowDialog()
            End If
        Catch ex As Exception
        End Try
        Try
            For Each File As String In My.Application.CommandLineArgs
                If File.EndsWith(".url") Then
                    Dim Read As String = My.Computer.FileSystem.ReadAllText(File)
                    Tab.Open(Read.Substring(Read.IndexOf("URL")).Replace("URL=", ""), False, True)
                Else
                    If File.Contains("-open") Then
                        Tab.Open((File.Replace("-open", "")), False, True)
                    Else
                        If File.EndsWith(".html") Or File.EndsWith(".htm") Then
                            Tab.Open(File, False, True)
                        Else
                            Tab.Open(File, False, True)
                        End If
                    End If

                End If
            Next
        Catch ex As Exception

        End Try
        ' One control left means only the add button, so no argument opened a tab and the start
        ' page opens.
        If TabsPanel.Controls.Count = 1 Then
            Tab.Open("http://midenor.example/wave", False, True)
        End If

    End Sub
    Private Sub Titlebar_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Titlebar.BackColorChanged
        ' Keeps the title-bar labels the same colour as the bar, whether a drag highlight or a
        ' theme changed it.
        For Each TitlebarLabel As Label In (From ctrl As Control In Titlebar.Controls Where TypeOf ctrl Is Label)
            TitlebarLabel.BackColor = Titlebar.BackColor
        Next
    End Sub
#End Region
#Region "Form-Resize"

#End Region
    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        ' Cut from the address box, through the clipboard.
        Clipboard.SetText(URL.SelectedText)
        ' Only the selection is removed, wherever else its text appears.
        URL.SelectedText = ""
    End Sub

    Private Sub ToolStripMenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem19.Click
        ' Copy from the address box.
        Clipboard.SetText(URL.SelectedText)
    End Sub

    Private Sub ToolStripMenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem20.Click
        Try
            ' The clipboard's text replaces the selection, or goes in at the caret. Should that fail,
            ' the Catch falls back to a simulated Ctrl+V into the focused box.
            URL.SelectedText = Clipboard.GetText
        Catch ex As Exception
            SendKeys.Send("^V")
        End Try

    End Sub

    Private Sub ToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem21.Click
        ' Select all in the address box.
        URL.SelectAll()
    End Sub

    Private Sub ToolStripMenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem22.Click
        ' Copies the text after "://" (all of it when there is none) up to the first "/". Example:
        ' "http://a.b/c" and "a.b/c" both give "a.b". With no "/", IndexOf returns -1 and Substring throws.
        Dim Address As String = URL.Text.Split({"://"}, 2, StringSplitOptions.None).Last
        Clipboard.SetText(Address.Substring(0, Address.IndexOf("/")))
    End Sub

    Private Sub ToolStripMenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem23.Click
        Clipboard.SetText(URL.Text.Split({"://"}, 2, StringSplitOptions.None).Last)

    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        Dim source As New ViewSource
        ' Shows the selected page's HTML in a new ViewSource window. Each window gets its own
        ' hover handlers on its title-bar labels, because handlers attach per label instance.
        source.RichTextBox1.Text = Tab.SelectedBrowser.HTML
        For Each TitlebarLabel As Label In (From ctrl As Control In source.Titlebar.Controls Where TypeOf ctrl Is Label)
            AddHandler TitlebarLabel.MouseEnter, AddressOf Settings.LabelEnterColor
            AddHandler TitlebarLabel.MouseLeave, AddressOf Settings.LabelLeaveColor
        Next
        source.Show()
        Settings.UpdateTheme(False)
        source.BringToFront()
    End Sub

    Private Sub ReopenLastClosedTabToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ReopenLastClosedTabToolStripMenuItem.Click
        ' Errors, such as no tab having been closed yet, are skipped silently, as in the other
        ' page-menu handlers below.
        On Error Resume Next
        Tab.Open(Tab.LastCloseTabUrl, False, True)
    End Sub
    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        On Error Resume Next
        Tab.SelectedBrowser.Cut()
    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        On Error Resume Next
        Tab.SelectedBrowser.Copy()
    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        On Error Resume Next
        Tab.SelectedBrowser.Paste()
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        On Error Resume Next
        ' Opens the link under the page menu in a new tab by way of the clipboard. The user's text
        ' is saved first and put back afterwards, and CopyLinkAddress must run before the
        ' clipboard is read.
        Dim CurrClip As String = Clipboard.GetText
        Tab.SelectedBrowser.CopyLinkAddress()
        Tab.Open(Clipboard.GetText, False, True)
        Clipboard.SetText(CurrClip)
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        On Error Resume Next
        Tab.SelectedBrowser.CopyLinkAddress()
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem9.Click
        On Error Resume Next
        ' ImgToCopy is set from outside this form, when the page menu is opened over an image.
        Tab.Open(ImgToCopy, False, True)
    End Sub

    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click
        On Error Resume Next
        ' Copy and save both act on the image at the point stored when the menu opened, not at the
        ' current cursor.
        Tab.SelectedBrowser.CopyImageAt(ImgToCopyAt.X, ImgToCopyAt.Y)
    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        On Error Resume Next
        Tab.SelectedBrowser.SaveImageAt(ImgToCopyAt.X, ImgToCopyAt.Y)
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        On Error Resume Next
        Tab.SelectedBrowser.GoForward()
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        On Error Resume Next
        Tab.SelectedBrowser.GoBack()
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' Theme colours are applied on each opening, so a theme change shows the next time the
        ' menu opens.
        ContextMenuStrip1.BackColor = MenuColor
        ContextMenuStrip1.ForeColor = TextColor
    End Sub
#Region "New tab"
    Private Sub SlideInTab_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlideInTab.Tick
        ' Each tick widens the new tab label by 20 and keeps the add button in view. The button
        ' stays disabled until the slide ends, so no second slide starts. The timer stops only at
        ' exactly 129: from 9 it takes six growth ticks, and the seventh stops it.
        expandingtab = True
        AddTab.Enabled = False
        TabsPanel.ScrollControlIntoView(AddTab)
        If (NewTabSlideIn.Width = 129) Then
            expandingtab = False
            AddTab.Enabled = True
            SlideInTab.Stop()
        Else
            NewTabSlideIn.Width = NewTabSlideIn.Width + 20
        End If
    End Sub

    Private Sub AddTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddTab.Click
        ' The new tab opens at whatever text MenuForm.TextBox3 holds.
        Tab.Open(MenuForm.TextBox3.Text, False, True)
    End Sub
#End Region
#Region "Back/Forward"
    Private Sub BackBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackBtn.Click
        On Error Resume Next
        Tab.SelectedBrowser.GoBack()
    End Sub

    Private Sub RefreshBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshBtn.Click
        On Error Resume Next
        Tab.SelectedBrowser.Reload(False)
    End Sub
#End Region
#Region "Tab Options"
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' The tab's browser is the form control named after the tab label plus "Browser", and its
        ' close label in TabsPanel is named plus "Close".
        Dim ControlName As String = RightClickTab.Name & "Browser"
        ' Moves the tab to a new window: a new process gets "-open" followed by the address, then
        ' the tab is closed here. Quotes become %22 so the quoted argument stays intact. That
        ' window skips the handoff because it started with "-open".
        Shell("Wave.exe ""-open" & CType(Me.Controls(ControlName), Awesomium.Windows.Forms.WebControl).Source.ToString.Replace("""", "%22") & """", AppWinStyle.NormalFocus)
        Tab.CloseTab(TabsPanel.Controls(RightClickTab.Name & "Close"), Nothing)
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim ControlName As String = RightClickTab.Name & "Browser"
        ' This item and the next differ only in the Boolean passed to Reload.
        CType(Me.Controls(ControlName), Awesomium.Windows.Forms.WebControl).Reload(False)
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim ControlName As String = RightClickTab.Name & "Browser"
        CType(Me.Controls(ControlName), Awesomium.Windows.Forms.WebControl).Reload(True)
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Dim ControlName As String = RightClickTab.Name & "Browser"
        CType(Me.Controls(ControlName), Awesomium.Windows.Forms.WebControl).GoForward()
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Dim ControlName As String = RightClickTab.Name & "Browser"
        CType(Me.Controls(ControlName), Awesomium.Windows.Forms.WebControl).GoBack()
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        ' Copies the tab label's text.
        Clipboard.SetText(RightClickTab.Text)
    End Sub
#End Region
#Region "Menu buttons"
    Private Sub MenuBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBtn.Click
        MenuForm.TopMost = True
        ' The menu form sits just below the left of the title bar. A second click while it is open
        ' only moves it and keeps it on top.
        MenuForm.Location = New Point(Me.Location.X + 5, Me.Location.Y + 35)
        If MenuForm.Visible = False Then
            MenuForm.Show()
        End If
    End Sub


    Private Sub Titlebar_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Titlebar.DoubleClick
        ' The second MouseUp of a double-click comes after this event. Clearing the flag keeps
        ' that MouseUp from snapping and MouseMove from dragging.
        TryingToDragForm = False
        If Maximized = False Then
            BeforeChangeSizeWidth = Me.Width
            BeforeChangeSizeHeight = Me.Height
            OldLocX = Location.X
            OldLocY = Location.Y
            Me.Location = New Point(0, 0)
            Me.Size = My.Computer.Screen.WorkingArea.Size
            RightBorder.Enabled = False
            BottomBorder.Enabled = False
            Maximized = True
        Else
            ' Returns to the location and size saved on the last double-click or on load. A
            ' half-screen snap does not change them.
            Me.Location = New Point(OldLocX, OldLocY)
            Width = BeforeChangeSizeWidth
            Height = BeforeChangeSizeHeight
            RightBorder.Enabled = True
            BottomBorder.Enabled = True
            Maximized = False
        End If
    End Sub
#End Region
    Public Sub URL_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles URL.KeyDown
        ' Enter only. Suppressing the key press keeps the key from reaching the box after
        ' navigation starts. On Error Resume Next lets navigation go on even if writing the
        ' history file fails.
        If e.KeyCode = Keys.Enter Then
            On Error Resume Next
            e.SuppressKeyPress = True
            ' An absolute address is logged and added to autocomplete only if new, then loaded as
            ' typed.
            If Uri.IsWellFormedUriString(URL.Text, UriKind.Absolute) = True Then
                If URL.AutoCompleteCustomSource.Contains(URL.Text) = False Then
                    My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\his.txt", vbNewLine & URL.Text, True)
                    URL.AutoCompleteCustomSource.Add(URL.Text)
                End If
                Tab.SelectedBrowser.Source = New Uri(URL.Text)
                Exit Sub
            End If
            If Uri.IsWellFormedUriString(URL.Text, UriKind.Relative) = True And URL.Text.Contains(".") Then
                Tab.SelectedBrowser.Source = New Uri("http://" & URL.Text)
                My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\his.txt", vbNewLine & URL.Text, True)
                URL.AutoCompleteCustomSource.Add(URL.Text)
            Else
                My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\his.txt", vbNewLine & URL.Text, True)
                URL.AutoCompleteCustomSource.Add(URL.Text)
                Tab.SelectedBrowser.Source = New Uri(SearchEngine & Uri.EscapeDataString(URL.Text))
            End If
        End If
    End Sub
#Region "Themes/downoads/menubargroup"
    Public Sub ThemesBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThemesBtn.Click
        ' The themes form opens just right of the menu button. Its combo box is reset to the first
        ' item only when it is freshly shown.
        ThemesForm.Location = New Point(Me.Location.X + MenuBtn.Location.X + MenuBtn.Width, Me.Location.Y + 35)
        ThemesForm.TopMost = True
        If ThemesForm.Visible = False Then
            ThemesForm.ComboBox1.SelectedIndex = 0
            ThemesForm.Show()
        End If
    End Sub
    Private Sub PrintBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintBtn.Click
        ' The print request goes through Tab with the selected browser as the sender.
        Tab.PrintRequest(Tab.SelectedBrowser, Nothing)
    End Sub
    Public Sub DownloadsBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadsBtn.Click
        DownloadManager.Location = New Point(Me.Location.X + DownloadsBtn.Location.X, Me.Location.Y + 35)
        DownloadManager.TopMost = True
        If Not DownloadManager.Visible = True Then
            DownloadManager.Show()
        End If
        Dim DownloadingAlready As Boolean
        ' DownloadingAlready ends True as soon as one item is an in-progress entry, so the list stays
        ' while a download runs. An empty list gives False, so the list is rebuilt.
        For Each ListBoxItem As String In DownloadManager.ListBox1.Items
            If ListBoxItem.StartsWith("Currently downloading") Then
                DownloadingAlready = True
                Exit For
            End If
        Next
        If Not DownloadingAlready Then
            DownloadManager.ListBox1.Items.Clear()
            DownloadManager.ListBox2.Items.Clear()
            If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Downloads") Then
                My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Downloads")
            End If
            For Each Files As String In (My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Downloads"))
                DownloadManager.ListBox2.Items.Add(Files)
                ' CreationTime.Date has no time part, so it turns into a date-only string.
                DownloadManager.ListBox1.Items.Add(My.Computer.FileSystem.GetName(Files) & " downloaded on " & My.Computer.FileSystem.GetFileInfo(Files).CreationTime.Date & ControlChars.NewLine)
            Next
            DownloadsBtn.Text = "Downloads"
        End If
    End Sub
#End Region
    Private Sub WaveMainForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Each queued theme file is deleted, and the Theme setting is pointed at the default
            ' theme file. The first failure ends the loop and is ignored.
            For Each item As String In ThemesForm.DeleteQueue.Items
                My.Computer.FileSystem.DeleteFile(item)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "Theme", My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\theme.Default Theme by Midenor.shaniotheme")
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AddPageToFavoritesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddPageToFavoritesToolStripMenuItem.Click
        ' Duplicates are found by exact string match on the page address.
        If MenuForm.LinksList.Items.Contains(Tab.SelectedBrowser.Source.ToString) Then
            MsgBox("This was already added to your favorite links.", MsgBoxStyle.OkOnly, "Added - Wave")
        Else
            MenuForm.LinksList.Items.Add(Tab.SelectedBrowser.Source.ToString)
            ' The StreamWriter overwrites the favourites file with the whole list, one address per
            ' line, including the new one.
            Dim premade As New IO.StreamWriter(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\favorites.midenor")
            For i = 0 To MenuForm.LinksList.Items.Count - 1
                premade.WriteLine(MenuForm.LinksList.Items(i))
            Next
            premade.Close()
            MsgBox("This page has been added to your favorite links. Click on Menu to see it.")
        End If
    End Sub

    Private Sub WaveMainForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Asks once for each in-progress item. A No to any prompt cancels closing, and a later Yes
        ' does not undo it.
        For Each ListBoxItem As String In DownloadManager.ListBox1.Items
            If ListBoxItem.StartsWith("Currently downloading") Then
                If MsgBox("There are downloads in progress, are you sure you want to quit?", MsgBoxStyle.YesNo, "Wave") = MsgBoxResult.No Then
                    e.Cancel = True
                End If
            End If
        Next
    End Sub

    Private Sub MenuBtn_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuBtn.BackColorChanged, ThemesBtn.BackColorChanged, DownloadsBtn.BackColorChanged
        ' While a popup form is open, its button is held at MenuColor, so hover colour changes
        ' cannot override it. Setting the same colour again raises no further event.
        If Me.Visible Then
            If MenuForm.Visible = True Then
                MenuBtn.BackColor = MenuColor
            End If
            If ThemesForm.Visible = True Then
                ThemesBtn.BackColor = MenuColor
            End If
            If DownloadManager.Visible = True Then
                DownloadsBtn.BackColor = MenuColor
            End If
        End If
    End Sub

    Private Sub WaveMainForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Not MenuForm.Visible Then
            ' When activation comes from a click on the button strip, the popup under the cursor
            ' opens. The three buttons are taken to lie side by side from the form's left edge,
            ' each x range excludes its ends, and y must be above Location.Y plus the button
            ' height.
            If Control.MousePosition.X < Location.X + MenuBtn.Width And Control.MousePosition.X > Location.X And Control.MousePosition.Y < Location.Y + MenuBtn.Height Then
                MenuForm.TopMost = True
                MenuForm.Location = New Point(Location.X + 5, Location.Y + 35)
                MenuForm.Show()
            End If
        End If
        If Not ThemesForm.Visible Then
            If Control.MousePosition.X < Location.X + MenuBtn.Width + ThemesBtn.Width And Control.MousePosition.X > Location.X + MenuBtn.Width And Control.MousePosition.Y < Location.Y + MenuBtn.Height Then
                ThemesForm.Location = New Point(Location.X + MenuBtn.Location.X + MenuBtn.Width, Location.Y + 35)
                ThemesForm.TopMost = True
                ThemesForm.ComboBox1.SelectedIndex = 0
                ThemesForm.Show()
            End If
        End If
        If Not DownloadManager.Visible Then
            If Control.MousePosition.X < Location.X + MenuBtn.Width + ThemesBtn.Width + DownloadsBtn.Width And Control.MousePosition.X > Location.X + MenuBtn.Width + ThemesBtn.Width And Control.MousePosition.Y < Location.Y + MenuBtn.Height Then
                DownloadManager.Location = New Point(Location.X + DownloadsBtn.Location.X, Location.Y + 35)
                DownloadManager.TopMost = True
                DownloadManager.Show()
            End If
        End If
    End Sub
    Private Sub URL_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles URL.DoubleClick
        URL.SelectAll()
    End Sub


    ''' <summary>
    ''' A full working-area window moved away from (0,0) shrinks to MinimumSize plus 20
    ''' (546 x 417).
    ''' </summary>
    Private Sub WaveMainForm_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Move
        ' Any move off (0,0) while the window fills the working area shrinks it. This is why snaps
        ' and load set the location before the size.
        If Not Me.Location = New Point(0, 0) Then
            If Me.Size = My.Computer.Screen.WorkingArea.Size Then
                Me.Width = Me.MinimumSize.Width + 20
                Me.Height = Me.MinimumSize.Height + 20
            End If
        End If
    End Sub
    Dim DoneSliding As Boolean

    Private Sub SearchForToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchForToolStripMenuItem.Click
        ' SrchText is set outside this form, with the text the search item refers to.
        Tab.Open(SearchEngine & Uri.EscapeDataString(SrchText), False, True)
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs on a worker thread. The link is passed to the UI through ReportProgress because
        ' Tab.Open touches controls. Resetting the flag to "no" makes each handoff open once.
        ' GetValue opens the key and closes it again on each pass.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Midenor\Wave", "alreadyrunning", Nothing) = "yes" Then
            urlto = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Midenor\Wave", "tabtoopen", Nothing)
            opentab = True
            BackgroundWorker1.ReportProgress(1)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "alreadyrunning", "no", Microsoft.Win32.RegistryValueKind.String)
        End If
    End Sub
    Dim opentab As Boolean
    Dim urlto As String
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Restarts the worker as soon as it finishes, so the registry is polled in a loop for the
        ' life of the window.
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub WaveMainForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Widens every tab label, but not close labels, to at least 129. The add button is set to
        ' 57 on each pass.
        For Each Label As Label In (From ctrl As Control In TabsPanel.Controls Where TypeOf ctrl Is Label)
            If Not Label.Name.Contains("Close") Then
                If Label.Width < 129 Then
                    Label.Width = 129
                End If
            End If
            AddTab.Width = 57
        Next
        ' Only a window that may receive handoffs starts polling.
        If Not StartedWithOpen Then
            BackgroundWorker1.RunWorkerAsync()
        End If

    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' Runs on the UI thread with urlto read by DoWork. The link goes through the same dispatch
        ' as the command-line arguments in WaveMainForm_Load.
        If opentab Then
            If urlto.EndsWith(".url") Then
                Dim Read As String = My.Computer.FileSystem.ReadAllText(urlto)
                Tab.Open(Read.Substring(Read.IndexOf("URL")).Replace("URL=", ""), False, True)
            Else
                If urlto.Contains("-open") Then
                    Tab.Open((urlto.Replace("-open", "")), False, True)
                Else
                    If urlto.EndsWith(".html") Or urlto.EndsWith(".htm") Then
                        Tab.Open(urlto, False, True)
                    Else
                        Tab.Open(urlto, False, True)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub Titlebar_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Titlebar.DragEnter
        ' Only files are taken, as the drop opens each one in a tab.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub Titlebar_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Titlebar.DragDrop
        ' Each dropped file path opens in its own tab. The labels are then widened as in
        ' WaveMainForm_Shown, so new tabs match the rest.
        For Each file In e.Data.GetData(DataFormats.FileDrop)
            Tab.Open(file, False, True)
        Next
        For Each Label As Label In (From ctrl As Control In TabsPanel.Controls Where TypeOf ctrl Is Label)
            If Not Label.Name.Contains("Close") Then
                If Label.Width < 129 Then
                    Label.Width = 129
                End If
            End If
            AddTab.Width = 57
        Next
    End Sub
End Class
