' Main game window for a Nine Men's Morris board, with stones and points shown as PictureBoxes.
' The load handler sets up logging, cursors, the opponent choice and the board state in the shared
' Init module, then hands the first placement to White. The two validation methods are given the
' PictureBox under the mouse. They read the current stage counters (GameStage with OpeningStage,
' MidgameStage or EndGameStage) and the Pawns and MorrisVeld arrays. They record the verdict in
' ZetMetMuisToegestaan and move the focuskader frame onto allowed targets. The exit handler saves
' settings and ends the process.
Partial Public Class Mainfrm
    Inherits System.Windows.Forms.Form

    Private Sub Mainfrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' FormIsStarting stays True until the last line of this handler, so other code can tell
        ' start-up apart from user actions.
        Init.FormIsStarting = True
        Application.EnableVisualStyles()
        ' The date parts are joined without padding, so hour 9 and minute 5 become "95" in the
        ' file name.
        Init.DebugLogFile = System.IO.Path.Combine(Init.LogDir, "Debugrun" & "_" & Date.Now.Year.ToString & Date.Now.Month.ToString & Date.Now.Day.ToString & Date.Now.Hour.ToString & Date.Now.Minute.ToString & Date.Now.Second.ToString & ".log")

        ' Each cursor is made by turning a bitmap into an icon handle and wrapping it in a Cursor.
        ' The results are kept in Init so drop checks can swap the pointer to the mover's colour.
        Dim Blackbit1 As New Bitmap(graphics.black_cursor_small.Image)
        Dim BlackThing As Icon = Icon.FromHandle(Blackbit1.GetHicon)
        Init.BlackCursor = New System.Windows.Forms.Cursor(BlackThing.Handle)
        Dim Whitebit1 As New Bitmap(graphics.white_cursor_small.Image)
        Dim WhiteThing As Icon = Icon.FromHandle(Whitebit1.GetHicon)
        Init.WhiteCursor = New System.Windows.Forms.Cursor(WhiteThing.Handle)

        ' Any stored value other than "Human", including an empty setting, selects play against
        ' the computer.
        If My.Settings.Opponent = "Human" Then
            rb_man_to_man.Checked = True
            Init.Opponent = "Human"
        Else
            rb_vs_computer.Checked = True
            Init.Opponent = "Computer"
        End If
        ' Mill lines, board points and pawns are set up before the stage colour and undo button
        ' are refreshed, and before White is marked as waiting.
        Init.InitMolens()
        Init.InitMorrisVeld()
        Init.ResetPawns()
        Set_Gamestage_Color()
        SetUndo(False)
        txt_info.BackColor = Color.FromArgb(255, 245, 239)
        ' With KeyPreview on, the form sees key events before the focused control does.
        Me.KeyPreview = True
        Init.GameInProgress = True
        Init.WhiteWaiting4Move = True
        MeldStatus("Player White, place a stone on any vacant point")
        ' The button takes keyboard focus and is then sent behind the other controls, so focus
        ' sits on a control the board covers.
        btn_focus.Select()
        btn_focus.SendToBack()
        Init.FormIsStarting = False
    End Sub

    Private Sub pb_undo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_undo.Click
        DoUndo()
    End Sub
    Private Sub AboutNineMensMorrisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutNineMensMorrisToolStripMenuItem.Click
        frmAbout.ShowDialog()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' The player is asked only when a game is running and a move has been made; otherwise
        ' settings are saved and the program exits at once.
        If Init.GameInProgress And Init.FirstMoveHasBeenMade Then
            Dim response As MsgBoxResult
            ' AbortRetryIgnore (2) Or OkCancel (1) gives 3, the Yes/No/Cancel set, so Yes is the
            ' answer that leads to the exit below; No or Cancel leaves the form open.
            response = MsgBox("Do you whish to abandon the current game?", MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Game interrupted by User")
            If response = MsgBoxResult.Ok Or response = MsgBoxResult.Yes Then
                My.Settings.Save()
                Init.GameInProgress = False
                Me.Close()
                ' End stops the process straight away, after the settings have been saved.
                Application.Exit()
                End
            End If
        Else
            My.Settings.Save()
            Me.Close()
            Application.Exit()
            End
        End If
    End Sub

    ''' <summary>
    ''' Decides whether the stone in p may be picked in the current stage, and frames it if so. Any
    ''' stage or sub-stage not listed leaves the flag False and hides the frame.
    ''' </summary>
    Private Sub SetSelectPawnToegestaanJN(ByVal p As PictureBox)
        ZetMetMuisToegestaan = False
        Select Case GameStage
            ' In the placement phase, picking is allowed only when OpeningStage is 2. The stone
            ' must belong to the other player, and its point must not be IsInMolen.
            Case Is = "Placement"
                Select Case OpeningStage
                    Case Is = 2
                        Dim PawnID As Integer = GetPawnArrayID(Pawnname:=p.Name)
                        ' A stone's point is found by turning its name into a Pawns index, then
                        ' turning its MyCurrentLocation into a MorrisVeld index.
                        Dim VeldID As Integer = MatrixPos4KwadrantMember(Pawns(PawnID).MyCurrentLocation)
                        Select Case CurrentPlayer
                            Case Is = "Wit"
                                If Pawns(PawnID).myPlayer = "Zwart" And Not MorrisVeld(VeldID).IsInMolen Then
                                    ZetMetMuisToegestaan = True
                                End If
                            Case Is = "Zwart"
                                If Pawns(PawnID).myPlayer = "Wit" And Not MorrisVeld(VeldID).IsInMolen Then
                                    ZetMetMuisToegestaan = True
                                End If
                        End Select
                End Select
            Case Is = "Movement"
                Select Case MidgameStage
                    ' Sub-stage 1 lets the current player pick one of their own stones, and only
                    ' one whose point has CanMove set. Sub-stage 3 uses the same opponent rule as
                    ' OpeningStage 2.
                    Case Is = 1
                        Dim PawnID As Integer = GetPawnArrayID(Pawnname:=p.Name)
                        Dim VeldID As Integer = MatrixPos4KwadrantMember(Pawns(PawnID).MyCurrentLocation)
                        If MorrisVeld(VeldID).Player = CurrentPlayer And MorrisVeld(VeldID).CanMove Then
                            ZetMetMuisToegestaan = True
                        End If
                    Case Is = 3
                        Dim PawnID As Integer = GetPawnArrayID(Pawnname:=p.Name)
                        Dim VeldID As Integer = MatrixPos4KwadrantMember(Pawns(PawnID).MyCurrentLocation)
                        Select Case CurrentPlayer
                            Case Is = "Wit"
                                If Pawns(PawnID).myPlayer = "Zwart" And Not MorrisVeld(VeldID).IsInMolen Then
                                    ZetMetMuisToegestaan = True
                                End If
                            Case Is = "Zwart"
                                If Pawns(PawnID).myPlayer = "Wit" And Not MorrisVeld(VeldID).IsInMolen Then
                                    ZetMetMuisToegestaan = True
                                End If
                        End Select
                End Select
            Case Is = "Endgame"
                Select Case EndGameStage
                    ' The endgame repeats the movement-phase checks, split by EndGameStage 1 and
                    ' 3.
                    Case Is = 1
                        Dim PawnID As Integer = GetPawnArrayID(Pawnname:=p.Name)
                        Dim VeldID As Integer = MatrixPos4KwadrantMember(Pawns(PawnID).MyCurrentLocation)
                        If MorrisVeld(VeldID).Player = CurrentPlayer And MorrisVeld(VeldID).CanMove Then
                            ZetMetMuisToegestaan = True
                        End If
                    Case Is = 3
                        Dim PawnID As Integer = GetPawnArrayID(Pawnname:=p.Name)
                        Dim VeldID As Integer = MatrixPos4KwadrantMember(Pawns(PawnID).MyCurrentLocation)
                        Select Case CurrentPlayer
                            Case Is = "Wit"
                                If Pawns(PawnID).myPlayer = "Zwart" And Not MorrisVeld(VeldID).IsInMolen Then
                                    ZetMetMuisToegestaan = True
                                End If
                            Case Is = "Zwart"
                                If Pawns(PawnID).myPlayer = "Wit" And Not MorrisVeld(VeldID).IsInMolen Then
                                    ZetMetMuisToegestaan = True
                                End If
                        End Select
                End Select
        End Select

        If ZetMetMuisToegestaan Then
            ' The frame is made a child of the chosen PictureBox at offset 0,0, so it moves with
            ' that stone and sits on top of it.
            focuskader.Parent = p
            focuskader.Top = 0
            focuskader.Left = 0
            focuskader.BackColor = Color.Transparent
            focuskader.BringToFront()
            focuskader.Visible = True
        Else
            focuskader.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Decides whether the point in p may take the stone being placed or moved. It uses the same
    ''' flag and frame as the pick check.
    ''' </summary>
    Private Sub SetDropToegestaanJN(ByVal p As PictureBox)
        ZetMetMuisToegestaan = False
        Dim IDSelected As Integer
        Select Case GameStage
            Case Is = "Placement"
                ' During placement, a drop is accepted while White is waiting, or while Black is
                ' waiting in a human-versus-human game, and only onto a point whose InUseBy is
                ' "None".
                If WhiteWaiting4Move Or (rb_man_to_man.Checked And BlackWaiting4Move) Then
                    Dim MatrixPointer As Long = MatrixPos4KwadrantMember(p.Name)
                    If MorrisVeld(MatrixPointer).InUseBy = "None" Then
                        Select Case CurrentPlayer
                            Case Is = "Wit"
                                ' The pointer changes to the colour of the stone being placed,
                                ' using the cursors built at load time.
                                Me.Cursor = WhiteCursor
                            Case Is = "Zwart"
                                Me.Cursor = BlackCursor
                        End Select
                        ZetMetMuisToegestaan = True
                    End If
                End If
            Case Is = "Movement"
                Select Case MidgameStage
                    Case Is = 2
                        ' GetIDSelected4Move returns the MorrisVeld index of the stone already
                        ' picked. With -1, the method returns before the frame code runs, so the
                        ' frame keeps its earlier state.
                        IDSelected = GetIDSelected4Move()
                        If IDSelected = -1 Then Exit Sub
                        Dim MatrixPointer As Integer = MatrixPos4KwadrantMember(p.Name)
                        ' The target counts only if its PictureBox name matches one of the picked
                        ' point's Buren and the target is empty. For example, a stone on a point
                        ' with three Buren can go to at most those three points.
                        For Each t As Integer In MorrisVeld(IDSelected).Buren
                            If MorrisVeld(t).MyPbName = MorrisVeld(MatrixPointer).MyPbName Then
                                If MorrisVeld(MatrixPointer).InUseBy = "None" Then
                                    ZetMetMuisToegestaan = True
                                End If
                            End If
                        Next
                End Select
            Case Is = "Endgame"
                Select Case EndGameStage
                    Case Is = 2
                        If WhiteWaiting4Move Or (rb_man_to_man.Checked And BlackWaiting4Move) Then
                            Dim MatrixPointer As Long
                            MatrixPointer = MatrixPos4KwadrantMember(p.Name)
                            Select Case CurrentPlayer
                                Case Is = "Wit"
                                    ' A player with exactly 3 stones on the board may drop on any
                                    ' empty point. With more stones, the neighbour rule above
                                    ' applies.
                                    If AantalWitInField() = 3 And MorrisVeld(MatrixPointer).InUseBy = "None" Then
                                        ZetMetMuisToegestaan = True
                                    Else
                                        IDSelected = GetIDSelected4Move()
                                        If IDSelected = -1 Then Exit Sub
                                        For Each t As Integer In MorrisVeld(IDSelected).Buren
                                            If MorrisVeld(t).MyPbName = MorrisVeld(MatrixPointer).MyPbName Then
                                                If MorrisVeld(MatrixPointer).InUseBy = "None" Then
                                                    ZetMetMuisToegestaan = True
                                                End If
                                            End If
                                        Next
                                    End If
                                Case Is = "Zwart"
                                    If AantalZwartInField() = 3 And MorrisVeld(MatrixPointer).InUseBy = "None" Then
                                        ZetMetMuisToegestaan = True
                                    Else
                                        IDSelected = GetIDSelected4Move()
                                        If IDSelected = -1 Then Exit Sub
                                        For Each t As Integer In MorrisVeld(IDSelected).Buren
                                            If MorrisVeld(t).MyPbName = MorrisVeld(MatrixPointer).MyPbName Then
                                                If MorrisVeld(MatrixPointer).InUseBy = "None" Then
                                                    ZetMetMuisToegestaan = True
                                                End If
                                            End If
                                        Next
                                    End If
                            End Select
                        End If
                End Select
        End Select

        ' The frame display matches the pick check, so both methods show the player the same kind
        ' of cue.
        If ZetMetMuisToegestaan Then
            focuskader.Parent = p
            focuskader.Top = 0
            focuskader.Left = 0
            focuskader.BackColor = Color.Transparent
            focuskader.BringToFront()
            focuskader.Visible = True
        Else
            focuskader.Visible = False
        End If
    End Sub

End Class
