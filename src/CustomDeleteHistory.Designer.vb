<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomDeleteHistory
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomDeleteHistory))
        Me.CheckedListbox1 = New System.Windows.Forms.ListBox()
        Me.BottomBorder = New System.Windows.Forms.Panel()
        Me.RightBorder = New System.Windows.Forms.Panel()
        Me.ResizeAll = New System.Windows.Forms.Panel()
        Me.LeftBorder = New System.Windows.Forms.Panel()
        Me.Titlebar = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MinimizeBtn = New System.Windows.Forms.Label()
        Me.CloseBtn = New System.Windows.Forms.Label()
        Me.RightBorder.SuspendLayout()
        Me.Titlebar.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckedListbox1
        '
        Me.CheckedListbox1.BackColor = System.Drawing.Color.Gray
        Me.CheckedListbox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CheckedListbox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListbox1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckedListbox1.ForeColor = System.Drawing.Color.White
        Me.CheckedListbox1.FormattingEnabled = True
        Me.CheckedListbox1.ItemHeight = 20
        Me.CheckedListbox1.Location = New System.Drawing.Point(5, 40)
        Me.CheckedListbox1.Name = "CheckedListbox1"
        Me.CheckedListbox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.CheckedListbox1.Size = New System.Drawing.Size(487, 346)
        Me.CheckedListbox1.TabIndex = 3
        '
        'BottomBorder
        '
        Me.BottomBorder.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BottomBorder.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.BottomBorder.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomBorder.Location = New System.Drawing.Point(5, 386)
        Me.BottomBorder.Name = "BottomBorder"
        Me.BottomBorder.Size = New System.Drawing.Size(487, 5)
        Me.BottomBorder.TabIndex = 116
        '
        'RightBorder
        '
        Me.RightBorder.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RightBorder.Controls.Add(Me.ResizeAll)
        Me.RightBorder.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.RightBorder.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightBorder.Location = New System.Drawing.Point(492, 40)
        Me.RightBorder.Name = "RightBorder"
        Me.RightBorder.Size = New System.Drawing.Size(5, 351)
        Me.RightBorder.TabIndex = 115
        '
        'ResizeAll
        '
        Me.ResizeAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResizeAll.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.ResizeAll.Location = New System.Drawing.Point(-9, 342)
        Me.ResizeAll.Name = "ResizeAll"
        Me.ResizeAll.Size = New System.Drawing.Size(17, 10)
        Me.ResizeAll.TabIndex = 85
        '
        'LeftBorder
        '
        Me.LeftBorder.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LeftBorder.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeftBorder.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftBorder.Location = New System.Drawing.Point(0, 40)
        Me.LeftBorder.Name = "LeftBorder"
        Me.LeftBorder.Size = New System.Drawing.Size(5, 351)
        Me.LeftBorder.TabIndex = 114
        '
        'Titlebar
        '
        Me.Titlebar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Titlebar.Controls.Add(Me.Label2)
        Me.Titlebar.Controls.Add(Me.Label1)
        Me.Titlebar.Controls.Add(Me.MinimizeBtn)
        Me.Titlebar.Controls.Add(Me.CloseBtn)
        Me.Titlebar.Dock = System.Windows.Forms.DockStyle.Top
        Me.Titlebar.Location = New System.Drawing.Point(0, 0)
        Me.Titlebar.Name = "Titlebar"
        Me.Titlebar.Padding = New System.Windows.Forms.Padding(5)
        Me.Titlebar.Size = New System.Drawing.Size(497, 40)
        Me.Titlebar.TabIndex = 113
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(69, 5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(5)
        Me.Label2.Size = New System.Drawing.Size(84, 31)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "Delete all"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(5)
        Me.Label1.Size = New System.Drawing.Size(64, 31)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "Delete"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MinimizeBtn
        '
        Me.MinimizeBtn.Dock = System.Windows.Forms.DockStyle.Right
        Me.MinimizeBtn.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimizeBtn.ForeColor = System.Drawing.Color.White
        Me.MinimizeBtn.Location = New System.Drawing.Point(438, 5)
        Me.MinimizeBtn.Name = "MinimizeBtn"
        Me.MinimizeBtn.Size = New System.Drawing.Size(27, 30)
        Me.MinimizeBtn.TabIndex = 14
        Me.MinimizeBtn.Text = "__"
        Me.MinimizeBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CloseBtn
        '
        Me.CloseBtn.Dock = System.Windows.Forms.DockStyle.Right
        Me.CloseBtn.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseBtn.ForeColor = System.Drawing.Color.White
        Me.CloseBtn.Location = New System.Drawing.Point(465, 5)
        Me.CloseBtn.Name = "CloseBtn"
        Me.CloseBtn.Size = New System.Drawing.Size(27, 30)
        Me.CloseBtn.TabIndex = 13
        Me.CloseBtn.Text = "X"
        Me.CloseBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CustomDeleteHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(497, 391)
        Me.Controls.Add(Me.CheckedListbox1)
        Me.Controls.Add(Me.BottomBorder)
        Me.Controls.Add(Me.RightBorder)
        Me.Controls.Add(Me.LeftBorder)
        Me.Controls.Add(Me.Titlebar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CustomDeleteHistory"
        Me.Text = "Custom Delete History - Wave"
        Me.RightBorder.ResumeLayout(False)
        Me.Titlebar.ResumeLayout(False)
        Me.Titlebar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckedListbox1 As System.Windows.Forms.ListBox
    Friend WithEvents BottomBorder As System.Windows.Forms.Panel
    Friend WithEvents RightBorder As System.Windows.Forms.Panel
    Friend WithEvents LeftBorder As System.Windows.Forms.Panel
    Friend WithEvents Titlebar As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MinimizeBtn As System.Windows.Forms.Label
    Friend WithEvents CloseBtn As System.Windows.Forms.Label
    Friend WithEvents ResizeAll As System.Windows.Forms.Panel
End Class
