Module Example
    ' A number plays that cue sound; anything else is the path of a WAV file to play.
    Sub Main(ByVal args() As String)
        Dim code As Integer
        If Integer.TryParse(args(0), code) Then
            Sound.PlaySound(code)
        Else
            Sound.PlayWav(File.ReadAllBytes(args(0)))
        End If
    End Sub
End Module
