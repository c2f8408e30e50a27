''' <summary>
''' Builds a new main form by clearing the My.Forms default instance before showing it, then checks
''' the opening screen: title, the 24 board points, all six counters at their start values, the
''' Placement stage, White to move with its status prompt, and the opponent button matching the
''' saved setting.
''' </summary>
Public Class StartTests
    <Fact>
    Sub OpensWithFreshBoardAndWhiteToPlace()
        Game.Run(Sub()
                     Global._9_Mens_Morris.My.MyProject.Forms.Mainfrm = Nothing
                     Game.Frm.Show()
                 End Sub)
        Game.Run(Sub()
                     Dim f = Game.Frm
                     Assert.Equal("Nine Men's Morris", f.Text)
                     ' Only controls named v plus a column letter A-G and a row digit 1-7 count as
                     ' board points.
                     Assert.Equal(24, f.Controls.OfType(Of PictureBox)().Count(Function(p) p.Name Like "v[A-G][1-7]"))
                     Assert.Equal({"9", "9", "0", "0", "0", "0"}, {f.txt_white_inyard_count.Text, f.txt_black_inyard_count.Text, f.txt_white_infield_count.Text, f.txt_black_infield_count.Text, f.txt_mills_white_count.Text, f.txt_mills_black_count.Text})
                     Assert.Equal("Placement", f.txt_gamestage.Text)
                     Assert.Equal("Wit", Init.CurrentPlayer)
                     Assert.Equal("Player White, place a stone on any vacant point", f.status.Text)
                     Assert.Equal(Global._9_Mens_Morris.My.MySettings.Default.Opponent = "Human", f.rb_man_to_man.Checked)
                 End Sub)
    End Sub
End Class
