<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MenuForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ColorPicker = New System.Windows.Forms.ColorDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.SlideOut = New System.Windows.Forms.Timer(Me.components)
        Me.SlideIn = New System.Windows.Forms.Timer(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.MenuPanel = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LinksList = New System.Windows.Forms.ListBox()
        Me.DeleteLink = New System.Windows.Forms.Label()
        Me.DeleteHistory = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ZoomOut = New System.Windows.Forms.Label()
        Me.ZoomIn = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MenuPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(4, 208)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(5)
        Me.Label5.Size = New System.Drawing.Size(112, 31)
        Me.Label5.TabIndex = 106
        Me.Label5.Text = "Home page:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label5, "This appears on any new tab.")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(3, 269)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(5)
        Me.Label6.Size = New System.Drawing.Size(132, 31)
        Me.Label6.TabIndex = 106
        Me.Label6.Text = "Search engine:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label6, "Changes the search engine used when you use the search bar on Wave.")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(211, 4)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(5)
        Me.Label7.Size = New System.Drawing.Size(122, 31)
        Me.Label7.TabIndex = 111
        Me.Label7.Text = "Favorite links"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "HTML files (*.html)|*.html|All files (*.*)|*.*"
        Me.SaveFileDialog1.Title = "Save webpage"
        '
        'OpenFile
        '
        Me.OpenFile.Title = "Open file - Wave"
        '
        'SlideOut
        '
        Me.SlideOut.Interval = 1
        '
        'SlideIn
        '
        Me.SlideIn.Interval = 1
        '
        'Label4
        '
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(398, 306)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(5)
        Me.Label4.Size = New System.Drawing.Size(53, 42)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "100%"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(217, 314)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(5)
        Me.Label3.Size = New System.Drawing.Size(153, 27)
        Me.Label3.TabIndex = 125
        Me.Label3.Text = "About Wave"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Google", "Bing", "Yahoo", "AOL"})
        Me.ComboBox1.Location = New System.Drawing.Point(9, 301)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(194, 21)
        Me.ComboBox1.TabIndex = 71
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TextBox3.ForeColor = System.Drawing.Color.White
        Me.TextBox3.Location = New System.Drawing.Point(9, 242)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(194, 25)
        Me.TextBox3.TabIndex = 102
        Me.TextBox3.Text = "http://midenor.example"
        '
        'MenuPanel
        '
        Me.MenuPanel.BackColor = System.Drawing.Color.Transparent
        Me.MenuPanel.Controls.Add(Me.Label10)
        Me.MenuPanel.Controls.Add(Me.Label9)
        Me.MenuPanel.Controls.Add(Me.ComboBox1)
        Me.MenuPanel.Controls.Add(Me.LinksList)
        Me.MenuPanel.Controls.Add(Me.DeleteLink)
        Me.MenuPanel.Controls.Add(Me.Label7)
        Me.MenuPanel.Controls.Add(Me.TextBox3)
        Me.MenuPanel.Controls.Add(Me.Label6)
        Me.MenuPanel.Controls.Add(Me.Label5)
        Me.MenuPanel.Controls.Add(Me.Label3)
        Me.MenuPanel.Controls.Add(Me.DeleteHistory)
        Me.MenuPanel.Controls.Add(Me.Label1)
        Me.MenuPanel.Controls.Add(Me.Label2)
        Me.MenuPanel.Controls.Add(Me.Label8)
        Me.MenuPanel.Controls.Add(Me.ZoomOut)
        Me.MenuPanel.Controls.Add(Me.ZoomIn)
        Me.MenuPanel.Controls.Add(Me.Label4)
        Me.MenuPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuPanel.Location = New System.Drawing.Point(0, 0)
        Me.MenuPanel.Name = "MenuPanel"
        Me.MenuPanel.Padding = New System.Windows.Forms.Padding(3, 0, 10, 0)
        Me.MenuPanel.Size = New System.Drawing.Size(475, 346)
        Me.MenuPanel.TabIndex = 110
        '
        'Label9
        '
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(4, 145)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(5)
        Me.Label9.Size = New System.Drawing.Size(197, 34)
        Me.Label9.TabIndex = 129
        Me.Label9.Text = "Custom delete history"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinksList
        '
        Me.LinksList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LinksList.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinksList.FormattingEnabled = True
        Me.LinksList.ItemHeight = 17
        Me.LinksList.Items.AddRange(New Object() {"http://midenor.example", "http://google.com", "http://bing.com", "http://facebook.com", "http://twitter.com", "http://youtube.com"})
        Me.LinksList.Location = New System.Drawing.Point(220, 38)
        Me.LinksList.Name = "LinksList"
        Me.LinksList.Size = New System.Drawing.Size(245, 272)
        Me.LinksList.TabIndex = 109
        '
        'DeleteLink
        '
        Me.DeleteLink.AutoSize = True
        Me.DeleteLink.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.DeleteLink.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteLink.ForeColor = System.Drawing.Color.White
        Me.DeleteLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DeleteLink.Location = New System.Drawing.Point(402, 4)
        Me.DeleteLink.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.DeleteLink.Name = "DeleteLink"
        Me.DeleteLink.Padding = New System.Windows.Forms.Padding(5)
        Me.DeleteLink.Size = New System.Drawing.Size(64, 31)
        Me.DeleteLink.TabIndex = 128
        Me.DeleteLink.Text = "Delete"
        Me.DeleteLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DeleteHistory
        '
        Me.DeleteHistory.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.DeleteHistory.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteHistory.ForeColor = System.Drawing.Color.White
        Me.DeleteHistory.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DeleteHistory.Location = New System.Drawing.Point(4, 111)
        Me.DeleteHistory.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.DeleteHistory.Name = "DeleteHistory"
        Me.DeleteHistory.Padding = New System.Windows.Forms.Padding(5)
        Me.DeleteHistory.Size = New System.Drawing.Size(197, 34)
        Me.DeleteHistory.TabIndex = 126
        Me.DeleteHistory.Text = "Delete history"
        Me.DeleteHistory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(4, 43)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(5)
        Me.Label1.Size = New System.Drawing.Size(197, 34)
        Me.Label1.TabIndex = 99
        Me.Label1.Text = "Save webpage"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(4, 77)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(5)
        Me.Label2.Size = New System.Drawing.Size(197, 34)
        Me.Label2.TabIndex = 98
        Me.Label2.Text = "Open file"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(4, 9)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(5)
        Me.Label8.Size = New System.Drawing.Size(197, 34)
        Me.Label8.TabIndex = 127
        Me.Label8.Text = "Go forward"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ZoomOut
        '
        Me.ZoomOut.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.ZoomOut.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoomOut.ForeColor = System.Drawing.Color.White
        Me.ZoomOut.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ZoomOut.Location = New System.Drawing.Point(380, 310)
        Me.ZoomOut.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ZoomOut.Name = "ZoomOut"
        Me.ZoomOut.Padding = New System.Windows.Forms.Padding(5)
        Me.ZoomOut.Size = New System.Drawing.Size(27, 30)
        Me.ZoomOut.TabIndex = 122
        Me.ZoomOut.Tag = ""
        Me.ZoomOut.Text = "-"
        Me.ZoomOut.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ZoomIn
        '
        Me.ZoomIn.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.ZoomIn.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoomIn.ForeColor = System.Drawing.Color.White
        Me.ZoomIn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ZoomIn.Location = New System.Drawing.Point(439, 310)
        Me.ZoomIn.Name = "ZoomIn"
        Me.ZoomIn.Padding = New System.Windows.Forms.Padding(5)
        Me.ZoomIn.Size = New System.Drawing.Size(27, 30)
        Me.ZoomIn.TabIndex = 124
        Me.ZoomIn.Text = "+"
        Me.ZoomIn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(4, 177)
        Me.Label10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(5)
        Me.Label10.Size = New System.Drawing.Size(197, 34)
        Me.Label10.TabIndex = 130
        Me.Label10.Text = "Set Wave as default"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(475, 346)
        Me.Controls.Add(Me.MenuPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MenuForm"
        Me.ShowInTaskbar = False
        Me.Text = "MenuForm"
        Me.MenuPanel.ResumeLayout(False)
        Me.MenuPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ColorPicker As System.Windows.Forms.ColorDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SlideOut As System.Windows.Forms.Timer
    Friend WithEvents SlideIn As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents MenuPanel As System.Windows.Forms.Panel
    Friend WithEvents ZoomOut As System.Windows.Forms.Label
    Friend WithEvents ZoomIn As System.Windows.Forms.Label
    Friend WithEvents DeleteHistory As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LinksList As System.Windows.Forms.ListBox
    Friend WithEvents DeleteLink As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
