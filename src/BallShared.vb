''' <summary>
''' Shared helpers for the game form map screen points to grid cells, show or hide the undo and
''' sound buttons, play embedded wave resources, and keep the user score in an INI section.
''' GetBlockInfo stores its result in the module-level Row and Column rather than returning it.
''' </summary>
Module BallShared
    Public Sub GetBlockInfo(ByVal point As Point)
        Dim BlockPoint As Point = PointTranslator.TranslateToTL(point)
        ' Integer division picks the cell: with a BlockSize of 40, a translated X of 95 gives
        ' column 2.
        Column = BlockPoint.X \ BlockSize
        Row = BlockPoint.Y \ BlockSize
    End Sub
    Public Sub GetBlockLocation(ByVal point As Point, ByRef BlockRow As Short, ByRef BlockCol As Short)
        Dim BlockPoint As Point = PointTranslator.TranslateToTL(point)
        BlockCol = BlockPoint.X \ BlockSize
        BlockRow = BlockPoint.Y \ BlockSize
    End Sub

    Public Sub UndoOnOff()
        ' Undo shows only while at least one backup exists.
        Frm_Game.PicBut_Undo.Visible = (PublicVariables.BakNo > 0)
    End Sub

    Public Sub SoundOnOff_Flip(ByVal OnOff As Boolean)
        Common.User.SoundOnOff_Flip(OnOff)
        Frm_Game.Pic_SoundOn2Off.Visible = OnOff
        Frm_Game.Pic_SoundOff2On.Visible = Not OnOff
    End Sub

    Public Sub Sound(ByVal Wav As String)
        ' With sound off, or for an unknown name, nothing plays; every sound except "move" blocks
        ' the caller until playback ends.
        If SoundFlag = False Then Exit Sub
        Select Case Wav
            Case "fixbang"
                My.Computer.Audio.Play(My.Resources.Fixbang, AudioPlayMode.WaitToComplete)
            Case "bang"
                My.Computer.Audio.Play(My.Resources.bang, AudioPlayMode.WaitToComplete)
            Case "tada"
                My.Computer.Audio.Play(My.Resources.tada, AudioPlayMode.WaitToComplete)
            Case "move"
                My.Computer.Audio.Play(My.Resources.move, AudioPlayMode.Background)
            Case "levelup"
                My.Computer.Audio.Play(My.Resources.levelup, AudioPlayMode.WaitToComplete)
            Case "startup"
                My.Computer.Audio.Play(My.Resources.getready, AudioPlayMode.WaitToComplete)
            Case "first"
                My.Computer.Audio.Play(My.Resources.Trumpet1, AudioPlayMode.WaitToComplete)
            Case "doh"
                My.Computer.Audio.Play(My.Resources.Fog, AudioPlayMode.WaitToComplete)
        End Select
    End Sub

    Public Sub UserClassInfoPut()
        ' The K calls name no section, so INI_Sect is set before them.
        C_ShortINI.INI_Sect = Common.UserName
        C_ShortINI.C_INIputK("Score", Common.Userscore)
    End Sub

    Public Sub UserClassInfoGet()
        C_ShortINI.INI_Sect = Common.UserName
        Common.Userscore = C_ShortINI.C_INIgetK("Score", "0")
    End Sub

    Public Sub UserClassRemove()
        C_ShortINI.C_INIputSK(Common.UserName & ".Game", "¬", "¬")
    End Sub

    Public Function User_ScoreAdd(ByVal Increment As Object) As String
        ' Format groups thousands without decimals, so 1234567 becomes "1,234,567".
        Common.Userscore += Increment
        Return (Format(Common.Userscore, "#,##0"))
    End Function
End Module
