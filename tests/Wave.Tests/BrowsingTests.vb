Imports System.IO
Imports System.Net
Imports System.Reflection

Public Class BrowsingTests
    <Fact>
    Sub AddressBarLoadsAddressesHostsAndSearchesAndKeepsThemInHistory()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                Dim browser = OpenTab("about:blank")
                Dim address = New Uri(Page("j5.html", "<title>Five</title>")).ToString
                Dim expected As New Dictionary(Of String, String) From {{address, address}, {"midenor.example/wave", "http://midenor.example/wave"}, {"wave search words", Settings.SearchEngine & "wave search words"}}
                For Each typed In expected.Keys
                    main.URL.Text = typed
                    Raise(main.URL, "KeyDown", New KeyEventArgs(Keys.Enter))
                    Assert.Equal(expected(typed), Tab.SelectedBrowser.Source.ToString)
                    ' The history file and the autocomplete list both keep the text as typed, not
                    ' the address it resolved to, so the dictionary key is what gets checked.
                    Assert.Contains(typed, File.ReadAllLines(Documents & "/his.txt"))
                    Assert.True(main.URL.AutoCompleteCustomSource.Contains(typed))
                Next
                Loaded(browser)
            End Sub)
    End Sub

    <Fact>
    Sub TabsShowTheirPageTitleAndALastClosedTabReopens()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                OpenTab(Page("j6a.html", "<title>Short title</title>"))
                Dim shortTab = Tab.SelectedTab
                ' The title is 36 characters long, so the tab text is cut to its first 16
                ' characters plus "...", which is 19 characters in all.
                Dim longPage = Page("j6b.html", "<title>A title that is longer than nineteen</title>")
                OpenTab(longPage)
                Dim longTab = Tab.SelectedTab
                ' A title that fits is shown whole on its tab.
                Assert.Equal("Short title", shortTab.Text)
                Assert.Equal("A title that is ...", longTab.Text)
                Raise(shortTab, "Click", EventArgs.Empty)
                Assert.Same(shortTab, Tab.SelectedTab)
                Assert.EndsWith("j6a.html", main.URL.Text)
                ' Each tab's close control is a separate control in TabsPanel, found by the tab's
                ' Name followed by "Close".
                Raise(main.TabsPanel.Controls(longTab.Name & "Close"), "Click", EventArgs.Empty)
                Assert.False(main.TabsPanel.Controls.Contains(longTab))
                main.ReopenLastClosedTabToolStripMenuItem.PerformClick()
                ' Reopening navigates a new selected tab back to the closed tab's address.
                Assert.Equal(New Uri(longPage), Loaded(Tab.SelectedBrowser).Source)
                ' ToList copies the close labels first, because each click removes controls from
                ' TabsPanel.Controls and changing that collection while enumerating it would
                ' throw.
                For Each close In main.TabsPanel.Controls.OfType(Of Label)().Where(Function(label) label.Name.EndsWith("Close")).ToList()
                    Raise(close, "Click", EventArgs.Empty)
                Next
                ' Closing every tab still leaves one selected tab, and it shows the home page.
                Assert.Equal("Wave home", Loaded(Tab.SelectedBrowser).Title)
            End Sub)
    End Sub

    <Fact>
    Sub BackForwardAndRefreshMoveThroughTheTabsPages()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                Dim second = Page("j7b.html", "<title>Second</title>")
                Dim browser = OpenTab(Page("j7a.html", "<title>First</title>"))
                ' Navigating the same browser a second time gives it a history entry, so Back has
                ' a page to return to.
                browser.Source = New Uri(second)
                Loaded(browser)
                Raise(main.BackBtn, "Click", EventArgs.Empty)
                Assert.Equal("First", Loaded(browser).Title)
                ' MenuForm's Label8 moves forward again in the same tab's history.
                Raise(Forms.MenuForm.Label8, "Click", EventArgs.Empty)
                Assert.Equal("Second", Loaded(browser).Title)
                ' The file is rewritten on disk, so the new title can only appear if Refresh loads
                ' the page again.
                File.WriteAllText(second, "<title>Second, changed</title>")
                Raise(main.RefreshBtn, "Click", EventArgs.Empty)
                Assert.Equal("Second, changed", Loaded(browser).Title)
            End Sub)
    End Sub

    <Fact>
    Sub AFailedLoadShowsTheErrorPageAndAnAbortedOneDoesNot()
        Run(Sub()
                ' This test never writes missing.html, so loading it fails with FILE_NOT_FOUND.
                Dim missing = New Uri(Path.Combine(Path.GetTempPath(), "wave-tests", "missing.html"))
                Dim browser = OpenTab(missing.LocalPath)
                ' The expected HTML is the ErrorPage template with PlaceUrlHere replaced by the
                ' HTML-encoded address and PlaceErrorHere replaced by the error name.
                Assert.Equal(Forms.WaveMainForm.ErrorPage.Text.Replace("PlaceUrlHere", WebUtility.HtmlEncode(missing.ToString)).Replace("PlaceErrorHere", "FILE_NOT_FOUND"), browser.HTML)
                ' A second navigation starts before the first one finishes, which aborts it. The
                ' final title shows that the aborted load put no error page over the page that
                ' replaced it.
                browser.Source = New Uri(Page("j8a.html", "<title>Superseded</title>"))
                browser.Source = New Uri(Page("j8b.html", "<title>Eight</title>"))
                Assert.Equal("Eight", Loaded(browser).Title)
            End Sub)
    End Sub

    <Fact>
    Sub AFailedLoadShowsItsErrorPageInItsOwnTabNotTheSelectedOne()
        Run(Sub()
                ' The failing load starts in a tab that is then left behind when another tab is
                ' selected, so its error has to arrive in the browser that made the request.
                Tab.Open(Path.Combine(Path.GetTempPath(), "wave-tests", "missing too.html"), False, True)
                Dim failing = Tab.SelectedBrowser
                Assert.Equal("Selected", OpenTab(Page("j8c.html", "<title>Selected</title>")).Title)
                ' WaitFor polls, because the error can come in after the other tab has already
                ' loaded.
                Assert.True(WaitFor(Function() failing.HTML.Contains("FILE_NOT_FOUND")))
            End Sub)
    End Sub

    <Fact>
    Sub PageMenuEnablesItsItemsByWhatIsUnderThePointer()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                ' The page puts a link, an image and plain text under the pointer in turn. Each
                ' one should enable a different set of context-menu items.
                Dim address = Page("j9.html", "<title>Nine</title><a href=""j9b.html"">link</a> <img src=""picture.png""> words")
                Dim browser = OpenTab(address)
                PointAt(browser, "j9b.html", MouseButtons.Right)
                ' Over the link, the link items (7 and 8) are on and the image items (9, 17 and
                ' 12) are off. Over the image, this is reversed.
                Assert.True(main.ToolStripMenuItem7.Enabled AndAlso main.ToolStripMenuItem8.Enabled)
                Assert.False(main.ToolStripMenuItem9.Enabled OrElse main.ToolStripMenuItem17.Enabled OrElse main.ToolStripMenuItem12.Enabled)
                PointAt(browser, "picture.png", MouseButtons.Right)
                Assert.False(main.ToolStripMenuItem7.Enabled OrElse main.ToolStripMenuItem8.Enabled)
                Assert.True(main.ToolStripMenuItem9.Enabled AndAlso main.ToolStripMenuItem17.Enabled AndAlso main.ToolStripMenuItem12.Enabled)
                ' The image address is resolved against the page address, so it points to
                ' picture.png next to j9.html.
                Dim picture = New Uri(New Uri(address), "picture.png")
                Assert.Equal(picture.ToString, main.ImgToCopy)
                ' Selecting "words" before the right-click makes the selection the search text the
                ' menu offers.
                View(browser).Select(View(browser).Text.IndexOf("words"), 5)
                PointAt(browser, "words", MouseButtons.Right)
                Assert.True(main.ToolStripMenuItem14.Enabled AndAlso main.SearchForToolStripMenuItem.Visible)
                Assert.Equal("words", main.SrchText)
                ' picture.png does not exist until now. A real 2×2 bitmap is written so that
                ' copying the image has something to load.
                Using image As New Bitmap(2, 2)
                    image.Save(picture.LocalPath)
                End Using
                PointAt(browser, "picture.png", MouseButtons.Right)
                main.ContextMenuStrip1.Close()
                Cursor.Position = Point.Empty
                ' Putting text on the clipboard first means ContainsImage can only be true if item
                ' 17 placed the image there.
                Clipboard.SetText("no image")
                main.ToolStripMenuItem17.PerformClick()
                Assert.True(Clipboard.ContainsImage())
                main.ToolStripMenuItem9.PerformClick()
                ' Item 9 opens the image in a tab titled with its address and does not save it
                ' into Downloads.
                Assert.Equal(picture.ToString, Loaded(Tab.SelectedBrowser).Title)
                Assert.False(File.Exists(Path.Combine(Downloads, "picture.png")))
            End Sub)
    End Sub

    <Fact>
    Sub PageMenuOpensTheLinkUnderThePointerInANewTab()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                Dim linked = Page("j9c.html", "<title>Linked</title>")
                Dim browser = OpenTab(Page("j9d.html", "<a href=""j9c.html"">link</a>"))
                PointAt(browser, "j9c.html", MouseButtons.Right)
                main.ContextMenuStrip1.Close()
                ' Item 7 opens the link captured by the last right-click in a new tab, leaving the
                ' original browser in place.
                main.ToolStripMenuItem7.PerformClick()
                Assert.NotSame(browser, Tab.SelectedBrowser)
                Assert.Equal("Linked", Loaded(Tab.SelectedBrowser).Title)
            End Sub)
    End Sub

    <Fact>
    Sub ViewSourceShowsThePageAndLoadsTheEditedSourceIntoATab()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                Dim html = "<html><title>Ten</title><body>ten</body></html>"
                Dim browser = OpenTab(Page("j10.html", html))
                main.ToolStripMenuItem13.PerformClick()
                ' Last picks the newest ViewSource window, in case earlier ones are still open.
                Dim source = Application.OpenForms.OfType(Of ViewSource)().Last()
                Assert.Equal(html, source.RichTextBox1.Text)
                source.RichTextBox1.Text = html.Replace(">ten<", ">edited<")
                ' Label3 puts the edited source into the same browser, and the title gets the
                ' "*Edited: " prefix.
                Raise(source.Label3, "Click", EventArgs.Empty)
                Assert.Equal("*Edited: Ten", browser.Title)
                Assert.Contains(">edited<", browser.HTML)
                ' Label2 loads the edited source into a new tab, which carries the same prefixed
                ' title.
                Raise(source.Label2, "Click", EventArgs.Empty)
                Assert.NotSame(browser, Tab.SelectedBrowser)
                Assert.Equal("*Edited: Ten", Tab.SelectedTab.Text)
                ' The test waits for the SlideInTab timer to stop before closing the source
                ' window.
                WaitFor(Function() Not main.SlideInTab.Enabled)
                source.Close()
            End Sub)
    End Sub

    <Fact>
    Sub APagesNewWindowOpensAsAPopupWindowOrAsANewTab()
        Run(Sub()
                Dim other = Page("j11b.html", "<title>Other</title>")
                ' One link opens in a new tab through target="_blank". The other calls window.open
                ' with a name and position/size features.
                Dim browser = OpenTab(Page("j11.html", "<a href=""j11b.html"" target=""_blank"">tab</a> <a onclick=""window.open('j11b.html', 'Pop', 'width=300,height=200,left=10,top=20')"">pop</a>"))
                PointAt(browser, "window.open", MouseButtons.Left, "MouseDoubleClick")
                Dim popup = Application.OpenForms.OfType(Of PopupWindow)().Single()
                Assert.Equal("Pop", popup.Text)
                ' The features left=10, top=20, width=300 and height=200 become the popup's bounds
                ' Rectangle(10, 20, 300, 200).
                Assert.Equal(New Rectangle(10, 20, 300, 200), popup.Bounds)
                Assert.Equal(New Uri(other).ToString, popup.TextBox1.Text)
                popup.Close()
                ' The window.open text also contains j11b.html, so the search text includes the
                ' following target attribute to pick the _blank link.
                PointAt(browser, "j11b.html"" target", MouseButtons.Left, "MouseDoubleClick")
                Assert.NotSame(browser, Tab.SelectedBrowser)
                Assert.Equal("Other", Loaded(Tab.SelectedBrowser).Title)
            End Sub)
    End Sub

    <Fact>
    Sub PrintWritesThePageAsAPdfIntoWavesFolder()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                OpenTab(Page("j12.html", "<title>Twelve</title><p>Printed text</p>"))
                Directory.CreateDirectory(Documents)
                ' The PDFs already present are recorded, so Except and Single can find the one
                ' file this print creates.
                Dim before = Directory.GetFiles(Documents, "*.pdf")
                Answering("OK", Sub()
                                    Raise(main.PrintBtn, "Click", EventArgs.Empty)
                                    ' The button's text goes back to "Print" once printing has
                                    ' finished.
                                    Assert.True(WaitFor(Function() main.PrintBtn.Text = "Print"))
                                End Sub)
                Dim pdf = File.ReadAllText(Directory.GetFiles(Documents, "*.pdf").Except(before).Single())
                Assert.StartsWith("%PDF-", pdf)
                ' PDF literal strings are written in parentheses, so the printed paragraph appears
                ' in the file as "(Printed text)".
                Assert.Contains("(Printed text)", pdf)
            End Sub)
    End Sub

    <Fact>
    Sub AddressBarShowsItsMenuOnRightClickWhoseItemsCopyTheHostAndTheTextAfterTheScheme()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                OpenTab("http://midenor.example/wave")
                ' This is a right-button-up message (WM_RBUTTONUP). lParam packs the point (5, 5),
                ' with y in the high word and x in the low word.
                Dim released = Message.Create(main.URL.Handle, &H205, New IntPtr(2), New IntPtr(5 << 16 Or 5))
                ' WndProc is protected, so it is called through reflection to deliver the message
                ' to the address bar as if Windows had sent it.
                GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.URL, {released})
                Assert.True(main.URLRightClick.Visible)
                main.ToolStripMenuItem22.PerformClick()
                Assert.Equal("midenor.example", Clipboard.GetText())
                main.ToolStripMenuItem23.PerformClick()
                Assert.Equal("midenor.example/wave", Clipboard.GetText())
                main.URLRightClick.Close()
                ' With no scheme in the text, item 22 still finds the host.
                main.URL.Text = "midenor.example/wave"
                main.ToolStripMenuItem22.PerformClick()
                Assert.Equal("midenor.example", Clipboard.GetText())
                ' Items 21 and 18 together leave the bar empty and put its former text on the
                ' clipboard.
                main.ToolStripMenuItem21.PerformClick()
                main.ToolStripMenuItem18.PerformClick()
                Assert.Equal("", main.URL.Text)
                Assert.Equal("midenor.example/wave", Clipboard.GetText())
                main.URL.Text = "x"
                main.URL.SelectAll()
                ' Item 20 pastes the clipboard over the selected "x".
                main.ToolStripMenuItem20.PerformClick()
                Assert.Equal("midenor.example/wave", main.URL.Text)
            End Sub)
    End Sub

    <Fact>
    Sub MenuOpensAFileInANewTabAndSavesTheWebpage()
        Run(Sub()
                Dim menu = Forms.MenuForm
                Dim html = "<title>Twenty</title>"
                ' Answering supplies the path to the file dialog that MenuForm's Label2 opens.
                Answering(Page("j20.html", html), Sub()
                                                      Raise(menu.Label2, "Click", EventArgs.Empty)
                                                      Assert.Equal("Twenty", Loaded(Tab.SelectedBrowser).Title)
                                                  End Sub)
                Dim saved = Path.Combine(Path.GetTempPath(), "wave-tests", "j20 saved.html")
                ' The target is deleted first, so the content read afterwards must come from this
                ' save.
                File.Delete(saved)
                Answering(saved, Sub() Raise(menu.Label1, "Click", EventArgs.Empty))
                ' The saved file matches the served HTML exactly.
                Assert.Equal(html, File.ReadAllText(saved))
            End Sub)
    End Sub

    <Fact>
    Sub ZoomShowsThePercentageAndZoomsThePage()
        Run(Sub()
                Dim menu = Forms.MenuForm
                Dim browser = OpenTab(Page("j21.html", "<title>21</title>"))
                Dim size = View(browser).Font.Size
                ' Label4 shows a percentage such as "100%"; TrimEnd strips the sign before
                ' converting.
                Dim percent = CInt(menu.Label4.Text.TrimEnd("%"c))
                Raise(menu.ZoomIn, "Click", EventArgs.Empty)
                ' Each zoom-in step adds 20 percentage points, e.g. 100% becomes 120%. The view
                ' keeps filling the browser's client area.
                Assert.Equal((percent + 20) & "%", menu.Label4.Text)
                Assert.True(View(browser).Font.Size > size)
                Assert.Equal(browser.ClientSize, View(browser).Size)
                Raise(menu.ZoomOut, "Click", EventArgs.Empty)
                Assert.Equal(percent & "%", menu.Label4.Text)
                ' Zooming out by the same step restores the exact font size.
                Assert.Equal(size, View(browser).Font.Size)
                Assert.Equal(browser.ClientSize, View(browser).Size)
            End Sub)
    End Sub
End Class
