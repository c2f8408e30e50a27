' Drives a two-player mill game on a 24-point board that lives in the shared Init state
' (MorrisVeld points, Molen lines of three, Pawns) and is mirrored on form controls. Mouse
' handlers for points and stones advance a per-stage step counter (OpeningStage, MidgameStage or
' EndGameStage), call RegistreerMove or doZet to change the board, then call UpdateMills. They
' compare the mill count and MillHash before and after to decide whether the mover must remove an
' opponent stone. SwapPlayers then checks win and draw conditions, hands the turn over and,
' against the computer, calls doTactics for Black. DoUndo reverses one placement or move using
' PreviousTarget and PreviousPosition.
Imports System.IO
Imports _9_Mens_Morris.Init
Imports _9_Mens_Morris.Tactics
Module MainMod

    ''' <summary>
    ''' Scans the 24 points in order for the one whose MyPbName equals PbName and returns its index;
    ''' if no point matches, tmp keeps its start value, so 0 is returned.
    ''' </summary>
    Public Function MatrixPos4KwadrantMember(PbName As String) As Long
        Dim tmp As Long = 0
        For x = 0 To 23
            If Init.MorrisVeld(x).MyPbName = PbName Then
                tmp = x
                Exit For
            End If
        Next
        Return tmp
    End Function

    ''' <summary>
    ''' Turns the internal player value into an English word for messages; any value other than
    ''' "Wit", including an empty one, yields "Black".
    ''' </summary>
    Public Function PlayerEnglish() As String
        Dim tmp As String
        If Init.CurrentPlayer = "Wit" Then
            tmp = "White"
        Else
            tmp = "Black"
        End If
        Return tmp
    End Function
    ''' <summary>
    ''' Rebuilds all mill state from scratch. A line is owned by a colour only when all three of its
    ''' points hold that colour; each owned line marks its members with IsInMolen and the line
    ''' index, and the line indices are summed into MillHash. Callers snapshot TotaalAantalMolens
    ''' and MillHash before calling this and compare them afterwards, so Molen must not be changed
    ''' between their snapshot and this call.
    ''' </summary>
    Public Sub UpdateMills()
        Dim BlackMills As Integer = 0
        Dim WhiteMills As Integer = 0
        Dim WhitePawns As Integer = 0
        Dim BlackPawns As Integer = 0
        Dim myArrayM As Integer
        Init.MillHash = 0
        ' Everything is reset first, so a line broken by a move, removal or undo loses its owner
        ' and its points lose their mill flag.
        For v = 0 To 23
            Init.MorrisVeld(v).IsInMolen = False
            Init.MorrisVeld(v).MolenID = -1
        Next
        For m = 0 To 15
            Init.Molen(m).Player = "None"
        Next
        For x = 0 To 15
            ' Each member's stone is counted per colour; an empty or mixed line never reaches 3 of
            ' one colour and stays "None".
            For Each P In Init.Molen(x).MolenMembers
                myArrayM = MatrixPos4KwadrantMember(P)
                Select Case Init.MorrisVeld(myArrayM).Player
                    Case "Wit"
                        WhitePawns += 1
                    Case "Zwart"
                        BlackPawns += 1
                End Select
            Next
            ' VB names are case-insensitive, so whitepawns and blackpawns are the WhitePawns and
            ' BlackPawns counters declared above.
            If whitepawns = 3 Then
                Init.Molen(x).Player = "Wit"
                For Each P In Init.Molen(x).MolenMembers
                    myArrayM = MatrixPos4KwadrantMember(P)
                    Init.MorrisVeld(myArrayM).IsInMolen = True
                    Init.MorrisVeld(myArrayM).MolenID = x
                Next
                WhiteMills += 1
                ' The line index x (0 to 15) is what goes into the hash.
                Init.MillHash += x
            ElseIf blackpawns = 3 Then
                Init.Molen(x).Player = "Zwart"
                For Each P In Init.Molen(x).MolenMembers
                    myArrayM = MatrixPos4KwadrantMember(P)
                    Init.MorrisVeld(myArrayM).IsInMolen = True
                    Init.MorrisVeld(myArrayM).MolenID = x
                Next
                BlackMills += 1
                Init.MillHash += x
            End If
            ' The counters are reset per line; without this, stones from earlier lines would add
            ' up and later lines could be claimed with fewer than three own stones.
            WhitePawns = 0
            BlackPawns = 0
        Next
        ' The per-colour totals are shown on the form; TotaalAantalMolens instead re-reads Molen.
        mainfrm.txt_mills_white_count.Text = WhiteMills.ToString
        mainfrm.txt_mills_black_count.Text = BlackMills.ToString
    End Sub

    ''' <summary>
    ''' Ends one turn and starts the next. A pending user interrupt restarts through the new-game
    ''' button. Outside Placement the loss tests run in a fixed order, and the first match ends the
    ''' game. In Endgame, ten moves without a mill bring up a draw question. Otherwise
    ''' CurrentPlayer, the waiting flags, the colour picture and the status prompt switch to the
    ''' other side. Against the computer, Black's turn is handed straight to doTactics instead of
    ''' waiting for a click.
    ''' </summary>
    Public Sub SwapPlayers()
        ' A pending interrupt cancels the game here instead of passing the turn; the simulated
        ' button click starts the reset.
        If Init.UserInterrupt = True Then
            Init.UserInterrupt = False
            Init.GameInProgress = False
            mainfrm.btn_new_game.PerformClick()
            Exit Sub
        End If
        mainfrm.focuskader.Visible() = False
        mainfrm.Cursor = System.Windows.Forms.Cursors.Default
        ' Clearing ZetMetMuisToegestaan blocks the left-click branches of both mouse handlers
        ' until it is set true again.
        Init.ZetMetMuisToegestaan = False

        ' The loss tests run only outside Placement.
        If Init.GameStage <> "Placement" Then
            ' Black is tested before White, so if neither side can move, White is declared the
            ' winner.
            If AantalZwartThatCanMove() = 0 Then
                ' The MsgBox result is not read; any button just closes the dialog, and the
                ' game-over state is set regardless.
                MsgBox("Black has no more moves and has lost the game.", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Game Over!")
                Init.GameInProgress = False
                Init.MoveInProgress = False
                SetUndo(False)
                Init.GameStage = "Game Over"
                MeldStatus("Game Over, player White has won the game")
                mainfrm.pctCurrKleur.Image() = graphics.pctwit.Image
                mainfrm.pb_crown.Visible = True
                mainfrm.pb_crown.BringToFront()
                mainfrm.txt_gamestage.Text = Init.GameStage
                Exit Sub

            ElseIf AantalZwartInField() = 2 Then
                MsgBox("Black has only two Stones left and therefore has lost the game.", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Game Over!")
                Init.GameInProgress = False
                Init.MoveInProgress = False
                SetUndo(False)
                Init.GameStage = "Game Over"
                MeldStatus("Game Over, player White has won the game")
                mainfrm.pctCurrKleur.Image() = graphics.pctwit.Image
                mainfrm.pb_crown.Visible = True
                mainfrm.pb_crown.BringToFront()
                mainfrm.txt_gamestage.Text = Init.GameStage
                Exit Sub
            ElseIf AantalWitThatCanMove() = 0 Then
                MsgBox("White has no more moves and has lost the game.", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Game Over!")
                Init.GameInProgress = False
                SetUndo(False)
                Init.GameStage = "Game Over"
                MeldStatus("Game Over, Player Black has won the game")
                mainfrm.txt_gamestage.Text = Init.GameStage
                mainfrm.pctCurrKleur.Image() = graphics.pctzwart.Image
                mainfrm.pb_crown.Visible = True
                mainfrm.pb_crown.BringToFront()
                Init.GameInProgress = False
                Exit Sub
            ElseIf AantalWitInField() = 2 Then
                MsgBox("White has only two Stones left and therefore has lost the game.", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Game Over!")
                Init.GameInProgress = False
                SetUndo(False)
                Init.MoveInProgress = False
                Init.GameStage = "Game Over"
                MeldStatus("Game Over, Player Black has won the game")
                mainfrm.txt_gamestage.Text = Init.GameStage
                mainfrm.pctCurrKleur.Image() = graphics.pctzwart.Image
                mainfrm.pb_crown.Visible = True
                mainfrm.pb_crown.BringToFront()
                Exit Sub
            End If
        End If
        ' GelijksSpelCounter is raised by doMorrisVeldMouseDown for each Endgame move that closes
        ' no mill and reset when a mill is closed. At exactly 10 the players are asked. Any answer
        ' other than Yes resets the counter, so the question comes back after ten more such moves.
        If Init.GameStage = "Endgame" And Init.GelijksSpelCounter = 10 Then
            Dim vraag As MsgBoxResult
            vraag = MsgBox("There Is no more real game progress For the last ten moves." + ControlChars.Lf + "Shall we Call this Game a Draw?", MsgBoxStyle.YesNoCancel, "Possible Draw detected")
            ' Only a Yes from the YesNoCancel box ends the game as a draw; this exit skips
            ' Set_Gamestage_Color at the end.
            If vraag = vbOK OrElse vraag = vbYes Then
                Init.GelijksSpelCounter = 0
                Init.GameInProgress = False
                SetUndo(False)
                Init.GameStage = "Game Over"
                MeldStatus("Game ends in a Draw")
                mainfrm.txt_gamestage.Text = Init.GameStage
                Init.GameInProgress = False
                Exit Sub
            Else
                Init.GelijksSpelCounter = 0
            End If
        End If
        ' With two human players only the turn and the prompt change, and the next player acts by
        ' clicking.
        If Init.Opponent = "Human" Then
            Select Case Init.GameStage
                Case "Placement"
                    If Init.CurrentPlayer = "Wit" Then
                        Init.CurrentPlayer = "Zwart"
                        ' BlackWaiting4Move and WhiteWaiting4Move mirror CurrentPlayer; after each
                        ' hand-over below exactly one of them is true.
                        Init.BlackWaiting4Move = True
                        Init.WhiteWaiting4Move = False
                        mainfrm.pctCurrKleur.Image() = graphics.pctzwart.Image
                        MeldStatus("Player Black, place a stone On any vacant point")
                        Init.MoveInProgress = False
                    Else
                        Init.CurrentPlayer = "Wit"
                        Init.BlackWaiting4Move = False
                        Init.WhiteWaiting4Move = True
                        mainfrm.pctCurrKleur.Image() = graphics.pctwit.Image
                        MeldStatus("Player White, place a stone On any vacant point")
                        Init.MoveInProgress = False
                    End If
                Case "Movement"
                    ' Movement has a branch only for MidgameStage 1, which every caller sets
                    ' before calling SwapPlayers here.
                    Select Case Init.MidgameStage
                        Case 1
                            If Init.CurrentPlayer = "Wit" Then
                                Init.CurrentPlayer = "Zwart"
                                ' The player about to move is checked. Dropping to three stones
                                ' switches the whole game to Endgame at step 1, and in Endgame a
                                ' side with exactly three stones is offered every empty point.
                                If AantalZwartInField() = 3 Then
                                    Init.GameStage = "Endgame"
                                    Init.EndGameStage = 1
                                    mainfrm.txt_gamestage.Text = Init.GameStage
                                    Set_Gamestage_Color()
                                    ' SleepTime is raised to 2000 ms just for this notice and then
                                    ' restored. brief_msg sleeps on the UI thread for that long,
                                    ' so the form is unresponsive while the notice shows.
                                    Dim tmpsleep As Integer = CInt(Init.SleepTime)
                                    Init.SleepTime = 2000
                                    brief_msg("Entering Endgame, Black has only three Stones left")
                                    Init.SleepTime = tmpsleep
                                    Init.BlackWaiting4Move = True
                                    Init.WhiteWaiting4Move = False
                                    mainfrm.pctCurrKleur.Image() = graphics.pctzwart.Image
                                    MeldStatus("Player Black choose the Stone you want To move To any free position")
                                    Init.MoveInProgress = False
                                Else
                                    Init.BlackWaiting4Move = True
                                    Init.WhiteWaiting4Move = False
                                    mainfrm.pctCurrKleur.Image() = graphics.pctzwart.Image
                                    MeldStatus("Player Black choose the Stone you want To move")
                                    Init.MoveInProgress = False
                                End If
                            Else
                                ' White's side is the mirror of Black's above.
                                Init.CurrentPlayer = "Wit"
                                If AantalWitInField() = 3 Then
                                    Init.GameStage = "Endgame"
                                    Init.EndGameStage = 1
                                    mainfrm.txt_gamestage.Text = Init.GameStage
                                    Set_Gamestage_Color()
                                    Dim tmpsleep As Integer = CInt(Init.SleepTime)
                                    Init.SleepTime = 2000
                                    brief_msg("Entering Endgame, White has only three Stones left")
                                    Init.SleepTime = tmpsleep
                                    Init.BlackWaiting4Move = False
                                    Init.WhiteWaiting4Move = True
                                    mainfrm.pctCurrKleur.Image() = graphics.pctwit.Image
                                    MeldStatus("Player White choose the Stone you want To move To any free position")
                                    Init.MoveInProgress = False
                                Else
                                    Init.BlackWaiting4Move = False
                                    Init.WhiteWaiting4Move = True
                                    mainfrm.pctCurrKleur.Image() = graphics.pctwit.Image
                                    MeldStatus("Player White choose the Stone you want To move")
                                    Init.MoveInProgress = False
                                End If
                            End If
                    End Select
                ' In Endgame the prompt wording depends on whether the player to move has exactly
                ' three stones.
                Case "Endgame"
                    Select Case Init.EndGameStage
                        Case 1
                            If Init.CurrentPlayer = "Wit" Then
                                Init.CurrentPlayer = "Zwart"
                                Init.BlackWaiting4Move = True
                                Init.WhiteWaiting4Move = False
                                mainfrm.pctCurrKleur.Image() = graphics.pctzwart.Image
                                ' Three stones means this player may jump, so the prompt says any
                                ' free position.
                                If AantalZwartInField() = 3 Then
                                    MeldStatus("Player Black choose the Stone you want To move To any free position")
                                Else
                                    MeldStatus("Player Black Select And make your move")
                                End If
                                Init.MoveInProgress = False
                            Else
                                Init.CurrentPlayer = "Wit"
                                Init.BlackWaiting4Move = False
                                Init.WhiteWaiting4Move = True
                                mainfrm.pctCurrKleur.Image() = graphics.pctwit.Image
                                If AantalWitInField() = 3 Then
                                    MeldStatus("Player White choose the Stone you want To move To any free position")
                                Else
                                    MeldStatus("Player White Select And make your move")
                                End If
                                Init.MoveInProgress = False
                            End If
                    End Select
            End Select
        Else
            ' Against the computer, undo is switched off at every hand-over; SetUndo also forces
            ' it off whenever the vs-computer button is checked.
            SetUndo(False)

            Select Case Init.GameStage
                Case "Placement"
                    ' White just played, so Black gets the turn and doTactics is called at once.
                    ' Both mouse handlers ignore clicks while a non-human opponent has Black to
                    ' move.
                    If Init.CurrentPlayer = "Wit" Then
                        Init.CurrentPlayer = "Zwart"
                        Init.BlackWaiting4Move = True
                        Init.WhiteWaiting4Move = False
                        Init.MoveInProgress = False
                        doTactics()
                    Else
                        ' Black's move is done and control returns to the human; BlackMovePhrase
                        ' is put in front of White's prompt.
                        Init.CurrentPlayer = "Wit"
                        Init.BlackWaiting4Move = False
                        Init.WhiteWaiting4Move = True
                        mainfrm.pctCurrKleur.Image() = graphics.pctwit.Image
                        MeldStatus(Init.BlackMovePhrase + "Player White choose the Stone you want To move")
                        Init.MoveInProgress = False
                    End If
                Case "Movement"
                    If Init.CurrentPlayer = "Wit" Then
                        Init.CurrentPlayer = "Zwart"
                        ' As in the human branch, Black dropping to three stones moves the game
                        ' into Endgame before doTactics runs.
                        If AantalZwartInField() = 3 Then
                            Init.GameStage = "Endgame"
                            Init.EndGameStage = 1
                            mainfrm.txt_gamestage.Text = Init.GameStage
                            Set_Gamestage_Color()
                            Dim tmpsleep As Integer = CInt(Init.SleepTime)
                            Init.SleepTime = 2000
                            brief_msg("Entering Endgame, Black has only three Stones left")
                            Init.SleepTime = tmpsleep
                            Init.BlackWaiting4Move = True
                            Init.WhiteWaiting4Move = False
                            mainfrm.pctCurrKleur.Image() = graphics.pctzwart.Image
                            MeldStatus("Player Black choose the Stone you want To move To any free position")
                            Init.MoveInProgress = False
                            doTactics()
                        Else
                            Init.BlackWaiting4Move = True
                            Init.WhiteWaiting4Move = False
                            Init.MoveInProgress = False
                            doTactics()
                        End If
                    Else
                        Init.CurrentPlayer = "Wit"
                        ' White reaching three stones switches to Endgame and prefixes the notice
                        ' with BlackMovePhrase.
                        If AantalWitInField() = 3 Then
                            Init.GameStage = "Endgame"
                            Init.EndGameStage = 1
                            mainfrm.txt_gamestage.Text = Init.GameStage
                            Set_Gamestage_Color()
                            Dim tmpsleep As Integer = CInt(Init.SleepTime)
                            Init.SleepTime = 2000
                            brief_msg(Init.BlackMovePhrase + "Entering Endgame, White has only three Stones left")
                            Init.SleepTime = tmpsleep
                            Init.BlackWaiting4Move = False
                            Init.WhiteWaiting4Move = True
                            mainfrm.pctCurrKleur.Image() = graphics.pctwit.Image
                            MeldStatus(Init.BlackMovePhrase + "Player White choose the Stone you want to move to any free position")
                            Init.MoveInProgress = False
                        Else
                            Init.BlackWaiting4Move = False
                            Init.WhiteWaiting4Move = True
                            mainfrm.pctCurrKleur.Image() = graphics.pctwit.Image
                            MeldStatus(Init.BlackMovePhrase + "Player White choose the Stone you want to move")
                            Init.MoveInProgress = False
                        End If
                    End If
                Case "Endgame"
                    Select Case Init.EndGameStage
                        Case 1
                            ' In Endgame the computer's turn again goes straight to doTactics;
                            ' MoveInProgress is cleared only after it returns.
                            If Init.CurrentPlayer = "Wit" Then
                                Init.CurrentPlayer = "Zwart"
                                Init.BlackWaiting4Move = True
                                Init.WhiteWaiting4Move = False
                                doTactics()
                                Init.MoveInProgress = False
                            Else
                                Init.CurrentPlayer = "Wit"
                                Init.BlackWaiting4Move = False
                                Init.WhiteWaiting4Move = True
                                mainfrm.pctCurrKleur.Image() = graphics.pctwit.Image
                                If AantalWitInField() = 3 Then
                                    MeldStatus(Init.BlackMovePhrase + "Player White choose the Stone you want to move to any free position")
                                Else
                                    MeldStatus(Init.BlackMovePhrase + "Player White select And make your move")
                                End If
                                Init.MoveInProgress = False
                            End If

                    End Select
            End Select
        End If
        ' The stage box is recoloured once here; the game-over, draw and interrupt exits return
        ' before this point.
        Set_Gamestage_Color()
    End Sub

    ''' <summary>
    ''' Returns the index in Init.Pawns of the first pawn whose MyPbName equals Pawnname, or -1 when
    ''' none matches. Callers use the result directly as an array index.
    ''' </summary>
    Function GetPawnArrayID(ByRef Pawnname As String) As Integer
        Dim tmp As Integer
        Try
            tmp = -1
            For t = 0 To Init.Pawns.Length - 1
                If Init.Pawns(t).MyPbName = Pawnname Then
                    tmp = t
                    Exit For
                End If
            Next
            Return tmp
        Catch ex As Exception
            MsgBox("[ GetPawnArrayID] error:    " + ex.Message)
            If Init.DebugRun = True Then
                WriteLog("[ GetPawnArrayID] error: " + ex.Message)
            End If
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Places a stone for the current player during Placement on the point control named "v" plus
    ''' Target_Move. It takes the parked pawn whose name ends in the current yard count, reparents
    ''' that control onto the point, and records the location on the pawn and the owner on the
    ''' point. It does not touch mills or CanMove; doMorrisVeldMouseDown runs SetCanMove and
    ''' UpdateMills right after it.
    ''' </summary>
    Public Sub RegistreerMove()
        Try

            Dim myPieBox As PictureBox
            Dim imatrixpos As Integer
            Dim ipawnId As Integer
            ' Target_Move holds a point's Tag, so the control name is "v" plus the tag; tag "D1"
            ' gives "vD1".
            myPieBox = TryCast(mainfrm.Controls.Item("v" & Init.Target_Move), PictureBox)
            imatrixpos = MatrixPos4KwadrantMember(myPieBox.Name)
            Select Case Init.GameStage
                Case "Placement"
                    If imatrixpos = -1 Then
                        MsgBox("[RegistreerMove] imatrixpos = -1")
                        Exit Sub
                    End If
                    ' Both yard counts are read before the stone is placed; only the current
                    ' player's is used.
                    Dim i_in_yard As Integer = AantalWitInYard()
                    Dim z_in_yard As Integer = AantalZwartInYard()
                    Select Case Init.CurrentPlayer
                        Case "Wit"
                            Dim myPawn As PictureBox
                            ' The yard count is 9 minus stones on the board minus removed stones.
                            ' With White at 9 in yard this picks "Wit9" and then shows 8, so the
                            ' highest-numbered parked pawn goes first. After a placement undo the
                            ' count rises again and the same name is picked.
                            myPawn = TryCast(mainfrm.pb_park_white.Controls.Item("Wit" + Trim(i_in_yard.ToString())), PictureBox)
                            ipawnId = GetPawnArrayID(myPawn.Name)
                            Init.Pawns(ipawnId).MyCurrentLocation = myPieBox.Name
                            myPawn.Parent = myPieBox
                            myPawn.Location = New System.Drawing.Point(0, 0)
                            myPawn.Visible = True
                            myPawn.BringToFront()
                            mainfrm.txt_white_inyard_count.Text = CStr(i_in_yard - 1)
                            ' InUseBy stores the pawn control's name; doZet and DoUndo use it to
                            ' find the pawn control among the point's children.
                            Init.MorrisVeld(imatrixpos).InUseBy = myPawn.Name
                            Init.MorrisVeld(imatrixpos).Player = "Wit"
                            mainfrm.txt_white_infield_count.Text = AantalWitInField().ToString

                        Case "Zwart"
                            Dim myPawn As PictureBox
                            ' Black uses the same naming scheme with the "Zwart" prefix and its
                            ' own parking box.
                            myPawn = TryCast(mainfrm.pb_park_black.Controls.Item("Zwart" + z_in_yard.ToString), PictureBox)
                            ipawnId = GetPawnArrayID(myPawn.Name)
                            Init.Pawns(ipawnId).MyCurrentLocation = myPieBox.Name
                            myPawn.Parent = myPieBox
                            myPawn.Location = New System.Drawing.Point(0, 0)
                            myPawn.Visible = True
                            myPawn.BringToFront()
                            mainfrm.txt_black_inyard_count.Text = CStr(z_in_yard - 1)
                            Init.MorrisVeld(imatrixpos).InUseBy = myPawn.Name
                            Init.MorrisVeld(imatrixpos).Player = "Zwart"
                            mainfrm.txt_black_infield_count.Text = AantalZwartInField().ToString
                    End Select

                    ' The coordinate labels at these edge points are sent behind so the placed
                    ' stone shows; doZet brings them forward again when a stone leaves one of
                    ' these points.
                    Select Case Init.MorrisVeld(imatrixpos).Tag
                        Case "A1"
                            mainfrm.lblA.SendToBack()
                            mainfrm.lbl1.SendToBack()
                        Case "D1"
                            mainfrm.lblD.SendToBack()
                        Case "G1"
                            mainfrm.lblG.SendToBack()
                        Case "A4"
                            mainfrm.lblA.SendToBack()
                            mainfrm.lbl4.SendToBack()
                        Case "A7"
                            mainfrm.lblA.SendToBack()
                            mainfrm.lbl7.SendToBack()
                    End Select
            End Select
        Catch ex As Exception
            If Init.DebugRun = True Then
                WriteLog("[RegistreerMove] error: " + ex.Message)
            End If
            MsgBox("[RegistreerMove] error: " + ex.Message)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Counts opponent stones that are not in a mill, that is, the stones the current player may
    ''' take. It relies on IsInMolen from the latest UpdateMills. A result of 0 makes the handlers
    ''' skip the removal step and pass the turn.
    ''' </summary>
    Public Function NumberOfViableTargets() As Integer
        Dim tmp As Integer = 0
        Dim ViablePlayer As String
        ' The opponent is whichever colour is not CurrentPlayer.
        If Init.CurrentPlayer = "Wit" Then ViablePlayer = "Zwart" Else ViablePlayer = "Wit"
        For Each m In Init.MorrisVeld
            If m.Player = ViablePlayer And m.IsInMolen = False Then tmp += 1
        Next
        Return tmp
    End Function

    ''' <summary>
    ''' Handles a click on a stone control. A left click with ZetMetMuisToegestaan set either
    ''' removes the stone or selects it for a move. Removal happens at OpeningStage 2, MidgameStage
    ''' 3 or EndGameStage 3, which are set after a mill closes. Selection happens at MidgameStage 1
    ''' or EndGameStage 1, after which doMorrisVeldMouseDown takes the destination click. A right
    ''' click in debug runs shows the stone's point data.
    ''' </summary>
    Public Sub doStoneMouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        If Init.GameInProgress Then
            ' While the computer plays Black, clicks during Black's turn are ignored, and
            ' MoveInProgress blocks clicks while a move is being processed.
            If Init.Opponent <> "Human" And Init.CurrentPlayer = "Zwart" Then Exit Sub
            If Init.MoveInProgress = True Then Exit Sub
            Dim MyPawn As PictureBox
            Dim IPawnId As Integer
            Dim IMatrixPos As Integer
            Dim sMsg As String
            MyPawn = CType(sender, PictureBox)
            IPawnId = GetPawnArrayID(MyPawn.Name)
            ' The stone is found by its control name, and its point by the pawn's
            ' MyCurrentLocation.
            IMatrixPos = MatrixPos4KwadrantMember(Init.Pawns(IPawnId).MyCurrentLocation)
            If IMatrixPos = -1 Then MsgBox("-1 Programming error, check values now")
            If e.Button = MouseButtons.Left And Init.ZetMetMuisToegestaan = True Then
                Select Case Init.GameStage
                    ' Removal: the stone is hidden back in its parking box, its point is cleared,
                    ' and the opponent's trash count rises, which lowers that side's yard count by
                    ' one because the yard functions subtract it.
                    Case "Placement"                       'Trash Stone from board
                        Select Case Init.OpeningStage
                            Case 2
                                Dim myparking As PictureBox
                                myparking = TryCast(mainfrm.Controls.Item(Init.Pawns(IPawnId).MyParking), PictureBox)
                                ' The pawn's location becomes its parking name, so it no longer
                                ' refers to a board point.
                                MyPawn.Visible = False
                                MyPawn.Parent = myparking
                                Init.Pawns(IPawnId).MyCurrentLocation = Init.Pawns(IPawnId).MyParking
                                Init.MorrisVeld(IMatrixPos).InUseBy = "None"
                                Init.MorrisVeld(IMatrixPos).Player = "None"
                                Init.MorrisVeld(IMatrixPos).Selected4MoveMove = False
                                Init.MorrisVeld(IMatrixPos).CanMove = False
                                mainfrm.pb_white_mill.Image = graphics.pb_white_mill.Image
                                mainfrm.pb_black_mill.Image = graphics.pb_black_mill.Image
                                ' SetCanMove runs after the point is freed, so the neighbours of
                                ' the vacated point are re-evaluated. If the removed stone was in
                                ' no mill, no owned line contains it and the mill state stays
                                ' correct without UpdateMills.
                                Init.SetCanMove()
                                Select Case Init.CurrentPlayer
                                    ' The mover takes an opponent stone, so White's turn raises
                                    ' Black's trash count and Black's turn raises White's.
                                    Case "Wit"
                                        Init.TrashBlackCount += 1
                                    Case "Zwart"
                                        Init.TrashWhiteCount += 1
                                End Select
                                mainfrm.txt_black_infield_count.Text = AantalZwartInField().ToString
                                mainfrm.txt_white_infield_count.Text = AantalWitInField().ToString
                                mainfrm.txt_black_inyard_count.Text = AantalZwartInYard().ToString
                                mainfrm.txt_white_inyard_count.Text = AantalWitInYard().ToString
                                mainfrm.txt_trashcan_white.Text = Init.TrashWhiteCount.ToString
                                mainfrm.txt_trashcan_black.Text = Init.TrashBlackCount.ToString
                                mainfrm.focuskader.Visible() = False
                                mainfrm.Cursor = System.Windows.Forms.Cursors.Default
                                Init.ZetMetMuisToegestaan = False
                                Dim ikomstenwit As Integer = AantalWitInYard()
                                Dim ikomstenzwart As Integer = AantalZwartInYard()
                                ' A removal can be the last act of Placement. When both yards are
                                ' empty, the game moves to Movement at MidgameStage 1 before
                                ' handing over.
                                If ikomstenwit = 0 And ikomstenzwart = 0 Then
                                    Init.GameStage = "Movement"
                                    Init.MidgameStage = 1
                                    mainfrm.txt_gamestage.Text = Init.GameStage
                                    Set_Gamestage_Color()
                                    Dim tmpsleep As Integer = CInt(Init.SleepTime)
                                    Init.SleepTime = 2000
                                    brief_msg("Game has progressed to stage " & Init.GameStage)
                                    Init.SleepTime = tmpsleep
                                    SwapPlayers()
                                Else
                                    ' Otherwise the next player goes back to placing.
                                    Init.OpeningStage = 1
                                    SwapPlayers()
                                End If
                            Case 1
                                ' At OpeningStage 1 stone clicks do nothing; placing is done by
                                ' clicking an empty point.
                                Exit Sub
                        End Select
                    Case "Movement"
                        Select Case Init.MidgameStage
                            Case 0
                                Exit Sub
                            Case 1
                                ' For selection, Target_Move briefly holds the source tag and the
                                ' point is flagged Selected4MoveMove. doZet later finds the source
                                ' through that flag via GetIDSelected4Move, not through
                                ' Target_Move.
                                Init.Target_Move = Init.MorrisVeld(IMatrixPos).Tag
                                Init.MorrisVeld(IMatrixPos).Selected4MoveMove = True
                                If Init.DebugRun = True Then
                                    WriteLog("[doStoneMouseDown] Midgamestage 1 sets selection for " & IMatrixPos)
                                End If
                                ' The green tick is made a child of the stone so it shows on top
                                ' of it; doZet returns it to pb_park_vink.
                                mainfrm.pb_groene_vink.Parent = MyPawn
                                mainfrm.pb_groene_vink.Location = New System.Drawing.Point(12, 12)
                                mainfrm.pb_groene_vink.Visible = True
                                mainfrm.pb_groene_vink.BringToFront()
                                ' Stage 2 makes further stone clicks exit, so the selection cannot
                                ' be switched to another stone, and it lets doMorrisVeldMouseDown
                                ' accept the destination. LightDisAllowedFields then colours the
                                ' reachable points.
                                Init.MidgameStage = 2
                                LightDisAllowedFields()
                                sMsg = "Player " & PlayerEnglish() & " choose the new position."
                                MeldStatus(sMsg)
                            Case 2
                                Exit Sub
                            Case 3
                                ' Removal after a Movement mill takes the same steps as the
                                ' Placement removal, without the yard check; it then resets to
                                ' step 1 and passes the turn.
                                Dim myparking As PictureBox
                                myparking = TryCast(mainfrm.Controls.Item(Init.Pawns(IPawnId).MyParking), PictureBox)
                                MyPawn.Visible = False
                                MyPawn.Parent = myparking
                                Init.Pawns(IPawnId).MyCurrentLocation = Init.Pawns(IPawnId).MyParking
                                Init.MorrisVeld(IMatrixPos).InUseBy = "None"
                                Init.MorrisVeld(IMatrixPos).Player = "None"
                                Init.MorrisVeld(IMatrixPos).Selected4MoveMove = False
                                Init.MorrisVeld(IMatrixPos).CanMove = False
                                mainfrm.pb_white_mill.Image = graphics.pb_white_mill.Image
                                mainfrm.pb_black_mill.Image = graphics.pb_black_mill.Image
                                Init.SetCanMove()
                                Select Case Init.CurrentPlayer
                                    Case "Wit"
                                        Init.TrashBlackCount += 1
                                    Case "Zwart"
                                        Init.TrashWhiteCount += 1
                                End Select
                                mainfrm.txt_black_infield_count.Text = AantalZwartInField().ToString
                                mainfrm.txt_white_infield_count.Text = AantalWitInField().ToString
                                mainfrm.txt_black_inyard_count.Text = AantalZwartInYard().ToString
                                mainfrm.txt_white_inyard_count.Text = AantalWitInYard().ToString
                                mainfrm.txt_trashcan_white.Text = Init.TrashWhiteCount.ToString
                                mainfrm.txt_trashcan_black.Text = Init.TrashBlackCount.ToString
                                Init.MidgameStage = 1
                                SwapPlayers()
                        End Select
                    Case "Endgame"
                        ' Endgame mirrors Movement; the prompt depends on whether the mover has
                        ' exactly three stones and may jump.
                        Select Case Init.EndGameStage
                            Case 1
                                Init.Target_Move = Init.MorrisVeld(IMatrixPos).Tag
                                Init.MorrisVeld(IMatrixPos).Selected4MoveMove = True
                                If Init.DebugRun = True Then
                                    WriteLog("[doStoneMouseDown] Endgamestage 1 sets selection for " & IMatrixPos)
                                End If
                                mainfrm.pb_groene_vink.Parent = MyPawn
                                mainfrm.pb_groene_vink.Location = New System.Drawing.Point(12, 12)
                                mainfrm.pb_groene_vink.Visible = True
                                mainfrm.pb_groene_vink.BringToFront()
                                Select Case Init.CurrentPlayer
                                    Case "Wit"
                                        If AantalWitInField() = 3 Then
                                            MeldStatus("Player White choose any new position")
                                        Else
                                            MeldStatus("Player White choose the new position.")
                                        End If
                                    Case "Zwart"
                                        If AantalZwartInField() = 3 Then
                                            MeldStatus("Player Black choose any new position")
                                        Else
                                            MeldStatus("Player Black choose the new position.")
                                        End If
                                End Select
                                Init.EndGameStage = 2
                                LightDisAllowedFields()
                            Case 2
                                Exit Sub
                            Case 3
                                Dim myparking As PictureBox
                                myparking = TryCast(mainfrm.Controls.Item(Init.Pawns(IPawnId).MyParking), PictureBox)
                                MyPawn.Visible = False
                                MyPawn.Parent = myparking
                                Init.Pawns(IPawnId).MyCurrentLocation = Init.Pawns(IPawnId).MyParking
                                Init.MorrisVeld(IMatrixPos).InUseBy = "None"
                                Init.MorrisVeld(IMatrixPos).Player = "None"
                                Init.MorrisVeld(IMatrixPos).Selected4MoveMove = False
                                Init.MorrisVeld(IMatrixPos).CanMove = False
                                mainfrm.pb_white_mill.Image = graphics.pb_white_mill.Image
                                mainfrm.pb_black_mill.Image = graphics.pb_black_mill.Image
                                ' DoEvents lets the form repaint the vanished stone before the
                                ' counts change and SwapPlayers possibly shows a game-over box.
                                Application.DoEvents()
                                Select Case Init.CurrentPlayer
                                    Case "Wit"
                                        Init.TrashBlackCount += 1
                                    Case "Zwart"
                                        Init.TrashWhiteCount += 1
                                End Select
                                Init.SetCanMove()
                                mainfrm.txt_black_infield_count.Text = AantalZwartInField().ToString
                                mainfrm.txt_white_infield_count.Text = AantalWitInField().ToString
                                mainfrm.txt_black_inyard_count.Text = AantalZwartInYard().ToString
                                mainfrm.txt_white_inyard_count.Text = AantalWitInYard().ToString
                                mainfrm.txt_trashcan_white.Text = Init.TrashWhiteCount.ToString
                                mainfrm.txt_trashcan_black.Text = Init.TrashBlackCount.ToString
                                Init.EndGameStage = 1
                                SwapPlayers()
                        End Select
                End Select
            End If
            ' A right click shows details only in debug runs; otherwise it just returns.
            If e.Button = MouseButtons.Right Then
                If Init.DebugRun = True Then
                    Dim MyOwner As String
                    Dim NewLineChars As String
                    NewLineChars = ControlChars.NewLine
                    MyOwner = ""
                    Select Case Init.MorrisVeld(IMatrixPos).Player
                        Case "Wit"
                            MyOwner = "White"
                        Case "Zwart"
                            MyOwner = "Black"
                        Case Else
                            MyOwner = "None"
                    End Select
                    sMsg = "Stone:" & NewLineChars
                    sMsg = sMsg + "Stone Name: " & MyPawn.Name & NewLineChars
                    ' Replace strips every "v" from the location name for display, so "vD1" shows
                    ' as "D1".
                    sMsg = sMsg + "Current Location: " & Replace(Init.Pawns(IPawnId).MyCurrentLocation, "v", "") & NewLineChars
                    sMsg = sMsg + "Owner : " & MyOwner & NewLineChars
                    If Init.MorrisVeld(IMatrixPos).IsInMolen = True Then
                        sMsg = sMsg + "Part of a Mill: Yes" & NewLineChars
                    Else
                        sMsg = sMsg + "Part of a Mill: No" & NewLineChars
                    End If
                    If Init.MorrisVeld(IMatrixPos).CanMove = True Then
                        sMsg = sMsg + "Can Move: Yes" & NewLineChars
                    Else
                        sMsg = sMsg + "Can Move: No" & NewLineChars
                    End If
                    If Init.MorrisVeld(IMatrixPos).Selected4MoveMove = True Then
                        sMsg = sMsg + "Selected for Move: Yes"
                    Else
                        sMsg = sMsg + "Selected for Move: No"
                    End If
                    MsgBox(sMsg, vbOKCancel + vbInformation, "Pawn properties:")
                    Exit Sub
                End If
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles a click on a board point. At Placement step 1 it places a stone; at Movement or
    ''' Endgame step 2 it moves the selected stone here through doZet. After either, it snapshots
    ''' the mill count and MillHash, runs UpdateMills and compares. A higher count, or the same
    ''' count with a changed hash, means the mover closed a mill. With at least one removable stone
    ''' the stage advances to removal and the turn stays; otherwise the turn passes after a notice.
    ''' </summary>
    Public Sub doMorrisVeldMouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Dim myVeld As PictureBox
        Dim sMsg As String
        If Init.GameInProgress = False Then
            ' When no game is running, any click shows this message box and does nothing else.
            MsgBox("doMorrisVeldMouseDown exit 1")
            Exit Sub
        End If
        If Init.Opponent <> "Human" And Init.CurrentPlayer = "Zwart" Then
            Exit Sub
        End If
        If Init.MoveInProgress = True Then Exit Sub
        myVeld = CType(sender, PictureBox)
        Select Case Init.GameStage
            Case "Placement"
                Select Case Init.OpeningStage
                    Case 1
                        If e.Button = MouseButtons.Left And Init.ZetMetMuisToegestaan = True Then
                            ' The clicked point's Tag is the target. PreviousTarget keeps the bare
                            ' tag for DoUndo, which prefixes "v" to find the control in Placement.
                            Init.Target_Move = CType(myVeld.Tag, String)
                            Init.PreviousTarget = Init.Target_Move
                            Init.FirstMoveHasBeenMade = True
                            mainfrm.focuskader.Visible() = False
                            mainfrm.Cursor = System.Windows.Forms.Cursors.Default
                            Init.ZetMetMuisToegestaan = False
                            ' The snapshot is taken before RegistreerMove and UpdateMills, while
                            ' Molen and MillHash still describe the board without the new stone.
                            Dim old_totaal_aantal_molens As Integer = TotaalAantalMolens()
                            Dim old_mill_hash As Integer = Init.MillHash
                            RegistreerMove()
                            Init.SetCanMove()
                            UpdateMills()
                            ' The default is to keep placing after the turn passes. The mill
                            ' branches below set it to 2, which keeps the turn for a removal and
                            ' skips the hand-over at the end.
                            Init.OpeningStage = 1
                            ' Undo is offered for a plain placement and withdrawn again below if a
                            ' removal is pending, so undo never has to restore a removed stone.
                            SetUndo(True)
                            Dim NewTotaalAantalMolens As Integer = TotaalAantalMolens()
                            Dim new_mill_hash As Integer = Init.MillHash
                            ' More owned lines means this placement completed at least one mill; a
                            ' count going from 1 to 2 is such a case.
                            If NewTotaalAantalMolens > old_totaal_aantal_molens Then
                                Select Case Init.CurrentPlayer
                                    Case "Wit"
                                        ' The tiger image marks the pending removal; the plain
                                        ' image returns on removal, or straight away when there is
                                        ' nothing to take.
                                        mainfrm.pb_white_mill.Image = graphics.pb_white_mill_tiger.Image
                                    Case "Zwart"
                                        mainfrm.pb_black_mill.Image = graphics.pb_black_mill_tiger.Image
                                End Select
                                ' When every opponent stone sits in a mill, the new mill earns
                                ' nothing and play continues.
                                If NumberOfViableTargets() >= 1 Then
                                    Init.OpeningStage = 2
                                    SetUndo(False)
                                    MeldStatus("Player " & PlayerEnglish() & ", you closed a new mill, remove any opponents stone that is not part of a mill")
                                Else
                                    Dim tmpsleep As Integer = CInt(Init.SleepTime)
                                    Init.SleepTime = 2000
                                    brief_msg("Player " & PlayerEnglish() & ", you closed a new mill but there are no viable targets, swapping players now.")
                                    Init.SleepTime = tmpsleep
                                    Select Case Init.CurrentPlayer
                                        Case "Wit"
                                            mainfrm.pb_white_mill.Image = graphics.pb_white_mill.Image
                                        Case "Zwart"
                                            mainfrm.pb_black_mill.Image = graphics.pb_black_mill.Image
                                    End Select
                                End If
                            Else
                                ' Same total but a different hash means the set of owned lines
                                ' changed. Lines {3,7} (hash 10) becoming {5,7} (hash 12) is such
                                ' a case.
                                If (old_totaal_aantal_molens = NewTotaalAantalMolens And old_mill_hash <> new_mill_hash) Then
                                    Select Case Init.CurrentPlayer
                                        Case "Wit"
                                            mainfrm.pb_white_mill.Image = graphics.pb_white_mill_tiger.Image
                                        Case "Zwart"
                                            mainfrm.pb_black_mill.Image = graphics.pb_black_mill_tiger.Image
                                    End Select
                                    If NumberOfViableTargets() >= 1 Then
                                        Init.OpeningStage = 2
                                        SetUndo(False)
                                        MeldStatus("Player " & PlayerEnglish() & ", you closed a different mill, remove any opponents stone that is not part of a mill")
                                    Else
                                        Dim tmpsleep As Integer = CInt(Init.SleepTime)
                                        Init.SleepTime = 2000
                                        brief_msg("Player " & PlayerEnglish() & ", you closed a different mill but there are no viable targets, swapping players now.")
                                        Init.SleepTime = tmpsleep
                                        Select Case Init.CurrentPlayer
                                            Case "Wit"
                                                mainfrm.pb_white_mill.Image = graphics.pb_white_mill.Image
                                            Case "Zwart"
                                                mainfrm.pb_black_mill.Image = graphics.pb_black_mill.Image
                                        End Select
                                    End If
                                End If

                            End If
                            ' The turn passes here only when no removal is pending; otherwise the
                            ' next stone click in doStoneMouseDown finishes the turn.
                            If Init.OpeningStage = 1 Then
                                Dim ikomstenwit As Integer = AantalWitInYard()
                                Dim ikomstenzwart As Integer = AantalZwartInYard()
                                ' When the last placement empties both yards, the game switches to
                                ' Movement before SwapPlayers, so the next prompt asks for moves
                                ' and the win tests apply.
                                If ikomstenwit = 0 And ikomstenzwart = 0 Then
                                    Init.GameStage = "Movement"
                                    SetUndo(False)
                                    Init.MidgameStage = 1
                                    mainfrm.txt_gamestage.Text = Init.GameStage
                                    Set_Gamestage_Color()
                                    Dim tmpsleep As Integer = CInt(Init.SleepTime)
                                    Init.SleepTime = 2000
                                    brief_msg("Game has progressed to stage " & Init.GameStage)
                                    Init.SleepTime = tmpsleep
                                    SwapPlayers()
                                Else
                                    SwapPlayers()
                                End If
                            End If
                        End If
                    ' At OpeningStage 2 point clicks are ignored; the removal is made by clicking
                    ' a stone.
                    Case 2
                End Select
            Case "Movement"
                Select Case Init.MidgameStage
                    ' Step 1 expects a stone to be clicked first.
                    Case 1
                    Case 2                   'Moving from selected field
                        If e.Button = MouseButtons.Left And Init.ZetMetMuisToegestaan = True Then
                            ' doZet moves the selected stone. The mill snapshot taken afterwards
                            ' is still valid because only UpdateMills changes Molen and MillHash.
                            doZet(myVeld)
                            SetUndo(True)
                            Dim old_totaal_aantal_molens As Integer = TotaalAantalMolens()
                            Dim old_mill_hash As Integer = Init.MillHash
                            UpdateMills()
                            Dim new_totaal_aantal_molens As Integer = TotaalAantalMolens()
                            Dim new_mill_hash As Integer = Init.MillHash
                            ' In Movement a new mill can come from closing a fresh line while the
                            ' old ones stay intact.
                            If new_totaal_aantal_molens > old_totaal_aantal_molens Then
                                Select Case Init.CurrentPlayer
                                    Case "Wit"
                                        mainfrm.pb_white_mill.Image = graphics.pb_white_mill_tiger.Image
                                    Case "Zwart"
                                        mainfrm.pb_black_mill.Image = graphics.pb_black_mill_tiger.Image
                                End Select
                                If NumberOfViableTargets() >= 1 Then
                                    SetUndo(False)
                                    ' MidgameStage 3 makes doStoneMouseDown treat the next stone
                                    ' click as a removal, and makes this handler reject empty
                                    ' points.
                                    Init.MidgameStage = 3
                                    MeldStatus("Player " & PlayerEnglish() & ", you closed a new mill, remove any opponents stone that is not part of a mill")
                                Else
                                    Dim tmpsleep As Integer = CInt(Init.SleepTime)
                                    Init.SleepTime = 2000
                                    brief_msg("Player " & PlayerEnglish() & ", you closed a new mill but there are no viable targets, swapping players now.")
                                    Init.SleepTime = tmpsleep
                                    Select Case Init.CurrentPlayer
                                        Case "Wit"
                                            mainfrm.pb_white_mill.Image = graphics.pb_white_mill.Image
                                        Case "Zwart"
                                            mainfrm.pb_black_mill.Image = graphics.pb_black_mill.Image
                                    End Select
                                    Init.MidgameStage = 1
                                    SwapPlayers()
                                End If
                            Else
                                If old_totaal_aantal_molens = new_totaal_aantal_molens And old_mill_hash <> new_mill_hash Then
                                    Select Case Init.CurrentPlayer
                                        Case "Wit"
                                            mainfrm.pb_white_mill.Image = graphics.pb_white_mill_tiger.Image
                                        Case "Zwart"
                                            mainfrm.pb_black_mill.Image = graphics.pb_black_mill_tiger.Image
                                    End Select
                                    If NumberOfViableTargets() >= 1 Then
                                        SetUndo(False)
                                        Init.MidgameStage = 3
                                        MeldStatus("Player " + PlayerEnglish() & ", you closed a different mill, remove any opponents stone that is not part of a mill")
                                    Else
                                        Dim tmpsleep As Integer = CInt(Init.SleepTime)
                                        Init.SleepTime = 2000
                                        brief_msg("Player " + PlayerEnglish() & ", you closed a different mill but there are no viable targets, swapping players now.")
                                        Init.SleepTime = tmpsleep
                                        Select Case Init.CurrentPlayer
                                            Case "Wit"
                                                mainfrm.pb_white_mill.Image = graphics.pb_white_mill.Image
                                            Case "Zwart"
                                                mainfrm.pb_black_mill.Image = graphics.pb_black_mill.Image
                                        End Select
                                        Init.MidgameStage = 1
                                        SwapPlayers()
                                    End If
                                Else
                                    ' No new mill: back to selection, and the turn passes.
                                    Init.MidgameStage = 1
                                    SwapPlayers()
                                End If
                            End If
                        End If

                    Case 3
                        ' At step 3 a removal is expected, so an empty point only gets a warning
                        ' and the stage stays.
                        MsgBox("Please choose a stone of the opponent to remove, this is an empty field.", vbExclamation + vbOKOnly, "Morris says:")
                End Select
            Case "Endgame"
                Select Case Init.EndGameStage
                    Case 1
                    ' The Endgame move follows the same before-and-after mill test as Movement and
                    ' also keeps the draw counter.
                    Case 2                     'Moving from selected field
                        If e.Button = MouseButtons.Left And Init.ZetMetMuisToegestaan = True Then
                            If Init.DebugRun = True Then
                                WriteLog("[doMorrisVeldMouseDown] Endgamestage 2 selected tomove= " & GetIDSelected4Move())
                            End If
                            doZet(myVeld)
                            SetUndo(True)
                            Dim old_totaal_aantal_molens As Integer = TotaalAantalMolens()
                            Dim old_mill_hash As Integer = Init.MillHash
                            UpdateMills()
                            Dim new_totaal_aantal_molens As Integer = TotaalAantalMolens()
                            Dim new_mill_hash As Integer = Init.MillHash
                            If new_totaal_aantal_molens > old_totaal_aantal_molens Then
                                Select Case Init.CurrentPlayer
                                    Case "Wit"
                                        mainfrm.pb_white_mill.Image = graphics.pb_white_mill_tiger.Image
                                    Case "Zwart"
                                        mainfrm.pb_black_mill.Image = graphics.pb_black_mill_tiger.Image
                                End Select
                                If NumberOfViableTargets() >= 1 Then
                                    Init.EndGameStage = 3
                                    SetUndo(False)
                                    ' Closing a mill resets the draw counter, so the ten-move
                                    ' count starts over.
                                    Init.GelijksSpelCounter = 0
                                    MeldStatus("Player " & PlayerEnglish() & ", you closed a new mill, remove any opponents stone that is not part of a mill")
                                Else
                                    Dim tmpsleep As Integer = CInt(Init.SleepTime)
                                    Init.SleepTime = 2000
                                    brief_msg("Player " & PlayerEnglish() & ", you closed a new mill but there are no viable targets, swapping players now.")
                                    Init.SleepTime = tmpsleep
                                    Select Case Init.CurrentPlayer
                                        Case "Wit"
                                            mainfrm.pb_white_mill.Image = graphics.pb_white_mill.Image
                                        Case "Zwart"
                                            mainfrm.pb_black_mill.Image = graphics.pb_black_mill.Image
                                    End Select
                                    Init.EndGameStage = 1
                                    SwapPlayers()
                                End If
                            Else
                                If old_totaal_aantal_molens = new_totaal_aantal_molens And old_mill_hash <> new_mill_hash Then
                                    Select Case Init.CurrentPlayer
                                        Case "Wit"
                                            mainfrm.pb_white_mill.Image = graphics.pb_white_mill_tiger.Image
                                        Case "Zwart"
                                            mainfrm.pb_black_mill.Image = graphics.pb_black_mill_tiger.Image
                                    End Select
                                    If NumberOfViableTargets() >= 1 Then
                                        SetUndo(False)
                                        Init.EndGameStage = 3
                                        Init.GelijksSpelCounter = 0
                                        MeldStatus("Player " & PlayerEnglish() & ", you closed a different mill, remove any opponents stone that is not part of a mill")
                                    Else
                                        Dim tmpsleep As Integer = CInt(Init.SleepTime)
                                        Init.SleepTime = 2000
                                        brief_msg("Player " & PlayerEnglish() & ", you closed a different mill but there are no viable targets, swapping players now.")
                                        Init.SleepTime = tmpsleep
                                        Select Case Init.CurrentPlayer
                                            Case "Wit"
                                                mainfrm.pb_white_mill.Image = graphics.pb_white_mill.Image
                                            Case "Zwart"
                                                mainfrm.pb_black_mill.Image = graphics.pb_black_mill.Image
                                        End Select
                                        Init.EndGameStage = 1
                                        SwapPlayers()
                                    End If
                                Else
                                    ' A move that closes no mill counts toward the ten-move draw
                                    ' question asked in SwapPlayers.
                                    Init.GelijksSpelCounter += 1
                                    Init.EndGameStage = 1
                                    SwapPlayers()
                                End If
                            End If
                        End If
                    Case 3
                End Select
        End Select
        ' The right-click check runs after the stage handling, so while a game is in progress it
        ' shows the point's owner, occupant, CanMove and mill index in any stage.
        If e.Button = MouseButtons.Right Then
            Dim imatrixpos As Long
            imatrixpos = MatrixPos4KwadrantMember(myVeld.Name)

            Dim MyOwner As String
            MyOwner = ""
            Select Case Init.MorrisVeld(CInt(imatrixpos)).Player
                Case "Wit"
                    MyOwner = "White"
                Case "Zwart"
                    MyOwner = "Black"
                Case Else
                    MyOwner = "None"
            End Select
            sMsg = "Field : " & Init.MorrisVeld(CInt(imatrixpos)).Tag & ControlChars.Lf & _
                                 "____________________" & ControlChars.Lf & _
                                 "Owner : " & MyOwner & ControlChars.Lf & _
                                 "InUseBy : " & Init.MorrisVeld(CInt(imatrixpos)).InUseBy & ControlChars.Lf
            If Init.MorrisVeld(CInt(imatrixpos)).CanMove = True Then
                sMsg = sMsg + "Can Move : Yes" & ControlChars.Lf
            Else
                sMsg = sMsg + "Can Move : No" & ControlChars.Lf
            End If
            If Init.MorrisVeld(CInt(imatrixpos)).IsInMolen = True Then
                sMsg = sMsg + "Part of a Mill: Yes" & ControlChars.Lf & ControlChars.Lf
                sMsg = sMsg + "Molen Id =" & Init.MorrisVeld(CInt(imatrixpos)).MolenID
            Else
                sMsg = sMsg + "Part of a Mill: No" & ControlChars.Lf
            End If
            MsgBox(sMsg, vbOKOnly + vbInformation, "Field Properties:")
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' After confirmation, reverses the last placement or move, and only while UndoAllowed is set.
    ''' A Placement undo hides the stone on "v" plus PreviousTarget back in its colour's parking box
    ''' and gives that colour the turn. A Movement or Endgame undo returns the stone on
    ''' PreviousTarget to PreviousPosition, both recorded by doZet. CanMove and mills are then
    ''' recomputed and undo is switched off, so only one step can be undone.
    ''' </summary>
    Public Sub DoUndo()
        Dim MyCurrent As String
        Dim MyOpposite As String

        Select Case Init.GameStage
            Case "Placement"
                ' In Placement the routine does nothing unless undo is allowed; the later branch
                ' checks the same flag.
                If Init.UndoAllowed = False Then Exit Sub
                If Init.CurrentPlayer = "Zwart" Then
                    MyCurrent = "Black"
                    MyOpposite = "White"
                Else
                    MyCurrent = "White"
                    MyOpposite = "Black"
                End If
                Dim ask As MsgBoxResult
                ask = MsgBox("It is now " + MyCurrent + "'s turn." + ControlChars.Lf + _
                      "Please confirm give turn back to " + MyOpposite + ControlChars.Lf + _
                      "in order to undo move to " + Init.PreviousTarget, _
                      MsgBoxStyle.OkCancel + _
                      MsgBoxStyle.Question, "Morris asks:")
                If ask <> vbOK Then Exit Sub
                Dim MyTarget As PictureBox
                Dim MyPawn As PictureBox
                Dim myPawnarray As Integer
                Dim imatrixpos As Integer
                ' In Placement, PreviousTarget is a bare tag, so "v" is added here; in the
                ' Movement branch it is already a full control name set by doZet.
                imatrixpos = CInt(MatrixPos4KwadrantMember("v" & Init.PreviousTarget))
                MyTarget = TryCast(mainfrm.Controls.Item("v" & Init.PreviousTarget), PictureBox)
                ' The pawn control is found among the point's children by the name stored in
                ' InUseBy.
                MyPawn = TryCast(MyTarget.Controls.Item(Init.MorrisVeld(imatrixpos).InUseBy), PictureBox)
                myPawnarray = GetPawnArrayID(MyPawn.Name)
                MyPawn.Visible = False
                ' The owner of the undone stone gets the turn back, and the stone's location
                ' becomes the parking box name.
                If Init.MorrisVeld(imatrixpos).Player = "Wit" Then
                    MyPawn.Parent = mainfrm.pb_park_white
                    Init.Pawns(myPawnarray).MyCurrentLocation = "pb_park_white"
                    Init.CurrentPlayer = "Wit"
                Else
                    MyPawn.Parent = mainfrm.pb_park_black
                    Init.Pawns(myPawnarray).MyCurrentLocation = "pb_park_black"
                    Init.CurrentPlayer = "Zwart"
                End If
                Init.MorrisVeld(imatrixpos).Player = "None"
                Init.MorrisVeld(imatrixpos).InUseBy = "None"
                Init.SetCanMove()
                UpdateMills()
                mainfrm.txt_black_infield_count.Text = AantalZwartInField().ToString
                mainfrm.txt_white_infield_count.Text = AantalWitInField().ToString
                mainfrm.txt_black_inyard_count.Text = AantalZwartInYard().ToString
                mainfrm.txt_white_inyard_count.Text = AantalWitInYard().ToString
                Init.SendAllToBack()
                SetUndo(False)
                If Init.CurrentPlayer = "Wit" Then
                    mainfrm.pctCurrKleur.Image() = graphics.pctwit.Image
                    MeldStatus("Undo ready, Player White select and make your move")
                Else
                    mainfrm.pctCurrKleur.Image() = graphics.pctzwart.Image
                    MeldStatus("Undo ready, Player Black select and make your move")
                End If
                Exit Sub

            Case "Movement", "Endgame"
                If Init.UndoAllowed = True Then
                    Dim MyCurrentPlayer As String
                    Dim MyTargetPlayer As String
                    If Init.CurrentPlayer = "Zwart" Then
                        MyCurrentPlayer = "Black"
                        MyTargetPlayer = "White"
                    Else
                        MyCurrentPlayer = "White"
                        MyTargetPlayer = "Black"
                    End If

                    Dim ask As MsgBoxResult
                    ask = MsgBox("It is now " & MyCurrentPlayer & "'s turn." & ControlChars.Lf & _
                                 "Please confirm give turn back to " & MyTargetPlayer & ControlChars.Lf & _
                                 "in order to undo move to " & Replace(Init.PreviousTarget, "v", ""), MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Morris asks:")
                    If ask = vbOK Then
                        Dim pmymoveto As Integer
                        Dim pMyPrevTarget As Integer
                        Dim myLocation As PictureBox
                        Dim MyTarget As PictureBox
                        Dim MyPawn As PictureBox
                        Dim myPawnArrayid As Integer
                        ' pmymoveto is the origin point, where the stone goes back; pMyPrevTarget
                        ' is the point it had moved to.
                        pmymoveto = MatrixPos4KwadrantMember(Init.PreviousPosition)
                        pMyPrevTarget = MatrixPos4KwadrantMember(Init.PreviousTarget)
                        myLocation = TryCast(mainfrm.Controls.Item(Init.PreviousPosition), PictureBox)
                        MyTarget = TryCast(mainfrm.Controls.Item(Init.PreviousTarget), PictureBox)
                        myPawnArrayid = GetPawnArrayID(Init.MorrisVeld(pMyPrevTarget).InUseBy)
                        MyPawn = TryCast(MyTarget.Controls.Item(Init.MorrisVeld(pMyPrevTarget).InUseBy), PictureBox)
                        ' The turn goes back to the other player, and the restored point's owner
                        ' is set from that player rather than read from the pawn.
                        If MyTargetPlayer = "White" Then
                            Init.CurrentPlayer = "Wit"
                        Else
                            Init.CurrentPlayer = "Zwart"
                        End If

                        ' The pawn control is reparented to the origin point and placed at its
                        ' corner, as doZet does for a move.
                        MyPawn.Parent = myLocation
                        MyPawn.Location = New System.Drawing.Point(0, 0)
                        MyPawn.BringToFront()
                        Init.MorrisVeld(pMyPrevTarget).Player = "None"
                        Init.MorrisVeld(pMyPrevTarget).InUseBy = "None"
                        If Init.CurrentPlayer = "Wit" Then
                            Init.Pawns(myPawnArrayid).MyCurrentLocation = myLocation.Name
                            Init.Pawns(myPawnArrayid).myPlayer = "Wit"
                            Init.MorrisVeld(pmymoveto).Player = "Wit"
                            Init.MorrisVeld(pmymoveto).InUseBy = Init.Pawns(myPawnArrayid).MyPbName
                        Else
                            Init.Pawns(myPawnArrayid).MyCurrentLocation = myLocation.Name
                            Init.Pawns(myPawnArrayid).myPlayer = "Zwart"
                            Init.MorrisVeld(pmymoveto).Player = "Zwart"
                            Init.MorrisVeld(pmymoveto).InUseBy = Init.Pawns(myPawnArrayid).MyPbName
                        End If
                        Init.SetCanMove()
                        UpdateMills()
                        Init.SendAllToBack()
                        SetUndo(False)
                        If Init.CurrentPlayer = "Wit" Then
                            mainfrm.pctCurrKleur.Image() = graphics.pctwit.Image
                            MeldStatus("Undo ready, Player White select and make your move")
                        Else
                            mainfrm.pctCurrKleur.Image() = graphics.pctzwart.Image
                            MeldStatus("Undo ready, Player Black select and make your move")
                        End If
                    End If
                    Exit Sub
                End If
        End Select
        Exit Sub
    End Sub

    ''' <summary>
    ''' Sets UndoAllowed and the undo button image. When the vs-computer button is checked, the flag
    ''' is forced false whatever Waarde is.
    ''' </summary>
    Public Sub SetUndo(ByVal Waarde As Boolean)
        Init.UndoAllowed = Waarde
        If mainfrm.rb_vs_computer.Checked = True Then
            Init.UndoAllowed = False
        End If
        If Init.UndoAllowed = True Then
            mainfrm.pb_undo.Image = graphics.pb_undo.Image
        Else
            mainfrm.pb_undo.Image = graphics.pb_undo_grey.Image
        End If
    End Sub


    ''' <summary>
    ''' Moves the stone on the point flagged Selected4MoveMove to point Ik. Ik's Tag becomes
    ''' Target_Move, and the pawn control is reparented from its current location control to the
    ''' target. Both MorrisVeld entries and the pawn's MyCurrentLocation are updated, and
    ''' PreviousPosition and PreviousTarget keep the two control names for DoUndo. Mills are not
    ''' updated here; callers run UpdateMills afterwards.
    ''' </summary>
    Public Sub doZet(ByVal Ik As PictureBox)
        Dim iMyFieldId As Integer
        Dim iImatrixpos As Integer
        Dim imypawnId As Integer
        Init.ResetMorrisImages()
        Init.Target_Move = CStr(Ik.Tag)
        iMyFieldId = GetIDSelected4Move()

        ' Without a selected point nothing is moved.
        If iMyFieldId <> -1 Then
            iImatrixpos = CInt(MatrixPos4KwadrantMember("v" & Init.Target_Move))
            mainfrm.pb_groene_vink.Parent = mainfrm.pb_park_vink
            mainfrm.pb_groene_vink.Visible = False
            imypawnId = GetPawnArrayID(Init.MorrisVeld(iMyFieldId).InUseBy)
            ' A selected point with no matching pawn ends the move before the board changes; only
            ' the tick has already been parked.
            If imypawnId = -1 Then
                MsgBox("Hier is pawnid -1 , ik ga exit sub, currentplayer = " + Init.CurrentPlayer + " en selected2move=" + Init.MorrisVeld(iMyFieldId).Tag)
                Exit Sub
            End If
            Dim myLocation As PictureBox
            ' The pawn control is reached through its current location control and that control's
            ' children, so MyCurrentLocation must name the control that actually holds it.
            myLocation = TryCast(mainfrm.Controls.Item(Init.Pawns(imypawnId).MyCurrentLocation), PictureBox)
            Dim MyPawn As PictureBox
            MyPawn = TryCast(myLocation.Controls.Item(Init.Pawns(imypawnId).MyPbName), PictureBox)
            Dim MyTarget As PictureBox
            MyTarget = TryCast(mainfrm.Controls.Item("v" & Init.target_move), PictureBox)
            MyPawn.Parent = MyTarget
            MyPawn.Location = New System.Drawing.Point(0, 0)
            MyPawn.BringToFront()
            ' These two names, both with the "v" prefix, are exactly what DoUndo's Movement branch
            ' looks up.
            Init.PreviousPosition = myLocation.Name
            Init.PreviousTarget = MyTarget.Name
            Init.MorrisVeld(iImatrixpos).InUseBy = Init.Pawns(imypawnId).MyPbName
            Init.MorrisVeld(iImatrixpos).Player = Init.CurrentPlayer
            Init.Pawns(imypawnId).MyCurrentLocation = MyTarget.Name
            Init.MorrisVeld(iMyFieldId).InUseBy = "None"
            Init.MorrisVeld(iMyFieldId).Player = "None"
            Init.MorrisVeld(iMyFieldId).Selected4MoveMove = False
            ' CanMove depends on which points are empty, so it is recomputed after both points
            ' have changed.
            Init.SetCanMove()
            ' Labels at a vacated edge point come forward again and labels at the destination go
            ' behind, matching what RegistreerMove does on placement.
            Select Case Init.MorrisVeld(iMyFieldId).Tag
                Case "A1"
                    mainfrm.lblA.BringToFront()
                    mainfrm.lbl1.BringToFront()
                Case "D1"
                    mainfrm.lblD.BringToFront()
                Case "G1"
                    mainfrm.lblG.BringToFront()
                Case "A4"
                    mainfrm.lblA.BringToFront()
                    mainfrm.lbl4.BringToFront()
                Case "A7"
                    mainfrm.lblA.BringToFront()
                    mainfrm.lbl7.BringToFront()
            End Select
            Select Case Init.MorrisVeld(iImatrixpos).Tag
                Case "A1"
                    mainfrm.lblA.SendToBack()
                    mainfrm.lbl1.SendToBack()
                Case "D1"
                    mainfrm.lblD.SendToBack()
                Case "G1"
                    mainfrm.lblG.SendToBack()
                Case "A4"
                    mainfrm.lblA.SendToBack()
                    mainfrm.lbl4.SendToBack()
                Case "A7"
                    mainfrm.lblA.SendToBack()
                    mainfrm.lbl7.SendToBack()
            End Select
            ' All selection flags are cleared, so GetIDSelected4Move returns -1 until the next
            ' selection.
            For t As Integer = 0 To 23
                Init.MorrisVeld(t).Selected4MoveMove = False
            Next

        End If
    End Sub


    ''' <summary>
    ''' Sets IsABlockingBlackStone on movable Black stones, starting from scratch on each call. The
    ''' first pass flags every movable Black stone that neighbours a member of a White-owned mill.
    ''' The second pass finds lines holding two White stones and one movable Black stone and flags
    ''' that Black stone. It does so in Endgame when White has exactly three stones, and otherwise
    ''' only if the Black stone also touches a White stone outside that line.
    ''' </summary>
    Public Sub SetBlockingBlackStones()

        Dim NumberOfBlackPawnsInMill As Integer
        Dim NumberOfWhitePawnsInMill As Integer
        Dim PotentialMillMemberPosition As Integer
        For g As Integer = 0 To 23
            Init.MorrisVeld(g).IsABlockingBlackStone = False
        Next
        For Each myMolen In Init.Molen
            NumberOfBlackPawnsInMill = 0
            NumberOfWhitePawnsInMill = 0
            PotentialMillMemberPosition = -1
            If myMolen.Player = "Wit" Then
                ' Buren lists the point indices next to each White mill member; any movable Black
                ' stone there gets flagged.
                For Each myMill In myMolen.MolenMembers
                    PotentialMillMemberPosition = MatrixPos4KwadrantMember(myMill)
                    For Each myBuur In Init.MorrisVeld(PotentialMillMemberPosition).Buren
                        If Init.MorrisVeld(myBuur).Player = "Zwart" And Init.MorrisVeld(myBuur).CanMove = True Then
                            Init.MorrisVeld(myBuur).IsABlockingBlackStone = True
                        End If
                    Next
                Next
            End If
        Next
        'If endgame and whitecount = 3 then every BLACK canmovestone can Possibly be the blocking one, 
        'otherwise the blocker can only be part of a neighbouring white mill.
        Dim PotentialBlockMemberPosition As Integer = -1
        Dim myBuren As String
        For Each myMolen In Init.Molen
            myBuren = ""
            NumberOfBlackPawnsInMill = 0
            NumberOfWhitePawnsInMill = 0
            PotentialMillMemberPosition = -1
            ' Members are scanned in order and the scan stops at the first empty point. Two White
            ' plus one Black needs all three points filled, so stopping early cannot hide a match.
            For Each myMill In myMolen.MolenMembers
                PotentialMillMemberPosition = MatrixPos4KwadrantMember(myMill)
                ' myBuren concatenates the names of the line's members; InStr against it below
                ' tests whether a neighbour belongs to this same line.
                myBuren = myBuren + myMill
                Select Case Init.MorrisVeld(PotentialMillMemberPosition).Player
                    Case "Wit"
                        NumberOfWhitePawnsInMill += 1
                    Case "Zwart"
                        If Init.MorrisVeld(PotentialMillMemberPosition).CanMove = True Then
                            NumberOfBlackPawnsInMill += 1
                            ' PotentialBlockMemberPosition is not reset per line, but whenever a
                            ' line scores two White and one Black it was reassigned within that
                            ' line, so it points at this line's Black stone.
                            PotentialBlockMemberPosition = PotentialMillMemberPosition
                        End If
                    Case "None"
                        Exit For
                End Select
            Next
            If NumberOfWhitePawnsInMill = 2 And NumberOfBlackPawnsInMill = 1 Then
                If Init.GameStage = "Endgame" And AantalWitInField() = 3 Then
                    Init.MorrisVeld(PotentialBlockMemberPosition).IsABlockingBlackStone = True
                Else
                    For Each myBuur In Init.MorrisVeld(PotentialBlockMemberPosition).Buren
                        ' Outside that Endgame case, the Black stone counts only if a neighbouring
                        ' White stone from outside this line could step into its point once Black
                        ' leaves.
                        If Init.MorrisVeld(myBuur).Player = "Wit" And InStr(myBuren, Init.MorrisVeld(myBuur).MyPbName) = 0 Then
                            Init.MorrisVeld(PotentialBlockMemberPosition).IsABlockingBlackStone = True
                        End If
                    Next
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Applies the same two tests as SetBlockingBlackStones, without the Endgame three-stone case,
    ''' and collects the Black point names instead of flagging them. The names come back through
    ''' BlockingBlack, and the return value is the last index used. The entry count is therefore the
    ''' result plus one; -1 means none, and BlockingBlack is then Nothing. A stone can appear more
    ''' than once, for example once for each White mill member it borders.
    ''' </summary>
    Public Function BlackStoneCanMoveButBlocksPotentialWhiteMill(ByRef BlockingBlack() As String) As Integer
        Dim WhitePawnsInMill As Integer = 0
        Dim BlackPawnsInMill As Integer = 0
        Dim PotentialMillMemberPosition As Integer = -1
        Dim BlackBlockingPawns() As String
        Dim BlackBlockerCount As Integer = -1
        For Each myMolen In Init.Molen
            WhitePawnsInMill = 0
            BlackPawnsInMill = 0
            PotentialMillMemberPosition = -1
            If myMolen.Player = "Wit" Then
                For Each myMill In myMolen.MolenMembers
                    PotentialMillMemberPosition = MatrixPos4KwadrantMember(myMill)
                    For Each myBuur In Init.MorrisVeld(PotentialMillMemberPosition).Buren
                        If Init.MorrisVeld(myBuur).Player = "Zwart" And Init.MorrisVeld(myBuur).CanMove = True Then
                            BlackBlockerCount += 1
                            ' ReDim Preserve grows the array by one for each hit; the counter
                            ' starts at -1, so the first hit lands at index 0.
                            ReDim Preserve BlackBlockingPawns(BlackBlockerCount)
                            BlackBlockingPawns(BlackBlockerCount) = Init.MorrisVeld(myBuur).MyPbName
                        End If
                    Next
                Next
            End If
        Next
        Dim PotentialBlockMemberPosition As Integer = -1
        Dim myBuren As String
        For Each myMolen In Init.Molen
            myBuren = ""
            BlackPawnsInMill = 0
            WhitePawnsInMill = 0
            PotentialMillMemberPosition = -1
            ' As in SetBlockingBlackStones, the scan stops at an empty member, and myBuren
            ' collects the member names for the InStr test.
            For Each myMill In myMolen.MolenMembers
                PotentialMillMemberPosition = MatrixPos4KwadrantMember(myMill)
                myBuren = myBuren + myMill
                Select Case Init.MorrisVeld(PotentialMillMemberPosition).Player
                    Case "Wit"
                        WhitePawnsInMill += 1
                    Case "Zwart"
                        If Init.MorrisVeld(PotentialMillMemberPosition).CanMove = True Then
                            BlackPawnsInMill += 1
                            PotentialBlockMemberPosition = PotentialMillMemberPosition
                        End If
                    Case "None"
                        Exit For
                End Select
            Next
            If WhitePawnsInMill = 2 And BlackPawnsInMill = 1 Then
                For Each myBuur In Init.MorrisVeld(PotentialBlockMemberPosition).Buren
                    If Init.MorrisVeld(myBuur).Player = "Wit" And InStr(myBuren, Init.MorrisVeld(myBuur).MyPbName) = 0 Then
                        BlackBlockerCount += 1
                        ReDim Preserve BlackBlockingPawns(BlackBlockerCount)
                        BlackBlockingPawns(BlackBlockerCount) = Init.MorrisVeld(PotentialBlockMemberPosition).MyPbName
                    End If
                Next
            End If
        Next
        ' The local array is handed back through the ByRef parameter; it stays Nothing when no hit
        ' was found.
        BlockingBlack = BlackBlockingPawns
        Return BlackBlockerCount
    End Function

    ''' <summary>
    ''' Clears only the status strip item; txt_info keeps its text. DoEvents repaints at once.
    ''' </summary>
    Public Sub LeegStatus()
        mainfrm.lbl_status.Items.Item("status").Text = ""
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Shows the message in both the "status" strip item and txt_info. DoEvents makes it appear
    ''' even while the caller keeps the UI thread busy.
    ''' </summary>
    Public Sub MeldStatus(ByVal Bericht As String)
        mainfrm.lbl_status.Items.Item("status").Text = Bericht
        mainfrm.txt_info.Text = Bericht
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Like MeldStatus, but holds the message for SleepTime milliseconds by sleeping on the UI
    ''' thread, during which the form does not respond. It then clears the status strip while
    ''' txt_info keeps the text.
    ''' </summary>
    Public Sub brief_msg(ByVal Bericht As String)
        mainfrm.lbl_status.Items.Item("status").Text = Bericht
        mainfrm.txt_info.Text = Bericht
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(CInt(Init.SleepTime))
        LeegStatus()
    End Sub

    ''' <summary>
    ''' Appends one line to DebugLogFile, creating LogDir first when it is missing. The file is
    ''' opened and closed on every call. Errors are shown in a message box instead of being passed
    ''' up; callers guard the call with Init.DebugRun.
    ''' </summary>
    Public Sub WriteLog(ByVal Msg As String)
        Try
            If Directory.Exists(Init.LogDir) = False Then
                Directory.CreateDirectory(Init.LogDir)
            End If
            ' File.AppendText creates the file when it is absent, and Using closes the writer even
            ' when Write fails.
            Using sw As StreamWriter = File.AppendText(Init.DebugLogFile)
                sw.Write(Msg + vbCrLf)
                sw.Flush()
            End Using
        Catch ex As Exception
            MsgBox("[WriteLog] error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counts White points with CanMove set, as last computed by SetCanMove; SwapPlayers treats 0
    ''' outside Placement as a White loss.
    ''' </summary>
    Function AantalWitThatCanMove() As Integer
        AantalWitThatCanMove = 0
        For t = 0 To 23
            If Init.MorrisVeld(t).Player = "Wit" And Init.MorrisVeld(t).CanMove = True Then
                AantalWitThatCanMove += 1
            End If
        Next
        Return AantalWitThatCanMove
    End Function
    Function AantalZwartThatCanMove() As Integer
        AantalZwartThatCanMove = 0
        For t = 0 To 23
            If Init.MorrisVeld(t).Player = "Zwart" And Init.MorrisVeld(t).CanMove = True Then
                AantalZwartThatCanMove += 1
            End If
        Next
        Return AantalZwartThatCanMove
    End Function

    ''' <summary>
    ''' Counts stones on the board by owner. SwapPlayers and the handlers treat 3 as the Endgame
    ''' threshold and 2 as a loss.
    ''' </summary>
    Function AantalWitInField() As Integer
        AantalWitInField = 0
        For q = 0 To 23
            If Init.MorrisVeld(q).Player = "Wit" Then
                AantalWitInField += 1
            End If
        Next
        Return AantalWitInField
    End Function
    Function AantalZwartInField() As Integer
        AantalZwartInField = 0
        For q = 0 To 23
            If Init.MorrisVeld(q).Player = "Zwart" Then
                AantalZwartInField += 1
            End If
        Next
        Return AantalZwartInField
    End Function
    ''' <summary>
    ''' Counts stones not yet placed: 9 minus White stones on the board minus White stones removed.
    ''' With 5 on the board and 2 removed it gives 2. RegistreerMove uses the value as the name
    ''' suffix of the next pawn, and both yards at 0 ends Placement.
    ''' </summary>
    Function AantalWitInYard() As Integer
        AantalWitInYard = 9
        For k As Integer = 0 To 23
            If Init.MorrisVeld(k).Player = "Wit" Then
                AantalWitInYard -= 1
            End If
        Next
        AantalWitInYard = AantalWitInYard - Init.TrashWhiteCount
        Return AantalWitInYard
    End Function
    Function AantalZwartInYard() As Integer
        AantalZwartInYard = 9
        For k As Integer = 0 To 23
            If Init.MorrisVeld(k).Player = "Zwart" Then
                AantalZwartInYard -= 1
            End If
        Next
        AantalZwartInYard = AantalZwartInYard - Init.TrashBlackCount
        Return AantalZwartInYard
    End Function

    ''' <summary>
    ''' Counts lines whose owner is not "None" after the last UpdateMills; together with MillHash it
    ''' forms the before-and-after mill test in doMorrisVeldMouseDown.
    ''' </summary>
    Function TotaalAantalMolens() As Integer
        TotaalAantalMolens = 0
        For t As Integer = 0 To Init.Molen.Length - 1
            If Init.Molen(t).Player <> "None" Then TotaalAantalMolens = TotaalAantalMolens + 1
        Next
        Return TotaalAantalMolens
    End Function
    ''' <summary>
    ''' Returns the index of the first point flagged Selected4MoveMove, or -1. A flagged point
    ''' without a stone triggers a warning box, but its index is still returned.
    ''' </summary>
    Function GetIDSelected4Move() As Integer
        Dim tmp As Integer = -1
        For t = 0 To 23
            If Init.MorrisVeld(t).Selected4MoveMove = True Then
                If Init.MorrisVeld(t).InUseBy = "None" Then
                    MsgBox("er is een veld geselecteerd zonder Pawn!")
                End If
                tmp = t
                Exit For
            End If
        Next
        Return tmp
    End Function

    ''' <summary>
    ''' Colours txt_gamestage for each stage; any other stage, such as "Game Over", leaves the
    ''' colours as they were.
    ''' </summary>
    Public Sub Set_Gamestage_Color()
        Select Case Init.GameStage
            Case "Placement"
                mainfrm.txt_gamestage.BackColor = Color.LightYellow
                mainfrm.txt_gamestage.ForeColor = Color.Black
            Case "Movement"
                mainfrm.txt_gamestage.BackColor = Color.LightGreen
                mainfrm.txt_gamestage.ForeColor = Color.Black
            Case "Endgame"
                mainfrm.txt_gamestage.BackColor = Color.OrangeRed
                mainfrm.txt_gamestage.ForeColor = Color.White
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Paints every empty point red, then repaints green the empty neighbours of the selected
    ''' point, so green marks the one-step destinations and red the rest.
    ''' </summary>
    Private Sub AllowOneStep()
        For t = 0 To 23
            If Init.MorrisVeld(t).InUseBy = "None" Then
                Dim MyVeld As PictureBox
                MyVeld = TryCast(mainfrm.Controls.Item(Init.MorrisVeld(t).MyPbName), PictureBox)
                MyVeld.Image = graphics.pb_red.Image
                MyVeld.BringToFront()
            End If
        Next
        For t = 0 To 23
            If Init.MorrisVeld(t).Selected4MoveMove = True Then
                For Each myBuur In Init.MorrisVeld(t).Buren
                    If Init.MorrisVeld(myBuur).Player = "None" Then
                        Dim MyVeld As PictureBox
                        MyVeld = TryCast(mainfrm.Controls.Item(Init.MorrisVeld(myBuur).MyPbName), PictureBox)
                        MyVeld.Image = graphics.pb_green.Image
                        MyVeld.BringToFront()
                    End If
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Highlights destinations after a stone is selected. In Movement step 2, and in Endgame for a
    ''' side with more than three stones, the one-step neighbours are shown. At Endgame step 2, a
    ''' side with exactly three stones gets every empty point painted green. Other stages paint
    ''' nothing.
    ''' </summary>
    Public Sub LightDisAllowedFields()
        Dim t As Integer
        Select Case Init.GameStage
            Case "Movement"
                If Init.MidgameStage = 2 Then
                    AllowOneStep()
                End If
            Case "Endgame"
                Select Case Init.EndGameStage
                    Case 2
                        Select Case Init.CurrentPlayer
                            Case "Wit"
                                ' A side with exactly three stones may go to any empty point, so
                                ' no red marking is applied for it.
                                If AantalWitInField() = 3 Then
                                    For t = 0 To 23
                                        If Init.MorrisVeld(t).InUseBy = "None" Then
                                            Dim MyVeld As PictureBox
                                            MyVeld = TryCast(mainfrm.Controls.Item(Init.MorrisVeld(t).MyPbName), PictureBox)
                                            MyVeld.Image = graphics.pb_green.Image
                                            MyVeld.BringToFront()
                                        End If
                                    Next
                                    Exit Sub
                                Else
                                    AllowOneStep()
                                    Exit Sub
                                End If
                            Case "Zwart"
                                If AantalZwartInField() = 3 Then
                                    For t = 0 To 23
                                        If Init.MorrisVeld(t).InUseBy = "None" Then
                                            Dim MyVeld As PictureBox
                                            MyVeld = TryCast(mainfrm.Controls.Item(Init.MorrisVeld(t).MyPbName), PictureBox)
                                            MyVeld.Image = graphics.pb_green.Image
                                            MyVeld.BringToFront()
                                        End If
                                    Next
                                    Exit Sub
                                Else
                                    AllowOneStep()
                                    Exit Sub
                                End If
                        End Select

                End Select
        End Select
        Exit Sub
    End Sub

End Module
