' Generating WZ drafts in Optima (the stand-in) from ticked ZD orders.
Public Class TestyWZ
    ''' <summary>
    ''' Seed data: ZD/1 (100) has two lines, T1 x5 and T2 x2.5. ZD/2 (101) has one line, and ZD/3
    ''' (102) comes from warehouse 3.
    ''' </summary>
    Private Const Zamowienia As String = "INSERT INTO CDN.TraNag (TrN_TrNID, TrN_NumerNr, TrN_NumerPelny, TrN_MagZrdId, TrN_RazemNetto, TrN_Bufor) VALUES " &
        "(100, 1, 'ZD/1/2026', 1, 10, 0), (101, 2, 'ZD/2/2026', 1, 10, 0), (102, 3, 'ZD/3/2026', 3, 10, 0);" &
        "INSERT INTO CDN.TraElem (TrE_TrEID, TrE_TrNId, TrE_TwrId, TrE_TwrKod, TrE_TwrNazwa, TrE_IloscJM) VALUES " &
        "(500, 100, 1, 'T1', 'Koszulka', 5), (501, 100, 2, 'T2', 'Biustonosz', 2.5), (502, 101, 3, 'T3', 'Torba', 1), (503, 102, 3, 'T3', 'Torba', 1);"

    ''' <summary>
    ''' Reads the status window's text, which collects progress and error messages during
    ''' generation.
    ''' </summary>
    Private Shared Function Status() As String
        Return JK_Eksport_Seltero.JK_Eksport_Seltero_Module.Form_Status.Opis.Text
    End Function

    <Fact>
    Sub Generuje_WZ_z_zaznaczonych_ZD()
        Przygotuj(Zamowienia)
        Ui(Sub()
               Dim f = Forma()
               f.TextBox_Numer_Wniosku_Eksport_Seltero.Text = "W1"
               Kliknij(f.DGV_ZD, "DGV_DOK_ZD_check", 0)
               Kliknij(f.DGV_ZD, "DGV_DOK_ZD_check", 1)
               f.Button_Generuj_WZ.PerformClick()
               Assert.Contains("Dodaję pozycję WZ - [T2] Biustonosz", Status())
               Assert.Contains("Zapisano do bazy .", Status())
               ' One WZ is created for each ticked ZD, numbered in order.
               Assert.Equal("WZ/1/2026,WZ/2/2026", Wiersze(f.DGV_WZ, "DGV_DOK_WZ"))
           End Sub)
        ' Each WZ is saved as a draft (TrN_Bufor 1) in warehouse 2. TrN_NumerObcy holds the source
        ' ZD number, and TrN_Uwagi holds the request number and the source joined by CRLF.
        Assert.Equal("1:ZD/1/2026:Numer wniosku do Huzara : W1" & vbCrLf & "Na podstawie : ZD/1/2026,1:ZD/2/2026:Numer wniosku do Huzara : W1" & vbCrLf & "Na podstawie : ZD/2/2026",
                     Wartosci("TrN_Bufor || ':' || TrN_NumerObcy || ':' || TrN_Uwagi", "CDN.TraNag", "TrN_NumerPelny LIKE 'WZ%' AND TrN_MagZrdId = 2"))
        ' Seeded headers start at 100, so TrE_TrNId < 100 selects only lines of the generated WZ.
        ' Quantities come back with four decimals, so 2.5 reads 2.5000.
        Assert.Equal("T1:Koszulka:5.0000,T2:Biustonosz:2.5000,T3:Torba:1.0000", Wartosci("TrE_TwrKod || ':' || TrE_TwrNazwa || ':' || TrE_IloscJM", "CDN.TraElem", "TrE_TrNId < 100"))
    End Sub

    <Fact>
    Sub Blad_pokazany_na_czerwono_i_nic_nie_zapisane_a_kolejne_generowanie_zapisuje()
        Przygotuj(Zamowienia)
        Ui(Sub()
               Dim f = Forma()
               ' ZD/3 comes from KRAJ_B, which has no SC_B warehouse.
               f.Button3.PerformClick()
               f.Button_Generuj_WZ.PerformClick()
               Dim opis = JK_Eksport_Seltero.JK_Eksport_Seltero_Module.Form_Status.Opis
               Dim blad As Integer = opis.Text.IndexOf("Błąd: ")
               Assert.True(blad >= 0, Status())
               Assert.DoesNotContain("#C", Status())
               ' The five characters at the error are red while the start of the log stays black.
               opis.Select(blad, 5)
               Assert.Equal(Color.Red, opis.SelectionColor)
               opis.Select(0, 5)
               Assert.Equal(Color.Black, opis.SelectionColor)
               ' The failure saves no WZ at all, not even for the ZD documents from warehouse 1.
               Assert.Equal("", Wiersze(f.DGV_WZ, "DGV_DOK_WZ"))
               ' The next generation in the same run logs in again and saves.
               Kliknij(f.DGV_ZD, "DGV_DOK_ZD_check", 0)
               f.Button_Generuj_WZ.PerformClick()
               Assert.DoesNotContain("Błąd", Status())
               Kliknij(f.DGV_ZD, "DGV_DOK_ZD_check", 1)
               f.Button_Generuj_WZ.PerformClick()
               ' Numbering starts again at WZ/1, so the failed run used up no document numbers.
               Assert.Equal("WZ/1/2026,WZ/2/2026", Wiersze(f.DGV_WZ, "DGV_DOK_WZ"))
           End Sub)
    End Sub
End Class
