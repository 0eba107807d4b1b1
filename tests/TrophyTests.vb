''' <summary>
''' Checks the ranking label and the trophy room's list against finished games stored through
''' GameScorePut. It also covers a thousandth game and a removed player's games.
''' </summary>
Public Class TrophyTests

    <Fact>
    Public Sub RankingAndTrophyRoom_FollowTheFinishedGamesInOrderOfScore()
        Dim Game As Frm_Game = Started()
        For Each Finished As String() In {({"Ben", "300"}), ({"Ann", "500"})}
            User.UserAdd(Finished(0))
            Userscore = CLng(Finished(1))
            Level = 3
            GameScorePut()
        Next
        ' Cat has finished no game, and 400 lies between 500 and 300, so it ranks second.
        User.UserAdd("Cat")
        Userscore = 400
        ShowRanking()
        Assert.Equal("You are ranked number 2", Game.Lab_Trophy.Text)

        Dim Room As Frm_TrophyRoom = Global.BallShooter.My.MyProject.Forms.Frm_TrophyRoom
        Room.Show()
        Dim Rows As String() = Room.Lst_Scores.Items.Cast(Of String)().ToArray()
        ' The games fill rows 2 and 3, best score first, under two lines above them.
        Assert.Equal(4, Rows.Length)
        Assert.StartsWith(" 1    500  Ann           3", Rows(2))
        Assert.StartsWith(" 2    300  Ben           3", Rows(3))
        Room.Close()
    End Sub

    ''' <summary>
    ''' The thousandth finished game is listed and ranked too, and a removed player's games leave
    ''' the list.
    ''' </summary>
    <Fact>
    Public Sub ThousandthGame_IsRanked_RemovedPlayersGamesAreNot()
        Dim Game As Frm_Game = Started()
        ' 999 stored games of score 10, with Last at 999, make the next GameScorePut the
        ' thousandth game.
        IO.File.WriteAllLines(INI_File, {"[Users]", "List=Tester:", "[Tester]", "Last=999"}.Concat(Enumerable.Range(1, 999).Select(Function(N) N & "=00000010,Tester,1,15 Dec 26")))
        Userscore = 500
        GameScorePut()
        ShowRanking()
        ' A score of 500 ranks first only if it was stored and read among the other games.
        Assert.Equal("You are ranked number 1", Game.Lab_Trophy.Text)

        User.UserRemove()
        User.UserAdd("Ann")
        ' A score of 5 is below each of Tester's games, so ranking first shows that they left the
        ' list.
        Userscore = 5
        GameScorePut()
        ShowRanking()
        Assert.Equal("You are ranked number 1", Game.Lab_Trophy.Text)
    End Sub
End Class
