' Runs a timed, self-advancing tour of another screen's controls. A timer raises a step counter,
' and each step first hides every highlight control and then shows the one for that step, moving
' and rewording a caption label beside it. The Play, Pause, Back and Close images steer the tour,
' and each first plays a click sound through the native PlaySound call wrapped by the nested
' Helpers and Sound classes. The step counter is the only shared state, and MakeInvisible must run
' before DisplayGuide so that only one step's controls stay visible.
Partial Public Class frmGuide

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ' Defined a public class to use on other forms
    Public Class Helpers
        ''' <summary>
        ''' Declared Unicode so the Char array reaches the native call as a wide string; the flags
        ''' decide how szSound is read, and hMod is passed as zero by the only caller.
        ''' </summary>
        Public Declare Unicode Function PlaySound Lib "coredll.dll" (ByVal szSound As Char(), ByVal hMod As IntPtr, ByVal flags As PlaySoundFlags) As Integer

        ''' <summary>
        ''' The Flags attribute lets values be combined with Or; SND_SYNC is zero, so leaving out
        ''' SND_ASYNC makes a call wait until the sound has finished.
        ''' </summary>
        <Flags()> _
        Enum PlaySoundFlags As Integer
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
    End Class

    ' Create a class for playing a WAV file
    Public Class Sound
        Inherits Helpers

        ' Use a public method to play the WAV file
        Public Sub Play(ByVal strFileName As String)
            ' The native side reads the characters up to a null, so one is appended; with only
            ' SND_FILENAME set the call plays synchronously, so each click holds the form until
            ' the WAV ends.
            PlaySound((strFileName & vbNullChar).ToCharArray(), IntPtr.Zero, PlaySoundFlags.SND_FILENAME)
        End Sub
    End Class


    ''' <summary>
    ''' Current tour step: 1 to 21 each show a control, and 22 is a blank step that sets the counter
    ''' back to 0 so the next tick returns to step 1.
    ''' </summary>
    Private iCount As Integer

    ' Use a function to get the application path
    Private Function GetAppPath() As String

        ' CodeBase is the full path of the assembly that called this method, so taking its
        ' directory leaves the folder the program runs from.
        Return System.IO.Path.GetDirectoryName( _
              System.Reflection.Assembly.GetCallingAssembly().GetName.CodeBase)

    End Function

    ' Use a function to call the GetAppPath function and play the WAV file
    Private Sub Beeper()

        Dim oSound As New Sound
        ' A new Sound is made on every click, and Click.wav must sit in the same folder as the
        ' program's assembly.
        oSound.Play(GetAppPath() + "\Click.wav")

    End Sub

    Private Sub frmGuide_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load only sets the counter; controls appear when the timer tick or a Back click next
        ' calls DisplayGuide.
        iCount = 1
        Timer1.Enabled = True
    End Sub

    Private Sub picPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPlay.Click
        'Beep
        Beeper()
        ' Resumes from the current step without redrawing it; the next tick moves on one step.
        Timer1.Enabled = True
    End Sub

    Private Sub picPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPause.Click
        'Beep
        Beeper()
        ' Freezes the tour on the current step; iCount is kept, so Play continues from there.
        Timer1.Enabled = False
    End Sub

    Private Sub picBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBack.Click
        'Beep
        Beeper()
        ' Stepping back stops at step 1, also from the blank step, as no branch matches below 1.
        iCount = iCount - 1
        If iCount < 1 Then iCount = 1
        ' Hide everything, show the new step, then stop the timer so the user stays on it, e.g.
        ' Back from step 5 shows step 4 and waits there.
        MakeInvisible()
        DisplayGuide()
        Timer1.Enabled = False
    End Sub

    Private Sub picClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClose.Click
        'Beep
        Beeper()
        ' Disabling the timer before Close stops any further tick from advancing steps.
        Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick moves one step forward; the wrap after step 22 happens inside DisplayGuide, so
        ' the next tick adds 1 to 0 and shows step 1.
        iCount = iCount + 1
        MakeInvisible()
        DisplayGuide()
    End Sub

    ''' <summary>
    ''' Branches that leave Top or TextAlign unset keep whatever the last displayed step set, so a
    ''' step's label position depends on the step shown before it.
    ''' </summary>
    Private Sub DisplayGuide()
        If iCount = 1 Then

            picStartTime.Visible = True
            lblGuide.Top = 24
            lblGuide.TextAlign = ContentAlignment.TopCenter
            lblGuide.Text = "Start Time: Starts the Match Time"

        ElseIf iCount = 2 Then

            picStopTime.Visible = True
            ' No Top is set here, so the label stays at 24, which both step 1 (moving forward) and
            ' step 3 (going Back) set.
            lblGuide.Text = "Stop Time: Stops the Match Time"

        ElseIf iCount = 3 Then

            lblGuide.Top = 24
            picResetTime.Visible = True
            lblGuide.Text = "Reset Time: Resets the Match Time to 00:00:00"

        ElseIf iCount = 4 Then

            picStartTimer.Visible = True
            lblGuide.Top = 52
            lblGuide.Text = "Start Timer: Starts the Temporary Timer"

        ElseIf iCount = 5 Then

            picStopTimer.Visible = True
            lblGuide.Text = "Stop Timer: Stops the Temporary Timer"

        ElseIf iCount = 6 Then

            lblGuide.Top = 52
            picResetTimer.Visible = True
            lblGuide.Text = "Reset Timer: Resets the Temporary Timer to 00:00:00"

        ElseIf iCount = 7 Then

            picToss.Visible = True
            lblGuide.Top = 108
            lblGuide.Text = "Toss Coin: Opens the Toss Coin screen"

        ElseIf iCount = 8 Then

            lblServer.Visible = True
            chkHome.Visible = True
            lblGuide.Top = 132
            lblGuide.Text = "Home Service: Home team are serving"

        ElseIf iCount = 9 Then

            lblServer.Visible = True
            chkAway.Visible = True
            lblGuide.Top = 132
            lblGuide.Text = "Away Service: Away team are serving"

        ElseIf iCount = 10 Then

            lblGame.Visible = True
            picHomeGame.Visible = True
            lblGuide.Top = 160
            lblGuide.Text = "Home Point: Adds point to Home Game score"

        ElseIf iCount = 11 Then

            lblGame.Visible = True
            txtHomeGame.Visible = True
            lblGuide.Text = "Home Game Score: Displays Home points"

        ElseIf iCount = 12 Then

            lblGame.Visible = True
            txtAwayGame.Visible = True
            lblGuide.Text = "Away Game Score: Displays Away points"

        ElseIf iCount = 13 Then

            lblGame.Visible = True
            picAwayGame.Visible = True
            lblGuide.Top = 160
            lblGuide.Text = "Away Point: Adds point to Away Game score"

        ElseIf iCount = 14 Then

            lblMatch.Visible = True
            txtHomeMatch.Visible = True
            lblGuide.Top = 188
            lblGuide.Text = "Home Match Score: Displays Home sets"

        ElseIf iCount = 15 Then

            lblMatch.Visible = True
            txtAwayMatch.Visible = True
            lblGuide.Top = 188
            lblGuide.TextAlign = ContentAlignment.TopCenter
            lblGuide.Text = "Away Match Score: Displays Away sets"

        ElseIf iCount = 16 Then

            picZoomIn.Visible = True
            lblGuide.Top = 220
            ' TopRight stays in force through steps 17 to 21, as none of them set TextAlign; steps
            ' 1 and 15 restore TopCenter.
            lblGuide.TextAlign = ContentAlignment.TopRight
            lblGuide.Text = "Zoom In: Increases the Note area"

        ElseIf iCount = 17 Then

            picHeader.Visible = True
            lblGuide.Top = 8
            lblGuide.Text = "Insert Header: Inserts Match Report Header"

        ElseIf iCount = 18 Then

            picWrap.Visible = True
            lblGuide.Top = 92
            lblGuide.Text = "Wrap Report: Wraps entries onto the next line if too long to fit"

        ElseIf iCount = 19 Then

            picUnwrap.Visible = True
            lblGuide.Top = 116
            lblGuide.Text = "Unwrap Report: Unwraps entries to display as one line"

        ElseIf iCount = 20 Then

            picFooter.Visible = True
            lblGuide.Top = 200
            lblGuide.Text = "Insert Footer: Inserts Match Report Footer"

        ElseIf iCount = 21 Then

            picZoomOut.Visible = True
            lblGuide.Top = 240
            lblGuide.Text = "Zoom Out: Reduces the Note area"

        ElseIf iCount = 22 Then

            ' Nothing is shown on this step because MakeInvisible has already hidden everything,
            ' and lblGuide keeps step 21's text and position until step 1 replaces them.
            iCount = 0

        End If
    End Sub

    ''' <summary>
    ''' Hides every control any step can show, including the shared lblServer, lblGame and lblMatch,
    ''' so each step starts from none visible; lblGuide itself is never hidden.
    ''' </summary>
    Private Sub MakeInvisible()

        picStartTime.Visible = False
        picStopTime.Visible = False
        picResetTime.Visible = False
        picStartTimer.Visible = False
        picStopTimer.Visible = False
        picResetTimer.Visible = False
        picToss.Visible = False
        lblServer.Visible = False
        chkHome.Visible = False
        chkAway.Visible = False
        lblGame.Visible = False
        picHomeGame.Visible = False
        txtHomeGame.Visible = False
        txtAwayGame.Visible = False
        picAwayGame.Visible = False
        lblMatch.Visible = False
        txtHomeMatch.Visible = False
        txtAwayMatch.Visible = False
        picZoomIn.Visible = False
        picZoomOut.Visible = False
        picFooter.Visible = False
        picUnwrap.Visible = False
        picWrap.Visible = False
        picHeader.Visible = False

    End Sub

End Class
