''' <summary>
''' Keeps one user's game progress in an INI section named after the user plus ".Game", through
''' C_ShortINI. Saving writes score, level, target, bonus and a finished flag. Loading fills the
''' shared Common and PublicVariables fields back in and tells whether an unfinished game can
''' resume.
''' </summary>
Module BallINI
    Public Sub Game_Save_Numbers(ByVal GameFinished As Boolean)
        Dim s As String = Common.UserName & ".Game"

        C_ShortINI.C_INIputSK(s, "Score", Str(Common.Userscore))
        C_ShortINI.C_INIputSK(s, "Level", Str(Common.Level))
        C_ShortINI.C_INIputSK(s, "Target", Str(PublicVariables.Target))
        C_ShortINI.C_INIputSK(s, "Bonus", Str(PublicVariables.Bonus))
        C_ShortINI.C_INIputSK(s, "Done", GameFinished)
    End Sub
    Public Function Game_Load_Numbers() As Boolean
        Dim Headline As String = Common.UserName & ".Game"

        PublicVariables.Target = Val(C_ShortINI.C_INIgetSK(Headline, "Target", "0"))
        PublicVariables.Bonus = Val(C_ShortINI.C_INIgetSK(Headline, "Bonus", "0"))
        Common.Userscore = Val(C_ShortINI.C_INIgetSK(Headline, "Score", "0"))
        Common.Level = Val(C_ShortINI.C_INIgetSK(Headline, "Level", "0"))
        ' A missing Done key counts as finished, so a fresh user has nothing to resume. Otherwise
        ' a saved Score of 120 resumes, while a Score of 0 does not.
        If C_ShortINI.C_INIgetSK(Headline, "Done", "True") = "True" Then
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
