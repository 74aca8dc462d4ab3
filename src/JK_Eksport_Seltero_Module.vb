Imports CDNBase
Imports CDNHlmn
Module JK_Eksport_Seltero_Module
    ''' <summary>
    ''' One program-wide instance; every caller updates this same status window.
    ''' </summary>
    Public Form_Status As New JK_Bibliotekax_4.JK_Form_Status

    ''' <summary>
    ''' Adds a line to the status window; a line that starts with "#C" is shown in red, without the marker.
    ''' </summary>
    Public Sub Form_Status_Dodaj_Opis(ByVal Opis As String, ByVal _Nadpisz As Boolean, ByVal _Plik As String, ByVal _Pogrubiony As Boolean, ByVal _Zapisz As Boolean)
        Dim czerwony As Boolean = Opis.StartsWith("#C")
        With Form_Status.Opis
            .SelectionStart = .TextLength
            .SelectionColor = IIf(czerwony, Color.Red, Color.Black)
            .AppendText(IIf(czerwony, Opis.Substring(2), Opis) & vbNewLine)
        End With
        Form_Status.Refresh()
    End Sub
End Module
