Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' These tests check what the single start done by Run leaves behind, along with addresses handed
''' over through the registry and input on the titlebar.
''' </summary>
Public Class StartTests
    <Fact>
    Sub StartWritesTheDefaultsAndShowsTheStoredTheme()
        Run(Sub()
                Dim key = Registry.CurrentUser.OpenSubKey("Midenor\Wave")
                ' Version is stored as the string "6", so it is compared as text.
                Assert.Equal("6", key.GetValue("Version"))
                Assert.True(File.Exists(Documents & "/Themes/theme.Default Theme By Midenor.shaniotheme"))
                Assert.True(File.Exists(Documents & "/Themes/Temp/temp.midenor"))
                ' DownloadsAtStart was taken by Start right after the main form was shown.
                Assert.True(DownloadsAtStart)
                Assert.Equal(Settings.WindowColor, Forms.WaveMainForm.Titlebar.BackColor)
                Assert.Equal(Settings.TabSelectedColor, Forms.WaveMainForm.Toolbar.BackColor)
                ' The stored theme path may use backslashes, and replacing them lets GetFileName
                ' take the last segment with slash separators.
                Dim theme = Path.GetFileName(CStr(key.GetValue("Theme")).Replace("\", "/"))
                ' After a collection, none comes to close a file that UpdateTheme would leave open.
                GC.Collect()
                GC.WaitForPendingFinalizers()
                Settings.UpdateTheme()
                ' OpenFiles lists the target of each open descriptor, so a theme file UpdateTheme
                ' left open would match here.
                Assert.DoesNotContain(OpenFiles(), Function(open) open.EndsWith(theme, StringComparison.OrdinalIgnoreCase))
            End Sub)
    End Sub

    <Fact>
    Sub ALinkHandedOverByASecondLaunchOpensInATab()
        Run(Sub()
                Dim handed = Page("j2.html", "<title>Handed over</title>")
                ' The address is written before the alreadyrunning flag, so it is already in place
                ' when the flag appears.
                Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "tabtoopen", handed)
                Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "alreadyrunning", "yes")
                Assert.True(WaitFor(Function() Tab.SelectedBrowser.Title = "Handed over" AndAlso Not Forms.WaveMainForm.SlideInTab.Enabled))
            End Sub)
    End Sub

    <Fact>
    Sub DoubleClickOnTheTitlebarRestoresAndMaximizesTheWindowAndDroppedFilesOpenInTabs()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                Dim working = Screen.PrimaryScreen.WorkingArea.Size
                ' The first double-click takes the maximised window down to a smaller size, and
                ' the second maximises it again to the working area at the origin.
                Raise(main.Titlebar, "DoubleClick", EventArgs.Empty)
                Assert.NotEqual(working, main.Size)
                Raise(main.Titlebar, "DoubleClick", EventArgs.Empty)
                Assert.Equal(working, main.Size)
                Assert.Equal(Point.Empty, main.Location)
                Dim text As New DragEventArgs(New DataObject(DataFormats.Text, "http://midenor.example/wave"), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
                Raise(main.Titlebar, "DragEnter", text)
                ' Dragged text is refused, leaving the effect at None, while a file drop gets Copy
                ' and opens in a new tab.
                Assert.Equal(DragDropEffects.None, text.Effect)
                Dim dropped = Page("j3.html", "<title>Dropped</title>")
                Dim files As New DragEventArgs(New DataObject(DataFormats.FileDrop, {dropped}), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
                Raise(main.Titlebar, "DragEnter", files)
                Raise(main.Titlebar, "DragDrop", files)
                Assert.Equal(DragDropEffects.Copy, files.Effect)
                Assert.Equal("Dropped", Loaded(Tab.SelectedBrowser).Title)
            End Sub)
    End Sub

    <Fact>
    Sub UpdateFileAnsweringYesShowsTheUpdateDialogAtStart()
        ' StartDialogs holds the text of every dialog shown during start, while the update file
        ' read "yes".
        Run(Sub() Assert.Contains("Update - Wave", StartDialogs))
    End Sub
End Class
