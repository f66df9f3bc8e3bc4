Option Strict On
Option Explicit On

Namespace My.Resources

    ' The images of the program (My Project\Resources.resx, blank placeholders), read through
    ' My.Resources.Resources.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Belvebex.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property exclui() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exclui", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fundo_geral() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fundo_geral", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
