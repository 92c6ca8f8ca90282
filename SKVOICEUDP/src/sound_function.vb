' Records audio through MCI string commands into a wave file, plays sound files through the
' My.Computer audio player, and joins several wave files into one. The recording routines share
' module-level format fields and xState: GetSoundFormat derives the capture settings from
' SoundFormat, StartRecord opens and starts the "capture" alias, PauseRecord toggles it, and
' StopRecord saves it to FileName and closes it. Record_to_file alternates between starting and
' stopping through record_log. join_wav_files handles files as character strings and uses
' Prevod_hexa, Dec, Prevod_chr and Back_right to read and write their little-endian length fields.
Imports System.Media
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileSystem
Imports Microsoft.VisualBasic.Constants
Imports System.Windows.Forms


Module sound_function

    ''' <summary>
    ''' GetSoundFormat fills these, and StartRecord reads them when building the MCI set command.
    ''' </summary>
    Private lSamples, lRet As Integer, lBits As Integer, lChannels As Integer
    Private iBlockAlign As Short, lBytesPerSec As Integer
    ''' <summary>
    ''' Record_to_file flips this on each call; False means the next call starts recording.
    ''' </summary>
    Private record_log As Boolean
    ''' <summary>
    ''' Starts as Idle, the enum's zero value. Only the recording routines change it.
    ''' </summary>
    Private xState As MyState
    Private _SoundFormat As SoundFormats
    Private FName As String

    Public ReadOnly Property State() As MyState
        Get
            Return xState
        End Get
    End Property

    Public Enum SoundFormats
        Mono_6kbps_8_Bit
        Mono_8kbps_8_Bit
        Mono_11kbps_8_Bit
        Mono_16kbps_8_Bit
        Mono_22kbps_8_Bit
        Mono_32kbps_8_Bit
        Mono_44kbps_8_Bit
        Mono_48kbps_8_Bit
        Stereo_24kbps_16_Bit
        Stereo_32kbps_16_Bit
        Stereo_44kbps_16_Bit
        Stereo_64kbps_16_Bit
        Stereo_88kbps_16_Bit
        Stereo_1288kbps_16_Bit
        Stereo_176kbps_16_Bit
        Stereo_192kbps_16_Bit
    End Enum


    Public Enum MyState
        Idle
        Recording
        Paused
    End Enum


    ''' <summary>
    ''' Maps _SoundFormat to a sample rate, bit depth and channel count. A value that matches no
    ''' branch leaves the previous values in place, which are zero before any match. For example,
    ''' Stereo_44kbps_16_Bit gives a block align of 2 × 16 / 8 = 4 and 11025 × 4 = 44100 bytes per
    ''' second.
    ''' </summary>
    Private Sub GetSoundFormat()

        If _SoundFormat = SoundFormats.Mono_6kbps_8_Bit Then
            lSamples = 6000
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Mono_8kbps_8_Bit Then
            lSamples = 8000
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Mono_11kbps_8_Bit Then
            lSamples = 11025
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Mono_16kbps_8_Bit Then
            lSamples = 16000
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Mono_22kbps_8_Bit Then
            lSamples = 22050
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Mono_32kbps_8_Bit Then
            lSamples = 32000
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Mono_44kbps_8_Bit Then
            lSamples = 44100
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Mono_48kbps_8_Bit Then
            lSamples = 48000
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Stereo_24kbps_16_Bit Then
            lSamples = 6000
            lBits = 16
            lChannels = 2
        ElseIf _SoundFormat = SoundFormats.Stereo_32kbps_16_Bit Then
            lSamples = 8000
            lBits = 16
            lChannels = 2
        ElseIf _SoundFormat = SoundFormats.Stereo_44kbps_16_Bit Then
            lSamples = 11025
            lBits = 16
            lChannels = 2
        ElseIf _SoundFormat = SoundFormats.Stereo_64kbps_16_Bit Then
            lSamples = 16000
            lBits = 16
            lChannels = 2
        ElseIf _SoundFormat = SoundFormats.Stereo_88kbps_16_Bit Then
            lSamples = 22050
            lBits = 16
            lChannels = 2
        ElseIf _SoundFormat = SoundFormats.Stereo_1288kbps_16_Bit Then
            lSamples = 32000
            lBits = 16
            lChannels = 2
        ElseIf _SoundFormat = SoundFormats.Stereo_176kbps_16_Bit Then
            lSamples = 44100
            lBits = 16
            lChannels = 2
        ElseIf _SoundFormat = SoundFormats.Stereo_192kbps_16_Bit Then
            lSamples = 48000
            lBits = 16
            lChannels = 2
        End If

        iBlockAlign = lChannels * lBits / 8
        lBytesPerSec = lSamples * iBlockAlign

    End Sub

    Public Property SoundFormat() As SoundFormats
        Get
            Return _SoundFormat
        End Get
        Set(ByVal value As SoundFormats)
            _SoundFormat = value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return FName
        End Get
        Set(ByVal value As String)
            FName = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True once the open, set and record commands have been sent. An empty or Nothing
    ''' FName, which VB string comparison treats as equal to vbNullString, falls through to
    ''' err_handler and returns False without opening the device. An exception in the sequence also
    ''' returns False.
    ''' </summary>
    Public Function StartRecord() As Boolean

        ' Runs before the error handler is installed, so the format fields are set even when FName
        ' is empty.
        GetSoundFormat()

        On Error GoTo err_handler

        If FName = vbNullString Then

        Else

            ' Each later command in the module addresses the device by the alias "capture".
            lRet = mciSendString("open new type waveaudio alias capture", Nothing, 0, 0)

            ' For Mono_11kbps_8_Bit this sends "set capture samplespersec 11025 channels 1
            ' bitspersample 8 alignment 1 bytespersec 11025".
            lRet = mciSendString("set capture samplespersec " & lSamples & " channels " & lChannels & " bitspersample " & lBits & " alignment " & iBlockAlign & " bytespersec " & lBytesPerSec, Nothing, 0, 0)

            lRet = mciSendString("record capture", Nothing, 0, 0)

            xState = MyState.Recording

            Return True

        End If

err_handler:

        Return False

    End Function

    ''' <summary>
    ''' Saves the capture to FName and then closes the alias. An empty FName or an exception reaches
    ''' err_handler, which still closes the alias without saving and returns False.
    ''' </summary>
    Public Function StopRecord() As Boolean

        On Error GoTo err_handler
        Dim lRet As Integer
        Dim Cmd As String

        If FName = vbNullString Then

        Else

            ' FName goes in unchanged. Record_to_file wraps it in double quotes, so a path
            ' containing spaces stays one MCI argument.
            Cmd = "save capture " & FName

            lRet = mciSendString(Cmd, Nothing, 0, 0)

            lRet = mciSendString("close capture", Nothing, 0, 0)

            xState = MyState.Idle

            Return True

        End If

err_handler:
        lRet = mciSendString("close capture", Nothing, 0, 0)
        Return False

    End Function

    ''' <summary>
    ''' Closes the alias without saving and resets the state to Idle, whatever the current state is.
    ''' </summary>
    Public Sub CloseRecord()

        Dim lRet As Integer
        lRet = mciSendString("close capture", Nothing, 0, 0)
        xState = MyState.Idle

    End Sub


    ''' <summary>
    ''' Toggles between Recording and Paused. In the Idle state it sends nothing and still returns
    ''' True. An empty FName, or any error raised in the block, reaches err_handler and throws the
    ''' same ArgumentException.
    ''' </summary>
    Public Function PauseRecord() As Boolean

        On Error GoTo err_handler

        Dim ret As Integer

        If FName = vbNullString Then

        Else

            If xState = MyState.Paused Then

                ret = mciSendString("record capture", Nothing, 0, 0)
                xState = MyState.Recording

            ElseIf xState = MyState.Recording Then

                ret = mciSendString("pause capture", Nothing, 0, 0)
                xState = MyState.Paused

            End If

            Return True

        End If

err_handler:
        Throw New ArgumentException("File Name Not Specified.")

    End Function

    ''' <summary>
    ''' When stop_log is True, it starts background playback of subor and ignores any playback
    ''' error. When stop_log is False, it stops whatever sound is playing.
    ''' </summary>
    Public Sub Play_file(ByRef subor As String, ByRef stop_log As Boolean)
        'prehraj vybrany subor
        If stop_log = True Then
            On Error Resume Next
            My.Computer.Audio.Play(subor, AudioPlayMode.Background)
            On Error GoTo 0
        Else
            My.Computer.Audio.Stop()
        End If

    End Sub

    ''' <summary>
    ''' Before starting looped playback, it stores the current tick count in cas_spustenia and
    ''' dlzka_zvonenia in dlzka_zvonenia_save, and enables frmtst.Timer1. The loop continues until a
    ''' call with stop_log False stops it.
    ''' </summary>
    Public Sub Play_file_loop(ByRef subor As String, ByRef stop_log As Boolean, ByRef dlzka_zvonenia As Integer)
        'prehraj vybrany subor
        If stop_log = True Then
            cas_spustenia = My.Computer.Clock.TickCount
            dlzka_zvonenia_save = dlzka_zvonenia
            frmtst.Timer1.Enabled = True
            On Error Resume Next
            My.Computer.Audio.Play(subor, AudioPlayMode.BackgroundLoop)
            On Error GoTo 0
        Else
            My.Computer.Audio.Stop()
        End If

    End Sub

    ''' <summary>
    ''' Odd calls start recording in the fixed Mono_11kbps_8_Bit format, and even calls stop it.
    ''' record_info mirrors the new state back to the caller. On stop, subor receives the unquoted
    ''' file name and pocet_sek receives the length in seconds as zero-padded text.
    ''' </summary>
    Public Sub Record_to_file(ByRef subor As String, ByRef record_info As Boolean, ByRef pocet_sek As String)

        Dim prechodna_premenna As String
        Dim pocet_sekund As Integer

        ' The quotes keep a path with spaces intact in the MCI save command.
        prechodna_premenna = """" & subor & """"
        If record_log = False Then

            SoundFormat = SoundFormats.Mono_11kbps_8_Bit
            FileName = prechodna_premenna
            On Error Resume Next
            StartRecord()
            On Error GoTo 0
            record_log = True
            record_info = True
        Else
            record_log = False
            record_info = False
            On Error Resume Next
            StopRecord()
            prechodna_premenna = FileName
            ' Requires at least two characters inside the surrounding quotes before stripping
            ' them.
            If Len(prechodna_premenna) > 3 Then
                subor = Mid(prechodna_premenna, 2, prechodna_premenna.Length - 2)
                ' 11025 is the byte rate of the fixed format, and the header bytes count too. For
                ' example, a 220544-byte file gives 220544 / 11025 ≈ 20.003, which is stored as 20
                ' and shown as "20".
                pocet_sekund = FileLen(subor) / (11025)
                ' A recording shorter than half a second would otherwise report zero seconds.
                If pocet_sekund = 0 Then pocet_sekund = 1
                pocet_sek = Trim(Str(pocet_sekund))
                If pocet_sekund < 100 Then
                    pocet_sek = Right("0" & pocet_sek, 2)
                Else
                    pocet_sek = Right("00" & pocet_sek, 3)

                End If
            End If
            On Error GoTo 0

        End If

    End Sub


    ''' <summary>
    ''' Returns True when the time from prvy_udaj to druhy_udaj exceeds oneskorenie, allowing for
    ''' tick counts that wrap past Int32. For example, with prvy_udaj = 2147483000 and druhy_udaj =
    ''' -2147483000, the second branch gives 647 − 2147483000 + 2147483648 = 1295. Two negative
    ''' values with prvy_udaj greater than druhy_udaj match no branch and keep a difference of 0. An
    ''' overflow in any subtraction is caught and returns True.
    ''' </summary>
    Public Function kontrola_cas_oneskorenia(ByVal prvy_udaj As Integer, ByVal druhy_udaj As Integer, ByVal oneskorenie As Integer) As Boolean
        Dim cas_rozdiel As Integer
        kontrola_cas_oneskorenia = False
        Try
            If prvy_udaj <= druhy_udaj Then
                cas_rozdiel = druhy_udaj - prvy_udaj
            ElseIf prvy_udaj >= 0 And druhy_udaj < 0 Then
                cas_rozdiel = Int32.MaxValue - prvy_udaj + druhy_udaj - Int32.MinValue
            ElseIf prvy_udaj >= 0 And druhy_udaj >= 0 Then
                ' Between two non-negative values, a backward step counts as a wrap only when it
                ' is larger than Int32.MaxValue − 240000. A smaller backward step counts as no
                ' elapsed time.
                If prvy_udaj - druhy_udaj > (Int32.MaxValue - 240000) Then
                    cas_rozdiel = Int32.MaxValue - prvy_udaj + druhy_udaj
                Else
                    cas_rozdiel = 0
                End If
            End If
        Catch ex As Exception
            kontrola_cas_oneskorenia = True
            Exit Function
        End Try

        If cas_rozdiel > oneskorenie Then
            kontrola_cas_oneskorenia = True
        Else
            kontrola_cas_oneskorenia = False
        End If

    End Function

    ''' <summary>
    ''' Returns cas_udaj + hodnota. When that sum overflows, the OverflowException is caught and the
    ''' result is recomputed as cas_udaj − Int32.MaxValue + hodnota.
    ''' </summary>
    Public Function pridaj_cas_udaj(ByVal cas_udaj As Integer, ByVal hodnota As Integer) As Integer
        pridaj_cas_udaj = 0
        Try
            cas_udaj = cas_udaj + hodnota
        Catch ex As Exception
            'posun sa na zaporny rozsah
            cas_udaj = cas_udaj - Int32.MaxValue + hodnota
        End Try
        pridaj_cas_udaj = cas_udaj
    End Function

    ''' <summary>
    ''' Reads each existing file whole, keeps the header of the first one, adds up the data lengths,
    ''' appends every file's bytes from position 45 onward, and writes the result with rebuilt size
    ''' fields. Log_result is set True only after a write succeeds and is never reset here, so a
    ''' caller that passes True also prevents the cleanup deletion at the end.
    ''' </summary>
    Sub join_wav_files(ByVal files() As String, ByVal final_file As String, ByRef Log_result As Boolean)
        Dim FileNumber, n As Integer
        Dim length_files_all As Double
        Dim data_s As String = ""
        Dim header_fix(1) As String
        Dim length_data(2) As Double
        Dim temp_string, final_s_string As String
        Dim prvy_length As Boolean
        Dim pocet_files As Integer = -1
        final_s_string = ""
        prvy_length = False

        On Error Resume Next
        ' UBound throws on a Nothing array; pocet_files then stays -1 and the loop does not run.
        pocet_files = UBound(files, 1)
        On Error GoTo 0

        For n = 0 To pocet_files
            ' Dir returns an empty string for a missing path, so missing files are skipped.
            If Dir(files(n)) <> "" Then
                FileNumber = FreeFile() ' Get unused file number.
                FileOpen(FileNumber, files(n), OpenMode.Binary, _
                OpenAccess.Read, OpenShare.Default) ' Open file.
                temp_string = ""
                ' A buffer the size of the file lets FileGet read the whole file in one pass.
                data_s = New String(" ", LOF(FileNumber))
                Do While Not EOF(FileNumber) ' Loop until end of file.
                    FileGet(FileNumber, data_s)
                    temp_string = temp_string & data_s
                Loop
                FileClose(FileNumber) ' Close file.
                ' Lets the window process messages between files.
                Application.DoEvents()
                If prvy_length = False Then
                    prvy_length = True
                    ' The header is taken only from the first existing file; its size fields,
                    ' characters 5-8 and 41-44, are left out and rewritten below.
                    header_fix(0) = Mid(temp_string, 1, 4)
                    header_fix(1) = Mid(temp_string, 9, 32)
                End If
                ' Characters 41-43 are read as a 24-bit count, low byte first: 0x10 0x00 0x01
                ' gives 16 + 0 + 65536 = 65552.
                length_data(0) = Dec(Prevod_hexa(Mid(temp_string, 41, 1)))
                length_data(1) = Dec(Prevod_hexa(Mid(temp_string, 42, 1))) * 256
                length_data(2) = Dec(Prevod_hexa(Mid(temp_string, 43, 1))) * 256 * 256
                length_files_all = length_files_all + length_data(2) + length_data(1) + length_data(0)
                ' Drops the 44-byte header, so what is appended is everything after the first
                ' file's data-size field.
                temp_string = Mid(temp_string, 45)
                final_s_string = final_s_string & temp_string
            End If
        Next n

        If prvy_length = True Then
            ' The total is kept as eight hex digits. For example, 70000 becomes "00011170", then
            ' the characters 0x00 0x01 0x11 0x70, and after Back_right the little-endian
            ' 0x70 0x11 0x01 0x00.
            temp_string = "00000000" & Hex(length_files_all)
            temp_string = Right(temp_string, 8)
            temp_string = Prevod_chr(temp_string)
            temp_string = Back_right(temp_string)
            ' The length fills characters 41-44 of the first file's header, and the length plus the
            ' 36 header bytes after the RIFF size fills characters 5-8.
            final_s_string = header_fix(0) & Back_right(Prevod_chr(Right("00000000" & Hex(length_files_all + 36), 8))) & header_fix(1) & temp_string & final_s_string
        End If


        ' Nothing is written when no input file existed.
        If Len(final_s_string) > 0 Then
            On Error GoTo 10
            FileNumber = FreeFile() ' Get unused file number.
            FileOpen(FileNumber, final_file, OpenMode.Binary, _
            OpenAccess.Write, OpenShare.Default) ' Open file.
            FilePut(FileNumber, final_s_string) ' Create file.
            Log_result = True
            FileClose(FileNumber) ' Close file.
10:         On Error GoTo -1
            ' A failed write skips the FileClose above; closing here lets the Kill below delete it.
            On Error Resume Next
            FileClose(FileNumber)
            On Error GoTo 0
        End If

        'vymaz ak je subor
        If Log_result = False And Dir(final_file) <> "" Then
            ' An error from Kill, for example on a locked file, is ignored.
            On Error Resume Next
            Kill(final_file)
            On Error GoTo 0
        End If

    End Sub

    ''' <summary>
    ''' Reverses the string, turning the big-endian character order from Prevod_chr into the
    ''' little-endian order used by the size fields. For example, "ABCD" gives "DCBA", and an empty
    ''' input returns "".
    ''' </summary>
    Public Function Back_right(ByVal hodnota As String) As String
        Dim temp_hodnota As String = ""
        Dim position As Integer
        If Len(hodnota) > 0 Then
            position = Len(hodnota)
            Do Until position < 1
                temp_hodnota = temp_hodnota & Mid(hodnota, position, 1)
                position = position - 1
            Loop
        End If
        Return temp_hodnota
    End Function

    ''' <summary>
    ''' Reads the first one or two hex digits and ignores the rest. Only uppercase A–F are matched,
    ''' and other characters go through CInt. For example, "1F" gives 1 × 16 + 15 = 31, "7" gives 7,
    ''' and an empty string gives -1.
    ''' </summary>
    Public Function Dec(ByVal hexnumber As String) As Integer
        Dim textNumber(2) As String
        Dim decNumber(2) As Integer

        textNumber(1) = Mid(hexnumber, 1, 1)
        textNumber(2) = Mid(hexnumber, 2, 1)

        For i As Integer = 1 To 2
            Select Case textNumber(i)
                Case "A" : decNumber(i) = 10
                Case "B" : decNumber(i) = 11
                Case "C" : decNumber(i) = 12
                Case "D" : decNumber(i) = 13
                Case "E" : decNumber(i) = 14
                Case "F" : decNumber(i) = 15
                Case Else
                    If textNumber(i) = "" Then
                        decNumber(i) = -1
                    Else
                        decNumber(i) = CInt(textNumber(i))
                    End If
            End Select
        Next
        If textNumber(2) = "" Then decNumber(2) = -1

        If decNumber(2) >= 0 Then
            Return decNumber(1) * 16 + decNumber(2)
        Else
            Return decNumber(1)
        End If

    End Function

    ''' <summary>
    ''' Turns each pair of hex digits into one character, and an odd final digit becomes a character
    ''' on its own. For example, "00011170" gives the characters 0, 1, 17 and 112.
    ''' </summary>
    Public Function Prevod_chr(ByVal prij_data As String) As String
        Dim dlzka_stringu As Integer
        Dim n, char_n, length_for As Integer
        Dim temp_string As String

        dlzka_stringu = Len(prij_data)
        ' This rounds up, so "ABC" needs two iterations.
        If dlzka_stringu / 2 = Int(dlzka_stringu / 2) Then
            length_for = dlzka_stringu / 2
        Else
            length_for = Int(dlzka_stringu / 2) + 1
        End If
        Prevod_chr = ""

        For n = 1 To length_for
            temp_string = Mid(prij_data, (2 * n) - 1, 2)
            char_n = Dec(temp_string)
            Prevod_chr = Prevod_chr & Chr(char_n)
        Next n

    End Function


    ''' <summary>
    ''' Writes each character's code as at least two hex digits, so for example "A" gives "41".
    ''' join_wav_files passes single characters, so Dec receives exactly the two digits it reads.
    ''' </summary>
    Public Function Prevod_hexa(ByVal prij_data As String) As String
        Dim n As Integer
        Dim a_str As String
        Dim hexa_string As String = "00"

        n = 1
        hexa_string = ""

        While n <= Len(prij_data)
            a_str = Hex(Asc(Mid(prij_data, n, 1)))
            If Len(a_str) = 1 Then a_str = "0" & a_str
            hexa_string = hexa_string & a_str
            n += 1
        End While
        Prevod_hexa = hexa_string
    End Function


End Module
