''' <summary>
''' The menu is a popup attached to the main form; it hides when it loses focus and colors the main
''' form's menu button to show whether it is open. The home page and search engine set here are
''' written to the current user's registry key, and the engine choice also sets the shared
''' SearchEngine prefix. Favorites are rewritten to a file in Documents after each deletion, and
''' double-clicking one navigates through the main form's address box. Zoom, forward, open and save
''' act on Tab.SelectedBrowser, and the window class gets a drop shadow.
''' </summary>
Public Class MenuForm
    ''' <summary>
    ''' Counts only this menu's zoom clicks, in steps of 20; the clamps below keep it from -60 to
    ''' 280, and it is never read back from the browser.
    ''' </summary>
    Dim ZoomPercent As Integer = 100
    Private Sub MenuForm_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Hiding rather than closing keeps the form's controls and ZoomPercent for the next time
        ' the menu is shown.
        Me.Hide()
        WaveMainForm.MenuBtn.BackColor = WindowColor
    End Sub

    ''' <summary>
    ''' Stores the home page whenever the user changes it, by a key or a paste, so the last key typed
    ''' is kept too; TextBox3_KeyDown stores it before each key. The designer's text set when the menu
    ''' is created, and the stored home page that Load puts in, leave Modified False and are not
    ''' written back. Mono marks a paste Modified only after its TextChanged, hence ModifiedChanged.
    ''' </summary>
    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged, TextBox3.ModifiedChanged
        If TextBox3.Modified Then My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "Homepage", TextBox3.Text)
    End Sub

    Private Sub ComboBox1_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedValueChanged
        ' Strips the item's label so only the engine name is stored, e.g. "Search engine: Bing"
        ' becomes "Bing". The stored value is then read back and matched, and a name that matches
        ' none of the four leaves SearchEngine as it was.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "SearchEngine", ComboBox1.SelectedItem.ToString.Replace("Search engine: ", ""))
        ' Comparing the Object from GetValue with a String relies on late binding; it is a string
        ' only because the line above just wrote one.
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
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        ' A cancelled dialog opens nothing.
        If OpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Tab.Open(OpenFile.FileName, False, True)
        End If
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        ' A cancelled save is skipped; a missing browser or a failed write is reported.
        On Error Resume Next
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The selected browser's HTML overwrites any existing file, since append is False.
            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, Tab.SelectedBrowser.HTML, False)
            If Err.Number <> 0 Then MsgBox("Wave couldn't save the webpage.", , "Wave")
        End If
    End Sub

    Private Sub TextBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox3.KeyDown
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "Homepage", TextBox3.Text)
    End Sub

    ''' <summary>
    ''' Same work as the SelectedValueChanged handler; a selection change raises both events, so the
    ''' same value is stored twice with the same result.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "SearchEngine", ComboBox1.SelectedItem.ToString.Replace("Search engine: ", ""))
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
    End Sub

    Private Sub LinksList_DoubleClick(sender As Object, e As EventArgs) Handles LinksList.DoubleClick
        ' A double-click with nothing selected does nothing.
        If LinksList.SelectedItem Is Nothing Then Exit Sub
        Dim url As String = LinksList.SelectedItem.ToString
        WaveMainForm.URL.Text = url
        ' Focus comes before SendKeys because the Enter keystroke goes to whichever control has
        ' focus, so the address box's own Enter handling does the navigation.
        WaveMainForm.URL.Focus()
        SendKeys.Send("{Enter}")

    End Sub

    Private Sub DeleteLink_Click(sender As Object, e As EventArgs) Handles DeleteLink.Click
        LinksList.Items.Remove(LinksList.SelectedItem)
        Try
            ' The whole file is rebuilt from the list, one entry per line, so the list's current
            ' contents replace what was saved.
            Using fileWriter As New IO.StreamWriter(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\favorites.midenor")
                Dim i As Integer

                For i = 0 To LinksList.Items.Count - 1
                    fileWriter.WriteLine(LinksList.Items(i))
                Next
                fileWriter.Close()
            End Using
        Catch ex As Exception
            ' Any failure, such as a missing folder, is reported, but the entry stays removed from
            ' the list until the file is read again.
            MsgBox("Wave couldn't save your favorite links.", , "Wave")
        End Try
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' Win32 CS_DROPSHADOW class style; OR-ing it keeps the base class styles.
            Const CS_DropSHADOW As Integer = &H20000
            Dim ob As CreateParams = MyBase.CreateParams
            ob.ClassStyle = ob.ClassStyle Or CS_DropSHADOW
            Return ob
        End Get
    End Property

    Private Sub ZoomIn_Click(sender As Object, e As EventArgs) Handles ZoomIn.Click
        ' From 260 this step gives 280, and a further click is refused, so 280 is the highest
        ' value shown.
        If ZoomPercent < 280 Then
            ZoomPercent = ZoomPercent + 20
            Label4.Text = ZoomPercent & "%"
            Tab.SelectedBrowser.ZoomIn()
        End If
    End Sub

    Private Sub ZoomOut_Click(sender As Object, e As EventArgs) Handles ZoomOut.Click
        ' From -40 this step gives -60, and a further click is refused.
        If ZoomPercent > -60 Then
            ZoomPercent = ZoomPercent - 20
            Label4.Text = ZoomPercent & "%"
            Tab.SelectedBrowser.ZoomOut()
        End If
    End Sub

    Private Sub Label8_Click_1(sender As Object, e As EventArgs) Handles Label8.Click
        ' Any error GoForward raises is ignored, so the click then simply does nothing.
        On Error Resume Next
        Tab.SelectedBrowser.GoForward()
    End Sub

    Private Sub DeleteHistory_Click(sender As Object, e As EventArgs) Handles DeleteHistory.Click
        ' The history file is reset to a single about:blank entry, not deleted.
        My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\his.txt", "about:blank", False)
        WaveMainForm.URL.AutoCompleteCustomSource.Clear()
        ' Asks Windows' Internet Options to clear its browsing history, with flag 1 selecting
        ' history.
        System.Diagnostics.Process.Start("rundll32.exe", "InetCpl.cpl,ClearMyTracksByProcess 1")
    End Sub

    Private Sub NonButtonLabel_BackColorChanged(sender As Object, e As EventArgs) Handles Label4.BackColorChanged, Label5.BackColorChanged, Label6.BackColorChanged, Label7.BackColorChanged
        ' A change to any of the four labels sets all four back to MenuColor. Setting a color
        ' equal to the current one raises no further event, which ends the chain.
        Label7.BackColor = MenuColor
        Label6.BackColor = MenuColor
        Label5.BackColor = MenuColor
        Label4.BackColor = MenuColor
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        Splash.Show()
        Splash.BringToFront()
        ' The splash screen is reused here with two of its labels shown.
        Splash.Label3.Show()
        Splash.Label1.Show()
    End Sub

    Private Sub LinksList_KeyDown(sender As Object, e As KeyEventArgs) Handles LinksList.KeyDown
        ' The Delete key does what the Delete button does.
        If e.KeyCode = Keys.Delete Then DeleteLink_Click(DeleteLink, EventArgs.Empty)
    End Sub

    Private Sub MenuForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        WaveMainForm.MenuBtn.BackColor = MenuColor
    End Sub

    Private Sub MenuPanel_Paint(sender As Object, e As PaintEventArgs) Handles MenuPanel.Paint

    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        ' Clearing first keeps repeated openings from duplicating entries.
        CustomDeleteHistory.CheckedListbox1.Items.Clear()
        For Each entry As String In WaveMainForm.URL.AutoCompleteCustomSource
            ' Inserting each entry at 0 reverses the order, e.g. autocomplete a, b, c is listed c,
            ' b, a.
            CustomDeleteHistory.CheckedListbox1.Items.Insert(0, entry)
        Next
        ' Colors each panel and its labels from the current theme values each time the dialog is
        ' opened.
        For Each Panel As Panel In CustomDeleteHistory.Controls.OfType(Of Panel)()
            For Each Label As Label In Panel.Controls.OfType(Of Label)()
                AddHandler Label.MouseEnter, AddressOf LabelEnterColor
                AddHandler Label.MouseLeave, AddressOf LabelLeaveColor
                Label.ForeColor = TextColor
            Next
            Panel.BackColor = WindowColor
        Next
        CustomDeleteHistory.BackColor = WindowColor
        CustomDeleteHistory.CheckedListbox1.BackColor = WindowColor
        CustomDeleteHistory.CheckedListbox1.ForeColor = TextColor
        CustomDeleteHistory.Show()
        CustomDeleteHistory.Activate()
    End Sub

    Private Sub MenuForm_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Covers Show and Hide from any caller, not only activation and deactivation.
        If Me.Visible = True Then
            WaveMainForm.MenuBtn.BackColor = MenuColor
        Else
            WaveMainForm.MenuBtn.BackColor = WindowColor
        End If
    End Sub

    Private Sub Label10_Click(sender As Object, e As EventArgs) Handles Label10.Click
        Try
            ' Runs installer.exe from the application's own folder; any failure to start it is
            ' shown with the exception text.
            System.Diagnostics.Process.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "installer.exe"))
        Catch ex As Exception
            MsgBox("Couldn't set as default" & ex.ToString)
        End Try
    End Sub
End Class
