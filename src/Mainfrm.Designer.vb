<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Mainfrm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents vA1 As System.Windows.Forms.PictureBox
    Friend WithEvents vD1 As System.Windows.Forms.PictureBox
    Friend WithEvents vG1 As System.Windows.Forms.PictureBox
    Friend WithEvents vB2 As System.Windows.Forms.PictureBox
    Friend WithEvents vD2 As System.Windows.Forms.PictureBox
    Friend WithEvents vF2 As System.Windows.Forms.PictureBox
    Friend WithEvents vC3 As System.Windows.Forms.PictureBox
    Friend WithEvents vD3 As System.Windows.Forms.PictureBox
    Friend WithEvents vE3 As System.Windows.Forms.PictureBox
    Friend WithEvents vA4 As System.Windows.Forms.PictureBox
    Friend WithEvents vB4 As System.Windows.Forms.PictureBox
    Friend WithEvents vC4 As System.Windows.Forms.PictureBox
    Friend WithEvents vE4 As System.Windows.Forms.PictureBox
    Friend WithEvents vF4 As System.Windows.Forms.PictureBox
    Friend WithEvents vG4 As System.Windows.Forms.PictureBox
    Friend WithEvents vE5 As System.Windows.Forms.PictureBox
    Friend WithEvents vD5 As System.Windows.Forms.PictureBox
    Friend WithEvents vC5 As System.Windows.Forms.PictureBox
    Friend WithEvents vF6 As System.Windows.Forms.PictureBox
    Friend WithEvents vD6 As System.Windows.Forms.PictureBox
    Friend WithEvents vB6 As System.Windows.Forms.PictureBox
    Friend WithEvents vG7 As System.Windows.Forms.PictureBox
    Friend WithEvents vD7 As System.Windows.Forms.PictureBox
    Friend WithEvents vA7 As System.Windows.Forms.PictureBox
    Friend WithEvents Wit1 As System.Windows.Forms.PictureBox
    Friend WithEvents Zwart1 As System.Windows.Forms.PictureBox
    Friend WithEvents Menu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grp_dashboard As System.Windows.Forms.GroupBox
    Friend WithEvents grp_yard As System.Windows.Forms.GroupBox
    Friend WithEvents pb_black_mill As System.Windows.Forms.PictureBox
    Friend WithEvents pb_white_mill As System.Windows.Forms.PictureBox
    Friend WithEvents pb_black_home As System.Windows.Forms.PictureBox
    Friend WithEvents pb_white_home As System.Windows.Forms.PictureBox
    Friend WithEvents pb_black_infield As System.Windows.Forms.PictureBox
    Friend WithEvents pb_white_infield As System.Windows.Forms.PictureBox
    Friend WithEvents txt_black_infield_count As System.Windows.Forms.TextBox
    Friend WithEvents txt_mills_black_count As System.Windows.Forms.TextBox
    Friend WithEvents txt_white_inyard_count As System.Windows.Forms.TextBox
    Friend WithEvents txt_black_inyard_count As System.Windows.Forms.TextBox
    Friend WithEvents txt_white_infield_count As System.Windows.Forms.TextBox
    Friend WithEvents txt_mills_white_count As System.Windows.Forms.TextBox
    Friend WithEvents Wit2 As System.Windows.Forms.PictureBox

    Friend WithEvents pb_park_white As System.Windows.Forms.PictureBox
    Friend WithEvents pb_park_black As System.Windows.Forms.PictureBox
    Friend WithEvents Wit9 As System.Windows.Forms.PictureBox
    Friend WithEvents Wit7 As System.Windows.Forms.PictureBox
    Friend WithEvents Wit6 As System.Windows.Forms.PictureBox
    Friend WithEvents Wit5 As System.Windows.Forms.PictureBox
    Friend WithEvents Wit4 As System.Windows.Forms.PictureBox
    Friend WithEvents Wit3 As System.Windows.Forms.PictureBox
    Friend WithEvents Wit8 As System.Windows.Forms.PictureBox
    Friend WithEvents Zwart9 As System.Windows.Forms.PictureBox
    Friend WithEvents Zwart8 As System.Windows.Forms.PictureBox
    Friend WithEvents Zwart7 As System.Windows.Forms.PictureBox
    Friend WithEvents Zwart6 As System.Windows.Forms.PictureBox
    Friend WithEvents Zwart5 As System.Windows.Forms.PictureBox
    Friend WithEvents Zwart4 As System.Windows.Forms.PictureBox
    Friend WithEvents Zwart3 As System.Windows.Forms.PictureBox
    Friend WithEvents Zwart2 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_gamestage As System.Windows.Forms.Label
    Friend WithEvents txt_gamestage As System.Windows.Forms.TextBox
    Friend WithEvents pctCurrKleur As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btn_new_game As System.Windows.Forms.Button
    Friend WithEvents focuskader As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_status As System.Windows.Forms.StatusStrip
    Friend WithEvents status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents lblC As System.Windows.Forms.Label
    Friend WithEvents lblD As System.Windows.Forms.Label
    Friend WithEvents lblE As System.Windows.Forms.Label
    Friend WithEvents lblF As System.Windows.Forms.Label
    Friend WithEvents lblG As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents grp_opponent As System.Windows.Forms.GroupBox
    Friend WithEvents rb_vs_computer As System.Windows.Forms.RadioButton
    Friend WithEvents rb_man_to_man As System.Windows.Forms.RadioButton
    Friend WithEvents txt_white_moves_count As System.Windows.Forms.TextBox
    Friend WithEvents txt_black_moves_count As System.Windows.Forms.TextBox
    Friend WithEvents pb_running_black As System.Windows.Forms.PictureBox
    Friend WithEvents pb_running_white As System.Windows.Forms.PictureBox
    Friend WithEvents pb_park_vink As System.Windows.Forms.PictureBox
    Friend WithEvents pb_groene_vink As System.Windows.Forms.PictureBox
    Friend WithEvents txt_info As System.Windows.Forms.TextBox
    Friend WithEvents btn_focus As System.Windows.Forms.Button
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutNineMensMorrisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txt_trashcan_black As System.Windows.Forms.TextBox
    Friend WithEvents txt_trashcan_white As System.Windows.Forms.TextBox
    Friend WithEvents pb_trashcan_black As System.Windows.Forms.PictureBox
    Friend WithEvents pb_trashcan_white As System.Windows.Forms.PictureBox
    Friend WithEvents pb_undo As System.Windows.Forms.PictureBox
    Friend WithEvents btn_endgame As System.Windows.Forms.Button
    Friend WithEvents ViewHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pb_crown As System.Windows.Forms.PictureBox

End Class
