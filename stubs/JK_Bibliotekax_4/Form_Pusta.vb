' Replacement of the maker's library JK_Bibliotekax_4: Form_Pusta, the empty base form the program's
' form inherits, with its two status strips, the options control and the extra settings.
Imports Microsoft.Win32

Public Class Form_Pusta
    Inherits Form

    Public SS_Gorny As New StatusStrip With {.Dock = DockStyle.Top}
    Public SS_Dolny As New StatusStrip With {.Dock = DockStyle.Bottom}
    Public _Form_Opcje As New Control
    Public MyApp_Par_Dodatkowe As New JK_Par_Dodatkowe

    Public Sub New()
        Controls.AddRange({SS_Gorny, SS_Dolny, _Form_Opcje})
    End Sub
End Class

''' <summary>
''' The program's extra settings, kept in the registry where JK_Rejestry.Rejestr_Odczytaj reads them.
''' </summary>
Public Class JK_Par_Dodatkowe
    ''' <summary>
    ''' Stores the default of a setting unless a value is there already.
    ''' </summary>
    Public Sub AddNew(ByVal Nazwa As String, ByVal Wartosc_Domyslna As String)
        If Registry.GetValue(JK_Rejestry.Klucz, Nazwa, Nothing) Is Nothing Then
            Registry.SetValue(JK_Rejestry.Klucz, Nazwa, Wartosc_Domyslna)
        End If
    End Sub
End Class
