''' <summary>
''' A test form that hands all real work to Frm_main. Text typed into TextBox22 is passed to
''' Frm_main.Spusti_morse_kod at the configured Paris_speed. Hex typed into TextBox23 is written as
''' raw bytes to Frm_main.SerialPort2 when that port is open, and is optionally echoed into the
''' TextBox19 log. Two buttons send fixed hex strings through Frm_main.Poslat_data_TCVR_CI_V.
''' </summary>
Public Class frm_tst

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        TextBox19.Text = ""
    End Sub

    ''' <summary>
    ''' Enter sends the text as a two-element array, with the label "TEST" first and the typed text
    ''' second, then clears the box. An empty box ignores Enter.
    ''' </summary>
    Private Sub TextBox22_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox22.KeyPress
        Dim texty(0 To 1) As String


        If TextBox22.Text.Length > 0 Then

            If e.KeyChar = ChrW(Keys.Enter) Then

                texty(0) = "TEST"
                texty(1) = TextBox22.Text

                If TextBox22.Text.Length > 0 Then
                    Frm_main.Spusti_morse_kod(texty, My.Settings.Paris_speed)
                    TextBox22.Text = ""
                End If


            End If

        End If
    End Sub

    Private Sub TextBox22_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox22.TextChanged

    End Sub

    Private Sub TextBox23_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox23.KeyPress
        Dim s As String = e.KeyChar, final_result As Boolean = True, data_length As Integer, bytes() As Byte, count As Integer
        Dim hexa_text, znaky As String, next_data As String = ""
        ' The key is uppercased before the hex filter below, so lowercase a–f are accepted as A–F.
        e.KeyChar = s.ToUpper
        ' Backspace returns early, so the filter at the end never blocks it.
        If Asc(s) = Keys.Back Then Exit Sub

        If Asc(s) = Keys.Enter Then

            If TextBox23.TextLength = 0 Then
                final_result = False
            End If


            ' Any odd length fails this check. For example, a length of 5 gives 2.5, which rounds
            ' to 2, and 2*2≠5.
            Dim pocet_bajtov As Integer = TextBox23.TextLength / 2

            If pocet_bajtov * 2 <> TextBox23.TextLength Then final_result = False

            If final_result = False Then
                MsgBox("Zadajte kompletné údaje pre hexa dáta !", MsgBoxStyle.Exclamation)
            Else

                If Frm_main.Is_open_port(Frm_main.SerialPort2) = True Then


                    hexa_text = TextBox23.Text
                    ' Each character of Prevod_chr's result is written as one byte.
                    znaky = Prevod_chr(hexa_text)

                    data_length = Len(znaky)
                    count = 1
                    ReDim bytes(0 To data_length - 1)

                    Do While (count <= data_length)
                        bytes(count - 1) = CByte(Asc(Mid$(znaky, count, 1)))
                        ' Builds a spaced echo from hex pairs, so "0A1B" becomes "0A 1B".
                        next_data += Mid$(hexa_text, (count * 2) - 1, 2)
                        If count < data_length Then next_data += " "
                        count += 1
                    Loop
                    Frm_main.SerialPort2.Write(bytes, 0, data_length)

                    If CheckBox9.Checked = True Then
                        TextBox19.Text &= "TX: " & next_data & vbNewLine
                    End If

                End If

            End If

        End If


        ' Only 0–9 and A–F are kept. Any other key, Enter included, is replaced by ChrW(3) and so
        ' never enters the text.
        If Not (IsNumeric(e.KeyChar)) Then
            Select Case e.KeyChar
                Case "A", "B", "C", "D", "E", "F"
                    Exit Sub
                Case Else
                    e.KeyChar = ChrW(3)
            End Select
        End If

    End Sub

    Private Sub TextBox23_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox23.TextChanged

    End Sub

    Private Sub Frm_tst_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing resets the log and turns off echo, so the form reopens clean.
        TextBox19.Text = ""
        CheckBox9.Checked = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A fixed hex command is passed unchanged to Frm_main for sending.
        Dim hexa As String = "FEFE00560C0101FD"
        Frm_main.Poslat_data_TCVR_CI_V(hexa)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim hexa As String = "FEFE00560C0001FD"
        Frm_main.Poslat_data_TCVR_CI_V(hexa)
    End Sub

    Private Sub Frm_tst_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
