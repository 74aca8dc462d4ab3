' Test helpers: one UI thread for the program's forms, the rows each test puts in, and a user who
' answers modal windows with xdotool.

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

Module Pomoc
    Private ReadOnly Watek As Control = Uruchom()
    Private Nastepny As Integer = 1000

    ''' <summary>The rows every test starts from: warehouses, the partner _DTA, CN codes and items T1 to T4.</summary>
    Private Const Baza As String = "TRUNCATE CDN.DokAtrybuty, CDN.TraSElem, CDN.TraElem, CDN.TraNag, CDN.Towary, CDN.KodyCN, CDN.Magazyny, CDN.Kontrahenci RESTART IDENTITY;" &
        "INSERT INTO CDN.Magazyny VALUES (1, 'KRAJ_A'), (2, 'SC_A'), (3, 'KRAJ_B');" &
        "INSERT INTO CDN.Kontrahenci VALUES (1, '_DTA');" &
        "INSERT INTO CDN.KodyCN VALUES (1, '61091000'), (2, '62121000'), (3, '42021100');" &
        "INSERT INTO CDN.Towary VALUES (1, 'T1', 'Koszulka', 'CN', 1), (2, 'T2', 'Biustonosz', 'CN', 2), (3, 'T3', 'Torba', 'CN', 3), (4, 'T4', 'Torba', 'TR', 3);"

    Private Function Uruchom() As Control
        Dim gotowe As New Threading.ManualResetEvent(False)
        Dim c As Control = Nothing
        Dim t As New Threading.Thread(Sub()
                                          c = New Control
                                          c.CreateControl()
                                          gotowe.Set()
                                          Application.Run()
                                      End Sub) With {.IsBackground = True}
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        gotowe.WaitOne()
        Return c
    End Function

    ''' <summary>Runs the action on the UI thread, as the program's own events run for a Polish user.</summary>
    Sub Ui(ByVal a As Action)
        Watek.Invoke(Sub()
                         Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
                         a()
                     End Sub)
    End Sub

    Function Forma() As JK_Eksport_Seltero.Form_Eksport_Seltero
        Return JK_Eksport_Seltero.My.MyProject.Forms.Form_Eksport_Seltero
    End Function

    ''' <summary>
    ''' Puts in the base rows and the test's own, sets the options back to those the form starts with
    ''' and shows the lists.
    ''' </summary>
    Sub Przygotuj(ByVal Sql As String)
        Ui(Sub()
               Dim f = Forma()
               Tabela_WykonajPolecenie(Baza & Sql, False, 0)
               f.TextBox_Numer_Wniosku_Eksport_Seltero.Text = ""
               f.CheckBox_Wskazany_Numer.Checked = False
               f.CheckBox_Bez_Numeru.Checked = True
               f.CheckBox_Generuj_Jeden_Plik.Checked = True
               f.CheckBox_Genruj_TR.Checked = False
               If f.Visible Then f.Button_Odswiez.PerformClick() Else f.Show()
               Application.DoEvents()
           End Sub)
    End Sub

    ''' <summary>SQL for an order or WZ header: id, full number, warehouse, value, buffer.</summary>
    Function Dok(ByVal Id As Integer, ByVal Numer As String, ByVal Magazyn As Integer, ByVal Wartosc As Decimal, ByVal Bufor As Integer) As String
        Return String.Format(Globalization.CultureInfo.InvariantCulture, "INSERT INTO CDN.TraNag (TrN_TrNID, TrN_NumerNr, TrN_NumerPelny, TrN_MagZrdId, TrN_RazemNetto, TrN_WartoscZakupu, TrN_Bufor) VALUES ({0}, {0}, '{1}', {2}, {3}, {3}, {4});", Id, Numer, Magazyn, Wartosc, Bufor)
    End Function

    ''' <summary>SQL for the request number attribute of a document.</summary>
    Function Nr(ByVal Id As Integer, ByVal Numer As String) As String
        Return "INSERT INTO CDN.DokAtrybuty (DAt_Kod, DAt_DeAId, DAt_WartoscTxt, DAt_TrNId) VALUES ('NUMER_DTA', 7, '" & Numer.Replace("'", "''") & "', " & Id & ");"
    End Function

    ''' <summary>
    ''' SQL for a line of item T{Towar} on a document, taken from a lot of its own delivery document, whose
    ''' SAD attribute is Sad (none where Nothing).
    ''' </summary>
    Function Pozycja(ByVal Dokument As Integer, ByVal Towar As Integer, ByVal Ilosc As Integer, ByVal Sad As String) As String
        Nastepny += 2
        Dim n As Integer = Nastepny
        Return String.Format("INSERT INTO CDN.TraNag (TrN_TrNID, TrN_NumerNr, TrN_NumerPelny, TrN_MagZrdId) VALUES ({0}, {0}, 'PZ/{0}', 2);" &
                             "INSERT INTO CDN.TraElem (TrE_TrEID, TrE_TrNId, TrE_TwrId, TrE_TwrKod, TrE_TwrNazwa, TrE_IloscJM) VALUES ({0}, {0}, {2}, 'T{2}', '', {3}), ({1}, {4}, {2}, 'T{2}', '', {3});" &
                             "INSERT INTO CDN.TraSElem VALUES ({0}, {0}, NULL, {3}), ({1}, {1}, {0}, {3});", n, n + 1, Towar, Ilosc, Dokument) &
               IIf(Sad Is Nothing, "", "INSERT INTO CDN.DokAtrybuty (DAt_Kod, DAt_DeAId, DAt_WartoscTxt, DAt_TrNId) VALUES ('SAD', 21, '" & Sad & "', " & n & ");")
    End Function

    Function Wartosci(ByVal Pole As String, ByVal Tabela As String, ByVal Warunek As String) As String
        Return String.Join(",", Tabela_Select(Pole, Tabela, Warunek, Pole, False, 0).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
    End Function

    Function Wiersze(ByVal Siatka As DataGridView, ByVal Kolumna As String) As String
        Return String.Join(",", Siatka.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(Kolumna).Value.ToString))
    End Function

    ''' <summary>A click on a grid's cell, as the grid raises it.</summary>
    Sub Kliknij(ByVal Siatka As DataGridView, ByVal Kolumna As String, ByVal Wiersz As Integer)
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Siatka, {New DataGridViewCellEventArgs(Siatka.Columns(Kolumna).Index, Wiersz)})
    End Sub

    ''' <summary>
    ''' A user who, for each pair of title and keys, waits for the window with that title, reads its
    ''' text and presses the keys in it; Nothing for a window that did not come.
    ''' </summary>
    Function Uzytkownik(ByVal ParamArray Kroki() As String) As Task(Of String())
        Return Task.Run(Function()
                            Dim teksty(Kroki.Length \ 2 - 1) As String
                            For i As Integer = 0 To Kroki.Length - 1 Step 2
                                teksty(i \ 2) = Odpowiedz(Kroki(i), Kroki(i + 1))
                            Next
                            Return teksty
                        End Function)
    End Function

    ''' <summary>The visible window whose whole title fits the pattern, waited for up to Sekundy; Nothing if none came.</summary>
    Function Okno(ByVal Tytul As String, ByVal Sekundy As Integer) As String
        Dim p = Process.Start(New ProcessStartInfo("timeout", Sekundy & " xdotool search --sync --onlyvisible --name ""^" & Tytul & "$""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim id As String = p.StandardOutput.ReadLine()
        p.WaitForExit()
        Return id
    End Function

    Private Function Odpowiedz(ByVal Tytul As String, ByVal Klawisze As String) As String
        Dim okno As String = Pomoc.Okno(Tytul, 8)
        If okno Is Nothing Then Return Nothing
        Threading.Thread.Sleep(300)
        Dim tekst As String = Watek.Invoke(Function() String.Join("|", Application.OpenForms.Cast(Of Form).Where(Function(f) f.Text = Tytul).SelectMany(Function(f) f.Controls.OfType(Of Label)).Select(Function(l) l.Text)))
        Process.Start("xdotool", "windowfocus --sync " & okno & " key --delay 100 " & Klawisze).WaitForExit()
        Threading.Thread.Sleep(300)
        Return tekst
    End Function
End Module
