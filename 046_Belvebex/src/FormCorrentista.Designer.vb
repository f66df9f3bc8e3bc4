Partial Class FormCorrentista
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCorrentista))
        Me.c1PainelNavegaCorrentista = New C1.Win.C1InputPanel.C1InputPanel()
        Me.BtGravar = New C1.Win.C1InputPanel.InputButton()
        Me.BtPrimeiro = New C1.Win.C1InputPanel.InputButton()
        Me.BtAnterior = New C1.Win.C1InputPanel.InputButton()
        Me.NavConsultaCorrentista = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtProximo = New C1.Win.C1InputPanel.InputButton()
        Me.BtUltimo = New C1.Win.C1InputPanel.InputButton()
        Me.BtInserir = New C1.Win.C1InputPanel.InputButton()
        Me.LblPesquisa = New C1.Win.C1InputPanel.InputLabel()
        Me.LblObs = New System.Windows.Forms.Label()
        Me.CorrOBS = New C1.Win.C1Input.C1TextBox()
        Me.PainelGuias = New System.Windows.Forms.Panel()
        Me.TabelaGuias = New C1.Win.C1Command.C1DockingTab()
        Me.GuiaDadosBasicos = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelDadosBasicos = New System.Windows.Forms.Panel()
        Me.CorrCbOptanteSimples = New C1.Win.C1List.C1Combo()
        Me.LblOptanteSimples = New System.Windows.Forms.Label()
        Me.LblAlteracao = New System.Windows.Forms.Label()
        Me.CorrUsuarioAlteracao = New C1.Win.C1Input.C1TextBox()
        Me.LblDatacadastro = New System.Windows.Forms.Label()
        Me.CorrDataCadastro = New C1.Win.C1Input.C1TextBox()
        Me.LblUltimaAlteracao = New System.Windows.Forms.Label()
        Me.CorrUltimaAlteracao = New C1.Win.C1Input.C1TextBox()
        Me.GrupoTelefone = New System.Windows.Forms.GroupBox()
        Me.CorrDDDFax = New C1.Win.C1Input.C1TextBox()
        Me.CorrDDDAlternativo = New C1.Win.C1Input.C1TextBox()
        Me.CorrDDDCelular = New C1.Win.C1Input.C1TextBox()
        Me.CorrDDDFone = New C1.Win.C1Input.C1TextBox()
        Me.CorrTelefone = New C1.Win.C1Input.C1TextBox()
        Me.LblTelefone = New System.Windows.Forms.Label()
        Me.CorrCelular = New C1.Win.C1Input.C1TextBox()
        Me.LblCelular = New System.Windows.Forms.Label()
        Me.CorrFoneAlternativo = New C1.Win.C1Input.C1TextBox()
        Me.LblFoneAlternativo = New System.Windows.Forms.Label()
        Me.LblFax = New System.Windows.Forms.Label()
        Me.CorrFax = New C1.Win.C1Input.C1TextBox()
        Me.LblGrupoEconomico = New System.Windows.Forms.Label()
        Me.cbGrupoEconomico = New C1.Win.C1List.C1Combo()
        Me.LblCadastradoPor = New System.Windows.Forms.Label()
        Me.CorrCadastradoPor = New C1.Win.C1Input.C1TextBox()
        Me.LblCPFCnpj = New System.Windows.Forms.Label()
        Me.LblNomeFantasia = New System.Windows.Forms.Label()
        Me.LblNome = New System.Windows.Forms.Label()
        Me.LblCodigo = New System.Windows.Forms.Label()
        Me.CorrCodigo = New C1.Win.C1Input.C1TextBox()
        Me.CorrCpfCnpj = New C1.Win.C1Input.C1TextBox()
        Me.CorrNome = New C1.Win.C1Input.C1TextBox()
        Me.CorrNomeFantasia = New C1.Win.C1Input.C1TextBox()
        Me.GrupoEndeComunica = New System.Windows.Forms.GroupBox()
        Me.CorrEndereco = New C1.Win.C1Input.C1TextBox()
        Me.LblEndereco = New System.Windows.Forms.Label()
        Me.CorrNumero = New C1.Win.C1Input.C1TextBox()
        Me.LblNumero = New System.Windows.Forms.Label()
        Me.LblHomePage = New System.Windows.Forms.Label()
        Me.LblPessoaContato = New System.Windows.Forms.Label()
        Me.CorrSite = New C1.Win.C1Input.C1TextBox()
        Me.LblInscEstadual = New System.Windows.Forms.Label()
        Me.CorrComplemento = New C1.Win.C1Input.C1TextBox()
        Me.LblRG = New System.Windows.Forms.Label()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.CorrInscEstadual = New C1.Win.C1Input.C1TextBox()
        Me.CorrRG = New C1.Win.C1Input.C1TextBox()
        Me.CorrPessoaContato = New C1.Win.C1Input.C1TextBox()
        Me.CorrEmail = New C1.Win.C1Input.C1TextBox()
        Me.CorrInscMunicipal = New C1.Win.C1Input.C1TextBox()
        Me.LblInscMunicipal = New System.Windows.Forms.Label()
        Me.LblComplemento = New System.Windows.Forms.Label()
        Me.CorrBairro = New C1.Win.C1Input.C1TextBox()
        Me.LblBairro = New System.Windows.Forms.Label()
        Me.CbCidade = New C1.Win.C1List.C1Combo()
        Me.LblCidade = New System.Windows.Forms.Label()
        Me.CorrCaixaPostal = New C1.Win.C1Input.C1TextBox()
        Me.LblCaixaPostal = New System.Windows.Forms.Label()
        Me.CorrCep = New C1.Win.C1Input.C1TextBox()
        Me.LblCep = New System.Windows.Forms.Label()
        Me.GuiaInformacoesBancarias = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelOutrasInformacoes = New System.Windows.Forms.Panel()
        Me.grupoPrimeiraConta = New System.Windows.Forms.GroupBox()
        Me.CorrAgencia = New C1.Win.C1Input.C1TextBox()
        Me.CbBanco = New C1.Win.C1List.C1Combo()
        Me.CorrConta = New C1.Win.C1Input.C1TextBox()
        Me.LbltitularConta = New System.Windows.Forms.Label()
        Me.CorrTitular = New C1.Win.C1Input.C1TextBox()
        Me.LblBanco = New System.Windows.Forms.Label()
        Me.CorrDigitoAgencia = New C1.Win.C1Input.C1TextBox()
        Me.LblContaDigito = New System.Windows.Forms.Label()
        Me.CorrDigitoConta = New C1.Win.C1Input.C1TextBox()
        Me.LblAgencia = New System.Windows.Forms.Label()
        Me.GrupoContaBancariaAlternativa = New System.Windows.Forms.GroupBox()
        Me.CorrAgenciaAlternativa = New C1.Win.C1Input.C1TextBox()
        Me.CbBancoAlternativo = New C1.Win.C1List.C1Combo()
        Me.CorrContaAlternativa = New C1.Win.C1Input.C1TextBox()
        Me.label17 = New System.Windows.Forms.Label()
        Me.CorrTitularContaAlternativa = New C1.Win.C1Input.C1TextBox()
        Me.label18 = New System.Windows.Forms.Label()
        Me.CorrDigitoAgenciaAlternativa = New C1.Win.C1Input.C1TextBox()
        Me.label19 = New System.Windows.Forms.Label()
        Me.CorrDigitoContaAlternativa = New C1.Win.C1Input.C1TextBox()
        Me.label20 = New System.Windows.Forms.Label()
        Me.GuiaGradeFornecedor = New C1.Win.C1Command.C1DockingTabPage()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.painelClassificacaoFornecedor = New System.Windows.Forms.Panel()
        Me.FornEntidadeSindical = New C1.Win.C1Input.C1TextBox()
        Me.LblEntidadeSindical = New System.Windows.Forms.Label()
        Me.FornNITINSSPIS = New C1.Win.C1Input.C1TextBox()
        Me.LblForNITPIS = New System.Windows.Forms.Label()
        Me.LblFornInformacoesAdicionais = New System.Windows.Forms.Label()
        Me.FornInformacoes = New C1.Win.C1Input.C1TextBox()
        Me.FornDespesasAdministrativas = New C1.Win.C1Input.C1TextBox()
        Me.LblFornDespesasAdministrativas = New System.Windows.Forms.Label()
        Me.CbFornVeiculoProprio = New C1.Win.C1List.C1Combo()
        Me.LblveiculoProprio = New System.Windows.Forms.Label()
        Me.FornPrazoPagto = New C1.Win.C1Input.C1TextBox()
        Me.LblPrazoPagto = New System.Windows.Forms.Label()
        Me.FornDiasEntrega = New C1.Win.C1Input.C1TextBox()
        Me.LblFornDiasEntrega = New System.Windows.Forms.Label()
        Me.FornLoteMinimo = New C1.Win.C1Input.C1TextBox()
        Me.LblFornLoteMinimo = New System.Windows.Forms.Label()
        Me.FornPrazoFrete = New C1.Win.C1Input.C1TextBox()
        Me.LblFornPrazoFrete = New System.Windows.Forms.Label()
        Me.CbFornCondicaoPagto = New C1.Win.C1List.C1Combo()
        Me.LblFornCondicaoPagto = New System.Windows.Forms.Label()
        Me.CbFornModalidade = New C1.Win.C1List.C1Combo()
        Me.LblFornModalidade = New System.Windows.Forms.Label()
        Me.CbFornTipo = New C1.Win.C1List.C1Combo()
        Me.LblFornTipo = New System.Windows.Forms.Label()
        Me.CbFornContaContabil = New C1.Win.C1List.C1Combo()
        Me.LblContaContabilForn = New System.Windows.Forms.Label()
        Me.cbFornAtivo = New C1.Win.C1List.C1Combo()
        Me.LblFornAtivo = New System.Windows.Forms.Label()
        Me.LblFornInativadoEm = New System.Windows.Forms.Label()
        Me.FornInativadoEm = New C1.Win.C1Input.C1TextBox()
        Me.PainelInsereFornecedor = New C1.Win.C1InputPanel.C1InputPanel()
        Me.BtInserirFornecedor = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaGradeAtividade = New C1.Win.C1Command.C1DockingTabPage()
        Me.PainelAtividadesMunicipais = New System.Windows.Forms.Panel()
        Me.GuiaVeiculosTransportador = New C1.Win.C1Command.C1DockingTabPage()
        Me.PainelVeiculosTransportador = New System.Windows.Forms.Panel()
        Me.c1PainelControleVeiculos = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavVeiculosFornecedor = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.GuiaContador = New C1.Win.C1Command.C1DockingTabPage()
        Me.PainelContador = New System.Windows.Forms.Panel()
        Me.ContCRC = New C1.Win.C1Input.C1TextBox()
        Me.LblContCRC = New System.Windows.Forms.Label()
        Me.CbContAtivo = New C1.Win.C1List.C1Combo()
        Me.LblContAtivo = New System.Windows.Forms.Label()
        Me.LblContInativadoEm = New System.Windows.Forms.Label()
        Me.ContInativadoEm = New C1.Win.C1Input.C1TextBox()
        Me.painelInsereContabilista = New C1.Win.C1InputPanel.C1InputPanel()
        Me.BtInsereContabilista = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaRepresentante = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelRepresentante = New System.Windows.Forms.Panel()
        Me.cbFerias = New C1.Win.C1List.C1Combo()
        Me.LblRepres = New System.Windows.Forms.Label()
        Me.GrupoRepresRegiao = New System.Windows.Forms.GroupBox()
        Me.painelRepresRegiao = New System.Windows.Forms.Panel()
        Me.GrupoReprComissao = New System.Windows.Forms.GroupBox()
        Me.ReprComissaoReduzida = New C1.Win.C1Input.C1TextBox()
        Me.LblReprPercComissaoReduzida = New System.Windows.Forms.Label()
        Me.ReprComissaoFixa = New C1.Win.C1Input.C1TextBox()
        Me.LblReprPercComissaoFixa = New System.Windows.Forms.Label()
        Me.ReprComissaoLiquidacao = New C1.Win.C1Input.C1TextBox()
        Me.LblReprPercPagoLiquidacao = New System.Windows.Forms.Label()
        Me.ReprComissaoFaturamento = New C1.Win.C1Input.C1TextBox()
        Me.LblReprPercFaturamento = New System.Windows.Forms.Label()
        Me.ReprComissao = New C1.Win.C1Input.C1TextBox()
        Me.LblReprComissao = New System.Windows.Forms.Label()
        Me.CbReprTabelaPreco = New C1.Win.C1List.C1Combo()
        Me.LblTabelaPreco = New System.Windows.Forms.Label()
        Me.CbReprUsuario = New C1.Win.C1List.C1Combo()
        Me.LblReprUsuario = New System.Windows.Forms.Label()
        Me.CbReprGerente = New C1.Win.C1List.C1Combo()
        Me.LblReprGerente = New System.Windows.Forms.Label()
        Me.CbReprSupervisor = New C1.Win.C1List.C1Combo()
        Me.LblReprSupervisor = New System.Windows.Forms.Label()
        Me.CbReprTipo = New C1.Win.C1List.C1Combo()
        Me.LblReprTipoRepresentante = New System.Windows.Forms.Label()
        Me.CbReprTipoComissao = New C1.Win.C1List.C1Combo()
        Me.LblReprTipoComissao = New System.Windows.Forms.Label()
        Me.CbReprContaContabil = New C1.Win.C1List.C1Combo()
        Me.LblReprContaContabil = New System.Windows.Forms.Label()
        Me.ReprCotaVenda = New C1.Win.C1Input.C1TextBox()
        Me.LblCotaVenda = New System.Windows.Forms.Label()
        Me.CbReprAtivo = New C1.Win.C1List.C1Combo()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.ReprInativadoEm = New C1.Win.C1Input.C1TextBox()
        Me.painelInsereRepresentante = New C1.Win.C1InputPanel.C1InputPanel()
        Me.BtInserirRepresentante = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaClienteComerciais = New C1.Win.C1Command.C1DockingTabPage()
        Me.TxtCliValorApara = New C1.Win.C1Input.C1TextBox()
        Me.LblValorApara = New System.Windows.Forms.Label()
        Me.TxtCliApara = New C1.Win.C1Input.C1TextBox()
        Me.LblApara = New System.Windows.Forms.Label()
        Me.TxtCliPrevisaoVendas = New C1.Win.C1Input.C1TextBox()
        Me.LblPrevisaoVendas = New System.Windows.Forms.Label()
        Me.TxtCliVenctoCadastro = New C1.Win.C1Input.C1TextBox()
        Me.LblVenctoCadastro = New System.Windows.Forms.Label()
        Me.LblDataNascFundacao = New System.Windows.Forms.Label()
        Me.TxtCliDataFundacao = New C1.Win.C1Input.C1TextBox()
        Me.painelInsereCliente = New C1.Win.C1InputPanel.C1InputPanel()
        Me.btInsereCliente = New C1.Win.C1InputPanel.InputButton()
        Me.GrupoCliTransporte = New System.Windows.Forms.GroupBox()
        Me.ch_plastificado = New System.Windows.Forms.CheckBox()
        Me.ch_cantoneira = New System.Windows.Forms.CheckBox()
        Me.ch_fitado = New System.Windows.Forms.CheckBox()
        Me.ch_paletizado = New System.Windows.Forms.CheckBox()
        Me.CbCliMotivo = New C1.Win.C1List.C1Combo()
        Me.LblCliMotivo = New System.Windows.Forms.Label()
        Me.CbCliAtivo = New C1.Win.C1List.C1Combo()
        Me.LblCliAtivo = New System.Windows.Forms.Label()
        Me.LblCliInativadoEm = New System.Windows.Forms.Label()
        Me.CbCliInativadoEm = New C1.Win.C1Input.C1TextBox()
        Me.LblObsComerciais = New System.Windows.Forms.Label()
        Me.TxtCliObsComerciais = New C1.Win.C1Input.C1TextBox()
        Me.CbCliPreCadastro = New C1.Win.C1List.C1Combo()
        Me.LblPreCadastro = New System.Windows.Forms.Label()
        Me.CbCliRegiao = New C1.Win.C1List.C1Combo()
        Me.LblRegiaoCliente = New System.Windows.Forms.Label()
        Me.TxtCliCapitalSocial = New C1.Win.C1Input.C1TextBox()
        Me.LblCliCapitalSocial = New System.Windows.Forms.Label()
        Me.LblDistanciaAteCliente = New System.Windows.Forms.Label()
        Me.TxtCliDistancia = New C1.Win.C1Input.C1TextBox()
        Me.CbCliContaContabil = New C1.Win.C1List.C1Combo()
        Me.LblContaContabil = New System.Windows.Forms.Label()
        Me.LblCliDataPesquisa = New System.Windows.Forms.Label()
        Me.TxtCliDataPesquisa = New C1.Win.C1Input.C1TextBox()
        Me.CbCliPesquisaSatisfacao = New C1.Win.C1List.C1Combo()
        Me.LblCliPesquisaSatisfacao = New System.Windows.Forms.Label()
        Me.CbCliSegmento = New C1.Win.C1List.C1Combo()
        Me.LblCliSegmento = New System.Windows.Forms.Label()
        Me.CbCliVendedorExterno = New C1.Win.C1List.C1Combo()
        Me.LblCliVendedorExterno = New System.Windows.Forms.Label()
        Me.CbCliRepresentante = New C1.Win.C1List.C1Combo()
        Me.LblCliRepres = New System.Windows.Forms.Label()
        Me.GuiaFaturamento = New C1.Win.C1Command.C1DockingTabPage()
        Me.cbCliTabelaPreco = New C1.Win.C1List.C1Combo()
        Me.LblCliTabelaPreco = New System.Windows.Forms.Label()
        Me.TxtFaturamentoAteDia = New C1.Win.C1Input.C1TextBox()
        Me.LblFaturamentoLiberadoAteDia = New System.Windows.Forms.Label()
        Me.LblCobrarTaxa = New System.Windows.Forms.Label()
        Me.cbCliTaxaEmbarque = New C1.Win.C1List.C1Combo()
        Me.TxtCliTaxaEmbarque = New C1.Win.C1Input.C1TextBox()
        Me.LblTaxaEmbarque = New System.Windows.Forms.Label()
        Me.cbCliTabelaImpostos = New C1.Win.C1List.C1Combo()
        Me.LblTabelaImpostosTributaveis = New System.Windows.Forms.Label()
        Me.LblVeiculoTransporte = New System.Windows.Forms.Label()
        Me.cbCliVeiculoTransporte = New C1.Win.C1List.C1Combo()
        Me.LblTipoFrete = New System.Windows.Forms.Label()
        Me.cbCliTipoFrete = New C1.Win.C1List.C1Combo()
        Me.LblTipoSOS = New System.Windows.Forms.Label()
        Me.cbCliTipoSOS = New C1.Win.C1List.C1Combo()
        Me.TxtCliSOS = New C1.Win.C1Input.C1TextBox()
        Me.LblCliSOS = New System.Windows.Forms.Label()
        Me.LblEmiteNota = New System.Windows.Forms.Label()
        Me.cbCliEmiteNota = New C1.Win.C1List.C1Combo()
        Me.LblExibeVenctoFatura = New System.Windows.Forms.Label()
        Me.cbCliExibirVenctoNF = New C1.Win.C1List.C1Combo()
        Me.CbCliTransportadora = New C1.Win.C1List.C1Combo()
        Me.CbCliObsNota = New C1.Win.C1List.C1Combo()
        Me.LblCliObsNota = New System.Windows.Forms.Label()
        Me.LblTransportadora = New System.Windows.Forms.Label()
        Me.CbCliClassifFiscal = New C1.Win.C1List.C1Combo()
        Me.LblCliClassifFiscal = New System.Windows.Forms.Label()
        Me.CbCliConsumidorFinal = New C1.Win.C1List.C1Combo()
        Me.LblCliConsumidorFinal = New System.Windows.Forms.Label()
        Me.LblCliNaoFaturarICMS = New System.Windows.Forms.Label()
        Me.CbCliNaoFaturaICMS = New C1.Win.C1List.C1Combo()
        Me.LblCliDataSaidaNF = New System.Windows.Forms.Label()
        Me.ch_area_livre_comercio = New System.Windows.Forms.CheckBox()
        Me.CbCliDataSaidaNF = New C1.Win.C1List.C1Combo()
        Me.TxtCliSuframa = New C1.Win.C1Input.C1TextBox()
        Me.LblCliSuframa = New System.Windows.Forms.Label()
        Me.GuiaClienteCobrancaEntrega = New C1.Win.C1Command.C1DockingTabPage()
        Me.BtEnderecoEntrega = New C1.Win.C1Input.C1Button()
        Me.BtEnderecoCobranca = New C1.Win.C1Input.C1Button()
        Me.GrupoEnderecoEntrega = New System.Windows.Forms.GroupBox()
        Me.TxtCliDDDFoneEnt = New C1.Win.C1Input.C1TextBox()
        Me.TxtCliFoneEnt = New C1.Win.C1Input.C1TextBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.TxtCliEnderecoEnt = New C1.Win.C1Input.C1TextBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.TxtCliNumeroEnt = New C1.Win.C1Input.C1TextBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.TxtCliBairroEnt = New C1.Win.C1Input.C1TextBox()
        Me.label9 = New System.Windows.Forms.Label()
        Me.cbCliCidadeEnt = New C1.Win.C1List.C1Combo()
        Me.label10 = New System.Windows.Forms.Label()
        Me.TxtCliCepEnt = New C1.Win.C1Input.C1TextBox()
        Me.label16 = New System.Windows.Forms.Label()
        Me.GrupoEnderecoCobranca = New System.Windows.Forms.GroupBox()
        Me.TxtCliDDDFaxCob = New C1.Win.C1Input.C1TextBox()
        Me.TxtCliDDDFoneCob = New C1.Win.C1Input.C1TextBox()
        Me.label11 = New System.Windows.Forms.Label()
        Me.TxtCliFoneCob = New C1.Win.C1Input.C1TextBox()
        Me.TxtCliFaxCob = New C1.Win.C1Input.C1TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.TxtCliEnderecoCob = New C1.Win.C1Input.C1TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.TxtCliNumeroCob = New C1.Win.C1Input.C1TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.cbCliBairroCob = New C1.Win.C1Input.C1TextBox()
        Me.label12 = New System.Windows.Forms.Label()
        Me.cbCliCidadeCob = New C1.Win.C1List.C1Combo()
        Me.label13 = New System.Windows.Forms.Label()
        Me.TxtCliCXPostalCob = New C1.Win.C1Input.C1TextBox()
        Me.label14 = New System.Windows.Forms.Label()
        Me.TxtCliCepCob = New C1.Win.C1Input.C1TextBox()
        Me.label15 = New System.Windows.Forms.Label()
        Me.GuiaClienteFinanceiro = New C1.Win.C1Command.C1DockingTabPage()
        Me.chNaoGerarComissaoParaRepres = New System.Windows.Forms.CheckBox()
        Me.c1TextBox34 = New C1.Win.C1Input.C1TextBox()
        Me.c1TextBox33 = New C1.Win.C1Input.C1TextBox()
        Me.c1TextBox32 = New C1.Win.C1Input.C1TextBox()
        Me.c1TextBox31 = New C1.Win.C1Input.C1TextBox()
        Me.c1TextBox30 = New C1.Win.C1Input.C1TextBox()
        Me.LblDiasSemanaPagto = New System.Windows.Forms.Label()
        Me.LblDiasMesFaturar = New System.Windows.Forms.Label()
        Me.ch_dias_semana = New System.Windows.Forms.CheckedListBox()
        Me.ch_dias_do_mes = New System.Windows.Forms.CheckedListBox()
        Me.c1Combo13 = New C1.Win.C1List.C1Combo()
        Me.LblCliAlteracaoPrazo = New System.Windows.Forms.Label()
        Me.LblCliPrazoPagto = New System.Windows.Forms.Label()
        Me.c1Combo12 = New C1.Win.C1List.C1Combo()
        Me.LblCondicaoPagto = New System.Windows.Forms.Label()
        Me.LblCliDescontoAcrescimo = New System.Windows.Forms.Label()
        Me.c1Combo3 = New C1.Win.C1List.C1Combo()
        Me.LblTipoLimite = New System.Windows.Forms.Label()
        Me.ch_cli_credito_liberado = New System.Windows.Forms.CheckBox()
        Me.LblCliValorCreditoLiberado = New System.Windows.Forms.Label()
        Me.LblLimiteCredito = New System.Windows.Forms.Label()
        Me.LblCliClassifFinanceira = New System.Windows.Forms.Label()
        Me.GuiaClienteContatos = New C1.Win.C1Command.C1DockingTabPage()
        Me.GuiaClienteFantasiaSociedade = New C1.Win.C1Command.C1DockingTabPage()
        Me.ToolTipCorrentista = New System.Windows.Forms.ToolTip(Me.components)
        Me.c1TextBox29 = New C1.Win.C1Input.C1TextBox()
        Me.c1TextBox18 = New C1.Win.C1Input.C1TextBox()
        Me.c1TextBox19 = New C1.Win.C1Input.C1TextBox()
        Me.c1TextBox20 = New C1.Win.C1Input.C1TextBox()
        Me.c1TextBox28 = New C1.Win.C1Input.C1TextBox()
        Me.BtPesquisa = New C1.Win.C1Input.C1Button()
        Me.painelPesquisa = New System.Windows.Forms.Panel()
        Me.painelConsulta = New System.Windows.Forms.Panel()
        Me.ReprLogin = New C1.Win.C1Input.C1TextBox()
        Me.ContCodigo = New C1.Win.C1Input.C1TextBox()
        Me.ReprCodigo = New C1.Win.C1Input.C1TextBox()
        Me.CorrLogin = New C1.Win.C1Input.C1TextBox()
        Me.FornCodigo = New C1.Win.C1Input.C1TextBox()
        Me.CorrUsuarioCadastro = New C1.Win.C1Input.C1TextBox()
        Me.CorrBloqueado = New C1.Win.C1Input.C1TextBox()
        Me.TxtPesquisa = New System.Windows.Forms.TextBox()
        Me.TxtPesquisaCodigo = New System.Windows.Forms.TextBox()
        Me.LblCodigoConsulta = New System.Windows.Forms.Label()
        Me.BtConsultar = New System.Windows.Forms.Button()
        CType(Me.c1PainelNavegaCorrentista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrOBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PainelGuias.SuspendLayout()
        CType(Me.TabelaGuias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabelaGuias.SuspendLayout()
        Me.GuiaDadosBasicos.SuspendLayout()
        Me.painelDadosBasicos.SuspendLayout()
        CType(Me.CorrCbOptanteSimples, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrUsuarioAlteracao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrDataCadastro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrUltimaAlteracao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrupoTelefone.SuspendLayout()
        CType(Me.CorrDDDFax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrDDDAlternativo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrDDDCelular, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrDDDFone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrTelefone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrCelular, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrFoneAlternativo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrFax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbGrupoEconomico, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrCadastradoPor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrCpfCnpj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrNome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrNomeFantasia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrupoEndeComunica.SuspendLayout()
        CType(Me.CorrEndereco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrNumero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrSite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrComplemento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrInscEstadual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrRG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrPessoaContato, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrInscMunicipal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrBairro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCidade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrCaixaPostal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrCep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaInformacoesBancarias.SuspendLayout()
        Me.painelOutrasInformacoes.SuspendLayout()
        Me.grupoPrimeiraConta.SuspendLayout()
        CType(Me.CorrAgencia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbBanco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrConta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrTitular, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrDigitoAgencia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrDigitoConta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrupoContaBancariaAlternativa.SuspendLayout()
        CType(Me.CorrAgenciaAlternativa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbBancoAlternativo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrContaAlternativa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrTitularContaAlternativa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrDigitoAgenciaAlternativa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrDigitoContaAlternativa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaGradeFornecedor.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.painelClassificacaoFornecedor.SuspendLayout()
        CType(Me.FornEntidadeSindical, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FornNITINSSPIS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FornInformacoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FornDespesasAdministrativas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbFornVeiculoProprio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FornPrazoPagto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FornDiasEntrega, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FornLoteMinimo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FornPrazoFrete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbFornCondicaoPagto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbFornModalidade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbFornTipo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbFornContaContabil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFornAtivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FornInativadoEm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PainelInsereFornecedor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaGradeAtividade.SuspendLayout()
        Me.GuiaVeiculosTransportador.SuspendLayout()
        CType(Me.c1PainelControleVeiculos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaContador.SuspendLayout()
        Me.PainelContador.SuspendLayout()
        CType(Me.ContCRC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbContAtivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContInativadoEm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.painelInsereContabilista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaRepresentante.SuspendLayout()
        Me.painelRepresentante.SuspendLayout()
        CType(Me.cbFerias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrupoRepresRegiao.SuspendLayout()
        Me.GrupoReprComissao.SuspendLayout()
        CType(Me.ReprComissaoReduzida, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReprComissaoFixa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReprComissaoLiquidacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReprComissaoFaturamento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReprComissao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbReprTabelaPreco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbReprUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbReprGerente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbReprSupervisor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbReprTipo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbReprTipoComissao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbReprContaContabil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReprCotaVenda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbReprAtivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReprInativadoEm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.painelInsereRepresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaClienteComerciais.SuspendLayout()
        CType(Me.TxtCliValorApara, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliApara, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliPrevisaoVendas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliVenctoCadastro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliDataFundacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.painelInsereCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrupoCliTransporte.SuspendLayout()
        CType(Me.CbCliMotivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCliAtivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCliInativadoEm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliObsComerciais, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCliPreCadastro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCliRegiao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliCapitalSocial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliDistancia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCliContaContabil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliDataPesquisa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCliPesquisaSatisfacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCliSegmento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCliVendedorExterno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCliRepresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaFaturamento.SuspendLayout()
        CType(Me.cbCliTabelaPreco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtFaturamentoAteDia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCliTaxaEmbarque, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliTaxaEmbarque, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCliTabelaImpostos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCliVeiculoTransporte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCliTipoFrete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCliTipoSOS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliSOS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCliEmiteNota, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCliExibirVenctoNF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCliTransportadora, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCliObsNota, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCliClassifFiscal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCliConsumidorFinal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCliNaoFaturaICMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCliDataSaidaNF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliSuframa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaClienteCobrancaEntrega.SuspendLayout()
        Me.GrupoEnderecoEntrega.SuspendLayout()
        CType(Me.TxtCliDDDFoneEnt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliFoneEnt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliEnderecoEnt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliNumeroEnt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliBairroEnt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCliCidadeEnt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliCepEnt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrupoEnderecoCobranca.SuspendLayout()
        CType(Me.TxtCliDDDFaxCob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliDDDFoneCob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliFoneCob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliFaxCob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliEnderecoCob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliNumeroCob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCliBairroCob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCliCidadeCob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliCXPostalCob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCliCepCob, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaClienteFinanceiro.SuspendLayout()
        CType(Me.c1TextBox34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1TextBox33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1TextBox32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1TextBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1TextBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1Combo13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1Combo12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1Combo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1TextBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1TextBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1TextBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1TextBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1TextBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelPesquisa.SuspendLayout()
        Me.painelConsulta.SuspendLayout()
        CType(Me.ReprLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReprCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FornCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrUsuarioCadastro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrBloqueado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'c1PainelNavegaCorrentista
        '
        Me.c1PainelNavegaCorrentista.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelNavegaCorrentista.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelNavegaCorrentista.Items.Add(Me.BtGravar)
        Me.c1PainelNavegaCorrentista.Items.Add(Me.BtPrimeiro)
        Me.c1PainelNavegaCorrentista.Items.Add(Me.BtAnterior)
        Me.c1PainelNavegaCorrentista.Items.Add(Me.NavConsultaCorrentista)
        Me.c1PainelNavegaCorrentista.Items.Add(Me.BtProximo)
        Me.c1PainelNavegaCorrentista.Items.Add(Me.BtUltimo)
        Me.c1PainelNavegaCorrentista.Items.Add(Me.BtInserir)
        Me.c1PainelNavegaCorrentista.Items.Add(Me.LblPesquisa)
        Me.c1PainelNavegaCorrentista.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelNavegaCorrentista.Name = "c1PainelNavegaCorrentista"
        Me.c1PainelNavegaCorrentista.Size = New System.Drawing.Size(845, 33)
        Me.c1PainelNavegaCorrentista.TabIndex = 24
        Me.c1PainelNavegaCorrentista.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Custom
        '
        'BtGravar
        '
        Me.BtGravar.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravar.Height = 24
        Me.BtGravar.Image = CType(resources.GetObject("BtGravar.Image"), System.Drawing.Image)
        Me.BtGravar.Name = "BtGravar"
        Me.BtGravar.Text = "Gravar"
        '
        'BtPrimeiro
        '
        Me.BtPrimeiro.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtPrimeiro.Height = 25
        Me.BtPrimeiro.Image = CType(resources.GetObject("BtPrimeiro.Image"), System.Drawing.Image)
        Me.BtPrimeiro.Name = "BtPrimeiro"
        Me.BtPrimeiro.ToolTipText = "Primeiro Registro"
        '
        'BtAnterior
        '
        Me.BtAnterior.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtAnterior.Height = 25
        Me.BtAnterior.Image = CType(resources.GetObject("BtAnterior.Image"), System.Drawing.Image)
        Me.BtAnterior.Name = "BtAnterior"
        Me.BtAnterior.ToolTipText = "Registro Anterior"
        '
        'NavConsultaCorrentista
        '
        Me.NavConsultaCorrentista.AddNewImage = CType(resources.GetObject("NavConsultaCorrentista.AddNewImage"), System.Drawing.Image)
        Me.NavConsultaCorrentista.AddNewToolTip = "Novo"
        Me.NavConsultaCorrentista.ApplyImage = CType(resources.GetObject("NavConsultaCorrentista.ApplyImage"), System.Drawing.Image)
        Me.NavConsultaCorrentista.ApplyToolTip = "Aplicar alterações"
        Me.NavConsultaCorrentista.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavConsultaCorrentista.CancelImage = CType(resources.GetObject("NavConsultaCorrentista.CancelImage"), System.Drawing.Image)
        Me.NavConsultaCorrentista.CancelToolTip = "Cancelar alterações"
        Me.NavConsultaCorrentista.CountLabelFormat = "de {0}"
        Me.NavConsultaCorrentista.DeleteImage = CType(resources.GetObject("NavConsultaCorrentista.DeleteImage"), System.Drawing.Image)
        Me.NavConsultaCorrentista.DeleteToolTip = "Excluir"
        Me.NavConsultaCorrentista.ElementHeight = 18
        Me.NavConsultaCorrentista.Height = 25
        Me.NavConsultaCorrentista.MoveFirstImage = CType(resources.GetObject("NavConsultaCorrentista.MoveFirstImage"), System.Drawing.Image)
        Me.NavConsultaCorrentista.MoveFirstToolTip = "Primeiro"
        Me.NavConsultaCorrentista.MoveLastImage = CType(resources.GetObject("NavConsultaCorrentista.MoveLastImage"), System.Drawing.Image)
        Me.NavConsultaCorrentista.MoveLastToolTip = "Último"
        Me.NavConsultaCorrentista.MoveNextImage = CType(resources.GetObject("NavConsultaCorrentista.MoveNextImage"), System.Drawing.Image)
        Me.NavConsultaCorrentista.MoveNextToolTip = "Próximo"
        Me.NavConsultaCorrentista.MovePreviousImage = CType(resources.GetObject("NavConsultaCorrentista.MovePreviousImage"), System.Drawing.Image)
        Me.NavConsultaCorrentista.MovePreviousToolTip = "Anterior"
        Me.NavConsultaCorrentista.Name = "NavConsultaCorrentista"
        Me.NavConsultaCorrentista.NavigatorItems = CType(12, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavConsultaCorrentista.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtProximo
        '
        Me.BtProximo.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtProximo.Height = 25
        Me.BtProximo.Image = CType(resources.GetObject("BtProximo.Image"), System.Drawing.Image)
        Me.BtProximo.Name = "BtProximo"
        Me.BtProximo.ToolTipText = "Próximo Registro"
        '
        'BtUltimo
        '
        Me.BtUltimo.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtUltimo.Height = 25
        Me.BtUltimo.Image = CType(resources.GetObject("BtUltimo.Image"), System.Drawing.Image)
        Me.BtUltimo.Name = "BtUltimo"
        Me.BtUltimo.ToolTipText = "Último Registro"
        '
        'BtInserir
        '
        Me.BtInserir.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtInserir.Height = 25
        Me.BtInserir.Image = CType(resources.GetObject("BtInserir.Image"), System.Drawing.Image)
        Me.BtInserir.Name = "BtInserir"
        Me.BtInserir.ToolTipText = "Inserir Registro"
        '
        'LblPesquisa
        '
        Me.LblPesquisa.HorizontalAlignment = C1.Win.C1InputPanel.ContentAlignment.Center
        Me.LblPesquisa.Name = "LblPesquisa"
        Me.LblPesquisa.Text = "Pesquisar por:   Parte do nome"
        Me.LblPesquisa.Width = 157
        '
        'LblObs
        '
        Me.LblObs.AutoSize = True
        Me.LblObs.Location = New System.Drawing.Point(11, 94)
        Me.LblObs.Name = "LblObs"
        Me.LblObs.Size = New System.Drawing.Size(70, 13)
        Me.LblObs.TabIndex = 191
        Me.LblObs.Text = "Observações"
        '
        'CorrOBS
        '
        Me.CorrOBS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrOBS.AutoSize = False
        Me.CorrOBS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrOBS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrOBS.Location = New System.Drawing.Point(95, 92)
        Me.CorrOBS.MaxLength = 4000
        Me.CorrOBS.Multiline = True
        Me.CorrOBS.Name = "CorrOBS"
        Me.CorrOBS.NullText = """"""
        Me.CorrOBS.NumericInputKeys = CType(255, C1.Win.C1Input.NumericInputKeyFlags)
        Me.CorrOBS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CorrOBS.Size = New System.Drawing.Size(738, 192)
        Me.CorrOBS.TabIndex = 40
        Me.CorrOBS.Tag = Nothing
        Me.CorrOBS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.CorrOBS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'PainelGuias
        '
        Me.PainelGuias.BackColor = System.Drawing.Color.White
        Me.PainelGuias.Controls.Add(Me.TabelaGuias)
        Me.PainelGuias.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PainelGuias.Location = New System.Drawing.Point(0, 291)
        Me.PainelGuias.Name = "PainelGuias"
        Me.PainelGuias.Size = New System.Drawing.Size(845, 320)
        Me.PainelGuias.TabIndex = 148
        Me.PainelGuias.Visible = False
        '
        'TabelaGuias
        '
        Me.TabelaGuias.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.TabelaGuias.Controls.Add(Me.GuiaDadosBasicos)
        Me.TabelaGuias.Controls.Add(Me.GuiaInformacoesBancarias)
        Me.TabelaGuias.Controls.Add(Me.GuiaGradeFornecedor)
        Me.TabelaGuias.Controls.Add(Me.GuiaGradeAtividade)
        Me.TabelaGuias.Controls.Add(Me.GuiaVeiculosTransportador)
        Me.TabelaGuias.Controls.Add(Me.GuiaContador)
        Me.TabelaGuias.Controls.Add(Me.GuiaRepresentante)
        Me.TabelaGuias.Controls.Add(Me.GuiaClienteComerciais)
        Me.TabelaGuias.Controls.Add(Me.GuiaFaturamento)
        Me.TabelaGuias.Controls.Add(Me.GuiaClienteCobrancaEntrega)
        Me.TabelaGuias.Controls.Add(Me.GuiaClienteFinanceiro)
        Me.TabelaGuias.Controls.Add(Me.GuiaClienteContatos)
        Me.TabelaGuias.Controls.Add(Me.GuiaClienteFantasiaSociedade)
        Me.TabelaGuias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabelaGuias.HotTrack = True
        Me.TabelaGuias.Location = New System.Drawing.Point(0, 0)
        Me.TabelaGuias.Name = "TabelaGuias"
        Me.TabelaGuias.Size = New System.Drawing.Size(845, 320)
        Me.TabelaGuias.TabIndex = 3
        Me.TabelaGuias.TabsSpacing = 5
        Me.TabelaGuias.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.TabelaGuias.Visible = False
        Me.TabelaGuias.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.TabelaGuias.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'GuiaDadosBasicos
        '
        Me.GuiaDadosBasicos.Controls.Add(Me.painelDadosBasicos)
        Me.GuiaDadosBasicos.Location = New System.Drawing.Point(1, 24)
        Me.GuiaDadosBasicos.Name = "GuiaDadosBasicos"
        Me.GuiaDadosBasicos.Size = New System.Drawing.Size(843, 295)
        Me.GuiaDadosBasicos.TabIndex = 15
        Me.GuiaDadosBasicos.Text = "Dados Básicos"
        '
        'painelDadosBasicos
        '
        Me.painelDadosBasicos.Controls.Add(Me.CorrCbOptanteSimples)
        Me.painelDadosBasicos.Controls.Add(Me.LblOptanteSimples)
        Me.painelDadosBasicos.Controls.Add(Me.LblAlteracao)
        Me.painelDadosBasicos.Controls.Add(Me.CorrUsuarioAlteracao)
        Me.painelDadosBasicos.Controls.Add(Me.LblDatacadastro)
        Me.painelDadosBasicos.Controls.Add(Me.CorrDataCadastro)
        Me.painelDadosBasicos.Controls.Add(Me.LblUltimaAlteracao)
        Me.painelDadosBasicos.Controls.Add(Me.CorrUltimaAlteracao)
        Me.painelDadosBasicos.Controls.Add(Me.GrupoTelefone)
        Me.painelDadosBasicos.Controls.Add(Me.LblGrupoEconomico)
        Me.painelDadosBasicos.Controls.Add(Me.cbGrupoEconomico)
        Me.painelDadosBasicos.Controls.Add(Me.LblCadastradoPor)
        Me.painelDadosBasicos.Controls.Add(Me.CorrCadastradoPor)
        Me.painelDadosBasicos.Controls.Add(Me.LblCPFCnpj)
        Me.painelDadosBasicos.Controls.Add(Me.LblNomeFantasia)
        Me.painelDadosBasicos.Controls.Add(Me.LblNome)
        Me.painelDadosBasicos.Controls.Add(Me.LblCodigo)
        Me.painelDadosBasicos.Controls.Add(Me.CorrCodigo)
        Me.painelDadosBasicos.Controls.Add(Me.CorrCpfCnpj)
        Me.painelDadosBasicos.Controls.Add(Me.CorrNome)
        Me.painelDadosBasicos.Controls.Add(Me.CorrNomeFantasia)
        Me.painelDadosBasicos.Controls.Add(Me.GrupoEndeComunica)
        Me.painelDadosBasicos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelDadosBasicos.Location = New System.Drawing.Point(0, 0)
        Me.painelDadosBasicos.Name = "painelDadosBasicos"
        Me.painelDadosBasicos.Size = New System.Drawing.Size(843, 295)
        Me.painelDadosBasicos.TabIndex = 0
        '
        'CorrCbOptanteSimples
        '
        Me.CorrCbOptanteSimples.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CorrCbOptanteSimples.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrCbOptanteSimples.AutoSize = False
        Me.CorrCbOptanteSimples.Caption = ""
        Me.CorrCbOptanteSimples.CaptionHeight = 14
        Me.CorrCbOptanteSimples.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CorrCbOptanteSimples.ColumnCaptionHeight = 14
        Me.CorrCbOptanteSimples.ColumnFooterHeight = 14
        Me.CorrCbOptanteSimples.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.CorrCbOptanteSimples.ContentHeight = 12
        Me.CorrCbOptanteSimples.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CorrCbOptanteSimples.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CorrCbOptanteSimples.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CorrCbOptanteSimples.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CorrCbOptanteSimples.EditorHeight = 12
        Me.CorrCbOptanteSimples.Images.Add(CType(resources.GetObject("CorrCbOptanteSimples.Images"), System.Drawing.Image))
        Me.CorrCbOptanteSimples.ItemHeight = 15
        Me.CorrCbOptanteSimples.Location = New System.Drawing.Point(777, 78)
        Me.CorrCbOptanteSimples.MatchEntryTimeout = CType(2000, Long)
        Me.CorrCbOptanteSimples.MaxDropDownItems = CType(5, Short)
        Me.CorrCbOptanteSimples.MaxLength = 32767
        Me.CorrCbOptanteSimples.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CorrCbOptanteSimples.Name = "CorrCbOptanteSimples"
        Me.CorrCbOptanteSimples.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CorrCbOptanteSimples.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CorrCbOptanteSimples.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CorrCbOptanteSimples.Size = New System.Drawing.Size(55, 18)
        Me.CorrCbOptanteSimples.TabIndex = 220
        Me.CorrCbOptanteSimples.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CorrCbOptanteSimples.PropBag = resources.GetString("CorrCbOptanteSimples.PropBag")
        '
        'LblOptanteSimples
        '
        Me.LblOptanteSimples.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblOptanteSimples.AutoSize = True
        Me.LblOptanteSimples.Location = New System.Drawing.Point(648, 81)
        Me.LblOptanteSimples.Name = "LblOptanteSimples"
        Me.LblOptanteSimples.Size = New System.Drawing.Size(125, 13)
        Me.LblOptanteSimples.TabIndex = 219
        Me.LblOptanteSimples.Text = "Optante simples nacional"
        '
        'LblAlteracao
        '
        Me.LblAlteracao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblAlteracao.AutoSize = True
        Me.LblAlteracao.Location = New System.Drawing.Point(628, 60)
        Me.LblAlteracao.Name = "LblAlteracao"
        Me.LblAlteracao.Size = New System.Drawing.Size(64, 13)
        Me.LblAlteracao.TabIndex = 202
        Me.LblAlteracao.Text = "Alterado por"
        '
        'CorrUsuarioAlteracao
        '
        Me.CorrUsuarioAlteracao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrUsuarioAlteracao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrUsuarioAlteracao.Enabled = False
        Me.CorrUsuarioAlteracao.Location = New System.Drawing.Point(695, 58)
        Me.CorrUsuarioAlteracao.Name = "CorrUsuarioAlteracao"
        Me.CorrUsuarioAlteracao.ReadOnly = True
        Me.CorrUsuarioAlteracao.Size = New System.Drawing.Size(137, 18)
        Me.CorrUsuarioAlteracao.TabIndex = 201
        Me.CorrUsuarioAlteracao.Tag = Nothing
        Me.CorrUsuarioAlteracao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.CorrUsuarioAlteracao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblDatacadastro
        '
        Me.LblDatacadastro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblDatacadastro.AutoSize = True
        Me.LblDatacadastro.Location = New System.Drawing.Point(603, 20)
        Me.LblDatacadastro.Name = "LblDatacadastro"
        Me.LblDatacadastro.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblDatacadastro.Size = New System.Drawing.Size(89, 13)
        Me.LblDatacadastro.TabIndex = 200
        Me.LblDatacadastro.Text = "Data de cadastro"
        Me.LblDatacadastro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CorrDataCadastro
        '
        Me.CorrDataCadastro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrDataCadastro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrDataCadastro.Enabled = False
        Me.CorrDataCadastro.Location = New System.Drawing.Point(695, 18)
        Me.CorrDataCadastro.Name = "CorrDataCadastro"
        Me.CorrDataCadastro.ReadOnly = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub

End Class
