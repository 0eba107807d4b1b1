<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Game
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Game))
        Me.Timer_Moves = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.PicBut_Undo = New System.Windows.Forms.PictureBox()
        Me.PicBut_ShowMenu = New System.Windows.Forms.PictureBox()
        Me.Timer_Repaint = New System.Windows.Forms.Timer(Me.components)
        Me.Pan_Menu = New System.Windows.Forms.Panel()
        Me.Pic_SoundOn2Off = New System.Windows.Forms.PictureBox()
        Me.PicBut_LoadGameX = New System.Windows.Forms.PictureBox()
        Me.Pic_SoundOff2On = New System.Windows.Forms.PictureBox()
        Me.PicBut_Menu_LoadGame = New System.Windows.Forms.PictureBox()
        Me.PicBut_Menu_About = New System.Windows.Forms.PictureBox()
        Me.PicBut_Menu_HowToPlay = New System.Windows.Forms.PictureBox()
        Me.PicBut_Menu_Trophy = New System.Windows.Forms.PictureBox()
        Me.PicBut_Menu_NewGame = New System.Windows.Forms.PictureBox()
        Me.But_Menu_SelectUserName = New System.Windows.Forms.Label()
        Me.ToolTip_Game = New System.Windows.Forms.ToolTip(Me.components)
        Me.Pan_GameBoard = New System.Windows.Forms.PictureBox()
        Me.But_DbugOn = New System.Windows.Forms.Button()
        Me.But_DebugSpeed = New System.Windows.Forms.Button()
        Me.Lab_ScoreNUser = New System.Windows.Forms.Label()
        Me.But_Quit = New System.Windows.Forms.Button()
        Me.Lab_Info = New System.Windows.Forms.Label()
        Me.Lab_Level = New System.Windows.Forms.Label()
        Me.Lab_UpScore = New System.Windows.Forms.Label()
        Me.Timer_UpScore = New System.Windows.Forms.Timer(Me.components)
        Me.PicBut_Quit = New System.Windows.Forms.PictureBox()
        Me.Lab_Bonus = New System.Windows.Forms.Label()
        Me.Lab_Trophy = New System.Windows.Forms.Label()
        CType(Me.PicBut_Undo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBut_ShowMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_Menu.SuspendLayout()
        CType(Me.Pic_SoundOn2Off, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBut_LoadGameX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_SoundOff2On, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBut_Menu_LoadGame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBut_Menu_About, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBut_Menu_HowToPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBut_Menu_Trophy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBut_Menu_NewGame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pan_GameBoard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBut_Quit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer_Moves
        '
        Me.Timer_Moves.Interval = 85
        '
        'PicBut_Undo
        '
        Me.PicBut_Undo.BackColor = System.Drawing.Color.Black
        Me.PicBut_Undo.Image = CType(resources.GetObject("PicBut_Undo.Image"), System.Drawing.Image)
        Me.PicBut_Undo.Location = New System.Drawing.Point(30, 82)
        Me.PicBut_Undo.Name = "PicBut_Undo"
        Me.PicBut_Undo.Size = New System.Drawing.Size(70, 70)
        Me.PicBut_Undo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBut_Undo.TabIndex = 50
        Me.PicBut_Undo.TabStop = False
        '
        'PicBut_ShowMenu
        '
        Me.PicBut_ShowMenu.BackColor = System.Drawing.Color.Black
        Me.PicBut_ShowMenu.Image = CType(resources.GetObject("PicBut_ShowMenu.Image"), System.Drawing.Image)
        Me.PicBut_ShowMenu.Location = New System.Drawing.Point(31, 412)
        Me.PicBut_ShowMenu.Name = "PicBut_ShowMenu"
        Me.PicBut_ShowMenu.Size = New System.Drawing.Size(70, 70)
        Me.PicBut_ShowMenu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBut_ShowMenu.TabIndex = 52
        Me.PicBut_ShowMenu.TabStop = False
        '
        'Pan_Menu
        '
        Me.Pan_Menu.BackColor = System.Drawing.Color.Black
        Me.Pan_Menu.Controls.Add(Me.Pic_SoundOn2Off)
        Me.Pan_Menu.Controls.Add(Me.PicBut_LoadGameX)
        Me.Pan_Menu.Controls.Add(Me.Pic_SoundOff2On)
        Me.Pan_Menu.Controls.Add(Me.PicBut_Menu_LoadGame)
        Me.Pan_Menu.Controls.Add(Me.PicBut_Menu_About)
        Me.Pan_Menu.Controls.Add(Me.PicBut_Menu_HowToPlay)
        Me.Pan_Menu.Controls.Add(Me.PicBut_Menu_Trophy)
        Me.Pan_Menu.Controls.Add(Me.PicBut_Menu_NewGame)
        Me.Pan_Menu.Controls.Add(Me.But_Menu_SelectUserName)
        Me.Pan_Menu.Location = New System.Drawing.Point(66, 41)
        Me.Pan_Menu.Name = "Pan_Menu"
        Me.Pan_Menu.Size = New System.Drawing.Size(400, 448)
        Me.Pan_Menu.TabIndex = 30
        '
        'Pic_SoundOn2Off
        '
        Me.Pic_SoundOn2Off.Image = CType(resources.GetObject("Pic_SoundOn2Off.Image"), System.Drawing.Image)
        Me.Pic_SoundOn2Off.Location = New System.Drawing.Point(292, 216)
        Me.Pic_SoundOn2Off.Name = "Pic_SoundOn2Off"
        Me.Pic_SoundOn2Off.Size = New System.Drawing.Size(65, 60)
        Me.Pic_SoundOn2Off.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_SoundOn2Off.TabIndex = 53
        Me.Pic_SoundOn2Off.TabStop = False
        Me.ToolTip_Game.SetToolTip(Me.Pic_SoundOn2Off, "Switch sound off")
        '
        'PicBut_LoadGameX
        '
        Me.PicBut_LoadGameX.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.PicBut_LoadGameX.Image = CType(resources.GetObject("PicBut_LoadGameX.Image"), System.Drawing.Image)
        Me.PicBut_LoadGameX.Location = New System.Drawing.Point(36, 73)
        Me.PicBut_LoadGameX.Name = "PicBut_LoadGameX"
        Me.PicBut_LoadGameX.Size = New System.Drawing.Size(80, 76)
        Me.PicBut_LoadGameX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBut_LoadGameX.TabIndex = 55
        Me.PicBut_LoadGameX.TabStop = False
        '
        'Pic_SoundOff2On
        '
        Me.Pic_SoundOff2On.ErrorImage = CType(resources.GetObject("Pic_SoundOff2On.ErrorImage"), System.Drawing.Image)
        Me.Pic_SoundOff2On.Image = CType(resources.GetObject("Pic_SoundOff2On.Image"), System.Drawing.Image)
        Me.Pic_SoundOff2On.Location = New System.Drawing.Point(294, 216)
        Me.Pic_SoundOff2On.Name = "Pic_SoundOff2On"
        Me.Pic_SoundOff2On.Size = New System.Drawing.Size(65, 60)
        Me.Pic_SoundOff2On.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_SoundOff2On.TabIndex = 54
        Me.Pic_SoundOff2On.TabStop = False
        Me.ToolTip_Game.SetToolTip(Me.Pic_SoundOff2On, "Switch sound on")
        '
        'PicBut_Menu_LoadGame
        '
        Me.PicBut_Menu_LoadGame.Image = CType(resources.GetObject("PicBut_Menu_LoadGame.Image"), System.Drawing.Image)
        Me.PicBut_Menu_LoadGame.Location = New System.Drawing.Point(36, 73)
        Me.PicBut_Menu_LoadGame.Name = "PicBut_Menu_LoadGame"
        Me.PicBut_Menu_LoadGame.Size = New System.Drawing.Size(80, 76)
        Me.PicBut_Menu_LoadGame.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBut_Menu_LoadGame.TabIndex = 52
        Me.PicBut_Menu_LoadGame.TabStop = False
        Me.ToolTip_Game.SetToolTip(Me.PicBut_Menu_LoadGame, "Load previously saved game ")
        '
        'PicBut_Menu_About
        '
        Me.PicBut_Menu_About.Image = CType(resources.GetObject("PicBut_Menu_About.Image"), System.Drawing.Image)
        Me.PicBut_Menu_About.Location = New System.Drawing.Point(292, 342)
        Me.PicBut_Menu_About.Name = "PicBut_Menu_About"
        Me.PicBut_Menu_About.Size = New System.Drawing.Size(45, 45)
        Me.PicBut_Menu_About.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBut_Menu_About.TabIndex = 50
        Me.PicBut_Menu_About.TabStop = False
        Me.ToolTip_Game.SetToolTip(Me.PicBut_Menu_About, "About the author")
        '
        'PicBut_Menu_HowToPlay
        '
        Me.PicBut_Menu_HowToPlay.Image = CType(resources.GetObject("PicBut_Menu_HowToPlay.Image"), System.Drawing.Image)
        Me.PicBut_Menu_HowToPlay.Location = New System.Drawing.Point(36, 200)
        Me.PicBut_Menu_HowToPlay.Name = "PicBut_Menu_HowToPlay"
        Me.PicBut_Menu_HowToPlay.Size = New System.Drawing.Size(80, 76)
        Me.PicBut_Menu_HowToPlay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBut_Menu_HowToPlay.TabIndex = 48
        Me.PicBut_Menu_HowToPlay.TabStop = False
        Me.ToolTip_Game.SetToolTip(Me.PicBut_Menu_HowToPlay, "The rules of the game")
        '
        'PicBut_Menu_Trophy
        '
        Me.PicBut_Menu_Trophy.Image = CType(resources.GetObject("PicBut_Menu_Trophy.Image"), System.Drawing.Image)
        Me.PicBut_Menu_Trophy.Location = New System.Drawing.Point(51, 327)
        Me.PicBut_Menu_Trophy.Name = "PicBut_Menu_Trophy"
        Me.PicBut_Menu_Trophy.Size = New System.Drawing.Size(65, 60)
        Me.PicBut_Menu_Trophy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBut_Menu_Trophy.TabIndex = 47
        Me.PicBut_Menu_Trophy.TabStop = False
        Me.ToolTip_Game.SetToolTip(Me.PicBut_Menu_Trophy, "Trophy room")
        '
        'PicBut_Menu_NewGame
        '
        Me.PicBut_Menu_NewGame.Image = CType(resources.GetObject("PicBut_Menu_NewGame.Image"), System.Drawing.Image)
        Me.PicBut_Menu_NewGame.Location = New System.Drawing.Point(277, 73)
        Me.PicBut_Menu_NewGame.Name = "PicBut_Menu_NewGame"
        Me.PicBut_Menu_NewGame.Size = New System.Drawing.Size(80, 76)
        Me.PicBut_Menu_NewGame.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBut_Menu_NewGame.TabIndex = 44
        Me.PicBut_Menu_NewGame.TabStop = False
        Me.ToolTip_Game.SetToolTip(Me.PicBut_Menu_NewGame, "Start new game")
        '
        'But_Menu_SelectUserName
        '
        Me.But_Menu_SelectUserName.AutoSize = True
        Me.But_Menu_SelectUserName.BackColor = System.Drawing.Color.Black
        Me.But_Menu_SelectUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Menu_SelectUserName.ForeColor = System.Drawing.Color.LightGreen
        Me.But_Menu_SelectUserName.Location = New System.Drawing.Point(101, 13)
        Me.But_Menu_SelectUserName.Name = "But_Menu_SelectUserName"
        Me.But_Menu_SelectUserName.Size = New System.Drawing.Size(207, 25)
        Me.But_Menu_SelectUserName.TabIndex = 43
        Me.But_Menu_SelectUserName.Text = "Not you ? Click here"
        Me.But_Menu_SelectUserName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pan_GameBoard
        '
        Me.Pan_GameBoard.BackColor = System.Drawing.Color.Black
        Me.Pan_GameBoard.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Pan_GameBoard.Location = New System.Drawing.Point(30, 83)
        Me.Pan_GameBoard.Margin = New System.Windows.Forms.Padding(0)
        Me.Pan_GameBoard.Name = "Pan_GameBoard"
        Me.Pan_GameBoard.Size = New System.Drawing.Size(400, 400)
        Me.Pan_GameBoard.TabIndex = 11
        Me.Pan_GameBoard.TabStop = False
        '
        'But_DbugOn
        '
        Me.But_DbugOn.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.But_DbugOn.Location = New System.Drawing.Point(438, 317)
        Me.But_DbugOn.Name = "But_DbugOn"
        Me.But_DbugOn.Size = New System.Drawing.Size(28, 24)
        Me.But_DbugOn.TabIndex = 39
        Me.But_DbugOn.Text = "D"
        Me.But_DbugOn.UseVisualStyleBackColor = False
        Me.But_DbugOn.Visible = False
        '
        'But_DebugSpeed
        '
        Me.But_DebugSpeed.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.But_DebugSpeed.Location = New System.Drawing.Point(438, 268)
        Me.But_DebugSpeed.Name = "But_DebugSpeed"
        Me.But_DebugSpeed.Size = New System.Drawing.Size(28, 24)
        Me.But_DebugSpeed.TabIndex = 40
        Me.But_DebugSpeed.Text = "S"
        Me.But_DebugSpeed.UseVisualStyleBackColor = False
        Me.But_DebugSpeed.Visible = False
        '
        'Lab_ScoreNUser
        '
        Me.Lab_ScoreNUser.BackColor = System.Drawing.Color.Black
        Me.Lab_ScoreNUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_ScoreNUser.ForeColor = System.Drawing.Color.Aqua
        Me.Lab_ScoreNUser.Location = New System.Drawing.Point(13, 38)
        Me.Lab_ScoreNUser.Name = "Lab_ScoreNUser"
        Me.Lab_ScoreNUser.Size = New System.Drawing.Size(442, 44)
        Me.Lab_ScoreNUser.TabIndex = 43
        Me.Lab_ScoreNUser.Text = "99999"
        Me.Lab_ScoreNUser.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'But_Quit
        '
        Me.But_Quit.BackColor = System.Drawing.Color.Black
        Me.But_Quit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_Quit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Quit.Location = New System.Drawing.Point(228, 13)
        Me.But_Quit.Name = "But_Quit"
        Me.But_Quit.Size = New System.Drawing.Size(16, 18)
        Me.But_Quit.TabIndex = 54
        Me.But_Quit.Text = "Q"
        Me.But_Quit.UseVisualStyleBackColor = False
        '
        'Lab_Info
        '
        Me.Lab_Info.BackColor = System.Drawing.Color.Black
        Me.Lab_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Info.ForeColor = System.Drawing.Color.LightGreen
        Me.Lab_Info.Location = New System.Drawing.Point(34, 484)
        Me.Lab_Info.Name = "Lab_Info"
        Me.Lab_Info.Size = New System.Drawing.Size(226, 47)
        Me.Lab_Info.TabIndex = 55
        Me.Lab_Info.Text = "999 below target score"
        Me.Lab_Info.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lab_Level
        '
        Me.Lab_Level.BackColor = System.Drawing.Color.Black
        Me.Lab_Level.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Level.ForeColor = System.Drawing.Color.Aqua
        Me.Lab_Level.Location = New System.Drawing.Point(362, 83)
        Me.Lab_Level.Name = "Lab_Level"
        Me.Lab_Level.Size = New System.Drawing.Size(68, 69)
        Me.Lab_Level.TabIndex = 60
        Me.Lab_Level.Text = "Level" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "99"
        Me.Lab_Level.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab_UpScore
        '
        Me.Lab_UpScore.BackColor = System.Drawing.Color.Black
        Me.Lab_UpScore.Font = New System.Drawing.Font("Microsoft Sans Serif", 17.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_UpScore.ForeColor = System.Drawing.Color.PaleGreen
        Me.Lab_UpScore.Location = New System.Drawing.Point(359, 412)
        Me.Lab_UpScore.Margin = New System.Windows.Forms.Padding(0)
        Me.Lab_UpScore.Name = "Lab_UpScore"
        Me.Lab_UpScore.Size = New System.Drawing.Size(96, 74)
        Me.Lab_UpScore.TabIndex = 63
        Me.Lab_UpScore.Text = "+9,999"
        Me.Lab_UpScore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer_UpScore
        '
        Me.Timer_UpScore.Interval = 3000
        '
        'PicBut_Quit
        '
        Me.PicBut_Quit.BackColor = System.Drawing.Color.Black
        Me.PicBut_Quit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBut_Quit.Image = CType(resources.GetObject("PicBut_Quit.Image"), System.Drawing.Image)
        Me.PicBut_Quit.Location = New System.Drawing.Point(366, 9)
        Me.PicBut_Quit.Name = "PicBut_Quit"
        Me.PicBut_Quit.Size = New System.Drawing.Size(70, 29)
        Me.PicBut_Quit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBut_Quit.TabIndex = 94
        Me.PicBut_Quit.TabStop = False
        '
        'Lab_Bonus
        '
        Me.Lab_Bonus.BackColor = System.Drawing.Color.Black
        Me.Lab_Bonus.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Bonus.ForeColor = System.Drawing.Color.LightGreen
        Me.Lab_Bonus.Location = New System.Drawing.Point(250, 486)
        Me.Lab_Bonus.Name = "Lab_Bonus"
        Me.Lab_Bonus.Size = New System.Drawing.Size(187, 45)
        Me.Lab_Bonus.TabIndex = 95
        Me.Lab_Bonus.Text = "Bonus 9,999 added"
        Me.Lab_Bonus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab_Trophy
        '
        Me.Lab_Trophy.BackColor = System.Drawing.Color.Black
        Me.Lab_Trophy.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Trophy.ForeColor = System.Drawing.Color.LightGreen
        Me.Lab_Trophy.Location = New System.Drawing.Point(53, 7)
        Me.Lab_Trophy.Name = "Lab_Trophy"
        Me.Lab_Trophy.Size = New System.Drawing.Size(307, 39)
        Me.Lab_Trophy.TabIndex = 96
        Me.Lab_Trophy.Text = "10th in Trophy Room"
        Me.Lab_Trophy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frm_Game
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.But_Quit
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(467, 540)
        Me.Controls.Add(Me.Lab_Trophy)
        Me.Controls.Add(Me.Lab_Bonus)
        Me.Controls.Add(Me.PicBut_Quit)
        Me.Controls.Add(Me.Lab_UpScore)
        Me.Controls.Add(Me.Lab_Level)
        Me.Controls.Add(Me.Lab_Info)
        Me.Controls.Add(Me.But_Quit)
        Me.Controls.Add(Me.Pan_Menu)
        Me.Controls.Add(Me.PicBut_ShowMenu)
        Me.Controls.Add(Me.Lab_ScoreNUser)
        Me.Controls.Add(Me.But_DebugSpeed)
        Me.Controls.Add(Me.But_DbugOn)
        Me.Controls.Add(Me.PicBut_Undo)
        Me.Controls.Add(Me.Pan_GameBoard)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "Frm_Game"
        Me.Text = "Ball Shoot"
        Me.TransparencyKey = System.Drawing.Color.WhiteSmoke
        CType(Me.PicBut_Undo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBut_ShowMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_Menu.ResumeLayout(False)
        Me.Pan_Menu.PerformLayout()
        CType(Me.Pic_SoundOn2Off, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBut_LoadGameX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_SoundOff2On, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBut_Menu_LoadGame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBut_Menu_About, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBut_Menu_HowToPlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBut_Menu_Trophy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBut_Menu_NewGame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pan_GameBoard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBut_Quit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer_Moves As System.Windows.Forms.Timer
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Timer_Repaint As System.Windows.Forms.Timer
    Friend WithEvents Pan_Menu As System.Windows.Forms.Panel
    Friend WithEvents ToolTip_Game As System.Windows.Forms.ToolTip
    Friend WithEvents But_Menu_SelectUserName As System.Windows.Forms.Label
    Friend WithEvents PicBut_Menu_NewGame As System.Windows.Forms.PictureBox
    Friend WithEvents Pan_GameBoard As System.Windows.Forms.PictureBox
    Friend WithEvents PicBut_Menu_Trophy As System.Windows.Forms.PictureBox
    Friend WithEvents PicBut_Menu_HowToPlay As System.Windows.Forms.PictureBox
    Friend WithEvents PicBut_Menu_About As System.Windows.Forms.PictureBox
    Friend WithEvents PicBut_Menu_LoadGame As System.Windows.Forms.PictureBox
    Friend WithEvents PicBut_ShowMenu As System.Windows.Forms.PictureBox
    Friend WithEvents PicBut_Undo As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_SoundOn2Off As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_SoundOff2On As System.Windows.Forms.PictureBox
    Friend WithEvents But_DbugOn As System.Windows.Forms.Button
    Friend WithEvents But_DebugSpeed As System.Windows.Forms.Button
    Friend WithEvents Lab_ScoreNUser As System.Windows.Forms.Label
    Friend WithEvents But_Quit As System.Windows.Forms.Button
    Friend WithEvents Lab_Info As System.Windows.Forms.Label
    Friend WithEvents PicBut_LoadGameX As System.Windows.Forms.PictureBox
    Friend WithEvents Lab_Level As System.Windows.Forms.Label
    Friend WithEvents Lab_UpScore As System.Windows.Forms.Label
    Friend WithEvents Timer_UpScore As System.Windows.Forms.Timer
    Friend WithEvents PicBut_Quit As System.Windows.Forms.PictureBox
    Friend WithEvents Lab_Bonus As System.Windows.Forms.Label
    Friend WithEvents Lab_Trophy As System.Windows.Forms.Label
End Class
