' Start, list filters, ticking and colours: through the program's default form instance.

Public Class TestyListy
    ''' <summary>
    ''' Only ZD 100 and 101 and WZ 200 and 201 should be listed. ZD 102 is fully returned, ZD 103 is
    ''' from warehouse 2, ZD 104 is in the buffer, WZ 202 is not in the buffer, and WZ 203 is from
    ''' warehouse 1.
    ''' </summary>
    Private Const ZD_i_WZ As String = "INSERT INTO CDN.TraNag (TrN_TrNID, TrN_NumerNr, TrN_NumerPelny, TrN_MagZrdId, TrN_RazemNetto, TrN_WartoscZakupu, TrN_KursL, TrN_Bufor, TrN_ZwroconoCalaIlosc) VALUES " &
        "(100, 1, 'ZD/1/2026', 1, 100, 0, 1, 0, 0), (101, 2, 'ZD/2/2026', 3, 50.5, 0, 1, 0, 0), (102, 3, 'ZD/3/2026', 1, 7, 0, 1, 0, 3), (103, 4, 'ZD/4/2026', 2, 7, 0, 1, 0, 0), (104, 5, 'ZD/5/2026', 1, 7, 0, 1, 1, 0), " &
        "(200, 1, 'WZ/1/2026', 2, 0, 1000, 4, 1, 0), (201, 2, 'WZ/2/2026', 2, 0, 0, 1, 1, 0), (202, 3, 'WZ/3/2026', 2, 0, 9, 1, 0, 0), (203, 4, 'WZ/4/2026', 1, 0, 9, 1, 1, 0);"

    <Fact>
    Sub Start_laczy_i_wczytuje_listy()
        ' The program's own start opens its window (the tests' instance is closed first).
        Ui(Sub() JK_Eksport_Seltero.My.MyProject.Forms.Form_Eksport_Seltero = Nothing)
        ' The built program runs under mono. The title is a regular expression matched whole,
        ' hence the escaped brackets, and the process is killed whether or not its window came.
        Dim program = Process.Start("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JKEksportSeltero.exe") & """")
        Try
            Assert.NotNull(Okno("Eksport_Seltero \[ver.1.0.0.0\]", 30))
        Finally
            program.Kill()
        End Try
        ' Reading the default instance makes a new form on the UI thread for the checks that
        ' follow.
        Ui(Sub() Forma())
        Przygotuj(ZD_i_WZ)
        Ui(Sub()
               ' A Tag of True shows that the connection opened.
               Assert.Equal(True, Forma().Tag)
               Assert.Equal("Eksport_Seltero [ver.1.0.0.0]", Forma().Text)
               Assert.Equal("ZD/1/2026,ZD/2/2026", Wiersze(Forma().DGV_ZD, "DGV_DOK_ZD"))
               Assert.Equal("WZ/1/2026,WZ/2/2026", Wiersze(Forma().DGV_WZ, "DGV_DOK_WZ"))
               ' 1000 divided by WZ/1's rate of 4 gives 250.
               Assert.Equal(250D, CDec(Forma().DGV_WZ.Rows(0).Cells("DGV_DOK_WZ_WARTOSC").Value))
               ' Nothing is ticked yet, so assigning a number stays off.
               Assert.False(Forma().Button_Przypisz_Nr.Enabled)
           End Sub)
    End Sub

    <Fact>
    Sub Filtry_wykluczaja_sie_a_odswiezenie_wczytuje()
        ' Only ZD 100 and WZ 200 carry A'B, and WZ 201 carries C. The quote checks that the number
        ' is escaped in the filter.
        Przygotuj(ZD_i_WZ & Nr(100, "A'B") & Nr(200, "A'B") & Nr(201, "C"))
        Ui(Sub()
               Dim f = Forma()
               ' The form starts with the no-number filter, so only ZD/2 shows and no WZ at all.
               Assert.Equal("ZD/2/2026", Wiersze(f.DGV_ZD, "DGV_DOK_ZD"))
               Assert.Equal("", Wiersze(f.DGV_WZ, "DGV_DOK_WZ"))
               ' The spaces around the number must not stop it from matching.
               f.TextBox_Numer_Wniosku_Eksport_Seltero.Text = " A'B "
               f.CheckBox_Wskazany_Numer.Checked = True
               ' Ticking one filter unticks the other, in both directions.
               Assert.False(f.CheckBox_Bez_Numeru.Checked)
               Assert.Equal("ZD/1/2026", Wiersze(f.DGV_ZD, "DGV_DOK_ZD"))
               Assert.Equal("WZ/1/2026", Wiersze(f.DGV_WZ, "DGV_DOK_WZ"))
               f.CheckBox_Bez_Numeru.Checked = True
               Assert.False(f.CheckBox_Wskazany_Numer.Checked)
               Assert.Equal("ZD/2/2026", Wiersze(f.DGV_ZD, "DGV_DOK_ZD"))
               ' With neither filter ticked, every listed document shows.
               f.CheckBox_Bez_Numeru.Checked = False
               Assert.Equal("ZD/1/2026,ZD/2/2026", Wiersze(f.DGV_ZD, "DGV_DOK_ZD"))
               Assert.Equal("WZ/1/2026,WZ/2/2026", Wiersze(f.DGV_WZ, "DGV_DOK_WZ"))
               Assert.Equal("A'B,C", Wiersze(f.DGV_WZ, "DGV_DOK_WZ_NR_Eksport_Seltero"))
               ' The new ZD appears only after the refresh button reloads the lists.
               Tabela_WykonajPolecenie(Dok(105, "ZD/6/2026", 1, 1, 0), False, 0)
               f.Button_Odswiez.PerformClick()
               Assert.Equal("ZD/1/2026,ZD/2/2026,ZD/6/2026", Wiersze(f.DGV_ZD, "DGV_DOK_ZD"))
           End Sub)
    End Sub

    <Fact>
    Sub Zaznacz_wszystko_liczy_wartosc_i_wlacza_przyciski()
        Przygotuj(ZD_i_WZ)
        Ui(Sub()
               Dim f = Forma()
               ' Button3 ticks all ZD, and 100 + 50,50 gives 150,50 in the header. The export
               ' stays off because no WZ is ticked.
               f.Button3.PerformClick()
               Assert.Equal("Wartość : " & vbNewLine & "   150,50", f.DGV_ZD.Columns("DGV_DOK_ZD_WARTOSC").HeaderText)
               Assert.True(f.Button_Generuj_WZ.Enabled)
               Assert.True(f.Button_Usun_Nr.Enabled)
               Assert.False(f.Button_Generuj_Eksport_Seltero.Enabled)
               ' Button4 ticks both WZ, and 250 + 0 gives 250,00.
               f.Button4.PerformClick()
               Assert.Equal("Wartość : " & vbNewLine & "   250,00", f.DGV_WZ.Columns("DGV_DOK_WZ_WARTOSC").HeaderText)
               Assert.Equal("Generuj plik do Huzara", f.Button_Generuj_Eksport_Seltero.Text)
           End Sub)
    End Sub

    <Fact>
    Sub Zaznaczanie_klikniecie_odwrocenie_odznaczenie_i_zerowa_wartosc()
        Przygotuj(ZD_i_WZ)
        Ui(Sub()
               Dim f = Forma()
               ' A ticked WZ worth 0,00 turns the export and remove buttons on.
               Kliknij(f.DGV_WZ, "DGV_DOK_WZ_check", 1)
               Assert.Equal("Wartość : " & vbNewLine & "   0,00", f.DGV_WZ.Columns("DGV_DOK_WZ_WARTOSC").HeaderText)
               Assert.True(f.Button_Generuj_Eksport_Seltero.Enabled)
               Assert.True(f.Button_Usun_Nr.Enabled)
               Kliknij(f.DGV_ZD, "DGV_DOK_ZD_check", 0)
               Assert.True(f.Button_Generuj_WZ.Enabled)
               ' Unticking all ZD leaves "Usuń nr" on while a WZ is ticked.
               f.Button2.PerformClick()
               Assert.False(f.Button_Generuj_WZ.Enabled)
               Assert.True(f.Button_Usun_Nr.Enabled)
               ' Clicking the WZ again unticks it; then nothing is ticked anywhere.
               Kliknij(f.DGV_WZ, "DGV_DOK_WZ_check", 1)
               Assert.False(f.Button_Generuj_Eksport_Seltero.Enabled)
               Assert.False(f.Button_Usun_Nr.Enabled)
               ' Inverting ticks the unticked rows and unticks the ticked ones.
               Kliknij(f.DGV_ZD, "DGV_DOK_ZD_check", 0)
               ' With only ZD/1 ticked, Button6 leaves just ZD/2 (50,50). No WZ is ticked, so
               ' Button7 ticks both (250,00).
               f.Button6.PerformClick()
               Assert.Equal("Wartość : " & vbNewLine & "   50,50", f.DGV_ZD.Columns("DGV_DOK_ZD_WARTOSC").HeaderText)
               f.Button7.PerformClick()
               Assert.Equal("Wartość : " & vbNewLine & "   250,00", f.DGV_WZ.Columns("DGV_DOK_WZ_WARTOSC").HeaderText)
               ' Unticking all in each grid leaves the buttons as a recount does.
               f.Button2.PerformClick()
               Assert.True(f.Button_Usun_Nr.Enabled)
               f.Button5.PerformClick()
               Assert.False(f.Button_Usun_Nr.Enabled)
               Assert.False(f.Button_Generuj_Eksport_Seltero.Enabled)
               Kliknij(f.DGV_ZD, "DGV_DOK_ZD_check", 0)
               f.Button2.PerformClick()
               ' Once nothing is ticked, the header loses its sum.
               Assert.Equal("Wartość", f.DGV_ZD.Columns("DGV_DOK_ZD_WARTOSC").HeaderText)
               Assert.False(f.Button_Usun_Nr.Enabled)
           End Sub)
    End Sub

    <Fact>
    Sub WZ_w_buforze_na_zielono()
        Przygotuj(ZD_i_WZ)
        Ui(Sub()
               ' Refresh redraws the grid before the cell styles are read.
               Forma().DGV_WZ.Refresh()
               ' Both listed WZ have TrN_Bufor set to 1.
               Assert.Equal(Color.Green, Forma().DGV_WZ.Rows(0).Cells("DGV_DOK_WZ").Style.ForeColor)
               Assert.Equal(Color.Green, Forma().DGV_WZ.Rows(1).Cells("DGV_DOK_WZ").Style.ForeColor)
           End Sub)
    End Sub
End Class
