Public Class Frm_Help

    Private FormParent As Form
    Private Sub Frm_Help_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocateSubForm(FormParent, Me)
        Me.Text = MsgBoxTitle + ": " + ShowInfo(ListBox1, 70)
        Me.Lab.Text = Me.Text
    End Sub

    ''' <summary>
    ''' Call before showing; Load uses FormParent to place the window.
    ''' </summary>
    Public Sub Caller(ByVal Calling_Form As Form)
        FormParent = Calling_Form
    End Sub

    Private Sub But_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Exit.Click
        Me.Close()
    End Sub

    Public Function ShowInfo(ByVal ListBox As ListBox, ByVal MaxWidth As Int16) As String

        Dim RecArray() As String, Record As String
        Dim Ctx, RecNo As Int16
        'Extract info held in Resources 
        RecArray = Split(My.Resources.Info, vbCr)
        RecNo = 0
        Record = GetRec(RecArray, RecNo)
        ' The header match ignores case, and the line after the header is the title.
        While LCase(Record) <> LCase(Common.InfoID)
            Record = GetRec(RecArray, RecNo)
        End While
        Dim Title As String = GetRec(RecArray, RecNo)
        Record = GetRec(RecArray, RecNo)
        Do 'Get lines of text until "[" -> end of Selected record
            If Mid(Record, 1, 1) = "#" Then
                ListBox.Items.Add(" ") 'Blank line
                Record = Mid(Record, 2) 'skip the "#"
            End If
            While Len(Record) > MaxWidth
                ' Breaks at the last space within MaxWidth+1 characters and drops it: with
                ' MaxWidth 70 and a space at 65, 64 characters are added and the rest starts at
                ' 66.
                For Ctx = (MaxWidth + 1) To 1 Step -1 'find space near last character acceptable
                    If Mid(Record, Ctx, 1) = " " Then 'Find last space within MaxWidth chars
                        ListBox.Items.Add(Mid(Record, 1, Ctx - 1))
                        Record = Mid(Record, Ctx + 1)
                        Exit For
                    End If
                Next Ctx
                ' No space: the first MaxWidth characters make a line of their own.
                If Ctx = 0 Then ListBox.Items.Add(Mid(Record, 1, MaxWidth)) : Record = Mid(Record, MaxWidth + 1)
            End While
            If Len(Record) > 0 Then ListBox.Items.Add(Record)
            Record = GetRec(RecArray, RecNo)
        Loop While Mid(Record, 1, 1) <> "["
        Return Title
    End Function


    Private Function GetRec(ByVal RecordArray As Array, ByRef RecNo As Int16) As Object
        Dim Record As String
        ' Past the end, "[" is returned so the section loop stops.
        If RecNo = RecordArray.Length Then Return "[" '[ indicates end of section required
        Record = RecordArray(RecNo)
        RecNo = RecNo + 1
        ' Splitting on CR leaves each LF at the front of the next line.
        If Asc(Record) = 10 Then Return Mid(Record, 2) 'LF can get stuck to front of records
        Return Record
    End Function

End Class
