' Keeps the program's settings in INI files under a folder at the root of the startup drive. It
' wraps GetINI and PutINI so callers can read and write a key by file, section and key, or fall
' back to the shared INI_File and INI_Sect. C_CreateMyINIfolder must run first, after MsgBoxTitle
' is set, because it builds the paths MyLocINI, DebugINI and INI_File that the other methods read.
' Every read goes through C_INIgetFSK, and '¬' serves as a marker: on write it becomes Nothing,
' and as a read default it turns a missing key into a fatal C_Abort.
Option Explicit On
Option Strict Off
Module C_ShortINI


    ''' <summary>
    ''' Section used by C_INIputgetK, C_INIputK and C_INIgetK, which take no section argument;
    ''' C_INIputK aborts when it is empty.
    ''' </summary>
    Public INI_Sect As String
    ''' <summary>
    ''' Also names the main INI file, as MsgBoxTitle &amp; ".ini", and titles every abort box.
    ''' </summary>
    Public MsgBoxTitle As String

    ''' <summary>
    ''' Untyped, so an Object: holds the last value returned by GetINI or PutINI, and C_INIgetFSK
    ''' reads it back as the count of characters read.
    ''' </summary>
    Private OK

    Public DebugINI As String
    Private MyLocINI As String
    Public INI_File As String

    ' GetINI and PutINI, which stood here as kernel32 Declares, are in stubs/PrivateProfile.vb.


    Public MyINIfolder As String = ""
    Public Sub C_CreateMyINIfolder()
        ' The folder sits at the startup drive's root: Mid keeps three characters, so
        ' D:\Games\Balls gives D:\Zenvodor.INI.
        MyINIfolder = Mid(Application.StartupPath, 1, 3) & "Zenvodor.INI"

        C_Create_Folder(MyINIfolder)
        MyINIfolder &= "\"
        MyLocINI = MyINIfolder & "FormLocation.INI"
        DebugINI = MyINIfolder & "##debug.ini"

        ' Depends on MsgBoxTitle, so that must be assigned before this sub runs; the test write
        ' below goes to this file.
        INI_File = MyINIfolder & MsgBoxTitle & ".ini"


        ' The current time as text is unlikely to be in the file already, so reading it back shows
        ' that this write reached INI_File.
        Dim D As String = Now
        C_INIputSK("test", "test", D)

        'verify its write
        If C_INIgetSK("test", "test", "") <> D Then
            C_Abort("Cannot write to " & INI_File)
        End If

        ' A stored version that differs from INIVersion (when absent, the default "0" is compared)
        ' discards the whole file, including the test key just written, and starts a new one
        ' holding only the new version.
        If C_INIgetSK("Main", "INI vsn", "0") <> INIVersion Then
            Call C_File_Delete(INI_File)  '.ini is not compatible
            'write new ini vsn
            Call C_INIputSK("Main", "INI vsn", INIVersion)
        End If

    End Sub

    Public Sub C_INIgetFormPosn(ByRef FormAd As Form, ByRef FormID As String)
        ' Positions are stored in MyLocINI as "X Y" under the form's ID; a form never saved gets
        ' the default "200 200".
        Dim Parts() As String = Split(C_INIgetFSK(MyLocINI, "Form Position", FormID, "200 200"), " ")
        ' Any value that does not split into exactly two parts, such as "200" or "10 20 30", falls
        ' back to 200,200 instead of indexing past the array.
        If Parts.Length <> 2 Then
            FormAd.SetDesktopLocation(200, 200)
            Return
        End If
        FormAd.SetDesktopLocation(CInt(Parts(0)), CInt(Parts(1)))
    End Sub
    Public Sub C_INIputFormPosn(ByRef FormAd As Form, ByRef FormID As String)
        ' Writes the same "X Y" format that C_INIgetFormPosn splits, e.g. Location (340, 120) is
        ' stored as "340 120".
        PutINI("Form Position", FormID, FormAd.Location.X & " " & FormAd.Location.Y, MyLocINI)
    End Sub

    ''' <summary>
    ''' Data is ByRef, so one call site can both save and load: "put" writes Data, "get" overwrites
    ''' it with the stored value or DefaultVal, and any other word aborts.
    ''' </summary>
    Public Sub C_INIputgetK(ByVal PutGet As String, ByVal Key As String, ByRef Data As String, Optional ByVal DefaultVal As String = "")
        Select Case PutGet
            Case "put" : Call C_INIputFSK(INI_File, INI_Sect, Key, Data)
            Case "get" : Data = C_INIgetFSK(INI_File, INI_Sect, Key, DefaultVal)
            Case Else : C_Abort("INIputgetK needs 'get','put'. Got " & PutGet)
        End Select
    End Sub
    Public Sub C_INIputgetSK(ByVal PutGet As String, ByVal Sect As String, ByVal Key As String, ByRef Data As String, Optional ByVal DefaultVal As String = "")
        Select Case PutGet
            Case "put" : C_INIputSK(Sect, Key, Data)
            Case "get" : Data = C_INIgetSK(Sect, Key, DefaultVal)
            Case Else : C_Abort("INIputgetSK needs 'get','put'. Got " & PutGet)
        End Select

    End Sub
    Public Sub C_INIputgetFSK(ByVal PutGet As String, ByVal INIfile As String, ByVal Sect As String, ByVal Key As String, ByRef Data As String, Optional ByVal DefaultVal As String = "")
        Select Case PutGet
            Case "put" : C_INIputFSK(INIfile, Sect, Key, Data)
            Case "get"
                Data = C_INIgetFSK(INIfile, Sect, Key, DefaultVal)
            Case Else : C_Abort("INIputgetFSK needs 'get','put'. Got " & PutGet)

        End Select
    End Sub

    ''' <summary>
    ''' Writes to INI_File under INI_Sect; it aborts when either of them or Key is empty, since
    ''' ErrNothing never returns.
    ''' </summary>
    Public Sub C_INIputK(ByRef Key As String, ByVal Data As String)
        If (INI_File = vbNullString) Or
            (INI_Sect = vbNullString) Or
            (Key = vbNullString) Then
            ErrNothing("C_INIputSK", INI_File, INI_Sect, Key)
        End If
        ' '¬' becomes Nothing before PutINI, so a caller can pass a null key or value; Key is
        ' ByRef, so the caller's variable becomes Nothing too.
        If Key = "¬" Then Key = Nothing
        If Data = "¬" Then Data = Nothing
        OK = PutINI(INI_Sect, Key, Data, INI_File)
    End Sub
    Public Sub C_INIputSK(ByRef Sect As String, ByRef Key As String, ByVal Data As String)
        ' Write 'key' into INI's 'section'. 
        If (INI_File = vbNullString) Or
            (Sect = vbNullString) Or
            (Key = vbNullString) Then
            ErrNothing("C_INIputSK", INI_File, Sect, Key)
        End If

        If Key = "¬" Then Key = Nothing
        If Data = "¬" Then Data = Nothing

        OK = PutINI(Sect, Key, Data, INI_File)
    End Sub
    Public Sub C_INIputFSK(ByRef INIfile As String, ByRef Sect As String, ByRef Key As String, ByVal Data As String)
        ' Write 'key' into INI's 'section'. 
        If (INIfile = Nothing) Or
            (Sect = vbNullString) Or
            (Key = vbNullString) Then
            ErrNothing("C_INIputSK", INIfile, Sect, Key)
        End If

        If Key = "¬" Then Key = Nothing
        If Data = "¬" Then Data = Nothing

        OK = PutINI(Sect, Key, Data, INIfile)
    End Sub

    ''' <summary>
    ''' Builds the abort message; each empty argument is shown as "nothing" so the message tells
    ''' which one was missing, and C_Abort then ends the program.
    ''' </summary>
    Private Sub ErrNothing(ByVal SubName As String, ByRef INIfile As String, ByRef Sect As String, ByRef Key As String)
        If (INIfile = Nothing) Then
            INIfile = "nothing"
        End If
        If (Sect = vbNullString) Then
            Sect = "nothing"
        End If
        If (Key = vbNullString) Then
            Key = "nothing"
        End If

        C_Abort(SubName & " param error: INI=" & INIfile & ", Sect=" & Sect & ", Key=" & Key)
    End Sub

    Public Function C_INIgetK(ByRef Key As String, ByRef DefaultValue As String) As String
        Return C_INIgetFSK(INI_File, INI_Sect, Key, DefaultValue)
    End Function
    Public Function C_INIgetSK(ByRef Sect As String, ByRef Key As String, ByRef DefaultValue As String) As String
        ' Return 'key' from INI's 'section' (=DefaultValue if not found). 
        Return C_INIgetFSK(INI_File, Sect, Key, DefaultValue)
    End Function
    Public Function C_INIgetFSK(ByRef INIfile As String, ByRef Sect As String, ByRef Key As String, _
            ByRef DefaultValue As String) As String
        ' Return 'key' from INI's 'section' (=DefaultValue if not found). 
        Dim Data As String
        ' GetINI fills this space-padded buffer in place; its return value is taken as the number
        ' of characters filled, and Left keeps only those.
        Data = StrDup(512, " ")
        OK = GetINI(Sect, Key, DefaultValue, Data, 256, INIfile)
        Dim RTN As String
        RTN = Left(Data, OK)
        ' An empty result is replaced by DefaultValue, so a key stored with an empty value reads
        ' the same as a missing one.
        If RTN = "" Then
            RTN = DefaultValue
        End If
        ' Passing '¬' as DefaultValue makes a key mandatory: if key Speed is absent, RTN becomes
        ' '¬' and the program aborts, naming the file, section and key.
        If RTN = "¬" Then 'missing key
            C_Abort("Error in parameter file '" & INIfile & "' :" & vbCr & _
                    "Section '" & Sect & "', key '" & Key & "' missing.")
        End If
        Return (RTN)
    End Function


End Module
