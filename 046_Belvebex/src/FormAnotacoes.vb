' A notes editor in which each logged-in user sees their own entries from sist_bloco_notas,
' filtered by title prefix, in a grid built by the shared ClasseBelvebex helper; the form also
' takes its menu and toolbar from that helper. Selecting a row loads that note into the edit panel
' through a parameterized query. The New, Alter, Save and Delete actions set ControleRegistro,
' which SalvarCadastro passes to a stored procedure. Before a row change or a close, TestaEdicao
' offers to save when an edit is pending. After a save or delete the grid is rebuilt and its
' selection handler rewired.
Imports System.Data.OracleClient

Partial Public Class FormAnotacoes

    Private meuDataGridView As New DataGridView
    Private incluiNovaLinhaButton As New Button
    Private deletaLinhaButton As New Button
    Private pesquisaNoGrid As New TextBox
    Private pesquisa As New Button
    Public Classe As New ClasseBelvebex.ClasseBelvebex

    'Variável que controla os registros da tabela de contatos
    'ControleRegistro = 0 sem registro
    'ControleRegistro = 1 novo registro
    'ControleRegistro = 2 altera registro 
    Public ControleRegistro As Decimal

    ''' <summary>
    ''' Holds the first instance created, whether through New or Default, and is cleared when that
    ''' form closes so that Default builds a fresh one; instances created later with New never
    ''' replace it.
    ''' </summary>
    Private Shared defaultInstance As FormAnotacoes

    Public Sub New()
        InitializeComponent()
        ' Only the instance that fills defaultInstance subscribes to FormClosed, so closing any
        ' other instance leaves the field untouched.
        If defaultInstance Is Nothing Then
            defaultInstance = Me
            AddHandler FormClosed, AddressOf defaultInstance_FormClosed
        End If
    End Sub

    ''' <summary>
    ''' Lazy single instance: returns the live form, or creates one whose constructor stores itself
    ''' in defaultInstance.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormAnotacoes
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormAnotacoes()
            End If
            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

    Private Sub FormAnotacoes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '0 nenhuma operação ocorrendo
        'ControleRegistro = 0 sem registro
        'ControleRegistro = 1 novo registro
        'ControleRegistro = 2 altera registro 
        ControleRegistro = 0

        ' The search label, box and button are created at run time and placed on PainelPesquisa
        ' later by MostraGradeConsulta, so they must exist before IniciarCampos sets their text.
        LblProcura = New Label
        TxtProcura = New TextBox
        BtProcura = New Button

        AddHandler BtProcura.Click, AddressOf btProcura_Click
        TxtProcura.Location = New System.Drawing.Point(133, 2)
        TxtProcura.Size = New System.Drawing.Size(278, 20)
        ' Typing in upper case matches the upper(titulo) comparison in the filter clause.
        TxtProcura.CharacterCasing = CharacterCasing.Upper

        BtProcura.Location = New System.Drawing.Point(415, 2)
        BtProcura.Size = New System.Drawing.Size(110, 25)

        LblProcura.Location = New System.Drawing.Point(32, 3)
        LblProcura.Size = New System.Drawing.Size(100, 13)

        ' IniciarCampos must run first because it sets the table, columns, filter and order on
        ' Classe that Classe.MinhaGrade uses when MostraGradeConsulta asks it for the grid.
        IniciarCampos()
        MostraMenu()
        MostraGradeConsulta()


        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New Drawing.Font("Tahoma", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Sienna
        Me.BackColor = System.Drawing.Color.White


        Me.ClientSize = New System.Drawing.Size(800, 545)
        Me.Size = New System.Drawing.Size(800, 545)
        Me.ControlBox = True

        ' MostraMenu replaced MenuStrip1 and ToolStrip1 with Classe's instances, so those
        ' instances are the ones added to the form here.
        Me.Controls.Add(ToolStrip1)
        Me.Controls.Add(MenuStrip1)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

        ' The edit panel stays locked until New, Alter or a row selection enables it through
        ' limpaCampos or AlterarCadastro.
        PainelCadastro.Enabled = False
    End Sub


    Private Sub IniciarCampos()
        ' The session is copied from the connection singleton before Classe does any database
        ' work.
        Classe.Sessao = BelvebexConecta.Default.Sessao

        Me.Text = "Bloco de Notas"
        TxtProcura.Text = ""
        Classe.NomeTabela = "sist_bloco_notas"
        Classe.ColunasTabelas(0) = "codigo"
        Classe.ColunasTabelas(1) = "Titulo"

        ' TxtProcura was just cleared, so the first filter has an empty prefix: like ('%') matches
        ' every title of the current user.
        Classe.FiltrarRegistro = " where usuario = " + BelvebexConecta.Default.CodigoUsuario + " and upper(titulo) like ('" + TxtProcura.Text.ToUpper + "%')"
        Classe.OrdenarRegistro = " order by titulo"
        BtProcura.Text = "&Procurar"
        LblProcura.Text = "Filtrar Título"
    End Sub

    ''' <summary>
    ''' The one-time grid setup at load; MontaGrade is the path that rebuilds the grid later.
    ''' </summary>
    Sub MostraGradeConsulta()
        Classe.MinhaGrade()
        meuDataGridView = Classe.meuDataGridView

        AddHandler meuDataGridView.SelectionChanged, AddressOf meudataGridView_SelectionChanged

        ' Adiciona o botao pesquisar ao painel
        PainelPesquisa.Controls.Add(LblProcura)
        PainelPesquisa.Controls.Add(TxtProcura)
        PainelPesquisa.Controls.Add(BtProcura)

        PainelGrade.Controls.Add(meuDataGridView)

    End Sub

    Sub MostraMenu()
        'Declarando o MenuStrip1

        MenuStrip1 = Classe.MenuBelvebex

        'Declarando a tool strip
        ToolStrip1 = Classe.TooStripBelvebex

        ' Every menu and toolbar item is Classe's own object, so the handlers are attached here;
        ' the menu and toolbar versions of each action call the same routine, and the two help
        ' items get no handler.
        BotaoNovo = Classe.BotaoNovo
        AddHandler BotaoNovo.Click, AddressOf BotaoNovo_Click

        BotaoExcluir = Classe.BotaoExcluir
        AddHandler BotaoExcluir.Click, AddressOf Botaodbtn_Click

        BotaoSair = Classe.BotaoSair
        AddHandler BotaoSair.Click, AddressOf xbtn_Click

        BotaoAjuda = Classe.BotaoAjuda

        MenuSair = Classe.MenuSair
        AddHandler MenuSair.Click, AddressOf MenuSair_Click

        MenuAjuda = Classe.MenuAjuda

        MenuExcluirRegistro = Classe.MenuExcluirRegistro
        AddHandler MenuExcluirRegistro.Click, AddressOf MenuExcluirRegistro_Click

        MenuNovoRegistro = Classe.MenuNovoRegistro
        AddHandler MenuNovoRegistro.Click, AddressOf MenuNovoRegistro_Click

        MenuSalvar = Classe.MenuSalvar
        AddHandler MenuSalvar.Click, AddressOf MenuSalvar_Click

        MenuAlterar = Classe.MenuAlterar
        AddHandler MenuAlterar.Click, AddressOf MenuAlterar_Click

        BotaoSalvar = Classe.BotaoSalvar
        AddHandler BotaoSalvar.Click, AddressOf BotaoSalvar_Click

        BotaoAlterar = Classe.BotaoAlterar
        AddHandler BotaoAlterar.Click, AddressOf BotaoAlterar_Click

    End Sub

    ''' <summary>
    ''' limpaCampos empties and unlocks the panel, and state 1 makes SalvarCadastro insert instead
    ''' of update.
    ''' </summary>
    Private Sub MenuNovoRegistro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        limpaCampos()
        'ControleRegistro = 1 novo registro
        ControleRegistro = 1
        TxtTitulo.Focus()
    End Sub

    Private Sub BotaoNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        limpaCampos()
        'ControleRegistro = 1 novo registro
        ControleRegistro = 1
        TxtTitulo.Focus()
    End Sub

    ''' <summary>
    ''' Pending edits are offered for saving before the form closes.
    ''' </summary>
    Private Sub xbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TestaEdicao()
        Me.Close()

    End Sub

    Private Sub BotaoAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AlterarCadastro()
    End Sub


    Private Sub MenuAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AlterarCadastro()
    End Sub

    Private Sub MenuSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SalvarCadastro()
    End Sub

    Private Sub BotaoSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SalvarCadastro()
    End Sub

    Private Sub MenuExcluirRegistro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExcluirCadastro()
    End Sub

    Private Sub Botaodbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExcluirCadastro()
    End Sub

    Private Sub MenuSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TestaEdicao()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The prompt appears only in state 1 or 2. The panel is always locked and the state reset to 0
    ''' afterwards, even when the user answers No or the save fails.
    ''' </summary>
    Private Sub TestaEdicao()
        If ControleRegistro <> 0 Then
            Dim resultado As DialogResult = MessageBox.Show("Deseja Salvar o cadastro editado", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If resultado = Windows.Forms.DialogResult.Yes Then
                SalvarCadastro()
            End If

        End If
        PainelCadastro.Enabled = False
        ControleRegistro = 0
    End Sub


    ''' <summary>
    ''' Order matters: the pending edit is offered for saving first, limpaCampos then clears and
    ''' unlocks the panel, and LeCadastro fills the fields and locks the panel again when its read
    ''' succeeds.
    ''' </summary>
    Private Sub meudataGridView_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        TestaEdicao()
        limpaCampos()
        Try
            LeCadastro(meuDataGridView.CurrentRow.Cells.Item("codigo").Value.ToString)
        Catch ex As Exception
            ' Try não faz nada para evitar erro ao carregar o dataGrid que ao criar não possui informação
        End Try
    End Sub

    Private Sub btProcura_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Quotes in the search text are doubled so an apostrophe stays inside the literal: D'AGUA
        ' becomes like ('D''AGUA%').
        Classe.FiltrarRegistro = " where usuario = " + BelvebexConecta.Default.CodigoUsuario + " and upper(TITULO) like ('" + TxtProcura.Text.ToUpper.Replace("'", "''") + "%')"
        MontaGrade()
    End Sub

    ''' <summary>
    ''' The handler is detached before the old grid's columns are cleared, so the clear cannot run
    ''' TestaEdicao and LeCadastro; it is attached again to whatever grid Classe returns.
    ''' </summary>
    Private Sub MontaGrade()
        RemoveHandler meuDataGridView.SelectionChanged, AddressOf meudataGridView_SelectionChanged
        meuDataGridView.Columns.Clear()
        Classe.MinhaGrade()
        meuDataGridView = Classe.meuDataGridView
        AddHandler meuDataGridView.SelectionChanged, AddressOf meudataGridView_SelectionChanged
        PainelGrade.Controls.Add(meuDataGridView)
    End Sub

    ''' <summary>
    ''' The state is set to 0 because a freshly loaded note has no edits. The query is limited to
    ''' the current user, and the CLOB goes through to_char with LF replaced by CRLF so the
    ''' multiline TextBox shows line breaks: a, LF, b becomes a, CR, LF, b.
    ''' </summary>
    Private Sub LeCadastro(ByVal CodigoConsultar As String)
        ControleRegistro = 0
        Dim strSQL As String
        strSQL = "select codigo, titulo, data_cadastro, replace(to_char(BLOCO_NOTA),chr(10),chr(13)||chr(10))  from sist_bloco_notas " &
                 " where codigo = :codigo and usuario = :usuario"


        Dim oraConexao As OracleClient.OracleConnection = Classe.ConexaoBanco
        Dim oraComando As OracleClient.OracleCommand = Classe.ConexaoComando(strSQL)

        oraComando.Connection = oraConexao
        oraComando.CommandType = CommandType.Text
        oraComando.Parameters.AddWithValue("codigo", CodigoConsultar)
        oraComando.Parameters.AddWithValue("usuario", BelvebexConecta.Default.CodigoUsuario)

        Try
            oraConexao.Open()

            Dim oraReader As OracleClient.OracleDataReader = Classe.DBReader
            oraReader = oraComando.ExecuteReader

            ' Each column is read in its own Try, so a null or unreadable value leaves only that
            ' box empty while the others are still filled.
            While oraReader.Read
                Try
                    Me.TxtCodigo.Text = oraReader.GetDecimal(0).ToString
                Catch
                End Try
                Try
                    Me.TxtTitulo.Text = oraReader.GetString(1)
                Catch
                End Try
                Try
                    Me.txtDataCadastro.Text = oraReader.GetDateTime(2).ToString
                Catch
                End Try
                Try
                    Me.TxtBlocoNotas.Text = oraReader.GetString(3)
                Catch
                End Try
            End While

        Catch ex As Exception
            oraComando.Dispose()
            oraConexao.Close()
            oraConexao.Dispose()
            ' On an error the full exception text is shown and the method exits early, so the
            ' panel stays unlocked from limpaCampos.
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            oraComando.Dispose()
            oraConexao.Close()
            oraConexao.Dispose()
        End Try
        oraComando.Dispose()
        oraConexao.Close()
        oraConexao.Dispose()

        PainelCadastro.Enabled = False
    End Sub

    ''' <summary>
    ''' The panel is unlocked for typing, but the code and date boxes stay read-only because their
    ''' values come from the database.
    ''' </summary>
    Sub limpaCampos()
        TxtTitulo.Clear()
        TxtBlocoNotas.Clear()
        TxtCodigo.Clear()
        txtDataCadastro.Clear()

        PainelCadastro.Enabled = True
        TxtCodigo.Enabled = False
        txtDataCadastro.Enabled = False
    End Sub

    ''' <summary>
    ''' Sends the ControleRegistro state (1 new, 2 edit) and every field to
    ''' P_GRAVA_SIST_BLOCO_NOTAS; the code the procedure returns is written back to TxtCodigo.
    ''' </summary>
    Sub SalvarCadastro()
        Dim oraConexao As OracleClient.OracleConnection = Classe.ConexaoBanco
        'DECLARACAO DO COMANDO PARA COMUNICACAO COM O BANCO DE DADOS
        Dim oraComando As OracleClient.OracleCommand = Classe.ConexaoComando("P_GRAVA_SIST_BLOCO_NOTAS")

        oraComando.Connection = oraConexao
        oraComando.CommandType = CommandType.StoredProcedure

        ' A new note has no code yet; "0" is sent because Convert.ToDecimal of an empty string
        ' throws.
        If TxtCodigo.Text = "" Then TxtCodigo.Text = "0"
        Dim varcodigo As Decimal = Convert.ToDecimal(TxtCodigo.Text)

        Try
            oraComando.Parameters.Add("p_controle", OracleClient.OracleType.Int16).Value = ControleRegistro
            oraComando.Parameters.Add("p_codigo_in", OracleClient.OracleType.Number).Value = varcodigo
            oraComando.Parameters.Add("p_titulo", OracleClient.OracleType.VarChar).Value = TxtTitulo.Text
            ' The date travels as the box's text, which is empty for a new note because
            ' limpaCampos cleared it.
            oraComando.Parameters.Add("p_data_cadastro", OracleClient.OracleType.VarChar).Value = txtDataCadastro.Text
            oraComando.Parameters.Add("p_Bloco_notas", OracleClient.OracleType.Clob).Value = TxtBlocoNotas.Text
            oraComando.Parameters.Add("p_usuario", OracleClient.OracleType.Int16).Value = BelvebexConecta.Default.CodigoUsuario
            oraComando.Parameters.Add("p_codigo_out", OracleClient.OracleType.Number, 7).Direction = Data.ParameterDirection.Output

            oraConexao.Open()
            oraComando.ExecuteNonQuery()
            ' If the procedure leaves p_codigo_out null, TxtCodigo keeps its earlier value, which
            ' is "0" for a new note.
            If Not IsDBNull(oraComando.Parameters("p_codigo_out").Value) Then
                TxtCodigo.Text = oraComando.Parameters("p_codigo_out").Value.ToString
            End If
            oraConexao.Close()
        Catch ex As Exception
            ' The state and panel are left unchanged on an error, so the user's edits stay in
            ' place and Save can be tried again.
            MessageBox.Show(ex.Message.ToString)
            oraComando.Dispose()
            oraConexao.Close()
            Exit Sub
        End Try

        ' Resetting to 0 means the next row change will not prompt again, and the grid is rebuilt
        ' so a new or renamed title appears.
        ControleRegistro = 0
        PainelCadastro.Enabled = False
        MessageBox.Show("Cadastro salvo com sucesso")
        MontaGrade()

    End Sub

    ''' <summary>
    ''' A new note, or none loaded, leaves TxtCodigo empty: "0" is sent then, which deletes
    ''' nothing. The grid is rebuilt even when the user declines the deletion.
    ''' </summary>
    Sub ExcluirCadastro()
        ExcluirCadastro("P_EXCLUI_SIST_BLOCO_NOTAS", Decimal.Parse(If(TxtCodigo.Text = "", "0", TxtCodigo.Text)))
        MontaGrade()
        ControleRegistro = 0
        PainelCadastro.Enabled = False
    End Sub

    ''' <summary>
    ''' Unlike New, this keeps the loaded values, so a later Save sends state 2 together with the
    ''' existing code.
    ''' </summary>
    Sub AlterarCadastro()
        'ControleRegistro = 0 sem registro
        'ControleRegistro = 1 novo registro
        'ControleRegistro = 2 altera registro 
        ControleRegistro = 2
        PainelCadastro.Enabled = True
        TxtCodigo.Enabled = False
        txtDataCadastro.Enabled = False
        TxtTitulo.Focus()
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No; the procedure runs only when the user answers Yes, with the
    ''' code and the current user as its two parameters.
    ''' </summary>
    Sub ExcluirCadastro(ByVal ProcedimentoBanco As String, ByVal CodigoExcluir As Decimal)
        Dim resultado As DialogResult = MessageBox.Show("Confirma a exclusão deste cadastro", "Excluir Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If resultado = Windows.Forms.DialogResult.Yes Then

            Dim oraConexao As OracleClient.OracleConnection = Classe.ConexaoBanco
            'DECLARACAO DO COMANDO PARA COMUNICACAO COM O BANCO DE DADOS
            Dim oraComando As OracleClient.OracleCommand = Classe.ConexaoComando(ProcedimentoBanco)

            oraComando.Connection = oraConexao
            oraComando.CommandType = CommandType.StoredProcedure
            Try
                ' Adicao dos PARAMETROS PARA ENVIO AO BANCO DE DADOS
                oraComando.Parameters.Add("p_codigo_in", OracleClient.OracleType.Int16).Value = CodigoExcluir
                oraComando.Parameters.Add("p_usuario", OracleClient.OracleType.Int16).Value = BelvebexConecta.Default.CodigoUsuario
                oraConexao.Open()
                oraComando.ExecuteNonQuery()
                oraConexao.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
                oraConexao.Close()
                Exit Sub
            End Try
        End If
    End Sub

End Class
