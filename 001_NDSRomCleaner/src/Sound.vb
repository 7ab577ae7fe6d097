''' <summary>
''' Plays the WAV files named by Sound1Media and Sound2Media. Form1 checks that the file exists
''' before the call.
''' </summary>
Module Sound
    Public Sub PlayWaveSystem(ByVal archivo As String)
        Dim reproductor As New System.Media.SoundPlayer(archivo)
        reproductor.Play()
    End Sub
End Module
