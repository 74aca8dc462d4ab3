' The CSV files for Huzar, behind the demo check.
Public Class TestyEksport
    ''' <summary>
    ''' Two buffered WZ from warehouse 2, each with purchase value 10; each test adds its own lines
    ''' with Pozycja.
    ''' </summary>
    Private Const WZ As String = "INSERT INTO CDN.TraNag (TrN_TrNID, TrN_NumerNr, TrN_NumerPelny, TrN_MagZrdId, TrN_WartoscZakupu, TrN_Bufor) VALUES (200, 1, 'WZ/1/2026', 2, 10, 1), (201, 2, 'WZ/2/2026', 2, 10, 1);"
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test saves into its own empty temporary
    ''' folder. Pliki_i_ich_towary_wedlug_opcji relies on this when it lists every file there.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName

    ''' <summary>Runs the export of the ticked WZ; the user accepts each offered file and each message.</summary>
    Private Function Eksportuj(ByVal Plikow As Integer) As String()
        ' The Return that accepts the save dialog then saves into Folder.
        Ui(Sub() Forma().SaveFileDialog1.InitialDirectory = Folder)
        Dim kroki As New List(Of String)
        For i As Integer = 1 To Plikow
            ' Each file brings a Save As dialog and then the Status window. So answer 0 is the
            ' first file's dialog and answer 1 is that file's status text.
            kroki.AddRange({"Save As", "Return", "Status", "Return"})
        Next
        ' The user starts first because the export blocks the UI thread in its modal windows until
        ' they are answered.
        Dim odpowiedzi = Uzytkownik(kroki.ToArray)
        ' The export is called directly rather than by clicking Button_Generuj_Eksport_Seltero,
        ' whose click brings up the demo window first.
        Ui(Sub() Forma().Generuj_Eksport_Seltero())
        Return odpowiedzi.Result
    End Function

    Private Function Plik(ByVal Nazwa As String) As String
        Return IO.File.ReadAllText(IO.Path.Combine(Folder, Nazwa))
    End Function

    <Fact>
    Sub Zapisuje_plik_z_zaznaczonych_WZ()
        Przygotuj(WZ & Pozycja(200, 1, 3, "SAD0000000001") & Pozycja(201, 2, 1, "SAD0000000002"))
        Ui(Sub()
               Forma().TextBox_Numer_Wniosku_Eksport_Seltero.Text = "W1"
               ' Only WZ/1/2026 is ticked, so the T2 line of WZ 201 must stay out of the file.
               Kliknij(Forma().DGV_WZ, "DGV_DOK_WZ_check", 0)
           End Sub)
        Dim komunikaty = Eksportuj(1)
        ' The quantity reads 3,0000 with a comma because Ui runs the export under the pl-PL
        ' culture.
        Assert.Equal("WLASCICIEL_SKROT;ODBIORCA_SKROT;DATA;SYMBOL;ILOSC;SAD_ZLOZENIA" & vbNewLine &
                     "FIRMA PRZYKLADOWA;FIRMA PRZYKLADOWA;" & Format(Now, "yyyy-MM-dd") & ";T1;3,0000;SAD0000000001" & vbNewLine, Plik("POBRANIE_NR_W1.csv"))
        Assert.Contains("wykonano pomyślnie.", komunikaty(1))
    End Sub

    ''' <summary>
    ''' Only T4 is a TR item, and T1 and T2 carry codes 61091000 and 62121000. With True, False, T4
    ''' goes to the TR file, T3 to the bez file, and T1 and T2 to the z file.
    ''' </summary>
    <Theory>
    <InlineData(False, True, "POBRANIE_NR_W1.csv:T1 T2 T3 T4")>
    <InlineData(True, True, "POBRANIE_NR_W1_Plik_TR.csv:T4|POBRANIE_NR_W1.csv:T1 T2 T3")>
    <InlineData(False, False, "POBRANIE_NR_W1_Plik_bez_6109_6212.csv:T3 T4|POBRANIE_NR_W1_Plik_z_6109_6212.csv:T1 T2")>
    <InlineData(True, False, "POBRANIE_NR_W1_Plik_TR.csv:T4|POBRANIE_NR_W1_Plik_bez_6109_6212.csv:T3|POBRANIE_NR_W1_Plik_z_6109_6212.csv:T1 T2")>
    Sub Pliki_i_ich_towary_wedlug_opcji(ByVal Osobny_TR As Boolean, ByVal Jeden_Plik As Boolean, ByVal Oczekiwane As String)
        Przygotuj(WZ & Pozycja(200, 1, 1, "SAD0000000001") & Pozycja(200, 2, 1, "SAD0000000001") & Pozycja(201, 3, 1, "SAD0000000001") & Pozycja(201, 4, 1, "SAD0000000001"))
        Ui(Sub()
               Forma().TextBox_Numer_Wniosku_Eksport_Seltero.Text = "W1"
               Forma().CheckBox_Genruj_TR.Checked = Osobny_TR
               Forma().CheckBox_Generuj_Jeden_Plik.Checked = Jeden_Plik
               Forma().Button4.PerformClick()
           End Sub)
        Eksportuj(Oczekiwane.Split("|"c).Length)
        ' Each file becomes name:symbols, taken from the fourth field of each row after the
        ' header. Sorting both sides ignores the order of the files.
        Dim pliki = IO.Directory.GetFiles(Folder).Select(Function(p) IO.Path.GetFileName(p) & ":" & String.Join(" ", Plik(IO.Path.GetFileName(p)).Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries).Skip(1).Select(Function(w) w.Split(";"c)(3))))
        Assert.Equal(Oczekiwane.Split("|"c).OrderBy(Function(p) p), pliki.OrderBy(Function(p) p))
    End Sub

    <Fact>
    Sub Wiersz_na_towar_i_SAD_z_suma_ilosci_a_brak_SAD_zglaszany()
        Przygotuj(WZ & Pozycja(200, 1, 3, "SAD0000000001") & Pozycja(201, 1, 2, "SAD0000000001") & Pozycja(200, 1, 4, "SAD0000000002") &
                  Pozycja(200, 2, 1, "SAD12") & Pozycja(200, 3, 1, Nothing))
        Ui(Sub()
               Forma().TextBox_Numer_Wniosku_Eksport_Seltero.Text = "W1"
               Forma().Button4.PerformClick()
           End Sub)
        Dim komunikaty = Eksportuj(1)
        ' T1 with SAD0000000001 sums 3 + 2 = 5 across both WZ, while its SAD0000000002 line stays
        ' apart. T2 with SAD12 and T3 with no SAD both end with an empty SAD field, and the status
        ' reports errors.
        Assert.Equal({"T1;5,0000;SAD0000000001", "T1;4,0000;SAD0000000002", "T2;1,0000;", "T3;1,0000;"},
                     Plik("POBRANIE_NR_W1.csv").Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries).Skip(1).Select(Function(w) w.Substring(w.IndexOf(";T") + 1)))
        Assert.Contains("wykonano ALE z błędami !", komunikaty(1))
    End Sub

    <Fact>
    Sub Wersja_demo_nie_zapisuje_pliku()
        Przygotuj(WZ)
        Ui(Sub() Forma().Button4.PerformClick())
        ' Escape would close an unexpected Save As window. None should come, so the second answer
        ' is Nothing after the 8-second wait.
        Dim odpowiedzi = Uzytkownik("Wersja demonstracyjna", "Return", "Save As", "Escape")
        Ui(Sub() Forma().Button_Generuj_Eksport_Seltero.PerformClick())
        Assert.Contains("wersja demonstracyjna", odpowiedzi.Result(0))
        Assert.Null(odpowiedzi.Result(1))
    End Sub
End Class
