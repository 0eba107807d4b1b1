<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the game as the program does, and answers the dialogs that it opens.
''' </summary>
Module TestGame
    Private ReadOnly Answers As New Queue(Of String)
    Private WithEvents Ticker As Timer

    ''' <summary>
    ''' The main form, loaded as the program loads it, then playing for Tester on a new INI file.
    ''' </summary>
    Public Function Started() As Frm_Game
        Dim Game As Frm_Game = Global.BallShooter.My.MyProject.Forms.Frm_Game
        If Not Game.Visible Then Game.Show()
        Game.Timer_Moves.Enabled = False
        NoOfFixedHits = 0 : NoOfNonFixHits = 0
        INI_File = IO.Path.GetTempFileName()
        UserName = "Tester"
        Return Game
    End Function

    ''' <summary>
    ''' Queues answers to the dialogs to come, in order: the text for GetInput, or the button of a
    ''' message box ("OK", "Yes"). Nothing, or no answer left, cancels the dialog.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray Texts() As String)
        For Each Text As String In Texts
            Answers.Enqueue(Text)
        Next
        If Ticker IsNot Nothing Then Ticker.Dispose()
        Ticker = New Timer With {.Interval = 50}
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each Dialog As Form In Application.OpenForms
            If Not (Dialog.Modal AndAlso Dialog.Visible) Then Continue For
            Dim Text As String = If(Answers.Count > 0, Answers.Dequeue(), Nothing)
            Dim Input As GetInput = TryCast(Dialog, GetInput)
            If Text Is Nothing Then
                Dialog.DialogResult = DialogResult.Cancel
            ElseIf Input IsNot Nothing Then
                Input.Txt_Answer.Text = Text
                Input.But_OK.PerformClick()
            Else
                Dialog.DialogResult = CType([Enum].Parse(GetType(DialogResult), Text), DialogResult)
            End If
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' Raises a control's event through its protected On method, as the user's click does.
    ''' </summary>
    Public Sub Raise(ByVal Target As Control, ByVal OnEvent As String, ByVal Args As EventArgs)
        GetType(Control).GetMethod(OnEvent, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Target, New Object() {Args})
    End Sub

    ''' <summary>
    ''' Lets the form's timers run while the condition holds, for at most ten seconds.
    ''' </summary>
    Public Sub RunWhile(ByVal Condition As Func(Of Boolean))
        Dim Deadline As Date = Now.AddSeconds(10)
        Do While Condition() AndAlso Now < Deadline
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>
    ''' Stores Tester's unfinished game as Game_Save lays it out: every cell empty ("90") but those
    ''' given as "row,column,arrow and colour code".
    ''' </summary>
    Public Sub StoreBoard(ByVal Score As Long, ByVal ParamArray Cells() As String)
        Dim Board(15, 15) As String
        For Each Cell As String In Cells
            Dim Part() As String = Split(Cell, ",")
            Board(CInt(Part(0)), CInt(Part(1))) = Part(2)
        Next
        For R As Integer = 0 To 15
            Dim Row As String = ""
            For C As Integer = 0 To 15
                Row &= If(Board(R, C), "90") & ":"
            Next
            BallINI.Game_Store_Put(Format(R, "00"), Row)
        Next
        Userscore = Score
        Level = 1
        BallINI.Game_Save_Numbers(False)
    End Sub

    ''' <summary>
    ''' The arrow and colour code of a cell of the stored game.
    ''' </summary>
    Public Function StoredCell(ByVal Row As Integer, ByVal Column As Integer) As String
        Return Split(BallINI.Game_Store_Get(Format(Row, "00"), ""), ":")(Column)
    End Function
End Module
