' The program's start (MyType WindowsForms): the main form is the default instance of
' Form_Eksport_Seltero, the one that GenerujDokumenty reads.
Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.JK_Eksport_Seltero.Form_Eksport_Seltero
        End Sub
    End Class
End Namespace
