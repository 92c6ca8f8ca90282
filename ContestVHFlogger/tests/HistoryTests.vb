''' <summary>
''' The history of worked stations (frm_hist) that the main window's menu opens.
''' </summary>
Public Class HistoryTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from an emptied folder, one
    ''' history entry outside the log, and an open log of four QSOs.
    ''' </summary>
    Public Sub New()
        Vycistit()
        ' OH0XX exists only in lokatory.txt, so the first test's expectations show the history
        ' rows coming before the log's QSOs.
        File.WriteAllLines(Path.Combine(adresar, "lokatory.txt"), {"OH0XX" & vbTab & "KP00AA" & vbTab & "432" & vbTab & "01.05.2025 10:00:00"})
        Otvoreny_log(Zapisat_log("cnt20260606140000.txt", "June VHF", Qso("06.06.2026", "14:05", "OK1ABC", "JN79AA"), Qso("06.06.2026", "14:20", "DL1XYZ", "JO50AB"),
                                 Qso("06.06.2026", "15:00", "OK2QQ", "JN89BB"), Qso("06.06.2026", "15:30", "DK5AB", "JO31CC")))
    End Sub

    ''' <summary>
    ''' Spustit replaces the main window, and the menu click opens the history through the My.Forms
    ''' default instance that is returned.
    ''' </summary>
    Private Function Otvorit_historiu() As frm_hist
        Spustit().HistoriaToolStripMenuItem.PerformClick()
        Return Contest_VHF_logger.My.MyProject.Forms.frm_hist
    End Function

    Private Function Znacky(ByVal historia As frm_hist) As String()
        Return historia.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.Text).ToArray
    End Function

    <Fact>
    Public Sub History_lists_the_worked_stations_and_their_countries()
        Dim historia As frm_hist = Otvorit_historiu()
        Assert.Equal({"OH0XX", "OK1ABC", "DL1XYZ", "OK2QQ", "DK5AB"}, Znacky(historia))
        ' Row 1 is the first QSO of the log, with its date and time joined into one column.
        Assert.Equal({"OK1ABC", "JN79AA", "144", "06.06.2026 14:05"}, historia.ListView1.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        ' The empty first entry means no country filter, and each country appears once even though
        ' two QSOs share it.
        Assert.Equal({"", "Aland Islands", "Czech Republic", "Germany"}, historia.ComboBox1.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub History_filters_by_callsign_locator_and_country()
        Dim historia As frm_hist = Otvorit_historiu()
        ' The handler rejects a key by setting KeyChar to ChrW(3).
        Assert.Equal(ChrW(3), Stlacit(historia.TextBox1, "-"c))
        Assert.Equal("/"c, Stlacit(historia.TextBox1, "/"c))
        historia.TextBox1.Text = "OK"
        Assert.Equal({"OK1ABC", "OK2QQ"}, Znacky(historia))
        historia.TextBox1.Text = ""
        Assert.Equal(5, Znacky(historia).Length)
        ' The locator filter matches by prefix, so "JO" keeps JO50AB and JO31CC.
        historia.TextBox2.Text = "JO"
        Assert.Equal({"DL1XYZ", "DK5AB"}, Znacky(historia))
        ' Typing in one box clears the other and keeps what was typed.
        historia.TextBox1.Text = "D"
        Assert.Equal({"D", ""}, {historia.TextBox1.Text, historia.TextBox2.Text})
        Assert.Equal({"DL1XYZ", "DK5AB"}, Znacky(historia))
        historia.TextBox2.Text = "J"
        Assert.Equal({"", "J"}, {historia.TextBox1.Text, historia.TextBox2.Text})

        ' A country clears the locator filter too, as the list is then by country alone.
        historia.ComboBox1.SelectedItem = "Czech Republic"
        Assert.Equal("", historia.TextBox2.Text)
        Assert.Equal({"OK1ABC", "OK2QQ"}, Znacky(historia))
        ' With a country chosen, the callsign filter narrows the list within that country.
        historia.TextBox1.Text = "OK2"
        Assert.Equal({"OK2QQ"}, Znacky(historia))
        historia.TextBox1.Text = ""
        historia.TextBox2.Text = "JN7"
        Assert.Equal({"OK1ABC"}, Znacky(historia))

        ' Index 0 is the empty entry, so the country filter is dropped and all five rows return.
        historia.ComboBox1.SelectedIndex = 0
        Assert.Equal(5, Znacky(historia).Length)
    End Sub

    <Fact>
    Public Sub Country_is_found_by_the_longest_prefix()
        Dim okno As Frm_main = Spustit()
        ' "OH0" outranks "OH", so OH0XX is Aland while OH2BH falls back to Finland.
        Assert.Equal({"OH0", "Aland Islands", "EU", "18", "15", "5"}, okno.Najst_DXCC("OH0XX"))
        Assert.Equal("Finland", okno.Najst_DXCC("OH2BH")(1))
        Assert.Equal("Asiatic Russia", okno.Najst_DXCC("ua9aa")(1))
        ' An unknown prefix gives six empty fields, not Nothing.
        Assert.Equal({"", "", "", "", "", ""}, okno.Najst_DXCC("QQ1X"))
    End Sub

    <Fact>
    Public Sub Locator_box_accepts_only_what_can_start_a_locator()
        Dim historia As frm_hist = Otvorit_historiu()
        ' Under the Maidenhead scheme a locator opens with two letters from A to R, so a digit is
        ' refused in an empty box and after "JS".
        Assert.Equal(ChrW(3), Stlacit(historia.TextBox2, "8"c))
        historia.TextBox2.Text = "JS"
        Assert.Equal(ChrW(3), Stlacit(historia.TextBox2, "8"c))
        historia.TextBox2.Text = "JN"
        Assert.Equal("8"c, Stlacit(historia.TextBox2, "8"c))
        historia.TextBox2.Text = "JN79A"
        ' The fifth and sixth characters run only from A to X, and a full six-character locator
        ' takes no more keys.
        Assert.Equal(ChrW(3), Stlacit(historia.TextBox2, "Y"c))
        historia.TextBox2.Text = "JN79AA"
        Assert.Equal(ChrW(3), Stlacit(historia.TextBox2, "B"c))
    End Sub

End Class
