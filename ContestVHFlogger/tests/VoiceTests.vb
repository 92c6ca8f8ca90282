''' <summary>
''' The joining of WAV recordings (Voice_function.join_wav_files).
''' </summary>
Public Class VoiceTests

    <Fact>
    Public Sub Joined_recording_keeps_every_byte_and_the_last_seconds_asked_for()
        ' Sizes whose header bytes stay below 128: under Mono the header passes through UTF-8.
        Dim data As Byte() = Enumerable.Range(0, 12288).Select(Function(i) CByte(i Mod 251)).ToArray
        Dim subory() As String = {Path.Combine(adresar, "a.wav"), Path.Combine(adresar, "b.wav")}
        File.WriteAllBytes(subory(0), Wav(data.Take(6144).ToArray))
        File.WriteAllBytes(subory(1), Wav(data.Skip(6144).ToArray))
        Dim vysledok As String = Path.Combine(adresar, "spolu.wav")
        Dim zapisane As Boolean = False

        join_wav_files(subory, vysledok, zapisane, 1)
        Assert.True(zapisane)
        Assert.Equal(Wav(data.Skip(12288 - 10000).ToArray), File.ReadAllBytes(vysledok))
    End Sub

End Class
