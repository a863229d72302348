''' <summary>
''' Runs a coin-toss animation on a form. Clicking the coin plays a click sound, randomly picks a
''' side, and starts Timer1. Each tick of Timer1 brings one picture box to the front, so the coin
''' appears to swing between the two sides. After four full swings the timer stops on the chosen
''' side. Clicking the close image plays the same sound and then closes the form.
''' </summary>
Public Class frmCoin

#Region " Sound "

    Public Class Helpers

        ''' <summary>
        ''' The values combine with Or. Play passes only SND_FILENAME, and because SND_SYNC is zero,
        ''' the sound plays synchronously and the call blocks until it ends.
        ''' </summary>
        <System.FlagsAttribute()> _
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
        ''' The sound name is passed as a character array, so callers must end it with a null
        ''' character.
        ''' </summary>
        Declare Unicode Function PlaySound Lib "coredll.dll" ( _
           ByVal szSound() As Char, _
           ByVal hMod As IntPtr, _
           ByVal flags As PlaySoundFlags) _
        As Integer

    End Class

    Public Class Sound
        Inherits Helpers

        Public Sub Play(ByVal strFileName As String)
            ' The appended vbNullChar ends the native string. The zero module handle and ignored
            ' return value fit a plain file-name play.
            frmCoin.Helpers.PlaySound(strFileName & vbNullChar, _
                          IntPtr.Zero, _
                          frmCoin.Helpers.PlaySoundFlags.SND_FILENAME _
                          )
        End Sub

    End Class

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Counts completed 12-frame swings; Timer1_Tick stops the animation once this reaches 4.
    ''' </summary>
    Private iSpins As Integer
    ''' <summary>
    ''' Frame index from 0 to 11 within the current swing.
    ''' </summary>
    Private iCount As Integer
    ''' <summary>
    ''' Holds "Left" or "Right". Timer1_Tick treats any value other than "Left" as Right.
    ''' </summary>
    Private sWinner As String

    ''' <summary>
    ''' Takes the folder of the calling assembly's CodeBase, so Beeper finds Click.wav next to the
    ''' program.
    ''' </summary>
    Private Function GetAppPath() As String
        Return System.IO.Path.GetDirectoryName( _
                  System.Reflection.Assembly.GetCallingAssembly().GetName().CodeBase)
    End Function

    Private Sub frmCoin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub


    Private Sub Beeper()
        Dim s As New Sound
        s.Play(GetAppPath() & "\Click.wav")
    End Sub

    ''' <summary>
    ''' Each tick shows one frame. For 4 swings of 12 frames, the 49th tick disables the timer and
    ''' leaves the last frame showing.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If iSpins < 4 Then
            ' The frames run Left1, Left2, Mid, Right2, Right1, Right0, then back to end on Left0.
            ' The Right branch mirrors this and ends on Right0.
            If sWinner = "Left" Then
                If iCount = 0 Then
                    picLeft1.BringToFront()
                End If
                If iCount = 1 Then
                    picLeft2.BringToFront()
                End If
                If iCount = 2 Then
                    picMid.BringToFront()
                End If
                If iCount = 3 Then
                    picRight2.BringToFront()
                End If
                If iCount = 4 Then
                    picRight1.BringToFront()
                End If
                If iCount = 5 Then
                    picRight0.BringToFront()
                End If
                If iCount = 6 Then
                    picRight1.BringToFront()
                End If
                If iCount = 7 Then
                    picRight2.BringToFront()
                End If
                If iCount = 8 Then
                    picMid.BringToFront()
                End If
                If iCount = 9 Then
                    picLeft2.BringToFront()
                End If
                If iCount = 10 Then
                    picLeft1.BringToFront()
                End If
                If iCount = 11 Then
                    picLeft0.BringToFront()
                End If

            Else
                If iCount = 0 Then
                    picRight1.BringToFront()
                End If
                If iCount = 1 Then
                    picRight2.BringToFront()
                End If
                If iCount = 2 Then
                    picMid.BringToFront()
                End If
                If iCount = 3 Then
                    picLeft2.BringToFront()
                End If
                If iCount = 4 Then
                    picLeft1.BringToFront()
                End If
                If iCount = 5 Then
                    picLeft0.BringToFront()
                End If
                If iCount = 6 Then
                    picLeft1.BringToFront()
                End If
                If iCount = 7 Then
                    picLeft2.BringToFront()
                End If
                If iCount = 8 Then
                    picMid.BringToFront()
                End If
                If iCount = 9 Then
                    picRight2.BringToFront()
                End If
                If iCount = 10 Then
                    picRight1.BringToFront()
                End If
                If iCount = 11 Then
                    picRight0.BringToFront()
                End If

            End If
            ' Repaints at once so each frame is visible before the next tick.
            Refresh()
            iCount += 1
            If iCount = 12 Then
                iCount = 0
                iSpins += 1
            End If
        Else
            Timer1.Enabled = False
        End If
    End Sub

    Private Sub picCoin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCoin.Click
        Beeper()
        ' Reseeds from the system timer so the sequence differs on each run.
        Randomize()
        Dim iRand As Integer = Int(Rnd() * 10)

        ' Int(Rnd()*10) gives 0 to 9, and even values choose Left. For example, 3 gives 1 against
        ' 1.5, so it picks Right.
        If Int(iRand / 2) = iRand / 2 Then
            sWinner = "Left"
        Else
            sWinner = "Right"
        End If
        ' Resetting both counters lets a click during a running animation restart it from frame 0.
        iSpins = 0
        iCount = 0
        Timer1.Enabled = True
    End Sub

    Private Sub picClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClose.Click
        Beeper()
        ' Beeper plays synchronously, so the click finishes before the form closes.
        Me.Close()
    End Sub

End Class
