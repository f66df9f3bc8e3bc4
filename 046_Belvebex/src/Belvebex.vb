Imports System.Data.OracleClient

Partial Public Class Belvebex

    ''' <summary>
    ''' Shared backing field for Default. The constructor fills it with the first instance built,
    ''' and defaultInstance_FormClosed clears it, but that handler is attached only to an instance
    ''' that Default itself created.
    ''' </summary>
    Private Shared defaultInstance As Belvebex

    ''' <summary>
    ''' Program code waiting to run. toolStripDropDownItem_DropDownItemClicked fills it from a menu
    ''' item, and the deferred call in toolStripDropDownItem_DropDownClosed runs it and blanks it.
    ''' ExecutaPrograma also sets it while a run is in progress and blanks it at the end.
    ''' </summary>
    Public CodigoPrograma As String = ""
    ''' <summary>
    ''' Filled from the path column of the permission query in ExecutaPrograma. It is read as the
    ''' type name for kind "3", split into executable and arguments for kind "4", and checked for an
    ''' "OGR" ending. The ifrun60 branches then overwrite it with "form_transicao.fmx".
    ''' </summary>
    Public PathPrograma As String = ""
    Public DescricaoPrograma As String = ""
    ''' <summary>
    ''' Built in Belvebex_Load as user/password@database from Classe. It is handed unchanged as a
    ''' command-line argument to ifrun60.exe launches and to vaw.exe.
    ''' </summary>
    Public StringConexao As String = ""

    ''' <summary>
    ''' Number of the module button last pressed: 1 Financeiro, 2 Administrativo, 3 Comercial, 4
    ''' Engenharia, 5 Controladoria, 6 Centro de Controle. The MouseDown handlers set it before the
    ''' click. ExecutaPrograma reads it to reopen that module's menu and then resets it to 0, so a
    ''' later run typed in the text box does not reopen a menu.
    ''' </summary>
    Public ModuloClicado As Integer
    ''' <summary>
    ''' Sent as p_cliente in every ifrun60.exe command line that ExecutaPrograma builds. It keeps
    ''' the Integer default 0 until something assigns it.
    ''' </summary>
    Public CodigoCliente As Integer
    ''' <summary>
    ''' Day whose appointments LeAgenda loads. It is set to now on load and to the picked day from
    ''' the calendar.
    ''' </summary>
    Public DataAgenda As Date
    ''' <summary>
    ''' Finance summary from VerificaFinancasPessoais ("**FINANÇAS: ..."). LeAgenda merges it into
    ''' the 08:00 row and then blanks it, so it shows only on the first agenda load after it is set.
    ''' While it is still Nothing, the Length check in LeAgenda throws and the empty Catch skips the
    ''' merge.
    ''' </summary>
    Dim CompromissoDASOito As String
    ''' <summary>
    ''' Process id of RoboBelvebex.exe, captured in Belvebex_Load. Belvebex_FormClosed uses it to
    ''' kill that process when the form closes. It stays 0 when the launch is skipped or fails.
    ''' </summary>
    Private _idProcessoRobozenthi As Integer

    ''' <summary>
    ''' Chat windows kept by slot. The bound 100 gives 101 elements, but ChamaFormChat only scans
    ''' and fills indices 0 to 99. A slot counts as free when it is Nothing or holds a form with an
    ''' empty Name.
    ''' </summary>
    Public FormNovo(100) As FormChat

    ''' <summary>
    ''' Drop-down menus for the six module buttons. Each is shown by its button's Click handler just
    ''' below that button's shadow icon.
    ''' </summary>
    Public MenuFinanceiroCS As New Windows.Forms.ContextMenuStrip
    Public MenuControladoriaCS As New Windows.Forms.ContextMenuStrip
    Public MenuAdministrativoCS As New Windows.Forms.ContextMenuStrip
    Public MenuComercialCS As New Windows.Forms.ContextMenuStrip
    Public MenuEngenhariaCS As New Windows.Forms.ContextMenuStrip
    Public MenuCentroControleCS As New Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Helper that supplies the Oracle connections, commands, readers, adapters, DML execution with
    ''' DBErro, the install path and the IP address used throughout this form. Its Sessao is
    ''' re-synced from BelvebexConecta before several queries.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex

    ''' <summary>
    ''' Lazily creates the form on first access and attaches the close handler. After the returned
    ''' form is closed, the next access builds a new one instead of handing back a disposed form.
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
    ''' Drops the shared reference so that Default creates a fresh form after this one closes.
    ''' </summary>
    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

    ''' <summary>
    ''' A form created with New also becomes the Default instance when none exists yet. If one
    ''' already exists, the new form is left out of Default.
    ''' </summary>
    Public Sub New()
        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        'Add any initialization after the InitializeComponent call.

        If (defaultInstance Is Nothing) Then
            defaultInstance = Me
        End If
    End Sub

    ''' <summary>
    ''' The first four characters of the item text are the program code, so an item "0203 - X"
    ''' yields "0203". Item text shorter than four characters makes Substring throw here.
    ''' </summary>
    Public Sub toolStripDropDownItem_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs)
        CodigoPrograma = e.ClickedItem.Text.Substring(0, 4)
    End Sub

    Public Sub toolStripDropDownItem_DropDownClosed(sender As Object, e As EventArgs)
        ' Runs once the menus have closed, so that the module's menu it shows again is an open menu.
        BeginInvoke(New MethodInvoker(Sub()
                                          ' If no item was picked, CodigoPrograma is "".
                                          ' ExecutaPrograma then leaves at its numeric check
                                          ' without doing anything beyond syncing the session.
                                          ExecutaPrograma(CodigoPrograma)
                                          CodigoPrograma = ""
                                      End Sub))
    End Sub

    ''' <summary>
    ''' Returns all six module buttons to the resting height Y=52 with the full-size shadow. Each
    ''' click handler calls this first and then raises only its own button, so at most one button is
    ''' raised at a time.
    ''' </summary>
    Sub AjustaAlturaModulo()
        BotaoFinanceiro.Location = New Point(BotaoFinanceiro.Location.X, 52)
        BotaoCentroControle.Location = New Point(BotaoCentroControle.Location.X, 52)
        BotaoEngenharia.Location = New Point(BotaoEngenharia.Location.X, 52)
        BotaoControladoria.Location = New Point(BotaoControladoria.Location.X, 52)
        BotaoAdm.Location = New Point(BotaoAdm.Location.X, 52)
        BotaoComercial.Location = New Point(BotaoComercial.Location.X, 52)

        SombraIconeFinanceiro.Image = Global.Belvebex.My.Resources.Resources.sombra_icone
        SombraIconeControle.Image = Global.Belvebex.My.Resources.Resources.sombra_icone
        SombraIconeComercial.Image = Global.Belvebex.My.Resources.Resources.sombra_icone
        SombraIconeAdm.Image = Global.Belvebex.My.Resources.Resources.sombra_icone
        SombraIconeEngenharia.Image = Global.Belvebex.My.Resources.Resources.sombra_icone
        SombraIconeControladoria.Image = Global.Belvebex.My.Resources.Resources.sombra_icone
    End Sub

    ''' <summary>
    ''' Raises this button to Y=8, shrinks its shadow and opens the module menu. The menu position
    ''' is the sum of the form, panel and shadow locations, plus 45 pixels down. For example, form
    ''' (100,50), panel (0,80) and shadow (20,10) open the menu at (120,185). ExecutaPrograma calls
    ''' this with Nothing arguments, which the body never reads.
    ''' </summary>
    Private Sub BotaoFinanceiro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AjustaAlturaModulo()
        BotaoFinanceiro.Location = New Point(BotaoFinanceiro.Location.X, 8)
        SombraIconeFinanceiro.Image = Global.Belvebex.My.Resources.Resources.sombra_icone_menor
        MenuFinanceiroCS.Show(Me.Location.X + PainelPrincipal.Location.X + SombraIconeFinanceiro.Location.X, Me.Location.Y + PainelPrincipal.Location.Y + SombraIconeFinanceiro.Location.Y + 45)
    End Sub

    ''' <summary>
    ''' Same raise-and-open sequence for the Centro de Controle button (module 6).
    ''' </summary>
    Private Sub BotaoCentroControle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AjustaAlturaModulo()
        BotaoCentroControle.Location = New Point(BotaoCentroControle.Location.X, 8)
        SombraIconeControle.Image = Global.Belvebex.My.Resources.Resources.sombra_icone_menor
        MenuCentroControleCS.Show(Me.Location.X + PainelPrincipal.Location.X + SombraIconeControle.Location.X, Me.Location.Y + PainelPrincipal.Location.Y + SombraIconeControle.Location.Y + 45)
    End Sub

    ''' <summary>
    ''' Same raise-and-open sequence for the Engenharia button (module 4).
    ''' </summary>
    Private Sub BotaoEngenharia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AjustaAlturaModulo()
        BotaoEngenharia.Location = New Point(BotaoEngenharia.Location.X, 8)
        SombraIconeEngenharia.Image = Global.Belvebex.My.Resources.Resources.sombra_icone_menor
        MenuEngenhariaCS.Show(Me.Location.X + PainelPrincipal.Location.X + SombraIconeEngenharia.Location.X, Me.Location.Y + PainelPrincipal.Location.Y + SombraIconeEngenharia.Location.Y + 45)
    End Sub

    ''' <summary>
    ''' Same raise-and-open sequence for the Controladoria button (module 5).
    ''' </summary>
    Private Sub BotaoControladoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AjustaAlturaModulo()
        BotaoControladoria.Location = New Point(BotaoControladoria.Location.X, 8)
        SombraIconeControladoria.Image = Global.Belvebex.My.Resources.Resources.sombra_icone_menor
        MenuControladoriaCS.Show(Me.Location.X + PainelPrincipal.Location.X + SombraIconeControladoria.Location.X, Me.Location.Y + PainelPrincipal.Location.Y + SombraIconeControladoria.Location.Y + 45)
    End Sub

    ''' <summary>
    ''' Same raise-and-open sequence for the Administrativo button (module 2).
    ''' </summary>
    Private Sub BotaoAdm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AjustaAlturaModulo()
        BotaoAdm.Location = New Point(BotaoAdm.Location.X, 8)
        SombraIconeAdm.Image = Global.Belvebex.My.Resources.Resources.sombra_icone_menor
        MenuAdministrativoCS.Show(Me.Location.X + PainelPrincipal.Location.X + SombraIconeAdm.Location.X, Me.Location.Y + PainelPrincipal.Location.Y + SombraIconeAdm.Location.Y + 45)
    End Sub

    ''' <summary>
    ''' Same raise-and-open sequence for the Comercial button (module 3).
    ''' </summary>
    Private Sub BotaoComercial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AjustaAlturaModulo()
        BotaoComercial.Location = New Point(BotaoComercial.Location.X, 8)
        SombraIconeComercial.Image = Global.Belvebex.My.Resources.Resources.sombra_icone_menor
        MenuComercialCS.Show(Me.Location.X + PainelPrincipal.Location.X + SombraIconeComercial.Location.X, Me.Location.Y + PainelPrincipal.Location.Y + SombraIconeComercial.Location.Y + 45)
    End Sub

    ''' <summary>
    ''' Reads the logo file name for the current company and branch, then loads it into
    ''' FiguraLogoCliente. Belvebex_Load calls it, and so does every company change in CbEmpresa.
    ''' </summary>
    Sub LeLogoMarcas()
        Dim LogoMarca As String = Nothing
        With BelvebexConecta.Default
            ' Company and branch codes come from BelvebexConecta. The query text is parked in its
            ' shared strSQL before the command is built from it.
            .strSQL = "SELECT arquivo_logo " & _
                        " from sist_empresa where empresa = " & BelvebexConecta.Default.CodigoEmpresa & " and filial = " & BelvebexConecta.Default.CodigoFilial
        End With

        Dim Conexao As OracleConnection = Classe.ConexaoBanco
        Dim strSQL As OracleCommand = Classe.ConexaoComando(BelvebexConecta.Default.strSQL)
        strSQL.Connection = Conexao
        strSQL.CommandType = CommandType.Text
        Dim DBReader As OracleDataReader
        Try
            Conexao.Open()
            DBReader = Classe.DBReader
            DBReader = strSQL.ExecuteReader()
            ' With several rows, the last file name read is the one used.
            While DBReader.Read()
                LogoMarca = DBReader.GetString(0)
            End While
        Catch ex As Exception
            strSQL.Dispose()
            Conexao.Close()
            Conexao.Dispose()

            ' On a query error the full exception is shown and the method leaves without touching
            ' the logo. Finally still closes the connection before the exit.
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            strSQL.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try
        strSQL.Dispose()
        Conexao.Close()
        Conexao.Dispose()

        ' Any load failure here is swallowed, such as no row found or a missing or unreadable
        ' file, and the previous logo stays on screen.
        Try
            Dim LogoAnterior As Image = FiguraLogoCliente.Image
            ' The image is copied into a new Bitmap and the file-backed image is disposed at End
            ' Using, so the logo file is released instead of staying held for the life of the
            ' picture.
            Using LogoArquivo As Image = Image.FromFile(Classe.PathBelvebex & "\logomarcas\" & LogoMarca)
                FiguraLogoCliente.Image = New Bitmap(LogoArquivo)
            End Using
            ' The old image is disposed only after the new one is assigned, so the PictureBox
            ' never points at a disposed image.
            If LogoAnterior IsNot Nothing Then LogoAnterior.Dispose()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Starts the Windows calculator; the executable is found through the normal process search
    ''' path.
    ''' </summary>
    Private Sub BotaoCalculadora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("calc.exe")
    End Sub

    ''' <summary>
    ''' Runs a program by its numeric code, coming from a menu, the text box or the recent list. In
    ''' order it: checks the code is numeric; checks login; reopens the module menu; reads path,
    ''' title and kind for the user's profile; writes the access log and the recent-access row;
    ''' clears this terminal's transaction rows; launches according to kind; and refreshes the
    ''' recent list. Any database failure before the launch aborts with a message.
    ''' </summary>
    Public Sub ExecutaPrograma(ProgramaExecutar As String)
        Classe.Sessao = BelvebexConecta.Default.Sessao
        'TESTA SE O CONTEUDO EH NUMERICO
        Try
            ' Used only as a numeric test; the value is discarded. Empty or non-numeric input
            ' returns silently. Parsing follows the current culture, so surrounding spaces and a
            ' decimal separator also pass.
            Decimal.Parse(ProgramaExecutar)
        Catch
            Exit Sub
        End Try

        'PARA ACESSAR QUALQUER PROGRAMA EH NECESSARIO TER O ACESSO PERMITIDO
        Dim PermissaoPrograma As String = "0"
        ' With no logged-in user code, the form is hidden after the message, which leaves the
        ' connection form as the way back in.
        If BelvebexConecta.Default.CodigoUsuario.Length = 0 Then
            MessageBox.Show("Você precisa se conectar ao sistema")
            Me.Hide()
            Exit Sub
        End If

        Dim ExibeMsg As Boolean = False
        Dim AtualizaAcesso As Boolean = False

        'TRATAR OS CLICKS DOS BOTOES DE MODULOS
        If ProgramaExecutar.ToString.Length <> 0 Then
            If ModuloClicado = 1 Then  'Financeiro
                BotaoFinanceiro_Click(Nothing, Nothing)
            ElseIf ModuloClicado = 2 Then   'Administrativo
                BotaoAdm_Click(Nothing, Nothing)
            ElseIf ModuloClicado = 3 Then    'Comercial
                BotaoComercial_Click(Nothing, Nothing)
            ElseIf ModuloClicado = 4 Then 'Engenharia
                BotaoEngenharia_Click(Nothing, Nothing)
            ElseIf ModuloClicado = 5 Then  'Controladoria
                BotaoControladoria_Click(Nothing, Nothing)
            ElseIf ModuloClicado = 6 Then
                BotaoCentroControle_Click(Nothing, Nothing)
            End If
            ModuloClicado = 0

            ' Returns a row only when the user's access profile lists the program and the
            ' program's module exists. The program's business type must also be 0, match the
            ' contract's business type, or satisfy the :p_cnpj alternative. The third column is
            ' the program kind that selects the launch branch below.
            Dim StrSql As String = "SELECT b.path, b.titulo, to_char(b.tipo_programa) " & _
                                 " from sist_perfil_programas a, sist_programas b, sist_consulti_modulos c, sist_usuario d" & _
                                  " where a.programa = " & ProgramaExecutar & _
                                  " and a.perfil = d.perfil_acesso " & _
                                  " and d.codigo = " & BelvebexConecta.Default.CodigoUsuario & _
                                  " and a.programa = b.codigo " & _
                                  " and ((:p_cnpj = '00000000000000') " & _
                                  " or (b.tipo_negocio = 0 or b.tipo_negocio = " & BelvebexConecta.Default.TipoNegocio & "))" & _
                                  " and b.modulo_05 = c.modulo "
            Dim Conexao As OracleConnection = Classe.ConexaoBanco()
            Dim DBCommand As OracleCommand = Classe.ConexaoComando(StrSql)
            DBCommand.Connection = Conexao
            DBCommand.CommandType = CommandType.Text
            ' Prefixing "" turns a Nothing contract CNPJ into an empty string before it is bound.
            DBCommand.Parameters.Add("p_cnpj", OracleType.VarChar).Value = "" & BelvebexConecta.Default.CnpjContrato
            Dim DBReader As OracleDataReader
            Try
                Conexao.Open()
                DBReader = Classe.DBReader
                DBReader = DBCommand.ExecuteReader
                ' If several rows come back, the values of the last one are kept. The title gets
                ' the code padded to four digits, so code "203" with title "X" becomes "X [0203]".
                ' ExibeMsg records that at least one row was found.
                While DBReader.Read
                    PathPrograma = DBReader.GetString(0)
                    DescricaoPrograma = DBReader.GetString(1)
                    PermissaoPrograma = DBReader.GetString(2)
                    DescricaoPrograma = DescricaoPrograma & " [" & ProgramaExecutar.ToString.PadLeft(4, "0"c) & "]"
                    ExibeMsg = True
                End While
            Catch ex As Exception
                DBCommand.Dispose()
                Conexao.Close()
                Conexao.Dispose()

                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Finally
                DBCommand.Dispose()
                Conexao.Close()
                Conexao.Dispose()
            End Try
            DBCommand.Dispose()
            Conexao.Close()
            Conexao.Dispose()

            ' Records the code being run; it is cleared again at the end of the method.
            CodigoPrograma = ProgramaExecutar.ToString

            ' No row means the profile lacks the program, so nothing is logged or launched.
            If ExibeMsg = False Then
                MessageBox.Show("Você não possui acesso a este programa")
                Exit Sub
            End If

            With BelvebexConecta.Default
                ' The access log must be written before any launch. If DBdml reports failure, its
                ' DBErro text is shown and the program does not start.
                .strSQL = "insert into sist_log_acesso (login, data, ip, programa, browser, empresa, filial) values ('" & _
                          BelvebexConecta.Default.LoginUsuario & "', sysdate, '" & Classe.EnderecoIP & "'," & ProgramaExecutar & ",'.NET', " & BelvebexConecta.Default.CodigoEmpresa & ", " & BelvebexConecta.Default.CodigoFilial & ")"
            End With

            If Classe.DBdml(BelvebexConecta.Default.strSQL) = False Then
                MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'GRAVA AS INFORMACOES DE ULTIMOS PROGRAMAS A SEREM ACESSADOS
            AtualizaAcesso = False
            With BelvebexConecta.Default
                .strSQL = "insert into sist_ultimos_acessos(programa, usuario, data_acesso) " & _
                          " values (" & ProgramaExecutar & ", " & BelvebexConecta.Default.CodigoUsuario & ", sysdate)"
            End With

            ' A failed insert into the recent-access table is taken to mean the row for this
            ' program and user already exists, so the update below refreshes its date instead.
            If Classe.DBdml(BelvebexConecta.Default.strSQL) = False Then
                AtualizaAcesso = True
            End If

            If AtualizaAcesso Then
                'FAZ UPDATE NA DATA DE ACESSO CASO Ja EXISTA UM ACESSO GRAVADO DO PROGRAMA PELO USUÁRIO
                With BelvebexConecta.Default
                    .strSQL = " Update sist_ultimos_acessos " & _
                              " set data_acesso = sysdate where programa = " & ProgramaExecutar.ToString & _
                              " and usuario  = " & BelvebexConecta.Default.CodigoUsuario
                End With

                If Classe.DBdml(BelvebexConecta.Default.strSQL) = False Then
                    MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            'DECIDE QUAL TIPO DE TELA DE CONSULTA DEVERA SER MONTADA
            Dim TipoCorrentista As String = Nothing
            Dim TipoRequisicao As Integer = 0
            ' The code is compared numerically, so "0203" matches 203. Codes 4, 233, 203, 55, 473,
            ' 247 and 32 set a three-letter account-holder type for the launched form. 131 and 132
            ' set request type 0 and 1. Any other code leaves type Nothing and request type 0.
            If Double.Parse(ProgramaExecutar) = Double.Parse("4") Then  'CONVENIADAS
                TipoCorrentista = "CON"
            ElseIf Double.Parse(ProgramaExecutar) = Double.Parse("233") Then 'REPRESENTANTES
                TipoCorrentista = "REP"
            ElseIf Double.Parse(ProgramaExecutar) = Double.Parse("203") Then  'CLIENTES
                TipoCorrentista = "CLI"
            ElseIf Double.Parse(ProgramaExecutar) = Double.Parse("55") Then   'FUNCIONÁRIO
                TipoCorrentista = "FUN"
            ElseIf Double.Parse(ProgramaExecutar) = Double.Parse("473") Then   'SOCIO
                TipoCorrentista = "SOC"
            ElseIf Double.Parse(ProgramaExecutar) = Double.Parse("247") Then   'FORNECEDORES
                TipoCorrentista = "FOR"
            ElseIf Double.Parse(ProgramaExecutar) = Double.Parse("32") Then   'CARTÕES
                TipoCorrentista = "COR"
            ElseIf Double.Parse(ProgramaExecutar) = Double.Parse("131") Then  'REQUISICAO CONCENTRADA
                TipoRequisicao = 0
            ElseIf Double.Parse(ProgramaExecutar) = Double.Parse("132") Then 'REQUISICAO DE REPRESENTANTE
                TipoRequisicao = 1
            End If

            'EXCLUI AS INFORMACOES DE TRANSACAO ANTERIORES E ABRE NOVAS INFORMACOES
            With BelvebexConecta.Default
                ' Clears the transaction rows keyed by this machine name and IP before a launch. A
                ' failure aborts the run.
                .strSQL = " delete from sist_transacao " & _
                    " where terminal = '" & System.Environment.MachineName & "' and" & _
                    " ip  = '" & Classe.EnderecoIP & "'"
            End With

            If Classe.DBdml(BelvebexConecta.Default.strSQL) = False Then
                MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'EXECUTA O PROGRAMA MONTADO POSSIVELMENTE UM FORM DO FORMS
            If PermissaoPrograma = "1" Then
                Try
                    Dim Path As String = "ifrun60.exe"
                    PathPrograma = "form_transicao.fmx"
                    Dim ParametrosCall As String = Classe.PathBelvebex & PathPrograma & " " & StringConexao & " p_ip='" & Classe.EnderecoIP & _
                    "' p_terminal='" & System.Environment.MachineName & "' P_PROGRAMA=" & ProgramaExecutar & " p_empresa=" & BelvebexConecta.Default.CodigoEmpresa & _
                    " p_filial=" & BelvebexConecta.Default.CodigoFilial & " p_login=" & BelvebexConecta.Default.CodigoUsuario & " p_conveniada=" & BelvebexConecta.Default.CodigoConveniada & " p_tipo_requisicao=" & TipoRequisicao & _
                    " p_tipo_correntista='" & TipoCorrentista & "' p_cliente=" & CodigoCliente & " p_sessao=" & Convert.ToChar(34) & BelvebexConecta.Default.Sessao & Convert.ToChar(34)
                    Call System.Diagnostics.Process.Start(Path, ParametrosCall)
                Catch ex As Exception
                    MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                'PROGRAMAS CONECTOR
            ElseIf PermissaoPrograma = "2" Then
                Try
                    Dim Path As String = "ifrun60.exe"
                    PathPrograma = "form_transicao.fmx"
                    Dim ParametrosCall As String = Classe.PathBelvebex & PathPrograma & " " & StringConexao & " p_ip='" & Classe.EnderecoIP & _
                    "' p_terminal='" & System.Environment.MachineName & "' P_PROGRAMA=" & ProgramaExecutar & " p_empresa=" & BelvebexConecta.Default.CodigoEmpresa & _
                    " p_filial=" & BelvebexConecta.Default.CodigoFilial & " p_login=" & BelvebexConecta.Default.CodigoUsuario & " p_conveniada=" & BelvebexConecta.Default.CodigoConveniada & " p_tipo_requisicao=" & TipoRequisicao & _
                    " p_tipo_correntista='" & TipoCorrentista & "' p_cliente=" & CodigoCliente
                    Call System.Diagnostics.Process.Start(Path, ParametrosCall)
                Catch ex As Exception
                    MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ElseIf (PathPrograma.Substring(PathPrograma.Length - 3, 3)).ToUpper = "OGR" Then

                Try
                    Dim Path As String = "ifrun60.exe"
                    PathPrograma = "form_transicao.fmx"
                    Dim ParametrosCall As String = Classe.PathBelvebex & PathPrograma & " " & StringConexao & " p_ip='" & Classe.EnderecoIP & _
                    "' p_terminal='" & System.Environment.MachineName & "' P_PROGRAMA=" & ProgramaExecutar & " p_empresa=" & BelvebexConecta.Default.CodigoEmpresa & _
                    " p_filial=" & BelvebexConecta.Default.CodigoFilial & " p_login=" & BelvebexConecta.Default.CodigoUsuario & " p_tipo_requisicao=" & TipoRequisicao & _
                    " p_tipo_correntista='" & TipoCorrentista & "' p_cliente=" & CodigoCliente
                    Call System.Diagnostics.Process.Start(Path, ParametrosCall)
                Catch ex As Exception
                    MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ElseIf PermissaoPrograma = "4" Then
                ' An empty separator array makes Split break on white space. So "prog.exe -x"
                ' gives Path "prog.exe" and Arguments "-x", and any third token is dropped. With
                ' no second token, pos(1) throws and the empty Catch leaves Arguments as "".
                Dim pos As String() = PathPrograma.Split(New Char() {})
                Dim Path As String = ""
                Dim Arguments As String = ""
                Try
                    Path = pos(0)
                    Arguments = pos(1)
                Catch
                End Try

                'parametros comuns a todos os exes
                Dim ParametrosCall As String = "-s" & Convert.ToChar(34) & BelvebexConecta.Default.Sessao & Convert.ToChar(34) & " -p" & ProgramaExecutar & " -e" & BelvebexConecta.Default.CodigoEmpresa & " -f" & BelvebexConecta.Default.CodigoFilial & " -u" & BelvebexConecta.Default.CodigoUsuario
                Try
                    ' The folder is the application's startup path combined with the
                    ' PastaProgramas setting, plus a trailing separator. Any start failure is
                    ' reported as the program not being found.
                    Dim PathExe As String = IO.Path.Combine(System.Windows.Forms.Application.StartupPath, My.Settings.PastaProgramas) & IO.Path.DirectorySeparatorChar
                    Call System.Diagnostics.Process.Start(PathExe & Path, Arguments & " " & ParametrosCall)
                Catch
                    MessageBox.Show("O programa " & ProgramaExecutar & " " & Path & " não foi encontrado no sistema operacional")
                End Try

            ElseIf PermissaoPrograma = "3" Then
                CriaInstancia(PathPrograma)
            ElseIf PermissaoPrograma = "5" Then
                CriaInstancia("FormRelatorio")
            End If
            ' Runs after whichever branch was taken, including none, so the recent-access list
            ' reflects the access just recorded.
            BelvebexConecta.Default.AlimentaUltimosAcessos()

        End If
        CodigoPrograma = ""
    End Sub

    ''' <summary>
    ''' Opens a form of this assembly by its simple class name. It scans every type, keeps those
    ''' whose direct base type is Form, and writes each candidate to the console. A type whose Name
    ''' equals Path exactly (case-sensitive) is built with its parameterless constructor and shown.
    ''' No match shows nothing. A form that derives from another form class is not matched, because
    ''' only the immediate base is checked.
    ''' </summary>
    Public Sub CriaInstancia(Path As String)
        Dim r As System.Reflection.Assembly
        r = System.Reflection.Assembly.GetExecutingAssembly()
        Dim types() As Type = r.GetTypes

        For i As Integer = 0 To types.Length - 1
            Dim typTb As Type = types(i).BaseType
            If typTb.ToString = "System.Windows.Forms.Form" Then
                Console.WriteLine(types(i).Name & " ---- " & types(i).FullName)
                If types(i).Name.Equals(Path) Then
                    Dim frm As Form
                    frm = Activator.CreateInstance(types(i))
                    frm.Show()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Entering the code box hides the connection form, lowers any raised module button and selects
    ''' the old text, so typing replaces it.
    ''' </summary>
    Private Sub TxtPrograma_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        BelvebexConecta.Default.Visible = False
        AjustaAlturaModulo()
        TxtPrograma.SelectAll()
    End Sub

    ''' <summary>
    ''' Every key resets the module buttons. Only Enter runs the typed code, and non-numeric text is
    ''' ignored by ExecutaPrograma.
    ''' </summary>
    Private Sub TxtPrograma_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        AjustaAlturaModulo()
        If e.KeyCode = Keys.Enter Then
            Dim ProgramaExecutar As String = Convert.ToString(TxtPrograma.Text)
            ExecutaPrograma(ProgramaExecutar)
        End If
    End Sub

    ''' <summary>
    ''' MouseDown fires before Click. The module number is therefore already stored when the menu
    ''' opens and when a program chosen from it runs.
    ''' </summary>
    Private Sub BotaoFinanceiro_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ModuloClicado = 1
    End Sub

    Private Sub BotaoAdm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ModuloClicado = 2
    End Sub

    Private Sub BotaoEngenharia_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ModuloClicado = 4
    End Sub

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

    ''' <summary>
    ''' The round trip through the short date string drops the time part before the agenda is
    ''' reloaded.
    ''' </summary>
    Private Sub CalendarioAgenda_DateSelected(sender As System.Object, e As System.Windows.Forms.DateRangeEventArgs)
        DataAgenda = Date.Parse(e.Start.ToShortDateString)
        LeAgenda()
    End Sub

    ''' <summary>
    ''' Enter runs the selected recent program. SelectedValue must not be Nothing, or ToString
    ''' throws.
    ''' </summary>
    Private Sub CbUltimosAcessos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Dim ProgramaExecutar As String = CbUltimosAcessos.SelectedValue.ToString
            ExecutaPrograma(ProgramaExecutar)
        End If
    End Sub

    ''' <summary>
    ''' Inserts the given program code into the user's favourites. The code is bound as text with
    ''' Nothing mapped to "", and the user code is placed in the SQL text. On failure only the
    ''' exception message is shown.
    ''' </summary>
    Sub AdicionarFavoritos(CodigoPrograma As String)
        With BelvebexConecta.Default
            .strSQL = "insert into sist_favoritos (programa, usuario)" & _
                " values(:p_programa, " & BelvebexConecta.Default.CodigoUsuario & ")"
        End With

        Dim Conexao As OracleConnection = Classe.ConexaoBanco
        Dim DBCommand As OracleCommand = Classe.ConexaoComando(BelvebexConecta.Default.strSQL)
        DBCommand.Connection = Conexao
        DBCommand.CommandType = CommandType.Text
        DBCommand.Parameters.Add("p_programa", OracleType.VarChar).Value = If(CodigoPrograma, "")
        Try
            Conexao.Open()
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            DBCommand.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Adds whatever is typed in the code box; the text is not checked to be numeric here.
    ''' </summary>
    Private Sub MnuProgramaFavoritos_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        AdicionarFavoritos(TxtPrograma.Text)
    End Sub

    Private Sub MnuProgramaExecutar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ProgramaExecutar As String = Convert.ToString(TxtPrograma.Text)
        ExecutaPrograma(ProgramaExecutar)
    End Sub

    ''' <summary>
    ''' Uses ToString on SelectedValue, so this handler needs a selected item. The execute handler
    ''' below uses Convert.ToString, which turns Nothing into "" that ExecutaPrograma ignores.
    ''' </summary>
    Private Sub MnuUltimosFavoritos_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        AdicionarFavoritos(CbUltimosAcessos.SelectedValue.ToString)
    End Sub

    Private Sub MnuUltimosExecutar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ProgramaExecutar As String = Convert.ToString(CbUltimosAcessos.SelectedValue)
        ExecutaPrograma(ProgramaExecutar)
    End Sub

    ''' <summary>
    ''' Marks weekends and holidays on CalendarioAgenda. Holidays of type "U" are bolded as single
    ''' dates. Other holidays are collected into arrays and set as dates that recur every year. Only
    ''' rows for the user's city or for no city are used.
    ''' </summary>
    Private Sub CarregaFeriados()
        Dim AnoFeriado(30) As Decimal
        Dim MesFeriado(30) As Decimal
        Dim DiaFeriado(30) As Decimal
        Dim QtdeFeriadosNacionais As Integer = 0

        Dim AnoFeriadoChar As String
        Dim MesFeriadoChar As String
        Dim DiaFeriadoChar As String
        Dim i As Integer
        ' Slots 0 to 29 are preset to 2008-01-01. Any of the first 18 slots that no holiday fills
        ' therefore repeats that placeholder, and January 1 is marked every year.
        For i = 0 To 29
            AnoFeriado(i) = 2008
            MesFeriado(i) = 1
            DiaFeriado(i) = 1
        Next

        'LE OS FERIADOS
        BoldWeekendDays(Date.Today.Year)

        Dim strSql As String = "SELECT to_char(data, 'DD') dia, to_char(data, 'MM') mes, " & _
                    "to_char(data, 'YYYY') ano, " & _
                    " descricao, tipo_feriado, cidade " & _
                    " from sist_feriado_calendario order by data"

        Dim Conexao As OracleConnection = Classe.ConexaoBanco()
        Dim DBCommand As OracleCommand = Classe.ConexaoComando(strSql)
        DBCommand.Connection = Conexao
        DBCommand.CommandType = CommandType.Text
        Dim DBReader As OracleDataReader
        Dim CidadeFeriado As Decimal
        Try
            Conexao.Open()
            DBReader = Classe.DBReader
            DBReader = DBCommand.ExecuteReader
            While DBReader.Read
                CidadeFeriado = 0
                Try
                    ' A NULL city makes GetDecimal throw. It is then treated as 0, which is a
                    ' holiday valid for every city.
                    CidadeFeriado = DBReader.GetDecimal(5)
                Catch
                    CidadeFeriado = 0
                End Try

                If CidadeFeriado = BelvebexConecta.Default.CodigoCidade Or CidadeFeriado = 0 Then
                    ' A type "U" row is added as a one-off bolded date. The rows come ordered by
                    ' date, and UpdateBoldedDates repaints after each addition.
                    If DBReader.GetString(4) = "U" Then
                        AnoFeriadoChar = DBReader.GetString(2)
                        MesFeriadoChar = DBReader.GetString(1)
                        DiaFeriadoChar = DBReader.GetString(0)
                        CalendarioAgenda.AddBoldedDate(New Date(Convert.ToDecimal(AnoFeriadoChar), Convert.ToDecimal(MesFeriadoChar), Convert.ToDecimal(DiaFeriadoChar)))
                        CalendarioAgenda.UpdateBoldedDates()
                    Else
                        AnoFeriadoChar = DBReader.GetString(2)
                        MesFeriadoChar = DBReader.GetString(1)
                        DiaFeriadoChar = DBReader.GetString(0)
                        ' At most 31 recurring holidays are collected, in date order; further rows
                        ' are skipped.
                        If QtdeFeriadosNacionais < AnoFeriado.Length Then
                            AnoFeriado(QtdeFeriadosNacionais) = Convert.ToDecimal(AnoFeriadoChar)
                            MesFeriado(QtdeFeriadosNacionais) = Convert.ToDecimal(MesFeriadoChar)
                            DiaFeriado(QtdeFeriadosNacionais) = Convert.ToDecimal(DiaFeriadoChar)
                            QtdeFeriadosNacionais = QtdeFeriadosNacionais + 1
                        End If
                    End If
                End If
            End While
        Catch ex As Exception
            DBCommand.Dispose()
            Conexao.Close()
            Conexao.Dispose()

            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            DBCommand.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try

        DBCommand.Dispose()
        Conexao.Close()
        Conexao.Dispose()

        ' AnnuallyBoldedDates uses only month and day. Only the first 18 collected holidays are
        ' turned into dates here, so a 19th or later recurring holiday is read but never shown.
        CalendarioAgenda.AnnuallyBoldedDates = New Date() {New Date(AnoFeriado(0), MesFeriado(0), DiaFeriado(0)), _
            New Date(AnoFeriado(1), MesFeriado(1), DiaFeriado(1)), _
            New Date(AnoFeriado(2), MesFeriado(2), DiaFeriado(2)), _
            New Date(AnoFeriado(3), MesFeriado(3), DiaFeriado(3)), _
            New Date(AnoFeriado(4), MesFeriado(4), DiaFeriado(4)), _
            New Date(AnoFeriado(5), MesFeriado(5), DiaFeriado(5)), _
            New Date(AnoFeriado(6), MesFeriado(6), DiaFeriado(6)), _
            New Date(AnoFeriado(7), MesFeriado(7), DiaFeriado(7)), _
            New Date(AnoFeriado(8), MesFeriado(8), DiaFeriado(8)), _
            New Date(AnoFeriado(9), MesFeriado(9), DiaFeriado(9)), _
            New Date(AnoFeriado(10), MesFeriado(10), DiaFeriado(10)), _
            New Date(AnoFeriado(11), MesFeriado(11), DiaFeriado(11)), _
            New Date(AnoFeriado(12), MesFeriado(12), DiaFeriado(12)), _
            New Date(AnoFeriado(13), MesFeriado(13), DiaFeriado(13)), _
            New Date(AnoFeriado(14), MesFeriado(14), DiaFeriado(14)), _
            New Date(AnoFeriado(15), MesFeriado(15), DiaFeriado(15)), _
            New Date(AnoFeriado(16), MesFeriado(16), DiaFeriado(16)), _
            New Date(AnoFeriado(17), MesFeriado(17), DiaFeriado(17))}
    End Sub

    ''' <summary>
    ''' Sets up the main window after login. It hides the connection and progress forms, shows the
    ''' version, syncs the session and makes sure the reports folder exists. It then builds the
    ''' connect string, reads the support phone, prepares the finance notice, logo, company choice
    ''' and agenda, starts the update robot and marks the calendar.
    ''' </summary>
    Private Sub Belvebex_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        BelvebexConecta.Default.Visible = False
        BelvebexConecta.Default.Hide()

        FormBarraProgresso.Default.Visible = False
        FormBarraProgresso.Default.Hide()

        LblVersao.Text = "Versão " & Application.ProductVersion.Trim.ToString

        Classe.Sessao = BelvebexConecta.Default.Sessao

        Try
            ' PathBelvebex is concatenated directly, so it is expected to end with a separator.
            If IO.Directory.Exists(Classe.PathBelvebex & "Relatorios\") = False Then
                IO.Directory.CreateDirectory(Classe.PathBelvebex & "Relatorios\")
            End If
        Catch
            MessageBox.Show("Não foi possível criar a pasta: " & Classe.PathBelvebex & "Relatorios .Favor criar manualmente")
        End Try

        'CONFIGURA O DATAGRID PARA O SISTEMA OPERACIONAL VISTA
        If Environment.OSVersion.Version.Major > 5 Then
            ' Windows versions with major number above 5 narrow the appointment panel by 60
            ' pixels.
            PainelGradeCompromisso.Width = PainelGradeCompromisso.Width - 60
        End If

        Try
            ' When the connection form's flag is "N", the site icon is disabled. Any error reading
            ' the flag is ignored and the icon stays enabled.
            If BelvebexConecta.Default.PermiteSiteBelvebex = "N" Then
                FiguraWWW.Enabled = False
            End If
        Catch
        End Try

        StringConexao = Classe.DBUsuario & "/" & Classe.DBSenha & "@" & Classe.DBBanco

        ' Takes the support phone from the first row of sist_consulti and appends it to the
        ' label's existing text.
        Dim TelefoneSuporte As String = Classe.DBRetornaValor("Select telefone_suporte from sist_consulti where rownum = 1")
        LblSuporte.Text = LblSuporte.Text & TelefoneSuporte

        ' Must run before LeAgenda below, which consumes the finance text this sets.
        VerificaFinancasPessoais()

        LeLogoMarcas()

        Dim CodigoEmpresa As String = Convert.ToString(BelvebexConecta.Default.CodigoEmpresa)
        Dim CodigoFilial As String = Convert.ToString(BelvebexConecta.Default.CodigoFilial)
        ' The company combo value is three-digit company plus three-digit branch, so company 1 and
        ' branch 2 select "001002". CbEmpresa_SelectedValueChanged parses that back.
        CbEmpresa.SelectedValue = CodigoEmpresa.PadLeft(3, "0"c) & CodigoFilial.PadLeft(3, "0"c)

        'CARREGA A AGENDA
        DataAgenda = DateTime.Now
        LeAgenda()

        Dim CodigoConveniada As String = Convert.ToString(BelvebexConecta.Default.CodigoConveniada)

        'LOOKUP PARA VERIFICAR SE POSSUI ATUALIZACAO NO RPC E CARREGAR INFORMACOES ESSENCIAIS DO SISTEMA
        If BelvebexConecta.Default.CodigoUsuario <> "25" Then

            Try
                Dim p As New System.Diagnostics.Process()
                p.StartInfo.FileName = IO.Path.Combine(System.Windows.Forms.Application.StartupPath, My.Settings.PastaProgramas, "RoboBelvebex.exe")
                Dim dblQuote As Char = """"c
                p.StartInfo.Arguments = "-s" & dblQuote.ToString & BelvebexConecta.Default.Sessao & dblQuote.ToString & " -u" & BelvebexConecta.Default.CodigoUsuario & " -e" & BelvebexConecta.Default.EmailContato
                p.Start()
                _idProcessoRobozenthi = p.Id
            Catch
            End Try
        End If

        CarregaFeriados()

        TxtPrograma.Focus()

    End Sub

    ''' <summary>
    ''' Joins the descriptions of the user's finance entries for today with ", ". Rows "A" and "B"
    ''' give CompromissoDASOito = "**FINANÇAS: A, B". Text of two characters or fewer leaves the
    ''' field unchanged.
    ''' </summary>
    Private Sub VerificaFinancasPessoais()
        Classe.Sessao = BelvebexConecta.Default.Sessao

        Dim Financas As String = ""
        Dim StrSql As String = "SELECT descricao " & _
                            "from user_financeiro " & _
                            " where login = " & BelvebexConecta.Default.CodigoUsuario & " and trunc(data) = to_date('" & DateTime.Now.ToShortDateString & "', 'DD/MM/YYYY')"

        Dim Conexao As OracleConnection = Classe.ConexaoBanco
        Dim DBCommand As OracleCommand = Classe.ConexaoComando(StrSql)
        DBCommand.Connection = Conexao
        DBCommand.CommandType = CommandType.Text
        Dim DBReader As OracleDataReader
        Try
            Conexao.Open()
            DBReader = Classe.DBReader
            DBReader = DBCommand.ExecuteReader
            While DBReader.Read
                ' While the text is under two characters, the next description replaces it instead
                ' of being appended after a comma.
                If Financas.Length < 2 Then
                    Financas = DBReader.GetString(0)
                Else
                    Financas = Financas & ", " & DBReader.GetString(0)
                End If
            End While
        Catch ex As Exception
            DBCommand.Dispose()
            Conexao.Close()
            Conexao.Dispose()

            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            DBCommand.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try
        If Financas.Length > 2 Then
            CompromissoDASOito = "**FINANÇAS: " & Financas
        End If
    End Sub

    ''' <summary>
    ''' Starts at January 1 of the previous year and moves forward to the first Saturday. Each pass
    ''' then adds the following day and jumps six more days to the next Saturday. So only Sundays
    ''' are bolded, from the year before through the year after the given year, and BoldedDates is
    ''' replaced with that list.
    ''' </summary>
    Private Sub BoldWeekendDays(ByVal year As Integer)
        Dim startDate As New Date(year - 1, 1, 1)
        Dim endDate As New Date(year + 1, 12, 31)

        While startDate.DayOfWeek <> DayOfWeek.Saturday
            startDate = startDate.AddDays(1)
        End While

        Dim dates As New List(Of Date)()
        While (startDate < endDate)
            startDate = startDate.AddDays(1)
            dates.Add(startDate)
            startDate = startDate.AddDays(6)
        End While

        Me.CalendarioAgenda.BoldedDates = dates.ToArray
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

    ''' <summary>
    ''' Timer poll for chat messages addressed to the user's contact e-mail. Only senders and
    ''' receivers with a nickname count. In send order, each message is passed to ChamaFormChat as
    ''' an incoming message ("S") and then deleted. Any error ends this tick silently, and the next
    ''' tick tries again.
    ''' </summary>
    Private Sub TempoparaChat_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim UsuarioEnvio As String = Nothing
        Dim UsuarioReceb As String = Nothing
        Dim ChatMensagem As String = Nothing
        Dim DataHoraChat As Date
        Dim ChatApelidoEnvio As String = Nothing
        Dim ChatApelidoReceb As String = Nothing

        'LE AS MENSAGENS DO BELVEBEX CHAT PARA O USUARIO, MOSTRA E DELETA A MENSAGEM
        BelvebexConecta.Default.strSQL = "select a.usuario_envio, a.usuario_receb, a.mensagem, " & _
        " a.data_hora_envio, b.apelido apelido_envio, c.apelido apelido_receb " & _
        " from sist_chat a, sist_chat_contatos b, sist_chat_contatos c " & _
        " where a.usuario_receb = :p_contato" & _
        " and a.usuario_envio = b.contato " & _
        " and a.usuario_receb = c.contato " & _
        " and b.apelido is not null " & _
        " and c.apelido is not null " & _
        " order by a.data_hora_envio"

        Dim Conexao As OracleConnection = Classe.ConexaoBanco
        Dim DBCommand As OracleCommand = Classe.ConexaoComando(BelvebexConecta.Default.strSQL)
        DBCommand.Connection = Conexao
        DBCommand.CommandType = CommandType.Text
        DBCommand.Parameters.Add("p_contato", OracleType.VarChar).Value = If(BelvebexConecta.Default.EmailContato, "")
        Dim DBReader As OracleDataReader
        Try
            Conexao.Open()
            DBReader = Classe.DBReader
            DBReader = DBCommand.ExecuteReader
            While DBReader.Read()
                UsuarioEnvio = DBReader.GetString(0)
                UsuarioReceb = DBReader.GetString(1)
                ChatMensagem = DBReader.GetString(2)
                DataHoraChat = DBReader.GetDateTime(3)
                ChatApelidoEnvio = DBReader.GetString(4)
                ChatApelidoReceb = DBReader.GetString(5)

                ' The sender's contact is passed as the window key and the sender's nickname as
                ' the window title, so replies from one person collect in one chat window.
                ChamaFormChat(UsuarioEnvio, ChatApelidoEnvio, ChatApelidoReceb, DataHoraChat.ToString, UsuarioReceb, ChatMensagem, "S")
                'deleta a mensagem
                DeletaMsgChat(UsuarioEnvio, UsuarioReceb, DataHoraChat)
            End While
        Catch
            DBCommand.Dispose()
            Conexao.Close()
            Conexao.Dispose()
            Exit Sub
        Finally
            DBCommand.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try
        DBCommand.Dispose()
        Conexao.Close()
        Conexao.Dispose()
    End Sub

    ''' <summary>
    ''' Deletes one chat message identified by sender, receiver and send time. Each argument is
    ''' bound as a parameter, on its own connection separate from the reader in the timer.
    ''' </summary>
    Sub DeletaMsgChat(ByVal UsuarioEnvio As String, ByVal UsuarioReceb As String, ByVal DataHora As DateTime)
        With BelvebexConecta.Default
            .strSQL = "delete from sist_chat " & _
            " where  usuario_envio = :p_usuario_envio" & _
            " and usuario_receb = :p_usuario_receb" & _
            " and data_hora_envio = to_date(:p_data_hora, 'DD/MM/YYYY HH24:MI:SS')"
        End With

        Dim Conexao As OracleConnection = Classe.ConexaoBanco
        Dim DBCommand As OracleCommand = Classe.ConexaoComando(BelvebexConecta.Default.strSQL)
        DBCommand.Connection = Conexao
        DBCommand.CommandType = CommandType.Text
        DBCommand.Parameters.Add("p_usuario_envio", OracleType.VarChar).Value = If(UsuarioEnvio, "")
        DBCommand.Parameters.Add("p_usuario_receb", OracleType.VarChar).Value = If(UsuarioReceb, "")
        ' The time is formatted with the invariant culture to match the to_date mask. Day 5, month
        ' 3 at 14:07:09 becomes "05/03/<year> 14:07:09". The match is to the second, so two
        ' messages between the same pair in the same second are both removed.
        DBCommand.Parameters.Add("p_data_hora", OracleType.VarChar).Value = DataHora.ToString("dd/MM/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
        Try
            Conexao.Open()
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            DBCommand.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the query result into a DataTable and binds it to the combo. The value and display
    ''' column names are set before DataSource, so the binding uses them immediately. On failure the
    ''' error is shown and the combo keeps its previous contents.
    ''' </summary>
    Sub PreencherCbo(ByVal pCombo As ComboBox, ByVal pChave As String, ByVal pDescricao As String, ByVal StrSql As String)
        Classe.Sessao = BelvebexConecta.Default.Sessao
        Dim Conexao As OracleConnection = Classe.ConexaoBanco
        Dim DBCommand As OracleCommand = Classe.ConexaoComando(StrSql)
        DBCommand.Connection = Conexao
        DBCommand.CommandType = CommandType.Text

        Try
            Conexao.Open()
            Dim DBAdapter As OracleDataAdapter = Classe.DBDataAdapter(DBCommand)
            Dim DBTable As DataTable = New DataTable
            DBAdapter.Fill(DBTable)
            pCombo.ValueMember = pChave.ToString
            pCombo.DisplayMember = pDescricao.ToString
            pCombo.DataSource = DBTable
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Conexao.Close()
            Conexao.Dispose()
            DBCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same loading as PreencherCbo for a C1Combo, followed by a fixed layout. The layout code sits
    ''' outside the Try and assumes at least two columns: column 0 is the hidden code and column 1
    ''' the 350-pixel name, in a drop-down 450 wide showing up to 15 items.
    ''' </summary>
    Sub PreencherC1Combo(ByVal pCombo As C1.Win.C1List.C1Combo, ByVal pChave As String, ByVal pDescricao As String, ByVal StrSql As String)
        Classe.Sessao = BelvebexConecta.Default.Sessao
        Dim Conexao As OracleConnection = Classe.ConexaoBanco
        Dim DBCommand As OracleCommand = Classe.ConexaoComando(StrSql)
        DBCommand.Connection = Conexao
        DBCommand.CommandType = CommandType.Text

        Try
            Conexao.Open()
            Dim DBAdapter As OracleDataAdapter = Classe.DBDataAdapter(DBCommand)
            Dim DBTable As DataTable = New DataTable
            DBAdapter.Fill(DBTable)
            pCombo.ValueMember = pChave.ToString
            pCombo.DisplayMember = pDescricao.ToString
            pCombo.DataSource = DBTable
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Conexao.Close()
            Conexao.Dispose()
            DBCommand.Dispose()
        End Try

        pCombo.Splits(0).DisplayColumns(0).Width = 80
        pCombo.Splits(0).DisplayColumns(0).Visible = False
        pCombo.Splits(0).DisplayColumns(1).Width = 350

        pCombo.Columns(0).Caption = "Código"
        pCombo.Columns(1).Caption = "Nome"

        pCombo.DropDownWidth = 450
        pCombo.DropdownPosition = C1.Win.C1List.DropdownPositionEnum.LeftBelow
        pCombo.ExtendRightColumn = True
        pCombo.MaxDropDownItems = 15

    End Sub

    ''' <summary>
    ''' Opens the chat list only if the user's contact e-mail exists in sist_chat_contatos. The
    ''' count query returns one row; 0 means no record. A query error leaves the flag False, so the
    ''' update-your-record message is shown instead.
    ''' </summary>
    Private Sub BotaoRealTalk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'VERIFICA SE O USUARIO POSSUI O CADASTRO CORRETO DO NOVO BELVEBEX CHAT
        BelvebexConecta.Default.strSQL = "select count(*) possui_cadastro from sist_chat_contatos " & _
        " where contato = :p_contato"

        Dim PossuiCadastroChat As Boolean = False
        Dim Conexao As OracleConnection = Classe.ConexaoBanco
        Dim DBCommand As OracleCommand = Classe.ConexaoComando(BelvebexConecta.Default.strSQL)
        DBCommand.Connection = Conexao
        DBCommand.CommandType = CommandType.Text
        DBCommand.Parameters.Add("p_contato", OracleType.VarChar).Value = If(BelvebexConecta.Default.EmailContato, "")
        Dim DBReader As OracleDataReader
        Try
            Conexao.Open()
            DBReader = Classe.DBReader
            DBReader = DBCommand.ExecuteReader
            While DBReader.Read()
                If DBReader.GetDecimal(0) < Decimal.Parse("1") Then
                    PossuiCadastroChat = False
                Else
                    PossuiCadastroChat = True
                End If
            End While
        Catch
            DBCommand.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        Finally
            DBCommand.Dispose()
            Conexao.Close()
            Conexao.Dispose()

        End Try

        DBCommand.Dispose()
        Conexao.Close()
        Conexao.Dispose()

        If PossuiCadastroChat Then
            FormChatLista.Default.Show()
        Else
            MessageBox.Show("Para ter acesso ao chat você precisa atualizar seu cadastro. Utilize o botão direito do mouse na tela inicial do Belvebex.com")
        End If
    End Sub

    ''' <summary>
    ''' A left click opens the clicked control's own context menu at the pointer. The click point is
    ''' converted to screen coordinates, and the sender must be a Control with a ContextMenuStrip
    ''' assigned.
    ''' </summary>
    Private Sub MouseDownEsquerdo(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim ct As Control = sender
            ct.ContextMenuStrip.Show(ct.PointToScreen(e.Location))
        End If
    End Sub

    ''' <summary>
    ''' Escape in the code box opens the About dialog modally.
    ''' </summary>
    Private Sub TxtPrograma_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            FormSobre.Default.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Finds or creates the chat window for a contact and shows it. First it looks for a form named
    ''' "FormChat" plus the contact among slots 0 to 99. If none is found, it takes the first slot
    ''' that is Nothing or holds a form with an empty Name. Mostramsg "S" preloads an incoming
    ''' message, and "N" focuses the typing box.
    ''' </summary>
    Sub ChamaFormChat(ByVal ChatContatoDestinatario As String, ByVal ChatNomePessoaDestinatario As String, ByVal ChatNomePessoaRemetente As String, _
                            ByVal DataHoraChat As String, ByVal ChatContatoRemetente As String, ByVal ChatMensagem As String, ByVal Mostramsg As String)
        'percorre o array verificando se já existe o chat aberto
        Dim i As Integer
        Dim UltimaPosicao As Integer = 0

        ' Null slots throw on .Name and are skipped by the empty Catch. A match at slot 3 leaves
        ' 2, which the +1 below turns back into 3. With no match the loop ends at 99, a value a
        ' match can never produce, since the highest match leaves 98.
        For i = 0 To 99
            UltimaPosicao = i
            Try
                If FormNovo(i).Name = "FormChat" & ChatContatoDestinatario Then
                    UltimaPosicao = i - 1
                    Exit For
                End If
            Catch
            End Try
        Next

        If UltimaPosicao = 99 Then 'ou seja nao localizou um form de chat com o mesmo nome
            ' The new form goes into the first free slot found, with the same minus-one
            ' bookkeeping. If all 100 slots are taken, the last pass leaves 99, which becomes 100
            ' and reaches the limit message.
            For i = 0 To 99
                UltimaPosicao = i
                If FormNovo(i) Is Nothing Then
                    FormNovo(i) = New FormChat()
                    UltimaPosicao = i - 1
                    Exit For
                Else
                    If FormNovo(i).Name.ToString.Length = 0 Then
                        FormNovo(i) = New FormChat()
                        UltimaPosicao = i - 1
                        Exit For
                    End If
                End If
            Next
        End If

        UltimaPosicao = UltimaPosicao + 1
        If UltimaPosicao < 100 Then
            FormNovo(UltimaPosicao).PessoaContato = ChatContatoDestinatario
            FormNovo(UltimaPosicao).PessoaNome = ChatNomePessoaDestinatario
            FormNovo(UltimaPosicao).DataHoraChat = DataHoraChat
            FormNovo(UltimaPosicao).Text = "Chat com " & ChatNomePessoaDestinatario
            ' The Name set here is what the search loop matches on the next call, so later
            ' messages from this contact reuse the window.
            FormNovo(UltimaPosicao).Name = "FormChat" & ChatContatoDestinatario
            FormNovo(UltimaPosicao).NumeroFormChat = UltimaPosicao

            If Mostramsg = "S" Then
                'faz pre carga da mensagem a ser eviada
                FormNovo(UltimaPosicao).MostraMsgChat(ChatNomePessoaDestinatario, ChatNomePessoaRemetente, ChatMensagem, "R")
            End If

            Try
                FormNovo(UltimaPosicao).Show()
                ' "N" marks a window opened by the user. The message box gets focus and a
                ' minimized window is restored.
                If Mostramsg = "N" Then
                    FormNovo(UltimaPosicao).RTBMensagem.Focus()
                    FormNovo(UltimaPosicao).WindowState = FormWindowState.Normal
                End If
            Catch ex As Exception
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Else
            MessageBox.Show("Número máximo de pilhas de chat estourado")
            Exit Sub
        End If
    End Sub

    Private Sub BotaoAgendaCorporativa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form1585.Default.Show()
    End Sub

    ''' <summary>
    ''' The SQL tool opens only when PermiteUsarSQL is "S" in any case. The local variable shadows
    ''' the field, so Me.StringConexao is read explicitly and passed to vaw.exe as its only
    ''' argument.
    ''' </summary>
    Private Sub BotaoSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If BelvebexConecta.Default.PermiteUsarSQL.ToUpper = "S" Then
            Dim StringConexao As String
            StringConexao = (Me.StringConexao)
            Call System.Diagnostics.Process.Start("vaw.exe", StringConexao)
        Else
            MessageBox.Show("Desculpe, este programa é utilizado apenas para atualização do banco de dados e do sistema.")
        End If

    End Sub


    ''' <summary>
    ''' Shows the user's appointments for DataAgenda in a fixed grid of 25 half-hour rows, 08:00 to
    ''' 20:00. The 08:00 row may carry the pending finance notice. The column header states how many
    ''' appointments were read for that day, or "hoje" when the day is today.
    ''' </summary>
    Sub LeAgenda()
        Classe.Sessao = BelvebexConecta.Default.Sessao
        DGCompromisso.Rows.Clear()

        ' The date is built without zero padding, so day 5 of month 3 gives "5/3/<year>". The same
        ' text fills the data column that GravaCompromisso and ExcluiCompromisso send back.
        Dim DataVar As String = DataAgenda.Day & "/" & DataAgenda.Month & "/" & DataAgenda.Year

        With BelvebexConecta.Default
            .strSQL = "select to_number(f_sist_tira_char(hora_compromisso)) hora, compromisso, to_char(data, 'dd/mm/yyyy') data " & _
                        " from sist_agenda_fone " & _
                        " where usuario = " & BelvebexConecta.Default.CodigoUsuario & _
                        " and trunc(data) = to_date('" & DataVar & "','DD/MM/YYYY')" & _
                        " order by hora"
        End With

        Dim Conexao As OracleConnection = Classe.ConexaoBanco
        Dim DBCommand As OracleCommand = Classe.ConexaoComando(BelvebexConecta.Default.strSQL)
        DBCommand.Connection = Conexao
        DBCommand.CommandType = CommandType.Text
        Dim DBReader As OracleDataReader

        ' Slot i covers the half hour starting at 08:00 plus 30 minutes times i, up to slot 24 at
        ' 20:00. Only slot 0 is initialised to "". Empty slots stay Nothing and show as blank
        ' cells.
        Dim TextoCompromisso(24) As String
        Dim dataCompromisso(24) As String
        Dim QtdeCompromisso As Decimal = 0

        TextoCompromisso(0) = ""
        Try
            Conexao.Open()
            DBReader = Classe.DBReader
            DBReader = DBCommand.ExecuteReader

            'alimenta o grid com o retorno do select
            While DBReader.Read()
                ' The numeric hour picks the slot; 945 falls in [930,1000) and lands in slot 3,
                ' row "09:30". Two appointments in one slot leave the later one by hour. Hours
                ' below 800 or from 2030 are not shown, but are still counted below.
                If DBReader.GetDecimal(0) >= Decimal.Parse("800") And DBReader.GetDecimal(0) < Decimal.Parse("830") Then
                    TextoCompromisso(0) = DBReader.GetString(1)
                    dataCompromisso(0) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("830") And DBReader.GetDecimal(0) < Decimal.Parse("900") Then
                    TextoCompromisso(1) = DBReader.GetString(1)
                    dataCompromisso(1) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("900") And DBReader.GetDecimal(0) < Decimal.Parse("930") Then
                    TextoCompromisso(2) = DBReader.GetString(1)
                    dataCompromisso(2) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("930") And DBReader.GetDecimal(0) < Decimal.Parse("1000") Then
                    TextoCompromisso(3) = DBReader.GetString(1)
                    dataCompromisso(3) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1000") And DBReader.GetDecimal(0) < Decimal.Parse("1030") Then
                    TextoCompromisso(4) = DBReader.GetString(1)
                    dataCompromisso(4) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1030") And DBReader.GetDecimal(0) < Decimal.Parse("1100") Then
                    TextoCompromisso(5) = DBReader.GetString(1)
                    dataCompromisso(5) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1100") And DBReader.GetDecimal(0) < Decimal.Parse("1130") Then
                    TextoCompromisso(6) = DBReader.GetString(1)
                    dataCompromisso(6) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1130") And DBReader.GetDecimal(0) < Decimal.Parse("1200") Then
                    TextoCompromisso(7) = DBReader.GetString(1)
                    dataCompromisso(7) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1200") And DBReader.GetDecimal(0) < Decimal.Parse("1230") Then
                    TextoCompromisso(8) = DBReader.GetString(1)
                    dataCompromisso(8) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1230") And DBReader.GetDecimal(0) < Decimal.Parse("1300") Then
                    TextoCompromisso(9) = DBReader.GetString(1)
                    dataCompromisso(9) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1300") And DBReader.GetDecimal(0) < Decimal.Parse("1330") Then
                    TextoCompromisso(10) = DBReader.GetString(1)
                    dataCompromisso(10) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1330") And DBReader.GetDecimal(0) < Decimal.Parse("1400") Then
                    TextoCompromisso(11) = DBReader.GetString(1)
                    dataCompromisso(11) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1400") And DBReader.GetDecimal(0) < Decimal.Parse("1430") Then
                    TextoCompromisso(12) = DBReader.GetString(1)
                    dataCompromisso(12) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1430") And DBReader.GetDecimal(0) < Decimal.Parse("1500") Then
                    TextoCompromisso(13) = DBReader.GetString(1)
                    dataCompromisso(13) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1500") And DBReader.GetDecimal(0) < Decimal.Parse("1530") Then
                    TextoCompromisso(14) = DBReader.GetString(1)
                    dataCompromisso(14) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1530") And DBReader.GetDecimal(0) < Decimal.Parse("1600") Then
                    TextoCompromisso(15) = DBReader.GetString(1)
                    dataCompromisso(15) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1600") And DBReader.GetDecimal(0) < Decimal.Parse("1630") Then
                    TextoCompromisso(16) = DBReader.GetString(1)
                    dataCompromisso(16) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1630") And DBReader.GetDecimal(0) < Decimal.Parse("1700") Then
                    TextoCompromisso(17) = DBReader.GetString(1)
                    dataCompromisso(17) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1700") And DBReader.GetDecimal(0) < Decimal.Parse("1730") Then
                    TextoCompromisso(18) = DBReader.GetString(1)
                    dataCompromisso(18) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1730") And DBReader.GetDecimal(0) < Decimal.Parse("1800") Then
                    TextoCompromisso(19) = DBReader.GetString(1)
                    dataCompromisso(19) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1800") And DBReader.GetDecimal(0) < Decimal.Parse("1830") Then
                    TextoCompromisso(20) = DBReader.GetString(1)
                    dataCompromisso(20) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1830") And DBReader.GetDecimal(0) < Decimal.Parse("1900") Then
                    TextoCompromisso(21) = DBReader.GetString(1)
                    dataCompromisso(21) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1900") And DBReader.GetDecimal(0) < Decimal.Parse("1930") Then
                    TextoCompromisso(22) = DBReader.GetString(1)
                    dataCompromisso(22) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("1930") And DBReader.GetDecimal(0) < Decimal.Parse("2000") Then
                    TextoCompromisso(23) = DBReader.GetString(1)
                    dataCompromisso(23) = DBReader.GetString(2)
                ElseIf DBReader.GetDecimal(0) >= Decimal.Parse("2000") And DBReader.GetDecimal(0) < Decimal.Parse("2030") Then
                    TextoCompromisso(24) = DBReader.GetString(1)
                    dataCompromisso(24) = DBReader.GetString(2)
                End If
                QtdeCompromisso = QtdeCompromisso + 1
            End While
        Catch ex As Exception
            DBCommand.Dispose()
            Conexao.Close()
            Conexao.Dispose()
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            DBCommand.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try
        DBCommand.Dispose()
        Conexao.Close()
        Conexao.Dispose()

        ' A notice longer than five characters is merged into the 08:00 slot. An empty slot gets
        ' "notice**". A slot with text gets "notice** " before that text, unless the text already
        ' starts with "**FINA". Existing text of two to five characters makes Substring throw, and
        ' the Catch skips the merge.
        Try
            If CompromissoDASOito.Length > 5 Then
                If TextoCompromisso(0).Length > 1 Then
                    If TextoCompromisso(0).Substring(0, 6) <> "**FINA" Then
                        TextoCompromisso(0) = CompromissoDASOito & "** " & TextoCompromisso(0)
                    End If
                Else
                    TextoCompromisso(0) = CompromissoDASOito & "**"
                End If
            End If
        Catch
        End Try

        ' Cleared after use, so reloading the agenda does not add the notice again.
        CompromissoDASOito = ""

        Dim row0 As String() = New String() {"08:00", TextoCompromisso(0), DataVar}
        Dim row1 As String() = New String() {"08:30", TextoCompromisso(1), DataVar}
        Dim row2 As String() = New String() {"09:00", TextoCompromisso(2), DataVar}
        Dim row3 As String() = New String() {"09:30", TextoCompromisso(3), DataVar}
        Dim row4 As String() = New String() {"10:00", TextoCompromisso(4), DataVar}
        Dim row5 As String() = New String() {"10:30", TextoCompromisso(5), DataVar}
        Dim row6 As String() = New String() {"11:00", TextoCompromisso(6), DataVar}
        Dim row7 As String() = New String() {"11:30", TextoCompromisso(7), DataVar}
        Dim row8 As String() = New String() {"12:00", TextoCompromisso(8), DataVar}
        Dim row9 As String() = New String() {"12:30", TextoCompromisso(9), DataVar}
        Dim row10 As String() = New String() {"13:00", TextoCompromisso(10), DataVar}
        Dim row11 As String() = New String() {"13:30", TextoCompromisso(11), DataVar}
        Dim row12 As String() = New String() {"14:00", TextoCompromisso(12), DataVar}
        Dim row13 As String() = New String() {"14:30", TextoCompromisso(13), DataVar}
        Dim row14 As String() = New String() {"15:00", TextoCompromisso(14), DataVar}
        Dim row15 As String() = New String() {"15:30", TextoCompromisso(15), DataVar}
        Dim row16 As String() = New String() {"16:00", TextoCompromisso(16), DataVar}
        Dim row17 As String() = New String() {"16:30", TextoCompromisso(17), DataVar}
        Dim row18 As String() = New String() {"17:00", TextoCompromisso(18), DataVar}
        Dim row19 As String() = New String() {"17:30", TextoCompromisso(19), DataVar}
        Dim row20 As String() = New String() {"18:00", TextoCompromisso(20), DataVar}
        Dim row21 As String() = New String() {"18:30", TextoCompromisso(21), DataVar}
        Dim row22 As String() = New String() {"19:00", TextoCompromisso(22), DataVar}
        Dim row23 As String() = New String() {"19:30", TextoCompromisso(23), DataVar}
        Dim row24 As String() = New String() {"20:00", TextoCompromisso(24), DataVar}

        DGCompromisso.Rows.Add(row0)
        DGCompromisso.Rows.Add(row1)
        DGCompromisso.Rows.Add(row2)
        DGCompromisso.Rows.Add(row3)
        DGCompromisso.Rows.Add(row4)
        DGCompromisso.Rows.Add(row5)
        DGCompromisso.Rows.Add(row6)
        DGCompromisso.Rows.Add(row7)
        DGCompromisso.Rows.Add(row8)
        DGCompromisso.Rows.Add(row9)
        DGCompromisso.Rows.Add(row10)
        DGCompromisso.Rows.Add(row11)
        DGCompromisso.Rows.Add(row12)
        DGCompromisso.Rows.Add(row13)
        DGCompromisso.Rows.Add(row14)
        DGCompromisso.Rows.Add(row15)
        DGCompromisso.Rows.Add(row16)
        DGCompromisso.Rows.Add(row17)
        DGCompromisso.Rows.Add(row18)
        DGCompromisso.Rows.Add(row19)
        DGCompromisso.Rows.Add(row20)
        DGCompromisso.Rows.Add(row21)
        DGCompromisso.Rows.Add(row22)
        DGCompromisso.Rows.Add(row23)
        DGCompromisso.Rows.Add(row24)

        ' The time column is locked because its text is sent as p_hora when a row is saved or
        ' deleted.
        DGCompromisso.Columns("hora").ReadOnly = True
        DGCompromisso.Columns(0).DisplayIndex = 1
        DGCompromisso.Columns(1).DisplayIndex = 2
        DGCompromisso.Columns(1).DisplayIndex = 2


        'DEFINE O TITULO DO DATAGRID
        Dim dataIn As Date = Date.Parse(Date.Now.ToShortDateString)
        Dim dataAg As Date = Date.Parse(DataAgenda.ToShortDateString)
        Dim DataString As String
        If dataIn = dataAg Then
            DataString = "hoje"
        Else
            DataString = DataVar
        End If

        ' The count is every row the query returned, including appointments outside the grid's
        ' hours and ones overwritten in a shared slot. Exactly one gets the singular wording.
        If QtdeCompromisso > 0 Then
            If QtdeCompromisso = Decimal.Parse("1") Then
                DGCompromisso.Columns("compromisso").HeaderText = "Você possui " & QtdeCompromisso.ToString & " compromisso agendado para " & DataString
            Else
                DGCompromisso.Columns("compromisso").HeaderText = "Você possui " & QtdeCompromisso.ToString & " compromissos agendados para " & DataString
            End If
        Else
            DGCompromisso.Columns("compromisso").HeaderText = "Nenhum compromisso agendado para " & DataString
        End If
    End Sub

    ''' <summary>
    ''' Saves the current grid row through p_grava_sist_agenda_fone, with the user code as both
    ''' owner and scheduler. EndEdit first commits a cell still being edited, so the typed text is
    ''' read. An empty text, a Nothing cell value or no current row sends the row to
    ''' ExcluiCompromisso instead, so clearing a cell deletes that slot's appointment.
    ''' </summary>
    Sub GravaCompromisso()
        DGCompromisso.EndEdit()
        DGCompromisso.Refresh()
        Try
            If DGCompromisso.CurrentRow.Cells("compromisso").Value.ToString.Length > 0 Then

                Dim Conexao As OracleConnection = Classe.ConexaoBanco()
                Dim DBCommand As OracleCommand = Classe.ConexaoComando("p_grava_sist_agenda_fone")
                DBCommand.Connection = Conexao
                DBCommand.CommandType = CommandType.StoredProcedure

                Try

                    DBCommand.Parameters.Add("p_usuario", OracleType.Int16).Value = BelvebexConecta.Default.CodigoUsuario
                    DBCommand.Parameters.Add("p_data", OracleType.VarChar).Value = DGCompromisso.CurrentRow.Cells("data").Value.ToString
                    DBCommand.Parameters.Add("p_hora", OracleType.VarChar).Value = DGCompromisso.CurrentRow.Cells("hora").Value.ToString
                    DBCommand.Parameters.Add("p_compromisso", OracleType.VarChar).Value = DGCompromisso.CurrentRow.Cells("compromisso").Value.ToString
                    DBCommand.Parameters.Add("p_agendado_por", OracleType.Int16).Value = BelvebexConecta.Default.CodigoUsuario

                    Conexao.Open()
                    DBCommand.ExecuteNonQuery()
                    Conexao.Close()

                Catch ex As Exception
                    Conexao.Close()
                    DBCommand.Dispose()
                    Conexao.Dispose()
                    MessageBox.Show(ex.Message.ToString)
                    Exit Sub
                Finally
                    DBCommand.Dispose()
                    Conexao.Close()
                    Conexao.Dispose()
                End Try

                DBCommand.Dispose()
                Conexao.Close()
                Conexao.Dispose()
            Else
                ExcluiCompromisso()
            End If
        Catch
            ExcluiCompromisso()
        End Try
    End Sub


    ''' <summary>
    ''' Deletes the appointment for the current row's date and time through
    ''' p_exclui_sist_agenda_fone. Any error outside the database call is swallowed by the outer
    ''' Try, such as having no current row.
    ''' </summary>
    Sub ExcluiCompromisso()
        Try
            Dim Conexao As OracleConnection = Classe.ConexaoBanco()
            Dim DBCommand As OracleCommand = Classe.ConexaoComando("p_exclui_sist_agenda_fone")
            DBCommand.Connection = Conexao
            DBCommand.CommandType = CommandType.StoredProcedure
            Try
                DBCommand.Parameters.Add("p_usuario", OracleType.Int16).Value = BelvebexConecta.Default.CodigoUsuario
                DBCommand.Parameters.Add("p_data", OracleType.VarChar).Value = DGCompromisso.CurrentRow.Cells("data").Value.ToString
                DBCommand.Parameters.Add("p_hora", OracleType.VarChar).Value = DGCompromisso.CurrentRow.Cells("hora").Value.ToString

                Conexao.Open()
                DBCommand.ExecuteNonQuery()
                Conexao.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
                Conexao.Close()
                DBCommand.Dispose()
                Conexao.Dispose()
                Exit Sub

            Finally
                DBCommand.Dispose()
                Conexao.Close()
                Conexao.Dispose()
            End Try
            DBCommand.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Leaving a row saves it, so each edit is stored as soon as the user moves to another row.
    ''' </summary>
    Private Sub DGCopromisso_RowLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        GravaCompromisso()
    End Sub

    ''' <summary>
    ''' Leaving the grid reloads the agenda from the database, replacing whatever is on screen with
    ''' the stored state.
    ''' </summary>
    Private Sub DGCompromisso_Leave(sender As Object, e As System.EventArgs)
        LeAgenda()
    End Sub

#Region "MouseHover"
    ''' <summary>
    ''' MouseHover fires only after the pointer rests on the button, so the highlighted icon appears
    ''' after a short delay. The matching MouseLeave handlers restore the normal icon.
    ''' </summary>
    Private Sub BotaoAjuda_MouseHover(sender As Object, e As System.EventArgs)
        BotaoAjuda.Image = Global.Belvebex.My.Resources.Resources.ico_ajuda_over
    End Sub

    ''' <summary>
    ''' Opens the portal address through the shell, so the default browser handles it.
    ''' </summary>
    Private Sub FiguraWWW_Click(sender As Object, e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.portal-sistema.example")
    End Sub

    Private Sub BotaoAgendaFone_MouseHover(sender As Object, e As System.EventArgs)
        BotaoAgendaFone.Image = Global.Belvebex.My.Resources.Resources.ico_livro_over
    End Sub

    Private Sub BotaoAgendaFone_MouseLeave(sender As Object, e As System.EventArgs)
        BotaoAgendaFone.Image = Global.Belvebex.My.Resources.Resources.ico_livro
    End Sub

    Private Sub BotaoBlocoNotas_MouseHover(sender As Object, e As System.EventArgs)
        BotaoBlocoNotas.Image = Global.Belvebex.My.Resources.Resources.ico_editar_over
    End Sub

    Private Sub BotaoBlocoNotas_MouseLeave(sender As Object, e As System.EventArgs)
        BotaoBlocoNotas.Image = Global.Belvebex.My.Resources.Resources.ico_editar
    End Sub

    Private Sub BotaoBuscaProgramas_MouseHover(sender As Object, e As System.EventArgs)
        BotaoBuscaProgramas.Image = Global.Belvebex.My.Resources.Resources.ico_pesquisar_over
    End Sub

    Private Sub BotaoBuscaProgramas_MouseLeave(sender As Object, e As System.EventArgs)
        BotaoBuscaProgramas.Image = Global.Belvebex.My.Resources.Resources.ico_pesquisar
    End Sub

    Private Sub BotaoAgendaCorporativa_MouseHover(sender As Object, e As System.EventArgs)
        BotaoAgendaCorporativa.Image = Global.Belvebex.My.Resources.Resources.ico_calendario_over
    End Sub

    Private Sub BotaoAgendaCorporativa_MouseLeave(sender As Object, e As System.EventArgs)
        BotaoAgendaCorporativa.Image = Global.Belvebex.My.Resources.Resources.ico_calendario
    End Sub

    Private Sub BotaoRealTalk_MouseLeave(sender As Object, e As System.EventArgs)
        BotaoRealTalk.Image = Global.Belvebex.My.Resources.Resources.ico_chat
    End Sub

    Private Sub BotaoRealTalk_MouseHover(sender As Object, e As System.EventArgs)
        BotaoRealTalk.Image = Global.Belvebex.My.Resources.Resources.ico_chat_over
    End Sub

    Private Sub BotaoSQL_MouseHover(sender As Object, e As System.EventArgs)
        BotaoSQL.Image = Global.Belvebex.My.Resources.Resources.ico_ferramentas_over
    End Sub

    Private Sub BotaoSQL_MouseLeave(sender As Object, e As System.EventArgs)
        BotaoSQL.Image = Global.Belvebex.My.Resources.Resources.ico_ferramentas
    End Sub

    Private Sub BotaoAjuda_MouseLeave(sender As Object, e As System.EventArgs)
        BotaoAjuda.Image = Global.Belvebex.My.Resources.Resources.ico_ajuda
    End Sub

    Private Sub BotaoCalculadora_MouseHover(sender As Object, e As System.EventArgs)
        BotaoCalculadora.Image = Global.Belvebex.My.Resources.Resources.ico_calculadora_over
    End Sub

    Private Sub BotaoCalculadora_MouseLeave(sender As Object, e As System.EventArgs)
        BotaoCalculadora.Image = Global.Belvebex.My.Resources.Resources.ico_calculadora
    End Sub
#End Region

#Region "Fechamentos de forms"
    ''' <summary>
    ''' Disposes and hides the main form, then clears the password box and shows the connection form
    ''' again for a new login. It then kills the update robot by its saved process id. Any failure
    ''' is ignored, such as the robot never having started or having already exited.
    ''' </summary>
    Private Sub Belvebex_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        Try
            MyBase.Dispose()
            Me.Hide()
            BelvebexConecta.Default.TxtSenha.Text = ""
            BelvebexConecta.Default.Visible = True
            BelvebexConecta.Default.Show()
        Catch
        End Try

        'fecha o processo de atualizacao
        Try
            Dim ProcessoAtualizacao As Process = Process.GetProcessById(_idProcessoRobozenthi)
            ProcessoAtualizacao.Kill()
        Catch
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' The value is expected as "EEEFFF": "001002" sets company 1 and branch 2, and then the logo
    ''' is reloaded. A shorter or non-numeric value throws and is ignored, keeping the previous
    ''' codes.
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
    ''' Stores the chosen conveniada as text; with no selection the exception is ignored and the old
    ''' value stays.
    ''' </summary>
    Private Sub CbConveniada_SelectedValueChanged(sender As Object, e As EventArgs)
        Try
            BelvebexConecta.Default.CodigoConveniada = CbConveniada.SelectedValue.ToString
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Opens the HTML manual under the install folder through a file URI in the default browser;
    ''' failures are ignored.
    ''' </summary>
    Private Sub BotaoAjuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            System.Diagnostics.Process.Start("file:///" & Classe.PathBelvebex & "Manual/Index.html")
        Catch
        End Try
    End Sub

    Private Sub FinanceiroPessoalToolStripMenuItem_Click(sender As Object, e As EventArgs)
        FormControleFinanceiro.Default.Show()
    End Sub

    ''' <summary>
    ''' Entering, leaving or clicking the panel lowers any raised module button back to the resting
    ''' state.
    ''' </summary>
    Private Sub PainelPrincipal_MouseEnter(sender As Object, e As EventArgs)
        AjustaAlturaModulo()
    End Sub

    Private Sub PainelPrincipal_MouseLeave(sender As Object, e As EventArgs)
        AjustaAlturaModulo()
    End Sub

    Private Sub PainelPrincipal_Click(sender As Object, e As EventArgs)
        AjustaAlturaModulo()
    End Sub

    Private Sub meuEstiloToolStripMenuItem_Click(sender As Object, e As EventArgs)
        FormEstilo.Default.Show()
    End Sub

    Private Sub FiguraWWW_Click_1(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start("http://www.portal-sistema.example")
    End Sub

    Private Sub CbConveniada_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub
End Class
