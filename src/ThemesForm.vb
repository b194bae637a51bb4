Imports System.ComponentModel
Imports Awesomium.Core
Imports Awesomium.Windows.Forms

Public Class ThemesForm
    Dim OldLoc As Size
    Dim OldSize As Size
    Dim Dragging As Boolean
    Dim isResizing As Boolean
    Dim TitleMouseLocX As Integer
    Dim TitleMouseLocY As Integer
    Dim host As String
    Dim username As String
    Dim password As String
    Dim currentdirectory As String
    Dim OpenTheme As Boolean
    ''' <summary>
    ''' Hover and text colours of the mock-up labels. PreHover and PreLeave read them at event time,
    ''' so a new pick takes effect without rewiring any handler.
    ''' </summary>
    Dim PreviewHoverColor As Color
    Dim PreviewTextColor As Color

    'Vars for theme upload
    Dim ThemeLocation As String
    Dim Success As Boolean
    ''' <summary>
    ''' Name of the theme that was current before a live preview, put back by Label4_Click.
    ''' </summary>
    Dim OriginalThemeName As String
    ''' <summary>
    ''' The 12-character code mailed to the user; the upload worker waits until TypedCode equals it.
    ''' </summary>
    Dim SecCode As String
    ''' <summary>
    ''' Set by the worker once the mail is sent, so that ProgressChanged shows the code box on the
    ''' UI thread.
    ''' </summary>
    Dim ShowConf As Boolean
    ''' <summary>
    ''' Status text the upload worker hands to ProgressChanged, which copies it into Button1.
    ''' </summary>
    Dim StatusTextUpload As String
    ''' <summary>
    ''' When True at a progress report, ProgressChanged ends the upload state and re-enables the
    ''' form; Button1_Click clears it before each run.
    ''' </summary>
    Dim Cancel As Boolean
    Dim Lst1 As String
    Dim Lst2 As String
    Dim Lst3 As String
    Dim Lst4 As String
    Dim Lst5 As String
    Dim Lst6 As String
    Dim ThmNameWAuthor As String
    Dim EnableListbox As Boolean
    ''' <summary>
    ''' Count of themes downloaded during the current refresh, shown in the status text and reset to
    ''' 0 when the worker completes.
    ''' </summary>
    Dim newnumber As Integer = 0
    ''' <summary>
    ''' Status text of the theme-loading worker, copied to StatusLabelBottom on each progress
    ''' report.
    ''' </summary>
    Dim Status As String
    Dim AddTheme As Boolean
    Dim DownloadThemeInt As Integer = 1
    ''' <summary>
    ''' True from the start of an upload until a report with Cancel set, so the upload tab can be
    ''' reopened without resetting its fields.
    ''' </summary>
    Dim AlreadyUploading As Boolean
    ' TextBox2's text, kept on the UI thread for the upload worker to read.
    Dim TypedCode As String = ""
    ' The e-mail address, display name and theme name of the upload, kept when it starts.
    Dim UploadEmail As String
    Dim UploadName As String
    Dim UploadThemeName As String

    ''' <summary>
    ''' Entries taken out of ListBox1 while only the user's own themes are shown; RadioButton1 puts
    ''' them back.
    ''' </summary>
    Dim HideItems As New List(Of String)

    ''' <summary>
    ''' Each colour button follows the same steps. It picks a colour into its swatch, switches to
    ''' the create panel and shows the form again if it went hidden, since the Deactivate handler
    ''' hides the form when the modal dialog takes focus. The swatch's BackColor change then
    ''' repaints the mock-up through the BackColorChanged handlers below.
    ''' </summary>
    Private Sub SelWinColor_Click(sender As Object, e As EventArgs) Handles SelWinColor.Click
        If ColorPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            WinColorPreview.BackColor = ColorPicker.Color
        End If

        ' Index 1 is the create panel; the ComboBox1 handler shows it and hides the other panels.
        ComboBox1.SelectedIndex = 1
        If Not Me.Visible Then
            Me.BackColor = Settings.MenuColor
            Me.Show()
        End If
        OpenTheme = True
    End Sub

    Private Sub ChangeTextColor_Click(sender As Object, e As EventArgs) Handles ChangeTextColor.Click
        If ColorPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextcolorPreview.BackColor = ColorPicker.Color
        End If
        ComboBox1.SelectedIndex = 1
        If Not Me.Visible Then
            Me.BackColor = Settings.MenuColor
            Me.Show()
        End If
        OpenTheme = True
    End Sub

    Private Sub ChangeMenuColor_Click(sender As Object, e As EventArgs) Handles ChangeMenuColor.Click
        If ColorPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            MenuColorPreview.BackColor = ColorPicker.Color
        End If
        ComboBox1.SelectedIndex = 1
        If Not Me.Visible Then
            Me.BackColor = Settings.MenuColor
            Me.Show()
        End If
        OpenTheme = True
    End Sub

    Private Sub ChangeHoverColor_Click(sender As Object, e As EventArgs) Handles ChangeHoverColor.Click
        If ColorPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            HoverColorPreview.BackColor = ColorPicker.Color
        End If
        ComboBox1.SelectedIndex = 1
        If Not Me.Visible Then
            Me.BackColor = Settings.MenuColor
            Me.Show()
        End If
        OpenTheme = True
    End Sub

    ''' <summary>
    ''' Wired to the mock-up labels by the hover swatch handler. The sender is late-bound, so any
    ''' control with a ForeColor works.
    ''' </summary>
    Sub PreHover(ByVal sender As Object, ByVal e As EventArgs)
        sender.ForeColor = PreviewHoverColor
    End Sub

    Sub PreLeave(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' If the colour can't be set, the label falls back to white.
            sender.ForeColor = PreviewTextColor
        Catch ex As Exception
            sender.ForeColor = Color.White
        End Try
    End Sub

    Private Sub ChangeTabColor_Click(sender As Object, e As EventArgs) Handles ChangeTabColor.Click
        If ColorPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            TabColorPreview.BackColor = ColorPicker.Color
        End If
        ComboBox1.SelectedIndex = 1
        If Not Me.Visible Then
            Me.BackColor = Settings.MenuColor
            Me.Show()
        End If
        OpenTheme = True
    End Sub

    Private Sub ChangeSelTabColor_Click(sender As Object, e As EventArgs) Handles ChangeSelTabColor.Click
        If ColorPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ChangeSelColorPreview.BackColor = ColorPicker.Color
        End If
        ComboBox1.SelectedIndex = 1
        If Not Me.Visible Then
            Me.BackColor = Settings.MenuColor
            Me.Show()
        End If
        OpenTheme = True
    End Sub

    ''' <summary>
    ''' Applies the chosen list entry as the current theme. A theme file's first line holds the
    ''' name, and the next six lines hold the colours in the order SaveTheme writes them, each an
    ''' HTML colour followed by its tag.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            Dim ChosenThemeFile As String
            ' When several files have a first line containing the selected text, the last one
            ' enumerated wins. An empty file makes ReadLine return Nothing, so Contains throws and
            ' the Catch below takes over.
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes")
                Dim Rdr As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(foundFile)
                Dim CurLine = Rdr.ReadLine
                If CurLine.Contains(ListBox1.SelectedItem.ToString) Then
                    ChosenThemeFile = foundFile
                End If
                Rdr.Close()
                Rdr.Dispose()
            Next
            ' The path is stored in the registry and read back, so the file opened is the same one
            ' the upload worker later finds there.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "Theme", ChosenThemeFile)
            Dim strValue As String = My.Computer.Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("Theme")
            Dim Reader As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(strValue)
            Settings.ThemeName = Reader.ReadLine.ToString
            ' The tag is stripped to leave the HTML colour. For example, "#1E1E1E<WindowColor>"
            ' becomes "#1E1E1E", which FromHtml turns into RGB 30,30,30.
            Settings.WindowColor = System.Drawing.ColorTranslator.FromHtml(Reader.ReadLine.ToString.Replace("<WindowColor>", ""))
            Settings.TextColor = System.Drawing.ColorTranslator.FromHtml(Reader.ReadLine.ToString.Replace("<TextColor>", ""))
            Settings.MenuColor = System.Drawing.ColorTranslator.FromHtml(Reader.ReadLine.ToString.Replace("<MenuColor>", ""))
            Settings.HoverColor = System.Drawing.ColorTranslator.FromHtml(Reader.ReadLine.ToString.Replace("<HoverColor>", ""))
            Settings.TabColor = System.Drawing.ColorTranslator.FromHtml(Reader.ReadLine.ToString.Replace("<TabColor>", ""))
            Settings.TabSelectedColor = System.Drawing.ColorTranslator.FromHtml(Reader.ReadLine.ToString.Replace("<SelTabColor>", ""))
            ' UpdateTheme is called only after all six colours are set, so it sees one complete
            ' theme.
            Settings.UpdateTheme(False)
            Reader.Close()
            Reader.Dispose()
        Catch ex As Exception

        End Try
        ' Runs even when the block above failed, so the name and window title still follow the
        ' selection.
        Settings.ThemeName = Me.ListBox1.SelectedItem
        Me.Text = "Themes - Current theme: " & Settings.ThemeName
    End Sub

    Private Sub LabelEnterColor(ByVal sender As Label, ByVal e As EventArgs)
        sender.ForeColor = Color.Gray
    End Sub

    Private Sub LabelLeaveColor(ByVal sender As Label, ByVal e As EventArgs)
        sender.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Shows the upload panel for the selected theme. It fills the display name from the Windows
    ''' user name, keeping the part after the first backslash.
    ''' </summary>
    Private Sub UploadThemeTab_Click(sender As Object, e As EventArgs) Handles UploadThemeTab.Click
        If ListBox1.SelectedItem IsNot Nothing Then
            UploadThmPanel.BringToFront()
            CrtThemePanel.Hide()
            ThemesPanel.Hide()
            UploadThmPanel.Show()
            ThemeNameLabel.Text = ListBox1.SelectedItem
            ' "DOMAIN\sam" gives "sam"; with no backslash, IndexOf returns -1, so Substring(0)
            ' keeps the whole name.
            DispName.Text = My.User.Name.Substring((My.User.Name.IndexOf("\") + 1))
        Else
            StatusLabelBottom.Text = "Please select a theme to upload from the Themes tab"
        End If
    End Sub

    Private Sub ThemesForm_Load_1(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loading starts as soon as the form loads; the list is filled in RunWorkerCompleted.
        LoadThemes.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Hide raises VisibleChanged, which sets the main form's button to WindowColor; the next line
    ''' then overrides that with the title bar colour.
    ''' </summary>
    Private Sub ThemesForm_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Me.Hide()
        WaveMainForm.ThemesBtn.BackColor = WaveMainForm.Titlebar.BackColor
    End Sub
    ''' <summary>
    ''' ORs an extra bit into the window class style the base form would use; it applies only when
    ''' the window handle is created.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim parameters As CreateParams = MyBase.CreateParams
            parameters.ClassStyle = parameters.ClassStyle Or &H20000
            Return parameters
        End Get
    End Property

    ''' <summary>
    ''' Writes a new theme file from the six swatches. In the rejected case and the saved case
    ''' alike, it then rebuilds the list from the first line of every theme file.
    ''' </summary>
    Private Sub SaveTheme_Click_1(sender As Object, e As EventArgs) Handles SaveTheme.Click
        Dim WindowColor As String
        Dim TextColor As String
        Dim MenuColor As String
        Dim HoverColor As String
        Dim TabColor As String
        Dim SelTabColor As String
        ' The name becomes part of the file name, so path separators and ':' are rejected along
        ' with other punctuation.
        Dim InvalidChars As String = ",.?/\¬`!" & Chr(34) & "£$%^&*-+='@#~:;|<>¦{}[]()`¬" & Chr(34)
        If TextBox1.Text.IndexOfAny(InvalidChars.ToCharArray()) >= 0 Then
            MsgBox("Your theme name contains one or more of these invalid characters: ,.?/\¬`!" & Chr(34) & "£$%^&*-+='@#~:;|<>¦{}[]()`¬" & Chr(34) & " ", MsgBoxStyle.OkOnly, "Wave- Invalid Characters")
            Me.Show()
            ' The message box takes focus and the Deactivate handler hides the form, so the form
            ' is shown again and put back on the create panel.
            ComboBox1.SelectedIndex = 1
        ElseIf TextBox1.Text = "" Then
            MsgBox("You must type in a Theme Name!!", MsgBoxStyle.OkOnly, "Themes - Wave")
            Me.Show()
            ComboBox1.SelectedIndex = 1
        Else
            SaveTheme.Text = "Creating"
            ' Each colour line is the HTML colour followed by its tag; for example, RGB 30,30,30
            ' gives "#1E1E1E<WindowColor>". ListBox1_SelectedIndexChanged strips the tag again
            ' when reading.
            WindowColor = System.Drawing.ColorTranslator.ToHtml(WinColorPreview.BackColor) & "<WindowColor>"
            TextColor = System.Drawing.ColorTranslator.ToHtml(TextcolorPreview.BackColor) & "<TextColor>"
            MenuColor = System.Drawing.ColorTranslator.ToHtml(MenuColorPreview.BackColor) & "<MenuColor>"
            HoverColor = System.Drawing.ColorTranslator.ToHtml(HoverColorPreview.BackColor) & "<HoverColor>"
            TabColor = System.Drawing.ColorTranslator.ToHtml(TabColorPreview.BackColor) & "<TabColor>"
            SelTabColor = System.Drawing.ColorTranslator.ToHtml(ChangeSelColorPreview.BackColor) & "<SelTabColor>"
            ' For the name "Ocean" the file is "theme.Ocean by You.shaniotheme" and its first line
            ' is "Ocean by You". The upload later replaces "You" with the display name. With
            ' append False, a theme of the same name is overwritten.
            My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\theme." & Me.TextBox1.Text & " by You.shaniotheme", Me.TextBox1.Text & " by You" & vbNewLine & WindowColor & vbNewLine & TextColor & vbNewLine & MenuColor & vbNewLine & HoverColor & vbNewLine & TabColor & vbNewLine & SelTabColor, False)
            MsgBox("Theme created!", MsgBoxStyle.OkOnly, "Success - Wave")
            Me.Show()
            Settings.ThemeName = Me.TextBox1.Text & " by You"
            ComboBox1.SelectedIndex = 0
            SaveTheme.Text = "Save"
        End If
        ListBox1.Items.Clear()
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes")
            Dim Rdr As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(foundFile)
            ' List entries are the name lines, not file names; ListBox1_SelectedIndexChanged maps
            ' them back by searching the files' first lines.
            ListBox1.Items.Add(Rdr.ReadLine.ToString)
            Rdr.Close()
        Next
    End Sub

    ''' <summary>
    ''' Starts a live preview. It pushes the swatch colours into Settings and marks the theme name
    ''' "temp", which the list views check so they return to the create panel while the preview is
    ''' on.
    ''' </summary>
    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        OriginalThemeName = Settings.ThemeName
        Label4.Show()
        Settings.WindowColor = WinColorPreview.BackColor
        Settings.TextColor = TextcolorPreview.BackColor
        Settings.MenuColor = MenuColorPreview.BackColor
        Settings.HoverColor = HoverColorPreview.BackColor
        Settings.TabColor = TabColorPreview.BackColor
        Settings.TabSelectedColor = ChangeSelColorPreview.BackColor
        Settings.UpdateTheme(True)
        Label4.BackColor = Color.Black
        Label4.ForeColor = Color.White
        ' Set after UpdateTheme, so the update still runs with the previous name.
        Settings.ThemeName = "temp"
    End Sub


    ''' <summary>
    ''' Puts back only the saved theme name before UpdateTheme(False); this handler does not reset
    ''' the colours itself.
    ''' </summary>
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        Settings.ThemeName = OriginalThemeName
        Label4.Hide()
        Settings.UpdateTheme(False)
    End Sub

    ''' <summary>
    ''' Starts the upload. The worker reads only the copies taken below, not the controls, because
    ''' it runs off the UI thread.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click

        ' Only requests that an earlier run stop; it does not wait for it.
        UploadTheme.CancelAsync()
        ' This text is the marker EmailBox_TextChanged writes for an address that lacks "@" or
        ' ".".
        If DispName.Text = "Not a valid email ^" Then
            MsgBox("Your email address is not valid, please check it.", MsgBoxStyle.OkOnly, "Wave")
            Me.Show()
            ComboBox1.SelectedIndex = 0
            UploadThmPanel.BringToFront()
            ThemesPanel.Hide()
            UploadThmPanel.Show()
        Else
            ' "no" in the registry means no address has been confirmed yet, so the code box is
            ' shown at once.
            If My.Computer.Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("ConfirmedEmail") = "no" Then
                TextBox2.Show()
            End If
            AlreadyUploading = True
            Button2.Show()
            DispName.Enabled = False
            EmailBox.Enabled = False
            Button1.Enabled = False

            ' Reset before the run so the first progress report does not restore the idle form.
            Cancel = False
            UploadEmail = EmailBox.Text
            UploadName = DispName.Text
            UploadThemeName = ThemeNameLabel.Text
            UploadTheme.RunWorkerAsync()
        End If

    End Sub


    ''' <summary>
    ''' Asks the server for the file size, and a reply means the file exists. Only a WebException
    ''' whose status is ActionNotTakenFileUnavailable returns False. Any other WebException status
    ''' still reaches Return True, and other exceptions pass to the caller.
    ''' </summary>
    Public Function CheckIfFtpFileExists(ByVal fileUri As String) As Boolean
        Dim request As System.Net.FtpWebRequest = System.Net.WebRequest.Create(fileUri)
        request.Credentials = New System.Net.NetworkCredential("FTP_USER", "FTP_PASSWORD")
        request.Method = System.Net.WebRequestMethods.Ftp.GetFileSize
        Try
            Dim response As System.Net.FtpWebResponse = request.GetResponse()
            response.Close()
        Catch ex As System.Net.WebException
            Dim response As System.Net.FtpWebResponse = ex.Response
            If _
                System.Net.FtpStatusCode.ActionNotTakenFileUnavailable = _
                 response.StatusCode Then
                Return False
            End If
        End Try
        Return True
    End Function

    ''' <summary>
    ''' MsgBox for the workers: the box is shown on the UI thread, and the worker waits for the answer.
    ''' </summary>
    Private Function UiMsgBox(Prompt As Object, Optional Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional Title As Object = Nothing) As MsgBoxResult
        ' Invoke blocks the worker until the box is closed, so the answer can decide the worker's
        ' next step.
        Return Me.Invoke(New Func(Of MsgBoxResult)(Function() MsgBox(Prompt, Buttons, Title)))
    End Function


    ''' <summary>
    ''' Uploads the current theme file under the uploader's display name. If that name is free on
    ''' the server, it checks whether the e-mail address is confirmed. If it is not, it mails a code
    ''' and waits for it before uploading. Each ending reports progress with Cancel set, so the UI
    ''' thread restores the form.
    ''' </summary>
    Private Sub UploadTheme_DoWork(sender As Object, e As DoWorkEventArgs) Handles UploadTheme.DoWork

        Dim CurThemeLocation As String = My.Computer.Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("Theme")
        ThemeLocation = CurThemeLocation
        Dim FileWithoutDirectory As String = My.Computer.FileSystem.GetName(CurThemeLocation)
        ' For "theme.Ocean by You.shaniotheme" and display name "sam", the remote name is
        ' "theme.Ocean by sam.shaniotheme". Replace changes every "You" in the file name.
        If CheckIfFtpFileExists("ftp://themes.example/themes/" & FileWithoutDirectory.Replace("You", UploadName)) = False Then
            If My.Computer.Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("ConfirmedEmail") = "no" Or My.Computer.Registry.CurrentUser.OpenSubKey("Midenor\Wave").GetValue("ConfirmedEmail") <> UploadEmail.ToLower Then
                Dim SendConfirmation As Boolean = UiMsgBox("We need to confirm your email, we are going to send a confirmation code to your email. If your email is confirmed, we will save it for next time so you don't have to confirm your email again. Send email to " & UploadEmail & "?", MsgBoxStyle.YesNo, "Wave - First time confirm email.") = MsgBoxResult.Yes
                If SendConfirmation = True Then
                    ' Characters to use within the confirmation code'
                    Dim Symbols As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
                    ' The code comes from a cryptographic generator, one byte at a time.
                    Dim Randomclass As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                    Dim RandomByte(0) As Byte
                    ' Create StringBuilder to append characters.'
                    Dim Randomstring As New System.Text.StringBuilder
                    ' Define variables.'
                    Dim count As Integer
                    Dim charposition As Integer
                    ' Loop 12 times.'
                    For count = 1 To 12 Step 1
                        ' Bytes 252 to 255 are drawn again because 252 = 7 × 36. Each of the 36
                        ' symbols then maps from exactly seven byte values, so Mod gives every
                        ' symbol the same chance.
                        Do
                            Randomclass.GetBytes(RandomByte)
                        Loop While RandomByte(0) >= 252
                        charposition = RandomByte(0) Mod Symbols.Length
                        ' Append character in position to string builder.'
                        Randomstring.Append(Symbols.Substring(charposition, 1))
                        ' Loop again to create next character.'
                    Next count
                    ' Twelve symbols from a set of 36 give 36^12 possible codes.
                    SecCode = Randomstring.ToString()
                    Try

                        Dim SmtpServer As New System.Net.Mail.SmtpClient
                        Dim mail As New System.Net.Mail.MailMessage

                        SmtpServer.UseDefaultCredentials = False
                        SmtpServer.Credentials = New System.Net.NetworkCredential("noreply@themes.example", "SMTP_PASSWORD")
                        ' Port 587 with EnableSsl upgrades the connection to TLS before the
                        ' credentials are sent.
                        SmtpServer.Port = 587
                        SmtpServer.EnableSsl = True
                        SmtpServer.Host = "smtp.live.com"

                        mail = New System.Net.Mail.MailMessage()
                        mail.From = New System.Net.Mail.MailAddress("noreply@themes.example")
                        mail.To.Add(UploadEmail)
                        mail.Subject = "Wave - Theme upload confirmation - Midenor"
                        mail.IsBodyHtml = False
                        mail.Body = UploadName & ", Your confirmation number to upload the theme " & UploadThemeName & " is: " & SecCode
                        SmtpServer.Send(mail)
                        ' ProgressChanged reads these two fields once the report below reaches the
                        ' UI thread.
                        ShowConf = True
                        StatusTextUpload = "Email sent! Please check your inbox or spam for the confirmation email and type it in the confirmation box."
                        UploadTheme.ReportProgress(1)
                    Catch ex As Exception
                        UiMsgBox("Failed to send confirmation email. Error code: " & vbNewLine & ex.Message, MsgBoxStyle.OkOnly, "Wave - Failed")
                        ' After a failed send, the worker still goes on to the wait loop below,
                        ' which leaves at its first cancellation check.
                        Cancel = True
                        Me.UploadTheme.ReportProgress(1)
                        Me.UploadTheme.CancelAsync()
                    End Try
                Else
                    Cancel = True
                    Me.UploadTheme.ReportProgress(1)
                    Me.UploadTheme.CancelAsync()
                    Exit Sub
                End If

                ' Polls TypedCode, which TextBox2_TextChanged updates on the UI thread. The
                ' comparison is exact and case-sensitive, and the code holds only capital letters
                ' and digits. A 12-character entry that doesn't match only reports an error, and
                ' the loop keeps waiting for a new entry or a cancel.
                Do Until TypedCode = SecCode
                    If UploadTheme.CancellationPending Then
                        Exit Sub
                    End If
                    If TypedCode = SecCode Then
                        StatusTextUpload = "Confirmation is correct!!!"
                        UploadTheme.ReportProgress(1)
                        Exit Do
                    ElseIf TypedCode.Count = 12 Then
                        StatusTextUpload = "Confirmation is incorrect."
                        UploadTheme.ReportProgress(1)
                    End If
                    ' A pause between turns, so the progress reports leave the UI thread time for the user.
                    Threading.Thread.Sleep(100)
                Loop
                ' Saving the lower-cased address lets the next upload with the same address skip
                ' the code.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Midenor\Wave", "ConfirmedEmail", UploadEmail.ToLower, Microsoft.Win32.RegistryValueKind.String)

                Try
                    StatusTextUpload = "Uploading"
                    UploadTheme.ReportProgress(1)
                    ' Building the request sends nothing; the transfer starts at GetRequestStream
                    ' below.
                    Dim ftpRequest As System.Net.FtpWebRequest = CType(System.Net.WebRequest.Create("ftp://themes.example/themes/" & FileWithoutDirectory.Replace("You", UploadName)), System.Net.FtpWebRequest)
                    ftpRequest.Credentials = New System.Net.NetworkCredential("FTP_USER", "FTP_PASSWORD")
                    ftpRequest.Method = System.Net.WebRequestMethods.Ftp.UploadFile
                    ' CopyFile does not overwrite by default, so a temp file left from an earlier
                    ' upload is deleted first.
                    If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\Temp\temp.midenor") Then My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\Temp\temp.midenor")
                    My.Computer.FileSystem.CopyFile(CurThemeLocation, My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\Temp\temp.midenor")
                    ' The copy's first line "Ocean by You" becomes "Ocean by sam", which matches
                    ' the remote file name. Every "You" in the text is replaced, and the local
                    ' theme file itself stays unchanged.
                    My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\Temp\temp.midenor", My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\Temp\temp.midenor").Replace("You", UploadName), False)
                    Dim fileBytes = IO.File.ReadAllBytes(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\Temp\temp.midenor")
                    ' The request stream is opened once the file steps are done, so none of them leaves it open.
                    Dim FtpStream As System.IO.Stream = ftpRequest.GetRequestStream()
                    FtpStream.Write(fileBytes, 0, fileBytes.Length)

                    ' Closing the request stream completes the upload.
                    FtpStream.Close()
                    FtpStream.Dispose()
                    UiMsgBox("Upload successful! Refresh the Themes tab.", MsgBoxStyle.OkOnly, "Wave - Yay!")
                    ' Cancel is set on success too, because it is the signal ProgressChanged uses
                    ' to put the form back to idle.
                    Cancel = True
                    Me.UploadTheme.ReportProgress(1)
                Catch ex As Exception
                    UiMsgBox("Failed to upload to server. Error code:" & vbNewLine & ex.Message, MsgBoxStyle.OkOnly, "Wave")
                    Cancel = True
                    Me.UploadTheme.ReportProgress(1)
                    Me.UploadTheme.CancelAsync()
                End Try
            Else
                ' The stored address matches this one, so the same upload runs without a code.
                Try
                    StatusTextUpload = "Uploading"
                    UploadTheme.ReportProgress(1)
                    Dim ftpRequest As System.Net.FtpWebRequest = CType(System.Net.WebRequest.Create("ftp://themes.example/themes/" & FileWithoutDirectory.Replace("You", UploadName)), System.Net.FtpWebRequest)
                    ftpRequest.Credentials = New System.Net.NetworkCredential("FTP_USER", "FTP_PASSWORD")
                    ftpRequest.Method = System.Net.WebRequestMethods.Ftp.UploadFile
                    If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\Temp\temp.midenor") Then My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\Temp\temp.midenor")
                    My.Computer.FileSystem.CopyFile(CurThemeLocation, My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\Temp\temp.midenor")
                    My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\Temp\temp.midenor", My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\Temp\temp.midenor").Replace("You", UploadName), False)
                    Dim fileBytes = IO.File.ReadAllBytes(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\Temp\temp.midenor")
                    ' The request stream is opened once the file steps are done, so none of them leaves it open.
                    Dim FtpStream As System.IO.Stream = ftpRequest.GetRequestStream()
                    FtpStream.Write(fileBytes, 0, fileBytes.Length)

                    FtpStream.Close()
                    FtpStream.Dispose()
                    UiMsgBox("Upload successful! Refresh the Themes tab.", MsgBoxStyle.OkOnly, "Wave - Yay!")
                    Cancel = True
                    Me.UploadTheme.ReportProgress(1)
                Catch ex As Exception
                    UiMsgBox("Failed to upload to server. Error code:" & vbNewLine & ex.Message, MsgBoxStyle.OkOnly, "Wave")
                    Cancel = True
                    Me.UploadTheme.ReportProgress(1)
                    Me.UploadTheme.CancelAsync()
                End Try
            End If
        Else
            ' The remote name is already taken, so nothing is sent.
            UiMsgBox("That theme with that same display name already exists. You could try changing the theme name or use a different email.", MsgBoxStyle.OkOnly, "Wave - Theme Upload")
            Cancel = True
            Me.UploadTheme.ReportProgress(1)
            Me.UploadTheme.CancelAsync()
        End If

    End Sub

    Private Sub EmailBox_TextChanged(sender As Object, e As EventArgs) Handles EmailBox.TextChanged
        If EmailBox.Text.Contains("@") And EmailBox.Text.Contains(".") Then
            DispName.Text = EmailBox.Text.Substring(0, EmailBox.Text.IndexOf("@"))
        Else
            DispName.Text = "Not a valid email ^"
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread for each worker report and reads the fields the worker set last;
    ''' e.ProgressPercentage is not used.
    ''' </summary>
    Private Sub UploadTheme_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles UploadTheme.ProgressChanged
        If ShowConf = True Then
            TextBox2.Show()
        End If

        Button1.Text = StatusTextUpload
        ' The cancel button is disabled once the upload starts, so it can stop only the wait for
        ' the code.
        If StatusTextUpload = "Uploading" Then
            Button2.Enabled = False
        End If
        ' Cancel marks the end of a run, whatever the outcome. The form returns to its idle state
        ' and Button1 gets its default text back.
        If Cancel = True Then
            AlreadyUploading = False
            Button1.Enabled = True
            Button2.Hide()
            DispName.Enabled = True
            EmailBox.Enabled = True
            Button1.Text = "I agree to the Terms and Conditions and Upload my theme"
        End If
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        TypedCode = TextBox2.Text
    End Sub

    ''' <summary>
    ''' Cancel is set and reported from the UI thread, so the form resets at once without waiting
    ''' for the worker to see CancellationPending.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        UploadTheme.CancelAsync()
        Cancel = True
        UploadTheme.ReportProgress(1)
        Button2.Hide()
    End Sub

    ''' <summary>
    ''' Syncs the local theme folder with the server listing. It downloads listed theme files that
    ''' aren't present yet, then deletes local files the server no longer has, except the user's
    ''' own. Files that can't be deleted go to DeleteQueue and are left out of the list.
    ''' </summary>
    Private Sub LoadThemes_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadThemes.DoWork
        If My.Computer.Network.IsAvailable Then
            Try
                AddTheme = False
                Status = "Checking for new themes"
                LoadThemes.ReportProgress(1)
                Dim request As System.Net.FtpWebRequest = DirectCast(System.Net.WebRequest.Create("ftp://themes.example/themes"), System.Net.FtpWebRequest)
                request.Credentials = New System.Net.NetworkCredential("FTP_USER", "FTP_PASSWORD")
                ' NLST returns only the names, one per line.
                request.Method = "NLST"

                Dim response As System.Net.FtpWebResponse = DirectCast(request.GetResponse(), System.Net.FtpWebResponse)
                Dim sr As New System.IO.StreamReader(response.GetResponseStream())
                Dim results As New List(Of String)

                Dim line As String = sr.ReadLine()
                Do While line IsNot Nothing
                    If LoadThemes.CancellationPending Then Exit Do

                    ' Only names with the theme extension are handled. Every branch reads the next
                    ' line, so the loop ends at the end of the listing or on cancel.
                    If line.Contains("shaniotheme") Then
                        ' The count shown is the downloads so far, taken before this line is
                        ' handled.
                        Status = "Downloading " & newnumber & " new themes"
                        LoadThemes.ReportProgress(1)
                        Dim ThemesDir As String = IO.Path.GetFullPath(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "/Midenor Programs/Wave/Themes").TrimEnd(IO.Path.DirectorySeparatorChar)
                        Dim LocalThemePath As String = IO.Path.GetFullPath(IO.Path.Combine(ThemesDir, line))
                        ' The name is resolved under the themes folder and used only if it stays
                        ' directly in that folder, so a listed name with separators or ".." is
                        ' skipped. Files already present are not downloaded again.
                        If String.Equals(IO.Path.GetDirectoryName(LocalThemePath), ThemesDir, StringComparison.OrdinalIgnoreCase) AndAlso Not My.Computer.FileSystem.FileExists(LocalThemePath) Then
                            ' The timeout is 50000 ms, overwrite is on, and no progress dialog is
                            ' shown.
                            My.Computer.Network.DownloadFile("http://themes.example/themes/" & line, LocalThemePath, "", "", False, 50000, True, FileIO.UICancelOption.DoNothing)
                            newnumber = newnumber + 1
                        End If
                        line = sr.ReadLine()
                    Else
                        line = sr.ReadLine()
                    End If
                Loop
                Dim FileWithoutDirectory As String
                For Each FileName As String In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes")
                    If LoadThemes.CancellationPending Then Exit For
                    FileWithoutDirectory = My.Computer.FileSystem.GetName(FileName)
                    ' The user's own themes have "by You" in the file name and are never pruned;
                    ' any other local file the server lacks is deleted. Each check costs one FTP
                    ' request per local file.
                    If CheckIfFtpFileExists("ftp://themes.example/themes/" & FileWithoutDirectory) = False And Not FileWithoutDirectory.Contains("by You") Then
                        Try
                            My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\" & FileWithoutDirectory)
                        Catch ex As Exception
                            ' A file that can't be deleted, for example because it is open, is
                            ' queued instead; list rebuilds skip queued paths.
                            DeleteQueue.Items.Add(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes\" & FileWithoutDirectory)
                        End Try
                    End If

                Next
                ' The listing stream stays open through the pruning loop and is closed only here.
                sr.Close()
                response.Close()
                request = Nothing
                Status = ""
                LoadThemes.ReportProgress(1)
            Catch ex As Exception
                ' Any failure ends the run with a message; RunWorkerCompleted still rebuilds the
                ' list from the local files.
                UiMsgBox("Failed to load themes. Error code:" & vbNewLine & ex.Message)
            End Try
        Else
            ' With no network, only the status is shown, and the list is rebuilt from local files
            ' when the worker completes.
            Status = "Not connected to a network"
            LoadThemes.ReportProgress(1)
            LoadThemes.CancelAsync()
        End If

    End Sub

    Private Sub LoadThemes_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles LoadThemes.ProgressChanged
        StatusLabelBottom.Text = Status
    End Sub

    ''' <summary>
    ''' Rebuilds ListBox1 from the first line of each theme file not queued for deletion, then ends
    ''' the refresh state. Runs after a normal finish and after a cancel alike.
    ''' </summary>
    Private Sub LoadThemes_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadThemes.RunWorkerCompleted
        ListBox1.Items.Clear()
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes")

            Dim Rdr As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(foundFile)
            If Not DeleteQueue.Items.Contains(foundFile) Then
                ListBox1.Items.Add(Rdr.ReadLine.ToString)
            End If

            Rdr.Close()
            Rdr.Dispose()
        Next
        ' Reset here so that the next refresh counts from zero.
        newnumber = 0

        Label1.Hide()
        RefreshBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the upload tab. During an upload it only shows the panel again, so the fields in use
    ''' stay as they are.
    ''' </summary>
    Private Sub Label18_Click(sender As Object, e As EventArgs) Handles Label18.Click
        If AlreadyUploading = True Then
            UploadThmPanel.BringToFront()
            ThemesPanel.Hide()
            UploadThmPanel.Show()
        Else
            If ListBox1.SelectedItem IsNot Nothing Then
                ' The built-in default theme entry can't be uploaded.
                If ListBox1.SelectedItem = "Wave Default Theme" Then
                    StatusLabelBottom.Text = "Can't upload this theme"
                Else
                    UploadThmPanel.BringToFront()
                    ThemesPanel.Hide()
                    UploadThmPanel.Show()
                    ThemeNameLabel.Text = ListBox1.SelectedItem
                    DispName.Text = My.User.Name.Substring((My.User.Name.IndexOf("\") + 1))
                End If
            Else
                StatusLabelBottom.Text = "Please select a theme to upload"

            End If
        End If
    End Sub

    ''' <summary>
    ''' The swatch handlers repaint the mock-up. The panels and labels set in each one stand for
    ''' that colour's part of the preview.
    ''' </summary>
    Private Sub WinColorPreview_BackColorChanged(sender As Object, e As EventArgs) Handles WinColorPreview.BackColorChanged
        Panel5.BackColor = WinColorPreview.BackColor
        Panel6.BackColor = WinColorPreview.BackColor
        Panel7.BackColor = WinColorPreview.BackColor
        Panel8.BackColor = WinColorPreview.BackColor
    End Sub

    Private Sub TextcolorPreview_BackColorChanged(sender As Object, e As EventArgs) Handles TextcolorPreview.BackColorChanged
        Label5.ForeColor = TextcolorPreview.BackColor
        ' Panel15 must hold only labels, because each control is cast to Label here and in the
        ' hover handler.
        For Each lbl As Label In Panel15.Controls
            lbl.ForeColor = TextcolorPreview.BackColor
        Next
        PreviewTextColor = TextcolorPreview.BackColor
    End Sub

    Private Sub MenuColorPreview_BackColorChanged(sender As Object, e As EventArgs) Handles MenuColorPreview.BackColorChanged
        Panel15.BackColor = MenuColorPreview.BackColor
    End Sub

    Private Sub HoverColorPreview_BackColorChanged(sender As Object, e As EventArgs) Handles HoverColorPreview.BackColorChanged
        ' PreHover reads this field on each hover, so handlers already attached use the new
        ' colour.
        PreviewHoverColor = HoverColorPreview.BackColor
        For Each lbl As Label In Panel15.Controls
            ' Taken off first, so each label keeps one of each handler.
            RemoveHandler lbl.MouseEnter, AddressOf PreHover
            AddHandler lbl.MouseEnter, AddressOf PreHover
            RemoveHandler lbl.MouseLeave, AddressOf PreLeave
            AddHandler lbl.MouseLeave, AddressOf PreLeave
        Next
    End Sub

    Private Sub TabColorPreview_BackColorChanged(sender As Object, e As EventArgs) Handles TabColorPreview.BackColorChanged
        Panel10.BackColor = TabColorPreview.BackColor
        Panel11.BackColor = TabColorPreview.BackColor
        Panel12.BackColor = TabColorPreview.BackColor
    End Sub

    Private Sub ChangeSelColorPreview_BackColorChanged(sender As Object, e As EventArgs) Handles ChangeSelColorPreview.BackColorChanged
        Panel3.BackColor = ChangeSelColorPreview.BackColor
        Panel14.BackColor = ChangeSelColorPreview.BackColor
    End Sub

    ''' <summary>
    ''' Index 0 shows the theme list and index 1 the create panel. On Error Resume Next skips any
    ''' failing line and carries on with the next.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error Resume Next
        If ComboBox1.SelectedIndex = 0 Then
            ' Checking RadioButton1 puts the hidden entries back, but the list is cleared right
            ' after and rebuilt from the files.
            Me.RadioButton1.Checked = True
            ThemesPanel.BringToFront()
            ThemesPanel.Show()
            CrtThemePanel.Hide()
            UploadThmPanel.Hide()
            ListBox1.Items.Clear()
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes")
                Dim Rdr As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(foundFile)
                If Not DeleteQueue.Items.Contains(foundFile) Then
                    ListBox1.Items.Add(Rdr.ReadLine.ToString)
                End If

                Rdr.Close()
                Rdr.Dispose()
            Next
            ' "temp" means a live preview is on. Setting index 1 re-enters this handler and shows
            ' the create panel.
            If Settings.ThemeName = "temp" Then
                ComboBox1.SelectedIndex = 1
            Else
                ' After Clear nothing is selected, so selecting the current name raises
                ' SelectedIndexChanged, which loads that theme from its file again.
                ListBox1.SelectedItem = Settings.ThemeName
            End If
        End If

        If ComboBox1.SelectedIndex = 1 Then
            CrtThemePanel.BringToFront()
            CrtThemePanel.Show()
            ThemesPanel.Hide()
            UploadThmPanel.Hide()
        End If
    End Sub

    Private Sub ThemesForm_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Syncs the list with the current theme name before the button colour changes.
        ListBox1.SelectedItem = Settings.ThemeName
        If Me.Visible = True Then
            ' The main form's button shows the menu colour while this form is visible and the
            ' window colour while it is hidden.
            WaveMainForm.ThemesBtn.BackColor = Settings.MenuColor
        Else
            WaveMainForm.ThemesBtn.BackColor = Settings.WindowColor
        End If
    End Sub

    ''' <summary>
    ''' Delete asks for confirmation, then queues the matching files in DeleteQueue instead of
    ''' deleting them; list rebuilds skip queued files.
    ''' </summary>
    Private Sub ListBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ListBox1.KeyDown
        If e.KeyCode = Keys.Delete Then
            If MsgBox("Are you sure you want to delete this theme?", vbYesNo, "Wave") = vbYes Then
                Dim chosenitem As String = ListBox1.SelectedItem.ToString
                ' The selection moves to the entry above first, which raises SelectedIndexChanged
                ' and makes that theme current. At index 0 the index becomes -1, which clears the
                ' selection.
                ListBox1.SelectedIndex = ListBox1.SelectedIndex - 1
                Try
                    If chosenitem = "Wave Default Theme" Then
                        StatusLabelBottom.Text = "Can't delete this theme"
                        ListBox1.SelectedIndex = ListBox1.SelectedIndex + 1
                    Else
                        For Each fileFound As String In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes")
                            ' Any theme file whose full path contains the entry's text is queued.
                            If fileFound.Contains(chosenitem) Then
                                DeleteQueue.Items.Add(fileFound)
                                ListBox1.Items.Remove(chosenitem)
                            End If
                        Next
                        StatusLabelBottom.Text = "Theme removed"
                    End If
                    Me.Show()
                    ' Index 0 rebuilds the list from the files, which drops the queued ones.
                    ComboBox1.SelectedIndex = 0
                Catch ex As Exception
                    MsgBox("Couldn't delete theme.", MsgBoxStyle.OkOnly, "Wave")
                    Me.Show()
                    ComboBox1.SelectedIndex = 0
                End Try
            Else
                ' Activating the main form deactivates this one, which hides it.
                WaveMainForm.Activate()
            End If

        End If
    End Sub

    ''' <summary>
    ''' RunWorkerAsync throws if the worker is still busy, for example after a cancel it hasn't
    ''' acted on yet; the message covers that case.
    ''' </summary>
    Private Sub RefreshBtn_Click_1(sender As Object, e As EventArgs) Handles RefreshBtn.Click
        Try
            Label1.Show()
            LoadThemes.RunWorkerAsync()
            RefreshBtn.Enabled = False
        Catch ex As Exception
            MsgBox("An error occured while trying to refresh. This could be a cause of canceling a refresh and it did not cancel correctly. You can retry by restarting Wave or waiting a few minutes.", MsgBoxStyle.OkOnly, "Wave")
        End Try

    End Sub

    Private Sub Panel4_Paint(sender As Object, e As PaintEventArgs) Handles Panel4.Paint

    End Sub
    ''' <summary>
    ''' CancelAsync only sets CancellationPending. The worker stops at its next check, and the list
    ''' is rebuilt in RunWorkerCompleted.
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        LoadThemes.CancelAsync()
        RefreshBtn.Enabled = True
        Label1.Hide()
    End Sub

    ''' <summary>
    ''' Puts back the entries RadioButton2 hid, at the end of the list, so their order can differ
    ''' from the file order.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            For Each hItem As String In HideItems
                ListBox1.Items.Add(hItem)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Keeps only the entries containing "by You", the user's own themes, and stores the rest in
    ''' HideItems. Removal runs after the scan, since changing ListBox1.Items while enumerating it
    ''' would throw.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            HideItems.Clear()
            For Each lines As String In ListBox1.Items
                If Not lines.Contains("by You") Then
                    HideItems.Add(lines)
                End If
            Next
            For Each hItems As String In HideItems
                ListBox1.Items.Remove(hItems)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Does the same steps as choosing index 0 in ComboBox1. It shows the list panel, rebuilds the
    ''' list from the files and reselects the current theme, or goes to the create panel while a
    ''' live preview is on.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.RadioButton1.Checked = True
        ThemesPanel.BringToFront()
        ThemesPanel.Show()
        CrtThemePanel.Hide()
        UploadThmPanel.Hide()
        ListBox1.Items.Clear()
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\Themes")
            Dim Rdr As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(foundFile)
            If Not DeleteQueue.Items.Contains(foundFile) Then
                ListBox1.Items.Add(Rdr.ReadLine.ToString)
            End If

            Rdr.Close()
            Rdr.Dispose()
        Next
        If Settings.ThemeName = "temp" Then
            ComboBox1.SelectedIndex = 1
        Else
            ListBox1.SelectedItem = Settings.ThemeName
        End If
    End Sub

    Private Sub UploadThmPanel_Paint(sender As Object, e As PaintEventArgs) Handles UploadThmPanel.Paint

    End Sub
End Class
