''' <summary>
''' The main window: the open contest log, its QSOs and temp recordings, the CW/voice macro
''' buttons and the menu that opens the other windows.
''' </summary>
Public Class Frm_main

    ''' <summary>
    ''' The macro buttons in the line order of tlacidla.ini, as Frm_btn.Zapisat_tlacidla_CW writes
    ''' them, and their F-key labels.
    ''' </summary>
    Private tlacidla() As Button
    Private f_popisy() As Label
    ''' <summary>
    ''' Set when the user picks or types a category, so that leaving ComboBox7 saves it.
    ''' </summary>
    Private zmena_kategorie As Boolean
    ''' <summary>
    ''' The Morse code of each character that can be keyed.
    ''' </summary>
    Private ReadOnly morse_kod As New Dictionary(Of Char, String) From {
        {"A"c, ".-"}, {"B"c, "-..."}, {"C"c, "-.-."}, {"D"c, "-.."}, {"E"c, "."}, {"F"c, "..-."},
        {"G"c, "--."}, {"H"c, "...."}, {"I"c, ".."}, {"J"c, ".---"}, {"K"c, "-.-"}, {"L"c, ".-.."},
        {"M"c, "--"}, {"N"c, "-."}, {"O"c, "---"}, {"P"c, ".--."}, {"Q"c, "--.-"}, {"R"c, ".-."},
        {"S"c, "..."}, {"T"c, "-"}, {"U"c, "..-"}, {"V"c, "...-"}, {"W"c, ".--"}, {"X"c, "-..-"},
        {"Y"c, "-.--"}, {"Z"c, "--.."}, {"0"c, "-----"}, {"1"c, ".----"}, {"2"c, "..---"},
        {"3"c, "...--"}, {"4"c, "....-"}, {"5"c, "....."}, {"6"c, "-...."}, {"7"c, "--..."},
        {"8"c, "---.."}, {"9"c, "----."}, {"/"c, "-..-."}, {"?"c, "..--.."}, {"."c, ".-.-.-"},
        {","c, "--..--"}, {"="c, "-...-"}}

    Private Sub Frm_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        pracovny_adresar = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar)
        tlacidla = {Button10, Button11, Button13, Button16, Button21, Button20, Button9, Button18, Button19, Button30, Button12, Button14}
        f_popisy = {Label57, Label58, Label59, Label60, Label63, Label64, Label65, Label66, Label67, Label68, Label61, Label62}

        ' The language file: a line per expression, its index and text separated by a tab.
        ReDim vyrazy(0)
        For Each riadok As String In File.ReadAllLines(pracovny_adresar & "\English.txt")
            Dim p() As String = riadok.Split(vbTab)
            If CInt(p(0)) >= vyrazy.Length Then ReDim Preserve vyrazy(CInt(p(0)))
            vyrazy(CInt(p(0))) = p(1)
        Next

        ' DXCC.txt: the prefixes separated by spaces, entity, continent, ITU zone, CQ zone, code.
        Dim entity As New List(Of DXCC)
        For Each riadok As String In File.ReadAllLines(pracovny_adresar & "\DXCC.txt")
            Dim p() As String = riadok.Split(vbTab)
            entity.Add(New DXCC With {.prefix = p(0).Split(" "c), .entity = p(1), .kontinent = p(2), .ITU = p(3), .CQ = p(4), .code = p(5)})
        Next
        zoznam_DXCC = entity.ToArray

        List_of_locators = Nothing
        If File.Exists(pracovny_adresar & "\lokatory.txt") Then
            For Each riadok As String In File.ReadAllLines(pracovny_adresar & "\lokatory.txt", Encoding.Default)
                Dim p() As String = riadok.Split(vbTab)
                Pridaj_stanicu(p(0), p(1), p(2), Date.ParseExact(p(3), "dd.MM.yyyy HH:mm:ss", CultureInfo.InvariantCulture))
            Next
        End If

        ' Line N of tlacidla.ini is the tag of button N; a blank line leaves it without one.
        If File.Exists(pracovny_adresar & "\tlacidla.ini") Then
            Dim riadky() As String = File.ReadAllLines(pracovny_adresar & "\tlacidla.ini", Encoding.Default)
            For i As Integer = 0 To Math.Min(riadky.Length, tlacidla.Length) - 1
                If riadky(i) <> "" Then tlacidla(i).Tag = riadky(i).Split(vbTab)
            Next
        End If
        Zobraz_tlacidla()

        SerialPort2.PortName = My.Settings.Port_CIV
        nazov_kontestu = TextBox1.Text
        Me.Text = vyrazy(83) & ": " & nazov_kontestu
        If File.Exists(My.Settings.Filename) Then
            Natiahni_subor(My.Settings.Filename)
            Natiahni_temp_file(pracovny_adresar & "\Contest_files\" & Replace(My.Settings.File, "cnt", "tmp"))
        End If

    End Sub

    Private Sub ZoznamToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoznamToolStripMenuItem.Click
        ' A new window each time, so that its Load lists the logs afresh.
        My.Forms.Frm_cnt = Nothing
        Frm_cnt.Show()
    End Sub

    Private Sub HistoriaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistoriaToolStripMenuItem.Click
        My.Forms.frm_hist = Nothing
        frm_hist.Show()
    End Sub

    Private Sub TestCIVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestCIVToolStripMenuItem.Click
        frm_tst.Show()
    End Sub

    ''' <summary>
    ''' Opens the button editor for the button whose F-label has the text of the menu entry.
    ''' </summary>
    Private Sub F_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F1ToolStripMenuItem.Click, F2ToolStripMenuItem.Click, F3ToolStripMenuItem.Click, F4ToolStripMenuItem.Click, F5ToolStripMenuItem.Click, F6ToolStripMenuItem.Click, F7ToolStripMenuItem.Click, F8ToolStripMenuItem.Click, F9ToolStripMenuItem.Click, F10ToolStripMenuItem.Click, F11ToolStripMenuItem.Click, F12ToolStripMenuItem.Click
        Dim f_klaves As String = sender.Text
        Vybrane_tlacidlo = tlacidla(Array.FindIndex(f_popisy, Function(popis) popis.Text = f_klaves))
        My.Forms.Frm_btn = Nothing
        Frm_btn.Show()
    End Sub

    ''' <summary>
    ''' Shows each macro button with its label for the current mode (Tag(0) in CW, Tag(2)
    ''' otherwise), only when that label is not empty, as Frm_btn.Udaj_CW does when it saves.
    ''' </summary>
    Private Sub Zobraz_tlacidla()
        For i As Integer = 0 To tlacidla.Length - 1
            Dim udaje() As String = tlacidla(i).Tag
            Dim popis As String = ""
            If Not IsNothing(udaje) Then
                If RadioButton4.Checked And udaje.Length > 1 Then popis = udaje(0)
                If Not RadioButton4.Checked And udaje.Length > 3 Then popis = udaje(2)
            End If
            tlacidla(i).Text = popis
            tlacidla(i).Visible = popis <> ""
            f_popisy(i).Visible = popis <> "" And My.Settings.Key_F1_F12
        Next
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If Not IsNothing(tlacidla) Then Zobraz_tlacidla()
    End Sub

    ''' <summary>
    ''' Creates the folder when missing and in it an empty log named by the time. With
    ''' nastavit_aktualny it becomes the open log. Returns its full path.
    ''' </summary>
    Public Function Vytvor_novy_subor(ByVal adresar As String, ByVal cas As Date, ByVal nastavit_aktualny As Boolean) As String
        If Not Directory.Exists(adresar) Then Directory.CreateDirectory(adresar)
        Dim meno As String = "cnt" & cas.ToString("yyyyMMddHHmmss") & ".txt"
        Dim cesta As String = Path.Combine(adresar, meno)
        Zapis_riadky(cesta, {"Date" & vbTab & "Time" & vbTab & "Freq" & vbTab & "Callsign" & vbTab & "RST sent" & vbTab & "Nr sent" & vbTab & "RST rcvd" & vbTab & "Nr rcvd" & vbTab & "Locator" & vbTab & "km" & vbTab & "Mode"})
        If nastavit_aktualny Then
            My.Settings.Filename = cesta
            My.Settings.File = meno
        End If
        Return cesta
    End Function

    ''' <summary>
    ''' Writes the contest name and category into the header of the open log, keeping its other
    ''' lines, and shows the name in the title.
    ''' </summary>
    Public Sub Vloz_udaje_kontestu()
        nazov_kontestu = TextBox1.Text
        Me.Text = vyrazy(83) & ": " & nazov_kontestu
        If Not File.Exists(My.Settings.Filename) Then Exit Sub
        Dim riadky As New List(Of String) From {"Contest name:" & vbTab & TextBox1.Text, "Category:" & vbTab & ComboBox7.Text}
        For Each riadok As String In File.ReadAllLines(My.Settings.Filename, Encoding.Default)
            Select Case riadok.Split(vbTab)(0)
                Case "Názov preteku:", "Contest name:", "Kategória:", "Category:"
                Case Else
                    riadky.Add(riadok)
            End Select
        Next
        Zapis_riadky(My.Settings.Filename, riadky)
    End Sub

    Private Sub ComboBox7_Zmena(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox7.TextUpdate, ComboBox7.SelectionChangeCommitted
        zmena_kategorie = True
    End Sub

    ''' <summary>
    ''' Leaving the name or the category after the user changed it saves both in the log.
    ''' </summary>
    Private Sub TextBox1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Leave, ComboBox7.Leave
        If TextBox1.Modified Or zmena_kategorie Then
            TextBox1.Modified = False
            zmena_kategorie = False
            Vloz_udaje_kontestu()
        End If
    End Sub

    ''' <summary>
    ''' Loads a log: its header into the name and category, its QSO rows into dennik_spojenia and
    ''' the list view, and each worked station into List_of_locators, which is then saved.
    ''' </summary>
    Public Sub Natiahni_subor(ByVal nazov_suboru As String)
        Dim spojenia As New List(Of List_of_contest)
        TextBox1.Text = "New contest"
        ComboBox7.Text = "SIMPLE"
        For Each riadok As String In File.ReadAllLines(nazov_suboru, Encoding.Default)
            Dim p() As String = riadok.Split(vbTab)
            If p.Length = 2 Then
                If p(0) = "Názov preteku:" Or p(0) = "Contest name:" Then TextBox1.Text = p(1)
                If p(0) = "Kategória:" Or p(0) = "Category:" Then ComboBox7.Text = p(1)
            ElseIf (p.Length = 10 Or p.Length = 11) AndAlso (p(0) <> "Date" Or p(1) <> "Time") Then
                Dim qso As New List_of_contest With {.Actual_Date = p(0), .Actual_Time = p(1), .Freq = p(2), .Callsign = p(3), .Me_RST = p(4), .Me_QSO_number = p(5), .You_RST = p(6), .You_QSO_number = p(7), .You_Locator = p(8), .Distance = Val(p(9))}
                If p.Length = 11 Then qso.mode = p(10)
                spojenia.Add(qso)
                Pridaj_stanicu(qso.Callsign, qso.You_Locator, qso.Freq, Date.ParseExact(p(0) & " " & p(1), "dd.MM.yyyy HH:mm", CultureInfo.InvariantCulture))
            End If
        Next

        dennik_spojenia.list_contest = Nothing
        If spojenia.Count > 0 Then
            dennik_spojenia.list_contest = spojenia.ToArray
            ComboBox6.Text = spojenia(0).Freq & If(IsNumeric(spojenia(0).Freq), " MHz", "")
        End If
        cislo_spojenia = spojenia.Count + 1
        Label72.Text = cislo_spojenia.ToString
        nazov_kontestu = TextBox1.Text
        Me.Text = vyrazy(83) & ": " & nazov_kontestu
        Natiahni_listview()
        Zapis_do_suboru_lokator()
    End Sub

    ''' <summary>
    ''' Adds a worked station to List_of_locators, or updates the entry of the same callsign.
    ''' </summary>
    Private Sub Pridaj_stanicu(ByVal znacka As String, ByVal lokator As String, ByVal frekvencia As String, ByVal cas As Date)
        Dim stanica As New List_saved_call(cas, lokator, znacka)
        stanica.Freq = frekvencia
        If IsNothing(List_of_locators) Then List_of_locators = {}
        Dim i As Integer = Array.FindIndex(List_of_locators, Function(s) s.Callsign = znacka)
        If i < 0 Then
            i = List_of_locators.Length
            ReDim Preserve List_of_locators(i)
        End If
        List_of_locators(i) = stanica
    End Sub

    ''' <summary>
    ''' Redraws ListView1 from dennik_spojenia.list_contest, a row per QSO.
    ''' </summary>
    Public Sub Natiahni_listview()
        ListView1.Items.Clear()
        If IsNothing(dennik_spojenia.list_contest) Then Exit Sub
        For Each q As List_of_contest In dennik_spojenia.list_contest
            ListView1.Items.Add(New ListViewItem({q.Actual_Date, q.Actual_Time, q.Freq, q.Callsign, q.Me_RST, q.Me_QSO_number, q.You_RST, q.You_QSO_number, q.You_Locator, q.Distance.ToString, q.mode}))
        Next
    End Sub

    ''' <summary>
    ''' Lists the voice recordings of a temp file in ListView3: rows of 8 tab-separated fields.
    ''' </summary>
    Public Sub Natiahni_temp_file(ByVal nazov_suboru As String)
        ListView3.Items.Clear()
        If Not File.Exists(nazov_suboru) Then Exit Sub
        For Each riadok As String In File.ReadAllLines(nazov_suboru, Encoding.Default)
            If riadok.Split(vbTab).Length = 8 Then ListView3.Items.Add(New ListViewItem(riadok.Split(vbTab)))
        Next
    End Sub

    ''' <summary>
    ''' Saves List_of_locators as the history file, a tab-separated line per station.
    ''' </summary>
    Public Sub Zapis_do_suboru_lokator()
        Dim riadky As New List(Of String)
        If Not IsNothing(List_of_locators) Then
            For Each s As List_saved_call In List_of_locators
                riadky.Add(s.Callsign & vbTab & s.You_Locator & vbTab & s.Freq & vbTab & Vypis_datum_cas(s.cas_prijatia, True))
            Next
        End If
        Zapis_riadky(pracovny_adresar & "\lokatory.txt", riadky)
    End Sub

    ''' <summary>
    ''' Writes text lines in the encoding that LineInput reads, without a byte order mark.
    ''' </summary>
    Private Sub Zapis_riadky(ByVal cesta As String, ByVal riadky As IEnumerable(Of String))
        File.WriteAllBytes(cesta, Encoding.Default.GetBytes(String.Concat(riadky.Select(Function(r) r & vbCrLf))))
    End Sub

    Public Sub Vymazat_mapu()
        ukazat_grafiku = Nothing
        Tooltipbox_linka = Nothing
    End Sub

    ''' <summary>
    ''' Deletes the recording of a QSO, named like the temp recordings with the callsign in place
    ''' of "temp".
    ''' </summary>
    Public Sub Vymazat_zukovy_subor(ByVal znacka As String, ByVal datum As String, ByVal cas As String)
        Dim adresar As String = pracovny_adresar & "\Voice_files\" & Mid(datum, 9, 2) & Mid(datum, 4, 2) & Mid(datum, 1, 2)
        Dim subor As String = adresar & "\" & Replace(znacka, "/", "_") & Mid(datum, 7, 4) & Mid(datum, 4, 2) & Mid(datum, 1, 2) & Replace(cas, ":", "") & ".wav"
        If File.Exists(subor) Then File.Delete(subor)
    End Sub

    ''' <summary>
    ''' The DXCC entity of a callsign by its longest matching prefix: {prefix, entity, continent,
    ''' ITU zone, CQ zone, code}, six empty strings when none matches.
    ''' </summary>
    Public Function Najst_DXCC(ByVal znacka As String) As String()
        Dim najdene() As String = {"", "", "", "", "", ""}
        For Each d As DXCC In zoznam_DXCC
            For Each prefix As String In d.prefix
                If znacka.ToUpper.StartsWith(prefix) And prefix.Length > najdene(0).Length Then
                    najdene = {prefix, d.entity, d.kontinent, d.ITU, d.CQ, d.code}
                End If
            Next
        Next
        Return najdene
    End Function

    Public Function Vypis_datum_cas(ByVal cas As Date, ByVal so_sekundami As Boolean) As String
        Return cas.ToString(If(so_sekundami, "dd.MM.yyyy HH:mm:ss", "dd.MM.yyyy HH:mm"), CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Moves the progress bar of a clip that plays: the clips have 11025 bytes a second. At the
    ''' end, or when STOP clears spusti_progresbar, the bar is hidden and reset.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If spusti_progresbar Then pocitadlo += 11025 * Timer1.Interval / 1000
        If spusti_progresbar And pocitadlo < dlzka_suboru_prehravanie Then
            ProgressBar1.Value = CInt(100 * pocitadlo / dlzka_suboru_prehravanie)
        ElseIf ProgressBar1.Visible Then
            spusti_progresbar = False
            ProgressBar1.Visible = False
            ProgressBar1.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' True when the port is open; a closed port is opened first. False when it can't be opened.
    ''' </summary>
    Public Function Is_open_port(ByVal port As IO.Ports.SerialPort) As Boolean
        If Not port.IsOpen Then
            Try
                port.Open()
            Catch ex As Exception
                Return False
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sends the hex pairs as bytes to the transceiver over CI-V.
    ''' </summary>
    Public Sub Poslat_data_TCVR_CI_V(ByVal hexa As String)
        If Is_open_port(SerialPort2) Then
            Dim data() As Byte = Array.ConvertAll(Prevod_chr(hexa).ToCharArray, Function(znak) CByte(AscW(znak)))
            SerialPort2.Write(data, 0, data.Length)
        End If
    End Sub

    ''' <summary>
    ''' Keys texty(1) as Morse code at the speed in words a minute (PARIS: a dot lasts 1200 / speed
    ''' ms), writes the tone as an 8-bit mono WAV at 11025 Hz and plays it in the background with
    ''' the progress bar. texty(0) names what is sent.
    ''' </summary>
    Public Sub Spusti_morse_kod(ByVal texty() As String, ByVal rychlost As Integer)
        Dim bodka As Integer = 11025 * 1200 \ (rychlost * 1000)
        Dim data As New List(Of Byte)
        Dim medzera As Integer = 0

        For Each znak As Char In texty(1).ToUpper
            If znak = " "c Then
                If data.Count > 0 Then medzera = 7
            ElseIf morse_kod.ContainsKey(znak) Then
                If data.Count > 0 Then Pridaj_ton(data, Math.Max(medzera, 3) * bodka, False)
                medzera = 0
                For i As Integer = 0 To morse_kod(znak).Length - 1
                    If i > 0 Then Pridaj_ton(data, bodka, False)
                    Pridaj_ton(data, If(morse_kod(znak)(i) = "-"c, 3, 1) * bodka, True)
                Next
            End If
        Next

        Dim velkost_suboru(), velkost_dat() As Byte
        hexaCounter(data.Count + 36, velkost_suboru)
        hexaCounter(data.Count, velkost_dat)
        Dim wav As New List(Of Byte)(Encoding.ASCII.GetBytes("RIFF"))
        wav.AddRange(velkost_suboru)
        wav.AddRange(Encoding.ASCII.GetBytes("WAVEfmt "))
        wav.AddRange(New Byte() {16, 0, 0, 0, 1, 0, 1, 0, &H11, &H2B, 0, 0, &H11, &H2B, 0, 0, 1, 0, 8, 0})
        wav.AddRange(Encoding.ASCII.GetBytes("data"))
        wav.AddRange(velkost_dat)
        wav.AddRange(data)

        Dim subor As String = pracovny_adresar & "\morse.wav"
        File.WriteAllBytes(subor, wav.ToArray)
        nazov_spusteneho_audia = texty(0)
        spusti_progresbar = True
        dlzka_suboru_prehravanie = wav.Count
        pocitadlo = 0
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
        My.Computer.Audio.Play(subor, AudioPlayMode.Background)
    End Sub

    ''' <summary>
    ''' Adds samples of a 700 Hz tone, or of silence.
    ''' </summary>
    Private Sub Pridaj_ton(ByVal data As List(Of Byte), ByVal pocet As Integer, ByVal ton As Boolean)
        For n As Integer = 0 To pocet - 1
            data.Add(If(ton, CByte(128 + 100 * Math.Sin(2 * Math.PI * 700 * n / 11025)), CByte(128)))
        Next
    End Sub

End Class
