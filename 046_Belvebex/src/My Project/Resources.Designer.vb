Option Strict On
Option Explicit On

Namespace My.Resources

    ' The images of the program (My Project\Resources.resx), read through My.Resources.Resources.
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

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property Carrinho() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Carrinho", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Grafico32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Grafico32x32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property add_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add_small", resourceCulture), System.Drawing.Bitmap)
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

        Friend ReadOnly Property ico_calendario() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_calendario", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ico_calendario_over() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_calendario_over", resourceCulture), System.Drawing.Bitmap)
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

        Friend ReadOnly Property ico_editar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_editar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ico_editar_over() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_editar_over", resourceCulture), System.Drawing.Bitmap)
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

        Friend ReadOnly Property ico_livro() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_livro", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ico_livro_over() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_livro_over", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ico_pesquisar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_pesquisar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ico_pesquisar_over() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_pesquisar_over", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock_large_locked() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock_large_locked", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo_Bradesco() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo_Bradesco", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo_CEF() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo_CEF", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo_hsbc() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo_hsbc", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo_sicredi() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo_sicredi", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property printer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("printer", resourceCulture), System.Drawing.Bitmap)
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
