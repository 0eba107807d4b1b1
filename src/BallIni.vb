Module BallINI
    ''' <summary>
    ''' Str puts a leading space before non-negative numbers, and Val skips it when they are read
    ''' back.
    ''' </summary>
    Public Sub Game_Save_Numbers(ByVal GameFinished As Boolean)
        Dim s As String = Common.UserName & ".Game"
        Dim Content As String = "Score"

        C_ShortINI.C_INIputSK(s, Content, Str(Common.Userscore))
        Content = "Level"
        C_ShortINI.C_INIputSK(s, Content, Str(Common.Level))
        Content = "Target"
        C_ShortINI.C_INIputSK(s, Content, Str(PublicVariables.Target))
        Content = "Bonus"
        C_ShortINI.C_INIputSK(s, Content, Str(PublicVariables.Bonus))
        Content = "Done"
        C_ShortINI.C_INIputSK(s, Content, GameFinished)
    End Sub
    ''' <summary>
    ''' Returns True only when the saved game is unfinished and its score is above zero, so it is
    ''' worth resuming.
    ''' </summary>
    Public Function Game_Load_Numbers() As Boolean
        Dim Headline, s, Content As String

        Headline = Common.UserName & ".Game"
        Content = "Target"
        s = "0"
        PublicVariables.Target = Val(C_ShortINI.C_INIgetSK(Headline, Content, s))
        Content = "Bonus"
        s = "0"
        PublicVariables.Bonus = Val(C_ShortINI.C_INIgetSK(Headline, Content, s))
        Content = "Score"
        s = "0"
        Common.Userscore = Val(C_ShortINI.C_INIgetSK(Headline, Content, s))
        Content = "Level"
        s = "0"
        Common.Level = Val(C_ShortINI.C_INIgetSK(Headline, Content, s))
        Content = "Done"
        ' A missing Done entry defaults to "True", so no saved game is offered.
        s = "True"

        If C_ShortINI.C_INIgetSK(Headline, Content, s) = "True" Then
            Return False
        End If
        Return Common.Userscore > 0
    End Function
    Public Sub Game_Store_Put(ByVal Row As String, ByVal Info As String)
        Dim Headline As String = Common.UserName & ".Game"
        C_ShortINI.C_INIputSK(Headline, Row, Info)
    End Sub
    Public Function Game_Store_Get(ByVal Row As String, ByVal Info As String) As String
        Dim Headline As String = Common.UserName & ".Game"
        Return C_ShortINI.C_INIgetSK(Headline, Row, Info)
    End Function
End Module
