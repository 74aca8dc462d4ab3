' The program's own images (My.Resources), read from My/Resources.resx.
Namespace My.Resources
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("JK_Eksport_Seltero.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Czerwony() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Czerwony"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Grad_niebieski_Jasny31() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Grad_niebieski_Jasny31"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property WZ_do() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("WZ_do"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
