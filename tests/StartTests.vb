''' <summary>
''' Starts the game with no INI file and checks that it makes one at version 1 and shows the menu
''' with no player. It then checks that closing and reopening keeps the form's location. The
''' player's own file is kept as bytes and written back at the end.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' The INI file that the game keeps is put back as it was after the test.
    ''' </summary>
    <Fact>
    Public Sub Start_MakesTheIniFile_ShowsTheMenu_AndReopensWhereItWasLeft()
        Dim Forms = Global.BallShooter.My.MyProject.Forms
        If Forms.Frm_Game.Visible Then Forms.Frm_Game.Close()
        ' The path takes the first three characters of the startup path as its root.
        Dim IniPath As String = Mid(Application.StartupPath, 1, 3) & "Zenvodor.INI/Ball Shoot.ini"
        ' Nothing when no file was there, so Finally writes nothing back.
        Dim Kept As Byte() = If(IO.File.Exists(IniPath), IO.File.ReadAllBytes(IniPath), Nothing)
        Try
            IO.File.Delete(IniPath)
            Forms.Frm_Game.Show()
            ' Backslashes become slashes so the game's path compares with this one.
            Assert.Equal(IniPath, Replace(INI_File, "\", "/"))
            Assert.Equal("1", C_INIgetSK("Main", "INI vsn", ""))
            Assert.Equal("Hi Nobody", Forms.Frm_Game.Lab_ScoreNUser.Text)
            Assert.True(Forms.Frm_Game.Pan_Menu.Visible)

            ' The location must survive a close and a new Show, so it is stored and read back.
            Forms.Frm_Game.Location = New Drawing.Point(123, 145)
            Forms.Frm_Game.Close()
            Forms.Frm_Game.Show()
            Assert.Equal(New Drawing.Point(123, 145), Forms.Frm_Game.Location)
            Assert.Equal("1", C_INIgetSK("Main", "INI vsn", ""))
        Finally
            Forms.Frm_Game.Close()
            If Kept IsNot Nothing Then IO.File.WriteAllBytes(IniPath, Kept)
        End Try
    End Sub
End Class
