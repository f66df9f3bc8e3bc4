' Keeps quality complaint protocols for closed production lots. The user picks a lot and presses
' Consultar. That loads the lot's header data, the raw materials it consumed, its latest protocol
' and the sales invoices that shipped it; the user can then open a new protocol, enter recalled
' quantities per invoice, save and finalize. Every grid and bound text box reads from the one
' DataSet ds, and the text boxes edit the current enge_reclamacao row through cm. Load must run
' first because it creates the grids, adapters and bindings the handlers use, and Consultar must
' run before a protocol can be opened because it sets _produtoSelecionado. Saving always goes
' through Gravar, which updates the header row and then calls a stored procedure once per invoice
' row.
Imports System.Math
Imports System.Data.OleDb
Imports System.Data.OracleClient
Imports C1.Win.C1TrueDBGrid

Public Class Form0276
    ''' <summary>
    ''' Both grids are built at run time by Classe.CriaGrade and added to panels. Only the sales
    ''' grid is ever made editable.
    ''' </summary>
    Dim c1TDBGridMP, c1TDBGridVendas As C1TrueDBGrid
    ''' <summary>
    ''' Consultar and MontaProdutosVendidos replace adapterMP and adapterVendas with parameterized
    ''' adapters; adapterReclamacao is kept from Load and is the only adapter whose Update writes
    ''' data back.
    ''' </summary>
    Dim adapterMP, adapterVendas, adapterCabecalhoConsulta, adapterReclamacao As OracleDataAdapter
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Dim SControle As New SControle.SControle
    Dim ComboBelvebex, ComboNaoConformidade As New ComboBelvebex.ComboBelvebex
    Dim SEngenharia As New SEngenharia.SEngenharia
    ''' <summary>
    ''' Passed as the style argument to every combo and grid builder in this form.
    ''' </summary>
    Public MeuEstilo As Decimal = 1
    ''' <summary>
    ''' Shared by all grids and bindings. VerificaGravacao checks pending changes across all of its
    ''' tables at once.
    ''' </summary>
    Dim ds As New DataSet
    Dim tituloPrograma As String = ""
    Public Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection
    ''' <summary>
    ''' _filialEstoque is the branch whose esto_lote rows supply the current stock in the consult
    ''' header.
    ''' </summary>
    Dim _empresa, _filial, _filialEstoque As Integer
    ''' <summary>
    ''' -1 means the lot has no protocol, 0 an open protocol and 1 a closed one; it follows the
    ''' situacao column shown in TxtCodigoSituacao.
    ''' </summary>
    Dim _situacao As Integer = -1
    Dim cm As CurrencyManager
    ''' <summary>
    ''' Product code of the lot from the last consult. AbrirProtocolo refuses to run while it is
    ''' empty, and MontaProdutosVendidos binds it as :p1.
    ''' </summary>
    Dim _produtoSelecionado As String = ""


    ''' <summary>
    ''' Asks whether to save pending edits before a handler clears or adds rows. Consultar and
    ''' AbrirProtocolo call it first so that reloading the tables does not drop unsaved edits
    ''' without a prompt.
    ''' </summary>
    Private Sub VerificaGravacao()

        Dim _resultado As Windows.Forms.DialogResult = Windows.Forms.DialogResult.No
        Dim _Changes As DataSet = Nothing
        Dim aviso As String = "Deseja gravar o cadastro? "
        Dim titulo As String = "Salvar Cadastro"

        'Verifica as alterações feitas pelo usuario e guarda em um _Changes
        c1TDBGridVendas.UpdateData()
        ' Together with the grid's UpdateData, this pushes edits still held in a grid cell or a
        ' bound control into their DataRows; without both calls GetChanges would miss them.
        cm.EndCurrentEdit()

        Try
            'Armazena as alterações feitas no DS
            _Changes = ds.GetChanges

            ' GetChanges returns Nothing when no table has added, modified or deleted rows, so the
            ' prompt appears only when something is pending, including a new row from cm.AddNew
            ' that was never saved.
            If _Changes IsNot Nothing Then
                _resultado = MessageBox.Show(aviso, titulo, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If _resultado = Windows.Forms.DialogResult.Yes Then
                    ' Gravar's Boolean result is not used here; the calling handler carries on
                    ' either way.
                    Gravar(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the session, company and branch, fills the combos, creates both grids with their
    ''' captions, widths and locks, and binds the protocol text boxes to enge_reclamacao. The fills
    ''' here define each table's columns, which the captions, widths and bindings need before any
    ''' lot is chosen.
    ''' </summary>
    Private Sub Form0276_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim _sql As String

        Classe.Sessao = BelvebexConecta.Default.Sessao
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial

        ' Builds the title suffix as fantasia followed by "(empresa/filial)"; for company 1 and
        ' branch 2 the suffix ends in "(1/2)".
        Dim _nome_filial As String = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)

        tituloPrograma = Belvebex.Default.DescricaoPrograma

        Me.Text = tituloPrograma & " - " & _nome_filial

        ' Stock branch comes from parameter 503; when its value cannot be converted to an integer
        ' the catch falls back to the form's own branch.
        _sql = "select F_SIST_VALOR_PARAMETRO(" & _empresa & ", " & _filial & ", 503) from dual "

        Try
            _filialEstoque = Convert.ToInt32(Classe.DBRetornaValor(_sql))
        Catch
            _filialEstoque = _filial
        End Try

        'Alimentando o combo de produto/lote
        _sql = "select a.codigo, b.desc_produto||' ('||a.produto||') '||'Lote: '||a.codigo descricao  " & _
               "from enge_ordem_producao a, v_enge_produto_Cadastro b  " & _
               "where a.empresa = " & _empresa & " and a.filial = " & _filial & " " & _
               "and a.empresa = b.empresa  " & _
               "and a.produto = b.produto  " & _
               "and a.data_cancelamento is null  " & _
               "and a.data_fechamento is not null  " & _
               "order by b.desc_produto, a.codigo"

        ' Lists only production orders that are closed and not cancelled. The combo value is the
        ' order code a.codigo, which later queries use as the lot in every :p0.
        ComboBelvebex.ComboSQLAvulso(Classe.Sessao, MeuEstilo, _sql, cbProdutoLote)
        Try
            ' Starts with no lot selected; the empty Catch absorbs a combo that rejects "" as a
            ' value.
            cbProdutoLote.SelectedValue = ""
        Catch
        End Try

        ComboBelvebex.ComboRhumSetor(Classe.Sessao, MeuEstilo, _empresa, cbSetor)

        Try
            cbSetor.SelectedValue = ""
        Catch

        End Try

        ' The union adds an empty entry so a protocol can be saved with no non-conformity code
        ' through the SelectedValue binding set up below.
        _sql = "Select codigo, descricao from enge_nao_conformidade " & _
               " where empresa = " & _empresa & _
               " union all select null codigo, null descricao from dual " & _
               " order by descricao"

        ComboNaoConformidade.ComboSQLAvulso(Classe.Sessao, MeuEstilo, _sql, cbNaoConformidade)


        Try
            cbNaoConformidade.SelectedValue = ""
        Catch

        End Try

        'Montando grid de matérias primas
        _sql = "select a.materia_prima,b.desc_produto, b.unidade_uso, a.qtde_consumida, a.lote_fornecedor, a.validade_lote, c.nome nome_fornecedor  " & _
               "from enge_ordem_producao_mp a, v_enge_produto_cadastro b, v_cpag_fornecedor c  " & _
               "where a.empresa = " & _empresa & " and a.filial = " & _filial & " " & _
               "and a.empresa = b.empresa  " & _
               "and a.materia_prima = b.produto  " & _
               "and a.fornecedor = c.codigo(+)  " & _
               "and a.ordem_producao = -1 order by b.desc_produto"

        ' This first fill only gives the "mp" table its columns; Consultar refills it through a
        ' new adapter.
        adapterMP = SControle.SQL_CONSULTA(Classe.Sessao, _sql)
        adapterMP.Fill(ds, "mp")

        c1TDBGridMP = Classe.CriaGrade(MeuEstilo)
        painelMateriaPrima.Controls.Add(c1TDBGridMP)
        c1TDBGridMP.DataSource = ds.Tables("mp")

        c1TDBGridMP.Columns("materia_prima").Caption = "MP"
        c1TDBGridMP.Columns("desc_produto").Caption = "Descrição"
        c1TDBGridMP.Columns("unidade_uso").Caption = "Un.Uso"
        c1TDBGridMP.Columns("qtde_consumida").Caption = "Qtde MP"
        c1TDBGridMP.Columns("lote_fornecedor").Caption = "Lote Fornecedor"
        c1TDBGridMP.Columns("validade_lote").Caption = "Validade"
        c1TDBGridMP.Columns("nome_fornecedor").Caption = "Fornecedor"


        ' Cols is reused for the sales grid below, so these widths apply to the materials grid's
        ' split 0 only.
        Cols = c1TDBGridMP.Splits(0).DisplayColumns

        Cols("materia_prima").Width = 100
        Cols("desc_produto").Width = 450
        Cols("unidade_uso").Width = 70
        Cols("qtde_consumida").Width = 70
        Cols("lote_fornecedor").Width = 100
        Cols("validade_lote").Width = 80
        ' The materials grid is read-only: no rows can be added, deleted or edited.
        c1TDBGridMP.AllowAddNew = False
        c1TDBGridMP.AllowDelete = False
        c1TDBGridMP.AllowUpdate = False

        c1TDBGridMP.AllowFilter = False
        c1TDBGridMP.FilterBar = False
        c1TDBGridMP.ExtendRightColumn = True

        'Monta grid de doctos de vendas
        _sql = "select a.empresa, a.filial, b.lote_estoque, b.produto, d.protocolo, a.nota_fiscal, a.serie, a.emissao, a.cliente, c.nome, b.qtde, " & _
               "d.qtde_recolhida, d.data_recolhimento, d.obs " & _
               " from coml_nota a, coml_nota_itens b, v_coml_cliente c, enge_reclamacao_recolhimento d  " & _
               "where a.empresa = b.empresa  " & _
               "and a.filial = b.filial  " & _
               "and a.nota_fiscal = b.nota_fiscal  " & _
               "and a.serie = b.serie  " & _
               "and a.cliente = c.codigo  " & _
               "and b.empresa = d.empresa(+)  " & _
               "and b.filial = d.filial(+)  " & _
               "and b.nota_fiscal = d.nf(+)  " & _
               "and b.serie = d.serie_nf(+)  " & _
               "and a.empresa = " & _empresa & " and a.filial = " & _filial & " " & _
                "and b.lote_estoque = '-----1' and b.produto = '---1' and a.situacao = 0  " & _
               "order by a.emissao"

        ' The select list matches the one in MontaProdutosVendidos, so later fills into
        ' "produtos_vendidos" keep the columns this grid is bound to.
        adapterVendas = SControle.SQL_CONSULTA(Classe.Sessao, _sql)
        adapterVendas.Fill(ds, "produtos_vendidos")

        c1TDBGridVendas = Classe.CriaGrade(MeuEstilo)
        painelDoctosVenda.Controls.Add(c1TDBGridVendas)
        c1TDBGridVendas.DataSource = ds.Tables("produtos_vendidos")

        c1TDBGridVendas.Columns("nota_fiscal").Caption = "Nota fiscal"
        c1TDBGridVendas.Columns("serie").Caption = "Série"
        c1TDBGridVendas.Columns("emissao").Caption = "Emissão"
        c1TDBGridVendas.Columns("cliente").Caption = "Cliente"
        c1TDBGridVendas.Columns("nome").Caption = "Nome do cliente"
        c1TDBGridVendas.Columns("qtde").Caption = "Qtde"
        c1TDBGridVendas.Columns("qtde_recolhida").Caption = "Qtde recolhida"
        c1TDBGridVendas.Columns("data_recolhimento").Caption = "Data recolhimento"
        c1TDBGridVendas.Columns("obs").Caption = "OBS"

        Cols = c1TDBGridVendas.Splits(0).DisplayColumns


        Cols("nota_fiscal").Width = 100
        Cols("serie").Width = 60
        Cols("emissao").Width = 70
        Cols("cliente").Width = 70
        Cols("nome").Width = 350
        Cols("qtde").Width = 70
        Cols("qtde_recolhida").Width = 80
        Cols("data_recolhimento").Width = 100
        Cols("obs").Width = 80

        ' Invoice identity and sold quantity are locked. Only qtde_recolhida, data_recolhimento
        ' and obs stay editable, and those are the values Gravar sends to the procedure.
        Cols("nota_fiscal").Locked = True
        Cols("serie").Locked = True
        Cols("emissao").Locked = True
        Cols("cliente").Locked = True
        Cols("nome").Locked = True
        Cols("qtde").Locked = True

        ' Key columns are hidden but stay in the table. Gravar writes the protocol number into the
        ' hidden protocolo column.
        Cols("empresa").Visible = False
        Cols("filial").Visible = False
        Cols("lote_estoque").Visible = False
        Cols("produto").Visible = False
        Cols("protocolo").Visible = False


        c1TDBGridVendas.ExtendRightColumn = True
        c1TDBGridVendas.AllowAddNew = False
        c1TDBGridVendas.AllowDelete = False
        c1TDBGridVendas.AllowUpdate = True
        c1TDBGridVendas.AllowFilter = False
        c1TDBGridVendas.FilterBar = False

        'Bind de dados no protocolo de reclamacao e campos / memo
        TxtDataReclamacao.Enabled = False
        ' The protocol fields stay disabled until a consult finds an open protocol or a new one is
        ' opened.
        TxtDataFinalizacao.Enabled = False
        TxtResponsavel.Enabled = False
        TxtReclamacao.Enabled = False
        TxtSolucao.Enabled = False

        ' Gravar calls this adapter's Update to write the header row. Its select takes :empresa,
        ' :filial and :protocolo, and Consultar later changes only :protocolo.
        adapterReclamacao = SEngenharia.ENGE_RECLAMACAO(Classe.Sessao)

        adapterReclamacao.SelectCommand.Parameters(":empresa").Value = _empresa
        adapterReclamacao.SelectCommand.Parameters(":filial").Value = _filial
        adapterReclamacao.SelectCommand.Parameters(":protocolo").Value = -1

        adapterReclamacao.Fill(ds, "enge_reclamacao")
        ' cm must come from the same DataTable object the controls bind to. Only then do AddNew
        ' and EndCurrentEdit act on the row the text boxes display.
        cm = Me.BindingContext(ds.Tables("enge_reclamacao"))

        TxtProtocolo.DataBindings.Add("Text", ds.Tables("enge_reclamacao"), "protocolo")
        TxtDataReclamacao.DataBindings.Add("Text", ds.Tables("enge_reclamacao"), "data_reclame")
        TxtDataFinalizacao.DataBindings.Add("Text", ds.Tables("enge_reclamacao"), "data_finalizacao")
        TxtResponsavel.DataBindings.Add("Text", ds.Tables("enge_reclamacao"), "responsavel")
        TxtReclamacao.DataBindings.Add("Text", ds.Tables("enge_reclamacao"), "reclamacao")
        TxtSolucao.DataBindings.Add("Text", ds.Tables("enge_reclamacao"), "solucao")
        ' TxtCodigoSituacao, TxtEmpresa, TxtFilial, TxtLote and TxtProduto are hidden carriers.
        ' AbrirProtocolo and the finalize handler set their Text to fill the protocol row's key
        ' and status columns.
        TxtCodigoSituacao.DataBindings.Add("Text", ds.Tables("enge_reclamacao"), "situacao")
        TxtEmpresa.DataBindings.Add("Text", ds.Tables("enge_reclamacao"), "empresa")
        TxtFilial.DataBindings.Add("Text", ds.Tables("enge_reclamacao"), "filial")
        TxtLote.DataBindings.Add("Text", ds.Tables("enge_reclamacao"), "lote")
        TxtProduto.DataBindings.Add("Text", ds.Tables("enge_reclamacao"), "produto")

        ' Combo selections are bound to the row's codigo_nao_conforme and setor columns, so
        ' choosing an entry edits the protocol row.
        cbNaoConformidade.DataBindings.Add("SelectedValue", ds.Tables("enge_reclamacao"), "codigo_nao_conforme")
        cbSetor.DataBindings.Add("SelectedValue", ds.Tables("enge_reclamacao"), "setor")

        TxtEmpresa.Visible = False
        TxtFilial.Visible = False
        TxtCodigoSituacao.Visible = False
        TxtProduto.Visible = False
        TxtLote.Visible = False


    End Sub

    ''' <summary>
    ''' Reloads everything for the chosen lot: header, raw materials, latest protocol, and invoices.
    ''' It then sets the editing state from the protocol's situacao.
    ''' </summary>
    Private Sub BtConsultar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtConsultar.Click
        'Carrega as informações do lote selecionado e monta os produtos x lote para gerar as reclamações
        'Verifica situação de reclamação do lote
        Dim _sql As String = ""
        Dim x As Integer

        'Verifica se eu preciso gravar alguma informação
        VerificaGravacao()

        Try
            ' When nothing is selected, SelectedValue is Nothing and this line throws; the outer
            ' Catch then shows the same selection message.
            If cbProdutoLote.SelectedValue.ToString.Length = 0 Then
                MessageBox.Show("Favor selecionar o produto/lote para abertura de um protocolo")
            Else

                'Carrega o cabeçalho com as informações
                _situacao = -1


                ' Each Clear has its own Try because a table may not exist yet;
                ' "cabecalho_consulta" is only created by the first consult.
                Try
                    ds.Tables("mp").Clear()
                Catch

                End Try

                Try
                    ds.Tables("cabecalho_consulta").Clear()
                Catch

                End Try

                Try
                    ds.Tables("enge_reclamacao").Clear()
                Catch

                End Try

                ' Outer joins keep the header row even when the lot has no finalizing user or no
                ' esto_lote row in the stock branch. In that case nome_usuario or qtde_estoque is
                ' simply null.
                _sql = "select a.produto, a.qtde_produzida, to_char(a.validade, 'dd/mm/yyyy') validade, a.data_fechamento,  " & _
                       "b.nome_usuario, c.unidade_uso, d.qtde qtde_estoque  " & _
                       "from enge_ordem_producao a, sist_usuario b, v_enge_produto_cadastro c, esto_lote d  " & _
                       "where a.empresa = " & _empresa & " and a.filial = " & _filial & " " & _
                       "and a.usuario_finalizacao = b.codigo(+)  " & _
                       "and a.empresa = c.empresa  " & _
                       "and a.produto = c.produto  " & _
                       "and a.codigo = :p0 and a.empresa = d.empresa(+)  " & _
                       "and " & _filialEstoque & " = d.filial(+)  and a.produto = d.produto(+)  and a.codigo = d.lote(+) "

                ' ComandoConsulta binds the lot code as p0, which matches :p0 in the text.
                adapterCabecalhoConsulta = New OracleDataAdapter(ComandoConsulta(_sql, cbProdutoLote.SelectedValue.ToString))
                adapterCabecalhoConsulta.Fill(ds, "cabecalho_consulta")

                ' Every row overwrites the same boxes, so with several rows the last one wins.
                For x = 0 To ds.Tables("cabecalho_consulta").Rows.Count - 1
                    TxtUnidadeUso.Text = ds.Tables("cabecalho_consulta").Rows(x).Item("unidade_uso").ToString()
                    TxtEstoqueAtual.Text = ds.Tables("cabecalho_consulta").Rows(x).Item("qtde_estoque").ToString()
                    TxtQtdeProduzida.Text = ds.Tables("cabecalho_consulta").Rows(x).Item("qtde_produzida").ToString()
                    TxtDataFabricacao.Text = ds.Tables("cabecalho_consulta").Rows(x).Item("data_fechamento").ToString()
                    TxtDataValidade.Text = ds.Tables("cabecalho_consulta").Rows(x).Item("validade").ToString()
                    TxtFinalizadoPor.Text = ds.Tables("cabecalho_consulta").Rows(x).Item("nome_usuario").ToString()
                    _produtoSelecionado = ds.Tables("cabecalho_consulta").Rows(x).Item("produto").ToString()
                Next x

                'Tras informações de matérias primas do lote para servir como parâmetro
                _sql = "select a.materia_prima,b.desc_produto, b.unidade_uso, a.qtde_consumida, a.lote_fornecedor, a.validade_lote, c.nome nome_fornecedor  " & _
                       "from enge_ordem_producao_mp a, v_enge_produto_cadastro b, v_cpag_fornecedor c  " & _
                       "where a.empresa = " & _empresa & " and a.filial = " & _filial & " " & _
                       "and a.empresa = b.empresa  " & _
                       "and a.materia_prima = b.produto  " & _
                       "and a.fornecedor = c.codigo(+)  " & _
                       "and a.ordem_producao = :p0 order by b.desc_produto"


                ' Replaces the schema adapter from Load and refills the cleared "mp" table with
                ' this lot's materials.
                adapterMP = New OracleDataAdapter(ComandoConsulta(_sql, cbProdutoLote.SelectedValue.ToString))
                adapterMP.Fill(ds, "mp")

                'Tras informações de protocolo de reclamação que possa ter para o lote
                TxtDataReclamacao.Enabled = True
                ' Fields are enabled first; the Select Case below disables them again when there
                ' is no protocol or it is closed.
                TxtDataFinalizacao.Enabled = True
                TxtResponsavel.Enabled = True
                TxtReclamacao.Enabled = True
                TxtSolucao.Enabled = True
                cbSetor.Enabled = True
                cbNaoConformidade.Enabled = True
                c1TDBGridVendas.AllowUpdate = True

                ' Takes the highest protocol recorded for the lot. When the lot has none, max
                ' returns null and RetornaValorConsulta turns it into "".
                _sql = "select to_char(max(protocolo)) from enge_reclamacao " & _
                       " where empresa = " & _empresa & _
                       " and filial = " & _filial & _
                       " and lote = :p0"

                TxtProtocolo.Text = RetornaValorConsulta(_sql, cbProdutoLote.SelectedValue.ToString)

                Try
                    ' With an empty protocol Convert.ToInt32("") throws, the fill is skipped and
                    ' enge_reclamacao stays empty. TxtCodigoSituacao is then blank and _situacao
                    ' falls to -1 below.
                    adapterReclamacao.SelectCommand.Parameters(":protocolo").Value = Convert.ToInt32(TxtProtocolo.Text.ToString())
                    adapterReclamacao.Fill(ds, "enge_reclamacao")
                Catch

                End Try

                'Monta a grid de produtos x lote vendido para as notas fiscais
                MontaProdutosVendidos(TxtProtocolo.Text)

                'Verifica se o protocolo está aberto ou está fechado
                Try
                    ' TxtCodigoSituacao shows the loaded row's situacao; a blank or non-numeric
                    ' value means no protocol.
                    _situacao = Convert.ToInt32(TxtCodigoSituacao.Text)
                Catch
                    _situacao = -1
                End Try

                ' Only 0 leaves the fields editable. Any value other than -1, 0 or 1 leaves them
                ' enabled and TxtSituacao unchanged.
                Select Case _situacao

                    Case -1
                        TxtSituacao.Text = "Sem protocolos"
                        TxtDataReclamacao.Enabled = False
                        TxtDataFinalizacao.Enabled = False
                        TxtResponsavel.Enabled = False
                        TxtReclamacao.Enabled = False
                        TxtSolucao.Enabled = False
                        cbSetor.Enabled = False
                        cbNaoConformidade.Enabled = False
                        c1TDBGridVendas.AllowUpdate = False


                    Case 0
                        TxtSituacao.Text = "Protocolo em aberto"

                    Case 1
                        TxtSituacao.Text = "Protocolo fechado"
                        TxtDataReclamacao.Enabled = False
                        TxtDataFinalizacao.Enabled = False
                        TxtResponsavel.Enabled = False
                        TxtReclamacao.Enabled = False
                        TxtSolucao.Enabled = False
                        cbSetor.Enabled = False
                        cbNaoConformidade.Enabled = False
                        c1TDBGridVendas.AllowUpdate = False


                End Select

            End If

        Catch
            ' Any failure inside the block, including database errors, ends up showing this
            ' selection message.
            MessageBox.Show("Favor selecionar o produto/lote para abertura de um protocolo")
        End Try



    End Sub

    ''' <summary>
    ''' Opens a new protocol for the consulted lot. It requires that no protocol of that lot is
    ''' still open, adds a row through cm, numbers it by year, fills its keys and default dates, and
    ''' lists the lot's unrecalled invoices.
    ''' </summary>
    Private Sub BtAbrirProtocolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtAbrirProtocolo.Click

        Dim _sql As String = ""



        'Verifica se há a necessidade de gravação em função da tentiva de abrir um novo protocolo
        VerificaGravacao()

        Try
            ' _produtoSelecionado is set only by Consultar, so the user must consult before
            ' opening.
            If cbProdutoLote.SelectedValue.ToString.Length = 0 OrElse _produtoSelecionado.Length = 0 Then
                MessageBox.Show("Favor selecionar o produto/lote para abertura de um protocolo e clicar em consultar")
            Else
                ' Counts protocols of this lot with situacao 0; any count above zero blocks a new
                ' one.
                _sql = "select to_char(count(*)) from enge_reclamacao " & _
                       " where empresa = " & _empresa & _
                       " and filial = " & _filial & _
                       " and lote = :p0" & _
                       " and situacao = 0 "

                Dim _consult As Integer = Convert.ToInt32(RetornaValorConsulta(_sql, cbProdutoLote.SelectedValue.ToString))
                If _consult > 0 Then
                    MessageBox.Show("Você não pode abrir um novo protocolo, pois ainda tem protocolo em aberto")
                Else
                    'Como não tem protocolo em aberto para o lote selecionado, então o protocolo é criado
                    cm.AddNew()

                    Dim _ProximoProtocolo As String = ""
                    Dim _dataatual As Date = System.DateTime.Now()
                    ' The protocol number starts with the four-digit current year; the query below
                    ' appends the next six-digit sequence for that year in this branch.
                    _ProximoProtocolo = _dataatual.Year.ToString
                    Dim _numerosequencial As Decimal = 0

                    Try
                        ds.Tables("protocolo").Clear()
                    Catch

                    End Try


                    'Traz ultimo protocolo
                    _sql = "select to_char(" & _ProximoProtocolo & "||lpad((nvl(max(substr(protocolo,5,6)),0)),6,'0') + 1) from enge_reclamacao  " & _
                           "where empresa = " & _empresa & _
                           " and filial = " & _filial & _
                           " and substr(protocolo,1,4) = '" & _ProximoProtocolo & "'"

                    ' Example: if the year's highest sequence is 000041, lpad keeps "000041",
                    ' concatenating gives the year followed by 000041, and "+ 1" turns it into a
                    ' number ending in 000042. With no protocol in that year, nvl gives 0 and the
                    ' result ends in 000001.
                    _numerosequencial = Convert.ToDecimal(Classe.DBRetornaValor(_sql))


                    ' Decimal.ToString gives plain digits here, for example the year followed by
                    ' 000042.
                    TxtProtocolo.Text = _numerosequencial.ToString
                    ' A label never validates: its number goes into the new row now (Mono's EndCurrentEdit copies no bound value).
                    TxtProtocolo.DataBindings("Text").WriteValue()

                    ' Setting the hidden bound boxes fills the new row's situacao, empresa,
                    ' filial, produto and lote; the lot is the combo value, the same code used as
                    ' :p0 elsewhere.
                    _situacao = 0
                    TxtCodigoSituacao.Text = "0"
                    TxtEmpresa.Text = _empresa.ToString
                    TxtFilial.Text = _filial.ToString
                    TxtProduto.Text = _produtoSelecionado
                    TxtLote.Text = cbProdutoLote.SelectedValue.ToString
                    TxtSituacao.Text = "Protocolo em aberto"

                    ' A new protocol is open, so editing is enabled. MontaProdutosVendidos below
                    ' finds no recall rows for the fresh number and lists the lot's invoices that
                    ' no protocol has recalled yet.
                    TxtDataReclamacao.Enabled = True
                    TxtDataFinalizacao.Enabled = True
                    TxtResponsavel.Enabled = True
                    TxtReclamacao.Enabled = True
                    TxtSolucao.Enabled = True
                    cbSetor.Enabled = True
                    cbNaoConformidade.Enabled = True
                    c1TDBGridVendas.AllowUpdate = True

                    ' The complaint date defaults to today in the short date format; the other
                    ' text fields start empty.
                    TxtDataReclamacao.Text = System.DateTime.Now.ToShortDateString()
                    TxtSolucao.Text = ""
                    TxtReclamacao.Text = ""
                    TxtDataFinalizacao.Text = ""
                    TxtResponsavel.Text = ""

                    'Monta produtos vendidos
                    MontaProdutosVendidos(TxtProtocolo.Text)


                End If
            End If

        Catch
            ' Any failure in the block, including the count or the numbering query, shows this
            ' message.
            MessageBox.Show("Favor selecionar o produto/lote para abertura de um protocolo.")
        End Try


    End Sub

    ''' <summary>
    ''' Refills "produtos_vendidos" with items of active invoices (situacao 0) for the selected lot
    ''' and product, outer-joined to their recall rows. If the protocol already has recall rows,
    ''' only rows recalled under it are shown. Otherwise only items with no recall row are shown, so
    ''' items recalled under another protocol are left out. It always returns True.
    ''' </summary>
    Private Function MontaProdutosVendidos(ByVal _protocolo As String) As Boolean


        Dim _retorno As Boolean = True
        ' Default filter: keep only invoice items that have no recall row.
        Dim _whereSubQuery As String = "and d.protocolo is null"
        Dim _filtraProtocolo As Boolean = False
        Dim _sql As String = ""


        Try
            ds.Tables("produtos_vendidos").Clear()
        Catch

        End Try


        ' An empty protocol skips the count and keeps the default filter.
        If _protocolo.Length > 0 Then


            _sql = "select to_char(count(*)) from enge_reclamacao_recolhimento " & _
                   " where empresa = " & _empresa & _
                   " and filial = " & _filial & _
                   " and protocolo = :p0"


            Dim _exist As Integer = Convert.ToInt32(RetornaValorConsulta(_sql, _protocolo))


            If _exist > 0 Then
                ' :p2 is the third value passed to ComandoConsulta, the protocol number.
                _whereSubQuery = " and (d.protocolo = :p2)"
                _filtraProtocolo = True
            End If
        End If


        _sql = "select a.empresa, a.filial, b.lote_estoque, b.produto, d.protocolo, a.nota_fiscal, a.serie, a.emissao, a.cliente, c.nome, b.qtde, " & _
               "d.qtde_recolhida, d.data_recolhimento, d.obs " & _
               " from coml_nota a, coml_nota_itens b, v_coml_cliente c, enge_reclamacao_recolhimento d  " & _
               "where a.empresa = b.empresa  " & _
               "and a.filial = b.filial  " & _
               "and a.nota_fiscal = b.nota_fiscal  " & _
               "and a.serie = b.serie  " & _
               "and a.cliente = c.codigo  " & _
               "and b.empresa = d.empresa(+)  " & _
               "and b.filial = d.filial(+)  " & _
               "and b.nota_fiscal = d.nf(+)  " & _
               "and b.serie = d.serie_nf(+)  " & _
               "and a.empresa = " & _empresa & " and a.filial = " & _filial & " " & _
               "and b.lote_estoque = :p0 and b.produto = :p1 " & _whereSubQuery & " and a.situacao = 0 " & _
               " order by a.emissao"

        ' The filtered form passes three values and the other two, so the parameters added match
        ' the placeholders in the SQL text.
        If _filtraProtocolo Then
            adapterVendas = New OracleDataAdapter(ComandoConsulta(_sql, cbProdutoLote.SelectedValue.ToString, _produtoSelecionado, _protocolo))
        Else
            adapterVendas = New OracleDataAdapter(ComandoConsulta(_sql, cbProdutoLote.SelectedValue.ToString, _produtoSelecionado))
        End If
        ' The lot comes from the combo at the moment of the call, not from the last consult.
        adapterVendas.Fill(ds, "produtos_vendidos")


        Return _retorno

    End Function

    ''' <summary>
    ''' Wraps SQL in a command on Classe.ConexaoBanco() and binds each value as a VarChar named p0,
    ''' p1 and so on, in order, to match :p0, :p1 in the text. The connection is not opened here;
    ''' when the command is handed to an OracleDataAdapter, Fill opens and closes it.
    ''' </summary>
    Private Function ComandoConsulta(ByVal _sql As String, ByVal ParamArray _valores() As String) As OracleCommand
        Dim _comando As New OracleCommand(_sql, Classe.ConexaoBanco())
        For i As Integer = 0 To _valores.Length - 1
            _comando.Parameters.Add("p" & i.ToString(), OracleType.VarChar).Value = _valores(i)
        Next
        Return _comando
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as a string, or "" when there is no row or the
    ''' value is DB null. For example, a max over no rows gives "". The Finally closes the
    ''' connection even when the query throws, and Using disposes the command.
    ''' </summary>
    Private Function RetornaValorConsulta(ByVal _sql As String, ByVal ParamArray _valores() As String) As String
        Using _comando As OracleCommand = ComandoConsulta(_sql, _valores)
            _comando.Connection.Open()
            Try
                Dim _valor As Object = _comando.ExecuteScalar()
                If _valor Is Nothing OrElse IsDBNull(_valor) Then
                    Return ""
                End If
                Return _valor.ToString()
            Finally
                _comando.Connection.Close()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Manual save; origem 0 selects the "gravado" success message.
    ''' </summary>
    Private Sub BtGravar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtGravar.Click
        'Grava as alterações feitas no protocolo em aberto pelo usuário
        Gravar(0)
    End Sub

    ''' <summary>
    ''' Saves the open protocol: the header row through adapterReclamacao.Update, then each invoice
    ''' row that has a recalled quantity through p_enge_grava_recolhimento_lote, each call in its
    ''' own transaction. origem only picks the success message (0 saved, anything else finalized).
    ''' The method returns True only when result stays 0.
    ''' </summary>
    Private Function Gravar(ByVal origem As Integer) As Boolean
        Dim _retorno As Boolean = True
        Dim result As Integer = 0
        Dim data_recolhimento As String = ""

        ' Pushes the text-box edits into the protocol row before Update.
        cm.EndCurrentEdit()
        If TxtProtocolo.Text.Length > 0 Then
            ' Column Text sets the cell of the grid's current row only, giving that invoice row
            ' the protocol number.
            c1TDBGridVendas.Columns("protocolo").Text = TxtProtocolo.Text
        End If
        c1TDBGridVendas.UpdateData()

        'Grava o cabeçalho
        Try

            ' The header is written before any invoice row, so it is saved even if a later invoice
            ' row fails.
            adapterReclamacao.Update(ds.Tables("enge_reclamacao"))

            'Grava os produtos
            Try
                Dim x As Integer
                For x = 0 To ds.Tables("produtos_vendidos").Rows.Count - 1

                    ' An invoice with nothing recalled yet is not sent to the procedure.
                    If ds.Tables("produtos_vendidos").Rows(x).Item("qtde_recolhida").ToString() = "" Then
                        Continue For
                    End If

                    ' Example: sold 10, recalled 12. result becomes 9, the loop stops and
                    ' AcceptChanges is skipped. Rows already sent earlier in the loop stay
                    ' committed.
                    If Convert.ToDouble(ds.Tables("produtos_vendidos").Rows(x).Item("qtde_recolhida").ToString()) > _
                        Convert.ToDouble(ds.Tables("produtos_vendidos").Rows(x).Item("qtde").ToString()) Then
                        result = 9
                        MessageBox.Show("A quantidade recolhida não pode ser maior que a quantidade vendida")
                        Exit For
                    End If


                    ' Each invoice row gets a new connection and its own ReadCommitted
                    ' transaction, so a failure rolls back only the current row.
                    Dim _conexao As OracleConnection = Classe.ConexaoBanco()
                    _conexao.Open()
                    Dim _comand As OracleCommand = Classe.ConexaoComando("p_enge_grava_recolhimento_lote")
                    _comand.Connection = _conexao
                    _comand.CommandType = CommandType.StoredProcedure
                    Dim _transaction As OracleTransaction = _conexao.BeginTransaction(IsolationLevel.ReadCommitted)
                    _comand.Connection = _conexao
                    _comand.CommandType = CommandType.StoredProcedure
                    _comand.Transaction = _transaction

                    Try

                        ' A null date becomes "" through ToString and is passed as a VarChar of up
                        ' to 10 characters.
                        data_recolhimento = ds.Tables("produtos_vendidos").Rows(x).Item("data_recolhimento").ToString()

                    Catch

                    End Try

                    Try
                        ' Parameters are added by name; p_controle and p_mensagem are outputs that
                        ' the procedure fills with its status and message.
                        _comand.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa
                        _comand.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial
                        _comand.Parameters.Add("p_protocolo", OracleType.VarChar, 20).Value = TxtProtocolo.Text
                        _comand.Parameters.Add("p_nota_fiscal", OracleType.Number, 20).Value = Convert.ToInt32(ds.Tables("produtos_vendidos").Rows(x).Item("nota_fiscal").ToString())
                        _comand.Parameters.Add("p_serie", OracleType.VarChar, 20).Value = ds.Tables("produtos_vendidos").Rows(x).Item("serie").ToString()
                        _comand.Parameters.Add("p_qtde_recolhida", OracleType.Number, 15).Value = Convert.ToDouble(ds.Tables("produtos_vendidos").Rows(x).Item("qtde_recolhida").ToString())
                        _comand.Parameters.Add("p_data_recolhimento", OracleType.VarChar, 10).Value = data_recolhimento
                        _comand.Parameters.Add("p_obs", OracleType.VarChar, 4000).Value = ds.Tables("produtos_vendidos").Rows(x).Item("obs").ToString()
                        _comand.Parameters.Add("p_controle", OracleType.Number, 10).Direction = ParameterDirection.Output
                        _comand.Parameters.Add("p_mensagem", OracleType.VarChar, 4000).Direction = ParameterDirection.Output

                        _comand.ExecuteNonQuery()

                        Try
                            ' A value that cannot be read as an integer counts as 0, which means
                            ' success.
                            result = Convert.ToInt32(_comand.Parameters("p_controle").Value.ToString())
                        Catch
                            result = 0
                        End Try

                        ' A non-zero p_controle is a failure reported by the procedure: the row is
                        ' rolled back, its message is shown and the loop stops.
                        If result <> 0 Then
                            _transaction.Rollback()
                            MessageBox.Show("Erro: " & _comand.Parameters("p_mensagem").Value.ToString())
                            _comand.Dispose()
                            _conexao.Close()
                            Exit For
                        End If

                    Catch ex As Exception
                        _transaction.Rollback()
                        MessageBox.Show("Erro: " & ex.ToString())
                        _comand.Dispose()
                        _conexao.Close()
                        Exit For
                    End Try

                    ' Reached only when the procedure returned 0 for this row.
                    _transaction.Commit()
                    _comand.Parameters.Clear()
                    _comand.Dispose()
                    _conexao.Dispose()
                    _conexao.Close()

                Next x


            Catch ex As Exception
                result = -1
                MessageBox.Show("Erro: " & ex.ToString())
            End Try

            ' Changes are accepted only if every row went through. After that, VerificaGravacao
            ' sees nothing pending; on failure the edits stay pending for another save.
            If result = 0 Then

                ds.Tables("enge_reclamacao").AcceptChanges()
                ds.Tables("produtos_vendidos").AcceptChanges()

                If origem = 0 Then
                    MessageBox.Show("Protocolo gravado com sucesso")
                Else
                    MessageBox.Show("Protocolo finalizado com sucesso")
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Erro na gravação, verifique os dados" & ex.ToString())
        End Try

        If result = 0 Then
            _retorno = True
        Else
            _retorno = False
        End If

        Return _retorno

    End Function


    ''' <summary>
    ''' Closes the protocol after confirmation. Solution and responsible are required, and both
    ''' messages can appear in one click. The status is set to 1 through the hidden situacao box,
    ''' the finalization date defaults to today if blank, and Gravar(1) saves. The fields are locked
    ''' only when the save succeeds.
    ''' </summary>
    Private Sub BtFinalizarProtocolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtFinalizarProtocolo.Click
        'Altera a situação do protocolo para finalizado
        Dim _resultado As Windows.Forms.DialogResult = Windows.Forms.DialogResult.No

        _resultado = MessageBox.Show("Confirma a finalização do protocolo?", "Finalização", _
                                     MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                     MessageBoxDefaultButton.Button1)

        If _resultado = Windows.Forms.DialogResult.Yes Then

            Dim valida As Boolean = False
            If TxtSolucao.Text.Length = 0 Then
                MessageBox.Show("Favor informar a solução deste protocolo antes de finalizar")
                valida = True
            End If
            If TxtResponsavel.Text.Length = 0 Then
                MessageBox.Show("Favor informar o responsável deste protocolo antes de finalizar")
                valida = True
            End If

            If valida = False Then
                _situacao = 1
                TxtCodigoSituacao.Text = "1"
                TxtSituacao.Text = "Protocolo fechado"

                If TxtDataFinalizacao.Text.ToString.Length = 0 Then
                    TxtDataFinalizacao.Text = System.DateTime.Now.ToShortDateString()
                End If

                ' origem 1 makes Gravar report "finalizado" instead of "gravado".
                Dim _retorno As Boolean = Gravar(1)

                If _retorno = True Then

                    TxtDataReclamacao.Enabled = False
                    TxtDataFinalizacao.Enabled = False
                    TxtResponsavel.Enabled = False
                    TxtReclamacao.Enabled = False
                    TxtSolucao.Enabled = False
                    cbSetor.Enabled = False
                    cbNaoConformidade.Enabled = False
                    c1TDBGridVendas.AllowUpdate = False


                End If

            End If

        End If

    End Sub

End Class
