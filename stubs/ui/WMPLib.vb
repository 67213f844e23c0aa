' Stand-in for WMPLib.WindowsMediaPlayer, the Windows Media Player COM control (Windows only),
' used by multi_window. A media player is a device: this one plays no sound, it keeps the URL and
' whether controls.play() or controls.pause() or controls.stop() was called last.
Namespace WMPLib
    Public Class WindowsMediaPlayer
        Public Property URL As String = ""
        Public ReadOnly Property controls As New WMPControls
    End Class

    Public Class WMPControls
        Friend Playing As Boolean

        Public Sub play()
            Playing = True
        End Sub

        Public Sub pause()
            Playing = False
        End Sub

        Public Sub [stop]()
            Playing = False
        End Sub
    End Class
End Namespace
