Public Class BoardTests

    ''' <summary>
    ''' Red launches right along row 5 from column 2, stops against the red bullseye at (5, 8) and,
    ''' with the red bullseye at (4, 7), makes a group of three; the blue pair at row 9 stays.
    ''' </summary>
    <Fact>
    Public Sub Play_LaunchTravelClearThreeKeepTwo_AndUndo()
        Dim Game As Frm_Game = Started()
        SoundFlag = True
        StoreBoard(100, "5,0,01", "5,1,02", "5,2,30", "5,8,60", "4,7,60", "9,9,61", "9,10,01")
        Game.Game_Load()
        RunWhile(Function() Game.Timer_Moves.Enabled)

        Raise(Game.Pan_GameBoard, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 130, 130, 0))
        Assert.False(Game.Timer_Moves.Enabled)
        Raise(Game.Pan_GameBoard, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 60, 130, 0))
        RunWhile(Function() Game.Timer_Moves.Enabled)
        Game.Game_Save()
        Assert.Equal({"90", "90", "90"}, {StoredCell(5, 7), StoredCell(5, 8), StoredCell(4, 7)})
        Assert.Equal({"61", "01"}, {StoredCell(9, 9), StoredCell(9, 10)})
        Assert.Equal({"01", "02"}, {StoredCell(5, 1), StoredCell(5, 2)})
        Assert.Equal("130", Game.Lab_ScoreNUser.Text)

        Raise(Game.PicBut_Undo, "OnClick", EventArgs.Empty)
        Game.Game_Save()
        Assert.Equal({"30", "60", "60"}, {StoredCell(5, 2), StoredCell(5, 8), StoredCell(4, 7)})
        Assert.Equal(100, Userscore)
    End Sub

    <Fact>
    Public Sub SaveAndLoad_GiveBackTheSameBoardAndNumbers()
        Dim Game As Frm_Game = Started()
        StoreBoard(250, "5,2,30", "7,7,64", "0,15,02", "12,12,68")
        Dim Stored() As String = Enumerable.Range(0, 16).Select(Function(R) Game_Store_Get(Format(R, "00"), "")).ToArray()
        Game.Game_Load()
        Game.Game_Save()
        Assert.Equal(Stored, Enumerable.Range(0, 16).Select(Function(R) Game_Store_Get(Format(R, "00"), "")).ToArray())
        Assert.Equal("250", Game.Lab_ScoreNUser.Text)
        Assert.True(Game_Load_Numbers())
    End Sub

    ''' <summary>
    ''' A board with its four corners filled and no lane to shoot along ends the game, and a new game
    ''' after it is saved unfinished; an empty board goes up a level.
    ''' </summary>
    <Fact>
    Public Sub EndOfBoard_GameOverWhenCornersAreFilled_LevelUpWhenCleared()
        Dim Game As Frm_Game = Started()
        StoreBoard(100, "3,3,60", "3,12,61", "12,3,62", "12,12,63")
        Game.Game_Load()
        RunWhile(Function() Game.Timer_Moves.Enabled)
        Assert.Equal("Game over", Game.Lab_Info.Text)
        Assert.StartsWith("00000100,Tester,1,", C_INIgetSK("Tester", "1", ""))
        Assert.Equal("none", C_INIgetSK("Tester.Game", "Score", "none"))

        Answer("OK", "pass1")
        Raise(Game.PicBut_Menu_NewGame, "OnClick", EventArgs.Empty)
        Raise(Game.PicBut_ShowMenu, "OnClick", EventArgs.Empty)
        Assert.Equal("False", C_INIgetSK("Tester.Game", "Done", "none"))
        Assert.Equal(16, Enumerable.Range(0, 16).Count(Function(R) Game_Store_Get(Format(R, "00"), "") <> ""))

        StoreBoard(100, "5,2,30")
        Game.Game_Load()
        RunWhile(Function() Game.Timer_Moves.Enabled OrElse Game.Timer_UpScore.Enabled)
        Assert.Equal(2, Level)
        Assert.Equal(150, Userscore)
        Assert.Equal("150", Game.Lab_ScoreNUser.Text)
    End Sub

    ''' <summary>
    ''' Twelve red bullseyes cleared in one move score 10 * (2 ^ 12 - 1).
    ''' </summary>
    <Fact>
    Public Sub TwelveBullseyesClearedAtOnce_Score40950()
        Dim Game As Frm_Game = Started()
        StoreBoard(100, Enumerable.Range(3, 10).Select(Function(C) "5," & C & ",60").Concat({"6,3,60", "6,4,60", "9,9,61"}).ToArray())
        Game.Game_Load()
        RunWhile(Function() Game.Timer_Moves.Enabled)
        Assert.Equal(41050, Userscore)
    End Sub
End Class
