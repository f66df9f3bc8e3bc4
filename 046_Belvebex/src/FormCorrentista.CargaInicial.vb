' Sets up the correspondent maintenance form when it loads. It hides the tabbed area, disables the
' edit panels and shows only the tabs that match the configured program code. It then fills the
' lookup combos, creates tables in the shared DataSet ds and binds every edit control and grid to
' them. The query grid, the three detail grids and the main, supplier, accountant and
' representative tables all live in ds, and CurrencyManagers from the form's BindingContext keep
' each group of bound controls on the same row. Combos are filled before their SelectedValue
' bindings are added, and each table is created by its adapter's Fill before anything binds to it;
' at the end the correspondent at the query position is loaded and the tabbed area is shown again.
Imports C1.Win.C1TrueDBGrid
Imports System.Drawing.Color
Imports ClasseBelvebex.Classe

Partial Public Class FormCorrentista
    Inherits System.Windows.Forms.Form

#Region "Carga Inicial do Formulário"

    ''' <summary>
    ''' Does the whole form setup in one pass, and the order matters: tables must exist in ds before
    ''' controls bind to them, and the lookup lists must be filled before the SelectedValue bindings
    ''' that pick from them.
    ''' </summary>
    Private Sub FormCorrentista_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'esconde as duplicatas para atualizá-las dps
        TabelaGuias.Visible = False
        ' Forces a repaint right away, so the hidden tab control is cleared from the screen before
        ' the slow loading below begins.
        Me.Update()
        'associando as Duplicatas
        Me.CorrLogin.Visible = False
        ' These hidden fields stay writable because each one is bound to a data column further
        ' down (login, usuario_cadastro, bloqueado and the codigo columns), so their values move
        ' with the record even though the user never sees them.
        Me.CorrLogin.ReadOnly = False
        'associando as Duplicatas
        Me.CorrUsuarioCadastro.Visible = False
        Me.CorrUsuarioCadastro.ReadOnly = False
        'associando as Duplicatas
        Me.CorrBloqueado.Visible = False
        Me.CorrBloqueado.ReadOnly = False
        'associando as Duplicatas
        Me.FornCodigo.Visible = False
        Me.FornCodigo.ReadOnly = False
        'associando as Duplicatas
        Me.ContCodigo.Visible = False
        Me.ContCodigo.ReadOnly = False
        'associando as Duplicatas
        Me.ReprCodigo.Visible = False
        Me.ReprCodigo.ReadOnly = False
        'associando as Duplicatas
        Me.ReprLogin.Visible = False
        Me.ReprLogin.ReadOnly = False
        ' The edit panels start disabled; nothing in this method turns them back on, so loading a
        ' record does not by itself make the form editable.
        painelDadosBasicos.Enabled = False
        painelOutrasInformacoes.Enabled = False
        painelClassificacaoFornecedor.Enabled = False
        Me.PainelInsereFornecedor.Enabled = False
        PainelVeiculosTransportador.Enabled = False
        ' Every optional tab is hidden first, and the block below turns back on only the set for
        ' the current program code. If the code matches none of the branches, all of these tabs
        ' stay hidden and _tipoCorrentista keeps whatever value it had.
        GuiaClienteComerciais.TabVisible = False
        GuiaFaturamento.TabVisible = False
        GuiaClienteCobrancaEntrega.TabVisible = False
        GuiaClienteFinanceiro.TabVisible = False
        GuiaClienteContatos.TabVisible = False
        GuiaClienteFantasiaSociedade.TabVisible = False
        GuiaContador.TabVisible = False
        GuiaRepresentante.TabVisible = False
        GuiaGradeAtividade.TabVisible = False
        GuiaGradeFornecedor.TabVisible = False
        GuiaVeiculosTransportador.TabVisible = False

        ' The program code comes from settings as text; Convert.ToInt32 throws if that text is not
        ' an integer, and the exception is not caught in this method.
        codigoPrograma = Convert.ToInt32(Belvebex.Default.CodigoPrograma)
        Me.Text = Belvebex.Default.DescricaoPrograma
        ' Adds the items "1" through "31" as strings, in order, so item index i-1 holds day i.
        For i As Integer = 1 To 31
            ch_dias_do_mes.Items.Add(i.ToString())
        Next
        ' For example, program code 233 shows only the representative tab and sets the type to
        ' "R". The same code is tested again below to decide whether the representative combos are
        ' filled.
        If codigoPrograma = 247 Then
            GuiaGradeAtividade.TabVisible = True
            GuiaGradeFornecedor.TabVisible = True
            GuiaVeiculosTransportador.TabVisible = True
            _tipoCorrentista = "F"
        ElseIf codigoPrograma = 4 Then
            GuiaContador.TabVisible = True
            _tipoCorrentista = "A"
        ElseIf codigoPrograma = 233 Then
            GuiaRepresentante.TabVisible = True
            _tipoCorrentista = "R"
        ElseIf codigoPrograma = 1152 Then
            GuiaClienteComerciais.TabVisible = True
            GuiaFaturamento.TabVisible = True
            GuiaClienteCobrancaEntrega.TabVisible = True
            GuiaClienteFinanceiro.TabVisible = True
            GuiaClienteContatos.TabVisible = True
            GuiaClienteFantasiaSociedade.TabVisible = True
            GuiaGradeAtividade.TabVisible = True
            _tipoCorrentista = "C"
        End If

        declaraErros()

        ' The session is copied into Classe as well, so the later Classe calls (such as CriaGrade)
        ' work with the same session as the form.
        Sessao = BelvebexConecta.Default.Sessao
        Classe.Sessao = Sessao

        ' codigoConsultar is set before MontaGradeConsulta and Preenche run, so both of them see
        ' "-1".
        codigoConsultar = "-1"

        MontaGradeConsulta()

        Preenche()

        ' The query grid is built here and added to the panel. It depends on Preenche having
        ' already put the consulta_Correntista table into ds.
        c1TDBGridPesquisa = Classe.CriaGrade(MeuEstilo)
        painelConsulta.Controls.Add(c1TDBGridPesquisa)

        ' The grid and the navigator are both given the DataTable itself as their source. This
        ' table is read again later under the lower-case name "consulta_correntista"; DataSet
        ' table lookup ignores case when only one table matches.
        c1TDBGridPesquisa.DataSource = ds.Tables("consulta_Correntista")

        NavConsultaCorrentista.DataSource = ds.Tables("consulta_Correntista")

        ' Makes the query grid read-only: rows cannot be added, deleted or edited from it.
        c1TDBGridPesquisa.AllowAddNew = False
        c1TDBGridPesquisa.AllowDelete = False
        c1TDBGridPesquisa.AllowUpdate = False

        c1TDBGridPesquisa.Columns("codigo").Caption = "Código"
        c1TDBGridPesquisa.Columns("nome").Caption = "Nome"
        c1TDBGridPesquisa.Columns("endereco").Caption = "Endereço"
        c1TDBGridPesquisa.Columns("desc_cidade").Caption = "Cidade"
        c1TDBGridPesquisa.Columns("cpf_cnpj").Caption = "CPF/CNPJ"
        c1TDBGridPesquisa.Columns("telefone").Caption = "Telefone"
        c1TDBGridPesquisa.Columns("cliente").Caption = "Cliente"
        c1TDBGridPesquisa.Columns("fornecedor").Caption = "Fornecedor"
        c1TDBGridPesquisa.Columns("representante").Caption = "Representante"
        c1TDBGridPesquisa.Columns("contabilista").Caption = "Contabilista"
        c1TDBGridPesquisa.Columns("funcionario").Caption = "Funcionário"

        Cols = c1TDBGridPesquisa.Splits(0).DisplayColumns
        c1TDBGridPesquisa.ExtendRightColumn = True

        ' Widths are set in pixels on the split's display columns, which are separate from the
        ' Columns collection that holds the captions.
        Cols("codigo").Width = 50
        Cols("nome").Width = 250
        Cols("endereco").Width = 180
        Cols("cidade").Width = 180
        Cols("cpf_cnpj").Width = 90
        Cols("telefone").Width = 90
        Cols("cliente").Width = 55
        Cols("fornecedor").Width = 80
        Cols("representante").Width = 85
        Cols("contabilista").Width = 75
        Cols("funcionario").Width = 75

        ' The handlers are attached only after the data source and layout are set, so row or
        ' filter events raised during that setup do not reach them.
        AddHandler c1TDBGridPesquisa.RowColChange, AddressOf c1TDBGridPesquisa_RowColChange
        AddHandler c1TDBGridPesquisa.AfterFilter, AddressOf c1TDBGridPesquisa_Filter

        Me.ComboBelvebex.ComboGrupoEconomico(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbGrupoEconomico)
        Me.ComboBelvebex.ComboCidade(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbCidade)
        Me.ComboBelvebex.ComboBanco(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbBanco)
        ' From here on, the calls go to a new ComboBelvebex instance. The group, city and bank
        ' combos above were filled by the previous one.
        Me.ComboBelvebex = New ComboBelvebex.ComboBelvebex()
        ' Each combo is filled before the binding on its SelectedValue is added below, so a bound
        ' value can be matched to an item in the list.
        Me.ComboBelvebex.ComboBanco(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbBancoAlternativo)
        Me.ComboBelvebex.ComboTipoFornecedor(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbFornTipo)
        Me.ComboBelvebex.ComboCpagModalidadeFornecedor(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbFornModalidade)
        Me.ComboBelvebex.ComboComlCondicoesPagto(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbFornCondicaoPagto, False)
        Me.ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbFornVeiculoProprio)
        Me.ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbFornAtivo)
        Me.ComboBelvebex.ComboContaContabil(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbFornContaContabil)
        Me.ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbContAtivo)
        Me.ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CorrCbOptanteSimples)
        ' The representative combos are filled only for program code 233. Their SelectedValue
        ' bindings further down are added whatever the code is, so under other codes those combos
        ' are bound but have no items.
        If codigoPrograma = 233 Then
            Me.ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbReprAtivo)
            Me.ComboBelvebex.ComboContaContabil(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbReprContaContabil)
            Me.ComboBelvebex.ComboTipoRepresentante(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbReprTipo)
            Me.ComboBelvebex.ComboTipoComissao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbReprTipoComissao)
            Me.ComboBelvebex.ComboSupervisorVendas(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbReprSupervisor)
            Me.ComboBelvebex.ComboGerenteVendas(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbReprGerente)
            Me.ComboBelvebex.ComboUsuario(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbReprUsuario)
            Me.ComboBelvebex.ComboTabelaPreco(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, BelvebexConecta.Default.CodigoFilial, CbReprTabelaPreco)
            Me.ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbFerias)
        End If


        ' Filling with the code "-1" creates the sist_correntista table and its columns in ds, so
        ' the bindings below have columns to attach to. The same pattern is used for each adapter
        ' that follows.
        adapterCorrentista = Me.SControle.SIST_CORRENTISTA(Sessao)
        adapterCorrentista.SelectCommand.Parameters(":codigo").Value = "-1"
        adapterCorrentista.Fill(ds, "sist_correntista")

        adapterFornecedor = Me.SControle.CPAG_FORNECEDOR(Sessao)
        adapterFornecedor.SelectCommand.Parameters(":codigo").Value = "-1"
        adapterFornecedor.Fill(ds, "cpag_fornecedor")

        ' Each control is bound to the DataTable with no data member, so all of them share the one
        ' CurrencyManager for that table and show the same row.
        Me.CorrLogin.DataBindings.Add("Text", ds.Tables("sist_correntista"), "login")
        Me.CorrCodigo.DataBindings.Add("Text", ds.Tables("sist_correntista"), "Codigo")
        Me.CorrNome.DataBindings.Add("Text", ds.Tables("sist_correntista"), "nome")
        Me.CorrCpfCnpj.DataBindings.Add("Text", ds.Tables("sist_correntista"), "cpf_cnpj")
        Me.CorrCadastradoPor.DataBindings.Add("Text", ds.Tables("sist_correntista"), "desc_usuario")
        Me.CorrDataCadastro.DataBindings.Add("Text", ds.Tables("sist_correntista"), "data_cadastro")
        Me.CorrNomeFantasia.DataBindings.Add("Text", ds.Tables("sist_correntista"), "nome_fantasia")
        Me.CorrUltimaAlteracao.DataBindings.Add("Text", ds.Tables("sist_correntista"), "data_alteracao")
        Me.CorrUsuarioCadastro.DataBindings.Add("Text", ds.Tables("sist_correntista"), "usuario_cadastro")
        Me.CorrUsuarioAlteracao.DataBindings.Add("Text", ds.Tables("sist_correntista"), "desc_usuario_alteracao")
        Me.CorrInscMunicipal.DataBindings.Add("Text", ds.Tables("sist_correntista"), "insc_municipal")
        Me.CorrRG.DataBindings.Add("Text", ds.Tables("sist_correntista"), "rg")
        Me.CorrInscEstadual.DataBindings.Add("Text", ds.Tables("sist_correntista"), "insc_estadual")
        Me.CorrEndereco.DataBindings.Add("Text", ds.Tables("sist_correntista"), "endereco")
        Me.CorrNumero.DataBindings.Add("Text", ds.Tables("sist_correntista"), "numero")
        Me.CorrComplemento.DataBindings.Add("Text", ds.Tables("sist_correntista"), "complemento")
        Me.CorrBairro.DataBindings.Add("Text", ds.Tables("sist_correntista"), "bairro")
        Me.CorrCaixaPostal.DataBindings.Add("Text", ds.Tables("sist_correntista"), "caixa_postal")
        Me.CorrPessoaContato.DataBindings.Add("Text", ds.Tables("sist_correntista"), "pessoa_contato")
        Me.CorrCep.DataBindings.Add("Text", ds.Tables("sist_correntista"), "cep")
        Me.CorrEmail.DataBindings.Add("Text", ds.Tables("sist_correntista"), "e_mail")
        Me.CorrBloqueado.DataBindings.Add("Text", ds.Tables("sist_correntista"), "bloqueado")
        Me.CorrSite.DataBindings.Add("Text", ds.Tables("sist_correntista"), "home_page")
        Me.CorrAgencia.DataBindings.Add("Text", ds.Tables("sist_correntista"), "agencia")
        Me.CorrDigitoAgencia.DataBindings.Add("Text", ds.Tables("sist_correntista"), "digito_agencia")
        Me.CorrConta.DataBindings.Add("Text", ds.Tables("sist_correntista"), "conta")
        Me.CorrDigitoConta.DataBindings.Add("Text", ds.Tables("sist_correntista"), "digito_conta")
        Me.CorrTitular.DataBindings.Add("Text", ds.Tables("sist_correntista"), "nome_titulo_conta")
        Me.CorrAgenciaAlternativa.DataBindings.Add("Text", ds.Tables("sist_correntista"), "agencia_2")
        Me.CorrDigitoAgenciaAlternativa.DataBindings.Add("Text", ds.Tables("sist_correntista"), "digito_agencia_2")
        Me.CorrContaAlternativa.DataBindings.Add("Text", ds.Tables("sist_correntista"), "conta_2")
        Me.CorrDigitoContaAlternativa.DataBindings.Add("Text", ds.Tables("sist_correntista"), "digito_conta_2")
        Me.CorrTitularContaAlternativa.DataBindings.Add("Text", ds.Tables("sist_correntista"), "nome_titular_conta_2")
        Me.CorrOBS.DataBindings.Add("Text", ds.Tables("sist_correntista"), "obs")
        Me.CorrDDDFone.DataBindings.Add("Text", ds.Tables("sist_correntista"), "ddd_fone")
        Me.CorrTelefone.DataBindings.Add("Text", ds.Tables("sist_correntista"), "fone")
        Me.CorrDDDCelular.DataBindings.Add("Text", ds.Tables("sist_correntista"), "ddd_celular")
        Me.CorrCelular.DataBindings.Add("Text", ds.Tables("sist_correntista"), "celular")
        Me.CorrDDDAlternativo.DataBindings.Add("Text", ds.Tables("sist_correntista"), "ddd_fone_2")
        Me.CorrFoneAlternativo.DataBindings.Add("Text", ds.Tables("sist_correntista"), "fone_2")
        Me.CorrDDDFax.DataBindings.Add("Text", ds.Tables("sist_correntista"), "ddd_fax")
        Me.CorrFax.DataBindings.Add("Text", ds.Tables("sist_correntista"), "fax")
        ' Combo fields bind to SelectedValue, so the column holds the key of the chosen item, not
        ' the text shown.
        Me.CorrCbOptanteSimples.DataBindings.Add("SelectedValue", ds.Tables("sist_correntista"), "optante_simples")
        Me.cbGrupoEconomico.DataBindings.Add("SelectedValue", ds.Tables("sist_correntista"), "grupo_economico")
        Me.CbBanco.DataBindings.Add("SelectedValue", ds.Tables("sist_correntista"), "banco")
        Me.CbBancoAlternativo.DataBindings.Add("SelectedValue", ds.Tables("sist_correntista"), "banco_2")
        Me.CbCidade.DataBindings.Add("SelectedValue", ds.Tables("sist_correntista"), "cidade")

        'Fornecedor
        Me.CbFornContaContabil.DataBindings.Add("SelectedValue", ds.Tables("cpag_fornecedor"), "conta_contabil")
        Me.cbFornAtivo.DataBindings.Add("SelectedValue", ds.Tables("cpag_fornecedor"), "ativo")
        Me.CbFornTipo.DataBindings.Add("SelectedValue", ds.Tables("cpag_fornecedor"), "tipo")
        Me.CbFornModalidade.DataBindings.Add("SelectedValue", ds.Tables("cpag_fornecedor"), "modalidade")
        Me.CbFornCondicaoPagto.DataBindings.Add("SelectedValue", ds.Tables("cpag_fornecedor"), "condicao_pagto")
        Me.CbFornVeiculoProprio.DataBindings.Add("SelectedValue", ds.Tables("cpag_fornecedor"), "veiculo_proprio")

        ' The supplier controls bind to the cpag_fornecedor table, which has its own
        ' CurrencyManager, so its current row moves on its own and not with the main correspondent
        ' row.
        Me.FornInativadoEm.DataBindings.Add("Text", ds.Tables("cpag_fornecedor"), "baixa")
        Me.FornPrazoFrete.DataBindings.Add("Text", ds.Tables("cpag_fornecedor"), "prazo_frete")
        Me.FornLoteMinimo.DataBindings.Add("Text", ds.Tables("cpag_fornecedor"), "lote_minimo")
        Me.FornDiasEntrega.DataBindings.Add("Text", ds.Tables("cpag_fornecedor"), "dias_entrega")
        Me.FornPrazoPagto.DataBindings.Add("Text", ds.Tables("cpag_fornecedor"), "prazo_pagto")
        Me.FornDespesasAdministrativas.DataBindings.Add("Text", ds.Tables("cpag_fornecedor"), "despesas_Administrativa")
        Me.FornInformacoes.DataBindings.Add("Text", ds.Tables("cpag_fornecedor"), "informacoes_adicionais")
        Me.FornCodigo.DataBindings.Add("Text", ds.Tables("cpag_fornecedor"), "codigo")
        'V 116 NIT E INSS
        Me.FornNITINSSPIS.DataBindings.Add("Text", ds.Tables("cpag_fornecedor"), "NIT_INSS_PIS", True, DataSourceUpdateMode.OnPropertyChanged, String.Empty)
        Me.FornEntidadeSindical.DataBindings.Add("Text", ds.Tables("cpag_fornecedor"), "ENTIDADE_SINDICAL", True, DataSourceUpdateMode.OnPropertyChanged, String.Empty)

        ' Contador
        adapterContador = Me.SControle.CONT_CONTABILISTA(Sessao)
        adapterContador.SelectCommand.Parameters(":codigo").Value = "-1"
        adapterContador.Fill(ds, "cont_contabilista")

        Me.CbContAtivo.DataBindings.Add("SelectedValue", ds.Tables("cont_contabilista"), "ativo")
        Me.ContInativadoEm.DataBindings.Add("Text", ds.Tables("cont_contabilista"), "baixa")
        Me.ContCRC.DataBindings.Add("Text", ds.Tables("cont_contabilista"), "crc")
        Me.ContCodigo.DataBindings.Add("Text", ds.Tables("cont_contabilista"), "codigo")

        ' The representative table is loaded for every program code, even though its tab and
        ' combos are only set up for code 233.
        adapterRepresentante = Me.SControle.COML_REPRES(Sessao)
        adapterRepresentante.SelectCommand.Parameters(":codigo").Value = "-1"
        adapterRepresentante.Fill(ds, "coml_repres")

        Me.CbReprAtivo.DataBindings.Add("SelectedValue", ds.Tables("coml_repres"), "ativo")
        Me.ReprCodigo.DataBindings.Add("Text", ds.Tables("coml_repres"), "codigo")
        Me.ReprInativadoEm.DataBindings.Add("Text", ds.Tables("coml_repres"), "baixa")
        Me.ReprComissao.DataBindings.Add("Text", ds.Tables("coml_repres"), "comissao")
        Me.ReprComissaoFaturamento.DataBindings.Add("Text", ds.Tables("coml_repres"), "comissao_faturamento")
        Me.ReprComissaoFixa.DataBindings.Add("Text", ds.Tables("coml_repres"), "comissao_fixa")
        Me.ReprComissaoReduzida.DataBindings.Add("Text", ds.Tables("coml_repres"), "comissao_reduzida")
        Me.ReprCotaVenda.DataBindings.Add("Text", ds.Tables("coml_repres"), "cota")
        Me.ReprComissaoLiquidacao.DataBindings.Add("Text", ds.Tables("coml_repres"), "comissao_liquidacao")
        Me.ReprLogin.DataBindings.Add("Text", ds.Tables("coml_repres"), "login")
        Me.CbReprContaContabil.DataBindings.Add("SelectedValue", ds.Tables("coml_repres"), "conta_contabil")
        Me.CbReprGerente.DataBindings.Add("SelectedValue", ds.Tables("coml_repres"), "gerente_vendas")
        Me.CbReprSupervisor.DataBindings.Add("SelectedValue", ds.Tables("coml_repres"), "supervisor")
        Me.CbReprTabelaPreco.DataBindings.Add("SelectedValue", ds.Tables("coml_repres"), "tabela_preco")
        Me.CbReprTipo.DataBindings.Add("SelectedValue", ds.Tables("coml_repres"), "tipo")
        Me.CbReprTipoComissao.DataBindings.Add("SelectedValue", ds.Tables("coml_repres"), "tipo_comissao")
        Me.CbReprUsuario.DataBindings.Add("SelectedValue", ds.Tables("coml_repres"), "usuario")
        Me.cbFerias.DataBindings.Add("SelectedValue", ds.Tables("coml_repres"), "representante_ferias")

        ' These managers are fetched with the same DataTable objects the bindings used, so they
        ' are the managers that drive those controls. Setting, for example, cmFornecedor.Position
        ' moves every supplier field at once.
        cm = CType(Me.BindingContext(ds.Tables("sist_correntista")), CurrencyManager)
        cmFornecedor = CType(Me.BindingContext(ds.Tables("cpag_fornecedor")), CurrencyManager)
        cmContador = CType(Me.BindingContext(ds.Tables("cont_contabilista")), CurrencyManager)
        cmRepresentante = CType(Me.BindingContext(ds.Tables("coml_repres")), CurrencyManager)

        'Valor default do represnetante
        ds.Tables("coml_repres").Columns("comissao_faturamento").DefaultValue = 0.0
        ds.Tables("coml_repres").Columns("comissao").DefaultValue = 0.0
        ds.Tables("coml_repres").Columns("cota").DefaultValue = 0.0
        ds.Tables("coml_repres").Columns("comissao_liquidacao").DefaultValue = 0.0
        ds.Tables("coml_repres").Columns("comissao_reduzida").DefaultValue = 0.0
        ds.Tables("coml_repres").Columns("comissao_fixa").DefaultValue = 0.0
        ds.Tables("coml_repres").Columns("representante_ferias").DefaultValue = "N"
        ds.Tables("coml_repres").Columns("tipo").DefaultValue = "R"
        ds.Tables("coml_repres").Columns("ativo").DefaultValue = "S"

        ' The municipal activities grid is built from the shared style and placed in its panel.
        ' Its table is created with correntista "-1", in the same way as the main tables.
        c1TDBGridAtividadesMunicipais = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        PainelAtividadesMunicipais.Controls.Add(c1TDBGridAtividadesMunicipais)

        adapterAtividadesMunicipais = Me.SControle.SIST_CORRENTISTA_ATIVIDADE(Sessao)
        adapterAtividadesMunicipais.SelectCommand.Parameters(":correntista").Value = "-1"
        adapterAtividadesMunicipais.Fill(ds, "sist_correntista_atividade")

        c1TDBGridAtividadesMunicipais.SetDataBinding(ds, "sist_correntista_atividade")

        c1TDBGridAtividadesMunicipais.AllowFilter = False
        c1TDBGridAtividadesMunicipais.FilterBar = False
        ' Cols is reused for each grid in turn; it has to be reassigned to that grid's split
        ' before its columns are styled, or the settings would land on the previous grid.
        Cols = c1TDBGridAtividadesMunicipais.Splits(0).DisplayColumns

        c1TDBGridAtividadesMunicipais.Columns("atividade").Caption = "Atividade"
        Cols("atividade").Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols("atividade").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near

        c1TDBGridAtividadesMunicipais.ExtendRightColumn = True

        ' The key columns are hidden, so only the activity column shows. It is widened to 300 and,
        ' with ExtendRightColumn, fills the rest of the grid.
        Cols("correntista").Visible = False
        Cols("atividade_orig").Visible = False
        Cols("municipio").Visible = False

        Cols("atividade").Width = 300

        ' The activity list is built once, for the city selected at this moment. If no city is
        ' selected, SelectedValue is Nothing and Convert.ToInt32 gives 0. This line does not
        ' rebuild the list when the city changes.
        ComboAtividadeCorrentista = Me.ComboBelvebex.DropDownFiscAtividadeMunicipal(Sessao, BelvebexConecta.Default.MeuEstilo, Convert.ToInt32(CbCidade.SelectedValue), Me)
        c1TDBGridAtividadesMunicipais.Columns("atividade").DropDown = ComboAtividadeCorrentista
        ' With Translate on, the grid shows the dropdown's display text in place of the stored
        ' activity value. ButtonAlways keeps the dropdown button visible without the cell being
        ' entered.
        c1TDBGridAtividadesMunicipais.Columns("atividade").ValueItems.Translate = True
        c1TDBGridAtividadesMunicipais.Splits(0).DisplayColumns("atividade").ButtonAlways = True

        ' The vehicle grid follows the same pattern: the table is created with fornecedor "-1",
        ' the key columns are hidden and a dropdown is attached for picking vehicles.
        c1TDBGridVeiculosFornecedor = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        PainelVeiculosTransportador.Controls.Add(c1TDBGridVeiculosFornecedor)

        adapterVeiculosFornecedor = Me.SControle.CPAG_FORNECEDOR_VEICULO(Sessao)
        adapterVeiculosFornecedor.SelectCommand.Parameters(":fornecedor").Value = "-1"
        adapterVeiculosFornecedor.Fill(ds, "cpag_fornecedor_veiculo")

        c1TDBGridVeiculosFornecedor.SetDataBinding(ds, "cpag_fornecedor_veiculo")
        ' The navigator is bound with the same DataSet and member as the grid, so both use one
        ' position over the vehicle rows.
        NavVeiculosFornecedor.SetDataBinding(ds, "cpag_fornecedor_veiculo")
        c1TDBGridVeiculosFornecedor.AllowFilter = False
        c1TDBGridVeiculosFornecedor.FilterBar = False

        Cols = c1TDBGridVeiculosFornecedor.Splits(0).DisplayColumns

        c1TDBGridVeiculosFornecedor.Columns("veiculo").Caption = "Motorista/Placa"
        Cols("veiculo").Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols("veiculo").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near

        c1TDBGridVeiculosFornecedor.ExtendRightColumn = True

        Cols("fornecedor").Visible = False
        Cols("veiculo_orig").Visible = False

        Cols("veiculo").Width = 300

        ComboVeiculoFornecedor = Me.ComboBelvebex.DropDownCpagVeiculo(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridVeiculosFornecedor.Columns("veiculo").DropDown = ComboVeiculoFornecedor
        c1TDBGridVeiculosFornecedor.Columns("veiculo").ValueItems.Translate = True
        c1TDBGridVeiculosFornecedor.Splits(0).DisplayColumns("veiculo").ButtonAlways = True

        ' grade de regioes do representante (VENDEDOR)
        c1TDBGridRegioesRepresentante = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        painelRepresRegiao.Controls.Add(c1TDBGridRegioesRepresentante)

        ' The region table is created with repres "-1", so the grid starts with only rows that
        ' match that value. The repres key column is hidden below, leaving the region column as
        ' the one the user edits through the dropdown.
        adapterRegiaoRepresentante = Me.SControle.COML_REPRES_REGIAO(Sessao)
        adapterRegiaoRepresentante.SelectCommand.Parameters(":repres").Value = "-1"
        adapterRegiaoRepresentante.Fill(ds, "coml_repres_regiao")

        c1TDBGridRegioesRepresentante.SetDataBinding(ds, "coml_repres_regiao")

        c1TDBGridRegioesRepresentante.AllowFilter = False
        c1TDBGridRegioesRepresentante.FilterBar = False

        Cols = c1TDBGridRegioesRepresentante.Splits(0).DisplayColumns

        c1TDBGridRegioesRepresentante.Columns("regiao").Caption = "Região"
        Cols("regiao").Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols("regiao").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near

        c1TDBGridRegioesRepresentante.ExtendRightColumn = True

        Cols("repres").Visible = False

        Cols("regiao").Width = 300

        ' Unlike the activity list, the region and vehicle lists are keyed by the company code
        ' from settings, not by a value on the form.
        ComboRegiaoRepres = Me.ComboBelvebex.DropDownRegiao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridRegioesRepresentante.Columns("regiao").DropDown = ComboRegiaoRepres
        c1TDBGridRegioesRepresentante.Columns("regiao").ValueItems.Translate = True
        c1TDBGridRegioesRepresentante.Splits(0).DisplayColumns("regiao").ButtonAlways = True

        ' The selected code is read from the query grid's current row and that correspondent is
        ' then loaded. When the query returned no rows, the form opens with no record loaded. Any
        ' error raised while loading is shown to the user.
        Try
            If ds.Tables("consulta_correntista").Rows.Count > 0 Then
                ' The row index used here is the position of the manager for ds with member
                ' "consulta_correntista". The value of that row's codigo column is stored as text
                ' in codigoSelecionado, and ConsultaCorrentista then loads that correspondent.
                codigoSelecionado = ds.Tables("consulta_correntista").Rows(Me.BindingContext(ds, "consulta_correntista").Position).Item("codigo").ToString
                ConsultaCorrentista()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The tab area and panel are shown only after all binding and loading is done. The final
        ' Update repaints them at once, with their data in place.
        TabelaGuias.Visible = True
        PainelGuias.Visible = True

        Me.Update()

    End Sub


#End Region

End Class
