' Replacement of the maker's library JK_Bibliotekax_4: JK_Form_Status, the status window that lists
' what a long task does.
Public Class JK_Form_Status
    Inherits Form

    Public Opis As New RichTextBox With {.Dock = DockStyle.Fill, .ReadOnly = True}

    Public Sub New()
        Text = "Status"
        ClientSize = New Size(600, 300)
        Controls.Add(Opis)
    End Sub
End Class
