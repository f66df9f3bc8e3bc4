' Maintains appointment records: a grid lists rows of the v_sist_agenda_compromisso view, filtered
' by user and date range, and selecting a row loads that appointment into the edit panel. The
' shared Classe object supplies the grid, panels, toolbar, menu and database helpers, and this
' form wires their click and selection events to its own procedures. ControleRegistro carries the
' edit state across handlers, so selecting another row or exiting first offers to save a pending
' edit. Saving and deleting go through stored procedures keyed by user, date and hour, and a
' delete then rebuilds the grid with the last stored filter.
Option Compare Binary
Option Explicit On
Option Strict Off

Imports ClasseBelvebex.ClasseBelvebex
Imports System.Data.OracleClient

Partial Public Class Form1585
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the instance returned by Default. It is set by the first constructor call and cleared
    ''' when that instance closes.
    ''' </summary>
    Private Shared defaultInstance As Form1585
    ''' <summary>
    ''' Edit state: 0 means nothing is pending, NovoRegistro sets 1 and AlterarCadastro sets 2. It
    ''' goes back to 0 after a successful save, a refusal to save, a completed delete or a row load.
    ''' </summary>
    Public ControleRegistro As Decimal

    ''' <summary>
    ''' Helper that owns the grid, search panel, toolbar and menu added to this form, plus the
    ''' session, filter text and connection and command factories used below.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Private Delegate Sub ___Sair_click()

    Sub New()
        InitializeComponent()
        ' The first instance constructed becomes the shared default and clears it again on close.
        If defaultInstance Is Nothing Then
            defaultInstance = Me
            AddHandler Me.FormClosed, AddressOf defaultInstance_FormClosed
        End If
    End Sub

    ''' <summary>
    ''' Creates the form on first access and returns the same instance until that instance closes.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As Form1585
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New Form1585
            End If
            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        ' Lets the next Default call build a fresh form instead of returning the closed one.
        defaultInstance = Nothing
    End Sub

    ''' <summary>
    ''' Executa as funções essenciais ao formulário
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Setup runs first, so the grid and panels exist before the window is maximized and
        ' redrawn.
        __Inicializa()
        Me.WindowState = Windows.Forms.FormWindowState.Maximized
        Me.Update()
    End Sub

    ''' <summary>
    ''' Aciona o procedimento padrão de fechamento do formulário, liberando a memória PC.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        ' Disposes the helper's grid panel and grid explicitly, then the form itself.
        Classe.PainelGrade.Dispose()
        Classe.meuDataGridView.Dispose()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Order matters here. AlimentaVariaveis must fill the table name, column list and combo
    ''' sources before IniciarCampos receives them, and the Data column must exist in the grid
    ''' before its format is set.
    ''' </summary>
    Private Sub __Inicializa()

        'inicia a função da classe
        Classe.Sessao = BelvebexConecta.Default.Sessao
        ControleRegistro = 0

        Classe.MostraPaineis()
        Classe.MostraCBProcura(True)
        AlimentaVariaveis()

        ' The helper's controls become children of this form, so they are shown and laid out with
        ' it.
        Me.Controls.Add(Classe.PainelGrade)
        Me.Controls.Add(Classe.PainelPesquisa)

        'Adiciona a barra de ferramentas
        Me.Controls.Add(Classe.ToolStrip1)
        Me.Controls.Add(Classe.MenuStrip1)
        Me.AutoScaleDimensions = New SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font

        '// determina o tipo da fonte
        Me.Font = New Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        '// determina a cor da fonte
        Me.ForeColor = System.Drawing.Color.Sienna
        '// determina a cor de fundo do formulário
        Me.BackColor = System.Drawing.Color.White
        '//Fixa o tamanho do formulário
        Me.ClientSize = New Size(680, 460)
        Me.ControlBox = True
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

        ' The edit panel starts locked, and only NovoRegistro and AlterarCadastro unlock it.
        Me.PainelCadastro.Enabled = False

        'adiciona as funções dos botões
        AddHandler Classe.BotaoNovo.Click, AddressOf __NovoRegistro_Click
        AddHandler Classe.MenuNovoRegistro.Click, AddressOf __NovoRegistro_Click
        AddHandler Classe.meuDataGridView.SelectionChanged, AddressOf meudataGridView_SelectionChanged
        AddHandler Classe.BtProcura.Click, AddressOf btProcura_Click
        AddHandler Classe.BotaoSair.Click, AddressOf __Sair_Click
        AddHandler Classe.MenuSair.Click, AddressOf __Sair_Click
        AddHandler Classe.BotaoAlterar.Click, AddressOf __AlterarRegistro_Click
        AddHandler Classe.MenuAlterar.Click, AddressOf __AlterarRegistro_Click
        AddHandler Classe.MenuSalvar.Click, AddressOf __SalvarRegistro_Click
        AddHandler Classe.BotaoSalvar.Click, AddressOf __SalvarRegistro_Click
        AddHandler Classe.MenuExcluirRegistro.Click, AddressOf __ExcluirRegistro_Click
        AddHandler Classe.BotaoExcluir.Click, AddressOf __ExcluirRegistro_Click

        ' Preselects the logged-in user in the search combo. The filter below reads this value, so
        ' this line must follow AlimentaVariaveis, which fills the combo.
        Classe.CbProcura.SelectedValue = CDec(BelvebexConecta.Default.CodigoUsuario)

        ' The filter is built by concatenation. The user code goes in as a bare number, and both
        ' date boxes are parsed as DD/MM/YYYY, with single quotes doubled inside the literals. For
        ' user code 7 the clause begins "where usuario = 7 and trunc(data) between".
        Classe.FiltrarRegistro = _
                    " where usuario = " + _
                    Classe.CbProcura.SelectedValue.ToString() + _
                    " and trunc(data) between to_date('" + Classe.TxtDataInicial.Text.Replace("'", "''") + "','DD/MM/YYYY')" + _
                    " and to_date('" + Classe.TxtDataFinal.Text.Replace("'", "''") + "','dd/mm/yyyy')"

        Classe.IniciarCampos(Classe.Sessao, Classe.FiltrarRegistro, Classe.NomeTabela, Classe.ColunasTabelas, Classe.OrdenarRegistro)

        Dim campo As New DataGridViewCellStyle
        ' The short date format shows the Data column without its time part.
        campo.Format = "d"
        Classe.meuDataGridView.Columns("Data").DefaultCellStyle = campo
        ' Called directly, with no sender, so the panel shows the current row as soon as the grid
        ' is filled.
        meudataGridView_SelectionChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Guards leaving an edit. When the state is nonzero it asks whether to save, with No as the
    ''' default button. If the user says Yes and the save fails, the method returns with the state
    ''' and panel unchanged; otherwise the edit is dropped, the panel is locked and the state
    ''' returns to 0.
    ''' </summary>
    Private Sub __TestaEdicao()
        ''Verificar se está editando o cadastro antes de envia-lo busca no banco
        Dim Resposta As DialogResult
        If ControleRegistro <> CDec(0) Then
            Resposta = MessageBox.Show("Deseja Salvar o cadastro editado", "Salvar Cadastro", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If Resposta = DialogResult.Yes Then
                SalvarCadastro()
                ' SalvarCadastro resets the state only on success, so a nonzero value here means
                ' the save failed and the edit is kept.
                If ControleRegistro <> CDec(0) Then Exit Sub
            End If
        End If
        PainelCadastro.Enabled = False
        ControleRegistro = CDec(0)
    End Sub

    Private Sub __NovoRegistro_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        NovoRegistro()
    End Sub

    Private Sub __Sair_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        ' Offers to save any pending edit; the form closes afterwards even if that save failed.
        __TestaEdicao()
        Me.Close()
    End Sub

    Private Sub __AlterarRegistro_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        AlterarCadastro()
    End Sub

    Private Sub __SalvarRegistro_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        SalvarCadastro()
    End Sub

    Private Sub __ExcluirRegistro_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        ExcluirCadastro()
    End Sub

    ''' <summary>
    ''' Limpa todos os campos do cadastro
    ''' </summary>
    ''' <remarks></remarks>
    Sub LimpaCampos()
        ' Only direct children of PainelCadastro are visited. Text and masked boxes are blanked,
        ' and finding any combo box clears both CBHora and CbUsuario.
        Dim CONTROLE As Control
        For Each CONTROLE In Me.PainelCadastro.Controls
            If TypeOf CONTROLE Is TextBox OrElse _
            TypeOf CONTROLE Is MaskedTextBox Then
                CONTROLE.Text = ""
            ElseIf TypeOf CONTROLE Is ComboBox Then
                CBHora.SelectedItem = Nothing
                CbUsuario.SelectedItem = Nothing
            End If
        Next
    End Sub

    ''' <summary>
    ''' Prepara o formulário para editar um novo registro 
    ''' </summary>
    ''' <remarks></remarks>
    Sub NovoRegistro()

        ' Clearing runs first so that it does not wipe the user preselected below.
        LimpaCampos()
        'Indicamos para o Formulario que está sendo editado um novo registro
        ControleRegistro = CDec(1)
        'habilita o painel de edição de cadastro
        PainelCadastro.Enabled = True
        'Coloca o foco no primeiro campo 
        CbUsuario.SelectedValue = CDec(BelvebexConecta.Default.CodigoUsuario)
        CbUsuario.Focus()
    End Sub

    ''' <summary>
    ''' Prepara o formulário para alterar um cadastro
    ''' </summary>
    ''' <remarks></remarks>
    Sub AlterarCadastro()
        ' Keeps the loaded values and only changes the state and the panel lock. The save call is
        ' the same for new and altered records, since the state is not passed to it.
        ControleRegistro = CDec(2)
        'habilita o painel de edição de cadastro
        PainelCadastro.Enabled = True
        'Coloca o foco no primeiro campo 
        CbUsuario.Focus()
    End Sub

    ''' <summary>
    ''' Runs on every selection change. A pending edit is offered for saving first, and if it is
    ''' kept because the save failed, the new row is not loaded.
    ''' </summary>
    Private Sub meudataGridView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        __TestaEdicao()
        If ControleRegistro <> CDec(0) Then Exit Sub
        LimpaCampos()
        ' The current row's Usuario, Data and Hora_Compromisso cells identify the appointment. Any
        ' failure, such as no current row or an empty cell, is swallowed and leaves the panel
        ' cleared.
        Try
            LeCadastro(Classe.meuDataGridView.CurrentRow.Cells.Item("Usuario").Value.ToString(), _
                       Convert.ToDateTime(Classe.meuDataGridView.CurrentRow.Cells.Item("Data").Value), _
                       Classe.meuDataGridView.CurrentRow.Cells.Item("Hora_Compromisso").Value.ToString())
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' One query feeds both the edit combo and the search combo. It lists active users that have an
    ''' access profile, shows the login when the name is null, and orders by the displayed name.
    ''' </summary>
    Private Sub AlimentaVariaveis()
        Dim aSql As String = "select codigo, decode(nome_usuario,null,login,nome_usuario) nome_usuario " + _
                             " from sist_usuario " + _
                             " where perfil_acesso is not null and ativo = 'S' order by 2"

        Belvebex.Default.PreencherCbo(CbUsuario, "codigo", "nome_usuario", aSql)
        Belvebex.Default.PreencherCbo(Classe.CbProcura, "codigo", "nome_usuario", aSql)
        Classe.Sessao = BelvebexConecta.Default.Sessao
        ' The table name, the seven column names and the order clause are stored here for
        ' IniciarCampos, which __Inicializa calls afterwards.
        Classe.NomeTabela = "v_sist_agenda_compromisso"
        Classe.ColunasTabelas(0) = "nome_usuario"
        Classe.ColunasTabelas(1) = "data"
        Classe.ColunasTabelas(2) = "hora_compromisso"
        Classe.ColunasTabelas(3) = "compromisso"
        Classe.ColunasTabelas(4) = "nome_agendado_por"
        Classe.ColunasTabelas(5) = "data_cadastro"
        Classe.ColunasTabelas(6) = "usuario"
        Classe.OrdenarRegistro = " order by nome_usuario, data, hora_compromisso asc"
    End Sub

    ''' <summary>
    ''' Reconsulta tabela conforme parametros informados pelo usuário
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btProcura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Rebuilds the startup filter from the current combo and date boxes and stores it, so a
        ' later delete refreshes the grid with this same filter.
        Classe.FiltrarRegistro = _
                   " where usuario = " + _
                   Classe.CbProcura.SelectedValue.ToString() + _
                   " and trunc(data) between to_date('" + Classe.TxtDataInicial.Text.Replace("'", "''") + "','DD/MM/YYYY')" + _
                   " and to_date('" + Classe.TxtDataFinal.Text.Replace("'", "''") + "','dd/mm/yyyy')"

        Classe.MontaGrade(Classe.FiltrarRegistro)
    End Sub

    ''' <summary>
    ''' Efetua leitura das informações de cadastro 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LeCadastro(ByVal CodigoConsultar As String, ByVal data As Date, ByVal hora As String)
        ' Resets the state and clears the panel before querying, so fields missing from the result
        ' stay blank.
        ControleRegistro = CDec(0)
        LimpaCampos()
        ' Bind variables carry the user code, the hour and the date as text parsed with
        ' dd/mm/yyyy. The date text comes from ToShortDateString, so the match depends on the
        ' current culture producing day/month/year order.
        Dim sSQL As String = "select usuario, nome_usuario, to_char(data, 'DD/MM/YYYY') data, compromisso, " + _
                             " nome_agendado_por, data_cadastro, hora_compromisso " + _
                             " from v_sist_agenda_compromisso " + _
                             " where usuario = :usuario" + _
                             " and data = to_date(:data,'dd/mm/yyyy')" + _
                             " and hora_compromisso = :hora"
        Dim connection As OracleConnection = Classe.ConexaoBanco()
        Dim command As OracleCommand = Classe.ConexaoComando(sSQL)
        Dim reader As OracleDataReader
        command.Connection = connection
        command.CommandType = CommandType.Text
        command.Parameters.AddWithValue("usuario", CodigoConsultar)
        command.Parameters.AddWithValue("data", data.ToShortDateString)
        command.Parameters.AddWithValue("hora", hora)
        Try
            connection.Open()
            reader = Classe.DBReader()
            reader = command.ExecuteReader()
            ' Each field gets its own Try, so a null or mistyped column skips only that field.
            ' Indexes follow the select list; for example, 4 is nome_agendado_por and 6 is
            ' hora_compromisso.
            Do While reader.Read
                Try : TxtAgendadoPor.Text = reader.GetString(4) : Catch : End Try
                Try : TxtCompromisso.Text = reader.GetString(3) : Catch : End Try
                Try : txtdata.Value = Convert.ToDateTime(reader.GetString(2)) : Catch : End Try
                Try : CBHora.SelectedItem = (reader.GetString(6)) : Catch : End Try
                Try : TxtDataCadastro.Text = reader.GetDateTime(5).ToString : Catch : End Try
                Try : CbUsuario.SelectedValue = reader.GetDecimal(0) : Catch : End Try
            Loop
        Catch ex As Exception
            command.Dispose()
            connection.Close()
            connection.Dispose()
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        Finally
            command.Dispose()
            connection.Close()
            connection.Dispose()
        End Try
        command.Dispose()
        connection.Close()
        connection.Dispose()

        ' A loaded record stays read-only until the user chooses new or alter.
        Me.PainelCadastro.Enabled = False
    End Sub

    ''' <summary>
    ''' Salva as informações contidas no cadastro 
    ''' </summary>
    ''' <remarks></remarks>
    Sub SalvarCadastro()

        ' Calls P_GRAVA_SIST_AGENDA_FONE with the panel's user, date, hour and text, and the
        ' logged-in user as the scheduler.
        Dim connection As OracleClient.OracleConnection = Classe.ConexaoBanco()
        Dim command As OracleClient.OracleCommand = Classe.ConexaoComando("P_GRAVA_SIST_AGENDA_FONE")
        command.Connection = connection
        command.CommandType = CommandType.StoredProcedure
        Try
            command.Parameters.Add("p_usuario", OracleType.Int16).Value = CbUsuario.SelectedValue
            ' Day and month are joined without zero padding, so single-digit values produce a
            ' single digit in the text.
            command.Parameters.Add("p_data", OracleType.VarChar).Value = txtdata.Value.Day & "/" & txtdata.Value.Month & "/" & txtdata.Value.Year
            command.Parameters.Add("p_hora", OracleType.VarChar).Value = CBHora.SelectedItem
            command.Parameters.Add("p_compromisso", OracleType.VarChar).Value = TxtCompromisso.Text
            command.Parameters.Add("p_agendado_por", OracleType.Int16).Value = BelvebexConecta.Default.CodigoUsuario
            connection.Open()
            command.ExecuteNonQuery()
            connection.Close()
        Catch f As Exception
            ' On failure the message is shown and the state stays nonzero, which __TestaEdicao
            ' reads as a failed save.
            MessageBox.Show(f.Message.ToString)
            connection.Close()
            Exit Sub
        End Try
        ' Reached only after the procedure ran without error.
        ControleRegistro = CDec(0)
        Me.PainelCadastro.Enabled = False
        MessageBox.Show("Cadastro salvo com sucesso")
    End Sub

    ''' <summary>
    ''' Exclui o item selecionado em cadastro 
    ''' </summary>
    ''' <remarks></remarks>
    Sub ExcluirCadastro()
        ' Asks for confirmation with No as the default button, then deletes the appointment
        ' identified by the panel's user, date and hour through p_exclui_sist_agenda_fone and
        ' rebuilds the grid with the last stored filter.
        Dim Resposta As DialogResult
        Resposta = MessageBox.Show("Confirma a exclusão deste cadastro", "Excluir Cadastro", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Resposta = DialogResult.Yes Then
            Try
                Dim connection As OracleClient.OracleConnection = Classe.ConexaoBanco()
                Dim command As OracleClient.OracleCommand = Classe.ConexaoComando("p_exclui_sist_agenda_fone")
                command.Connection = connection
                command.CommandType = CommandType.StoredProcedure
                Try
                    command.Parameters.Add("p_usuario", OracleType.Int16).Value = CbUsuario.SelectedValue
                    command.Parameters.Add("p_data", OracleType.VarChar).Value = txtdata.Value.Day & "/" & txtdata.Value.Month & "/" & txtdata.Value.Year
                    command.Parameters.Add("p_hora", OracleType.VarChar).Value = CBHora.SelectedItem
                    connection.Open()
                    command.ExecuteNonQuery()
                    connection.Close()
                Catch f As Exception
                    ' A database error shows the message and returns before the grid refresh and
                    ' the state reset.
                    MessageBox.Show(f.Message.ToString)
                    connection.Close()
                    Exit Sub
                End Try
            Catch
            End Try

            Classe.MontaGrade(Classe.FiltrarRegistro)
        End If

        ' Runs whether or not the user confirmed, so declining also discards any pending edit and
        ' locks the panel.
        ControleRegistro = CDec(0)
        Me.PainelCadastro.Enabled = False
    End Sub

    Private Sub Form1585_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

    End Sub

End Class
