' Lists the contest logs kept in the Contest_files folder under the working directory and lets the
' user open, export or delete them, or replace the open one with a fresh contest. On load,
' Vystup_preteky parses each file whose name starts with "cnt" into a Zoznam_pretekov entry. The
' entries are sorted by their first-contact timestamp, and their distinct years fill ComboBox1.
' Choosing a year runs Natiahni_subory_pretekov, which fills ListView1 with that year's logs and
' keeps each full path in the item Tag. The open, export and delete handlers read that Tag and
' pass the work to Frm_main or to the delete helpers, and shared globals such as the QSO counter
' and score totals are reset whenever a new default contest is created.
Imports System.IO

Public Class Frm_cnt


    ''' <summary>
    ''' Filled only by the Load handler, with one entry per "cnt" file, then sorted by kontrol_date;
    ''' it stays Nothing when the folder holds no such file. Natiahni_subory_pretekov reads it back
    ''' in that sorted order.
    ''' </summary>
    Public preteky() As Zoznam_pretekov
    ''' <summary>
    ''' kontrol_date holds the YYYYMMDDhhmm key of the first QSO row and is used both for sorting
    ''' and for the year filter; files is the full path that becomes the list item's Tag.
    ''' </summary>
    Public Structure Zoznam_pretekov
        Dim meno_preteku As String
        Dim start_date As String
        Dim final_date As String
        Dim freq As String
        Dim callsign As String
        Dim kontrol_date As String
        Dim files As String
        Dim druha_etapa As String
    End Structure

    Private Sub Frm_cnt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The same folder path is rebuilt in natiahni_default_zavod, Udaje_novy_zavod and the
        ' double-click handler, so all of them must agree on it.
        Dim adresar_s_logmi As String = pracovny_adresar + "\Contest_files"
        Dim start_date As String = ""
        Dim final_date As String = ""
        Dim contest_name As String = ""
        Dim callsign As String = ""
        Dim druha_etapa As String = ""
        Dim freq As String = ""
        ' x is the last used index of preteky; it starts at -1 so the first accepted file lands at
        ' index 0.
        Dim x As Integer = -1
        Dim roky() As String = Nothing
        Dim rok As String
        Dim Aktualny_Rok As String = ""

        Dim Kontrol_udaj As String = ""

        ' Cleared first so the array and both controls are rebuilt only from what this scan finds.
        preteky = Nothing
        ListView1.Items.Clear()
        ComboBox1.Items.Clear()

        If System.IO.Directory.Exists(adresar_s_logmi) Then

            Dim subory_s_logmi() As String = System.IO.Directory.GetFiles(adresar_s_logmi)

            If Not IsNothing(subory_s_logmi) Then


                For i As Integer = 0 To subory_s_logmi.Count - 1

                    ' Only names beginning with "cnt", in any letter case, count as contest logs;
                    ' other files in the folder, such as the "tmp" companions, are skipped.
                    If Mid(My.Computer.FileSystem.GetName(subory_s_logmi(i)), 1, 3).ToLower = "cnt" Then


                        ' The ByRef outputs are reused across files. Vystup_preteky clears them first,
                        ' so a file without QSO rows gets no dates of the previous one.
                        Vystup_preteky(subory_s_logmi(i), start_date, final_date, contest_name, freq, callsign, Kontrol_udaj)
                        ' The array grows by one entry per log; ReDim without Preserve is used
                        ' only while the array is still Nothing.
                        x += 1
                        If IsNothing(preteky) Then
                            ReDim preteky(x)
                        Else
                            ReDim Preserve preteky(x)
                        End If

                        preteky(x).meno_preteku = contest_name
                        preteky(x).start_date = start_date
                        preteky(x).final_date = final_date
                        preteky(x).callsign = callsign
                        preteky(x).druha_etapa = druha_etapa
                        preteky(x).freq = freq
                        preteky(x).kontrol_date = Kontrol_udaj
                        preteky(x).files = subory_s_logmi(i)
                        ' Mid from position 7 takes YYYY out of a DD.MM.YYYY date. A file with no
                        ' QSO rows has an empty start_date, so its year is the empty string and it
                        ' is listed only under that entry.
                        rok = Mid(start_date, 7)

                        If IsNothing(roky) Then
                            ReDim roky(0)
                            roky(0) = rok
                        Else

                            ' vloz is set when the year is already present, so each year is stored
                            ' once, in the order the files were enumerated.
                            Dim vloz As Boolean = False

                            For z As Integer = 0 To roky.Length - 1
                                If roky(z) = rok Then vloz = True
                            Next

                            If vloz = False Then
                                ReDim Preserve roky(roky.Length)
                                roky(roky.Length - 1) = rok
                            End If

                        End If

                        ' Remembers the year of the log that is open now, matched by full path, so
                        ' it can be preselected below.
                        If subory_s_logmi(i) = My.Settings.Filename Then Aktualny_Rok = rok

                    End If

                Next

                ' Sorting ascending by kontrol_date puts the logs in order of their first contact,
                ' and the list keeps that order because its own sorting is turned off.
                If Not IsNothing(preteky) Then Array.Sort(preteky, New Preteky_Compare_kontrol_date)

                If Not IsNothing(roky) Then
                    ' Years are added from the last found to the first, which reverses the
                    ' enumeration order rather than sorting the years.
                    For p As Integer = roky.Length - 1 To 0 Step -1
                        ComboBox1.Items.Add(roky(p))
                    Next

                End If

                ' Falls back to the current year when the open log was not found. Setting Text to
                ' a value that matches an item selects that item, which raises
                ' SelectedIndexChanged and fills the list.
                If Aktualny_Rok <> "" Then
                    ComboBox1.Text = Aktualny_Rok
                Else
                    ComboBox1.Text = Year(Now).ToString
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills ListView1 with the logs whose kontrol_date starts with the given year, keeping the
    ''' order of preteky. Each row shows the name, first and last QSO date, band and callsign; the
    ''' full path goes into Tag, which the open, delete and export handlers read, and into the
    ''' tooltip. The open log is painted aqua and preselected.
    ''' </summary>
    Private Sub Natiahni_subory_pretekov(ByVal aktualny_rok As String)

        ListView1.Items.Clear()
        ' Sorting is switched off so the rows keep the chronological order that Array.Sort gave
        ' preteky.
        ListView1.Sorting = Windows.Forms.SortOrder.None

        If Not IsNothing(preteky) Then


            For i As Integer = 0 To preteky.Count - 1

                ' The first four characters of the YYYYMMDDhhmm key are the year; an empty key
                ' matches only an empty year.
                If aktualny_rok = Mid(preteky(i).kontrol_date, 1, 4) Then
                    Dim cislo As Integer
                    ListView1.Items.Add(preteky(i).meno_preteku)
                    cislo = ListView1.Items.Count - 1
                    ListView1.Items(cislo).SubItems.Add(preteky(i).start_date)
                    ListView1.Items(cislo).SubItems.Add(preteky(i).final_date)
                    ListView1.Items(cislo).SubItems.Add(preteky(i).freq)
                    ListView1.Items(cislo).SubItems.Add(preteky(i).callsign)
                    ListView1.Items(cislo).Tag = preteky(i).files
                    ListView1.Items(cislo).ToolTipText = preteky(i).files
                    If My.Settings.Filename = preteky(i).files Then
                        ListView1.Items(cislo).BackColor = Color.Aqua
                        ListView1.Items(cislo).Selected = True
                        ListView1.Focus()
                    End If

                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Reads one log file and returns through its ByRef arguments the contest name and callsign
    ''' from the header lines and, from the QSO rows, the first and last date, the band of the first
    ''' row and the sort key kontrol_udaj. Header labels are accepted in Slovak or English. A
    ''' missing file leaves the defaults that are set below.
    ''' </summary>
    Sub Vystup_preteky(ByVal nazov_suboru As String, ByRef start_date As String, ByRef final_date As String, ByRef meno_preteku As String, ByRef freq As String, ByRef callsign As String, ByRef kontrol_udaj As String)

        Dim parametre As String
        Dim jendatum As Boolean = True
        Dim y As Integer = -1

        ' The name stays "New contest" unless the header sets one, the rest empty unless rows set it.
        meno_preteku = "New contest"
        start_date = "" : final_date = "" : freq = "" : callsign = "" : kontrol_udaj = ""
        If File.Exists(nazov_suboru) Then
            Dim file As Integer = FreeFile()
            FileOpen(file, nazov_suboru, OpenMode.Input)

            While Not EOF(file)

                Dim parametre_datum As String = LineInput(file)
                Dim parameters() As String = parametre_datum.Split(vbTab)

                If Not IsNothing(parameters) Then
                    ' A line with two tab-separated fields is a label and value header line; only
                    ' the name and callsign labels change an output.
                    If parameters.Length = 2 Then
                        If y < 4 Then

                            Select Case parameters(0)
                                Case "Názov preteku:", "Contest name:"
                                    meno_preteku = parameters(1)
                                Case "Kategória:", "Category:"
                                    parametre = parameters(1)
                                Case "Volací znak:", "Callsign:"
                                    callsign = parameters(1)
                            End Select

                        End If

                    End If

                    ' QSO rows have 10 or 11 fields. The column title row is skipped only when it
                    ' has both "Date" in the first field and "Time" in the second.
                    If parameters.Length = 10 Or parameters.Length = 11 Then


                        If parameters(0) <> "Date" Or parameters(1) <> "Time" Then

                            ' jendatum stays True until the first QSO row, which alone sets the
                            ' start date, band and key. Every later row only moves final_date, so
                            ' final_date ends as the date of the last row in file order.
                            If jendatum = True Then
                                start_date = parameters(0)
                                final_date = parameters(0)
                                ' For a DD.MM.YYYY date and an hh:mm time, the pieces are joined
                                ' as YYYY, MM, DD, hh, mm into a 12-character string whose text
                                ' order matches time order.
                                kontrol_udaj = Mid(start_date, 7) & Mid(start_date, 4, 2) & Mid(start_date, 1, 2) & Mid(parameters(1), 1, 2) & Mid(parameters(1), 4, 2)
                                freq = parameters(2)

                                ' A plain number such as "144" becomes "144 MHz"; a value that
                                ' already contains text is kept as it is.
                                If IsNumeric(freq) Then
                                    freq = freq & " MHz"

                                End If
                                jendatum = False
                            Else
                                final_date = parameters(0)
                            End If

                        End If
                    End If
                End If
            End While

            FileClose(file)
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then opens the double-clicked log. It stores the path and the bare
    ''' file name in the settings, loads the log into Frm_main, then loads the companion temp file,
    ''' and hides this form.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick

        Dim nazov_suboru As String = ListView1.SelectedItems(0).Tag
        Dim odpoved As Integer = 0
        odpoved = MsgBox(vyrazy(126), MsgBoxStyle.Question + MsgBoxStyle.OkCancel, vyrazy(103))
        If odpoved = MsgBoxResult.Cancel Then Exit Sub
        If File.Exists(nazov_suboru) Then
            Cursor = Cursors.WaitCursor
            My.Settings.Filename = nazov_suboru

            ' The last segment after splitting on the directory separator is the bare file name
            ' kept in My.Settings.File.
            Dim subory() As String = nazov_suboru.Split(Path.DirectorySeparatorChar)
            If Not IsNothing(subory) Then
                My.Settings.File = subory(subory.Length - 1)
            End If
            Frm_main.Natiahni_subor(nazov_suboru)
            Dim adresar_s_logmi As String = pracovny_adresar + "\Contest_files"
            ' Replace changes every "cnt" in the file name, so "cnt_a.txt" gives "tmp_a.txt".
            ' Unlike Button1, this takes the folder from the working directory, not from the
            ' selected path.
            Dim nazov_suboru_tmp As String = adresar_s_logmi & "\" & Replace(My.Settings.File, "cnt", "tmp")
            Frm_main.Natiahni_temp_file(nazov_suboru_tmp)
            Cursor = Cursors.Default
            Me.Hide()
        Else
            odpoved = MsgBox(vyrazy(127), MsgBoxStyle.Exclamation, vyrazy(103))
        End If
    End Sub

    ''' <summary>
    ''' Any year choice, whether made by the user or by setting Text in Load, rebuilds the list for
    ''' that year.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged


        Dim aktualny_rok As String = ComboBox1.Text
        Natiahni_subory_pretekov(aktualny_rok)
        ListView1.Focus()

    End Sub

    ''' <summary>
    ''' Starts a fresh default contest after confirmation and then hides the picker.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim odpoved As Integer = 0
        odpoved = MsgBox(vyrazy(128), MsgBoxStyle.Question + MsgBoxStyle.OkCancel, vyrazy(103))
        If odpoved = MsgBoxResult.Cancel Then Exit Sub

        natiahni_default_zavod()

        Me.Hide()

    End Sub

    ''' <summary>
    ''' Creates a new log in Contest_files through Frm_main.Vytvor_novy_subor, stamped with the
    ''' current UTC time. It then puts the main form back to defaults: QSO number 1, "144 MHz",
    ''' "SIMPLE", the name "New contest" and Points set to "Vzdialenost", with score totals, the
    ''' best-distance record and the map cleared. Vloz_udaje_kontestu and Zapis_do_suboru_lokator
    ''' run after the form fields hold these defaults, and Natiahni_listview runs last, after the
    ''' totals are reset.
    ''' </summary>
    Private Sub natiahni_default_zavod()

        Dim odpoved As Integer = 0
        Dim nazov_suboru As String = ""
        Dim adresar_s_logmi As String = pracovny_adresar + "\Contest_files"
        nazov_suboru = Frm_main.Vytvor_novy_subor(adresar_s_logmi, Now.ToUniversalTime, True)

        cislo_spojenia = 1
        Frm_main.Label72.Text = cislo_spojenia.ToString
        Frm_main.ComboBox6.Text = "144 MHz"
        Frm_main.ComboBox7.Text = "SIMPLE"
        Frm_main.TextBox1.Text = "New contest"
        Frm_main.RadioButton1.Enabled = True
        Frm_main.RadioButton2.Enabled = True
        Frm_main.RadioButton7.Enabled = True
        Frm_main.RadioButton1.Checked = True
        Frm_main.ListView3.Items.Clear()
        druha_etapa = ""
        My.Settings.Points = "Vzdialenost"
        nazov_kontestu = Frm_main.TextBox1.Text
        Frm_main.Label70.Visible = False
        Frm_main.Label71.Visible = False
        Frm_main.Button17.Visible = False
        Frm_main.Button42.Visible = False

        Frm_main.Text = vyrazy(83) & ": " & Frm_main.TextBox1.Text
        odpoved = MsgBox(vyrazy(129) & vbNewLine & vyrazy(130), MsgBoxStyle.Exclamation, vyrazy(103))

        Frm_main.Vloz_udaje_kontestu()
        Frm_main.Zapis_do_suboru_lokator()
        ' Set to Nothing rather than emptied, so the new contest starts with no entries in them.
        velky_stvorec = Nothing
        DXCC_code = Nothing

        dennik_spojenia.list_contest = Nothing
        ukazat_grafiku = Nothing
        Frm_main.Vymazat_mapu()
        dennik_spojenia.distance = 0
        dennik_spojenia.distance_Moon = 0
        dennik_spojenia.Multiply = 1
        dennik_spojenia.Points = "0"
        dennik_spojenia.Max_callsign.Distance = 0
        dennik_spojenia.Max_callsign.Callsign = ""
        dennik_spojenia.Max_callsign.You_Locator = ""

        Frm_main.Natiahni_listview()


    End Sub

    ''' <summary>
    ''' Runs the same open sequence as the double click, but it first requires a selected row and
    ''' builds the temp path from the folder of the selected file.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        Dim odpoved As Integer = 0
        If ListView1.SelectedItems.Count = 0 Then
            odpoved = MsgBox(vyrazy(131), MsgBoxStyle.Exclamation, vyrazy(103))
            Exit Sub
        End If


        Dim nazov_suboru As String = ListView1.SelectedItems(0).Tag
        odpoved = MsgBox(vyrazy(126), MsgBoxStyle.Question + MsgBoxStyle.OkCancel, vyrazy(103))
        If odpoved = MsgBoxResult.Cancel Then Exit Sub
        If File.Exists(nazov_suboru) Then
            Cursor = Cursors.WaitCursor
            My.Settings.Filename = nazov_suboru

            Dim subory() As String = nazov_suboru.Split(Path.DirectorySeparatorChar)
            If Not IsNothing(subory) Then
                My.Settings.File = subory(subory.Length - 1)
            End If
            Frm_main.Natiahni_subor(nazov_suboru)
            ' Only the file name is replaced, so a folder whose name holds "cnt" stays as it is.
            Dim nazov_suboru_tmp As String = Path.Combine(Path.GetDirectoryName(nazov_suboru), Replace(Path.GetFileName(nazov_suboru), "cnt", "tmp"))
            Frm_main.Natiahni_temp_file(nazov_suboru_tmp)
            Cursor = Cursors.Default

            Me.Hide()
        Else
            odpoved = MsgBox(vyrazy(125), MsgBoxStyle.Exclamation, vyrazy(103))
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected log after two confirmations. Vymazat_subor removes the log and reports
    ''' success through vymazane; if that log was the open one, a new default contest replaces it.
    ''' The temp companion is deleted whether or not the log was. On success the user is told, and
    ''' Udaje_novy_zavod runs with the rewritten temp path.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        Dim odpoved As Integer = 0
        ' Starts False and becomes True only when Vymazat_subor has deleted the file.
        Dim vymazane As Boolean
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox(vyrazy(133), MsgBoxStyle.Exclamation, vyrazy(103))
            Exit Sub
        End If
        odpoved = MsgBox(vyrazy(136), MsgBoxStyle.Question + MsgBoxStyle.OkCancel, vyrazy(103))
        If odpoved = MsgBoxResult.Cancel Then Exit Sub

        odpoved = MsgBox(vyrazy(134) & " " & vbNewLine & vyrazy(135), MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.OkCancel, vyrazy(103))
        If odpoved = MsgBoxResult.Cancel Then Exit Sub

        Dim nazov_suboru As String = ListView1.SelectedItems(0).Tag

        Vymazat_subor(nazov_suboru, vymazane)
        If vymazane = True Then
            If My.Settings.Filename = nazov_suboru Then natiahni_default_zavod()


        End If
        ' Only the file name is replaced, so a folder whose name holds "cnt" stays as it is.
        nazov_suboru = Path.Combine(Path.GetDirectoryName(nazov_suboru), Replace(Path.GetFileName(nazov_suboru), "cnt", "tmp"))
        Vymazat_temp_subor(nazov_suboru)

        If vymazane = True Then


            MsgBox(vyrazy(123), MsgBoxStyle.Information, vyrazy(103))
            Udaje_novy_zavod(nazov_suboru)
            Me.Hide()

        End If


    End Sub

    ''' <summary>
    ''' Resets the main form to a new contest only when the given path equals My.Settings.Filename;
    ''' any other path does nothing. Unlike natiahni_default_zavod, it also clears Frm_main's
    ''' ListView1 and ListView2 and shows no message.
    ''' </summary>
    Public Sub Udaje_novy_zavod(ByVal nazov_suboru As String)

        Dim novy_subor As String
        Dim adresar_s_logmi As String = pracovny_adresar + "\Contest_files"

        If nazov_suboru = My.Settings.Filename Then
            Frm_main.ListView1.Items.Clear()
            Frm_main.ListView2.Items.Clear()
            novy_subor = Frm_main.Vytvor_novy_subor(adresar_s_logmi, Now.ToUniversalTime, True)

            Frm_main.ComboBox6.Text = "144 MHz" : Frm_main.ComboBox7.Text = "SIMPLE"
            Frm_main.TextBox1.Text = "New contest" : Frm_main.RadioButton1.Enabled = True
            Frm_main.RadioButton2.Enabled = True
            Frm_main.RadioButton7.Enabled = True
            nazov_kontestu = Frm_main.TextBox1.Text
            Frm_main.Text = vyrazy(83) & ": " & Frm_main.TextBox1.Text

            velky_stvorec = Nothing
            DXCC_code = Nothing
            dennik_spojenia.list_contest = Nothing
            dennik_spojenia.distance = 0
            dennik_spojenia.distance_Moon = 0
            dennik_spojenia.Multiply = 1
            dennik_spojenia.Points = "0"
            dennik_spojenia.Max_callsign.Distance = 0
            dennik_spojenia.Max_callsign.Callsign = ""
            dennik_spojenia.Max_callsign.You_Locator = ""
            Frm_main.Natiahni_listview()
            cislo_spojenia = 1
            Frm_main.Label70.Visible = False
            Frm_main.Label71.Visible = False

            Frm_main.Label72.Text = cislo_spojenia.ToString

        End If

    End Sub

    ''' <summary>
    ''' For every QSO row of the log, it calls Frm_main.Vymazat_zukovy_subor with column 3 and the
    ''' row's date and time, then deletes the log and sets vymazane. An empty or missing path
    ''' returns without touching vymazane.
    ''' </summary>
    Private Sub Vymazat_subor(ByVal nazov_suboru As String, ByRef vymazane As Boolean)

        If nazov_suboru = "" Then Exit Sub

        If File.Exists(nazov_suboru) Then


            Dim subor As Integer = FreeFile()
            ' line starts at -1 and is incremented after each read, so the first line of the file
            ' is never treated as a QSO row.
            Dim line As Integer = -1
            Dim dal_zaznam_output As String
            Dim parametre_zaznam_output_Array() As String
            velky_stvorec = Nothing
            DXCC_code = Nothing
            FileOpen(subor, nazov_suboru, OpenMode.Input, OpenAccess.Read)


            While Not EOF(subor)
                dal_zaznam_output = LineInput(subor)


                parametre_zaznam_output_Array = dal_zaznam_output.Split(vbTab)


                If line >= 0 Then
                    ' Rows with at least 10 fields count, except the Date/Time title row.
                    If Not IsNothing(parametre_zaznam_output_Array) And parametre_zaznam_output_Array.Length >= 10 Then

                        If parametre_zaznam_output_Array(0) <> "Date" Or parametre_zaznam_output_Array(1) <> "Time" Then

                            Frm_main.Vymazat_zukovy_subor(parametre_zaznam_output_Array(3), parametre_zaznam_output_Array(0), parametre_zaznam_output_Array(1))

                        End If
                    End If

                End If
                line += 1
            End While

            FileClose(subor)
            File.Delete(nazov_suboru)
            vymazane = True
        End If
    End Sub

    ''' <summary>
    ''' Deletes the voice clips listed in a temp file, then the temp file itself. Each 8-field row
    ''' names a clip by its date and time, and the clip sits in a per-day folder under Voice_files.
    ''' </summary>
    Private Sub Vymazat_temp_subor(ByVal nazov_suboru As String)

        Dim adresar_s_hlasmi As String = pracovny_adresar + "\Voice_files"
        Dim adresar_dna As String = ""
        Dim kontrol_data As String
        Dim datum_v_nazve As String
        Dim time As String


        If nazov_suboru = "" Then Exit Sub

        If File.Exists(nazov_suboru) Then


            Dim subor As Integer = FreeFile()

            FileOpen(subor, nazov_suboru, OpenMode.Input, OpenAccess.Read)

            While Not EOF(subor)

                Dim dal_zaznam_output As String = LineInput(subor)

                Dim parametre_zaznam_output_Array() As String = dal_zaznam_output.Split(vbTab)
                If Not IsNothing(parametre_zaznam_output_Array) And parametre_zaznam_output_Array.Length = 8 Then

                    ' From a DD.MM.YYYY date, kontrol_data is YYMMDD (two-digit year), used for
                    ' the folder, and datum_v_nazve is YYYYMMDD, used in the file name. With the
                    ' time's colons removed, the clip is Voice_files\YYMMDD\temp + YYYYMMDD + the
                    ' time digits + ".wav".
                    kontrol_data = Mid(parametre_zaznam_output_Array(0), 9, 2) & Mid(parametre_zaznam_output_Array(0), 4, 2) & Mid(parametre_zaznam_output_Array(0), 1, 2)
                    datum_v_nazve = Mid(parametre_zaznam_output_Array(0), 7, 4) & Mid(parametre_zaznam_output_Array(0), 4, 2) & Mid(parametre_zaznam_output_Array(0), 1, 2)

                    adresar_dna = adresar_s_hlasmi & "\" & kontrol_data
                    time = Replace(parametre_zaznam_output_Array(1), ":", "")
                    If System.IO.Directory.Exists(adresar_dna) Then


                        Dim nazov_suboru_sub As String = adresar_dna & "\temp" & datum_v_nazve & time & ".wav"

                        If File.Exists(nazov_suboru_sub) Then


                            File.Delete(nazov_suboru_sub)


                        End If

                    End If
                End If
            End While
            FileClose(subor)
            ' Only the last folder visited in the loop is checked, and none when no row names one.
            ' Directory.Delete without recursion needs an empty folder.
            If System.IO.Directory.Exists(adresar_dna) Then

                Dim p() As String = System.IO.Directory.GetFiles(adresar_dna)
                If p.Length = 0 Then
                    System.IO.Directory.Delete(adresar_dna)
                End If
            End If

            File.Delete(nazov_suboru)
        End If
    End Sub

    ''' <summary>
    ''' Exports the selected log as a copy whose target is chosen in a save dialog that starts on
    ''' the desktop. The suggested name is the row text with every character that is invalid in file
    ''' names removed, including the appended "/", followed by ".txt".
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        Dim SaveFileDialog1 As New SaveFileDialog() ' vytvorenie savefiledialogu

        Dim mychars As Char() = Path.GetInvalidFileNameChars()
        Dim odpoved As Integer = 0

        Dim nazov_suboru As String = ""

        If ListView1.SelectedItems.Count = 0 Then
            odpoved = MsgBox(vyrazy(124), MsgBoxStyle.Exclamation, vyrazy(103))
            Exit Sub
        End If

        If odpoved = MsgBoxResult.Cancel Then Exit Sub

        nazov_suboru = ListView1.SelectedItems(0).Tag
        Dim nazov As String = ListView1.SelectedItems(0).Text & "/"
        Dim x As Integer


        For x = 0 To mychars.Length - 1
            nazov = Replace(nazov, mychars(x), "")
        Next
        If File.Exists(nazov_suboru) Then

            SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
            SaveFileDialog1.FileName = nazov & ".txt"
            SaveFileDialog1.Filter = "Text Files (*.txt) |*.txt;"



            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Cursor = Cursors.WaitCursor
                ' The log is copied byte for byte under the chosen name; only the target name
                ' carries the .txt extension.
                FileCopy(nazov_suboru, SaveFileDialog1.FileName)
                Cursor = Cursors.Default
            End If
            SaveFileDialog1.FileName = ""
            ' A new dialog is created on each click and disposed here after use.
            SaveFileDialog1.Dispose()
        Else
            odpoved = MsgBox(vyrazy(125), MsgBoxStyle.Exclamation, vyrazy(103))
        End If
    End Sub


    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub


    Private Sub ListView1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawListViewItemEventArgs) Handles ListView1.DrawItem

    End Sub

    ''' <summary>
    ''' Orders Zoznam_pretekov entries by kontrol_date for Array.Sort. The keys are fixed-width
    ''' YYYYMMDDhhmm digit strings, so text order is time order, and an empty key from a log without
    ''' QSO rows sorts before all others.
    ''' </summary>
    Public Class Preteky_Compare_kontrol_date
        Implements IComparer

        ' Objects as type Frm_cnt.Zoznam_pretekov
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

            ' Cast the objects to compare as Frm_cnt.Zoznam_pretekov type and declare copies
            ' of x and y as temp_x and temp_y.
            Dim temp_x As Frm_cnt.Zoznam_pretekov = DirectCast(x, Frm_cnt.Zoznam_pretekov)
            Dim temp_y As Frm_cnt.Zoznam_pretekov = DirectCast(y, Frm_cnt.Zoznam_pretekov)

            ' Compare temp_x.kontrol_date and temp_y.kontrol_date without regard to case.
            Return New CaseInsensitiveComparer().Compare(temp_x.kontrol_date, temp_y.kontrol_date)

        End Function

    End Class

End Class
