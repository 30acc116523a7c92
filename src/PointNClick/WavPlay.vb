''' <summary>
''' Plays the suite's sounds (PointNClick's feedback, PNCBreakTimer's alarm) with SoundPlayer.
''' </summary>
Module WavPlay
    Private Player As System.Media.SoundPlayer

    ''' <summary>
    ''' Plays the file once, or over and over when Repeat is set. False, and nothing played, when the
    ''' file is missing or cannot be played.
    ''' </summary>
    Public Function WavePlay(ByVal FileName As String, ByVal Repeat As Boolean) As Boolean
        If Not System.IO.File.Exists(FileName) Then Return False
        Try
            WaveStop()
            Player = New System.Media.SoundPlayer(FileName)
            If Repeat Then
                Player.PlayLooping()
            Else
                Player.Play()
            End If
            Return True
        Catch
            Return False
        End Try
    End Function

    Public Sub WaveStop()
        If Player Is Nothing Then Exit Sub
        Player.Stop()
        Player.Dispose()
        Player = Nothing
    End Sub
End Module
