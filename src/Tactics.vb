''' <summary>
''' Chooses and carries out the computer's turn for the Zwart stones in a mill board game, the side
''' its messages call Black, reading and writing the shared board state in Init.MorrisVeld,
''' Init.Molen and the Init stage counters. doTactics dispatches on Init.GameStage to doPlacement,
''' doMovement or doEndGame, and each of these works through a fixed order of aims: close a Zwart
''' mill, block a Wit mill, then fall back to safer or random moves. A chosen move is handed on by
''' setting Init.Target_Move, flagging the moving stone with Selected4MoveMove and calling doZet or
''' RegistreerMove. After a mill closes, a removal selector writes the Wit stone to take into
''' Init.Target_Move, and it may reset the stage counter to 1, which tells the caller to skip
''' RemoveAndParkWhiteStone. Turns end with SwapPlayers.
''' </summary>
Module Tactics
    ''' <summary>
    ''' Points preferred by the random fallback in doPlacement, written as control names with the
    ''' "v" prefix that MatrixPos4KwadrantMember accepts. gBak is the working copy that the
    ''' placement code draws from and removes entries from, and it is rebuilt from this array
    ''' whenever nine Zwart stones are still in the yard. "vB6" appears twice, so it can be drawn a
    ''' second time after one copy is removed.
    ''' </summary>
    Private MyFavourites() As String = {"vA1", "vG7", "vD2", "vD3", "vF4", "vE4", "vG4", "vD6", "vD5", "vB2", "vB6", "vF6", "vF2", "vB6"}
    ' niet echt snedig maar effectief
    Dim gBak As List(Of String) = MyFavourites.ToList

    ''' <summary>
    ''' Entry point for a computer turn. Only the three stage strings below are handled; with any
    ''' other value of Init.GameStage no branch runs and neither the board nor the turn changes.
    ''' </summary>
    Public Sub doTactics()

        Select Case Init.GameStage
            Case "Placement" : doPlacement()
            Case "Movement" : doMovement()
            Case "Endgame" : doEndGame()
        End Select

    End Sub
    ''' <summary>
    ''' Endgame turn for Zwart, tried in order: complete a Zwart mill and remove a Wit stone; block
    ''' a Wit line; slide a stone out of a closed Zwart mill that has no Wit neighbour; move a free
    ''' stone, at random or towards an open line when Zwart has three stones; open a mill; finally
    ''' move any movable stone at random. Each branch that acts jumps to exitroutine, so exactly one
    ''' of them makes the move before the players are swapped.
    ''' </summary>
    Public Sub doEndGame()
        ' aangepast 30/5/2018

        Init.EndGameStage = 1

        ' Board index of the point a scanner found, or -1 when none was found; the same variable
        ' is reused by the mill-completing and the blocking steps.
        Dim gResult As Int32 = -1
        ' Index of the mill member currently examined in the later steps; it stays -1 until step 3
        ' or 4 assigns it.
        Dim GevondenMolenMember As Int32 = -1
        ' Member names of one mill joined into one string, so InStr can test whether a control
        ' name belongs to that mill. Example: members "vA7", "vD7", "vG7" give "vA7vD7vG7", and
        ' InStr finds "vD7" at position 4, which is nonzero.
        Dim gIDMolenStr As String = ""
        ' Tag of the destination point. Tags carry no "v" prefix, which is why control lookups
        ' below prepend "v".
        Dim gTagCandidate As String = ""
        Dim gTagCanMove As String = ""


        ' Counts empty members of a mill in the open-line search of step 4.
        Dim gTillID As Int32
        Dim gID As Int32
        ' Flag with two uses: in step 1 it means a mover was found; in step 4 it means a Wit stone
        ' borders one of the empty points of the line under test.
        Dim gCanEscape As Boolean
        Dim gTargetID As Int32

        ' 1e. Kijk eerst of Zwart een mogelijke molen kan voltooien
        For Each molen As Init.Molenrecord In Init.Molen
            ' Non-minus-one only when this mill line holds exactly two Zwart stones and one empty
            ' point; the result is that empty point's board index.
            gResult = IsPotentialBlackMill(molen.ID)

            If gResult <> -1 Then
                ' gevonden , lijsten
                gIDMolenStr = ""
                ' Join the member names for the InStr membership test used below.
                For Each member As String In molen.MolenMembers
                    gIDMolenStr = gIDMolenStr & member
                Next


                ' kandidaat
                gTagCandidate = Init.MorrisVeld(gResult).Tag

                ' nu iemand anders zoeken die zou kunnen passen
                ' 18/12/2017 en zeker niet deze zelfde move_candidate
                ' 20/5/2018 en zeker niet eentje gevangen in de zelf gevonden molen

                gCanEscape = False

                ' is het nog 3 vs 3 dan wordt het anders dan 3 vs 4

                If AantalZwartInField() = 3 Then

                    ' met 3 stenen mag iedereen vrij verspringen !
                    For gPawn = 0 To Init.Aantal_Velden - 1
                        ' With three Zwart stones on the field no adjacency is checked: the first
                        ' movable Zwart stone in board order that is not a member of this mill is
                        ' taken, since moving one of its two members would not complete it.
                        If Init.MorrisVeld(gPawn).Player = "Zwart" And
                            Init.MorrisVeld(gPawn).CanMove And
                            InStr(gIDMolenStr, Init.MorrisVeld(gPawn).MyPbName) = 0 Then
                            ' Remember the mover by Tag; "v" is added back when its board index is
                            ' looked up.
                            gTagCanMove = Init.MorrisVeld(gPawn).Tag
                            gCanEscape = True
                            If Init.DebugRun Then WriteLog("Zwart heeft drie stenen en maakt een molen met " & gTagCanMove & " kandidaat=" & gTagCandidate)
                            Exit For
                        End If
                    Next gPawn
                Else
                    ' hier is het anders.

                    For gPawn = 0 To Init.Aantal_Velden - 1
                        ' With more than three stones a mover must sit next to the empty point.
                        ' Stones whose MolenID equals this mill are skipped first, and the InStr
                        ' check below also rejects any member of the line.
                        If Init.MorrisVeld(gPawn).Player = "Zwart" And
                           (Init.MorrisVeld(gPawn).MolenID <> molen.ID) And
                           Init.MorrisVeld(gPawn).CanMove Then

                            ' kijk eens of zijn buur naar onze kandidaat kan vliegen
                            ' ze zetten hem dan op p_move

                            For Each Var In Init.MorrisVeld(gPawn).Buren

                                ' Buren holds board indices, so comparing each neighbour's Tag
                                ' with the candidate's Tag tells whether this stone can step into
                                ' the empty point.
                                If Init.MorrisVeld(Var).Tag = gTagCandidate And
                                    InStr(gIDMolenStr, Init.MorrisVeld(gPawn).MyPbName) = 0 Then

                                    gTagCanMove = Init.MorrisVeld(gPawn).Tag
                                    gCanEscape = True
                                    If Init.DebugRun Then WriteLog("Zwart heeft nog alle stenen en maakt een molen met " & gTagCanMove & " kandidaat=" & gTagCandidate)
                                    ' This Exit For only leaves the neighbour loop; the gCanEscape
                                    ' test below also leaves the loop over stones.
                                    Exit For

                                End If

                            Next

                        End If

                        ' Stop at the first suitable stone so gTagCanMove keeps that stone.
                        If gCanEscape Then Exit For

                    Next gPawn

                End If

                ' When no stone can reach the empty point, nothing is flagged and the loop goes on
                ' to the next mill line.
                If gCanEscape Then

                    ' Flag the mover on its board record before doZet runs, with MidgameStage set
                    ' to 2, so the selected stone and the target control are both in place for the
                    ' move.
                    Init.MorrisVeld(MatrixPos4KwadrantMember("v" & gTagCanMove)).Selected4MoveMove = True
                    If Init.DebugRun Then WriteLog("[doEndGame] we krijgen een molen sets selection for " & MatrixPos4KwadrantMember("v" & gTagCanMove))

                    Init.MidgameStage = 2
                    ' The target control is looked up by the empty point's control name; TryCast
                    ' yields Nothing if that control is not a PictureBox.
                    Dim gTarget As PictureBox = TryCast(Mainfrm.Controls(Init.MorrisVeld(gResult).MyPbName), PictureBox)
                    If Init.DebugRun Then WriteLog("[doEndGame 1] selected tomove= " & GetIDSelected4Move())
                    doZet(gTarget)
                    ' Refresh mill state after the move so the viable-target count and the removal
                    ' choice see the newly closed mill.
                    UpdateMills()
                    ' Show the mill image for Zwart now that its mill is closed.
                    Mainfrm.pb_black_mill.Image = graphics.pb_black_mill_tiger.Image

                    ' Removal only makes sense when at least one Wit stone may be taken; the count
                    ' comes from NumberOfViableTargets.
                    If NumberOfViableTargets() >= 1 Then
                        Init.MidgameStage = 3
                        Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & " and closed a Mill."

                        ' The selector writes the Wit stone to take into Init.Target_Move, or
                        ' resets a stage counter to 1 when nothing can be taken.
                        SelectDangerousWhiteStone4Removal()
                        ' Let the form handle pending messages, such as repaints, before the stage
                        ' counter is read back.
                        Application.DoEvents()

                        ' A counter back at 1 means no stone was chosen, so only the message
                        ' changes.
                        If Init.MidgameStage = 1 Then
                            Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & " and closed a Mill but could not remove a White Stone"
                        Else
                            ' RemoveAndParkWhiteStone works on the point named by
                            ' Init.Target_Move, so it must run after the selector has set it.
                            RemoveAndParkWhiteStone()
                            Init.BlackMovePhrase = "Black has closed a Mill and has removed your stone at " & Init.Target_Move & ". "
                        End If
                        ' Single exit through exitroutine, so the stage reset and the player swap
                        ' happen on every path.
                        GoTo exitroutine
                    End If
                End If
            End If
        Next molen

        ' 2e. Kijk nu of Wit zo stommerd is om in een eventuele mogelijke molen te springen

        gTargetID = -1
        ' eerst kijken naar een zeer dringende molen
        If AantalWitInField() = 3 Then

            ' With only three Wit stones on the field, any line of two Wit stones and one empty
            ' point is a threat. gTargetID receives the mill index by reference.
            gResult = OppontHasPotentialMill(gTargetID)

        Else ' kijk naar een echt dringende molen

            ' With more Wit stones, only lines whose empty point is bordered by a Wit stone from
            ' outside the line count, because only that stone could fill it.
            gResult = OppontHasDangerousPotentialMill(gTargetID)

        End If

        ' Set when a Zwart stone is found that can be moved onto the threatening empty point.
        Dim gCanMoveToBlock As Boolean = False
        If gResult <> -1 Then
            ' Tag of the empty point Wit would fill; the blocking stone goes here.
            gTagCandidate = Init.MorrisVeld(gResult).Tag

            ' bij 3 stenen verspringt forcing to block a dangerous mill

            If AantalZwartInField() = 3 Then
                ' met 3 stenen mag iedereen vrij verspringen !

                For gPawn = 0 To Init.Aantal_Velden - 1
                    ' With three Zwart stones the first movable one in board order is taken, even
                    ' from a closed mill, since blocking takes priority.
                    If Init.MorrisVeld(gPawn).Player = "Zwart" And
                        Init.MorrisVeld(gPawn).CanMove Then
                        ' we have a potential opening we have to block
                        ' and we don't care if we have to move it into a new mill
                        ' couse we -have to- block

                        gTagCanMove = Init.MorrisVeld(gPawn).Tag
                        gCanMoveToBlock = True
                        Exit For
                    End If
                Next gPawn
            Else
                For gPawn = 0 To Init.Aantal_Velden - 1
                    ' Stones of the threatening mill index are skipped, and the neighbour test
                    ' requires adjacency to the empty point.
                    If Init.MorrisVeld(gPawn).Player = "Zwart" And
                        (Init.MorrisVeld(gPawn).MolenID <> gTargetID) And
                        Init.MorrisVeld(gPawn).CanMove Then
                        ' kijk eens of zijn buur naar onze kandidaat kan vliegen (kans is klein)
                        ' ze zetten hem dan op p_move

                        For Each Var In Init.MorrisVeld(gPawn).Buren

                            ' Stones standing in a closed mill are not used to block, so an
                            ' existing Zwart mill is not broken here.
                            If Init.MorrisVeld(Var).Tag = gTagCandidate And
                                Not Init.MorrisVeld(gPawn).IsInMolen Then


                                gTagCanMove = Init.MorrisVeld(gPawn).Tag
                                gCanMoveToBlock = True

                                Exit For

                            End If

                        Next

                    End If

                Next gPawn
            End If
        End If

        ' Carry out the block: flag the mover, then hand the empty point's control to doZet.
        If gCanMoveToBlock Then
            Init.MorrisVeld(MatrixPos4KwadrantMember("v" & gTagCanMove)).Selected4MoveMove = True

            If Init.DebugRun Then WriteLog("[doEndgame] WeBlockenEenMolen sets selection for " & GevondenMolenMember)
            Init.MidgameStage = 2

            ' The control name of the empty point, MyPbName, is used directly here, so no "v"
            ' prefix is added.
            Dim TargetPb As PictureBox = TryCast(Mainfrm.Controls(Init.MorrisVeld(gResult).MyPbName), PictureBox)
            Init.BlackMovePhrase = "Player Black has blocked your potential Mill in " & gTagCandidate & "."
            If Init.DebugRun Then WriteLog("[doEndGame 2] selected tomove= " & GetIDSelected4Move())


            doZet(TargetPb)
            GoTo exitroutine
        End If

        ' 3e. Zet een ander willekeurig een stuk naast het schaakmat met als voorwaarde  :
        ' a. dat het niet eindigt in een kritische positie , bijv naast de tiger
        ' b. dat het niet eindigt in een mogelijke molen (die we dan toegewezen moeten krijgen)

        gTagCandidate = ""
        ' gBloked marks that step 3 found a stone to move out of a closed mill; gFound4candidate
        ' marks a member with a Wit neighbour.
        Dim gBloked As Boolean = False
        Dim gFound4candidate As Boolean = False
        ' Reset before the check so that a value of -1 afterwards means no threatening Wit line
        ' exists.
        gTargetID = -1
        ' Same threat test as step 2; step 3 only proceeds when it finds no line.
        If AantalWitInField() = 3 Then
            gResult = OppontHasPotentialMill(gTargetID)
        Else
            gResult = OppontHasDangerousPotentialMill(gTargetID)
        End If

        ' we nemen eerst die stenen in gesloten molens , doen we elke kant uit.

        If gTargetID = -1 Then
            ' Only closed Zwart mills are examined; each member stone with a free neighbour can
            ' slide out and later slide back to re-close the mill.
            For Each molen As Init.Molenrecord In Init.Molen

                ' slechts van de zwarte stenen kijken of er een vrije buur is

                If molen.Player = "Zwart" Then

                    ' Member names are control names, so they resolve to board indices directly.
                    For Each IDstr As String In molen.MolenMembers

                        ' kijk of ze nog kunnen springen

                        GevondenMolenMember = MatrixPos4KwadrantMember(IDstr)

                        ' Stones that cannot move are passed over without a neighbour check.
                        If Init.MorrisVeld(GevondenMolenMember).CanMove Then

                            ' dit doen we door te kijken naar de buren.

                            For Each Var In Init.MorrisVeld(GevondenMolenMember).Buren

                                ' Resolve the neighbour's control name to its board index before
                                ' reading its owner.
                                gID = MatrixPos4KwadrantMember(Init.MorrisVeld(Var).MyPbName)

                                ' Any Wit neighbour rules out this member, since Wit could step
                                ' into the point it leaves.
                                If Init.MorrisVeld(gID).Player = "Wit" Then
                                    gFound4candidate = True
                                End If

                            Next Var

                            ' Only members with no Wit neighbour look for an empty neighbour to
                            ' move to.
                            If Not gFound4candidate Then

                                For Each Var In Init.MorrisVeld(GevondenMolenMember).Buren

                                    gID = MatrixPos4KwadrantMember(Init.MorrisVeld(Var).MyPbName)

                                    ' The first empty neighbour in Buren order becomes the
                                    ' destination.
                                    If Init.MorrisVeld(gID).Player = "None" Then

                                        ' selectie verhandelen
                                        gTagCandidate = Init.MorrisVeld(GevondenMolenMember).Tag
                                        ' Target_Move holds a Tag; the control is later found by
                                        ' adding "v".
                                        Init.Target_Move = Init.MorrisVeld(gID).Tag
                                        gBloked = True
                                        ' Leave all three loops at once and go to the move code.
                                        GoTo gTagPad

                                    End If

                                Next Var
                            Else
                                ' Clear the flag so the next member starts its neighbour check
                                ' afresh.
                                gFound4candidate = False
                            End If
                        End If
                    Next IDstr

                End If

            Next molen
        End If
gTagPad:

        ' Reached either by the GoTo or by falling through; only the GoTo path sets gBloked.
        If gBloked Then

            ' selecteer en verwerk
            ' onthoud het reeds doen van een gewone move
            Init.MorrisVeld(MatrixPos4KwadrantMember("v" & gTagCandidate)).Selected4MoveMove = True

            If Init.DebugRun Then WriteLog("[doEndgame] Action: Candidate4Move  sets selection for " & GevondenMolenMember)
            Init.MidgameStage = 2

            ' Build the control name from the Tag: a Tag "D2" becomes "vD2".
            Dim TargetPb As PictureBox = TryCast(Mainfrm.Controls("v" & Init.Target_Move), PictureBox)
            Init.BlackMovePhrase = "Player Black moved " & gTagCandidate & " to " & Init.Target_Move & ". "
            If Init.DebugRun Then WriteLog("[doEndGame 3] selected tomove= " & GetIDSelected4Move())
            doZet(TargetPb)
            ' The stone that moved out may complete another line, so mills are checked again after
            ' the move.
            Check4NewMillEndgame()
            GoTo exitroutine
        End If


        ' Let op , nu hierna , eerst maar eens alle blockadestenen wegplaatsen

        SetBlockingBlackStones()

        ' 4e. kijk nu of we stenen hebben die niet in een molen zitten en verspringbaar zijn

        Dim gCanMove As Integer = 0
        ' False restricts the counts below to Zwart stones outside closed mills.
        Dim gInMolen As Boolean = False

        ' Count movable free stones, leaving out those that SetBlockingBlackStones marked as
        ' blocking.
        For gPawn = 0 To Init.Aantal_Velden - 1
            If Init.MorrisVeld(gPawn).Player = "Zwart" And
                 (Init.MorrisVeld(gPawn).IsInMolen = gInMolen) And
                 Init.MorrisVeld(gPawn).CanMove Then
                If Not Init.MorrisVeld(gPawn).IsABlockingBlackStone Then gCanMove += 1
            End If
        Next gPawn

        ' Last empty member seen in the current line; it becomes the destination when the line
        ' qualifies.
        Dim gOpenTarget As String = ""
        ' Tag of the Zwart stone already in the line, so that stone is not picked as the mover.
        Dim gClosedTarget As String = ""

        ' begin : 4e kijk eerst naar een open molen
        If gCanMove <> 0 And AantalZwartInField() = 3 Then
            ' With three Zwart stones and a free mover, look for a line with one Zwart stone and
            ' two empty points that no Wit stone borders, so Wit cannot interfere at once.
            For Each molen As Init.Molenrecord In Init.Molen

                ' Counters reset per mill; gID is reused here as the Zwart count.
                gTillID = 0 : gID = 0 : gCanEscape = False

                For Each IDstr As String In molen.MolenMembers

                    GevondenMolenMember = MatrixPos4KwadrantMember(IDstr)
                    ' Tally the owners of the members while keeping the last Zwart and the last
                    ' empty Tag.
                    Select Case Init.MorrisVeld(GevondenMolenMember).Player
                        Case "Zwart"
                            gID = gID + 1
                            gClosedTarget = Init.MorrisVeld(GevondenMolenMember).Tag
                        Case "None"
                            gTillID = gTillID + 1
                            gOpenTarget = Init.MorrisVeld(GevondenMolenMember).Tag

                            ' Any Wit stone beside an empty member marks the line as open to Wit.
                            For Each var In Init.MorrisVeld(GevondenMolenMember).Buren
                                If Init.MorrisVeld(var).Player = "Wit" Then gCanEscape = True
                            Next var
                        ' A Wit member makes the line useless; Exit For here leaves the member
                        ' loop for this mill.
                        Case "Wit" ' geen hoop om alles tegen ons te hebben
                            Exit For
                    End Select


                    ' Lines have three members, so this holds only after the last one. Example:
                    ' Zwart, empty, empty with no Wit neighbours gives 1, 2 and False, and the
                    ' second empty point is the target.
                    If gID = 1 And gTillID = 2 And gCanEscape = False Then
                        Init.Target_Move = gOpenTarget

                        ' selecteer en verhandelen
                        For gPawn = 0 To Init.Aantal_Velden - 1

                            ' Every movable free Zwart stone that is not the one already in the
                            ' line gets flagged, not just one of them.
                            If Init.MorrisVeld(gPawn).Player = "Zwart" And
                            (Init.MorrisVeld(gPawn).IsInMolen = gInMolen) And
                             Init.MorrisVeld(gPawn).CanMove Then
                                If (Init.MorrisVeld(gPawn).Tag <> gClosedTarget) Then
                                    Init.MorrisVeld(gPawn).Selected4MoveMove = True
                                    If Init.DebugRun Then WriteLog("[doEndgame] Nummer 1 sets selection for " & GevondenMolenMember)
                                End If ' clsed target
                            End If ' counter
                        Next gPawn

                        ' Target control from the Tag chosen above.
                        Dim TargetPb As PictureBox = TryCast(Mainfrm.Controls("v" & Init.Target_Move), PictureBox)
                        If Init.DebugRun Then WriteLog("[doEndGame 4] selected tomove= " & GetIDSelected4Move())


                        doZet(TargetPb)
                        GoTo exitroutine
                    End If
                Next
            Next
        Else
            ' Recount for the case where the open-line search was skipped, with the same rules as
            ' the first count.
            gCanMove = 0
            For gPawn = 0 To Init.Aantal_Velden - 1
                If Init.MorrisVeld(gPawn).Player = "Zwart" And
                     (Init.MorrisVeld(gPawn).IsInMolen = gInMolen) And
                     Init.MorrisVeld(gPawn).CanMove Then
                    If Not Init.MorrisVeld(gPawn).IsABlockingBlackStone Then gCanMove += 1
                End If
            Next gPawn

        End If
        ' eind : 4e kijk eerst naar een open molen

        If gCanMove <> 0 Then

            If Init.DebugRun Then WriteLog("geen molen issues, we doen de beste stap 1")

            ' Stap 1 tells VerrichtMove to skip blocking stones while picking one of the gCanMove
            ' free stones at random.
            VerrichtMove(gCanMove, gInMolen, 1)
            Check4NewMillEndgame()
            GoTo exitroutine
        End If

        ' No free stone can move, so stones in closed mills are counted instead; moving one opens
        ' its mill.
        If gCanMove = 0 Then
            ' we openen stenen uit molen !!
            gInMolen = True

            For gPawn = 0 To Init.Aantal_Velden - 1
                If Init.MorrisVeld(gPawn).Player = "Zwart" And
                    (Init.MorrisVeld(gPawn).IsInMolen = gInMolen) And
                    Init.MorrisVeld(gPawn).CanMove Then
                    gCanMove = gCanMove + 1
                End If
            Next gPawn

            If gCanMove <> 0 Then

                If Init.DebugRun Then WriteLog("geen molen issues, we moesten een molen openen toch")

                ' Stap 2 counts every movable stone that matches MolenSwitch, blocking or not.
                VerrichtMove(gCanMove, gInMolen, 2)
                Check4NewMillEndgame()
                GoTo exitroutine
            End If

        End If


        ' we kijken na of we überhaupt nog ergens kunnen woekeren

        gCanMove = 0

        ' Last resort: count every movable Zwart stone, in or out of mills.
        For gPawn = 0 To Init.Aantal_Velden - 1
            If Init.MorrisVeld(gPawn).Player = "Zwart" And
                Init.MorrisVeld(gPawn).CanMove Then
                gCanMove += 1
            End If
        Next gPawn

        ' With no movable stone at all, only the message is set and the turn passes.
        If gCanMove = 0 Then
            Init.BlackMovePhrase = "Black has no moveable Stones and looses his turn. "
            GoTo exitroutine
        Else
            ' ditmaal maar helemaal random 17/11 : dit lijkt mij het ergste
            If Init.DebugRun Then WriteLog("geen molen issues, we doen de ergste stap 3")

            Dim gMoveTrouble As Integer
            Dim gFound As Boolean

            ' Rnd returns a value from 0 up to but not including 1, so gMoveTrouble runs from 1 to
            ' gCanMove. Example: gCanMove 4 and Rnd 0.6 give Floor(2.4) + 1 = 3, the third movable
            ' stone in board order.
            gMoveTrouble = CInt(Math.Floor(gCanMove * Rnd())) + 1
            gCanMove = 0
            gFound = False
            For gPawn = 0 To Init.Aantal_Velden - 1
                If Init.MorrisVeld(gPawn).Player = "Zwart" And
                    Init.MorrisVeld(gPawn).CanMove Then
                    gCanMove = gCanMove + 1
                    ' Only the stone whose running count equals gMoveTrouble looks for a
                    ' destination.
                    If gCanMove = gMoveTrouble Then
                        ' nu een random kiezen
                        For Each Var In Init.MorrisVeld(gPawn).Buren
                            gID = MatrixPos4KwadrantMember(Init.MorrisVeld(Var).MyPbName)

                            ' The first empty neighbour becomes the destination.
                            If Init.MorrisVeld(gID).Player = "None" Then

                                ' selectie
                                gTagCandidate = Init.MorrisVeld(gPawn).Tag
                                Init.Target_Move = Init.MorrisVeld(gID).Tag
                                gFound = True
                                Exit For
                            End If
                        Next
                        If gFound Then Exit For
                    End If ' end if nummer
                End If ' end if condition
            Next gPawn
            ' selecteer en verhandelen
            ' onthoud het reeds doen van een gewone move
            Init.MorrisVeld(MatrixPos4KwadrantMember("v" & gTagCandidate)).Selected4MoveMove = True

            ' Flag the chosen stone, then pass the destination control to doZet.
            If Init.DebugRun Then WriteLog("[doEndgame] Nummer 2 sets selection for " & GevondenMolenMember)
            Dim TargetPb As PictureBox = TryCast(Mainfrm.Controls("v" & Init.Target_Move), PictureBox)
            Init.BlackMovePhrase = "Player Black moved " & gTagCandidate & " to " & Init.Target_Move & ". "
            If Init.DebugRun Then WriteLog("[doEndGame 5] selected tomove= " & GetIDSelected4Move())

            doZet(TargetPb)

            Check4NewMillEndgame()
            GoTo exitroutine
        End If

' Every branch of the endgame turn converges here.
exitroutine:

        ' Reset the endgame sub-stage before the turn passes.
        Init.EndGameStage = 1
        SwapPlayers()
    End Sub
    ''' <summary>
    ''' Movement-stage turn for Zwart with the same order of aims as doEndGame but without the
    ''' three-stone rules: stones must always step to a neighbouring point, and only threats that
    ''' Wit can fill from outside the line are blocked.
    ''' </summary>
    Public Sub doMovement()


        ' origineel 19/4/2018
        ' aangepast : 23/4/2018

        Init.MidgameStage = 1


        ' Board index returned by a scanner, -1 when nothing was found.
        Dim gResult As Int32 = -1
        Dim GevondenMolenMember As Int32 = -1
        Dim gIDMolenStr As String = ""
        Dim gTagCandidate As String = ""
        Dim gTagCanMove As String = ""

        ' Set when a stone is found that can reach the chosen point.
        Dim gFound4candidate As Boolean = False
        Dim gTargetID As Int32
        Dim gID As Int32
        Dim gCanMove As Integer
        Dim gInMolen As Boolean


        ' 1. Kijk eerst of Zwart een mogelijke molen kan voltooien
        For Each molen As Init.Molenrecord In Init.Molen
            ' A line with two Zwart stones and one empty point yields that point's index.
            gResult = IsPotentialBlackMill(molen.ID)

            If gResult <> -1 Then
                ' gevonden , lijsten
                gIDMolenStr = ""
                ' Join the member names so InStr can reject members of this line as movers.
                For Each member As String In molen.MolenMembers
                    gIDMolenStr = gIDMolenStr & member
                Next


                ' kandidaat
                gTagCandidate = Init.MorrisVeld(gResult).Tag
                ' nu iemand anders zoeken die zou kunnen passen
                ' 18/12/2017 en zeker niet deze zelfde move_candidate
                ' 20/5/2018 en zeker niet eentje gevangen in de zelf gevonden molen
                gFound4candidate = False
                ' gID serves as the board index in this scan.
                For gID = 0 To Init.Aantal_Velden - 1
                    ' A mover must lie outside this mill by MolenID, be movable, and be a
                    ' neighbour of the empty point.
                    If Init.MorrisVeld(gID).Player = "Zwart" And
                        (Init.MorrisVeld(gID).MolenID <> molen.ID) And
                        Init.MorrisVeld(gID).CanMove Then
                        ' kijk eens of zijn buur naar onze kandidaat kan vliegen
                        ' ze zetten hem dan op p_move

                        For Each Var In Init.MorrisVeld(gID).Buren

                            ' The InStr test also rules out members of this line, which could not
                            ' complete it by moving.
                            If Init.MorrisVeld(Var).Tag = gTagCandidate And
                                InStr(gIDMolenStr, Init.MorrisVeld(gID).MyPbName) = 0 Then
                                gTagCanMove = Init.MorrisVeld(gID).Tag
                                gFound4candidate = True
                                Exit For
                            End If

                        Next


                    End If

                    ' Stop at the first suitable stone.
                    If gFound4candidate Then Exit For
                Next gID

                If gFound4candidate Then

                    ' Flag the mover before doZet runs with the empty point's control.
                    Init.MorrisVeld(MatrixPos4KwadrantMember("v" & gTagCanMove)).Selected4MoveMove = True
                    If Init.DebugRun Then WriteLog("[doMovement] WeKrijgeneenMolen sets selection for " & GevondenMolenMember)
                    Init.MidgameStage = 2
                    Dim gTarget As PictureBox = TryCast(Mainfrm.Controls(Init.MorrisVeld(gResult).MyPbName), PictureBox)

                    doZet(gTarget)
                    ' Refresh mills so the new mill is seen by the target count and the selector.
                    UpdateMills()
                    Mainfrm.pb_black_mill.Image = graphics.pb_black_mill_tiger.Image
                    ' A closed mill leads to a removal only when some Wit stone can be taken.
                    If NumberOfViableTargets() >= 1 Then
                        Init.MidgameStage = 3
                        Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & " and closed a Mill."
                        ' In the "Movement" stage the selector resets MidgameStage to 1 when it
                        ' finds no viable target, which the check below reads.
                        SelectDangerousWhiteStone4Removal()
                        ' Let the form process pending messages before the stage is read back.
                        Application.DoEvents()
                        If Init.MidgameStage = 1 Then
                            Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & " and closed a Mill but could not remove a White Stone"
                        Else
                            ' Removes the stone named in Init.Target_Move by the selector.
                            RemoveAndParkWhiteStone()
                            Init.BlackMovePhrase = "Black has closed a Mill and has removed your stone at " & Init.Target_Move & ". "
                        End If
                        ' Skip the remaining steps once a move has been made.
                        GoTo exitroutine
                    End If
                End If
            End If
        Next molen


        ' 2.Kijk nu of Wit zo stommerd is om in een eventuele mogelijke molen te springen or to block a dagerous situation
        ' in the tiger style 

        gTargetID = -1

        ' Only threats whose empty point a Wit stone from outside the line borders are blocked in
        ' this stage.
        gResult = OppontHasDangerousPotentialMill(gTargetID)

        If gResult <> -1 Then

            gTagCandidate = Init.MorrisVeld(gResult).Tag
            ' nu onze speler zoeken die zich mag verplaatsen om de mill te blokkeen
            gFound4candidate = False

            ' Find a Zwart stone outside the threatening mill index that borders the empty point.
            For gID = 0 To Init.Aantal_Velden - 1

                If Init.MorrisVeld(gID).Player = "Zwart" And
                    (Init.MorrisVeld(gID).MolenID <> gTargetID) And
                    Init.MorrisVeld(gID).CanMove Then

                    For Each Var In Init.MorrisVeld(gID).Buren

                        ' Adjacency test by Tag, as Buren holds board indices.
                        If Init.MorrisVeld(Var).Tag = gTagCandidate Then
                            gTagCanMove = Init.MorrisVeld(gID).Tag
                            gFound4candidate = True
                            Exit For

                        End If

                    Next

                End If

            Next gID

            If gFound4candidate Then


                ' Flag the blocker, then move it onto the empty point.
                Init.MorrisVeld(MatrixPos4KwadrantMember("v" & gTagCanMove)).Selected4MoveMove = True

                If Init.DebugRun Then WriteLog("[doMovement] WeBlockenEenMolen sets selection for " & GevondenMolenMember)
                Init.MidgameStage = 2
                ' The empty point's own control name is used, so no "v" is added.
                Dim TargetPb As PictureBox = TryCast(Mainfrm.Controls(Init.MorrisVeld(gResult).MyPbName), PictureBox)
                Init.BlackMovePhrase = "Player Black has blocked your potential Mill in " & gTagCandidate & "."


                doZet(TargetPb)
                GoTo exitroutine
            End If ' hier einde molen
        End If
        ' 3. Zet een ander willekeurig een stuk naast het schaakmat met als voorwaarde  :
        ' a. dat het niet eindigt in een kritische positie , bijv naast de tiger
        ' b. dat het niet eindigt in een mogelijke molen (die we dan toegewezen moeten krijgen)
        '

        gTagCandidate = ""
        ' gBloked marks that a stone was found to slide out of a closed Zwart mill.
        Dim gBloked As Boolean = False
        gFound4candidate = False

        ' Step 3 only runs when no threatening Wit line exists; gTargetID is the ByRef output and
        ' is not read afterwards here.
        If OppontHasDangerousPotentialMill(gTargetID) = -1 Then
            For Each molen As Init.Molenrecord In Init.Molen

                ' Only closed Zwart mills are considered.
                If molen.Player = "Zwart" Then

                    For Each IDstr As String In molen.MolenMembers

                        ' Member names resolve to board indices directly.
                        GevondenMolenMember = MatrixPos4KwadrantMember(IDstr)

                        ' 4. kijk of we ze kunnen gooien op een mogelijke molen
                        If Init.MorrisVeld(GevondenMolenMember).CanMove Then

                            ' 4a. kijk of we ze in de mogelijke molen kunnen plaatsen 
                            ' dit doen we door te kijken naar de buren.

                            For Each Var In Init.MorrisVeld(GevondenMolenMember).Buren

                                ' Resolve the neighbour's control name to its board index.
                                gID = MatrixPos4KwadrantMember(Init.MorrisVeld(Var).MyPbName)

                                ' A Wit neighbour could step into the vacated point, so the jump
                                ' skips this member and goes on to the next one.
                                If Init.MorrisVeld(gID).Player = "Wit" Then
                                    ' gevangen in een eigen molen
                                    GoTo gOnzeMolen

                                End If

                            Next

                            If Not gFound4candidate Then

                                ' Move to the first empty neighbour of the member.
                                For Each Var In Init.MorrisVeld(GevondenMolenMember).Buren

                                    gID = MatrixPos4KwadrantMember(Init.MorrisVeld(Var).MyPbName)

                                    If Init.MorrisVeld(gID).Player = "None" Then

                                        ' selectie verhandelen
                                        gTagCandidate = Init.MorrisVeld(GevondenMolenMember).Tag
                                        Init.Target_Move = Init.MorrisVeld(gID).Tag
                                        ' Mark the move and leave all loops at once through
                                        ' gTagPad.
                                        gBloked = True
                                        GoTo gTagPad

                                    End If

                                Next
                            Else
                                If Init.DebugRun Then WriteLog("Geen bestemming kunnen vinden voor " & Init.MorrisVeld(GevondenMolenMember).Tag)
                                gFound4candidate = False
                            End If

                        End If

' Target of the skip above: continue with the next member of the mill.
gOnzeMolen:
                    Next IDstr

                End If

            Next molen

        End If

' Reached by the GoTo or by falling through the search.
gTagPad:

        If gBloked Then

            ' selecteer en verwerk
            ' onthoud het reeds doen van een gewone move
            Init.MorrisVeld(MatrixPos4KwadrantMember("v" & gTagCandidate)).Selected4MoveMove = True

            If Init.DebugRun Then WriteLog("[doMovement] Action: Candidate4Move sets selection for " & GevondenMolenMember)
            Init.MidgameStage = 2

            ' Tag to control name by adding "v".
            Dim TargetPb As PictureBox = TryCast(Mainfrm.Controls("v" & Init.Target_Move), PictureBox)
            Init.BlackMovePhrase = "Player Black moved " & gTagCandidate & " to " & Init.Target_Move & ". "

            doZet(TargetPb)
            ' Check whether the move closed a new mill, which would trigger a removal.
            Check4NewMillMidgame()
            GoTo exitroutine
        End If
        ' Let op , nu hierna , eerst maar eens alle blockadestenen wegplaatsen
        SetBlockingBlackStones()

        ' 4. kijk nu of we stenen hebben die niet in een molen zitten en verspringbaar zijn
        '
        ' beste optie op beste plaats
        gCanMove = 0
        ' Count only free stones first, so closed mills stay intact while possible.
        gInMolen = False

        ' Movable free stones that are not marked as blocking.
        For gPawn = 0 To Init.Aantal_Velden - 1
            If Init.MorrisVeld(gPawn).Player = "Zwart" And
                 (Init.MorrisVeld(gPawn).IsInMolen = gInMolen) And
                 Init.MorrisVeld(gPawn).CanMove Then
                If Not Init.MorrisVeld(gPawn).IsABlockingBlackStone Then gCanMove = gCanMove + 1
            End If
        Next gPawn

        If gCanMove <> 0 Then

            If Init.DebugRun Then WriteLog("geen molen issues, we doen de beste stap 1")

            ' Stap 1 makes VerrichtMove skip blocking stones when it counts towards its random
            ' pick.
            VerrichtMove(gCanMove, gInMolen, 1)
            Check4NewMillMidgame()
            GoTo exitroutine
        End If

        ' No free stone can move, so stones in mills are used and a mill is opened.
        If gCanMove = 0 Then

            ' we openen stenen uit molen !!
            gInMolen = True

            For gPawn = 0 To Init.Aantal_Velden - 1
                If Init.MorrisVeld(gPawn).Player = "Zwart" And
                    (Init.MorrisVeld(gPawn).IsInMolen = gInMolen) And
                    Init.MorrisVeld(gPawn).CanMove Then
                    gCanMove = gCanMove + 1
                End If
            Next gPawn

            If gCanMove <> 0 Then

                If Init.DebugRun Then WriteLog("geen molen issues, we moesten een molen openen toch")

                ' Stap 2 counts all movable stones of the given kind, blocking or not.
                VerrichtMove(gCanMove, gInMolen, 2)
                Check4NewMillMidgame()
                GoTo exitroutine
            End If

        End If


        ' 7. kijk of we nog ergens kunnen verplaatsen

        gCanMove = 0
        ' Count every movable Zwart stone for the random last resort.
        For gPawn = 0 To Init.Aantal_Velden - 1
            If Init.MorrisVeld(gPawn).Player = "Zwart" And
                Init.MorrisVeld(gPawn).CanMove Then
                gCanMove = gCanMove + 1
            End If
        Next gPawn

        ' Nothing can move: the turn passes with only a message.
        If gCanMove = 0 Then
            Init.BlackMovePhrase = "Black has no moveable Stones and looses his turn. "
            GoTo exitroutine
        Else
            ' ditmaal maar helemaal random 17/11
            If Init.DebugRun Then WriteLog("geen molen issues, we doen de ergste stap 3")
            Dim gMoveTrouble As Integer
            Dim gFound As Boolean

            ' Random 1-based rank among the movable stones. Example: 5 stones and Rnd 0.1 give
            ' Floor(0.5) + 1 = 1, the first stone in board order.
            gMoveTrouble = CInt(Math.Floor(gCanMove * Rnd())) + 1
            gCanMove = 0
            gFound = False
            For gPawn = 0 To Init.Aantal_Velden - 1
                If Init.MorrisVeld(gPawn).Player = "Zwart" And
                    Init.MorrisVeld(gPawn).CanMove Then
                    gCanMove = gCanMove + 1

                    ' Only the stone whose running count equals gMoveTrouble looks for an empty
                    ' neighbour.
                    If gCanMove = gMoveTrouble Then

                        For Each Var In Init.MorrisVeld(gPawn).Buren
                            gID = MatrixPos4KwadrantMember(Init.MorrisVeld(Var).MyPbName)
                            If Init.MorrisVeld(gID).Player = "None" Then

                                ' selectie
                                gTagCandidate = Init.MorrisVeld(gPawn).Tag
                                Init.Target_Move = Init.MorrisVeld(gID).Tag

                                gFound = True

                                Exit For
                            End If

                        Next

                        If gFound Then Exit For

                    End If ' end if nummer

                End If ' end if condition

            Next gPawn


            ' selecteer en verhandelen
            ' onthoud het reeds doen van een gewone move
            Init.MorrisVeld(MatrixPos4KwadrantMember("v" & gTagCandidate)).Selected4MoveMove = True
            If Init.DebugRun Then WriteLog("[doMovement] Onderaan sets selection for " & GevondenMolenMember)

            Dim TargetPb As PictureBox = TryCast(Mainfrm.Controls("v" & Init.Target_Move), PictureBox)

            Init.BlackMovePhrase = "Player Black moved " & gTagCandidate & " to " & Init.Target_Move & ". "

            doZet(TargetPb)
            Check4NewMillMidgame()
            GoTo exitroutine

        End If

' Common exit: reset the movement sub-stage, then hand the turn over.
exitroutine:
        Init.MidgameStage = 1
        SwapPlayers()
    End Sub
    ''' <summary>
    ''' Picks one of the movable Zwart stones whose IsInMolen equals MolenSwitch at random and moves
    ''' it to its first empty neighbour. AantalcanMove must be the count the caller made under the
    ''' same rules, since the draw is taken from 1 to that count. Stap 1 leaves blocking stones out
    ''' of the running count; any other value counts them.
    ''' </summary>
    Public Sub VerrichtMove(ByVal AantalcanMove As Integer, ByVal MolenSwitch As Boolean, ByVal Stap As Int32)

        If Init.DebugRun Then WriteLog("[VerrichtMove] start met aantal can move =" & AantalcanMove & " en molenswitch=" & MolenSwitch & " en stap=" & Stap)

        Dim gID As Int32
        Dim gTagCanMove As String = ""

        Dim gCanMove As Int32

        ' Random rank from 1 to AantalcanMove. Example: 3 and Rnd 0.5 give Floor(1.5) + 1 = 2.
        gCanMove = CInt(Math.Floor(AantalcanMove * Rnd())) + 1
        ' The parameter is reused as the running count during the walk.
        AantalcanMove = 0
        Dim gFound As Boolean = False

        If Stap = 1 Then

            For gPawn = 0 To Init.Aantal_Velden - 1
                If Init.MorrisVeld(gPawn).Player = "Zwart" And
                  (Init.MorrisVeld(gPawn).IsInMolen = MolenSwitch) And
                   Init.MorrisVeld(gPawn).CanMove Then

                    ' Blocking stones do not advance the count in Stap 1, so the rank is taken
                    ' over non-blocking stones only.
                    If Not Init.MorrisVeld(gPawn).IsABlockingBlackStone Then AantalcanMove += 1
                    If AantalcanMove = gCanMove Then
                        If Init.DebugRun Then WriteLog("[VerrichtMove] mover gevonden")
                        For Each var In Init.MorrisVeld(gPawn).Buren
                            gID = MatrixPos4KwadrantMember(Init.MorrisVeld(var).MyPbName)
                            ' First empty neighbour in Buren order is the destination.
                            If Init.MorrisVeld(gID).Player = "None" Then
                                ' selectie
                                gTagCanMove = Init.MorrisVeld(gPawn).Tag
                                Init.Target_Move = Init.MorrisVeld(gID).Tag
                                gFound = True
                                Exit For
                            End If
                        Next

                    End If ' end if nummer
                End If ' end if condition
                ' Stop the walk once a destination has been found.
                If gFound Then Exit For

            Next gPawn

        Else
            For gPawn = 0 To Init.Aantal_Velden - 1
                If Init.MorrisVeld(gPawn).Player = "Zwart" And
                  (Init.MorrisVeld(gPawn).IsInMolen = MolenSwitch) And
                   Init.MorrisVeld(gPawn).CanMove Then

                    ' Every matching stone counts here, blocking or not.
                    AantalcanMove = AantalcanMove + 1
                    If AantalcanMove = gCanMove Then
                        If Init.DebugRun Then WriteLog("[VerrichtMove] mover gevonden")
                        For Each var In Init.MorrisVeld(gPawn).Buren
                            gID = MatrixPos4KwadrantMember(Init.MorrisVeld(var).MyPbName)
                            If Init.MorrisVeld(gID).Player = "None" Then
                                ' selectie
                                gTagCanMove = Init.MorrisVeld(gPawn).Tag
                                Init.Target_Move = Init.MorrisVeld(gID).Tag
                                gFound = True
                                Exit For
                            End If
                        Next

                    End If ' end if nummer
                End If ' end if condition
                If gFound Then Exit For

            Next gPawn
        End If

        ' Logs when the chosen stone had no empty neighbour.
        If gFound = False AndAlso Init.DebugRun Then WriteLog("[VerrichtMove]gaExit niet op true geweest")

        ' Flag the mover by its Tag, then pass the destination control to doZet.
        Init.MorrisVeld(MatrixPos4KwadrantMember("v" & gTagCanMove)).Selected4MoveMove = True
        If Init.DebugRun Then WriteLog("[VerrichtMove]  zet selection voor " & MatrixPos4KwadrantMember("v" & gTagCanMove))


        ' Destination control from the Tag with a "v" prefix.
        Dim gTargetPb As PictureBox = TryCast(Mainfrm.Controls("v" & Init.Target_Move), PictureBox)

        Init.BlackMovePhrase = "Player Black moved " & gTagCanMove & " to " & Init.Target_Move & ". "
        doZet(gTargetPb)

    End Sub

    ''' <summary>
    ''' Placement turn for Zwart: close a mill if a line has two Zwart stones and one empty point,
    ''' else block a Wit line, else answer certain previous points with a fixed reply, else place at
    ''' a random favourite point from gBak. Afterwards the UI and mobility are refreshed, and once
    ''' both yards are empty the game moves to the "Movement" stage.
    ''' </summary>
    Public Sub doPlacement()


        Dim lCounter As Int32

        Dim i As Int32
        Dim gResult As Int32 = -1
        ' OpeningStage 1 is the normal state; 2 marks that a removal is pending after a closed
        ' mill.
        Init.OpeningStage = 1

        ' 14 aug zet en counter bij
        If AantalZwartInYard() = 9 Then
            ' Nine Zwart stones still in the yard means Zwart has not placed yet, so the
            ' favourites list is rebuilt for this game.
            gBak = MyFavourites.ToList
        End If
        ' 1.Kijk eerst of Zwart in staat is om van een vrije site een molen te maken
        Dim gFoundInMill As Int32 = -1
        ' Returns the empty point of the first line with two Zwart stones and one empty point, and
        ' writes that line's index into gFoundInMill.
        gResult = BlackhasPotentialMill(gFoundInMill)
        If gResult <> -1 Then


            ' Placing on that point closes the mill.
            Init.Target_Move = Init.MorrisVeld(gResult).Tag
            RegistreerMove()
            Application.DoEvents()

            Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & " and closed a Mill."
            ' Recompute mobility after the placement.
            Init.SetCanMove()

            ' Stage 2 stays set unless the selector finds no viable target and resets it to 1.
            Init.OpeningStage = 2
            ' In the "Placement" stage the selector writes the Wit stone to take into
            ' Init.Target_Move, or resets OpeningStage to 1.
            SelectWhiteStone4Removal()
            Application.DoEvents()

            If Init.OpeningStage = 1 Then
                Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & " and closed a Mill but could not remove a White Stone"
            Else
                ' Remove the stone the selector chose, then return to the normal stage.
                RemoveAndParkWhiteStone()
                Init.BlackMovePhrase = "Black has closed a Mill and has removed your stone at " & Init.Target_Move & ". "
                Init.OpeningStage = 1
            End If


        Else

            '2.Kijk nu of Wit zo stommerd is om toe te laten dat Zwart een mill kan sluiten
            gFoundInMill = -1

            ' In placement a stone can go on any empty point, so every line of two Wit stones and
            ' one empty point is blocked, not only the ones reachable from outside.
            gResult = OppontHasPotentialMill(gFoundInMill)
            If gResult <> -1 Then
                Init.Target_Move = Init.MorrisVeld(gResult).Tag
                RegistreerMove()
                Init.BlackMovePhrase = "Black has blocked your potential Mill in " & Init.Target_Move & "."
            Else
                '10/1 , toepassing van "book learning"
                '3.Een tweede test : kijk naar een open slag-gelegenheid om een gat op te vullen in de tweede tigerbar
                ' dit komt overeen met de eerste zet van white

                Dim gFindMove As Int32 = -1
                i = 0
                Dim iFavourite As Int32

                ' Fixed replies keyed on the value Init.Target_Move holds when this turn starts;
                ' each applies only when its reply point and six fixed board indices are all
                ' empty.
                Select Case Init.Target_Move
                    Case "A7" ' TIGER_LIMIT
                        '1. g1
                        gFindMove = MatrixPos4KwadrantMember("vG1")

                        ' The reply point must be empty, and MatrixPos4KwadrantMember resolves its
                        ' control name to a board index.
                        If Init.MorrisVeld(gFindMove).Player = "None" Then

                            ' Six fixed board indices must all be empty for the reply to be used.
                            If (Init.MorrisVeld(0).Player = "None" _
                                And Init.MorrisVeld(1).Player = "None" _
                                And Init.MorrisVeld(9).Player = "None" _
                                And Init.MorrisVeld(14).Player = "None" _
                                And Init.MorrisVeld(22).Player = "None" _
                                And Init.MorrisVeld(23).Player = "None") Then
                                ' Place on the reply point and end the placement.
                                Init.Target_Move = Init.MorrisVeld(gFindMove).Tag
                                Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & ". "
                                RegistreerMove()
                                GoTo gEndPlacement
                            End If

                        End If
                    Case "G7" ' TIGER
                        '2 A1
                        gFindMove = MatrixPos4KwadrantMember("vA1")
                        If Init.MorrisVeld(gFindMove).Player = "None" Then

                            If (Init.MorrisVeld(1).Player = "None" _
                                And Init.MorrisVeld(2).Player = "None" _
                                And Init.MorrisVeld(9).Player = "None" _
                                And Init.MorrisVeld(14).Player = "None" _
                                And Init.MorrisVeld(21).Player = "None" _
                                And Init.MorrisVeld(22).Player = "None") Then
                                Init.Target_Move = Init.MorrisVeld(gFindMove).Tag
                                Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & ". "
                                RegistreerMove()

                                ' 15 aug , verwijder vA1 en vG7
                                i = gBak.IndexOf("vG7")
                                If i <> -1 Then gBak.RemoveAt(i)
                                i = gBak.IndexOf("vA1")
                                If i <> -1 Then gBak.RemoveAt(i)
                                GoTo gEndPlacement
                            End If
                        End If
                    Case "G1" ' tiger limit
                        ' Same kind of reply as the "A7" case, with "vA7" as the reply point.
                        gFindMove = MatrixPos4KwadrantMember("vA7")
                        If Init.MorrisVeld(gFindMove).Player = "None" Then
                            If (Init.MorrisVeld(0).Player = "None" _
                                And Init.MorrisVeld(1).Player = "None" _
                                And Init.MorrisVeld(9).Player = "None" _
                                And Init.MorrisVeld(14).Player = "None" _
                                And Init.MorrisVeld(22).Player = "None" _
                                And Init.MorrisVeld(23).Player = "None") Then
                                Init.Target_Move = Init.MorrisVeld(gFindMove).Tag
                                Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & ". "
                                RegistreerMove()
                                GoTo gEndPlacement
                            End If
                        End If
                    Case "A1" ' tiger limit
                        ' Reply with "vG7" under the same six-index condition as the "G7" case.
                        gFindMove = MatrixPos4KwadrantMember("vG7")
                        If Init.MorrisVeld(gFindMove).Player = "None" Then
                            If (Init.MorrisVeld(1).Player = "None" _
                                And Init.MorrisVeld(2).Player = "None" _
                                And Init.MorrisVeld(9).Player = "None" _
                                And Init.MorrisVeld(14).Player = "None" _
                                And Init.MorrisVeld(21).Player = "None" _
                                And Init.MorrisVeld(22).Player = "None") Then
                                Init.Target_Move = Init.MorrisVeld(gFindMove).Tag
                                Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & ". "
                                RegistreerMove()

                                ' Remove both points from the favourites, guarding against entries
                                ' already taken.
                                i = gBak.IndexOf("vA1")
                                If i <> -1 Then gBak.RemoveAt(i)

                                i = gBak.IndexOf("vG7")
                                If i <> -1 Then gBak.RemoveAt(i)


                                GoTo gEndPlacement
                            End If
                        End If
                End Select
gTheEnd:
                ' Each pass draws a random entry from gBak and leaves the loop only when that
                ' point is empty.
                Do
                    ' 4. Geen uitweg mogelijk

                    lCounter += 1

                    ' After 500 passes, choose uniformly among all empty points instead. Example:
                    ' 5 empty points and Rnd 0.3 give Floor(1.5) + 1 = 2, the second empty point
                    ' in board order.
                    If lCounter = 500 Then
                        ' vrije plaatsen controleren
                        Dim vrij As String = 0
                        ' First pass counts the empty points.
                        For i = 0 To Init.Aantal_Velden - 1
                            If Init.MorrisVeld(i).Player = "None" Then vrij += 1
                        Next i

                        gFindMove = CInt(Math.Floor(vrij * Rnd())) + 1
                        vrij = 0
                        ' Second pass walks the empty points again and places on the one whose
                        ' running count equals the drawn number.
                        For i = 0 To Init.Aantal_Velden - 1
                            If Init.MorrisVeld(i).Player = "None" Then
                                vrij += 1
                                If vrij = gFindMove Then
                                    Init.Target_Move = Init.MorrisVeld(i).Tag
                                    Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & ". "
                                    RegistreerMove()
                                    GoTo gEndPlacement
                                End If
                            End If

                        Next i

                    End If


                    ' A draw from the favourites is only made while Zwart still has stones in the
                    ' yard.
                    If AantalZwartInYard() > 0 Then

                        ' 7. opvullen naar goede waarschijnlijkheid 5/aug
                        Randomize()

                        ' Index from 0 to gBak.Count - 1, since Rnd stays below 1.
                        iFavourite = Math.Floor(gBak.Count * Rnd())
                        gFindMove = MatrixPos4KwadrantMember(gBak(iFavourite))
                        ' -1 is the lookup's answer for an unknown name.
                        If gFindMove = -1 Then
                            MsgBox("Dit kan eigenlijk niet")
                        ElseIf Init.MorrisVeld(gFindMove).Player = "None" Then
                            Exit Do
                        End If
                    End If

                Loop

                ' Place on the drawn point and remove that entry so it is not drawn again.
                Init.Target_Move = Init.MorrisVeld(gFindMove).Tag
                gBak.RemoveAt(iFavourite)
                Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & ". "
                RegistreerMove()

' All placement branches meet here before the shared refresh.
gEndPlacement:

            End If ' we hebben niets met een molen te maken

        End If

        ' Hide the focus frame and restore the cursor before the turn ends.
        Mainfrm.focuskader.Visible = False
        Mainfrm.Cursor = System.Windows.Forms.Cursors.Default
        ' Refresh mobility and mills so the next turn sees the new board.
        Init.SetCanMove()
        UpdateMills()
        Init.MoveInProgress = False

        ' The turn is only handed on when no removal is pending.
        If Init.OpeningStage = 1 Then
            Dim lAantalWit As Int32 = AantalWitInYard()
            Dim lAantalZwart As Int32 = AantalZwartInYard()
            ' Both yards empty means every stone has been placed, so the game enters the
            ' "Movement" stage.
            If lAantalWit = 0 And lAantalZwart = 0 Then
                Init.GameStage = "Movement"
                SetUndo(False)

                Init.MidgameStage = 1

                Mainfrm.txt_gamestage.Text = Init.GameStage
                Set_Gamestage_Color()
                ' Show the stage message with a sleep time of 2000, then restore the previous
                ' value.
                Dim SleepBackup As Int32 = Init.SleepTime
                Init.SleepTime = 2000
                brief_msg("Game has progressed to stage " & Init.GameStage)
                Init.SleepTime = SleepBackup
                ' Both branches hand the turn to the other player.
                SwapPlayers()
            Else
                SwapPlayers()
            End If

        End If

    End Sub


    ''' <summary>
    ''' Removes the Wit stone on the point named by Init.Target_Move: its picture is hidden and
    ''' re-parented to its pawn's parking control, the point is cleared, the counters are updated
    ''' and the display refreshed. Init.Target_Move must name a point that holds a stone, because
    ''' the picture is looked up through the point's InUseBy.
    ''' </summary>
    Public Sub RemoveAndParkWhiteStone()

        ' Board index and control of the point, both from the same Tag.
        Dim gOuderID As Int32 = MatrixPos4KwadrantMember("v" & Init.Target_Move)
        Dim gOuderPb As PictureBox = TryCast(Mainfrm.Controls("v" & Init.Target_Move), PictureBox)
        ' InUseBy holds the name of the stone's picture, a child control of the point's control.
        Dim gDeletePb As PictureBox = TryCast(gOuderPb.Controls(Init.MorrisVeld(gOuderID).InUseBy), PictureBox)
        ' Find the pawn record so its parking place is known.
        Dim idfinde As Integer = GetPawnArrayID(gDeletePb.Name)
        Dim gTrashPb As PictureBox = TryCast(Mainfrm.Controls(Init.Pawns(idfinde).MyParking), PictureBox)
        ' Hide the picture and move it under the parking control, so it leaves the board.
        gDeletePb.Visible = False
        gDeletePb.Parent = gTrashPb
        ' The pawn now records its parking place as its location.
        Init.Pawns(idfinde).MyCurrentLocation = Init.Pawns(idfinde).MyParking
        ' Clear every board field that marked the point as occupied or selected.
        Init.MorrisVeld(gOuderID).InUseBy = "None"
        Init.MorrisVeld(gOuderID).Player = "None"
        Init.MorrisVeld(gOuderID).Selected4MoveMove = False
        Init.MorrisVeld(gOuderID).CanMove = False
        ' Both mill images return to their plain state after the removal.
        Mainfrm.pb_white_mill.Image = graphics.pb_white_mill.Image
        Mainfrm.pb_black_mill.Image = graphics.pb_black_mill.Image
        ' Recompute mobility, because the freed point may let neighbours move.
        Init.SetCanMove()

        ' One more Wit stone in the trash; all counters on the form are refreshed.
        Init.TrashWhiteCount = Init.TrashWhiteCount + 1
        Mainfrm.txt_black_infield_count.Text = AantalZwartInField().ToString
        Mainfrm.txt_white_infield_count.Text = AantalWitInField().ToString
        Mainfrm.txt_black_inyard_count.Text = AantalZwartInYard().ToString
        Mainfrm.txt_white_inyard_count.Text = AantalWitInYard().ToString
        Mainfrm.txt_trashcan_white.Text = Init.TrashWhiteCount.ToString
        Mainfrm.txt_trashcan_black.Text = Init.TrashBlackCount.ToString

        Mainfrm.focuskader.Visible = False
        Mainfrm.Cursor = System.Windows.Forms.Cursors.Default
        ' Mouse moves are switched off after the computer's removal.
        Init.ZetMetMuisToegestaan = False
    End Sub

    Public Function BlackhasPotentialMill(ByRef FoundInMill As Int32) As Int32

        ' kijkt na of er een mill mogelijk is van 2 eigen en en lege plaats

        '14. Kijk eerst of Zwart in staat is om van een vrije site een molen te maken


        Dim Result As Int32 = -1
        Dim gID As Int32

        Dim gAantal_z As Int32 = 0
        Dim gAantal_lege_plaats As Int32 = 0
        Dim gGevondenlegePlaats As Int32 = -1
        Dim la As Int32

        ' Refresh mill state before reading owners.
        UpdateMills() ' 19/4/2018 + 28/5 niet overal uitvoeren

        For la = 0 To 15 ' molen

            For Each lid As String In Init.Molen(la).MolenMembers

                gID = MatrixPos4KwadrantMember(lid)

                Select Case Init.MorrisVeld(gID).Player
                    Case "Zwart"
                        gAantal_z = gAantal_z + 1

                    Case "None"
                        gAantal_lege_plaats += 1
                        gGevondenlegePlaats = gID
                End Select

            Next lid

            ' The line qualifies only with exactly two Zwart stones and one empty point.
            If gAantal_z = 2 And gAantal_lege_plaats = 1 Then
                ' de sleutel naar de mogelijkheid
                Result = gGevondenlegePlaats
                FoundInMill = la
                Exit For
            End If

            ' Counts reset for the next line; a qualifying line leaves the loop before this point.
            gAantal_z = 0
            gAantal_lege_plaats = 0

        Next la
        Return (Result)
    End Function

    ''' <summary>
    ''' Same test as BlackhasPotentialMill for a single mill index, without reporting the line:
    ''' returns the empty point's index or -1.
    ''' </summary>
    Public Function IsPotentialBlackMill(ByVal Mill As Int32) As Int32

        Dim Result As Int32 = -1
        Dim gID As Int32

        Dim gAantal_z As Int32 = 0
        Dim gAantal_lege_plaats As Int32 = 0
        Dim gGevondenlegePlaats As Int32 = -1

        ' Refresh mill state before counting.
        UpdateMills()

        For Each lid As String In Init.Molen(Mill).MolenMembers

            gID = MatrixPos4KwadrantMember(lid)

            Select Case Init.MorrisVeld(gID).Player
                Case "Zwart"
                    gAantal_z = gAantal_z + 1

                Case "None"
                    gAantal_lege_plaats += 1
                    gGevondenlegePlaats = gID
            End Select

        Next
        If gAantal_z = 2 And gAantal_lege_plaats = 1 Then
            ' de sleutel naar de mogelijkheid
            Result = gGevondenlegePlaats
        End If

        Return (Result)
    End Function

    ''' <summary>
    ''' Wit counterpart of BlackhasPotentialMill: returns the empty point of the first line from 0
    ''' to 15 with two Wit stones and one empty point, with the line index in FoundInMill, or -1
    ''' with FoundInMill left as it was.
    ''' </summary>
    Public Function OppontHasPotentialMill(ByRef FoundInMill As Int32) As Int32

        Dim Result As Int32 = -1
        Dim gID As Int32

        Dim gAantal_player As Int32 = 0
        Dim gAantal_lege_plaats As Int32 = 0
        Dim gGevondenlegePlaats As Int32 = -1
        Dim gIDMolenStr As String = ""

        ' Refresh mill state before counting.
        UpdateMills()

        For la = 0 To 15

            ' 8 dec ,vergeten de id string mee op te nemen

            For Each lid As String In Init.Molen(la).MolenMembers
                gIDMolenStr = gIDMolenStr & lid
            Next lid

            For Each lid As String In Init.Molen(la).MolenMembers

                gID = MatrixPos4KwadrantMember(lid)
                Select Case Init.MorrisVeld(gID).Player
                    Case "Wit"
                        gAantal_player = gAantal_player + 1

                    Case "None"
                        gAantal_lege_plaats += 1
                        gGevondenlegePlaats = gID
                End Select

            Next lid

            ' Two Wit stones and one empty point: Wit could close this line next.
            If gAantal_player = 2 And gAantal_lege_plaats = 1 Then
                ' de sleutel naar de mogelijkheid
                Result = gGevondenlegePlaats
                FoundInMill = la
                Exit For
            End If
            ' Reset all counters before the next line.
            gIDMolenStr = ""
            gAantal_player = 0
            gAantal_lege_plaats = 0

        Next la
        Return (Result)
    End Function

    ''' <summary>
    ''' Like OppontHasPotentialMill, but an empty member only counts when a Wit stone that is not
    ''' itself in the line borders it, since only such a stone could move in. Returns the empty
    ''' point's index with the line in FoundInMill, or -1.
    ''' </summary>
    Public Function OppontHasDangerousPotentialMill(ByRef FoundInMill As Int32) As Int32

        ' kijkt na of er een mill mogelijk is van 2 vijandige stenen en een lege plaats , dewelke wel bezet
        ' kan worden door een vijandige steen van buiten de molen.

        Dim Result As Int32 = -1
        Dim gID As Int32

        Dim gAantal_player As Int32 = 0
        Dim gAantal_lege_plaats As Int32 = 0
        Dim gGevondenlegePlaats As Int32 = -1
        Dim gIDMolenStr As String = ""

        ' Refresh mill state before counting.
        UpdateMills()

        For la = 0 To 15

            ' 8 dec ,vergeten de id string mee op te nemen

            For Each lid As String In Init.Molen(la).MolenMembers
                ' Member names joined so InStr can reject the line's own Wit stones as fillers.
                gIDMolenStr = gIDMolenStr & lid
            Next lid

            For Each lid As String In Init.Molen(la).MolenMembers

                gID = MatrixPos4KwadrantMember(lid)

                Select Case Init.MorrisVeld(gID).Player
                    Case "Wit"
                        gAantal_player = gAantal_player + 1

                    Case "None"
                        ' Buren holds board indices; a Wit neighbour counts only if its control
                        ' name is not in this line's member string. Example: Wit, Wit, empty where
                        ' only the two members touch the empty point gives counts 2 and 0, so the
                        ' line is not reported.
                        For Each Var In Init.MorrisVeld(gID).Buren
                            If Init.MorrisVeld(Var).Player = "Wit" And
                                InStr(gIDMolenStr, Init.MorrisVeld(Var).MyPbName) = 0 Then
                                gAantal_lege_plaats += 1
                                gGevondenlegePlaats = gID
                                ' Count each empty point at most once, however many Wit neighbours
                                ' it has.
                                Exit For
                            End If
                        Next
                End Select

            Next lid

            ' gAantal_lege_plaats counts the empty members that a white stone from outside this
            ' mill borders. Example: white, white, empty with one or more outside white stones
            ' next to the empty point gives 2 and 1.
            If gAantal_player = 2 And gAantal_lege_plaats = 1 Then
                ' de sleutel naar de mogelijkheid
                Result = gGevondenlegePlaats
                ' Report the line and stop at the first one found.
                FoundInMill = la
                Exit For
            End If
            ' Unlike the other scanners, the found point is also reset per line.
            gIDMolenStr = ""
            gAantal_player = 0
            gAantal_lege_plaats = 0
            gGevondenlegePlaats = -1

        Next la
        Return (Result)
    End Function

    ''' <summary>
    ''' Sets Init.Target_Move to the Wit stone to remove after Zwart closes a mill and returns -1 on
    ''' every path. If a Wit line with two stones and one empty point exists, its first Wit member
    ''' is chosen; otherwise a random Wit stone outside any mill is chosen. With no viable target,
    ''' the stage counter for the current Init.GameStage is reset to 1, which tells the caller not
    ''' to remove.
    ''' </summary>
    Public Function SelectWhiteStone4Removal() As Int32
        'deze doet ook de mogelijke move toekennen

        Dim Result As Int32 = -1
        Dim gClosingMill As Int32 = -1

        ' Only the ByRef mill index is used; the returned point is ignored.
        OppontHasPotentialMill(gClosingMill)
        Dim gID As Int32 = -1

        If gClosingMill <> -1 Then


            ' Take the first Wit member of the threatening line, which breaks that threat. This
            ' path skips the viable-target check and leaves the stage counter unchanged.
            For Each lid In Init.Molen(gClosingMill).MolenMembers
                gID = MatrixPos4KwadrantMember(lid)
                If Init.MorrisVeld(gID).Player = "Wit" Then
                    Init.Target_Move = Init.MorrisVeld(gID).Tag
                    GoTo gEndOfSelect
                End If
            Next lid

        End If

        ' Number of stones that may be taken, from NumberOfViableTargets.
        Dim gCount As Integer = NumberOfViableTargets()
        If gCount = 0 Then
            ' Nothing can be taken, so the player is told and the mill image goes back to plain.
            brief_msg("Player " & PlayerEnglish() & ", you closed a new mill but there are no viable targets, swapping players now.")
            ' updated mill, 
            Mainfrm.pb_black_mill.Image = graphics.pb_black_mill.Image

            ' Reset the counter of the current stage to 1; callers read it back to skip the
            ' removal.
            Select Case Init.GameStage

                Case "Placement"
                    Init.OpeningStage = 1

                Case "Movement"
                    Init.MidgameStage = 1

                Case "Endgame"
                    Init.EndGameStage = 1

            End Select
        Else
            Dim gMoveTrouble As Integer
            Dim gLast As Integer
            ' Random 1-based rank among Wit stones outside mills. Example: gCount 3 and Rnd 0.9
            ' give Floor(2.7) + 1 = 3, the third such stone in board order.
            gMoveTrouble = CInt(Math.Floor(gCount * Rnd())) + 1
            gLast = 0
            For Each morrisveld As Init.MorrisVeldRecord In Init.MorrisVeld
                ' Walk the board counting Wit stones outside mills until the count reaches the
                ' drawn rank.
                If morrisveld.Player = "Wit" And Not morrisveld.IsInMolen Then
                    gLast += 1
                    If gLast = gMoveTrouble Then
                        Init.Target_Move = morrisveld.Tag
                        Exit For
                    End If
                End If
            Next

        End If

gEndOfSelect:

        Return (Result)
    End Function
    ''' <summary>
    ''' Same as SelectWhiteStone4Removal, but the preferred line is found with
    ''' OppontHasDangerousPotentialMill, so a Wit stone is taken from a line that a Wit stone from
    ''' outside could close. Writes Init.Target_Move or resets the current stage counter to 1, and
    ''' returns -1 on every path.
    ''' </summary>
    Public Function SelectDangerousWhiteStone4Removal() As Int32

        'deze doet ook de mogelijke move toekennen
        ' 9/8 we kijken eerst of we de nieuwe gevaarlijke molen dichten

        Dim Result As Int32 = -1
        Dim gClosingMill As Int32 = -1

        ' Only the ByRef line index is used.
        OppontHasDangerousPotentialMill(gClosingMill)
        Dim gID As Int32 = -1

        If gClosingMill <> -1 Then
            ' First Wit member of that line becomes the stone to take; the stage counter is left
            ' as the caller set it.
            For Each lid In Init.Molen(gClosingMill).MolenMembers
                gID = MatrixPos4KwadrantMember(lid)
                If Init.MorrisVeld(gID).Player = "Wit" Then
                    Init.Target_Move = Init.MorrisVeld(gID).Tag
                    GoTo gEndOfSelect
                End If
            Next lid

        End If

        ' Count of Wit stones that may be taken.
        Dim gCount As Integer = NumberOfViableTargets()
        If gCount = 0 Then
            brief_msg("Player " & PlayerEnglish() & ", you closed a new mill but there are no viable targets, swapping players now.")

            ' updated mill, 
            Mainfrm.pb_black_mill.Image = graphics.pb_black_mill.Image

            ' The stage counter for the current stage is reset to 1 to signal that no removal
            ' follows.
            Select Case Init.GameStage

                Case "Placement"
                    Init.OpeningStage = 1

                Case "Movement"
                    Init.MidgameStage = 1

                Case "Endgame"
                    Init.EndGameStage = 1

            End Select
        Else
            Dim gMoveTrouble As Integer
            Dim gLast As Integer
            ' Random rank among Wit stones outside mills, taken in board order.
            gMoveTrouble = CInt(Math.Floor(gCount * Rnd())) + 1
            gLast = 0
            For Each morrisveld As Init.MorrisVeldRecord In Init.MorrisVeld
                If morrisveld.Player = "Wit" And Not morrisveld.IsInMolen Then
                    gLast += 1
                    If gLast = gMoveTrouble Then
                        Init.Target_Move = morrisveld.Tag
                        Exit For
                    End If
                End If
            Next

        End If

gEndOfSelect:

        Return (Result)
    End Function

    ''' <summary>
    ''' Detects whether the Zwart move just made closed a mill, and if so removes a Wit stone in the
    ''' "Movement" stage. The mill count and Init.MillHash are taken before and after UpdateMills: a
    ''' higher count, or an equal count with a changed hash, counts as a new mill. Example: 2 mills
    ''' before and 3 after triggers it; 3 before and 2 after does not, even though the hash changes.
    ''' </summary>
    Public Sub Check4NewMillMidgame()
        ' Snapshot taken before UpdateMills, so it reflects mill state from before the move.
        Dim gHistMills As Int32 = TotaalAantalMolens()
        Dim gHistHash As Int32 = Init.MillHash
        UpdateMills()
        Dim gCurrentMills As Int32 = TotaalAantalMolens()
        Dim gCurrentHash As Int32 = Init.MillHash

        ' 30/1/2017

        If gCurrentMills > gHistMills Or (gHistMills = (gCurrentMills) And Not (gHistHash = gCurrentHash)) Then
            ' Show the mill image for Zwart before choosing what to remove.
            Mainfrm.pb_black_mill.Image = graphics.pb_black_mill_tiger.Image

            ' 17/7 rekening houden met het lege workmoment. We hebben molens die geen vrije plaatsen bieden.
            If NumberOfViableTargets() >= 1 Then

                ' Stage 3 stays set unless the selector resets MidgameStage to 1.
                Init.MidgameStage = 3

                Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & " and closed a Mill."

                ' In the "Movement" stage the selector resets MidgameStage to 1 when it finds no
                ' target, which the check below reads.
                SelectWhiteStone4Removal()
                Application.DoEvents()

                If Init.MidgameStage = 1 Then
                    Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & " and closed a Mill but could not remove a White Stone"
                Else
                    ' Remove the stone the selector wrote into Init.Target_Move.
                    RemoveAndParkWhiteStone()
                    Init.BlackMovePhrase = "Black has closed a Mill and has removed your stone at " & Init.Target_Move & ". "
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Endgame counterpart of Check4NewMillMidgame: the same before-and-after comparison of mill
    ''' count and Init.MillHash, with EndGameStage used as the removal stage.
    ''' </summary>
    Public Sub Check4NewMillEndgame()
        Dim gHistMills As Int32 = TotaalAantalMolens()
        Dim gHistHash As Int32 = Init.MillHash
        UpdateMills()
        Dim gCurrentMills As Int32 = TotaalAantalMolens()
        Dim gCurrentHash As Int32 = Init.MillHash


        ' A higher count, or an equal count with a changed hash, means a mill was formed by this
        ' move.
        If gCurrentMills > gHistMills Or (gHistMills = (gCurrentMills) And Not (gHistHash = gCurrentHash)) Then
            Mainfrm.pb_black_mill.Image = graphics.pb_black_mill_tiger.Image

            ' 17/7 rekening houden met het lege workmoment. We hebben molens die geen vrije plaatsen bieden.
            If NumberOfViableTargets() >= 1 Then

                ' The selector resets EndGameStage to 1 when the stage is "Endgame" and nothing
                ' can be taken.
                Init.EndGameStage = 3

                Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & " and closed a Mill."
                SelectWhiteStone4Removal()
                Application.DoEvents()

                If Init.EndGameStage = 1 Then
                    Init.BlackMovePhrase = "Black has placed a Stone in " & Init.Target_Move & " and closed a Mill but could not remove a White Stone"
                Else
                    ' Remove the Wit stone chosen by the selector.
                    RemoveAndParkWhiteStone()
                    Init.BlackMovePhrase = "Black has closed a Mill and has removed your stone at " & Init.Target_Move & ". "
                End If
            End If
        End If

    End Sub

End Module
