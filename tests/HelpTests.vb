''' <summary>
''' Checks the help form and both text-wrapping routines against the [Rules] and [About] info texts.
''' It also checks that switching sound off is stored for the player and read back.
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub HowToPlayAndAbout_ShowTheirTitleAndTextFromInfo()
        Dim Game As Frm_Game = Started()
        ' Each entry holds the InfoID section to show, the title expected after "Ball Shoot: ",
        ' and the start of the first listed line.
        For Each Shown As String() In {({"[Rules]", "How to play", "The playing area"}), ({"[About]", "About Ball Shoot", "Ball Shoot is"})}
            InfoID = Shown(0)
            Dim Help As Frm_Help = Global.BallShooter.My.MyProject.Forms.Frm_Help
            Help.Caller(Game)
            Help.Show()
            Assert.Equal("Ball Shoot: " & Shown(1), Help.Text)
            Assert.StartsWith(Shown(2), CStr(Help.ListBox1.Items(0)))
            ' No listed line may pass 70 characters or hold a line feed, so the text must be
            ' wrapped and split at its breaks before it is listed.
            Assert.All(Help.ListBox1.Items.Cast(Of String)(), Sub(Line) Assert.True(Len(Line) <= 70 AndAlso InStr(Line, vbLf) = 0))
            Help.Close()
        Next
    End Sub

    ''' <summary>
    ''' A word longer than the width, such as "coloured" in six columns, is cut at the width.
    ''' </summary>
    <Fact>
    Public Sub WordLongerThanTheWidth_IsCutThere()
        InfoID = "[About]"
        Dim Help As New Frm_Help, Box As New ListBox
        For Each Show As Action In {Sub() Help.ShowInfo(Box, 6), Sub() C_ShowInfo(Box, 6)}
            ' The five-second wait makes a wrapper that never returns fail the test instead of
            ' hanging it.
            Assert.True(Threading.Tasks.Task.Run(Show).Wait(5000))
        Next
        Assert.All(Box.Items.Cast(Of String)(), Sub(Line) Assert.True(Len(Line) <= 6))
        ' Both calls add to the same box, so two "colour" lines mean each one cut the word at six.
        Assert.Equal(2, Box.Items.Cast(Of String)().Count(Function(Line) Line = "colour"))
    End Sub

    <Fact>
    Public Sub SoundSwitchedOff_IsKeptForTheUser()
        Dim Game As Frm_Game = Started()
        Raise(Game.Pic_SoundOn2Off, "OnClick", EventArgs.Empty)
        Assert.False(SoundFlag)
        ' Sound is put back on in memory, so only the stored setting can turn it off again.
        SoundFlag = True
        User.UserInfoGet()
        Assert.False(SoundFlag)
    End Sub
End Class
