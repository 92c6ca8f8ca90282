Public Class Frm_btn
    ''' <summary>
    ''' Appends a token to TextBox1. When Frm_main.RadioButton4 is checked, the token is glued on
    ''' with no separator. Otherwise a space is put before it unless the box is empty. For example,
    ''' "CQ" plus "&lt;CALL&gt;" gives "CQCALL"-style "CQ&lt;CALL&gt;" in the first case and "CQ
    ''' &lt;CALL&gt;" in the second.
    ''' </summary>
    Private Sub Vloz_udaj_textbox(ByVal udaj As String)
        If Frm_main.RadioButton4.Checked Then
            TextBox1.Text = TextBox1.Text & udaj
        Else
            If TextBox1.Text <> "" Then
                TextBox1.Text = TextBox1.Text & " " & udaj
            Else
                TextBox1.Text = TextBox1.Text & udaj
            End If
        End If
    End Sub
    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not CheckBox1.Checked Then
            Vloz_udaj_textbox("<RST>")
        Else
            Vloz_udaj_textbox("<RSTs>")
        End If

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' Saves the edited message into Vybrane_tlacidlo.Tag as a six-slot array that holds one set of
    ''' values per mode. Slots 0, 1 and 4 (label, message, flag) belong to the RadioButton4 mode,
    ''' and slots 2, 3 and 5 belong to the other mode. Only the current mode's slots are
    ''' overwritten, so the other mode's values carry over from the old tag.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim vysledok As Int32
        ' The bound 5 gives indices 0 to 5. Any slot the old tag did not supply stays Nothing.
        Dim udaje(5) As String
        If Not IsNothing(Vybrane_tlacidlo.Tag) Then
            If Vybrane_tlacidlo.Tag.length = 2 Then
                udaje(0) = Vybrane_tlacidlo.Tag(0)
                udaje(1) = Vybrane_tlacidlo.Tag(1)
            End If
            ' A four-entry tag has no flags yet, so both flag slots are filled with "False". This
            ' matches the padding Udaj_CW writes to the file.
            If Vybrane_tlacidlo.Tag.length = 4 Then
                udaje(0) = Vybrane_tlacidlo.Tag(0)
                udaje(1) = Vybrane_tlacidlo.Tag(1)
                udaje(2) = Vybrane_tlacidlo.Tag(2)
                udaje(3) = Vybrane_tlacidlo.Tag(3)
                udaje(4) = "False"
                udaje(5) = "False"
            End If
            If Vybrane_tlacidlo.Tag.length = 6 Then
                udaje(0) = Vybrane_tlacidlo.Tag(0)
                udaje(1) = Vybrane_tlacidlo.Tag(1)
                udaje(2) = Vybrane_tlacidlo.Tag(2)
                udaje(3) = Vybrane_tlacidlo.Tag(3)
                udaje(4) = Vybrane_tlacidlo.Tag(4)
                udaje(5) = Vybrane_tlacidlo.Tag(5)
            End If
        End If

        If Frm_main.RadioButton4.Checked Then
            udaje(0) = TextBox2.Text
            udaje(1) = TextBox1.Text
            udaje(4) = CheckBox2.Checked.ToString
            ' A blank label or message only switches the prompt text (152 instead of 150). OK
            ' still saves the blank entry.
            If TextBox1.Text.Trim = "" Or TextBox2.Text.Trim = "" Then
                vysledok = MsgBox(vyrazy(152), MsgBoxStyle.Question + vbOKCancel, vyrazy(103))
            Else
                vysledok = MsgBox(vyrazy(150), MsgBoxStyle.Question + vbOKCancel, vyrazy(103))
            End If
        Else
            udaje(2) = TextBox2.Text
            udaje(3) = TextBox1.Text
            udaje(5) = CheckBox2.Checked.ToString
            If TextBox1.Text.Trim = "" Or TextBox2.Text.Trim = "" Then
                vysledok = MsgBox(vyrazy(153), MsgBoxStyle.Question + vbOKCancel, vyrazy(103))
            Else
                vysledok = MsgBox(vyrazy(151), MsgBoxStyle.Question + vbOKCancel, vyrazy(103))
            End If
        End If
        ' The tag and the file are changed only after OK.
        If vysledok = MsgBoxResult.Cancel Then Exit Sub

        ' After this assignment the tag always has six entries, whatever its old length was.
        Vybrane_tlacidlo.Tag = udaje
        ' Rewrites the whole file and refreshes every button on the main form before this dialog
        ' is hidden.
        Zapisat_tlacidla_CW()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Builds one line of tlacidla.ini from a button's tag and, as a side effect, sets the button's
    ''' caption and visibility for the current mode. A Nothing tag gives an empty line. Otherwise
    ''' the fields are joined with tabs and the line ends in CRLF. Example: a tag {"CQ","CQ TEST"}
    ''' gives "CQ&lt;TAB&gt;CQ TEST&lt;CRLF&gt;". In that case the button is shown only in
    ''' RadioButton4 mode, because there is no slot 2 for the other mode.
    ''' </summary>
    Private Function Udaj_CW(ByRef CW_tlacidlo As Button, ByRef F_label As Label) As String
        Dim udaj As String = ""

        ' Both controls start hidden. They become visible only when the current mode's caption is
        ' non-empty, and the label additionally needs My.Settings.Key_F1_F12.
        CW_tlacidlo.Visible = False
        F_label.Visible = False
        If IsNothing(CW_tlacidlo.Tag) Then
            Udaj_CW = vbCrLf
            Exit Function
        Else
            ' A one-entry tag skips this block, so the result is just CRLF, a blank line.
            If CW_tlacidlo.Tag.length > 1 Then
                udaj = CW_tlacidlo.Tag(0) & vbTab & CW_tlacidlo.Tag(1)
                If Frm_main.RadioButton4.Checked Then
                    CW_tlacidlo.Text = CW_tlacidlo.Tag(0)
                    If CW_tlacidlo.Text <> "" Then
                        If My.Settings.Key_F1_F12 Then F_label.Visible = True
                        CW_tlacidlo.Visible = True
                    End If
                End If

            End If
            If CW_tlacidlo.Tag.length = 4 Then
                ' Pads a four-entry tag to six fields with two "False" flags, so every written
                ' line with four or more fields has six.
                udaj = udaj & vbTab & CW_tlacidlo.Tag(2) & vbTab & CW_tlacidlo.Tag(3) & vbTab & "False" & vbTab & "False"
                If Not Frm_main.RadioButton4.Checked Then
                    CW_tlacidlo.Text = CW_tlacidlo.Tag(2)
                    If CW_tlacidlo.Text <> "" Then
                        If My.Settings.Key_F1_F12 Then F_label.Visible = True
                        CW_tlacidlo.Visible = True
                    End If
                End If
            End If
            If CW_tlacidlo.Tag.length = 6 Then
                udaj = udaj & vbTab & CW_tlacidlo.Tag(2) & vbTab & CW_tlacidlo.Tag(3) & vbTab & CW_tlacidlo.Tag(4) & vbTab & CW_tlacidlo.Tag(5)
                If Not Frm_main.RadioButton4.Checked Then
                    CW_tlacidlo.Text = CW_tlacidlo.Tag(2)
                    If CW_tlacidlo.Text <> "" Then
                        If My.Settings.Key_F1_F12 Then F_label.Visible = True
                        CW_tlacidlo.Visible = True
                    End If
                End If
            End If
            udaj = udaj & vbCrLf
        End If
        Udaj_CW = udaj
    End Function
    ''' <summary>
    ''' Writes all twelve button tags to tlacidla.ini, one line each. A button's position in the
    ''' file is fixed by the order of these calls. OpenMode.Output replaces the old file.
    ''' </summary>
    Private Sub Zapisat_tlacidla_CW()
        Dim cesta As String
        Dim subor As Integer
        Dim udaj As String = ""

        cesta = pracovny_adresar & "\tlacidla.ini"

        subor = FreeFile()
        FileOpen(subor, cesta, OpenMode.Output)

        udaj = udaj + Udaj_CW(Frm_main.Button10, Frm_main.Label57)
        udaj = udaj + Udaj_CW(Frm_main.Button11, Frm_main.Label58)
        udaj = udaj + Udaj_CW(Frm_main.Button13, Frm_main.Label59)
        udaj = udaj + Udaj_CW(Frm_main.Button16, Frm_main.Label60)
        udaj = udaj + Udaj_CW(Frm_main.Button21, Frm_main.Label63)
        udaj = udaj + Udaj_CW(Frm_main.Button20, Frm_main.Label64)
        udaj = udaj + Udaj_CW(Frm_main.Button9, Frm_main.Label65)
        udaj = udaj + Udaj_CW(Frm_main.Button18, Frm_main.Label66)
        udaj = udaj + Udaj_CW(Frm_main.Button19, Frm_main.Label67)
        udaj = udaj + Udaj_CW(Frm_main.Button30, Frm_main.Label68)
        udaj = udaj + Udaj_CW(Frm_main.Button12, Frm_main.Label61)
        udaj = udaj + Udaj_CW(Frm_main.Button14, Frm_main.Label62)

        ' Print adds no newline of its own. Every line, including the last, already ends in the
        ' CRLF that Udaj_CW appended.
        Print(subor, udaj)
        FileClose(subor)
    End Sub
    ''' <summary>
    ''' Resets the dialog and sets it up for the current mode. In RadioButton4 mode the sound
    ''' controls are disabled and TextBox1 is editable. In the other mode the sound controls are
    ''' enabled and TextBox1 is read-only, so text reaches it only through the insert buttons. It
    ''' then fills the sound list and loads the current mode's slots from the selected button's tag.
    ''' </summary>
    Private Sub Frm_btn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim adresar, meno As String
        Dim subory As String()
        Dim pocet, i As Int32

        TextBox2.Text = ""
        TextBox1.Text = ""
        ComboBox1.Items.Clear()
        CheckBox1.Checked = False

        If Frm_main.RadioButton4.Checked Then
            ComboBox1.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = False

            TextBox1.Enabled = True
            TextBox1.ReadOnly = False
            CheckBox1.Text = vyrazy(84)
        Else
            ComboBox1.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
            Button5.Enabled = True
            CheckBox1.Text = vyrazy(85)
            TextBox1.ReadOnly = True
        End If
        adresar = pracovny_adresar & "\Sound_files"
        ' Lists only files in Sound_files whose upper-cased name contains both "MSG" and ".WAV".
        ' The ".WAV" text is then stripped, so "msg1.wav" appears as "MSG1".
        If IO.Directory.Exists(adresar) Then
            subory = IO.Directory.GetFiles(adresar)
            If Not IsNothing(subory) Then
                pocet = subory.Count
                For i = 0 To (pocet - 1)
                    meno = My.Computer.FileSystem.GetName(subory(i)).ToUpper
                    If InStr(meno, "MSG", vbTextCompare) > 0 And InStr(meno, ".WAV", vbTextCompare) > 0 Then
                        meno = Replace(meno, ".WAV", "", , , vbBinaryCompare)
                        ComboBox1.Items.Add(meno)
                    End If
                Next
            End If
        End If
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
        ' With no tag yet, the fields stay blank for a new entry.
        If IsNothing(Vybrane_tlacidlo.Tag) Then Exit Sub
        If Frm_main.RadioButton4.Checked Then
            If Vybrane_tlacidlo.Tag.length > 1 Then
                TextBox2.Text = Vybrane_tlacidlo.Tag(0)
                TextBox1.Text = Vybrane_tlacidlo.Tag(1)
                ' The flag checkbox is read only from a six-entry tag. Shorter tags carry no flag
                ' slot for it.
                If Vybrane_tlacidlo.Tag.length = 6 Then
                    If Vybrane_tlacidlo.Tag(4) = "True" Then
                        CheckBox2.Checked = True
                    Else
                        CheckBox2.Checked = False
                    End If
                End If
            End If
        Else
            ' The other mode needs at least four entries, because its label and message sit in
            ' slots 2 and 3.
            If Vybrane_tlacidlo.Tag.length > 3 Then
                TextBox2.Text = Vybrane_tlacidlo.Tag(2)
                TextBox1.Text = Vybrane_tlacidlo.Tag(3)
                If Vybrane_tlacidlo.Tag.length = 6 Then
                    If Vybrane_tlacidlo.Tag(5) = "True" Then
                        CheckBox2.Checked = True
                    Else
                        CheckBox2.Checked = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the path from the list entry by adding back the ".wav" extension removed during
    ''' loading, then plays the file in the background.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim adresar As String
        Dim cesta As String

        adresar = pracovny_adresar & "\Sound_files"
        If ComboBox1.Text = "" Then Exit Sub
        cesta = ComboBox1.Text
        cesta = adresar + "\" + cesta + ".wav"
        If IO.File.Exists(cesta) Then
            ' Before playback starts, sets shared values for the main form's progress bar: a run
            ' flag, the file's length in bytes from FileLen, and a counter reset to zero.
            spusti_progresbar = True
            dlzka_suboru_prehravanie = FileLen(cesta)
            pocitadlo = 0
            Frm_main.ProgressBar1.Value = 0
            Frm_main.ProgressBar1.Visible = True
            My.Computer.Audio.Play(cesta, AudioPlayMode.Background)
        End If
    End Sub


    ''' <summary>
    ''' Clears the same shared run flag and hides the bar, so progress stops together with the
    ''' audio.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        spusti_progresbar = False
        Frm_main.ProgressBar1.Visible = False
        Frm_main.ProgressBar1.Value = 0
        My.Computer.Audio.Stop()
    End Sub

    ''' <summary>
    ''' After confirmation, appends the chosen sound name to the message, space-separated like the
    ''' non-RadioButton4 branch of Vloz_udaj_textbox. Nothing happens when no sound is selected.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim vysledok As Int32

        If ComboBox1.Text <> "" Then
            vysledok = MsgBox(vyrazy(154), MsgBoxStyle.Question + vbOKCancel, vyrazy(103))
            If vysledok = MsgBoxResult.Cancel Then Exit Sub
            If TextBox1.Text = "" Then
                TextBox1.Text = ComboBox1.Text
            Else
                TextBox1.Text = TextBox1.Text & " " & ComboBox1.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckBox1 switches between the plain token and its "s" variant, in the same way as the RST
    ''' buttons.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If Not CheckBox1.Checked Then
            Vloz_udaj_textbox("<NB>")
        Else
            Vloz_udaj_textbox("<NBs>")
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Vloz_udaj_textbox("<MYCALL>")
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Vloz_udaj_textbox("<LOC>")
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Vloz_udaj_textbox("<CALL>")
    End Sub
    ''' <summary>
    ''' Same choice between "&lt;RST&gt;" and "&lt;RSTs&gt;" as RadioButton2_Click, driven by
    ''' CheckBox1.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If Not CheckBox1.Checked Then
            Vloz_udaj_textbox("<RST>")
        Else
            Vloz_udaj_textbox("<RSTs>")
        End If
    End Sub

End Class
