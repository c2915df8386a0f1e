''' <summary>
''' Plays the notification sound. Play returns at once and the sound plays in the background.
''' </summary>
Public Class Sound

    ''' <summary>
    ''' Plays the built-in Twinkles wave.
    ''' </summary>
    Public Shared Sub PlayDefaultWaveResource()
        Dim Player As New System.Media.SoundPlayer(My.Resources.Twinkles)
        Player.Play()
    End Sub

    ''' <summary>
    ''' Plays the WAV file at FilePath.
    ''' </summary>
    Public Shared Sub PlayWaveFile(ByVal FilePath As String)
        Dim Player As New System.Media.SoundPlayer(FilePath)
        ' Loading first makes a missing file throw here, to the caller, as Play does on Windows;
        ' Mono's Play would otherwise load it on a pool thread, where the error ends the process.
        Player.Load()
        Player.Play()
    End Sub

End Class
