' Assigning and removing the request number (attribute NUMER_DTA).
Public Class TestyNumer
    ''' <summary>
    ''' Seed rows: ZD 100 and 101 sit in warehouse 1 with TrN_Bufor 0, and WZ 200 and 201 sit in
    ''' warehouse 2 with TrN_Bufor 1. The assertions below refer to these documents by their
    ''' TrN_TrNID values.
    ''' </summary>
    Private Const Dokumenty As String = "INSERT INTO CDN.TraNag (TrN_TrNID, TrN_NumerNr, TrN_NumerPelny, TrN_MagZrdId, TrN_RazemNetto, TrN_Bufor) VALUES " &
        "(100, 1, 'ZD/1/2026', 1, 10, 0), (101, 2, 'ZD/2/2026', 1, 10, 0), (200, 1, 'WZ/1/2026', 2, 0, 1), (201, 2, 'WZ/2/2026', 2, 0, 1);"

    <Fact>
    Sub Przypisuje_numer_zaznaczonym()
        Przygotuj(Dokumenty)
        Ui(Sub()
               Dim f = Forma()
               ' A number made only of spaces leaves the assign button disabled. The stored value
               ' below is W'1, so the surrounding spaces are trimmed and the apostrophe reaches
               ' the database intact.
               f.TextBox_Numer_Wniosku_Eksport_Seltero.Text = "   "
               Assert.False(f.Button_Przypisz_Nr.Enabled)
               f.TextBox_Numer_Wniosku_Eksport_Seltero.Text = " W'1 "
               Kliknij(f.DGV_ZD, "DGV_DOK_ZD_check", 0)
               Kliknij(f.DGV_WZ, "DGV_DOK_WZ_check", 1)
               f.Button_Przypisz_Nr.PerformClick()
               ' Only the unticked document is still listed in each grid after assignment: ZD/1
               ' and WZ/2 received the number.
               Assert.Equal("ZD/2/2026", Wiersze(f.DGV_ZD, "DGV_DOK_ZD"))
               Assert.Equal("WZ/1/2026", Wiersze(f.DGV_WZ, "DGV_DOK_WZ"))
           End Sub)
        ' There are exactly two attribute rows, one for each ticked document (100 and 201), all
        ' under code NUMER_DTA.
        Assert.Equal("NUMER_DTA:W'1:100,NUMER_DTA:W'1:201", Wartosci("DAt_Kod || ':' || DAt_WartoscTxt || ':' || DAt_TrNId", "CDN.DokAtrybuty", ""))
    End Sub

    <Fact>
    Sub Przypisanie_pyta_przed_zamiana_numeru()
        Przygotuj(Dokumenty & Nr(100, "STARY") & Nr(200, "STARY"))
        Ui(Sub()
               ' After these steps the assignment covers all four documents, as the final check
               ' shows. Documents 101 and 201 had no number and get NOWY without a prompt.
               Forma().CheckBox_Bez_Numeru.Checked = False
               Forma().TextBox_Numer_Wniosku_Eksport_Seltero.Text = "NOWY"
               Forma().Button3.PerformClick()
               Forma().Button4.PerformClick()
           End Sub)
        ' "Tak" for the ZD replaces its number, "Nie" for the WZ keeps it; documents without a number get it.
        Dim pytania = Uzytkownik("Uwaga!", "Return", "Uwaga!", "Escape")
        Ui(Sub() Forma().Button_Przypisz_Nr.PerformClick())
        ' The prompt quotes the document, its old number and the new number on two lines.
        Assert.Contains("Dokument : ZD/1/2026 ma już przypisany Nr wniosku Huzara : STARY" & vbNewLine & "Czy zamienić numer wniosku na : NOWY", pytania.Result(0))
        Assert.Contains("WZ/1/2026", pytania.Result(1))
        Assert.Equal("100:NOWY,101:NOWY,200:STARY,201:NOWY", Wartosci("DAt_TrNId || ':' || DAt_WartoscTxt", "CDN.DokAtrybuty", ""))
    End Sub

    <Fact>
    Sub Usuwa_numer_po_potwierdzeniu()
        ' Another attribute of the same documents keeps its value.
        Przygotuj(Dokumenty & Nr(100, "STARY") & Nr(200, "STARY") & "INSERT INTO CDN.DokAtrybuty (DAt_Kod, DAt_DeAId, DAt_WartoscTxt, DAt_TrNId) VALUES ('INNY', 5, 'X', 100), ('INNY', 5, 'X', 200);")
        Ui(Sub()
               Forma().CheckBox_Bez_Numeru.Checked = False
               Forma().Button3.PerformClick()
               Forma().Button4.PerformClick()
           End Sub)
        ' One confirmation for all; documents without a number get no attribute.
        Dim pytania = Uzytkownik("Uwaga!", "Return", "Uwaga!", "Return")
        Ui(Sub() Forma().Button_Usun_Nr.PerformClick())
        ' A null second result shows that the second queued answer was never consumed.
        Assert.Null(pytania.Result(1))
        ' Removal keeps the NUMER_DTA rows of 100 and 200 with an empty value. Documents 101 and
        ' 201 never had one.
        Assert.Equal("100:,100:X,200:,200:X", Wartosci("DAt_TrNId || ':' || DAt_WartoscTxt", "CDN.DokAtrybuty", ""))
        Ui(Sub() Assert.Equal(2, Forma().DGV_ZD.Rows.Count))
    End Sub
End Class
