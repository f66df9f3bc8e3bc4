Imports System.Data.OracleClient.OracleConnection
Imports System.Data.OracleClient.OracleClientFactory
Imports System.Data.OracleClient

''' <summary>
''' Edits the chat contact record of the logged-in user. It reads the row keyed by the user's e-mail
''' into the fields, lets the user unlock and change them, and writes them back through a stored
''' procedure.
''' </summary>
Public Class FormContatoChat

    ''' <summary>
    ''' Helper instance that supplies the connection, command, reader, menus and toolbar buttons.
    ''' Its strsql field carries SQL between methods: IniciarCampos leaves the SELECT there, and
    ''' LeCadastro builds its command from it.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex

#Region "Propriedades da Classe"

    Friend MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend MenuNovoRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend MenuExcluirRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend MenuSair As System.Windows.Forms.ToolStripMenuItem
    Friend MenuAjuda As System.Windows.Forms.ToolStripMenuItem
    Friend MenuSalvar As System.Windows.Forms.ToolStripMenuItem
    Public MenuAlterar As System.Windows.Forms.ToolStripMenuItem
    Friend ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend BotaoNovo As System.Windows.Forms.ToolStripButton
    Friend BotaoExcluir As System.Windows.Forms.ToolStripButton
    Friend BotaoSair As System.Windows.Forms.ToolStripButton
    Friend BotaoAjuda As System.Windows.Forms.ToolStripButton
    Friend BotaoSalvar As System.Windows.Forms.ToolStripButton
    Public BotaoAlterar As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Edit-state flag. It is 0 when no edit is pending and 2 after AlterarCadastro. TestaEdicao
    ''' prompts only when it is nonzero, and SalvarCadastro sends it to the procedure as p_controle.
    ''' </summary>
    Public ControleRegistro As System.Decimal
 
#End Region

#Region "Construtor da Classe"

    ''' <summary>
    ''' Holds the first form constructed; it is cleared when that form closes so Default builds a
    ''' fresh one.
    ''' </summary>
    Private Shared defaultInstance As FormContatoChat

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        If defaultInstance Is Nothing Then
            ' Only the first instance registers. Forms created later with New are not tracked, and
            ' their closing does not touch this field.
            defaultInstance = Me
            AddHandler Me.FormClosed, AddressOf defaultInstance_FormClosed
        End If

    End Sub

    ''' <summary>
    ''' Returns the registered form, creating one when none exists or the previous one has closed.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormContatoChat
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormContatoChat()
            End If

            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed( _
        ByVal sender As Object, ByVal e As FormClosedEventArgs)
        ' Clearing here keeps Default from handing back a form that has already closed.
        defaultInstance = Nothing
    End Sub

#End Region

#Region "Tratamento dos campos de cadastro - personalizar"

#Region "Procedimentos Basicos - N√£o alterar"

    Private Sub FormContatoChat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The chat record is keyed by the user's e-mail, so without one there is nothing to read
        ' or save.
        If BelvebexConecta.Default.EmailContato.Length = 0 Then
            MessageBox.Show("Para ter acesso as funcionalidades do chat você precisa ter o seu e-mail informado no cadastro de usuários")
            ' Closed once Load has returned: a form closed inside Load cannot finish showing.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            ' Leaving here skips the combo, menu and record queries for a form that is about to
            ' close.
            Exit Sub
        End If

        ControleRegistro = 0

        '___________________________________
        'Preencher os ComboBox de privacidade e SSL

        Classe.Sessao = BelvebexConecta.Default.Sessao
        Classe.strsql = "select to_char(codigo) codigo, descricao from sist_chat_privacidade order by descricao"
        Belvebex.Default.PreencherCbo(CBPrivacidade, "codigo", "descricao", Classe.strsql)

        ' Two fixed rows are built from dual and ordered by the description column, so the list
        ' shows 'Não' before 'Sim'. The codes 'S' and 'N' are the values stored in SSL_EMAIL.
        Classe.strsql = "select 'S' codigo, 'Sim' descricao from dual union all " & _
            " select 'N' codigo, 'Não' descricao from dual order by 2"
        Belvebex.Default.PreencherCbo(cbUtilizaSSL, "codigo", "descricao", Classe.strsql)

        '____________________________
        'Chamadas de sub rotinas local

        MostraMenu()
        ' IniciarCampos must run before LeCadastro because it leaves the parameterised SELECT in
        ' Classe.strsql, which LeCadastro turns into its command.
        IniciarCampos()
        LeCadastro()


        'Definindo as propriedades graficas do Form
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = Color.Sienna
        Me.BackColor = Color.White
        Me.ClientSize = New System.Drawing.Size(590, 460)
        Me.ControlBox = True
        ' The tool strip and menu strip come from MostraMenu, which ran above; they appear only
        ' once they are added to the form's controls here.
        Me.Controls.Add(ToolStrip1)
        Me.Controls.Add(MenuStrip1)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.StartPosition = FormStartPosition.CenterScreen
        ' Applies the layout once, after all the form properties above have been set.
        Me.ResumeLayout(False)
        Me.PerformLayout()
        '******************************


    End Sub
    Private Sub IniciarCampos()

        '____________________
        'Titulo do Formulário 
        Me.Text = "Cadastro de Informações para Chat"

        ' LeCadastro binds :CONTATO to the session e-mail and reads the result by column position.
        ' Reordering this column list would shift every field it fills.
        Classe.strsql = "SELECT CONTATO, APELIDO, LOCAL_DESTINO, STATUS," & _
        "PRIVACIDADE, FUNCAO, " & _
        " DATA_CADASTRO, usuario_email, senha_email, usuario_proxy, senha_proxy," & _
        " ip_proxy, porta_proxy, " & _
        " SMTP_EMAIL, SSL_EMAIL, porta_smtp " & _
        " FROM SIST_CHAT_CONTATOS WHERE CONTATO = :CONTATO"
    End Sub

    ''' <summary>
    ''' Takes the menu and toolbar from Classe and wires only exit, save and alter. The new and
    ''' delete items are disabled, since the form edits just the one record keyed by the user's
    ''' e-mail.
    ''' </summary>
    Public Sub MostraMenu()

        'adicionando o menu
        MenuStrip1 = Classe.MenuBelvebex()
        ToolStrip1 = Classe.TooStripBelvebex()

        'Botao padrão da barra de ferramenta
        BotaoNovo = Classe.BotaoNovo
        BotaoExcluir = Classe.BotaoExcluir
        BotaoSair = Classe.BotaoSair
        AddHandler BotaoSair.Click, AddressOf xbtn_Click
        BotaoAjuda = Classe.BotaoAjuda


        'Botão padrão do Menu 
        MenuSair = Classe.MenuSair
        AddHandler MenuSair.Click, AddressOf MenuSair_Click
        MenuAjuda = Classe.MenuAjuda
        MenuExcluirRegistro = Classe.MenuExcluirRegistro
        MenuNovoRegistro = Classe.MenuNovoRegistro
        MenuSalvar = Classe.MenuSalvar
        AddHandler MenuSalvar.Click, AddressOf MenuSalvar_Click
        MenuAlterar = Classe.MenuAlterar
        AddHandler MenuAlterar.Click, AddressOf MenuAlterar_Click

        BotaoSalvar = Classe.BotaoSalvar
        AddHandler BotaoSalvar.Click, AddressOf BotaoSalvar_Click
        BotaoAlterar = Classe.BotaoAlterar
        AddHandler BotaoAlterar.Click, AddressOf BotaoAlterar_Click


        BotaoNovo.Enabled = False
        BotaoExcluir.Enabled = False
        MenuNovoRegistro.Enabled = False
        MenuExcluirRegistro.Enabled = False

    End Sub

#End Region

#Region "Procedimentos Basicos - N√£o alterar"

    ''' <summary>
    ''' Exit path. TestaEdicao may save a pending edit before the form closes.
    ''' </summary>
    Private Sub xbtn_Click(ByVal sender As Object, ByVal e As EventArgs)
        TestaEdicao()
        Me.Close()
    End Sub

    Private Sub BotaoAlterar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        AlterarCadastro()
    End Sub
    Private Sub MenuAlterar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        AlterarCadastro()
    End Sub

    Private Sub MenuSalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SalvarCadastro()
    End Sub
    Private Sub BotaoSalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SalvarCadastro()
    End Sub

    Private Sub MenuSair_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        TestaEdicao()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks only when an edit is pending, with No as the default button. Whether the user answers
    ''' No or the save fails, the panel is then locked and the flag cleared, so the prompt never
    ''' repeats.
    ''' </summary>
    Private Sub TestaEdicao()

        If ControleRegistro <> 0 Then
            Dim OpEscolhida As DialogResult = MessageBox.Show("Deseja Salvar o cadastro editado", _
                                                              "Salvar Cadastro",  _
                                                              MessageBoxButtons.YesNo, _
                                                              MessageBoxIcon.Question, _
                                                              MessageBoxDefaultButton.Button2)
            If OpEscolhida = Windows.Forms.DialogResult.Yes Then
                SalvarCadastro()
            End If
        End If
        PainelCadastro.Enabled = False
        ControleRegistro = 0
    End Sub
    ''' <summary>
    ''' Reads the user's row into the controls. Each column is copied inside its own Try, so a null
    ''' or a type mismatch leaves that control unchanged and the remaining columns are still read.
    ''' If no row exists, defaults are filled in afterwards.
    ''' </summary>
    Private Sub LeCadastro()

        ControleRegistro = 0
        'pegando a conexão setada no banco 
        Dim Conn As OracleConnection = Classe.ConexaoBanco()
        Dim Comm As OracleCommand = Classe.ConexaoComando(Classe.strsql)

        ' informando a Conexao
        Comm.Connection = Conn

        'informado que e um comando de texto
        Comm.CommandType = CommandType.Text
        ' Binds the :CONTATO placeholder of the SELECT to the session e-mail.
        Comm.Parameters.Add("CONTATO", OracleType.VarChar).Value = BelvebexConecta.Default.EmailContato

        Try
            Conn.Open()
            'pegando a resposta
            Dim dr_Retorno As OracleDataReader = Classe.DBReader()

            ' The reader obtained from DBReader is replaced by the one that ExecuteReader returns
            ' for this command.
            dr_Retorno = Comm.ExecuteReader

            ' ** preenchendo os dados pelo nome da coluna ou pela posição (indice)***

            Classe.strsql = "SELECT CONTATO, APELIDO, LOCAL_DESTINO, STATUS," & _
            "PRIVACIDADE, FUNCAO, " & _
            " DATA_CADASTRO, usuario_email, senha_email, usuario_proxy, senha_proxy," & _
            " ip_proxy, porta_proxy, " & _
            " SMTP_EMAIL, SSL_EMAIL, porta_smtp " & _
            " FROM SIST_CHAT_CONTATOS WHERE CONTATO = :CONTATO"

            ' If more than one row came back, the controls would keep the values of the last row
            ' read. Columns 2 and 3, LOCAL_DESTINO and STATUS, are not shown in any control.
            While dr_Retorno.Read

                'PASSO 1: 
                ' identificar qual é o tipo da coluna => txt (getString); number(getint, getdecimal); data(getdatetime)

                'PASSO 2:
                ' pegar o nome da coluna ou o indice 

                'PASSO 3 
                ' jogar o valor  
                Try : TxtEmail.Text = dr_Retorno.GetString(0) : Catch : End Try
                Try : TxtApelido.Text = dr_Retorno.GetString(1) : Catch : End Try
                ' PRIVACIDADE is read as a Decimal and set as the combo's selected value. If the
                ' read throws, the catch leaves the combo as it was.
                Try : CBPrivacidade.SelectedValue = dr_Retorno.GetDecimal(4) : Catch : End Try
                Try : TxtFuncao.Text = dr_Retorno.GetString(5) : Catch : End Try
                ' The date is shown with DateTime.ToString, so its format follows the current
                ' culture.
                Try : TxtDataCadastro.Text = dr_Retorno.GetDateTime(6).ToString() : Catch : End Try
                Try : TxtUsuarioEmail.Text = dr_Retorno.GetString(7) : Catch : End Try
                Try : TxtSenhaEmail.Text = dr_Retorno.GetString(8) : Catch : End Try
                Try : TxtUsuarioProxy.Text = dr_Retorno.GetString(9) : Catch : End Try
                Try : TxtSenhaProxy.Text = dr_Retorno.GetString(10) : Catch : End Try
                Try : TxtIPProxy.Text = dr_Retorno.GetString(11) : Catch : End Try
                Try : TxtPortaProxy.Text = dr_Retorno.GetString(12) : Catch : End Try
                Try : TxtSMTP.Text = dr_Retorno.GetString(13) : Catch : End Try
                ' SSL_EMAIL is selected by its text code, which matches the 'S'/'N' values loaded
                ' into this combo.
                Try : cbUtilizaSSL.SelectedValue = dr_Retorno.GetString(14) : Catch : End Try
                Try : TxtPortaSMTP.Text = dr_Retorno.GetString(15) : Catch : End Try

            End While
        Catch ex As Exception
            ' On a reader or connection error, the resources are released and the full exception
            ' text is shown. The Finally block below also runs after this.
            Comm.Dispose()
            Conn.Close()
            Conn.Dispose()
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            ' fechando a conexão
            Comm.Dispose()
            Conn.Close()
            Conn.Dispose()
        End Try

        Comm.Dispose()
        Conn.Close()
        Conn.Dispose()

        ' An empty e-mail after reading means no row matched. For example, a new user gets the
        ' session e-mail, the current time as the registration date and privacy code 0; nothing is
        ' stored until the user saves.
        If TxtEmail.Text.Length = 0 Then
            TxtEmail.Text = BelvebexConecta.Default.EmailContato
            TxtDataCadastro.Text = System.DateTime.Now.ToString
            CBPrivacidade.SelectedValue = 0
        End If

    End Sub

    ''' <summary>
    ''' Calls the stored procedure with 16 parameters. Status is always 0, and local_destino comes
    ''' from the session's CodigoContatoChat rather than from the form. On failure, the flag and the
    ''' enabled panel are left as they were, so the user can correct the fields and save again.
    ''' </summary>
    Public Sub SalvarCadastro()

        Dim Conn As OracleConnection = Classe.ConexaoBanco()
        Dim Comm As OracleCommand = Classe.ConexaoComando("P_GRAVA_SIST_CHAT_CONTATOS")

        ' informando a Conexao
        Comm.Connection = Conn

        'informado que e uma procedure
        Comm.CommandType = CommandType.StoredProcedure

        Try
            'Definindo os parametros da procedure
            Comm.Parameters.Add("p_controle", OracleType.Int16).Value = ControleRegistro
            Comm.Parameters.Add("p_email", OracleType.VarChar).Value = TxtEmail.Text
            Comm.Parameters.Add("p_apelido", OracleType.VarChar).Value = TxtApelido.Text
            Comm.Parameters.Add("p_status", OracleType.Int16).Value = 0
            Comm.Parameters.Add("p_privacidade", OracleType.Int16).Value = CBPrivacidade.SelectedValue
            Comm.Parameters.Add("p_funcao", OracleType.VarChar).Value = TxtFuncao.Text
            Comm.Parameters.Add("p_local_destino", OracleType.Int16).Value = BelvebexConecta.Default.CodigoContatoChat
            Comm.Parameters.Add("p_usuario_email", OracleType.VarChar).Value = TxtUsuarioEmail.Text
            Comm.Parameters.Add("p_senha_email", OracleType.VarChar).Value = TxtSenhaEmail.Text
            Comm.Parameters.Add("p_usuario_proxy", OracleType.VarChar).Value = TxtUsuarioProxy.Text
            Comm.Parameters.Add("p_senha_proxy", OracleType.VarChar).Value = TxtSenhaProxy.Text
            Comm.Parameters.Add("p_ip_proxy", OracleType.VarChar).Value = TxtIPProxy.Text
            Comm.Parameters.Add("p_porta_proxy", OracleType.VarChar).Value = TxtPortaProxy.Text
            Comm.Parameters.Add("p_smtp_email", OracleType.VarChar).Value = TxtSMTP.Text

            ' If no SSL option is selected, SelectedValue is Nothing and ToString throws. The
            ' Catch below reports it, and nothing is sent.
            Comm.Parameters.Add("p_ssl_email", OracleType.VarChar).Value = cbUtilizaSSL.SelectedValue.ToString
            Comm.Parameters.Add("p_porta_smtp", OracleType.VarChar).Value = TxtPortaSMTP.Text


            'Executando a procedure
            Conn.Open()
            Comm.ExecuteNonQuery()
            Conn.Close()

        Catch erro As Exception
            '------------------
            'erro ao tentar salvar
            '--------------------
            MessageBox.Show(erro.Message.ToString)
            Conn.Close()
            Exit Sub
        End Try

        ' After a successful save, clearing the flag stops TestaEdicao from prompting again on
        ' exit.
        ControleRegistro = 0


        
        ' ** liberando os paineis para cadastros
        PainelCadastro.Enabled = False

        MessageBox.Show("Cadastro salvo com sucesso")

    End Sub

    ''' <summary>
    ''' Marks an edit as pending and unlocks the panel. The e-mail stays locked because it is the
    ''' key LeCadastro uses to find the record.
    ''' </summary>
    Public Sub AlterarCadastro()
        ControleRegistro = 2
        PainelCadastro.Enabled = True
        'desabilitado o e-mail para evitar que seja editado
        TxtEmail.Enabled = False
        TxtApelido.Focus()

    End Sub
#End Region

    ''' <summary>
    ''' Disposes the form while it is closing.
    ''' </summary>
    Private Sub FormContatoChat_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        Me.Dispose()
    End Sub
#End Region

End Class
