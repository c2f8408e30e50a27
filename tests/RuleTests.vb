''' <summary>The rules the jobs rest on: board data, mills, stage switches, losing, the computer's choices.</summary>
Public Class RuleTests

    <Fact>
    Sub NeighboursAreMutualAndEachMillIsALine()
        ' Each point i must appear in the Buren list of every point it lists, so adjacency is
        ' symmetric; each point must also belong to exactly two entries of Init.Molen.
        NewGame()
        For i = 0 To 23
            For Each n In Init.MorrisVeld(i).Buren
                Assert.Contains(i, Init.MorrisVeld(n).Buren)
            Next
            Assert.Equal(2, Init.Molen.Count(Function(m) m.MolenMembers.Contains(Init.MorrisVeld(i).MyPbName)))
        Next
        For Each m In Init.Molen
            ' Each mill's middle member must neighbour both ends, so a mill is three consecutive
            ' points on one line.
            Dim middle = Init.MorrisVeld(MainMod.MatrixPos4KwadrantMember(m.MolenMembers(1))).Buren
            Assert.Contains(CInt(MainMod.MatrixPos4KwadrantMember(m.MolenMembers(0))), middle)
            Assert.Contains(CInt(MainMod.MatrixPos4KwadrantMember(m.MolenMembers(2))), middle)
        Next
    End Sub

    <Fact>
    Sub ClosingADifferentMillAlsoRemovesAndThreeStonesStartTheEndgame()
        Position("Movement", "A1 A4 A7 D5 D6", "B4 C4 E4 F4")
        ' Moving A7 away breaks White's A1-A4-A7 mill, but D5-D6-D7 closes a new one, which must
        ' still grant a removal.
        Move("A7", "D7")
        Assert.Equal(3, Init.MidgameStage)
        Assert.Equal(4, Init.MillHash)
        ' Taking B4 leaves Black with C4, E4 and F4, three stones, so Endgame starts and Black
        ' moves.
        Click(StoneAt("B4"))
        Assert.Equal({"None", "Endgame", "Zwart"}, {Owner("B4"), Init.GameStage, Init.CurrentPlayer})
        Run(Sub() Assert.Equal("Endgame", Frm.txt_gamestage.Text))
    End Sub

    <Fact>
    Sub MillWithoutATargetPassesTheTurn()
        NewGame()
        Play("vA1", "vD1", "vA4", "vD2", "vG7", "vD3")
        ' Black's D1-D2-D3 mill takes G7; White's A1-A4-A7 mill then finds every black stone
        ' inside a mill, so the turn passes without a removal.
        Click(StoneAt("G7"))
        Click("vA7")
        Assert.Equal({"Zwart", "Zwart", "Zwart", "Zwart", "1"}, {Owner("D1"), Owner("D2"), Owner("D3"), Init.CurrentPlayer, CStr(Init.OpeningStage)})
    End Sub

    <Fact>
    Sub PlayerWithoutAMoveLoses()
        Position("Movement", "A4 D2 D6 G7 G4", "A1 D1 A7 D7")
        ' After G4 to G1, A1, D1, A7 and D7 each have only occupied neighbours, so Black cannot
        ' move.
        Move("G4", "G1")
        Assert.Contains("Game Over!: Black has no more moves and has lost the game.", Captions)
        Assert.Equal("Game Over", Init.GameStage)
    End Sub

    <Fact>
    Sub ComputerClosesItsMillAndBlocksWhitesInMovement()
        Position("Movement", "A7 G7 B6 F4", "D1 D2 C3 E5", "Computer")
        Move("B6", "B4")
        ' The computer must answer with C3 to D3, closing D1-D2-D3 and removing a white stone.
        Assert.Equal({"Zwart", "None", "1", "Wit"}, {Owner("D3"), Owner("C3"), CStr(Init.TrashWhiteCount - 5), Init.CurrentPlayer})
        Position("Movement", "D1 C3 B2 G7", "E3 G1 F6 A7", "Computer")
        ' D2 gives White D1 and D2, so the computer must block D3 with E3.
        Move("B2", "D2")
        Assert.Equal({"Zwart", "None", "Wit"}, {Owner("D3"), Owner("E3"), Init.CurrentPlayer})
    End Sub

    <Fact>
    Sub ComputerJumpsIntoItsMillAndBlocksWhitesInTheEndgame()
        Position("Endgame", "A4 B4 F6 G1 E5", "D1 D2 G7", "Computer")
        ' Black jumps G7 to D3, closing D1-D2-D3; White's five stones drop to four.
        Move("F6", "D6")
        Assert.Equal({"Zwart", "None", "Wit"}, {Owner("D3"), Owner("G7"), Init.CurrentPlayer})
        Assert.Equal(4, MainMod.AantalWitInField())
        Position("Endgame", "A1 A4 G1", "D7 E4 F6 B2 C5", "Computer")
        ' White threatens A1-A4-A7, so Black must jump to A7.
        Move("G1", "D1")
        Assert.Equal({"Zwart", "Wit"}, {Owner("A7"), Init.CurrentPlayer})
        Position("Endgame", "D1 D3 B2 F4", "A4 E5 G7", "Computer")
        ' D2 would close both D1-D2-D3 and B2-D2-F2, so Black must take it.
        Move("F4", "F2")
        Assert.Equal({"Zwart", "Wit"}, {Owner("D2"), Init.CurrentPlayer})
    End Sub

    <Fact>
    Sub FocusFrameStaysUntilThePointerLeavesThePoint()
        NewGame()
        Run(Sub()
                Dim p = Find("vA1")
                Raise(p, "MouseEnter", EventArgs.Empty)
                Try
                    ' The pointer is placed inside the point, so this MouseLeave must keep the
                    ' frame.
                    Cursor.Position = p.PointToScreen(New Drawing.Point(5, 5))
                    Raise(p, "MouseLeave", EventArgs.Empty)
                    Assert.True(Frm.focuskader.Visible)
                Finally
                    ' Reset in Finally so a failed assertion leaves no pointer over the board.
                    Cursor.Position = Drawing.Point.Empty
                End Try
                Raise(p, "MouseLeave", EventArgs.Empty)
                Assert.False(Frm.focuskader.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub NewGameLeavesNothingToUndo()
        NewGame()
        Click("vA1")
        NewGame()
        ' The undo is answered with OK; A1 must stay empty, proving the new game cleared the undo
        ' history.
        Run(Sub() Raise(Frm.pb_undo, "Click", EventArgs.Empty), DialogResult.OK)
        Assert.Equal({"None", "Wit"}, {Owner("A1"), Init.CurrentPlayer})
    End Sub

    <Fact>
    Sub UndoTakesBackAMove()
        ToMovement()
        Move("C3", "C4")
        Run(Sub() Raise(Frm.pb_undo, "Click", EventArgs.Empty), DialogResult.OK)
        Assert.Equal({"Wit", "None", "Wit"}, {Owner("C3"), Owner("C4"), Init.CurrentPlayer})
        ' A second undo must not disturb the position, so the same move can be played again.
        Run(Sub() Raise(Frm.pb_undo, "Click", EventArgs.Empty), DialogResult.OK)
        Move("C3", "C4")
        Assert.Equal({"Wit", "Zwart"}, {Owner("C4"), Init.CurrentPlayer})
    End Sub
End Class
