' Acts as the main launcher window after login: it takes a numeric program code from a button or
' menu, checks in Oracle that the user's profile may run it, logs the access, and then starts the
' program through the external runner ifrun60.exe, as an executable from the programs folder, or
' as a Form of this assembly found by reflection. Login state (user, company, branch, session,
' email) lives on BelvebexConecta.Default and is read throughout, while Classe supplies
' connections, DML execution, the IP address and the install path. A timer polls sist_chat for
' messages sent to the user's email, opens or reuses a FormChat per sender in the 100-slot
' FormNovo array, and asks to delete each message after it is shown. Load builds StringConexao,
' which the launch branches pass on, selects the default company in CbEmpresa and starts
' RoboBelvebex.exe; closing the form returns to the login screen and kills that process.
Imports System.Text
Imports System.Data.OracleClient
Imports ClasseBelvebex
Imports C1.Win.C1List
Imports System.Environment


''' <summary>
''' One shared instance is reachable through Default; New registers itself as that instance when
''' none exists yet. The public fields PathPrograma, DescricaoPrograma and CodigoPrograma are
''' overwritten by each ExecutaPrograma call, so they describe only the most recent launch attempt.
''' </summary>
Public Class Belvebex


    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the form returned by Default; it is reset to Nothing when that form closes, so the
    ''' next access to Default builds a new one.
    ''' </summary>
    Private Shared defaultInstance As Belvebex
    Public ModuloClicado As Integer
    ''' <summary>
    ''' Filled from b.path of the access query; ExecutaPrograma tests its last three characters,
    ''' splits it for type 4 and uses it as a form class name for type 3, and the runner branches
    ''' then overwrite it with form_transicao.fmx.
    ''' </summary>
    Public PathPrograma As String = ""
    ''' <summary>
    ''' Holds the four-character code taken from a clicked menu item until the dropdown closes, and
    ''' the code of the last program that passed the access check.
    ''' </summary>
    Public CodigoPrograma As String = ""
    ''' <summary>
    ''' Sent as p_cliente to the runner; as an Integer field it is 0 until something assigns it.
    ''' </summary>
    Public CodigoCliente As Integer
    Public DescricaoPrograma As String = ""
    ''' <summary>
    ''' Built in Belvebex_Load as user/password@database from Classe; the runner branches pass it as
    ''' the connection argument and BotaoSQL passes it to vaw.exe, so it must be set before any
    ''' launch.
    ''' </summary>
    Public StringConexao As String = ""
    ''' <summary>
    ''' Set to the current moment during Load.
    ''' </summary>
    Public DataAgenda As Date
    ''' <summary>
    ''' Receives the text "**FINANÇAS: " followed by today's descriptions from user_financeiro when
    ''' VerificaFinancasPessoais finds enough text.
    ''' </summary>
    Private CompromissoDASOito As String
    ' -- Variáveis para controlar as janelas de chat --
    Public FormNovo(100) As FormChat
    ''' <summary>
    ''' Process id of RoboBelvebex.exe, 0 until it starts; used to kill it on close.
    ''' </summary>
    Private _idProcessoRobozenthi As Integer
    ''' <summary>
    ''' Placed between single quotes as p_pedido='...' on the ifrun60.exe command line built for
    ''' program 7006.
    ''' </summary>
    Public p_pedido As String
    Public p_tipo_impressao As String
    '------------------------------------------------------------

    Public Shared ReadOnly Property [Default]() As Belvebex
        Get
            ' Creating the form here also runs New, which stores the same object in
            ' defaultInstance; the FormClosed handler is attached only on this path.
            If defaultInstance Is Nothing Then
                defaultInstance = New Belvebex()

                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If

            Return defaultInstance
        End Get
    End Property

    ''' <summary>
    ''' Runs on close so Default never hands out a form that has already been closed.
    ''' </summary>
    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub


    Public Sub New()
        InitializeComponent()

        If defaultInstance Is Nothing Then
            defaultInstance = Me
        End If
    End Sub

    ''' <summary>
    ''' Takes the first four characters of the clicked item's text as the program code, so items
    ''' must start with the code: "0233 Cadastro" gives "0233". Text shorter than four characters
    ''' makes Substring throw.
    ''' </summary>
    Public Sub toolStripDropDownItem_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        CodigoPrograma = e.ClickedItem.[Text].Substring(0, 4)
    End Sub

    ''' <summary>
    ''' Runs the code stored by the click handler and clears it. If the dropdown closes without a
    ''' click the code is empty, and ExecutaPrograma leaves quietly at its numeric check.
    ''' </summary>
    Public Sub toolStripDropDownItem_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs)
        ExecutaPrograma(CodigoPrograma)
        CodigoPrograma = ""
    End Sub

    ''' <summary>
    ''' Context menus kept as public fields for the module buttons; MouseDownEsquerdo shows
    ''' whichever one is attached to the clicked control.
    ''' </summary>
    Public MenuFinanceiroCS As New ContextMenuStrip
    Public MenuControladoriaCS As New ContextMenuStrip
    Public MenuAdministrativoCS As New ContextMenuStrip
    Public MenuComercialCS As New ContextMenuStrip
    Public MenuEngenhariaCS As New ContextMenuStrip
    Public MenuCentroControleCS As New ContextMenuStrip
    ''' <summary>
    ''' Shared helper object from ClasseBelvebex used for every connection, command, DML statement,
    ''' IP lookup and install path in this form.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex

    Public Sub AjustaAlturaModulo()
    End Sub

    ''' <summary>
    ''' Runs program 9022 through the same access check and logging as any menu choice.
    ''' </summary>
    Private Sub BotaoAdm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotaoAdm.Click
        ExecutaPrograma("9022")
    End Sub

    Private Sub BotaoComercial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotaoComercial.Click
        ' Runs program 2387 through the same access check and logging as any menu choice.
        ExecutaPrograma("2387")
    End Sub


    ''' <summary>
    ''' Queries arquivo_logo of sist_empresa for the company and branch currently stored in
    ''' BelvebexConecta.Default, so it is run again from CbEmpresa_SelectedValueChanged whenever
    ''' those codes change.
    ''' </summary>
    Sub LeLogoMarcas()
        ' ---- Faz a leitura de que empresas o usuário tem acesso e preenche o combo ---'
        Dim Conexao As OracleConnection
        Dim Comando As OracleCommand
        Dim Leitor As OracleDataReader
        '-----------------------------------------------------------------------------'
        BelvebexConecta.Default.strSQL = "SELECT arquivo_logo  from sist_empresa where empresa = " & BelvebexConecta.Default.CodigoEmpresa & " and filial = " & BelvebexConecta.Default.CodigoFilial

        ' The connection and command come from Classe, and the command is attached to the
        ' connection explicitly before opening.
        Conexao = Classe.ConexaoBanco()
        Comando = Classe.ConexaoComando(BelvebexConecta.Default.strSQL)

        Comando.Connection = Conexao
        Comando.CommandType = CommandType.Text

        ' Any error while opening or reading shows the full exception text and leaves the method;
        ' the Finally block still disposes the command and closes the connection.
        Try
            Conexao.Open()

            Leitor = Classe.DBReader
            Leitor = Comando.ExecuteReader


            While Leitor.Read
                ' GetString throws on a NULL arquivo_logo, which lands in the Catch and shows the
                ' error box.
                Leitor.GetString(0)
            End While

        Catch ex As Exception 'VERIFICA SE HÁ ERROS NO SQL PASSADO PARA FUTURAS CORREÇÕES OU GERAÇÃO DE LOG'
            Comando.Dispose()
            Conexao.Close()
            Conexao.Dispose()
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            Comando.Dispose()
            Conexao.Close()
            Conexao.Dispose()

        End Try

        Comando.Dispose()
        Conexao.Close()
        Conexao.Dispose()
    End Sub

    Private Sub BotaoCalculadora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Process.Start("calc.exe")
    End Sub

    ''' <summary>
    ''' Main launch path. A code must be numeric, the user must be logged in, and the access query
    ''' must return a row; then the access is logged, sist_ultimos_acessos is inserted or updated,
    ''' the sist_transacao row for this terminal is removed, and finally one branch starts the
    ''' program according to the code, the path suffix or TipoAcesso. Every database failure after
    ''' the access check shows Classe.DBErro and stops before anything is started.
    ''' </summary>
    Sub ExecutaPrograma(ByVal ProgramaExecutar As String)
        Dim TipoAcesso As String = "0"
        Dim ExisteAcesso As Boolean = False
        Dim Sql As String
        Dim Conexao As OracleConnection
        Dim Comando As OracleCommand
        Dim Leitor As OracleDataReader
        Dim TipoCorrentista As String
        Dim Requisicao As Integer
        Dim FormName As String
        ' The session is copied into Classe before any database call so the helper uses the
        ' current login.
        Classe.Sessao = BelvebexConecta.Default.Sessao

        'Valida se o programa é realmente numerico
        Try
            ' Used only as a numeric check: an empty or non-numeric code returns silently with no
            ' message. Decimal.Parse also accepts surrounding spaces and a decimal separator, and
            ' the text is later inserted into SQL as given.
            Decimal.Parse(ProgramaExecutar)
        Catch
            Exit Sub
        End Try

        ' An empty user code means nobody is logged in; the menu is hidden and nothing runs.
        If BelvebexConecta.Default.CodigoUsuario.Length = 0 Then
            MessageBox.Show("Você precisa se conectar ao sistema")
            Me.Hide()
            Exit Sub
        End If


        '----- Verifica se o programa existe e se o programa pode ser acessado -----
        If ProgramaExecutar.ToString.Length <> 0 Then

            ' Reset before every access check, so a value set by a button's MouseDown lasts only
            ' until the launch starts.
            ModuloClicado = 0
            ' Returns a row only when the user's profile lists the program, the program's
            ' module_05 exists in sist_consulti_modulos, and either the contract CNPJ equals the
            ' fixed value in the query or tipo_negocio is 0 or the user's own. The program code is
            ' inlined; user, CNPJ and business type are bound by name.
            Sql = "SELECT b.path, b.titulo, to_char(b.tipo_programa) " & _
                  " from sist_perfil_programas a, " & _
                  "sist_programas b, " & _
                  "sist_consulti_modulos c, " & _
                  "sist_usuario d" & _
                  " where a.programa = " & ProgramaExecutar & _
                  " and a.perfil = d.perfil_acesso " & _
                  " and d.codigo = :usuario" & _
                  " and a.programa = b.codigo " & _
                  " and ((:cnpj = '04152651000158') " & _
                  " or (b.tipo_negocio = 0 or b.tipo_negocio = :tipo_negocio)) " & _
                  "and b.modulo_05 = c.modulo "

            Conexao = Classe.ConexaoBanco()
            Comando = Classe.ConexaoComando(Sql)

            Comando.Connection = Conexao
            Comando.CommandType = CommandType.Text
            ' The names given here match the :usuario, :cnpj and :tipo_negocio placeholders; a
            ' Nothing CNPJ is sent as an empty string so the comparison simply fails.
            Comando.Parameters.AddWithValue("usuario", BelvebexConecta.Default.CodigoUsuario)
            Comando.Parameters.AddWithValue("cnpj", If(BelvebexConecta.Default.CnpjContrato, ""))
            Comando.Parameters.AddWithValue("tipo_negocio", BelvebexConecta.Default.TipoNegocio)

            ' A query error shows the exception and leaves; ExisteAcesso stays False in that case,
            ' but the method has already exited.
            Try
                Conexao.Open()

                Leitor = Classe.DBReader
                Leitor = Comando.ExecuteReader

                'Faz a procura se existe o codigo do relatório na tabela de programas do sistema
                While Leitor.Read
                    ' Each row overwrites the previous values, so with several matching rows the
                    ' last one decides path, title and type. A NULL path or title makes GetString
                    ' throw into the Catch.
                    PathPrograma = Leitor.GetString(0)
                    DescricaoPrograma = Leitor.GetString(1)
                    ' TipoAcesso is tipo_programa as text: "1", "2", "3", "4" or "5" pick a launch
                    ' branch below, and it stays "0" when no row came back.
                    TipoAcesso = Leitor.GetString(2)
                    ' The title gets the code padded to four digits, so title "Clientes" with code
                    ' "203" becomes "Clientes [0203]".
                    DescricaoPrograma = DescricaoPrograma & " [" + ProgramaExecutar.ToString.PadLeft(4, "0") & "]"
                    ExisteAcesso = True
                End While

            Catch ex As Exception 'VERIFICA SE HÁ ERROS NO SQL PASSADO PARA FUTURAS CORREÇÕES OU GERAÇÃO DE LOG'
                Comando.Dispose()
                Conexao.Close()
                Conexao.Dispose()
                MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Finally
                Comando.Dispose()
                Conexao.Close()
                Conexao.Dispose()
            End Try


            Comando.Dispose()
            Conexao.Close()
            Conexao.Dispose()
            ' Set only after the query succeeded; the early exits that follow leave it holding
            ' this code, while a completed launch path clears it at the end.
            CodigoPrograma = ProgramaExecutar.ToString()
            '---------------------------------------------------------------------------'

            If ExisteAcesso = False Then
                ' With no matching row nothing is logged or started.
                MessageBox.Show("Você não possui acesso a este programa")
                Exit Sub
            Else
                '-- Grava o log de acessos do usuário --
                BelvebexConecta.Default.strSQL = "insert into sist_log_acesso (login, data, ip, programa, browser, empresa, filial) values ('" & Replace(BelvebexConecta.Default.LoginUsuario, "'", "''") & "', sysdate, '" & Classe.EnderecoIP & "'," & ProgramaExecutar & _
                                                ",'.NET', " & BelvebexConecta.Default.CodigoEmpresa & ", " & BelvebexConecta.Default.CodigoFilial & ")"

                ' Writes the access log with login (quotes doubled), IP, program code, company and
                ' branch; if this insert fails the program is not started.
                If Not Classe.DBdml(BelvebexConecta.Default.strSQL) Then
                    MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' A failed insert into sist_ultimos_acessos is taken to mean the user/program row
                ' already exists, and an update of data_acesso is tried instead; only a failure of
                ' that update stops the launch.
                Dim ExisteTuplaLog As Boolean = False
                '-- Grava os últimos programas acessados para facilitar queries mais rápidas no sistema (popular mais executados)
                BelvebexConecta.Default.strSQL = "insert into sist_ultimos_acessos(programa, usuario, data_acesso) " & _
                                               " values (" & ProgramaExecutar & ", " & BelvebexConecta.Default.CodigoUsuario & ", sysdate)"
                If Not Classe.DBdml(BelvebexConecta.Default.strSQL) Then
                    ExisteTuplaLog = True
                End If

                If ExisteTuplaLog = True Then
                    BelvebexConecta.Default.strSQL = " Update sist_ultimos_acessos " & _
                                                    " set data_acesso = sysdate" & _
                                                    " where programa = " & ProgramaExecutar & _
                                                    " and usuario  = " & BelvebexConecta.Default.CodigoUsuario

                    If Not Classe.DBdml(BelvebexConecta.Default.strSQL) Then
                        MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                End If

                ' Requisicao = Nothing gives 0 for an Integer, and a Nothing TipoCorrentista
                ' concatenates as empty, so codes outside the list below send p_tipo_requisicao=0
                ' and p_tipo_correntista=''.
                TipoCorrentista = Nothing
                Requisicao = Nothing

                'SETA O TIPO DE CORRENTISTA PARA ENVIO NA CHAMADA DA PROXIMA TELA'
                'Seta também o tipo de requisição'
                If Double.Parse(ProgramaExecutar) = 4 Then
                    ' Codes are compared by numeric value, so "4" and "0004" both give CON. Code
                    ' 131 sets Requisicao to 0, which equals the default, so only 132 changes
                    ' p_tipo_requisicao (to 1).
                    TipoCorrentista = "CON"
                ElseIf Double.Parse(ProgramaExecutar) = 233 Then
                    TipoCorrentista = "REP"
                ElseIf Double.Parse(ProgramaExecutar) = 203 Then
                    TipoCorrentista = "CLI"
                ElseIf Double.Parse(ProgramaExecutar) = 55 Then
                    TipoCorrentista = "FUN"
                ElseIf Double.Parse(ProgramaExecutar) = 473 Then
                    TipoCorrentista = "SOC"
                ElseIf Double.Parse(ProgramaExecutar) = 247 Then
                    TipoCorrentista = "FOR"
                ElseIf Double.Parse(ProgramaExecutar) = 32 Then
                    TipoCorrentista = "COR"
                ElseIf Double.Parse(ProgramaExecutar) = 131 Then
                    Requisicao = 0
                ElseIf Double.Parse(ProgramaExecutar) = 132 Then
                    Requisicao = 1
                End If

                'EXCLUI SEMPRE I REGISTRO DA TB SBTRANSACAO'
                BelvebexConecta.Default.strSQL = " delete from sist_transacao " & _
                                               " where terminal = '" & MachineName & "' and " & _
                                               "ip  = '" & Classe.EnderecoIP() & "'"

                ' Clears any sist_transacao row left for this machine name and IP before starting
                ' the program; if the delete fails nothing is started.
                If Not Classe.DBdml(BelvebexConecta.Default.strSQL) Then
                    MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' The code is compared as text, so only the exact string 7006 takes this branch,
                ' unlike the Double.Parse checks above. It runs before any TipoAcesso check.
                ' p_pedido is read from this instance and p_tipo_impressao from Belvebex.Default;
                ' both must be set before the call.
                If ProgramaExecutar = "7006" Then
                    Dim FormReceber7006 As String
                    Dim ExeReceber7006 As String
                    Dim FmlParam7006 As String

                    ' Program 7006 opens fmb7006.fmx directly instead of the transition form,
                    ' passing company, branch, order, print type and user code.
                    FormReceber7006 = "fmb7006.fmx"
                    ExeReceber7006 = "ifrun60.exe"
                    FmlParam7006 = " module='" & Classe.PathBelvebex() & FormReceber7006 & "' USERID='" & StringConexao & _
                    "' p_empresa=" & BelvebexConecta.Default.CodigoEmpresa & _
                    " p_filial=" & BelvebexConecta.Default.CodigoFilial & _
                    " p_pedido='" & p_pedido & _
                    "' p_tipo =" & Belvebex.Default.p_tipo_impressao & _
                    " p_login=" & BelvebexConecta.Default.CodigoUsuario
                    ' No folder is given for ifrun60.exe, so Process.Start must find it through
                    ' the system's normal executable lookup; this call is not inside a Try.
                    Process.Start(ExeReceber7006, FmlParam7006)


                ElseIf TipoAcesso = "1" Then
                    ' Type 1: the runner opens form_transicao.fmx from Classe.PathBelvebex with
                    ' keyword arguments (usesdi, module, userid) and passes the real program as
                    ' P_PROGRAMA together with IP, terminal, company, branch, user, credentialed
                    ' code, request type, account-holder type, client and the session in double
                    ' quotes.
                    Try
                        Dim Exe As String
                        Exe = "ifrun60.exe"
                        PathPrograma = "form_transicao.fmx"

                        FormName = " usesdi='yes' module=" & Classe.PathBelvebex() & PathPrograma & _
                        " userid=" & StringConexao & _
                        " p_ip='" & Classe.EnderecoIP() & _
                        "' p_terminal='" & MachineName & _
                       "' P_PROGRAMA=" & ProgramaExecutar & _
                       " p_empresa=" & BelvebexConecta.Default.CodigoEmpresa & _
                       " p_filial=" & BelvebexConecta.Default.CodigoFilial & _
                       " p_login=" & BelvebexConecta.Default.CodigoUsuario & _
                       " p_credenciada=" & BelvebexConecta.Default.CodigoCredenciada & _
                       " p_tipo_requisicao=" & Requisicao & _
                       " p_tipo_correntista='" & TipoCorrentista & _
                       "' p_cliente=" & CodigoCliente & _
                       " p_sessao=" & Chr(34) & BelvebexConecta.Default.Sessao & Chr(34)

                        Process.Start(Exe, FormName)
                    Catch ex As Exception
                        MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                ElseIf TipoAcesso = "2" Then

                    ' Type 2: same transition form and parameters as type 1, but module and
                    ' connection string are passed by position, without usesdi, keywords or the
                    ' session.
                    Try
                        Dim Exe As String
                        Exe = "ifrun60.exe"
                        PathPrograma = "form_transicao.fmx"

                        FormName = Classe.PathBelvebex() & PathPrograma & _
                        " " & StringConexao & _
                        " p_ip='" & Classe.EnderecoIP() & _
                        "' p_terminal='" & MachineName & _
                        "' P_PROGRAMA=" & ProgramaExecutar & _
                        " p_empresa=" & BelvebexConecta.Default.CodigoEmpresa & _
                        " p_filial=" & BelvebexConecta.Default.CodigoFilial & _
                        " p_login=" & BelvebexConecta.Default.CodigoUsuario & _
                        " p_credenciada=" & BelvebexConecta.Default.CodigoCredenciada & _
                        " p_tipo_requisicao=" & Requisicao & _
                        " p_tipo_correntista='" & TipoCorrentista & _
                        "' p_cliente=" & CodigoCliente

                        Process.Start(Exe, FormName)
                    Catch ex As Exception
                        MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                ElseIf PathPrograma.Substring(PathPrograma.Length - 3, 3).ToUpper = "OGR" Then

                    ' Same positional call as type 2 but without p_credenciada.
                    Try
                        Dim Exe As String
                        Exe = "ifrun60.exe"
                        PathPrograma = "form_transicao.fmx"

                        FormName = Classe.PathBelvebex() & PathPrograma & _
                        " " & StringConexao & _
                        " p_ip='" & Classe.EnderecoIP() & _
                        "' p_terminal='" & MachineName & _
                        "' P_PROGRAMA=" & ProgramaExecutar & _
                        " p_empresa=" & BelvebexConecta.Default.CodigoEmpresa & _
                        " p_filial=" & BelvebexConecta.Default.CodigoFilial & _
                        " p_login=" & BelvebexConecta.Default.CodigoUsuario & _
                        " p_tipo_requisicao=" & Requisicao & _
                        " p_tipo_correntista='" & TipoCorrentista & _
                        "' p_cliente=" & CodigoCliente

                        Process.Start(Exe, FormName)
                    Catch ex As Exception
                        MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                ElseIf TipoAcesso = "4" Then
                    'ENTRA AQUI PARA ACESSAR OS FORMS VB QUANDO OS DOIS ESTAO EM UM MESMO EXECUTAVEL
                    Dim instruction As String() = PathPrograma.Split()
                    Dim Instrucao As String = ""
                    Dim Parametro As String = ""

                    Try
                        Instrucao = instruction(0)
                        Parametro = instruction(1)
                    Catch

                    End Try

                    ' Adds the session in double quotes and the -p, -e, -f and -u switches; for
                    ' program 4512, company 1, branch 2 and user 7 the tail after the session is "
                    ' -p4512 -e1 -f2 -u7".
                    Dim param As String = "-s" & Chr(34) & BelvebexConecta.Default.Sessao & Chr(34) & " -p" & ProgramaExecutar & " -e" & BelvebexConecta.Default.CodigoEmpresa & " -f" & BelvebexConecta.Default.CodigoFilial & " -u" & BelvebexConecta.Default.CodigoUsuario

                    Try
                        ' Builds StartupPath\PastaProgramas\ with a trailing separator so the
                        ' executable name can be appended directly; the program's own argument
                        ' goes first and is followed by a space, so an empty one leaves a leading
                        ' space.
                        Dim path As String = IO.Path.Combine(Application.StartupPath, My.Settings.PastaProgramas) & IO.Path.DirectorySeparatorChar
                        ' The executable is looked for in the programs' folder (PastaProgramas). Any start
                        ' failure is reported as not found.
                        Process.Start(path & Instrucao, Parametro & " " & param)
                    Catch
                        MessageBox.Show("O programa " & ProgramaExecutar & " " & Instrucao & " não foi encontrado no sistema operacional")
                    End Try
                    '---------------------------------------------------------------------------------------------'

                ElseIf TipoAcesso = "3" Then
                    ' Type 3: the path column holds the class name of a Form in this assembly,
                    ' created and shown by CriaInstancia.
                    CriaInstancia(PathPrograma)

                ElseIf TipoAcesso = "5" Then
                    ' Type 5: every such program opens the form named FormRelatorio, whatever its
                    ' path.
                    CriaInstancia("FormRelatorio")

                End If
            End If
        End If
        ' Reached after any launch branch, including when none matched; clearing the code keeps a
        ' later dropdown close from re-running it.
        CodigoPrograma = ""

    End Sub

    ''' <summary>
    ''' Scans every type of the running assembly whose direct base type is
    ''' System.Windows.Forms.Form, writes each name to the console, and shows a new instance of each
    ''' one whose short Name equals Path exactly (case-sensitive). Forms that derive from another
    ''' form class are not matched, and no match opens nothing and shows no message.
    ''' </summary>
    Sub CriaInstancia(ByVal Path As String)
        Dim Executavel As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        For Each Tipo As Type In Executavel.GetTypes
            Dim TipoBase As Type = Tipo.BaseType
            If (TipoBase.ToString.Equals("System.Windows.Forms.Form")) Then
                Console.WriteLine(Tipo.Name & " ---- " & Tipo.FullName)
                If Tipo.Name.Equals(Path) Then
                    Dim formPar = CType(Activator.CreateInstance(Tipo), Form)
                    formPar.Show()
                End If
            End If
        Next
    End Sub

    Private Sub BotaoFinanceiro_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    ''' <summary>
    ''' MouseDown fires before Click, so ModuloClicado is 2 when ExecutaPrograma starts, and that
    ''' call resets it to 0.
    ''' </summary>
    Private Sub BotaoAdm_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoAdm.MouseDown
        ModuloClicado = 2
    End Sub

    Private Sub BotaoEngenharia_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ModuloClicado = 4
    End Sub

    Private Sub BotaoControladoria_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ModuloClicado = 5
    End Sub

    ''' <summary>
    ''' Same sequence as the administrative button: 3 is set here and reset by ExecutaPrograma when
    ''' Click runs.
    ''' </summary>
    Private Sub BotaoComercial_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BotaoComercial.MouseDown
        ModuloClicado = 3
    End Sub

    Private Sub BotaoCentroControle_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ModuloClicado = 6
    End Sub
    Private Sub BotaoAgendaFone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormAgendaTelefone.Default.Show()
    End Sub

    ''' <summary>
    ''' The parameter shadows the CodigoPrograma field, so the field is left untouched; the code and
    ''' user code are inlined into the insert, and a database error is shown and ends the method.
    ''' </summary>
    Sub AdicionarFavoritos(ByVal CodigoPrograma As String)

        BelvebexConecta.Default.strSQL = "insert into sist_favoritos (programa, usuario) values(" & CodigoPrograma & ", " & BelvebexConecta.Default.CodigoUsuario & ")"
        If Not Classe.DBdml(BelvebexConecta.Default.strSQL) Then
            MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs once when the form loads: hides the login and progress forms, shows the version, makes
    ''' sure the Relatorios folder exists, disables the web figure when the site is not allowed,
    ''' builds StringConexao, loads the finance reminder and logo, selects the default company and
    ''' starts the robot.
    ''' </summary>
    Private Sub Belvebex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-----------------------------------------------'
        'Primeiramente esconde a tela de gigante com os módulos e apresenta a de conexão de login e senha
        BelvebexConecta.Default.Visible = False
        BelvebexConecta.Default.Hide()
        FormBarraProgresso.Default.Visible = False
        FormBarraProgresso.Default.Hide()
        '---------------------------------------------------'
        LblVersao.Text = "Versão " + Application.ProductVersion.Trim.ToString
        Classe.Sessao = BelvebexConecta.Default.Sessao

        Try
            ' PathBelvebex is concatenated directly with "Relatorios\", so it must already end in
            ' a separator; a failed creation shows a message and loading continues.
            If Not System.IO.Directory.Exists(Classe.PathBelvebex() & "Relatorios\") Then
                System.IO.Directory.CreateDirectory(Classe.PathBelvebex() & "Relatorios\")
            End If
        Catch
            MessageBox.Show("Não foi possível criar a pasta: " & Classe.PathBelvebex() & "Relatorios .Favor criar manualmente")
        End Try

        Try
            ' Only the exact value "N" disables the figure; any other value leaves it enabled.
            If BelvebexConecta.Default.PermiteSiteBelvebex = "N" Then
                FiguraWWW.Enabled = False
            End If
        Catch

        End Try

        'Inicialia toda a variável Seção para possíveis lançamentos no banco de dados
        ''--- INICIALIZA A VARIÁVEL DE CONEXÃO GLOBAL '''---
        StringConexao = Classe.DBUsuario & "/" & Classe.DBSenha & "@" & Classe.DBBanco
        '-------------------------------------------------'

        VerificaFinancasPessoais()

        'Faz a leitura para saber qual a logo de uma empresa contratante do sistema para montar a tela de login'
        LeLogoMarcas()

        'Apresenta a empresa padrão do usuário
        Dim CodigoEmp As String = System.Convert.ToString(BelvebexConecta.Default.CodigoEmpresa)
        Dim CodigoFil As String = System.Convert.ToString(BelvebexConecta.Default.CodigoFilial)

        ' The combo key is company and branch each padded to three digits, so company 1 and branch
        ' 12 give "001012", the same layout CbEmpresa_SelectedValueChanged splits back into two
        ' codes.
        CbEmpresa.SelectedValue = (CodigoEmp.PadLeft(3, "0") & CodigoFil.PadLeft(3, "0"))

        DataAgenda = Date.Now

        'Aciona o RoboBelvebex para que comece na bandeja e execute sempre em background
        '------------------------------------------------------------------------------
        DataAgenda = Date.Now


        Dim TipoCredenciada As String = System.Convert.ToString(BelvebexConecta.Default.CodigoCredenciada)

        'Aqui dispara o Robo de atendimento
        If BelvebexConecta.Default.CodigoUsuario <> "25" Then
            Try
                Dim IniciaRobo As New Process
                ' The robot is looked for as StartupPath\PastaProgramas\RoboBelvebex.exe and
                ' receives the quoted session, user code and contact email; any start failure is
                ' swallowed, leaving the stored process id at 0.
                IniciaRobo.StartInfo.FileName = IO.Path.Combine(Application.StartupPath, My.Settings.PastaProgramas, "RoboBelvebex.exe")
                Dim QuoteString As Char = Chr(34)
                IniciaRobo.StartInfo.Arguments = "-s" & QuoteString & BelvebexConecta.Default.Sessao & QuoteString & " -u" & BelvebexConecta.Default.CodigoUsuario & " -e" & BelvebexConecta.Default.EmailContato
                IniciaRobo.Start()
                ' Kept so Belvebex_FormClosed can find and kill this process.
                _idProcessoRobozenthi = IniciaRobo.Id
            Catch

            End Try
        End If

        '------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Reads today's descriptions for the user from user_financeiro and joins them into
    ''' CompromissoDASOito. The date text comes from ToShortDateString in the current culture and is
    ''' parsed as DD/MM/YYYY, so rows match only where the short date has that layout.
    ''' </summary>
    Private Sub VerificaFinancasPessoais()
        Dim Msg As String = ""
        Dim Sql As String
        Dim Conexao As OracleConnection
        Dim Comando As OracleCommand
        Dim Leitor As OracleDataReader
        Classe.Sessao = BelvebexConecta.Default.Sessao


        Sql = "SELECT descricao from user_financeiro " & _
             " where login = :login" & _
             " and trunc(data) = to_date('" & Date.Now.ToShortDateString & "', 'DD/MM/YYYY')"


        Conexao = Classe.ConexaoBanco()
        Comando = Classe.ConexaoComando(Sql)

        Comando.Connection = Conexao
        Comando.CommandType = CommandType.Text
        ' The login bind gets CodigoUsuario, with Nothing sent as an empty string.
        Comando.Parameters.AddWithValue("login", If(BelvebexConecta.Default.CodigoUsuario, ""))

        Try
            Conexao.Open()

            Leitor = Classe.DBReader
            Leitor = Comando.ExecuteReader

            While Leitor.Read
                ' While the text is shorter than two characters a row replaces it instead of being
                ' appended: rows "Aluguel" and "Luz" give "Aluguel, Luz", but "X" then "Luz" give
                ' just "Luz".
                If Msg.Length < 2 Then
                    Msg = Leitor.GetString(0)
                Else
                    Msg = Msg & ", " & Leitor.GetString(0)
                End If
            End While

        Catch ex As Exception 'VERIFICA SE HÁ ERROS NO SQL PASSADO PARA FUTURAS CORREÇÕES OU GERAÇÃO DE LOG'
            Comando.Dispose()
            Conexao.Close()
            Conexao.Dispose()
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            Comando.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try


        ' Only text longer than two characters is kept, so a single two-character description such
        ' as "TV" leaves CompromissoDASOito unchanged.
        If Msg.Length > 2 Then
            CompromissoDASOito = "**FINANÇAS: " & Msg
        End If
    End Sub

    Private Sub BoldWeekendDays(ByVal year As Integer)
        Dim date1 As Date = New Date(year - 1, 1, 1)
        Dim date2 As Date = New Date(year + 1, 12, 31)

        ' Search first Saturday.
        While date1.DayOfWeek <> DayOfWeek.Saturday
            date1 = date1.AddDays(1)
        End While

        ' Add all weekends in years.
        Dim weekends As List(Of Date) = New List(Of Date)()
        Do While date1 < date2
            date1 = date1.AddDays(1)
            weekends.Add(date1)
            date1 = date1.AddDays(6)
        Loop
    End Sub

    Private Sub BotaoBuscaProgramas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormBuscaProgramas.Default.Show()
    End Sub

    Private Sub BotaoBlocoNotas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormAnotacoes.Default.Show()
    End Sub

    ''' <summary>
    ''' Shown modally, so this form waits until the password dialog closes.
    ''' </summary>
    Private Sub AlterarMinhaSenhaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlterarMinhaSenhaToolStripMenuItem.Click
        FormAlteraSenha.Default.ShowDialog()

    End Sub

    Private Sub VerificarMeuCadastroParaChatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerificarMeuCadastroParaChatToolStripMenuItem.Click
        FormContatoChat.Default.ShowDialog()
    End Sub

    ''' <summary>
    ''' On each tick, reads every message addressed to the user's email whose sender and receiver
    ''' both have a nickname in sist_chat_contatos, oldest first; each one is shown in a chat window
    ''' and then deleted. Any error ends the tick silently, and the next tick tries again.
    ''' </summary>
    Private Sub TempoparaChat_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempoparaChat.Tick
        BelvebexConecta.Default.strSQL = "select a.usuario_envio, a.usuario_receb, a.mensagem, " & _
                                 " a.data_hora_envio, b.apelido apelido_envio, c.apelido apelido_receb " & _
                                 " from sist_chat a, sist_chat_contatos b, sist_chat_contatos c " & _
                                 " where a.usuario_receb = :email" & _
                                 " and a.usuario_envio = b.contato " & _
                                 " and a.usuario_receb = c.contato " & _
                                 " and b.apelido is not null " & _
                                 " and c.apelido is not null " & _
                                 " order by a.data_hora_envio"


        Dim Conexao As OracleConnection
        Dim Comando As OracleCommand

        Conexao = Classe.ConexaoBanco()
        Comando = Classe.ConexaoComando(BelvebexConecta.Default.strSQL)

        Comando.Connection = Conexao
        Comando.CommandType = CommandType.Text
        Comando.Parameters.AddWithValue("email", If(BelvebexConecta.Default.EmailContato, ""))

        Try
            Conexao.Open()

            Dim Leitor As OracleDataReader
            Leitor = Classe.DBReader
            Leitor = Comando.ExecuteReader

            While Leitor.Read
                ' The sender's contact is passed as ChatContatoDestinatario, so the window is
                ' keyed by the sender; then sender nickname, receiver nickname, send time as text,
                ' receiver, message, and "S" to display it.
                ChamaFormChat(Leitor.GetString(0), Leitor.GetString(4), Leitor.GetString(5), Leitor.GetDateTime(3).ToString, Leitor.GetString(1), Leitor.GetString(2), "S")
                ' Deletion happens right after display while the reader is still open; since its
                ' result is ignored, a message whose delete fails stays in the table and is shown
                ' again on a later tick.
                DeletaMsgChat(Leitor.GetString(0), Leitor.GetString(1), Leitor.GetDateTime(3))
            End While
        Catch
            Comando.Dispose()
            Conexao.Close()
            Conexao.Dispose()
            Exit Sub
        Finally
            Comando.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try

        Comando.Dispose()
        Conexao.Close()
        Conexao.Dispose()
    End Sub

    ''' <summary>
    ''' Removes one delivered message identified by sender, receiver and send time, with single
    ''' quotes in the two contact values doubled.
    ''' </summary>
    Sub DeletaMsgChat(ByVal UsuarioEnvio As String, ByVal UsuarioReceb As String, ByVal DataHora As DateTime)

        ' Rows are matched to the second. The date text is written as dd/MM/yyyy HH:mm:ss in the
        ' invariant culture to agree with the DD/MM/YYYY HH24:MI:SS pattern. The
        ' result of DBdml is not checked here.
        BelvebexConecta.Default.strSQL = "delete from sist_chat " & _
                                " where  usuario_envio = '" & Replace(UsuarioEnvio, "'", "''") & "'" & _
                                " and usuario_receb = '" & Replace(UsuarioReceb, "'", "''") & "'" & _
                                " and data_hora_envio = to_date('" & DataHora.ToString("dd/MM/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', 'DD/MM/YYYY HH24:MI:SS')"

        Classe.DBdml(BelvebexConecta.Default.strSQL)

    End Sub

    ''' <summary>
    ''' Runs the given SQL as is, fills a DataTable and binds it to the combo; pChave and pDescricao
    ''' must name columns of the result. A failure shows the exception and leaves the combo as it
    ''' was.
    ''' </summary>
    Public Sub PreencherCbo(ByVal pCombo As System.Windows.Forms.ComboBox, ByVal pChave As String, ByVal pDescricao As String, ByVal StrSql As String)

        Dim Conexao As OracleConnection
        Dim Comando As OracleCommand
        Classe.Sessao = BelvebexConecta.Default.Sessao

        Conexao = Classe.ConexaoBanco()
        Comando = Classe.ConexaoComando(StrSql)
        Comando.Connection = Conexao
        Comando.CommandType = CommandType.Text


        Try
            Conexao.Open()
            '-------------------------------------------------------------------------------------------------------
            Dim Adaptador As OracleDataAdapter
            Dim Tabela As DataTable = New DataTable

            Adaptador = Classe.DBDataAdapter(Comando)
            Adaptador.Fill(Tabela)
            ' ValueMember and DisplayMember are set before DataSource so the binding uses them as
            ' soon as the data arrives.
            pCombo.ValueMember = pChave.ToString
            pCombo.DisplayMember = pDescricao.ToString
            pCombo.DataSource = Tabela

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Conexao.Close()
            Conexao.Dispose()
            Comando.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Same fill and bind as PreencherCbo for a C1Combo, followed by a fixed two-column layout.
    ''' </summary>
    Public Sub PreencherC1Combo(ByVal pCombo As C1.Win.C1List.C1Combo, ByVal pChave As String, ByVal pDescricao As String, ByVal StrSql As String)

        Dim Conexao As OracleConnection

        Dim Comando As OracleCommand
        Classe.Sessao = BelvebexConecta.Default.Sessao

        Conexao = Classe.ConexaoBanco()
        Comando = Classe.ConexaoComando(StrSql)
        Comando.Connection = Conexao
        Comando.CommandType = CommandType.Text


        Try
            Conexao.Open()
            '-------------------------------------------------------------------------------------------------------
            Dim Adaptador As OracleDataAdapter
            Dim Tabela As DataTable = New DataTable

            Adaptador = Classe.DBDataAdapter(Comando)
            Adaptador.Fill(Tabela)
            pCombo.ValueMember = pChave.ToString
            pCombo.DisplayMember = pDescricao.ToString
            pCombo.DataSource = Tabela

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Conexao.Close()
            Conexao.Dispose()
            Comando.Dispose()
        End Try

        'eu sei que este samba esta feio!
        pCombo.Splits(0).DisplayColumns(0).Width = 80
        ' This layout runs after the Try even when the query failed, and it indexes columns 0 and
        ' 1, so the SQL must return the key first and the name second: the key column is hidden
        ' and the name column is 350 wide.
        pCombo.Splits(0).DisplayColumns(0).Visible = False
        pCombo.Splits(0).DisplayColumns(1).Width = 350
        pCombo.Columns(0).Caption = "Código"
        pCombo.Columns(1).Caption = "Nome"
        pCombo.DropDownWidth = 450
        pCombo.DropdownPosition = DropdownPositionEnum.LeftDown
        pCombo.ExtendRightColumn = True
        pCombo.MaxDropDownItems = 15
    End Sub

    ''' <summary>
    ''' Counts the user's rows in sist_chat_contatos and opens the contact list only when there is
    ''' at least one. A database error is swallowed and leaves PossuiCadastro False, so the user
    ''' sees the same update-your-registration message.
    ''' </summary>
    Private Sub BotaoRealTalk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Conexao As OracleConnection
        Dim Comando As OracleCommand
        Dim Leitor As OracleDataReader
        Dim PossuiCadastro As Boolean = False
        '-----------------------------------------------------------------------------'
        BelvebexConecta.Default.strSQL = "select count(*) possui_cadastro from sist_chat_contatos " & _
                                " where contato = :email"

        Conexao = Classe.ConexaoBanco()
        Comando = Classe.ConexaoComando(BelvebexConecta.Default.strSQL)

        Comando.Connection = Conexao
        Comando.CommandType = CommandType.Text
        Comando.Parameters.AddWithValue("email", If(BelvebexConecta.Default.EmailContato, ""))

        Try
            Conexao.Open()

            Leitor = Classe.DBReader
            Leitor = Comando.ExecuteReader


            While Leitor.Read
                ' count(*) comes back as an Oracle NUMBER, read here with GetDecimal.
                If Leitor.GetDecimal(0) < 1 Then
                    PossuiCadastro = False
                Else
                    PossuiCadastro = True
                End If
            End While


        Catch 'VERIFICA SE HÁ ERROS NO SQL PASSADO PARA FUTURAS CORREÇÕES OU GERAÇÃO DE LOG'
            Comando.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        Finally
            Comando.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try

        Comando.Dispose()
        Conexao.Close()
        Conexao.Dispose()

        If PossuiCadastro Then
            'Chama a tela de Chat com a lista de contatos.
            FormChatLista.Default.Show()
        Else
            MessageBox.Show("Para ter acesso ao chat você precisa atualizar seu cadastro. Utilize o botão direito do mouse na tela inicial do Belvebex.com")
        End If
    End Sub

    ''' <summary>
    ''' On a left click, shows the sender control's own ContextMenuStrip at the click point
    ''' converted to screen coordinates; the control must have one attached.
    ''' </summary>
    Private Sub MouseDownEsquerdo(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim p As Control = CType(sender, Control)
            p.ContextMenuStrip.Show(p.PointToScreen(e.Location))
        End If
    End Sub

    ''' <summary>
    ''' Pressing Escape opens the About dialog modally.
    ''' </summary>
    Private Sub TxtPrograma_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = Windows.Forms.Keys.Escape) Then
            FormSobre.Default.ShowDialog()
        End If
    End Sub

    'Sub que ao receber uma msg cria uma instancia do form de chat
    Sub ChamaFormChat(ByVal ChatContatoDestinatario As String, ByVal ChatNomePessoaDestinatario As String, ByVal ChatNomePessoaRemetente As String, ByVal DataHoraChat As String, ByVal ChatContatoRemetente As String, ByVal ChatMensagem As String, ByVal Mostramsg As String)
        ' Finds the window for a contact in FormNovo, or a free slot for a new one, and shows it.
        ' j holds "slot minus one" after each search and is incremented once afterwards, so a
        ' match at slot i and a new slot p both end as that index, and a completed search with no
        ' result ends at 99 and then 100.
        Dim i As Integer
        Dim j As Integer
        j = 0

        For i = 0 To 99
            j = i
            Try
                ' Empty slots are Nothing, so reading Name throws and the Catch simply moves on to
                ' the next slot.
                If FormNovo(i).Name = "FormChat" & ChatContatoDestinatario Then
                    j = i - 1
                    Exit For
                End If
            Catch

            End Try
        Next

        ' j is 99 only when no window matched. Example: with slot 0 holding contact A, a message
        ' from B fails to match, slot 1 is Nothing and gets a new FormChat, and j becomes 0 and
        ' then 1.
        If j = 99 Then
            For p As Integer = 0 To 99
                j = p
                If FormNovo(p) Is Nothing Then
                    FormNovo(p) = New FormChat
                    j = p - 1
                    Exit For
                Else
                    ' A slot whose form has an empty Name also counts as free and receives a new
                    ' FormChat.
                    If FormNovo(p).Name.ToString.Length = 0 Then
                        FormNovo(p) = New FormChat
                        j = p - 1
                        Exit For
                    End If
                End If
            Next

        End If

        j = j + 1

        ' j reaches 100 only when no window matched and all 100 slots are occupied, which ends in
        ' the overflow message.
        If j < 100 Then
            FormNovo(j).PessoaContato = ChatContatoDestinatario
            FormNovo(j).PessoaNome = ChatNomePessoaDestinatario
            FormNovo(j).DataHoraChat = DataHoraChat
            FormNovo(j).Text = "Chat com " & ChatNomePessoaDestinatario
            FormNovo(j).Name = "FormChat" & ChatContatoDestinatario
            ' Each form keeps its own slot index.
            FormNovo(j).NumeroFormChat = j

            ' "S" adds the message to the window as received ("R"); "N" instead focuses the typing
            ' box and restores the window; other values do neither.
            If Mostramsg = "S" Then
                FormNovo(j).MostraMsgChat(ChatNomePessoaDestinatario, ChatNomePessoaRemetente, ChatMensagem, "R")
            End If

            Try
                FormNovo(j).Show()
                If Mostramsg = "N" Then
                    FormNovo(j).RTBMensagem.Focus()
                    FormNovo(j).WindowState = FormWindowState.Normal
                End If
            Catch ex As Exception
                MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show("Número máximo de pilhas de chat estourado")
        End If


    End Sub

    Private Sub BotaoAgendaCorporativa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Opens vaw.exe with StringConexao as its only argument when PermiteUsarSQL is "S" in any
    ''' case; otherwise only a message is shown.
    ''' </summary>
    Private Sub BotaoSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If BelvebexConecta.Default.PermiteUsarSQL.ToUpper = "S" Then
            Dim Param As String = StringConexao
            Process.Start("vaw.exe", Param)
        Else
            MessageBox.Show("Desculpe, este programa é utilizado apenas para atualização do banco de dados e do sistema.")
        End If
    End Sub

    Private Sub FiguraWWW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Process.Start("http://www.portal-vendas.example")
    End Sub

    Private Sub BotaoRealTalk_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub BotaoRealTalk_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub BotaoSQL_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub BotaoSQL_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub BotaoFechar_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub BotaoFechar_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub BotaoCalculadora_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub BotaoCalculadora_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    ''' <summary>
    ''' Disposes and hides this form, clears the password and shows the login form again, then kills
    ''' the robot started at load through its stored id. Errors in either step are swallowed,
    ''' including a robot that never started or has already exited.
    ''' </summary>
    Private Sub Belvebex_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            '-- Descarrega a tela do Belvebex 
            MyBase.Dispose()
            Hide()
            '-- Apresenta novamente a tela de login --
            BelvebexConecta.Default.TxtSenha.Text = ""
            BelvebexConecta.Default.Visible = True
            BelvebexConecta.Default.Show()
        Catch
        End Try

        Try
            Dim RoboProcess As Process = Process.GetProcessById(_idProcessoRobozenthi)
            RoboProcess.Kill()
        Catch

        End Try
    End Sub


    ''' <summary>
    ''' Splits the six-character key back into codes: "001012" gives company 1 and branch 12, then
    ''' the logo is read again. Any error is swallowed, so a value that is missing, too short or not
    ''' numeric changes nothing, except that when only the branch part fails the company code has
    ''' already been updated.
    ''' </summary>
    Private Sub CbEmpresa_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbEmpresa.SelectedValueChanged
        Try
            BelvebexConecta.Default.CodigoEmpresa = Integer.Parse(CbEmpresa.SelectedValue.ToString.Substring(0, 3))
            BelvebexConecta.Default.CodigoFilial = Integer.Parse(CbEmpresa.SelectedValue.ToString.Substring(3, 3))

            'Faz a leitura para saber qual a logo de uma empresa contratante do sistema para montar a tela de login'
            LeLogoMarcas()
        Catch

        End Try

    End Sub

    Private Sub FinanceiroPessoalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FinanceiroPessoalToolStripMenuItem.Click
    End Sub

    Private Sub PainelPrincipal_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AjustaAlturaModulo()
    End Sub

    Private Sub PainelPrincipal_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PainelPrincipal.MouseLeave
        AjustaAlturaModulo()
    End Sub


    Private Sub PainelPrincipal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PainelPrincipal.Click
        AjustaAlturaModulo()
    End Sub

    Private Sub meuEstiloToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuEstiloToolStripMenuItem.Click
        FormEstilo.Default.Show()
    End Sub

    Private Sub FiguraWWW_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiguraWWW.Click
        Call Process.Start("http://www.portal-vendas.example")
    End Sub

    Public Shared Function LoginVendedor() As String
        Dim LoginRetorna As String = String.Empty
        Dim Teste As String = "erro"

        If LoginRetorna = String.Empty Then
            Return Teste
        Else
            Return LoginRetorna
        End If

    End Function

    ''' <summary>
    ''' Closing raises Belvebex_FormClosed, which brings back the login screen and stops the robot
    ''' process.
    ''' </summary>
    Private Sub BotaoFechar_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    Private Sub LblUsuario_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblUsuario.Click

    End Sub
End Class
