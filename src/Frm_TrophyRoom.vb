''' <summary>
''' Lists up to twenty scored games under a header, building each row from the Split values read
''' after Trophy_Split(i) runs, padded to fixed column widths.
''' </summary>
Public Class Frm_TrophyRoom

    Private Sub Frm_TrophyRoom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Player, Level, [when], Filler As String
        LocateSubForm(Frm_Game, Me)
        Filler = "     Score "
        Player = "Player      "
        Level = "Level      "
        [when] = "Date"
        Trophy_GetList()
        Lst_Scores.Items.Add(Filler + "  " + Player + Level + [when])
        Lst_Scores.Items.Add("  ")
        Dim i As Int16
        For i = 0 To NoOfGames
            ' Stops after index 19, whatever NoOfGames holds.
            If i > 19 Then Exit For
            Trophy_Split(i)
            ' Rows with no positive score are skipped but still use up a rank, so the numbering
            ' can have gaps.
            If SplitScore > 0 Then
                Filler = StrFixed_Rjustified(Format(SplitScore, "#,##0"), 7)
                Player = StrFixed_Ljustified(SplitPlayer, 12)
                Level = StrFixed_Rjustified(Format(SplitLevel, "##"), 3)
                [when] = SplitDate
                ' Widths are rank 2, score 7, player 12 and level 3.
                Lst_Scores.Items.Add(StrFixed_Rjustified(Format(i + 1, "0"), 2) + Filler + "  " + Player + Level + "    " + [when])
            End If
        Next i
    End Sub

    Private Sub But_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Exit.Click
        Me.Close()
    End Sub
End Class
