<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WaveMainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WaveMainForm))
        Me.Titlebar = New System.Windows.Forms.Panel()
        Me.PrintBtn = New System.Windows.Forms.Label()
        Me.MinimizeBtn = New System.Windows.Forms.Label()
        Me.CloseBtn = New System.Windows.Forms.Label()
        Me.DownloadsBtn = New System.Windows.Forms.Label()
        Me.ThemesBtn = New System.Windows.Forms.Label()
        Me.MenuBtn = New System.Windows.Forms.Label()
        Me.LeftBorder = New System.Windows.Forms.Panel()
        Me.RightBorder = New System.Windows.Forms.Panel()
        Me.ResizeAll = New System.Windows.Forms.Panel()
        Me.BottomBorder = New System.Windows.Forms.Panel()
        Me.Toolbar = New System.Windows.Forms.Panel()
        Me.RefreshBtn = New System.Windows.Forms.Label()
        Me.BackBtn = New System.Windows.Forms.Label()
        Me.URL = New System.Windows.Forms.TextBox()
        Me.URLRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtmUrl = New System.Windows.Forms.Panel()
        Me.TabsShell = New System.Windows.Forms.Panel()
        Me.TabsPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.AddTab = New System.Windows.Forms.Label()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.ErrorPage = New System.Windows.Forms.RichTextBox()
        Me.TabOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReopenLastClosedTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchForToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddPageToFavoritesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SlideInTab = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Titlebar.SuspendLayout()
        Me.RightBorder.SuspendLayout()
        Me.Toolbar.SuspendLayout()
        Me.URLRightClick.SuspendLayout()
        Me.TabsShell.SuspendLayout()
        Me.TabsPanel.SuspendLayout()
        Me.TabOptions.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Titlebar
        '
        Me.Titlebar.AllowDrop = True
        Me.Titlebar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Titlebar.Controls.Add(Me.PrintBtn)
        Me.Titlebar.Controls.Add(Me.MinimizeBtn)
        Me.Titlebar.Controls.Add(Me.CloseBtn)
        Me.Titlebar.Controls.Add(Me.DownloadsBtn)
        Me.Titlebar.Controls.Add(Me.ThemesBtn)
        Me.Titlebar.Controls.Add(Me.MenuBtn)
        Me.Titlebar.Dock = System.Windows.Forms.DockStyle.Top
        Me.Titlebar.Location = New System.Drawing.Point(0, 0)
        Me.Titlebar.Name = "Titlebar"
        Me.Titlebar.Padding = New System.Windows.Forms.Padding(5)
        Me.Titlebar.Size = New System.Drawing.Size(526, 40)
        Me.Titlebar.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.Titlebar, "Double click to maximize or drag and drop this window to the top of your monitor." & _
        "")
        '
        'PrintBtn
        '
        Me.PrintBtn.AutoSize = True
        Me.PrintBtn.Dock = System.Windows.Forms.DockStyle.Left
        Me.PrintBtn.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintBtn.ForeColor = System.Drawing.Color.White
        Me.PrintBtn.Location = New System.Drawing.Point(237, 5)
        Me.PrintBtn.Name = "PrintBtn"
        Me.PrintBtn.Padding = New System.Windows.Forms.Padding(5)
        Me.PrintBtn.Size = New System.Drawing.Size(53, 31)
        Me.PrintBtn.TabIndex = 12
        Me.PrintBtn.Text = "Print"
        Me.PrintBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MinimizeBtn
        '
        Me.MinimizeBtn.Dock = System.Windows.Forms.DockStyle.Right
        Me.MinimizeBtn.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimizeBtn.ForeColor = System.Drawing.Color.White
        Me.MinimizeBtn.Location = New System.Drawing.Point(467, 5)
        Me.MinimizeBtn.Name = "MinimizeBtn"
        Me.MinimizeBtn.Size = New System.Drawing.Size(27, 30)
        Me.MinimizeBtn.TabIndex = 14
        Me.MinimizeBtn.Text = "__"
        Me.MinimizeBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.MinimizeBtn, "Minimize to taskbar")
        '
        'CloseBtn
        '
        Me.CloseBtn.Dock = System.Windows.Forms.DockStyle.Right
        Me.CloseBtn.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseBtn.ForeColor = System.Drawing.Color.White
        Me.CloseBtn.Location = New System.Drawing.Point(494, 5)
        Me.CloseBtn.Name = "CloseBtn"
        Me.CloseBtn.Size = New System.Drawing.Size(27, 30)
        Me.CloseBtn.TabIndex = 13
        Me.CloseBtn.Text = "X"
        Me.CloseBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.CloseBtn, "Close Wave")
        '
        'DownloadsBtn
        '
        Me.DownloadsBtn.AutoSize = True
        Me.DownloadsBtn.Dock = System.Windows.Forms.DockStyle.Left
        Me.DownloadsBtn.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DownloadsBtn.ForeColor = System.Drawing.Color.White
        Me.DownloadsBtn.Location = New System.Drawing.Point(139, 5)
        Me.DownloadsBtn.Name = "DownloadsBtn"
        Me.DownloadsBtn.Padding = New System.Windows.Forms.Padding(5)
        Me.DownloadsBtn.Size = New System.Drawing.Size(98, 31)
        Me.DownloadsBtn.TabIndex = 11
        Me.DownloadsBtn.Text = "Downloads"
        Me.DownloadsBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ThemesBtn
        '
        Me.ThemesBtn.AutoSize = True
        Me.ThemesBtn.Dock = System.Windows.Forms.DockStyle.Left
        Me.ThemesBtn.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThemesBtn.ForeColor = System.Drawing.Color.White
        Me.ThemesBtn.Location = New System.Drawing.Point(65, 5)
        Me.ThemesBtn.Name = "ThemesBtn"
        Me.ThemesBtn.Padding = New System.Windows.Forms.Padding(5)
        Me.ThemesBtn.Size = New System.Drawing.Size(74, 31)
        Me.ThemesBtn.TabIndex = 10
        Me.ThemesBtn.Text = "Themes"
        Me.ThemesBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuBtn
        '
        Me.MenuBtn.AutoSize = True
        Me.MenuBtn.Dock = System.Windows.Forms.DockStyle.Left
        Me.MenuBtn.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuBtn.ForeColor = System.Drawing.Color.White
        Me.MenuBtn.Location = New System.Drawing.Point(5, 5)
        Me.MenuBtn.Name = "MenuBtn"
        Me.MenuBtn.Padding = New System.Windows.Forms.Padding(5)
        Me.MenuBtn.Size = New System.Drawing.Size(60, 31)
        Me.MenuBtn.TabIndex = 9
        Me.MenuBtn.Text = "Menu"
        Me.MenuBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LeftBorder
        '
        Me.LeftBorder.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LeftBorder.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeftBorder.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftBorder.Location = New System.Drawing.Point(0, 40)
        Me.LeftBorder.Name = "LeftBorder"
        Me.LeftBorder.Size = New System.Drawing.Size(5, 357)
        Me.LeftBorder.TabIndex = 1
        '
        'RightBorder
        '
        Me.RightBorder.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RightBorder.Controls.Add(Me.ResizeAll)
        Me.RightBorder.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.RightBorder.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightBorder.Location = New System.Drawing.Point(521, 40)
        Me.RightBorder.Name = "RightBorder"
        Me.RightBorder.Size = New System.Drawing.Size(5, 357)
        Me.RightBorder.TabIndex = 2
        '
        'ResizeAll
        '
        Me.ResizeAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResizeAll.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.ResizeAll.Location = New System.Drawing.Point(-9, 348)
        Me.ResizeAll.Name = "ResizeAll"
        Me.ResizeAll.Size = New System.Drawing.Size(17, 10)
        Me.ResizeAll.TabIndex = 85
        '
        'BottomBorder
        '
        Me.BottomBorder.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BottomBorder.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.BottomBorder.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomBorder.Location = New System.Drawing.Point(5, 392)
        Me.BottomBorder.Name = "BottomBorder"
        Me.BottomBorder.Size = New System.Drawing.Size(516, 5)
        Me.BottomBorder.TabIndex = 3
        '
        'Toolbar
        '
        Me.Toolbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Toolbar.Controls.Add(Me.RefreshBtn)
        Me.Toolbar.Controls.Add(Me.BackBtn)
        Me.Toolbar.Controls.Add(Me.URL)
        Me.Toolbar.Controls.Add(Me.BtmUrl)
        Me.Toolbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.Toolbar.Location = New System.Drawing.Point(5, 73)
        Me.Toolbar.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.Toolbar.Name = "Toolbar"
        Me.Toolbar.Padding = New System.Windows.Forms.Padding(4)
        Me.Toolbar.Size = New System.Drawing.Size(516, 38)
        Me.Toolbar.TabIndex = 81
        '
        'RefreshBtn
        '
        Me.RefreshBtn.Dock = System.Windows.Forms.DockStyle.Right
        Me.RefreshBtn.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshBtn.ForeColor = System.Drawing.Color.White
        Me.RefreshBtn.Location = New System.Drawing.Point(448, 4)
        Me.RefreshBtn.Name = "RefreshBtn"
        Me.RefreshBtn.Size = New System.Drawing.Size(64, 30)
        Me.RefreshBtn.TabIndex = 119
        Me.RefreshBtn.Text = "Refresh"
        Me.RefreshBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BackBtn
        '
        Me.BackBtn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BackBtn.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackBtn.ForeColor = System.Drawing.Color.White
        Me.BackBtn.Location = New System.Drawing.Point(4, 4)
        Me.BackBtn.Name = "BackBtn"
        Me.BackBtn.Size = New System.Drawing.Size(57, 30)
        Me.BackBtn.TabIndex = 118
        Me.BackBtn.Text = "Back"
        Me.BackBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'URL
        '
        Me.URL.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.URL.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.URL.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.URL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.URL.ContextMenuStrip = Me.URLRightClick
        Me.URL.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.URL.Location = New System.Drawing.Point(65, 9)
        Me.URL.Name = "URL"
        Me.URL.Size = New System.Drawing.Size(377, 20)
        Me.URL.TabIndex = 72
        Me.URL.Text = "Type URL or search"
        '
        'URLRightClick
        '
        Me.URLRightClick.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.URLRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem18, Me.ToolStripMenuItem19, Me.ToolStripMenuItem20, Me.ToolStripSeparator7, Me.ToolStripMenuItem21, Me.ToolStripSeparator8, Me.ToolStripMenuItem22, Me.ToolStripMenuItem23})
        Me.URLRightClick.Name = "TabOptions"
        Me.URLRightClick.ShowImageMargin = False
        Me.URLRightClick.Size = New System.Drawing.Size(162, 160)
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(161, 24)
        Me.ToolStripMenuItem18.Text = "Cut"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(161, 24)
        Me.ToolStripMenuItem19.Text = "Copy"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(161, 24)
        Me.ToolStripMenuItem20.Text = "Paste"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(158, 6)
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(161, 24)
        Me.ToolStripMenuItem21.Text = "Select all"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(158, 6)
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(161, 24)
        Me.ToolStripMenuItem22.Text = "Copy host"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(161, 24)
        Me.ToolStripMenuItem23.Text = "Copy text after /"
        '
        'BtmUrl
        '
        Me.BtmUrl.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtmUrl.BackColor = System.Drawing.Color.White
        Me.BtmUrl.Location = New System.Drawing.Point(65, 29)
        Me.BtmUrl.Name = "BtmUrl"
        Me.BtmUrl.Size = New System.Drawing.Size(378, 1)
        Me.BtmUrl.TabIndex = 3
        '
        'TabsShell
        '
        Me.TabsShell.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TabsShell.Controls.Add(Me.TabsPanel)
        Me.TabsShell.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabsShell.Location = New System.Drawing.Point(5, 40)
        Me.TabsShell.MaximumSize = New System.Drawing.Size(999999, 33)
        Me.TabsShell.MinimumSize = New System.Drawing.Size(0, 33)
        Me.TabsShell.Name = "TabsShell"
        Me.TabsShell.Size = New System.Drawing.Size(516, 33)
        Me.TabsShell.TabIndex = 80
        '
        'TabsPanel
        '
        Me.TabsPanel.AutoScroll = True
        Me.TabsPanel.Controls.Add(Me.AddTab)
        Me.TabsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabsPanel.Location = New System.Drawing.Point(0, 0)
        Me.TabsPanel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.TabsPanel.MaximumSize = New System.Drawing.Size(999999, 65)
        Me.TabsPanel.MinimumSize = New System.Drawing.Size(0, 65)
        Me.TabsPanel.Name = "TabsPanel"
        Me.TabsPanel.Size = New System.Drawing.Size(516, 65)
        Me.TabsPanel.TabIndex = 4
        Me.TabsPanel.WrapContents = False
        '
        'AddTab
        '
        Me.AddTab.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddTab.ForeColor = System.Drawing.Color.White
        Me.AddTab.Location = New System.Drawing.Point(0, 1)
        Me.AddTab.Margin = New System.Windows.Forms.Padding(0, 1, 3, 0)
        Me.AddTab.Name = "AddTab"
        Me.AddTab.Size = New System.Drawing.Size(57, 35)
        Me.AddTab.TabIndex = 10
        Me.AddTab.Text = "New"
        Me.AddTab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox2.Location = New System.Drawing.Point(316, 217)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(120, 109)
        Me.RichTextBox2.TabIndex = 84
        Me.RichTextBox2.Text = "Wave Default Theme" & Global.Microsoft.VisualBasic.ChrW(10) & "#4A4A4A<WindowColor>" & Global.Microsoft.VisualBasic.ChrW(10) & "#FFFFFF<TextColor>" & Global.Microsoft.VisualBasic.ChrW(10) & "#272727<MenuColor>" & Global.Microsoft.VisualBasic.ChrW(10) & "#151515<HoverColor>" & Global.Microsoft.VisualBasic.ChrW(10) & "#2A2A2A<TabColor>" & Global.Microsoft.VisualBasic.ChrW(10) & "#1F1F1F<" & _
    "SelTabColor>"
        Me.RichTextBox2.Visible = False
        '
        'ErrorPage
        '
        Me.ErrorPage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorPage.Location = New System.Drawing.Point(48, 129)
        Me.ErrorPage.Name = "ErrorPage"
        Me.ErrorPage.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.ErrorPage.Size = New System.Drawing.Size(195, 230)
        Me.ErrorPage.TabIndex = 83
        Me.ErrorPage.Text = resources.GetString("ErrorPage.Text")
        Me.ErrorPage.Visible = False
        Me.ErrorPage.WordWrap = False
        '
        'TabOptions
        '
        Me.TabOptions.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.TabOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripSeparator2, Me.ToolStripMenuItem6, Me.ReopenLastClosedTabToolStripMenuItem})
        Me.TabOptions.Name = "TabOptions"
        Me.TabOptions.ShowImageMargin = False
        Me.TabOptions.Size = New System.Drawing.Size(283, 184)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(282, 24)
        Me.ToolStripMenuItem1.Text = "Show tab in new window"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(279, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(282, 24)
        Me.ToolStripMenuItem2.Text = "Refresh with cache"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(282, 24)
        Me.ToolStripMenuItem3.Text = "Refresh without cache (full refresh)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(282, 24)
        Me.ToolStripMenuItem4.Text = "Back"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(282, 24)
        Me.ToolStripMenuItem5.Text = "Forward"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(279, 6)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(282, 24)
        Me.ToolStripMenuItem6.Text = "Copy tab text"
        '
        'ReopenLastClosedTabToolStripMenuItem
        '
        Me.ReopenLastClosedTabToolStripMenuItem.Name = "ReopenLastClosedTabToolStripMenuItem"
        Me.ReopenLastClosedTabToolStripMenuItem.Size = New System.Drawing.Size(282, 24)
        Me.ReopenLastClosedTabToolStripMenuItem.Text = "Reopen last closed tab"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem15, Me.ToolStripMenuItem14, Me.ToolStripMenuItem16, Me.SearchForToolStripMenuItem, Me.ToolStripSeparator6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripSeparator3, Me.ToolStripMenuItem9, Me.ToolStripMenuItem17, Me.ToolStripMenuItem12, Me.ToolStripSeparator4, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripSeparator5, Me.ToolStripMenuItem13, Me.AddPageToFavoritesToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "TabOptions"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(209, 340)
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(208, 24)
        Me.ToolStripMenuItem15.Text = "Cut"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(208, 24)
        Me.ToolStripMenuItem14.Text = "Copy"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(208, 24)
        Me.ToolStripMenuItem16.Text = "Paste"
        '
        'SearchForToolStripMenuItem
        '
        Me.SearchForToolStripMenuItem.Name = "SearchForToolStripMenuItem"
        Me.SearchForToolStripMenuItem.Size = New System.Drawing.Size(208, 24)
        Me.SearchForToolStripMenuItem.Text = "Search selected text"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(205, 6)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(208, 24)
        Me.ToolStripMenuItem7.Text = "Open link in new tab"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(208, 24)
        Me.ToolStripMenuItem8.Text = "Copy link address"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(205, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(208, 24)
        Me.ToolStripMenuItem9.Text = "Open image in new tab"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(208, 24)
        Me.ToolStripMenuItem17.Text = "Copy image"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(208, 24)
        Me.ToolStripMenuItem12.Text = "Save image"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(205, 6)
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(208, 24)
        Me.ToolStripMenuItem10.Text = "Forward"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(208, 24)
        Me.ToolStripMenuItem11.Text = "Back"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(205, 6)
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(208, 24)
        Me.ToolStripMenuItem13.Text = "View page source"
        '
        'AddPageToFavoritesToolStripMenuItem
        '
        Me.AddPageToFavoritesToolStripMenuItem.Name = "AddPageToFavoritesToolStripMenuItem"
        Me.AddPageToFavoritesToolStripMenuItem.Size = New System.Drawing.Size(208, 24)
        Me.AddPageToFavoritesToolStripMenuItem.Text = "Add page to favorites"
        '
        'SlideInTab
        '
        Me.SlideInTab.Interval = 1
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        '
        'WaveMainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(526, 397)
        Me.Controls.Add(Me.RichTextBox2)
        Me.Controls.Add(Me.ErrorPage)
        Me.Controls.Add(Me.Toolbar)
        Me.Controls.Add(Me.TabsShell)
        Me.Controls.Add(Me.BottomBorder)
        Me.Controls.Add(Me.RightBorder)
        Me.Controls.Add(Me.LeftBorder)
        Me.Controls.Add(Me.Titlebar)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(526, 397)
        Me.Name = "WaveMainForm"
        Me.Text = "Wave"
        Me.Titlebar.ResumeLayout(False)
        Me.Titlebar.PerformLayout()
        Me.RightBorder.ResumeLayout(False)
        Me.Toolbar.ResumeLayout(False)
        Me.Toolbar.PerformLayout()
        Me.URLRightClick.ResumeLayout(False)
        Me.TabsShell.ResumeLayout(False)
        Me.TabsPanel.ResumeLayout(False)
        Me.TabOptions.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Titlebar As System.Windows.Forms.Panel
    Friend WithEvents LeftBorder As System.Windows.Forms.Panel
    Friend WithEvents RightBorder As System.Windows.Forms.Panel
    Friend WithEvents BottomBorder As System.Windows.Forms.Panel
    Friend WithEvents Toolbar As System.Windows.Forms.Panel
    Friend WithEvents URL As System.Windows.Forms.TextBox
    Friend WithEvents BtmUrl As System.Windows.Forms.Panel
    Friend WithEvents TabsShell As System.Windows.Forms.Panel
    Friend WithEvents TabsPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PrintBtn As System.Windows.Forms.Label
    Friend WithEvents DownloadsBtn As System.Windows.Forms.Label
    Friend WithEvents ThemesBtn As System.Windows.Forms.Label
    Friend WithEvents MenuBtn As System.Windows.Forms.Label
    Friend WithEvents RefreshBtn As System.Windows.Forms.Label
    Friend WithEvents BackBtn As System.Windows.Forms.Label
    Friend WithEvents AddTab As System.Windows.Forms.Label
    Friend WithEvents MinimizeBtn As System.Windows.Forms.Label
    Friend WithEvents CloseBtn As System.Windows.Forms.Label
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents ErrorPage As System.Windows.Forms.RichTextBox
    Friend WithEvents ResizeAll As System.Windows.Forms.Panel
    Friend WithEvents TabOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReopenLastClosedTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents URLRightClick As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SlideInTab As System.Windows.Forms.Timer
    Friend WithEvents AddPageToFavoritesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SearchForToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

End Class
