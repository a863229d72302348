Partial Class frmCoin
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents picMid As System.Windows.Forms.PictureBox
    Friend WithEvents picSpin As System.Windows.Forms.PictureBox
    Friend WithEvents picLeft0 As System.Windows.Forms.PictureBox
    Friend WithEvents picRight0 As System.Windows.Forms.PictureBox
    Friend WithEvents picLeft1 As System.Windows.Forms.PictureBox
    Friend WithEvents picRight1 As System.Windows.Forms.PictureBox
    Friend WithEvents picLeft2 As System.Windows.Forms.PictureBox
    Friend WithEvents picRight2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents picCoin As System.Windows.Forms.PictureBox
    Friend WithEvents picClose As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCoin))
        Me.picLeft0 = New System.Windows.Forms.PictureBox
        Me.picRight0 = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer
        Me.picLeft1 = New System.Windows.Forms.PictureBox
        Me.picRight1 = New System.Windows.Forms.PictureBox
        Me.picLeft2 = New System.Windows.Forms.PictureBox
        Me.picRight2 = New System.Windows.Forms.PictureBox
        Me.picMid = New System.Windows.Forms.PictureBox
        Me.picSpin = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.picClose = New System.Windows.Forms.PictureBox
        Me.picCoin = New System.Windows.Forms.PictureBox
        '
        'picLeft0
        '
        Me.picLeft0.Image = CType(resources.GetObject("picLeft0.Image"), System.Drawing.Image)
        Me.picLeft0.Location = New System.Drawing.Point(8, 20)
        Me.picLeft0.Size = New System.Drawing.Size(224, 224)
        Me.picLeft0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'picRight0
        '
        Me.picRight0.Image = CType(resources.GetObject("picRight0.Image"), System.Drawing.Image)
        Me.picRight0.Location = New System.Drawing.Point(8, 20)
        Me.picRight0.Size = New System.Drawing.Size(224, 224)
        Me.picRight0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'Timer1
        '
        Me.Timer1.Interval = 35
        '
        'picLeft1
        '
        Me.picLeft1.Image = CType(resources.GetObject("picLeft1.Image"), System.Drawing.Image)
        Me.picLeft1.Location = New System.Drawing.Point(8, 20)
        Me.picLeft1.Size = New System.Drawing.Size(224, 224)
        Me.picLeft1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'picRight1
        '
        Me.picRight1.Image = CType(resources.GetObject("picRight1.Image"), System.Drawing.Image)
        Me.picRight1.Location = New System.Drawing.Point(8, 20)
        Me.picRight1.Size = New System.Drawing.Size(224, 224)
        Me.picRight1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'picLeft2
        '
        Me.picLeft2.Image = CType(resources.GetObject("picLeft2.Image"), System.Drawing.Image)
        Me.picLeft2.Location = New System.Drawing.Point(8, 20)
        Me.picLeft2.Size = New System.Drawing.Size(224, 224)
        Me.picLeft2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'picRight2
        '
        Me.picRight2.Image = CType(resources.GetObject("picRight2.Image"), System.Drawing.Image)
        Me.picRight2.Location = New System.Drawing.Point(8, 20)
        Me.picRight2.Size = New System.Drawing.Size(224, 224)
        Me.picRight2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'picMid
        '
        Me.picMid.Image = CType(resources.GetObject("picMid.Image"), System.Drawing.Image)
        Me.picMid.Location = New System.Drawing.Point(8, 20)
        Me.picMid.Size = New System.Drawing.Size(224, 224)
        Me.picMid.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'picSpin
        '
        Me.picSpin.Image = CType(resources.GetObject("picSpin.Image"), System.Drawing.Image)
        Me.picSpin.Location = New System.Drawing.Point(8, 20)
        Me.picSpin.Size = New System.Drawing.Size(224, 224)
        Me.picSpin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkGray
        Me.Panel1.Controls.Add(Me.picClose)
        Me.Panel1.Controls.Add(Me.picCoin)
        Me.Panel1.Location = New System.Drawing.Point(0, 270)
        Me.Panel1.Size = New System.Drawing.Size(246, 24)
        '
        'picClose
        '
        Me.picClose.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.picClose.Location = New System.Drawing.Point(120, 2)
        Me.picClose.Size = New System.Drawing.Size(20, 20)
        '
        'picCoin
        '
        Me.picCoin.Image = CType(resources.GetObject("picCoin.Image"), System.Drawing.Image)
        Me.picCoin.Location = New System.Drawing.Point(100, 2)
        Me.picCoin.Size = New System.Drawing.Size(20, 20)
        '
        'frmCoin
        '
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 293)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.picSpin)
        Me.Controls.Add(Me.picLeft0)
        Me.Controls.Add(Me.picRight2)
        Me.Controls.Add(Me.picLeft2)
        Me.Controls.Add(Me.picRight1)
        Me.Controls.Add(Me.picLeft1)
        Me.Controls.Add(Me.picRight0)
        Me.Controls.Add(Me.picMid)
        Me.Text = "Coin"

    End Sub

End Class
