<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClose
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblClosing As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblName As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblName = New System.Windows.Forms.Label
        Me.lblClosing = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer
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
        'lblClosing
        '
        Me.lblClosing.ForeColor = System.Drawing.Color.White
        Me.lblClosing.Location = New System.Drawing.Point(72, 112)
        Me.lblClosing.Size = New System.Drawing.Size(144, 16)
        Me.lblClosing.Text = "Closing Application"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 200
        '
        'frmClose
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.ControlBox = False
        Me.Controls.Add(Me.lblClosing)
        Me.Controls.Add(Me.lblName)
        Me.Text = "Close"
        Me.TopLevel = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

    End Sub

End Class
