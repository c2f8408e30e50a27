Imports System.IO
Imports G = _9_Mens_Morris.My.MyProject

''' <summary>One test for each job the game offers, played as a user plays it.</summary>
Public Class JobTests

    <Fact>
    Sub PlacesAStoneOnAnEmptyPointOnly()
        NewGame()
        ' Only MouseEnter is raised here, with no MouseDown, so the focus frame must appear on the
        ' hovered point before anything is placed.
        Run(Sub()
                Raise(Find("vA1"), "MouseEnter", EventArgs.Empty)
                Assert.True(Frm.focuskader.Visible AndAlso Frm.focuskader.Parent Is Find("vA1"))
            End Sub)
        Click("vA1")
        ' The second click lands on a point White already holds, so it must change nothing and
        ' must not give the point to Black.
        Click("vA1")
        Assert.Equal("Wit", Owner("A1"))
        ' One placement costs White one stone from the yard (9 to 8) and adds one to the field,
        ' while Black's yard is untouched and the turn passes to Black.
        Run(Sub() Assert.Equal({"8", "1", "9", "Zwart"}, {Frm.txt_white_inyard_count.Text, Frm.txt_white_infield_count.Text, Frm.txt_black_inyard_count.Text, Init.CurrentPlayer}))
    End Sub

    <Fact>
    Sub MillRemovesAnOpponentStoneOutsideAMill()
        NewGame()
        ' Moves alternate White, Black, so Black gets D1, D2 and D3, closes a mill, and the next
        ' click must remove a White stone.
        Play("vA1", "vD1", "vA4", "vD2", "vG7", "vD3")
        Click(StoneAt("G7"))
        Play("vG4", "vF4", "vA7")
        ' While White's A1-A4-A7 mill waits for a removal, the undo icon shows its grey image.
        Run(Sub() Assert.Same(G.Forms.graphics.pb_undo_grey.Image, Frm.pb_undo.Image))
        ' D1 sits in Black's mill, so this click must be refused, and both Black stones stay put.
        Click(StoneAt("D1"))
        Assert.Equal({"Zwart", "Zwart"}, {Owner("D1"), Owner("F4")})
        Click(StoneAt("F4"))
        Assert.Equal("None", Owner("F4"))
        ' White placed five stones (yard 9 to 4), Black four (yard 9 to 5), and each side has lost
        ' one stone to the trash.
        Run(Sub() Assert.Equal({"4", "5", "1", "1", "Zwart"}, {Frm.txt_white_inyard_count.Text, Frm.txt_black_inyard_count.Text, Frm.txt_trashcan_white.Text, Frm.txt_trashcan_black.Text, Init.CurrentPlayer}))
    End Sub

    <Fact>
    Sub MovesAPickedStoneToAnAdjacentPointOnly()
        ToMovement()
        ' Picking C3 colours C4 as a legal adjacent target and G7 as an illegal one.
        Click(StoneAt("C3"))
        Run(Sub()
                Assert.True(Frm.pb_groene_vink.Visible)
                Assert.Same(G.Forms.graphics.pb_green.Image, Find("vC4").Image)
                Assert.Same(G.Forms.graphics.pb_red.Image, Find("vG7").Image)
            End Sub)
        Click("vG7")
        Assert.Equal({"Wit", "None"}, {Owner("C3"), Owner("G7")})
        ' The refused drop on G7 leaves C3 picked, so this click completes the move and hands the
        ' turn to Black.
        Click("vC4")
        Assert.Equal({"None", "Wit", "Zwart"}, {Owner("C3"), Owner("C4"), Init.CurrentPlayer})
    End Sub

    <Fact>
    Sub GreenTickCancelsThePick()
        ToMovement()
        Click(StoneAt("C3"))
        ' Clicking the green tick drops the pick.
        Run(Sub() Raise(Frm.pb_groene_vink, "Click", EventArgs.Empty))
        Run(Sub()
                Assert.False(Frm.pb_groene_vink.Visible)
                Assert.Same(G.Forms.graphics.pb_olive.Image, Find("vC4").Image)
            End Sub)
        ' Cancelling neither spends White's turn nor leaves MidgameStage past 1, so a different
        ' stone can still be moved.
        Assert.Equal({"Wit", "Wit", "1"}, {Owner("C3"), Init.CurrentPlayer, CStr(Init.MidgameStage)})
        Move("B4", "C4")
        Assert.Equal({"Wit", "Zwart"}, {Owner("C4"), Init.CurrentPlayer})
    End Sub

    <Fact>
    Sub ThreeStonesJumpWhileTheOthersStep()
        ' With only three stones White may jump anywhere, while Black's four stones are still
        ' limited to adjacent steps.
        Position("Endgame", "A1 D2 G7", "D5 D6 F4 B6")
        Move("A1", "E5")
        Assert.Equal({"None", "Wit", "Zwart"}, {Owner("A1"), Owner("E5"), Init.CurrentPlayer})
        Move("D5", "A7")
        Assert.Equal({"Zwart", "None"}, {Owner("D5"), Owner("A7")})
        ' The refused drop on A7 keeps D5 picked, so clicking the adjacent C5 finishes Black's
        ' move.
        Click("vC5")
        Assert.Equal({"None", "Zwart", "Wit"}, {Owner("D5"), Owner("C5"), Init.CurrentPlayer})
    End Sub

    <Fact>
    Sub PlayerWithTwoStonesLoses()
        Position("Endgame", "A1 A4 D7", "C4 E4 F6")
        ' A1, A4 and A7 close White's mill, and the following click removes C4, leaving Black with
        ' two stones.
        Move("D7", "A7")
        Click(StoneAt("C4"))
        Assert.Contains("Game Over!: Black has only two Stones left and therefore has lost the game.", Captions)
        Run(Sub()
                Assert.True(Frm.pb_crown.Visible)
                Assert.Equal({"Game Over", "Game Over, player White has won the game"}, {Frm.txt_gamestage.Text, Frm.status.Text})
            End Sub)
    End Sub

    <Fact>
    Sub TenEndgameMovesWithoutAMillOfferADraw()
        Position("Endgame", "A1 D2 G7", "B6 E4 D5")
        ' Each round is one White move and one Black move, each shuttling between two points, so
        ' no mill ever forms and round 5 completes ten moves.
        For round = 1 To 10
            Move(If(round Mod 2 = 1, "A1", "C3"), If(round Mod 2 = 1, "C3", "A1"))
            ' The timer answers No to the draw offer through round 5 and Yes from round 6 on.
            Move(If(round Mod 2 = 1, "B6", "F6"), If(round Mod 2 = 1, "F6", "B6"), If(round <= 5, DialogResult.No, DialogResult.Yes))
            If round = 5 Then
                Assert.Single(Captions, Function(c) c.StartsWith("Possible Draw detected"))
                ' Declining keeps the game in Endgame with White to move and resets
                ' GelijksSpelCounter to 0, so the count starts again.
                Assert.Equal({"Endgame", "Wit", "0"}, {Init.GameStage, Init.CurrentPlayer, CStr(Init.GelijksSpelCounter)})
            End If
        Next
        Run(Sub() Assert.Equal({"Game Over", "Game ends in a Draw"}, {Frm.txt_gamestage.Text, Frm.status.Text}))
    End Sub

    <Fact>
    Sub ComputerAnswersBlocksAndClosesItsMill()
        NewGame("Computer")
        ' Against the computer every White placement is answered at once, so White is to move
        ' again after each click.
        Click("vA1")
        Assert.Equal({"Zwart", "Wit"}, {Owner("G7"), Init.CurrentPlayer})
        Click("vA4")
        Assert.Equal("Zwart", Owner("A7"))
        Click("vD2")
        ' With G7 and A7 already Black, D7 completes the computer's mill, and one White stone goes
        ' to the trash, leaving White two on the field against Black's three.
        Assert.Equal({"Zwart", "1", "Wit"}, {Owner("D7"), CStr(Init.TrashWhiteCount), Init.CurrentPlayer})
        Run(Sub() Assert.Equal({"2", "3"}, {Frm.txt_white_infield_count.Text, Frm.txt_black_infield_count.Text}))
    End Sub

    <Fact>
    Sub OpponentChoiceIsSavedAndRestored()
        For Each choice In {"Human", "Computer"}
            NewGame(choice)
            Run(Sub()
                    ' Reload reads the stored settings back, so the opponent choice must have been
                    ' saved by New Game.
                    Global._9_Mens_Morris.My.MySettings.Default.Reload()
                    Assert.Equal(choice, Global._9_Mens_Morris.My.MySettings.Default.Opponent)
                    ' Clearing the default instance makes Frm build a new main form, whose load
                    ' must restore the radio button and Init.Opponent from the settings.
                    G.Forms.Mainfrm = Nothing
                    Frm.Show()
                    Assert.Equal(choice = "Human", Frm.rb_man_to_man.Checked)
                    Assert.Equal(choice, Init.Opponent)
                End Sub)
        Next
    End Sub

    <Fact>
    Sub UndoTakesBackAPlacementInTwoPlayerGamesOnly()
        NewGame()
        Click("vA1")
        Run(Sub() Assert.Same(G.Forms.graphics.pb_undo.Image, Frm.pb_undo.Image))
        ' The undo confirmation is answered OK by the timer.
        Run(Sub() Raise(Frm.pb_undo, "Click", EventArgs.Empty), DialogResult.OK)
        Assert.Equal({"None", "Wit"}, {Owner("A1"), Init.CurrentPlayer})
        Run(Sub() Assert.Equal({"9", "True"}, {Frm.txt_white_inyard_count.Text, CStr(Frm.pb_undo.Image Is G.Forms.graphics.pb_undo_grey.Image)}))
        NewGame("Computer")
        Click("vA1")
        Run(Sub()
                Assert.Same(G.Forms.graphics.pb_undo_grey.Image, Frm.pb_undo.Image)
                Raise(Frm.pb_undo, "Click", EventArgs.Empty)
            End Sub, DialogResult.OK)
        ' In a computer game the grey undo icon ignores the click, so no message box appears and
        ' A1 stays White.
        Assert.Empty(Captions)
        Assert.Equal("Wit", Owner("A1"))
    End Sub

    <Fact>
    Sub NewGameAsksBeforeClearingTheBoard()
        NewGame()
        Click("vA1")
        Run(Sub() Frm.btn_new_game.PerformClick(), DialogResult.No)
        Assert.Equal({"Wit", "Zwart"}, {Owner("A1"), Init.CurrentPlayer})
        Run(Sub() Frm.btn_new_game.PerformClick(), DialogResult.Yes)
        ' Captions is cleared only by NewGame, so both the declined prompt and the accepted prompt
        ' are recorded.
        Assert.Equal({"Game interrupted by user: Realy stop current game and reset board?", "Game interrupted by user: Realy stop current game and reset board?"}, Captions)
        Assert.Equal({"None", "Wit"}, {Owner("A1"), Init.CurrentPlayer})
        Run(Sub() Assert.Equal({"9", "Player White, place a stone on any vacant point"}, {Frm.txt_white_inyard_count.Text, Frm.status.Text}))
    End Sub

    <Fact>
    Sub ExitAnsweredNoKeepsTheGame()
        NewGame()
        Click("vA1")
        Run(Sub() Frm.ExitToolStripMenuItem.PerformClick(), DialogResult.No)
        Assert.Equal({"Game interrupted by User: Do you whish to abandon the current game?"}, Captions)
        Run(Sub() Assert.True(Frm.Visible AndAlso Init.GameInProgress))
    End Sub

    <Fact>
    Sub AboutOpensAndCloses()
        Run(Sub()
                If Not Frm.Visible Then Frm.Show()
                Frm.AboutNineMensMorrisToolStripMenuItem.PerformClick()
            End Sub)
        ' The About form is modal with no msgbox_text field, so the timer records its caption with
        ' empty text and clicks its AcceptButton to close it.
        Assert.Equal({"About Nine Men's Morris: "}, Captions.Skip(Captions.Count - 1))
        Run(Sub() Assert.False(G.Forms.frmAbout.Visible))
    End Sub

    <Fact>
    Sub HelpContentsOpensTheHelpFileInTheViewer()
        Dim record = Path.Combine(Path.GetTempPath(), "help-viewer.txt")
        Dim viewer = Path.Combine(Path.GetTempPath(), "help-viewer.sh")
        File.Delete(record)
        File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$1"" > " & record & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & viewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Run(Sub()
                If Not Frm.Visible Then Frm.Show()
                Frm.ViewHelpToolStripMenuItem.PerformClick()
            End Sub)
        ' The viewer runs as a separate process, so the test polls up to 50 times at 100 ms, about
        ' five seconds, for the record to appear.
        For i = 1 To 50
            If File.Exists(record) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Dim chm = File.ReadAllText(record).Trim()
        Assert.Equal(Path.Combine(Path.GetDirectoryName(Environment.GetCommandLineArgs()(0)), "Nine Men's Morris.chm"), chm)
        Assert.True(File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Path.GetFileName(chm))))
    End Sub

    <Fact>
    Sub RightClickShowsThePointsProperties()
        NewGame()
        ' A right click on an empty point opens its properties box instead of placing a stone.
        Click("vD1", button:=MouseButtons.Right)
        Assert.Equal({"Field Properties:: Field : D1" & vbLf & "____________________" & vbLf & "Owner : None" & vbLf & "InUseBy : None" & vbLf & "Can Move : No" & vbLf & "Part of a Mill: No" & vbLf}, Captions)
    End Sub
End Class
