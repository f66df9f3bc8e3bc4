' Keeps holiday calendar records from sist_feriado_calendario on a form that hosts a shared grid,
' search panel and toolbar from ClasseBelvebex beside a local entry panel. Selecting a grid row
' reads that record into the panel through a parameterized query. The New and Alter actions unlock
' the panel and set ControleRegistro, which Save passes to a stored procedure and then resets. Any
' row change or exit first runs __TestaEdicao, so pending edits are offered for saving before the
' panel is refilled or the form closes. Search and delete rebuild the grid from
' Classe.FiltrarRegistro, which holds the active filter.
Imports C1.Win.C1TrueDBGrid
Imports System.Data.OracleClient
Imports System.Drawing.Color

Public Class Form1791
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    ''' <summary>
    ''' Edit mode shared by the handlers: 0 while the panel only shows a record, 1 after New, 2
    ''' after Alter. It is sent as p_controle on save, and a nonzero value is what makes
    ''' __TestaEdicao ask whether to save.
    ''' </summary>
    Public ControleRegistro As Decimal

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        __Inicializa()
    End Sub

    Private Sub __Inicializa()
        Classe.Sessao = BelvebexConecta.Default.Sessao
        ControleRegistro = 0
        Classe.MostraPaineis()
        Classe.MostraProcura()
        AlimentaVariaveis()
        ' The panels and strips built by Classe become children of this form here, after
        ' AlimentaVariaveis has configured the grid they contain.
        Me.Controls.Add(Classe.PainelGrade)
        Me.Controls.Add(Classe.PainelPesquisa)
        Me.Controls.Add(Classe.ToolStrip1)
        Me.Controls.Add(Classe.MenuStrip1)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Sienna
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(680, 460)
        Me.ControlBox = True
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()
        ' The panel starts locked, and only NovoRegistro and AlterarCadastro unlock it.
        PainelCadastro.Enabled = False

        'Botao Novo Registro acao
        AddHandler Classe.BotaoNovo.Click, AddressOf __NovoRegistro_Click
        AddHandler Classe.MenuNovoRegistro.Click, AddressOf __NovoRegistro_Click

        'DataGrid mudar linha
        AddHandler Classe.meuDataGridView.SelectionChanged, AddressOf meudataGridView_SelectionChanged

        'Botao Procura Registro acao
        AddHandler Classe.BtProcura.Click, AddressOf btProcura_Click

        'Sair da tela
        AddHandler Classe.BotaoSair.Click, AddressOf __Sair_Click
        AddHandler Classe.MenuSair.Click, AddressOf __Sair_Click

        'Botao Alterar Registro acao
        AddHandler Classe.BotaoAlterar.Click, AddressOf __AlterarRegistro_Click
        AddHandler Classe.MenuAlterar.Click, AddressOf __AlterarRegistro_Click

        'Botao Salvar Registro acao
        AddHandler Classe.MenuSalvar.Click, AddressOf __SalvarRegistro_Click
        AddHandler Classe.BotaoSalvar.Click, AddressOf __SalvarRegistro_Click

        ' Botao Excluir Registro acao
        AddHandler Classe.MenuExcluirRegistro.Click, AddressOf __ExcluirRegistro_Click
        AddHandler Classe.BotaoExcluir.Click, AddressOf __ExcluirRegistro_Click

        ' Aciona Le registro da tabela
        meudataGridView_SelectionChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Runs before anything that would replace the panel contents, such as a row change or exit.
    ''' Only in mode 1 or 2 does it ask whether to save, with No as the default button. In every
    ''' case it then locks the panel and returns to mode 0, so a declined or failed save drops the
    ''' edit.
    ''' </summary>
    Private Sub __TestaEdicao()
        If Not ControleRegistro = 0 Then
            Dim Mensagem As DialogResult

            Mensagem = MessageBox.Show("Deseja Salvar o cadastro editado", _
                                       "Salvar Cadastro", _
                                       MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question, _
                                       MessageBoxDefaultButton.Button2)
            If Mensagem = DialogResult.Yes Then
                SalvarCadastro()
            End If
        End If
        Me.PainelCadastro.Enabled = False
        ControleRegistro = 0
    End Sub

    Private Sub __NovoRegistro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        NovoRegistro()
    End Sub


    Private Sub __Sair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        __TestaEdicao()
        Me.Close()
    End Sub

    Private Sub __AlterarRegistro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AlterarCadastro()
    End Sub

    Private Sub __SalvarRegistro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SalvarCadastro()
    End Sub

    Private Sub __ExcluirRegistro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call ExcluirCadastro()
    End Sub

    ''' <summary>
    ''' Clears every TextBox and MaskedTextBox sitting directly in PainelCadastro. When the loop
    ''' meets any ComboBox it resets both CbCidade and CBTipo rather than that control, so those two
    ''' are cleared only if some ComboBox sits directly in the panel.
    ''' </summary>
    Public Sub LimpaCampos()
        Dim ctl As Control
        For Each ctl In Me.PainelCadastro.Controls
            If TypeOf ctl Is TextBox Or TypeOf ctl Is MaskedTextBox Then
                ctl.Text = ""
            ElseIf TypeOf ctl Is ComboBox Then
                CbCidade.SelectedItem = Nothing
                CBTipo.SelectedItem = Nothing
            End If
        Next ctl
    End Sub

    ''' <summary>
    ''' Starts an insert: the fields are emptied, so TxtCodigo is blank, and SalvarCadastro turns
    ''' that into a null p_codigo_in.
    ''' </summary>
    Public Sub NovoRegistro()
        Call LimpaCampos()
        Me.ControleRegistro = 1
        Me.PainelCadastro.Enabled = True
        TxtData.Focus()
    End Sub

    ''' <summary>
    ''' Starts an update of the record already loaded, keeping its fields and TxtCodigo so the save
    ''' carries that code.
    ''' </summary>
    Public Sub AlterarCadastro()
        Me.ControleRegistro = 2
        Me.PainelCadastro.Enabled = True
        Me.TxtTitulo.Focus()
    End Sub

    ''' <summary>
    ''' Runs on every grid selection change and once at the end of __Inicializa to show the first
    ''' row. Pending edits are offered for saving first. An empty grid or a missing current row
    ''' makes the lookup throw, which is swallowed and leaves the panel blank.
    ''' </summary>
    Private Sub meudataGridView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        __TestaEdicao()
        Call LimpaCampos()
        Try
            LeCadastro(Classe.meuDataGridView.CurrentRow.Cells("codigo").Value.ToString)
        Catch
            'Não faz nada
        End Try
    End Sub

    ''' <summary>
    ''' Fills the city combo, then gives Classe the table, three grid columns, filter and date order
    ''' that IniciarCampos uses to build the grid. The initial pattern '%' puts no prefix
    ''' restriction on the description.
    ''' </summary>
    Private Sub AlimentaVariaveis()

        Dim SQL As String
        'Preenche cbcidade 
        SQL = "select codigo, descricao from v_sist_cidade_estado  " & _
        " order by descricao"
        Belvebex.Default.PreencherCbo(CbCidade, "codigo", "descricao", SQL)

        'Preenche Grade 
        Classe.FiltrarRegistro = " where f_sist_translate(upper(descricao)) like f_sist_translate('%')"

        Classe.Sessao = BelvebexConecta.Default.Sessao
        Classe.NomeTabela = "sist_feriado_calendario"

        Classe.ColunasTabelas(0) = "descricao"
        Classe.ColunasTabelas(1) = "data"
        Classe.ColunasTabelas(2) = "codigo"

        Classe.OrdenarRegistro = " order by data asc"

        Classe.IniciarCampos(Classe.Sessao, Classe.FiltrarRegistro, _
                             Classe.NomeTabela, Classe.ColunasTabelas, _
                             Classe.OrdenarRegistro)

    End Sub

    Private Sub btProcura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Prefix search on the description: the typed text is uppercased and its single quotes
        ' doubled before it is spliced into the SQL literal. Typing o'ba gives like
        ' f_sist_translate('O''BA%'). Both sides go through f_sist_translate, so they are compared
        ' after the same transformation.
        Classe.FiltrarRegistro = " where f_sist_translate(upper(descricao)) like f_sist_translate('" + _
        Classe.TxtProcura.Text.ToUpper.Replace("'", "''") + "%')"
        Classe.MontaGrade(Classe.FiltrarRegistro)
    End Sub

    Private Sub LeCadastro(ByVal CodigoConsultar As String)
        ' Mode 0 comes first so that filling the fields is not treated as an edit.
        ControleRegistro = 0
        LimpaCampos()
        Dim SQL As String
        SQL = "select codigo, descricao, data, tipo_feriado, cidade " & _
        " from sist_feriado_calendario " & _
        " where codigo = :codigo"

        Dim Conexao As OracleClient.OracleConnection = Classe.ConexaoBanco
        Dim Comando As OracleClient.OracleCommand = Classe.ConexaoComando(SQL)
        Comando.Connection = Conexao
        Comando.CommandType = CommandType.Text
        ' The code is bound to :codigo instead of being concatenated, and it arrives as text from
        ' the grid cell.
        Comando.Parameters.AddWithValue("codigo", CodigoConsultar)

        Try
            Conexao.Open()
            Dim LeitorCadastro As OracleClient.OracleDataReader = Classe.DBReader
            LeitorCadastro = Comando.ExecuteReader
            ' If several rows match the code, the last one read wins. Each column is read in its
            ' own Try, so a null or unexpected value leaves only that field blank while the others
            ' still fill.
            Do While LeitorCadastro.Read
                Try
                    TxtCodigo.Text = LeitorCadastro.GetDecimal(0).ToString
                Catch

                End Try

                Try
                    TxtTitulo.Text = LeitorCadastro.GetString(1)
                Catch

                End Try

                Try
                    TxtData.Text = LeitorCadastro.GetDateTime(2).ToString
                Catch

                End Try

                Try
                    ' Only the first letter of tipo_feriado decides the combo item: a value
                    ' starting with U selects Unico and any other letter selects Anual. An empty
                    ' value throws in Substring and leaves the combo as cleared.
                    Dim t As String = LeitorCadastro.GetString(3).Substring(0, 1)
                    If t = "U" Then
                        CBTipo.SelectedItem = "Unico"
                    Else
                        CBTipo.SelectedItem = "Anual"
                    End If

                Catch

                End Try

                Try
                    ' Selecting by value matches the city code against the codigo column the combo
                    ' was filled with in AlimentaVariaveis.
                    CbCidade.SelectedValue = LeitorCadastro.GetDecimal(4)
                Catch

                End Try

            Loop
        Catch ex As Exception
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
        ' A record that has just been shown stays read-only until Alter or New is used.
        PainelCadastro.Enabled = False
    End Sub

    'Rotina que faz a gravação do cadastro tanto insert como update
    Public Sub SalvarCadastro()

        'Salva dados na tabela
        Dim Conexao As OracleClient.OracleConnection = Classe.ConexaoBanco
        Dim Comando As OracleClient.OracleCommand = Classe.ConexaoComando("P_GRAVA_SIST_FERIADO_CALEND")
        Comando.Connection = Conexao
        Comando.CommandType = CommandType.StoredProcedure

        Try
            Comando.Parameters.Add("p_controle", OracleType.Int16).Value = ControleRegistro
            ' A blank code, as after NovoRegistro, is sent as DBNull. Otherwise the text is passed
            ' on for the Int16 parameter.
            Comando.Parameters.Add("p_codigo_in", OracleType.Int16).Value = IIf(TxtCodigo.Text.Trim = "", DBNull.Value, TxtCodigo.Text)
            Comando.Parameters.Add("p_descricao", OracleType.VarChar).Value = TxtTitulo.Text
            Comando.Parameters.Add("p_data", OracleType.VarChar).Value = TxtData.Text
            Comando.Parameters.Add("p_tipo", OracleType.VarChar).Value = CBTipo.SelectedItem
            Comando.Parameters.Add("p_cidade", OracleType.Int16).Value = CbCidade.SelectedValue
            Comando.Parameters.Add("p_codigo_out", OracleType.Int16, 7).Direction = ParameterDirection.Output
            Conexao.Open()
            Comando.ExecuteNonQuery()
            Conexao.Close()
        Catch ex As Exception
            ' On failure the method shows the message and leaves before resetting, so the panel
            ' stays enabled and the mode is kept for a retry. When the save was reached from
            ' __TestaEdicao, the mode is reset there anyway.
            MessageBox.Show(ex.Message.ToString())
            Conexao.Close()
            Exit Sub
        End Try
        ControleRegistro = 0
        Me.PainelCadastro.Enabled = False
        MessageBox.Show("Cadastro salvo com sucesso")
    End Sub

    Public Sub ExcluirCadastro()

        ' Nothing happens when no record is loaded. Otherwise the parsed code goes to Classe's
        ' delete helper together with the procedure name.
        If TxtCodigo.Text.Trim = "" Then Exit Sub
        Classe.ExcluirCadastro("P_EXCLUI_SIST_FERIADO_CALEND", _
                               Decimal.Parse(TxtCodigo.Text))

        ' The grid is rebuilt with the active filter, so the user's current search survives the
        ' delete.
        Classe.MontaGrade(Classe.FiltrarRegistro)
        ControleRegistro = 0
        Me.PainelCadastro.Enabled = False
    End Sub


    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        ' The grid panel and grid come from Classe, so they are disposed here along with the form.
        Classe.PainelGrade.Dispose()
        Classe.meuDataGridView.Dispose()
        Me.Dispose()
    End Sub

    Private Sub Form1791_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

    End Sub
End Class
