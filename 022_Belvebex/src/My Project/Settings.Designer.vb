Option Strict On
Option Explicit On

Namespace My

    ' The settings of the session: the login form (BelvebexConecta) keeps the session, company,
    ' branch, user, credenciada and style of who logged in here, where the sales forms read them;
    ' p_pedido and p_tipo_impressao are the sale a receipt is printed for. PastaProgramas: the folder
    ' of the programs this one starts (RoboBelvebex and the type 4 programs), relative to its own
    ' folder; this edition is built into a folder of its own, one below the others.
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Sessao() As String
            Get
                Return CType(Me("Sessao"), String)
            End Get
            Set(ByVal value As String)
                Me("Sessao") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property CodigoEmpresa() As Integer
            Get
                Return CType(Me("CodigoEmpresa"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("CodigoEmpresa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property CodigoFilial() As Integer
            Get
                Return CType(Me("CodigoFilial"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("CodigoFilial") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CodigoUsuario() As String
            Get
                Return CType(Me("CodigoUsuario"), String)
            End Get
            Set(ByVal value As String)
                Me("CodigoUsuario") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property CodigoCredenciada() As Double
            Get
                Return CType(Me("CodigoCredenciada"), Double)
            End Get
            Set(ByVal value As Double)
                Me("CodigoCredenciada") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property MeuEstilo() As Decimal
            Get
                Return CType(Me("MeuEstilo"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("MeuEstilo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property p_pedido() As String
            Get
                Return CType(Me("p_pedido"), String)
            End Get
            Set(ByVal value As String)
                Me("p_pedido") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property p_tipo_impressao() As String
            Get
                Return CType(Me("p_tipo_impressao"), String)
            End Get
            Set(ByVal value As String)
                Me("p_tipo_impressao") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("..")> _
        Public ReadOnly Property PastaProgramas() As String
            Get
                Return CType(Me("PastaProgramas"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.Belvebex.My.MySettings
            Get
                Return Global.Belvebex.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
