''' <summary>
''' Drives the users form through add, refusals, password change, password checks and removal. It
''' answers the dialogs through Answer's queue and checks the list, the current player and the INI
''' sections.
''' </summary>
Public Class UserTests

    <Fact>
    Public Sub Users_AreAddedRefusedRepasswordedAndRemoved()
        Started()
        UserName = Nobody
        Dim Users As Frm_Users = Global.BallShooter.My.MyProject.Forms.Frm_Users
        Users.Show()
        ' Each add asks for a name and then a password. The expected list shows names capitalised,
        ' and the last one added becomes the player.
        Answer("ann", "pass1")
        Users.But_Add.PerformClick()
        Answer("bob", "pass2")
        Users.But_Add.PerformClick()
        Assert.Equal({"Ann", "Bob"}, Users.Lst_Users.Items.Cast(Of String)())
        Assert.Equal("Bob", UserName)

        ' The name admin is refused with a message answered OK. A taken name and an empty name are
        ' refused with no answer left, so each message is cancelled.
        Answer("admin", "OK")
        Users.But_Add.PerformClick()
        Answer("ann")
        Users.But_Add.PerformClick()
        Answer("")
        Users.But_Add.PerformClick()
        Assert.Equal({"Ann", "Bob"}, Users.Lst_Users.Items.Cast(Of String)())
        Assert.Equal("Bob", UserName)

        ' A wrong old password is refused; then pass2 as old and pass3 as new changes it.
        Answer("wrong", "OK")
        Users.But_ChangePass.PerformClick()
        Answer("pass2", "pass3")
        Users.But_ChangePass.PerformClick()
        ' PassOK fails on the old password, passes on the new one, and fails when the dialog is
        ' cancelled.
        Answer("pass2", "OK")
        Assert.False(User.PassOK("Bob"))
        Answer("pass3")
        Assert.True(User.PassOK("Bob"))
        Answer()
        Assert.False(User.PassOK("Bob"))

        ' Bob gets stored game numbers, so the check below shows that removal deletes them too.
        BallINI.Game_Save_Numbers(False)
        ' Removal asks for the password and a Yes. The remaining player then becomes current.
        Answer("pass3", "Yes")
        Users.But_Remove.PerformClick()
        Assert.Equal({"Ann"}, Users.Lst_Users.Items.Cast(Of String)())
        Assert.Equal("Ann", UserName)
        Assert.Equal("gone", C_INIgetSK("Bob", "Dat", "gone"))
        Assert.Equal("gone", C_INIgetSK("Bob.Game", "Score", "gone"))
        Users.Close()
    End Sub
End Class
