Imports System.Data.SqlClient
Public Class MyMusic
    ''' <summary>
    ''' Stops whichever of the two streams has been played, judged by its stored channel being
    ''' nonzero. Each stop has its own Try, so a failure on the confirmation stream still lets the
    ''' error stream stop. The result is always True.
    ''' </summary>
    Public Shared Function endyinp() As Boolean
        Try
            If zhuti.guanChannel <> 0 Then FMOD.FSOUND_Stream_Stop(zhuti.guanStream)
        Catch ex As Exception
           
        End Try
        Try
            If zhuti.cuowuChannel <> 0 Then FMOD.FSOUND_Stream_Stop(zhuti.cuowuStream)
        Catch ex As Exception
           
        End Try
        Return True
    End Function
    Public Shared Function Loadyinp() As Boolean
        ' Only when sound is enabled: stop any playback, then reopen both streams from the INI
        ' section "guanxian". A value of 默认 picks the bundled wav in the startup folder; any other
        ' value uses the path stored under the matching "h" key.
        If zhuti.issoundok = True Then
            endyinp()
            Try
                Dim guan = PeiZhi.GetINI("guanxian", "zhengchang", "")
                Dim guanh = PeiZhi.GetINI("guanxian", "zhengchangh", "")
                Dim cuowu = PeiZhi.GetINI("guanxian", "cuowu", "")
                Dim cuowuh = PeiZhi.GetINI("guanxian", "cuowuh", "")
                If guan = "默认" Then
                    Dim newStream = FMOD.FSOUND_Stream_Open(Application.StartupPath & "\guan.wav", FMOD.FSOUND_MODES.FSOUND_NORMAL, 0, 0)
                    FMOD.FSOUND_Stream_Close(zhuti.guanStream)
                    zhuti.guanStream = newStream
                Else
                    Try
                        ' If opening the custom file throws, the exception is swallowed and
                        ' guanStream keeps its earlier value. The error sound is still loaded
                        ' below.
                        Dim newStream = FMOD.FSOUND_Stream_Open(guanh, FMOD.FSOUND_MODES.FSOUND_NORMAL, 0, 0)
                        FMOD.FSOUND_Stream_Close(zhuti.guanStream)
                        zhuti.guanStream = newStream
                    Catch ex As Exception

                    End Try
                End If
                If cuowu = "默认" Then
                    Dim newStream = FMOD.FSOUND_Stream_Open(Application.StartupPath & "\cuowu.wav", FMOD.FSOUND_MODES.FSOUND_NORMAL, 0, 0)
                    FMOD.FSOUND_Stream_Close(zhuti.cuowuStream)
                    zhuti.cuowuStream = newStream
                Else
                    Try
                        Dim newStream = FMOD.FSOUND_Stream_Open(cuowuh, FMOD.FSOUND_MODES.FSOUND_NORMAL, 0, 0)
                        FMOD.FSOUND_Stream_Close(zhuti.cuowuStream)
                        zhuti.cuowuStream = newStream
                    Catch ex As Exception

                    End Try
                End If
                ' True means the settings were read without an exception, not that both streams
                ' opened.
                Return True
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function
    Public Shared Function Trueduang() As Boolean
        If zhuti.issoundok = True Then
            Try
                ' Passing -1 lets FMOD pick a free channel. The channel is kept so that endyinp
                ' can stop this playback later.
                zhuti.guanChannel = FMOD.FSOUND_Stream_Play(-1, zhuti.guanStream)
                Return True
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function
    Public Shared Function Errorduang() As Boolean
        If zhuti.issoundok = True Then
            Try
                ' Mirrors Trueduang for the error stream. It returns False when sound is disabled
                ' or the call throws.
                zhuti.cuowuChannel = FMOD.FSOUND_Stream_Play(-1, zhuti.cuowuStream)
                Return True
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function
End Class
