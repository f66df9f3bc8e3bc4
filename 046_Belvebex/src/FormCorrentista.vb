Imports System.Data.OracleClient

Partial Public Class FormCorrentista
    Inherits System.Windows.Forms.Form

#Region "Declaração de Variáveis"
    ''' <summary>
    ''' Backing field for the Default property. It holds at most one open instance and is cleared
    ''' when that instance closes.
    ''' </summary>
    Private Shared defaultInstance As FormCorrentista
    ''' <summary>
    ''' Created by a field initializer, so each FormCorrentista object gets its own instance before
    ''' InitializeComponent runs in New. Being Public, it can be reached by any code that holds a
    ''' reference to the form.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    ''' <summary>
    ''' Also Public and created once per form object. The three helper fields after it are Private,
    ''' so only code inside this class can reach them.
    ''' </summary>
    Public SControle As New SControle.SControle
    Private SEngenharia As New SEngenharia.SEngenharia
    Private SCompras As New SCompras.SCompras
    Private ComboBelvebex As New ComboBelvebex.ComboBelvebex
    ''' <summary>
    ''' The eight adapters have no initializer and stay Nothing until assigned. In VerificaGravacao,
    ''' the discard path accepts changes directly on ds tables, so after it runs, an Update through
    ''' an adapter finds nothing pending for those tables.
    ''' </summary>
    Private adapterAtividadesMunicipais As OracleDataAdapter
    Private adapterConsultaCorrentista As OracleDataAdapter
    Private adapterCorrentista As OracleDataAdapter
    Private adapterFornecedor As OracleDataAdapter
    Private adapterVeiculosFornecedor As OracleDataAdapter
    Private adapterContador As OracleDataAdapter
    Private adapterRepresentante As OracleDataAdapter
    Private adapterRegiaoRepresentante As OracleDataAdapter
    ''' <summary>
    ''' The single DataSet behind the form. VerificaGravacao reads its pending changes and accepts
    ''' them by table name.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' Both hold display-column collections from the True DBGrid library. They are object
    ''' references, so a change made through either one acts on the grid that owns that collection.
    ''' </summary>
    Private Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection
    Private Colunas As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection
    ''' <summary>
    ''' X and Y are the cursor position at the moment the form object is constructed. They are not
    ''' updated afterwards.
    ''' </summary>
    Private X As Integer = System.Windows.Forms.Cursor.Position.X
    ''' <summary>
    ''' Like X, this is evaluated by a field initializer. That runs after the base Form constructor
    ''' and before InitializeComponent, so the form's own location and size play no part in the
    ''' value.
    ''' </summary>
    Private Y As Integer = System.Windows.Forms.Cursor.Position.Y
    ''' <summary>
    ''' Each of the four managers must be assigned before VerificaGravacao runs, because it calls
    ''' EndCurrentEdit on all of them in turn with no check for Nothing.
    ''' </summary>
    Private cm As CurrencyManager
    Private cmFornecedor As CurrencyManager
    Private cmContador As CurrencyManager
    ''' <summary>
    ''' These are flushed in the order cm, cmFornecedor, cmContador, cmRepresentante. If one call
    ''' throws, the managers after it are left unflushed and their pending edits stay out of
    ''' GetChanges.
    ''' </summary>
    Private cmRepresentante As CurrencyManager
    Private Sessao As String
    ''' <summary>
    ''' MeuEstilo is read from settings once, when the form is constructed. Later changes to the
    ''' setting do not reach an open form.
    ''' </summary>
    Public MeuEstilo As Decimal = BelvebexConecta.Default.MeuEstilo
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string members such as Length can be
    ''' called on it before any assignment.
    ''' </summary>
    Private codigoSelecionado As String = ""
    ''' <summary>
    ''' These dropdowns are C1TrueDBDropdown objects. They are separate from the C1Combo controls
    ''' declared further down under similar names, such as CbCidade and CbBanco.
    ''' </summary>
    Private ComboGrupoEconomico As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Private ComboCidade As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Private ComboBanco As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Private ComboBancoAlternativo As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Private ComboAtividadeCorrentista As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Private ComboVeiculoFornecedor As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Private ComboRegiaoRepres As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    ''' <summary>
    ''' The three grids are plain fields, not WithEvents, so any handler for their events has to be
    ''' attached with AddHandler rather than a Handles clause.
    ''' </summary>
    Private c1TDBGridAtividadesMunicipais As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private c1TDBGridVeiculosFornecedor As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private c1TDBGridRegioesRepresentante As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    ''' <summary>
    ''' Three separate ErrorProvider objects. Calling Clear on one of them removes only the marks
    ''' set through that provider and leaves the other two as they are.
    ''' </summary>
    Private ErrorProviderCPFCNPJ As ErrorProvider
    Private ErrorProviderInscEstadual As ErrorProvider
    Private ErrorProviderPIS As ErrorProvider
    ''' <summary>
    ''' Starts empty, like the other String fields in this region that have an initializer.
    ''' </summary>
    Private _tipoCorrentista As String = ""
    ''' <summary>
    ''' Declared apart from the other grids and, like them, not WithEvents.
    ''' </summary>
    Private c1TDBGridPesquisa As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private parametro292 As String = "N"
    ''' <summary>
    ''' No initializer, so it starts as False.
    ''' </summary>
    Private outrosErros As Boolean
    ''' <summary>
    ''' No initializer, so it starts at 0. The discard path of VerificaGravacao compares it with 247
    ''' and then 233 to choose which account combo to read. With 0 or any other value, no account
    ''' removal runs there.
    ''' </summary>
    Private codigoPrograma As Integer
    ''' <summary>
    ''' Starts at "-1" rather than empty, so it has a value even before anything is chosen.
    ''' </summary>
    Private codigoConsultar As String = "-1"
    Private tituloPrograma As String = ""
    ''' <summary>
    ''' Holds a ConvertEventHandler delegate, the type used by the Binding.Format and Binding.Parse
    ''' events. Keeping it in a field means the same delegate instance is available to pass to
    ''' RemoveHandler.
    ''' </summary>
    Private convertEventHandler As ConvertEventHandler
    ''' <summary>
    ''' Both start at 0 because no initializer is given.
    ''' </summary>
    Private _empresa As Integer
    Private _filial As Integer

#End Region

#Region "Controles"
    ''' <summary>
    ''' Designer-style container field. It is Nothing until assigned, so any code that disposes it
    ''' must check for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Private c1PainelNavegaCorrentista As C1.Win.C1InputPanel.C1InputPanel
    ''' <summary>
    ''' WithEvents lets methods attach to this button through Handles clauses. BtPrimeiro,
    ''' BtAnterior, BtProximo, BtUltimo and BtInserir are declared the same way.
    ''' </summary>
    Private WithEvents BtGravar As C1.Win.C1InputPanel.InputButton
    Private WithEvents BtPrimeiro As C1.Win.C1InputPanel.InputButton
    Private WithEvents BtAnterior As C1.Win.C1InputPanel.InputButton
    ''' <summary>
    ''' Unlike the buttons around it, the navigator is not WithEvents.
    ''' </summary>
    Private NavConsultaCorrentista As C1.Win.C1InputPanel.InputDataNavigator
    Private WithEvents BtProximo As C1.Win.C1InputPanel.InputButton
    Private WithEvents BtUltimo As C1.Win.C1InputPanel.InputButton
    ''' <summary>
    ''' BtInserir is the last WithEvents field in the class. Every control declared after it needs
    ''' AddHandler for its events.
    ''' </summary>
    Private WithEvents BtInserir As C1.Win.C1InputPanel.InputButton
    Private LblObs As System.Windows.Forms.Label
    Private CorrOBS As C1.Win.C1Input.C1TextBox
    Private PainelGuias As System.Windows.Forms.Panel
    Private TabelaGuias As C1.Win.C1Command.C1DockingTab
    Private GuiaGradeFornecedor As C1.Win.C1Command.C1DockingTabPage
    Private painelClassificacaoFornecedor As System.Windows.Forms.Panel
    Private GuiaGradeAtividade As C1.Win.C1Command.C1DockingTabPage
    Private PainelAtividadesMunicipais As System.Windows.Forms.Panel
    Private GuiaVeiculosTransportador As C1.Win.C1Command.C1DockingTabPage
    ''' <summary>
    ''' This and every control down to the end of the region is Private and reachable only inside
    ''' this class, except ToolTipCorrentista, which is Friend.
    ''' </summary>
    Private cbFornAtivo As C1.Win.C1List.C1Combo
    Private LblFornAtivo As System.Windows.Forms.Label
    Private LblFornInativadoEm As System.Windows.Forms.Label
    Private FornInativadoEm As C1.Win.C1Input.C1TextBox
    Private PainelInsereFornecedor As C1.Win.C1InputPanel.C1InputPanel
    ''' <summary>
    ''' Not WithEvents, unlike BtGravar and the navigation buttons, so its click cannot be handled
    ''' through a Handles clause.
    ''' </summary>
    Private BtInserirFornecedor As C1.Win.C1InputPanel.InputButton
    Private panel1 As System.Windows.Forms.Panel
    Private PainelVeiculosTransportador As System.Windows.Forms.Panel
    Private GuiaContador As C1.Win.C1Command.C1DockingTabPage
    Private PainelContador As System.Windows.Forms.Panel
    Private CbContAtivo As C1.Win.C1List.C1Combo
    Private LblContAtivo As System.Windows.Forms.Label
    Private LblContInativadoEm As System.Windows.Forms.Label
    Private ContInativadoEm As C1.Win.C1Input.C1TextBox
    Private painelInsereContabilista As C1.Win.C1InputPanel.C1InputPanel
    Private BtInsereContabilista As C1.Win.C1InputPanel.InputButton
    Private LblFornInformacoesAdicionais As System.Windows.Forms.Label
    Private FornInformacoes As C1.Win.C1Input.C1TextBox
    Private FornDespesasAdministrativas As C1.Win.C1Input.C1TextBox
    Private LblFornDespesasAdministrativas As System.Windows.Forms.Label
    Private CbFornVeiculoProprio As C1.Win.C1List.C1Combo
    Private LblveiculoProprio As System.Windows.Forms.Label
    Private FornPrazoPagto As C1.Win.C1Input.C1TextBox
    Private LblPrazoPagto As System.Windows.Forms.Label
    Private FornDiasEntrega As C1.Win.C1Input.C1TextBox
    Private LblFornDiasEntrega As System.Windows.Forms.Label
    Private FornLoteMinimo As C1.Win.C1Input.C1TextBox
    Private LblFornLoteMinimo As System.Windows.Forms.Label
    Private FornPrazoFrete As C1.Win.C1Input.C1TextBox
    Private LblFornPrazoFrete As System.Windows.Forms.Label
    Private CbFornCondicaoPagto As C1.Win.C1List.C1Combo
    Private LblFornCondicaoPagto As System.Windows.Forms.Label
    Private CbFornModalidade As C1.Win.C1List.C1Combo
    Private LblFornModalidade As System.Windows.Forms.Label
    Private CbFornTipo As C1.Win.C1List.C1Combo
    Private LblFornTipo As System.Windows.Forms.Label
    Private CbFornContaContabil As C1.Win.C1List.C1Combo
    Private LblContaContabilForn As System.Windows.Forms.Label
    Private ContCRC As C1.Win.C1Input.C1TextBox
    Private LblContCRC As System.Windows.Forms.Label
    Private GuiaRepresentante As C1.Win.C1Command.C1DockingTabPage
    Private painelRepresentante As System.Windows.Forms.Panel
    Private ReprComissaoFaturamento As C1.Win.C1Input.C1TextBox
    Private LblReprPercFaturamento As System.Windows.Forms.Label
    Private ReprComissao As C1.Win.C1Input.C1TextBox
    Private LblReprComissao As System.Windows.Forms.Label
    Private CbReprAtivo As C1.Win.C1List.C1Combo
    Private label2 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private ReprInativadoEm As C1.Win.C1Input.C1TextBox
    Private painelInsereRepresentante As C1.Win.C1InputPanel.C1InputPanel
    ''' <summary>
    ''' Like BtInserirFornecedor and BtInsereContabilista, this insert button sits in its own input
    ''' panel and is declared without WithEvents.
    ''' </summary>
    Private BtInserirRepresentante As C1.Win.C1InputPanel.InputButton
    Private ReprComissaoReduzida As C1.Win.C1Input.C1TextBox
    Private LblReprPercComissaoReduzida As System.Windows.Forms.Label
    Private ReprComissaoFixa As C1.Win.C1Input.C1TextBox
    Private LblReprPercComissaoFixa As System.Windows.Forms.Label
    Private ReprCotaVenda As C1.Win.C1Input.C1TextBox
    Private LblCotaVenda As System.Windows.Forms.Label
    Private ReprComissaoLiquidacao As C1.Win.C1Input.C1TextBox
    Private LblReprPercPagoLiquidacao As System.Windows.Forms.Label
    Private CbReprTipo As C1.Win.C1List.C1Combo
    Private LblReprTipoRepresentante As System.Windows.Forms.Label
    Private CbReprTipoComissao As C1.Win.C1List.C1Combo
    Private LblReprTipoComissao As System.Windows.Forms.Label
    Private CbReprContaContabil As C1.Win.C1List.C1Combo
    Private LblReprContaContabil As System.Windows.Forms.Label
    Private CbReprTabelaPreco As C1.Win.C1List.C1Combo
    Private LblTabelaPreco As System.Windows.Forms.Label
    Private CbReprUsuario As C1.Win.C1List.C1Combo
    Private LblReprUsuario As System.Windows.Forms.Label
    Private CbReprGerente As C1.Win.C1List.C1Combo
    Private LblReprGerente As System.Windows.Forms.Label
    Private CbReprSupervisor As C1.Win.C1List.C1Combo
    Private LblReprSupervisor As System.Windows.Forms.Label
    Private GrupoReprComissao As System.Windows.Forms.GroupBox
    Private GrupoRepresRegiao As System.Windows.Forms.GroupBox
    Private painelRepresRegiao As System.Windows.Forms.Panel
    Private GuiaClienteCobrancaEntrega As C1.Win.C1Command.C1DockingTabPage
    Private GuiaClienteContatos As C1.Win.C1Command.C1DockingTabPage
    Private GuiaClienteFantasiaSociedade As C1.Win.C1Command.C1DockingTabPage
    Private GrupoEnderecoEntrega As System.Windows.Forms.GroupBox
    Private TxtCliDDDFoneEnt As C1.Win.C1Input.C1TextBox
    Private TxtCliFoneEnt As C1.Win.C1Input.C1TextBox
    Private label6 As System.Windows.Forms.Label
    Private TxtCliEnderecoEnt As C1.Win.C1Input.C1TextBox
    Private label7 As System.Windows.Forms.Label
    Private TxtCliNumeroEnt As C1.Win.C1Input.C1TextBox
    Private label8 As System.Windows.Forms.Label
    Private TxtCliBairroEnt As C1.Win.C1Input.C1TextBox
    Private label9 As System.Windows.Forms.Label
    Private cbCliCidadeEnt As C1.Win.C1List.C1Combo
    Private label10 As System.Windows.Forms.Label
    Private TxtCliCepEnt As C1.Win.C1Input.C1TextBox
    Private label16 As System.Windows.Forms.Label
    Private GrupoEnderecoCobranca As System.Windows.Forms.GroupBox
    Private TxtCliDDDFoneCob As C1.Win.C1Input.C1TextBox
    Private TxtCliFoneCob As C1.Win.C1Input.C1TextBox
    Private label5 As System.Windows.Forms.Label
    Private TxtCliEnderecoCob As C1.Win.C1Input.C1TextBox
    Private label1 As System.Windows.Forms.Label
    Private TxtCliNumeroCob As C1.Win.C1Input.C1TextBox
    Private label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Typed as a C1TextBox even though its name starts with cb like the combos around it. It
    ''' exposes text-box members, not combo ones such as SelectedValue.
    ''' </summary>
    Private cbCliBairroCob As C1.Win.C1Input.C1TextBox
    Private label12 As System.Windows.Forms.Label
    Private cbCliCidadeCob As C1.Win.C1List.C1Combo
    Private label13 As System.Windows.Forms.Label
    Private TxtCliCXPostalCob As C1.Win.C1Input.C1TextBox
    Private label14 As System.Windows.Forms.Label
    Private TxtCliCepCob As C1.Win.C1Input.C1TextBox
    Private label15 As System.Windows.Forms.Label
    Private TxtCliDDDFaxCob As C1.Win.C1Input.C1TextBox
    Private label11 As System.Windows.Forms.Label
    Private TxtCliFaxCob As C1.Win.C1Input.C1TextBox
    Private BtEnderecoEntrega As C1.Win.C1Input.C1Button
    Private BtEnderecoCobranca As C1.Win.C1Input.C1Button
    Private GuiaInformacoesBancarias As C1.Win.C1Command.C1DockingTabPage
    Private CbBanco As C1.Win.C1List.C1Combo
    Private LblBanco As System.Windows.Forms.Label
    Private CorrAgencia As C1.Win.C1Input.C1TextBox
    Private CorrDigitoConta As C1.Win.C1Input.C1TextBox
    Private LblAgencia As System.Windows.Forms.Label
    Private LblContaDigito As System.Windows.Forms.Label
    Private CorrDigitoAgencia As C1.Win.C1Input.C1TextBox
    Private CorrTitular As C1.Win.C1Input.C1TextBox
    Private LbltitularConta As System.Windows.Forms.Label
    Private CorrConta As C1.Win.C1Input.C1TextBox
    Private GuiaClienteComerciais As C1.Win.C1Command.C1DockingTabPage
    Private LblDataNascFundacao As System.Windows.Forms.Label
    Private TxtCliDataFundacao As C1.Win.C1Input.C1TextBox
    Private painelInsereCliente As C1.Win.C1InputPanel.C1InputPanel
    ''' <summary>
    ''' Same pattern as the other insert buttons: it has its own C1InputPanel and is declared
    ''' without WithEvents.
    ''' </summary>
    Private btInsereCliente As C1.Win.C1InputPanel.InputButton
    Private GrupoCliTransporte As System.Windows.Forms.GroupBox
    Private ch_plastificado As System.Windows.Forms.CheckBox
    Private ch_cantoneira As System.Windows.Forms.CheckBox
    Private ch_fitado As System.Windows.Forms.CheckBox
    Private ch_paletizado As System.Windows.Forms.CheckBox
    Private CbCliMotivo As C1.Win.C1List.C1Combo
    Private LblCliMotivo As System.Windows.Forms.Label
    Private CbCliAtivo As C1.Win.C1List.C1Combo
    Private LblCliAtivo As System.Windows.Forms.Label
    Private LblCliInativadoEm As System.Windows.Forms.Label
    ''' <summary>
    ''' Also a C1TextBox despite its Cb prefix, the same as cbCliBairroCob.
    ''' </summary>
    Private CbCliInativadoEm As C1.Win.C1Input.C1TextBox
    Private LblObsComerciais As System.Windows.Forms.Label
    Private TxtCliObsComerciais As C1.Win.C1Input.C1TextBox
    Private CbCliPreCadastro As C1.Win.C1List.C1Combo
    Private LblPreCadastro As System.Windows.Forms.Label
    Private CbCliRegiao As C1.Win.C1List.C1Combo
    Private LblRegiaoCliente As System.Windows.Forms.Label
    Private TxtCliCapitalSocial As C1.Win.C1Input.C1TextBox
    Private LblCliCapitalSocial As System.Windows.Forms.Label
    Private LblDistanciaAteCliente As System.Windows.Forms.Label
    Private TxtCliDistancia As C1.Win.C1Input.C1TextBox
    Private CbCliContaContabil As C1.Win.C1List.C1Combo
    Private LblContaContabil As System.Windows.Forms.Label
    Private LblCliDataPesquisa As System.Windows.Forms.Label
    Private TxtCliDataPesquisa As C1.Win.C1Input.C1TextBox
    Private CbCliPesquisaSatisfacao As C1.Win.C1List.C1Combo
    Private LblCliPesquisaSatisfacao As System.Windows.Forms.Label
    Private CbCliSegmento As C1.Win.C1List.C1Combo
    Private LblCliSegmento As System.Windows.Forms.Label
    Private CbCliVendedorExterno As C1.Win.C1List.C1Combo
    Private LblCliVendedorExterno As System.Windows.Forms.Label
    Private CbCliRepresentante As C1.Win.C1List.C1Combo
    Private LblCliRepres As System.Windows.Forms.Label
    Private GuiaFaturamento As C1.Win.C1Command.C1DockingTabPage
    Private CbCliTransportadora As C1.Win.C1List.C1Combo
    Private CbCliObsNota As C1.Win.C1List.C1Combo
    Private LblCliObsNota As System.Windows.Forms.Label
    Private LblTransportadora As System.Windows.Forms.Label
    Private CbCliClassifFiscal As C1.Win.C1List.C1Combo
    Private LblCliClassifFiscal As System.Windows.Forms.Label
    Private CbCliConsumidorFinal As C1.Win.C1List.C1Combo
    Private LblCliConsumidorFinal As System.Windows.Forms.Label
    Private LblCliNaoFaturarICMS As System.Windows.Forms.Label
    Private CbCliNaoFaturaICMS As C1.Win.C1List.C1Combo
    Private LblCliDataSaidaNF As System.Windows.Forms.Label
    Private ch_area_livre_comercio As System.Windows.Forms.CheckBox
    Private CbCliDataSaidaNF As C1.Win.C1List.C1Combo
    Private TxtCliSuframa As C1.Win.C1Input.C1TextBox
    Private LblCliSuframa As System.Windows.Forms.Label
    Private LblEmiteNota As System.Windows.Forms.Label
    Private cbCliEmiteNota As C1.Win.C1List.C1Combo
    Private LblExibeVenctoFatura As System.Windows.Forms.Label
    Private cbCliExibirVenctoNF As C1.Win.C1List.C1Combo
    Private LblTipoFrete As System.Windows.Forms.Label
    Private cbCliTipoFrete As C1.Win.C1List.C1Combo
    Private LblTipoSOS As System.Windows.Forms.Label
    Private cbCliTipoSOS As C1.Win.C1List.C1Combo
    Private TxtCliSOS As C1.Win.C1Input.C1TextBox
    Private LblCliSOS As System.Windows.Forms.Label
    Private LblVeiculoTransporte As System.Windows.Forms.Label
    Private cbCliVeiculoTransporte As C1.Win.C1List.C1Combo
    Private TxtCliValorApara As C1.Win.C1Input.C1TextBox
    Private LblValorApara As System.Windows.Forms.Label
    Private TxtCliApara As C1.Win.C1Input.C1TextBox
    Private LblApara As System.Windows.Forms.Label
    Private TxtCliPrevisaoVendas As C1.Win.C1Input.C1TextBox
    Private LblPrevisaoVendas As System.Windows.Forms.Label
    Private TxtCliVenctoCadastro As C1.Win.C1Input.C1TextBox
    Private LblVenctoCadastro As System.Windows.Forms.Label
    Private TxtFaturamentoAteDia As C1.Win.C1Input.C1TextBox
    Private LblFaturamentoLiberadoAteDia As System.Windows.Forms.Label
    Private LblCobrarTaxa As System.Windows.Forms.Label
    Private cbCliTaxaEmbarque As C1.Win.C1List.C1Combo
    Private TxtCliTaxaEmbarque As C1.Win.C1Input.C1TextBox
    Private LblTaxaEmbarque As System.Windows.Forms.Label
    Private cbCliTabelaImpostos As C1.Win.C1List.C1Combo
    Private LblTabelaImpostosTributaveis As System.Windows.Forms.Label
    Private cbCliTabelaPreco As C1.Win.C1List.C1Combo
    Private LblCliTabelaPreco As System.Windows.Forms.Label
    ''' <summary>
    ''' The only Friend field in this region, so other code in the same assembly can reach the tool
    ''' tip. Every other control field here is Private.
    ''' </summary>
    Friend ToolTipCorrentista As System.Windows.Forms.ToolTip
    Private GuiaClienteFinanceiro As C1.Win.C1Command.C1DockingTabPage
    Private c1Combo13 As C1.Win.C1List.C1Combo
    Private LblCliAlteracaoPrazo As System.Windows.Forms.Label
    Private LblCliPrazoPagto As System.Windows.Forms.Label
    Private c1Combo12 As C1.Win.C1List.C1Combo
    Private LblCondicaoPagto As System.Windows.Forms.Label
    Private LblCliDescontoAcrescimo As System.Windows.Forms.Label
    Private c1Combo3 As C1.Win.C1List.C1Combo
    Private LblTipoLimite As System.Windows.Forms.Label
    Private ch_cli_credito_liberado As System.Windows.Forms.CheckBox
    Private LblCliValorCreditoLiberado As System.Windows.Forms.Label
    Private LblLimiteCredito As System.Windows.Forms.Label
    Private LblCliClassifFinanceira As System.Windows.Forms.Label
    Private c1TextBox18 As C1.Win.C1Input.C1TextBox
    Private c1TextBox19 As C1.Win.C1Input.C1TextBox
    Private c1TextBox20 As C1.Win.C1Input.C1TextBox
    Private c1TextBox28 As C1.Win.C1Input.C1TextBox
    Private c1TextBox29 As C1.Win.C1Input.C1TextBox
    ''' <summary>
    ''' A CheckedListBox can keep several items checked at once. Those are read through CheckedItems
    ''' or CheckedIndices, not a single selected value.
    ''' </summary>
    Private ch_dias_do_mes As System.Windows.Forms.CheckedListBox
    Private ch_dias_semana As System.Windows.Forms.CheckedListBox
    Private LblDiasMesFaturar As System.Windows.Forms.Label
    Private c1TextBox34 As C1.Win.C1Input.C1TextBox
    Private c1TextBox33 As C1.Win.C1Input.C1TextBox
    Private c1TextBox32 As C1.Win.C1Input.C1TextBox
    Private c1TextBox31 As C1.Win.C1Input.C1TextBox
    Private c1TextBox30 As C1.Win.C1Input.C1TextBox
    Private LblDiasSemanaPagto As System.Windows.Forms.Label
    Private chNaoGerarComissaoParaRepres As System.Windows.Forms.CheckBox
    Private GuiaDadosBasicos As C1.Win.C1Command.C1DockingTabPage
    Private painelDadosBasicos As System.Windows.Forms.Panel
    Private LblGrupoEconomico As System.Windows.Forms.Label
    Private cbGrupoEconomico As C1.Win.C1List.C1Combo
    Private LblCadastradoPor As System.Windows.Forms.Label
    Private CorrCadastradoPor As C1.Win.C1Input.C1TextBox
    Private LblCPFCnpj As System.Windows.Forms.Label
    Private LblNomeFantasia As System.Windows.Forms.Label
    Private LblNome As System.Windows.Forms.Label
    Private LblCodigo As System.Windows.Forms.Label
    Private CorrCodigo As C1.Win.C1Input.C1TextBox
    Private CorrCpfCnpj As C1.Win.C1Input.C1TextBox
    Private CorrNome As C1.Win.C1Input.C1TextBox
    Private CorrNomeFantasia As C1.Win.C1Input.C1TextBox
    Private GrupoEndeComunica As System.Windows.Forms.GroupBox
    Private CorrEndereco As C1.Win.C1Input.C1TextBox
    Private LblEndereco As System.Windows.Forms.Label
    Private CorrNumero As C1.Win.C1Input.C1TextBox
    Private LblNumero As System.Windows.Forms.Label
    Private LblHomePage As System.Windows.Forms.Label
    Private LblPessoaContato As System.Windows.Forms.Label
    Private CorrSite As C1.Win.C1Input.C1TextBox
    Private LblInscEstadual As System.Windows.Forms.Label
    Private CorrComplemento As C1.Win.C1Input.C1TextBox
    Private LblRG As System.Windows.Forms.Label
    Private LblEmail As System.Windows.Forms.Label
    Private CorrInscEstadual As C1.Win.C1Input.C1TextBox
    Private CorrRG As C1.Win.C1Input.C1TextBox
    Private CorrPessoaContato As C1.Win.C1Input.C1TextBox
    Private CorrEmail As C1.Win.C1Input.C1TextBox
    Private CorrInscMunicipal As C1.Win.C1Input.C1TextBox
    Private LblInscMunicipal As System.Windows.Forms.Label
    Private LblComplemento As System.Windows.Forms.Label
    Private CorrBairro As C1.Win.C1Input.C1TextBox
    Private LblBairro As System.Windows.Forms.Label
    Private CbCidade As C1.Win.C1List.C1Combo
    Private LblCidade As System.Windows.Forms.Label
    Private CorrCaixaPostal As C1.Win.C1Input.C1TextBox
    Private LblCaixaPostal As System.Windows.Forms.Label
    Private CorrCep As C1.Win.C1Input.C1TextBox
    Private LblCep As System.Windows.Forms.Label
    Private LblAlteracao As System.Windows.Forms.Label
    Private CorrUsuarioAlteracao As C1.Win.C1Input.C1TextBox
    Private LblDatacadastro As System.Windows.Forms.Label
    Private CorrDataCadastro As C1.Win.C1Input.C1TextBox
    Private LblUltimaAlteracao As System.Windows.Forms.Label
    Private CorrUltimaAlteracao As C1.Win.C1Input.C1TextBox
    Private GrupoTelefone As System.Windows.Forms.GroupBox
    Private CorrDDDFax As C1.Win.C1Input.C1TextBox
    Private CorrDDDAlternativo As C1.Win.C1Input.C1TextBox
    Private CorrDDDCelular As C1.Win.C1Input.C1TextBox
    Private CorrDDDFone As C1.Win.C1Input.C1TextBox
    Private CorrTelefone As C1.Win.C1Input.C1TextBox
    Private LblTelefone As System.Windows.Forms.Label
    Private CorrCelular As C1.Win.C1Input.C1TextBox
    Private LblCelular As System.Windows.Forms.Label
    Private CorrFoneAlternativo As C1.Win.C1Input.C1TextBox
    Private LblFoneAlternativo As System.Windows.Forms.Label
    Private LblFax As System.Windows.Forms.Label
    Private CorrFax As C1.Win.C1Input.C1TextBox
    ''' <summary>
    ''' A C1Button declared without WithEvents, unlike the InputButton fields at the top of the
    ''' region.
    ''' </summary>
    Private BtPesquisa As C1.Win.C1Input.C1Button
    Private painelPesquisa As System.Windows.Forms.Panel
    Private painelConsulta As System.Windows.Forms.Panel
    Private ReprLogin As C1.Win.C1Input.C1TextBox
    Private ReprCodigo As C1.Win.C1Input.C1TextBox
    Private FornCodigo As C1.Win.C1Input.C1TextBox
    Private CorrBloqueado As C1.Win.C1Input.C1TextBox
    Private ContCodigo As C1.Win.C1Input.C1TextBox
    Private CorrUsuarioCadastro As C1.Win.C1Input.C1TextBox
    Private CorrLogin As C1.Win.C1Input.C1TextBox
    ''' <summary>
    ''' A standard Windows Forms TextBox, not the C1TextBox used for most input fields here, so
    ''' C1-specific members are not available on it.
    ''' </summary>
    Private TxtPesquisa As System.Windows.Forms.TextBox
    Private GrupoContaBancariaAlternativa As System.Windows.Forms.GroupBox
    Private CorrAgenciaAlternativa As C1.Win.C1Input.C1TextBox
    Private CbBancoAlternativo As C1.Win.C1List.C1Combo
    Private CorrContaAlternativa As C1.Win.C1Input.C1TextBox
    Private label17 As System.Windows.Forms.Label
    Private CorrTitularContaAlternativa As C1.Win.C1Input.C1TextBox
    Private label18 As System.Windows.Forms.Label
    Private CorrDigitoAgenciaAlternativa As C1.Win.C1Input.C1TextBox
    Private label19 As System.Windows.Forms.Label
    Private CorrDigitoContaAlternativa As C1.Win.C1Input.C1TextBox
    Private label20 As System.Windows.Forms.Label
    Private grupoPrimeiraConta As System.Windows.Forms.GroupBox
    Private FornNITINSSPIS As C1.Win.C1Input.C1TextBox
    Private LblForNITPIS As System.Windows.Forms.Label
    Private CorrCbOptanteSimples As C1.Win.C1List.C1Combo
    Private LblOptanteSimples As System.Windows.Forms.Label
    Private FornEntidadeSindical As C1.Win.C1Input.C1TextBox
    Private LblEntidadeSindical As System.Windows.Forms.Label
    Private cbFerias As C1.Win.C1List.C1Combo
    Private LblRepres As System.Windows.Forms.Label
    ''' <summary>
    ''' An InputLabel from the C1InputPanel library, unlike the other Lbl fields, which are Windows
    ''' Forms Labels.
    ''' </summary>
    Private LblPesquisa As C1.Win.C1InputPanel.InputLabel
    ''' <summary>
    ''' Like TxtPesquisa, this is a standard TextBox rather than a C1TextBox.
    ''' </summary>
    Private TxtPesquisaCodigo As System.Windows.Forms.TextBox
    Private LblCodigoConsulta As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared with its short type name and without WithEvents, so its click handler must be
    ''' attached with AddHandler.
    ''' </summary>
    Private BtConsultar As Button
    Private c1PainelControleVeiculos As C1.Win.C1InputPanel.C1InputPanel
    ''' <summary>
    ''' A second InputDataNavigator object, distinct from NavConsultaCorrentista.
    ''' </summary>
    Private NavVeiculosFornecedor As C1.Win.C1InputPanel.InputDataNavigator
    Private painelOutrasInformacoes As Panel
#End Region

    ''' <summary>
    ''' By the time InitializeComponent is called here, the field initializers have already run.
    ''' That includes the cursor capture in X and Y, the new helper objects from Classe through
    ''' ComboBelvebex, and MeuEstilo.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Lazily creates the shared instance and returns the same object on every call until that form
    ''' closes.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormCorrentista
        Get
            ' Nothing here means either that no default form has been created yet, or that the
            ' previous one raised FormClosed and its handler cleared the field.
            If defaultInstance Is Nothing Then
                ' Creation waits for the first read of Default. A form made with New anywhere else
                ' is an independent object that this property never returns.
                defaultInstance = New FormCorrentista()
                ' The handler is attached only to the instance created here. It clears the shared
                ' field, so the next access builds a new form instead of handing back a closed
                ' one.
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            ' Hiding a form does not raise FormClosed, so a hidden default form keeps being
            ' returned by later reads of Default.
            Return defaultInstance
        End Get
    End Property

    ''' <summary>
    ''' Shared so that it can reset the shared field without needing a reference to the closed
    ''' instance.
    ''' </summary>
    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        ' Only the shared reference is dropped; the closed form itself is not touched. The handler
        ' was attached to the default instance alone, so no other form's closing clears this
        ' field.
        defaultInstance = Nothing
    End Sub

#Region "Fecha Programa - VerificaGravacao"
    ''' <summary>
    ''' Runs when the form closes. If nothing changed, it does nothing.
    ''' </summary>
    Private Sub VerificaGravacao()

        ' Stays No when there are no changes, because the question is only asked when GetChanges
        ' returns rows.
        Dim resposta As DialogResult = DialogResult.No
        ' This local shadows the form's ds field. From here on the field is reached only through
        ' Me.ds, and the local holds just the changed rows.
        Dim ds As DataSet = Nothing

        ' The four EndCurrentEdit calls sit outside the Try below. If any of these managers is
        ' Nothing, or the grid refresh throws, the exception goes to the caller instead of the
        ' error dialog.
        Me.AtualizarGrade()
        ' EndCurrentEdit pushes a value still being edited in a bound control into its DataRow.
        ' Without it, a field the user typed into but did not leave would not appear in
        ' GetChanges, and the form would close without asking.
        Me.cm.EndCurrentEdit()
        Me.cmFornecedor.EndCurrentEdit()
        Me.cmContador.EndCurrentEdit()
        Me.cmRepresentante.EndCurrentEdit()

        ' Failures from here on go to the Catch at the end, which cancels the close. That includes
        ' Gravar, ValidaErros and the AcceptChanges calls.
        Try
            'Verifica se houve alguma mudança, se houve, cria um conjunto apenas com as linhas alteradas(GetChanges())
            ds = Me.ds.GetChanges()

            ' DataSet.GetChanges returns Nothing when no row in any table is added, modified or
            ' deleted. An unchanged form therefore skips the question and leaves cancelaFechamento
            ' as it was.
            If ds IsNot Nothing Then
                ' Yes is the default button, so pressing Enter chooses to save.
                resposta = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                ' A YesNo box can only return Yes or No, so every answer other than Yes takes the
                ' discard branch.
                If resposta = DialogResult.Yes Then
                    ' ValidaErros returning True means errors are present.
                    If ValidaErros() = True Then
                        ' The message does not say which fields are wrong. The marks set during
                        ' validation are what point the user to them.
                        MessageBox.Show("Não é possível gravar, favor corrigir o(s) erro(s) no cadastro")
                        ' Leaves without saving or accepting anything, so the edited rows keep
                        ' their changed state; on closing, the form stays open.
                        cancelaFechamento = True
                        ' Exiting here skips both Gravar and the discard branch, so no
                        ' AcceptChanges runs. The changed rows stay pending and GetChanges will
                        ' see them again next time.
                        Exit Sub
                    Else
                        ' If ValidaErros returns False right after Gravar, cancelaFechamento
                        ' becomes False and the close goes ahead. True keeps the form open. If
                        ' Gravar throws, the outer Catch handles it instead.
                        Gravar()
                        ' Gravar validates again and leaves the error marks set when it refuses.
                        cancelaFechamento = ValidaErros()
                    End If
                Else
                    ' Error marks are cleared only on the discard path. On the save path they are
                    ' left as validation set them.
                    AnulaErros()
                    'Deleta da cpag_conta contábil todos os códigos não utilizaodos no correntista
                    If codigoPrograma = 247 Then
                        ' The inner Try keeps a failed removal from reaching the outer Catch.
                        ' Otherwise that Catch would cancel the close and skip the AcceptChanges
                        ' calls.
                        Try
                            ' If nothing is selected, SelectedValue can be Nothing, and ToString
                            ' throws. The empty Catch turns that, and any error raised by
                            ' ExcluiContaContabilNaoUsada, into a silent skip.
                            If CbFornContaContabil.SelectedValue.ToString().Length > 0 Then
                                ' The removal runs before the AcceptChanges calls below. A failure
                                ' here therefore never stops the pending changes from being
                                ' accepted.
                                ExcluiContaContabilNaoUsada(CbFornContaContabil.SelectedValue.ToString(), 279)
                            End If
                        Catch
                        End Try
                    ElseIf codigoPrograma = 233 Then
                        ' This branch also has its own Try. A failure in the representative branch
                        ' therefore never reaches the outer Catch and never cancels the close.
                        Try
                            ' Same pattern as the supplier branch, including the silent skip when
                            ' nothing is selected.
                            If CbReprContaContabil.SelectedValue.ToString().Length > 0 Then
                                ' Passes the same second argument, 279, as the supplier branch.
                                ' The only difference between the two branches is which combo
                                ' supplies the account code.
                                ExcluiContaContabilNaoUsada(CbReprContaContabil.SelectedValue.ToString(), 279)
                            End If
                        Catch

                        End Try
                    End If
                    ' AcceptChanges does not restore earlier values. It makes each row's current
                    ' values its original ones and drops rows marked deleted. After this,
                    ' GetChanges no longer sees the edits, so no adapter update will send them.
                    Me.ds.Tables("sist_correntista").AcceptChanges()
                    ' Each table is looked up by name. If a name is missing from ds, Tables
                    ' returns Nothing and AcceptChanges throws. The Catch then cancels the close,
                    ' and the tables listed after that one keep their pending changes.
                    Me.ds.Tables("cpag_fornecedor").AcceptChanges()
                    Me.ds.Tables("sist_correntista_atividade").AcceptChanges()
                    Me.ds.Tables("cpag_fornecedor_veiculo").AcceptChanges()
                    Me.ds.Tables("coml_repres").AcceptChanges()
                    ' Only these six tables are accepted here. Any other table in ds that still
                    ' holds changes will be returned by GetChanges on the next call.
                    Me.ds.Tables("coml_repres_regiao").AcceptChanges()

                End If
            End If

        Catch ex As Exception
            ' Shows the full exception text, including the stack trace, instead of only the
            ' message.
            cancelaFechamento = True
            ' cancelaFechamento is set before the dialog appears, so the close is already
            ' cancelled by the time the user dismisses the message.
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region
End Class
