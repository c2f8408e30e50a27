Partial Class Mainfrm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Mainfrm))
        Me.vA1 = New System.Windows.Forms.PictureBox()
        Me.vD1 = New System.Windows.Forms.PictureBox()
        Me.vG1 = New System.Windows.Forms.PictureBox()
        Me.vB2 = New System.Windows.Forms.PictureBox()
        Me.vD2 = New System.Windows.Forms.PictureBox()
        Me.vF2 = New System.Windows.Forms.PictureBox()
        Me.vC3 = New System.Windows.Forms.PictureBox()
        Me.vD3 = New System.Windows.Forms.PictureBox()
        Me.vE3 = New System.Windows.Forms.PictureBox()
        Me.vA4 = New System.Windows.Forms.PictureBox()
        Me.vB4 = New System.Windows.Forms.PictureBox()
        Me.vC4 = New System.Windows.Forms.PictureBox()
        Me.vE4 = New System.Windows.Forms.PictureBox()
        Me.vF4 = New System.Windows.Forms.PictureBox()
        Me.vG4 = New System.Windows.Forms.PictureBox()
        Me.vE5 = New System.Windows.Forms.PictureBox()
        Me.vD5 = New System.Windows.Forms.PictureBox()
        Me.vC5 = New System.Windows.Forms.PictureBox()
        Me.vF6 = New System.Windows.Forms.PictureBox()
        Me.vD6 = New System.Windows.Forms.PictureBox()
        Me.vB6 = New System.Windows.Forms.PictureBox()
        Me.vG7 = New System.Windows.Forms.PictureBox()
        Me.vD7 = New System.Windows.Forms.PictureBox()
        Me.vA7 = New System.Windows.Forms.PictureBox()
        Me.Wit1 = New System.Windows.Forms.PictureBox()
        Me.Zwart1 = New System.Windows.Forms.PictureBox()
        Me.Menu = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutNineMensMorrisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.grp_dashboard = New System.Windows.Forms.GroupBox()
        Me.pb_undo = New System.Windows.Forms.PictureBox()
        Me.txt_trashcan_black = New System.Windows.Forms.TextBox()
        Me.txt_trashcan_white = New System.Windows.Forms.TextBox()
        Me.pb_trashcan_black = New System.Windows.Forms.PictureBox()
        Me.pb_trashcan_white = New System.Windows.Forms.PictureBox()
        Me.txt_white_moves_count = New System.Windows.Forms.TextBox()
        Me.txt_black_moves_count = New System.Windows.Forms.TextBox()
        Me.pb_running_black = New System.Windows.Forms.PictureBox()
        Me.pb_running_white = New System.Windows.Forms.PictureBox()
        Me.focuskader = New System.Windows.Forms.PictureBox()
        Me.lbl_gamestage = New System.Windows.Forms.Label()
        Me.txt_gamestage = New System.Windows.Forms.TextBox()
        Me.txt_black_infield_count = New System.Windows.Forms.TextBox()
        Me.txt_mills_black_count = New System.Windows.Forms.TextBox()
        Me.txt_white_inyard_count = New System.Windows.Forms.TextBox()
        Me.txt_black_inyard_count = New System.Windows.Forms.TextBox()
        Me.txt_white_infield_count = New System.Windows.Forms.TextBox()
        Me.txt_mills_white_count = New System.Windows.Forms.TextBox()
        Me.pb_black_infield = New System.Windows.Forms.PictureBox()
        Me.pb_white_infield = New System.Windows.Forms.PictureBox()
        Me.pb_black_home = New System.Windows.Forms.PictureBox()
        Me.pb_white_home = New System.Windows.Forms.PictureBox()
        Me.pb_black_mill = New System.Windows.Forms.PictureBox()
        Me.pb_white_mill = New System.Windows.Forms.PictureBox()
        Me.grp_yard = New System.Windows.Forms.GroupBox()
        Me.pb_crown = New System.Windows.Forms.PictureBox()
        Me.txt_info = New System.Windows.Forms.TextBox()
        Me.btn_focus = New System.Windows.Forms.Button()
        Me.pctCurrKleur = New System.Windows.Forms.PictureBox()
        Me.Wit2 = New System.Windows.Forms.PictureBox()
        Me.pb_park_white = New System.Windows.Forms.PictureBox()
        Me.pb_park_black = New System.Windows.Forms.PictureBox()
        Me.Wit9 = New System.Windows.Forms.PictureBox()
        Me.Wit7 = New System.Windows.Forms.PictureBox()
        Me.Wit6 = New System.Windows.Forms.PictureBox()
        Me.Wit5 = New System.Windows.Forms.PictureBox()
        Me.Wit4 = New System.Windows.Forms.PictureBox()
        Me.Wit3 = New System.Windows.Forms.PictureBox()
        Me.Wit8 = New System.Windows.Forms.PictureBox()
        Me.Zwart9 = New System.Windows.Forms.PictureBox()
        Me.Zwart8 = New System.Windows.Forms.PictureBox()
        Me.Zwart7 = New System.Windows.Forms.PictureBox()
        Me.Zwart6 = New System.Windows.Forms.PictureBox()
        Me.Zwart5 = New System.Windows.Forms.PictureBox()
        Me.Zwart4 = New System.Windows.Forms.PictureBox()
        Me.Zwart3 = New System.Windows.Forms.PictureBox()
        Me.Zwart2 = New System.Windows.Forms.PictureBox()
        Me.btn_new_game = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbl_status = New System.Windows.Forms.StatusStrip()
        Me.status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblA = New System.Windows.Forms.Label()
        Me.lblB = New System.Windows.Forms.Label()
        Me.lblC = New System.Windows.Forms.Label()
        Me.lblD = New System.Windows.Forms.Label()
        Me.lblE = New System.Windows.Forms.Label()
        Me.lblF = New System.Windows.Forms.Label()
        Me.lblG = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.grp_opponent = New System.Windows.Forms.GroupBox()
        Me.rb_vs_computer = New System.Windows.Forms.RadioButton()
        Me.rb_man_to_man = New System.Windows.Forms.RadioButton()
        Me.pb_park_vink = New System.Windows.Forms.PictureBox()
        Me.pb_groene_vink = New System.Windows.Forms.PictureBox()
        Me.btn_endgame = New System.Windows.Forms.Button()
        CType(Me.vA1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vD1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vG1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vD2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vF2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vC3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vD3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vE3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vA4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vB4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vC4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vE4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vF4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vG4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vE5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vD5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vC5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vF6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vD6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vB6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vG7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vD7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vA7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Wit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zwart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Menu.SuspendLayout()
        Me.grp_dashboard.SuspendLayout()
        CType(Me.pb_undo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_trashcan_black, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_trashcan_white, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_running_black, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_running_white, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.focuskader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_black_infield, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_white_infield, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_black_home, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_white_home, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_black_mill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_white_mill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_yard.SuspendLayout()
        CType(Me.pb_crown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctCurrKleur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Wit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_park_white, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_park_black, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Wit9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Wit7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Wit6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Wit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Wit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Wit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Wit8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zwart9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zwart8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zwart7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zwart6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zwart5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zwart4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zwart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zwart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lbl_status.SuspendLayout()
        Me.grp_opponent.SuspendLayout()
        CType(Me.pb_park_vink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_groene_vink, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'vA1
        '
        Me.vA1.BackColor = System.Drawing.Color.Transparent
        Me.vA1.Location = New System.Drawing.Point(28, 36)
        Me.vA1.Name = "vA1"
        Me.vA1.Size = New System.Drawing.Size(60, 60)
        Me.vA1.TabIndex = 2
        Me.vA1.TabStop = False
        Me.vA1.Tag = "A1"
        '
        'vD1
        '
        Me.vD1.BackColor = System.Drawing.Color.Transparent
        Me.vD1.Location = New System.Drawing.Point(270, 36)
        Me.vD1.Name = "vD1"
        Me.vD1.Size = New System.Drawing.Size(60, 60)
        Me.vD1.TabIndex = 3
        Me.vD1.TabStop = False
        Me.vD1.Tag = "D1"
        '
        'vG1
        '
        Me.vG1.BackColor = System.Drawing.Color.Transparent
        Me.vG1.Location = New System.Drawing.Point(511, 36)
        Me.vG1.Name = "vG1"
        Me.vG1.Size = New System.Drawing.Size(60, 60)
        Me.vG1.TabIndex = 4
        Me.vG1.TabStop = False
        Me.vG1.Tag = "G1"
        '
        'vB2
        '
        Me.vB2.BackColor = System.Drawing.Color.Transparent
        Me.vB2.Location = New System.Drawing.Point(111, 114)
        Me.vB2.Name = "vB2"
        Me.vB2.Size = New System.Drawing.Size(60, 60)
        Me.vB2.TabIndex = 5
        Me.vB2.TabStop = False
        Me.vB2.Tag = "B2"
        '
        'vD2
        '
        Me.vD2.BackColor = System.Drawing.Color.Transparent
        Me.vD2.Location = New System.Drawing.Point(270, 113)
        Me.vD2.Name = "vD2"
        Me.vD2.Size = New System.Drawing.Size(60, 60)
        Me.vD2.TabIndex = 6
        Me.vD2.TabStop = False
        Me.vD2.Tag = "D2"
        '
        'vF2
        '
        Me.vF2.BackColor = System.Drawing.Color.Transparent
        Me.vF2.Location = New System.Drawing.Point(430, 113)
        Me.vF2.Name = "vF2"
        Me.vF2.Size = New System.Drawing.Size(60, 60)
        Me.vF2.TabIndex = 7
        Me.vF2.TabStop = False
        Me.vF2.Tag = "F2"
        '
        'vC3
        '
        Me.vC3.BackColor = System.Drawing.Color.Transparent
        Me.vC3.Location = New System.Drawing.Point(188, 196)
        Me.vC3.Name = "vC3"
        Me.vC3.Size = New System.Drawing.Size(60, 60)
        Me.vC3.TabIndex = 8
        Me.vC3.TabStop = False
        Me.vC3.Tag = "C3"
        '
        'vD3
        '
        Me.vD3.BackColor = System.Drawing.Color.Transparent
        Me.vD3.Location = New System.Drawing.Point(270, 196)
        Me.vD3.Name = "vD3"
        Me.vD3.Size = New System.Drawing.Size(60, 60)
        Me.vD3.TabIndex = 9
        Me.vD3.TabStop = False
        Me.vD3.Tag = "D3"
        '
        'vE3
        '
        Me.vE3.BackColor = System.Drawing.Color.Transparent
        Me.vE3.Location = New System.Drawing.Point(350, 196)
        Me.vE3.Name = "vE3"
        Me.vE3.Size = New System.Drawing.Size(60, 60)
        Me.vE3.TabIndex = 10
        Me.vE3.TabStop = False
        Me.vE3.Tag = "E3"
        '
        'vA4
        '
        Me.vA4.BackColor = System.Drawing.Color.Transparent
        Me.vA4.Location = New System.Drawing.Point(28, 278)
        Me.vA4.Name = "vA4"
        Me.vA4.Size = New System.Drawing.Size(60, 60)
        Me.vA4.TabIndex = 11
        Me.vA4.TabStop = False
        Me.vA4.Tag = "A4"
        '
        'vB4
        '
        Me.vB4.BackColor = System.Drawing.Color.Transparent
        Me.vB4.Location = New System.Drawing.Point(111, 278)
        Me.vB4.Name = "vB4"
        Me.vB4.Size = New System.Drawing.Size(60, 60)
        Me.vB4.TabIndex = 12
        Me.vB4.TabStop = False
        Me.vB4.Tag = "B4"
        '
        'vC4
        '
        Me.vC4.BackColor = System.Drawing.Color.Transparent
        Me.vC4.Location = New System.Drawing.Point(188, 278)
        Me.vC4.Name = "vC4"
        Me.vC4.Size = New System.Drawing.Size(60, 60)
        Me.vC4.TabIndex = 13
        Me.vC4.TabStop = False
        Me.vC4.Tag = "C4"
        '
        'vE4
        '
        Me.vE4.BackColor = System.Drawing.Color.Transparent
        Me.vE4.Location = New System.Drawing.Point(350, 278)
        Me.vE4.Name = "vE4"
        Me.vE4.Size = New System.Drawing.Size(60, 60)
        Me.vE4.TabIndex = 14
        Me.vE4.TabStop = False
        Me.vE4.Tag = "E4"
        '
        'vF4
        '
        Me.vF4.BackColor = System.Drawing.Color.Transparent
        Me.vF4.Location = New System.Drawing.Point(429, 278)
        Me.vF4.Name = "vF4"
        Me.vF4.Size = New System.Drawing.Size(60, 60)
        Me.vF4.TabIndex = 15
        Me.vF4.TabStop = False
        Me.vF4.Tag = "F4"
        '
        'vG4
        '
        Me.vG4.BackColor = System.Drawing.Color.Transparent
        Me.vG4.Location = New System.Drawing.Point(511, 278)
        Me.vG4.Name = "vG4"
        Me.vG4.Size = New System.Drawing.Size(60, 60)
        Me.vG4.TabIndex = 16
        Me.vG4.TabStop = False
        Me.vG4.Tag = "G4"
        '
        'vE5
        '
        Me.vE5.BackColor = System.Drawing.Color.Transparent
        Me.vE5.Location = New System.Drawing.Point(350, 358)
        Me.vE5.Name = "vE5"
        Me.vE5.Size = New System.Drawing.Size(60, 60)
        Me.vE5.TabIndex = 19
        Me.vE5.TabStop = False
        Me.vE5.Tag = "E5"
        '
        'vD5
        '
        Me.vD5.BackColor = System.Drawing.Color.Transparent
        Me.vD5.Location = New System.Drawing.Point(270, 360)
        Me.vD5.Name = "vD5"
        Me.vD5.Size = New System.Drawing.Size(60, 60)
        Me.vD5.TabIndex = 18
        Me.vD5.TabStop = False
        Me.vD5.Tag = "D5"
        '
        'vC5
        '
        Me.vC5.BackColor = System.Drawing.Color.Transparent
        Me.vC5.Location = New System.Drawing.Point(187, 359)
        Me.vC5.Name = "vC5"
        Me.vC5.Size = New System.Drawing.Size(60, 60)
        Me.vC5.TabIndex = 17
        Me.vC5.TabStop = False
        Me.vC5.Tag = "C5"
        '
        'vF6
        '
        Me.vF6.BackColor = System.Drawing.Color.Transparent
        Me.vF6.Location = New System.Drawing.Point(429, 440)
        Me.vF6.Name = "vF6"
        Me.vF6.Size = New System.Drawing.Size(60, 60)
        Me.vF6.TabIndex = 22
        Me.vF6.TabStop = False
        Me.vF6.Tag = "F6"
        '
        'vD6
        '
        Me.vD6.BackColor = System.Drawing.Color.Transparent
        Me.vD6.Location = New System.Drawing.Point(270, 440)
        Me.vD6.Name = "vD6"
        Me.vD6.Size = New System.Drawing.Size(60, 60)
        Me.vD6.TabIndex = 21
        Me.vD6.TabStop = False
        Me.vD6.Tag = "D6"
        '
        'vB6
        '
        Me.vB6.BackColor = System.Drawing.Color.Transparent
        Me.vB6.Location = New System.Drawing.Point(111, 440)
        Me.vB6.Name = "vB6"
        Me.vB6.Size = New System.Drawing.Size(60, 60)
        Me.vB6.TabIndex = 20
        Me.vB6.TabStop = False
        Me.vB6.Tag = "B6"
        '
        'vG7
        '
        Me.vG7.BackColor = System.Drawing.Color.Transparent
        Me.vG7.Location = New System.Drawing.Point(511, 519)
        Me.vG7.Name = "vG7"
        Me.vG7.Size = New System.Drawing.Size(60, 60)
        Me.vG7.TabIndex = 25
        Me.vG7.TabStop = False
        Me.vG7.Tag = "G7"
        '
        'vD7
        '
        Me.vD7.BackColor = System.Drawing.Color.Transparent
        Me.vD7.Location = New System.Drawing.Point(270, 519)
        Me.vD7.Name = "vD7"
        Me.vD7.Size = New System.Drawing.Size(60, 60)
        Me.vD7.TabIndex = 24
        Me.vD7.TabStop = False
        Me.vD7.Tag = "D7"
        '
        'vA7
        '
        Me.vA7.BackColor = System.Drawing.Color.Transparent
        Me.vA7.Location = New System.Drawing.Point(28, 519)
        Me.vA7.Name = "vA7"
        Me.vA7.Size = New System.Drawing.Size(60, 60)
        Me.vA7.TabIndex = 23
        Me.vA7.TabStop = False
        Me.vA7.Tag = "A7"
        '
        'Wit1
        '
        Me.Wit1.ErrorImage = Nothing
        Me.Wit1.Image = CType(resources.GetObject("Wit1.Image"), System.Drawing.Image)
        Me.Wit1.Location = New System.Drawing.Point(628, 519)
        Me.Wit1.Name = "Wit1"
        Me.Wit1.Size = New System.Drawing.Size(60, 60)
        Me.Wit1.TabIndex = 27
        Me.Wit1.TabStop = False
        '
        'Zwart1
        '
        Me.Zwart1.ErrorImage = Nothing
        Me.Zwart1.Image = CType(resources.GetObject("Zwart1.Image"), System.Drawing.Image)
        Me.Zwart1.Location = New System.Drawing.Point(723, 519)
        Me.Zwart1.Name = "Zwart1"
        Me.Zwart1.Size = New System.Drawing.Size(60, 60)
        Me.Zwart1.TabIndex = 28
        Me.Zwart1.TabStop = False
        '
        'Menu
        '
        Me.Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.Menu.Location = New System.Drawing.Point(0, 0)
        Me.Menu.Name = "Menu"
        Me.Menu.Size = New System.Drawing.Size(872, 24)
        Me.Menu.TabIndex = 29
        Me.Menu.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(93, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewHelpToolStripMenuItem, Me.ToolStripSeparator1, Me.AboutNineMensMorrisToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ViewHelpToolStripMenuItem
        '
        Me.ViewHelpToolStripMenuItem.Name = "ViewHelpToolStripMenuItem"
        Me.ViewHelpToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ViewHelpToolStripMenuItem.Text = "View Help"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(204, 6)
        '
        'AboutNineMensMorrisToolStripMenuItem
        '
        Me.AboutNineMensMorrisToolStripMenuItem.Name = "AboutNineMensMorrisToolStripMenuItem"
        Me.AboutNineMensMorrisToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.AboutNineMensMorrisToolStripMenuItem.Text = "&About Nine Men's Morris"
        '
        'grp_dashboard
        '
        Me.grp_dashboard.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grp_dashboard.Controls.Add(Me.pb_undo)
        Me.grp_dashboard.Controls.Add(Me.txt_trashcan_black)
        Me.grp_dashboard.Controls.Add(Me.txt_trashcan_white)
        Me.grp_dashboard.Controls.Add(Me.pb_trashcan_black)
        Me.grp_dashboard.Controls.Add(Me.pb_trashcan_white)
        Me.grp_dashboard.Controls.Add(Me.txt_white_moves_count)
        Me.grp_dashboard.Controls.Add(Me.txt_black_moves_count)
        Me.grp_dashboard.Controls.Add(Me.pb_running_black)
        Me.grp_dashboard.Controls.Add(Me.pb_running_white)
        Me.grp_dashboard.Controls.Add(Me.focuskader)
        Me.grp_dashboard.Controls.Add(Me.lbl_gamestage)
        Me.grp_dashboard.Controls.Add(Me.txt_gamestage)
        Me.grp_dashboard.Controls.Add(Me.txt_black_infield_count)
        Me.grp_dashboard.Controls.Add(Me.txt_mills_black_count)
        Me.grp_dashboard.Controls.Add(Me.txt_white_inyard_count)
        Me.grp_dashboard.Controls.Add(Me.txt_black_inyard_count)
        Me.grp_dashboard.Controls.Add(Me.txt_white_infield_count)
        Me.grp_dashboard.Controls.Add(Me.txt_mills_white_count)
        Me.grp_dashboard.Controls.Add(Me.pb_black_infield)
        Me.grp_dashboard.Controls.Add(Me.pb_white_infield)
        Me.grp_dashboard.Controls.Add(Me.pb_black_home)
        Me.grp_dashboard.Controls.Add(Me.pb_white_home)
        Me.grp_dashboard.Controls.Add(Me.pb_black_mill)
        Me.grp_dashboard.Controls.Add(Me.pb_white_mill)
        Me.grp_dashboard.Location = New System.Drawing.Point(596, 131)
        Me.grp_dashboard.Name = "grp_dashboard"
        Me.grp_dashboard.Size = New System.Drawing.Size(256, 370)
        Me.grp_dashboard.TabIndex = 30
        Me.grp_dashboard.TabStop = False
        Me.grp_dashboard.Text = "Dash Board"
        '
        'pb_undo
        '
        Me.pb_undo.Image = CType(resources.GetObject("pb_undo.Image"), System.Drawing.Image)
        Me.pb_undo.Location = New System.Drawing.Point(222, 16)
        Me.pb_undo.Name = "pb_undo"
        Me.pb_undo.Size = New System.Drawing.Size(26, 21)
        Me.pb_undo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_undo.TabIndex = 53
        Me.pb_undo.TabStop = False
        '
        'txt_trashcan_black
        '
        Me.txt_trashcan_black.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.txt_trashcan_black.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_trashcan_black.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_trashcan_black.ForeColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.txt_trashcan_black.Location = New System.Drawing.Point(161, 342)
        Me.txt_trashcan_black.Name = "txt_trashcan_black"
        Me.txt_trashcan_black.ReadOnly = True
        Me.txt_trashcan_black.Size = New System.Drawing.Size(56, 14)
        Me.txt_trashcan_black.TabIndex = 52
        Me.txt_trashcan_black.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.txt_trashcan_black, "Number of Black Stones Removed")
        '
        'txt_trashcan_white
        '
        Me.txt_trashcan_white.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.txt_trashcan_white.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_trashcan_white.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_trashcan_white.ForeColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.txt_trashcan_white.Location = New System.Drawing.Point(22, 342)
        Me.txt_trashcan_white.Name = "txt_trashcan_white"
        Me.txt_trashcan_white.ReadOnly = True
        Me.txt_trashcan_white.Size = New System.Drawing.Size(56, 14)
        Me.txt_trashcan_white.TabIndex = 51
        Me.txt_trashcan_white.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.txt_trashcan_white, "Number of White Stones Removed")
        '
        'pb_trashcan_black
        '
        Me.pb_trashcan_black.Image = CType(resources.GetObject("pb_trashcan_black.Image"), System.Drawing.Image)
        Me.pb_trashcan_black.Location = New System.Drawing.Point(179, 300)
        Me.pb_trashcan_black.Name = "pb_trashcan_black"
        Me.pb_trashcan_black.Size = New System.Drawing.Size(25, 36)
        Me.pb_trashcan_black.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_trashcan_black.TabIndex = 50
        Me.pb_trashcan_black.TabStop = False
        Me.ToolTip.SetToolTip(Me.pb_trashcan_black, "Number of Black Stones Removed")
        '
        'pb_trashcan_white
        '
        Me.pb_trashcan_white.Image = CType(resources.GetObject("pb_trashcan_white.Image"), System.Drawing.Image)
        Me.pb_trashcan_white.Location = New System.Drawing.Point(37, 300)
        Me.pb_trashcan_white.Name = "pb_trashcan_white"
        Me.pb_trashcan_white.Size = New System.Drawing.Size(25, 36)
        Me.pb_trashcan_white.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_trashcan_white.TabIndex = 49
        Me.pb_trashcan_white.TabStop = False
        Me.ToolTip.SetToolTip(Me.pb_trashcan_white, "Number of White Stones Removed")
        '
        'txt_white_moves_count
        '
        Me.txt_white_moves_count.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.txt_white_moves_count.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_white_moves_count.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_white_moves_count.ForeColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.txt_white_moves_count.Location = New System.Drawing.Point(22, 94)
        Me.txt_white_moves_count.Name = "txt_white_moves_count"
        Me.txt_white_moves_count.ReadOnly = True
        Me.txt_white_moves_count.Size = New System.Drawing.Size(56, 15)
        Me.txt_white_moves_count.TabIndex = 48
        Me.txt_white_moves_count.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.txt_white_moves_count, "Number of White Stones that can move")
        '
        'txt_black_moves_count
        '
        Me.txt_black_moves_count.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.txt_black_moves_count.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_black_moves_count.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_black_moves_count.ForeColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.txt_black_moves_count.Location = New System.Drawing.Point(161, 94)
        Me.txt_black_moves_count.Name = "txt_black_moves_count"
        Me.txt_black_moves_count.ReadOnly = True
        Me.txt_black_moves_count.Size = New System.Drawing.Size(56, 15)
        Me.txt_black_moves_count.TabIndex = 47
        Me.txt_black_moves_count.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.txt_black_moves_count, "Number of Black Stones that can move")
        '
        'pb_running_black
        '
        Me.pb_running_black.Image = CType(resources.GetObject("pb_running_black.Image"), System.Drawing.Image)
        Me.pb_running_black.Location = New System.Drawing.Point(173, 55)
        Me.pb_running_black.Name = "pb_running_black"
        Me.pb_running_black.Size = New System.Drawing.Size(31, 35)
        Me.pb_running_black.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_running_black.TabIndex = 46
        Me.pb_running_black.TabStop = False
        Me.ToolTip.SetToolTip(Me.pb_running_black, "Number of Black Stones that can move")
        '
        'pb_running_white
        '
        Me.pb_running_white.Image = CType(resources.GetObject("pb_running_white.Image"), System.Drawing.Image)
        Me.pb_running_white.Location = New System.Drawing.Point(32, 55)
        Me.pb_running_white.Name = "pb_running_white"
        Me.pb_running_white.Size = New System.Drawing.Size(32, 34)
        Me.pb_running_white.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_running_white.TabIndex = 45
        Me.pb_running_white.TabStop = False
        Me.ToolTip.SetToolTip(Me.pb_running_white, "Number of White Stones that can move")
        '
        'focuskader
        '
        Me.focuskader.ErrorImage = Nothing
        Me.focuskader.Enabled = False
        Me.focuskader.Image = CType(resources.GetObject("focuskader.Image"), System.Drawing.Image)
        Me.focuskader.Location = New System.Drawing.Point(84, 114)
        Me.focuskader.Name = "focuskader"
        Me.focuskader.Size = New System.Drawing.Size(60, 60)
        Me.focuskader.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.focuskader.TabIndex = 44
        Me.focuskader.TabStop = False
        Me.focuskader.Visible = False
        '
        'lbl_gamestage
        '
        Me.lbl_gamestage.AutoSize = True
        Me.lbl_gamestage.Location = New System.Drawing.Point(86, 9)
        Me.lbl_gamestage.Name = "lbl_gamestage"
        Me.lbl_gamestage.Size = New System.Drawing.Size(66, 13)
        Me.lbl_gamestage.TabIndex = 13
        Me.lbl_gamestage.Text = "Game Stage"
        '
        'txt_gamestage
        '
        Me.txt_gamestage.Location = New System.Drawing.Point(72, 25)
        Me.txt_gamestage.Name = "txt_gamestage"
        Me.txt_gamestage.ReadOnly = True
        Me.txt_gamestage.Size = New System.Drawing.Size(101, 20)
        Me.txt_gamestage.TabIndex = 12
        Me.txt_gamestage.Text = "Placement"
        Me.txt_gamestage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_black_infield_count
        '
        Me.txt_black_infield_count.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.txt_black_infield_count.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_black_infield_count.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_black_infield_count.ForeColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.txt_black_infield_count.Location = New System.Drawing.Point(161, 222)
        Me.txt_black_infield_count.Name = "txt_black_infield_count"
        Me.txt_black_infield_count.ReadOnly = True
        Me.txt_black_infield_count.Size = New System.Drawing.Size(56, 14)
        Me.txt_black_infield_count.TabIndex = 11
        Me.txt_black_infield_count.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.txt_black_infield_count, "Number of Stones in Field for Black")
        '
        'txt_mills_black_count
        '
        Me.txt_mills_black_count.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.txt_mills_black_count.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_mills_black_count.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_mills_black_count.ForeColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.txt_mills_black_count.Location = New System.Drawing.Point(161, 157)
        Me.txt_mills_black_count.Name = "txt_mills_black_count"
        Me.txt_mills_black_count.ReadOnly = True
        Me.txt_mills_black_count.Size = New System.Drawing.Size(56, 14)
        Me.txt_mills_black_count.TabIndex = 10
        Me.txt_mills_black_count.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.txt_mills_black_count, "Number of Mills for Black")
        '
        'txt_white_inyard_count
        '
        Me.txt_white_inyard_count.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.txt_white_inyard_count.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_white_inyard_count.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_white_inyard_count.ForeColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.txt_white_inyard_count.Location = New System.Drawing.Point(22, 278)
        Me.txt_white_inyard_count.Name = "txt_white_inyard_count"
        Me.txt_white_inyard_count.ReadOnly = True
        Me.txt_white_inyard_count.Size = New System.Drawing.Size(56, 14)
        Me.txt_white_inyard_count.TabIndex = 9
        Me.txt_white_inyard_count.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.txt_white_inyard_count, "Number of Stones in Homeyard for White")
        '
        'txt_black_inyard_count
        '
        Me.txt_black_inyard_count.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.txt_black_inyard_count.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_black_inyard_count.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_black_inyard_count.ForeColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.txt_black_inyard_count.Location = New System.Drawing.Point(161, 278)
        Me.txt_black_inyard_count.Name = "txt_black_inyard_count"
        Me.txt_black_inyard_count.ReadOnly = True
        Me.txt_black_inyard_count.Size = New System.Drawing.Size(56, 14)
        Me.txt_black_inyard_count.TabIndex = 8
        Me.txt_black_inyard_count.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.txt_black_inyard_count, "Number of Stones in Homeyard for Black")
        '
        'txt_white_infield_count
        '
        Me.txt_white_infield_count.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.txt_white_infield_count.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_white_infield_count.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_white_infield_count.ForeColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.txt_white_infield_count.Location = New System.Drawing.Point(21, 222)
        Me.txt_white_infield_count.Name = "txt_white_infield_count"
        Me.txt_white_infield_count.ReadOnly = True
        Me.txt_white_infield_count.Size = New System.Drawing.Size(56, 14)
        Me.txt_white_infield_count.TabIndex = 7
        Me.txt_white_infield_count.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.txt_white_infield_count, "Number of Stones in Field for White")
        '
        'txt_mills_white_count
        '
        Me.txt_mills_white_count.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.txt_mills_white_count.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_mills_white_count.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_mills_white_count.ForeColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.txt_mills_white_count.Location = New System.Drawing.Point(22, 157)
        Me.txt_mills_white_count.Name = "txt_mills_white_count"
        Me.txt_mills_white_count.ReadOnly = True
        Me.txt_mills_white_count.Size = New System.Drawing.Size(56, 15)
        Me.txt_mills_white_count.TabIndex = 0
        Me.txt_mills_white_count.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.txt_mills_white_count, "Number of Mills for White")
        '
        'pb_black_infield
        '
        Me.pb_black_infield.Image = CType(resources.GetObject("pb_black_infield.Image"), System.Drawing.Image)
        Me.pb_black_infield.Location = New System.Drawing.Point(170, 178)
        Me.pb_black_infield.Name = "pb_black_infield"
        Me.pb_black_infield.Size = New System.Drawing.Size(40, 40)
        Me.pb_black_infield.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_black_infield.TabIndex = 5
        Me.pb_black_infield.TabStop = False
        Me.ToolTip.SetToolTip(Me.pb_black_infield, "Number of Stones in Field for Black")
        '
        'pb_white_infield
        '
        Me.pb_white_infield.Image = CType(resources.GetObject("pb_white_infield.Image"), System.Drawing.Image)
        Me.pb_white_infield.Location = New System.Drawing.Point(28, 178)
        Me.pb_white_infield.Name = "pb_white_infield"
        Me.pb_white_infield.Size = New System.Drawing.Size(40, 40)
        Me.pb_white_infield.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_white_infield.TabIndex = 4
        Me.pb_white_infield.TabStop = False
        Me.ToolTip.SetToolTip(Me.pb_white_infield, "Number of Stones in Field for White")
        '
        'pb_black_home
        '
        Me.pb_black_home.Image = CType(resources.GetObject("pb_black_home.Image"), System.Drawing.Image)
        Me.pb_black_home.Location = New System.Drawing.Point(169, 244)
        Me.pb_black_home.Name = "pb_black_home"
        Me.pb_black_home.Size = New System.Drawing.Size(38, 31)
        Me.pb_black_home.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_black_home.TabIndex = 3
        Me.pb_black_home.TabStop = False
        Me.ToolTip.SetToolTip(Me.pb_black_home, "Number of Stones in Homeyard for Black")
        '
        'pb_white_home
        '
        Me.pb_white_home.Image = CType(resources.GetObject("pb_white_home.Image"), System.Drawing.Image)
        Me.pb_white_home.Location = New System.Drawing.Point(29, 244)
        Me.pb_white_home.Name = "pb_white_home"
        Me.pb_white_home.Size = New System.Drawing.Size(38, 31)
        Me.pb_white_home.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_white_home.TabIndex = 2
        Me.pb_white_home.TabStop = False
        Me.pb_white_home.Tag = ""
        Me.ToolTip.SetToolTip(Me.pb_white_home, "Number of Stones in Homeyard for White")
        '
        'pb_black_mill
        '
        Me.pb_black_mill.ErrorImage = Nothing
        Me.pb_black_mill.Image = CType(resources.GetObject("pb_black_mill.Image"), System.Drawing.Image)
        Me.pb_black_mill.Location = New System.Drawing.Point(173, 113)
        Me.pb_black_mill.Name = "pb_black_mill"
        Me.pb_black_mill.Size = New System.Drawing.Size(32, 40)
        Me.pb_black_mill.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_black_mill.TabIndex = 1
        Me.pb_black_mill.TabStop = False
        Me.ToolTip.SetToolTip(Me.pb_black_mill, "Number of Mills for Black")
        '
        'pb_white_mill
        '
        Me.pb_white_mill.ErrorImage = Nothing
        Me.pb_white_mill.Image = CType(resources.GetObject("pb_white_mill.Image"), System.Drawing.Image)
        Me.pb_white_mill.Location = New System.Drawing.Point(32, 113)
        Me.pb_white_mill.Name = "pb_white_mill"
        Me.pb_white_mill.Size = New System.Drawing.Size(32, 40)
        Me.pb_white_mill.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_white_mill.TabIndex = 0
        Me.pb_white_mill.TabStop = False
        Me.ToolTip.SetToolTip(Me.pb_white_mill, "Number of Mills for White")
        '
        'grp_yard
        '
        Me.grp_yard.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grp_yard.Controls.Add(Me.pb_crown)
        Me.grp_yard.Controls.Add(Me.txt_info)
        Me.grp_yard.Controls.Add(Me.btn_focus)
        Me.grp_yard.Controls.Add(Me.pctCurrKleur)
        Me.grp_yard.Location = New System.Drawing.Point(595, 502)
        Me.grp_yard.Name = "grp_yard"
        Me.grp_yard.Size = New System.Drawing.Size(256, 87)
        Me.grp_yard.TabIndex = 31
        Me.grp_yard.TabStop = False
        Me.grp_yard.Text = "Game directions:"
        '
        'pb_crown
        '
        Me.pb_crown.Image = CType(resources.GetObject("pb_crown.Image"), System.Drawing.Image)
        Me.pb_crown.Location = New System.Drawing.Point(180, 43)
        Me.pb_crown.Name = "pb_crown"
        Me.pb_crown.Size = New System.Drawing.Size(55, 32)
        Me.pb_crown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_crown.TabIndex = 54
        Me.pb_crown.TabStop = False
        Me.pb_crown.Visible = False
        '
        'txt_info
        '
        Me.txt_info.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_info.Location = New System.Drawing.Point(85, 21)
        Me.txt_info.Multiline = True
        Me.txt_info.Name = "txt_info"
        Me.txt_info.ReadOnly = True
        Me.txt_info.Size = New System.Drawing.Size(158, 63)
        Me.txt_info.TabIndex = 0
        '
        'btn_focus
        '
        Me.btn_focus.Location = New System.Drawing.Point(200, 37)
        Me.btn_focus.Name = "btn_focus"
        Me.btn_focus.Size = New System.Drawing.Size(31, 8)
        Me.btn_focus.TabIndex = 45
        Me.btn_focus.Text = "Button1"
        Me.btn_focus.UseVisualStyleBackColor = True
        '
        'pctCurrKleur
        '
        Me.pctCurrKleur.BackColor = System.Drawing.Color.Transparent
        Me.pctCurrKleur.Image = CType(resources.GetObject("pctCurrKleur.Image"), System.Drawing.Image)
        Me.pctCurrKleur.Location = New System.Drawing.Point(9, 21)
        Me.pctCurrKleur.Name = "pctCurrKleur"
        Me.pctCurrKleur.Size = New System.Drawing.Size(60, 60)
        Me.pctCurrKleur.TabIndex = 44
        Me.pctCurrKleur.TabStop = False
        Me.pctCurrKleur.Tag = "A1"
        '
        'Wit2
        '
        Me.Wit2.ErrorImage = Nothing
        Me.Wit2.Image = CType(resources.GetObject("Wit2.Image"), System.Drawing.Image)
        Me.Wit2.Location = New System.Drawing.Point(628, 519)
        Me.Wit2.Name = "Wit2"
        Me.Wit2.Size = New System.Drawing.Size(60, 60)
        Me.Wit2.TabIndex = 32
        Me.Wit2.TabStop = False
        '
        'pb_park_white
        '
        Me.pb_park_white.ErrorImage = Nothing
        Me.pb_park_white.Image = CType(resources.GetObject("pb_park_white.Image"), System.Drawing.Image)
        Me.pb_park_white.Location = New System.Drawing.Point(628, 519)
        Me.pb_park_white.Name = "pb_park_white"
        Me.pb_park_white.Size = New System.Drawing.Size(60, 60)
        Me.pb_park_white.TabIndex = 33
        Me.pb_park_white.TabStop = False
        '
        'pb_park_black
        '
        Me.pb_park_black.ErrorImage = Nothing
        Me.pb_park_black.Image = CType(resources.GetObject("pb_park_black.Image"), System.Drawing.Image)
        Me.pb_park_black.Location = New System.Drawing.Point(723, 519)
        Me.pb_park_black.Name = "pb_park_black"
        Me.pb_park_black.Size = New System.Drawing.Size(60, 60)
        Me.pb_park_black.TabIndex = 33
        Me.pb_park_black.TabStop = False
        '
        'Wit9
        '
        Me.Wit9.ErrorImage = Nothing
        Me.Wit9.Image = CType(resources.GetObject("Wit9.Image"), System.Drawing.Image)
        Me.Wit9.Location = New System.Drawing.Point(628, 519)
        Me.Wit9.Name = "Wit9"
        Me.Wit9.Size = New System.Drawing.Size(60, 60)
        Me.Wit9.TabIndex = 34
        Me.Wit9.TabStop = False
        '
        'Wit7
        '
        Me.Wit7.ErrorImage = Nothing
        Me.Wit7.Image = CType(resources.GetObject("Wit7.Image"), System.Drawing.Image)
        Me.Wit7.Location = New System.Drawing.Point(628, 519)
        Me.Wit7.Name = "Wit7"
        Me.Wit7.Size = New System.Drawing.Size(60, 60)
        Me.Wit7.TabIndex = 35
        Me.Wit7.TabStop = False
        '
        'Wit6
        '
        Me.Wit6.ErrorImage = Nothing
        Me.Wit6.Image = CType(resources.GetObject("Wit6.Image"), System.Drawing.Image)
        Me.Wit6.Location = New System.Drawing.Point(628, 519)
        Me.Wit6.Name = "Wit6"
        Me.Wit6.Size = New System.Drawing.Size(60, 60)
        Me.Wit6.TabIndex = 36
        Me.Wit6.TabStop = False
        '
        'Wit5
        '
        Me.Wit5.ErrorImage = Nothing
        Me.Wit5.Image = CType(resources.GetObject("Wit5.Image"), System.Drawing.Image)
        Me.Wit5.Location = New System.Drawing.Point(628, 519)
        Me.Wit5.Name = "Wit5"
        Me.Wit5.Size = New System.Drawing.Size(60, 60)
        Me.Wit5.TabIndex = 37
        Me.Wit5.TabStop = False
        '
        'Wit4
        '
        Me.Wit4.ErrorImage = Nothing
        Me.Wit4.Image = CType(resources.GetObject("Wit4.Image"), System.Drawing.Image)
        Me.Wit4.Location = New System.Drawing.Point(628, 519)
        Me.Wit4.Name = "Wit4"
        Me.Wit4.Size = New System.Drawing.Size(60, 60)
        Me.Wit4.TabIndex = 38
        Me.Wit4.TabStop = False
        '
        'Wit3
        '
        Me.Wit3.ErrorImage = Nothing
        Me.Wit3.Image = CType(resources.GetObject("Wit3.Image"), System.Drawing.Image)
        Me.Wit3.Location = New System.Drawing.Point(628, 519)
        Me.Wit3.Name = "Wit3"
        Me.Wit3.Size = New System.Drawing.Size(60, 60)
        Me.Wit3.TabIndex = 39
        Me.Wit3.TabStop = False
        '
        'Wit8
        '
        Me.Wit8.ErrorImage = Nothing
        Me.Wit8.Image = CType(resources.GetObject("Wit8.Image"), System.Drawing.Image)
        Me.Wit8.Location = New System.Drawing.Point(628, 519)
        Me.Wit8.Name = "Wit8"
        Me.Wit8.Size = New System.Drawing.Size(60, 60)
        Me.Wit8.TabIndex = 40
        Me.Wit8.TabStop = False
        '
        'Zwart9
        '
        Me.Zwart9.ErrorImage = Nothing
        Me.Zwart9.Image = CType(resources.GetObject("Zwart9.Image"), System.Drawing.Image)
        Me.Zwart9.Location = New System.Drawing.Point(723, 519)
        Me.Zwart9.Name = "Zwart9"
        Me.Zwart9.Size = New System.Drawing.Size(60, 60)
        Me.Zwart9.TabIndex = 29
        Me.Zwart9.TabStop = False
        '
        'Zwart8
        '
        Me.Zwart8.ErrorImage = Nothing
        Me.Zwart8.Image = CType(resources.GetObject("Zwart8.Image"), System.Drawing.Image)
        Me.Zwart8.Location = New System.Drawing.Point(723, 519)
        Me.Zwart8.Name = "Zwart8"
        Me.Zwart8.Size = New System.Drawing.Size(60, 60)
        Me.Zwart8.TabIndex = 30
        Me.Zwart8.TabStop = False
        '
        'Zwart7
        '
        Me.Zwart7.ErrorImage = Nothing
        Me.Zwart7.Image = CType(resources.GetObject("Zwart7.Image"), System.Drawing.Image)
        Me.Zwart7.Location = New System.Drawing.Point(723, 519)
        Me.Zwart7.Name = "Zwart7"
        Me.Zwart7.Size = New System.Drawing.Size(60, 60)
        Me.Zwart7.TabIndex = 31
        Me.Zwart7.TabStop = False
        '
        'Zwart6
        '
        Me.Zwart6.ErrorImage = Nothing
        Me.Zwart6.Image = CType(resources.GetObject("Zwart6.Image"), System.Drawing.Image)
        Me.Zwart6.Location = New System.Drawing.Point(723, 519)
        Me.Zwart6.Name = "Zwart6"
        Me.Zwart6.Size = New System.Drawing.Size(60, 60)
        Me.Zwart6.TabIndex = 32
        Me.Zwart6.TabStop = False
        '
        'Zwart5
        '
        Me.Zwart5.ErrorImage = Nothing
        Me.Zwart5.Image = CType(resources.GetObject("Zwart5.Image"), System.Drawing.Image)
        Me.Zwart5.Location = New System.Drawing.Point(723, 519)
        Me.Zwart5.Name = "Zwart5"
        Me.Zwart5.Size = New System.Drawing.Size(60, 60)
        Me.Zwart5.TabIndex = 33
        Me.Zwart5.TabStop = False
        '
        'Zwart4
        '
        Me.Zwart4.ErrorImage = Nothing
        Me.Zwart4.Image = CType(resources.GetObject("Zwart4.Image"), System.Drawing.Image)
        Me.Zwart4.Location = New System.Drawing.Point(723, 519)
        Me.Zwart4.Name = "Zwart4"
        Me.Zwart4.Size = New System.Drawing.Size(60, 60)
        Me.Zwart4.TabIndex = 34
        Me.Zwart4.TabStop = False
        '
        'Zwart3
        '
        Me.Zwart3.ErrorImage = Nothing
        Me.Zwart3.Image = CType(resources.GetObject("Zwart3.Image"), System.Drawing.Image)
        Me.Zwart3.Location = New System.Drawing.Point(723, 519)
        Me.Zwart3.Name = "Zwart3"
        Me.Zwart3.Size = New System.Drawing.Size(60, 60)
        Me.Zwart3.TabIndex = 35
        Me.Zwart3.TabStop = False
        '
        'Zwart2
        '
        Me.Zwart2.ErrorImage = Nothing
        Me.Zwart2.Image = CType(resources.GetObject("Zwart2.Image"), System.Drawing.Image)
        Me.Zwart2.Location = New System.Drawing.Point(723, 519)
        Me.Zwart2.Name = "Zwart2"
        Me.Zwart2.Size = New System.Drawing.Size(60, 60)
        Me.Zwart2.TabIndex = 36
        Me.Zwart2.TabStop = False
        '
        'btn_new_game
        '
        Me.btn_new_game.Location = New System.Drawing.Point(684, 30)
        Me.btn_new_game.Name = "btn_new_game"
        Me.btn_new_game.Size = New System.Drawing.Size(86, 31)
        Me.btn_new_game.TabIndex = 42
        Me.btn_new_game.Text = "New Game"
        Me.btn_new_game.UseVisualStyleBackColor = True
        '
        'ToolTip
        '
        Me.ToolTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.ToolTip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        '
        'lbl_status
        '
        Me.lbl_status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.status})
        Me.lbl_status.Location = New System.Drawing.Point(0, 607)
        Me.lbl_status.Name = "lbl_status"
        Me.lbl_status.Size = New System.Drawing.Size(872, 22)
        Me.lbl_status.TabIndex = 67
        Me.lbl_status.Text = "New Game"
        '
        'status
        '
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(0, 17)
        '
        'lblA
        '
        Me.lblA.AutoSize = True
        Me.lblA.BackColor = System.Drawing.Color.Transparent
        Me.lblA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblA.Location = New System.Drawing.Point(50, 25)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(20, 20)
        Me.lblA.TabIndex = 76
        Me.lblA.Text = "A"
        '
        'lblB
        '
        Me.lblB.AutoSize = True
        Me.lblB.BackColor = System.Drawing.Color.Transparent
        Me.lblB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB.Location = New System.Drawing.Point(133, 25)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(20, 20)
        Me.lblB.TabIndex = 77
        Me.lblB.Text = "B"
        '
        'lblC
        '
        Me.lblC.AutoSize = True
        Me.lblC.BackColor = System.Drawing.Color.Transparent
        Me.lblC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC.Location = New System.Drawing.Point(201, 25)
        Me.lblC.Name = "lblC"
        Me.lblC.Size = New System.Drawing.Size(20, 20)
        Me.lblC.TabIndex = 78
        Me.lblC.Text = "C"
        '
        'lblD
        '
        Me.lblD.AutoSize = True
        Me.lblD.BackColor = System.Drawing.Color.Transparent
        Me.lblD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD.Location = New System.Drawing.Point(290, 25)
        Me.lblD.Name = "lblD"
        Me.lblD.Size = New System.Drawing.Size(21, 20)
        Me.lblD.TabIndex = 79
        Me.lblD.Text = "D"
        '
        'lblE
        '
        Me.lblE.AutoSize = True
        Me.lblE.BackColor = System.Drawing.Color.Transparent
        Me.lblE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblE.Location = New System.Drawing.Point(370, 25)
        Me.lblE.Name = "lblE"
        Me.lblE.Size = New System.Drawing.Size(20, 20)
        Me.lblE.TabIndex = 80
        Me.lblE.Text = "E"
        '
        'lblF
        '
        Me.lblF.AutoSize = True
        Me.lblF.BackColor = System.Drawing.Color.Transparent
        Me.lblF.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblF.Location = New System.Drawing.Point(443, 25)
        Me.lblF.Name = "lblF"
        Me.lblF.Size = New System.Drawing.Size(19, 20)
        Me.lblF.TabIndex = 81
        Me.lblF.Text = "F"
        '
        'lblG
        '
        Me.lblG.AutoSize = True
        Me.lblG.BackColor = System.Drawing.Color.Transparent
        Me.lblG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblG.Location = New System.Drawing.Point(529, 25)
        Me.lblG.Name = "lblG"
        Me.lblG.Size = New System.Drawing.Size(22, 20)
        Me.lblG.TabIndex = 82
        Me.lblG.Text = "G"
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.BackColor = System.Drawing.Color.Transparent
        Me.lbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.Location = New System.Drawing.Point(15, 57)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(18, 20)
        Me.lbl1.TabIndex = 83
        Me.lbl1.Text = "1"
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.BackColor = System.Drawing.Color.Transparent
        Me.lbl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.Location = New System.Drawing.Point(15, 135)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(18, 20)
        Me.lbl2.TabIndex = 84
        Me.lbl2.Text = "2"
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.BackColor = System.Drawing.Color.Transparent
        Me.lbl3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.Location = New System.Drawing.Point(15, 210)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(18, 20)
        Me.lbl3.TabIndex = 85
        Me.lbl3.Text = "3"
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.BackColor = System.Drawing.Color.Transparent
        Me.lbl4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.Location = New System.Drawing.Point(15, 298)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(18, 20)
        Me.lbl4.TabIndex = 86
        Me.lbl4.Text = "4"
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.BackColor = System.Drawing.Color.Transparent
        Me.lbl5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl5.Location = New System.Drawing.Point(15, 379)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(18, 20)
        Me.lbl5.TabIndex = 87
        Me.lbl5.Text = "5"
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.BackColor = System.Drawing.Color.Transparent
        Me.lbl6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl6.Location = New System.Drawing.Point(15, 454)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(18, 20)
        Me.lbl6.TabIndex = 88
        Me.lbl6.Text = "6"
        '
        'lbl7
        '
        Me.lbl7.AutoSize = True
        Me.lbl7.BackColor = System.Drawing.Color.Transparent
        Me.lbl7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl7.Location = New System.Drawing.Point(15, 538)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(18, 20)
        Me.lbl7.TabIndex = 89
        Me.lbl7.Text = "7"
        '
        'grp_opponent
        '
        Me.grp_opponent.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grp_opponent.Controls.Add(Me.rb_vs_computer)
        Me.grp_opponent.Controls.Add(Me.rb_man_to_man)
        Me.grp_opponent.Location = New System.Drawing.Point(596, 62)
        Me.grp_opponent.Name = "grp_opponent"
        Me.grp_opponent.Size = New System.Drawing.Size(255, 66)
        Me.grp_opponent.TabIndex = 90
        Me.grp_opponent.TabStop = False
        Me.grp_opponent.Text = "Play Against:"
        '
        'rb_vs_computer
        '
        Me.rb_vs_computer.AutoSize = True
        Me.rb_vs_computer.Location = New System.Drawing.Point(28, 42)
        Me.rb_vs_computer.Name = "rb_vs_computer"
        Me.rb_vs_computer.Size = New System.Drawing.Size(70, 17)
        Me.rb_vs_computer.TabIndex = 2
        Me.rb_vs_computer.Text = "Computer"
        Me.rb_vs_computer.UseVisualStyleBackColor = True
        '
        'rb_man_to_man
        '
        Me.rb_man_to_man.AutoSize = True
        Me.rb_man_to_man.Location = New System.Drawing.Point(28, 19)
        Me.rb_man_to_man.Name = "rb_man_to_man"
        Me.rb_man_to_man.Size = New System.Drawing.Size(106, 17)
        Me.rb_man_to_man.TabIndex = 0
        Me.rb_man_to_man.Text = "Person to Person"
        Me.rb_man_to_man.UseVisualStyleBackColor = True
        '
        'pb_park_vink
        '
        Me.pb_park_vink.Image = CType(resources.GetObject("pb_park_vink.Image"), System.Drawing.Image)
        Me.pb_park_vink.Location = New System.Drawing.Point(795, 538)
        Me.pb_park_vink.Name = "pb_park_vink"
        Me.pb_park_vink.Size = New System.Drawing.Size(35, 35)
        Me.pb_park_vink.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_park_vink.TabIndex = 91
        Me.pb_park_vink.TabStop = False
        Me.pb_park_vink.Visible = False
        '
        'pb_groene_vink
        '
        Me.pb_groene_vink.Image = CType(resources.GetObject("pb_groene_vink.Image"), System.Drawing.Image)
        Me.pb_groene_vink.Location = New System.Drawing.Point(795, 539)
        Me.pb_groene_vink.Name = "pb_groene_vink"
        Me.pb_groene_vink.Size = New System.Drawing.Size(35, 35)
        Me.pb_groene_vink.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_groene_vink.TabIndex = 92
        Me.pb_groene_vink.TabStop = False
        Me.pb_groene_vink.Visible = False
        '
        'btn_endgame
        '
        Me.btn_endgame.Location = New System.Drawing.Point(605, 30)
        Me.btn_endgame.Name = "btn_endgame"
        Me.btn_endgame.Size = New System.Drawing.Size(68, 27)
        Me.btn_endgame.TabIndex = 94
        Me.btn_endgame.Text = "Endgame"
        Me.btn_endgame.UseVisualStyleBackColor = True
        Me.btn_endgame.Visible = False
        '
        'Mainfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(872, 629)
        Me.Controls.Add(Me.btn_endgame)
        Me.Controls.Add(Me.grp_opponent)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.lblA)
        Me.Controls.Add(Me.lblG)
        Me.Controls.Add(Me.lblF)
        Me.Controls.Add(Me.lblE)
        Me.Controls.Add(Me.lblD)
        Me.Controls.Add(Me.lblC)
        Me.Controls.Add(Me.lblB)
        Me.Controls.Add(Me.lbl_status)
        Me.Controls.Add(Me.btn_new_game)
        Me.Controls.Add(Me.grp_yard)
        Me.Controls.Add(Me.Zwart8)
        Me.Controls.Add(Me.Zwart1)
        Me.Controls.Add(Me.Zwart7)
        Me.Controls.Add(Me.Zwart6)
        Me.Controls.Add(Me.Zwart5)
        Me.Controls.Add(Me.Zwart4)
        Me.Controls.Add(Me.Zwart3)
        Me.Controls.Add(Me.Zwart2)
        Me.Controls.Add(Me.Wit3)
        Me.Controls.Add(Me.Wit4)
        Me.Controls.Add(Me.Wit5)
        Me.Controls.Add(Me.Wit6)
        Me.Controls.Add(Me.Wit7)
        Me.Controls.Add(Me.Wit9)
        Me.Controls.Add(Me.pb_park_black)
        Me.Controls.Add(Me.Wit2)
        Me.Controls.Add(Me.pb_park_white)
        Me.Controls.Add(Me.Wit1)
        Me.Controls.Add(Me.grp_dashboard)
        Me.Controls.Add(Me.vG7)
        Me.Controls.Add(Me.vD7)
        Me.Controls.Add(Me.vF6)
        Me.Controls.Add(Me.vD6)
        Me.Controls.Add(Me.vB6)
        Me.Controls.Add(Me.vE5)
        Me.Controls.Add(Me.vD5)
        Me.Controls.Add(Me.vC5)
        Me.Controls.Add(Me.vG4)
        Me.Controls.Add(Me.vF4)
        Me.Controls.Add(Me.vE4)
        Me.Controls.Add(Me.vC4)
        Me.Controls.Add(Me.vB4)
        Me.Controls.Add(Me.vE3)
        Me.Controls.Add(Me.vD3)
        Me.Controls.Add(Me.vC3)
        Me.Controls.Add(Me.vF2)
        Me.Controls.Add(Me.vD2)
        Me.Controls.Add(Me.vB2)
        Me.Controls.Add(Me.vG1)
        Me.Controls.Add(Me.vD1)
        Me.Controls.Add(Me.Menu)
        Me.Controls.Add(Me.Zwart9)
        Me.Controls.Add(Me.Wit8)
        Me.Controls.Add(Me.lbl7)
        Me.Controls.Add(Me.lbl6)
        Me.Controls.Add(Me.lbl5)
        Me.Controls.Add(Me.lbl4)
        Me.Controls.Add(Me.lbl3)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.vA4)
        Me.Controls.Add(Me.vA7)
        Me.Controls.Add(Me.vA1)
        Me.Controls.Add(Me.pb_park_vink)
        Me.Controls.Add(Me.pb_groene_vink)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.Menu
        Me.Name = "Mainfrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nine Men's Morris"
        CType(Me.vA1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vD1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vG1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vD2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vF2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vC3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vD3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vE3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vA4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vB4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vC4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vE4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vF4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vG4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vE5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vD5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vC5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vF6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vD6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vB6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vG7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vD7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vA7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Wit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zwart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Menu.ResumeLayout(False)
        Me.Menu.PerformLayout()
        Me.grp_dashboard.ResumeLayout(False)
        Me.grp_dashboard.PerformLayout()
        CType(Me.pb_undo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_trashcan_black, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_trashcan_white, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_running_black, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_running_white, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.focuskader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_black_infield, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_white_infield, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_black_home, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_white_home, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_black_mill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_white_mill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_yard.ResumeLayout(False)
        Me.grp_yard.PerformLayout()
        CType(Me.pb_crown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctCurrKleur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Wit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_park_white, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_park_black, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Wit9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Wit7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Wit6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Wit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Wit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Wit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Wit8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zwart9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zwart8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zwart7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zwart6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zwart5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zwart4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zwart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zwart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lbl_status.ResumeLayout(False)
        Me.lbl_status.PerformLayout()
        Me.grp_opponent.ResumeLayout(False)
        Me.grp_opponent.PerformLayout()
        CType(Me.pb_park_vink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_groene_vink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
