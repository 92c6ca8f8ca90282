' Joins several WAV files into one by concatenating their sample data behind a single 44-byte
' header, optionally keeps only the tail of the joined data, and patches the two size fields of
' that header. Files are read whole into strings with the legacy file functions, so header and
' data are handled as characters until the header is turned into bytes for patching. hexaCounter
' supplies the little-endian size bytes; the other functions convert between strings, reversed
' strings and two-digit hex text.
Imports System.IO
Module Voice_function
    'Odignuje wav hlavicku
    Sub join_wav_files(ByVal files() As String, ByVal final_file As String, ByRef Log_result As Boolean, ByVal cas_dlzka As Integer)


        ' Log_result is set False only for a file not starting with RIFF and True only after
        ' writing; a missing file or a header that is not 44 bytes leaves it as the caller passed
        ' it.
        Dim i, pocet_suborov As Integer
        Dim subor As Integer = 0
        Dim dlzka As Integer = -1
        Dim datove_data As String = ""
        Dim hlavicka As String = ""

        If IsNothing(files) Then Exit Sub
        pocet_suborov = files.Count - 1

        ' Each file's first 44 characters are dropped, and the header kept is that of the last
        ' file at least 44 characters long, so all inputs are assumed to share one format.
        For i = 0 To pocet_suborov
            ' A missing file ends the whole join with nothing written.
            If System.IO.File.Exists(files(i)) = False Then Exit Sub

            subor = FreeFile()
            dlzka = CInt(FileLen(files(i)))
            FileOpen(subor, files(i), OpenMode.Binary, OpenAccess.Read)

            Dim prijate_data As String = New String(" ", dlzka)
            FileGet(subor, prijate_data)
            ' Stops at the first file not starting with RIFF and shows its first four characters
            ' in ListBox3; data already read from earlier files is discarded.
            If Strings.Mid(prijate_data, 1, 4) <> "RIFF" Then
                FileClose(subor)
                Log_result = False
                Frm_main.ListBox3.Items.Add(Strings.Mid(prijate_data, 1, 4))
                Exit Sub
            End If
            'Hlavicka
            If prijate_data.Length >= 44 Then
                hlavicka = Strings.Mid(prijate_data, 1, 44)
            End If
            'nezapocitavam hlavicku do zapisu
            prijate_data = Strings.Mid(prijate_data, 45)
            datove_data = datove_data & prijate_data
            FileClose(subor)
        Next
        'Kratenie na cas_dlzka
        If cas_dlzka > 0 Then
            ' Keeps only the last cas_dlzka * 10000 characters; for example, cas_dlzka 3 with
            ' 50000 characters joined drops the first 20000, while 0 or a negative value keeps
            ' everything.
            If cas_dlzka * 10000 < datove_data.Length Then
                datove_data = Strings.Mid(datove_data, datove_data.Length - cas_dlzka * 10000 + 1)
            End If
        End If
        Dim wav_hlavicka As Byte() = System.Text.Encoding.Default.GetBytes(hlavicka)
        'zapis velkosti dat do hlavicky

        Dim dlzka_data As Integer = datove_data.Length + 44
        Dim Byte_dlzky_celkovy_subor() As Byte = Nothing
        Dim Byte_dlzky_data_subor() As Byte = Nothing
        Dim index As Integer
        hexaCounter(dlzka_data - 8, Byte_dlzky_celkovy_subor)
        hexaCounter(dlzka_data - 44, Byte_dlzky_data_subor)

        ' If no file reached 44 characters the header is empty and this branch is skipped; only a
        ' line is appended to frm_tst.TextBox1 and no output is written.
        If wav_hlavicka.Length = 44 Then
            frm_tst.TextBox1.Text = frm_tst.TextBox1.Text & Now.ToUniversalTime.ToString() & " " & wav_hlavicka.Length.ToString() & ":" & files.Count.ToString() & vbCrLf
            For index = 0 To 43
                Select Case index
                    Case 4
                        wav_hlavicka(index) = Byte_dlzky_celkovy_subor(0)
                    Case 5
                        wav_hlavicka(index) = Byte_dlzky_celkovy_subor(1)
                    Case 6
                        wav_hlavicka(index) = Byte_dlzky_celkovy_subor(2)
                    Case 7
                        wav_hlavicka(index) = Byte_dlzky_celkovy_subor(3)
                    Case 40
                        wav_hlavicka(index) = Byte_dlzky_data_subor(0)

                    Case 41
                        wav_hlavicka(index) = Byte_dlzky_data_subor(1)

                    Case 42
                        wav_hlavicka(index) = Byte_dlzky_data_subor(2)

                    Case 43
                        wav_hlavicka(index) = Byte_dlzky_data_subor(3)
                End Select
            Next
            hlavicka = System.Text.Encoding.Default.GetString(wav_hlavicka)
            datove_data = hlavicka & datove_data

            subor = FreeFile()
            ' The old file is deleted first because binary write mode does not truncate, so a
            ' longer old file would leave stale bytes after the new data.
            If System.IO.File.Exists(final_file) Then System.IO.File.Delete(final_file)
            FileOpen(subor, final_file, OpenMode.Binary, OpenAccess.Write)
            FilePut(subor, datove_data)
            FileClose(subor)
            Log_result = True
        Else
            frm_tst.TextBox1.Text = frm_tst.TextBox1.Text & Now.ToUniversalTime.ToString() & " " & wav_hlavicka.Length.ToString() & ":x:" & files.Count.ToString() & " " & files(0) & vbCrLf

        End If

    End Sub
    ''' <summary>
    ''' Returns the characters of hodnota in reverse order; an empty string yields "".
    ''' </summary>
    Function Back_right(ByVal hodnota As String) As String
        Dim i As Integer
        Dim znak As String = ""

        Back_right = ""
        If Len(hodnota) > 0 Then
            For i = Len(hodnota) To 1 Step -1
                znak = Mid(hodnota, i, 1)
                Back_right = Back_right & znak
            Next
        End If
    End Function
    Function Dec_new(ByVal hexnumber As String) As Integer
        ' Val reads the text as hexadecimal, so "1F" gives 31.
        Return Val("&H" & hexnumber)
    End Function
    ''' <summary>
    ''' Converts one or two hex digits to an integer, reading only the first two characters, with
    ''' letters as uppercase A-F. Example: "1F" gives 1 * 16 + 15 = 31, a single "7" gives 7, and an
    ''' empty string gives -1.
    ''' </summary>
    Function Dec(ByVal hexnumber As String) As Integer
        Dim i As Integer
        Dim hexpart(2) As String
        Dim decpart(2) As Integer
        Dim total As Integer

        hexpart(1) = Mid(hexnumber, 1, 1)
        hexpart(2) = Mid(hexnumber, 2, 1)

        For i = 1 To 2
            Select Case hexpart(i)
                Case "A"
                    decpart(i) = 10
                Case "B"
                    decpart(i) = 11
                Case "C"
                    decpart(i) = 12
                Case "D"
                    decpart(i) = 13
                Case "E"
                    decpart(i) = 14
                Case "F"
                    decpart(i) = 15
                Case ""
                    decpart(i) = -1
                Case Else
                    decpart(i) = hexpart(i)
            End Select
        Next

        ' A missing second digit is marked -1 so that the first digit alone is returned.
        If hexpart(2) = "" Then decpart(2) = -1

        If decpart(2) >= 0 Then
            total = decpart(1) * 16 + decpart(2)
        Else
            total = decpart(1)
        End If
        Return total
    End Function
    Function Prevod_chr(ByVal prij_data As String) As String
        Dim dekadicky_kod As Integer
        Dim premenna_string As String
        Dim dlzka_prij_dat As Integer = Len(prij_data)
        Dim cyklus As Integer
        Dim telo As String

        'Menim Long Ascii kod na Hexa
        If dlzka_prij_dat / 2 = Int(dlzka_prij_dat / 2) Then
            cyklus = dlzka_prij_dat / 2
        Else
            cyklus = Int(dlzka_prij_dat / 2) + 1
        End If
        premenna_string = ""
        For i As Integer = 1 To cyklus
            telo = Mid(prij_data, 2 * i - 1, 2)
            dekadicky_kod = Dec(telo)
            ' Each pair becomes one character by its code, so "41" becomes ChrW(65).
            premenna_string = premenna_string & ChrW(dekadicky_kod)
        Next
        Prevod_chr = premenna_string
    End Function
    Function Prevod_hexa(ByVal prij_data As String) As String
        Dim premenna_string As String = ""
        Dim tmp As String
        Dim cyklus As Integer

        For cyklus = 1 To Len(prij_data)
            ' Inverse of Prevod_chr: each character's code is written in hex and padded to at
            ' least two digits, so code 10 becomes "0A".
            tmp = Hex(Asc(Mid(prij_data, cyklus, 1)))
            If Len(tmp) = 1 Then tmp = "0" & tmp
            premenna_string = premenna_string & tmp
        Next

        Prevod_hexa = premenna_string
    End Function
    ''' <summary>
    ''' Splits number into four bytes, least significant first, as the WAV size fields need. Example
    ''' 100036: byte 3 is 0, byte 2 is Fix(100036 / 65536) = 1, byte 1 is Fix(34500 / 256) = 134,
    ''' and byte 0 is the remainder 196.
    ''' </summary>
    Sub hexaCounter(ByVal number As Integer, ByRef file_Counter() As Byte)
        Dim hexcislice(3) As Byte
        Dim tmp As Double
        ' ReDim gives the caller a fresh four-byte array, so the ByRef argument may start as
        ' Nothing.
        ReDim file_Counter(3)

        ' Three truncating divisions by 256 leave the top byte, the number divided by 16777216.
        tmp = Fix(number / 16 ^ 2)

        tmp = Fix(tmp / 16 ^ 2)
        tmp = Fix(tmp / 16 ^ 2)
        'first
        hexcislice(3) = tmp

        'second
        tmp = Fix((number - hexcislice(3) * 16 ^ 2 * 16 ^ 2 * 16 ^ 2) / 16 ^ 2)
        tmp = Fix(tmp / 16 ^ 2)
        hexcislice(2) = tmp

        'third
        tmp = Fix((number - hexcislice(3) * 16 ^ 2 * 16 ^ 2 * 16 ^ 2 - hexcislice(2) * 16 ^ 2 * 16 ^ 2) / 16 ^ 2)
        hexcislice(1) = tmp

        'fourth
        tmp = Fix(number - hexcislice(3) * 16 ^ 2 * 16 ^ 2 * 16 ^ 2 - hexcislice(2) * 16 ^ 2 * 16 ^ 2 - hexcislice(1) * 16 ^ 2)
        hexcislice(0) = tmp

        For i As Integer = 0 To 3
            file_Counter(i) = hexcislice(i)
        Next

    End Sub

End Module
