''' <summary>
''' One ball of the board, drawn in a 25 by 25 cell. Grid reads and sets its Color and
''' MarkedForDeletion.
''' </summary>
Public Class Block
    Public Color As Color
    Public MarkedForDeletion As Boolean

    ''' <summary>
    ''' The block takes one of the colours given, at random.
    ''' </summary>
    Public Sub New(ByVal colors As Color())
        Color = colors(C_Random(0, colors.Length - 1))
    End Sub

    ''' <summary>
    ''' Paints the whole cell: the board's black, the ball, and the mark that MatrixArrows holds
    ''' for PublicVariables.Row and Column: 2 to 5 an arrow (2 left, 3 right, 4 down, 5 up), 6 a
    ''' bullseye.
    ''' </summary>
    Public Sub Draw(ByVal graphics As Graphics, ByVal location As Point)
        DrawZap(graphics, location)
        Using BallBrush As New SolidBrush(Color)
            graphics.FillEllipse(BallBrush, location.X + 1, location.Y + 1, BlockSize - 2, BlockSize - 2)
        End Using
        Dim X As Integer = location.X + BlockSize \ 2, Y As Integer = location.Y + BlockSize \ 2
        Select Case MatrixArrows(Row, Column)
            Case ArrowL : DrawArrow(graphics, X, Y, -1, 0)
            Case ArrowR : DrawArrow(graphics, X, Y, 1, 0)
            Case ArrowD : DrawArrow(graphics, X, Y, 0, 1)
            Case ArrowU : DrawArrow(graphics, X, Y, 0, -1)
            Case ArrowF
                Using RingPen As New Pen(System.Drawing.Color.White, 2)
                    graphics.DrawEllipse(RingPen, X - 7, Y - 7, 14, 14)
                End Using
                graphics.FillEllipse(Brushes.White, X - 3, Y - 3, 6, 6)
        End Select
    End Sub

    ''' <summary>
    ''' The ball goes: the cell is the board's black again.
    ''' </summary>
    Public Sub DrawZap(ByVal graphics As Graphics, ByVal location As Point)
        graphics.FillRectangle(Brushes.Black, location.X, location.Y, BlockSize, BlockSize)
    End Sub

    ' A white triangle on the ball's centre, pointing along DX, DY.
    Private Sub DrawArrow(ByVal graphics As Graphics, ByVal X As Integer, ByVal Y As Integer, ByVal DX As Integer, ByVal DY As Integer)
        Dim Points() As Point = {New Point(X + DX * 8, Y + DY * 8),
            New Point(X - DX * 6 - DY * 6, Y - DY * 6 + DX * 6),
            New Point(X - DX * 6 + DY * 6, Y - DY * 6 - DX * 6)}
        graphics.FillPolygon(Brushes.White, Points)
        graphics.DrawPolygon(Pens.Black, Points)
    End Sub
End Class
