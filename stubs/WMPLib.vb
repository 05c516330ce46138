' Stand-in for Windows Media Player's COM interop (WMPLib), which this machine does not have.
' It holds only the members that clsPlaySound calls: URL, controls.play() and controls.stop().
' play() plays the file at URL through System.Media.SoundPlayer; a file that it cannot play
' (anything but WAV) is skipped without an error.
Imports System.Media

Namespace Global.WMPLib

    Public Class WindowsMediaPlayer
        Public Property URL As String
        Public ReadOnly Property controls As WMPControls

        Public Sub New()
            controls = New WMPControls(Me)
        End Sub
    End Class

    Public Class WMPControls
        Private ReadOnly mObjPlayer As WindowsMediaPlayer
        Private ReadOnly mObjSound As New SoundPlayer

        Friend Sub New(ByVal aObjPlayer As WindowsMediaPlayer)
            mObjPlayer = aObjPlayer
        End Sub

        Public Sub play()
            Try
                mObjSound.SoundLocation = mObjPlayer.URL
                mObjSound.Load()
                mObjSound.Play()
            Catch ex As Exception
                ' Not a WAV file, or missing: nothing is played.
            End Try
        End Sub

        Public Sub [stop]()
            mObjSound.Stop()
        End Sub
    End Class

End Namespace
