' Replacement of the maker's library JK_Bibliotekax_4: Module_JK_Funkcje, the wait cursor and the
' licence check.
Public Module Module_JK_Funkcje
    ''' <summary>
    ''' Brackets a long task: the wait cursor on, then off.
    ''' </summary>
    Public Sub JK_Powiedz(ByVal _Czekaj As Boolean)
        Cursor.Current = IIf(_Czekaj, Cursors.WaitCursor, Cursors.Default)
    End Sub

    ''' <summary>
    ''' The licence check: this copy has no licence, so it always runs as a demo and says so.
    ''' </summary>
    Public Function JK_Czy_Demo() As Boolean
        JK_Komunikat(_Tlo.Standard, _Ikona.Information, "Wersja demonstracyjna", "Ta kopia programu działa jako wersja demonstracyjna.||Ta funkcja jest w niej niedostępna.", "OK", _Button_Ikona.OK, "", _Button_Ikona.Brak, True, -1, DialogResult.OK, -1, "", _Button_Ikona.Brak, Nothing)
        Return True
    End Function
End Module
