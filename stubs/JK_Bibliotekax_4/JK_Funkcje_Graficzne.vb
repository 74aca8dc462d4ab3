' Replacement of the maker's library JK_Bibliotekax_4: JK_Funkcje_Graficzne, the hover highlight of
' buttons and JK_Komunikat, the program's message window.
Public Module JK_Funkcje_Graficzne
    Public Enum _Tlo
        Standard
        Zielony
    End Enum

    Public Enum _Ikona
        Ostrzezenie
        Information
    End Enum

    Public Enum _Button_Ikona
        OK
        Anuluj
        Brak
    End Enum

    Public Enum JK_Komunikat_DialogResult_Enum
        Button1
        Button2
    End Enum

    ''' <summary>
    ''' Highlights each button of the control, and of the controls inside it, while the mouse is over it.
    ''' </summary>
    Public Sub JK_Dodaj_Handler_MouseEnter_Leave(ByVal Kontrolka As Control)
        For Each c As Control In Kontrolka.Controls
            If TypeOf c Is Button Then
                Dim kolor As Color = c.BackColor
                AddHandler c.MouseEnter, Sub() c.BackColor = Color.LightSkyBlue
                AddHandler c.MouseLeave, Sub() c.BackColor = kolor
            End If
            JK_Dodaj_Handler_MouseEnter_Leave(c)
        Next
    End Sub

    ''' <summary>
    ''' A modal window with the title, the text ("||" starts a new line) and one or two buttons; it tells
    ''' which button was pressed. The icons and the further options are kept for the callers.
    ''' </summary>
    Public Function JK_Komunikat(ByVal Tlo As _Tlo, ByVal Ikona As _Ikona, ByVal Tytul As String, ByVal Tekst As String,
                                 ByVal Button1_Tekst As String, ByVal Button1_Ikona As _Button_Ikona,
                                 ByVal Button2_Tekst As String, ByVal Button2_Ikona As _Button_Ikona,
                                 ByVal _Modalny As Boolean, ByVal _Szerokosc As Integer, ByVal _Domyslny As DialogResult, ByVal _Czas As Integer,
                                 ByVal Button3_Tekst As String, ByVal Button3_Ikona As _Button_Ikona, ByVal Wlasciciel As Form) As JK_Komunikat_DialogResult_Enum
        Using okno As New Form With {.Text = Tytul, .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen,
                                     .MinimizeBox = False, .MaximizeBox = False, .BackColor = IIf(Tlo = _Tlo.Zielony, Color.PaleGreen, SystemColors.Control)}
            Dim opis As New Label With {.Text = Tekst.Replace("||", vbNewLine), .AutoSize = True, .MaximumSize = New Size(480, 0), .Location = New Point(12, 12)}
            Dim b1 As New Button With {.Text = IIf(Button1_Tekst <> "", Button1_Tekst, Button1_Ikona.ToString), .DialogResult = DialogResult.OK}
            Dim b2 As New Button With {.Text = Button2_Tekst, .DialogResult = DialogResult.Cancel, .Visible = Button2_Tekst <> ""}
            okno.Controls.AddRange({opis, b1, b2})
            okno.ClientSize = New Size(Math.Max(opis.PreferredSize.Width + 24, 260), opis.PreferredSize.Height + 60)
            b2.Location = New Point(okno.ClientSize.Width - b2.Width - 12, okno.ClientSize.Height - b2.Height - 12)
            b1.Location = New Point(IIf(b2.Visible, b2.Left - b1.Width - 6, b2.Left), b2.Top)
            okno.AcceptButton = b1
            okno.CancelButton = b2
            Return IIf(okno.ShowDialog(Wlasciciel) = DialogResult.OK, JK_Komunikat_DialogResult_Enum.Button1, JK_Komunikat_DialogResult_Enum.Button2)
        End Using
    End Function
End Module
