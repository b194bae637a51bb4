Imports System.IO
Imports Microsoft.Win32

Public Class StartTests
    <Fact>
    Sub StartWritesTheDefaultsAndShowsTheStoredTheme()
        Run(Sub()
                Dim key = Registry.CurrentUser.OpenSubKey("Midenor\Wave")
                Assert.Equal("6", key.GetValue("Version"))
                Assert.True(File.Exists(Documents & "/Themes/theme.Default Theme By Midenor.shaniotheme"))
                Assert.True(File.Exists(Documents & "/Themes/Temp/temp.midenor"))
                Assert.Equal(Settings.WindowColor, Forms.WaveMainForm.Titlebar.BackColor)
                Assert.Equal(Settings.TabSelectedColor, Forms.WaveMainForm.Toolbar.BackColor)
            End Sub)
    End Sub

    <Fact>
    Sub ALinkHandedOverByASecondLaunchOpensInATab()
        Run(Sub()
                Dim handed = Page("j2.html", "<title>Handed over</title>")
                Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "tabtoopen", handed)
                Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "alreadyrunning", "yes")
                Assert.True(WaitFor(Function() Tab.SelectedBrowser.Title = "Handed over" AndAlso Not Forms.WaveMainForm.SlideInTab.Enabled))
            End Sub)
    End Sub

    <Fact>
    Sub DoubleClickOnTheTitlebarRestoresAndMaximizesTheWindow()
        Run(Sub()
                Dim main = Forms.WaveMainForm
                Dim working = Screen.PrimaryScreen.WorkingArea.Size
                Raise(main.Titlebar, "DoubleClick", EventArgs.Empty)
                Assert.NotEqual(working, main.Size)
                Raise(main.Titlebar, "DoubleClick", EventArgs.Empty)
                Assert.Equal(working, main.Size)
                Assert.Equal(Point.Empty, main.Location)
            End Sub)
    End Sub

    <Fact>
    Sub UpdateFileAnsweringYesShowsTheUpdateDialogAtStart()
        Run(Sub() Assert.Contains("Update - Wave", StartDialogs))
    End Sub
End Class
