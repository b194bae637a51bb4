Imports System.IO

Public Class DownloadTests
    <Fact>
    Sub ADownloadIsSavedIntoDownloadsAndListedAsDownloadedToday()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                Dim saved = Path.Combine(Downloads, "j14.zip")
                File.Delete(saved)
                Dim shown As New List(Of String)
                AddHandler main.DownloadsBtn.TextChanged, Sub() shown.Add(main.DownloadsBtn.Text)
                Tab.Open(Page("j14.zip", "zipped"), False, True)
                Assert.True(WaitFor(Function() shown.LastOrDefault() = "Downloads"))
                Assert.StartsWith("Downloading (", shown.First())
                Assert.Equal("zipped", File.ReadAllText(saved))
                Assert.Contains("j14.zip downloaded today" & vbNewLine, Forms.DownloadManager.ListBox1.Items.Cast(Of String))
                WaitFor(Function() Not main.SlideInTab.Enabled)
            End Sub)
    End Sub

    <Fact>
    Sub DownloadsWindowListsTheDownloadedFilesWithTheirDate()
        Run(Sub()
                Directory.CreateDirectory(Downloads)
                Dim file = Path.Combine(Downloads, "j15.txt")
                IO.File.WriteAllText(file, "listed")
                Raise(Forms.WaveMainForm.DownloadsBtn, "Click", EventArgs.Empty)
                Dim manager = Forms.DownloadManager
                Dim index = manager.ListBox2.Items.Cast(Of String).ToList().FindIndex(Function(item) item.EndsWith("j15.txt"))
                Assert.Equal("j15.txt downloaded on " & IO.File.GetCreationTime(file).Date & vbNewLine, manager.ListBox1.Items(index))
                manager.Hide()
            End Sub)
    End Sub

    <Fact>
    Sub DeleteKeyInTheDownloadsWindowDeletesTheSelectedFile()
        Run(Sub()
                Directory.CreateDirectory(Downloads)
                Dim file = Path.Combine(Downloads, "j15 deleted.txt")
                IO.File.WriteAllText(file, "deleted")
                Raise(Forms.WaveMainForm.DownloadsBtn, "Click", EventArgs.Empty)
                Dim manager = Forms.DownloadManager
                manager.ListBox1.SelectedIndex = manager.ListBox2.Items.Cast(Of String).ToList().FindIndex(Function(item) item.EndsWith("j15 deleted.txt"))
                Assert.Empty(Answering("No", Sub() Raise(manager.ListBox1, "KeyUp", New KeyEventArgs(Keys.Delete))))
                Assert.False(IO.File.Exists(file))
                Assert.DoesNotContain(manager.ListBox1.Items.Cast(Of String), Function(item) item.StartsWith("j15 deleted.txt"))
                manager.Hide()
            End Sub)
    End Sub
End Class
