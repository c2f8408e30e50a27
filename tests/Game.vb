Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the game on one STA thread, since My.Forms default instances belong to the thread that
''' made them, and answers the game's message boxes from a timer on that thread.
''' </summary>
Module Game
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()
    Public Captions As New List(Of String)
    Private Reply As DialogResult = DialogResult.None

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                ' The pointer stays off the window, so that no real mouse event reaches a point during a test.
                                Cursor.Position = Drawing.Point.Empty
                                For Each a In Work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    ''' <summary>Runs a on the game thread; message boxes are answered with answer.</summary>
    Sub Run(a As Action, Optional answer As DialogResult = DialogResult.None)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Reply = answer
                         Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                         AddHandler timer.Tick, AddressOf AnswerBoxes
                         timer.Start()
                         Try
                             a()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             timer.Dispose()
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
    End Sub

    Private Sub AnswerBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If (f.Modal OrElse text IsNot Nothing) AndAlso f.Visible Then
                Captions.Add(f.Text & ": " & If(text Is Nothing, "", CStr(text.GetValue(f))))
                If text Is Nothing Then f.AcceptButton.PerformClick() Else f.DialogResult = If(Reply = DialogResult.None, DialogResult.OK, Reply)
            End If
        Next
    End Sub

    ReadOnly Property Frm As Mainfrm
        Get
            Return Global._9_Mens_Morris.My.MyProject.Forms.Mainfrm
        End Get
    End Property

    ''' <summary>A fresh game against the given opponent, reset the way New Game does it.</summary>
    Sub NewGame(Optional opponent As String = "Human")
        Run(Sub()
                If Not Frm.Visible Then Frm.Show()
                If opponent = "Human" Then Frm.rb_man_to_man.Checked = True Else Frm.rb_vs_computer.Checked = True
                Frm.btn_new_game.PerformClick()
            End Sub, DialogResult.Yes)
        Captions.Clear()
    End Sub

    Sub Raise(c As Control, name As String, e As EventArgs)
        GetType(Control).GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    Function Find(name As String) As PictureBox
        Return DirectCast(Frm.Controls.Find(name, True)(0), PictureBox)
    End Function

    ''' <summary>Points the mouse at a board point or stone and clicks it, as a user does.</summary>
    Sub Click(name As String, Optional answer As DialogResult = DialogResult.None, Optional button As MouseButtons = MouseButtons.Left)
        Run(Sub()
                Dim p = Find(name)
                Raise(p, "MouseEnter", EventArgs.Empty)
                Raise(p, "MouseDown", New MouseEventArgs(button, 1, 5, 5, 0))
            End Sub, answer)
    End Sub

    ''' <summary>Plays a list of points or stones in turn.</summary>
    Sub Play(ParamArray names() As String)
        For Each n In names
            Click(n)
        Next
    End Sub

    Function Owner(tag As String) As String
        Return Init.MorrisVeld(MainMod.MatrixPos4KwadrantMember("v" & tag)).Player
    End Function

    Function StoneAt(tag As String) As String
        Return Init.MorrisVeld(MainMod.MatrixPos4KwadrantMember("v" & tag)).InUseBy
    End Function

    ''' <summary>Picks the stone on one point and drops it on another.</summary>
    Sub Move(from As String, target As String, Optional answer As DialogResult = DialogResult.None)
        Click(StoneAt(from))
        Click("v" & target, answer)
    End Sub

    ''' <summary>
    ''' Sets up a position with the game's own placement routine, White to move. Outside Placement
    ''' the yards are empty: the stones not on the board count as removed.
    ''' </summary>
    Sub Position(stage As String, white As String, black As String, Optional opponent As String = "Human")
        NewGame(opponent)
        Run(Sub()
                For Each side In {"Wit " & white, "Zwart " & black}
                    Dim tags = side.Split(" "c)
                    For Each t In tags.Skip(1)
                        Init.CurrentPlayer = tags(0)
                        Init.Target_Move = t
                        MainMod.RegistreerMove()
                    Next
                Next
                If stage <> "Placement" Then
                    Init.TrashWhiteCount = 9 - MainMod.AantalWitInField()
                    Init.TrashBlackCount = 9 - MainMod.AantalZwartInField()
                End If
                Init.GameStage = stage
                Init.MidgameStage = 1
                Init.EndGameStage = 1
                Init.CurrentPlayer = "Wit"
                MainMod.UpdateMills()
                Init.SetCanMove()
            End Sub)
    End Sub

    ''' <summary>Eighteen placements without a mill; Movement follows with White to move.</summary>
    Sub ToMovement()
        NewGame()
        Play("vD2", "vB6", "vG1", "vE3", "vB2", "vC5", "vG4", "vD7", "vE4", "vD5", "vD6", "vD1", "vD3", "vA1", "vC3", "vA4", "vB4", "vF2")
    End Sub
End Module
