Partial Public Class frmGuide
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents picStartTime As System.Windows.Forms.PictureBox
    Friend WithEvents picStopTime As System.Windows.Forms.PictureBox
    Friend WithEvents picResetTime As System.Windows.Forms.PictureBox
    Friend WithEvents lblGuide As System.Windows.Forms.Label
    Friend WithEvents picHeader As System.Windows.Forms.PictureBox
    Friend WithEvents picZoomOut As System.Windows.Forms.PictureBox
    Friend WithEvents picFooter As System.Windows.Forms.PictureBox
    Friend WithEvents picWrap As System.Windows.Forms.PictureBox
    Friend WithEvents picUnwrap As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents picBack As System.Windows.Forms.PictureBox
    Friend WithEvents picPause As System.Windows.Forms.PictureBox
    Friend WithEvents picPlay As System.Windows.Forms.PictureBox
    Friend WithEvents picResetTimer As System.Windows.Forms.PictureBox
    Friend WithEvents picStopTimer As System.Windows.Forms.PictureBox
    Friend WithEvents picStartTimer As System.Windows.Forms.PictureBox
    Friend WithEvents picToss As System.Windows.Forms.PictureBox
    Friend WithEvents picZoomIn As System.Windows.Forms.PictureBox
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents chkHome As System.Windows.Forms.CheckBox
    Friend WithEvents chkAway As System.Windows.Forms.CheckBox
    Friend WithEvents txtAwayMatch As System.Windows.Forms.TextBox
    Friend WithEvents txtAwayGame As System.Windows.Forms.TextBox
    Friend WithEvents txtHomeMatch As System.Windows.Forms.TextBox
    Friend WithEvents txtHomeGame As System.Windows.Forms.TextBox
    Friend WithEvents picAwayGame As System.Windows.Forms.PictureBox
    Friend WithEvents picHomeGame As System.Windows.Forms.PictureBox
    Friend WithEvents lblMatch As System.Windows.Forms.Label
    Friend WithEvents lblGame As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmGuide))
        Me.Timer1 = New System.Windows.Forms.Timer
        Me.picStartTime = New System.Windows.Forms.PictureBox
        Me.picStopTime = New System.Windows.Forms.PictureBox
        Me.picResetTime = New System.Windows.Forms.PictureBox
        Me.picResetTimer = New System.Windows.Forms.PictureBox
        Me.picStopTimer = New System.Windows.Forms.PictureBox
        Me.picStartTimer = New System.Windows.Forms.PictureBox
        Me.picZoomOut = New System.Windows.Forms.PictureBox
        Me.lblGuide = New System.Windows.Forms.Label
        Me.picHeader = New System.Windows.Forms.PictureBox
        Me.picFooter = New System.Windows.Forms.PictureBox
        Me.picWrap = New System.Windows.Forms.PictureBox
        Me.picUnwrap = New System.Windows.Forms.PictureBox
        Me.picToss = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.picPlay = New System.Windows.Forms.PictureBox
        Me.picPause = New System.Windows.Forms.PictureBox
        Me.picBack = New System.Windows.Forms.PictureBox
        Me.picClose = New System.Windows.Forms.PictureBox
        Me.picZoomIn = New System.Windows.Forms.PictureBox
        Me.chkHome = New System.Windows.Forms.CheckBox
        Me.chkAway = New System.Windows.Forms.CheckBox
        Me.lblServer = New System.Windows.Forms.Label
        Me.txtAwayMatch = New System.Windows.Forms.TextBox
        Me.txtAwayGame = New System.Windows.Forms.TextBox
        Me.txtHomeMatch = New System.Windows.Forms.TextBox
        Me.txtHomeGame = New System.Windows.Forms.TextBox
        Me.picAwayGame = New System.Windows.Forms.PictureBox
        Me.picHomeGame = New System.Windows.Forms.PictureBox
        Me.lblMatch = New System.Windows.Forms.Label
        Me.lblGame = New System.Windows.Forms.Label
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'picStartTime
        '
        Me.picStartTime.Image = CType(resources.GetObject("picStartTime.Image"), System.Drawing.Image)
        Me.picStartTime.Location = New System.Drawing.Point(108, 4)
        Me.picStartTime.Size = New System.Drawing.Size(20, 20)
        '
        'picStopTime
        '
        Me.picStopTime.Image = CType(resources.GetObject("picStopTime.Image"), System.Drawing.Image)
        Me.picStopTime.Location = New System.Drawing.Point(132, 4)
        Me.picStopTime.Size = New System.Drawing.Size(20, 20)
        Me.picStopTime.Visible = False
        '
        'picResetTime
        '
        Me.picResetTime.Image = CType(resources.GetObject("picResetTime.Image"), System.Drawing.Image)
        Me.picResetTime.Location = New System.Drawing.Point(156, 4)
        Me.picResetTime.Size = New System.Drawing.Size(20, 20)
        Me.picResetTime.Visible = False
        '
        'picResetTimer
        '
        Me.picResetTimer.Image = CType(resources.GetObject("picResetTimer.Image"), System.Drawing.Image)
        Me.picResetTimer.Location = New System.Drawing.Point(156, 28)
        Me.picResetTimer.Size = New System.Drawing.Size(20, 20)
        Me.picResetTimer.Visible = False
        '
        'picStopTimer
        '
        Me.picStopTimer.Image = CType(resources.GetObject("picStopTimer.Image"), System.Drawing.Image)
        Me.picStopTimer.Location = New System.Drawing.Point(132, 28)
        Me.picStopTimer.Size = New System.Drawing.Size(20, 20)
        Me.picStopTimer.Visible = False
        '
        'picStartTimer
        '
        Me.picStartTimer.Image = CType(resources.GetObject("picStartTimer.Image"), System.Drawing.Image)
        Me.picStartTimer.Location = New System.Drawing.Point(108, 28)
        Me.picStartTimer.Size = New System.Drawing.Size(20, 20)
        Me.picStartTimer.Visible = False
        '
        'picZoomOut
        '
        Me.picZoomOut.Image = CType(resources.GetObject("picZoomOut.Image"), System.Drawing.Image)
        Me.picZoomOut.Location = New System.Drawing.Point(216, 244)
        Me.picZoomOut.Size = New System.Drawing.Size(20, 20)
        Me.picZoomOut.Visible = False
        '
        'lblGuide
        '
        Me.lblGuide.Location = New System.Drawing.Point(24, 28)
        Me.lblGuide.Size = New System.Drawing.Size(188, 36)
        Me.lblGuide.Text = "Start Time: Starts the Match Timer"
        Me.lblGuide.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picHeader
        '
        Me.picHeader.Image = CType(resources.GetObject("picHeader.Image"), System.Drawing.Image)
        Me.picHeader.Location = New System.Drawing.Point(216, 8)
        Me.picHeader.Size = New System.Drawing.Size(20, 20)
        Me.picHeader.Visible = False
        '
        'picFooter
        '
        Me.picFooter.Image = CType(resources.GetObject("picFooter.Image"), System.Drawing.Image)
        Me.picFooter.Location = New System.Drawing.Point(216, 196)
        Me.picFooter.Size = New System.Drawing.Size(20, 20)
        Me.picFooter.Visible = False
        '
        'picWrap
        '
        Me.picWrap.Image = CType(resources.GetObject("picWrap.Image"), System.Drawing.Image)
        Me.picWrap.Location = New System.Drawing.Point(216, 92)
        Me.picWrap.Size = New System.Drawing.Size(20, 20)
        Me.picWrap.Visible = False
        '
        'picUnwrap
        '
        Me.picUnwrap.Image = CType(resources.GetObject("picUnwrap.Image"), System.Drawing.Image)
        Me.picUnwrap.Location = New System.Drawing.Point(216, 116)
        Me.picUnwrap.Size = New System.Drawing.Size(20, 20)
        Me.picUnwrap.Visible = False
        '
        'picToss
        '
        Me.picToss.Image = CType(resources.GetObject("picToss.Image"), System.Drawing.Image)
        Me.picToss.Location = New System.Drawing.Point(108, 80)
        Me.picToss.Size = New System.Drawing.Size(20, 20)
        Me.picToss.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkGray
        Me.Panel1.Controls.Add(Me.picPlay)
        Me.Panel1.Controls.Add(Me.picPause)
        Me.Panel1.Controls.Add(Me.picBack)
        Me.Panel1.Controls.Add(Me.picClose)
        Me.Panel1.Location = New System.Drawing.Point(0, 270)
        Me.Panel1.Size = New System.Drawing.Size(246, 24)
        '
        'picPlay
        '
        Me.picPlay.Image = CType(resources.GetObject("picPlay.Image"), System.Drawing.Image)
        Me.picPlay.Location = New System.Drawing.Point(84, 2)
        Me.picPlay.Size = New System.Drawing.Size(20, 20)
        '
        'picPause
        '
        Me.picPause.Image = CType(resources.GetObject("picPause.Image"), System.Drawing.Image)
        Me.picPause.Location = New System.Drawing.Point(104, 2)
        Me.picPause.Size = New System.Drawing.Size(20, 20)
        '
        'picBack
        '
        Me.picBack.Image = CType(resources.GetObject("picBack.Image"), System.Drawing.Image)
        Me.picBack.Location = New System.Drawing.Point(124, 2)
        Me.picBack.Size = New System.Drawing.Size(20, 20)
        '
        'picClose
        '
        Me.picClose.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.picClose.Location = New System.Drawing.Point(144, 2)
        Me.picClose.Size = New System.Drawing.Size(20, 20)
        '
        'picZoomIn
        '
        Me.picZoomIn.Image = CType(resources.GetObject("picZoomIn.Image"), System.Drawing.Image)
        Me.picZoomIn.Location = New System.Drawing.Point(216, 220)
        Me.picZoomIn.Size = New System.Drawing.Size(20, 20)
        Me.picZoomIn.Visible = False
        '
        'chkHome
        '
        Me.chkHome.Checked = True
        Me.chkHome.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHome.Location = New System.Drawing.Point(61, 110)
        Me.chkHome.Size = New System.Drawing.Size(16, 16)
        Me.chkHome.Visible = False
        '
        'chkAway
        '
        Me.chkAway.Checked = True
        Me.chkAway.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAway.Location = New System.Drawing.Point(169, 110)
        Me.chkAway.Size = New System.Drawing.Size(16, 16)
        Me.chkAway.Visible = False
        '
        'lblServer
        '
        Me.lblServer.Location = New System.Drawing.Point(76, 108)
        Me.lblServer.Size = New System.Drawing.Size(88, 20)
        Me.lblServer.Text = "Server"
        Me.lblServer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblServer.Visible = False
        '
        'txtAwayMatch
        '
        Me.txtAwayMatch.Location = New System.Drawing.Point(164, 160)
        Me.txtAwayMatch.Multiline = True
        Me.txtAwayMatch.Size = New System.Drawing.Size(20, 20)
        Me.txtAwayMatch.Text = "0"
        Me.txtAwayMatch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAwayMatch.Visible = False
        '
        'txtAwayGame
        '
        Me.txtAwayGame.Location = New System.Drawing.Point(164, 132)
        Me.txtAwayGame.Multiline = True
        Me.txtAwayGame.Size = New System.Drawing.Size(20, 20)
        Me.txtAwayGame.Text = "0"
        Me.txtAwayGame.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAwayGame.Visible = False
        '
        'txtHomeMatch
        '
        Me.txtHomeMatch.Location = New System.Drawing.Point(56, 160)
        Me.txtHomeMatch.Multiline = True
        Me.txtHomeMatch.Size = New System.Drawing.Size(20, 20)
        Me.txtHomeMatch.Text = "0"
        Me.txtHomeMatch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtHomeMatch.Visible = False
        '
        'txtHomeGame
        '
        Me.txtHomeGame.Location = New System.Drawing.Point(56, 132)
        Me.txtHomeGame.Multiline = True
        Me.txtHomeGame.Size = New System.Drawing.Size(20, 20)
        Me.txtHomeGame.Text = "0"
        Me.txtHomeGame.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtHomeGame.Visible = False
        '
        'picAwayGame
        '
        Me.picAwayGame.Image = CType(resources.GetObject("picAwayGame.Image"), System.Drawing.Image)
        Me.picAwayGame.Location = New System.Drawing.Point(188, 132)
        Me.picAwayGame.Size = New System.Drawing.Size(20, 20)
        Me.picAwayGame.Visible = False
        '
        'picHomeGame
        '
        Me.picHomeGame.Image = CType(resources.GetObject("picHomeGame.Image"), System.Drawing.Image)
        Me.picHomeGame.Location = New System.Drawing.Point(32, 132)
        Me.picHomeGame.Size = New System.Drawing.Size(20, 20)
        Me.picHomeGame.Visible = False
        '
        'lblMatch
        '
        Me.lblMatch.Location = New System.Drawing.Point(76, 164)
        Me.lblMatch.Size = New System.Drawing.Size(88, 20)
        Me.lblMatch.Text = "Match Score"
        Me.lblMatch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblMatch.Visible = False
        '
        'lblGame
        '
        Me.lblGame.Location = New System.Drawing.Point(76, 136)
        Me.lblGame.Size = New System.Drawing.Size(88, 20)
        Me.lblGame.Text = "Game Score"
        Me.lblGame.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblGame.Visible = False
        '
        'frmGuide
        '
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 293)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkHome)
        Me.Controls.Add(Me.chkAway)
        Me.Controls.Add(Me.lblServer)
        Me.Controls.Add(Me.txtAwayMatch)
        Me.Controls.Add(Me.txtAwayGame)
        Me.Controls.Add(Me.txtHomeMatch)
        Me.Controls.Add(Me.txtHomeGame)
        Me.Controls.Add(Me.picAwayGame)
        Me.Controls.Add(Me.picHomeGame)
        Me.Controls.Add(Me.lblMatch)
        Me.Controls.Add(Me.lblGame)
        Me.Controls.Add(Me.picZoomIn)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblGuide)
        Me.Controls.Add(Me.picToss)
        Me.Controls.Add(Me.picWrap)
        Me.Controls.Add(Me.picUnwrap)
        Me.Controls.Add(Me.picFooter)
        Me.Controls.Add(Me.picHeader)
        Me.Controls.Add(Me.picZoomOut)
        Me.Controls.Add(Me.picResetTimer)
        Me.Controls.Add(Me.picStopTimer)
        Me.Controls.Add(Me.picStartTimer)
        Me.Controls.Add(Me.picResetTime)
        Me.Controls.Add(Me.picStopTime)
        Me.Controls.Add(Me.picStartTime)
        Me.Text = "Guide"

    End Sub

End Class
