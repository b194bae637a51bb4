<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewSource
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ViewSource))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.BottomBorder = New System.Windows.Forms.Panel()
        Me.RightBorder = New System.Windows.Forms.Panel()
        Me.ResizeAll = New System.Windows.Forms.Panel()
        Me.LeftBorder = New System.Windows.Forms.Panel()
        Me.Titlebar = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MinimizeBtn = New System.Windows.Forms.Label()
        Me.CloseBtn = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.RightBorder.SuspendLayout()
        Me.Titlebar.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Label1.Size = New System.Drawing.Size(72, 31)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "Save as"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "HTML File|*.html|Text file|*.txt|All files|*.*"
        Me.SaveFileDialog1.Title = "Save Source"
        '
        'BottomBorder
        '
        Me.BottomBorder.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BottomBorder.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.BottomBorder.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomBorder.Location = New System.Drawing.Point(5, 373)
        Me.BottomBorder.Name = "BottomBorder"
        Me.BottomBorder.Size = New System.Drawing.Size(559, 5)
        Me.BottomBorder.TabIndex = 112
        '
        'RightBorder
        '
        Me.RightBorder.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RightBorder.Controls.Add(Me.ResizeAll)
        Me.RightBorder.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.RightBorder.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightBorder.Location = New System.Drawing.Point(564, 40)
        Me.RightBorder.Name = "RightBorder"
        Me.RightBorder.Size = New System.Drawing.Size(5, 338)
        Me.RightBorder.TabIndex = 111
        '
        'ResizeAll
        '
        Me.ResizeAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResizeAll.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.ResizeAll.Location = New System.Drawing.Point(-9, 329)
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
        Me.LeftBorder.Size = New System.Drawing.Size(5, 338)
        Me.LeftBorder.TabIndex = 110
        '
        'Titlebar
        '
        Me.Titlebar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Titlebar.Controls.Add(Me.Label3)
        Me.Titlebar.Controls.Add(Me.Label2)
        Me.Titlebar.Controls.Add(Me.Label1)
        Me.Titlebar.Controls.Add(Me.MinimizeBtn)
        Me.Titlebar.Controls.Add(Me.CloseBtn)
        Me.Titlebar.Dock = System.Windows.Forms.DockStyle.Top
        Me.Titlebar.Location = New System.Drawing.Point(0, 0)
        Me.Titlebar.Name = "Titlebar"
        Me.Titlebar.Padding = New System.Windows.Forms.Padding(5)
        Me.Titlebar.Size = New System.Drawing.Size(569, 40)
        Me.Titlebar.TabIndex = 109
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(214, 5)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(5)
        Me.Label3.Size = New System.Drawing.Size(164, 31)
        Me.Label3.TabIndex = 106
        Me.Label3.Text = "Apply to selected tab"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(77, 5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(5)
        Me.Label2.Size = New System.Drawing.Size(137, 31)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "Apply to new tab"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MinimizeBtn
        '
        Me.MinimizeBtn.Dock = System.Windows.Forms.DockStyle.Right
        Me.MinimizeBtn.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimizeBtn.ForeColor = System.Drawing.Color.White
        Me.MinimizeBtn.Location = New System.Drawing.Point(510, 5)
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
        Me.CloseBtn.Location = New System.Drawing.Point(537, 5)
        Me.CloseBtn.Name = "CloseBtn"
        Me.CloseBtn.Size = New System.Drawing.Size(27, 30)
        Me.CloseBtn.TabIndex = 13
        Me.CloseBtn.Text = "X"
        Me.CloseBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(5, 40)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(559, 333)
        Me.RichTextBox1.TabIndex = 113
        Me.RichTextBox1.Text = ""
        '
        'ViewSource
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 378)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.BottomBorder)
        Me.Controls.Add(Me.RightBorder)
        Me.Controls.Add(Me.LeftBorder)
        Me.Controls.Add(Me.Titlebar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(569, 378)
        Me.Name = "ViewSource"
        Me.Text = "View Source - Wave"
        Me.RightBorder.ResumeLayout(False)
        Me.Titlebar.ResumeLayout(False)
        Me.Titlebar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BottomBorder As System.Windows.Forms.Panel
    Friend WithEvents RightBorder As System.Windows.Forms.Panel
    Friend WithEvents ResizeAll As System.Windows.Forms.Panel
    Friend WithEvents LeftBorder As System.Windows.Forms.Panel
    Friend WithEvents Titlebar As System.Windows.Forms.Panel
    Friend WithEvents MinimizeBtn As System.Windows.Forms.Label
    Friend WithEvents CloseBtn As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
End Class
