' Runs the game board form's buttons and the mouse events of its 24 board point controls and nine
' Wit stone controls. The handlers read and overwrite state that lives in form fields and is used
' elsewhere in the class: GameStage, MidgameStage, EndGameStage, GameInProgress, the waiting flags
' and the MorrisVeld array. The buttons start or reset a game, store the opponent choice, or back
' out of a half-made move. On the controls, MouseDown goes to doMorrisVeldMouseDown or
' doStoneMouseDown, MouseEnter and MouseHover run an allowed-target check, and MouseLeave hides
' the shared focuskader frame.
Partial Public Class Mainfrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backs out of a half-made move. In the Movement stage at sub-stage 2 or 3, or in the Endgame
    ''' stage at sub-stage 2, it hides the tick, sets the sub-stage back to 1, clears
    ''' Selected4MoveMove on every board entry and redraws, so the same player picks a stone again.
    ''' Any other combination does nothing, including sub-stage 0 or 1. Example: MidgameStage = 3
    ''' becomes 1, while EndGameStage = 3 is left unchanged.
    ''' </summary>
    Private Sub pb_groene_vink_Click(sender As Object, e As System.EventArgs) Handles pb_groene_vink.Click
        Select Case GameStage
            Case "Movement"
                Select Case MidgameStage
                    Case 2, 3
                        ' The tick goes back under pb_park_vink and is hidden, the same two steps
                        ' as in the Endgame branch, so both branches leave it in one resting
                        ' place.
                        pb_groene_vink.Parent = pb_park_vink
                        pb_groene_vink.Visible = False
                        MidgameStage = 1
                        ' All 24 entries, indexes 0 to 23, are cleared so that no point keeps a
                        ' selection mark from the abandoned move.
                        For i = 0 To 23
                            MorrisVeld(i).Selected4MoveMove = False
                        Next
                        ' Redrawing happens once, after every flag has been cleared, rather than
                        ' inside the loop.
                        ResetMorrisImages()
                        ' The turn is not swapped here, so PlayerEnglish still names the player
                        ' who was in the middle of moving.
                        MeldStatus("Player " & PlayerEnglish() & " choose the Stone you want to move")
                End Select
            Case "Endgame"
                Select Case EndGameStage
                    ' Only sub-stage 2 is handled here, whereas the Movement branch also accepts
                    ' 3.
                    Case 2
                        pb_groene_vink.Parent = pb_park_vink
                        pb_groene_vink.Visible = False
                        EndGameStage = 1
                        ' This is the same clearing as in the Movement branch; both must cover the
                        ' full 0 to 23 range.
                        For i = 0 To 23
                            MorrisVeld(i).Selected4MoveMove = False
                        Next
                        ResetMorrisImages()
                        MeldStatus("Player " & PlayerEnglish() & " choose the Stone you want to move")
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Starts a fresh game. If a game is running, the user must confirm first; with no game
    ''' running, the board is reset at once and GameInProgress is switched on. Both paths zero
    ''' MidgameStage, EndGameStage and GelijksSpelCounter, empty BlackMovePhrase, and clear
    ''' FirstMoveHasBeenMade and MoveInProgress. Both rebuild the board through InitMorrisVeld and
    ''' ResetPawns, refresh the stage colour, and end with White waiting to place the first stone.
    ''' </summary>
    Private Sub btn_new_game_Click(sender As Object, e As System.EventArgs) Handles btn_new_game.Click
        If GameInProgress Then
            ' UserInterrupt is raised before the modal dialog opens and stays raised while it is
            ' shown, so any code that reads it during that time sees the game as interrupted.
            ' Either answer lowers it again.
            UserInterrupt = True
            ' MsgBoxStyle.Question and MsgBoxStyle.YesNo are separate bit flags, so adding them
            ' gives the same value as combining them with Or.
            Dim msg As MsgBoxResult = MsgBox("Realy stop current game and reset board?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Game interrupted by user")
            If msg = MsgBoxResult.Yes Then
                ' The crown image left over from the previous game is hidden.
                pb_crown.Visible = False
                FirstMoveHasBeenMade = False
                BlackMovePhrase = ""
                MidgameStage = 0
                EndGameStage = 0
                GelijksSpelCounter = 0
                UserInterrupt = False
                ' Both waiting flags are cleared while the board and pawns are rebuilt, and only
                ' WhiteWaiting4Move is set afterwards, so White always opens the new game.
                BlackWaiting4Move = False
                WhiteWaiting4Move = False
                MoveInProgress = False
                InitMorrisVeld()
                Set_Gamestage_Color()
                ResetPawns()
                ' Undo is switched off for the restarted game. GameInProgress is not written here,
                ' because it is already true on this path.
                SetUndo(False)
                WhiteWaiting4Move = True
                MeldStatus("Player White, place a stone on any vacant point")
            Else
                ' Answering No leaves the running game as it was; the only change is that
                ' UserInterrupt is lowered.
                UserInterrupt = False
            End If
        Else
            ' With no game running, no confirmation is asked. The same fields are reset as in the
            ' confirmed branch, but SetUndo is not called, and ResetPawns runs before
            ' Set_Gamestage_Color.
            pb_crown.Visible = False
            MidgameStage = 0
            EndGameStage = 0
            FirstMoveHasBeenMade = False
            BlackMovePhrase = ""
            GelijksSpelCounter = 0
            BlackWaiting4Move = False
            WhiteWaiting4Move = False
            UserInterrupt = False
            MoveInProgress = False
            InitMorrisVeld()
            ResetPawns()
            Set_Gamestage_Color()
            ' GameInProgress is switched on only on this path. That is what lets
            ' btn_make_move_Click and the confirmation branch above treat a game as running.
            GameInProgress = True
            WhiteWaiting4Move = True
            MeldStatus("Player White, place a stone on any vacant point")
        End If
    End Sub

    ''' <summary>
    ''' Stores the Human opponent choice. CheckedChanged fires for both radio buttons when the
    ''' selection moves between them, so the Checked test lets only the newly chosen button write.
    ''' While FormIsStarting is true, changes are neither applied to Opponent nor saved.
    ''' </summary>
    Private Sub rb_man_to_man_CheckedChanged(sender As Object, e As System.EventArgs) Handles rb_man_to_man.CheckedChanged
        If Not FormIsStarting Then
            If rb_man_to_man.Checked Then
                Opponent = "Human"
                ' My.Settings.Save writes the user setting immediately, so the choice is kept even
                ' if the application does not close normally.
                My.Settings.Opponent = Opponent
                My.Settings.Save()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of rb_man_to_man_CheckedChanged for the Computer choice. These two handlers only
    ''' ever write the exact strings Human or Computer into Opponent and the setting.
    ''' </summary>
    Private Sub rb_vs_computer_CheckedChanged(sender As Object, e As System.EventArgs) Handles rb_vs_computer.CheckedChanged
        If Not FormIsStarting Then
            If rb_vs_computer.Checked Then
                Opponent = "Computer"
                My.Settings.Opponent = Opponent
                My.Settings.Save()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Commits the move the current player has prepared. It has no parameters and no Handles
    ''' clause, so it is not raised by any event and must be called directly. With no game running,
    ''' it only reports that and changes no state.
    ''' </summary>
    Public Sub btn_make_move_Click()
        If Not GameInProgress Then
            MeldStatus("No game currently running")
            Exit Sub
        End If
        ' MoveInProgress stays true while the four calls below run, and is lowered only after all
        ' of them have returned.
        MoveInProgress = True
        ' FirstMoveHasBeenMade is set before the move is recorded, so it is already true during
        ' RegistreerMove and the calls after it.
        FirstMoveHasBeenMade = True
        ' The order is fixed. UpdateMills and SetCanMove run only after RegistreerMove has
        ' recorded the move, and SwapPlayers runs last, so none of the three earlier calls sees
        ' the turn already handed to the other player.
        RegistreerMove()
        UpdateMills()
        SetCanMove()
        SwapPlayers()
        MoveInProgress = False
    End Sub

    '************************************************************
    '*      DIT ZIJN ALLE EVENTPROCCEDURES IN ONDERSTAAND
    '       CODE                                               *
    '************************************************************

    Private Sub Mainfrm_MouseEnter(sender As Object, e As System.EventArgs) Handles Me.MouseEnter
        ' Whenever the pointer enters the form's own surface, the cursor is set back to the
        ' default arrow, whatever shape it had before.
        Me.Cursor = Cursors.Default
    End Sub

    'Behandelt de muisevents van het Morris veld
    Private Sub vA1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vA1.MouseDown
        ' Every board point forwards MouseDown to doMorrisVeldMouseDown with the original sender
        ' and arguments. Which point was pressed, and with which button, is therefore decided
        ' there; this handler does no filtering of its own.
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vA1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vA1.MouseEnter
        ' The implicit conversion from Object relies on Option Strict being off, and it throws
        ' InvalidCastException if sender is not a PictureBox. SetDropToegestaanJN is asked about
        ' this point every time the pointer enters it.
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vA1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vA1.MouseLeave
        ' Leaving a point hides the frame, whether or not a move onto that point was allowed. A
        ' MouseLeave while the pointer is still on the point (Mono sends one when the frame is
        ' shown over it) leaves the frame as it is.
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vA1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vA1.MouseHover
        ' WinForms raises MouseHover once per stay over a control. The check is repeated only
        ' while focuskader is hidden, for example when the previous control's MouseLeave hid it
        ' after this control's MouseEnter had run. While the frame is showing, the earlier result
        ' stands.
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    ''' <summary>
    ''' vD1 through vG7 repeat the vA1 pattern: four handlers each that differ only in the control
    ''' named in the Handles clause. A change to the pattern has to be copied into all 24 sets, or
    ''' the points will behave differently.
    ''' </summary>
    Private Sub vD1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vD1.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vD1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD1.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vD1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD1.MouseLeave
        ' sender is typed Object, so ClientRectangle and PointToClient are bound late at run time.
        ' Cursor.Position is in screen coordinates, and PointToClient converts it to the point's
        ' own coordinates before the containment test.
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vD1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD1.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vG1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vG1.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vG1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vG1.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vG1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vG1.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vG1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vG1.MouseHover
        ' The hover on vG1 follows the same rule as the other points: while the frame is visible,
        ' no new check is made.
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    ''' <summary>
    ''' Pressing vB2 takes the shared doMorrisVeldMouseDown path. The MouseEventArgs are passed on
    ''' as received, so the button and location reach that method unchanged.
    ''' </summary>
    Private Sub vB2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vB2.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vB2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vB2.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    ''' <summary>
    ''' Hiding the frame is the only work done on leave. Whether a move is allowed is not
    ''' recalculated until the next MouseEnter or MouseHover.
    ''' </summary>
    Private Sub vB2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vB2.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vB2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vB2.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vD2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vD2.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vD2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD2.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vD2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD2.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vD2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD2.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vF2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vF2.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vF2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vF2.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vF2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vF2.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vF2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vF2.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    ''' <summary>
    ''' vC3, vD3 and vE3 carry the same four handlers as every other point, with nothing specific to
    ''' these controls.
    ''' </summary>
    Private Sub vC3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vC3.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vC3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vC3.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vC3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vC3.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vC3_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vC3.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vD3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vD3.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vD3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD3.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vD3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD3.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vD3_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD3.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vE3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vE3.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vE3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vE3.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vE3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vE3.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vE3_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vE3.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    ''' <summary>
    ''' vA4's handlers follow the shared pattern; the point's position on the board plays no part in
    ''' this code.
    ''' </summary>
    Private Sub vA4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vA4.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vA4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vA4.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vA4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vA4.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vA4_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vA4.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vB4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vB4.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vB4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vB4.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vB4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vB4.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vB4_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vB4.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vC4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vC4.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vC4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vC4.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vC4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vC4.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vC4_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vC4.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vE4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vE4.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vE4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vE4.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vE4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vE4.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vE4_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vE4.MouseHover
        ' Because of the focuskader.Visible test, hovering over vE4 while the frame is still
        ' showing from some other check leaves that frame where it is.
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vF4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vF4.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vF4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vF4.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vF4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vF4.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vF4_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vF4.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vG4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vG4.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vG4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vG4.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vG4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vG4.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vG4_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vG4.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    ''' <summary>
    ''' vC5 through vG7 complete the 24 point controls. Their handlers are copies of each other, so
    ''' a change to one must be made in all of them.
    ''' </summary>
    Private Sub vC5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vC5.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vC5_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vC5.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vC5_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vC5.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vC5_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vC5.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vD5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vD5.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vD5_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD5.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vD5_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD5.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vD5_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD5.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vE5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vE5.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vE5_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vE5.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vE5_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vE5.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vE5_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vE5.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vB6_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vB6.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vB6_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vB6.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vB6_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vB6.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vB6_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vB6.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    ''' <summary>
    ''' vD6 forwards its press exactly as the others do; only doMorrisVeldMouseDown tells the points
    ''' apart, through sender.
    ''' </summary>
    Private Sub vD6_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vD6.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vD6_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD6.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vD6_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD6.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vD6_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD6.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vF6_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vF6.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vF6_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vF6.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vF6_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vF6.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vF6_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vF6.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vA7_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vA7.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vA7_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vA7.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vA7_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vA7.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vA7_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vA7.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vD7_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vD7.MouseDown
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vD7_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD7.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vD7_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD7.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vD7_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vD7.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    Private Sub vG7_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vG7.MouseDown
        ' vG7 is the last board point here. All 24 point controls show and hide the single
        ' focuskader frame through the checks above.
        doMorrisVeldMouseDown(sender, e)
    End Sub

    Private Sub vG7_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vG7.MouseEnter
        Dim MorrisVeldvak As PictureBox = sender
        SetDropToegestaanJN(MorrisVeldvak)
    End Sub

    Private Sub vG7_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vG7.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub vG7_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vG7.MouseHover
        If Not focuskader.Visible Then
            Dim MorrisVeldvak As PictureBox = sender
            SetDropToegestaanJN(MorrisVeldvak)
        End If
    End Sub

    'Behandelt de muisevents van de PionObjecten
    Private Sub Wit1_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Wit1.MouseEnter
        ' The nine Wit stones have a parallel set of handlers. MouseEnter and MouseHover call
        ' SetSelectPawnToegestaanJN instead of the point check, and MouseDown goes to
        ' doStoneMouseDown. Stones and points share one focuskader frame, so moving from a stone
        ' onto a point hands that frame from one check to the other.
        Dim goudstuk As PictureBox = sender
        SetSelectPawnToegestaanJN(goudstuk)
    End Sub

    Private Sub Wit1_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Wit1.MouseLeave
        ' A stone uses the same late-bound leave test as the points, so the frame is hidden only
        ' when the pointer is really outside the stone's client area.
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub Wit1_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Wit1.MouseDown
        ' doStoneMouseDown receives the pressed stone as sender, which is how one method serves
        ' all nine stones.
        doStoneMouseDown(sender, e)
    End Sub

    Private Sub Wit1_MouseHover(sender As System.Object, e As System.EventArgs) Handles Wit1.MouseHover
        ' As with the points, a stone's hover repeats the selection check only while focuskader is
        ' hidden.
        If Not focuskader.Visible Then
            Dim Goudstuk As PictureBox = sender
            SetSelectPawnToegestaanJN(Goudstuk)
        End If
    End Sub

    Private Sub Wit2_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Wit2.MouseEnter
        Dim goudstuk As PictureBox = sender
        SetSelectPawnToegestaanJN(goudstuk)
    End Sub

    Private Sub Wit2_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Wit2.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub Wit2_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Wit2.MouseDown
        ' Each Wit stone's MouseDown is passed on unfiltered; what the press does is decided
        ' entirely inside doStoneMouseDown.
        doStoneMouseDown(sender, e)
    End Sub

    Private Sub Wit2_MouseHover(sender As System.Object, e As System.EventArgs) Handles Wit2.MouseHover
        If Not focuskader.Visible Then
            Dim Goudstuk As PictureBox = sender
            SetSelectPawnToegestaanJN(Goudstuk)
        End If
    End Sub

    Private Sub Wit3_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Wit3.MouseEnter
        Dim goudstuk As PictureBox = sender
        SetSelectPawnToegestaanJN(goudstuk)
    End Sub

    Private Sub Wit3_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Wit3.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub Wit3_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Wit3.MouseDown
        doStoneMouseDown(sender, e)
    End Sub

    Private Sub Wit3_MouseHover(sender As System.Object, e As System.EventArgs) Handles Wit3.MouseHover
        If Not focuskader.Visible Then
            Dim Goudstuk As PictureBox = sender
            SetSelectPawnToegestaanJN(Goudstuk)
        End If
    End Sub

    Private Sub Wit4_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Wit4.MouseEnter
        ' The enter handlers for the stones cast sender to PictureBox just like the point handlers
        ' do, so these stone controls must also be PictureBoxes, or the cast throws.
        Dim goudstuk As PictureBox = sender
        SetSelectPawnToegestaanJN(goudstuk)
    End Sub

    Private Sub Wit4_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Wit4.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub Wit4_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Wit4.MouseDown
        doStoneMouseDown(sender, e)
    End Sub

    Private Sub Wit4_MouseHover(sender As System.Object, e As System.EventArgs) Handles Wit4.MouseHover
        If Not focuskader.Visible Then
            Dim Goudstuk As PictureBox = sender
            SetSelectPawnToegestaanJN(Goudstuk)
        End If
    End Sub

    Private Sub Wit5_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Wit5.MouseEnter
        Dim goudstuk As PictureBox = sender
        SetSelectPawnToegestaanJN(goudstuk)
    End Sub

    Private Sub Wit5_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Wit5.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub Wit5_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Wit5.MouseDown
        doStoneMouseDown(sender, e)
    End Sub

    Private Sub Wit5_MouseHover(sender As System.Object, e As System.EventArgs) Handles Wit5.MouseHover
        ' Hovering over Wit5 while the frame is showing makes no new check; the frame keeps
        ' whatever state the last check left.
        If Not focuskader.Visible Then
            Dim Goudstuk As PictureBox = sender
            SetSelectPawnToegestaanJN(Goudstuk)
        End If
    End Sub

    Private Sub Wit6_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Wit6.MouseEnter
        Dim goudstuk As PictureBox = sender
        SetSelectPawnToegestaanJN(goudstuk)
    End Sub

    Private Sub Wit6_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Wit6.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub Wit6_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Wit6.MouseDown
        doStoneMouseDown(sender, e)
    End Sub

    Private Sub Wit6_MouseHover(sender As System.Object, e As System.EventArgs) Handles Wit6.MouseHover
        If Not focuskader.Visible Then
            Dim Goudstuk As PictureBox = sender
            SetSelectPawnToegestaanJN(Goudstuk)
        End If
    End Sub

    Private Sub Wit7_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Wit7.MouseEnter
        Dim goudstuk As PictureBox = sender
        SetSelectPawnToegestaanJN(goudstuk)
    End Sub

    Private Sub Wit7_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Wit7.MouseLeave
        ' The leave rule is identical for every stone, so Wit7 only ever hides the frame and never
        ' shows it.
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub Wit7_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Wit7.MouseDown
        doStoneMouseDown(sender, e)
    End Sub

    Private Sub Wit7_MouseHover(sender As System.Object, e As System.EventArgs) Handles Wit7.MouseHover
        If Not focuskader.Visible Then
            Dim Goudstuk As PictureBox = sender
            SetSelectPawnToegestaanJN(Goudstuk)
        End If
    End Sub

    Private Sub Wit8_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Wit8.MouseEnter
        Dim goudstuk As PictureBox = sender
        SetSelectPawnToegestaanJN(goudstuk)
    End Sub

    Private Sub Wit8_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Wit8.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub Wit8_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Wit8.MouseDown
        doStoneMouseDown(sender, e)
    End Sub

    Private Sub Wit8_MouseHover(sender As System.Object, e As System.EventArgs) Handles Wit8.MouseHover
        If Not focuskader.Visible Then
            Dim Goudstuk As PictureBox = sender
            SetSelectPawnToegestaanJN(Goudstuk)
        End If
    End Sub

    Private Sub Wit9_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Wit9.MouseEnter
        ' Wit9 is the last of the nine stone controls handled here. Another stone would need the
        ' same four handlers, or it would not show or hide the frame and would not react to
        ' presses.
        Dim goudstuk As PictureBox = sender
        SetSelectPawnToegestaanJN(goudstuk)
    End Sub

    Private Sub Wit9_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Wit9.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub Wit9_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Wit9.MouseDown
        doStoneMouseDown(sender, e)
    End Sub

    Private Sub Wit9_MouseHover(sender As System.Object, e As System.EventArgs) Handles Wit9.MouseHover
        ' Wit9's hover closes the stone handlers with the same hidden-frame rule used by every
        ' point and stone.
        If Not focuskader.Visible Then
            Dim Goudstuk As PictureBox = sender
            SetSelectPawnToegestaanJN(Goudstuk)
        End If
    End Sub

End Class
