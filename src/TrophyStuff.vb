''' <summary>
''' Builds and caches a ranked list of every user's saved game results, and records new ones.
''' Trophy_GetList gathers the numbered entries from each user's INI section into TrophyList, sorts
''' them from high to low and sets TrophyListGot. GameScorePut clears that flag so the next read
''' rebuilds the list, and Trophy_Split parses one entry into the Split fields.
''' </summary>
Module TrophyStuff

    Public SplitPlayer As String
    Public SplitScore As Long
    Public SplitLevel As Long
    Public SplitDate As String
    Public NoOfGames As Short
    Private ItemNo As Short
    Private ThisUserName, GameSect As String
    Private TrophyList(999) As String
    Private TrophyListGot As Boolean = False

    Public Sub Trophy_GetList() 'Trophies
        Dim NoOfGamesPlayed As Short
        If TrophyListGot Then Exit Sub
        User.UserListGet()
        NoOfGames = 0
        ReDim TrophyList(NoOfGames)
        TrophyList(NoOfGames) = "00000000,Nobody,000,18 Mar 10"
        For N As Short = 0 To NumberOfUsers - 1 'Run through them
            ThisUserName = NameList(N)
            NoOfGamesPlayed = C_INIgetSK(ThisUserName, "Last", 0)
            If NoOfGamesPlayed > 0 Then
                For GameNo As Short = 1 To NoOfGamesPlayed
                    NoOfGames += 1
                    ReDim Preserve TrophyList(NoOfGames)
                    TrophyList(NoOfGames) = C_INIgetSK(ThisUserName, GameNo, "¬")
                Next
            End If
        Next
        ' Each entry starts with a score zero-padded to eight digits, so sorting the strings and
        ' then reversing them puts the highest scores first and the zero-score placeholder near
        ' the end.
        Array.Sort(TrophyList)
        Array.Reverse(TrophyList)
        TrophyListGot = True
    End Sub

    Public Function Trophy_GetRank() As String
        Dim N As Short
        If Userscore = 0 Then Return ""
        Trophy_GetList()
        For N = 0 To NoOfGames
            Trophy_Split(N)
            If Userscore >= SplitScore Then
                Return "You are ranked number" & Str$(N + 1)
            End If
        Next
        Return ""
    End Function

    Public Sub Trophy_Split(N As Short)
        Dim Bits() As String = Split(TrophyList(N), ",")
        SplitScore = Val(Bits(0))
        SplitPlayer = Bits(1)
        SplitLevel = Val(Bits(2))
        SplitDate = Bits(3)
    End Sub

    Public Sub GameScorePut()
        Dim NoOfGamesPlayed As Short
        NoOfGamesPlayed = C_INIgetSK(UserName, "Last", 0) + 1
        ' Stores score, name, level and date as comma fields under the next game number; a score
        ' of 1234 is written as 00001234.
        C_INIputSK(UserName, NoOfGamesPlayed, Format$(Userscore, "00000000") _
                       & "," & UserName & "," & Level & "," & Format$(Now, "dd MMM yy"))
        C_INIputSK(UserName, "Last", NoOfGamesPlayed)
        TrophyListGot = False
    End Sub

End Module
