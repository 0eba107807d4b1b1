''' <summary>
''' Manages the user roster, passwords and per-user settings kept through the INI helpers. Names are
''' stored as one colon-terminated list under Users, with the last selected user beside it, and each
''' password sits under that user's Dat key after passing through Crypt. Every password prompt goes
''' through AskPass, which opens the input subform over Caller, so Initialise must run before
''' NewPass, ChangePass, PassOK or AdminModeOn. Admin mode is a cached flag set by verifying the
''' admin user's password.
''' </summary>
Public Class UserClass 'Create, zap, select users

    Private Caller As Form
    Private Passwd As String
    Private AdminMode As Boolean
    Const SecurityTitle As String = "User Security"
    Const M_NewP As String = "Enter new password"
    Const M_Pass As String = "Enter password"
    Const T_New As String = "Password"
    Const T_Change As String = "Change Password"
    Const T_Verify As String = "Verify Password"

    '===============================USER ROUTINES===============
    Public Sub UserClassRemove()
    End Sub

    Public Sub UserClassPut()
    End Sub

    Public Sub UserClassGet()
    End Sub

    Public Sub Initialise(ByVal CallingForm As Form)
        Caller = CallingForm
    End Sub

    Public Function NewPass(ByVal User As String) As Boolean
        If AskPass(User, M_Pass, T_New) Then
            PutPass(User, Q_Answer)
            Return True
        Else
            MsgInfo("New user cannot be created without a password")
            Return False
        End If
    End Function

    Public Function ChangePass(ByVal User As String) As Boolean
        If Not PassOK(User) Then Return False
        If AskPass(User, M_NewP, T_Change) Then
            PutPass(User, Q_Answer)
            Return True
        Else
            MsgInfo("Password not changed")
            Return False
        End If
    End Function

    Public Function PassOK(ByVal User As String) As Boolean
        ' The Nobody user never gets a password stored by PutPass, so it passes without a prompt.
        If User = Nobody Then Return True
        GetPass(User)
        ' An empty decoded password is treated as damaged data, and the user is made to set a new
        ' one.
        If Passwd = "" Then Return Corrupt(User)
        ' Exit Function here returns the default False when the prompt is cancelled.
        If Not AskPass(User, M_Pass, T_Verify) Then Exit Function
        If Q_Answer = Passwd Then Return True
        MsgInfo("Wrong password")
        Return False
    End Function

    Private Function Corrupt(ByVal User As String) As Boolean
        MsgInfo("Your password has been corrupted, you will have to create another")
        If AskPass(User, M_NewP, T_New) Then
            PutPass(User, Q_Answer) : Return True
        End If
        MsgInfo("You cannot continue without a password") : Return False
    End Function

    Private Function AskPass(ByVal User As String, ByVal Mess As String, ByVal Title As String) As Boolean
        GetInput.Initialise(Caller, Mess, 12, Q_AlphaNum, True, Title)
        Launch_SubForm(Caller, GetInput)
        ' An empty answer from the input form counts as a cancelled prompt.
        If Q_Answer = "" Then Return False
        Return True
    End Function

    Private Sub GetPass(ByVal User As String)
        Passwd = CRYPT(C_INIgetSK(User, "Dat", ""))
        ' The admin user falls back to a built-in default until a password is saved.
        If User = AdminUser AndAlso Passwd = "" Then Passwd = "Admin"
    End Sub

    Private Sub PutPass(ByVal User As String, ByVal Passwd As String)
        If User = Nobody Then Exit Sub
        C_INIputSK(User, "Dat", CRYPT(Passwd))
    End Sub

    ''' <summary>
    ''' Each character becomes Chr(255 minus its code), so applying the function twice restores the
    ''' input: A (65) becomes code 190, and 190 turns back into 65.
    ''' </summary>
    Private Function Crypt(ByVal User) As String 'Processes both insertion & extraction
        Dim Result As String = ""
        For N As Short = 1 To Len(User)
            Result &= Chr(255 - Asc(Mid$(User, N, 1)))
        Next
        Return Result
    End Function

    Private Sub MsgInfo(ByVal Mess As String)
        MsgBox(Mess, MsgBoxStyle.Information, SecurityTitle)
    End Sub

    Public Sub UserListGet()
        ' The list is stored colon-terminated, such as "Ann:Bob:", which splits into Ann, Bob and
        ' an empty last item, hence the minus one; an empty setting gives zero users.
        NameList = Split(C_INIgetSK("Users", "List", ""), ":")
        NumberOfUsers = NameList.Length - 1
    End Sub

    Public Sub UserAdd(ByVal NewOne As String)
        Dim List As String
        List = C_INIgetSK("Users", "List", "")
        ' The name is appended without checking whether it is already listed.
        C_INIputSK("Users", "List", List & NewOne & ":")
        UserName = NewOne
    End Sub

    Public Sub LastUserGet()
        UserName = C_INIgetSK("Users", "Last", Nobody)
    End Sub

    Public Sub LastUserPut()
        If UserNone() Then Exit Sub
        C_INIputSK("Users", "Last", UserName)
    End Sub

    Public Sub UserRemove()
        Dim NewList As String = ""
        ' Relies on NameList and NumberOfUsers having been loaded by UserListGet; every entry
        ' equal to UserName is dropped.
        For N As Short = 0 To NumberOfUsers - 1
            If NameList(N) <> UserName Then NewList &= NameList(N) & ":"
        Next
        C_INIputSK("Users", "List", NewList)
        UserInfoZap()
    End Sub

    Public Function UserNoneMsg(Optional ByVal Message As String = "") As Boolean
        If UserName = Nobody Then MsgBox("User name is set to 'Nobody'." & vbCr _
            & "No information will be saved." & vbCr & Message, MsgBoxStyle.Exclamation, MsgBoxTitle & " Warning")
        Return (UserName = Nobody)
    End Function

    Public Function UserNone() As Boolean
        Return (UserName = Nobody)
    End Function

    Public Sub UserInfoPut()
        'See shared
        BallShared.UserClassInfoPut()
    End Sub

    Public Sub UserInfoGet()
        'See shared
        User.SoundGet()
        BallShared.UserClassInfoGet()
    End Sub

    Public Sub UserInfoZap()
        C_INIputSK(UserName, "¬", "¬")
        BallShared.UserClassRemove()
    End Sub

    Public Sub SoundOnOff_Flip(ByVal OnOff As Boolean)
        ' Stores the given value and saves it at once, rather than toggling the current flag.
        SoundFlag = OnOff : SoundPut()
    End Sub

    Public Sub SoundGet()
        C_INIputgetSK("get", UserName, "Sound", SoundFlag, "true")
    End Sub

    Private Sub SoundPut()
        C_INIputgetSK("put", UserName, "Sound", SoundFlag, "true")
    End Sub

    Public Sub AdminModeOff()
        AdminMode = False
    End Sub

    Public Function AdminModeOn() As Boolean
        ' Once verified, admin mode stays on without further prompts until AdminModeOff is called.
        If AdminMode Then Return True
        AdminMode = PassOK(AdminUser)
        Return AdminMode
    End Function

End Class
