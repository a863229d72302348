Partial Public Class frmSetup

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents txtHome1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAway1 As System.Windows.Forms.TextBox
    Friend WithEvents lblV As System.Windows.Forms.Label
    Friend WithEvents txtAway2 As System.Windows.Forms.TextBox
    Friend WithEvents txtHome2 As System.Windows.Forms.TextBox
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents txtSave As System.Windows.Forms.TextBox
    Friend WithEvents txtEntry As System.Windows.Forms.TextBox
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents numCounter As System.Windows.Forms.NumericUpDown
    Friend WithEvents radA As System.Windows.Forms.RadioButton
    Friend WithEvents radB As System.Windows.Forms.RadioButton
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents lblWizard As System.Windows.Forms.Label
    Friend WithEvents lblUnit As System.Windows.Forms.Label
    Friend WithEvents pnlInput As Microsoft.WindowsCE.Forms.InputPanel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.txtHome1 = New System.Windows.Forms.TextBox()
        Me.txtAway1 = New System.Windows.Forms.TextBox()
        Me.numCounter = New System.Windows.Forms.NumericUpDown()
        Me.lblUnit = New System.Windows.Forms.Label()
        Me.radA = New System.Windows.Forms.RadioButton()
        Me.radB = New System.Windows.Forms.RadioButton()
        Me.lblV = New System.Windows.Forms.Label()
        Me.txtAway2 = New System.Windows.Forms.TextBox()
        Me.txtHome2 = New System.Windows.Forms.TextBox()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.txtSave = New System.Windows.Forms.TextBox()
        Me.txtEntry = New System.Windows.Forms.TextBox()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.lblWizard = New System.Windows.Forms.Label()
        Me.pnlInput = New Microsoft.WindowsCE.Forms.InputPanel()
        Me.lblEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblEntry.Location = New System.Drawing.Point(8, 76)
        Me.lblEntry.Size = New System.Drawing.Size(160, 16)
        Me.lblEntry.Text = "Match Format:"
        Me.txtHome1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtHome1.Location = New System.Drawing.Point(8, 108)
        Me.txtHome1.Text = ""
        Me.txtHome1.Visible = False
        Me.txtAway1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtAway1.Location = New System.Drawing.Point(136, 108)
        Me.txtAway1.Text = ""
        Me.txtAway1.Visible = False
        Me.numCounter.Location = New System.Drawing.Point(8, 104)
        Me.numCounter.Maximum = New Decimal(New Integer() {21, 0, 0, 0})
        Me.numCounter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCounter.Size = New System.Drawing.Size(56, 20)
        Me.numCounter.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCounter.Visible = False
        Me.lblUnit.Location = New System.Drawing.Point(72, 104)
        Me.lblUnit.Size = New System.Drawing.Size(64, 16)
        Me.lblUnit.Text = "Points"
        Me.lblUnit.Visible = False
        Me.radA.Checked = True
        Me.radA.Location = New System.Drawing.Point(8, 96)
        Me.radA.Size = New System.Drawing.Size(68, 20)
        Me.radA.Text = "Singles"
        Me.radB.Location = New System.Drawing.Point(8, 120)
        Me.radB.Size = New System.Drawing.Size(68, 20)
        Me.radB.Text = "Doubles"
        Me.lblV.Location = New System.Drawing.Point(112, 112)
        Me.lblV.Size = New System.Drawing.Size(24, 16)
        Me.lblV.Text = "V"
        Me.lblV.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblV.Visible = False
        Me.txtAway2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtAway2.Location = New System.Drawing.Point(136, 120)
        Me.txtAway2.Text = ""
        Me.txtAway2.Visible = False
        Me.txtHome2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtHome2.Location = New System.Drawing.Point(8, 120)
        Me.txtHome2.Text = ""
        Me.txtHome2.Visible = False
        Me.txtFile.Location = New System.Drawing.Point(216, 40)
        Me.txtFile.Size = New System.Drawing.Size(20, 20)
        Me.txtFile.Text = ""
        Me.txtFile.Visible = False
        Me.txtSave.Location = New System.Drawing.Point(216, 64)
        Me.txtSave.Size = New System.Drawing.Size(20, 20)
        Me.txtSave.Text = ""
        Me.txtSave.Visible = False
        Me.txtEntry.Location = New System.Drawing.Point(8, 108)
        Me.txtEntry.Size = New System.Drawing.Size(228, 20)
        Me.txtEntry.Text = ""
        Me.txtEntry.Visible = False
        Me.cmdBack.Enabled = False
        Me.cmdBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmdBack.Location = New System.Drawing.Point(112, 160)
        Me.cmdBack.Size = New System.Drawing.Size(56, 24)
        Me.cmdBack.Text = "< Back"
        Me.cmdNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmdNext.Location = New System.Drawing.Point(176, 160)
        Me.cmdNext.Size = New System.Drawing.Size(56, 24)
        Me.cmdNext.Text = "Next >"
        Me.lblWizard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblWizard.ForeColor = System.Drawing.Color.Navy
        Me.lblWizard.Location = New System.Drawing.Point(8, 36)
        Me.lblWizard.Size = New System.Drawing.Size(224, 16)
        Me.lblWizard.Text = "Setup Wizard"
        Me.lblWizard.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblWizard)
        Me.Controls.Add(Me.txtSave)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.txtAway2)
        Me.Controls.Add(Me.lblV)
        Me.Controls.Add(Me.radB)
        Me.Controls.Add(Me.radA)
        Me.Controls.Add(Me.lblUnit)
        Me.Controls.Add(Me.numCounter)
        Me.Controls.Add(Me.txtAway1)
        Me.Controls.Add(Me.txtHome1)
        Me.Controls.Add(Me.lblEntry)
        Me.Controls.Add(Me.txtHome2)
        Me.Controls.Add(Me.txtEntry)
        Me.Text = "Setup"
        Me.TopLevel = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    End Sub

#End Region

End Class
