''' <summary>
''' Runs a block-launching board game on a 16-by-16 Grid held in matrix, drawn onto Pan_GameBoard.
''' Load restores the window and last user and shows the menu; New Game or Load Game fills the grid
''' and hides the menu. A board click launches a block and starts Timer_Moves, whose ticks advance
''' moves, clear blocks and score, then wait for another click, end the game, or flag a level-up
''' through GoNext. Timer_UpScore then builds the next board. Initialise_Graphics must run before
''' anything touches matrix, and GameStarted gates painting and saving.
''' </summary>
Public Class Frm_Game
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one cell through a short-lived Graphics from the panel, so it relies on matrix already
    ''' existing.
    ''' </summary>
    Public Sub DrawOne(ByVal Row, ByVal Column)
        Using G As Graphics = Pan_GameBoard.CreateGraphics
            matrix.DrawBlock(G, Row, Column)
        End Using
    End Sub

    Private SStep As Boolean
    Private matrix As Grid
    ''' <summary>
    ''' Counts clearing ticks since the last save. Game_Save resets it, and TimerMoves saves once it
    ''' passes 4.
    ''' </summary>
    Private SaveCount As Short
    ''' <summary>
    ''' MenuLeft and MenuTop keep the menu panel's design position so MenuVisible can put it back.
    ''' GoNext is 1 while a cleared level waits for TimerUpScore to build the next board.
    ''' </summary>
    Private MenuLeft, MenuTop, GoNext As Short
    ''' <summary>
    ''' Set when no moves remain or when Game_Load finds no saved numbers. While it is set,
    ''' returning to the menu does not save.
    ''' </summary>
    Private GameFinished As Boolean
    Private mouseOffset As Point

    Private Sub Application_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'on initial load 
        MsgBoxTitle = "Ball Shoot"
        C_CreateMyINIfolder()
        C_INIgetFormPosn(Me, MsgBoxTitle)

        User.Initialise(Me)
        GameFinished = False

        User.LastUserGet()
        Lab_ScoreNUser.Text = "Hi " & UserName

        GameStarted = False

        Me.Text = MsgBoxTitle & Version ' must be same as mypro version
        Lab_Trophy.Text = ""
        ' Captured before ShowMenu moves the panel over the board; captured later, the original
        ' spot would be lost.
        MenuLeft = Pan_Menu.Left
        MenuTop = Pan_Menu.Top
        Lab_Info.Text = ""
        Initialise_Graphics()
        ShowMenu()
    End Sub
    ''' <summary>
    ''' Game_Save returns early by itself when there is no user or no game in progress, so closing
    ''' is always allowed to call it.
    ''' </summary>
    Private Sub Frm_Game_Closing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        'Save the current game if any
        Game_Save()
        C_INIputFormPosn(Me, MsgBoxTitle)
    End Sub

    Public Sub Initialise_Graphics()

        ' This Graphics is handed to PointTranslator and kept, unlike the ones created and
        ' disposed in each paint routine.
        PointTranslator.Graphics = Pan_GameBoard.CreateGraphics()

        AddHandler Me.MouseDown, AddressOf IgnoreThis

        ' Board clicks go to BlockClick; the form-level handler above does nothing.
        AddHandler Pan_GameBoard.MouseDown, AddressOf BlockClick

        matrix = New Grid(15, 15)

    End Sub
    Private Sub IgnoreThis(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    ''' <summary>
    ''' True lays the menu over the board's position and hides the board and its labels; False moves
    ''' the menu back to its saved spot and shows the board.
    ''' </summary>
    Private Sub MenuVisible(ByVal YesNo As Boolean)

        If YesNo Then
            Pan_Menu.Left = Pan_GameBoard.Left
            Pan_Menu.Top = Pan_GameBoard.Top

            Lab_ScoreNUser.Text = "Hi " & UserName
        Else : Pan_Menu.Left = MenuLeft
            Pan_Menu.Top = MenuTop
        End If

        Pan_Menu.Visible = YesNo

        Lab_Info.Visible = Not (YesNo)
        Lab_Level.Visible = Not (YesNo)
        Pan_GameBoard.Visible = Not (YesNo)


    End Sub

    ''' <summary>
    ''' Level starts at 0 because Game_CreateNewBoard increments it, so the first board is level 1.
    ''' The timer stops so no pending moves run on the new board.
    ''' </summary>
    Private Sub Game_New()
        User.UserInfoGet()
        Timer_Moves.Enabled = False

        Userscore = 0
        Level = 0
        Bonus = 0
        GameFinished = False

        Trophy_GetList()
        GameStarted = True

        Game_CreateNewBoard()

    End Sub

    ''' <summary>
    ''' Builds the board for the current Level. Undo is reset because there is nothing on a fresh
    ''' board to restore.
    ''' </summary>
    Private Sub Game_CreateNewBoard()
        SaveCount = 0
        Level += 1
        PicBut_Undo.Enabled = False
        BakNo = 0

        UndoOnOff()
        matrix.KillAll()

        '  create block strips matrix to side of board
        matrix.CreateBlockStrip(3, 10, 0, 3)
        matrix.CreateBlockStrip(3, 10, 13, 3)
        matrix.CreateBlockStrip(13, 3, 3, 10)
        matrix.CreateBlockStrip(0, 3, 3, 10)

        AddFixedBlocks()
        matrix.LaunchableBlocks()

        ' Level 1 is not saved here, but every later level is saved as soon as it is built.
        If Level > 1 Then
            Game_Save()
        End If
        PaintIt()
        ShowNumbers()

    End Sub

    ''' <summary>
    ''' Sets Target and places fixed blocks in three passes. Each loop retries random cells until
    ''' enough are empty, so it relies on its range holding that many free cells.
    ''' </summary>
    Private Sub AddFixedBlocks()
        Dim N As Short
        ' The first pass always places 5 blocks in the 6–9 square, passing colour arguments 4 down
        ' to 0, and sets Target to 50.
        N = 5
        Target = N * 10
        Do
            Row = C_Random(6, 9)
            Column = C_Random(6, 9)
            ' find a blank box in bottom middle
            If matrix(Row, Column) Is Nothing Then
                MatrixArrows(Row, Column) = ArrowF
                matrix.CreateFixBlockFixColor(Row, Column, N - 1)
                N = N - 1
            End If
        Loop Until N < 1


        ' Extra random-colour blocks come one per level beyond the first, capped at 5. At Level 3
        ' that is 2 blocks, and Target rises by 20.
        N = Level - 1
        If Level > 5 Then N = 5
        Target += N * 10
        Do Until N <= 0
            Row = C_Random(5, 10)
            Column = C_Random(5, 10)
            If matrix(Row, Column) Is Nothing Then
                matrix.CreateFixBlockRndColor(Row, Column)
                'different color fixed block
                MatrixArrows(Row, Column) = ArrowF
                N = N - 1
            End If
        Loop

        ' At Level 3, N is -2, so Target becomes 50 + 20 - 20 + Userscore and this loop places
        ' nothing. At Level 21, N is 16 and the adjustment gives Int(-4/2) + 16 + 20 = 34 blocks.
        N = Level - 5
        If Level > 20 Then N = Int((N - 20) / 2) + N + 20
        Target = Target + Userscore + (N * 10)
        Do Until N <= 0
            Row = C_Random(3, 12)
            Column = C_Random(3, 12)
            If matrix(Row, Column) Is Nothing Then
                matrix.CreateFixBlockRndColor(Row, Column)
                'different color fixed block
                MatrixArrows(Row, Column) = ArrowF
                N = N - 1
            End If
        Loop

    End Sub

    Private Sub GoToMenu(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Pan_Menu.Visible = True
    End Sub

    ''' <summary>
    ''' Fills rows 1–10, columns 3–11 with single-colour blocks. The colour list rotates left by one
    ''' after each row, so each colour steps one column left per row.
    ''' </summary>
    Private Sub Test_Colors(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'generate a grid of equal colors and cycle them around
        Dim BrightRed, BrightBlue, Grey, BrightGreen, Yellow, Pink, DarkBlue, Violet, Brown, White As Color
        BrightRed = Color.FromArgb(&HFF, &H0, &H0)
        BrightGreen = Color.FromArgb(&H0, &HFF, &H0)
        Violet = Color.FromArgb(&H64, &H0, &HFF)
        Brown = Color.FromArgb(&HFF, &H64, &H0)
        DarkBlue = Color.FromArgb(&H0, &H0, &HFF)
        BrightBlue = Color.FromArgb(&H0, &H96, &HFF)
        White = Color.FromArgb(&HFF, &HFF, &HFF)
        Pink = Color.FromArgb(&HFF, &H46, &HFF)
        Yellow = Color.FromArgb(&HFF, &HC8, &H0)
        Grey = Color.FromArgb(&H96, &H96, &H96)
        Dim colors As Color()
        Dim templast As Color
        Dim i, j As Short

        matrix.KillAll()

        colors = New Color() {Grey, BrightRed, Pink, BrightBlue, DarkBlue, BrightGreen, Violet, Brown, Yellow}
        For j = 1 To 10


            For i = 0 To 8
                matrix(j, i + 3) = New Block(New Color() {colors(i)})
            Next i
            templast = colors(0)
            For i = 0 To 7
                colors(i) = colors(i + 1)
            Next i
            colors(8) = templast
        Next j
        PaintIt()
    End Sub

    ''' <summary>
    ''' PaintUpdate calls DrawUpdate and PaintIt calls Draw. Both do nothing until GameStarted is
    ''' set.
    ''' </summary>
    Public Sub PaintUpdate()
        If GameStarted Then
            Using G As Graphics = Pan_GameBoard.CreateGraphics
                matrix.DrawUpdate(G, Pan_GameBoard.BackColor)
            End Using
        End If
    End Sub

    Public Sub PaintIt()
        If GameStarted Then
            Using G As Graphics = Pan_GameBoard.CreateGraphics
                matrix.Draw(G, Pan_GameBoard.BackColor)
            End Using
        End If
    End Sub

    Public Sub ShowMenu()
        Lab_UpScore.Text = ""
        Lab_Bonus.Text = ""

        ' Game_Load_Numbers decides which load button sits on top: PicBut_LoadGameX when it
        ' returns False, PicBut_Menu_LoadGame otherwise.
        If Not Game_Load_Numbers() Then
            PicBut_LoadGameX.BringToFront()
        Else
            PicBut_Menu_LoadGame.BringToFront()
        End If

        MenuVisible(True)
    End Sub

    Private Sub ExitMenu()
        MenuVisible(False)
        ' Repaints on the next Timer_Repaint tick, after the board has been made visible again.
        Timer_Repaint.Enabled = True
        HiScoreRank = 0
        UndoOnOff()
    End Sub

    Private Sub BlockClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Clicks are ignored while a launch is still being resolved.
        If Timer_Moves.Enabled Then Exit Sub
        GetBlockInfo(e.Location)
        If MatrixArrows(Row, Column) = ArrowNone Then Exit Sub
        If Not matrix.LaunchBlock(Row, Column) Then Exit Sub
        ' Undo state is stored once LaunchBlock succeeds, even if LaunchOK then rejects the
        ' launch.
        matrix.StoreTheUndoInfo()
        PicBut_Undo.Enabled = True
        If Not matrix.LaunchOK() Then Exit Sub
        NoOfFixedHits = 0 : NoOfNonFixHits = 0
        matrix.StopLaunches()
        PaintUpdate()
        Timer_Moves.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes rows 0–15 under keys "00".."15". Each cell is an arrow digit plus a one-character
    ''' colour code and a colon, so arrow 2 with code "3" gives "23:", and an empty cell gives
    ''' ArrowEmpty followed by "0". Game_Load reads exactly one character for each part.
    ''' </summary>
    Public Sub Game_Save()
        Dim N1, N2 As Short
        If User.UserNone() Then Exit Sub 'this is to stop warning msg
        If Not GameStarted Then Exit Sub

        SaveCount = 0
        Game_Save_Numbers(GameFinished)
        ' save the contents of the board
        For N1 = 0 To 15
            Dim S As String = ""
            For N2 = 0 To 15
                If matrix(N1, N2) Is Nothing Then
                    S += N1S(ArrowEmpty) + "0:"
                Else
                    S += N1S(MatrixArrows(N1, N2)) + matrix.XlateColor2Code(N1, N2) + ":" ' plus one digit for color code
                End If
            Next N2
            BallINI.Game_Store_Put(N2S(N1), S)
        Next N1
        ShowRanking()
        User.LastUserPut()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the rows Game_Save wrote. Splitting a row on ":" leaves a trailing
    ''' empty item, and only items 0–15 are read. Cells whose arrow digit equals ArrowEmpty stay
    ''' empty.
    ''' </summary>
    Public Sub Game_Load()
        Dim N1, V, N2 As Short
        Dim C As Color
        Dim Cells()
        matrix.KillAll()

        GameFinished = Not Game_Load_Numbers()
        For N1 = 0 To 15
            Cells = Split(Game_Store_Get(N2S(N1), ""), ":")
            For N2 = 0 To 15
                V = Val(Mid(Cells(N2), 1, 1))
                If V <> ArrowEmpty Then
                    C = matrix.XlateCode2Color(Mid(Cells(N2), 2, 1))
                    matrix.CreateSetBlock(N1, N2, V, C)
                End If
            Next N2
        Next N1
        BakNo = 0
        UndoOnOff()
        GameStarted = True
        SaveCount = 0
        ShowRanking()
        ShowNumbers()
        ' Starting Timer_Moves lets the tick logic settle the loaded board and work out which
        ' blocks can be launched.
        Timer_Moves.Enabled = True
    End Sub
    ''' <summary>
    ''' Runs only when Debugging is set. It keeps up to five snapshots by deleting the oldest,
    ''' shifting 4→5 down to 1→2, then writing a timestamped copy in Game_Save's format to the first
    ''' file.
    ''' </summary>
    Public Sub DebugSave(ByVal ID As String)
        Dim N1, N2 As Short, S As String
        If Not Debugging Then Exit Sub
        If C_FileExist("C:\My Documents\~d5.txt") Then Kill("C:\My Documents\~d5.txt")
        ' Shifted from the highest number down so that each file moves before the one below it
        ' takes its name.
        DebugSave1("4", "5")
        DebugSave1("3", "4")
        DebugSave1("2", "3")
        DebugSave1("1", "2")
        C_INIputFSK("C:\My Documents\~d1.txt", "X", "Stamp", ID & Format(Now, "   hh:mm"))
        C_INIputFSK("C:\My Documents\~d1.txt", "X", "X", "  0  1  2  3  4  5  6  7  8  9  0  1  2  3  4  5")
        For N1 = 0 To 15
            S = ""
            For N2 = 0 To 15
                If matrix(N1, N2) Is Nothing Then
                    S += N1S(ArrowEmpty) + "0:"
                Else
                    S += N1S(MatrixArrows(N1, N2)) + matrix.XlateColor2Code(N1, N2) + ":" ' plus color code
                End If
            Next N2
            C_INIputFSK("C:\My Documents\~d1.txt", "X", N2S(N1), S)
        Next N1
    End Sub
    Private Sub DebugSave1(ByVal Lo As String, ByVal Hi As String)
        If C_FileExist("C:\My Documents\~d" & Lo & ".txt") Then
            Rename("C:\My Documents\~d" & Lo & ".txt", "C:\My Documents\~d" & Hi & ".txt")
        End If
    End Sub

    ''' <summary>
    ''' Each tick handles one stage: pending moves, then clearing, then scoring. Returning early
    ''' after a repaint leaves the timer on so the next stage runs on a later tick.
    ''' </summary>
    Private Sub TimerMoves(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Moves.Tick
        GameStarted = True

        matrix.StopLaunches()   'if any 0 dies then restart

        If matrix.MovesPending() Then
            PaintUpdate()
            Exit Sub
        End If

        If matrix.BlocksToZap() Then
            ' do disappear of blocks
            PaintUpdate()
            ' Saves after the fifth clearing tick since the last save.
            SaveCount += 1
            If SaveCount > 4 Then
                Game_Save()
            End If
            Exit Sub
        End If

        If ScoreUpdateAfterMoves() Then ShowRanking()

        Timer_Moves.Enabled = False


        ' The timer is already off here, so when launches remain the game simply waits for the
        ' next click.
        If matrix.LaunchableBlocks() Then
            PaintUpdate()
            Exit Sub
        End If

        ' Game over records the score and marks the game finished, so a later return to the menu
        ' does not save over it.
        If matrix.NoMoreMoves() Then
            ShowBonus = True
            ShowRanking()
            GameScorePut()
            UserClassRemove()
            Lab_Info.Text = "Game over"
            Sound("doh")
            GameFinished = True
            Exit Sub
        End If

        Sound("levelup")
        ' A level bonus of Level * 50 is shown (150 at Level 3). The next board is built only when
        ' TimerUpScore sees GoNext = 1.
        GoNext = 1
        ShowScoreIncrement(Level * 50, "Level")
        Exit Sub

    End Sub

    Private Sub EndLevel()
        GoNext = 0
        Game_CreateNewBoard()
        Timer_Repaint.Enabled = True
        ShowRanking()
    End Sub

    ''' <summary>
    ''' Acts as a one-shot timer. GoNext is cleared before EndLevel runs so a later tick cannot
    ''' build a second board.
    ''' </summary>
    Public Sub TimerUpScore(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_UpScore.Tick
        Lab_UpScore.Visible = False
        Timer_UpScore.Enabled = False
        If GoNext = 1 Then
            GoNext = 0
            EndLevel()
        End If

    End Sub


    Private Sub TimerRepaint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Repaint.Tick
        ' This is a one-shot timer that repaints once after the menu closes or a new level starts.
        Timer_Repaint.Enabled = False
        PaintIt()
        Lab_UpScore.Text = ""
    End Sub

    Private Sub But_LoadGame_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBut_Menu_LoadGame.Click

        If User.PassOK(UserName) Then
            Sound("startup")
            Game_Load()
            ExitMenu()
        End If

    End Sub

    ''' <summary>
    ''' When UserNoneMsg returns True, the game starts without a password check. Otherwise the
    ''' password must pass, and an existing saved game must be confirmed for wiping before its info
    ''' is stored and the user class removed.
    ''' </summary>
    Private Sub But_NewGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBut_Menu_NewGame.Click
        If User.UserNoneMsg("Eg Scores and saved game") Then
            Sound("startup")
            Game_New()
            ExitMenu()
        Else
            If User.PassOK(UserName) Then
                If Game_Load_Numbers() Then
                    If MsgBox("Are you sure you want to wipe out your previous game and start again" & vbCr & "(your score will be remembered) ?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question, MsgBoxTitle) = MsgBoxResult.No Then Exit Sub
                    User.UserInfoPut()
                    UserClassRemove()
                End If
                Sound("startup")
                Game_New()
                ExitMenu()
            End If
        End If
    End Sub

    Private Sub Go_But_ExitGame(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Quit.Click, PicBut_Quit.Click
        Me.Close()
    End Sub

    Private Sub Go_Trophy(ByVal sender As Object, ByVal e As EventArgs) Handles PicBut_Menu_Trophy.Click
        ' The main form is hidden while the trophy dialog is open. The dialog is disposed so the
        ' default instance is created fresh next time.
        Me.Hide()
        Frm_TrophyRoom.ShowDialog()
        Frm_TrophyRoom.Dispose()
        Me.Show()

    End Sub

    Private Sub PicBut_Undo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBut_Undo.Click
        matrix.RestoreUndo()
        ShowNumbers()
        PaintIt()
    End Sub

    Private Sub PicBut_Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBut_ShowMenu.Click
        ' user wants to go to menu screen
        If Not (GameFinished) Then Game_Save()
        GameStarted = False
        ShowMenu()
        NoOfFixedHits = 0 : NoOfNonFixHits = 0
    End Sub


    Private Sub Lab_ChangeUserName_Click(ByVal sender As [Object], ByVal e As System.EventArgs) Handles But_Menu_SelectUserName.Click
        Frm_Users.ShowDialog()
        Frm_Users.Dispose()
        ' Refreshed after the user dialog because both the greeting and the load button depend on
        ' the selected user.
        Lab_ScoreNUser.Text = "Hi " & UserName
        ShowMenu()
    End Sub

    Private Sub But_Menu_Rules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBut_Menu_HowToPlay.Click

        ' InfoID picks which help content Frm_Help shows.
        InfoID = HelpRules
        Frm_Help.Caller(Me)
        Launch_SubForm(Me, Frm_Help)
    End Sub

    Private Sub But_Menu_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBut_Menu_About.Click

        InfoID = HelpAbout
        Frm_Help.Caller(Me)
        Launch_SubForm(Me, Frm_Help)
    End Sub

    Private Sub Go_SoundOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pic_SoundOff2On.Click
        SoundOnOff_Flip(True)
    End Sub
    Private Sub Go_SoundOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pic_SoundOn2Off.Click
        SoundOnOff_Flip(False)
    End Sub
    ''' <summary>
    ''' Two-digit row keys ("00".."15") match between Game_Save and Game_Load.
    ''' </summary>
    Private Function N2S(ByVal N As Short) As String
        Return Format(N, "00")
    End Function
    Private Function N1S(ByVal N As Short) As String
        Return Format(N, "0")
    End Function
End Class
