' Shows the downloads as an owner-drawn list and lets the user open, delete or locate each file.
' Two list boxes are kept in step by index: ListBox1 holds the text shown to the user and ListBox2
' the full path of the same file. SelectedIndexChanged copies ListBox1's index across, and every
' open or delete then reads the path from ListBox2. Entries whose text starts with "Currently
' downloading" count as still in progress and are not opened. The form is hidden rather than
' closed, and its showing, hiding, activation and deactivation recolour the main form's
' DownloadsBtn with the shared Settings colours.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Public Class DownloadManager
    Dim SelectedDownload As String
    ''' <summary>
    ''' Cancelling the close keeps the form and both lists alive, so it can be shown again with the
    ''' same entries.
    ''' </summary>
    Private Sub DownloadManager_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True
        Me.Hide()
    End Sub
    Private Sub ListBox1_DClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        ' No selection, for example a double click below the last entry, does nothing.
        If ListBox1.SelectedItem = Nothing Then
            Exit Sub
        End If
        If ListBox1.SelectedItem.ToString.StartsWith("Currently downloading") Then
            MsgBox("That file is still downloading", , "Wave")
        Else
            Try
                ' Shell runs the path as a command line, and the surrounding quotes keep a path
                ' with spaces as one argument. A file that is not a program makes it throw, which
                ' falls through to the shell-execute attempt below.
                Shell("""" & ListBox2.SelectedItem.ToString & """")
            Catch ex As Exception
                Try
                    Dim FileOpener As New Process()
                    Dim starter As New ProcessStartInfo(ListBox2.SelectedItem)
                    ' UseShellExecute lets Windows open the file with the program registered for
                    ' its extension.
                    starter.UseShellExecute = True
                    starter.WindowStyle = ProcessWindowStyle.Normal
                    FileOpener.StartInfo = starter
                    FileOpener.Start()
                Catch ex2 As Exception
                    ' Both attempts failed, so the user may instead browse the downloads folder
                    ' under My Documents, which explorer opens in a new window.
                    If MsgBox("Wave couldn't open the file. Would you like to open the folder where this download is located at?", MsgBoxStyle.YesNo, "Wave") = MsgBoxResult.Yes Then
                        Process.Start("explorer.exe", String.Format("/n, /e, {0}", My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Downloads"))
                    End If
                End Try
            End Try
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Resume Next keeps a mismatch quiet: if ListBox2 has no item at ListBox1's index, the
        ' index copy throws and the labels are still cleared.
        On Error Resume Next
        ListBox2.SelectedIndex = ListBox1.SelectedIndex
        Label2.Text = ""
        Label3.Text = ""
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Try
            ' AllDialogs shows the Windows progress and confirmation dialogs. A declined
            ' confirmation raises an exception, like a locked or missing file, and lands in the
            ' Catch, so the entries are removed only after the file has gone to the Recycle Bin.
            My.Computer.FileSystem.DeleteFile(ListBox2.SelectedItem, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
            Dim RemovedIndex As Integer
            ' The index is read before either removal, and the same index is then removed from
            ' both lists to keep display text and path paired.
            RemovedIndex = ListBox1.SelectedIndex
            ListBox1.Items.RemoveAt(RemovedIndex)
            ListBox2.Items.RemoveAt(RemovedIndex)
            ContextMenuStrip1.Hide()
        Catch ex As Exception
            If MsgBox("Wave couldn't delete the file. Would you like to open the folder where this download is located at?", MsgBoxStyle.YesNo, "Wave") = MsgBoxResult.Yes Then
                Process.Start("explorer.exe", String.Format("/n, /e, {0}", My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Downloads"))
            End If
        End Try
    End Sub

    Private Sub Listbox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        ' Resume Next covers a draw call with e.Index of -1, as for an empty list, where
        ' Items.Item would throw.
        On Error Resume Next
        ' The state may combine flags, such as Selected with Focus: any state with Selected draws the
        ' highlight, and every other state the plain item.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            e.DrawBackground()
            Dim BoldFont As Font = New Font(e.Font.FontFamily, e.Font.Size, FontStyle.Bold)
            ' The fill starts one pixel down and is one pixel shorter, so the selection colour
            ' stops just short of the item's top edge.
            e.Graphics.FillRectangle(New SolidBrush(Settings.TabSelectedColor), e.Bounds.X, e.Bounds.Y + 1, e.Bounds.Width, e.Bounds.Height - 1)
            e.Graphics.DrawString(ListBox1.Items.Item(e.Index), BoldFont, New SolidBrush(Settings.TextColor), e.Bounds)
        Else
            e.DrawBackground()
            e.Graphics.DrawString(ListBox1.Items.Item(e.Index), e.Font, New SolidBrush(Settings.TextColor), e.Bounds)
            e.Graphics.DrawLine(New Pen(Settings.WindowColor), e.Bounds.X, e.Bounds.Y + e.Bounds.Height, e.Bounds.X + e.Bounds.Width, e.Bounds.Y + e.Bounds.Height)
            e.Graphics.DrawLine(New Pen(Settings.WindowColor), e.Bounds.X, e.Bounds.Y, e.Bounds.X + e.Bounds.Width, e.Bounds.Y)
            ' Each unselected draw sets the row height to 65 pixels.
            ListBox1.ItemHeight = 65
        End If
        ' Matching ColumnWidth to Width on every draw keeps a column as wide as the list after a
        ' resize.
        ListBox1.ColumnWidth = ListBox1.Width
    End Sub

    Private Sub DownloadManager_Hide(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub OpenFileLocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFileLocationToolStripMenuItem.Click
        Process.Start("explorer.exe", String.Format("/n, /e, {0}", My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Downloads"))
    End Sub

    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click

    End Sub

    Private Sub Label2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.TextChanged, Label3.TextChanged
        ' Handles both labels. Assigning Text here raises TextChanged again, but the new text no
        ' longer matches, so the second call changes nothing: "0%" becomes "Unknown", and "3 MB
        ' out of 0" becomes "3 MB out of Unknown Size".
        If Label2.Text = "0%" Then Label2.Text = "Unknown"
        If Label3.Text.Contains("out of 0") Then Label3.Text = Label3.Text.Replace("out of 0", "out of Unknown Size")
    End Sub

    Private Sub Label3_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.BackColorChanged, Label2.BackColorChanged, Label3.BackColorChanged, Label4.BackColorChanged
        ' Any change to the back colour of the four labels is reset to the menu colour through
        ' late-bound sender. The reset raises no further event once the colour equals the current
        ' value.
        sender.backcolor = Settings.MenuColor
    End Sub

    Private Sub DownloadManager_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Focus moving elsewhere hides the manager, so it behaves like a drop-down, and the button
        ' goes back to the window colour.
        Me.Hide()
        WaveMainForm.DownloadsBtn.BackColor = Settings.WindowColor
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            'Add a drop shadow to the window
            Dim cpar As CreateParams = MyBase.CreateParams
            ' Or adds the style bit while keeping every class style the base form already set.
            cpar.ClassStyle = cpar.ClassStyle Or &H20000
            Return cpar
        End Get
    End Property
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' Cancelling the menu when nothing is selected means its delete item never runs without a
        ' path.
        If ListBox1.SelectedItem Is Nothing Then
            e.Cancel = True
        End If
    End Sub

    Private Sub ListBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListBox1.KeyUp
        If ListBox1.SelectedItem IsNot Nothing Then
            If e.KeyCode = Keys.Delete Then
                Try
                    ' Same delete as the menu item. After it succeeds, the main form's
                    ' DownloadsBtn_Click is called directly, with Nothing for its event arguments.
                    My.Computer.FileSystem.DeleteFile(ListBox2.SelectedItem, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                    Dim RemovedIndex As Integer
                    RemovedIndex = ListBox1.SelectedIndex
                    ListBox1.Items.RemoveAt(RemovedIndex)
                    ListBox2.Items.RemoveAt(RemovedIndex)
                    WaveMainForm.DownloadsBtn_Click(WaveMainForm.DownloadsBtn, Nothing)
                    ContextMenuStrip1.Hide()
                Catch ex As Exception
                    Dim DownloadingAlready As Boolean
                    ' DownloadingAlready ends True as soon as one entry starts with "Currently
                    ' downloading". An empty list, or one with finished entries only, leaves it False.
                    For Each item As String In ListBox1.Items
                        If item.StartsWith("Currently downloading") Then
                            DownloadingAlready = True
                            Exit For
                        End If
                    Next
                    ' With no download in progress, the lists are rebuilt from the files actually
                    ' in the downloads folder, so an entry whose file is gone drops out. Each file
                    ' adds its path to ListBox2 and, at the same index, "name downloaded on " plus
                    ' its creation date and a newline to ListBox1. For example, a.zip shows as
                    ' "a.zip downloaded on " followed by the date without time. During a download
                    ' the lists are left alone, which keeps the in-progress entry.
                    If DownloadingAlready = False Then
                        ListBox1.Items.Clear()
                        ListBox2.Items.Clear()
                        For Each fileName As String In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Downloads")
                            ListBox2.Items.Add(fileName)
                            ListBox1.Items.Add(My.Computer.FileSystem.GetName(fileName) & " downloaded on " & My.Computer.FileSystem.GetFileInfo(fileName).CreationTime.Date & vbNewLine)
                        Next
                        WaveMainForm.DownloadsBtn.Text = "Downloads"
                    End If
                    If MsgBox("Wave couldn't delete the file. Would you like to open the folder where this download is located at?", MsgBoxStyle.YesNo, "Wave") = MsgBoxResult.Yes Then
                        ' Activating the main form first deactivates this one, whose Deactivate
                        ' handler hides it before explorer opens.
                        WaveMainForm.Activate()
                        Process.Start("explorer.exe", String.Format("/n, /e, {0}", My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Downloads"))
                    End If
                End Try
            End If
            If e.KeyCode = Keys.Enter Then
                ' Enter mirrors the double click, and for an entry still downloading it also calls
                ' the main form's button handler.
                If ListBox1.SelectedItem.ToString.StartsWith("Currently downloading") Then
                    MsgBox("That file is still downloading", , "Wave")
                    WaveMainForm.DownloadsBtn_Click(WaveMainForm.DownloadsBtn, Nothing)
                Else
                    Try
                        Shell("""" & ListBox2.SelectedItem.ToString & """")
                    Catch ex As Exception
                        Try
                            Dim FileOpener As New Process()
                            Dim starter As New ProcessStartInfo(ListBox2.SelectedItem)
                            starter.UseShellExecute = True
                            starter.WindowStyle = ProcessWindowStyle.Normal
                            FileOpener.StartInfo = starter
                            FileOpener.Start()
                        Catch ex2 As Exception

                            ' A failed open rebuilds the lists from the folder exactly as a failed
                            ' delete does, unless an entry is still downloading.
                            Dim DownloadingAlready As Boolean
                            For Each item As String In ListBox1.Items
                                If item.StartsWith("Currently downloading") Then
                                    DownloadingAlready = True
                                    Exit For
                                End If
                            Next
                            If DownloadingAlready = False Then
                                ListBox1.Items.Clear()
                                ListBox2.Items.Clear()
                                For Each fileName As String In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Downloads")
                                    ListBox2.Items.Add(fileName)
                                    ListBox1.Items.Add(My.Computer.FileSystem.GetName(fileName) & " downloaded on " & My.Computer.FileSystem.GetFileInfo(fileName).CreationTime.Date & vbNewLine)
                                Next
                                WaveMainForm.DownloadsBtn.Text = "Downloads"
                            End If
                            If MsgBox("Wave couldn't open the file. Would you like to open the folder where this download is located at?", MsgBoxStyle.YesNo, "Wave") = MsgBoxResult.Yes Then
                                Process.Start("explorer.exe", String.Format("/n, /e, {0}", My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Midenor Programs\Downloads"))
                            End If
                        End Try
                    End Try
                End If
            End If
        End If
    End Sub
    Private Sub DownloadManager_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Showing gives the downloads button the menu colour and hiding restores the window
        ' colour, so the button marks whether the list is open.
        If Me.Visible Then
            WaveMainForm.DownloadsBtn.BackColor = Settings.MenuColor
        Else
            WaveMainForm.DownloadsBtn.BackColor = Settings.WindowColor
        End If
    End Sub

    Private Sub DownloadManager_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activation repeats the menu colour for a form that is already visible being brought
        ' forward, where VisibleChanged does not fire.
        WaveMainForm.DownloadsBtn.BackColor = Settings.MenuColor
    End Sub
End Class
