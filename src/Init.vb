''' <summary>
''' Holds the whole Nine Men's Morris game state as shared module variables and builds the board
''' from scratch: 24 fields with their neighbour lists, 16 three-field mills, and 18 pawns split
''' into Wit and Zwart. The board tables and pawn list are filled here, and their reset routines
''' also write the fresh values into the controls on Mainfrm. InitMorrisVeld resets the state,
''' repaints the field boxes, and then fills in each field's name, tag and neighbour list. The
''' neighbour lists must be set before SetCanMove runs on an occupied board. SetCanMove reads these
''' tables to mark which fields can move and shows how many can move for each side.
''' </summary>
Module Init
    Public Structure MorrisVeldRecord
        Dim MyPbName As String
        Dim InUseBy As String
        Dim Player As String
        Dim Tag As String
        Dim IsInMolen As Boolean
        Dim IsABlockingBlackStone As Boolean
        Dim CanMove As Boolean
        Dim Selected4MoveMove As Boolean
        ''' <summary>
        ''' Indices into MorrisVeld, not field names, so neighbours are found by array position.
        ''' </summary>
        Dim Buren() As Integer
        Dim MolenID As Integer
    End Structure
    ''' <summary>
    ''' Upper bound 23 gives 24 fields, indexed 0 to 23 in the order InitMorrisVeld assigns.
    ''' </summary>
    Public MorrisVeld(23) As MorrisVeldRecord
    ''' <summary>
    ''' Evaluated from the array declared above, so it holds 24.
    ''' </summary>
    Public Aantal_Velden As Integer = MorrisVeld.Length
    Public Structure Molenrecord
        Dim ID As Integer
        Dim Player As String
        ''' <summary>
        ''' Holds field picture-box names such as "vA1", matching MorrisVeld().MyPbName rather than
        ''' field indices.
        ''' </summary>
        Dim MolenMembers() As String
    End Structure
    ''' <summary>
    ''' Upper bound 15 gives the 16 mills built in InitMorrisVeld's companion InitMolens.
    ''' </summary>
    Public Molen(15) As Molenrecord
    Public DebugLogFile As String

    Public Structure Pawnrecord
        Dim MyPbName As String
        Dim MyParking As String
        Dim myPlayer As String
        Dim MyCurrentLocation As String
        Dim CanMove As Boolean
        Dim Selected4Move As Boolean
    End Structure
    ''' <summary>
    ''' Upper bound 17 gives 18 pawns: indices 0 to 8 are Wit and 9 to 17 are Zwart, as ResetPawns
    ''' lays out.
    ''' </summary>
    Public Pawns(17) As Pawnrecord
    Public GameInProgress As Boolean = False
    Public UserInterrupt As Boolean = False
    Public BlackWaiting4Move As Boolean = False
    Public WhiteWaiting4Move As Boolean = False
    Public SleepTime As Long = 500
    ''' <summary>
    ''' Phase is kept as a string; SetCanMove compares it to "Placement" to decide whether the
    ''' three-stone rule applies.
    ''' </summary>
    Public GameStage As String = "Placement"
    Public MidgameStage As Integer = 0
    Public EndGameStage As Integer = 0
    Public UndoAllowed As Boolean = False
    Public ZetMetMuisToegestaan As Boolean = False


    Public CurrentPlayer As String
    Public BlackMovePhrase As String = ""
    Public TrashWhiteCount As Integer = 0
    Public TrashBlackCount As Integer = 0
    Public FirstMoveHasBeenMade As Boolean = False
    Public PreviousPosition As String
    Public PreviousTarget As String
    Public Target_Move As String
    Public OpeningStage As Integer
    Public MillHash As Integer
    Public GelijksSpelCounter As Integer
    Public FormIsStarting As Boolean
    Public Opponent As String
    Public DebugRun As Boolean = False
    ''' <summary>
    ''' Resolved once from the application folder, giving a "log" subfolder next to the executable.
    ''' </summary>
    Public LogDir As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "log")

    Public MoveInProgress As Boolean = False

    Public BlackCursor As Cursor
    Public WhiteCursor As Cursor
    ''' <summary>
    ''' Rebuilds every pawn record as unmoved and parked, without touching the board fields or the
    ''' form controls.
    ''' </summary>
    Sub ResetPawns()
        Dim index As Integer
        Dim i As Integer
        For i = 0 To 8
            ' Shift to a 1-based suffix, so i = 0 gives the name "Wit1".
            index = i + 1
            Pawns(i).MyPbName = "Wit" & index.ToString
            Pawns(i).myPlayer = "Wit"
            Pawns(i).MyParking = "pb_park_white"
            Pawns(i).MyCurrentLocation = "pb_park_white"
            Pawns(i).CanMove = False
            Pawns(i).Selected4Move = False
        Next
        For i = 9 To 17
            ' Zwart indices start at 9, so subtracting 8 gives i = 9 the name "Zwart1" and i = 17
            ' the name "Zwart9".
            index = i - 8
            Pawns(i).MyPbName = "Zwart" & index.ToString
            Pawns(i).myPlayer = "Zwart"
            Pawns(i).MyCurrentLocation = "pb_park_black"
            Pawns(i).MyParking = "pb_park_black"
            Pawns(i).CanMove = False
            Pawns(i).Selected4Move = False
        Next i
    End Sub

    ''' <summary>
    ''' Fills the mill table, with no owner for any mill, from fixed triples of field names.
    ''' </summary>
    Sub InitMolens()
        Dim teller As Integer
        For teller = 0 To Molen.Length - 1
            Molen(teller).ID = teller
            Molen(teller).Player = "None"
        Next
        ' Entries 0 to 7 keep the letter fixed and vary the number, and entries 8 to 15 keep the
        ' number fixed and vary the letter. Each field therefore appears in exactly two mills.
        Molen(0).MolenMembers = {"vA1", "vA4", "vA7"}
        Molen(1).MolenMembers = {"vB2", "vB4", "vB6"}
        Molen(2).MolenMembers = {"vC3", "vC4", "vC5"}
        Molen(3).MolenMembers = {"vD1", "vD2", "vD3"}
        Molen(4).MolenMembers = {"vD5", "vD6", "vD7"}
        Molen(5).MolenMembers = {"vE3", "vE4", "vE5"}
        Molen(6).MolenMembers = {"vF2", "vF4", "vF6"}
        Molen(7).MolenMembers = {"vG1", "vG4", "vG7"}
        Molen(8).MolenMembers = {"vA1", "vD1", "vG1"}
        Molen(9).MolenMembers = {"vB2", "vD2", "vF2"}
        Molen(10).MolenMembers = {"vC3", "vD3", "vE3"}
        Molen(11).MolenMembers = {"vA4", "vB4", "vC4"}
        Molen(12).MolenMembers = {"vE4", "vF4", "vG4"}
        Molen(13).MolenMembers = {"vC5", "vD5", "vE5"}
        Molen(14).MolenMembers = {"vB6", "vD6", "vF6"}
        Molen(15).MolenMembers = {"vA7", "vD7", "vG7"}

    End Sub

    ''' <summary>
    ''' Returns the game to the start of placement and writes the starting counters into the form.
    ''' It clears only the occupancy flags of the fields; names, tags and neighbour lists are left
    ''' for InitMorrisVeld to set.
    ''' </summary>
    Sub ResetMorrisveld()
        GameStage = "Placement"
        OpeningStage = 1
        With Mainfrm
            .txt_gamestage.Text = GameStage
            .txt_mills_white_count.Text = 0
            .txt_mills_white_count.BackColor = .txt_mills_white_count.BackColor
            .txt_mills_white_count.ForeColor = Color.Green
            .txt_mills_black_count.Text = 0
            .txt_mills_black_count.BackColor = .txt_mills_black_count.BackColor
            .txt_mills_black_count.ForeColor = Color.Green

            .txt_white_infield_count.Text = 0
            .txt_white_infield_count.BackColor = .txt_white_infield_count.BackColor
            .txt_white_infield_count.ForeColor = Color.Green
            .txt_black_infield_count.Text = 0
            .txt_black_infield_count.BackColor = .txt_black_infield_count.BackColor
            .txt_black_infield_count.ForeColor = Color.Green

            ' Each side starts with all nine stones in the yard, matching the nine pawns per
            ' colour in ResetPawns.
            .txt_white_inyard_count.Text = 9
            .txt_white_inyard_count.BackColor = .txt_white_inyard_count.BackColor
            .txt_white_inyard_count.ForeColor = Color.Green
            .txt_black_inyard_count.Text = 9
            .txt_black_inyard_count.BackColor = .txt_black_inyard_count.BackColor
            .txt_black_inyard_count.ForeColor = Color.Green
            .txt_white_moves_count.Text = 0
            .txt_white_moves_count.BackColor = .txt_white_moves_count.BackColor
            .txt_white_moves_count.ForeColor = Color.Green
            .txt_black_moves_count.Text = 0
            .txt_black_moves_count.BackColor = .txt_black_moves_count.BackColor
            .txt_black_moves_count.ForeColor = Color.Green
            .txt_trashcan_white.Text = 0
            .txt_trashcan_white.BackColor = .txt_white_moves_count.BackColor
            .txt_trashcan_white.ForeColor = Color.Green
            .txt_trashcan_black.Text = 0
            .txt_trashcan_black.BackColor = .txt_black_moves_count.BackColor
            .txt_trashcan_black.ForeColor = Color.Green
            TrashWhiteCount = 0
            TrashBlackCount = 0
            .pctCurrKleur.Image = graphics.pctwit.Image
            ' White always moves first after a reset, and the colour indicator is set to match.
            CurrentPlayer = "Wit"
            Dim teller As Integer
            ' Clears ownership and mill membership; a MolenID of -1 means the field belongs to no
            ' mill.
            For teller = 0 To 23
                MorrisVeld(teller).Player = "None"
                MorrisVeld(teller).MolenID = -1
                MorrisVeld(teller).IsInMolen = False
                MorrisVeld(teller).InUseBy = "None"
                MorrisVeld(teller).Selected4MoveMove = False
                MorrisVeld(teller).IsABlockingBlackStone = False
                MorrisVeld(teller).CanMove = False
            Next
            ' Moves every pawn control back into its colour's parking box so the board is visually
            ' empty as well.
            .Wit1.Parent = .pb_park_white
            .Wit2.Parent = .pb_park_white
            .Wit3.Parent = .pb_park_white
            .Wit4.Parent = .pb_park_white
            .Wit5.Parent = .pb_park_white
            .Wit6.Parent = .pb_park_white
            .Wit7.Parent = .pb_park_white
            .Wit8.Parent = .pb_park_white
            .Wit9.Parent = .pb_park_white
            .Zwart1.Parent = .pb_park_black
            .Zwart2.Parent = .pb_park_black
            .Zwart3.Parent = .pb_park_black
            .Zwart4.Parent = .pb_park_black
            .Zwart5.Parent = .pb_park_black
            .Zwart6.Parent = .pb_park_black
            .Zwart7.Parent = .pb_park_black
            .Zwart8.Parent = .pb_park_black
            .Zwart9.Parent = .pb_park_black
        End With
    End Sub

    ''' <summary>
    ''' Puts every picture box whose name contains "v" behind the other controls. It then shows each
    ''' edge coordinate label only while the field it overlaps is empty.
    ''' </summary>
    Sub SendAllToBack()
        Dim pb As PictureBox
        For Each pb In Mainfrm.Controls.OfType(Of PictureBox)()
            ' InStr returns 0 when "v" is absent, so any nonzero position counts as a match, not
            ' only a leading "v".
            If InStr(pb.Name, "v") Then
                pb.SendToBack()
            End If
        Next
        ' Field 0 is A1, the corner where both the column label A and the row label 1 sit.
        If MorrisVeld(0).Player = "None" Then
            Mainfrm.lblA.BringToFront()
            Mainfrm.lbl1.BringToFront()
        Else
            Mainfrm.lblA.SendToBack()
            Mainfrm.lbl1.SendToBack()
        End If
        If MorrisVeld(1).Player = "None" Then
            Mainfrm.lblD.BringToFront()
        Else
            Mainfrm.lblD.SendToBack()
        End If
        If MorrisVeld(2).Player = "None" Then
            Mainfrm.lblG.BringToFront()
        Else
            Mainfrm.lblG.SendToBack()
        End If
        ' Fields 9 and 21 are A4 and A7, so labels 4 and 7 sit over the left edge. Labels B, C, 2,
        ' 3, 5 and 6 are always brought forward below.
        If MorrisVeld(9).Player = "None" Then
            Mainfrm.lbl4.BringToFront()
        Else
            Mainfrm.lbl4.SendToBack()
        End If
        If MorrisVeld(21).Player = "None" Then
            Mainfrm.lbl7.BringToFront()
        Else
            Mainfrm.lbl7.SendToBack()
        End If
        Mainfrm.lblB.BringToFront()
        Mainfrm.lblC.BringToFront()
        Mainfrm.lbl2.BringToFront()
        Mainfrm.lbl3.BringToFront()
        Mainfrm.lbl5.BringToFront()
        Mainfrm.lbl6.BringToFront()
    End Sub

    ''' <summary>
    ''' Recomputes CanMove for every field and then updates both move counters on the form.
    ''' </summary>
    Public Sub SetCanMove()
        Dim Kwadrant As Integer
        Dim toegestaan As Boolean = False
        Dim teller, se As Integer
        For teller = 0 To 23
            ' The lookup result is used as an index into MorrisVeld, so it must return a value
            ' from 0 to 23 for every field name.
            Kwadrant = MatrixPos4KwadrantMember(MorrisVeld(teller).MyPbName)
            ' A field counts as movable only if it is occupied and at least one neighbour has
            ' Player "None". For example, occupied vA1 with an empty vD1 (index 1) is movable.
            ' This path needs Buren to be set, because an occupied field with no neighbour list
            ' would fail in the For Each.
            If MorrisVeld(Kwadrant).InUseBy <> "None" Then
                For Each se In MorrisVeld(Kwadrant).Buren
                    If MorrisVeld(se).Player = "None" Then toegestaan = True
                Next
            End If
            MorrisVeld(teller).CanMove = toegestaan
            ' Cleared for each field so one field's result does not carry over to the next.
            toegestaan = False
        Next
        ' Outside placement, a side with exactly three stones on the board may move every one of
        ' them, whatever its neighbours are.
        If GameStage <> "Placement" Then
            If AantalWitInField() = 3 Then
                For teller = 0 To 23
                    If MorrisVeld(teller).Player = "Wit" Then MorrisVeld(teller).CanMove = True
                Next
            End If
            If AantalZwartInField() = 3 Then
                For teller = 0 To 23
                    If MorrisVeld(teller).Player = "Zwart" Then MorrisVeld(teller).CanMove = True
                Next
            End If
        End If

        Mainfrm.txt_white_moves_count.Text = AantalWitThatCanMove()
        Mainfrm.txt_black_moves_count.Text = AantalZwartThatCanMove()
    End Sub

    ''' <summary>
    ''' Restores the empty-field image on every control whose name starts with "v", then reorders
    ''' layers so the coordinate labels reappear.
    ''' </summary>
    Sub ResetMorrisImages()
        Dim pb As PictureBox
        For Each pb In Mainfrm.Controls.OfType(Of PictureBox)()
            ' Unlike SendAllToBack, this requires the "v" at position 1, limiting the match to the
            ' field boxes.
            If InStr(pb.Name, "v") = 1 Then
                pb.Image = graphics.pb_olive.Image
            End If
        Next
        SendAllToBack()
    End Sub

    ''' <summary>
    ''' Full board setup: the reset and image refresh run first, then each field receives its box
    ''' name, its display tag and its neighbour indices, and layers are reordered again.
    ''' </summary>
    Sub InitMorrisVeld()
        ResetMorrisveld()
        ResetMorrisImages()
        ' Indices run row by row: 0 to 2 are row 1, 3 to 5 are row 2, 6 to 8 are row 3, 9 to 14
        ' are row 4, and so on up to row 7. The neighbour lists depend on this numbering.
        MorrisVeld(0).MyPbName = "vA1"
        MorrisVeld(0).Tag = "A1"
        MorrisVeld(0).Buren = {1, 9}


        MorrisVeld(1).MyPbName = "vD1"
        MorrisVeld(1).Tag = "D1"
        MorrisVeld(1).Buren = {0, 4, 2}

        MorrisVeld(2).MyPbName = "vG1"
        MorrisVeld(2).Tag = "G1"
        MorrisVeld(2).Buren = {1, 14}

        MorrisVeld(3).MyPbName = "vB2"
        MorrisVeld(3).Tag = "B2"
        MorrisVeld(3).Buren = {4, 10}

        MorrisVeld(4).MyPbName = "vD2"
        MorrisVeld(4).Tag = "D2"
        ' The inner-ring midpoint D2 links to D1 (1), B2 (3), F2 (5) and D3 (7), one of the four
        ' fields with four neighbours.
        MorrisVeld(4).Buren = {1, 3, 5, 7}

        MorrisVeld(5).MyPbName = "vF2"
        MorrisVeld(5).Tag = "F2"
        MorrisVeld(5).Buren = {4, 13}

        MorrisVeld(6).MyPbName = "vC3"
        MorrisVeld(6).Tag = "C3"
        MorrisVeld(6).Buren = {7, 11}

        MorrisVeld(7).MyPbName = "vD3"
        MorrisVeld(7).Tag = "D3"
        MorrisVeld(7).Buren = {4, 6, 8}

        MorrisVeld(8).MyPbName = "vE3"
        MorrisVeld(8).Tag = "E3"
        MorrisVeld(8).Buren = {7, 12}

        MorrisVeld(9).MyPbName = "vA4"
        MorrisVeld(9).Tag = "A4"
        ' Every link is listed on both sides: A4 (9) names A1 (0), and field 0 names 9 in return.
        ' Each new field must keep this symmetry.
        MorrisVeld(9).Buren = {0, 10, 21}

        MorrisVeld(10).MyPbName = "vB4"
        MorrisVeld(10).Tag = "B4"
        MorrisVeld(10).Buren = {3, 9, 11, 18}

        MorrisVeld(11).MyPbName = "vC4"
        MorrisVeld(11).Tag = "C4"
        MorrisVeld(11).Buren = {6, 10, 15}

        MorrisVeld(12).MyPbName = "vE4"
        MorrisVeld(12).Tag = "E4"
        MorrisVeld(12).Buren = {8, 13, 17}

        MorrisVeld(13).MyPbName = "vF4"
        MorrisVeld(13).Tag = "F4"
        MorrisVeld(13).Buren = {5, 12, 14, 20}

        MorrisVeld(14).MyPbName = "vG4"
        MorrisVeld(14).Tag = "G4"
        MorrisVeld(14).Buren = {2, 13, 23}

        MorrisVeld(15).MyPbName = "vC5"
        MorrisVeld(15).Tag = "C5"
        MorrisVeld(15).Buren = {11, 16}

        MorrisVeld(16).MyPbName = "vD5"
        MorrisVeld(16).Tag = "D5"
        MorrisVeld(16).Buren = {15, 17, 19}

        MorrisVeld(17).MyPbName = "vE5"
        MorrisVeld(17).Tag = "E5"
        MorrisVeld(17).Buren = {12, 16}

        MorrisVeld(18).MyPbName = "vB6"
        MorrisVeld(18).Tag = "B6"
        MorrisVeld(18).Buren = {10, 19}

        MorrisVeld(19).MyPbName = "vD6"
        MorrisVeld(19).Tag = "D6"
        MorrisVeld(19).Buren = {16, 18, 20, 22}

        MorrisVeld(20).MyPbName = "vF6"
        MorrisVeld(20).Tag = "F6"
        MorrisVeld(20).Buren = {13, 19}

        MorrisVeld(21).MyPbName = "vA7"
        MorrisVeld(21).Tag = "A7"
        MorrisVeld(21).Buren = {9, 22}

        MorrisVeld(22).MyPbName = "vD7"
        MorrisVeld(22).Tag = "D7"
        MorrisVeld(22).Buren = {19, 21, 23}

        MorrisVeld(23).MyPbName = "vG7"
        MorrisVeld(23).Tag = "G7"
        MorrisVeld(23).Buren = {14, 22}

        ' Runs again after the names are assigned, because the label visibility depends on field
        ' ownership that was just reset.
        SendAllToBack()

    End Sub


End Module
