''' <summary>
''' Lets the player pick, add or remove a user and change a password, keeping the shared UserName
''' global in step with the list box. Loading places the form over Frm_Game, fills the list through
''' User.UserListGet and NameList, then sets which buttons show. Each add or remove reloads the list
''' and re-runs UpdateForm. User.LastUserPut is called on exit, on close and after each add.
''' </summary>
Public Class Frm_Users

    Public AdminMode As Boolean

    Private Sub Frm_Users_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        User.LastUserPut()
        AdminMode = False
    End Sub

    Private Sub Frm_Users_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocateSubForm(Frm_Game, Me)
        Me.Text = MsgBoxTitle & ": Select, Add & Remove Users"
        RefreshList()
        UpdateForm()
    End Sub

    Private Sub RefreshList()
        Dim u As Short

        Lst_Users.Items.Clear()

        User.UserListGet()
        If NumberOfUsers > 0 Then
            For u = 0 To NumberOfUsers - 1
                ' Empty NameList entries are skipped, so list positions need not match NameList
                ' indexes.
                If NameList(u) <> "" Then
                    Lst_Users.Items.Add(NameList(u))
                End If
            Next
        End If

        Lab_SelectedUser.Text = UserName & " selected"
    End Sub

    Private Sub UpdateForm()
        But_Exit.Visible = (UserName <> "")
        Lab_SelectedUser.Text = UserName & " selected"
        ' Remove shows only with more than one user, so But_Remove_Click can read
        ' Lst_Users.Items(0) after a removal.
        But_Remove.Visible = (NumberOfUsers > 1)
        But_ChangePass.Visible = (NumberOfUsers > 0)
    End Sub

    Private Sub Lst_Users_UserSelected(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lst_Users.SelectedIndexChanged
        ' Ignores events with no selected text, such as when RefreshList clears the items.
        If Lst_Users.Text = "" Then Exit Sub
        UserName = Lst_Users.Text
        UpdateForm()
    End Sub

    Private Sub PicBut_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Add.Click
        Dim u As Short
        ' p holds the previous selection so every rejected path can restore it.
        Dim p As String = UserName

        GetInput.Initialise(Me, "Enter new name", 12, Q_Alpha, True, "")
        Launch_SubForm(Me, GetInput)
        If Q_Answer = "" Then Exit Sub

        ' Capitalises the first letter and lowercases the rest, so "aNNA" becomes "Anna" before
        ' the reserved-name and duplicate checks.
        UserName = UCase(Mid(Q_Answer, 1, 1)) & LCase(Mid(Q_Answer, 2))

        Select Case UserName
            Case Nobody, AdminUser, "Administrator"
                MsgBox("This is a reserved name", MsgBoxStyle.Information, "NewUser")
                UserName = p
                Exit Sub
            Case Else
                ' A duplicate name exits without a message.
                For u = 0 To NumberOfUsers - 1
                    If NameList(u) = UserName Then
                        UserName = p
                        Exit Sub
                    End If
                Next

                ' The user is added only after a password is set.
                If Not User.NewPass(UserName) Then
                    UserName = p
                    Exit Sub
                End If

                User.UserAdd(UserName)
                User.LastUserPut()
                RefreshList()
                UpdateForm()
        End Select

    End Sub

    Private Sub But_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Remove.Click
        If Not User.PassOK(UserName) Then Exit Sub
        If MsgBox("Are you sure you want to remove " & UserName & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, MsgBoxTitle & ": Remove user " & UserName) <> MsgBoxResult.Yes Then Exit Sub
        User.UserRemove()
        RefreshList()
        ' Selects the first remaining entry.
        UserName = Lst_Users.Items(0)
        UpdateForm()
    End Sub

    Private Sub But_ChangePass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_ChangePass.Click
        User.ChangePass(UserName)
    End Sub

    Private Sub But_Exit_Quit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles But_Exit.Click
        User.LastUserPut()
        Me.Close()
    End Sub
 
End Class
