''' <summary>
''' Gives a borderless popup form its own title-bar dragging, edge snapping and border resizing, and
''' releases its Awesomium web views when it closes. Pressing the title bar records where it was
''' grabbed, and moving the mouse then keeps that point under the cursor. Releasing it near the top
''' or a side edge snaps the form to the full or half working area. Before snapping, the form's size
''' is saved in BeforeChangeSizeWidth and BeforeChangeSizeHeight, and the next drag restores it.
''' Resizing is one flag shared by the right, bottom and corner border controls, so only the control
''' under the pressed mouse changes the size.
''' </summary>
Public Class PopupWindow

#Region "NewForm"
    Private TryingToDragForm As Boolean
    ''' <summary>
    ''' Offset of the grab point inside the title bar; subtracting it from the screen cursor
    ''' position keeps that point under the cursor while dragging.
    ''' </summary>
    Private MouseDownLocX As Integer
    Private MouseDownLocY As Integer
    ''' <summary>
    ''' Size from before the last snap, restored when the next drag starts from a snapped size.
    ''' </summary>
    Private BeforeChangeSizeWidth As Integer
    Private BeforeChangeSizeHeight As Integer
    Private Resizing As Boolean
    Private borderwidth As Integer
    Private TitlebarHeight As Integer
    Private Maximized As Boolean

    ''' <summary>
    ''' Once the form has closed, the web controls are disposed before the form, and then Awesomium
    ''' views with no control left are destroyed.
    ''' </summary>
    Private Sub PopupWindow_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        For Each P As Awesomium.Windows.Forms.WebControl In Controls.OfType(Of Awesomium.Windows.Forms.WebControl)()
            P.Dispose()
        Next
        Dispose()
        Awesomium.Core.WebCore.DestroyUnwrappedViews()
    End Sub

    Private Sub TitlebarMouseDown(sender As Object, e As MouseEventArgs) Handles Titlebar.MouseDown
        TryingToDragForm = True
        MouseDownLocX = e.X
        MouseDownLocY = e.Y
    End Sub

    ''' <summary>
    ''' Puts back the normal title colour, which may still show the snap highlight from the drag.
    ''' </summary>
    Private Sub TitlebarMouseUp(sender As Object, e As MouseEventArgs) Handles Titlebar.MouseUp
        Titlebar.BackColor = Wave.Settings.WindowColor
        For Each L As Label In Titlebar.Controls.OfType(Of Label)()
            L.BackColor = Titlebar.BackColor
        Next
        If TryingToDragForm Then
            ' The 2 pixel edge zones match the ones that highlight the title bar while dragging.
            ' The checks are exclusive, so in a corner the top one maximizes the window.
            If MousePosition.Y < 2 Then
                BeforeChangeSizeWidth = Me.Width
                BeforeChangeSizeHeight = Me.Height
                Location = New Point(0, 0)
                RightBorder.Enabled = False
                BottomBorder.Enabled = False
                Width = My.Computer.Screen.WorkingArea.Width
                Height = My.Computer.Screen.WorkingArea.Height
                Maximized = True
            ElseIf MousePosition.X < 2 Then
                BeforeChangeSizeWidth = Me.Width
                BeforeChangeSizeHeight = Me.Height
                Location = New Point(0, 0)
                ' The "/" division gives a Double that is converted to Integer, so a 1366-pixel
                ' working area gives a width of 683.
                Width = (My.Computer.Screen.WorkingArea.Width / 2)
                Height = (My.Computer.Screen.WorkingArea.Height)
            ElseIf MousePosition.X > My.Computer.Screen.WorkingArea.Width - 2 Then
                BeforeChangeSizeWidth = Me.Width
                BeforeChangeSizeHeight = Me.Height
                ' The left edge starts at the middle, so this half and the one above together
                ' cover the working area.
                Location = New Point(My.Computer.Screen.WorkingArea.Width / 2, 0)
                Width = (My.Computer.Screen.WorkingArea.Width / 2)
                Height = (My.Computer.Screen.WorkingArea.Height)
            End If
        End If
        ' Cleared on every release, snapped or not, so later moves without a press do not move the
        ' form.
        TryingToDragForm = False
    End Sub

    Private Sub TitlebarMouseMove(sender As Object, e As MouseEventArgs) Handles Titlebar.MouseMove
        If TryingToDragForm Then
            ' Detects a maximized window by its size alone, so a window resized by hand to exactly
            ' the working area also counts.
            If Me.Size = New Size(My.Computer.Screen.WorkingArea.Width, My.Computer.Screen.WorkingArea.Height) Then 'If the window is currently maximized, then restore its previous size.
                Location = New Point((MousePosition.X - MouseDownLocX) + Me.Width, MousePosition.Y - MouseDownLocY)
                Me.Size = New Size(BeforeChangeSizeWidth, BeforeChangeSizeHeight)
                MouseDownLocX = CInt(MouseDownLocX / 2)
                RightBorder.Enabled = True
                BottomBorder.Enabled = True
                Maximized = False
            End If
            ' Checked after the maximized case, so it only matches if the form still has the
            ' half-screen size.
            If Me.Size = New Size((My.Computer.Screen.WorkingArea.Width / 2), My.Computer.Screen.WorkingArea.Height) Then 'If the window currently fills half the screen, then restore its previous size.
                Me.Size = New Size(BeforeChangeSizeWidth, BeforeChangeSizeHeight)

            End If
            ' These are the same 2 pixel zones that the mouse-up handler uses to snap, so the
            ' highlight shows where a release will snap.
            If MousePosition.Y < 2 Then 'If the mouse is at the top or side edge of the screen, then highlight the titlebar.
                Titlebar.BackColor = Wave.Settings.TabSelectedColor
            ElseIf MousePosition.X < 2 Then
                Titlebar.BackColor = Wave.Settings.TabSelectedColor
            ElseIf MousePosition.X > My.Computer.Screen.WorkingArea.Width - 2 Then
                Titlebar.BackColor = Wave.Settings.TabSelectedColor
            Else
                Titlebar.BackColor = Wave.Settings.WindowColor
            End If
            Location = New Point(MousePosition.X - MouseDownLocX, MousePosition.Y - MouseDownLocY) 'Set the form coords to make it look like the user is moving the form.
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim Params = MyBase.CreateParams
            ' The bit is ORed in, so the class styles set by the base form are kept.
            Params.ClassStyle = (Params.ClassStyle Or &H20000)
            Return Params
        End Get
    End Property

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

    Private Sub MinimizeBbtn_Click(sender As Object, e As EventArgs) Handles MinimizeBtn.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' The labels and TextBox1 sit on the title bar and copy its colour, so each colour change,
    ''' including the drag highlight, also shows on them.
    ''' </summary>
    Private Sub Titlebar_BackColorChanged(sender As Object, e As EventArgs) Handles Titlebar.BackColorChanged
        For Each L As Label In Titlebar.Controls.OfType(Of Label)()
            L.BackColor = Titlebar.BackColor
        Next
        TextBox1.BackColor = Titlebar.BackColor
    End Sub


    Private Sub RightBorder_MouseDown(sender As Object, e As MouseEventArgs) Handles RightBorder.MouseDown
        Resizing = True
    End Sub

    Private Sub RightBorder_MouseMove(sender As Object, e As MouseEventArgs) Handles RightBorder.MouseMove
        If Resizing Then
            ' The width is the cursor's distance from the left edge, e.g. a cursor at 900 with the
            ' form at 100 gives 800, so the right edge follows the cursor.
            Me.Size = New Size(System.Windows.Forms.Control.MousePosition.X - Me.Location.X, Me.Height)
        End If
    End Sub

    Private Sub RightBorder_MouseUp(sender As Object, e As MouseEventArgs) Handles RightBorder.MouseUp
        Resizing = False
    End Sub

    Private Sub BottomBorder_MouseDown(sender As Object, e As MouseEventArgs) Handles BottomBorder.MouseDown
        Resizing = True
    End Sub

    Private Sub BottomBorder_MouseMove(sender As Object, e As MouseEventArgs) Handles BottomBorder.MouseMove
        If Resizing Then
            Me.Size = New Size(Me.Width, System.Windows.Forms.Control.MousePosition.Y - Me.Location.Y)
        End If
    End Sub

    Private Sub BottomBorder_MouseUp(sender As Object, e As MouseEventArgs) Handles BottomBorder.MouseUp
        Resizing = False
    End Sub

    Private Sub ResizeAll_MouseDown(sender As Object, e As MouseEventArgs) Handles ResizeAll.MouseDown
        Resizing = True
    End Sub

    Private Sub ResizeAll_MouseMove(sender As Object, e As MouseEventArgs) Handles ResizeAll.MouseMove
        If Resizing Then
            ' Sets the height and then the width, using the current value of the other dimension
            ' each time, so the corner follows the cursor on both axes.
            Me.Size = New Size(Me.Width, System.Windows.Forms.Control.MousePosition.Y - Me.Location.Y)
            Me.Size = New Size(System.Windows.Forms.Control.MousePosition.X - Me.Location.X, Me.Height)
        End If
    End Sub

    Private Sub ResizeAll_MouseUp(sender As Object, e As MouseEventArgs) Handles ResizeAll.MouseUp
        Resizing = False
    End Sub

#End Region
End Class
