''' <summary>
''' Maps a point clicked on the board into the drawing coordinates of the board's Graphics,
''' which Frm_Game.Initialise_Graphics sets.
''' </summary>
Module PointTranslator
    Public Graphics As Graphics

    Public Function TranslateToTL(ByVal point As Point) As Point
        Dim Points() As Point = {point}
        Using Transform As Drawing2D.Matrix = Graphics.Transform
            Transform.Invert()
            Transform.TransformPoints(Points)
        End Using
        Return Points(0)
    End Function
End Module
