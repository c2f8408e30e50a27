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
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Captions.Add(f.Text)
                f.DialogResult = If(Reply = DialogResult.None, DialogResult.OK, Reply)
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
End Module
