<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class graphics
    Inherits System.Windows.Forms.Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(graphics))
        Me.pctwit = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pctzwart = New System.Windows.Forms.PictureBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.black_cursor_small = New System.Windows.Forms.PictureBox()
        Me.white_cursor_small = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pb_black_mill = New System.Windows.Forms.PictureBox()
        Me.pb_white_mill = New System.Windows.Forms.PictureBox()
        Me.pb_black_mill_tiger = New System.Windows.Forms.PictureBox()
        Me.pb_white_mill_tiger = New System.Windows.Forms.PictureBox()
        Me.pb_olive = New System.Windows.Forms.PictureBox()
        Me.lbl_pb_olive = New System.Windows.Forms.Label()
        Me.lbl_pb_red = New System.Windows.Forms.Label()
        Me.pb_red = New System.Windows.Forms.PictureBox()
        Me.lbl_pb_green = New System.Windows.Forms.Label()
        Me.pb_green = New System.Windows.Forms.PictureBox()
        Me.pb_undo = New System.Windows.Forms.PictureBox()
        Me.lbl_pb_undo = New System.Windows.Forms.Label()
        Me.lbl_pb_undo_grey = New System.Windows.Forms.Label()
        Me.pb_undo_grey = New System.Windows.Forms.PictureBox()
        CType(Me.pctwit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctzwart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.black_cursor_small, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.white_cursor_small, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_black_mill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_white_mill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_black_mill_tiger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_white_mill_tiger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_olive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_red, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_green, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_undo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_undo_grey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pctwit
        '
        Me.pctwit.Image = CType(resources.GetObject("pctwit.Image"), System.Drawing.Image)
        Me.pctwit.Location = New System.Drawing.Point(27, 12)
        Me.pctwit.Name = "pctwit"
        Me.pctwit.Size = New System.Drawing.Size(61, 58)
        Me.pctwit.TabIndex = 5
        Me.pctwit.TabStop = False
        Me.pctwit.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "pctwit"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(126, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "pctzwart"
        '
        'pctzwart
        '
        Me.pctzwart.Image = CType(resources.GetObject("pctzwart.Image"), System.Drawing.Image)
        Me.pctzwart.Location = New System.Drawing.Point(111, 12)
        Me.pctzwart.Name = "pctzwart"
        Me.pctzwart.Size = New System.Drawing.Size(61, 58)
        Me.pctzwart.TabIndex = 8
        Me.pctzwart.TabStop = False
        Me.pctzwart.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(213, 54)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(96, 13)
        Me.Label28.TabIndex = 73
        Me.Label28.Text = "white_cursor_small"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(315, 57)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(97, 13)
        Me.Label27.TabIndex = 72
        Me.Label27.Text = "black_cursor_small"
        '
        'black_cursor_small
        '
        Me.black_cursor_small.Image = CType(resources.GetObject("black_cursor_small.Image"), System.Drawing.Image)
        Me.black_cursor_small.Location = New System.Drawing.Point(320, 12)
        Me.black_cursor_small.Name = "black_cursor_small"
        Me.black_cursor_small.Size = New System.Drawing.Size(30, 37)
        Me.black_cursor_small.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.black_cursor_small.TabIndex = 71
        Me.black_cursor_small.TabStop = False
        '
        'white_cursor_small
        '
        Me.white_cursor_small.Image = CType(resources.GetObject("white_cursor_small.Image"), System.Drawing.Image)
        Me.white_cursor_small.Location = New System.Drawing.Point(238, 12)
        Me.white_cursor_small.Name = "white_cursor_small"
        Me.white_cursor_small.Size = New System.Drawing.Size(30, 37)
        Me.white_cursor_small.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.white_cursor_small.TabIndex = 70
        Me.white_cursor_small.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(27, 112)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(61, 58)
        Me.PictureBox1.TabIndex = 74
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'pb_black_mill
        '
        Me.pb_black_mill.Image = CType(resources.GetObject("pb_black_mill.Image"), System.Drawing.Image)
        Me.pb_black_mill.Location = New System.Drawing.Point(147, 112)
        Me.pb_black_mill.Name = "pb_black_mill"
        Me.pb_black_mill.Size = New System.Drawing.Size(32, 40)
        Me.pb_black_mill.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_black_mill.TabIndex = 75
        Me.pb_black_mill.TabStop = False
        '
        'pb_white_mill
        '
        Me.pb_white_mill.Image = CType(resources.GetObject("pb_white_mill.Image"), System.Drawing.Image)
        Me.pb_white_mill.Location = New System.Drawing.Point(216, 112)
        Me.pb_white_mill.Name = "pb_white_mill"
        Me.pb_white_mill.Size = New System.Drawing.Size(32, 40)
        Me.pb_white_mill.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_white_mill.TabIndex = 76
        Me.pb_white_mill.TabStop = False
        '
        'pb_black_mill_tiger
        '
        Me.pb_black_mill_tiger.Image = CType(resources.GetObject("pb_black_mill_tiger.Image"), System.Drawing.Image)
        Me.pb_black_mill_tiger.Location = New System.Drawing.Point(147, 176)
        Me.pb_black_mill_tiger.Name = "pb_black_mill_tiger"
        Me.pb_black_mill_tiger.Size = New System.Drawing.Size(32, 40)
        Me.pb_black_mill_tiger.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_black_mill_tiger.TabIndex = 77
        Me.pb_black_mill_tiger.TabStop = False
        '
        'pb_white_mill_tiger
        '
        Me.pb_white_mill_tiger.Image = CType(resources.GetObject("pb_white_mill_tiger.Image"), System.Drawing.Image)
        Me.pb_white_mill_tiger.Location = New System.Drawing.Point(216, 176)
        Me.pb_white_mill_tiger.Name = "pb_white_mill_tiger"
        Me.pb_white_mill_tiger.Size = New System.Drawing.Size(32, 40)
        Me.pb_white_mill_tiger.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_white_mill_tiger.TabIndex = 78
        Me.pb_white_mill_tiger.TabStop = False
        '
        'pb_olive
        '
        Me.pb_olive.Image = CType(resources.GetObject("pb_olive.Image"), System.Drawing.Image)
        Me.pb_olive.Location = New System.Drawing.Point(290, 110)
        Me.pb_olive.Name = "pb_olive"
        Me.pb_olive.Size = New System.Drawing.Size(60, 60)
        Me.pb_olive.TabIndex = 79
        Me.pb_olive.TabStop = False
        '
        'lbl_pb_olive
        '
        Me.lbl_pb_olive.AutoSize = True
        Me.lbl_pb_olive.Location = New System.Drawing.Point(297, 181)
        Me.lbl_pb_olive.Name = "lbl_pb_olive"
        Me.lbl_pb_olive.Size = New System.Drawing.Size(47, 13)
        Me.lbl_pb_olive.TabIndex = 80
        Me.lbl_pb_olive.Text = "pb_olive"
        '
        'lbl_pb_red
        '
        Me.lbl_pb_red.AutoSize = True
        Me.lbl_pb_red.Location = New System.Drawing.Point(373, 181)
        Me.lbl_pb_red.Name = "lbl_pb_red"
        Me.lbl_pb_red.Size = New System.Drawing.Size(40, 13)
        Me.lbl_pb_red.TabIndex = 82
        Me.lbl_pb_red.Text = "pb_red"
        '
        'pb_red
        '
        Me.pb_red.Image = CType(resources.GetObject("pb_red.Image"), System.Drawing.Image)
        Me.pb_red.Location = New System.Drawing.Point(366, 110)
        Me.pb_red.Name = "pb_red"
        Me.pb_red.Size = New System.Drawing.Size(60, 60)
        Me.pb_red.TabIndex = 81
        Me.pb_red.TabStop = False
        '
        'lbl_pb_green
        '
        Me.lbl_pb_green.AutoSize = True
        Me.lbl_pb_green.Location = New System.Drawing.Point(455, 183)
        Me.lbl_pb_green.Name = "lbl_pb_green"
        Me.lbl_pb_green.Size = New System.Drawing.Size(52, 13)
        Me.lbl_pb_green.TabIndex = 84
        Me.lbl_pb_green.Text = "pb_green"
        '
        'pb_green
        '
        Me.pb_green.Image = CType(resources.GetObject("pb_green.Image"), System.Drawing.Image)
        Me.pb_green.Location = New System.Drawing.Point(448, 112)
        Me.pb_green.Name = "pb_green"
        Me.pb_green.Size = New System.Drawing.Size(60, 60)
        Me.pb_green.TabIndex = 83
        Me.pb_green.TabStop = False
        '
        'pb_undo
        '
        Me.pb_undo.Image = CType(resources.GetObject("pb_undo.Image"), System.Drawing.Image)
        Me.pb_undo.Location = New System.Drawing.Point(432, 12)
        Me.pb_undo.Name = "pb_undo"
        Me.pb_undo.Size = New System.Drawing.Size(26, 21)
        Me.pb_undo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_undo.TabIndex = 85
        Me.pb_undo.TabStop = False
        '
        'lbl_pb_undo
        '
        Me.lbl_pb_undo.AutoSize = True
        Me.lbl_pb_undo.Location = New System.Drawing.Point(419, 36)
        Me.lbl_pb_undo.Name = "lbl_pb_undo"
        Me.lbl_pb_undo.Size = New System.Drawing.Size(49, 13)
        Me.lbl_pb_undo.TabIndex = 86
        Me.lbl_pb_undo.Text = "pb_undo"
        '
        'lbl_pb_undo_grey
        '
        Me.lbl_pb_undo_grey.AutoSize = True
        Me.lbl_pb_undo_grey.Location = New System.Drawing.Point(478, 36)
        Me.lbl_pb_undo_grey.Name = "lbl_pb_undo_grey"
        Me.lbl_pb_undo_grey.Size = New System.Drawing.Size(75, 13)
        Me.lbl_pb_undo_grey.TabIndex = 88
        Me.lbl_pb_undo_grey.Text = "pb_undo_grey"
        '
        'pb_undo_grey
        '
        Me.pb_undo_grey.Image = CType(resources.GetObject("pb_undo_grey.Image"), System.Drawing.Image)
        Me.pb_undo_grey.Location = New System.Drawing.Point(491, 12)
        Me.pb_undo_grey.Name = "pb_undo_grey"
        Me.pb_undo_grey.Size = New System.Drawing.Size(26, 21)
        Me.pb_undo_grey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_undo_grey.TabIndex = 87
        Me.pb_undo_grey.TabStop = False
        '
        'graphics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(548, 261)
        Me.Controls.Add(Me.lbl_pb_undo_grey)
        Me.Controls.Add(Me.pb_undo_grey)
        Me.Controls.Add(Me.lbl_pb_undo)
        Me.Controls.Add(Me.pb_undo)
        Me.Controls.Add(Me.lbl_pb_green)
        Me.Controls.Add(Me.pb_green)
        Me.Controls.Add(Me.lbl_pb_red)
        Me.Controls.Add(Me.pb_red)
        Me.Controls.Add(Me.lbl_pb_olive)
        Me.Controls.Add(Me.pb_olive)
        Me.Controls.Add(Me.pb_white_mill_tiger)
        Me.Controls.Add(Me.pb_black_mill_tiger)
        Me.Controls.Add(Me.pb_white_mill)
        Me.Controls.Add(Me.pb_black_mill)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.black_cursor_small)
        Me.Controls.Add(Me.white_cursor_small)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pctzwart)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pctwit)
        Me.Name = "graphics"
        Me.Text = "graphics"
        CType(Me.pctwit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctzwart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.black_cursor_small, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.white_cursor_small, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_black_mill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_white_mill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_black_mill_tiger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_white_mill_tiger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_olive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_red, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_green, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_undo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_undo_grey, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pctwit As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pctzwart As System.Windows.Forms.PictureBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents black_cursor_small As System.Windows.Forms.PictureBox
    Friend WithEvents white_cursor_small As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pb_black_mill As System.Windows.Forms.PictureBox
    Friend WithEvents pb_white_mill As System.Windows.Forms.PictureBox
    Friend WithEvents pb_black_mill_tiger As System.Windows.Forms.PictureBox
    Friend WithEvents pb_white_mill_tiger As System.Windows.Forms.PictureBox
    Friend WithEvents pb_olive As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_pb_olive As System.Windows.Forms.Label
    Friend WithEvents lbl_pb_red As System.Windows.Forms.Label
    Friend WithEvents pb_red As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_pb_green As System.Windows.Forms.Label
    Friend WithEvents pb_green As System.Windows.Forms.PictureBox
    Friend WithEvents pb_undo As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_pb_undo As System.Windows.Forms.Label
    Friend WithEvents lbl_pb_undo_grey As System.Windows.Forms.Label
    Friend WithEvents pb_undo_grey As System.Windows.Forms.PictureBox
End Class
