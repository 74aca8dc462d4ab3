' Replacement of the maker's library JK_Bibliotekax_4: JK_Rejestry, the program's settings in the registry
' and the folder where Optima stands.
Imports Microsoft.Win32

Public Module JK_Rejestry
    Friend Const Klucz As String = "HKEY_CURRENT_USER\Software\JK_Bibliotekax_4"

    ''' <summary>
    ''' The value of a setting, or "" where none is stored. The flag is kept for the callers; the
    ''' replacement keeps every setting under the one key.
    ''' </summary>
    Public Function Rejestr_Odczytaj(ByVal Nazwa As String, ByVal _Globalny As Boolean) As Object
        Return Registry.GetValue(Klucz, Nazwa, "")
    End Function

    ''' <summary>
    ''' Optima's folder: here the program's own folder, where the Optima stand-in's assembly lies.
    ''' </summary>
    Public Function Rejestr_Odczytaj_Sciezka_Optima() As String
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function
End Module
