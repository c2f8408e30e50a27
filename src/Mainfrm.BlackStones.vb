' Routes mouse events from the nine black stone picture boxes, Zwart1 to Zwart9, to shared form
' logic, and also handles the end-game button and the help menu item. Every stone has the same
' four handlers. Entering or hovering passes the stone to SetSelectPawnToegestaanJN, pressing a
' button passes the sender and event args to doStoneMouseDown, and leaving hides the focuskader
' frame. Hover repeats the selection call only when focuskader is hidden. These handlers keep no
' state of their own; focuskader, GameStage and EndGameStage are form members shared with the rest
' of the class.
Imports System.IO
Partial Public Class Mainfrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DirectCast throws InvalidCastException unless the sender is a PictureBox, so every Zwart
    ''' handler in this file may only be wired to picture-box stones.
    ''' </summary>
    Private Sub Zwart1_MouseEnter(sender As Object, e As EventArgs) Handles Zwart1.MouseEnter
        Dim s As PictureBox = DirectCast(sender, PictureBox)

        Call SetSelectPawnToegestaanJN(s)
    End Sub
    ''' <summary>
    ''' Hides the frame once the pointer is off the stone. Entering a neighbouring stone is the
    ''' only way it comes back.
    ''' </summary>
    Private Sub Zwart1_MouseLeave(sender As Object, e As EventArgs) Handles Zwart1.MouseLeave
        ' Because sender is typed Object, ClientRectangle and PointToClient bind late, and the
        ' sender must be a Control. The screen cursor position is converted to stone coordinates
        ' before the test. For a 40 by 40 stone, a cursor at client point (20, 10) lies inside and
        ' the frame stays, while (45, 10) lies outside and the frame is hidden. A leave raised
        ' while the pointer is still over the stone therefore keeps the frame shown.
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub
    ''' <summary>
    ''' The event args are passed on unchanged, so any check on which mouse button was pressed
    ''' belongs to doStoneMouseDown, not here.
    ''' </summary>
    Private Sub Zwart1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Zwart1.MouseDown
        doStoneMouseDown(sender, e)
    End Sub
    ''' <summary>
    ''' MouseHover fires after the pointer rests on the stone. Checking focuskader first means the
    ''' selection call is repeated only after a leave has hidden the frame, not on every pause while
    ''' it still shows.
    ''' </summary>
    Private Sub Zwart1_MouseHover(sender As Object, e As EventArgs) Handles Zwart1.MouseHover
        If focuskader.Visible = False Then
            Dim s As PictureBox = DirectCast(sender, PictureBox)

            Call SetSelectPawnToegestaanJN(s)
        End If
    End Sub

    ''' <summary>
    ''' Zwart2 through Zwart9 repeat the Zwart1 handlers line for line. A change to one stone's
    ''' mouse behaviour must be made in all nine stones, or in the shared helpers they call.
    ''' </summary>
    Private Sub Zwart2_MouseEnter(sender As Object, e As EventArgs) Handles Zwart2.MouseEnter
        Dim s As PictureBox = DirectCast(sender, PictureBox)

        Call SetSelectPawnToegestaanJN(s)
    End Sub
    Private Sub Zwart2_MouseLeave(sender As Object, e As EventArgs) Handles Zwart2.MouseLeave
        ' This is the same late-bound inside-the-stone test as for Zwart1, so a leave raised while
        ' the cursor is still within this stone leaves the frame visible.
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub

    Private Sub Zwart2_MouseDown(sender As Object, e As MouseEventArgs) Handles Zwart2.MouseDown
        doStoneMouseDown(sender, e)
    End Sub
    Private Sub Zwart2_MouseHover(sender As Object, e As EventArgs) Handles Zwart2.MouseHover
        ' The visibility test is against the single focuskader frame, not against this stone, so a
        ' frame shown by any stone suppresses the repeat call here.
        If focuskader.Visible = False Then
            Dim s As PictureBox = DirectCast(sender, PictureBox)

            Call SetSelectPawnToegestaanJN(s)
        End If

    End Sub

    Private Sub Zwart3_MouseEnter(sender As Object, e As EventArgs) Handles Zwart3.MouseEnter
        Dim s As PictureBox = DirectCast(sender, PictureBox)

        Call SetSelectPawnToegestaanJN(s)
    End Sub
    Private Sub Zwart3_MouseLeave(sender As Object, e As EventArgs) Handles Zwart3.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub
    Private Sub Zwart3_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Zwart3.MouseDown
        doStoneMouseDown(sender, e)
    End Sub
    Private Sub Zwart3_MouseHover(sender As Object, e As EventArgs) Handles Zwart3.MouseHover
        If focuskader.Visible = False Then
            Dim s As PictureBox = DirectCast(sender, PictureBox)

            Call SetSelectPawnToegestaanJN(s)
        End If
    End Sub
    Private Sub Zwart4_MouseEnter(sender As Object, e As EventArgs) Handles Zwart4.MouseEnter
        Dim s As PictureBox = DirectCast(sender, PictureBox)

        Call SetSelectPawnToegestaanJN(s)
    End Sub
    Private Sub Zwart4_MouseLeave(sender As Object, e As EventArgs) Handles Zwart4.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub
    Private Sub Zwart4_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Zwart4.MouseDown
        doStoneMouseDown(sender, e)
    End Sub
    Private Sub Zwart4_MouseHover(sender As Object, e As EventArgs) Handles Zwart4.MouseHover
        If focuskader.Visible = False Then
            Dim s As PictureBox = DirectCast(sender, PictureBox)

            Call SetSelectPawnToegestaanJN(s)
        End If
    End Sub

    Private Sub Zwart5_MouseEnter(sender As Object, e As EventArgs) Handles Zwart5.MouseEnter
        Dim s As PictureBox = DirectCast(sender, PictureBox)

        Call SetSelectPawnToegestaanJN(s)
    End Sub
    Private Sub Zwart5_MouseLeave(sender As Object, e As EventArgs) Handles Zwart5.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub
    Private Sub Zwart5_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Zwart5.MouseDown
        doStoneMouseDown(sender, e)
    End Sub
    Private Sub Zwart5_MouseHover(sender As Object, e As EventArgs) Handles Zwart5.MouseHover
        If focuskader.Visible = False Then
            Dim s As PictureBox = DirectCast(sender, PictureBox)

            Call SetSelectPawnToegestaanJN(s)
        End If
    End Sub
    Private Sub Zwart6_MouseEnter(sender As Object, e As EventArgs) Handles Zwart6.MouseEnter
        Dim s As PictureBox = DirectCast(sender, PictureBox)

        Call SetSelectPawnToegestaanJN(s)
    End Sub
    Private Sub Zwart6_MouseLeave(sender As Object, e As EventArgs) Handles Zwart6.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub
    Private Sub Zwart6_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Zwart6.MouseDown
        doStoneMouseDown(sender, e)
    End Sub
    Private Sub Zwart6_MouseHover(sender As Object, e As EventArgs) Handles Zwart6.MouseHover
        If focuskader.Visible = False Then
            Dim s As PictureBox = DirectCast(sender, PictureBox)

            Call SetSelectPawnToegestaanJN(s)
        End If
    End Sub
    Private Sub Zwart7_MouseEnter(sender As Object, e As EventArgs) Handles Zwart7.MouseEnter
        Dim s As PictureBox = DirectCast(sender, PictureBox)

        Call SetSelectPawnToegestaanJN(s)
    End Sub
    Private Sub Zwart7_MouseLeave(sender As Object, e As EventArgs) Handles Zwart7.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub
    Private Sub Zwart7_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Zwart7.MouseDown
        doStoneMouseDown(sender, e)
    End Sub
    Private Sub Zwart7_MouseHover(sender As Object, e As EventArgs) Handles Zwart7.MouseHover
        If focuskader.Visible = False Then
            Dim s As PictureBox = DirectCast(sender, PictureBox)

            Call SetSelectPawnToegestaanJN(s)
        End If
    End Sub
    Private Sub Zwart8_MouseEnter(sender As Object, e As EventArgs) Handles Zwart8.MouseEnter
        Dim s As PictureBox = DirectCast(sender, PictureBox)

        Call SetSelectPawnToegestaanJN(s)
    End Sub
    Private Sub Zwart8_MouseLeave(sender As Object, e As EventArgs) Handles Zwart8.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub
    Private Sub Zwart8_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Zwart8.MouseDown
        doStoneMouseDown(sender, e)
    End Sub
    Private Sub Zwart8_MouseHover(sender As Object, e As EventArgs) Handles Zwart8.MouseHover
        If focuskader.Visible = False Then
            Dim s As PictureBox = DirectCast(sender, PictureBox)

            Call SetSelectPawnToegestaanJN(s)
        End If
    End Sub
    ''' <summary>
    ''' Zwart9 is the last stone with handlers in this file; a further stone would need its own four
    ''' handlers with matching Handles clauses.
    ''' </summary>
    Private Sub Zwart9_MouseEnter(sender As Object, e As EventArgs) Handles Zwart9.MouseEnter
        Dim s As PictureBox = DirectCast(sender, PictureBox)

        Call SetSelectPawnToegestaanJN(s)
    End Sub
    Private Sub Zwart9_MouseLeave(sender As Object, e As EventArgs) Handles Zwart9.MouseLeave
        If Not sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then focuskader.Visible = False
    End Sub
    Private Sub Zwart9_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Zwart9.MouseDown
        doStoneMouseDown(sender, e)
    End Sub
    Private Sub Zwart9_MouseHover(sender As Object, e As EventArgs) Handles Zwart9.MouseHover
        If focuskader.Visible = False Then
            Dim s As PictureBox = DirectCast(sender, PictureBox)

            Call SetSelectPawnToegestaanJN(s)
        End If
    End Sub
    ''' <summary>
    ''' GameStage and EndGameStage are set before SwapPlayers so the swap already sees the endgame
    ''' stage at step 1. Calling SwapPlayers first would run it under the previous stage values.
    ''' </summary>
    Private Sub btn_endgame_Click(sender As Object, e As EventArgs) Handles btn_endgame.Click
        GameStage = "Endgame"
        EndGameStage = 1
        SwapPlayers()
    End Sub
    Private Sub ViewHelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewHelpToolStripMenuItem.Click
        ' The first command-line argument holds the program's path, so the manual is looked up in
        ' the program's own folder rather than the current directory. For a program at
        ' X:\Game\morris.exe, the path becomes X:\Game\Nine Men's Morris.chm. The backslash is
        ' added by hand because plain string concatenation is used instead of Path.Combine.
        Dim helpFilePath As String = Path.GetDirectoryName _
            (Environment.GetCommandLineArgs()(0)) + "\Nine Men's Morris.chm"

        ' Help.ShowHelp opens the compiled help file with this form as its parent window.
        Help.ShowHelp(Me, helpFilePath)
    End Sub
End Class
