''' <summary>
''' Holds a 16 by 16 board of Block references and runs one puzzle game on it. Cells 3 to 12 form
''' the playing area, and rows or columns 2 and 13 form a ring of launcher cells whose arrows push
''' blocks inward. LaunchableBlocks arms launchers. LaunchOK and MovesPending move blocks, and
''' BlocksToZap finds and marks same-colored groups of three or more. Moves and zaps only record
''' work in RePaints, and DrawUpdate later paints it, physically removing zapped blocks.
''' StoreTheUndoInfo and RestoreUndo keep up to two board snapshots, with scores, in a two-slot
''' rotation counted by BakNo.
''' </summary>
Public Class Grid
    ''' <summary>
    ''' Set by Launch1 inside LaunchOK and read by Launch2, so the trailing cells shift only when
    ''' the launcher block actually moved.
    ''' </summary>
    Private MeMove As Boolean
    Private matrix(15, 15) As Block
    Private BakMatrix1(15, 15) As Block
    Private BakMatrix2(15, 15) As Block
    ''' <summary>
    ''' Pending paint work per cell, set by the move, launch and zap routines and consumed and reset
    ''' to RepaintNone by DrawUpdate.
    ''' </summary>
    Dim RePaints(15, 15) As Short
    ' 0=nothing, 1=erase, 2=draw block, 6=fixblock with bullsyee

    Dim ColorRepeat As Short
    Dim PrevColor As Color

    Dim CheckedR(4) As Short, CheckedC(4) As Short, CheckedNo As Short
    ''' <summary>
    ''' State shared by the recursive flood fill: FocalColor is the color being matched, GroupSize
    ''' counts marked cells, and GotSome is the result of LaunchableBlocks.
    ''' </summary>
    Dim GotSome As Boolean, GroupSize As Short, FocalColor As Color


    Public Sub StoreTheUndoInfo()
        Dim r As Short, c As Short
        ' With both slots full (BakNo 2), the older snapshot in slot 1 is dropped, slot 2 moves
        ' into slot 1, and the current board is then written to slot 2.
        If BakNo > 1 Then
            BakScore1 = BakScore2
            BonusBak1 = BonusBak2
            For r = 0 To 15
                For c = 0 To 15
                    BakMatrix1(r, c) = BakMatrix2(r, c)
                    BakMatrixArrows1(r, c) = BakMatrixArrows2(r, c)
                Next c
            Next r
        End If

        ' BakNo 0 fills slot 1; BakNo 1 or 2 fills slot 2, so after two or more stores slot 2
        ' always holds the newest state.
        If BakNo = 0 Then
            BakScore1 = Userscore
            BonusBak1 = Bonus
        Else
            BakScore2 = Userscore
            BonusBak2 = Bonus
        End If

        For r = 0 To 15
            For c = 0 To 15
                If BakNo = 0 Then
                    BakMatrix1(r, c) = matrix(r, c)
                    BakMatrixArrows1(r, c) = MatrixArrows(r, c)
                Else
                    BakMatrix2(r, c) = matrix(r, c)
                    BakMatrixArrows2(r, c) = MatrixArrows(r, c)
                End If
            Next c
        Next r
        BakNo += 1
        ' Caps the count at 2, so at most two undo steps are available.
        If BakNo > 2 Then BakNo = 2
        BallShared.UndoOnOff()
    End Sub

    Public Sub RestoreUndo()
        Sound("launch")
        Dim R As Short, C As Short
        For R = 0 To 15
            For C = 0 To 15
                ' Restores the newest snapshot: slot 1 when only one is stored, otherwise slot 2.
                ' Decrementing BakNo then makes slot 1 the next one restored.
                If BakNo = 1 Then
                    matrix(R, C) = BakMatrix1(R, C)
                    MatrixArrows(R, C) = BakMatrixArrows1(R, C)
                Else
                    matrix(R, C) = BakMatrix2(R, C)
                    MatrixArrows(R, C) = BakMatrixArrows2(R, C)
                End If
            Next C
        Next R

        If BakNo = 1 Then
            Userscore = BakScore1
            Bonus = BonusBak1
        Else
            Userscore = BakScore2
            Bonus = BonusBak2
        End If
        BakNo -= 1
        BallShared.UndoOnOff()
    End Sub

    Public Sub CreateBlockStrip(ByVal RowStart As Integer, ByVal Rows As Integer, ByVal ColStart As Integer, ByVal Cols As Integer)

        Dim Row As Short, Column As Short   'Start scanning at this point
        ' Fills a Rows by Cols rectangle from (RowStart, ColStart) with random-colored blocks that
        ' carry no arrow.
        For Row = RowStart To RowStart + Rows - 1
            For Column = ColStart To ColStart + Cols - 1
                CreateBlock(Row, Column)
                MatrixArrows(Row, Column) = ArrowNone
            Next Column
        Next Row
    End Sub

    ''' <summary>
    ''' Gives the cell the ArrowF fixed marker and picks a color that does not immediately form a
    ''' zappable group. For example, if two same-colored neighbors are already connected, the first
    ''' pick makes GroupSize 3 and forces a new color.
    ''' </summary>
    Public Sub CreateFixBlockRndColor(ByVal RowN, ByVal ColN)
        FocalColor = RandomColor()
        matrix(RowN, ColN) = New Block(New Color() {FocalColor})
        Do
            GroupSize = 0
            FindSameNeighbors(RowN, ColN)
            If GroupSize > 2 Then
                FocalColor = RandomColor()
                matrix(RowN, ColN).Color = FocalColor
            End If
            ' The flood fill leaves MarkedForDeletion set on every visited block, so the marks
            ' must be cleared before the next try or before BlocksToZap runs.
            ClearMarkedForDeletion()
        Loop While GroupSize >= 3
        matrix(RowN, ColN).Color = FocalColor
        RePaints(RowN, ColN) = RepaintNew
        MatrixArrows(RowN, ColN) = ArrowF
    End Sub


    Public Sub CreateBlock(ByVal RowN, ByVal ColN)
        matrix(RowN, ColN) = New Block(New Color() {RandomColor()})
        RePaints(RowN, ColN) = RepaintNew
    End Sub
    Private Function RandomColor() As Color
        ' Picks one of the first colors of the shared Colors table, as the index range returned by
        ' C_Random allows.
        Return Colors(C_Random(0, 4))
    End Function

    ''' <summary>
    ''' Unlike CreateBlock, these setters leave RePaints and MatrixArrows untouched, so the caller
    ''' must arrange any redraw.
    ''' </summary>
    Public Sub CreateFixBlockSkillColor(ByVal RowN As Short, ByVal ColN As Short, ByVal Color As Color)
        matrix(RowN, ColN) = New Block(New Color() {Color})
    End Sub

    Public Sub CreateFixBlockFixColor(ByVal RowN As Short, ByVal ColN As Short, ByVal ColorNo As Short)
        matrix(RowN, ColN) = New Block(New Color() {Colors(ColorNo)})
    End Sub

    Public Sub CreateSetBlock(ByVal RowN As Short, ByVal ColN As Short, ByVal arrow As Short, ByVal Ncolor As Color) 'used in levelstart
        matrix(RowN, ColN) = New Block(New Color() {Ncolor})
        MatrixArrows(RowN, ColN) = arrow
    End Sub

    ''' <summary>
    ''' Empties every cell, including the launcher ring, and removes all arrows, but it does not
    ''' reset RePaints.
    ''' </summary>
    Public Sub KillAll()
        Dim R, C As Short
        For R = 0 To 15
            For C = 0 To 15
                matrix(R, C) = Nothing
                MatrixArrows(R, C) = ArrowNone
            Next C
        Next R
    End Sub

    ''' <summary>
    ''' Acts on the launcher at the shared Row and Column. If the cell ahead is free, the launcher
    ''' block steps in, the two cells behind it shift forward, and a fresh block appears two cells
    ''' back. For example, ArrowR at (5,2) moves to (5,3), (5,1) goes to (5,2), (5,0) goes to (5,1),
    ''' and a new block is made at (5,0).
    ''' </summary>
    Public Function LaunchOK() As Boolean
        Select Case MatrixArrows(Row, Column)
            Case ArrowR
                MeMove = Launch1(Row, Column, Row, Column + 1)
                Launch2(Row, Column - 1, Row, Column)
                Launch2(Row, Column - 2, Row, Column - 1)
                If MeMove Then CreateBlock(Row, Column - 2)
            Case ArrowL
                MeMove = Launch1(Row, Column, Row, Column - 1)
                Launch2(Row, Column + 1, Row, Column)
                Launch2(Row, Column + 2, Row, Column + 1)
                If MeMove Then CreateBlock(Row, Column + 2)

            Case ArrowU
                MeMove = Launch1(Row, Column, Row - 1, Column)
                Launch2(Row + 1, Column, Row, Column)
                Launch2(Row + 2, Column, Row + 1, Column)
                If MeMove Then CreateBlock(Row + 2, Column)

            Case ArrowD
                MeMove = Launch1(Row, Column, Row + 1, Column)
                Launch2(Row - 1, Column, Row, Column)
                Launch2(Row - 2, Column, Row - 1, Column)
                If MeMove Then CreateBlock(Row - 2, Column)
            ' A cell without a directional arrow cannot launch, so the result is False.
            Case Else
                MeMove = False
        End Select
        Return MeMove
    End Function

    Private Function Launch1(ByVal Row As Short, ByVal Column As Short, ByVal NewRow As Short, ByVal NewColumn As Short) As Boolean
        ' Refuses the move when the target cell is occupied. LaunchOK then skips both Launch2
        ' shifts and the new block.
        If matrix(NewRow, NewColumn) IsNot Nothing Then Return False
        ' The launcher's arrow travels with its block, so MovesPending keeps pushing it on later
        ' steps.
        matrix(NewRow, NewColumn) = matrix(Row, Column)
        MatrixArrows(NewRow, NewColumn) = MatrixArrows(Row, Column)
        RePaints(NewRow, NewColumn) = RepaintNew
        Return True

    End Function

    ''' <summary>
    ''' Shifts a feeder block one cell forward without copying its arrow. The move is skipped when
    ''' Launch1 failed.
    ''' </summary>
    Private Sub Launch2(ByVal Row As Short, ByVal Column As Short, ByVal NewRow As Short, ByVal NewColumn As Short)
        If Not MeMove Then Exit Sub
        matrix(NewRow, NewColumn) = matrix(Row, Column)
        RePaints(NewRow, NewColumn) = RepaintNew
    End Sub

    ''' <summary>
    ''' Disarms all four launcher sides, covering ring positions 3 to 12 on each side, and queues
    ''' them for repainting.
    ''' </summary>
    Public Sub StopLaunches()
        Dim RC As Short
        For RC = 3 To 12
            StopLaunches1(RC, 2)
        Next RC
        For RC = 3 To 12
            StopLaunches1(RC, 13)
        Next RC
        For RC = 3 To 12
            StopLaunches1(13, RC)
        Next RC
        For RC = 3 To 12
            StopLaunches1(2, RC)
        Next RC
    End Sub

    Private Sub StopLaunches1(ByVal R As Short, ByVal C As Short)
        MatrixArrows(R, C) = ArrowNone
        RePaints(R, C) = RepaintNew
    End Sub

    ''' <summary>
    ''' For every occupied playing cell, arms the launcher at the start of its row or column when
    ''' the playing cell next to that launcher is empty. For example, a block in row 5 with (5,3)
    ''' empty sets ArrowR at (5,2). It returns True if any launcher was armed.
    ''' </summary>
    Public Function LaunchableBlocks() As Boolean
        GotSome = False
        Dim r, c As Short
        For r = 3 To 12
            For c = 3 To 12
                If matrix(r, c) IsNot Nothing Then
                    If matrix(r, 3) Is Nothing Then MatrixArrows(r, 2) = ArrowR : RePaints(r, 2) = RepaintNew : GotSome = True
                    If matrix(r, 12) Is Nothing Then MatrixArrows(r, 13) = ArrowL : RePaints(r, 13) = RepaintNew : GotSome = True
                    If matrix(3, c) Is Nothing Then MatrixArrows(2, c) = ArrowD : RePaints(2, c) = RepaintNew : GotSome = True
                    If matrix(12, c) Is Nothing Then MatrixArrows(13, c) = ArrowU : RePaints(13, c) = RepaintNew : GotSome = True
                End If
            Next c
        Next r
        Return GotSome
    End Function

    ''' <summary>
    ''' Zaps at most one group per call, the first group of three or more found in row-major order.
    ''' Callers repeat the call until it returns False.
    ''' </summary>
    Public Function BlocksToZap() As Boolean
        Dim Row As Short, Column As Short
        For Row = 3 To 12
            For Column = 3 To 12
                If matrix(Row, Column) IsNot Nothing Then
                    FocalColor = matrix(Row, Column).Color
                    GroupSize = 0
                    FindSameNeighbors(Row, Column)
                    ' A small group still has its cells marked, so the marks are cleared before
                    ' the next seed cell is examined.
                    If GroupSize < 3 Then
                        ClearMarkedForDeletion()
                    Else
                        ZapDeletions()
                        Return True
                    End If
                End If
            Next Column
        Next Row
        Return False
    End Function
    ''' <summary>
    ''' Recursive four-way flood fill. MarkedForDeletion serves as the visited flag, so each block
    ''' is counted once. The ActiveBlock test comes first, so the fill never leaves rows and columns
    ''' 3 to 12, and the array is never indexed out of range.
    ''' </summary>
    Private Sub FindSameNeighbors(ByVal RowN As Integer, ByVal ColumnN As Integer)
        If Not ActiveBlock(RowN, ColumnN) Then Exit Sub
        If matrix(RowN, ColumnN) Is Nothing Then Exit Sub
        If Not matrix(RowN, ColumnN).Color.Equals(FocalColor) Then Exit Sub
        If matrix(RowN, ColumnN).MarkedForDeletion Then Exit Sub

        matrix(RowN, ColumnN).MarkedForDeletion = True
        GroupSize += 1


        FindSameNeighbors(RowN + 1, ColumnN)
        FindSameNeighbors(RowN - 1, ColumnN)
        FindSameNeighbors(RowN, ColumnN - 1)
        FindSameNeighbors(RowN, ColumnN + 1)

    End Sub

    ''' <summary>
    ''' Only queues each marked block for erasure through RepaintZap. DrawUpdate later removes the
    ''' block and its arrow.
    ''' </summary>
    Private Sub ZapDeletions()
        Dim Row As Short, Column As Short
        For Row = 3 To 12
            For Column = 3 To 12
                If matrix(Row, Column) IsNot Nothing Then
                    If matrix(Row, Column).MarkedForDeletion Then
                        matrix(Row, Column).MarkedForDeletion = False
                        RePaints(Row, Column) = RepaintZap
                        If MatrixArrows(Row, Column) = ArrowF Then
                            ' NoOfFixedHits and NoOfNonFixHits are never reset in this class, so
                            ' they keep accumulating across zaps.
                            NoOfFixedHits += 1
                        Else
                            NoOfNonFixHits += 1
                        End If
                    End If
                End If
            Next Column
        Next Row
        ' Plays one sound per zap, and the fixed-block sound takes priority over the normal one.
        If NoOfFixedHits > 0 Then
            Sound("fixbang")
        Else
            If NoOfNonFixHits > 0 Then Sound("bang")
        End If
    End Sub

    Private Sub ClearMarkedForDeletion()
        Dim Row As Short, Column As Short
        For Row = 3 To 12
            For Column = 3 To 12
                If matrix(Row, Column) IsNot Nothing Then
                    matrix(Row, Column).MarkedForDeletion = False
                End If
            Next Column
        Next Row

    End Sub

    ''' <summary>
    ''' Advances every arrowed block in the playing area by one cell. Targets are collected in
    ''' TempMatrix so that each cell is claimed only once per step. It returns True if anything
    ''' moved.
    ''' </summary>
    Public Function MovesPending()
        Dim TempArrows(15, 15) As Short, Arrow As Short
        Dim TempMatrix(15, 15) As Block, Hit As Boolean
        Dim SomeMoreGoingOn As Boolean
        Dim Row As Short, Column As Short   'Start scanning at this point
        Dim NewRow As Short, NewColumn As Short
        SomeMoreGoingOn = False
        For Row = 3 To 12
            For Column = 3 To 12
                Arrow = MatrixArrows(Row, Column)
                Select Case Arrow
                    Case ArrowR     'RIGHT
                        NewRow = Row
                        NewColumn = Column + 1
                        Hit = True
                    Case ArrowL     'LEFT
                        NewRow = Row
                        NewColumn = Column - 1
                        Hit = True
                    Case ArrowU     'UP
                        NewRow = Row - 1
                        NewColumn = Column
                        Hit = True
                    Case ArrowD     'DOWN
                        NewRow = Row + 1
                        NewColumn = Column
                        Hit = True
                    Case Else
                        Hit = False
                End Select
                ' A target is taken only if no block claimed it this step and it is either empty
                ' on the current board or a launcher ring cell. Cells vacated in this same step
                ' still count as occupied.
                If Hit AndAlso TempMatrix(NewRow, NewColumn) Is Nothing And (matrix(NewRow, NewColumn) Is Nothing Or LaunchBlock(NewRow, NewColumn)) Then
                    Hit = False
                    TempMatrix(NewRow, NewColumn) = matrix(Row, Column)
                    ' The old cell is queued as a zap, so DrawUpdate erases the block left behind
                    ' there and clears its arrow.
                    RePaints(Row, Column) = RepaintZap
                    TempArrows(NewRow, NewColumn) = Arrow
                    RePaints(NewRow, NewColumn) = RepaintNew
                    SomeMoreGoingOn = True
                    Common.Debug("MovesPending", "Old" & Str(Row) & Str(Column) & " new" & Str(NewRow) & Str(NewColumn))
                End If
            Next Column
        Next Row

        If SomeMoreGoingOn Then
            For NewRow = 2 To 13
                For NewColumn = 2 To 13
                    Arrow = TempArrows(NewRow, NewColumn)
                    ' Only cells whose arrow code is non-zero are committed. The scan covers the
                    ' ring (2 to 13) because a block may move onto a launcher cell.
                    If Arrow Then
                        MatrixArrows(NewRow, NewColumn) = Arrow
                        matrix(NewRow, NewColumn) = TempMatrix(NewRow, NewColumn)
                        Sound("move")
                    End If
                Next NewColumn
            Next NewRow
        End If
        Return SomeMoreGoingOn
    End Function


    ''' <summary>
    ''' Fills the top-left nrows by ncols cells with three-color blocks. The array is fixed at 16 by
    ''' 16, so larger sizes would index out of range.
    ''' </summary>
    Public Sub New(ByVal nrows As Integer, ByVal ncols As Integer)
        Dim r, c As Integer

        ' setup matrix
        For r = 0 To nrows - 1
            For c = 0 To ncols - 1
                matrix(r, c) = New Block(New Color() {Color.Red, Color.Blue, Color.Green})
            Next
        Next
    End Sub

    Public Sub DrawBlock(ByVal graphics As Graphics, ByVal Row As Short, ByVal Col As Short)
        ' The pixel position is the column and row scaled by BlockSize. For example, with a
        ' BlockSize of 20, cell (2,3) is drawn at (60,40).
        Dim location As Point = New Point(Col * BlockSize, Row * BlockSize)
        matrix(Row, Col).Draw(graphics, location)
    End Sub

    ''' <summary>
    ''' Incremental repaint: only cells with pending RePaints work are touched, and each one is
    ''' reset afterwards. Before each cell is handled, the current cell is published in the shared
    ''' Row and Column.
    ''' </summary>
    Public Sub DrawUpdate(ByVal graphics As Graphics, ByVal backColor As Color)
        For Row As Short = 0 To 15
            For Column As Short = 0 To 15
                PublicVariables.Row = Row
                PublicVariables.Column = Column
                If RePaints(Row, Column) Then
                    If RePaints(Row, Column) = RepaintZap Then
                        If matrix(Row, Column) IsNot Nothing Then
                            Dim location As New Point(Column * BlockSize, Row * BlockSize)
                            Common.Debug("DrawUpdate zap", Str(Row) & Str(Column))
                            MatrixArrows(Row, Column) = ArrowNone
                            ' Draws the zap effect before removing the block, because DrawZap
                            ' needs the block object.
                            matrix(Row, Column).DrawZap(graphics, location)
                            matrix(Row, Column) = Nothing
                        End If
                    Else
                        If matrix(Row, Column) IsNot Nothing Then
                            Dim location As New Point(Column * BlockSize, Row * BlockSize)
                            matrix(Row, Column).Draw(graphics, location)
                        End If
                    End If
                    RePaints(Row, Column) = RepaintNone
                End If
            Next Column
        Next Row
    End Sub

    ''' <summary>
    ''' Full repaint, which clears the surface and draws every occupied cell. It ignores RePaints
    ''' and leaves those flags unchanged.
    ''' </summary>
    Public Sub Draw(ByVal graphics As Graphics, ByVal backColor As Color)

        graphics.Clear(backColor)
        For Row As Short = 0 To 15
            For Column As Short = 0 To 15
                PublicVariables.Row = Row
                PublicVariables.Column = Column
                If matrix(Row, Column) IsNot Nothing Then
                    Dim location As New Point(Column * BlockSize, Row * BlockSize)
                    matrix(Row, Column).Draw(graphics, location)
                End If
            Next Column
        Next Row
    End Sub

    Public Function NoMoreMoves()
        Dim Row As Short, Column As Short   'Start scanning at this point

        ' Step 9 visits only 3 and 12, so the check covers the four corners of the playing area.
        ' It reports no moves only when all four corners are occupied.
        For Row = 3 To 12 Step 9
            For Column = 3 To 12 Step 9
                If matrix(Row, Column) Is Nothing Then Return False
            Next Column
        Next Row
        Return True
    End Function

    ''' <summary>
    ''' True for launcher ring cells except the corners. For example, (5,2) and (13,7) are ring
    ''' cells, while (2,2) and (5,5) are not.
    ''' </summary>
    Public Function LaunchBlock(ByVal Row As Short, ByVal Col As Short) As Boolean
        Select Case Row
            Case 3 To 12
                Return Col = 2 Or Col = 13
            Case Else
                Select Case Col
                    Case 3 To 12
                        Return Row = 2 Or Row = 13
                End Select
                Return False
        End Select
    End Function

    Private Function ActiveBlock(ByVal RowN As Short, ByVal ColN As Short) As Boolean
        Return RowN > 2 And RowN < 13 And ColN > 2 And ColN < 13
    End Function

    ''' <summary>
    ''' Returns the block's index in Colors (0 to 8) as a single digit. It returns an empty string
    ''' for an empty cell or a color not in that range.
    ''' </summary>
    Public Function XlateColor2Code(ByVal R As Short, ByVal C As Short) As String
        If matrix(R, C) Is Nothing Then Return ""
        Dim K As Short
        For K = 0 To 8
            If matrix(R, C).Color = Colors(K) Then Return Format(K, "0")
        Next K
        Return ""
    End Function
    Public Function XlateCode2Color(ByVal ColorCode As String) As Color
        ' Val turns the code back into an index, so XlateColor2Code followed by this call gives
        ' back the original color.
        Return Colors(Val(ColorCode))
    End Function

    Default Public Property Item(ByVal row As Integer, ByVal column As Integer) As Block
        Get
            Return matrix(row, column)
        End Get
        Set(ByVal value As Block)
            matrix(row, column) = value
        End Set
    End Property
End Class
