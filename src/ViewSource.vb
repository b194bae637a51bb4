Imports System.Windows.Forms
Imports System

''' <summary>
''' Source-view window that builds its own title-bar dragging, screen-edge snapping and edge
''' resizing out of mouse events on the Titlebar, RightBorder, BottomBorder and ResizeAll controls.
''' </summary>
Public Class ViewSource
    ''' <summary>
    ''' Set on title bar press and cleared on release, and it gates both the move in
    ''' TitlebarMouseMove and the snap in TitlebarMouseUp.
    ''' </summary>
    Private TryingToDragForm As Boolean
    ''' <summary>
    ''' Cursor offset inside the title bar at press time, subtracted from the screen cursor so the
    ''' grabbed point stays under the pointer: pressing at X=40 and moving to screen X=500 puts the
    ''' form's left edge at 460.
    ''' </summary>
    Private MouseDownLocX As Integer
    Private MouseDownLocY As Integer
    ''' <summary>
    ''' Size saved just before a snap and put back when a snapped window is dragged off again.
    ''' </summary>
    Private BeforeChangeSizeWidth As Integer
    Private BeforeChangeSizeHeight As Integer
    ''' <summary>
    ''' Shared by all three resize grips, so a press on one and a release on another still ends the
    ''' resize.
    ''' </summary>
    Private Resizing As Boolean
    Private borderwidth As Integer
    Private TitlebarHeight As Integer
    ''' <summary>
    ''' True after a top-edge snap and false once a full-screen window is dragged back to its saved
    ''' size.
    ''' </summary>
    Private Maximized As Boolean

    Private Sub MinimizeBtn_Click(sender As System.Object, e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Reapplies Settings.WindowColor each time visibility changes, so a changed colour shows the
    ''' next time the window appears; only panels directly on the form are recoloured, not nested
    ''' ones.
    ''' </summary>
    Private Sub ViewSource_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Me.BackColor = Settings.WindowColor
        For Each panel As Panel In Me.Controls.OfType(Of Panel)
            panel.BackColor = Settings.WindowColor
        Next panel
    End Sub

    ''' <summary>
    ''' The first write overwrites the file and the rest append, each line preceded by a newline;
    ''' lines "a" and "b" give "&lt;html&gt;", newline, "a", newline, "b&lt;/html&gt;".
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, "<html>", False)
            For Each line As String In RichTextBox1.Lines
                My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, ControlChars.NewLine, True)
                My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, line, True)
            Next

            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, "</html>", True)
        End If

    End Sub

    Private Sub TitlebarMouseDown(sender As Object, e As MouseEventArgs) Handles Titlebar.MouseDown
        TryingToDragForm = True
        MouseDownLocX = e.X
        MouseDownLocY = e.Y
    End Sub

    Private Sub TitlebarMouseUp(sender As Object, e As MouseEventArgs) Handles Titlebar.MouseUp
        ' Release clears any snap-preview highlight that TitlebarMouseMove set.
        Titlebar.BackColor = Settings.WindowColor
        For Each button As Label In Titlebar.Controls.OfType(Of Label)
            button.BackColor = Titlebar.BackColor
        Next
        If TryingToDragForm Then
            ' Snap zones are checked on release against screen coordinates, the top one first, so
            ' a corner maximizes. The size is saved first so a later drag can restore it.
            If MousePosition.Y < 2 Then
                BeforeChangeSizeWidth = Width
                BeforeChangeSizeHeight = Height
                Location = New Point(0, 0)
                RightBorder.Enabled = False
                BottomBorder.Enabled = False
                Width = My.Computer.Screen.WorkingArea.Width
                Height = My.Computer.Screen.WorkingArea.Height
                Maximized = True
            ElseIf MousePosition.X < 2 Then
                BeforeChangeSizeWidth = Width
                BeforeChangeSizeHeight = Height
                Location = New Point(0, 0)
                Width = My.Computer.Screen.WorkingArea.Width / 2
                Height = My.Computer.Screen.WorkingArea.Height
            ElseIf MousePosition.X > My.Computer.Screen.WorkingArea.Width - 2 Then
                BeforeChangeSizeWidth = Width
                BeforeChangeSizeHeight = Height
                Location = New Point(My.Computer.Screen.WorkingArea.Width / 2, 0)
                Width = My.Computer.Screen.WorkingArea.Width / 2
                Height = My.Computer.Screen.WorkingArea.Height
            End If
        End If
        TryingToDragForm = False
    End Sub

    Private Sub TitlebarMouseMove(sender As Object, e As MouseEventArgs) Handles Titlebar.MouseMove
        If TryingToDragForm Then
            ' An exact working-area size marks a top-snapped window, so the first move after
            ' grabbing it restores the saved size.
            If Size = New Size(My.Computer.Screen.WorkingArea.Width, My.Computer.Screen.WorkingArea.Height) Then
                Location = New Point(MousePosition.X - MouseDownLocX + Width, MousePosition.Y - MouseDownLocY)
                Size = New Size(BeforeChangeSizeWidth, BeforeChangeSizeHeight)
                MouseDownLocX = MouseDownLocX / 2
                RightBorder.Enabled = True
                BottomBorder.Enabled = True
                Maximized = False
                Math.Round(MouseDownLocX, MidpointRounding.AwayFromZero)
            End If

            ' Matches the left/right snap size, so dragging a half-screen window off the edge
            ' restores its saved size.
            If Size = New Size(My.Computer.Screen.WorkingArea.Width / 2, My.Computer.Screen.WorkingArea.Height) Then
                Size = New Size(BeforeChangeSizeWidth, BeforeChangeSizeHeight)
            End If
            ' Same edge tests in the same order as the release handler, so the highlight previews
            ' exactly the snap that release will perform.
            If MousePosition.Y < 2 Then
                Titlebar.BackColor = Settings.TabSelectedColor
            ElseIf MousePosition.X < 2 Then
                Titlebar.BackColor = Settings.TabSelectedColor
            ElseIf MousePosition.X > My.Computer.Screen.WorkingArea.Width - 2 Then
                Titlebar.BackColor = Settings.TabSelectedColor
            Else
                Titlebar.BackColor = Settings.WindowColor
            End If

            Location = New Point(MousePosition.X - MouseDownLocX, MousePosition.Y - MouseDownLocY)

        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim result As CreateParams = MyBase.CreateParams
            ' Adds the Win32 CS_DROPSHADOW class style to the base parameters, which takes effect
            ' when the window handle is created.
            result.ClassStyle = result.ClassStyle Or &H20000
            Return result
        End Get
    End Property

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

    Private Sub MinimizeBbtn_Click(sender As Object, e As EventArgs) Handles MinimizeBtn.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Keeps the title-bar Label buttons matching the bar, including during the snap highlight.
    ''' </summary>
    Private Sub Titlebar_BackColorChanged(sender As Object, e As EventArgs) Handles Titlebar.BackColorChanged
        For Each button As Label In Titlebar.Controls.OfType(Of Label)
            button.BackColor = Titlebar.BackColor
        Next
    End Sub

    Private Sub RightBorder_MouseDown(sender As Object, e As MouseEventArgs) Handles RightBorder.MouseDown
        Resizing = True
    End Sub

    ''' <summary>
    ''' Width is cursor screen X minus the form's left edge: form at X=100, cursor at 700 gives
    ''' width 600.
    ''' </summary>
    Private Sub RightBorder_MouseMove(sender As Object, e As MouseEventArgs) Handles RightBorder.MouseMove
        If Resizing Then
            Size = New Size(MousePosition.X - Location.X, Height)
        End If
    End Sub

    Private Sub RightBorder_MouseUp(sender As Object, e As MouseEventArgs) Handles RightBorder.MouseUp
        Resizing = False
    End Sub

    Private Sub BottomBorder_MouseDown(sender As Object, e As MouseEventArgs) Handles BottomBorder.MouseDown
        Resizing = True
    End Sub

    ''' <summary>
    ''' Height is cursor screen Y minus the form's top edge, measured the same way as the right
    ''' border.
    ''' </summary>
    Private Sub BottomBorder_MouseMove(sender As Object, e As MouseEventArgs) Handles BottomBorder.MouseMove
        If Resizing Then
            Size = New Size(Width, MousePosition.Y - Location.Y)
        End If
    End Sub

    Private Sub BottomBorder_MouseUp(sender As Object, e As MouseEventArgs) Handles BottomBorder.MouseUp
        Resizing = False
    End Sub

    Private Sub ResizeAll_MouseDown(sender As Object, e As MouseEventArgs) Handles ResizeAll.MouseDown
        Resizing = True
    End Sub

    ''' <summary>
    ''' Corner grip sets height and then width, both from the same cursor position.
    ''' </summary>
    Private Sub ResizeAll_MouseMove(sender As Object, e As MouseEventArgs) Handles ResizeAll.MouseMove
        If Resizing Then
            Size = New Size(Width, MousePosition.Y - Location.Y)
            Size = New Size(MousePosition.X - Location.X, Height)
        End If
    End Sub

    Private Sub ResizeAll_MouseUp(sender As Object, e As MouseEventArgs) Handles ResizeAll.MouseUp
        Resizing = False
    End Sub

    Private Sub Label2_Click(sender As System.Object, e As System.EventArgs) Handles Label2.Click
        ' Opens a blank tab first so the edited source loads into a new tab; Replace is
        ' case-sensitive, so only a lowercase "<title>" gets the "*Edited: " prefix.
        Tab.Open("about:blank", False, True)
        Tab.SelectedBrowser.LoadHTML(Me.RichTextBox1.Text.Replace("<title>", "<title>*Edited: "))
        WaveMainForm.Activate()
    End Sub

    Private Sub Label3_Click(sender As System.Object, e As System.EventArgs) Handles Label3.Click
        ' Loads the edited source into whichever browser tab is currently selected, replacing its
        ' page, then brings the main form forward.
        Tab.SelectedBrowser.LoadHTML(Me.RichTextBox1.Text.Replace("<title>", "<title>*Edited: "))
        WaveMainForm.Activate()
    End Sub
End Class
