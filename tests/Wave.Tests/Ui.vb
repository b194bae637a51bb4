Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Awesomium.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Wave's forms live on one UI thread. Each test runs its steps there, after Wave has started as the program
''' starts it, and waits by pumping that thread's messages so that loads, downloads and workers can finish.
''' </summary>
Friend Module Ui
    Private ReadOnly Jobs As New BlockingCollection(Of Action)
    Private ReadOnly UiThread As New Lazy(Of Thread)(Function()
                                                          Dim pump As New Thread(Sub()
                                                                                     Do
                                                                                         Dim job As Action = Nothing
                                                                                         If Jobs.TryTake(job, 20) Then job() Else Application.DoEvents()
                                                                                     Loop
                                                                                 End Sub) With {.IsBackground = True}
                                                          pump.SetApartmentState(ApartmentState.STA)
                                                          pump.Start()
                                                          Return pump
                                                      End Function)
    Private Started As Boolean
    ''' <summary>What Wave showed as dialogs while it started.</summary>
    Friend StartDialogs As New List(Of String)
    ''' <summary>Whether the Downloads folder was there once Wave had started.</summary>
    Friend DownloadsAtStart As Boolean

    ''' <summary>Wave's default form instances, which belong to the thread that asks for them.</summary>
    Friend ReadOnly Property Forms As Global.Wave.My.MyProject.MyForms
        Get
            Return Global.Wave.My.MyProject.Forms
        End Get
    End Property
    Friend ReadOnly Property Documents As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "/Midenor Programs/Wave"
    Friend ReadOnly Property Downloads As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "/Midenor Programs/Downloads"
    Friend ReadOnly Property Stubs As String = FindStubs(AppDomain.CurrentDomain.BaseDirectory)

    Private Function FindStubs(folder As String) As String
        Return If(Directory.Exists(Path.Combine(folder, "stubs")), Path.Combine(folder, "stubs"), FindStubs(Path.GetDirectoryName(folder.TrimEnd("/"c))))
    End Function

    ''' <summary>Runs steps on the UI thread and throws what they throw.</summary>
    Sub Run(steps As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim
            Jobs.Add(Sub()
                         Try
                             Start()
                             steps()
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         End Try
                         done.Set()
                     End Sub)
            Dim unused = UiThread.Value
            If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The UI thread is still busy: a dialog may be open.")
        End Using
        failure?.Throw()
    End Sub

    ''' <summary>
    ''' Starts Wave once from its own folder as My.Application does, with the update file answering "yes" (J4):
    ''' the main form loads.
    ''' </summary>
    Private Sub Start()
        If Started Then Return
        Started = True
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim update = Path.Combine(Stubs, "www/wave/wave6update/update.txt")
        File.WriteAllText(update, "yes")
        Try
            StartDialogs = Answering("OK", Sub() Forms.WaveMainForm.Show())
            DownloadsAtStart = Directory.Exists(Downloads)
        Finally
            File.WriteAllText(update, "no")
        End Try
        WaitFor(Function() Not Forms.ThemesForm.LoadThemes.IsBusy AndAlso Not Forms.WaveMainForm.SlideInTab.Enabled)
    End Sub

    ''' <summary>
    ''' Runs steps while each dialog that opens is answered: a message box by its button whose text is answer
    ''' (else its first), a file dialog by choosing the file answer, any other dialog by closing it. Returns what
    ''' they said, marked where a dialog was not on the UI thread.
    ''' </summary>
    Function Answering(answer As String, steps As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using watcher As New Windows.Forms.Timer With {.Interval = 50}
            AddHandler watcher.Tick, Sub()
                                         For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(form) form.Modal AndAlso form.Tag Is Nothing).ToList()
                                             dialog.Tag = "answered"
                                             Dim message = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                             Dim buttons = dialog.Controls.OfType(Of Button)()
                                             Dim accept = buttons.FirstOrDefault(Function(button) button.Text = "Open" OrElse button.Text = "Save")
                                             texts.Add(If(dialog.InvokeRequired, "(off the UI thread) ", "") & If(message Is Nothing, dialog.Text, CStr(message?.GetValue(dialog))))
                                             If message IsNot Nothing Then
                                                 Dim choice = If(buttons.FirstOrDefault(Function(button) button.Text = answer), buttons.First())
                                                 choice.PerformClick()
                                             ElseIf accept IsNot Nothing Then
                                                 dialog.Controls.OfType(Of ComboBox)().First(Function(box) box.GetType() Is GetType(ComboBox) AndAlso box.DropDownStyle = ComboBoxStyle.DropDown).Text = answer
                                                 accept.PerformClick()
                                             Else
                                                 dialog.Close()
                                             End If
                                         Next
                                     End Sub
            watcher.Start()
            steps()
            WaitFor(Function() False, 0.2)
        End Using
        Return texts
    End Function

    ''' <summary>Pumps the UI thread's messages until condition holds; False if it did not within the time given.</summary>
    Function WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 20) As Boolean
        Dim deadline = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > deadline Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>Opens a tab on address as Wave does and waits until its page has loaded or failed.</summary>
    Function OpenTab(address As String) As WebControl
        Tab.Open(address, False, True)
        Return Loaded(Tab.SelectedBrowser)
    End Function

    ''' <summary>
    ''' Waits until browser's pending load has ended, not aborted, and no new tab is sliding in (Tab.Open would
    ''' wait for that slide forever).
    ''' </summary>
    Function Loaded(browser As WebControl) As WebControl
        Dim ended = False
        AddHandler browser.LoadingFrameComplete, Sub(sender, e) ended = True
        AddHandler browser.LoadingFrameFailed, Sub(sender, e) ended = e.ErrorCode <> Awesomium.Core.NetError.ABORTED
        Assert.True(WaitFor(Function() ended AndAlso Not Forms.WaveMainForm.SlideInTab.Enabled), "no load ended for " & browser.Source.ToString)
        Return browser
    End Function

    ''' <summary>Raises a control's event as the user's action would, through its protected On method.</summary>
    Sub Raise(control As Control, name As String, e As EventArgs)
        control.GetType().GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    ''' <summary>Writes a page into a folder of the tests' own and returns its path.</summary>
    Function Page(name As String, html As String) As String
        Dim folder = Path.Combine(Path.GetTempPath(), "wave-tests")
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, name), html)
        Return Path.Combine(folder, name)
    End Function

    ''' <summary>The text view inside a browser, where the stand-in shows the page and takes the pointer.</summary>
    Function View(browser As WebControl) As TextBox
        Return browser.Controls.OfType(Of TextBox)().Single()
    End Function

    ''' <summary>Puts the pointer over text in browser's view and raises a mouse event (MouseUp or MouseDoubleClick) there.</summary>
    Sub PointAt(browser As WebControl, text As String, button As MouseButtons, Optional name As String = "MouseUp")
        Dim box = View(browser)
        Dim at = box.GetPositionFromCharIndex(box.Text.IndexOf(text) + 1) + New Size(1, 2)
        Cursor.Position = box.PointToScreen(at)
        Raise(box, name, New MouseEventArgs(button, If(name = "MouseUp", 1, 2), at.X, at.Y, 0))
    End Sub

    ''' <summary>Types text into box key by key, as the user does: key down, the character, key up.</summary>
    Sub Type(box As TextBox, text As String)
        For Each key In text
            Raise(box, "KeyDown", New KeyEventArgs(Keys.A))
            GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {Message.Create(box.Handle, &H102, New IntPtr(AscW(key)), IntPtr.Zero)})
            Raise(box, "KeyUp", New KeyEventArgs(Keys.A))
            WaitFor(Function() False, 0.02)
        Next
    End Sub

    <DllImport("libc")>
    Private Function readlink(path As String, buffer As Byte(), size As IntPtr) As IntPtr
    End Function

    ''' <summary>What the process holds open: the target of each of its file descriptors.</summary>
    Function OpenFiles() As List(Of String)
        Dim targets As New List(Of String)
        For Each descriptor In Directory.GetFiles("/proc/self/fd")
            Dim buffer(4095) As Byte
            Dim length = readlink(descriptor, buffer, New IntPtr(buffer.Length)).ToInt32()
            If length > 0 Then targets.Add(Text.Encoding.UTF8.GetString(buffer, 0, length))
        Next
        Return targets
    End Function
End Module
