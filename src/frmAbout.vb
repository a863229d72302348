' Gives the About form a close button that plays Click.wav from the application folder and then
' closes the form. The click handler calls Beeper, which builds the path with GetAppPath and
' passes it to Sound.Play. Sound inherits Helpers so it can reach the shared PlaySound import.
Imports System.Runtime.InteropServices

Public Class frmAbout

    Private Function GetAppPath() As String

        ' this function returns the folder of the application.
        GetAppPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetCallingAssembly().GetName().CodeBase)

    End Function

    Private Sub Beeper()
        Dim sndSound As New Sound
        sndSound.Play(GetAppPath() & "\Click.wav")
    End Sub

    Private Sub picClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClose.Click
        ' With no SND_ASYNC flag the sound plays synchronously, so it finishes before the form
        ' closes.
        Beeper()
        Me.Close()
    End Sub


    Public Class Helpers
        <DllImport("coredll.dll", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True)> _
        Public Overloads Shared Function PlaySound( _
            ByVal szSound As Char(), _
            ByVal hMod As IntPtr, _
            ByVal flags As PlaySoundFlags) As Integer
        End Function

        <Flags()> _
        Public Enum PlaySoundFlags As Integer
            SND_SYNC = 0
            SND_ASYNC = 1
            SND_NODEFAULT = 2
            SND_MEMORY = 4
            SND_LOOP = 8
            SND_NOSTOP = 16
            SND_NOWAIT = 8192
            SND_ALIAS = 65536
            SND_ALIAS_ID = 1114112
            SND_FILENAME = 131072
            SND_RESOURCE = 262148
        End Enum
    End Class

    Public Class Sound : Inherits Helpers
        Public Sub Play(ByVal strFileName As String)
            ' A null character is appended because the native PlaySound reads the name as a
            ' null-terminated wide-character array.
            PlaySound(CType(strFileName & vbNullChar, Char()), _
               IntPtr.Zero, PlaySoundFlags.SND_FILENAME)
        End Sub
    End Class
End Class
