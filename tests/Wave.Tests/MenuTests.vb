Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Each test runs its steps on the one UI thread through Run, so the default forms, the registry
''' key and the files under Documents carry over from one test to the next.
''' </summary>
Public Class MenuTests
    <Fact>
    Sub HomePageBoxStoresTheHomePageThatNewOpens()
        Run(Sub()
                Dim menu = Forms.MenuForm
                ' Page returns a file path; wrapping it in a Uri turns it into a file address,
                ' which is the form the Homepage value is compared in.
                Dim home = New Uri(Page("j16.html", "<title>Home</title>")).ToString
                Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "Homepage", home)
                ' A fresh menu form is built and disposed only to check that constructing one
                ' leaves the stored Homepage as written; the assertion below fails if construction
                ' writes back another value.
                Using created As New MenuForm
                End Using
                Assert.Equal(home, Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("Homepage"))
                Dim pasted = New Uri(Page("j16 pasted.html", "<title>Pasted home</title>")).ToString
                ' Pasting over the whole selection leaves the box holding exactly pasted, and the
                ' registry value must follow that edit rather than a Text assignment.
                Clipboard.SetText(pasted)
                menu.TextBox3.SelectAll()
                menu.TextBox3.Paste()
                Assert.Equal(pasted, Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("Homepage"))
                ' Clearing first makes Type build the address key by key, so the stored value
                ' matches home only once the last character arrives.
                menu.TextBox3.Text = ""
                Type(menu.TextBox3, home)
                Assert.Equal(home, Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("Homepage"))
                ' A new tab must start on the stored home page, which Loaded waits for and the
                ' page title "Home" confirms.
                Raise(Forms.WaveMainForm.AddTab, "Click", EventArgs.Empty)
                Assert.Equal("Home", Loaded(Tab.SelectedBrowser).Title)
            End Sub)
    End Sub

    <Fact>
    Sub ChosenSearchEngineIsStoredAndSearchedWith()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                ' The selection is made as a user choice would be, and the Finally block puts the
                ' default engine back so later tests sharing this form search with it.
                Forms.MenuForm.ComboBox1.SelectedItem = "Bing"
                Try
                    Assert.Equal("Bing", Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("SearchEngine"))
                    OpenTab("about:blank")
                    main.URL.Text = "searched words"
                    ' Enter on text that is not an address searches with the chosen engine, which
                    ' the expected address shows by carrying the words as its q parameter.
                    Raise(main.URL, "KeyDown", New KeyEventArgs(Keys.Enter))
                    Assert.Equal("http://www.bing.com/search?q=searched words", Tab.SelectedBrowser.Source.ToString)
                Finally
                    Forms.MenuForm.ComboBox1.SelectedItem = "Google"
                End Try
            End Sub)
    End Sub

    <Fact>
    Sub FavoritesAreAddedToTheMenuAndFileAndRemovedByTheDeleteKey()
        Run(Sub()
                Dim menu = Forms.MenuForm
                Dim address = OpenTab(Page("j18.html", "<title>Favorite</title>")).Source.ToString
                ' Answering clicks OK on the message that adding a favourite shows, so the click
                ' does not block the UI thread.
                Answering("OK", Sub() Forms.WaveMainForm.AddPageToFavoritesToolStripMenuItem.PerformClick())
                Assert.Contains(address, menu.LinksList.Items.Cast(Of String))
                ' Reading favorites.midenor back proves the entry was written to disk, not only
                ' listed.
                Assert.Contains(address, File.ReadAllLines(Documents & "/favorites.midenor"))
                menu.LinksList.SelectedItem = address
                ' The Delete key acts on the selected entry and must remove it from both the list
                ' and the file.
                Raise(menu.LinksList, "KeyDown", New KeyEventArgs(Keys.Delete))
                Assert.DoesNotContain(address, menu.LinksList.Items.Cast(Of String))
                Assert.DoesNotContain(address, File.ReadAllLines(Documents & "/favorites.midenor"))
            End Sub)
    End Sub

    <Fact>
    Sub CustomDeleteHistoryRewritesTheHistoryWithoutTheSelectedEntries()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                ' Two entries are seeded into the URL box's autocomplete list so that one can be
                ' kept and the other removed.
                main.URL.AutoCompleteCustomSource.AddRange({"http://kept.example/", "http://dropped.example/"})
                Raise(Forms.MenuForm.Label9, "Click", EventArgs.Empty)
                Dim custom = Forms.CustomDeleteHistory
                custom.CheckedListbox1.SelectedItem = "http://dropped.example/"
                ' Exactly one message box is expected, and it carries the success text word for
                ' word.
                Assert.Equal({"Deleted succesfully"}, Answering("OK", Sub() Raise(custom.Label1, "Click", EventArgs.Empty)))
                Dim history = File.ReadAllLines(Documents & "/his.txt")
                Assert.Contains("http://kept.example/", history)
                Assert.DoesNotContain("http://dropped.example/", history)
                Assert.False(main.URL.AutoCompleteCustomSource.Contains("http://dropped.example/"))
            End Sub)
    End Sub

    <Fact>
    Sub CustomDeleteAllEmptiesAHistoryLongerThanTheListShows()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                ' Thirty addresses go both into his.txt and into the autocomplete list, so
                ' deleting all has to clear every entry whatever the dialog shows.
                Dim visited = Enumerable.Range(1, 30).Select(Function(n) "http://visited" & n & ".example/").ToArray()
                File.WriteAllLines(Documents & "/his.txt", visited)
                main.URL.AutoCompleteCustomSource.AddRange(visited)
                Raise(Forms.MenuForm.Label9, "Click", EventArgs.Empty)
                Dim custom = Forms.CustomDeleteHistory
                Assert.Equal({"Deleted succesfully"}, Answering("OK", Sub() Raise(custom.Label2, "Click", EventArgs.Empty)))
                ' Trim lets a file holding only blank lines or a trailing line break count as
                ' empty.
                Assert.Empty(File.ReadAllText(Documents & "/his.txt").Trim())
                Assert.Equal(0, main.URL.AutoCompleteCustomSource.Count)
                Assert.True(main.Visible AndAlso Not custom.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub DeleteHistoryResetsTheHistoryAndClearsWindowsTracks()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                main.URL.AutoCompleteCustomSource.Add("http://visited.example/")
                Raise(Forms.MenuForm.DeleteHistory, "Click", EventArgs.Empty)
                ' A full deletion leaves the history holding exactly "about:blank" with no line
                ' break, not an empty file.
                Assert.Equal("about:blank", File.ReadAllText(Documents & "/his.txt"))
                Assert.Equal(0, main.URL.AutoCompleteCustomSource.Count)
            End Sub)
    End Sub

    <Fact>
    Sub AboutShowsTheSplashWindowWithItsAboutLabelsUntilClosed()
        Run(Sub()
                Raise(Forms.MenuForm.Label3, "Click", EventArgs.Empty)
                Dim about = Forms.Splash
                ' The about view is the splash form with its about labels shown, and clicking its
                ' Label1 hides it.
                Assert.True(about.Visible AndAlso about.Label1.Visible AndAlso about.Label3.Visible)
                Raise(about.Label1, "Click", EventArgs.Empty)
                Assert.False(about.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub SetWaveAsDefaultRegistersWaveExeForWebAddresses()
        Run(Sub()
                ' Both the program path and the %1 placeholder are quoted, the command form the
                ' Windows shell uses to pass the opened address.
                Dim command = """" & Path.Combine(Environment.CurrentDirectory, "Wave.exe") & """ ""%1"""
                Assert.Empty(Answering("OK", Sub() Raise(Forms.MenuForm.Label10, "Click", EventArgs.Empty)))
                ' Registration is done by a separate process named "installer", so the registry is
                ' read only after no such process remains.
                Assert.True(WaitFor(Function() Process.GetProcessesByName("installer").Length = 0))
                For Each scheme In {"http", "https"}
                    ' GetValue("") reads the command key's default value, once for http and once
                    ' for https.
                    Assert.Equal(command, Registry.CurrentUser.OpenSubKey("Software\Classes\" & scheme & "\shell\open\command").GetValue(""))
                Next
            End Sub)
    End Sub
End Class
