''' <summary>
''' The form lists every entry of List_of_locators in ListView1 with its callsign, locator,
''' frequency and formatted time, and lets the user narrow the list by a callsign substring in
''' TextBox1, a locator substring in TextBox2 and a country chosen in ComboBox1. Load fills the list
''' and builds the country choices from element 1 of Frm_main.Najst_DXCC's result for each callsign.
''' Every filter handler clears the list and rebuilds it from List_of_locators, tagging each row
''' with its source index. The two text filters clear each other and choosing a country clears both,
''' so at most one text filter is combined with the country. KeyPress handlers limit what can be
''' typed into each box.
''' </summary>
Public Class frm_hist
    Private Sub frm_hist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListView1.Items.Clear()
        ' With sorting off, rows stay in List_of_locators order.
        ListView1.Sorting = SortOrder.None
        ComboBox1.Items.Clear()

        If Not IsNothing(List_of_locators) Then
            ' The empty first choice means "any country": every handler treats an empty
            ' ComboBox1.Text as matching all entries.
            ComboBox1.Items.Add("")
            For j = 0 To List_of_locators.Count - 1

                ListView1.Items.Add(List_of_locators(j).Callsign)
                Dim x = ListView1.Items.Count - 1
                ListView1.Items(x).SubItems.Add(List_of_locators(j).You_Locator)
                ListView1.Items(x).SubItems.Add(List_of_locators(j).Freq)
                ListView1.Items(x).SubItems.Add(Frm_main.Vypis_datum_cas(List_of_locators(j).cas_prijatia, False))
                ' The row keeps its index into List_of_locators because, once a filter hides rows,
                ' a row's position no longer matches the list position.
                ListView1.Items(x).Tag = j

                Dim dxcc_entity() As String = Frm_main.Najst_DXCC(List_of_locators(j).Callsign)
                Dim skip As Boolean = False
                ' A linear scan keeps each country name in the list once; three entries from the
                ' same entity add a single choice.
                For k = 0 To ComboBox1.Items.Count - 1
                    If ComboBox1.Items(k) = dxcc_entity(1) Then
                        skip = True
                        Exit For
                    End If
                Next
                If skip = False Then ComboBox1.Items.Add(dxcc_entity(1))

            Next

        End If

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' Callsign and locator filters exclude each other. Text here clears a non-empty TextBox2,
        ' whose handler, its own text now empty, keeps this text and rebuilds the list before this
        ' one rebuilds it again.
        If TextBox1.Text <> "" Then TextBox2.Text = ""
        ' The filtered branch runs when a callsign text or a country is set. With an empty
        ' TextBox1 and a country chosen, InStr with an empty search string returns its start
        ' position for a non-empty callsign, so only the country test decides.
        If TextBox1.Text.Length > 0 Or Not ComboBox1.Text = "" Then
            ListView1.Items.Clear()
            ListView1.Sorting = SortOrder.None
            If Not IsNothing(List_of_locators) Then
                For j = 0 To List_of_locators.Count - 1
                    ' True when no country is chosen or the entry's country matches.
                    Dim country_ok As Boolean = False
                    If Not ComboBox1.Text = "" Then
                        Dim dxcc_entity() As String = Frm_main.Najst_DXCC(List_of_locators(j).Callsign)
                        If dxcc_entity(1) = ComboBox1.Text Then country_ok = True
                    Else
                        country_ok = True
                    End If
                    ' CompareMethod.Text makes the match case-insensitive and anywhere in the
                    ' callsign, so "ok1" matches "OK1ABC".
                    If (InStr(List_of_locators(j).Callsign, TextBox1.Text, CompareMethod.Text) > 0) And country_ok Then
                        ListView1.Items.Add(List_of_locators(j).Callsign)
                        Dim x = ListView1.Items.Count - 1
                        ListView1.Items(x).SubItems.Add(List_of_locators(j).You_Locator)
                        ListView1.Items(x).SubItems.Add(List_of_locators(j).Freq)
                        ListView1.Items(x).SubItems.Add(Frm_main.Vypis_datum_cas(List_of_locators(j).cas_prijatia, False))
                        ListView1.Items(x).Tag = j
                    End If
                Next
            End If
        Else
            ' With neither callsign text nor country set, every entry is shown again.
            ListView1.Items.Clear()
            ListView1.Sorting = SortOrder.None
            If Not IsNothing(List_of_locators) Then
                For j = 0 To List_of_locators.Count - 1
                    ListView1.Items.Add(List_of_locators(j).Callsign)
                    Dim x = ListView1.Items.Count - 1
                    ListView1.Items(x).SubItems.Add(List_of_locators(j).You_Locator)
                    ListView1.Items(x).SubItems.Add(List_of_locators(j).Freq)
                    ListView1.Items(x).SubItems.Add(Frm_main.Vypis_datum_cas(List_of_locators(j).cas_prijatia, False))
                    ListView1.Items(x).Tag = j
                Next
            End If

        End If

    End Sub
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim allowed As Boolean = False
        ' Accepts ASCII digits (48–57), lower case (97–122) and upper case (65–90). The next line
        ' adds space, "/", Enter and Backspace.
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then allowed = True
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then allowed = True
        If Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 90 Then allowed = True
        If e.KeyChar = " " Or e.KeyChar = "/" Or e.KeyChar = vbCr Or e.KeyChar = vbBack Then allowed = True

        ' A rejected key is swapped for Chr(3) instead of being typed.
        If allowed = False Then e.KeyChar = Chr(3)
        ' On every branch a space is turned into Chr(3), so a space is never accepted whatever the
        ' length. Enter and Backspace pass through.
        If TextBox1.Text.Length = 0 Then
            If e.KeyChar = " " Then e.KeyChar = Chr(3)
        Else
            If TextBox1.Text.Length < 3 Then
                If e.KeyChar = " " Then e.KeyChar = Chr(3)
            Else
                If e.KeyChar = vbCr Or e.KeyChar = " " Then
                    If e.KeyChar = " " Then e.KeyChar = Chr(3)
                End If
            End If
        End If
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' Clearing the callsign and locator texts fires their handlers too, and the list is then
        ' rebuilt by country alone.
        TextBox1.Text = ""
        TextBox2.Text = ""
        ' An empty choice lists every entry.
        ListView1.Items.Clear()
        ListView1.Sorting = SortOrder.None
        If Not IsNothing(List_of_locators) Then
            For j = 0 To List_of_locators.Count - 1
                Dim country_ok As Boolean = False
                ' Najst_DXCC is called for every entry, even when no country is chosen.
                Dim dxcc_entity() As String = Frm_main.Najst_DXCC(List_of_locators(j).Callsign)
                If ComboBox1.Text = "" Then
                    country_ok = True
                Else
                    If dxcc_entity(1) = ComboBox1.Text Then country_ok = True
                End If

                If country_ok = True Then
                    ListView1.Items.Add(List_of_locators(j).Callsign)
                    Dim x = ListView1.Items.Count - 1
                    ListView1.Items(x).SubItems.Add(List_of_locators(j).You_Locator)
                    ListView1.Items(x).SubItems.Add(List_of_locators(j).Freq)
                    ListView1.Items(x).SubItems.Add(Frm_main.Vypis_datum_cas(List_of_locators(j).cas_prijatia, False))
                    ListView1.Items(x).Tag = j
                End If

            Next
        End If


    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        ' Mirrors the callsign handler but matches the text anywhere in You_Locator, so "jn"
        ' matches "JN88".
        If TextBox2.Text <> "" Then TextBox1.Text = ""
        If TextBox2.Text.Length > 0 Or Not ComboBox1.Text = "" Then
            ListView1.Items.Clear()
            ListView1.Sorting = SortOrder.None
            If Not IsNothing(List_of_locators) Then
                For j = 0 To List_of_locators.Count - 1
                    Dim country_ok As Boolean = False
                    If Not ComboBox1.Text = "" Then
                        Dim dxcc_entity() As String = Frm_main.Najst_DXCC(List_of_locators(j).Callsign)
                        If dxcc_entity(1) = ComboBox1.Text Then country_ok = True
                    Else
                        country_ok = True
                    End If
                    If (InStr(List_of_locators(j).You_Locator, TextBox2.Text, CompareMethod.Text) > 0) And country_ok Then
                        ListView1.Items.Add(List_of_locators(j).Callsign)
                        Dim x = ListView1.Items.Count - 1
                        ListView1.Items(x).SubItems.Add(List_of_locators(j).You_Locator)
                        ListView1.Items(x).SubItems.Add(List_of_locators(j).Freq)
                        ListView1.Items(x).SubItems.Add(Frm_main.Vypis_datum_cas(List_of_locators(j).cas_prijatia, False))
                        ListView1.Items(x).Tag = j
                    End If
                Next
            End If
        Else
            ListView1.Items.Clear()
            ListView1.Sorting = SortOrder.None
            If Not IsNothing(List_of_locators) Then
                For j = 0 To List_of_locators.Count - 1
                    ListView1.Items.Add(List_of_locators(j).Callsign)
                    Dim x = ListView1.Items.Count - 1
                    ListView1.Items(x).SubItems.Add(List_of_locators(j).You_Locator)
                    ListView1.Items(x).SubItems.Add(List_of_locators(j).Freq)
                    ListView1.Items(x).SubItems.Add(Frm_main.Vypis_datum_cas(List_of_locators(j).cas_prijatia, False))
                    ListView1.Items(x).Tag = j
                Next
            End If

        End If

    End Sub


    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress
        ' The upper-cased key is saved before e.KeyChar may be overwritten with Chr(3), so the
        ' replace rule at full length can still restore it. A restored key is therefore typed in
        ' upper case.
        Dim temp_znak As String = e.KeyChar
        temp_znak = temp_znak.ToUpper
        Dim allowed As Boolean
        Dim limit_2_3 As Boolean = False
        ' Backspace skips validation and is always accepted.
        If e.KeyChar <> vbBack Then
            ' The candidate is the current text with the key appended at the end, whatever the
            ' caret position, for example "jn8" plus "8" gives "JN88".
            Dim temp_string As String = TextBox2.Text & e.KeyChar
            temp_string = temp_string.ToUpper
            ' Past 6 characters allowed stays False, so a seventh character is rejected.
            If temp_string.Length <= 6 Then
                Dim i As Integer
                For i = 0 To temp_string.Length - 1
                    Dim temp_zn As String = Mid(temp_string, i + 1, 1)
                    Select Case i
                        Case 0, 1
                            ' While the text has at most two characters, any letter A–Z passes.
                            ' From three characters on, the first two must be A–R, which sets
                            ' limit_2_3 so that positions 2–3 must be digits and 4–5 letters A–X.
                            ' Example: "JZ" is accepted, but typing "1" gives "JZ1", which fails
                            ' because Z is past R.
                            If temp_string.Length <= 2 Then
                                If temp_zn >= "A" And temp_zn <= "Z" Then allowed = True Else allowed = False
                            Else
                                If temp_zn >= "A" And temp_zn <= "R" Then
                                    allowed = True
                                    limit_2_3 = True
                                Else
                                    allowed = False
                                End If
                            End If
                        Case 2, 3
                            If limit_2_3 = True Then
                                If temp_zn >= "0" And temp_zn <= "9" Then allowed = True Else allowed = False
                            End If
                        Case 4, 5
                            If limit_2_3 = True Then
                                If temp_zn >= "A" And temp_zn <= "X" Then allowed = True Else allowed = False
                            End If
                    End Select
                    ' One position that fails rejects the whole text.
                    If allowed = False Then Exit For
                Next
            End If

            ' Enter and space survive this rejection. Space is dealt with by the length checks
            ' below.
            If allowed = False Then
                If e.KeyChar <> vbCr And e.KeyChar <> " " Then e.KeyChar = Chr(3)
            End If
        End If

        ' At full length a seventh character has already become Chr(3) above, so only Enter or the
        ' replace rule can get a key through.
        If TextBox2.Text.Length = 6 Then
            If e.KeyChar = vbCr Or e.KeyChar = " " Then
                If e.KeyChar = " " Then e.KeyChar = Chr(3)
            Else
                ' With all 6 characters selected, a letter that can start a locator clears the text
                ' and is kept, so typing replaces the locator instead of being blocked by the length
                ' rule.
                If TextBox2.SelectionLength = 6 And temp_znak >= "A" And temp_znak <= "Z" Then
                    ' Clearing the text fires TextBox2_TextChanged, which rebuilds the list by
                    ' country alone. The kept key then fires it again with a one-letter filter.
                    TextBox2.Text = ""
                    e.KeyChar = temp_znak
                End If
            End If

        Else
            ' Below six characters a space is always rejected.
            If e.KeyChar = " " Then e.KeyChar = Chr(3)
        End If
    End Sub

End Class
