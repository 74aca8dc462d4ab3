Imports ICDNBase
Imports ICDNHlmn
Module JK_Eksport_Seltero_Module
    ''' <summary>
    ''' One program-wide instance; every caller updates this same status window.
    ''' </summary>
    Public Form_Status As New JK_Bibliotekax_4.JK_Form_Status
End Module
