' Creates new stock documents through the CDNBase/CDNHlmn COM objects, one for each source
' document ticked in the form's grid, copying that document's items and quantities.
' Generuj_Dokumenty drives the fixed sequence: log in, open a session, build the documents, save
' the session, then log out. The steps share the module-level Application, Login, Sesja,
' Dokumenty, Podmiot and Magazyny fields, so each step relies on the fields set by the steps
' before it. Any failure sets GenerujDokumenty_BLAD and writes the error to the status form.
Imports System.Runtime.InteropServices
Imports JK_Bibliotekax_4


Module GenerujDokumenty

    '_____________________________________________________________

    Dim Application As CDNBase.Application = New CDNBase.ApplicationClass
    Dim Login As CDNBase.ILogin
    ''' <summary>
    ''' Set by JK_OPT_Sesja_Ustal; every object created through it is written to the database only
    ''' when JK_OPT_Sesja_Zapisz calls Save.
    ''' </summary>
    Dim Sesja As CDNBase.AdoSession

    Dim Dokumenty As CDNHlmn.DokumentyHaMag
    ''' <summary>
    ''' The contractor with code _DTA, assigned as Podmiot to every document built in
    ''' JK_OPT_Dodaj_Dokument.
    ''' </summary>
    Dim Podmiot As Object
    Dim Magazyny As CDNHlmn.Magazyny

    '_____________________________________________________________

    Public GenerujDokumenty_BLAD As Boolean = False


    '_____________________________________________________________
    Public Sub JK_OPT_Logowanie()

        Call Form_Status_Dodaj_Opis("Logowanie do Opt!my...", False, "", False, False)

        Dim Opt_Login = JK_Bibliotekax_4.Module_JK_Tabele.__OPT_Operator
        Dim Opt_Haslo = JK_Bibliotekax_4.Module_JK_Tabele.__OPT_Haslo
        Dim Opt_Baza = JK_Bibliotekax_4.Module_JK_Tabele.__OPT_Baza

        Call JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj_Sciezka_Optima

        ' Both the process directory and My.Computer's directory are pointed at the path read from
        ' the registry before the application object is created below.
        Environment.CurrentDirectory = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj_Sciezka_Optima
        My.Computer.FileSystem.CurrentDirectory = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj_Sciezka_Optima

        ' A fresh application object replaces the one from the field initialiser. LockApp is taken
        ' before Login and released by UnlockApp in JK_OPT_Wylogowanie.
        Application = New CDNBase.ApplicationClass
        Application.LockApp(513, 5000, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value)
        Login = Application.Login(Opt_Login, Opt_Haslo, Opt_Baza, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value)

        Call Form_Status_Dodaj_Opis("Logowanie do Opt!my poprawne.", False, "", False, False)

    End Sub


    '_____________________________________________________________
    Public Sub JK_OPT_Wylogowanie()

        Call Form_Status_Dodaj_Opis("Wylogowanie z Opt!my...", False, "", False, False)

        ' After this sub, Application is Nothing, so a second logout without a new login throws at
        ' UnlockApp.
        Login = Nothing

        Application.UnlockApp()

        Application = Nothing

        Call Form_Status_Dodaj_Opis("Wylogowano z Opt!my.", False, "", False, False)

    End Sub


    '_____________________________________________________________
    Public Sub JK_OPT_Sesja_Ustal()
        Call Form_Status_Dodaj_Opis("Otwieram sesję...", False, "", False, False)
        ' Needs Login from JK_OPT_Logowanie; if login has not run, Login is Nothing and this line
        ' throws.
        Sesja = Login.CreateSession

        Dokumenty = Sesja.CreateObject("CDN.DokumentyHaMag", Nothing)

        Podmiot = Sesja.CreateObject("CDN.Kontrahenci", Reflection.Missing.Value).Item("Knt_Kod = '_DTA' ")

        Magazyny = Sesja.CreateObject("CDN.Magazyny", Nothing)

        Call Form_Status_Dodaj_Opis("Otworzyłem sesję.", False, "", False, False)
    End Sub


    '_____________________________________________________________
    Public Sub JK_OPT_Sesja_Zapisz()
        Call Form_Status_Dodaj_Opis("Zapisuję do bazy ...", False, "", False, False)
        Sesja.Save
        Call Form_Status_Dodaj_Opis("Zapisano do bazy .", False, "", False, False)
    End Sub


    '_____________________________________________________________
    Public Sub JK_OPT_Dodaj_Dokument()

        'Dodaj nowe
        'Bufor: 1 (tylko w buforze)


        Dim s As String = ""

        ' Builds an OR filter from the ticked rows, e.g. IDs 12 and 15 give " TrN_TrNID=12 or
        ' TrN_TrNID=15".
        For Each r As DataGridViewRow In Form_Eksport_Seltero.DGV_ZD.Rows
            If (r.Cells("DGV_DOK_ZD_check").Value) = True Then
                s = s & IIf(s <> "", " or ", "") & " TrN_TrNID=" & CLng(r.Cells("DGV_DOK_ZD_ID").Value)
            End If
        Next

        ' One row per selected source document, with the symbol of its source warehouse
        ' (TrN_MagZrdId).
        Dim Tabela_ZD As DataTable = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("TrN_TrNID, TrN_Numerpelny, Mag_Symbol", "CDN.TraNag INNER JOIN CDN.Magazyny ON CDN.TraNag.TrN_MagZrdId = CDN.Magazyny.Mag_MagId", s, "", False, 0)

        For Each rTrN As DataRow In Tabela_ZD.Rows

            Dim t As CDNHlmn.IDokumentHaMag = Dokumenty.AddNew
            Dim Mag_Docelowy As CDNHlmn.IMagazyn = Nothing

            t.Rodzaj = 306000
            t.TypDokumentu = 306

            ' 2024.07.10 - Poprawiono tworzenie magazynu by usuwało tylko 5 "xxx_" z numeru

            Mag_Docelowy = Magazyny("Mag_Symbol='SC_" & Replace(Mid(rTrN("Mag_Symbol"), 6), "'", "''") & "'")

            ' The source's full number is kept as the foreign number and repeated in Uwagi,
            ' linking the new document back to it.
            t.NumerObcy = rTrN("TrN_Numerpelny")

            t.Bufor = 1
            ' Takes the trimmed request number from the form at the moment each document is built.
            t.Uwagi = "Numer wniosku do Huzara : " & Form_Eksport_Seltero.TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim & vbCrLf & "Na podstawie : " & rTrN("TrN_Numerpelny")


            t.DataWys = Now()

            t.Podmiot = Podmiot

            ' The warehouse is looked up as "SC_" plus the source symbol from its sixth character
            ' on, with single quotes doubled; e.g. source "ABCD_X1" gives "SC_X1".
            t.MagazynZrodlowy = Mag_Docelowy


            'Waluta i kursy:
            t.WalutaSymbol = "USD"
            ' PrzeliczPoZmianieWaluty runs last, after the currency, rate number and rate date are
            ' all set.
            t.NumerKursu = 3
            t.DataKur = Now()
            t.PrzeliczPoZmianieWaluty("DataKur")

            'Dodawanie pozycji:
            Dim tt = t.Elementy
            Dim ItemX As CDNHlmn.IElementHaMag

            ' Items of the current source document only, selected by its ID.
            Dim Tabela_ZD_Pozycje As DataTable = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("TrE_TwrId, " & _
                                                                                            "TrE_TwrKod, " & _
                                                                                            "TrE_TwrNazwa, " & _
                                                                                            "TrE_IloscJM, " & _
                                                                                            "TrE_TrNId", "CDN.TraElem", "TrE_TrNId =" & CLng(rTrN("TrN_TrNID")), "", False, 0)

            For Each R_Poz As DataRow In Tabela_ZD_Pozycje.Rows
                Call Form_Status_Dodaj_Opis("Dodaję pozycję WZ - [" & R_Poz.Item("TrE_TwrKod") & "] " & R_Poz.Item("TrE_TwrNazwa"), False, "", False, False)

                ItemX = tt.AddNew
                ItemX.TowarID = R_Poz.Item("TrE_TwrId")
                ItemX.Ilosc = R_Poz.Item("TrE_IloscJM")

                ' Ilosc is read back after assignment; if the item object changed it, a "#C"
                ' warning shows both amounts, e.g. 1234567 formatted as "1 234 567".
                If ItemX.Ilosc <> R_Poz.Item("TrE_IloscJM") Then
                    Call Form_Status_Dodaj_Opis("#C Dodawana pozycja ma inną ilość niż na dokumencie ZD!" & vbCrLf & _
                                                "   Ilość z ZD to " & Format(R_Poz.Item("TrE_IloscJM"), "### ### ##0") & " , a ilość w WZ to " & Format(ItemX.Ilosc, "### ### ##0"), False, "", False, False)

                End If

                ' Reported once per item.
                Call Form_Status_Dodaj_Opis("Dodano pozycje WZ.", False, "", False, False)

            Next

        Next

    End Sub


    '_____________________________________________________________
    Public Sub Generuj_Dokumenty()

        ' An exception in any step skips the remaining ones, so JK_OPT_Sesja_Zapisz is not reached
        ' and nothing from this run is saved.
        Try

            Call JK_OPT_Logowanie()
            Call JK_OPT_Sesja_Ustal()
            Call JK_OPT_Dodaj_Dokument()
            Call JK_OPT_Sesja_Zapisz()

        Catch ex As Exception

            ' Only ever set to True in this module. The inner exception's message is shown when
            ' there is one, otherwise the outer one's.
            GenerujDokumenty_BLAD = True

            If IsNothing(ex.InnerException) = False Then
                Call Form_Status_Dodaj_Opis("#CBłąd: " & ex.InnerException.Message, False, "", False, False)
            Else
                Call Form_Status_Dodaj_Opis("#CBłąd: " & ex.Message, False, "", False, False)

            End If

        End Try

        ' ------------------------------------
        ' Wylogowanie z Opt!my nieskutecznie:
        ' ------------------------------------

        Try
            ' Logout runs whether or not the steps above succeeded. Its own errors are swallowed,
            ' so they cannot replace the error already reported.
            Call JK_OPT_Wylogowanie()
        Catch ex As Exception
        End Try

    End Sub

End Module
