Partial Public Class frmOpen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGuide As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenMatch As System.Windows.Forms.MenuItem
    Friend WithEvents txtNewFile As System.Windows.Forms.TextBox
    Friend WithEvents mnuViewMatch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuViewReport As System.Windows.Forms.MenuItem
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnprotect As System.Windows.Forms.MenuItem
    Friend WithEvents mnuProtect As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditDiv As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUndo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileDiv1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileDiv2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileDiv3 As System.Windows.Forms.MenuItem
    Friend WithEvents txtAppTemp As System.Windows.Forms.TextBox
    Friend WithEvents mnuOpenSetup As System.Windows.Forms.MenuItem
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOpen))
        Me.lblCompany = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuFileDiv1 = New System.Windows.Forms.MenuItem
        Me.mnuExport = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.mnuFileDiv2 = New System.Windows.Forms.MenuItem
        Me.mnuClose = New System.Windows.Forms.MenuItem
        Me.mnuFileDiv3 = New System.Windows.Forms.MenuItem
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.mnuOpenSetup = New System.Windows.Forms.MenuItem
        Me.mnuOpenMatch = New System.Windows.Forms.MenuItem
        Me.mnuNew = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuUnprotect = New System.Windows.Forms.MenuItem
        Me.mnuProtect = New System.Windows.Forms.MenuItem
        Me.mnuEditDiv = New System.Windows.Forms.MenuItem
        Me.mnuEditReport = New System.Windows.Forms.MenuItem
        Me.mnuUndo = New System.Windows.Forms.MenuItem
        Me.mnuView = New System.Windows.Forms.MenuItem
        Me.mnuViewMatch = New System.Windows.Forms.MenuItem
        Me.mnuViewReport = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuGuide = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.txtNewFile = New System.Windows.Forms.TextBox
        Me.txtAppTemp = New System.Windows.Forms.TextBox
        '
        'lblCompany
        '
        Me.lblCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.lblCompany.ForeColor = System.Drawing.Color.Yellow
        Me.lblCompany.Location = New System.Drawing.Point(4, 128)
        Me.lblCompany.Size = New System.Drawing.Size(232, 20)
        Me.lblCompany.Text = "www.pingpong-apps.example"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFrom
        '
        Me.lblFrom.ForeColor = System.Drawing.Color.White
        Me.lblFrom.Location = New System.Drawing.Point(4, 104)
        Me.lblFrom.Size = New System.Drawing.Size(232, 16)
        Me.lblFrom.Text = "from"
        Me.lblFrom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblName
        '
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular)
        Me.lblName.ForeColor = System.Drawing.Color.White
        Me.lblName.Location = New System.Drawing.Point(4, 64)
        Me.lblName.Size = New System.Drawing.Size(232, 24)
        Me.lblName.Text = "Table Tennis Scorecard"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dlgSave
        '
        Me.dlgSave.FileName = ".xml"
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.Add(Me.mnuFile)
        Me.mnuMain.MenuItems.Add(Me.mnuEdit)
        Me.mnuMain.MenuItems.Add(Me.mnuView)
        Me.mnuMain.MenuItems.Add(Me.mnuHelp)
        '
        'mnuFile
        '
        Me.mnuFile.MenuItems.Add(Me.mnuExit)
        Me.mnuFile.MenuItems.Add(Me.mnuFileDiv1)
        Me.mnuFile.MenuItems.Add(Me.mnuExport)
        Me.mnuFile.MenuItems.Add(Me.mnuSave)
        Me.mnuFile.MenuItems.Add(Me.mnuFileDiv2)
        Me.mnuFile.MenuItems.Add(Me.mnuClose)
        Me.mnuFile.MenuItems.Add(Me.mnuFileDiv3)
        Me.mnuFile.MenuItems.Add(Me.mnuOpen)
        Me.mnuFile.MenuItems.Add(Me.mnuNew)
        Me.mnuFile.Text = "File"
        '
        'mnuExit
        '
        Me.mnuExit.Text = "Exit"
        '
        'mnuFileDiv1
        '
        Me.mnuFileDiv1.Text = "-"
        '
        'mnuExport
        '
        Me.mnuExport.Enabled = False
        Me.mnuExport.Text = "Export"
        '
        'mnuSave
        '
        Me.mnuSave.Enabled = False
        Me.mnuSave.Text = "Save"
        '
        'mnuFileDiv2
        '
        Me.mnuFileDiv2.Text = "-"
        '
        'mnuClose
        '
        Me.mnuClose.Enabled = False
        Me.mnuClose.Text = "Close"
        '
        'mnuFileDiv3
        '
        Me.mnuFileDiv3.Text = "-"
        '
        'mnuOpen
        '
        Me.mnuOpen.MenuItems.Add(Me.mnuOpenSetup)
        Me.mnuOpen.MenuItems.Add(Me.mnuOpenMatch)
        Me.mnuOpen.Text = "Open"
        '
        'mnuOpenSetup
        '
        Me.mnuOpenSetup.Text = "Setup.."
        '
        'mnuOpenMatch
        '
        Me.mnuOpenMatch.Text = "Match.."
        '
        'mnuNew
        '
        Me.mnuNew.Text = "New"
        '
        'mnuEdit
        '
        Me.mnuEdit.Enabled = False
        Me.mnuEdit.MenuItems.Add(Me.mnuUnprotect)
        Me.mnuEdit.MenuItems.Add(Me.mnuProtect)
        Me.mnuEdit.MenuItems.Add(Me.mnuEditDiv)
        Me.mnuEdit.MenuItems.Add(Me.mnuEditReport)
        Me.mnuEdit.MenuItems.Add(Me.mnuUndo)
        Me.mnuEdit.Text = "Edit"
        '
        'mnuUnprotect
        '
        Me.mnuUnprotect.Text = "Unprotect"
        '
        'mnuProtect
        '
        Me.mnuProtect.Text = "Protect"
        '
        'mnuEditDiv
        '
        Me.mnuEditDiv.Text = "-"
        '
        'mnuEditReport
        '
        Me.mnuEditReport.Text = "Report"
        '
        'mnuUndo
        '
        Me.mnuUndo.Text = "Undo"
        '
        'mnuView
        '
        Me.mnuView.Enabled = False
        Me.mnuView.MenuItems.Add(Me.mnuViewMatch)
        Me.mnuView.MenuItems.Add(Me.mnuViewReport)
        Me.mnuView.Text = "View"
        '
        'mnuViewMatch
        '
        Me.mnuViewMatch.Text = "Match"
        '
        'mnuViewReport
        '
        Me.mnuViewReport.Text = "Report"
        '
        'mnuHelp
        '
        Me.mnuHelp.MenuItems.Add(Me.mnuGuide)
        Me.mnuHelp.MenuItems.Add(Me.mnuAbout)
        Me.mnuHelp.Text = "Help"
        '
        'mnuGuide
        '
        Me.mnuGuide.Text = "Guide"
        '
        'mnuAbout
        '
        Me.mnuAbout.Text = "About"
        '
        'txtNewFile
        '
        Me.txtNewFile.Location = New System.Drawing.Point(96, 168)
        Me.txtNewFile.Size = New System.Drawing.Size(56, 20)
        Me.txtNewFile.Text = ""
        Me.txtNewFile.Visible = False
        '
        'txtAppTemp
        '
        Me.txtAppTemp.Location = New System.Drawing.Point(96, 192)
        Me.txtAppTemp.Size = New System.Drawing.Size(56, 20)
        Me.txtAppTemp.Text = ""
        Me.txtAppTemp.Visible = False
        '
        'frmOpen
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtAppTemp)
        Me.Controls.Add(Me.txtNewFile)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.lblFrom)
        Me.Controls.Add(Me.lblName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuMain
        Me.Text = "Scorecard"

    End Sub

End Class
