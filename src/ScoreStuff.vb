''' <summary>
''' Turns a move's hit counts into score, bonus and label updates on Frm_Game. Every score change
''' passes through ShowScoreIncrement, which adjusts Userscore and calls ShowNumbers to refresh the
''' labels. ShowRanking ranks Userscore against the sorted trophy list built in TrophyStuff.
''' </summary>
Module ScoreStuff

    Public Function ScoreUpdateAfterMoves() As Boolean
        Dim IncrementTest As Integer
        ' Each fixed hit doubles the running value and adds 10, so 1, 2, 3 and 4 hits give 10, 30,
        ' 70 and 150 points.
        For N As Short = 1 To NoOfFixedHits
            IncrementTest = IncrementTest * 2 + 10
        Next
        If NoOfFixedHits > 0 Then
            ' Bonus is an Integer, so each growth step rounds: from 0 it goes to 2, then 4.4
            ' becomes 4, then 6.8 becomes 7.
            If Bonus < 100 Then
                Bonus = Bonus * 1.2 + 2
            ElseIf Bonus < 400 Then
                Bonus = Bonus * 1.1 + 2
            ElseIf Bonus < 1000 Then
                Bonus = Bonus * 1.05 + 2
            Else
                Bonus = Bonus * 1.02 + 2
            End If
            ShowScoreIncrement(IncrementTest, "Hit")
        ElseIf NoOfNonFixHits > 0 Then
            ShowScoreIncrement(-NoOfNonFixHits, "No Hit")
            AddBonus()
        End If
        Return (NoOfFixedHits > 0 Or NoOfNonFixHits > 0)
    End Function

    Public Sub AddBonus()
        If Bonus > 2 Then ShowScoreIncrement(Bonus, "Bonus")
        Bonus = 0
        Frm_Game.Lab_Bonus.Text = ""
    End Sub

    Public Sub ShowScoreIncrement(ByVal Increment As Integer, ByVal Title As String)
        If Increment = 0 Then
            Frm_Game.Lab_UpScore.Visible = False
            Frm_Game.Timer_UpScore.Enabled = False
        Else
            Userscore += Increment
            If Userscore < 0 Then Userscore = 0
            If Increment > 0 Then
                Frm_Game.Lab_UpScore.ForeColor = Color.Aqua
            Else
                Frm_Game.Lab_UpScore.ForeColor = Color.Yellow
            End If
            Frm_Game.Lab_UpScore.Visible = True
            ' "Level" appends a second line to the current text, while any unlisted title leaves
            ' the text unchanged.
            Select Case Title
                Case "No Hit", "Bonus", "Hit"
                    Frm_Game.Lab_UpScore.Text = Format$(Increment, "+#,###;-#,###")
                Case "Level"
                    Frm_Game.Lab_UpScore.Text &= vbCr & Format$(Increment, "+#,###;-#,###")
            End Select
            Frm_Game.Timer_UpScore.Enabled = True
            ShowNumbers()
        End If
    End Sub

    Public Sub ShowNumbers()
        Frm_Game.Lab_ScoreNUser.Text = Format$(Userscore, "##,###")
        Frm_Game.Lab_Level.Text = "Level" & vbCr & Str$(Level)
        Select Case Target
            Case Is < Userscore
                Frm_Game.Lab_Info.Text = Format$(Userscore - Target, "##,###") & " above target"
            Case Is > Userscore
                Frm_Game.Lab_Info.Text = Format$(Target - Userscore, "##,###") & " to target score"
            Case Else
                Frm_Game.Lab_Info.Text = "On target"
        End Select
        If Bonus > 2 Then
            Frm_Game.Lab_Bonus.Text = "Bonus " & Format$(Bonus, "##,###")
        Else
            Frm_Game.Lab_Bonus.Text = ""
        End If
    End Sub

    Public Sub ShowRanking()
        If Userscore = 0 Then
            Frm_Game.Lab_Trophy.Text = ""
            Exit Sub
        End If
        Trophy_GetList()
        Frm_Game.Lab_Trophy.Text = ""
        For N As Short = 0 To NoOfGames
            Trophy_Split(N)
            If Userscore >= SplitScore Then
                ' The list runs from the highest score down, so the first entry not above
                ' Userscore gives the rank; beyond the top 20 it instead shows the points still
                ' needed to reach the twentieth entry.
                If N > 19 Then
                    Trophy_Split(19)
                    Frm_Game.Lab_Trophy.Text = Format$(SplitScore - Userscore, "##,###") & " more points for trophy"
                Else
                    Frm_Game.Lab_Trophy.Text = "You are ranked number" & Str$(N + 1)
                    'Sound & bell
                    If N < HiScoreRank And HiScoreRank > 0 Then
                        ' The sound plays only when this rank beats a recorded HiScoreRank above
                        ' zero, with a distinct sound for first place.
                        If N = 0 Then BallShared.Sound("first") Else BallShared.Sound("tada")
                    End If
                    HiScoreRank = N
                End If
                Exit For
            End If
        Next
    End Sub


End Module
