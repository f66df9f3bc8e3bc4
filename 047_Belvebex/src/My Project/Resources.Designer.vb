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

        Friend ReadOnly Property Print3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Print3", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property funco_icones() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("funco_icones", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fundo_geral() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fundo_geral", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gem_okay() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gem_okay", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gem_remove() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gem_remove", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ico_ajuda() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_ajuda", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ico_ajuda_over() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_ajuda_over", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ico_calculadora() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_calculadora", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ico_calculadora_over() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_calculadora_over", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ico_chat() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_chat", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ico_chat_over() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_chat_over", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ico_ferramentas() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_ferramentas", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ico_ferramentas_over() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_ferramentas_over", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sombra_icone() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sombra_icone", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sombra_icone_menor() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sombra_icone_menor", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zoom() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("zoom", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
