' Holds the program's shared state (user, sound, debug and help settings) and small helpers used
' across the forms: string slicing and padding, remainder and random numbers, folder and file
' handling, subform placement, and the fatal exit C_Abort. C_ShowInfo finds a help block in the
' embedded Info resource by the header in InfoID and fills a ListBox with its lines, wrapped to a
' maximum width, using GetRec to step through the records. C_Abort shows a box titled with
' MsgBoxTitle and then ends the whole program, so a caller that reaches it never continues.
Option Explicit On
Option Strict Off
Module Common
    Public SoundFlag As Boolean
    Public Debugging As Boolean = False
    Public Debug1 As Boolean = False
    Public DebugCt As Int32 = 0


    Public NumberOfUsers As Int16
    Public NameList() As String
    Public User As New UserClass
    Public UserName As String
    Public Userscore As Int64
    Public Level As Int16
    Public Const Nobody As String = "Nobody"
    Public Const AdminUser As String = "Admin"
    Public Const DebugUser As String = "Vbug"
    Public Q_Answer As String

    Public Const Q_Numeric As Int16 = 1
    Public Const Q_Alpha As Int16 = 2
    Public Const Q_AlphaNum As Int16 = 3
    Public Const Q_Password As Int16 = 4

    Public UserSound As Boolean
    Public P As Integer

    Public InfoFile As String
    ''' <summary>
    ''' Bracketed like the headers in the Info resource; in C_ShowInfo, a record starting with '['
    ''' also marks where the previous block's text ends.
    ''' </summary>
    Public Const HelpAbout As String = "[About]"
    Public Const HelpRules As String = "[Rules]"
    ''' <summary>
    ''' Header that C_ShowInfo searches for, compared without regard to case.
    ''' </summary>
    Public InfoID As String

    Public Sub D_InfoDisplay(ByVal UserName As String, Optional ByVal Info As String = "")
        ' Only the debug user sees the paths and version; any other user returns at once.
        If UserName <> DebugUser Then Exit Sub
        MsgBox("MyINIfolder=" & INI_File & " vsn " & INIVersion & vbCr & _
        "DebugINI=" & DebugINI & vbCr & Info, MsgBoxStyle.Information, (MsgBoxTitle & " " & UserName))
    End Sub

    Public Sub Launch_SubForm(ByVal MainForm As Form, ByVal SubForm As Form)
        ' Shown modally, so this returns only after the subform closes; the form is then disposed
        ' and cannot be shown again.
        SubForm.ShowDialog()
        SubForm.Dispose()
    End Sub

    Public Sub LocateSubForm(ByVal MainForm As Form, ByRef SubForm As Form)
        ' A subform wider than the main form is aligned to its top-left corner; otherwise it is
        ' centred horizontally, e.g. main Left 100 and Width 800 with subform Width 400 give Left
        ' 100 + 400/2 = 300.
        If MainForm.Width < SubForm.Width Then ' Locate Form's top left corner at Form1 position 
            SubForm.Left = MainForm.Left
            SubForm.Top = MainForm.Top
        Else
            SubForm.Left = MainForm.Left + (MainForm.Width - SubForm.Width) / 2  'locate Form in center of main's width
            SubForm.Top = MainForm.Top 'really don't care about vertical positon
        End If
    End Sub



    Public Function Sright(ByVal Cstring As String, ByVal Num As Int16) As String
        'returns last part of string: Sright("abcdef",2)="ef"
        Sright = Mid(Cstring, Len(Cstring) - Num + 1)
    End Function
    Public Function Sleft(ByVal Cstring As String, ByVal Num As Int16) As String
        'returns first part of string: Sleft("abcdef",2)="ab"
        Sleft = Mid(Cstring, 1, Num)
    End Function
    Public Function C_remainder(ByVal Num As Integer, ByVal Denom As Integer) As Integer
        Dim ItsInt As Integer
        ' Int rounds down, so the result takes the sign of Denom: C_remainder(-7, 2) gives
        ' Int(-3.5) = -4 and -7 - (-8) = 1, where Mod would give -1.
        ItsInt = Int(Num / Denom)
        Return (Num - ItsInt * Denom)
    End Function

    Public Function C_Random(ByRef First As Int16, ByRef Last As Int16) As Int16
        'returns integer from First, thru Last
        Randomize()
        ' Rnd is at least 0 and below 1, so the product stays below Last-First+1 and Int yields
        ' First through Last; with 1 and 6, Rnd 0.99 gives Int(5.94)+1 = 6.
        Return Int((Last - First + 1) * Rnd()) + First 'any whole number between First and Last
    End Function

    Public Sub C_Create_Folder(ByVal NewFolder As String)
        If My.Computer.FileSystem.DirectoryExists(NewFolder) Then Exit Sub 'folder already exists
        ' Errors from CreateDirectory are caught here and turned into an abort carrying the
        ' system's message.
        On Error Resume Next
        My.Computer.FileSystem.CreateDirectory(NewFolder)
        If Err.Description <> "" Then Call C_Abort("Cannot create folder: " & Err.Description)
    End Sub

    Public Sub C_File_Delete(ByVal Location As String)
        'if file is present: Kill it.  IE DELETE!
        If C_FileExist(Location) Then My.Computer.FileSystem.DeleteFile(Location)
    End Sub

    Public Function C_FileExist(ByVal Location As String) As Boolean
        Return My.Computer.FileSystem.FileExists(Location)
    End Function

    Public Function C_N2S(ByRef Num) ' convert a number to an ASCII string
        ' The "0" format keeps no decimals, so 12.7 gives "13" and 42 gives "42".
        Return Format$(Num, "0")
    End Function

    ''' <summary>
    ''' The End statement stops the whole program once the box is closed, so code after a C_Abort
    ''' call never runs.
    ''' </summary>
    Public Sub C_Abort(ByVal Message As String)
        MsgBox(Message, MsgBoxStyle.Critical, MsgBoxTitle & " FATAL ERROR")
        End
    End Sub

    Public Sub Debug(ByVal Ref As String, ByVal Info As String)
        Debugging = False 'turn off debugging
        If Debugging = False Then Return
        DebugCt += 1
        Call C_INIputFSK(DebugINI, MsgBoxTitle, Str(DebugCt), Ref & ":" & Info)
        Call C_INIputFSK(DebugINI, MsgBoxTitle, Str(DebugCt + 1), "<<<<< END >>>>>")
    End Sub

    Public Function StrFixed_Rjustified(ByVal Info As String, ByVal Fixlen As Int16) As String
        ' Pads on the left, then keeps the rightmost Fixlen characters: ("ab", 5) gives "   ab",
        ' and longer text loses its left end, so ("12345", 3) gives "345".
        StrFixed_Rjustified = Sright(StrDup(Fixlen + 1, " ") & Info, Fixlen)
    End Function
    Public Function StrFixed_Ljustified(ByVal Info As String, ByVal Fixlen As Int16) As String
        ' Pads on the right, then cuts to Fixlen: ("ab", 4) gives "ab  " and ("abcdef", 4) gives
        ' "abcd".
        StrFixed_Ljustified = Mid(Info & StrDup(Fixlen, " "), 1, Fixlen)
    End Function

    Public Function C_ShowInfo(ByVal ListBox As ListBox, Optional ByVal MaxWidth As Int16 = 60) As String
        ' display the info on the screen
        Dim Rec As String
        Dim I As Int16

        'read first record:
        Dim Instructions() As String = Split(My.Resources.Info, vbCr) ' Read Resource file
        Dim RecNo As Int16 = 0
        ' Skips records until the one equal to InfoID; the record after it is returned to the
        ' caller rather than shown, and the displayed text starts with the one after that.
        Do
            Rec = GetRec(Instructions, RecNo)
        Loop Until LCase(Rec) = LCase(InfoID)
        Dim ReturnValue As String = GetRec(Instructions, RecNo)
        Rec = GetRec(Instructions, RecNo)



        Do 'for rest of info records until [ indicates end of info

            ' A leading '#' adds a blank line before the text; the jump to AddThis lands on the
            ' wrap loop's test, so a long '#' line is still wrapped.
            If Mid(Rec, 1, 1) = "#" Then
                ListBox.Items.Add(" ")
                Rec = Mid(Rec, 2)
                GoTo AddThis
            End If
            ' Breaks at the last space within MaxWidth+1 characters and drops that space: with
            ' MaxWidth 10, "hello world again" gives "hello", then "world", then "again".
            Do While Len(Rec) > MaxWidth
                For I = MaxWidth + 1 To 1 Step -1 'find space
                    If Mid(Rec, I, 1) = " " Then
                        ListBox.Items.Add(Mid(Rec, 1, I - 1))
                        Rec = Mid(Rec, I + 1)
                        Exit For
                    End If
                Next
                ' No space: the first MaxWidth characters make a line of their own.
                If I = 0 Then ListBox.Items.Add(Mid(Rec, 1, MaxWidth)) : Rec = Mid(Rec, MaxWidth + 1)
AddThis:
            Loop 'until there is no rec > MaxWidth wide
            If Len(Rec) > 0 Then ListBox.Items.Add(Rec)
            Rec = GetRec(Instructions, RecNo)
        Loop Until Mid(Rec, 1, 1) = "["

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Returns '[' once RecNo passes the last record, the same mark a header starts with, so
    ''' callers' loops stop at the end of the data; otherwise it returns the record and advances
    ''' RecNo.
    ''' </summary>
    Private Function GetRec(ByVal RecordArray As Array, ByRef RecNo As Int16) As Object
        Dim Rec As String
        If RecNo = RecordArray.Length Then Return "["
        Rec = RecordArray(RecNo)
        RecNo += 1 ' move to next record
        If Asc(Rec) = 10 Then
            Return Mid(Rec, 2)
        End If
        Return Rec
    End Function

End Module 'Common
