' Stand-in for the FMOD sound wrapper (FSOUND 3.x calls into the native fmod.dll), used by MyMusic.
' A sound device: this one plays nothing. FSOUND_Stream_Open opens only files that exist and
' returns a nonzero handle for them, 0 otherwise; FSOUND_Stream_Play returns a channel number for
' an open stream, -1 otherwise; FSOUND_Stream_Stop tells whether the stream was open;
' FSOUND_Stream_Close forgets the stream and tells whether it was open.
Public NotInheritable Class FMOD

    Public Enum FSOUND_MODES
        FSOUND_NORMAL = 0
    End Enum

    Private Shared ReadOnly Streams As New Dictionary(Of Integer, String)
    Private Shared LastHandle As Integer
    Private Shared LastChannel As Integer

    Public Shared Function FSOUND_Stream_Open(ByVal name As String, ByVal mode As FSOUND_MODES, ByVal offset As Integer, ByVal length As Integer) As Integer
        If String.IsNullOrEmpty(name) OrElse Not System.IO.File.Exists(name) Then Return 0
        SyncLock Streams
            LastHandle += 1
            Streams(LastHandle) = name
            Return LastHandle
        End SyncLock
    End Function

    Public Shared Function FSOUND_Stream_Play(ByVal channel As Integer, ByVal stream As Integer) As Integer
        SyncLock Streams
            If Not Streams.ContainsKey(stream) Then Return -1
            If channel >= 0 Then Return channel
            LastChannel += 1
            Return LastChannel
        End SyncLock
    End Function

    Public Shared Function FSOUND_Stream_Stop(ByVal stream As Integer) As Boolean
        SyncLock Streams
            Return Streams.ContainsKey(stream)
        End SyncLock
    End Function

    Public Shared Function FSOUND_Stream_Close(ByVal stream As Integer) As Boolean
        SyncLock Streams
            Return Streams.Remove(stream)
        End SyncLock
    End Function
End Class
