' Runs the scorecard window for one table tennis match that is stored as XML. On load, the match
' file is read against Match.xsd into dsMatch, the score and clock boxes are bound to the Match
' table, and the header fields, server and game scores are copied into private fields. Each point
' button takes an undo snapshot and raises a game count. The game and match checks then append
' result lines to the note, and Server or ResetGame decides who serves next. Timer1 advances the
' hh:mm:ss clocks each tick. Setting the text of txtSave, txtEdit or txtExport acts as a command:
' autosave, explicit save, undo, zoom, protection or report export.
Imports System.IO
Imports System.Xml


Partial Public Class frmMatch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wraps the native PlaySound from coredll.dll together with its flag values, so that Sound can
    ''' call it unqualified by inheriting.
    ''' </summary>
    Public Class Helpers
        ''' <summary>
        ''' The Flags attribute allows these values to be combined with Or.
        ''' </summary>
        <Flags()> _
        Public Enum PlaySoundFlags As Integer
            SND_SYNC = &H0

            SND_ASYNC = &H1

            SND_NODEFAULT = &H2

            SND_MEMORY = &H4

            SND_LOOP = &H8

            SND_NOSTOP = &H10

            SND_NOWAIT = &H2000

            SND_ALIAS = &H10000

            SND_ALIAS_ID = &H110000

            SND_FILENAME = &H20000

            SND_RESOURCE = &H40004
        End Enum

        ''' <summary>
        ''' Declare Unicode marshals the Char array as wide characters. A Char array carries no
        ''' terminator, so callers must end the name with a null character. The returned Integer is
        ''' not examined by Play.
        ''' </summary>
        Public Declare Unicode Function PlaySound Lib "coredll.dll" Alias "PlaySound" (ByVal szSound As Char(), ByVal hMod As IntPtr, ByVal flags As PlaySoundFlags) As Integer

    End Class

    Public Class Sound
        Inherits Helpers

        Public Sub Play(ByVal strFileName As String)
            ' The string plus vbNullChar is converted to the Char array the declaration expects.
            ' With SND_FILENAME alone, the asynchronous bit is not set, so the call returns only
            ' after the sound has played.
            PlaySound(strFileName & vbNullChar, IntPtr.Zero, PlaySoundFlags.SND_FILENAME)
        End Sub

    End Class

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

    'Private Members
    Private dsMatch As New DataSet
    ''' <summary>
    ''' xmlMatch is the match file path taken from txtFile. xsdMatch is the schema next to the
    ''' executable.
    ''' </summary>
    Private xmlMatch, xsdMatch As String

    ''' <summary>
    ''' sClock selects what Timer1 advances. "Time" advances the match clock only, "Timer" advances
    ''' both clocks, and any other value advances neither. tempTime and tempTimer hold the running
    ''' hh:mm:ss values, which are written into the boxes.
    ''' </summary>
    Private sClock, tempTime, tempTimer As String
    ''' <summary>
    ''' Indexes 0 to 9 hold Header, Date, StartTime, Competition, Round, Court, Umpire, Format,
    ''' Points and Sets, in the order BindTemp fills them and WriteMatchFile writes them. Index 8
    ''' (points per game) and index 9 (sets) drive the win checks.
    ''' </summary>
    Private sHeaderText(9) As String
    ''' <summary>
    ''' A comma-separated list of finished game scores, home first, such as "11-9, 8-11".
    ''' </summary>
    Private sGameScores As String
    ''' <summary>
    ''' Holds "H" or "A" for the side serving, which SetupService mirrors into the two checkboxes.
    ''' </summary>
    Private sService As String
    ''' <summary>
    ''' Counts points served since the last service change outside deuce. It stays 0 or 1 between
    ''' calls to Server.
    ''' </summary>
    Private iServeCount As Integer
    ''' <summary>
    ''' Set once either side reaches the Points value in a game. It makes service alternate on every
    ''' point until ResetGame clears it.
    ''' </summary>
    Private bDeuce As Boolean
    ''' <summary>
    ''' Stays False until loading finishes, so checkbox changes made by SetupService during load do
    ''' not run CheckServer or mark the match as changed.
    ''' </summary>
    Private bLoaded As Boolean
    ''' <summary>
    ''' The display names used in notes and reports. In doubles both partners are joined with "
    ''' &amp; ".
    ''' </summary>
    Private sHome As String
    Private sAway As String

    ''' <summary>
    ''' Returns the folder of the assembly that called this method. Match.xsd and Click.wav are
    ''' looked up there.
    ''' </summary>
    Private Function GetAppPath() As String
        Return Path.GetDirectoryName(System.Reflection.Assembly.GetCallingAssembly().Location)
    End Function

    Private Sub frmMatch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A match begun from the wizard is created while the wizard's dialog is open, which left it
        ' disabled.
        Me.Enabled = True
        ReadFile()
        ' ReadFile clears txtFile when reading fails, so an empty path means nothing was loaded
        ' and the remaining setup is skipped.
        If txtFile.Text = "" Then Exit Sub
        PopulateMatchDetails()

        ' Copies the loaded clock text into the running values before Timer1 starts, so counting
        ' resumes from the saved times.
        tempTime = txtTime.Text
        tempTimer = txtTimer.Text
        txtHome1.Height = 18
        txtHome2.Height = 18
        Timer1.Enabled = True
        ' "No" stops SaveTimer through txtSave_TextChanged, because a freshly loaded match has no
        ' unsaved change.
        txtSave.Text = "No"
        ' Set only after PopulateMatchDetails, so the checkbox events it causes are ignored.
        bLoaded = True
        bDeuce = False
        ' Takes an initial snapshot so that an Undo before the first point restores the loaded
        ' state.
        WritetoUndo()

        MessageBox.Show("Power: Standby Off", "Remember!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub ReadFile()
        On Error GoTo error_capture

        xmlMatch = txtFile.Text

        ' The schema is expected beside the executable, not beside the match file.
        xsdMatch = GetAppPath() & "\" & "Match.xsd"

        ' Both streams are opened before anything is read. If either open fails, error_capture
        ' closes whichever stream exists.
        Dim xmlFile As New FileStream(xmlMatch, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim xsdFile As New FileStream(xsdMatch, System.IO.FileMode.Open, System.IO.FileAccess.Read)

        Dim xsdReader As New XmlTextReader(xsdFile)
        ' The schema is read before the data so that ReadXml fills the tables and columns it
        ' defines. Any failure goes to error_capture, which closes the files, shows the
        ' invalid-file message and clears txtFile, so that the main window closes the scorecard.
        dsMatch.ReadXmlSchema(xsdReader)
        xsdReader.Close()
        xsdFile.Close()

        Dim xmlReader As New XmlTextReader(xmlFile)
        ' Fills the schema-defined Match table from the file. The binding code reads one row's
        ' values from this table.
        dsMatch.ReadXml(xmlReader)
        xmlReader.Close()
        xmlFile.Close()

        Exit Sub

error_capture:
        If xmlFile IsNot Nothing Then xmlFile.Close()
        If xsdFile IsNot Nothing Then xsdFile.Close()
        InvalidFileMessage()
        txtFile.Text = ""
    End Sub

    ''' <summary>
    ''' Binds the visible boxes to the Match table. Values that only need reading are pulled through
    ''' txtTemp: bind it, read its Text, then clear the binding. A control property holds one
    ''' binding at a time, so each read clears txtTemp before the next one.
    ''' </summary>
    Private Sub PopulateMatchDetails()

        Dim tblMatch As DataTable = dsMatch.Tables("Match")

        txtTime.DataBindings.Add(New Binding("Text", tblMatch, "Time"))
        txtTimer.DataBindings.Add(New Binding("Text", tblMatch, "Timer"))
        txtHome1.DataBindings.Add(New Binding("Text", tblMatch, "Home1"))
        txtAway1.DataBindings.Add(New Binding("Text", tblMatch, "Away1"))

        txtTemp.DataBindings.Add(New Binding("Text", tblMatch, "Format"))
        ' Format decides the layout. "Doubles" moves the first names up to 72 and shows and binds
        ' the partner boxes. Any other value lays out singles at 80.
        If txtTemp.Text = "Doubles" Then
            txtHome1.Top = 72
            txtAway1.Top = 72
            txtHome2.Visible = True
            txtAway2.Visible = True
            txtHome2.DataBindings.Add(New Binding("Text", tblMatch, "Home2"))
            txtAway2.DataBindings.Add(New Binding("Text", tblMatch, "Away2"))
            ' The names are built after binding, so they contain the loaded player names.
            sHome = txtHome1.Text & " & " & txtHome2.Text
            sAway = txtAway1.Text & " & " & txtAway2.Text
        Else
            txtHome1.Top = 80
            txtAway1.Top = 80
            txtHome2.Visible = False
            txtAway2.Visible = False
            sHome = txtHome1.Text
            sAway = txtAway1.Text
        End If
        txtTemp.DataBindings.Clear()

        txtHomeGame.DataBindings.Add(New Binding("Text", tblMatch, "HomeGame"))
        txtAwayGame.DataBindings.Add(New Binding("Text", tblMatch, "AwayGame"))
        txtHomeMatch.DataBindings.Add(New Binding("Text", tblMatch, "HomeMatch"))
        txtAwayMatch.DataBindings.Add(New Binding("Text", tblMatch, "AwayMatch"))
        txtNote.DataBindings.Add(New Binding("Text", tblMatch, "Note"))

        ' These indexes must match the order WriteMatchFile uses when it writes sHeaderText back.
        BindTemp(0, "Header")
        BindTemp(1, "Date")
        BindTemp(2, "StartTime")
        BindTemp(3, "Competition")
        BindTemp(4, "Round")
        BindTemp(5, "Court")
        BindTemp(6, "Umpire")
        BindTemp(7, "Format")
        BindTemp(8, "Points")
        BindTemp(9, "Sets")

        txtTemp.DataBindings.Add(New Binding("Text", tblMatch, "Server"))
        ' bLoaded is still False here, so the checkbox changes SetupService makes do not call
        ' CheckServer.
        sService = txtTemp.Text
        SetupService()
        txtTemp.DataBindings.Clear()

        txtTemp.DataBindings.Add(New Binding("Text", tblMatch, "GameScores"))
        sGameScores = txtTemp.Text
        txtTemp.DataBindings.Clear()

    End Sub

    ''' <summary>
    ''' Reads the single element sElement from the Match table into sHeaderText(iArray) through a
    ''' temporary binding on txtTemp.
    ''' </summary>
    Private Sub BindTemp(ByVal iArray As Integer, ByVal sElement As String)
        Dim tblMatch As DataTable = dsMatch.Tables("Match")
        txtTemp.DataBindings.Add(New Binding("Text", tblMatch, sElement))
        sHeaderText(iArray) = txtTemp.Text
        txtTemp.DataBindings.Clear()
    End Sub

    Private Sub Beeper()
        Dim clickSound As New Sound
        ' Plays Click.wav from the application folder on each button press, and waits for the
        ' sound to finish.
        clickSound.Play(GetAppPath() + "\Click.wav")
    End Sub

    Private Sub picToss_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picToss.Click
        Beeper()
        Cursor.Current = Cursors.WaitCursor
        ' Opens the frmCoin form modally, with the wait cursor shown while it loads.
        Dim frmCoin As New frmCoin
        frmCoin.ShowDialog()
        frmCoin = Nothing
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub picStartTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStartTime.Click
        Beeper()
        ' Only the match clock runs in "Time" mode. txtTime is disabled so it cannot be edited
        ' while counting.
        sClock = "Time"
        txtSave.Text = "Yes"
        tempTime = txtTime.Text
        txtTime.Enabled = False
    End Sub

    Private Sub picStartTimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStartTimer.Click
        Beeper()
        ' After a stop, txtTime may have been edited by hand, so its text is taken as the new
        ' starting value.
        If sClock = "Stop" Then
            tempTime = txtTime.Text
        End If
        sClock = "Timer"
        txtSave.Text = "Yes"
        tempTimer = txtTimer.Text
        txtTimer.Enabled = False
        txtTime.Enabled = False
        ' Moves focus to the home point button so scoring can start at once.
        picHomeGame.Focus()
    End Sub

    ''' <summary>
    ''' Halts both clocks and re-enables editing. Each box is focused before its text is written and
    ''' then loses focus, so the LostFocus handlers copy the written values back into tempTime and
    ''' tempTimer.
    ''' </summary>
    Private Sub picStopTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStopTime.Click
        Beeper()
        sClock = "Stop"
        txtTimer.Enabled = True
        txtTimer.Focus()
        txtTimer.Text = tempTimer
        txtTime.Enabled = True
        txtTime.Focus()
        txtTime.Text = tempTime
        picResetTime.Focus()
    End Sub

    Private Sub picStopTimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStopTimer.Click
        Beeper()
        ' Returns to "Time" mode: the timer halts, but the match clock keeps running and txtTime
        ' stays disabled.
        sClock = "Time"
        txtTimer.Enabled = True
        txtTimer.Focus()
        txtTimer.Text = tempTimer
        txtTime.Focus()
        txtTime.Text = tempTime
        picResetTime.Focus()
    End Sub

    Private Sub picResetTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picResetTime.Click
        If MessageBox.Show("Reset Time?", "Time", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If
        ' Stops both clocks and zeroes only the match clock. The timer keeps its last value.
        sClock = "Stop"
        txtTimer.Enabled = True
        txtTimer.Focus()
        txtTimer.Text = tempTimer
        txtTime.Enabled = True
        txtTime.Focus()
        tempTime = "00:00:00"
        txtTime.Text = tempTime
        picResetTime.Focus()
        txtSave.Text = "Yes"
    End Sub

    Private Sub picResetTimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picResetTimer.Click
        If MessageBox.Show("Reset Timer?", "Timer", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If
        ' A running timer falls back to match-clock-only mode. A stopped clock stays stopped.
        If sClock = "Timer" Then
            sClock = "Time"
        End If
        txtTimer.Enabled = True
        txtTimer.Focus()
        tempTimer = "00:00:00"
        txtTimer.Text = tempTimer
        txtTime.Focus()
        txtTime.Text = tempTime
        picResetTimer.Focus()
        txtSave.Text = "Yes"
    End Sub

    Private Sub txtTime_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTime.LostFocus
        ' Captures hand edits of the stopped clock so the next tick counts from them.
        tempTime = txtTime.Text
    End Sub

    Private Sub txtTimer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTimer.LostFocus
        tempTimer = txtTimer.Text
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo error_capture

        ' tempTime is "hh:mm:ss" and Mid is 1-based, so position 1 is hours, 4 is minutes and
        ' 7 is seconds. Each tick adds one second with carries, so "00:59:59" becomes
        ' "01:00:00". Text that CDbl cannot read jumps to error_capture, which stops the
        ' clocks.
        If sClock = "Time" Then
            If Mid(tempTime, 7, 2) = "59" Then
                If Mid(tempTime, 4, 2) = "59" Then
                    tempTime = Format(CDbl(Mid(tempTime, 1, 2)) + 1, "00") & ":00:00"
                Else
                    tempTime = Mid(tempTime, 1, 3) & Format(CDbl(Mid(tempTime, 4, 2)) + 1, "00") & ":00"
                End If
            Else
                tempTime = Mid(tempTime, 1, 6) & Format(CDbl(Mid(tempTime, 7, 2)) + 1, "00")
            End If
            txtTime.Text = tempTime

        ElseIf sClock = "Timer" Then

            ' In "Timer" mode the match clock advances with the same carry steps as above,
            ' followed by the timer.
            If Mid(tempTime, 7, 2) = "59" Then
                If Mid(tempTime, 4, 2) = "59" Then
                    tempTime = Format(CDbl(Mid(tempTime, 1, 2)) + 1, "00") & ":00:00"
                Else
                    tempTime = Mid(tempTime, 1, 3) & Format(CDbl(Mid(tempTime, 4, 2)) + 1, "00") & ":00"
                End If
            Else
                tempTime = Mid(tempTime, 1, 6) & Format(CDbl(Mid(tempTime, 7, 2)) + 1, "00")
            End If
            txtTime.Text = tempTime

            ' The timer advances with the same carries, from tempTimer.
            If Mid(tempTimer, 7, 2) = "59" Then
                If Mid(tempTimer, 4, 2) = "59" Then
                    tempTimer = Format(CDbl(Mid(tempTimer, 1, 2)) + 1, "00") & ":00:00"
                Else
                    tempTimer = Mid(tempTimer, 1, 3) & Format(CDbl(Mid(tempTimer, 4, 2)) + 1, "00") & ":00"
                End If
            Else
                tempTimer = Mid(tempTimer, 1, 6) & Format(CDbl(Mid(tempTimer, 7, 2)) + 1, "00")
            End If
            txtTimer.Text = tempTimer
        End If
        Exit Sub
error_capture:
        ' Stops both clocks and unlocks the boxes so the text can be corrected.
        sClock = "Stop"
        txtTime.Enabled = True
        txtTimer.Enabled = True
        MessageBox.Show("Time Format Error", "Time", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
    End Sub

    ''' <summary>
    ''' Returns the match clock as a minute stamp for note lines: hours times 60 plus minutes plus
    ''' one, followed by "':". For example, "01:05:10" gives 60 + 6 = 66, so the result is "66':".
    ''' When parsing fails, the error path stops the clocks and the function returns Nothing, which
    ''' concatenates as an empty string.
    ''' </summary>
    Private Function sTime() As String
        On Error GoTo error_capture
        Dim iHour As Integer
        Dim iMin As Integer
        iHour = Mid(tempTime, 1, 2)
        iMin = Mid(tempTime, 4, 2) + 1
        Return CStr(iHour * 60 + iMin) & "':"
error_capture:
        sClock = "Stop"
        txtTime.Enabled = True
        txtTimer.Enabled = True
        MessageBox.Show("Time Format Error", "Time", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
    End Function

    Private Sub chkHome_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHome.CheckedChanged
        ' Runs only after loading, so that only changes after load reach CheckServer.
        If bLoaded = True Then
            CheckServer()
        End If
    End Sub

    Private Sub chkAway_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAway.CheckedChanged
        If bLoaded = True Then
            CheckServer()
        End If
    End Sub

    ''' <summary>
    ''' Decides who serves after each point. Outside deuce, iServeCount goes to 1 and then 2, which
    ''' swaps the server and resets the count, so each side serves two points. For example, H serves
    ''' at 0-0 and 1-0, then A serves at 2-0 and 2-1. In deuce the server swaps on every point.
    ''' </summary>
    Private Sub Server()
        If bDeuce Then
            If sService = "H" Then
                sService = "A"
            Else
                sService = "H"
            End If
        Else
            iServeCount += 1
            If iServeCount = 2 Then
                If sService = "H" Then
                    sService = "A"
                Else
                    sService = "H"
                End If
                iServeCount = 0
            End If
        End If
        SetupService()
    End Sub

    ''' <summary>
    ''' Takes the server from whichever box is ticked. If both are ticked, the Away test runs last
    ''' and wins. The serve count is left unchanged, and the match is marked unsaved.
    ''' </summary>
    Private Sub CheckServer()
        If chkHome.Checked = True Then
            sService = "H"
        End If
        If chkAway.Checked = True Then
            sService = "A"
        End If
        txtSave.Text = "Yes"
    End Sub

    ''' <summary>
    ''' Each checkbox change raises CheckedChanged and, once bLoaded is set, CheckServer. The
    ''' box being ticked is set before the other is cleared, so the last CheckServer call sees
    ''' only the new server ticked and sService ends up as it was.
    ''' </summary>
    Private Sub SetupService()
        ' Any value other than "H" or "A" leaves both boxes unchanged.
        If sService = "H" Then
            chkHome.Checked = True
            chkAway.Checked = False
        ElseIf sService = "A" Then
            chkHome.Checked = False
            chkAway.Checked = True
        End If
    End Sub

    Private Sub picHomeGame_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHomeGame.Click
        Beeper()
        ' The snapshot is taken before the score changes, so Undo returns to the score before this
        ' point.
        WritetoUndo()
        txtHomeGame.Focus()
        ' Text is read as a number, and the sum is converted back to text on assignment.
        txtHomeGame.Text = CDbl(txtHomeGame.Text) + 1
        CheckHomeGame()
        ' Server runs after the win check, so it acts on the server and bDeuce values that
        ' ResetGame may have just set.
        Server()
        picHomeGame.Focus()
    End Sub

    Private Sub CheckHomeGame()
        ' The game is decided only once home reaches the Points value, and then only with a
        ' two-point lead. With Points 11: at 11-9, 9 < 10, so home wins. At 11-10, bDeuce is set
        ' and play continues until someone leads by two.
        If CDbl(txtHomeGame.Text) > CDbl(sHeaderText(8)) - 1 Then
            bDeuce = True
            If CDbl(txtAwayGame.Text) < CDbl(txtHomeGame.Text) - 1 Then
                HomeGameWin()
            End If
        End If
    End Sub

    Private Sub HomeGameWin()
        txtHomeMatch.Focus()
        ' Adds one game to home's count before the note is written, so GametoNote numbers the game
        ' just won.
        txtHomeMatch.Text = CDbl(txtHomeMatch.Text) + 1
        GametoNote(sHome)
        CheckHomeMatch()
        ResetGame("Home")
    End Sub

    Private Sub CheckHomeMatch()
        ' The match is won when games won exceed half the Sets value. With Sets 5, 3 > 2.5. Only a
        ' note and a message are produced; scoring itself is not blocked.
        If CDbl(txtHomeMatch.Text) > CDbl(sHeaderText(9)) / 2 Then
            HomeMatchWin()
        End If
    End Sub

    Private Sub HomeMatchWin()
        MatchtoNote(sHome)
    End Sub

    Private Sub picAwayGame_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAwayGame.Click
        Beeper()
        WritetoUndo()
        txtAwayGame.Focus()
        ' The same steps as the home button, applied to away.
        txtAwayGame.Text = CDbl(txtAwayGame.Text) + 1
        CheckAwayGame()
        Server()
        picAwayGame.Focus()
    End Sub

    Private Sub CheckAwayGame()
        ' Mirrors CheckHomeGame with the sides swapped.
        If CDbl(txtAwayGame.Text) > CDbl(sHeaderText(8)) - 1 Then
            bDeuce = True
            If CDbl(txtHomeGame.Text) < CDbl(txtAwayGame.Text) - 1 Then
                AwayGameWin()
            End If
        End If
    End Sub

    Private Sub AwayGameWin()
        txtAwayMatch.Focus()
        ' Mirrors HomeGameWin for away.
        txtAwayMatch.Text = CDbl(txtAwayMatch.Text) + 1
        GametoNote(sAway)
        CheckAwayMatch()
        ResetGame("Away")
    End Sub

    Private Sub CheckAwayMatch()
        ' Mirrors CheckHomeMatch for away.
        If CDbl(txtAwayMatch.Text) > CDbl(sHeaderText(9)) / 2 Then
            AwayMatchWin()
        End If
    End Sub

    Private Sub AwayMatchWin()
        MatchtoNote(sAway)
    End Sub

    Private Sub GametoNote(ByVal sWinner As String)
        ' Home plus away games won, counted after the winner's increment, is the number of the
        ' game just played. For example, 1-1 after the second game gives "Game 2".
        Dim iMatchTotal As Integer = CInt(Int(txtHomeMatch.Text) + Int(txtAwayMatch.Text))

        txtNote.Focus()
        txtNote.Select(0, 0)
        ' Appends a line such as "23': Game 2 won by Name, 11-7".
        txtNote.Text = txtNote.Text & sTime() & " Game " & CStr(iMatchTotal) & " won by " & sWinner & ", " & txtHomeGame.Text & "-" & txtAwayGame.Text & vbCrLf
        ScrollEndNote()
        ' The first score starts the list. Later scores are appended after ", ".
        If sGameScores = "" Then
            sGameScores = txtHomeGame.Text & "-" & txtAwayGame.Text
        Else
            sGameScores = sGameScores & ", " & txtHomeGame.Text & "-" & txtAwayGame.Text
        End If
    End Sub

    Private Sub MatchtoNote(ByVal sWinner As String)
        txtNote.Focus()
        txtNote.Select(0, 0)
        ' Appends a stamped line with the final game count, then shows the winner along with every
        ' game score.
        txtNote.Text = txtNote.Text & sTime() & " Match won by " & sWinner & ", " & txtHomeMatch.Text & "-" & txtAwayMatch.Text & vbCrLf
        ScrollEndNote()
        MessageBox.Show("Game and Match" & vbCrLf & vbCrLf & sWinner & vbCrLf & txtHomeMatch.Text & " - " & txtAwayMatch.Text & " (" & sGameScores & ")", "Match", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
    End Sub

    ''' <summary>
    ''' Starts a new game at 0-0 without deuce, with the game winner serving.
    ''' </summary>
    Private Sub ResetGame(ByVal sWinner As String)
        txtHomeGame.Focus()
        txtHomeGame.Text = 0
        txtAwayGame.Focus()
        txtAwayGame.Text = 0
        bDeuce = False
        If sWinner = "Home" Then
            sService = "H"
        End If
        If sWinner = "Away" Then
            sService = "A"
        End If
        SetupService()
    End Sub

    Private Sub txtNote_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNote.TextChanged
        ' Any change to the note, including lines the program appends, marks the match unsaved and
        ' starts autosave.
        txtSave.Text = "Yes"
    End Sub

    Private Sub picZoomIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picZoomIn.Click
        Beeper()
        ZoomIn()
    End Sub

    Private Sub picZoomIn_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles picZoomIn.GotFocus
        ' GotFocus also zooms, so focusing the picture without a click has the same effect.
        ZoomIn()
    End Sub

    Private Sub ZoomIn()
        ' Enlarges the note to almost the full form, hides the clocks and away names it would
        ' overlap, and shows the report buttons.
        txtNote.Top = 4
        txtNote.Height = 260
        txtNote.ScrollBars = ScrollBars.Both
        txtTime.Visible = False
        txtTimer.Visible = False
        txtAway1.Visible = False
        txtAway2.Visible = False
        picHeader.Visible = True
        picWrap.Visible = True
        picUnwrap.Visible = True
        picFooter.Visible = True
    End Sub

    Private Sub picZoomOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picZoomOut.Click
        Beeper()
        ZoomOut()
    End Sub

    Private Sub picZoomOut_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles picZoomOut.GotFocus
        ZoomOut()
    End Sub

    Private Sub ZoomOut()
        ' Restores the small note. txtHome2 being visible marks a doubles match, and only then is
        ' txtAway2 shown again.
        txtNote.Top = 220
        txtNote.Height = 44
        txtNote.ScrollBars = ScrollBars.None
        txtTime.Visible = True
        txtTimer.Visible = True
        txtAway1.Visible = True
        If txtHome2.Visible = True Then txtAway2.Visible = True
        picHeader.Visible = False
        picWrap.Visible = False
        picUnwrap.Visible = False
        picFooter.Visible = False
        ScrollEndNote()
    End Sub

    Private Sub ScrollEndNote()
        ' Selecting all places the caret at the end, so ScrollToCaret shows the last line. Focus
        ' then moves to the home point button and leaves the note.
        txtNote.SelectAll()
        txtNote.ScrollToCaret()
        picHomeGame.Focus()
    End Sub

    Private Sub picHeader_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHeader.Click
        Beeper()
        WritetoUndo()

        Dim sResult As String
        Dim sNote As String
        sNote = txtNote.Text
        ' The match counts are compared as text. For example, "3" > "1" gives "beat", and equal
        ' counts give "-v-".
        If txtHomeMatch.Text > txtAwayMatch.Text Then
            sResult = "beat"
        ElseIf txtHomeMatch.Text < txtAwayMatch.Text Then
            sResult = "lost to"
        Else
            sResult = "-v-"
        End If

        txtNote.Focus()
        txtNote.Select(0, 0)
        ' Puts the report heading, names, result and game scores in front of the existing note,
        ' with the Header value directly before the old text.
        txtNote.Text = "MATCH REPORT" & vbCrLf & vbCrLf & sHome & vbCrLf & sResult & vbCrLf & sAway & vbCrLf & txtHomeMatch.Text & " - " & txtAwayMatch.Text & " (" & sGameScores & ")" & vbCrLf & vbCrLf & sHeaderText(0) & sNote
    End Sub

    Private Sub picFooter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picFooter.Click
        Beeper()
        WritetoUndo()
        txtNote.Focus()
        txtNote.Select(0, 0)
        ' Appends the current match clock as the duration, followed by an END line.
        txtNote.Text = txtNote.Text & vbCrLf & "Match Duration: " & txtTime.Text & vbCrLf & vbCrLf & "END"
        ScrollEndNote()
    End Sub

    Private Sub picWrap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picWrap.Click
        Beeper()
        ' With wrapping on, horizontal scrolling is unnecessary, so only the vertical bar is kept.
        txtNote.WordWrap = True
        txtNote.ScrollBars = ScrollBars.Vertical
    End Sub

    Private Sub picUnwrap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picUnwrap.Click
        Beeper()
        txtNote.WordWrap = False
        txtNote.ScrollBars = ScrollBars.Both
    End Sub

    ''' <summary>
    ''' Text values act as commands. "Yes" starts the autosave timer, "No" stops it, and "Now"
    ''' writes the match file at once. A successful explicit save sets "No" again.
    ''' </summary>
    Private Sub txtSave_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSave.TextChanged
        If txtSave.Text = "Yes" Then
            SaveTimer.Enabled = True
        ElseIf txtSave.Text = "No" Then
            SaveTimer.Enabled = False
        ElseIf txtSave.Text = "Now" Then
            WriteMatchFile(txtFile.Text, True)
        End If
    End Sub

    Private Sub SaveTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveTimer.Tick
        ' Autosave writes a backup file in the match file's folder, not the match file itself. It
        ' is not a requested save, so there is no message and txtSave stays "Yes".
        WriteMatchFile(Path.GetDirectoryName(txtFile.Text) & "\" & "Table Tennis Backup.ttbk", False)
    End Sub

    Private Sub WriteMatchFile(ByVal sFile As String, ByVal bRequested As Boolean)

        Dim write As XmlTextWriter = Nothing
        'This sub writes the match data to an XML file.
        On Error GoTo error_capture

        ' Passing Nothing as the encoding makes XmlTextWriter write UTF-8 and overwrite any
        ' existing file.
        write = New XmlTextWriter(sFile, Nothing)

        'Sets indented formating
        write.Formatting = Formatting.Indented

        'Starts the document.
        write.WriteStartDocument()

        'Writes the root element.
        write.WriteStartElement("matchdata")
        ' The root carries this default namespace, which ReadFile's schema reads the elements
        ' under.
        write.WriteAttributeString("xmlns", "http://tempuri.org/XMLSchema1.xsd")

        write.WriteStartElement("Match")

        ' The element names match those PopulateMatchDetails binds, so the written file can be
        ' reloaded.
        write.WriteElementString("Header", sHeaderText(0))
        write.WriteElementString("Home1", txtHome1.Text)
        write.WriteElementString("Home2", txtHome2.Text)
        write.WriteElementString("Away1", txtAway1.Text)
        write.WriteElementString("Away2", txtAway2.Text)
        write.WriteElementString("Server", sService)
        write.WriteElementString("Date", sHeaderText(1))
        write.WriteElementString("StartTime", sHeaderText(2))
        write.WriteElementString("Competition", sHeaderText(3))
        write.WriteElementString("Round", sHeaderText(4))
        write.WriteElementString("Court", sHeaderText(5))
        write.WriteElementString("Umpire", sHeaderText(6))
        write.WriteElementString("Format", sHeaderText(7))
        write.WriteElementString("Points", sHeaderText(8))
        write.WriteElementString("Sets", sHeaderText(9))
        write.WriteElementString("Time", txtTime.Text)
        write.WriteElementString("Timer", txtTimer.Text)
        write.WriteElementString("HomeGame", txtHomeGame.Text)
        write.WriteElementString("AwayGame", txtAwayGame.Text)
        write.WriteElementString("HomeMatch", txtHomeMatch.Text)
        write.WriteElementString("AwayMatch", txtAwayMatch.Text)
        write.WriteElementString("Note", txtNote.Text)
        write.WriteElementString("GameScores", sGameScores)

        'Ends the element.
        write.WriteEndElement()

        'Ends the document and closes the file.
        write.WriteEndDocument()
        ' The writer must be closed before doc.Load can open the same file.
        write.Flush()
        write.Close()

        'Verification that the XML file is well-formed.
        Dim doc As XmlDocument = New XmlDocument
        ' Reloading the written file checks that it is well-formed. A parse error goes to
        ' error_capture and shows the invalid-file message.
        doc.PreserveWhitespace = True
        doc.Load(sFile)

        ' Only an explicit save clears the unsaved flag and confirms with a message.
        If bRequested = True Then
            txtSave.Text = "No"
            MessageBox.Show("File Saved", "Save", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        End If
        Exit Sub
error_capture:
        ' Closes a partly written file before showing the error.
        If write IsNot Nothing Then write.Close()
        InvalidFileMessage()
    End Sub

    Private Sub txtExport_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExport.TextChanged
        ' Any non-empty value starts an export. Clearing it afterwards raises TextChanged again,
        ' but with empty text it does nothing.
        If txtExport.Text <> "" Then
            WriteReportFile()
        End If
    End Sub

    Private Sub WriteReportFile()
        Dim SR As StreamWriter

        On Error GoTo error_capture
        ' Opens the file named in txtReportFile, replacing its contents. Failing to open it goes
        ' to error_capture.
        SR = New StreamWriter(txtReportFile.Text)

        ' "Web" wraps the report in a minimal XHTML page with the escaped text inside pre so its
        ' line breaks survive. Any other non-empty value writes plain text.
        If txtExport.Text = "Web" Then

            Dim sBefore As String = "<!DOCTYPE html PUBLIC '\//W3C//DTD XHTML 1.0 Strict//EN'" & "'DTD/xhtml1-strict.dtd'>" & _
            "<html xmlns='http://www.w3.org/1999/xhtml'>" & "<head><title>Match Report</title></head>" & _
            "<body><pre>"
            Dim sAfter As String = "</pre></body></html>"

            SR.Write(sBefore)
            ' HtmlEncode escapes characters such as < and &, so note text cannot alter the page
            ' markup.
            SR.Write(System.Net.WebUtility.HtmlEncode(txtNote.Text))
            SR.Write(sAfter)
        Else
            SR.Write(txtNote.Text)
        End If
        SR.Close()
        txtExport.Text = ""
        MessageBox.Show("Export Successful", "Export", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        Exit Sub
error_capture:
        ' Clears the command even on failure, so the same export can be requested again.
        txtExport.Text = ""
        InvalidFileMessage()
    End Sub

    Private Sub InvalidFileMessage()
        MessageBox.Show("File not valid", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub txtEdit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdit.TextChanged

        ' Commands are exact text matches. Each one is cleared at the end, so the same command can
        ' be sent again, and the clearing TextChanged matches none of them.
        If txtEdit.Text = "Report" Then ZoomIn()

        If txtEdit.Text = "Undo" Then Undo()

        ' Disabling the form blocks all input until "Unprotect" arrives.
        If txtEdit.Text = "Protect" Then Me.Enabled = False

        If txtEdit.Text = "Unprotect" Then Me.Enabled = True

        txtEdit.Text = ""

    End Sub

    Private Sub ctxUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxUndo.Click
        Undo()
    End Sub

    Private Sub Undo()
        ' Does nothing while the match is unchanged since load or the last explicit save. There is
        ' one level of undo, because each WritetoUndo overwrites the snapshot.
        If txtSave.Text = "No" Then Exit Sub
        sService = sUndoArray(0)
        ' With bLoaded set, the checkbox events run CheckServer, which keeps the restored server
        ' and marks the match unsaved.
        SetupService()
        txtHomeGame.Focus()
        txtHomeGame.Text = sUndoArray(1)
        txtAwayGame.Focus()
        txtAwayGame.Text = sUndoArray(2)
        txtHomeMatch.Focus()
        txtHomeMatch.Text = sUndoArray(3)
        txtAwayMatch.Focus()
        txtAwayMatch.Text = sUndoArray(4)
        txtNote.Focus()
        ' Mono's TextBox fails when a new text replaces a note selected and scrolled down.
        txtNote.Select(0, 0)
        txtNote.Text = sUndoArray(5)
        ScrollEndNote()
        sGameScores = sUndoArray(6)
        ' The saved text is converted back to Integer and Boolean. Booleans were stored as "True"
        ' or "False".
        iServeCount = sUndoArray(7)
        bDeuce = sUndoArray(8)
        picHomeGame.Focus()
    End Sub

    ''' <summary>
    ''' Holds nine text slots, indexes 0 to 8, written by WritetoUndo.
    ''' </summary>
    Private sUndoArray(8) As String

    ''' <summary>
    ''' This captures what Undo restores, so it must be called before the change it guards.
    ''' Indexes 0 to 8 here and in Undo must match.
    ''' </summary>
    Private Sub WritetoUndo()
        sUndoArray(0) = sService
        sUndoArray(1) = txtHomeGame.Text
        sUndoArray(2) = txtAwayGame.Text
        sUndoArray(3) = txtHomeMatch.Text
        sUndoArray(4) = txtAwayMatch.Text
        sUndoArray(5) = txtNote.Text
        sUndoArray(6) = sGameScores
        ' The count and flag are stored as text and converted back by Undo.
        sUndoArray(7) = iServeCount
        sUndoArray(8) = bDeuce
    End Sub


End Class
