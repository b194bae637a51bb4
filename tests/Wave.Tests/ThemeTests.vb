Imports System.ComponentModel
Imports System.IO
Imports System.Text.RegularExpressions

Public Class ThemeTests
    ''' <summary>
    ''' Builds a theme file whose first line is the display name and whose colour lines each read
    ''' "#RRGGBB&lt;Key&gt;", joined by vbLf, with only the window colour varying; for example,
    ''' Theme("A", "#102030") gives lines "A", "#102030&lt;WindowColor&gt;",
    ''' "#FFFFFF&lt;TextColor&gt;" and so on.
    ''' </summary>
    Private Shared Function Theme(name As String, window As String) As String
        Return name & vbLf & window & "<WindowColor>" & vbLf & "#FFFFFF<TextColor>" & vbLf & "#272727<MenuColor>" & vbLf & "#151515<HoverColor>" & vbLf & "#2A2A2A<TabColor>" & vbLf & "#1F1F1F<SelTabColor>"
    End Function

    ''' <summary>Writes a theme file as Wave names them and lists the themes again, as choosing "Themes" does.</summary>
    Private Shared Function Listed(name As String, window As String) As String
        Dim file = Documents & "/Themes/theme." & name & ".shaniotheme"
        IO.File.WriteAllText(file, Theme(name, window))
        ' Moving the combo box to index 1 and back to 0 guarantees a selection change that lists
        ' the themes again, since setting 0 while 0 is already selected would raise nothing.
        Forms.ThemesForm.ComboBox1.SelectedIndex = 1
        Forms.ThemesForm.ComboBox1.SelectedIndex = 0
        Return file
    End Function

    <Fact>
    Sub SelectingAThemeAppliesItsColoursAndMyThemesShowsOnlyThoseByYou()
        Run(Sub()
                Dim themes = Forms.ThemesForm
                Listed("Chosen by You", "#102030")
                ' Selecting a listed theme applies it at once, so WindowColor becomes #102030 and
                ' the titlebar is repainted with it.
                themes.ListBox1.SelectedItem = "Chosen by You"
                Assert.Equal(ColorTranslator.FromHtml("#102030"), Settings.WindowColor)
                Assert.Equal(Settings.WindowColor, Forms.WaveMainForm.Titlebar.BackColor)
                ' RadioButton2 narrows the list to themes ending in "by You", and RadioButton1
                ' shows the full list again.
                themes.RadioButton2.Checked = True
                Assert.All(themes.ListBox1.Items.Cast(Of String), Sub(item) Assert.Contains("by You", item))
                themes.RadioButton1.Checked = True
                Assert.Contains("Wave Default Theme", themes.ListBox1.Items.Cast(Of String))
                ' Reselecting the default theme restores the default colours for the tests that
                ' follow.
                themes.ListBox1.SelectedItem = "Wave Default Theme"
            End Sub)
    End Sub

    <Fact>
    Sub CreateThemePreviewsAndSavesTheColoursAndRefusesAnInvalidName()
        Run(Sub()
                Dim themes = Forms.ThemesForm
                themes.ComboBox1.SelectedIndex = 1
                ' before records the colour in force before any preview, so the revert step can be
                ' checked against it.
                Dim before = Settings.WindowColor
                themes.WinColorPreview.BackColor = Color.FromArgb(1, 2, 3)
                ' Label3 applies the preview colours to the main window without saving them, and
                ' Label4 reverts to before.
                Raise(themes.Label3, "Click", EventArgs.Empty)
                Assert.Equal(Color.FromArgb(1, 2, 3), Forms.WaveMainForm.Titlebar.BackColor)
                Raise(themes.Label4, "Click", EventArgs.Empty)
                Assert.Equal(before, Forms.WaveMainForm.Titlebar.BackColor)
                themes.TextBox1.Text = "Made"
                Answering("OK", Sub() Raise(themes.SaveTheme, "Click", EventArgs.Empty))
                ' The saved file name adds " by You" to the typed name, and Color.FromArgb(1, 2,
                ' 3) is written as "#010203", one byte per hex pair.
                Assert.Equal({"Made by You", "#010203<WindowColor>"}, File.ReadAllLines(Documents & "/Themes/theme.Made by You.shaniotheme").Take(2))
                Assert.Contains("Made by You", themes.ListBox1.Items.Cast(Of String))
                ' The colon is an invalid file-name character, so saving must show exactly one
                ' refusal message and add nothing to the list.
                themes.TextBox1.Text = "Made:again"
                Dim said = Answering("OK", Sub() Raise(themes.SaveTheme, "Click", EventArgs.Empty))
                Assert.StartsWith("Your theme name contains one or more of these invalid characters", said.Single())
                Assert.DoesNotContain("Made:again by You", themes.ListBox1.Items.Cast(Of String))
                themes.Hide()
            End Sub)
    End Sub

    <Fact>
    Sub DeleteKeyQueuesAThemeWhoseFileGoesAtExitButNotTheDefaultTheme()
        Run(Sub()
                Dim themes = Forms.ThemesForm
                Dim file = Listed("Doomed by You", "#300000")
                themes.ListBox1.SelectedItem = "Doomed by You"
                ' After Yes to the delete question, the theme leaves the list but its file stays
                ' on disk until the main form closes.
                Answering("Yes", Sub() Raise(themes.ListBox1, "KeyDown", New KeyEventArgs(Keys.Delete)))
                Assert.DoesNotContain("Doomed by You", themes.ListBox1.Items.Cast(Of String))
                Assert.Equal("Theme removed", themes.StatusLabelBottom.Text)
                Assert.True(IO.File.Exists(file))
                themes.ListBox1.SelectedItem = "Wave Default Theme"
                ' The default theme is refused: it stays listed and the status label says so.
                Answering("Yes", Sub() Raise(themes.ListBox1, "KeyDown", New KeyEventArgs(Keys.Delete)))
                Assert.Contains("Wave Default Theme", themes.ListBox1.Items.Cast(Of String))
                Assert.Equal("Can't delete this theme", themes.StatusLabelBottom.Text)
                ' Raising FormClosed on the main form runs the exit cleanup, which removes queued
                ' theme files while the default theme file survives.
                Raise(Forms.WaveMainForm, "FormClosed", New FormClosedEventArgs(CloseReason.UserClosing))
                Assert.False(IO.File.Exists(file))
                Assert.True(IO.File.Exists(Documents & "/Themes/theme.Default Theme By Midenor.shaniotheme"))
                themes.Hide()
            End Sub)
    End Sub

    <Fact>
    Sub RefreshFetchesTheServersThemesAndDropsThoseItNoLongerHas()
        Run(Sub()
                Dim themes = Forms.ThemesForm
                ' The served file goes in the stub server's themes folder, while the withdrawn one
                ' exists only locally, so the refresh should delete it.
                Dim served = Path.Combine(Stubs, "www/themes/theme.Fresh by Midenor.shaniotheme")
                IO.File.WriteAllText(served, Theme("Fresh by Midenor", "#003000"))
                Dim withdrawn = Documents & "/Themes/theme.Withdrawn by Midenor.shaniotheme"
                IO.File.WriteAllText(withdrawn, Theme("Withdrawn by Midenor", "#000030"))
                Try
                    Raise(themes.RefreshBtn, "Click", EventArgs.Empty)
                    ' The refresh button stays disabled while fetching, and its re-enabling within
                    ' sixty seconds marks the end.
                    Assert.True(WaitFor(Function() themes.RefreshBtn.Enabled, 60))
                    Assert.Contains("Fresh by Midenor", themes.ListBox1.Items.Cast(Of String))
                    Assert.False(IO.File.Exists(withdrawn))
                    Assert.True(themes.CheckIfFtpFileExists("ftp://themes.example/themes/theme.Fresh by Midenor.shaniotheme"))
                    ' CheckIfFtpFileExists reports true for the theme placed in the served folder
                    ' and false for the one that exists only locally.
                    Assert.False(themes.CheckIfFtpFileExists("ftp://themes.example/themes/theme.Withdrawn by Midenor.shaniotheme"))
                Finally
                    ' The served file is removed even on failure, so that later refreshes do not
                    ' fetch it.
                    IO.File.Delete(served)
                End Try
            End Sub)
    End Sub

    <Fact>
    Sub UploadRefusesAThemeTheServerHasUnderThatDisplayName()
        Run(Sub()
                Dim themes = Forms.ThemesForm
                Dim name = Opened()
                Dim served = Path.Combine(Stubs, "www/themes/theme." & name & " by tester.shaniotheme")
                ' The server already has this name " by tester", so uploading under the tester
                ' address has to collide with it.
                IO.File.WriteAllText(served, Theme(name & " by tester", "#404000"))
                Try
                    ' Emptying the box first makes the next assignment a real text change, even if
                    ' an earlier test left this same address there.
                    themes.EmailBox.Text = ""
                    themes.EmailBox.Text = "tester@example.org"
                    Dim said As List(Of String) = Nothing
                    said = Answering("OK", Sub()
                                               Raise(themes.Button1, "Click", EventArgs.Empty)
                                               ' The wait sits inside Answering so that the message
                                               ' the upload worker shows when it ends is answered
                                               ' and captured.
                                               Assert.True(WaitFor(Function() themes.Button1.Enabled, 30))
                                           End Sub)
                    Assert.StartsWith("That theme with that same display name already exists.", said.Single())
                Finally
                    IO.File.Delete(served)
                    themes.Hide()
                End Try
            End Sub)
    End Sub

    ''' <summary>Lists a new theme "by You", selects it and opens the upload panel; returns the theme's name.</summary>
    Private Shared Function Opened() As String
        ' A name built from the time down to milliseconds keeps each run's theme apart; for
        ' example, 14:03:07.125 gives "Upload140307125".
        Dim name = "Upload" & Date.Now.ToString("HHmmssfff")
        Listed(name & " by You", "#203040")
        Forms.ThemesForm.ListBox1.SelectedItem = name & " by You"
        ' Clicking Label18 with the new theme selected opens the upload panel.
        Raise(Forms.ThemesForm.Label18, "Click", EventArgs.Empty)
        Return name
    End Function

    ''' <summary>Asks for an upload as address, answering Yes to the e-mail; returns the code that was mailed.</summary>
    Private Shared Function Mailed(address As String) As String
        Dim themes = Forms.ThemesForm
        themes.EmailBox.Text = address
        Dim mail = Path.Combine(Stubs, "run/mail")
        ' The mail folder's files are taken before the request so that the new mail is the only
        ' difference; if the folder does not exist yet, the list is empty.
        Dim before = If(Directory.Exists(mail), Directory.GetFiles(mail), {})
        Answering("Yes", Sub()
                             Raise(themes.Button1, "Click", EventArgs.Empty)
                             ' Answering Yes to the e-mail question is what sends the mail, so the
                             ' wait for the new file has to run inside Answering.
                             Assert.True(WaitFor(Function() Directory.Exists(mail) AndAlso Directory.GetFiles(mail).Except(before).Any(), 30))
                         End Sub)
        ' The code box is cleared so that Confirmed types into an empty box.
        themes.TextBox2.Clear()
        ' The code is the twelve upper-case letters or digits that follow "is: " in the mail.
        Return Regex.Match(File.ReadAllText(Directory.GetFiles(mail).Except(before).Single()), "is: ([A-Z0-9]{12})").Groups(1).Value
    End Function

    ''' <summary>Types the code that was mailed and returns what Wave said until the upload ended.</summary>
    Private Shared Function Confirmed(code As String) As List(Of String)
        Return Answering("OK", Sub()
                                   Type(Forms.ThemesForm.TextBox2, code)
                                   ' Button1 is re-enabled once the upload has ended, and the
                                   ' messages shown in the meantime are what this returns.
                                   Assert.True(WaitFor(Function() Forms.ThemesForm.Button1.Enabled, 30))
                               End Sub)
    End Function

    <Fact>
    Sub UploadMailsAConfirmationCodeAndOnceItIsTypedPutsTheThemeOnTheServer()
        Run(Sub()
                Dim themes = Forms.ThemesForm
                Dim name = Opened()
                themes.EmailBox.Text = "not an address"
                ' An invalid address is refused straight away with a single message, before any
                ' mail is sent.
                Assert.Equal({"Your email address is not valid, please check it."}, Answering("OK", Sub() Raise(themes.Button1, "Click", EventArgs.Empty)))
                Dim served = Path.Combine(Stubs, "www/themes/theme." & name & " by tester.shaniotheme")
                Dim declined = Path.Combine(Stubs, "www/themes/theme." & name & " by decliner.shaniotheme")
                File.Delete(Documents & "/Themes/Temp/temp.midenor")
                Try
                    Assert.StartsWith("Upload successful!", Confirmed(Mailed("tester@example.org")).Single())
                    Assert.Equal(name & " by tester", File.ReadAllLines(served)(0))
                    themes.EmailBox.Text = "decliner@example.org"
                    ' Answering No to the question about confirming the e-mail ends the upload, so
                    ' the wait is on the worker and no file may appear.
                    Assert.StartsWith("We need to confirm your email", Answering("No", Sub()
                                                                                         Raise(themes.Button1, "Click", EventArgs.Empty)
                                                                                         Assert.True(WaitFor(Function() Not themes.UploadTheme.IsBusy, 30))
                                                                                     End Sub).Single())
                    Assert.False(File.Exists(declined))
                Finally
                    File.Delete(served)
                    File.Delete(declined)
                    themes.Hide()
                End Try
            End Sub)
    End Sub

    <Fact>
    Sub UploadSaysAWrongCodeIsIncorrectAndThenTakesTheRightOne()
        Run(Sub()
                Dim themes = Forms.ThemesForm
                Dim served = Path.Combine(Stubs, "www/themes/theme." & Opened() & " by checker.shaniotheme")
                Try
                    Dim code = Mailed("checker@example.org")
                    ' The wrong code differs from the real one in its first character only, for
                    ' example "K7..." becomes "A7..." and "A7..." becomes "B7...".
                    Dim wrong = If(code.StartsWith("A"), "B", "A") & code.Substring(1)
                    Dim reports = 0
                    Dim counted As ProgressChangedEventHandler = Sub() reports += 1
                    AddHandler themes.UploadTheme.ProgressChanged, counted
                    Type(themes.TextBox2, wrong)
                    Assert.True(WaitFor(Function() themes.Button1.Text = "Confirmation is incorrect.", 10))
                    ' Counting restarts once the wrong-code text shows, and the one-second count
                    ' must fall between 1 and 20, so the worker keeps reporting but not in a tight
                    ' loop.
                    reports = 0
                    WaitFor(Function() False, 1)
                    RemoveHandler themes.UploadTheme.ProgressChanged, counted
                    Assert.InRange(reports, 1, 20)
                    Assert.False(File.Exists(served))
                    ' The same upload then takes the right code after the box is cleared, and only
                    ' then does the served file appear.
                    themes.TextBox2.Clear()
                    Assert.StartsWith("Upload successful!", Confirmed(code).Single())
                    Assert.True(File.Exists(served))
                Finally
                    File.Delete(served)
                    themes.Hide()
                End Try
            End Sub)
    End Sub
End Class
