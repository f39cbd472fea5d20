''' <summary>
''' Each test plays a sound through Sound and then compares the bytes of played.wav against the
''' expected WAV file or the input bytes.
''' </summary>
Public Class SoundTests
    ''' <summary>
    ''' Codes 4 and 9 both expect game_not_found.wav.
    ''' </summary>
    <Theory>
    <InlineData(0, "wrong_version.wav")>
    <InlineData(1, "activate.wav")>
    <InlineData(2, "deactivate.wav")>
    <InlineData(3, "trainer_activated.wav")>
    <InlineData(4, "game_not_found.wav")>
    <InlineData(9, "game_not_found.wav")>
    Public Sub PlaySoundPlaysTheCueOfTheCode(code As Integer, wav As String)
        Sound.PlaySound(code)
        Assert.Equal(File.ReadAllBytes(wav), File.ReadAllBytes("played.wav"))
    End Sub

    <Fact>
    Public Sub PlayWavPlaysTheGivenBytes()
        ' Deleting first means the assertion can only pass on a file written by this call.
        File.Delete("played.wav")
        Dim wav = File.ReadAllBytes("deactivate.wav")
        Sound.PlayWav(wav)
        Assert.Equal(wav, File.ReadAllBytes("played.wav"))
    End Sub
End Class
