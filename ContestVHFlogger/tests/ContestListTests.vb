''' <summary>
''' The contest logs: the main window's start and the contest list (Frm_cnt) that its menu opens.
''' </summary>
Public Class ContestListTests

    ''' <summary>
    ''' Full path of the log written in the constructor; the tests compare Nastavenia.Filename with
    ''' it.
    ''' </summary>
    Private ReadOnly log As String

    Public Sub New()
        Vycistit()
        ' The main log holds two QSOs. The tmp file with the same timestamp suffix adds a third
        ' row, which Ukazuje_log expects in ListView3.
        log = Zapisat_log("cnt20260606140000.txt", "June VHF", Qso("06.06.2026", "14:05", "OK1ABC", "JN79AA"), Qso("06.06.2026", "14:20", "DL1XYZ", "JO50AB"))
        File.WriteAllText(adresar_logov & "\tmp20260606140000.txt", "06.06.2026" & vbTab & "14:10" & vbTab & "144" & vbTab & "OK1ABC" & vbTab & "a" & vbTab & "b" & vbTab & "c" & vbTab & "d" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Setting ComboBox1's text to a year refills ListView1 with that year's logs, as the year
    ''' switch in the list test shows.
    ''' </summary>
    Private Function Otvorit_zoznam(ByVal okno As Frm_main, ByVal rok As String) As Frm_cnt
        okno.ZoznamToolStripMenuItem.PerformClick()
        Dim zoznam As Frm_cnt = Contest_VHF_logger.My.MyProject.Forms.Frm_cnt
        zoznam.ComboBox1.Text = rok
        Return zoznam
    End Function

    ''' <summary>
    ''' Label72 is one more than the QSO count: 3 here for two QSOs, 1 for an empty log and 4 for
    ''' three rows. ListView3 shows only the tmp file's row.
    ''' </summary>
    Private Sub Ukazuje_log(ByVal okno As Frm_main)
        Assert.Equal("VHF contest: June VHF", okno.Text)
        Assert.Equal("SIMPLE", okno.ComboBox7.Text)
        Assert.Equal("144 MHz", okno.ComboBox6.Text)
        Assert.Equal({"OK1ABC", "DL1XYZ"}, okno.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(3).Text))
        Assert.Equal("3", okno.Label72.Text)
        Assert.Equal("14:10", okno.ListView3.Items.Cast(Of ListViewItem).Single.SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub Start_brings_back_the_open_log()
        ' Otvoreny_log marks the log as open before start-up, so Spustit loads it into the window.
        Otvoreny_log(log)
        Ukazuje_log(Spustit())
    End Sub

    <Fact>
    Public Sub List_shows_the_logs_of_the_chosen_year_and_marks_the_open_one()
        ' An older log is made the open one, so the list must colour it Aqua and select it.
        Dim starsi As String = Zapisat_log("cnt20250510080000.txt", "May 2025", Qso("10.05.2025", "08:00", "OK2A", "JN89AA"))
        Otvoreny_log(starsi)
        Dim zoznam As Frm_cnt = Otvorit_zoznam(Spustit(), "2025")

        ' The years offered come from the log files present, one of each here.
        Assert.Equal({"2025", "2026"}, zoznam.ComboBox1.Items.Cast(Of String).OrderBy(Function(r) r))
        Dim riadok As ListViewItem = zoznam.ListView1.Items.Cast(Of ListViewItem).Single
        ' Columns are name, first date, last date, band and callsign. With a single QSO, both
        ' dates are the same.
        Assert.Equal({"May 2025", "10.05.2025", "10.05.2025", "144 MHz", "OM3XYZ"}, riadok.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        Assert.Equal(Drawing.Color.Aqua, riadok.BackColor)
        Assert.True(riadok.Selected)

        zoznam.ComboBox1.Text = "2026"
        Assert.Equal("June VHF", zoznam.ListView1.Items.Cast(Of ListViewItem).Single.Text)
    End Sub

    <Fact>
    Public Sub Add_and_double_click_open_the_log()
        Dim okno As Frm_main = Spustit()
        Dim zoznam As Frm_cnt = Otvorit_zoznam(okno, "2026")
        ' With nothing selected, Add only shows a message and loads nothing.
        zoznam.ListView1.SelectedItems.Clear()
        Odpovedat()
        zoznam.Button1.PerformClick()
        Assert.Equal({vyrazy(131)}, spravy)

        zoznam.ListView1.Items(0).Selected = True
        Odpovedat(DialogResult.OK)
        zoznam.Button1.PerformClick()
        Assert.Equal({vyrazy(126)}, spravy)
        ' Add stores both the full path and the bare file name in Nastavenia.
        Assert.Equal(log, Nastavenia.Filename)
        Assert.Equal("cnt20260606140000.txt", Nastavenia.File)
        Ukazuje_log(okno)

        Dim druhy As String = Zapisat_log("cnt20260701090000.txt", "July VHF", Qso("01.07.2026", "09:00", "OK2A", "JN89AA"))
        zoznam = Otvorit_zoznam(okno, "2026")
        zoznam.ListView1.Items(1).Selected = True
        Odpovedat(DialogResult.OK)
        ' The double-click handler is not public, so reflection calls it with ListView1 as sender.
        zoznam.GetType.GetMethod("ListView1_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(zoznam, {zoznam.ListView1, EventArgs.Empty})
        Assert.Equal("VHF contest: July VHF", okno.Text)
        Assert.Equal("cnt20260701090000.txt", Nastavenia.File)
        ' The second log has no tmp file, so switching to it empties ListView3.
        Assert.Empty(okno.ListView3.Items)
    End Sub

    <Fact>
    Public Sub New_starts_a_new_open_log()
        Otvoreny_log(log)
        Dim okno As Frm_main = Spustit()
        ' lokatory.txt is removed so the last assertion shows that New writes it again with two
        ' lines.
        File.Delete(adresar & "\lokatory.txt")
        ' New raises two prompts; the second message joins two texts with a newline.
        Odpovedat(DialogResult.OK, DialogResult.OK)
        Otvorit_zoznam(okno, "2026").Button6.PerformClick()

        Assert.Equal({vyrazy(128), vyrazy(129) & vbNewLine & vyrazy(130)}, spravy)
        Assert.NotEqual(log, Nastavenia.Filename)
        ' The new log is created in adresar_logov, and its header starts with the name New contest
        ' and the category SIMPLE.
        Assert.Equal(Path.Combine(adresar_logov, Nastavenia.File), Nastavenia.Filename)
        Assert.Equal({"Contest name:" & vbTab & "New contest", "Category:" & vbTab & "SIMPLE"}, File.ReadAllLines(Nastavenia.Filename).Take(2))
        Assert.Equal("VHF contest: New contest", okno.Text)
        Assert.Equal("1", okno.Label72.Text)
        Assert.Empty(okno.ListView1.Items)
        Assert.Empty(okno.ListView3.Items)
        Assert.Equal(2, File.ReadAllLines(adresar & "\lokatory.txt").Length)
    End Sub

    <Fact>
    Public Sub Del_deletes_the_log_its_recordings_and_temp_file()
        ' The day's recordings sit in a folder named yymmdd from the log's timestamp. File names
        ' carry a callsign or temp, followed by yyyyMMddHHmm.
        Dim hlasy As String = Path.Combine(adresar, "Voice_files", "260606")
        Directory.CreateDirectory(hlasy)
        Dim nahravky() As String = {Path.Combine(hlasy, "OK1ABC202606061405.wav"), Path.Combine(hlasy, "temp202606061410.wav")}
        For Each nahravka As String In nahravky
            File.WriteAllText(nahravka, "RIFF")
        Next
        Otvoreny_log(log)
        Dim zoznam As Frm_cnt = Otvorit_zoznam(Spustit(), "2026")
        ' Del with nothing selected only shows a message.
        zoznam.ListView1.SelectedItems.Clear()
        Odpovedat()
        zoznam.Button2.PerformClick()
        Assert.Equal({vyrazy(133)}, spravy)

        zoznam.ListView1.Items(0).Selected = True
        ' Cancel on the second prompt stops the delete, so the log stays.
        Odpovedat(DialogResult.OK, DialogResult.Cancel)
        zoznam.Button2.PerformClick()
        Assert.True(File.Exists(log))

        ' A full delete takes four OKs. It removes the log, its tmp file and the whole day folder,
        ' and Filename then points to a different file that exists.
        Odpovedat(DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        zoznam.Button2.PerformClick()
        Assert.Equal(vyrazy(123), spravy.Last)
        Assert.False(File.Exists(log))
        Assert.False(File.Exists(adresar_logov & "\tmp20260606140000.txt"))
        Assert.False(Directory.Exists(hlasy))
        Assert.NotEqual(log, Nastavenia.Filename)
        Assert.True(File.Exists(Nastavenia.Filename))

        ' A temp file without recordings, while Voice_files holds another day's folder.
        Dim prazdny As String = Zapisat_log("cnt20260607100000.txt", "Empty", Qso("07.06.2026", "10:00", "OK2A", "JN89AA"))
        File.WriteAllText(adresar_logov & "\tmp20260607100000.txt", "")
        Directory.CreateDirectory(hlasy)
        File.WriteAllText(nahravky(0), "RIFF")
        zoznam = Otvorit_zoznam(Spustit(), "2026")
        zoznam.ListView1.Items.Cast(Of ListViewItem).First(Function(r) r.Text = "Empty").Selected = True
        ' This log has no recordings, so only three prompts appear, and the earlier day folder's
        ' recording is left in place.
        Odpovedat(DialogResult.OK, DialogResult.OK, DialogResult.OK)
        zoznam.Button2.PerformClick()
        Assert.Equal(vyrazy(123), spravy.Last)
        Assert.False(File.Exists(prazdny))
        Assert.False(File.Exists(adresar_logov & "\tmp20260607100000.txt"))
        Assert.True(File.Exists(nahravky(0)))
    End Sub

    <Fact>
    Public Sub Save_as_copies_the_selected_log()
        Dim zoznam As Frm_cnt = Otvorit_zoznam(Spustit(), "2026")
        zoznam.ListView1.SelectedItems.Clear()
        Odpovedat()
        zoznam.Button3.PerformClick()
        Assert.Equal({vyrazy(124)}, spravy)

        ' ulozit_ako is the path that Save as writes to; deleting it first means the content check
        ' proves a fresh copy.
        ulozit_ako = Path.Combine(Path.GetTempPath, "June VHF export.txt")
        File.Delete(ulozit_ako)
        zoznam.ListView1.Items(0).Selected = True
        Odpovedat()
        zoznam.Button3.PerformClick()
        Assert.Equal(File.ReadAllText(log), File.ReadAllText(ulozit_ako))
    End Sub

    <Fact>
    Public Sub Renaming_on_the_main_window_is_saved_in_the_log()
        Otvoreny_log(log)
        Dim okno As Frm_main = Spustit()
        ' Marking TextBox1 as Modified and then moving ActiveControl away commits the name.
        ' OnSelectionChangeCommitted is called through reflection because setting Text does not
        ' raise that event.
        okno.ActiveControl = okno.TextBox1
        okno.TextBox1.Text = "Summer VHF"
        okno.TextBox1.Modified = True
        okno.ActiveControl = okno.ComboBox7
        okno.ComboBox7.Text = "MULTI"
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(okno.ComboBox7, {EventArgs.Empty})
        okno.ActiveControl = okno.ListView1

        Assert.Equal("VHF contest: Summer VHF", okno.Text)
        Assert.Equal({"Contest name:" & vbTab & "Summer VHF", "Category:" & vbTab & "MULTI", "Callsign:" & vbTab & "OM3XYZ"}, File.ReadAllLines(log).Take(3))
        ' The line count stays at six, so the header lines are rewritten in place rather than
        ' added.
        Assert.Equal(6, File.ReadAllLines(log).Length)
        Assert.Equal("Summer VHF", Otvorit_zoznam(okno, "2026").ListView1.Items(0).Text)
    End Sub

    <Fact>
    Public Sub Log_rows_are_read_with_either_header_language_and_with_or_without_mode()
        Dim slovensky As String = Path.Combine(adresar_logov, "cnt20260808100000.txt")
        ' Slovak header labels, one column-title line and three rows. The last row has the band as
        ' a bare 432 plus an eleventh field for the mode.
        File.WriteAllLines(slovensky, {"Názov preteku:" & vbTab & "Augustový", "Kategória:" & vbTab & "MULTI", "Volací znak:" & vbTab & "OM1AA",
                                       String.Join(vbTab, {"Date", "Time", "x", "x", "x", "x", "x", "x", "x", "x"}),
                                       String.Join(vbTab, {"08.08.2026", "10:00", "432 MHz", "OK1ABC", "59", "1", "59", "7", "JN79BB", "300"}),
                                       String.Join(vbTab, {"09.08.2026", "11:30", "432 MHz", "SP9X", "59", "2", "59", "8", "KO00AA", "200"}),
                                       String.Join(vbTab, {"09.08.2026", "12:00", "432", "OK1ABC", "59", "3", "59", "9", "JN79CC", "300", "CW"})})
        Dim zaciatok As String = "", koniec As String = "", nazov As String = "", frekvencia As String = "", znacka As String = "", kontrola As String = ""
        Dim zoznam As New Frm_cnt
        zoznam.Vystup_preteky(slovensky, zaciatok, koniec, nazov, frekvencia, znacka, kontrola)
        ' Start and end come from the first and last rows and the band from the first row.
        ' kontrola is the first row's date and time as yyyyMMddHHmm.
        Assert.Equal({"08.08.2026", "09.08.2026", "Augustový", "432 MHz", "OM1AA", "202608081000"}, {zaciatok, koniec, nazov, frekvencia, znacka, kontrola})
        Dim bez_hlavicky As String = Path.Combine(adresar_logov, "cnt20260909100000.txt")
        File.WriteAllLines(bez_hlavicky, {"Date" & vbTab & "Time"})
        zoznam.Vystup_preteky(bez_hlavicky, zaciatok, koniec, nazov, frekvencia, znacka, kontrola)
        ' A file with only a column line gives empty strings and the default name New contest.
        Assert.Equal({"", "", "New contest", "", "", ""}, {zaciatok, koniec, nazov, frekvencia, znacka, kontrola})

        Dim okno As Frm_main = Spustit()
        okno.Natiahni_subor(slovensky)
        Assert.Equal({"Augustový", "MULTI", "432 MHz", "4"}, {okno.TextBox1.Text, okno.ComboBox7.Text, okno.ComboBox6.Text, okno.Label72.Text})
        ' Rows with ten fields leave mode as Nothing; only the eleven-field row gets CW.
        Assert.Equal({Nothing, Nothing, "CW"}, dennik_spojenia.list_contest.Select(Function(q) q.mode))
        Dim stanica As List_saved_call = List_of_locators.Single(Function(s) s.Callsign = "OK1ABC")
        ' OK1ABC appears in two rows, and the locator list keeps the later one: its locator, its
        ' bare band and its time.
        Assert.Equal({"JN79CC", "432", "09.08.2026 12:00"}, {stanica.You_Locator, stanica.Freq, okno.Vypis_datum_cas(stanica.cas_prijatia, False)})
    End Sub

    <Fact>
    Public Sub List_orders_a_year_by_first_qso()
        ' The file-name order is Late, Early, June, but the list expects Early, June, Late, so it
        ' must sort by first QSO date rather than by name.
        Zapisat_log("cnt20260101000000.txt", "Late", Qso("20.09.2026", "12:00", "OK2A", "JN89AA"))
        Zapisat_log("cnt20260102000000.txt", "Early", Qso("14.03.2026", "07:00", "OK2A", "JN89AA"))
        Dim zoznam As Frm_cnt = Otvorit_zoznam(Spustit(), "2026")
        Assert.Equal({"Early", "June VHF", "Late"}, zoznam.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.Text))
    End Sub

End Class
