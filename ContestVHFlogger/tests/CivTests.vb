''' <summary>
''' The CI-V test window (frm_tst) that the main window's menu opens, with the transceiver's
''' stand-in (stubs/rig.sh) on Port_CIV.
''' </summary>
Public Class CivTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temp path. The constructor waits until rig.sh creates this
    ''' path with .rig appended.
    ''' </summary>
    Private ReadOnly port As String = Path.Combine(Path.GetTempPath, "contestvhf-civ-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly rig As Process
    ''' <summary>
    ''' Filled from the process's output event and drained by Prijate, so a test can wait for a line
    ''' with a timeout.
    ''' </summary>
    Private ReadOnly vypis_rigu As New Concurrent.BlockingCollection(Of String)

    Public Sub New()
        Vycistit()
        ' stdout is redirected so that each line rig.sh prints ends up in vypis_rigu.
        rig = Process.Start(New ProcessStartInfo("sh", Path.Combine(adresar, "rig.sh") & " " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler rig.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then vypis_rigu.Add(e.Data)
        rig.BeginOutputReadLine()
        ' Waits at most ten seconds for the .rig file, then carries on whether or not it appeared.
        Dim koniec As Date = Now.AddSeconds(10)
        While Not File.Exists(port & ".rig") And Now < koniec
            Threading.Thread.Sleep(50)
        End While
        ' Port_CIV is set only after the wait, so it points at the path rig.sh was given.
        Nastavenia.Port_CIV = port
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting a My.Forms form to Nothing disposes that default instance. The rig is then
        ' killed by its process id, and the call waits for kill to exit.
        Contest_VHF_logger.My.MyProject.Forms.Frm_main = Nothing
        Process.Start("kill", rig.Id.ToString).WaitForExit()
    End Sub

    ''' <summary>
    ''' What the rig printed next, or Nothing when nothing arrives within the time.
    ''' </summary>
    Private Function Prijate(Optional ByVal milisekundy As Integer = 3000) As String
        Dim riadok As String = Nothing
        ' When the timeout passes, riadok stays Nothing, which tests use to show that nothing was
        ' sent.
        vypis_rigu.TryTake(riadok, milisekundy)
        Return riadok
    End Function

    Private Function Test_CIV(ByVal okno As Frm_main) As frm_tst
        okno.TestCIVToolStripMenuItem.PerformClick()
        Return Contest_VHF_logger.My.MyProject.Forms.frm_tst
    End Function

    <Fact>
    Public Sub Hex_data_reaches_the_rig_and_the_monitor()
        Dim tst As frm_tst = Test_CIV(Spustit())
        tst.CheckBox9.Checked = True
        ' With CheckBox9 on, Stlacit returns the key character after the box has handled it: G
        ' comes back as character 3, and a lowercase hex digit comes back uppercased.
        Assert.Equal(ChrW(3), Stlacit(tst.TextBox23, "G"c))
        Assert.Equal("A"c, Stlacit(tst.TextBox23, "a"c))
        tst.TextBox23.Text = "FEFE00560C0101FD"
        Stlacit(tst.TextBox23, ChrW(13))
        ' The rig prints received bytes as space-separated hex pairs, while TextBox19 prefixes TX:
        ' and ends with a newline.
        Assert.Equal("FE FE 00 56 0C 01 01 FD", Prijate())
        Assert.Equal("TX: FE FE 00 56 0C 01 01 FD" & vbNewLine, tst.TextBox19.Text)

        ' Empty and odd-length input both give the same message, and the single check after the
        ' loop shows neither reached the rig.
        For Each chybne As String In {"", "FEF"}
            tst.TextBox23.Text = chybne
            Odpovedat()
            Stlacit(tst.TextBox23, ChrW(13))
            Assert.Equal({"Zadajte kompletné údaje pre hexa dáta !"}, spravy)
        Next
        Assert.Null(Prijate(500))
        tst.Button4.PerformClick()
        Assert.Equal("", tst.TextBox19.Text)
    End Sub

    <Fact>
    Public Sub On_and_off_send_their_frames()
        Dim tst As frm_tst = Test_CIV(Spustit())
        tst.Button1.PerformClick()
        ' The On and Off frames differ only in the sixth byte, 01 versus 00.
        Assert.Equal("FE FE 00 56 0C 01 01 FD", Prijate())
        tst.Button2.PerformClick()
        Assert.Equal("FE FE 00 56 0C 00 01 FD", Prijate())
    End Sub

    <Fact>
    Public Sub Cw_text_is_played_as_morse_at_the_paris_speed()
        Nastavenia.Paris_speed = 20
        Dim okno As Frm_main = Spustit()
        Dim tst As frm_tst = Test_CIV(okno)
        tst.TextBox22.Text = "paris"
        Stlacit(tst.TextBox22, ChrW(13))
        Assert.Equal("", tst.TextBox22.Text)
        Assert.Equal("TEST", nazov_spusteneho_audia)
        Assert.True(okno.ProgressBar1.Visible)
        ' PARIS is 43 dots; a dot lasts 1200 / 20 ms, 661 samples at 11025 Hz.
        Dim wav() As Byte = File.ReadAllBytes(Path.Combine(adresar, "morse.wav"))
        ' A dot lasts 1200 / 20 = 60 ms, and 0.06 × 11025 = 661.5, which is taken as 661 samples.
        ' So 44 + 43 × 661 = 28467 bytes.
        Assert.Equal(44 + 43 * 661, wav.Length)
        ' Offset 4 holds the data size plus 36, offset 24 the sample rate, and offset 40 the data
        ' size.
        Assert.Equal({43 * 661 + 36, 11025, 43 * 661}, {BitConverter.ToInt32(wav, 4), BitConverter.ToInt32(wav, 24), BitConverter.ToInt32(wav, 40)})
    End Sub

    <Fact>
    Public Sub Morse_spaces_words_and_leaves_out_characters_without_a_code()
        Nastavenia.Paris_speed = 20
        Dim okno As Frm_main = Spustit()
        ' "E E" is one dot, a seven-unit word gap and one dot, giving 9 units. In "E#E", # has no
        ' code, so only two dots and a three-unit letter gap remain, giving 5.
        okno.Spusti_morse_kod({"TEST", "E E"}, 20)
        Assert.Equal(9 * 661, dlzka_suboru_prehravanie - 44)
        okno.Spusti_morse_kod({"TEST", "E#E"}, 20)
        Assert.Equal(5 * 661, dlzka_suboru_prehravanie - 44)
    End Sub

    <Fact>
    Public Sub Nothing_is_sent_when_the_port_cannot_be_opened()
        ' Nothing exists at this path, so neither the hex frame nor Button1's frame reaches the
        ' rig or the monitor.
        Nastavenia.Port_CIV = port & ".missing"
        Dim tst As frm_tst = Test_CIV(Spustit())
        tst.CheckBox9.Checked = True
        tst.TextBox23.Text = "FEFE00560C0101FD"
        Stlacit(tst.TextBox23, ChrW(13))
        tst.Button1.PerformClick()
        Assert.Equal("", tst.TextBox19.Text)
        Assert.Null(Prijate(500))
    End Sub

    <Fact>
    Public Sub Hex_pairs_become_bytes()
        ' Each hex pair becomes one character with that code: FE gives 254, 00 gives 0 and 1F
        ' gives 31.
        Assert.Equal(ChrW(254) & ChrW(0) & ChrW(&H1F), Prevod_chr("FE001F"))
    End Sub

End Class
