<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThemesForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ThemesForm))
        Me.CrtThemePanel = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.SaveTheme = New System.Windows.Forms.Label()
        Me.ChangeSelColorPreview = New System.Windows.Forms.Panel()
        Me.TabColorPreview = New System.Windows.Forms.Panel()
        Me.HoverColorPreview = New System.Windows.Forms.Panel()
        Me.MenuColorPreview = New System.Windows.Forms.Panel()
        Me.TextcolorPreview = New System.Windows.Forms.Panel()
        Me.WinColorPreview = New System.Windows.Forms.Panel()
        Me.ChangeSelTabColor = New System.Windows.Forms.Label()
        Me.ChangeTabColor = New System.Windows.Forms.Label()
        Me.ChangeHoverColor = New System.Windows.Forms.Label()
        Me.ChangeMenuColor = New System.Windows.Forms.Label()
        Me.ChangeTextColor = New System.Windows.Forms.Label()
        Me.SelWinColor = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ThemesPanel = New System.Windows.Forms.Panel()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RefreshBtn = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DeleteQueue = New System.Windows.Forms.ListBox()
        Me.ColorPicker = New System.Windows.Forms.ColorDialog()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.UploadThmPanel = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.DispName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.EmailBox = New System.Windows.Forms.TextBox()
        Me.ThemeNameLabel = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.UploadThemeTab = New System.Windows.Forms.Label()
        Me.UploadTheme = New System.ComponentModel.BackgroundWorker()
        Me.LoadThemes = New System.ComponentModel.BackgroundWorker()
        Me.StatusLabelBottom = New System.Windows.Forms.Label()
        Me.CrtThemePanel.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.ThemesPanel.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.UploadThmPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CrtThemePanel
        '
        Me.CrtThemePanel.BackColor = System.Drawing.Color.Transparent
        Me.CrtThemePanel.Controls.Add(Me.Label4)
        Me.CrtThemePanel.Controls.Add(Me.Label3)
        Me.CrtThemePanel.Controls.Add(Me.TextBox1)
        Me.CrtThemePanel.Controls.Add(Me.Panel6)
        Me.CrtThemePanel.Controls.Add(Me.Panel7)
        Me.CrtThemePanel.Controls.Add(Me.Panel15)
        Me.CrtThemePanel.Controls.Add(Me.Panel14)
        Me.CrtThemePanel.Controls.Add(Me.Panel13)
        Me.CrtThemePanel.Controls.Add(Me.Panel8)
        Me.CrtThemePanel.Controls.Add(Me.Panel5)
        Me.CrtThemePanel.Controls.Add(Me.SaveTheme)
        Me.CrtThemePanel.Controls.Add(Me.ChangeSelColorPreview)
        Me.CrtThemePanel.Controls.Add(Me.TabColorPreview)
        Me.CrtThemePanel.Controls.Add(Me.HoverColorPreview)
        Me.CrtThemePanel.Controls.Add(Me.MenuColorPreview)
        Me.CrtThemePanel.Controls.Add(Me.TextcolorPreview)
        Me.CrtThemePanel.Controls.Add(Me.WinColorPreview)
        Me.CrtThemePanel.Controls.Add(Me.ChangeSelTabColor)
        Me.CrtThemePanel.Controls.Add(Me.ChangeTabColor)
        Me.CrtThemePanel.Controls.Add(Me.ChangeHoverColor)
        Me.CrtThemePanel.Controls.Add(Me.ChangeMenuColor)
        Me.CrtThemePanel.Controls.Add(Me.ChangeTextColor)
        Me.CrtThemePanel.Controls.Add(Me.SelWinColor)
        Me.CrtThemePanel.Controls.Add(Me.Label2)
        Me.CrtThemePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrtThemePanel.Location = New System.Drawing.Point(0, 0)
        Me.CrtThemePanel.Name = "CrtThemePanel"
        Me.CrtThemePanel.Padding = New System.Windows.Forms.Padding(5)
        Me.CrtThemePanel.Size = New System.Drawing.Size(467, 361)
        Me.CrtThemePanel.TabIndex = 131
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(366, 197)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(5)
        Me.Label4.Size = New System.Drawing.Size(87, 27)
        Me.Label4.TabIndex = 163
        Me.Label4.Text = "Exit preview"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(229, 197)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(5)
        Me.Label3.Size = New System.Drawing.Size(86, 27)
        Me.Label3.TabIndex = 162
        Me.Label3.Text = "Full preview"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.InfoText
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.ForeColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(105, 238)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(333, 20)
        Me.TextBox1.TabIndex = 141
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Location = New System.Drawing.Point(448, 78)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(5, 110)
        Me.Panel6.TabIndex = 153
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Location = New System.Drawing.Point(232, 186)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(221, 5)
        Me.Panel7.TabIndex = 154
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.Label12)
        Me.Panel15.Controls.Add(Me.Label11)
        Me.Panel15.Controls.Add(Me.Label10)
        Me.Panel15.Controls.Add(Me.Label9)
        Me.Panel15.Controls.Add(Me.Label8)
        Me.Panel15.Location = New System.Drawing.Point(234, 62)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(51, 58)
        Me.Panel15.TabIndex = 158
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(9, 36)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 13)
        Me.Label12.TabIndex = 160
        Me.Label12.Text = "---------"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(9, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 13)
        Me.Label11.TabIndex = 162
        Me.Label11.Text = "---------"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(9, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 161
        Me.Label10.Text = "---------"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(9, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 160
        Me.Label9.Text = "---------"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(9, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 159
        Me.Label8.Text = "---------"
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.Black
        Me.Panel14.Location = New System.Drawing.Point(235, 77)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(218, 18)
        Me.Panel14.TabIndex = 157
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.White
        Me.Panel13.Controls.Add(Me.Label14)
        Me.Panel13.Location = New System.Drawing.Point(235, 94)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(218, 94)
        Me.Panel13.TabIndex = 156
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label14.Font = New System.Drawing.Font("Segoe UI Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Location = New System.Drawing.Point(86, 32)
        Me.Label14.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Padding = New System.Windows.Forms.Padding(5)
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(75, 31)
        Me.Label14.TabIndex = 162
        Me.Label14.Text = "Preview"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.Controls.Add(Me.Panel3)
        Me.Panel8.Controls.Add(Me.Label5)
        Me.Panel8.Controls.Add(Me.Panel12)
        Me.Panel8.Controls.Add(Me.Panel11)
        Me.Panel8.Controls.Add(Me.Panel10)
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Location = New System.Drawing.Point(232, 49)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(221, 30)
        Me.Panel8.TabIndex = 155
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Location = New System.Drawing.Point(170, 14)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(36, 22)
        Me.Panel3.TabIndex = 159
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 158
        Me.Label5.Text = "Menu"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel12.Location = New System.Drawing.Point(128, 14)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(36, 22)
        Me.Panel12.TabIndex = 157
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel11.Location = New System.Drawing.Point(86, 14)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(36, 22)
        Me.Panel11.TabIndex = 157
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel10.Location = New System.Drawing.Point(44, 14)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(36, 22)
        Me.Panel10.TabIndex = 157
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.Location = New System.Drawing.Point(3, 14)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(36, 22)
        Me.Panel9.TabIndex = 156
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Location = New System.Drawing.Point(232, 78)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(5, 113)
        Me.Panel5.TabIndex = 152
        '
        'SaveTheme
        '
        Me.SaveTheme.AutoSize = True
        Me.SaveTheme.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveTheme.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveTheme.ForeColor = System.Drawing.Color.White
        Me.SaveTheme.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveTheme.Location = New System.Drawing.Point(385, 260)
        Me.SaveTheme.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.SaveTheme.Name = "SaveTheme"
        Me.SaveTheme.Padding = New System.Windows.Forms.Padding(5)
        Me.SaveTheme.Size = New System.Drawing.Size(53, 31)
        Me.SaveTheme.TabIndex = 149
        Me.SaveTheme.Text = "Save"
        Me.SaveTheme.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChangeSelColorPreview
        '
        Me.ChangeSelColorPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ChangeSelColorPreview.Location = New System.Drawing.Point(175, 168)
        Me.ChangeSelColorPreview.Name = "ChangeSelColorPreview"
        Me.ChangeSelColorPreview.Size = New System.Drawing.Size(38, 25)
        Me.ChangeSelColorPreview.TabIndex = 147
        '
        'TabColorPreview
        '
        Me.TabColorPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabColorPreview.Location = New System.Drawing.Point(175, 137)
        Me.TabColorPreview.Name = "TabColorPreview"
        Me.TabColorPreview.Size = New System.Drawing.Size(38, 25)
        Me.TabColorPreview.TabIndex = 146
        '
        'HoverColorPreview
        '
        Me.HoverColorPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HoverColorPreview.Location = New System.Drawing.Point(175, 106)
        Me.HoverColorPreview.Name = "HoverColorPreview"
        Me.HoverColorPreview.Size = New System.Drawing.Size(38, 25)
        Me.HoverColorPreview.TabIndex = 145
        '
        'MenuColorPreview
        '
        Me.MenuColorPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MenuColorPreview.Location = New System.Drawing.Point(175, 75)
        Me.MenuColorPreview.Name = "MenuColorPreview"
        Me.MenuColorPreview.Size = New System.Drawing.Size(38, 25)
        Me.MenuColorPreview.TabIndex = 144
        '
        'TextcolorPreview
        '
        Me.TextcolorPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextcolorPreview.Location = New System.Drawing.Point(175, 44)
        Me.TextcolorPreview.Name = "TextcolorPreview"
        Me.TextcolorPreview.Size = New System.Drawing.Size(38, 25)
        Me.TextcolorPreview.TabIndex = 143
        '
        'WinColorPreview
        '
        Me.WinColorPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WinColorPreview.Location = New System.Drawing.Point(175, 13)
        Me.WinColorPreview.Name = "WinColorPreview"
        Me.WinColorPreview.Size = New System.Drawing.Size(38, 25)
        Me.WinColorPreview.TabIndex = 142
        '
        'ChangeSelTabColor
        '
        Me.ChangeSelTabColor.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.ChangeSelTabColor.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ChangeSelTabColor.ForeColor = System.Drawing.Color.White
        Me.ChangeSelTabColor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ChangeSelTabColor.Location = New System.Drawing.Point(3, 166)
        Me.ChangeSelTabColor.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ChangeSelTabColor.Name = "ChangeSelTabColor"
        Me.ChangeSelTabColor.Padding = New System.Windows.Forms.Padding(5)
        Me.ChangeSelTabColor.Size = New System.Drawing.Size(223, 31)
        Me.ChangeSelTabColor.TabIndex = 139
        Me.ChangeSelTabColor.Text = "Select active tab color"
        Me.ChangeSelTabColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChangeTabColor
        '
        Me.ChangeTabColor.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.ChangeTabColor.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ChangeTabColor.ForeColor = System.Drawing.Color.White
        Me.ChangeTabColor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ChangeTabColor.Location = New System.Drawing.Point(3, 135)
        Me.ChangeTabColor.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ChangeTabColor.Name = "ChangeTabColor"
        Me.ChangeTabColor.Padding = New System.Windows.Forms.Padding(5)
        Me.ChangeTabColor.Size = New System.Drawing.Size(223, 31)
        Me.ChangeTabColor.TabIndex = 140
        Me.ChangeTabColor.Text = "Select tab color"
        Me.ChangeTabColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChangeHoverColor
        '
        Me.ChangeHoverColor.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.ChangeHoverColor.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ChangeHoverColor.ForeColor = System.Drawing.Color.White
        Me.ChangeHoverColor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ChangeHoverColor.Location = New System.Drawing.Point(3, 104)
        Me.ChangeHoverColor.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ChangeHoverColor.Name = "ChangeHoverColor"
        Me.ChangeHoverColor.Padding = New System.Windows.Forms.Padding(5)
        Me.ChangeHoverColor.Size = New System.Drawing.Size(223, 31)
        Me.ChangeHoverColor.TabIndex = 138
        Me.ChangeHoverColor.Text = "Select hover color"
        Me.ChangeHoverColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChangeMenuColor
        '
        Me.ChangeMenuColor.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.ChangeMenuColor.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ChangeMenuColor.ForeColor = System.Drawing.Color.White
        Me.ChangeMenuColor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ChangeMenuColor.Location = New System.Drawing.Point(3, 73)
        Me.ChangeMenuColor.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ChangeMenuColor.Name = "ChangeMenuColor"
        Me.ChangeMenuColor.Padding = New System.Windows.Forms.Padding(5)
        Me.ChangeMenuColor.Size = New System.Drawing.Size(223, 31)
        Me.ChangeMenuColor.TabIndex = 137
        Me.ChangeMenuColor.Text = "Select menu color"
        Me.ChangeMenuColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChangeTextColor
        '
        Me.ChangeTextColor.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.ChangeTextColor.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ChangeTextColor.ForeColor = System.Drawing.Color.White
        Me.ChangeTextColor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ChangeTextColor.Location = New System.Drawing.Point(3, 42)
        Me.ChangeTextColor.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ChangeTextColor.Name = "ChangeTextColor"
        Me.ChangeTextColor.Padding = New System.Windows.Forms.Padding(5)
        Me.ChangeTextColor.Size = New System.Drawing.Size(223, 31)
        Me.ChangeTextColor.TabIndex = 136
        Me.ChangeTextColor.Text = "Select text color"
        Me.ChangeTextColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SelWinColor
        '
        Me.SelWinColor.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.SelWinColor.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.SelWinColor.ForeColor = System.Drawing.Color.White
        Me.SelWinColor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SelWinColor.Location = New System.Drawing.Point(3, 11)
        Me.SelWinColor.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.SelWinColor.Name = "SelWinColor"
        Me.SelWinColor.Padding = New System.Windows.Forms.Padding(5)
        Me.SelWinColor.Size = New System.Drawing.Size(226, 31)
        Me.SelWinColor.TabIndex = 135
        Me.SelWinColor.Text = "Select window color"
        Me.SelWinColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(3, 232)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(5)
        Me.Label2.Size = New System.Drawing.Size(96, 27)
        Me.Label2.TabIndex = 161
        Me.Label2.Text = "Theme name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ThemesPanel
        '
        Me.ThemesPanel.BackColor = System.Drawing.Color.Transparent
        Me.ThemesPanel.Controls.Add(Me.ListBox1)
        Me.ThemesPanel.Controls.Add(Me.Panel4)
        Me.ThemesPanel.Controls.Add(Me.DeleteQueue)
        Me.ThemesPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemesPanel.Location = New System.Drawing.Point(0, 0)
        Me.ThemesPanel.Name = "ThemesPanel"
        Me.ThemesPanel.Size = New System.Drawing.Size(467, 361)
        Me.ThemesPanel.TabIndex = 132
        Me.ThemesPanel.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 21
        Me.ListBox1.Location = New System.Drawing.Point(5, 39)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(457, 252)
        Me.ListBox1.TabIndex = 163
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.RadioButton2)
        Me.Panel4.Controls.Add(Me.RadioButton1)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.RefreshBtn)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(467, 39)
        Me.Panel4.TabIndex = 162
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.ForeColor = System.Drawing.Color.White
        Me.RadioButton2.Location = New System.Drawing.Point(325, 21)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(105, 17)
        Me.RadioButton2.TabIndex = 165
        Me.RadioButton2.Text = "Show my themes"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.ForeColor = System.Drawing.Color.White
        Me.RadioButton1.Location = New System.Drawing.Point(325, 4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(102, 17)
        Me.RadioButton1.TabIndex = 164
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Show all themes"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(251, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(5)
        Me.Label1.Size = New System.Drawing.Size(66, 31)
        Me.Label1.TabIndex = 163
        Me.Label1.Text = "Cancel"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RefreshBtn
        '
        Me.RefreshBtn.AutoSize = True
        Me.RefreshBtn.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RefreshBtn.Dock = System.Windows.Forms.DockStyle.Left
        Me.RefreshBtn.Enabled = False
        Me.RefreshBtn.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshBtn.ForeColor = System.Drawing.Color.White
        Me.RefreshBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RefreshBtn.Location = New System.Drawing.Point(178, 0)
        Me.RefreshBtn.Margin = New System.Windows.Forms.Padding(0)
        Me.RefreshBtn.Name = "RefreshBtn"
        Me.RefreshBtn.Padding = New System.Windows.Forms.Padding(5)
        Me.RefreshBtn.Size = New System.Drawing.Size(73, 31)
        Me.RefreshBtn.TabIndex = 162
        Me.RefreshBtn.Text = "Refresh"
        Me.RefreshBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.Location = New System.Drawing.Point(0, 0)
        Me.Label18.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Padding = New System.Windows.Forms.Padding(5)
        Me.Label18.Size = New System.Drawing.Size(178, 31)
        Me.Label18.TabIndex = 160
        Me.Label18.Text = "Upload selected theme"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DeleteQueue
        '
        Me.DeleteQueue.FormattingEnabled = True
        Me.DeleteQueue.Location = New System.Drawing.Point(102, 152)
        Me.DeleteQueue.Name = "DeleteQueue"
        Me.DeleteQueue.Size = New System.Drawing.Size(49, 95)
        Me.DeleteQueue.TabIndex = 153
        Me.DeleteQueue.Visible = False
        '
        'ColorPicker
        '
        '
        'Panel16
        '
        Me.Panel16.AutoSize = True
        Me.Panel16.BackColor = System.Drawing.Color.Transparent
        Me.Panel16.Controls.Add(Me.UploadThmPanel)
        Me.Panel16.Controls.Add(Me.Panel1)
        Me.Panel16.Controls.Add(Me.CrtThemePanel)
        Me.Panel16.Controls.Add(Me.ThemesPanel)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel16.Location = New System.Drawing.Point(0, 0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(467, 361)
        Me.Panel16.TabIndex = 134
        '
        'UploadThmPanel
        '
        Me.UploadThmPanel.BackColor = System.Drawing.Color.Transparent
        Me.UploadThmPanel.Controls.Add(Me.Button3)
        Me.UploadThmPanel.Controls.Add(Me.Button2)
        Me.UploadThmPanel.Controls.Add(Me.TextBox2)
        Me.UploadThmPanel.Controls.Add(Me.Label13)
        Me.UploadThmPanel.Controls.Add(Me.DispName)
        Me.UploadThmPanel.Controls.Add(Me.Label6)
        Me.UploadThmPanel.Controls.Add(Me.EmailBox)
        Me.UploadThmPanel.Controls.Add(Me.ThemeNameLabel)
        Me.UploadThmPanel.Controls.Add(Me.Button1)
        Me.UploadThmPanel.Controls.Add(Me.RichTextBox1)
        Me.UploadThmPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UploadThmPanel.Location = New System.Drawing.Point(0, 38)
        Me.UploadThmPanel.Name = "UploadThmPanel"
        Me.UploadThmPanel.Size = New System.Drawing.Size(467, 323)
        Me.UploadThmPanel.TabIndex = 176
        Me.UploadThmPanel.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(389, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 43)
        Me.Button3.TabIndex = 169
        Me.Button3.Text = "Back to Themes"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(409, 221)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(55, 43)
        Me.Button2.TabIndex = 168
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(27, 268)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(408, 20)
        Me.TextBox2.TabIndex = 167
        Me.TextBox2.Text = "Type confirmation code here"
        Me.TextBox2.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(0, 36)
        Me.Label13.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(5)
        Me.Label13.Size = New System.Drawing.Size(52, 27)
        Me.Label13.TabIndex = 166
        Me.Label13.Text = "Email:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DispName
        '
        Me.DispName.Location = New System.Drawing.Point(242, 65)
        Me.DispName.Name = "DispName"
        Me.DispName.ReadOnly = True
        Me.DispName.Size = New System.Drawing.Size(221, 20)
        Me.DispName.TabIndex = 165
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(232, 35)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(5)
        Me.Label6.Size = New System.Drawing.Size(102, 27)
        Me.Label6.TabIndex = 164
        Me.Label6.Text = "Display Name:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EmailBox
        '
        Me.EmailBox.Location = New System.Drawing.Point(7, 65)
        Me.EmailBox.Name = "EmailBox"
        Me.EmailBox.Size = New System.Drawing.Size(222, 20)
        Me.EmailBox.TabIndex = 153
        '
        'ThemeNameLabel
        '
        Me.ThemeNameLabel.AutoSize = True
        Me.ThemeNameLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThemeNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ThemeNameLabel.ForeColor = System.Drawing.Color.White
        Me.ThemeNameLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ThemeNameLabel.Location = New System.Drawing.Point(5, 4)
        Me.ThemeNameLabel.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ThemeNameLabel.Name = "ThemeNameLabel"
        Me.ThemeNameLabel.Padding = New System.Windows.Forms.Padding(5)
        Me.ThemeNameLabel.Size = New System.Drawing.Size(78, 27)
        Me.ThemeNameLabel.TabIndex = 152
        Me.ThemeNameLabel.Text = "ThmName"
        Me.ThemeNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(5, 221)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(403, 43)
        Me.Button1.TabIndex = 157
        Me.Button1.Text = "I agree to the Terms and Conditions and Upload my theme"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.ForeColor = System.Drawing.Color.Black
        Me.RichTextBox1.Location = New System.Drawing.Point(5, 92)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(459, 123)
        Me.RichTextBox1.TabIndex = 156
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.UploadThemeTab)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel1.Size = New System.Drawing.Size(467, 38)
        Me.Panel1.TabIndex = 180
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Themes", "Create themes"})
        Me.ComboBox1.Location = New System.Drawing.Point(8, 7)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(220, 28)
        Me.ComboBox1.TabIndex = 181
        '
        'UploadThemeTab
        '
        Me.UploadThemeTab.AutoSize = True
        Me.UploadThemeTab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UploadThemeTab.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.UploadThemeTab.ForeColor = System.Drawing.Color.White
        Me.UploadThemeTab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UploadThemeTab.Location = New System.Drawing.Point(321, 35)
        Me.UploadThemeTab.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.UploadThemeTab.Name = "UploadThemeTab"
        Me.UploadThemeTab.Padding = New System.Windows.Forms.Padding(5)
        Me.UploadThemeTab.Size = New System.Drawing.Size(112, 27)
        Me.UploadThemeTab.TabIndex = 159
        Me.UploadThemeTab.Text = "Upload a theme"
        Me.UploadThemeTab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UploadThemeTab.Visible = False
        '
        'UploadTheme
        '
        Me.UploadTheme.WorkerReportsProgress = True
        Me.UploadTheme.WorkerSupportsCancellation = True
        '
        'LoadThemes
        '
        Me.LoadThemes.WorkerReportsProgress = True
        Me.LoadThemes.WorkerSupportsCancellation = True
        '
        'StatusLabelBottom
        '
        Me.StatusLabelBottom.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.StatusLabelBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusLabelBottom.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.StatusLabelBottom.ForeColor = System.Drawing.Color.White
        Me.StatusLabelBottom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusLabelBottom.Location = New System.Drawing.Point(0, 335)
        Me.StatusLabelBottom.Margin = New System.Windows.Forms.Padding(0)
        Me.StatusLabelBottom.Name = "StatusLabelBottom"
        Me.StatusLabelBottom.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.StatusLabelBottom.Size = New System.Drawing.Size(467, 26)
        Me.StatusLabelBottom.TabIndex = 181
        Me.StatusLabelBottom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ThemesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(467, 361)
        Me.Controls.Add(Me.StatusLabelBottom)
        Me.Controls.Add(Me.Panel16)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ThemesForm"
        Me.ShowInTaskbar = False
        Me.Text = "Themes - Wave"
        Me.TopMost = True
        Me.CrtThemePanel.ResumeLayout(False)
        Me.CrtThemePanel.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.ThemesPanel.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.UploadThmPanel.ResumeLayout(False)
        Me.UploadThmPanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CrtThemePanel As System.Windows.Forms.Panel
    Friend WithEvents ThemesPanel As System.Windows.Forms.Panel
    Friend WithEvents ChangeSelTabColor As System.Windows.Forms.Label
    Friend WithEvents ChangeTabColor As System.Windows.Forms.Label
    Friend WithEvents ChangeHoverColor As System.Windows.Forms.Label
    Friend WithEvents ChangeMenuColor As System.Windows.Forms.Label
    Friend WithEvents ChangeTextColor As System.Windows.Forms.Label
    Friend WithEvents SelWinColor As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ChangeSelColorPreview As System.Windows.Forms.Panel
    Friend WithEvents TabColorPreview As System.Windows.Forms.Panel
    Friend WithEvents HoverColorPreview As System.Windows.Forms.Panel
    Friend WithEvents MenuColorPreview As System.Windows.Forms.Panel
    Friend WithEvents TextcolorPreview As System.Windows.Forms.Panel
    Friend WithEvents WinColorPreview As System.Windows.Forms.Panel
    Friend WithEvents ColorPicker As System.Windows.Forms.ColorDialog
    Friend WithEvents SaveTheme As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents EmailBox As System.Windows.Forms.TextBox
    Friend WithEvents ThemeNameLabel As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents UploadTheme As System.ComponentModel.BackgroundWorker
    Friend WithEvents UploadThemeTab As System.Windows.Forms.Label
    Friend WithEvents UploadThmPanel As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DispName As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents LoadThemes As System.ComponentModel.BackgroundWorker
    Friend WithEvents DeleteQueue As System.Windows.Forms.ListBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents StatusLabelBottom As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents RefreshBtn As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
