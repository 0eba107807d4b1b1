''' <summary>
''' Holds the constants and mutable state shared by the other modules: scores, target, bonus, hit
''' counts, a 16 by 16 grid of Short codes with two backup grids, scores and bonuses, and the colour
''' tables. As Public members of a Module they live for the whole run, and any code may change them
''' in any order.
''' </summary>
Module PublicVariables

    'Start screen version
    Public Const Version As String = "  Vsn 4.4"
    ' ini file version No
    Public Const INIVersion As Short = 1

    Public UserScorePrevious As Long
    Public Target As Long
    Public ScoreList(99) As String
    Public SplitUser As String
    Public SplitUserNgameNo As String
    Public GameStarted As Boolean
    Public UserMinsList(99) As Long
    Public UserNameSelected As Boolean

    Public HiScoreRank As Short
    Public TrophyNames() As String
    Public NoOfTrophies As Short
    ''' <summary>
    ''' Inside TrophyStuff this array is hidden by that module's own private TrophyList of the same
    ''' name.
    ''' </summary>
    Public TrophyList(199) As String
    Public MatrixArrows(15, 15) As Short

    Public BakScore1 As Long, BakScore2 As Long
    Public BakMatrixArrows1(15, 15) As Short
    Public BakMatrixArrows2(15, 15) As Short
    Public BakNo As Short

    'Loop variables
    Public Row, Column As Short
    Public N As Short

    Public NoOfFixedHits, NoOfNonFixHits As Short
    Public Bonus, BonusBak1, BonusBak2 As Integer
    Public ShowBonus As Boolean

    Public Const BlockSize As Integer = 25

    Public Const RepaintNone As Integer = 0
    Public Const RepaintZap As Integer = 1
    Public Const RepaintNew As Integer = 2

    Public Const ArrowNone As Short = 0
    Public Const ArrowL As Short = 2
    Public Const ArrowR As Short = 3
    Public Const ArrowD As Short = 4
    Public Const ArrowU As Short = 5
    Public Const ArrowF As Short = 6 : Public Const ArrowEmpty As Short = 9

    Public Col_red As Color = Color.FromArgb(255, 0, 0)
    Public Col_blue As Color = Color.FromArgb(0, 0, 255)
    Public Col_green As Color = Color.FromArgb(0, 128, 0)
    Public Col_magenta As Color = Color.FromArgb(100, 0, 255)
    Public Col_orange As Color = Color.FromArgb(255, 100, 0)
    Public Col_PaleBlue As Color = Color.FromArgb(0, 150, 255)
    Public Col_pink As Color = Color.FromArgb(255, 70, 255)
    Public Col_yellow As Color = Color.FromArgb(255, 200, 0)
    Public Col_grey As Color = Color.FromArgb(150, 150, 150)

    Public Colors_FactorySetting() As Color = {Col_red, Col_blue, Col_green, Col_magenta, Col_orange, Col_PaleBlue, Col_grey, Col_pink, Col_yellow}
    ''' <summary>
    ''' Its own initializer makes this a separate array holding the same nine colours in the same
    ''' order as Colors_FactorySetting, so changing an element here leaves the factory set
    ''' untouched.
    ''' </summary>
    Public Colors() As Color = {Col_red, Col_blue, Col_green, Col_magenta, Col_orange, Col_PaleBlue, Col_grey, Col_pink, Col_yellow}

End Module
