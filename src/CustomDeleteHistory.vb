' Lets the user remove entries from the history file his.txt under Documents\Midenor Programs\Wave
' and draws its own window frame. The delete handlers drop rows from the checked list box, rewrite
' the file from the rows left, then reload the main form's URL autocomplete from that file. The
' titlebar handlers share TryingToDragForm and the grab offset: mouse-down sets them, mouse-move
' drags and restores a snapped size, and mouse-up snaps to the top or to a side edge. The right,
' bottom and corner panels share the single Resizing flag.
Imports System.IO
Public Class CustomDeleteHistory
    Dim TryingToDragForm As Boolean
    ''' <summary>
    ''' Cursor offset inside the titlebar at mouse-down. It is subtracted from the screen position
    ''' so the grabbed point stays under the cursor while dragging.
    ''' </summary>
    Dim MouseDownLocX As Integer
    Dim MouseDownLocY As Integer
    ''' <summary>
    ''' Size saved just before a snap and put back when the snapped window is dragged away.
    ''' </summary>
    Dim BeforeChangeSizeWidth As Integer
    Dim BeforeChangeSizeHeight As Integer
    Dim Resizing As Boolean
    Dim borderwidth As Integer
    Dim TitlebarHeight As Integer
    Dim Maximized As Boolean

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Removes the selected rows, then rewrites the whole file from the rows left, so the file
    ''' matches the list.
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        Try
            Dim HistoryText = My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\his.txt")
            ' Works backward so each removal only shifts rows above the indices still to be read.
            ' With rows 1 and 3 selected, row 3 goes first and index 1 stays valid.
            For x = CheckedListbox1.SelectedIndices.Count - 1 To 0 Step -1
                CheckedListbox1.Items.RemoveAt(CheckedListbox1.SelectedIndices(x))
            Next
            'replace
            Dim fr As New StreamWriter(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\his.txt")
            For i As Integer = 0 To (CheckedListbox1.Items.Count - 1)
                fr.WriteLine(CheckedListbox1.Items(i))
            Next
            ' Closing flushes the lines to disk before the file is read back below.
            fr.Close()
            'end
            WaveMainForm.URL.AutoCompleteCustomSource.Clear()
            ' Reloading from the rewritten file leaves only the remaining entries as suggestions
            ' in the main form's URL box.
            WaveMainForm.URL.AutoCompleteCustomSource.AddRange(File.ReadAllLines(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\his.txt"))
            MsgBox("Deleted succesfully", MsgBoxStyle.OkOnly, "Wave")
        Catch ex As Exception
            MsgBox("Failed to delete", MsgBoxStyle.OkOnly, "Wave")
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selects each row in turn, then removes whatever SelectedIndices holds and rewrites the file
    ''' the same way Label1 does.
    ''' </summary>
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        For i = 0 To CheckedListbox1.Items.Count - 1
            CheckedListbox1.SelectedIndex = i
        Next
        ' Selecting the last row scrolled the list down; back at the top, the first row shown stays
        ' in the list while the rows are removed from the last one up.
        CheckedListbox1.TopIndex = 0
        Try
            Dim HistoryText = My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\his.txt")
            For x = CheckedListbox1.SelectedIndices.Count - 1 To 0 Step -1
                CheckedListbox1.Items.RemoveAt(CheckedListbox1.SelectedIndices(x))
            Next
            'replace
            Dim fr As New StreamWriter(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\his.txt")
            For i As Integer = 0 To (CheckedListbox1.Items.Count - 1)
                fr.WriteLine(CheckedListbox1.Items(i))
            Next
            fr.Close()
            'end
            WaveMainForm.URL.AutoCompleteCustomSource.Clear()
            WaveMainForm.URL.AutoCompleteCustomSource.AddRange(File.ReadAllLines(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Midenor Programs\Wave\his.txt"))
            MsgBox("Deleted succesfully", MsgBoxStyle.OkOnly, "Wave")
        Catch ex As Exception
            MsgBox("Failed to delete", MsgBoxStyle.OkOnly, "Wave")
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a drag. Location is the offset within the titlebar, not a screen position.
    ''' </summary>
    Private Sub TitlebarMouseDown(sender As Object, e As MouseEventArgs) Handles Titlebar.MouseDown
        TryingToDragForm = True
        MouseDownLocX = e.X
        MouseDownLocY = e.Y
    End Sub

    ''' <summary>
    ''' On release, the titlebar colour is reset and the window snaps if the cursor is within 2
    ''' pixels of the top, left or right edge of the working area.
    ''' </summary>
    Private Sub TitlebarMouseUp(sender As Object, e As MouseEventArgs) Handles Titlebar.MouseUp
        Titlebar.BackColor = WindowColor
        For Each Child As Label In Titlebar.Controls.OfType(Of Label)
            Child.BackColor = Titlebar.BackColor
        Next
        If TryingToDragForm = True Then
            ' Dropping at Y=0 fills the working area. The border panels are disabled so a filled
            ' window cannot be resized by hand.
            If MousePosition.Y < 2 Then 'if we drag to the top
                BeforeChangeSizeWidth = Width
                BeforeChangeSizeHeight = Height 'resize the form to full screen               
                Location = New Point(0, 0)
                RightBorder.Enabled = False
                BottomBorder.Enabled = False
                Width = My.Computer.Screen.WorkingArea.Width
                Height = My.Computer.Screen.WorkingArea.Height
                Maximized = True
            End If
            If MousePosition.X < 2 Then 'left to left
                BeforeChangeSizeWidth = Width
                BeforeChangeSizeHeight = Height
                Location = New Point(0, 0)
                ' Assigning the Double from / to an Integer rounds it; a 1920-wide working area
                ' gives a width of 960.
                Width = My.Computer.Screen.WorkingArea.Width / 2
                Height = My.Computer.Screen.WorkingArea.Height
            End If
            If MousePosition.X > My.Computer.Screen.WorkingArea.Width - 2 Then 'right to right
                BeforeChangeSizeWidth = Width
                BeforeChangeSizeHeight = Height
                ' The right half starts at the midpoint of the working area, for example X=960 on
                ' a 1920-wide screen.
                Location = New Point(My.Computer.Screen.WorkingArea.Width / 2, 0)
                Width = My.Computer.Screen.WorkingArea.Width / 2
                Height = My.Computer.Screen.WorkingArea.Height
            End If
        End If
        TryingToDragForm = False
    End Sub
    ''' <summary>
    ''' While dragging, a window that has the full or half snapped size is put back to its saved
    ''' size before it follows the cursor.
    ''' </summary>
    Private Sub TitlebarMouseMove(sender As Object, e As MouseEventArgs) Handles Titlebar.MouseMove
        If TryingToDragForm = True Then
            ' A full-size window is detected by comparing its size with the working area.
            If Size = New Size(My.Computer.Screen.WorkingArea.Width, My.Computer.Screen.WorkingArea.Height) Then
                Location = New Point(MousePosition.X - MouseDownLocX + Me.Width, MousePosition.Y - MouseDownLocY)
                Size = New Size(BeforeChangeSizeWidth, BeforeChangeSizeHeight)
                ' Halves the grab offset for the restored window; an offset of 300 becomes 150.
                MouseDownLocX = MouseDownLocX / 2
                RightBorder.Enabled = True
                BottomBorder.Enabled = True
                Maximized = False
                Math.Round(MouseDownLocX, MidpointRounding.AwayFromZero)
            End If
            If Size = New Size(My.Computer.Screen.WorkingArea.Width / 2, My.Computer.Screen.WorkingArea.Height) Then
                Size = New Size(BeforeChangeSizeWidth, BeforeChangeSizeHeight)
            End If
            ' Colours the titlebar to preview a snap, using the same 2-pixel thresholds as
            ' mouse-up.
            If MousePosition.Y < 2 Then
                Titlebar.BackColor = TabSelectedColor
            ElseIf MousePosition.X < 2 Then
                Titlebar.BackColor = TabSelectedColor
            ElseIf MousePosition.X > My.Computer.Screen.WorkingArea.Width - 2 Then
                Titlebar.BackColor = TabSelectedColor
            Else
                Titlebar.BackColor = WindowColor
            End If
            ' Puts the window so the cursor keeps its grab offset, for example cursor X 500 with
            ' offset 150 gives left 350.
            Location = New Point(MousePosition.X - MouseDownLocX, MousePosition.Y - MouseDownLocY)
        End If
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' OR keeps the base class styles and adds the shadow, which the borderless window
            ' would otherwise lack.
            cp.ClassStyle = cp.ClassStyle Or &H20000 ' CS_DROPSHADOW
            Return cp
        End Get
    End Property

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Close()
    End Sub

    Private Sub MinimizeBbtn_Click(sender As Object, e As EventArgs) Handles MinimizeBtn.Click
        WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' Keeps the titlebar labels the same colour as the bar whenever its colour changes.
    ''' </summary>
    Private Sub Titlebar_BackColorChanged(sender As Object, e As EventArgs) Handles Titlebar.BackColorChanged
        For Each Child As Label In Titlebar.Controls.OfType(Of Label)
            Child.BackColor = Titlebar.BackColor
        Next
    End Sub

    ''' <summary>
    ''' Resizing is shared by the right, bottom and corner panels.
    ''' </summary>
    Private Sub RightBorder_MouseDown(sender As Object, e As MouseEventArgs) Handles RightBorder.MouseDown
        Resizing = True
    End Sub

    Private Sub RightBorder_MouseMove(sender As Object, e As MouseEventArgs) Handles RightBorder.MouseMove
        If Resizing = True Then
            ' Width is the cursor's X minus the form's left edge, so the right edge follows the
            ' cursor. A left edge of 100 and cursor X 700 give width 600.
            Size = New Size(MousePosition.X - Location.X, Height)
        End If
    End Sub

    Private Sub RightBorder_MouseUp(sender As Object, e As MouseEventArgs) Handles RightBorder.MouseUp
        Resizing = False
    End Sub

    Private Sub BottomBorder_MouseDown(sender As Object, e As MouseEventArgs) Handles BottomBorder.MouseDown
        Resizing = True
    End Sub

    Private Sub BottomBorder_MouseMove(sender As Object, e As MouseEventArgs) Handles BottomBorder.MouseMove
        If Resizing = True Then
            ' Height is the cursor's Y minus the form's top, so the bottom edge follows the
            ' cursor.
            Size = New Size(Width, MousePosition.Y - Location.Y)
        End If
    End Sub

    Private Sub BottomBorder_MouseUp(sender As Object, e As MouseEventArgs) Handles BottomBorder.MouseUp
        Resizing = False
    End Sub
    Private Sub ResizeAll_MouseDown(sender As Object, e As MouseEventArgs) Handles ResizeAll.MouseDown
        Resizing = True

    End Sub

    Private Sub ResizeAll_MouseMove(sender As Object, e As MouseEventArgs) Handles ResizeAll.MouseMove
        If Resizing = True Then
            ' Height is set first. The next line then keeps that new height while setting the
            ' width, so both edges follow the cursor.
            Size = New Size(Width, MousePosition.Y - Location.Y)
            Size = New Size(MousePosition.X - Location.X, Height)
        End If
    End Sub

    Private Sub ResizeAll_MouseUp(sender As Object, e As MouseEventArgs) Handles ResizeAll.MouseUp
        Resizing = False
    End Sub
End Class
