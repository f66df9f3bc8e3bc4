' Main window of a desktop system where a logged-in user opens programs by numeric code, chats
' with contacts and switches company and branch. One shared instance of the window is reached
' through Default. A menu item click stores the first four characters of the item text in
' CodigoPrograma. Closing the dropdown passes that code to ExecutaPrograma, which checks the
' user's profile in the Oracle tables, writes access records and then starts ifrun60.exe, a
' separate executable, or a form of this assembly found by reflection. Load hides the login form,
' builds StringConexao and starts a helper process that is killed when the window closes, while a
' timer polls sist_chat and routes each message to a chat window held in the FormNovo slots. Most
' methods reuse BelvebexConecta.Default.strSQL as a scratch buffer, so each one overwrites it
' before use.
Imports System.Data.OracleClient
Imports System.IO
Imports System.Reflection
Imports C1.Win.C1List

Public Class Belvebex

#Region "Criação da Instância ao Iniciar o Projeto"
    ' Classe de Gerenciamento do Sistema
    Private Shared defaultInstance As Belvebex

    ''' <summary>
    ''' The first instance ever constructed, whether through New or through Default, becomes the
    ''' shared instance, so later Default calls return it instead of building another.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        If defaultInstance Is Nothing Then
            defaultInstance = Me
        End If
    End Sub

    ''' <summary>
    ''' Creates the form on first use. The FormClosed handler that clears the shared reference is
    ''' attached only when this getter creates the instance; after it clears, the next call builds a
    ''' fresh window.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As Belvebex
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New Belvebex()
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            Return defaultInstance
        End Get
    End Property

    ''' <summary>
    ''' Clearing the reference on close makes the next Default access construct a new window rather
    ''' than return the closed one.
    ''' </summary>
    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub
#End Region

#Region "Variáveis"

    ''' <summary>
    ''' Set by the module buttons' MouseDown handlers (2 Adm, 3 Comercial, 4 Engenharia, 5
    ''' Controladoria, 6 Centro de Controle) and read once by ExecutaPrograma, which then resets it
    ''' to 0.
    ''' </summary>
    Public ModuloClicado As Integer
    ''' <summary>
    ''' Program code picked in a menu. The item-click handler fills it, closing the dropdown
    ''' consumes it, and the end of ExecutaPrograma clears it again.
    ''' </summary>
    Public CodigoPrograma As String = ""
    ''' <summary>
    ''' Holds the path column of the last program looked up. ExecutaPrograma overwrites it with the
    ''' transition module name for the types launched through ifrun60.exe.
    ''' </summary>
    Public PathPrograma As String = ""
    Public DescricaoPrograma As String = ""
    Public CodigoCliente As Integer
    Public DataAgenda As DateTime

    ''' <summary>
    ''' Set by VerificaFinancasPessoais to today's finance descriptions joined behind a marker
    ''' prefix.
    ''' </summary>
    Private CompromissoDASOito As String
    ''' <summary>
    ''' Process id of the helper started on load. The close handler kills that process, and the
    ''' value stays 0 when the helper was not started.
    ''' </summary>
    Private _idProcessoRobozenthi As Integer

    ''' <summary>
    ''' Built on load as user/password@database and passed to every ifrun60.exe launch and to the
    ''' SQL tool.
    ''' </summary>
    Public StringConexao As String = ""
    ''' <summary>
    ''' Declared with upper bound 100, giving slots 0 to 100. ChamaFormChat only searches and fills
    ''' slots 0 to 99 and matches a slot's window by its Name.
    ''' </summary>
    Public FormNovo(100) As FormChat
    Public p_pedido As String
    Public p_tipo_impressao As String

    ''' <summary>
    ''' Context menus shown beside each module button; their items are wired to the click and
    ''' dropdown-closed handlers below.
    ''' </summary>
    Public MenuFinanceiroCS As New ContextMenuStrip
    Public MenuControladoriaCS As New ContextMenuStrip
    Public MenuAdministrativoCS As New ContextMenuStrip
    Public MenuComercialCS As New ContextMenuStrip
    Public MenuEngenhariaCS As New ContextMenuStrip
    Public MenuCentroControleCS As New ContextMenuStrip

    ''' <summary>
    ''' Data-access helper for connections, commands, DML and session. Each query method sets its
    ''' Sessao from the login form first.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex

#End Region

#Region "Eventos de clique"
    ''' <summary>
    ''' Stores only the first four characters of the clicked item's text, so items must begin with a
    ''' four-character code; shorter text throws here. Nothing runs yet: execution waits for the
    ''' dropdown to close.
    ''' </summary>
    Public Sub toolStripDropDownItem_DropDownItemClicked(ByVal sender As Object, _
ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        CodigoPrograma = e.ClickedItem.Text.Substring(0, 4)
    End Sub

    ''' <summary>
    ''' Fires after the item click, so the stored code runs here. When the dropdown closes without a
    ''' click the code is empty, and ExecutaPrograma returns at once because an empty string does
    ''' not parse as a number.
    ''' </summary>
    Public Sub toolStripDropDownItem_DropDownClosed(ByVal sender As Object, _
ByVal e As System.EventArgs)
        ExecutaPrograma(CodigoPrograma)
        CodigoPrograma = ""
    End Sub
#End Region

#Region "Botoões dos Módulos - Criação e Eventos"

    ''' <summary>
    ''' Lowers every module button to Y 52 and gives every shadow the full-size image. Each button
    ''' click calls this first and then raises only its own button, so one button looks selected at
    ''' a time.
    ''' </summary>
    Public Sub AjustaAlturaModulo()

        BotaoFinanceiro.Location = New Point(BotaoFinanceiro.Location.X, 52)
        BotaoCentroControle.Location = New Point(BotaoCentroControle.Location.X, 52)
        Botaoreimprime.Location = New Point(Botaoreimprime.Location.X, 52)
        BotaoControladoria.Location = New Point(BotaoControladoria.Location.X, 52)
        BotaoAdm.Location = New Point(BotaoAdm.Location.X, 52)
        BotaoComercial.Location = New Point(BotaoComercial.Location.X, 52)

        SombraIconeControle.Image = My.Resources.sombra_icone
        SombraIconeComercial.Image = My.Resources.sombra_icone
        SombraIconeAdm.Image = My.Resources.sombra_icone
        SombraIconeControladoria.Image = My.Resources.sombra_icone
        SombraIconeFinanceiro.Image = My.Resources.sombra_icone

    End Sub

    ''' <summary>
    ''' Raises the button to Y 8 and shows its menu just below the shadow icon. The screen position
    ''' is the sum of the form, panel and shadow offsets, plus 45 pixels down.
    ''' </summary>
    Private Sub BotaoCentroControle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AjustaAlturaModulo()
        BotaoCentroControle.Location = New Point(BotaoCentroControle.Location.X, 8)
        SombraIconeControle.Image = My.Resources.sombra_icone_menor

        MenuCentroControleCS.Show(Me.Location.X + PainelPrincipal.Location.X + SombraIconeControle.Location.X, Me.Location.Y + PainelPrincipal.Location.Y + SombraIconeControle.Location.Y + 45)
    End Sub

    ''' <summary>
    ''' Shows the Controladoria menu and then opens the order-cancel dialog modally, so this handler
    ''' does not return until the dialog closes. ExecutaPrograma also calls it when ModuloClicado is
    ''' 5.
    ''' </summary>
    Private Sub BotaoControladoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AjustaAlturaModulo()
        BotaoControladoria.Location = New Point(BotaoControladoria.Location.X, 8)
        SombraIconeControladoria.Image = My.Resources.sombra_icone_menor

        MenuControladoriaCS.Show(Me.Location.X + PainelPrincipal.Location.X + SombraIconeControladoria.Location.X, Me.Location.Y + PainelPrincipal.Location.Y + SombraIconeControladoria.Location.Y + 45)

        Dim NovoForm As FormCancelaPedido
        NovoForm = New FormCancelaPedido
        NovoForm.StartPosition = FormStartPosition.CenterScreen
        NovoForm.ShowDialog()
        NovoForm.Dispose()

    End Sub

    ''' <summary>
    ''' Raises the button and opens the statement form modally; no menu is shown for this module.
    ''' </summary>
    Private Sub BotaoAdm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AjustaAlturaModulo()
        BotaoAdm.Location = New Point(BotaoAdm.Location.X, 8)
        SombraIconeAdm.Image = My.Resources.sombra_icone_menor

        Dim NovoForm As FormExtrato
        NovoForm = New FormExtrato
        NovoForm.StartPosition = FormStartPosition.CenterScreen
        NovoForm.ShowDialog()
        NovoForm.Dispose()

    End Sub

    Private Sub BotaoComercial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        AjustaAlturaModulo()
        ' Unlike the other buttons, this one moves relative to its reset position: 52 minus 37
        ' places it at Y 15, not 8.
        BotaoComercial.Location = New Point(BotaoComercial.Location.X, BotaoComercial.Location.Y - 37)
        SombraIconeComercial.Image = My.Resources.sombra_icone_menor

        Dim NovoForm As FormVendas
        NovoForm = New FormVendas
        NovoForm.StartPosition = FormStartPosition.CenterScreen
        NovoForm.ShowDialog()
        NovoForm.Dispose()
    End Sub

    ''' <summary>
    ''' Looks up the logo file for the current company and branch in sist_empresa. It runs on load
    ''' and again whenever the company combo changes.
    ''' </summary>
    Public Sub LeLogoMarcas()

        With BelvebexConecta.Default
            .strSQL = "SELECT arquivo_logo " & _
" from sist_empresa" & _
" where empresa = " & BelvebexConecta.Default.CodigoEmpresa & _
" and filial = " & BelvebexConecta.Default.CodigoFilial

        End With
        Dim con As OracleConnection = Classe.ConexaoBanco
        Dim cmd As OracleCommand = Classe.ConexaoComando(BelvebexConecta.Default.strSQL)
        cmd.Connection = con
        cmd.CommandType = CommandType.Text
        Dim dr As OracleDataReader

        'Abrir conexao com o banco de dados e executar SQL
        Try
            con.Open()
            dr = Classe.DBReader
            'Executar a consulta
            dr = cmd.ExecuteReader

            While dr.Read = True
                dr.GetString(0)
            End While

        Catch ex As Exception
            cmd.Dispose()
            con.Close()
            con.Dispose()
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub

        Finally
            ' Finally also runs after the Exit Sub in Catch, so the connection is closed on both
            ' the error path and the normal path.
            cmd.Dispose()
            con.Close()
            con.Dispose()
        End Try
        cmd.Dispose()
        con.Close()
        con.Dispose()
    End Sub

#End Region

#Region "Executa Programas"
    Private Sub BotaoCalculadora_Click(ByVal sender As Object, ByVal e As EventArgs)
        System.Diagnostics.Process.Start("calc.exe")
    End Sub

    ''' <summary>
    ''' Checks a numeric program code against the user's profile and, when the program is allowed,
    ''' records the access and starts it. The type column from sist_programas, kept in NovaVersao,
    ''' decides how the program starts, and code 7006 comes ahead of every type.
    ''' </summary>
    Public Sub ExecutaPrograma(ByVal ProgramaExecutar As String)

        Classe.Sessao = BelvebexConecta.Default.Sessao

        Try
            ' Only checks that the code is numeric. Any non-numeric text, including the empty code
            ' from a menu closed without a click, ends the method silently.
            Dim CodigoAcesso As Decimal = Decimal.Parse(ProgramaExecutar)
        Catch

            Exit Sub
        End Try

        Dim NovaVersao As String = "0"
        ' Without a logged-in user code the main window is hidden, which leaves the login form as
        ' the way back.
        If BelvebexConecta.Default.CodigoUsuario.Length = 0 Then
            MessageBox.Show("Você precisa se conectar ao sistema")
            Me.Hide()
            Exit Sub

        End If
        Dim PermiteExecutar As Boolean = False
        Dim RegistrarUltimosAcessos As Boolean = False


        ' Nothing is compared as the integer 0 here, so this only tests that the code is
        ' non-empty, which the parse above already ensured.
        If ProgramaExecutar.ToString.Length() <> Nothing Then
            ' Modules 1 to 4 need no extra step. Modules 5 and 6 replay their button's click, and
            ' for 5 that means the order-cancel dialog opens before the program. The value is
            ' cleared right after, so the next menu pick starts fresh.
            If ModuloClicado = 1 Or ModuloClicado = 2 Or ModuloClicado = 3 Or ModuloClicado = 4 Then
            ElseIf ModuloClicado = 5 Then
                BotaoControladoria_Click(Nothing, Nothing)
            ElseIf ModuloClicado = 6 Then
                BotaoCentroControle_Click(Nothing, Nothing)

            End If


            ModuloClicado = 0

            Dim strSQL As String
            ' A row comes back only when the user's profile grants the program and the program's
            ' business type is 0 or matches the user's, or when the contract identifier equals the
            ' fixed value in the query. The code is put into the text as a bare number, which is
            ' why it was parsed above.
            strSQL = "SELECT b.path, b.titulo, to_char(b.tipo_programa) " & _
" from sist_perfil_programas a, sist_programas b, sist_consulti_modulos c, sist_usuario d" & _
" where a.programa = " & ProgramaExecutar & _
" and a.perfil = d.perfil_acesso " & _
" and d.codigo = " & BelvebexConecta.Default.CodigoUsuario & _
" and a.programa = b.codigo " & _
" and (('" & BelvebexConecta.Default.CnpjContrato & "' = '04152651000158') " & _
" or (b.tipo_negocio = 0 or b.tipo_negocio = " & BelvebexConecta.Default.TipoNegocio & "))" & _
" and b.modulo_05 = c.modulo "

            Dim con As OracleConnection = Classe.ConexaoBanco
            Dim cmd As OracleCommand = Classe.ConexaoComando(strSQL)
            cmd.Connection = con
            cmd.CommandType = CommandType.Text
            Dim dr As OracleDataReader

            'Abrir conexao com o banco de dados e executar SQL
            Try
                con.Open()
                dr = Classe.DBReader
                'Executar a consulta
                dr = cmd.ExecuteReader

                ' With several rows, the last one wins, and any row at all grants access. The
                ' title gets the code padded to four digits, so code 55 titled Clientes becomes
                ' 'Clientes [0055]'.
                While dr.Read = True
                    PathPrograma = dr.GetString(0)
                    DescricaoPrograma = dr.GetString(1)
                    NovaVersao = dr.GetString(2)
                    DescricaoPrograma = DescricaoPrograma & " [" & ProgramaExecutar.ToString.PadLeft(4, "0") & "]"
                    'Verificar se logado tem acesso ao programa
                    PermiteExecutar = True
                End While

            Catch ex As Exception
                cmd.Dispose()
                con.Close()
                con.Dispose()
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub

            Finally
                cmd.Dispose()
                con.Close()
                con.Dispose()
            End Try
            cmd.Dispose()
            con.Close()
            con.Dispose()

            ' Set even when access is refused below, because CodigoPrograma is cleared only at the
            ' end of a full run.
            CodigoPrograma = ProgramaExecutar.ToString

            If Not PermiteExecutar Then
                MessageBox.Show("Você não possui acesso a este programa")
                Exit Sub
            Else

                With BelvebexConecta.Default
                    ' Each permitted launch is logged with the login, server time, client IP and
                    ' company and branch. Quotes in the login are doubled so the literal stays
                    ' intact. A failed log write stops the launch.
                    .strSQL = "insert into sist_log_acesso (login, data, ip, programa, browser, empresa, filial)" & _
" values ('" & Replace(BelvebexConecta.Default.LoginUsuario, "'", "''") & "', sysdate, '" & Classe.EnderecoIP & "'," & _
ProgramaExecutar & ",'.NET', " & _
BelvebexConecta.Default.CodigoEmpresa & ", " & BelvebexConecta.Default.CodigoFilial & ")"
                End With
                If Not Classe.DBdml(BelvebexConecta.Default.strSQL) Then
                    MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' Records the last access as an insert. When the insert reports failure, it falls
                ' back to updating this user's row for the program, and only a failed update stops
                ' the launch.
                RegistrarUltimosAcessos = False
                With BelvebexConecta.Default
                    .strSQL = "insert into sist_ultimos_acessos(programa, usuario, data_acesso) " & _
                    " values (" & ProgramaExecutar & ", " & BelvebexConecta.Default.CodigoUsuario & ", sysdate)"
                End With
                If Not Classe.DBdml(BelvebexConecta.Default.strSQL) Then
                    RegistrarUltimosAcessos = True

                End If
                If RegistrarUltimosAcessos Then
                    BelvebexConecta.Default.strSQL = " Update sist_ultimos_acessos " & _
                    " set data_acesso = sysdate" & _
                    " where programa = " & ProgramaExecutar & _
                    " and usuario  = " & BelvebexConecta.Default.CodigoUsuario

                    If Not Classe.DBdml(BelvebexConecta.Default.strSQL) Then
                        MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                End If


                'Alterando o tipo de Requisição de acordo com o código passado
                Dim TipoRequisicao As String = Nothing
                Dim TipoRequisicaoID As Integer = 0
                ' Maps chosen codes to arguments for the transition module. Seven codes set a
                ' three-letter value for p_tipo_correntista, and 131 and 132 set p_tipo_requisicao
                ' to 0 or 1. Other codes leave the text as Nothing, which goes out empty, and the
                ' id as 0. Parsing as Double makes '0055' match 55.
                If Double.Parse(ProgramaExecutar) = 4 Then
                    'Consultar Credenciada
                    TipoRequisicao = "CON"
                ElseIf Double.Parse(ProgramaExecutar) = 233 Then
                    'Recepção Simples
                    TipoRequisicao = "REP"
                ElseIf Double.Parse(ProgramaExecutar) = 203 Then
                    'Gestão de Clientes
                    TipoRequisicao = "CLI"
                ElseIf Double.Parse(ProgramaExecutar) = 55 Then
                    'Cadastro de Funcionários
                    TipoRequisicao = "FUN"
                ElseIf Double.Parse(ProgramaExecutar) = 473 Then
                    'Cadastro Sociedade
                    TipoRequisicao = "SOC"
                ElseIf Double.Parse(ProgramaExecutar) = 247 Then
                    'Cadastro de Fornecedores
                    TipoRequisicao = "FOR"
                ElseIf Double.Parse(ProgramaExecutar) = 32 Then
                    'Cadastro de Credenciada
                    TipoRequisicao = "COR"

                ElseIf Double.Parse(ProgramaExecutar) = 131 Then
                    'Requisição
                    TipoRequisicaoID = 0
                ElseIf Double.Parse(ProgramaExecutar) = 132 Then
                    'Cartão Pessoal
                    TipoRequisicaoID = 1
                End If

                'Remove Dados da transação no banco

                With BelvebexConecta.Default
                    ' Clears transaction rows left under this machine's name and IP before any
                    ' program starts; a failure here stops the launch.
                    .strSQL = " delete from sist_transacao " &
" where terminal = '" & System.Environment.MachineName & "' and ip  = '" & Classe.EnderecoIP & "'"

                End With
                If Not Classe.DBdml(BelvebexConecta.Default.strSQL) Then
                    MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' The comparison is on text, so only exactly '7006' takes this branch. It starts
                ' ifrun60.exe with a fixed module and order-printing parameters instead of the
                ' looked-up path.
                If ProgramaExecutar = "7006" Then
                    Dim ModuloExecutar As String
                    Dim ExecutavelExecutar As String
                    Dim ParExecutavelExecutar As String

                    ModuloExecutar = "fmb7006.fmx"
                    ExecutavelExecutar = "ifrun60.exe"
                    ' p_pedido comes from this instance and p_tipo_impressao from
                    ' Belvebex.Default, and both must be set before code 7006 runs. Unset
                    ' values go out as empty text.
                    ParExecutavelExecutar = " module='" & Classe.PathBelvebex & ModuloExecutar & "'" & _
" USERID='" & StringConexao & "' p_empresa=" & BelvebexConecta.Default.CodigoEmpresa & _
" p_filial=" & BelvebexConecta.Default.CodigoFilial & _
" p_pedido='" & p_pedido & "' p_tipo =" & Belvebex.Default.p_tipo_impressao & _
" p_login=" & BelvebexConecta.Default.CodigoUsuario

                    System.Diagnostics.Process.Start(ExecutavelExecutar, ParExecutavelExecutar)
                ElseIf NovaVersao = "1" Then
                    Try
                        Dim ExecutavelExecutar As String
                        Dim ParExecutavelExecutar As String
                        ExecutavelExecutar = "ifrun60.exe"
                        PathPrograma = "form_transicao.fmx"


                        ParExecutavelExecutar = " usesdi='yes' module=" & Classe.PathBelvebex & PathPrograma & _
                                                " userid=" & StringConexao & _
                                                " p_ip='" & Classe.EnderecoIP & "' p_terminal='" & System.Environment.MachineName & "'" & _
                                                " P_PROGRAMA=" & ProgramaExecutar & _
                                                " p_empresa=" & BelvebexConecta.Default.CodigoEmpresa & " p_filial=" & BelvebexConecta.Default.CodigoFilial & _
                                                " p_login=" & BelvebexConecta.Default.CodigoUsuario & " p_credenciada=" & BelvebexConecta.Default.CodigoCredenciada & _
                                                " p_tipo_requisicao=" & TipoRequisicaoID & " p_tipo_correntista='" & TipoRequisicao & "' p_cliente=" & CodigoCliente & " p_sessao=" & Chr(34) & BelvebexConecta.Default.Sessao & Chr(34)
                        System.Diagnostics.Process.Start(ExecutavelExecutar, ParExecutavelExecutar)
                    Catch ex As Exception
                        MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                ElseIf NovaVersao = "2" Then
                    Try
                        Dim ExecutavelExecutar As String
                        Dim ParExecutavelExecutar As String
                        ExecutavelExecutar = "ifrun60.exe"
                        PathPrograma = "form_transicao.fmx"


                        ' Type 2 passes the module and connection by position, without the usesdi
                        ' flag or the session.
                        ParExecutavelExecutar = Classe.PathBelvebex & PathPrograma & " " & StringConexao & _
                                                " p_ip='" & Classe.EnderecoIP & "' p_terminal='" & System.Environment.MachineName & "'" & _
                                                " P_PROGRAMA=" & ProgramaExecutar & _
                                                " p_empresa=" & BelvebexConecta.Default.CodigoEmpresa & " p_filial=" & BelvebexConecta.Default.CodigoFilial & _
                                                " p_login=" & BelvebexConecta.Default.CodigoUsuario & " p_credenciada=" & BelvebexConecta.Default.CodigoCredenciada & _
                                                " p_tipo_requisicao=" & TipoRequisicaoID & " p_tipo_correntista='" & TipoRequisicao & "' p_cliente=" & CodigoCliente
                        System.Diagnostics.Process.Start(ExecutavelExecutar, ParExecutavelExecutar)
                    Catch ex As Exception
                        MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                ElseIf PathPrograma.Substring(PathPrograma.Length - 3, 3).ToUpper = "OGR" Then
                    ' This branch is checked only after types 1 and 2, and case-insensitively, so
                    ' 'x.ogr' also matches. It passes the same arguments as type 2 except the
                    ' credenciada.
                    Try
                        Dim ExecutavelExecutar As String
                        Dim ParExecutavelExecutar As String
                        ExecutavelExecutar = "ifrun60.exe"
                        PathPrograma = "form_transicao.fmx"


                        ParExecutavelExecutar = Classe.PathBelvebex & PathPrograma & " " & StringConexao & _
                                                " p_ip='" & Classe.EnderecoIP & "' p_terminal='" & System.Environment.MachineName & "'" & _
                                                " P_PROGRAMA=" & ProgramaExecutar & _
                                                " p_empresa=" & BelvebexConecta.Default.CodigoEmpresa & " p_filial=" & BelvebexConecta.Default.CodigoFilial & _
                                                " p_login=" & BelvebexConecta.Default.CodigoUsuario & _
                                                " p_tipo_requisicao=" & TipoRequisicaoID & " p_tipo_correntista='" & TipoRequisicao & "' p_cliente=" & CodigoCliente
                        System.Diagnostics.Process.Start(ExecutavelExecutar, ParExecutavelExecutar)
                    Catch ex As Exception
                        MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                ElseIf NovaVersao = "4" Then
                    ' For type 4, PathPrograma holds an executable and an optional module
                    ' separated by whitespace. For 'Vendas.exe Pedido' with code 123, company 1,
                    ' branch 2 and user 45, Vendas.exe starts with 'Pedido -s"<session>" -p123 -e1
                    ' -f2 -u45'.
                    Dim Path As String()
                    Dim Executavel As String = ""
                    Dim Modulo As String = ""
                    Dim ParametroVB As String


                    Path = PathPrograma.Split()
                    Executavel = ""
                    Modulo = ""

                    ' A path with one word throws on Path(1). The exception is swallowed, so
                    ' Modulo stays empty and the executable still starts.
                    Try
                        Executavel = Path(0)
                        Modulo = Path(1)
                    Catch

                    End Try

                    ParametroVB = "-s" & Chr(34) & BelvebexConecta.Default.Sessao & Chr(34) & " -p" & ProgramaExecutar & " -e" & BelvebexConecta.Default.CodigoEmpresa & " -f" & BelvebexConecta.Default.CodigoFilial & " -u" & BelvebexConecta.Default.CodigoUsuario

                    Try
                        ' The executable is resolved in the programs' folder (PastaProgramas), not
                        ' through the system path.
                        Dim strPath As String = IO.Path.Combine(System.Windows.Forms.Application.StartupPath, My.Settings.PastaProgramas) & IO.Path.DirectorySeparatorChar
                        System.Diagnostics.Process.Start(strPath & Executavel, Modulo & " " & ParametroVB)

                    Catch
                        MessageBox.Show("O programa " & ProgramaExecutar & " " & Executavel & " não foi encontrado no sistema operacional")
                    End Try
                ElseIf NovaVersao = "3" Then
                    ' Type 3 treats the path as the class name of a form in this assembly, and
                    ' type 5 always opens the report form. Any other type still gets the access
                    ' records written but starts nothing.
                    CriaInstancia(PathPrograma)
                ElseIf NovaVersao = "5" Then
                    CriaInstancia("FormRelatorio")

                End If

            End If
        End If


        ' Reached only when every step above ran without an early exit.
        CodigoPrograma = ""

    End Sub

    ''' <summary>
    ''' Scans all types of the running assembly for one whose direct base type is Form and whose
    ''' simple name equals Path exactly, case included, and shows a new instance of it non-modally.
    ''' Forms that derive from another custom form are not matched, every direct form's name is
    ''' written to the console, and with no match nothing opens.
    ''' </summary>
    Public Sub CriaInstancia(ByVal Path As String)
        Dim Montagem As Assembly

        Montagem = Assembly.GetExecutingAssembly()

        Dim allTypes() As Type = Montagem.GetTypes

        For Each objects As Type In allTypes
            Dim baseType As Type = objects.BaseType

            If baseType.ToString = "System.Windows.Forms.Form" Then
                Console.WriteLine(objects.Name & " ---- " & objects.FullName)

                If objects.Name.Equals(Path) Then
                    ' Needs a public parameterless constructor. A same-named form in another
                    ' namespace is opened as well.
                    Dim form As Form = CType(Activator.CreateInstance(objects), Form)
                    form.Show()
                End If

            End If

        Next
    End Sub


#End Region

#Region "eventos dos botões"
    ''' <summary>
    ''' Leaves ModuloClicado unchanged, so a Financeiro pick is handled like whichever module was
    ''' pressed last, or like 0.
    ''' </summary>
    Private Sub BotaoFinanceiro_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub BotaoAdm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ModuloClicado = 2
    End Sub

    Private Sub BotaoEngenharia_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ModuloClicado = 4
    End Sub

    ''' <summary>
    ''' The value 5 makes ExecutaPrograma replay the Controladoria click before the program starts.
    ''' </summary>
    Private Sub BotaoControladoria_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ModuloClicado = 5
    End Sub

    Private Sub BotaoComercial_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ModuloClicado = 3
    End Sub

    Private Sub BotaoCentroControle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ModuloClicado = 6
    End Sub

    Private Sub BotaoAgendaFone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormAgendaTelefone.Default.Show()
    End Sub

#End Region

#Region "Formulário do BELVEBEX - Eventos"
    ''' <summary>
    ''' Adds the program to the current user's favourites. The code goes into the SQL as a bare
    ''' number, so it must be numeric text.
    ''' </summary>
    Public Sub AdicionarFavoritos(ByVal CodigoPrograma As String)
        With BelvebexConecta.Default
            .strSQL = "insert into sist_favoritos (programa, usuario) " & _
"values(" & CodigoPrograma & ", " & BelvebexConecta.Default.CodigoUsuario & ")"
        End With
        If Not Classe.DBdml(BelvebexConecta.Default.strSQL) Then
            MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Load needs the session, user and company values from the login form to be set already,
    ''' because the connection string, the finance check, the logo lookup and the company combo all
    ''' read them.
    ''' </summary>
    Private Sub Belvebex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BelvebexConecta.Default.Visible = False
        BelvebexConecta.Default.Hide()
        'Tela de barra de progresso que estava ficando aberta oculta no topo, esta invisível mas com barra de progresso ativo, os programas se comportavam de formas estranhas, 
        '       as vezes mensagens não apareciam, em alguns programas os botões ficavam cinzas
        FormBarraProgresso.Default.Visible = False
        FormBarraProgresso.Default.Hide()

        LblVersao.Text = "Versão " + Application.ProductVersion.Trim.ToString

        Classe.Sessao = BelvebexConecta.Default.Sessao

        Try
            ' The reports folder sits under PathBelvebex. If it cannot be created the user is
            ' told and loading goes on.
            If Not Directory.Exists(Classe.PathBelvebex & "Relatorios\") Then
                Directory.CreateDirectory(Classe.PathBelvebex & "Relatorios\")
            End If

        Catch
            MessageBox.Show("Não foi possível criar a pasta: " & Classe.PathBelvebex & "Relatorios .Favor criar manualmente")
        End Try

        Try
            ' Any error reading the flag, such as a missing value, is ignored, and the icon stays
            ' enabled.
            If BelvebexConecta.Default.PermiteSiteBelvebex = "N" Then
                FiguraWWW.Enabled = False
            End If
        Catch

        End Try


        ' Uses the user/password@database form that ifrun60.exe expects in its userid argument and
        ' that the SQL tool receives.
        StringConexao = Classe.DBUsuario & "/" & Classe.DBSenha & "@" & Classe.DBBanco

        Dim NumerodoSuporte As String
        ' Takes the support phone from the first row only and appends it to the label's
        ' design-time text.
        NumerodoSuporte = Classe.DBRetornaValor("Select telefone_suporte from sist_consulti where rownum = 1")
        LblSuporte.Text = LblSuporte.Text & NumerodoSuporte

        VerificaFinancasPessoais()

        LeLogoMarcas()

        Dim pEmpresa As String
        Dim pFilial As String

        pEmpresa = Convert.ToString(BelvebexConecta.Default.CodigoEmpresa)
        pFilial = Convert.ToString(BelvebexConecta.Default.CodigoFilial)

        ' Builds the combo key as company and branch, each padded to three digits: company 1 and
        ' branch 2 give '001002', which CbEmpresa_SelectedValueChanged splits back with
        ' Substring(0,3) and (3,3). A change of value may fire that handler and load the logo
        ' again.
        CbEmpresa.SelectedValue = pEmpresa.PadLeft(3, "0") & pFilial.PadLeft(3, "0")

        DataAgenda = Date.Now

        Dim pCredenciada As String
        pCredenciada = Convert.ToString(BelvebexConecta.Default.CodigoCredenciada)

        DataAgenda = Date.Now
        ' For every user except code 25, a helper executable starts from the programs folder with
        ' the quoted session, the user code and the contact email. Start failures are ignored, and
        ' the id is kept so the process can be killed on close.
        If BelvebexConecta.Default.CodigoUsuario <> "25" Then
            Try
                Dim myProcess As New Process()
                myProcess.StartInfo.FileName = IO.Path.Combine(Application.StartupPath, My.Settings.PastaProgramas, "RoboBelvebex.exe")

                Dim M As Char
                M = Chr(34)

                myProcess.StartInfo.Arguments = "-s" & M.ToString & BelvebexConecta.Default.Sessao & M.ToString & " -u" & BelvebexConecta.Default.CodigoUsuario & " -e" & BelvebexConecta.Default.EmailContato
                myProcess.Start()

                _idProcessoRobozenthi = myProcess.Id

            Catch

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Reads today's personal-finance descriptions for the user. The date is written in the current
    ''' culture's short date format but parsed with the DD/MM/YYYY mask, so the two must agree.
    ''' </summary>
    Private Sub VerificaFinancasPessoais()
        Classe.Sessao = BelvebexConecta.Default.Sessao

        Dim DescricaoFinancas As String = ""
        Dim strSQl As String = "SELECT descricao" & _
" from user_financeiro " & _
" where login = " & BelvebexConecta.Default.CodigoUsuario & _
" and trunc(data) = to_date('" & Date.Now.ToShortDateString & "', 'DD/MM/YYYY')"

        Dim con As OracleConnection = Classe.ConexaoBanco
        Dim cmd As OracleCommand = Classe.ConexaoComando(strSQl)
        cmd.Connection = con
        cmd.CommandType = CommandType.Text
        Dim dr As OracleDataReader

        'Abrir conexao com o banco de dados e executar SQL
        Try
            con.Open()
            dr = Classe.DBReader
            'Executar a consulta
            dr = cmd.ExecuteReader

            ' A description is taken as the first one while the joined text is shorter than two
            ' characters; later ones are appended after a comma. So a one-character first value
            ' 'X' is replaced by the next row rather than joined.
            While dr.Read = True
                If DescricaoFinancas.Length < 2 Then
                    DescricaoFinancas = dr.GetString(0)
                Else
                    DescricaoFinancas = DescricaoFinancas & ", " & dr.GetString(0)
                End If
            End While

        Catch ex As Exception
            cmd.Dispose()
            con.Close()
            con.Dispose()
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub

        Finally
            cmd.Dispose()
            con.Close()
            con.Dispose()
        End Try


        ' Joined text of two characters or fewer leaves CompromissoDASOito unchanged. 'Luz, Água'
        ' becomes '**FINANÇAS: Luz, Água'.
        If DescricaoFinancas.Length > 2 Then
            CompromissoDASOito = "**FINANÇAS: " & DescricaoFinancas
        End If

    End Sub

    ''' <summary>
    ''' Starts on the first day of the year before year and moves forward to the first Saturday.
    ''' Each pass steps one day to the Sunday, adds it and jumps six days to the next Saturday, so
    ''' the list gathers Sundays until a Saturday reaches the last day of the year after year.
    ''' </summary>
    Private Sub BoldWeekendDays(ByVal year As Integer)
        ' Setup our dates to loop on, starting with the last year
        ' and ending with the next year.
        Dim currentDate As DateTime = New DateTime(year - 1, 1, 1)
        Dim endDate As DateTime = New DateTime(year + 1, 12, 31)

        ' Find the first Saturday in the range.  Because the loop will be
        ' incrementing by 6 days, we have to make sure we start at a Saturday.

        While currentDate.DayOfWeek <> DayOfWeek.Saturday
            currentDate = currentDate.AddDays(1)
        End While

        Dim boldDates As New List(Of DateTime)

        While currentDate < endDate
            currentDate = currentDate.AddDays(1)
            boldDates.Add(currentDate)
            currentDate = currentDate.AddDays(6)
        End While

    End Sub

    Private Sub BotaoBuscaProgramas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormBuscaProgramas.Default.Show()

    End Sub

    Private Sub BotaoBlocoNotas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormAnotacoes.Default.Show()
    End Sub

    Private Sub AlterarMinhaSenhaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormAlteraSenha.Default.ShowDialog()
    End Sub

    Private Sub VerificarMeuCadastroParaChatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormContatoChat.Default.ShowDialog()
    End Sub

#End Region

#Region "Eventos de Chat"
    ''' <summary>
    ''' Timer handler that fetches each message addressed to this user's email through a bind
    ''' parameter, oldest first, and skips rows where the sender or receiver has no nickname. Each
    ''' message opens or reuses a chat window and is then deleted, so it is shown once. Any error
    ''' ends the tick silently, and the next tick retries.
    ''' </summary>
    Private Sub TempoparaChat_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        BelvebexConecta.Default.strSQL = "select a.usuario_envio, a.usuario_receb," & _
        " a.mensagem,  a.data_hora_envio, b.apelido apelido_envio, c.apelido apelido_receb " & _
        " from sist_chat a, sist_chat_contatos b, sist_chat_contatos c " & _
        " where a.usuario_receb = :email" & _
        " and a.usuario_envio = b.contato " & _
        " and a.usuario_receb = c.contato " & _
        " and b.apelido is not null " & _
        " and c.apelido is not null " & _
        " order by a.data_hora_envio"

        Dim con As OracleConnection = Classe.ConexaoBanco
        Dim cmd As OracleCommand = Classe.ConexaoComando(BelvebexConecta.Default.strSQL)
        cmd.Connection = con
        cmd.CommandType = CommandType.Text
        cmd.Parameters.AddWithValue("email", BelvebexConecta.Default.EmailContato)
        Dim dr As OracleDataReader

        'Abrir conexao com o banco de dados e executar SQL
        Try
            con.Open()
            dr = Classe.DBReader
            'Executar a consulta
            dr = cmd.ExecuteReader

            While dr.Read = True
                ' The sender's address is the window key, so messages from one person land in one
                ' window. Column 4 is the sender's nickname and column 5 the receiver's.
                ChamaFormChat(dr.GetString(0), dr.GetString(4), dr.GetString(5), dr.GetDateTime(3).ToString, dr.GetString(1), dr.GetString(2), "S")
                DeletaMsgChat(dr.GetString(0), dr.GetString(1), dr.GetDateTime(3))

            End While

        Catch
            cmd.Dispose()
            con.Close()
            con.Dispose()

            Exit Sub

        Finally
            cmd.Dispose()
            con.Close()
            con.Dispose()
        End Try


        cmd.Dispose()
        con.Close()
        con.Dispose()
    End Sub

    ''' <summary>
    ''' The message is found by sender, receiver and send time to the second. The time is
    ''' written as dd/MM/yyyy HH:mm:ss in the invariant culture to agree with the
    ''' DD/MM/YYYY HH24:MI:SS mask. The delete's result is ignored.
    ''' </summary>
    Public Sub DeletaMsgChat(ByVal UsuarioEnvio As String, ByVal UsuarioReceb As String, ByVal DataHora As Date)
        With BelvebexConecta.Default
            ' Quotes in both addresses are doubled so the literals stay intact.
            .strSQL = "delete from sist_chat " & _
" where  usuario_envio = '" & Replace(UsuarioEnvio, "'", "''") & "' and usuario_receb = '" & Replace(UsuarioReceb, "'", "''") & "' and data_hora_envio = to_date('" & DataHora.ToString("dd/MM/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', 'DD/MM/YYYY HH24:MI:SS')"
        End With
        Classe.DBdml(BelvebexConecta.Default.strSQL)


    End Sub

#End Region

#Region "Eventos de Preenchimento dos Valores de COMBO"

    ''' <summary>
    ''' Binds a standard combo to the rows of StrSql. ValueMember and DisplayMember are set before
    ''' DataSource so the binding uses them as soon as the table is attached, and they must name
    ''' columns of the query. On error a message is shown and the combo keeps its old data.
    ''' </summary>
    Public Sub PreencherCbo(ByVal pCombo As ComboBox, ByVal pChave As String, ByVal pDescricao As String, ByVal StrSql As String)
        Dim da As OracleDataAdapter
        Dim dt As DataTable
        Classe.Sessao = BelvebexConecta.Default.Sessao

        Dim con As OracleConnection = Classe.ConexaoBanco
        Dim cmd As OracleCommand = Classe.ConexaoComando(StrSql)
        cmd.Connection = con
        cmd.CommandType = CommandType.Text

        Try
            con.Open()

            da = Classe.DBDataAdapter(cmd)

            dt = New DataTable

            da.Fill(dt)


            pCombo.ValueMember = pChave.ToString
            pCombo.DisplayMember = pDescricao.ToString

            pCombo.DataSource = dt


        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            con.Close()
            con.Dispose()
            cmd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Binds a C1Combo the same way as PreencherCbo and then sets its layout. The query must return
    ''' the key first and the name second, because column 0 is hidden and column 1 is shown 350
    ''' pixels wide.
    ''' </summary>
    Public Sub PreencherC1Combo(ByVal pCombo As C1Combo, ByVal pChave As String, ByVal pDescricao As String, ByVal StrSql As String)
        Dim da As OracleDataAdapter
        Dim dt As DataTable

        Classe.Sessao = BelvebexConecta.Default.Sessao

        Dim con As OracleConnection = Classe.ConexaoBanco
        Dim cmd As OracleCommand = Classe.ConexaoComando(StrSql)
        cmd.Connection = con
        cmd.CommandType = CommandType.Text

        Try
            con.Open()

            da = Classe.DBDataAdapter(cmd)

            dt = New DataTable

            da.Fill(dt)


            pCombo.ValueMember = pChave.ToString
            pCombo.DisplayMember = pDescricao.ToString

            pCombo.DataSource = dt

        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            con.Close()
            con.Dispose()
            cmd.Dispose()
        End Try


        ' Runs even when the fill above failed, because it sits after the Try block.
        pCombo.Splits(0).DisplayColumns(0).Width = 80
        pCombo.Splits(0).DisplayColumns(0).Visible = False
        pCombo.Splits(0).DisplayColumns(1).Width = 350
        pCombo.Columns(0).Caption = "Código"
        pCombo.Columns(1).Caption = "Nome"

        pCombo.DropDownWidth = 450
        ' Casting 0 to the enum picks the first member of DropdownPositionEnum.
        pCombo.DropdownPosition = CType(0, C1.Win.C1List.DropdownPositionEnum)
        pCombo.ExtendRightColumn = True
        pCombo.MaxDropDownItems = 15

    End Sub


#End Region

#Region "Eventos"
    ''' <summary>
    ''' Opens the chat list only when the user's email has at least one row in sist_chat_contatos. A
    ''' query error leaves PossuiContato False, which shows the message asking the user to update
    ''' the registration.
    ''' </summary>
    Private Sub BotaoRealTalk_Click(ByVal sender As Object, ByVal e As EventArgs)

        BelvebexConecta.Default.strSQL = "select count(*) possui_cadastro" & _
" from sist_chat_contatos " & _
" where contato = :email"

        Dim PossuiContato As Boolean = False

        Dim con As OracleConnection = Classe.ConexaoBanco
        Dim cmd As OracleCommand = Classe.ConexaoComando(BelvebexConecta.Default.strSQL)
        cmd.Connection = con
        cmd.CommandType = CommandType.Text
        cmd.Parameters.AddWithValue("email", BelvebexConecta.Default.EmailContato)
        Dim dr As OracleDataReader

        'Abrir conexao com o banco de dados e executar SQL
        Try
            con.Open()
            dr = Classe.DBReader
            'Executar a consulta
            dr = cmd.ExecuteReader

            While dr.Read = True
                If dr.GetDecimal(0) < 1 Then
                    PossuiContato = False
                Else
                    PossuiContato = True
                End If
            End While

        Catch


            cmd.Dispose()
            con.Close()
            con.Dispose()

        Finally
            cmd.Dispose()
            con.Close()
            con.Dispose()
        End Try


        cmd.Dispose()
        con.Close()
        con.Dispose()

        If PossuiContato = True Then
            FormChatLista.Default.Show()
        Else
            MessageBox.Show("Para ter acesso ao chat você precisa atualizar seu cadastro. Utilize o botão direito do mouse na tela inicial do Belvebex.com")
        End If
    End Sub

    ''' <summary>
    ''' Shared left-button handler that opens the sender control's own context menu at the click
    ''' point, converted to screen coordinates. The sender must be a Control with a ContextMenuStrip
    ''' assigned.
    ''' </summary>
    Private Sub MouseDownEsquerdo(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim LocalError, MenuDesejado As Control
            LocalError = sender
            MenuDesejado = LocalError
            MenuDesejado.ContextMenuStrip.Show(MenuDesejado.PointToScreen(e.Location))
        End If
    End Sub

    Private Sub TxtPrograma_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            FormSobre.Default.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Finds or creates the chat window for a contact in the FormNovo slots and fills it in.
    ''' Mostramsg 'S' adds the incoming message before showing the window; 'N' shows it, focuses the
    ''' input box and restores it from minimized.
    ''' </summary>
    Public Sub ChamaFormChat(ByVal ChatContatoDestinatario As String, _
ByVal ChatNomePessoaDestinatario As String, ByVal ChatNomePessoaRemetente As String, _
ByVal DataHoraChat As String, ByVal ChatContatoRemetente As String, ByVal ChatMensagem As String, ByVal Mostramsg As String)
        Dim IndiceForm As Integer
        Dim Contador As Integer

        IndiceForm = 0
        Contador = 0

        ' Looks for a slot whose window is named after the contact; reading .Name on an empty slot
        ' throws, and the exception is swallowed. A match at slot k leaves k minus 1, and with no
        ' match the loop ends at 99.
        For Contador = 0 To 99
            IndiceForm = Contador
            Try

                If FormNovo(Contador).Name = "FormChat" & ChatContatoDestinatario Then
                    IndiceForm = Contador - 1
                    Exit For
                End If
            Catch
            End Try
        Next

        ' 99 can only mean no match, because a match at the last slot leaves 98. The first empty
        ' slot, or one whose window has no name, gets a new FormChat, again recorded as its index
        ' minus 1.
        If IndiceForm = 99 Then
            For Contador = 0 To 99
                IndiceForm = Contador

                If FormNovo(Contador) Is Nothing Then
                    FormNovo(Contador) = New FormChat
                    IndiceForm = Contador - 1
                    Exit For
                Else
                    ' Nothing compares as 0, so this tests for an empty name.
                    If FormNovo(Contador).Name.ToString.Length() = Nothing Then
                        FormNovo(Contador) = New FormChat
                        IndiceForm = Contador - 1
                        Exit For
                    End If
                End If
            Next
        End If


        ' Undoes the minus 1: a match or new window at slot 3 gives 3 here. With all 100 slots
        ' taken, the second loop ends at 99 and this gives 100, which is refused below.
        IndiceForm = IndiceForm + 1


        If IndiceForm < 100 Then
            FormNovo(IndiceForm).PessoaContato = ChatContatoDestinatario
            FormNovo(IndiceForm).PessoaNome = ChatNomePessoaDestinatario
            FormNovo(IndiceForm).DataHoraChat = DataHoraChat
            FormNovo(IndiceForm).Text = "Chat com " & ChatNomePessoaDestinatario
            ' Naming the window after the contact is what lets the search above find it for the
            ' next message.
            FormNovo(IndiceForm).Name = "FormChat" & ChatContatoDestinatario
            FormNovo(IndiceForm).NumeroFormChat = IndiceForm

            If Mostramsg = "S" Then
                FormNovo(IndiceForm).MostraMsgChat(ChatNomePessoaDestinatario, ChatNomePessoaRemetente, ChatMensagem, "R")
            End If

            Try
                FormNovo(IndiceForm).Show()

                If Mostramsg = "N" Then
                    FormNovo(IndiceForm).RTBMensagem.Focus()
                    FormNovo(IndiceForm).WindowState = FormWindowState.Normal
                End If

            Catch ex As Exception
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Else
            MessageBox.Show("Número máximo de pilhas de chat estourado")
        End If
    End Sub

#End Region

    Private Sub BotaoAgendaCorporativa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Starts the SQL tool only when the login flag is 'S' in either case, and passes the full
    ''' connection string as its argument.
    ''' </summary>
    Private Sub BotaoSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If BelvebexConecta.Default.PermiteUsarSQL.ToUpper = "S" Then

            Dim StrConnec As String = StringConexao
            System.Diagnostics.Process.Start("vaw.exe", StrConnec)

        Else
            MessageBox.Show("Desculpe, este programa é utilizado apenas para atualização do banco de dados e do sistema.")
        End If
    End Sub

    Private Sub FiguraWWW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.sistema-vendas.example")
    End Sub

    Private Sub BotaoRealTalk_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        BotaoRealTalk.Image = My.Resources.ico_chat
    End Sub

    Private Sub BotaoRealTalk_MouseHover(ByVal sender As Object, ByVal e As EventArgs)
        BotaoRealTalk.Image = My.Resources.ico_chat_over
    End Sub

    Private Sub BotaoSQL_MouseHover(ByVal sender As Object, ByVal e As EventArgs)
        BotaoSQL.Image = My.Resources.ico_ferramentas_over
    End Sub

    Private Sub BotaoSQL_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        BotaoSQL.Image = My.Resources.ico_ferramentas
    End Sub

    Private Sub BotaoFechar_MouseHover(ByVal sender As Object, ByVal e As EventArgs)
        BotaoFechar.Image = My.Resources.ico_ajuda_over
    End Sub

    Private Sub BotaoFechar_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        BotaoFechar.Image = My.Resources.ico_ajuda
    End Sub

    Private Sub BotaoCalculadora_MouseHover(ByVal sender As Object, ByVal e As EventArgs)
        BotaoCalculadora.Image = My.Resources.ico_calculadora_over
    End Sub

    Private Sub BotaoCalculadora_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        BotaoCalculadora.Image = My.Resources.ico_calculadora
    End Sub

    ''' <summary>
    ''' Closing the main window returns to the login form with the password cleared. Then the helper
    ''' started on load is killed through its stored id; failures, such as when the helper never
    ''' started, are ignored.
    ''' </summary>
    Private Sub Belvebex_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        Try
            Me.Dispose()
            Me.Hide()
            BelvebexConecta.Default.TxtSenha.Text = ""
            BelvebexConecta.Default.Visible = True
            BelvebexConecta.Default.Show()
        Catch
        End Try

        Try
            Dim Processo As Process = Process.GetProcessById(_idProcessoRobozenthi)
            Processo.Kill()
        Catch

        End Try

    End Sub


#Region "Trecho utilizado em todos os locais do projeto....."
    ''' <summary>
    ''' Splits the six-character key built on load back into company and branch: '001002' gives
    ''' company 1 and branch 2, which later queries and launches read from the login form. The logo
    ''' is then looked up again. Parse errors, such as an empty selection, are ignored.
    ''' </summary>
    Private Sub CbEmpresa_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            BelvebexConecta.Default.CodigoEmpresa = Integer.Parse(CbEmpresa.SelectedValue.ToString.Substring(0, 3))
            BelvebexConecta.Default.CodigoFilial = Integer.Parse(CbEmpresa.SelectedValue.ToString.Substring(3, 3))

            LeLogoMarcas()
        Catch

        End Try

    End Sub
    ''' <summary>
    ''' Stores the chosen credenciada, which goes out later as p_credenciada. A missing or
    ''' non-numeric value is ignored.
    ''' </summary>
    Private Sub CbCredenciada_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            BelvebexConecta.Default.CodigoCredenciada = Double.Parse(CbCredenciada.SelectedValue.ToString)
        Catch

        End Try

    End Sub
#End Region

#Region "Financeiro Pessoal"
    Private Sub FinanceiroPessoalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Entering, leaving or clicking the panel puts every module button back at its resting
    ''' position.
    ''' </summary>
    Private Sub PainelPrincipal_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        AjustaAlturaModulo()
    End Sub

    Private Sub PainelPrincipal_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        AjustaAlturaModulo()
    End Sub

    Private Sub PainelPrincipal_Click(ByVal sender As Object, ByVal e As EventArgs)
        AjustaAlturaModulo()
    End Sub
#End Region


    Private Sub meuEstiloToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormEstilo.Default.Show()
    End Sub

    Private Sub FiguraWWW_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.sistema-vendas.example")
    End Sub

    Private Sub BotaoCentroControle_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AjustaAlturaModulo()
        BotaoCentroControle.Location = New Point(BotaoCentroControle.Location.X, 8)
        SombraIconeControle.Image = My.Resources.sombra_icone_menor

        MenuCentroControleCS.Show(Me.Location.X + PainelPrincipal.Location.X + SombraIconeControle.Location.X, Me.Location.Y + PainelPrincipal.Location.Y + SombraIconeControle.Location.Y + 45)
    End Sub

    ''' <summary>
    ''' Chama Forumulário de usuários com perfil de venda e retorna o código do login.
    ''' </summary>
    ''' <returns>Código de login de usuário com perfil de venda.</returns>
    Public Shared Function LoginVendedor() As String
        Dim formUsuario As New FormUsuarioVenda
        Dim codigoVendedor As String
        Dim login As String = Nothing

        ' The dialog is modal, so CodigoVendedor is read after the user closes it. In Visual Basic
        ' a Nothing string equals String.Empty, so an empty code and an unset code both return
        ' Nothing.
        formUsuario.ShowDialog()
        codigoVendedor = formUsuario.CodigoVendedor
        formUsuario.Close()

        If codigoVendedor = String.Empty Then Return login
        Return codigoVendedor

    End Function

    ''' <summary>
    ''' Shows the Financeiro menu, then asks for a seller login before running program 7007 through
    ''' the normal permission checks. The login only gates the launch and is not passed to it.
    ''' </summary>
    Private Sub BotaoFinanceiro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AjustaAlturaModulo()
        BotaoFinanceiro.Location = New Point(BotaoFinanceiro.Location.X, 8)
        SombraIconeFinanceiro.Image = My.Resources.sombra_icone_menor


        MenuFinanceiroCS.Show(Me.Location.X + PainelPrincipal.Location.X + SombraIconeFinanceiro.Location.X, Me.Location.Y + PainelPrincipal.Location.Y + SombraIconeFinanceiro.Location.Y + 45)


        Dim login As String = String.Empty

        login = LoginVendedor()
        If String.IsNullOrEmpty(login) Then
            MessageBox.Show("É necessário informar um usuário!", "Usuário", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If


        ExecutaPrograma("7007")

    End Sub

    ''' <summary>
    ''' Raises the reprint button but swaps the Centro de Controle shadow, then opens the
    ''' order-reprint dialog modally.
    ''' </summary>
    Private Sub Botaoreimprime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AjustaAlturaModulo()
        Botaoreimprime.Location = New Point(Botaoreimprime.Location.X, 8)
        SombraIconeControle.Image = My.Resources.sombra_icone_menor

        Dim NovoForm As FormImpPedido
        NovoForm = New FormImpPedido
        NovoForm.StartPosition = FormStartPosition.CenterScreen
        NovoForm.ShowDialog()
        NovoForm.Dispose()

    End Sub
    ''' <summary>
    ''' Close raises FormClosed, which brings back the login form and stops the helper.
    ''' </summary>
    Private Sub BotaoFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

End Class
