' Loads and applies the browser's per-user settings at startup. It makes sure the app's registry
' key exists at the expected version, seeding defaults, folders and a temp theme file when it
' doesn't, and then reads the search engine, homepage and theme path from it. The theme file
' supplies six colours kept in module fields, and UpdateTheme paints the main, menu, themes,
' download, popup and source forms from those fields. The label event handlers and MyRenderer read
' the same fields to give hover, press and leave feedback and to colour context menus, so Load has
' to run before the fields hold anything but empty colours.
Imports Microsoft.Win32

Module Settings

    ''' <summary>
    ''' These six colour fields are shared state for every painting routine and handler in the
    ''' module; UpdateTheme fills them from the theme file unless it is called with True, in which
    ''' case it paints with whatever they already hold.
    ''' </summary>
    Public HoverColor As Color
    Public TextColor As Color
    Public WindowColor As Color
    Public MenuColor As Color
    Public TabColor As Color
    ''' <summary>
    ''' Declared without a type, so it is an Object; UpdateTheme stores the theme file's first line
    ''' in it.
    ''' </summary>
    Public ThemeName
    Public TabSelectedColor As Color
    ''' <summary>
    ''' Holds a URL prefix that a search query is appended to; it stays Nothing when the stored
    ''' engine name matches none of the four names Load checks.
    ''' </summary>
    Public SearchEngine As String
    ''' <summary>
    ''' Path of the theme file most recently read from the registry by UpdateTheme.
    ''' </summary>
    Dim ThemeLoc As String

    ''' <summary>
    ''' The order matters: the key is validated or rebuilt first, theme files are ensured before
    ''' UpdateTheme reads one, and handlers and renderers are attached only after the colours exist.
    ''' </summary>
    Public Sub Load()
        ' With On Error Resume Next, any failing statement is skipped and execution carries on, so
        ' a missing file or key does not stop the rest of loading.
        On Error Resume Next
        'below, confirming data
        If My.Computer.Registry.CurrentUser.OpenSubKey("Midenor\Wave") Is Nothing Then
            ' Deleting a key that does not exist raises an error, which the error mode above
            ' skips, so creation still happens.
            My.Computer.Registry.CurrentUser.DeleteSubKey("Midenor\Wave")
            My.Computer.Registry.CurrentUser.CreateSubKey("Midenor\Wave")
            ' Version "6" is the marker tested just below; a key written here passes that test and
            ' is not rebuilt again.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "Version", "6")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "Homepage", "http://google.com")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "SearchEngine", "Google")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "Theme", My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Wave\Themes\theme.Midenor.Default Theme.shaniotheme")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "TabsScrollSpeed", "1", RegistryValueKind.String)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "TabsFastScrollSpeed", "10", RegistryValueKind.String)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "ConfirmedEmail", "no", RegistryValueKind.String)
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Wave\Themes\Temp")
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Downloads")
            ' The source is temp.midenor in Wave's own folder, whatever the working directory.
            My.Computer.FileSystem.CopyFile(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "temp.midenor"), My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Wave\Themes\Temp\temp.midenor")
        End If
        ' Any key whose Version is not "6" is deleted and rewritten with defaults, so homepage,
        ' search engine and theme are all reset. For example, a stored "5" compares unequal to "6"
        ' and triggers the reset.
        If My.Computer.Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("Version") <> "6" Then
            My.Computer.Registry.CurrentUser.DeleteSubKey("Midenor\Wave")
            My.Computer.Registry.CurrentUser.CreateSubKey("Midenor\Wave")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "Version", "6")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "Homepage", "http://google.com")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "SearchEngine", "Google")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "Theme", My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Wave\Themes\theme.Default Theme by Midenor.shaniotheme")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "TabsScrollSpeed", "1", RegistryValueKind.String)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "TabsFastScrollSpeed", "10", RegistryValueKind.String)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "ConfirmedEmail", "no", RegistryValueKind.String)
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Wave\Themes\Temp")
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Downloads")
            My.Computer.FileSystem.CopyFile(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "temp.midenor"), My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Wave\Themes\Temp\temp.midenor")
        End If
        ' Runs on every start, after the key checks that may delete the key, so "loc" always holds
        ' Wave's own folder.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "loc", AppDomain.CurrentDomain.BaseDirectory, Microsoft.Win32.RegistryValueKind.String)

        ' Maps the stored engine name to its query prefix. For example, "Bing" makes SearchEngine
        ' the Bing search URL ending in "q=", to which the typed text is added.
        If My.Computer.Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("SearchEngine") = "Google" Then
            SearchEngine = "https://www.google.com/#q="
        End If
        If My.Computer.Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("SearchEngine") = "Bing" Then
            SearchEngine = "http://www.bing.com/search?q="
        End If
        If My.Computer.Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("SearchEngine") = "Yahoo" Then
            SearchEngine = "https://search.yahoo.com/search;_ylt=ArWPn9Y_bxdCBgPkVJNNkSibvZx4?p="
        End If
        If My.Computer.Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("SearchEngine") = "AOL" Then
            SearchEngine = "http://search.aol.com/aol/search?enabled_terms=&s_it=comsearch&q="
        End If
        ' The stored homepage is shown in the menu's text box, where it can be edited.
        MenuForm.TextBox3.Text = My.Computer.Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("Homepage")

        ' Recreates the default theme file from the text held in RichTextBox2 when it is missing,
        ' so there is always a theme on disk to fall back to.
        If Not My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "/Midenor Programs/Wave/Themes/theme.Default Theme By Midenor.shaniotheme") Then
            My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "/Midenor Programs/Wave/Themes/theme.Default Theme By Midenor.shaniotheme", WaveMainForm.RichTextBox2.Text, False)
        End If
        ' A registry theme path that points at a missing file is reset to the default file ensured
        ' above, so the read in UpdateTheme finds a file.
        If Not My.Computer.FileSystem.FileExists(My.Computer.Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("Theme")) Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "Theme", My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Wave\Themes\theme.Default Theme by Midenor.shaniotheme")
        End If
        UpdateTheme()
        On Error Resume Next
        UpdateTheme()
        'Why update the theme twice!! Why can't a ListBox update its ForeColor the fist time!
        For Each Panel As Panel In WaveMainForm.Controls.OfType(Of Panel)()
            For Each Label As Label In Panel.Controls.OfType(Of Label)()
                AddHandler Label.MouseEnter, AddressOf LabelEnterColor
                AddHandler Label.MouseLeave, AddressOf LabelLeaveColor
                AddHandler Label.MouseDown, AddressOf LabelMouseDown
                AddHandler Label.MouseUp, AddressOf LabelMouseUp
            Next
        Next
        ' AddTab gets the same four handlers explicitly.
        AddHandler WaveMainForm.AddTab.MouseEnter, AddressOf LabelEnterColor
        AddHandler WaveMainForm.AddTab.MouseLeave, AddressOf LabelLeaveColor
        AddHandler WaveMainForm.AddTab.MouseDown, AddressOf LabelMouseDown
        AddHandler WaveMainForm.AddTab.MouseUp, AddressOf LabelMouseUp

        ' Each of the three context menus gets its own renderer, which paints its items in the
        ' theme colours.
        WaveMainForm.ContextMenuStrip1.Renderer = New MyRenderer
        WaveMainForm.TabOptions.Renderer = New MyRenderer
        WaveMainForm.URLRightClick.Renderer = New MyRenderer
        ' Both lists are cleared before refilling so a second Load does not duplicate entries.
        DownloadManager.ListBox1.Items.Clear()
        DownloadManager.ListBox2.Items.Clear()

        ' For each downloaded file, ListBox2 keeps the full path and ListBox1 a display line at
        ' the same index, so an index picks the same file in both. A file "a.zip" shows as "a.zip
        ' downloaded on" followed by its creation date.
        For Each File In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Downloads")
            DownloadManager.ListBox2.Items.Add(File)
            DownloadManager.ListBox1.Items.Add(My.Computer.FileSystem.GetName(File) + " downloaded on " + My.Computer.FileSystem.GetFileInfo(File).CreationTime.Date + vbCrLf)
        Next

        ' Showing and then hiding each form creates its window now, with centring applied, so
        ' later Show calls reuse an existing window.
        MenuForm.StartPosition = FormStartPosition.CenterScreen
        MenuForm.Show()
        MenuForm.Hide()
        DownloadManager.StartPosition = FormStartPosition.CenterScreen
        DownloadManager.Show()
        DownloadManager.Hide()
        ThemesForm.StartPosition = FormStartPosition.CenterScreen
        ThemesForm.Show()
        ThemesForm.Hide()

        ' Each line of his.txt becomes an address-bar suggestion; if the file cannot be read, the
        ' error is skipped and no history is added.
        WaveMainForm.URL.AutoCompleteSource = AutoCompleteSource.CustomSource
        WaveMainForm.URL.AutoCompleteCustomSource.AddRange(System.IO.File.ReadAllLines(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Wave\his.txt"))

        ' Selects the combo box entry by finding the engine's name inside the chosen prefix, so
        ' the menu shows the engine in use.
        If SearchEngine.Contains("google") Then
            MenuForm.ComboBox1.SelectedItem = "Google"
        End If
        If SearchEngine.Contains("aol") Then
            MenuForm.ComboBox1.SelectedItem = "AOL"
        End If
        If SearchEngine.Contains("yahoo") Then
            MenuForm.ComboBox1.SelectedItem = "Yahoo"
        End If
        If SearchEngine.Contains("bing") Then
            MenuForm.ComboBox1.SelectedItem = "Bing"
        End If

        ' favorites.midenor holds one link per line, and each line becomes one LinksList entry.
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Wave\favorites.midenor") Then
            Dim FavoriteLinks As String() = System.IO.File.ReadAllLines(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Wave\favorites.midenor")
            MenuForm.LinksList.Items.Clear()
            MenuForm.LinksList.Items.AddRange(FavoriteLinks)
        Else
            ' With no favourites file, the folder and an empty file are created, and then whatever
            ' LinksList already holds is written into it.
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Wave")
            System.IO.File.Create(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Wave\favorites.midenor").Close()

            ' The writer overwrites the empty file just created, one item per line.
            Dim strm As New System.IO.StreamWriter(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Wave\favorites.midenor")
            For i = 0 To MenuForm.LinksList.Items.Count - 1
                strm.WriteLine(MenuForm.LinksList.Items(i))
            Next
            strm.Close()
        End If
        ' Every favourite, whether loaded or just written, is also offered as an address-bar
        ' suggestion.
        For Each link In MenuForm.LinksList.Items
            WaveMainForm.URL.AutoCompleteCustomSource.Add(link)
        Next

    End Sub

    ''' <summary>
    ''' Recolours every label in the tab strip and gives AddTab the strip's own background so it
    ''' blends in.
    ''' </summary>
    Public Sub UpdateTabs()
        For Each Label As Label In WaveMainForm.TabsPanel.Controls.OfType(Of Label)()
            Label.BackColor = TabColor
            Label.ForeColor = TextColor
        Next

        For Each Label As Label In WaveMainForm.TabsPanel.Controls.OfType(Of Label)()
            Label.BackColor = TabColor
            Label.ForeColor = TextColor
        Next
        WaveMainForm.AddTab.BackColor = WaveMainForm.TabsPanel.BackColor
    End Sub

    ''' <summary>
    ''' Declared with a Label parameter and hooked up to MouseEnter, so the sender is the hovered
    ''' label.
    ''' </summary>
    Public Sub LabelEnterColor(ByVal sender As Label, ByVal e As EventArgs)
        sender.BackColor = HoverColor
    End Sub

    ''' <summary>
    ''' Restores a label's resting colour when the cursor leaves. Back and Refresh sit on the
    ''' toolbar painted TabSelectedColor, so they return to that colour. MenuBtn and ThemesBtn keep
    ''' MenuColor while their form is open, so they look joined to it. Labels inside MenuPanel or
    ''' Panel16 return to MenuColor, their panel's colour. For example, leaving ThemesBtn while
    ''' ThemesForm is hidden ends on WindowColor.
    ''' </summary>
    Public Sub LabelLeaveColor(ByVal sender As Label, ByVal e As EventArgs)
        On Error Resume Next
        If sender Is WaveMainForm.BackBtn Or sender Is WaveMainForm.RefreshBtn Then
            sender.BackColor = TabSelectedColor
        Else
            If sender Is WaveMainForm.MenuBtn Then
                If MenuForm.Visible Then
                    sender.BackColor = MenuColor
                Else
                    sender.BackColor = WindowColor
                End If
            Else
                sender.BackColor = WindowColor
            End If
            ' Checked after the general branch, so it overrides the WindowColor set just above.
            If sender Is WaveMainForm.ThemesBtn Then
                If ThemesForm.Visible Then
                    sender.BackColor = MenuColor
                Else
                    sender.BackColor = WindowColor
                End If
            End If
            If sender.Parent Is MenuForm.MenuPanel Then
                sender.BackColor = MenuColor
            End If
            If sender.Parent Is ThemesForm.Panel16 Then
                sender.BackColor = MenuColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' A pressed label shows TabSelectedColor; on release it goes back to the hover colour because
    ''' the cursor is still over it.
    ''' </summary>
    Public Sub LabelMouseDown(ByVal sender As Label, ByVal e As EventArgs)
        sender.BackColor = TabSelectedColor
    End Sub

    Public Sub LabelMouseUp(ByVal sender As Label, ByVal e As EventArgs)
        sender.BackColor = HoverColor
    End Sub

    Public Sub CloseLabelEnterColor(ByVal sender As Label, ByVal e As EventArgs)
        sender.BackColor = HoverColor
    End Sub

    ''' <summary>
    ''' A tab's close label is named after its tab plus "Close". For example, with tab "Tab3"
    ''' selected, "Tab3Close" keeps TabSelectedColor on leave, while every other close label returns
    ''' to TabColor.
    ''' </summary>
    Public Sub CloseLabelLeaveColor(ByVal sender As Label, ByVal e As EventArgs)
        On Error Resume Next
        If sender.Name = Tab.SelectedTab.Name + "Close" Then
            sender.BackColor = TabSelectedColor
        Else
            sender.BackColor = TabColor
        End If
    End Sub

    Public Sub CloseLabelMouseDown(ByVal sender As Label, ByVal e As EventArgs)
        sender.BackColor = TabSelectedColor
    End Sub

    Public Sub CloseLabelMouseUp(ByVal sender As Label, ByVal e As EventArgs)
        sender.BackColor = HoverColor
    End Sub
    ''' <summary>
    ''' With SkipThemeFromRegistry left False, the colours are read from the theme file first;
    ''' passing True repaints every form from the current fields without reading any file.
    ''' </summary>
    Public Sub UpdateTheme(Optional ByVal SkipThemeFromRegistry As Boolean = False)
        On Error Resume Next
        ' The preview swatches are set from the fields as they stand when this runs.
        ThemesForm.WinColorPreview.BackColor = WindowColor
        ThemesForm.ChangeSelColorPreview.BackColor = TabSelectedColor
        ThemesForm.HoverColorPreview.BackColor = HoverColor
        ThemesForm.MenuColorPreview.BackColor = MenuColor
        ThemesForm.TabColorPreview.BackColor = TabColor
        ThemesForm.TextcolorPreview.BackColor = TextColor
        ThemesForm.TextBox1.BackColor = MenuColor


        If SkipThemeFromRegistry = False Then
            ThemeLoc = My.Computer.Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("Theme")


            ' The theme file is read by position, not by tag: line one is the name, then
            ' WindowColor, TextColor, MenuColor, HoverColor, TabColor and SelTabColor lines. Each
            ' tag is stripped and the rest is parsed as an HTML colour, so "<TabColor>#336699"
            ' yields #336699.
            Dim objReader As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(ThemeLoc)
            ThemeName = objReader.ReadLine().ToString
            WindowColor = ColorTranslator.FromHtml(objReader.ReadLine().ToString.Replace("<WindowColor>", ""))
            TextColor = ColorTranslator.FromHtml(objReader.ReadLine().ToString.Replace("<TextColor>", ""))
            MenuColor = ColorTranslator.FromHtml(objReader.ReadLine().ToString.Replace("<MenuColor>", ""))
            HoverColor = ColorTranslator.FromHtml(objReader.ReadLine().ToString.Replace("<HoverColor>", ""))
            TabColor = ColorTranslator.FromHtml(objReader.ReadLine().ToString.Replace("<TabColor>", ""))
            TabSelectedColor = ColorTranslator.FromHtml(objReader.ReadLine().ToString.Replace("<SelTabColor>", ""))
            objReader.Close()
        End If
        ' The main form's top-level panels take the window colour, and their labels take the text
        ' colour.
        For Each Panel As Panel In WaveMainForm.Controls.OfType(Of Panel)()
            For Each Label As Label In Panel.Controls.OfType(Of Label)()
                Label.ForeColor = TextColor
            Next
            Panel.BackColor = WindowColor
        Next
        ' The address bar, the toolbar and the toolbar's labels all use TabSelectedColor, which is
        ' the colour LabelLeaveColor restores for Back and Refresh.
        WaveMainForm.URL.BackColor = TabSelectedColor
        WaveMainForm.URL.ForeColor = TextColor
        WaveMainForm.Toolbar.BackColor = TabSelectedColor
        For Each Label As Label In WaveMainForm.Toolbar.Controls.OfType(Of Label)
            Label.BackColor = TabSelectedColor
        Next
        WaveMainForm.Toolbar.BackColor = TabSelectedColor
        WaveMainForm.URL.BackColor = TabSelectedColor
        ' Passes the selected tab to Tab.TabClick as if it had been clicked, after the new colours
        ' are in place.
        Tab.TabClick(Tab.SelectedTab, Nothing)

        '------------

        If ThemesForm.Visible Then
            ' Matches LabelLeaveColor: the themes button shows MenuColor only while ThemesForm is
            ' visible.
            WaveMainForm.ThemesBtn.BackColor = MenuColor
        Else
            WaveMainForm.ThemesBtn.BackColor = WindowColor
        End If

        WaveMainForm.BtmUrl.BackColor = TextColor

        ' Themes form labels two and three panel levels deep get the hover handler, a leave
        ' handler that restores MenuColor, and the menu colours.
        For Each Panel As Panel In ThemesForm.Controls.OfType(Of Panel)()
            For Each CtrlPanel As Panel In Panel.Controls.OfType(Of Panel)()
                For Each Label As Label In CtrlPanel.Controls.OfType(Of Label)()
                    AddHandler Label.MouseEnter, AddressOf LabelEnterColor
                    AddHandler Label.MouseLeave, AddressOf Settings.ThemesFormLabelleave
                    Label.ForeColor = TextColor
                    Label.BackColor = MenuColor
                Next
                For Each Ctrlpanel2 As Panel In CtrlPanel.Controls.OfType(Of Panel)()
                    For Each Label As Label In Ctrlpanel2.Controls.OfType(Of Label)()
                        AddHandler Label.MouseEnter, AddressOf LabelEnterColor
                        AddHandler Label.MouseLeave, AddressOf Settings.ThemesFormLabelleave
                        Label.ForeColor = TextColor
                        Label.BackColor = MenuColor
                    Next
                Next
            Next
            Panel.BackColor = MenuColor
        Next
        ThemesForm.BackColor = MenuColor
        ThemesForm.ListBox1.BackColor = MenuColor
        ThemesForm.ListBox1.ForeColor = TextColor
        ThemesForm.TextBox1.BackColor = MenuColor
        ThemesForm.TextBox1.ForeColor = TextColor
        ThemesForm.StatusLabelBottom.ForeColor = TextColor
        ThemesForm.RefreshBtn.ForeColor = TextColor

        '---------------

        For Each Panel As Panel In MenuForm.Controls.OfType(Of Panel)()
            ' Menu form labels get the full hover and press handlers along with the menu colours.
            For Each Label As Label In Panel.Controls.OfType(Of Label)()
                AddHandler Label.MouseEnter, AddressOf LabelEnterColor
                AddHandler Label.MouseLeave, AddressOf LabelLeaveColor
                AddHandler Label.MouseDown, AddressOf LabelMouseDown
                AddHandler Label.MouseUp, AddressOf LabelMouseUp
                Label.ForeColor = TextColor
                Label.BackColor = MenuColor
            Next
            Panel.BackColor = MenuColor
            Panel.BackColor = MenuColor
        Next
        MenuForm.Label7.ForeColor = TextColor
        MenuForm.BackColor = MenuColor
        MenuForm.LinksList.BackColor = MenuColor
        MenuForm.LinksList.ForeColor = TextColor
        MenuForm.TextBox3.ForeColor = TextColor
        MenuForm.TextBox3.BackColor = MenuColor
        ' MenuBtn is reset to WindowColor here whether or not the menu is open.
        WaveMainForm.MenuBtn.BackColor = WindowColor

        '-----------------

        For Each Panel As Panel In DownloadManager.Controls.OfType(Of Panel)()
            ' Download manager labels and panels use the menu colours, the same as the menu form.
            For Each downloadLabel As Label In Panel.Controls.OfType(Of Label)()
                downloadLabel.ForeColor = TextColor
                downloadLabel.BackColor = MenuColor
            Next
            Panel.BackColor = MenuColor
        Next
        DownloadManager.ListBox1.BackColor = MenuColor
        DownloadManager.BackColor = MenuColor
        DownloadManager.ListBox1.ForeColor = TextColor


        ' Only popup windows open at this moment are repainted; popups opened later are not
        ' touched here.
        For Each Form As PopupWindow In My.Application.OpenForms.OfType(Of PopupWindow)()
            For Each Panel As Panel In Form.Controls.OfType(Of Panel)()
                For Each Label As Label In Panel.Controls.OfType(Of Label)()
                    AddHandler Label.MouseEnter, AddressOf LabelEnterColor
                    AddHandler Label.MouseLeave, AddressOf LabelLeaveColor
                    Label.ForeColor = TextColor
                    Label.BackColor = MenuColor
                Next
                Panel.BackColor = WindowColor
            Next
            Form.TextBox1.BackColor = WindowColor
            Form.TextBox1.ForeColor = TextColor

        Next
        ' Source-view labels take WindowColor, unlike popup labels, which take MenuColor.
        For Each Form As ViewSource In My.Application.OpenForms.OfType(Of ViewSource)()
            For Each Panel As Panel In Form.Controls.OfType(Of Panel)()
                For Each Label As Label In Panel.Controls.OfType(Of Label)()
                    AddHandler Label.MouseEnter, AddressOf LabelEnterColor
                    AddHandler Label.MouseLeave, AddressOf LabelLeaveColor
                    Label.ForeColor = TextColor
                    Label.BackColor = WindowColor
                Next
                Panel.BackColor = WindowColor
            Next
        Next
    End Sub

    ''' <summary>
    ''' The sender is an Object, so setting BackColor is resolved at run time on whatever control
    ''' raised the event.
    ''' </summary>
    Private Sub ThemesFormLabelleave(sender As Object, e As EventArgs)
        sender.BackColor = MenuColor
    End Sub
    ''' <summary>
    ''' Paints each menu item's background in HoverColor when it is selected and in MenuColor
    ''' otherwise. It also sets the three menus' colours every time an item is drawn, so a theme
    ''' change shows the next time any item is painted.
    ''' </summary>
    Public Class MyRenderer
        Inherits ToolStripProfessionalRenderer
        Protected Overrides Sub OnRenderMenuItemBackground(e As ToolStripItemRenderEventArgs)
            Try

                WaveMainForm.ContextMenuStrip1.BackColor = MenuColor
                WaveMainForm.ContextMenuStrip1.ForeColor = TextColor
                WaveMainForm.TabOptions.BackColor = MenuColor
                WaveMainForm.TabOptions.ForeColor = TextColor
                WaveMainForm.URLRightClick.BackColor = MenuColor
                WaveMainForm.URLRightClick.ForeColor = TextColor

                ' The rectangle starts at the item's own origin because the item background is
                ' drawn in the item's coordinates, so it covers the whole item.
                Dim rc As New Rectangle(Point.Empty, e.Item.Size)
                ' IIf evaluates both colours and returns an Object, which is converted back to a
                ' Color here.
                Dim c As Color = IIf(e.Item.Selected, HoverColor, MenuColor)
                Using cBrush As New SolidBrush(c)
                    e.Graphics.FillRectangle(cBrush, rc)
                End Using
            Catch ex As Exception

            End Try
        End Sub

    End Class
End Module
