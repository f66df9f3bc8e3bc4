' Runs the login dialog of an Oracle-backed Windows Forms application and then loads the main
' form. Load fills the session combo from the XML file named by Classe.VerificaArquivoDBA and
' restores the last user and session from the registry. OK_Button_Click checks the input and shows
' a progress form. It then calls VerificaAcesso, which runs the stored procedure P_NEW_ACESSO and
' copies the user's data into the public fields; Erro tells the caller whether it failed. On
' success the click saves the registry, fills the combos on Belvebex.Default and builds the module
' menus: AlimentaModulos creates the submenus and then AlimentaBelvebex fills them. Last, the
' login form is hidden and the main form is shown. The public fields stay the shared state that
' other forms read through BelvebexConecta.Default.
Imports System.Data.OracleClient
Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Login dialog. On a successful login it fills the main Belvebex form's combos and menus, hides
''' itself and shows Belvebex.Default. The public fields below are read by other forms through
''' BelvebexConecta.Default.
''' </summary>
Public Class BelvebexConecta

    'conexão com bancos
    Dim Classe As New ClasseBelvebex.ClasseBelvebex
    ''' <summary>
    ''' Other forms read this through Default. This file never changes it from "0".
    ''' </summary>
    Public CodigoConveniada As String = "0"
    ''' <summary>
    ''' Style index passed to Classe.EstiloCorFundo and EstiloCorLetra. VerificaAcesso reads it from
    ''' sist_usuario and falls back to 1 when that read fails.
    ''' </summary>
    Public MeuEstilo As Decimal = 1
    ''' <summary>
    ''' Set only by VerificaCriarTNSNames, from the PermiteSiteBelvebex element of parametros.xml.
    ''' It stays "" when the file has no such value.
    ''' </summary>
    Public PermiteSiteBelvebex As String = ""

    'variaveis da barrade progresso
    Friend StatusBar As New ProgressStatus
    ''' <summary>
    ''' Left-hand panel, 50 pixels wide, once InitializeStatusBar has run.
    ''' </summary>
    Friend info As New StatusBarPanel
    ''' <summary>
    ''' Right-hand panel, 170 pixels wide. A spring panel between info and this one takes up the
    ''' remaining width.
    ''' </summary>
    Friend PainelReserva As New StatusBarPanel

    ''' <summary>
    ''' Indexed by module code (sist_modulos_05.codigo), so codes must lie in 0..60. AlimentaModulos
    ''' creates the entries and AlimentaBelvebex fills them, so the modules must be built first.
    ''' </summary>
    Public msBelvebexCadastro(60) As ToolStripMenuItem
    Public msBelvebexConsulta(60) As ToolStripMenuItem
    Public msBelvebexRelatorio(60) As ToolStripMenuItem


#Region "Declaração de Variáveis"
    Public tituloPagarConsulta As String = ""
#End Region

    ''' <summary>
    ''' Shared by all instances. The constructor sets it, and so does the Default getter. The
    ''' FormClosed handler clears it.
    ''' </summary>
    Private Shared defaultInstance As BelvebexConecta

    Public Sub New()
        MyBase.New()

        'This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        If defaultInstance Is Nothing Then
            ' The first form constructed becomes Default, so code using BelvebexConecta.Default
            ' sees the same instance.
            defaultInstance = Me
        End If

    End Sub

    ''' <summary>
    ''' Creates the form on first use and reuses it afterwards. Only forms created here get the
    ''' handler that clears defaultInstance on close.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As BelvebexConecta
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New BelvebexConecta
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            Return defaultInstance
        End Get
    End Property

    ''' <summary>
    ''' After the default form closes, the next access to Default builds a new one.
    ''' </summary>
    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

#Region "Inicializar Barra Progresso"
    ''' <summary>
    ''' Panels are added in order info, spring panel, PainelReserva, so the spring panel fills the
    ''' space between the two fixed widths. The progress bar range of 0..1730 matches
    ''' FormBarraProgresso.MaximoBarra, which OK_Button_Click sets.
    ''' </summary>
    Private Sub InitializeStatusBar()
        ' Initialization code for status bar panels and progress bar.
        Dim InfoPanel As New StatusBarPanel
        info.Width = 50
        PainelReserva.Width = 170
        InfoPanel.AutoSize = StatusBarPanelAutoSize.Spring

        StatusBar.Panels.Add(info)
        StatusBar.Panels.Add(InfoPanel)
        StatusBar.Panels.Add(PainelReserva)
        StatusBar.ShowPanels = True

        StatusBar.setProgressBar = 1
        StatusBar.progressBar.Minimum = 0
        StatusBar.progressBar.Maximum = 1730
        Controls.Add(StatusBar)

    End Sub
#End Region

    ''' <summary>
    ''' Reads parametros.xml from the program folder. Returns "S" unless the file gives another
    ''' CriaTNSNames value, including when the file is missing or unreadable, because every error is
    ''' swallowed. As a side effect it sets PermiteSiteBelvebex.
    ''' </summary>
    Private Function VerificaCriarTNSNames() As String
        Dim diretorio As String
        Dim CaminhoArquivo As String
        ' The file is looked for next to the executable, not in the current working directory.
        diretorio = Application.StartupPath.ToString & "\"
        Dim dsParametros As New DataSet
        CaminhoArquivo = diretorio + "parametros.xml"

        Dim CriaTnsnames As String
        CriaTnsnames = "S"

        Try
            ' DataSet.ReadXml infers one table per repeated element name. Each setting is then
            ' reached by its table name.
            dsParametros.ReadXml(CaminhoArquivo)
            'para cada arquivo xml
            For contadorLinhaXML As Integer = 0 To dsParametros.Tables(0).Rows.Count - 1
                ' An empty value leaves the previous one in place, so an empty CriaTNSNames
                ' element still gives "S". A value such as "N" is returned as is, and
                ' VerificaAcesso then skips FormCadastroSessao.CriaTnsnames.
                If dsParametros.Tables("CriaTNSNames").Rows(contadorLinhaXML).Item(0).ToString.Length > 0 Then
                    CriaTnsnames = Convert.ToString(dsParametros.Tables("CriaTNSNames").Rows(contadorLinhaXML).Item(0))
                End If
                ' A missing PermiteSiteBelvebex table only leaves that field unchanged. It does
                ' not reset CriaTnsnames.
                Try
                    If dsParametros.Tables("PermiteSiteBelvebex").Rows(contadorLinhaXML).Item(0).ToString.Length > 0 Then
                        PermiteSiteBelvebex = Convert.ToString(dsParametros.Tables("PermiteSiteBelvebex").Rows(contadorLinhaXML).Item(0))
                    End If
                Catch
                End Try
            Next
        Catch
        End Try
        dsParametros.Dispose()

        VerificaCriarTNSNames = CriaTnsnames

    End Function

    ''' <summary>
    ''' VerificaAcesso sets this True on its failure paths. OK_Button_Click sets it False before the
    ''' call and stops the login when it is True afterwards.
    ''' </summary>
    Public Erro As Boolean
    Public CodigoUsuario As String
    Public LoginUsuario As String
    Public CodigoEmpresa As Integer
    Public CodigoFilial As Integer
    Public CodigoCidade As Integer
    Public strSQL As String
    Public TipoNegocio As Integer
    Public CnpjContrato As String
    Public EmailContato As String
    Public CodigoContatoChat As Integer
    Public ApelidoContatoChat As String
    Public PermiteUsarSQL As String
    Public Sessao As String
    ''' <summary>
    ''' Holds the company/filial query used for CbEmpresa, left in this public field after login.
    ''' </summary>
    Public SQLEmpresaFilialUsuario As String
    Public empresaConsulta As Int32
    Public filialConsulta As Int32
    Public SQLConveniadaUsuario As String


#Region "Verifica o Usuário"
    ''' <summary>
    ''' Authenticates the typed user against P_NEW_ACESSO and copies its output parameters into the
    ''' public fields. It then applies the user's colour style and looks up the city of the user's
    ''' company and filial. Each stage advances FormBarraProgresso by one point. A rejected login or
    ''' a failed call closes that form.
    ''' </summary>
    Public Sub VerificaAcesso()
        Dim oraConexao As OracleConnection
        Dim oraComando As OracleCommand
        Dim oraReader As OracleDataReader
        ' Classe's connection-string flag is reset and its environment set up before ConexaoBanco
        ' is asked for a connection.
        Classe.jaLeuStringConexao = ""
        Classe.VariaveisAmbiente()
        Dim CriaTnsnames As String

        CriaTnsnames = VerificaCriarTNSNames()

        ' With the default "S", FormCadastroSessao.Default.CriaTnsnames runs before every login
        ' attempt.
        If CriaTnsnames = "S" Then
            FormCadastroSessao.Default.CriaTnsnames()
        End If

        oraConexao = Classe.ConexaoBanco
        oraComando = Classe.ConexaoComando("P_NEW_ACESSO")
        oraComando.Connection = oraConexao
        oraComando.CommandType = CommandType.StoredProcedure

        Try
            ' Parameters are bound by name, so their order here does not have to match the
            ' procedure. The login and password are passed as typed, up to 20 characters.
            oraComando.Parameters.Add("p_usuario", OracleType.VarChar, 20).Value = TxtUsuario.Text
            oraComando.Parameters.Add("p_senha", OracleType.VarChar, 20).Value = TxtSenha.Text
            ' The procedure reports rejection through p_erro = "S" with the text in p_mensagem,
            ' not through an exception.
            oraComando.Parameters.Add("p_erro", OracleType.VarChar, 1).Direction = ParameterDirection.Output
            oraComando.Parameters.Add("p_mensagem", OracleType.VarChar, 400).Direction = ParameterDirection.Output
            oraComando.Parameters.Add("p_nome_usuario", OracleType.VarChar, 100).Direction = ParameterDirection.Output
            ' The numeric outputs are later read with Convert.ToInt16, so they must lie in
            ' -32768..32767.
            oraComando.Parameters.Add("p_codigo", OracleType.Number, 10).Direction = ParameterDirection.Output
            oraComando.Parameters.Add("p_empresa", OracleType.Number, 10).Direction = ParameterDirection.Output
            oraComando.Parameters.Add("p_filial", OracleType.Number, 10).Direction = ParameterDirection.Output
            oraComando.Parameters.Add("p_tipo_negocio", OracleType.Number, 10).Direction = ParameterDirection.Output
            oraComando.Parameters.Add("p_cnpj_contrato", OracleType.VarChar, 18).Direction = ParameterDirection.Output
            oraComando.Parameters.Add("p_email_contato", OracleType.VarChar, 100).Direction = ParameterDirection.Output
            oraComando.Parameters.Add("p_codigo_contato_chat", OracleType.Number, 10).Direction = ParameterDirection.Output
            oraComando.Parameters.Add("p_apelido_contato_chat", OracleType.VarChar, 100).Direction = ParameterDirection.Output
            oraComando.Parameters.Add("p_permite_usar_sql", OracleType.VarChar, 2).Direction = ParameterDirection.Output

            'avanca 1 ponto...
            FormBarraProgresso.Default.AvancaBarraProgresso(1)

            ' The connection is open only for the procedure call. The same connection object is
            ' opened again for the city query further down.
            oraConexao.Open()
            oraComando.ExecuteNonQuery()
            oraConexao.Close()

            'avanca 1 ponto...
            FormBarraProgresso.Default.AvancaBarraProgresso(1)

            ' Only the exact value "S" counts as rejection. Any other value, including an empty
            ' one, lets the login continue.
            If oraComando.Parameters("p_erro").Value.ToString = "S" Then
                MessageBox.Show(oraComando.Parameters("p_mensagem").Value.ToString)
                Erro = True
                FormBarraProgresso.Default.Close()
                Exit Sub
            End If

        Catch erroEx As Exception
            Erro = True
            MessageBox.Show(erroEx.Message.ToString)
            oraConexao.Close()
            FormBarraProgresso.Default.Close()
            Exit Sub
        End Try

        'definindo variaveis na tela principal

        LoginUsuario = TxtUsuario.Text
        ' Touching Belvebex.Default creates the main form if it does not exist yet.
        Belvebex.Default.TxtUsuario.Text = Convert.ToString(oraComando.Parameters("p_nome_usuario").Value)
        ' Kept as text because it is concatenated unquoted into later SQL (sist_usuario,
        ' sist_empresa_usuario, sist_ultimos_acessos). It must therefore be numeric text.
        CodigoUsuario = Convert.ToString(oraComando.Parameters("p_codigo").Value)
        CodigoEmpresa = Convert.ToInt16(oraComando.Parameters("p_empresa").Value)
        CodigoFilial = Convert.ToInt16(oraComando.Parameters("p_filial").Value)
        TipoNegocio = Convert.ToInt16(oraComando.Parameters("p_tipo_negocio").Value)
        CnpjContrato = Convert.ToString(oraComando.Parameters("p_cnpj_contrato").Value)
        EmailContato = Convert.ToString(oraComando.Parameters("p_email_contato").Value)
        CodigoContatoChat = Convert.ToInt16(oraComando.Parameters("p_codigo_contato_chat").Value)
        ApelidoContatoChat = Convert.ToString(oraComando.Parameters("p_apelido_contato_chat").Value)
        PermiteUsarSQL = Convert.ToString(oraComando.Parameters("p_permite_usar_sql").Value)


        Try
            ' A failure here only shows a message and uses style 1. It does not set Erro, so the
            ' login goes on.
            MeuEstilo = Convert.ToDecimal(Classe.RetornaNumero("Select MeuEstilo from sist_usuario where codigo = " & CodigoUsuario))
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message.ToString)
            MeuEstilo = 1
        End Try

        'define cores do layout:
        Me.BackColor = Classe.EstiloCorFundo(MeuEstilo)
        Label1.BackColor = Classe.EstiloCorFundo(MeuEstilo)
        Label1.ForeColor = Classe.EstiloCorLetra(MeuEstilo)
        LblUsuario.BackColor = Classe.EstiloCorFundo(MeuEstilo)
        LblUsuario.ForeColor = Classe.EstiloCorLetra(MeuEstilo)
        LblSenha.BackColor = Classe.EstiloCorFundo(MeuEstilo)
        LblSenha.ForeColor = Classe.EstiloCorLetra(MeuEstilo)
        OK_Button.BackColor = Classe.EstiloCorFundo(MeuEstilo)
        OK_Button.ForeColor = Classe.EstiloCorLetra(MeuEstilo)
        Cancel_Button.BackColor = Classe.EstiloCorFundo(MeuEstilo)
        Cancel_Button.ForeColor = Classe.EstiloCorLetra(MeuEstilo)

        ' Update repaints at once. The loading continues on the UI thread without returning to the
        ' message loop, so the new colours would not show until the end.
        Me.Update()

        ' These use BelvebexConecta.Default.MeuEstilo, which is the value just read only when this
        ' form is the default instance.
        FormBarraProgresso.Default.PainelBarra.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)
        FormBarraProgresso.Default.LblPercentual.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)
        FormBarraProgresso.Default.LblPercentual.ForeColor = Classe.EstiloCorLetra(BelvebexConecta.Default.MeuEstilo)
        FormBarraProgresso.Default.LblBarraProgresso.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)
        FormBarraProgresso.Default.LblBarraProgresso.ForeColor = Classe.EstiloCorLetra(BelvebexConecta.Default.MeuEstilo)
        FormBarraProgresso.Default.Update()

        'avanca 1 ponto...
        FormBarraProgresso.Default.AvancaBarraProgresso(1)

        'DEFININDO NOME DA CIDADE DE USUÁRIO -> calculos para o clima
        strSQL = "select cidade " & _
                " from sist_empresa " & _
                " where empresa = " & CodigoEmpresa & _
                " and filial = " & CodigoFilial

        oraComando = Classe.ConexaoComando(strSQL)
        oraComando.Connection = oraConexao
        oraComando.CommandType = CommandType.Text

        Try
            oraConexao.Open()
            oraReader = Classe.DBReader
            oraReader = oraComando.ExecuteReader

            ' If several rows match, the last one wins. With no rows, CodigoCidade keeps its
            ' previous value. GetDecimal requires a non-null numeric cidade.
            While oraReader.Read
                CodigoCidade = Decimal.ToInt32(oraReader.GetDecimal(0))
            End While

        Catch erroex As Exception
            ' The error path shows the full exception and leaves. The Finally block still runs
            ' after Exit Sub.
            oraComando.Dispose()
            oraConexao.Close()
            oraConexao.Dispose()
            Dim Style As MessageBoxButtons = MessageBoxButtons.OK
            Dim Icon As MessageBoxIcon = MessageBoxIcon.Error
            MessageBox.Show(erroex.ToString, "ERRO: ", Style, Icon)
            Exit Sub
        Finally
            oraComando.Dispose()
            oraConexao.Close()
            oraConexao.Dispose()
        End Try

        'avanca 1 ponto...
        FormBarraProgresso.Default.AvancaBarraProgresso(1)

    End Sub
#End Region

#Region "Botao cancelar"
    ''' <summary>
    ''' Cancelling ends the whole application through Application.Exit rather than handing control
    ''' back to a caller.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = DialogResult.Cancel
        MyBase.Dispose()
        Me.Close()
        Application.Exit()
    End Sub
#End Region

#Region "Alimenta Menu Belvebex"
    ''' <summary>
    ''' Adds every active program the user's profile allows to the Cadastros, Consultas or
    ''' Relatórios submenu of its module. Those submenus must already exist, which AlimentaModulos
    ''' ensures.
    ''' </summary>
    Private Sub AlimentaBelvebex()

        ' Access goes from the user's perfil_acesso through sist_perfil_programas. Titles look
        ' like code padded to 4 digits, a dash and the title: program 42 "Clientes" gives
        ' "0042-Clientes". The tipo_negocio filter (0 or the user's TipoNegocio) is skipped when
        ' CnpjContrato equals the fixed value in the query. Quotes in CnpjContrato are doubled so
        ' it stays inside the SQL literal.
        strSQL = "select lpad(to_char(b.codigo),4,'0')||'-'||ltrim(b.titulo) titulo, " & _
                "b.tipo, " & _
                "b.modulo_05 " & _
                " from sist_modulos_05 a, " & _
                "sist_programas b, " & _
                "sist_consulti_modulos c, " & _
                " sist_usuario e, " & _
                "sist_perfil_programas f " & _
                " where b.modulo_05 = a.codigo " & _
                " and e.codigo = " & CodigoUsuario & _
                " and b.modulo_05 = c.modulo " & _
                " and e.perfil_acesso = f.perfil " & _
                " and b.codigo = f.programa " & _
                " and ('11222333000181' = '" & Replace(CnpjContrato, "'", "''") & "' or (b.tipo_negocio = 0 or b.tipo_negocio = " & TipoNegocio & ")) " & _
                " and b.ativo = 'S' " & _
                " order by ltrim(b.titulo)"

        ' Remembers the title being processed so the error message can name the row that failed.
        Dim tituloAtual As String = ""
        Dim oraConexao As OracleConnection
        Dim oraComando As OracleCommand
        Dim oraReader As OracleDataReader

        oraConexao = Classe.ConexaoBanco
        oraComando = Classe.ConexaoComando(strSQL)
        oraComando.Connection = oraConexao
        oraComando.CommandType = CommandType.Text

        Try
            oraConexao.Open()
            oraReader = Classe.DBReader
            oraReader = oraComando.ExecuteReader
            While oraReader.Read
                tituloAtual = oraReader.GetString(0)
                ' tipo "P" goes to Cadastros and "C" to Consultas. Every other value, including
                ' unexpected ones, goes to Relatórios.
                If (oraReader.GetString(1) = "P") Then
                    ' The module code indexes the array. A code above 60 or one with no submenu
                    ' throws, the Catch reports it, and the remaining programs are not added.
                    msBelvebexCadastro(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDownItems.Add(oraReader.GetString(0))
                    ' Each program row adds the handler again to the same shared submenu. Removing
                    ' it first keeps exactly one handler, so a click fires once rather than once
                    ' per program in that submenu.
                    RemoveHandler msBelvebexCadastro(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDownItemClicked, AddressOf Belvebex.Default.toolStripDropDownItem_DropDownItemClicked
                    AddHandler msBelvebexCadastro(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDownItemClicked, AddressOf Belvebex.Default.toolStripDropDownItem_DropDownItemClicked
                ElseIf (oraReader.GetString(1) = "C") Then
                    msBelvebexConsulta(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDownItems.Add(oraReader.GetString(0))
                    RemoveHandler msBelvebexConsulta(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDownItemClicked, AddressOf Belvebex.Default.toolStripDropDownItem_DropDownItemClicked
                    AddHandler msBelvebexConsulta(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDownItemClicked, AddressOf Belvebex.Default.toolStripDropDownItem_DropDownItemClicked
                Else
                    msBelvebexRelatorio(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDownItems.Add(oraReader.GetString(0))
                    RemoveHandler msBelvebexRelatorio(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDownItemClicked, AddressOf Belvebex.Default.toolStripDropDownItem_DropDownItemClicked
                    AddHandler msBelvebexRelatorio(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDownItemClicked, AddressOf Belvebex.Default.toolStripDropDownItem_DropDownItemClicked
                End If

                'avanca 1 ponto...
                FormBarraProgresso.Default.AvancaBarraProgresso(1)
            End While

        Catch erroex As Exception
            oraComando.Dispose()
            oraConexao.Close()
            oraConexao.Dispose()
            Dim Style As MessageBoxButtons = MessageBoxButtons.OK
            Dim Icon As MessageBoxIcon = MessageBoxIcon.Error
            ' The title of the failing row is appended to the exception text.
            MessageBox.Show(erroex.ToString & tituloAtual, "ERRO: ", Style, Icon)
            Exit Sub
        Finally
            oraComando.Dispose()
            oraConexao.Close()
            oraConexao.Dispose()

        End Try

        oraComando.Dispose()
        oraConexao.Close()
        oraConexao.Dispose()


    End Sub
#End Region

#Region "Alimenta Modulos"
    ''' <summary>
    ''' Builds one menu item per module, each holding Cadastros, Consultas and Relatórios submenus.
    ''' Each module is placed under the system menu given by its sistema column (1..6). It then
    ''' calls AlimentaBelvebex to add the programs.
    ''' </summary>
    Private Sub AlimentaModulos()
        ' These captions are also used as the item names, so each module's three submenus are
        ' named Cadastros, Consultas and Relatórios.
        Dim msCadastro As String, msConsulta As String, msRelatorio As String
        msCadastro = "Cadastros"
        msConsulta = "Consultas"
        msRelatorio = "Relatórios"

        ' Local array indexed by module code, like the public ones. Each entry becomes the menu
        ' item that carries the module description.
        Dim msBelvebexTodos(60) As ToolStripMenuItem
        Dim Contador As Integer

        'tratando quando já existe menu, troca de usuário
        Try
            For Contador = 1 To 60
                msBelvebexTodos(Contador).DropDownItems.Clear()
            Next
        Catch
        End Try

        ' Index 0 is never filled, so only sistema values 1..6 can place a module.
        Dim Tandem(6) As ToolStripMenuItem
        Tandem(1) = New ToolStripMenuItem("Financeiro", Nothing, Nothing, "Financeiro")
        Tandem(2) = New ToolStripMenuItem("Administrativo", Nothing, Nothing, "Administrativo")
        Tandem(3) = New ToolStripMenuItem("Comercial", Nothing, Nothing, "Comercial")
        Tandem(4) = New ToolStripMenuItem("Engenharia", Nothing, Nothing, "Engenharia")
        Tandem(5) = New ToolStripMenuItem("Controladoria", Nothing, Nothing, "Controladoria")
        Tandem(6) = New ToolStripMenuItem("Centro de Controle", Nothing, Nothing, "Centro de Controle")

        'tratando quando já existe menu, troca de usuário
        Try
            For Contador = 1 To 6
                Tandem(Contador).DropDownItems.Clear()
            Next
        Catch
        End Try

        Dim menuAdministrativo As New MenuStrip
        Dim menuFinanceiro As New MenuStrip
        Dim menuComercial As New MenuStrip
        Dim menuEngenharia As New MenuStrip
        Dim menuControladoria As New MenuStrip
        Dim menuCentroControle As New MenuStrip

        menuAdministrativo.Items.Clear()

        ' Only modules listed in sist_consulti_modulos are built, in description order.
        ' AlimentaBelvebex joins the same table, so every program it adds has a module here.
        strSQL = "select a.codigo, " & _
                "a.descricao, " & _
                "a.sistema " & _
                " from sist_modulos_05 a, sist_consulti_modulos c " & _
                " where a.codigo = c.modulo " & _
                " order by a.descricao"

        Dim oraConexao As OracleConnection
        Dim oraComando As OracleCommand

        oraConexao = Classe.ConexaoBanco
        oraComando = Classe.ConexaoComando(strSQL)
        oraComando.Connection = oraConexao
        oraComando.CommandType = CommandType.Text

        Try
            oraConexao.Open()
            Dim oraReader As OracleDataReader
            oraReader = Classe.DBReader
            oraReader = oraComando.ExecuteReader
            While oraReader.Read

                ' New items replace whatever sat at this code, so on a second login the old
                ' submenus are no longer referenced from the arrays.
                msBelvebexCadastro(Decimal.ToInt32(oraReader.GetDecimal(0))) = New ToolStripMenuItem(msCadastro, Nothing, Nothing, msCadastro)
                msBelvebexConsulta(Decimal.ToInt32(oraReader.GetDecimal(0))) = New ToolStripMenuItem(msConsulta, Nothing, Nothing, msConsulta)
                msBelvebexRelatorio(Decimal.ToInt32(oraReader.GetDecimal(0))) = New ToolStripMenuItem(msRelatorio, Nothing, Nothing, msRelatorio)
                msBelvebexTodos(Decimal.ToInt32(oraReader.GetDecimal(0))) = New ToolStripMenuItem(oraReader.GetString(1), Nothing, Nothing, oraReader.GetString(1))
                ' Every module item shares Belvebex's DropDownClosed handler.
                AddHandler msBelvebexTodos(Decimal.ToInt32(oraReader.GetDecimal(0))).DropDownClosed, AddressOf Belvebex.Default.toolStripDropDownItem_DropDownClosed

                ' Setting the drop-down makes Tandem(n).DropDownItems the items of the matching
                ' context menu on Belvebex. That is how modules reach the buttons' context menus.
                If oraReader.GetDecimal(2) = 1 Then
                    ' The context menu is picked by sistema, not by the Tandem caption. Sistema 1
                    ' modules end up on MenuAdministrativoCS (BotaoAdm) and sistema 2 on
                    ' MenuFinanceiroCS (BotaoFinanceiro). Values 3 to 6 go to Comercial,
                    ' Engenharia, Controladoria and Centro de Controle.
                    Tandem(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDown = Belvebex.Default.MenuAdministrativoCS
                ElseIf oraReader.GetDecimal(2) = 2 Then
                    Tandem(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDown = Belvebex.Default.MenuFinanceiroCS
                ElseIf oraReader.GetDecimal(2) = 3 Then
                    Tandem(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDown = Belvebex.Default.MenuComercialCS
                ElseIf oraReader.GetDecimal(2) = 4 Then
                    Tandem(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDown = Belvebex.Default.MenuEngenhariaCS
                ElseIf oraReader.GetDecimal(2) = 5 Then
                    Tandem(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDown = Belvebex.Default.MenuControladoriaCS
                ElseIf oraReader.GetDecimal(2) = 6 Then
                    Tandem(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDown = Belvebex.Default.MenuCentroControleCS
                End If

                ' A sistema outside 1..6 fails here. For example, 7 is out of range and 0 is an
                ' empty slot. Both errors are shown with the row's values. The loop goes on, and
                ' the module still gets its three submenus but shows in no context menu.
                Try
                    Tandem(Decimal.ToInt32(oraReader.GetDecimal(2))).DropDownItems.Add(msBelvebexTodos(Decimal.ToInt32(oraReader.GetDecimal(0))))
                Catch erroex As Exception
                    MessageBox.Show(erroex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    MessageBox.Show(oraReader.GetDecimal(2) & "-" & oraReader.GetDecimal(0) & oraReader.GetString(1))
                End Try


                ' Each module lists its submenus in the order Cadastros, Consultas, Relatórios,
                ' even when one of them stays empty.
                msBelvebexTodos(Decimal.ToInt32(oraReader.GetDecimal(0))).DropDownItems.Add(msBelvebexCadastro(Decimal.ToInt32(oraReader.GetDecimal(0))))
                msBelvebexTodos(Decimal.ToInt32(oraReader.GetDecimal(0))).DropDownItems.Add(msBelvebexConsulta(Decimal.ToInt32(oraReader.GetDecimal(0))))
                msBelvebexTodos(Decimal.ToInt32(oraReader.GetDecimal(0))).DropDownItems.Add(msBelvebexRelatorio(Decimal.ToInt32(oraReader.GetDecimal(0))))


                'avanca 1 ponto...
                FormBarraProgresso.Default.AvancaBarraProgresso(1)

            End While

        Catch erroex As Exception
            ' Any database error stops the menu build before AlimentaBelvebex is reached, so no
            ' programs are loaded. The Finally block still runs.
            oraComando.Dispose()
            oraConexao.Close()
            oraConexao.Dispose()
            Dim Style As MessageBoxButtons = MessageBoxButtons.OK
            Dim Icon As MessageBoxIcon = MessageBoxIcon.Error
            MessageBox.Show(erroex.ToString, "ERRO: ", Style, Icon)
            Exit Sub
        Finally
            oraComando.Dispose()
            oraConexao.Close()
            oraConexao.Dispose()
        End Try

        oraComando.Dispose()
        oraConexao.Close()
        oraConexao.Dispose()

        'avanca 1 ponto...
        FormBarraProgresso.Default.AvancaBarraProgresso(1)

        ' Adding a Tandem item to a bar makes it the owner item of its drop-down. The loop below
        ' clears that owner.
        menuAdministrativo.Items.Add(Tandem(2))
        ' Wires each button to its context menu. These are the menus that the drop-down
        ' assignments above filled with modules.
        Belvebex.Default.BotaoFinanceiro.ContextMenuStrip = Belvebex.Default.MenuFinanceiroCS

        menuFinanceiro.Items.Add(Tandem(1))
        Belvebex.Default.BotaoAdm.ContextMenuStrip = Belvebex.Default.MenuAdministrativoCS

        menuComercial.Items.Add(Tandem(3))
        Belvebex.Default.BotaoComercial.ContextMenuStrip = Belvebex.Default.MenuComercialCS

        menuEngenharia.Items.Add(Tandem(4))
        Belvebex.Default.BotaoEngenharia.ContextMenuStrip = Belvebex.Default.MenuEngenhariaCS

        menuControladoria.Items.Add(Tandem(5))
        Belvebex.Default.BotaoControladoria.ContextMenuStrip = Belvebex.Default.MenuControladoriaCS

        menuCentroControle.Items.Add(Tandem(6))
        Belvebex.Default.BotaoCentroControle.ContextMenuStrip = Belvebex.Default.MenuCentroControleCS

        ' The bars above are never placed on a form: each context menu drops from its button, owned by no bar item.
        For Contador = 1 To 6
            ' Also runs for a sistema with no modules. Reading DropDown then returns an empty
            ' drop-down rather than failing.
            Tandem(Contador).DropDown.OwnerItem = Nothing
        Next

        ' Called last, because the programs go into the submenus created by the loop above.
        AlimentaBelvebex()

        'avanca 1 ponto...
        FormBarraProgresso.Default.AvancaBarraProgresso(1)

    End Sub
#End Region

#Region "Alimenta Ultimos Acessos"

    ''' <summary>
    ''' Fills CbUltimosAcessos with the user's most recently used programs, newest first. The value
    ''' is the program code as text, and the display is the padded code and title, for example
    ''' "0042-Clientes". It needs CodigoUsuario, so it only works after VerificaAcesso.
    ''' </summary>
    Public Sub AlimentaUltimosAcessos()
        '/. para montar opções de menus dos últimos acessos
        strSQL = "select to_char(a.programa) codigo_programa, " & _
                    "lpad(to_char(a.programa),4,'0')||'-'||b.titulo nome_programa " & _
                    "from sist_ultimos_acessos a, " & _
                    "sist_programas b " & _
                    "where a.programa = b.codigo " & _
                    "and a.usuario = " & CodigoUsuario & _
                    " order by a.data_acesso desc"

        Belvebex.Default.PreencherCbo(Belvebex.Default.CbUltimosAcessos, "codigo_programa", "nome_programa", strSQL)

    End Sub

#End Region

    ''' <summary>
    ''' Binds CbSessao to the sessions in the XML file named by Classe.VerificaArquivoDBA, sorted by
    ''' NOME. If the file is missing, the combo is left as it was and no message is shown. A read or
    ''' format error shows a message.
    ''' </summary>
    Sub AlimentaSessoes()
        Dim arquivoDBA As String
        Dim dSSessao As New DataSet
        arquivoDBA = Classe.VerificaArquivoDBA

        Try

            If File.Exists(arquivoDBA) Then
                dSSessao.ReadXml(arquivoDBA)
                Dim dv As New DataView(dSSessao.Tables(0))
                dv.Sort = "NOME"

                ' NOME serves as both display and value, so Sessao and Classe.Sessao hold the
                ' session name.
                CbSessao.DataSource = dv
                CbSessao.DisplayMember = "NOME"
                CbSessao.ValueMember = "NOME"

            End If

        Catch
            MessageBox.Show("Não foi possível encontrar a tabela de sessões na rede.")
        End Try
    End Sub

    ''' <summary>
    ''' Sessions are bound before LerRegistros, because restoring CbSessao.SelectedValue only works
    ''' once the list holds that name. Focus goes to the password when a user name was restored.
    ''' </summary>
    Private Sub BelvebexConecta_Load(ByVal sender As Object, ByVal e As EventArgs)
        AlimentaSessoes()
        LerRegistros()
        If TxtUsuario.Text.Length = 0 Then
            TxtUsuario.Focus()
        Else
            TxtSenha.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Sends the chosen session to Classe as soon as the list closes. With nothing selected,
    ''' SelectedValue is Nothing and the error is ignored.
    ''' </summary>
    Private Sub CbSessao_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs)
        Try

            Classe.Sessao = CbSessao.SelectedValue.ToString

        Catch
        End Try

    End Sub

    ''' <summary>
    ''' The sessions are reloaded after the dialog closes, so new or changed sessions show up in the
    ''' combo.
    ''' </summary>
    Private Sub TxtUsuario_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        'Se chamado o form com a tecla "->" é aberto o form para cadastro de sessao.
        If e.KeyCode = Keys.Right Then
            FormCadastroSessao.Default.ShowDialog()
            AlimentaSessoes()
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The session is handed to Classe before VerificaAcesso connects.
        Sessao = CbSessao.SelectedValue.ToString
        Classe.Sessao = Sessao

        DialogResult = DialogResult.OK

        If TxtUsuario.Text.Length = 0 Then
            MessageBox.Show("Por favor informe o seu login no campo usuário")
            TxtUsuario.Focus()
            Exit Sub

        End If
        If TxtSenha.Text.Length = 0 Then
            MessageBox.Show("Por favor informe a sua senha no campo senha")
            TxtSenha.Focus()
            Exit Sub

        End If

        'abre form progresso
        FormBarraProgresso.Default.MaximoBarra = 1730
        FormBarraProgresso.Default.LblBarraProgresso.Text = "Conectando com o banco de dados..."
        FormBarraProgresso.Default.Show()

        'avanca 1 ponto...
        FormBarraProgresso.Default.AvancaBarraProgresso(1)
        FormBarraProgresso.Default.Update()


        'verificar se usuário tem permissão de acesso
        Erro = False
        ' On failure the password is cleared and the user stays on the login form. Nothing below
        ' runs.
        VerificaAcesso()
        If Erro Then
            TxtSenha.Text = ""
            TxtUsuario.Focus()
            Exit Sub
        End If

        ' The user name and session are written to the registry only after a successful login.
        GravarRegistros()


        FormBarraProgresso.Default.LblBarraProgresso.Text = "Carregando lista de valores..."

        'avanca 3 pontos...
        FormBarraProgresso.Default.AvancaBarraProgresso(3)

        'DEFININDO EMPRESA PADRÃO
        Dim EmpresaFilialPadrao As Int32 = CodigoEmpresa
        Dim FilialFilialPadrao As Int32 = CodigoFilial

        'carrega combo's do formmenu
        SQLEmpresaFilialUsuario = "select lpad(b.empresa,3,'0')||lpad(b.filial,3,'0') codigo_empresa, " & _
                        "b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa " & _
                        "from sist_empresa_usuario a, sist_empresa b " & _
                        "where(a.empresa = b.empresa) " & _
                        "and a.filial = b.filial " & _
                        "and a.usuario = " & CodigoUsuario & _
                        " order by b.fantasia"
        Belvebex.Default.PreencherCbo(Belvebex.Default.CbEmpresa, "codigo_empresa", "nome_empresa", SQLEmpresaFilialUsuario)

        'avanca 1 ponto...
        FormBarraProgresso.Default.AvancaBarraProgresso(1)

        CodigoEmpresa = EmpresaFilialPadrao
        CodigoFilial = FilialFilialPadrao
        ' Builds the key in the same form as the query's codigo_empresa. Empresa 1 and filial 2
        ' give "001" & "002" = "001002".
        Belvebex.Default.CbEmpresa.SelectedValue = (CodigoEmpresa.ToString.PadLeft(3, "0"c) & CodigoFilial.ToString.PadLeft(3, "0"c))

        'avanca 1 ponto...
        FormBarraProgresso.Default.AvancaBarraProgresso(1)

        ' Conveniada codes are padded to 7 digits, so 123 becomes "0000123".
        SQLConveniadaUsuario = "select lpad(b.conveniada,7,'0') codigo_conveniada, " & _
                    " a.nome||' - '||b.conveniada nome_conveniada " & _
                    "from sist_usuario_conveniada b, sist_correntista a where(b.conveniada = a.codigo) and b.usuario = " & CodigoUsuario & _
                    " order by a.nome"

        Belvebex.Default.PreencherCbo(Belvebex.Default.CbConveniada, "codigo_conveniada", "nome_conveniada", SQLConveniadaUsuario)

        'avanca 1 ponto...
        FormBarraProgresso.Default.AvancaBarraProgresso(1)

        'verifica os últimos acessos
        AlimentaUltimosAcessos()

        'avanca 1 ponto...
        FormBarraProgresso.Default.AvancaBarraProgresso(1)

        'MONTA OS MENUS DE ACESSO
        FormBarraProgresso.Default.LblBarraProgresso.Text = "Montando menu de acesso..."
        ' Must come after VerificaAcesso, because the program filter uses CodigoUsuario,
        ' TipoNegocio and CnpjContrato.
        AlimentaModulos()

        'avanca 1 ponto...
        FormBarraProgresso.Default.AvancaBarraProgresso(1)

        'dispara programa
        Me.Hide()

        Dim variavelAmbiente As String = "ORACLE_HOME"
        Dim valorAmbiente As String = ""
        ' Clears ORACLE_HOME for this process only, after all login queries have run.
        Environment.SetEnvironmentVariable(variavelAmbiente, valorAmbiente)

        Belvebex.Default.Show()

        ' Resets the bar so the progress form starts from zero the next time it is used.
        FormBarraProgresso.Default.BarraProgresso.Value = 0

    End Sub

    ''' <summary>
    ''' Restores the last user and session. Registry.GetValue returns Nothing when the key is
    ''' missing, and ToString then throws; the Catch leaves the text box empty.
    ''' </summary>
    Private Sub LerRegistros()
        Try
            TxtUsuario.Text = Registry.GetValue(Classe.CaminhoRegistro, "UsuarioBelvebex", "").ToString
        Catch
        End Try
        Try
            CbSessao.SelectedValue = Registry.GetValue(Classe.CaminhoRegistro, "SessaoMenu", "")
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Registry.SetValue creates the key under Classe.CaminhoRegistro when it does not exist yet.
    ''' </summary>
    Private Sub GravarRegistros()

        Registry.SetValue(Classe.CaminhoRegistro, "UsuarioBelvebex", TxtUsuario.Text)
        Registry.SetValue(Classe.CaminhoRegistro, "SessaoMenu", CbSessao.SelectedValue)

    End Sub

    ''' <summary>
    ''' Disposing here also applies to the default instance. If Default was created through the
    ''' property, its handler clears defaultInstance too.
    ''' </summary>
    Private Sub BelvebexConecta_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

        MyBase.Dispose()

    End Sub
End Class
