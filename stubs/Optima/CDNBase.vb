' Plain stand-in of Optima's COM object CDNBase (the ERP itself can't be had here): the application, the
' login and the session that saves the documents added in it into the replacement database.
Imports Npgsql

Namespace CDNBase
    Public Class Application
        Public Sub LockApp(ByVal Produkt As Object, ByVal Czas As Object, ParamArray Reszta() As Object)
        End Sub

        Public Sub UnlockApp()
        End Sub

        Public Function Login(ByVal Operator_ As Object, ByVal Haslo As Object, ByVal Firma As Object, ParamArray Reszta() As Object) As ILogin
            Return New ILogin
        End Function
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class ILogin
        Public Function CreateSession() As AdoSession
            Return New AdoSession
        End Function
    End Class

    Public Class AdoSession
        Private ReadOnly Dokumenty As New List(Of CDNHlmn.DokumentyHaMag)

        Public Function CreateObject(ByVal Nazwa As String, ByVal Argument As Object) As Object
            Select Case Nazwa
                Case "CDN.DokumentyHaMag"
                    Dokumenty.Add(New CDNHlmn.DokumentyHaMag)
                    Return Dokumenty(Dokumenty.Count - 1)
                Case "CDN.Kontrahenci"
                    Return New CDNHlmn.Kontrahenci
                Case "CDN.Magazyny"
                    Return New CDNHlmn.Magazyny
            End Select
            Throw New ArgumentException("Nieznany obiekt : " & Nazwa)
        End Function

        ''' <summary>
        ''' Writes every document added in the session, with its lines, in one transaction: the next
        ''' free WZ number, in the buffer or not, with a rate of 1.
        ''' </summary>
        Public Sub Save()
            Using c As NpgsqlConnection = Baza.Otworz(), tr As NpgsqlTransaction = c.BeginTransaction()
                For Each lista As CDNHlmn.DokumentyHaMag In Dokumenty
                    For Each d As CDNHlmn.IDokumentHaMag In lista.Dodane
                        Dim nr As Integer = Baza.Wartosc(c, "SELECT COALESCE(MAX(TrN_NumerNr), 0) + 1 FROM CDN.TraNag WHERE TrN_NumerPelny LIKE 'WZ%'")
                        Dim id As Integer = Baza.Wartosc(c, "INSERT INTO CDN.TraNag (TrN_NumerNr, TrN_NumerPelny, TrN_Bufor, TrN_DataWys, TrN_MagZrdId, TrN_NumerObcy, TrN_Uwagi, TrN_KursL) VALUES ($1, $2, $3, $4, $5, $6, $7, 1) RETURNING TrN_TrNID",
                                                         nr, "WZ/" & nr & "/" & d.DataWys.Year, d.Bufor, d.DataWys.Date, d.MagazynZrodlowy.ID, d.NumerObcy, d.Uwagi)
                        For Each e As CDNHlmn.IElementHaMag In d.Elementy.Dodane
                            Baza.Wartosc(c, "INSERT INTO CDN.TraElem (TrE_TrNId, TrE_TwrId, TrE_TwrKod, TrE_TwrNazwa, TrE_IloscJM) SELECT $1, Twr_TwrId, Twr_Kod, Twr_Nazwa, $2 FROM CDN.Towary WHERE Twr_TwrId = $3", id, e.Ilosc, e.TowarID)
                        Next
                    Next
                Next
                tr.Commit()
            End Using
            For Each lista As CDNHlmn.DokumentyHaMag In Dokumenty
                lista.Dodane.Clear()
            Next
        End Sub
    End Class
End Namespace
