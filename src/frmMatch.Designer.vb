Partial Public Class frmMatch

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The timers belong to no container, so they are released with the form here.
        If disposing Then
            Timer1.Dispose()
            SaveTimer.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents txtHome1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAway1 As System.Windows.Forms.TextBox
    Friend WithEvents lblGame As System.Windows.Forms.Label
    Friend WithEvents lblMatch As System.Windows.Forms.Label
    Friend WithEvents picHomeGame As System.Windows.Forms.PictureBox
    Friend WithEvents picToss As System.Windows.Forms.PictureBox
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents picResetTime As System.Windows.Forms.PictureBox
    Friend WithEvents picStopTime As System.Windows.Forms.PictureBox
    Friend WithEvents picStartTime As System.Windows.Forms.PictureBox
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents lblMatchTime As System.Windows.Forms.Label
    Friend WithEvents picAwayGame As System.Windows.Forms.PictureBox
    Friend WithEvents txtHomeGame As System.Windows.Forms.TextBox
    Friend WithEvents txtHomeMatch As System.Windows.Forms.TextBox
    Friend WithEvents txtAwayMatch As System.Windows.Forms.TextBox
    Friend WithEvents txtAwayGame As System.Windows.Forms.TextBox
    Friend WithEvents picStartTimer As System.Windows.Forms.PictureBox
    Friend WithEvents picStopTimer As System.Windows.Forms.PictureBox
    Friend WithEvents picResetTimer As System.Windows.Forms.PictureBox
    Friend WithEvents txtTimer As System.Windows.Forms.TextBox
    Friend WithEvents lblTimer As System.Windows.Forms.Label
    Friend WithEvents txtHome2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAway2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents txtTemp As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents picZoomIn As System.Windows.Forms.PictureBox
    Friend WithEvents picZoomOut As System.Windows.Forms.PictureBox
    Friend WithEvents txtReportFile As System.Windows.Forms.TextBox
    Friend WithEvents picWrap As System.Windows.Forms.PictureBox
    Friend WithEvents picUnwrap As System.Windows.Forms.PictureBox
    Friend WithEvents picFooter As System.Windows.Forms.PictureBox
    Friend WithEvents picHeader As System.Windows.Forms.PictureBox
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents txtSave As System.Windows.Forms.TextBox
    Friend WithEvents SaveTimer As System.Windows.Forms.Timer
    Friend WithEvents ctxMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents ctxUndo As System.Windows.Forms.MenuItem
    Friend WithEvents txtEdit As System.Windows.Forms.TextBox
    Friend WithEvents chkAway As System.Windows.Forms.CheckBox
    Friend WithEvents chkHome As System.Windows.Forms.CheckBox
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents txtExport As System.Windows.Forms.TextBox

    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMatch))
        Me.txtHome1 = New System.Windows.Forms.TextBox()
        Me.txtAway1 = New System.Windows.Forms.TextBox()
        Me.lblGame = New System.Windows.Forms.Label()
        Me.lblMatch = New System.Windows.Forms.Label()
        Me.picHomeGame = New System.Windows.Forms.PictureBox()
        Me.picAwayGame = New System.Windows.Forms.PictureBox()
        Me.txtHomeGame = New System.Windows.Forms.TextBox()
        Me.txtHomeMatch = New System.Windows.Forms.TextBox()
        Me.txtAwayMatch = New System.Windows.Forms.TextBox()
        Me.txtAwayGame = New System.Windows.Forms.TextBox()
        Me.picToss = New System.Windows.Forms.PictureBox()
        Me.lblServer = New System.Windows.Forms.Label()
        Me.picResetTime = New System.Windows.Forms.PictureBox()
        Me.picStopTime = New System.Windows.Forms.PictureBox()
        Me.picStartTime = New System.Windows.Forms.PictureBox()
        Me.txtTime = New System.Windows.Forms.TextBox()
        Me.lblMatchTime = New System.Windows.Forms.Label()
        Me.picResetTimer = New System.Windows.Forms.PictureBox()
        Me.picStopTimer = New System.Windows.Forms.PictureBox()
        Me.picStartTimer = New System.Windows.Forms.PictureBox()
        Me.txtTimer = New System.Windows.Forms.TextBox()
        Me.lblTimer = New System.Windows.Forms.Label()
        Me.txtHome2 = New System.Windows.Forms.TextBox()
        Me.txtAway2 = New System.Windows.Forms.TextBox()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.txtTemp = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer()
        Me.picZoomIn = New System.Windows.Forms.PictureBox()
        Me.picZoomOut = New System.Windows.Forms.PictureBox()
        Me.txtReportFile = New System.Windows.Forms.TextBox()
        Me.picWrap = New System.Windows.Forms.PictureBox()
        Me.picUnwrap = New System.Windows.Forms.PictureBox()
        Me.picFooter = New System.Windows.Forms.PictureBox()
        Me.picHeader = New System.Windows.Forms.PictureBox()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.txtSave = New System.Windows.Forms.TextBox()
        Me.chkAway = New System.Windows.Forms.CheckBox()
        Me.chkHome = New System.Windows.Forms.CheckBox()
        Me.SaveTimer = New System.Windows.Forms.Timer()
        Me.ctxMenu = New System.Windows.Forms.ContextMenu()
        Me.ctxUndo = New System.Windows.Forms.MenuItem()
        Me.txtEdit = New System.Windows.Forms.TextBox()
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel()
        Me.txtExport = New System.Windows.Forms.TextBox()
        Me.txtHome1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtHome1.Location = New System.Drawing.Point(4, 80)
        Me.txtHome1.Multiline = True
        Me.txtHome1.Size = New System.Drawing.Size(100, 20)
        Me.txtHome1.Text = ""
        Me.txtHome1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAway1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtAway1.Location = New System.Drawing.Point(132, 80)
        Me.txtAway1.Size = New System.Drawing.Size(104, 18)
        Me.txtAway1.Text = ""
        Me.lblGame.Location = New System.Drawing.Point(76, 156)
        Me.lblGame.Size = New System.Drawing.Size(88, 20)
        Me.lblGame.Text = "Game Score"
        Me.lblGame.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblMatch.Location = New System.Drawing.Point(76, 184)
        Me.lblMatch.Size = New System.Drawing.Size(88, 20)
        Me.lblMatch.Text = "Match Score"
        Me.lblMatch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.picHomeGame.Image = CType(resources.GetObject("picHomeGame.Image"), System.Drawing.Image)
        Me.picHomeGame.Location = New System.Drawing.Point(32, 152)
        Me.picHomeGame.Size = New System.Drawing.Size(20, 20)
        Me.picAwayGame.Image = CType(resources.GetObject("picAwayGame.Image"), System.Drawing.Image)
        Me.picAwayGame.Location = New System.Drawing.Point(188, 152)
        Me.picAwayGame.Size = New System.Drawing.Size(20, 20)
        Me.txtHomeGame.Location = New System.Drawing.Point(56, 152)
        Me.txtHomeGame.Multiline = True
        Me.txtHomeGame.Size = New System.Drawing.Size(20, 20)
        Me.txtHomeGame.Text = "0"
        Me.txtHomeGame.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtHomeMatch.Location = New System.Drawing.Point(56, 180)
        Me.txtHomeMatch.Multiline = True
        Me.txtHomeMatch.Size = New System.Drawing.Size(20, 20)
        Me.txtHomeMatch.Text = "0"
        Me.txtHomeMatch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAwayMatch.Location = New System.Drawing.Point(164, 180)
        Me.txtAwayMatch.Multiline = True
        Me.txtAwayMatch.Size = New System.Drawing.Size(20, 20)
        Me.txtAwayMatch.Text = "0"
        Me.txtAwayMatch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAwayGame.Location = New System.Drawing.Point(164, 152)
        Me.txtAwayGame.Multiline = True
        Me.txtAwayGame.Size = New System.Drawing.Size(20, 20)
        Me.txtAwayGame.Text = "0"
        Me.txtAwayGame.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.picToss.Image = CType(resources.GetObject("picToss.Image"), System.Drawing.Image)
        Me.picToss.Location = New System.Drawing.Point(108, 80)
        Me.picToss.Size = New System.Drawing.Size(20, 20)
        Me.lblServer.Location = New System.Drawing.Point(76, 128)
        Me.lblServer.Size = New System.Drawing.Size(88, 20)
        Me.lblServer.Text = "Server"
        Me.lblServer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.picResetTime.Image = CType(resources.GetObject("picResetTime.Image"), System.Drawing.Image)
        Me.picResetTime.Location = New System.Drawing.Point(156, 12)
        Me.picResetTime.Size = New System.Drawing.Size(20, 20)
        Me.picStopTime.Image = CType(resources.GetObject("picStopTime.Image"), System.Drawing.Image)
        Me.picStopTime.Location = New System.Drawing.Point(132, 12)
        Me.picStopTime.Size = New System.Drawing.Size(20, 20)
        Me.picStartTime.Image = CType(resources.GetObject("picStartTime.Image"), System.Drawing.Image)
        Me.picStartTime.Location = New System.Drawing.Point(108, 12)
        Me.picStartTime.Size = New System.Drawing.Size(20, 20)
        Me.txtTime.AcceptsTab = True
        Me.txtTime.Location = New System.Drawing.Point(180, 12)
        Me.txtTime.Multiline = True
        Me.txtTime.Size = New System.Drawing.Size(56, 20)
        Me.txtTime.Text = "00:00:00"
        Me.txtTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lblMatchTime.Location = New System.Drawing.Point(4, 16)
        Me.lblMatchTime.Size = New System.Drawing.Size(72, 14)
        Me.lblMatchTime.Text = "Match Time:"
        Me.picResetTimer.Image = CType(resources.GetObject("picResetTimer.Image"), System.Drawing.Image)
        Me.picResetTimer.Location = New System.Drawing.Point(156, 36)
        Me.picResetTimer.Size = New System.Drawing.Size(20, 20)
        Me.picStopTimer.Image = CType(resources.GetObject("picStopTimer.Image"), System.Drawing.Image)
        Me.picStopTimer.Location = New System.Drawing.Point(132, 36)
        Me.picStopTimer.Size = New System.Drawing.Size(20, 20)
        Me.picStartTimer.Image = CType(resources.GetObject("picStartTimer.Image"), System.Drawing.Image)
        Me.picStartTimer.Location = New System.Drawing.Point(108, 36)
        Me.picStartTimer.Size = New System.Drawing.Size(20, 20)
        Me.txtTimer.AcceptsTab = True
        Me.txtTimer.Location = New System.Drawing.Point(180, 36)
        Me.txtTimer.Multiline = True
        Me.txtTimer.Size = New System.Drawing.Size(56, 20)
        Me.txtTimer.Text = "00:00:00"
        Me.txtTimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lblTimer.Location = New System.Drawing.Point(4, 40)
        Me.lblTimer.Size = New System.Drawing.Size(72, 14)
        Me.lblTimer.Text = "Timer:"
        Me.txtHome2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtHome2.Location = New System.Drawing.Point(4, 92)
        Me.txtHome2.Multiline = True
        Me.txtHome2.Size = New System.Drawing.Size(100, 20)
        Me.txtHome2.Text = ""
        Me.txtHome2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAway2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtAway2.Location = New System.Drawing.Point(132, 92)
        Me.txtAway2.Size = New System.Drawing.Size(104, 18)
        Me.txtAway2.Text = ""
        Me.txtNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtNote.Location = New System.Drawing.Point(4, 220)
        Me.txtNote.Multiline = True
        Me.txtNote.Size = New System.Drawing.Size(208, 44)
        Me.txtNote.Text = ""
        Me.txtNote.WordWrap = False
        Me.txtTemp.Location = New System.Drawing.Point(104, 272)
        Me.txtTemp.Size = New System.Drawing.Size(20, 20)
        Me.txtTemp.Text = ""
        Me.txtTemp.Visible = False
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        Me.picZoomIn.Image = CType(resources.GetObject("picZoomIn.Image"), System.Drawing.Image)
        Me.picZoomIn.Location = New System.Drawing.Point(216, 220)
        Me.picZoomIn.Size = New System.Drawing.Size(20, 20)
        Me.picZoomOut.Image = CType(resources.GetObject("picZoomOut.Image"), System.Drawing.Image)
        Me.picZoomOut.Location = New System.Drawing.Point(216, 244)
        Me.picZoomOut.Size = New System.Drawing.Size(20, 20)
        Me.txtReportFile.Location = New System.Drawing.Point(32, 272)
        Me.txtReportFile.Size = New System.Drawing.Size(20, 20)
        Me.txtReportFile.Text = ""
        Me.txtReportFile.Visible = False
        Me.picWrap.Image = CType(resources.GetObject("picWrap.Image"), System.Drawing.Image)
        Me.picWrap.Location = New System.Drawing.Point(216, 92)
        Me.picWrap.Size = New System.Drawing.Size(20, 20)
        Me.picWrap.Visible = False
        Me.picUnwrap.Image = CType(resources.GetObject("picUnwrap.Image"), System.Drawing.Image)
        Me.picUnwrap.Location = New System.Drawing.Point(216, 116)
        Me.picUnwrap.Size = New System.Drawing.Size(20, 20)
        Me.picUnwrap.Visible = False
        Me.picFooter.Image = CType(resources.GetObject("picFooter.Image"), System.Drawing.Image)
        Me.picFooter.Location = New System.Drawing.Point(216, 196)
        Me.picFooter.Size = New System.Drawing.Size(20, 20)
        Me.picFooter.Visible = False
        Me.picHeader.Image = CType(resources.GetObject("picHeader.Image"), System.Drawing.Image)
        Me.picHeader.Location = New System.Drawing.Point(216, 4)
        Me.picHeader.Size = New System.Drawing.Size(20, 20)
        Me.picHeader.Visible = False
        Me.txtFile.Location = New System.Drawing.Point(56, 272)
        Me.txtFile.Size = New System.Drawing.Size(20, 20)
        Me.txtFile.Text = ""
        Me.txtFile.Visible = False
        Me.txtSave.Location = New System.Drawing.Point(80, 272)
        Me.txtSave.Size = New System.Drawing.Size(20, 20)
        Me.txtSave.Text = ""
        Me.txtSave.Visible = False
        Me.chkAway.Location = New System.Drawing.Point(166, 128)
        Me.chkAway.Size = New System.Drawing.Size(16, 16)
        Me.chkHome.Location = New System.Drawing.Point(59, 128)
        Me.chkHome.Size = New System.Drawing.Size(16, 16)
        Me.SaveTimer.Interval = 60000
        Me.ctxMenu.MenuItems.Add(Me.ctxUndo)
        Me.ctxUndo.Text = "Undo"
        Me.txtEdit.Location = New System.Drawing.Point(8, 272)
        Me.txtEdit.Size = New System.Drawing.Size(20, 20)
        Me.txtEdit.Text = ""
        Me.txtEdit.Visible = False
        Me.txtExport.Location = New System.Drawing.Point(128, 272)
        Me.txtExport.Size = New System.Drawing.Size(20, 20)
        Me.txtExport.Text = ""
        Me.txtExport.Visible = False
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 296)
        Me.ContextMenu = Me.ctxMenu
        Me.ControlBox = False
        Me.Controls.Add(Me.txtExport)
        Me.Controls.Add(Me.txtEdit)
        Me.Controls.Add(Me.picWrap)
        Me.Controls.Add(Me.picUnwrap)
        Me.Controls.Add(Me.picFooter)
        Me.Controls.Add(Me.picHeader)
        Me.Controls.Add(Me.txtReportFile)
        Me.Controls.Add(Me.picZoomIn)
        Me.Controls.Add(Me.txtTemp)
        Me.Controls.Add(Me.txtSave)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.picResetTimer)
        Me.Controls.Add(Me.picStopTimer)
        Me.Controls.Add(Me.picStartTimer)
        Me.Controls.Add(Me.txtTimer)
        Me.Controls.Add(Me.lblTimer)
        Me.Controls.Add(Me.picResetTime)
        Me.Controls.Add(Me.picStopTime)
        Me.Controls.Add(Me.picStartTime)
        Me.Controls.Add(Me.txtTime)
        Me.Controls.Add(Me.lblMatchTime)
        Me.Controls.Add(Me.txtAwayMatch)
        Me.Controls.Add(Me.txtHomeMatch)
        Me.Controls.Add(Me.picAwayGame)
        Me.Controls.Add(Me.lblMatch)
        Me.Controls.Add(Me.picZoomOut)
        Me.Controls.Add(Me.txtAway2)
        Me.Controls.Add(Me.txtHome2)
        Me.Controls.Add(Me.picToss)
        Me.Controls.Add(Me.txtAwayGame)
        Me.Controls.Add(Me.txtHomeGame)
        Me.Controls.Add(Me.picHomeGame)
        Me.Controls.Add(Me.lblGame)
        Me.Controls.Add(Me.txtAway1)
        Me.Controls.Add(Me.txtHome1)
        Me.Controls.Add(Me.chkHome)
        Me.Controls.Add(Me.chkAway)
        Me.Controls.Add(Me.lblServer)
        Me.Text = "Scorecard"
        Me.TopLevel = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    End Sub

End Class
