' Plain stand-in of Optima's COM object CDNHlmn (the ERP itself can't be had here): warehouse documents
' with their lines, and the warehouses and partners found in the replacement database.
Namespace CDNHlmn
    Public Class DokumentyHaMag
        Friend ReadOnly Dodane As New List(Of IDokumentHaMag)

        Public Function AddNew() As IDokumentHaMag
            Dodane.Add(New IDokumentHaMag)
            Return Dodane(Dodane.Count - 1)
        End Function
    End Class

    Public Class IDokumentHaMag
        Public Rodzaj As Integer
        Public TypDokumentu As Integer
        Public NumerObcy As String
        Public Bufor As Integer
        Public Uwagi As String
        Public DataWys As Date
        Public Podmiot As Object
        Public MagazynZrodlowy As IMagazyn
        Public WalutaSymbol As String
        Public NumerKursu As Integer
        Public DataKur As Date
        Public ReadOnly Elementy As New Elementy

        ''' <summary>
        ''' Optima recalculates prices in the new currency here; the stand-in's documents carry no prices.
        ''' </summary>
        Public Sub PrzeliczPoZmianieWaluty(ByVal Pole As String)
        End Sub
    End Class

    Public Class Elementy
        Friend ReadOnly Dodane As New List(Of IElementHaMag)

        Public Function AddNew() As IElementHaMag
            Dodane.Add(New IElementHaMag)
            Return Dodane(Dodane.Count - 1)
        End Function
    End Class

    Public Class IElementHaMag
        Public TowarID As Integer
        Public Ilosc As Decimal
    End Class

    Public Class IMagazyn
        Public ID As Integer
    End Class

    Public Class IKontrahent
        Public ID As Integer
    End Class

    Public Class Magazyny
        ''' <summary>
        ''' The warehouse that the filter finds; an error where there is none.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Filtr As String) As IMagazyn
            Get
                Return New IMagazyn With {.ID = Baza.Znajdz("SELECT Mag_MagId FROM CDN.Magazyny WHERE " & Filtr, "Nie znaleziono magazynu : " & Filtr)}
            End Get
        End Property
    End Class

    Public Class Kontrahenci
        ''' <summary>
        ''' The partner that the filter finds; an error where there is none.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Filtr As String) As IKontrahent
            Get
                Return New IKontrahent With {.ID = Baza.Znajdz("SELECT Knt_KntId FROM CDN.Kontrahenci WHERE " & Filtr, "Nie znaleziono kontrahenta : " & Filtr)}
            End Get
        End Property
    End Class
End Namespace
