Imports System.IO
Imports Awesomium.Core

Public Class DownloadTests
    ''' <summary>Puts file into Downloads and opens the Downloads window by its button; returns the file's place in its lists.</summary>
    Private Shared Function Listed(file As String) As Integer
        Directory.CreateDirectory(Downloads)
        IO.File.WriteAllText(file, "downloaded")
        Raise(Forms.WaveMainForm.DownloadsBtn, "Click", EventArgs.Empty)
        ' ListBox2 entries end with the file names, and ListBox1 holds the display text at the
        ' same index. FindIndex returns -1 when no name matches.
        Return Forms.DownloadManager.ListBox2.Items.Cast(Of String).ToList().FindIndex(Function(item) item.EndsWith(Path.GetFileName(file)))
    End Function

    ''' <summary>
    ''' Has the selected tab load a pipe that another process writes what the returned writer is given into, so
    ''' that the download runs until the writer is closed; returns once the download is listed.
    ''' </summary>
    Private Shared Function Downloading(name As String) As StreamWriter
        Dim pipe = Path.Combine(Path.GetTempPath(), "wave-tests", name)
        File.Delete(pipe)
        File.Delete(Path.Combine(Downloads, name))
        ' mkfifo makes a named pipe, so the download has no known size and stays open until its
        ' writer closes.
        Process.Start("mkfifo", """" & pipe & """").WaitForExit()
        Tab.SelectedBrowser.Source = New Uri(pipe)
        ' tee copies its standard input into the pipe. With AutoFlush, each Write reaches the
        ' browser at once.
        Dim writer = Process.Start(New ProcessStartInfo("tee", """" & pipe & """") With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        writer.StandardInput.AutoFlush = True
        Assert.True(WaitFor(Function() Forms.DownloadManager.ListBox1.Items.Contains("Currently downloading " & name & " from ")))
        Return writer.StandardInput
    End Function

    <Fact>
    Sub ADownloadIsSavedIntoDownloadsAndListedAsDownloadedTodayOnceWhateverTheTabsOpen()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                Dim manager = Forms.DownloadManager
                Dim saved = Path.Combine(Downloads, "j14.zip")
                File.Delete(saved)
                Dim shown As New List(Of String)
                ' Every text the Downloads button shows is recorded, so the exact order of its
                ' states can be checked.
                AddHandler main.DownloadsBtn.TextChanged, Sub() shown.Add(main.DownloadsBtn.Text)
                OpenTab("about:blank")
                Tab.Open(Page("j14.zip", "zipped"), False, True)
                Assert.True(WaitFor(Function() shown.LastOrDefault() = "Downloads"))
                ' The count goes up to 1 while the file downloads, then to 0, then the button
                ' returns to "Downloads".
                Assert.Equal({"Downloading (1)", "Downloading (0)", "Downloads"}, shown)
                Assert.Equal("zipped", File.ReadAllText(saved))
                ' Assert.Single checks that the finished download is listed only once.
                Assert.Single(manager.ListBox1.Items.Cast(Of String), "j14.zip downloaded today" & vbNewLine)
                WaitFor(Function() Not main.SlideInTab.Enabled)
                File.Delete(Path.Combine(Downloads, "j14 second.zip"))
                Dim kept = False
                ' When the download begins, this handler opens the Downloads window mid-download
                ' and records whether the running entry is already listed.
                Dim clicked As EventHandler(Of DownloadBeginEventArgs) = Sub()
                                                                             Raise(main.DownloadsBtn, "Click", EventArgs.Empty)
                                                                             kept = manager.ListBox1.Items.Cast(Of String).Any(Function(item) item.StartsWith("Currently downloading j14 second.zip"))
                                                                         End Sub
                AddHandler WebCore.DownloadBegin, clicked
                Try
                    Tab.SelectedBrowser.Source = New Uri(Page("j14 second.zip", "zipped again"))
                    Assert.True(WaitFor(Function() manager.ListBox1.Items.Contains("j14 second.zip downloaded today" & vbNewLine)))
                Finally
                    ' The handler is removed in Finally, so it cannot fire during later downloads
                    ' even if the wait fails.
                    RemoveHandler WebCore.DownloadBegin, clicked
                End Try
                Assert.True(kept)
                Assert.Equal("Downloads", main.DownloadsBtn.Text)
                Using unsized = Downloading("j14 unsized.zip")
                    unsized.Write("a")
                    ' The condition never holds, so this only waits out the given time between the
                    ' two writes.
                    WaitFor(Function() False, 0.3)
                    unsized.Write("b")
                End Using
                Assert.True(WaitFor(Function() File.Exists(Path.Combine(Downloads, "j14 unsized.zip")) AndAlso New FileInfo(Path.Combine(Downloads, "j14 unsized.zip")).Length = 2))
                ' The extra wait lets any late completion appear; Single then proves the unsized
                ' download was still listed just once.
                WaitFor(Function() False, 0.5)
                Assert.Single(manager.ListBox1.Items.Cast(Of String), "j14 unsized.zip downloaded today" & vbNewLine)
                Assert.Equal("Downloads", main.DownloadsBtn.Text)
                manager.Hide()
            End Sub)
    End Sub

    <Fact>
    Sub DownloadsWindowListsTheDownloadedFilesWithTheirDate()
        Run(Sub()
                Dim file = Path.Combine(Downloads, "j15.txt")
                Dim index = Listed(file)
                Dim manager = Forms.DownloadManager
                ' The date comes from the file's creation time, reduced to its Date and converted
                ' with the default format.
                Assert.Equal("j15.txt downloaded on " & IO.File.GetCreationTime(file).Date & vbNewLine, manager.ListBox1.Items(index))
                manager.Hide()
            End Sub)
    End Sub

    <Fact>
    Sub DeleteKeyInTheDownloadsWindowDeletesTheSelectedFile()
        Run(Sub()
                Dim file = Path.Combine(Downloads, "j15 deleted.txt")
                Dim manager = Forms.DownloadManager
                manager.ListBox1.SelectedIndex = Listed(file)
                ' Answering returns an empty result here, so deleting an existing file asks no
                ' question.
                Assert.Empty(Answering("No", Sub() Raise(manager.ListBox1, "KeyUp", New KeyEventArgs(Keys.Delete))))
                Assert.False(IO.File.Exists(file))
                Assert.DoesNotContain(manager.ListBox1.Items.Cast(Of String), Function(item) item.StartsWith("j15 deleted.txt"))
                Dim gone = Path.Combine(Downloads, "j15 gone.txt")
                Dim index = Listed(gone)
                ' A download is kept running while the selected entry's file has already been
                ' deleted outside the window.
                Using running = Downloading("j15 running.zip")
                    IO.File.Delete(gone)
                    ' For a missing file, both Delete and Enter show exactly one prompt, answered
                    ' "No". Either way the running download's entry stays listed.
                    For Each key In {Keys.Delete, Keys.Enter}
                        manager.ListBox1.SelectedIndex = index
                        Assert.Single(Answering("No", Sub() Raise(manager.ListBox1, "KeyUp", New KeyEventArgs(key))))
                        Assert.Contains("Currently downloading j15 running.zip from ", manager.ListBox1.Items.Cast(Of String))
                    Next
                End Using
                ' Closing the writer ends the pipe, and the running download then finishes and is
                ' listed as downloaded today.
                Assert.True(WaitFor(Function() manager.ListBox1.Items.Contains("j15 running.zip downloaded today" & vbNewLine)))
                manager.Hide()
            End Sub)
    End Sub
End Class
