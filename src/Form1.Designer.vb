<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.BanKickToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Earth = New System.Windows.Forms.Timer(Me.components)
        Me.LoadingAnim = New System.Windows.Forms.Timer(Me.components)
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.TabControlEX1 = New Dotnetrix.Controls.TabControlEX()
        Me.TabPageEX2 = New Dotnetrix.Controls.TabPageEX()
        Me.Loginbox = New System.Windows.Forms.GroupBox()
        Me.LOGIN_REM_PASS = New System.Windows.Forms.CheckBox()
        Me.Login_Err = New System.Windows.Forms.Label()
        Me.Login_Password = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Login_Username = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.distanceviewlist = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPageEX1 = New Dotnetrix.Controls.TabPageEX()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Main_Title = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.JoinServerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LaunchSinglePlayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Serverlist_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RefreshServerListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Refresh_Serverlist_Thread = New System.ComponentModel.BackgroundWorker()
        Me.Refresh_Serverlist = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel11.SuspendLayout()
        Me.TabControlEX1.SuspendLayout()
        Me.TabPageEX2.SuspendLayout()
        Me.Loginbox.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.TabPageEX1.SuspendLayout()
        Me.Serverlist_menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'BanKickToolStripMenuItem
        '
        Me.BanKickToolStripMenuItem.Name = "BanKickToolStripMenuItem"
        Me.BanKickToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.BanKickToolStripMenuItem.Text = "Ban & Kick"
        '
        'Earth
        '
        Me.Earth.Enabled = True
        Me.Earth.Interval = 300
        '
        'LoadingAnim
        '
        Me.LoadingAnim.Enabled = True
        Me.LoadingAnim.Interval = 500
        '
        'Label26
        '
        Me.Label26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Webdings", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.LimeGreen
        Me.Label26.Location = New System.Drawing.Point(264, 13)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(92, 65)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "ü"
        '
        'Label25
        '
        Me.Label25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(344, 12)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(320, 73)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Loading..."
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.Label25)
        Me.Panel11.Controls.Add(Me.Label26)
        Me.Panel11.Location = New System.Drawing.Point(6, 215)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(917, 100)
        Me.Panel11.TabIndex = 28
        '
        'TabControlEX1
        '
        Me.TabControlEX1.Appearance = CType(3, Dotnetrix.Controls.TabAppearanceEX)
        Me.TabControlEX1.BackColor = System.Drawing.Color.Transparent
        Me.TabControlEX1.Controls.Add(Me.TabPageEX2)
        Me.TabControlEX1.Controls.Add(Me.TabPageEX1)
        Me.TabControlEX1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlEX1.Location = New System.Drawing.Point(0, 0)
        Me.TabControlEX1.Multiline = True
        Me.TabControlEX1.Name = "TabControlEX1"
        Me.TabControlEX1.SelectedIndex = 0
        Me.TabControlEX1.Size = New System.Drawing.Size(927, 549)
        Me.TabControlEX1.TabColor = System.Drawing.Color.Transparent
        Me.TabControlEX1.TabIndex = 29
        Me.TabControlEX1.UseVisualStyles = False
        '
        'TabPageEX2
        '
        Me.TabPageEX2.Controls.Add(Me.Loginbox)
        Me.TabPageEX2.Controls.Add(Me.PictureBox2)
        Me.TabPageEX2.Controls.Add(Me.Panel5)
        Me.TabPageEX2.Controls.Add(Me.DataGridView1)
        Me.TabPageEX2.Controls.Add(Me.Panel6)
        Me.TabPageEX2.Location = New System.Drawing.Point(4, 25)
        Me.TabPageEX2.Name = "TabPageEX2"
        Me.TabPageEX2.Size = New System.Drawing.Size(919, 520)
        Me.TabPageEX2.TabIndex = 1
        Me.TabPageEX2.Text = "Server List"
        '
        'Loginbox
        '
        Me.Loginbox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Loginbox.Controls.Add(Me.LOGIN_REM_PASS)
        Me.Loginbox.Controls.Add(Me.Login_Err)
        Me.Loginbox.Controls.Add(Me.Login_Password)
        Me.Loginbox.Controls.Add(Me.Label10)
        Me.Loginbox.Controls.Add(Me.Login_Username)
        Me.Loginbox.Controls.Add(Me.Label9)
        Me.Loginbox.Controls.Add(Me.Button3)
        Me.Loginbox.ForeColor = System.Drawing.Color.White
        Me.Loginbox.Location = New System.Drawing.Point(288, 190)
        Me.Loginbox.Name = "Loginbox"
        Me.Loginbox.Size = New System.Drawing.Size(353, 152)
        Me.Loginbox.TabIndex = 27
        Me.Loginbox.TabStop = False
        Me.Loginbox.Text = "Login"
        Me.Loginbox.Visible = False
        '
        'LOGIN_REM_PASS
        '
        Me.LOGIN_REM_PASS.AutoSize = True
        Me.LOGIN_REM_PASS.Location = New System.Drawing.Point(9, 129)
        Me.LOGIN_REM_PASS.Name = "LOGIN_REM_PASS"
        Me.LOGIN_REM_PASS.Size = New System.Drawing.Size(126, 17)
        Me.LOGIN_REM_PASS.TabIndex = 6
        Me.LOGIN_REM_PASS.Text = "Remember Password"
        Me.LOGIN_REM_PASS.UseVisualStyleBackColor = True
        '
        'Login_Err
        '
        Me.Login_Err.AutoSize = True
        Me.Login_Err.BackColor = System.Drawing.Color.Transparent
        Me.Login_Err.ForeColor = System.Drawing.Color.Yellow
        Me.Login_Err.Location = New System.Drawing.Point(11, 116)
        Me.Login_Err.Name = "Login_Err"
        Me.Login_Err.Size = New System.Drawing.Size(45, 13)
        Me.Login_Err.TabIndex = 5
        Me.Login_Err.Text = "Label11"
        Me.Login_Err.Visible = False
        '
        'Login_Password
        '
        Me.Login_Password.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Login_Password.Location = New System.Drawing.Point(9, 89)
        Me.Login_Password.Name = "Login_Password"
        Me.Login_Password.Size = New System.Drawing.Size(337, 20)
        Me.Login_Password.TabIndex = 4
        Me.Login_Password.UseSystemPasswordChar = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Password:"
        '
        'Login_Username
        '
        Me.Login_Username.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Login_Username.Location = New System.Drawing.Point(8, 39)
        Me.Login_Username.Name = "Login_Username"
        Me.Login_Username.Size = New System.Drawing.Size(337, 20)
        Me.Login_Username.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Username:"
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(270, 123)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Login :)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.ECW.My.Resources.Resources.loading
        Me.PictureBox2.Location = New System.Drawing.Point(1401, 949)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(220, 19)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 12
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.distanceviewlist)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 490)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(919, 30)
        Me.Panel5.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(556, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "View Distance"
        '
        'distanceviewlist
        '
        Me.distanceviewlist.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.distanceviewlist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.distanceviewlist.FormattingEnabled = True
        Me.distanceviewlist.Items.AddRange(New Object() {"100", "150", "200", "300 (default)", "400", "500", "750", "1000", "2000"})
        Me.distanceviewlist.Location = New System.Drawing.Point(637, 6)
        Me.distanceviewlist.Name = "distanceviewlist"
        Me.distanceviewlist.Size = New System.Drawing.Size(201, 21)
        Me.distanceviewlist.TabIndex = 25
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Green
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button2.Location = New System.Drawing.Point(844, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 30)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Join"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Gray
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(150, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Gray
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Lime
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.DataGridView1.GridColor = System.Drawing.Color.Gray
        Me.DataGridView1.Location = New System.Drawing.Point(0, 35)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(150, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Gray
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.PowderBlue
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.PowderBlue
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(919, 485)
        Me.DataGridView1.StandardTab = True
        Me.DataGridView1.TabIndex = 9
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.Button10)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(919, 35)
        Me.Panel6.TabIndex = 8
        '
        'Button10
        '
        Me.Button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button10.BackColor = System.Drawing.Color.Green
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.ForeColor = System.Drawing.Color.Cyan
        Me.Button10.Image = Global.ECW.My.Resources.Resources.refresh
        Me.Button10.Location = New System.Drawing.Point(877, 3)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(33, 27)
        Me.Button10.TabIndex = 2
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(202, 24)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "List of online servers"
        '
        'TabPageEX1
        '
        Me.TabPageEX1.Controls.Add(Me.WebBrowser1)
        Me.TabPageEX1.Controls.Add(Me.CheckBox1)
        Me.TabPageEX1.Controls.Add(Me.Label30)
        Me.TabPageEX1.Controls.Add(Me.Label31)
        Me.TabPageEX1.Controls.Add(Me.Main_Title)
        Me.TabPageEX1.Controls.Add(Me.LinkLabel2)
        Me.TabPageEX1.Location = New System.Drawing.Point(4, 25)
        Me.TabPageEX1.Name = "TabPageEX1"
        Me.TabPageEX1.Size = New System.Drawing.Size(919, 520)
        Me.TabPageEX1.TabIndex = 0
        Me.TabPageEX1.Text = "Report Bugs"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser1.Location = New System.Drawing.Point(8, 38)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(906, 451)
        Me.WebBrowser1.TabIndex = 56
        Me.WebBrowser1.Url = New System.Uri("http://ecw.example/bug/my_view_page.php", System.UriKind.Absolute)
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(8, 495)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(129, 17)
        Me.CheckBox1.TabIndex = 55
        Me.CheckBox1.Text = "Disable Transparency"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Label30
        '
        Me.Label30.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(755, 500)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(161, 13)
        Me.Label30.TabIndex = 54
        Me.Label30.Text = "Written By: Jordan Miles"
        '
        'Label31
        '
        Me.Label31.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(1823, 1197)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(137, 13)
        Me.Label31.TabIndex = 53
        Me.Label31.Text = "Build Published: 7/20/2011"
        '
        'Main_Title
        '
        Me.Main_Title.AutoSize = True
        Me.Main_Title.BackColor = System.Drawing.Color.Transparent
        Me.Main_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_Title.Location = New System.Drawing.Point(2, 2)
        Me.Main_Title.Name = "Main_Title"
        Me.Main_Title.Size = New System.Drawing.Size(187, 33)
        Me.Main_Title.TabIndex = 48
        Me.Main_Title.Text = "Report Bugs"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Location = New System.Drawing.Point(1710, 1197)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(0, 13)
        Me.LinkLabel2.TabIndex = 44
        '
        'JoinServerToolStripMenuItem
        '
        Me.JoinServerToolStripMenuItem.BackColor = System.Drawing.Color.Green
        Me.JoinServerToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.JoinServerToolStripMenuItem.Name = "JoinServerToolStripMenuItem"
        Me.JoinServerToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.JoinServerToolStripMenuItem.Text = "Join Server"
        '
        'LaunchSinglePlayerToolStripMenuItem
        '
        Me.LaunchSinglePlayerToolStripMenuItem.BackColor = System.Drawing.Color.Green
        Me.LaunchSinglePlayerToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.LaunchSinglePlayerToolStripMenuItem.Name = "LaunchSinglePlayerToolStripMenuItem"
        Me.LaunchSinglePlayerToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.LaunchSinglePlayerToolStripMenuItem.Text = "Launch Single Player"
        '
        'Serverlist_menu
        '
        Me.Serverlist_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JoinServerToolStripMenuItem, Me.LaunchSinglePlayerToolStripMenuItem, Me.RefreshServerListToolStripMenuItem, Me.LogoutToolStripMenuItem})
        Me.Serverlist_menu.Name = "Serverlist_menu"
        Me.Serverlist_menu.Size = New System.Drawing.Size(184, 92)
        '
        'RefreshServerListToolStripMenuItem
        '
        Me.RefreshServerListToolStripMenuItem.BackColor = System.Drawing.Color.DarkOrange
        Me.RefreshServerListToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.RefreshServerListToolStripMenuItem.Name = "RefreshServerListToolStripMenuItem"
        Me.RefreshServerListToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.RefreshServerListToolStripMenuItem.Text = "Refresh Server List"
        '
        'LogoutToolStripMenuItem
        '
        Me.LogoutToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LogoutToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.LogoutToolStripMenuItem.Name = "LogoutToolStripMenuItem"
        Me.LogoutToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.LogoutToolStripMenuItem.Text = "Logout"
        '
        'Refresh_Serverlist_Thread
        '
        '
        'Refresh_Serverlist
        '
        Me.Refresh_Serverlist.Enabled = True
        Me.Refresh_Serverlist.Interval = 300000
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Green
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 30)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "LAN"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.BackgroundImage = Global.ECW.My.Resources.Resources.background
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(927, 549)
        Me.Controls.Add(Me.TabControlEX1)
        Me.Controls.Add(Me.Panel11)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.SystemColors.Info
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(943, 576)
        Me.Name = "Form1"
        Me.Opacity = 0.96R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Expansive Civilian Warfare Launcher 1.0.0.0"
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.TabControlEX1.ResumeLayout(False)
        Me.TabPageEX2.ResumeLayout(False)
        Me.TabPageEX2.PerformLayout()
        Me.Loginbox.ResumeLayout(False)
        Me.Loginbox.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabPageEX1.ResumeLayout(False)
        Me.TabPageEX1.PerformLayout()
        Me.Serverlist_menu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BanKickToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Earth As System.Windows.Forms.Timer
    Friend WithEvents LoadingAnim As System.Windows.Forms.Timer
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents TabControlEX1 As Dotnetrix.Controls.TabControlEX
    Friend WithEvents JoinServerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LaunchSinglePlayerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Serverlist_menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TabPageEX1 As Dotnetrix.Controls.TabPageEX
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Main_Title As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents TabPageEX2 As Dotnetrix.Controls.TabPageEX
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents distanceviewlist As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Refresh_Serverlist_Thread As System.ComponentModel.BackgroundWorker
    Friend WithEvents Loginbox As System.Windows.Forms.GroupBox
    Friend WithEvents Login_Err As System.Windows.Forms.Label
    Friend WithEvents Login_Password As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Login_Username As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Refresh_Serverlist As System.Windows.Forms.Timer
    Friend WithEvents LOGIN_REM_PASS As System.Windows.Forms.CheckBox
    Friend WithEvents LogoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents RefreshServerListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
