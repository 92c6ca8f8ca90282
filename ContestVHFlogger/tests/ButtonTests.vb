''' <summary>
''' The CW/voice macro buttons: the button editor (Frm_btn) that the main window's F-key menu
''' opens, and tlacidla.ini.
''' </summary>
Public Class ButtonTests

    ''' <summary>
    ''' tlacidla.ini lives in adresar and holds one tab-separated line per F-key, and the tests
    ''' check fields by line index and position.
    ''' </summary>
    Private ReadOnly ini As String = Path.Combine(adresar, "tlacidla.ini")

    Public Sub New()
        ' xUnit builds a new instance for each Fact, so every test starts from whatever Vycistit
        ' leaves behind.
        Vycistit()
    End Sub

    ''' <summary>
    ''' Clicks the F-key item on the main window's menu, then returns the default Frm_btn from
    ''' My.Forms so the test can drive its controls directly.
    ''' </summary>
    Private Function Editor(ByVal f_klaves As ToolStripMenuItem) As Frm_btn
        f_klaves.PerformClick()
        Return Contest_VHF_logger.My.MyProject.Forms.Frm_btn
    End Function

    ''' <summary>
    ''' Each | in a row becomes a tab, and an empty row becomes an empty line. For example, "CQ|CQ
    ''' &lt;MYCALL&gt;" becomes the fields CQ and CQ &lt;MYCALL&gt;.
    ''' </summary>
    Private Sub Zapisat_ini(ByVal ParamArray riadky() As String)
        File.WriteAllLines(ini, riadky.Select(Function(r) r.Replace("|", vbTab)))
    End Sub

    <Fact>
    Public Sub Cw_macro_is_saved_and_shown_on_its_button()
        Dim okno As Frm_main = Spustit()
        ' With RadioButton4 checked, the buttons show the first field of each line; unchecked,
        ' they show the third field, as the start-up test shows.
        okno.RadioButton4.Checked = True
        Dim btn As Frm_btn = Editor(okno.F1ToolStripMenuItem)
        Assert.Same(okno.Button10, Vybrane_tlacidlo)
        btn.TextBox2.Text = "CQ"
        btn.Button6.PerformClick()
        btn.CheckBox1.Checked = True
        btn.Button7.PerformClick()
        btn.Button9.PerformClick()
        btn.Button10.PerformClick()
        btn.Button11.PerformClick()
        ' The five tags come out in click order, so each insert button appends to the end of
        ' TextBox1.
        Assert.Equal("<RST><NBs><MYCALL><LOC><CALL>", btn.TextBox1.Text)
        Odpovedat(DialogResult.OK)
        btn.Button1.PerformClick()
        Assert.Equal({vyrazy(150)}, spravy)
        Assert.Equal("CQ", okno.Button10.Text)
        Assert.True(okno.Button10.Visible And okno.Label57.Visible)
        Assert.StartsWith("CQ" & vbTab & "<RST><NBs><MYCALL><LOC><CALL>" & vbTab, File.ReadAllLines(ini)(0))

        ' Reopening the editor reloads both fields from the saved line.
        btn = Editor(okno.F1ToolStripMenuItem)
        Assert.Equal({"CQ", "<RST><NBs><MYCALL><LOC><CALL>"}, {btn.TextBox2.Text, btn.TextBox1.Text})
        btn.Button2.PerformClick()
        Assert.Equal("", btn.TextBox1.Text)
        ' Saving with an empty name hides Button10 and Label57 and shows a different message from
        ' the first save.
        btn.TextBox2.Text = ""
        Odpovedat(DialogResult.OK)
        btn.Button1.PerformClick()
        Assert.Equal({vyrazy(152)}, spravy)
        Assert.False(okno.Button10.Visible Or okno.Label57.Visible)
    End Sub

    <Fact>
    Public Sub Voice_macro_plays_and_inserts_a_clip_and_keeps_the_cw_fields()
        Zapisat_ini("", "CQ|CQ <MYCALL>")
        Dim zvuky As String = Path.Combine(adresar, "Sound_files")
        Directory.CreateDirectory(zvuky)
        ' A second of silence, 8-bit mono at 11025 Hz.
        Dim klip() As Byte = Wav(Enumerable.Repeat(CByte(128), 11025).ToArray)
        ' notes.wav is written too, but only the two MSG names reach ComboBox1, without their
        ' extension.
        For Each meno As String In {"MSG1.wav", "MSG2.wav", "notes.wav"}
            File.WriteAllBytes(Path.Combine(zvuky, meno), klip)
        Next
        Dim okno As Frm_main = Spustit()
        Dim btn As Frm_btn = Editor(okno.F2ToolStripMenuItem)
        Assert.Equal({"MSG1", "MSG2"}, btn.ComboBox1.Items.Cast(Of String).OrderBy(Function(m) m))
        btn.ComboBox1.SelectedItem = "MSG1"

        ' The raw file is deleted first, so its presence afterwards shows that this play wrote it.
        File.Delete("/tmp/contestvhf-sound.raw")
        btn.Button3.PerformClick()
        Assert.True(okno.ProgressBar1.Visible)
        ' The recorded length is the whole WAV byte count, header included.
        Assert.Equal(klip.Length, dlzka_suboru_prehravanie)
        Dim najviac As Integer = 0
        ' Polls for up to four seconds with DoEvents so the bar can advance. The one-second clip
        ' must push it to between 50 and 100 before it hides.
        Dim koniec As Date = Now.AddSeconds(4)
        While okno.ProgressBar1.Visible And Now < koniec
            najviac = Math.Max(najviac, okno.ProgressBar1.Value)
            Application.DoEvents()
        End While
        Assert.InRange(najviac, 50, 100)
        Assert.False(okno.ProgressBar1.Visible Or spusti_progresbar)
        Assert.True(File.Exists("/tmp/contestvhf-sound.raw"))
        ' After a second play, Button4 must leave the bar hidden and spusti_progresbar False at
        ' once.
        btn.Button3.PerformClick()
        btn.Button4.PerformClick()
        Assert.False(okno.ProgressBar1.Visible Or spusti_progresbar)

        Odpovedat(DialogResult.OK)
        btn.Button5.PerformClick()
        Assert.Equal("MSG1", btn.TextBox1.Text)
        btn.TextBox2.Text = "Voice CQ"
        Odpovedat(DialogResult.OK)
        btn.Button1.PerformClick()
        Assert.Equal({vyrazy(151)}, spravy)
        Assert.Equal({"CQ", "CQ <MYCALL>", "Voice CQ", "MSG1"}, File.ReadAllLines(ini)(1).Split(vbTab).Take(4))
        Assert.Equal("Voice CQ", okno.Button11.Text)
        Assert.True(okno.Button11.Visible)
    End Sub

    <Fact>
    Public Sub Saved_buttons_come_back_at_start_for_the_checked_mode()
        Zapisat_ini("CQ|cq <MYCALL>|Voice CQ|MSG1|False|False", "", "", "", "TEST|test")
        Dim okno As Frm_main = Spustit()
        Assert.Equal("Voice CQ", okno.Button10.Text)
        Assert.True(okno.Button10.Visible And okno.Label57.Visible)
        Assert.False(okno.Button21.Visible Or okno.Button11.Visible)

        okno.RadioButton4.Checked = True
        Assert.Equal({"CQ", "TEST"}, {okno.Button10.Text, okno.Button21.Text})
        Assert.True(okno.Button21.Visible And okno.Label63.Visible)
        Assert.False(okno.Button11.Visible)
    End Sub

    <Fact>
    Public Sub Four_field_tags_show_the_voice_label_and_f_labels_follow_the_setting()
        ' With Key_F1_F12 off, Label57 stays hidden even though the four-field line makes Button10
        ' visible.
        Nastavenia.Key_F1_F12 = False
        Zapisat_ini("CW|cw text|SSB|MSG2")
        Dim okno As Frm_main = Spustit()
        Assert.Equal("SSB", okno.Button10.Text)
        Assert.True(okno.Button10.Visible)
        Assert.False(okno.Label57.Visible)
    End Sub

    <Fact>
    Public Sub Each_f_key_edits_its_own_line_of_tlacidla_ini()
        Dim okno As Frm_main = Spustit()
        okno.RadioButton4.Checked = True
        For Each f_klaves As ToolStripMenuItem In {okno.F5ToolStripMenuItem, okno.F7ToolStripMenuItem, okno.F12ToolStripMenuItem}
            Dim btn As Frm_btn = Editor(f_klaves)
            btn.TextBox2.Text = f_klaves.Text
            btn.TextBox1.Text = "TEST"
            Odpovedat(DialogResult.OK)
            btn.Button1.PerformClick()
        Next
        Assert.Equal({"", "", "", "", "F7", "", "", "", "", "F12", "F5", ""}, File.ReadAllLines(ini).Select(Function(r) r.Split(vbTab)(0)))
        ' F5, F7 and F12 show on Button12, Button21 and Button30.
        Assert.Equal({"F5", "F7", "F12"}, {okno.Button12.Text, okno.Button21.Text, okno.Button30.Text})
    End Sub

End Class
