<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a clean program folder, the program's start, logs written for a test,
''' keys pressed in a box, and the answers to the program's message boxes and save dialog.
''' </summary>
Friend Module Pomocnik

    ''' <summary>
    ''' The program's folder as the program builds it, so that paths compare equal.
    ''' </summary>
    Public ReadOnly adresar As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar)
    Public ReadOnly adresar_logov As String = adresar & "\Contest_files"
    ''' <summary>
    ''' The texts of the message boxes answered since Odpovedat.
    ''' </summary>
    Public spravy As New List(Of String)
    ''' <summary>
    ''' The file that the save dialog is given.
    ''' </summary>
    Public ulozit_ako As String
    Private odpovede As New Queue(Of DialogResult)
    Private WithEvents casovac As Timer

    Public ReadOnly Property Nastavenia As Contest_VHF_logger.My.MySettings
        Get
            Return Contest_VHF_logger.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Empties the program's folder of logs, recordings, clips, history and buttons.
    ''' </summary>
    Public Sub Vycistit()
        For Each priecinok As String In {"Contest_files", "Voice_files", "Sound_files"}
            If Directory.Exists(Path.Combine(adresar, priecinok)) Then Directory.Delete(Path.Combine(adresar, priecinok), True)
        Next
        File.Delete(Path.Combine(adresar, "lokatory.txt"))
        File.Delete(Path.Combine(adresar, "tlacidla.ini"))
        Directory.CreateDirectory(Path.Combine(adresar, "Contest_files"))
        Nastavenia.Filename = ""
        Nastavenia.File = ""
        Nastavenia.Key_F1_F12 = True
    End Sub

    ''' <summary>
    ''' Starts the main window afresh, as the program does.
    ''' </summary>
    Public Function Spustit() As Frm_main
        Contest_VHF_logger.My.MyProject.Forms.Frm_main = Nothing
        Dim okno As Frm_main = Contest_VHF_logger.My.MyProject.Forms.Frm_main
        okno.Show()
        Application.DoEvents()
        Return okno
    End Function

    ''' <summary>
    ''' Writes a log in Contest_files: its header, the heading row and the QSO rows.
    ''' </summary>
    Public Function Zapisat_log(ByVal meno As String, ByVal nazov As String, ByVal ParamArray qso() As String) As String
        Dim cesta As String = Path.Combine(adresar_logov, meno)
        Dim riadky As New List(Of String) From {"Contest name:|" & nazov, "Category:|SIMPLE", "Callsign:|OM3XYZ", "Date|Time|Freq|Callsign|RST sent|Nr sent|RST rcvd|Nr rcvd|Locator|km|Mode"}
        riadky.AddRange(qso)
        File.WriteAllLines(cesta, riadky.Select(Function(r) r.Replace("|", vbTab)))
        Return cesta
    End Function

    Public Function Qso(ByVal datum As String, ByVal cas As String, ByVal znacka As String, ByVal lokator As String) As String
        Return String.Join("|", {datum, cas, "144", znacka, "59", "001", "59", "002", lokator, "120", "SSB"})
    End Function

    ''' <summary>
    ''' A WAV file of 8-bit mono samples at 11025 Hz.
    ''' </summary>
    Public Function Wav(ByVal data() As Byte) As Byte()
        Dim subor As New List(Of Byte)(Text.Encoding.ASCII.GetBytes("RIFF"))
        subor.AddRange(BitConverter.GetBytes(data.Length + 36))
        subor.AddRange(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
        subor.AddRange({16, 0, 0, 0, 1, 0, 1, 0, &H11, &H2B, 0, 0, &H11, &H2B, 0, 0, 1, 0, 8, 0})
        subor.AddRange(Text.Encoding.ASCII.GetBytes("data"))
        subor.AddRange(BitConverter.GetBytes(data.Length))
        subor.AddRange(data)
        Return subor.ToArray
    End Function

    ''' <summary>
    ''' Makes a log the open one, as the settings hold it between runs.
    ''' </summary>
    Public Sub Otvoreny_log(ByVal cesta As String)
        Nastavenia.Filename = cesta
        Nastavenia.File = Path.GetFileName(cesta)
    End Sub

    ''' <summary>
    ''' Presses a key in a control as the user does, and returns the key that the handlers let in.
    ''' </summary>
    Public Function Stlacit(ByVal prvok As Control, ByVal znak As Char) As Char
        Dim udalost As New KeyPressEventArgs(znak)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(prvok, {udalost})
        Return udalost.KeyChar
    End Function

    ''' <summary>
    ''' Answers the next message boxes in turn (any more with Cancel) and the save dialog with
    ''' ulozit_ako.
    ''' </summary>
    Public Sub Odpovedat(ByVal ParamArray vysledky() As DialogResult)
        spravy.Clear()
        odpovede = New Queue(Of DialogResult)(vysledky)
        If casovac IsNot Nothing Then casovac.Dispose()
        casovac = New Timer With {.Interval = 50, .Enabled = True}
    End Sub

    Private Sub casovac_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles casovac.Tick
        For Each okno As Form In Application.OpenForms.Cast(Of Form).ToList
            If okno.DialogResult <> DialogResult.None Then Continue For
            If okno.GetType.Name = "MessageBoxForm" Then
                spravy.Add(okno.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(okno))
                okno.DialogResult = If(odpovede.Count > 0, odpovede.Dequeue, DialogResult.Cancel)
            ElseIf okno.GetType.Name = "DialogForm" Then
                okno.Controls.OfType(Of ComboBox).First(Function(c) c.Text.EndsWith(".txt")).Text = ulozit_ako
                okno.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
            End If
        Next
    End Sub

End Module
