Imports System.IO

Public Class DownloadTests
    ''' <summary>Puts file into Downloads and opens the Downloads window by its button; returns the file's place in its lists.</summary>
    Private Shared Function Listed(file As String) As Integer
        Directory.CreateDirectory(Downloads)
        IO.File.WriteAllText(file, "downloaded")
        Raise(Forms.WaveMainForm.DownloadsBtn, "Click", EventArgs.Empty)
        Return Forms.DownloadManager.ListBox2.Items.Cast(Of String).ToList().FindIndex(Function(item) item.EndsWith(Path.GetFileName(file)))
    End Function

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
                Dim file = Path.Combine(Downloads, "j15.txt")
                Dim index = Listed(file)
                Dim manager = Forms.DownloadManager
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
                Assert.Empty(Answering("No", Sub() Raise(manager.ListBox1, "KeyUp", New KeyEventArgs(Keys.Delete))))
                Assert.False(IO.File.Exists(file))
                Assert.DoesNotContain(manager.ListBox1.Items.Cast(Of String), Function(item) item.StartsWith("j15 deleted.txt"))
                manager.Hide()
            End Sub)
    End Sub
End Class
