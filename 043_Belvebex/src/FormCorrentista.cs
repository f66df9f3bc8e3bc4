/*
 * Windows Forms screen for editing a "correntista" record and its related supplier, vehicle,
 * activity, supplier-credit and representative rows, all kept in one shared DataSet. The static
 * Default property hands out a single lazily created instance and forgets it when that form
 * closes. MascaraCnpjCpf formats bare CPF or CNPJ digit strings by their length. VerificaGravacao
 * commits pending binding edits into the DataSet and asks the user whether to save. It then either
 * saves or discards every pending change, and sets cancelaFechamento for the closing logic to
 * read. Its behaviour depends on the shared fields ds, the four currency managers and
 * codigoPrograma, so these must be set up before it is called.
 */
namespace Belvebex;

using System;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Resources;
using C1.Win.C1Command;
using C1.Win.C1Input;
using C1.Win.C1InputPanel;
using C1.Win.C1List;
using C1.Win.C1TrueDBGrid;
using System.Windows.Forms;

public partial class FormCorrentista : Form
{

    internal System.Windows.Forms.ToolTip ToolTipCorrentista;
    /// <summary>
    /// Backs the Default property. It holds the shared form created on first access and is set back
    /// to null when that form closes, so the next access builds a fresh one.
    /// </summary>
    private static FormCorrentista defaultInstance;
    /// <summary> Métodos classe com métodos gerais usados no Belvebex.</summary>
    public ClasseBelvebex.ClasseBelvebex Classe;

    private C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;

    private C1TrueDBDropdown ComboAtividadeCorrentista;

    private C1TrueDBDropdown ComboFornecedoresCredito;

    private C1TrueDBDropdown ComboRegiaoRepres;

    private C1TrueDBDropdown ComboVeiculoFornecedor;

    private ComboBelvebex.ComboBelvebex ComboBelvebex;

    private ErrorProvider ErrorProviderCPFCNPJ;

    private ErrorProvider ErrorProviderInscEstadual;

    private ErrorProvider ErrorProviderPIS;

    /// <summary>
    /// Copied once from BelvebexConecta.Default.MeuEstilo in the constructor. Being a decimal value
    /// copy, it does not follow later changes to that setting on an existing form.
    /// </summary>
    public decimal MeuEstilo;

    /// <summary>
    /// SCompras, SControle and SEngenharia are each created new in the constructor, so every form
    /// instance has its own objects rather than sharing them.
    /// </summary>
    private SCompras.SCompras SCompras;

    public SControle.SControle SControle;

    private SEngenharia.SEngenharia SEngenharia;

    private string Sessao;

    /// <summary> X: Variáveis que armazenam a última posição da tela e parâmetros do sistema </summary>
    private int X;

    /// <summary>
    /// Paired with X. Both are filled in the constructor from the mouse cursor's screen coordinates
    /// at the moment the form object is created, not from the form's own location.
    /// </summary>
    private int Y;

    private int _empresa;

    private int _filial;

    /// <summary>
    /// Starts as an empty string in the constructor.
    /// </summary>
    private string _tipoCorrentista;

    private OracleDataAdapter adapterAtividadesMunicipais;

    private OracleDataAdapter adapterConsultaCorrentista;

    private OracleDataAdapter adapterContador;

    private OracleDataAdapter adapterCorrentista;

    private OracleDataAdapter adapterFornecedor;

    private OracleDataAdapter adapterFornecedoresCredito;

    private OracleDataAdapter adapterRegiaoRepresentante;

    private OracleDataAdapter adapterRepresentante;

    private OracleDataAdapter adapterVeiculosFornecedor;

    private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridAtividadesMunicipais;

    private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridFornecedoresCredito;

    private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridPesquisa;

    private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridRegioesRepresentante;

    private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridVeiculosFornecedor;

    /// <summary>
    /// cm, cmContador, cmFornecedor and cmRepresentante are the binding managers whose pending
    /// edits VerificaGravacao commits before asking ds for changes. All four must be assigned
    /// before that method runs, because the calls sit outside its try block and a null one would
    /// throw straight to the caller.
    /// </summary>
    private CurrencyManager cm;

    private CurrencyManager cmContador;

    private CurrencyManager cmFornecedor;

    private CurrencyManager cmRepresentante;

    /// <summary>
    /// Starts as "-1" in the constructor, while codigoSelecionado starts as an empty string.
    /// </summary>
    private string codigoConsultar;

    /// <summary>
    /// Chooses the cleanup VerificaGravacao runs when the user declines to save. With 247 it
    /// removes the account picked in CbFornContaContabil, and with 233 the one in
    /// CbReprContaContabil. The constructor never sets it, so while it keeps its default of 0
    /// neither branch runs.
    /// </summary>
    private int codigoPrograma;

    private string codigoSelecionado;

    private ConvertEventHandler convertEventHandler;

    /// <summary>
    /// Created empty in the constructor. VerificaGravacao expects it to hold the seven tables it
    /// names and calls GetChanges on it to decide whether anything is pending.
    /// </summary>
    private DataSet ds;

    /// <summary> outrosErros: Marca se existe algum erro que não pode ser anulado.</summary>
    private bool outrosErros;

    /// <summary> Set by VerificaGravacao when the save asked for is refused or fails, so FormClosing keeps the form open.</summary>
    private bool cancelaFechamento;

    /// <summary> Variável que armazena o parametro 292 - Permite inserir NIT, Pis, Pasep no cadastro de Fornecedor</summary>
    private string parametro292;

    /// <summary> Título do programa chamador</summary>
    private string tituloPrograma;

    private System.ComponentModel.IContainer components;

    private C1.Win.C1InputPanel.C1InputPanel c1PainelNavegaCorrentista;

    private C1.Win.C1InputPanel.InputButton BtGravar;

    private C1.Win.C1InputPanel.InputButton BtPrimeiro;

    private C1.Win.C1InputPanel.InputButton BtAnterior;

    private C1.Win.C1InputPanel.InputDataNavigator NavConsultaCorrentista;

    private C1.Win.C1InputPanel.InputButton BtProximo;

    private C1.Win.C1InputPanel.InputButton BtUltimo;

    private C1.Win.C1InputPanel.InputButton BtInserir;

    /// <summary>Labels</summary>
    private System.Windows.Forms.Label LblObs;

    private C1.Win.C1Input.C1TextBox CorrOBS;

    /// <summary>Guias</summary>
    private System.Windows.Forms.Panel PainelGuias;

    private C1.Win.C1Command.C1DockingTab TabelaGuias;

    private C1.Win.C1Command.C1DockingTabPage GuiaGradeFornecedor;

    private System.Windows.Forms.Panel painelClassificacaoFornecedor;

    private C1.Win.C1Command.C1DockingTabPage GuiaGradeAtividade;

    private System.Windows.Forms.Panel PainelAtividadesMunicipais;

    private C1.Win.C1Command.C1DockingTabPage GuiaVeiculosTransportador;

    private C1.Win.C1List.C1Combo cbFornAtivo;

    private System.Windows.Forms.Label LblFornAtivo;

    private System.Windows.Forms.Label LblFornInativadoEm;

    private C1.Win.C1Input.C1TextBox FornInativadoEm;

    private C1.Win.C1InputPanel.C1InputPanel PainelInsereFornecedor;

    private C1.Win.C1InputPanel.InputButton BtInserirFornecedor;

    private System.Windows.Forms.Panel panel1;

    private System.Windows.Forms.Panel PainelVeiculosTransportador;

    private C1.Win.C1Command.C1DockingTabPage GuiaContador;

    private System.Windows.Forms.Panel PainelContador;

    private C1.Win.C1List.C1Combo CbContAtivo;

    private System.Windows.Forms.Label LblContAtivo;

    private System.Windows.Forms.Label LblContInativadoEm;

    private C1.Win.C1Input.C1TextBox ContInativadoEm;

    private C1.Win.C1InputPanel.C1InputPanel painelInsereContabilista;

    private C1.Win.C1InputPanel.InputButton BtInsereContabilista;

    private System.Windows.Forms.Label LblFornInformacoesAdicionais;

    private C1.Win.C1Input.C1TextBox FornInformacoes;

    private C1.Win.C1Input.C1TextBox FornDespesasAdministrativas;

    private System.Windows.Forms.Label LblFornDespesasAdministrativas;

    private C1.Win.C1List.C1Combo CbFornVeiculoProprio;

    /// <summary>Outras Informações</summary>
    private System.Windows.Forms.Label LblveiculoProprio;

    private C1.Win.C1Input.C1TextBox FornPrazoPagto;

    private System.Windows.Forms.Label LblPrazoPagto;

    private C1.Win.C1Input.C1TextBox FornDiasEntrega;

    private System.Windows.Forms.Label LblFornDiasEntrega;

    private C1.Win.C1Input.C1TextBox FornLoteMinimo;

    private System.Windows.Forms.Label LblFornLoteMinimo;

    private C1.Win.C1Input.C1TextBox FornPrazoFrete;

    private System.Windows.Forms.Label LblFornPrazoFrete;

    private C1.Win.C1List.C1Combo CbFornCondicaoPagto;

    private System.Windows.Forms.Label LblFornCondicaoPagto;

    private C1.Win.C1List.C1Combo CbFornModalidade;

    private System.Windows.Forms.Label LblFornModalidade;

    private C1.Win.C1List.C1Combo CbFornTipo;

    private System.Windows.Forms.Label LblFornTipo;

    private C1.Win.C1List.C1Combo CbFornContaContabil;

    private System.Windows.Forms.Label LblContaContabilForn;

    private C1.Win.C1Input.C1TextBox ContCRC;

    private System.Windows.Forms.Label LblContCRC;

    private C1.Win.C1Command.C1DockingTabPage GuiaRepresentante;

    private System.Windows.Forms.Panel painelRepresentante;

    private C1.Win.C1Input.C1TextBox ReprComissaoFaturamento;

    private System.Windows.Forms.Label LblReprPercFaturamento;

    private C1.Win.C1Input.C1TextBox ReprComissao;

    private System.Windows.Forms.Label LblReprComissao;

    private C1.Win.C1List.C1Combo CbReprAtivo;

    private System.Windows.Forms.Label label2;

    private System.Windows.Forms.Label label3;

    private C1.Win.C1Input.C1TextBox ReprInativadoEm;

    /// <summary>panel inserção no representante</summary>
    private C1.Win.C1InputPanel.C1InputPanel painelInsereRepresentante;

    private C1.Win.C1InputPanel.InputButton BtInserirRepresentante;

    private C1.Win.C1Input.C1TextBox ReprComissaoReduzida;

    private System.Windows.Forms.Label LblReprPercComissaoReduzida;

    private C1.Win.C1Input.C1TextBox ReprComissaoFixa;

    private System.Windows.Forms.Label LblReprPercComissaoFixa;

    private C1.Win.C1Input.C1TextBox ReprCotaVenda;

    private System.Windows.Forms.Label LblCotaVenda;

    private C1.Win.C1Input.C1TextBox ReprComissaoLiquidacao;

    private System.Windows.Forms.Label LblReprPercPagoLiquidacao;

    private C1.Win.C1List.C1Combo CbReprTipo;

    private System.Windows.Forms.Label LblReprTipoRepresentante;

    private C1.Win.C1List.C1Combo CbReprTipoComissao;

    private System.Windows.Forms.Label LblReprTipoComissao;

    private C1.Win.C1List.C1Combo CbReprContaContabil;

    private System.Windows.Forms.Label LblReprContaContabil;

    private C1.Win.C1List.C1Combo CbReprTabelaPreco;

    private System.Windows.Forms.Label LblTabelaPreco;

    private C1.Win.C1List.C1Combo CbReprUsuario;

    private System.Windows.Forms.Label LblReprUsuario;

    private C1.Win.C1List.C1Combo CbReprGerente;

    private System.Windows.Forms.Label LblReprGerente;

    private C1.Win.C1List.C1Combo CbReprSupervisor;

    private System.Windows.Forms.Label LblReprSupervisor;

    private System.Windows.Forms.GroupBox GrupoReprComissao;

    private System.Windows.Forms.GroupBox GrupoRepresRegiao;

    private System.Windows.Forms.Panel painelRepresRegiao;

    private C1.Win.C1Command.C1DockingTabPage GuiaClienteCobrancaEntrega;

    private C1.Win.C1Command.C1DockingTabPage GuiaClienteContatos;

    private C1.Win.C1Command.C1DockingTabPage GuiaClienteFantasiaSociedade;

    private System.Windows.Forms.GroupBox GrupoEnderecoEntrega;

    private C1.Win.C1Input.C1TextBox TxtCliDDDFoneEnt;

    private C1.Win.C1Input.C1TextBox TxtCliFoneEnt;

    private System.Windows.Forms.Label label6;

    private C1.Win.C1Input.C1TextBox TxtCliEnderecoEnt;

    private System.Windows.Forms.Label label7;

    private C1.Win.C1Input.C1TextBox TxtCliNumeroEnt;

    private System.Windows.Forms.Label label8;

    private C1.Win.C1Input.C1TextBox TxtCliBairroEnt;

    private System.Windows.Forms.Label label9;

    private C1.Win.C1List.C1Combo cbCliCidadeEnt;

    private System.Windows.Forms.Label label10;

    private C1.Win.C1Input.C1TextBox TxtCliCepEnt;

    private System.Windows.Forms.Label label16;

    private System.Windows.Forms.GroupBox GrupoEnderecoCobranca;

    private C1.Win.C1Input.C1TextBox TxtCliDDDFoneCob;

    private C1.Win.C1Input.C1TextBox TxtCliFoneCob;

    private System.Windows.Forms.Label label5;

    private C1.Win.C1Input.C1TextBox TxtCliEnderecoCob;

    private System.Windows.Forms.Label label1;

    private C1.Win.C1Input.C1TextBox TxtCliNumeroCob;

    private System.Windows.Forms.Label label4;

    private C1.Win.C1Input.C1TextBox cbCliBairroCob;

    private System.Windows.Forms.Label label12;

    private C1.Win.C1List.C1Combo cbCliCidadeCob;

    private System.Windows.Forms.Label label13;

    private C1.Win.C1Input.C1TextBox TxtCliCXPostalCob;

    private System.Windows.Forms.Label label14;

    private C1.Win.C1Input.C1TextBox TxtCliCepCob;

    private System.Windows.Forms.Label label15;

    private C1.Win.C1Input.C1TextBox TxtCliDDDFaxCob;

    private System.Windows.Forms.Label label11;

    private C1.Win.C1Input.C1TextBox TxtCliFaxCob;

    private C1.Win.C1Input.C1Button BtEnderecoEntrega;

    private C1.Win.C1Input.C1Button BtEnderecoCobranca;

    private C1.Win.C1Command.C1DockingTabPage GuiaInformacoesBancarias;

    private C1.Win.C1List.C1Combo CbBanco;

    private System.Windows.Forms.Label LblBanco;

    private C1.Win.C1Input.C1TextBox CorrAgencia;

    private C1.Win.C1Input.C1TextBox CorrDigitoConta;

    private System.Windows.Forms.Label LblAgencia;

    private System.Windows.Forms.Label LblContaDigito;

    private C1.Win.C1Input.C1TextBox CorrDigitoAgencia;

    private C1.Win.C1Input.C1TextBox CorrTitular;

    private System.Windows.Forms.Label LbltitularConta;

    private C1.Win.C1Input.C1TextBox CorrConta;

    private C1.Win.C1Command.C1DockingTabPage GuiaClienteComerciais;

    private System.Windows.Forms.Label LblDataNascFundacao;

    private C1.Win.C1Input.C1TextBox TxtCliDataFundacao;

    private C1.Win.C1InputPanel.C1InputPanel painelInsereCliente;

    private C1.Win.C1InputPanel.InputButton btInsereCliente;

    private System.Windows.Forms.GroupBox GrupoCliTransporte;

    private System.Windows.Forms.CheckBox ch_plastificado;

    private System.Windows.Forms.CheckBox ch_cantoneira;

    private System.Windows.Forms.CheckBox ch_fitado;

    private System.Windows.Forms.CheckBox ch_paletizado;

    private C1.Win.C1List.C1Combo CbCliMotivo;

    private System.Windows.Forms.Label LblCliMotivo;

    private C1.Win.C1List.C1Combo CbCliAtivo;

    private System.Windows.Forms.Label LblCliAtivo;

    private System.Windows.Forms.Label LblCliInativadoEm;

    private C1.Win.C1Input.C1TextBox CbCliInativadoEm;

    private System.Windows.Forms.Label LblObsComerciais;

    private C1.Win.C1Input.C1TextBox TxtCliObsComerciais;

    private C1.Win.C1List.C1Combo CbCliPreCadastro;

    private System.Windows.Forms.Label LblPreCadastro;

    private C1.Win.C1List.C1Combo CbCliRegiao;

    private System.Windows.Forms.Label LblRegiaoCliente;

    private C1.Win.C1Input.C1TextBox TxtCliCapitalSocial;

    private System.Windows.Forms.Label LblCliCapitalSocial;

    private System.Windows.Forms.Label LblDistanciaAteCliente;

    private C1.Win.C1Input.C1TextBox TxtCliDistancia;

    private C1.Win.C1List.C1Combo CbCliContaContabil;

    private System.Windows.Forms.Label LblContaContabil;

    private System.Windows.Forms.Label LblCliDataPesquisa;

    private C1.Win.C1Input.C1TextBox TxtCliDataPesquisa;

    private C1.Win.C1List.C1Combo CbCliPesquisaSatisfacao;

    private System.Windows.Forms.Label LblCliPesquisaSatisfacao;

    private C1.Win.C1List.C1Combo CbCliSegmento;

    private System.Windows.Forms.Label LblCliSegmento;

    private C1.Win.C1List.C1Combo CbCliVendedorExterno;

    private System.Windows.Forms.Label LblCliVendedorExterno;

    private C1.Win.C1List.C1Combo CbCliRepresentante;

    private System.Windows.Forms.Label LblCliRepres;

    private C1.Win.C1Command.C1DockingTabPage GuiaFaturamento;

    private C1.Win.C1List.C1Combo CbCliTransportadora;

    private C1.Win.C1List.C1Combo CbCliObsNota;

    private System.Windows.Forms.Label LblCliObsNota;

    private System.Windows.Forms.Label LblTransportadora;

    private C1.Win.C1List.C1Combo CbCliClassifFiscal;

    private System.Windows.Forms.Label LblCliClassifFiscal;

    private C1.Win.C1List.C1Combo CbCliConsumidorFinal;

    private System.Windows.Forms.Label LblCliConsumidorFinal;

    private System.Windows.Forms.Label LblCliNaoFaturarICMS;

    private C1.Win.C1List.C1Combo CbCliNaoFaturaICMS;

    private System.Windows.Forms.Label LblCliDataSaidaNF;

    private System.Windows.Forms.CheckBox ch_area_livre_comercio;

    private C1.Win.C1List.C1Combo CbCliDataSaidaNF;

    private C1.Win.C1Input.C1TextBox TxtCliSuframa;

    private System.Windows.Forms.Label LblCliSuframa;

    private System.Windows.Forms.Label LblEmiteNota;

    private C1.Win.C1List.C1Combo cbCliEmiteNota;

    private System.Windows.Forms.Label LblExibeVenctoFatura;

    private C1.Win.C1List.C1Combo cbCliExibirVenctoNF;

    private System.Windows.Forms.Label LblTipoFrete;

    private C1.Win.C1List.C1Combo cbCliTipoFrete;

    private System.Windows.Forms.Label LblTipoSOS;

    private C1.Win.C1List.C1Combo cbCliTipoSOS;

    private C1.Win.C1Input.C1TextBox TxtCliSOS;

    private System.Windows.Forms.Label LblCliSOS;

    private System.Windows.Forms.Label LblVeiculoTransporte;

    private C1.Win.C1List.C1Combo cbCliVeiculoTransporte;

    private C1.Win.C1Input.C1TextBox TxtCliValorApara;

    private System.Windows.Forms.Label LblValorApara;

    private C1.Win.C1Input.C1TextBox TxtCliApara;

    private System.Windows.Forms.Label LblApara;

    private C1.Win.C1Input.C1TextBox TxtCliPrevisaoVendas;

    private System.Windows.Forms.Label LblPrevisaoVendas;

    private C1.Win.C1Input.C1TextBox TxtCliVenctoCadastro;

    private System.Windows.Forms.Label LblVenctoCadastro;

    private C1.Win.C1Input.C1TextBox TxtFaturamentoAteDia;

    private System.Windows.Forms.Label LblFaturamentoLiberadoAteDia;

    private System.Windows.Forms.Label LblCobrarTaxa;

    private C1.Win.C1List.C1Combo cbCliTaxaEmbarque;

    private C1.Win.C1Input.C1TextBox TxtCliTaxaEmbarque;

    private System.Windows.Forms.Label LblTaxaEmbarque;

    private C1.Win.C1List.C1Combo cbCliTabelaImpostos;

    private System.Windows.Forms.Label LblTabelaImpostosTributaveis;

    private C1.Win.C1List.C1Combo cbCliTabelaPreco;

    private System.Windows.Forms.Label LblCliTabelaPreco;

    private C1.Win.C1Command.C1DockingTabPage GuiaClienteFinanceiro;

    private C1.Win.C1List.C1Combo c1Combo13;

    private System.Windows.Forms.Label LblCliAlteracaoPrazo;

    private System.Windows.Forms.Label LblCliPrazoPagto;

    private C1.Win.C1List.C1Combo c1Combo12;

    private System.Windows.Forms.Label LblCondicaoPagto;

    private System.Windows.Forms.Label LblCliDescontoAcrescimo;

    private C1.Win.C1List.C1Combo c1Combo3;

    private System.Windows.Forms.Label LblTipoLimite;

    private System.Windows.Forms.CheckBox ch_cli_credito_liberado;

    private System.Windows.Forms.Label LblCliValorCreditoLiberado;

    private System.Windows.Forms.Label LblLimiteCredito;

    private System.Windows.Forms.Label LblCliClassifFinanceira;

    private C1.Win.C1Input.C1TextBox c1TextBox18;

    private C1.Win.C1Input.C1TextBox c1TextBox19;

    private C1.Win.C1Input.C1TextBox c1TextBox20;

    private C1.Win.C1Input.C1TextBox c1TextBox28;

    private C1.Win.C1Input.C1TextBox c1TextBox29;

    private System.Windows.Forms.CheckedListBox ch_dias_do_mes;

    private System.Windows.Forms.CheckedListBox ch_dias_semana;

    private System.Windows.Forms.Label LblDiasMesFaturar;

    private C1.Win.C1Input.C1TextBox c1TextBox34;

    private C1.Win.C1Input.C1TextBox c1TextBox33;

    private C1.Win.C1Input.C1TextBox c1TextBox32;

    private C1.Win.C1Input.C1TextBox c1TextBox31;

    private C1.Win.C1Input.C1TextBox c1TextBox30;

    private System.Windows.Forms.Label LblDiasSemanaPagto;

    private System.Windows.Forms.CheckBox chNaoGerarComissaoParaRepres;

    /// <summary>Dados Básicos</summary>
    private C1.Win.C1Command.C1DockingTabPage GuiaDadosBasicos;

    private System.Windows.Forms.Panel painelDadosBasicos;

    private System.Windows.Forms.Label LblGrupoEconomico;

    private C1.Win.C1List.C1Combo cbGrupoEconomico;

    private System.Windows.Forms.Label LblCadastradoPor;

    private C1.Win.C1Input.C1TextBox CorrCadastradoPor;

    private System.Windows.Forms.Label LblCPFCnpj;

    private System.Windows.Forms.Label LblNomeFantasia;

    private System.Windows.Forms.Label LblNome;

    private System.Windows.Forms.Label LblCodigo;

    private C1.Win.C1Input.C1TextBox CorrCodigo;

    private C1.Win.C1Input.C1TextBox CorrCpfCnpj;

    private C1.Win.C1Input.C1TextBox CorrNome;

    private C1.Win.C1Input.C1TextBox CorrNomeFantasia;

    /// <summary>Comunicação</summary>
    private System.Windows.Forms.GroupBox GrupoEndeComunica;

    private C1.Win.C1Input.C1TextBox CorrEndereco;

    private System.Windows.Forms.Label LblEndereco;

    private C1.Win.C1Input.C1TextBox CorrNumero;

    private System.Windows.Forms.Label LblNumero;

    private System.Windows.Forms.Label LblHomePage;

    private System.Windows.Forms.Label LblPessoaContato;

    private C1.Win.C1Input.C1TextBox CorrSite;

    private System.Windows.Forms.Label LblInscEstadual;

    private C1.Win.C1Input.C1TextBox CorrComplemento;

    private System.Windows.Forms.Label LblRG;

    private System.Windows.Forms.Label LblEmail;

    private C1.Win.C1Input.C1TextBox CorrInscEstadual;

    private C1.Win.C1Input.C1TextBox CorrRG;

    private C1.Win.C1Input.C1TextBox CorrPessoaContato;

    private C1.Win.C1Input.C1TextBox CorrEmail;

    private C1.Win.C1Input.C1TextBox CorrInscMunicipal;

    private System.Windows.Forms.Label LblInscMunicipal;

    private System.Windows.Forms.Label LblComplemento;

    private C1.Win.C1Input.C1TextBox CorrBairro;

    private System.Windows.Forms.Label LblBairro;

    private C1.Win.C1List.C1Combo CbCidade;

    private System.Windows.Forms.Label LblCidade;

    private C1.Win.C1Input.C1TextBox CorrCaixaPostal;

    private System.Windows.Forms.Label LblCaixaPostal;

    private C1.Win.C1Input.C1TextBox CorrCep;

    private System.Windows.Forms.Label LblCep;

    private System.Windows.Forms.Label LblAlteracao;

    private C1.Win.C1Input.C1TextBox CorrUsuarioAlteracao;

    private System.Windows.Forms.Label LblDatacadastro;

    private C1.Win.C1Input.C1TextBox CorrDataCadastro;

    private System.Windows.Forms.Label LblUltimaAlteracao;

    private C1.Win.C1Input.C1TextBox CorrUltimaAlteracao;

    private System.Windows.Forms.GroupBox GrupoTelefone;

    private C1.Win.C1Input.C1TextBox CorrDDDFax;

    private C1.Win.C1Input.C1TextBox CorrDDDAlternativo;

    private C1.Win.C1Input.C1TextBox CorrDDDCelular;

    private C1.Win.C1Input.C1TextBox CorrDDDFone;

    private C1.Win.C1Input.C1TextBox CorrTelefone;

    private System.Windows.Forms.Label LblTelefone;

    private C1.Win.C1Input.C1TextBox CorrCelular;

    private System.Windows.Forms.Label LblCelular;

    private C1.Win.C1Input.C1TextBox CorrFoneAlternativo;

    private System.Windows.Forms.Label LblFoneAlternativo;

    private System.Windows.Forms.Label LblFax;

    private C1.Win.C1Input.C1TextBox CorrFax;

    private C1.Win.C1Input.C1Button BtPesquisa;

    private System.Windows.Forms.Panel painelPesquisa;

    private System.Windows.Forms.Panel painelConsulta;

    private C1.Win.C1Input.C1TextBox ReprLogin;

    private C1.Win.C1Input.C1TextBox ReprCodigo;

    private C1.Win.C1Input.C1TextBox FornCodigo;

    private C1.Win.C1Input.C1TextBox CorrBloqueado;

    private C1.Win.C1Input.C1TextBox ContCodigo;

    private C1.Win.C1Input.C1TextBox CorrUsuarioCadastro;

    private C1.Win.C1Input.C1TextBox CorrLogin;

    private System.Windows.Forms.TextBox TxtPesquisa;

    private System.Windows.Forms.GroupBox GrupoContaBancariaAlternativa;

    private C1.Win.C1Input.C1TextBox CorrAgenciaAlternativa;

    private C1.Win.C1List.C1Combo CbBancoAlternativo;

    private C1.Win.C1Input.C1TextBox CorrContaAlternativa;

    private System.Windows.Forms.Label label17;

    private C1.Win.C1Input.C1TextBox CorrTitularContaAlternativa;

    private System.Windows.Forms.Label label18;

    private C1.Win.C1Input.C1TextBox CorrDigitoAgenciaAlternativa;

    private System.Windows.Forms.Label label19;

    private C1.Win.C1Input.C1TextBox CorrDigitoContaAlternativa;

    private System.Windows.Forms.Label label20;

    private System.Windows.Forms.GroupBox grupoPrimeiraConta;

    private C1.Win.C1Input.C1TextBox FornNITINSSPIS;

    private System.Windows.Forms.Label LblForNITPIS;

    private C1.Win.C1List.C1Combo CorrCbOptanteSimples;

    private System.Windows.Forms.Label LblOptanteSimples;

    private C1.Win.C1Input.C1TextBox FornEntidadeSindical;

    private System.Windows.Forms.Label LblEntidadeSindical;

    private C1.Win.C1List.C1Combo cbFerias;

    private System.Windows.Forms.Label LblRepres;

    private C1.Win.C1InputPanel.InputLabel LblPesquisa;

    private System.Windows.Forms.TextBox TxtPesquisaCodigo;

    private System.Windows.Forms.Label LblCodigoConsulta;

    private System.Windows.Forms.Button BtConsultar;

    /// <summary>Guia 6: Veículos do Transportador.</summary>
    private C1.Win.C1InputPanel.C1InputPanel c1PainelControleVeiculos;

    private C1.Win.C1InputPanel.InputDataNavigator NavVeiculosFornecedor;
    

    
    private System.Windows.Forms.Panel painelOutrasInformacoes;

    private C1.Win.C1Command.C1DockingTabPage GuiaFornecedorBaixaCredito;

    private System.Windows.Forms.Panel PainelFornecedoresCredito;

    private C1InputPanel c1PainelFornecedoresCredito;

    private C1.Win.C1InputPanel.InputDataNavigator navFornecedoresCredito;
    
    private System.Windows.Forms.Button btSintegra;
    private System.Windows.Forms.Button btRfb;
    private System.Windows.Forms.ComboBox cbEstado;
    private System.Windows.Forms.Button btnCep;
    private System.Windows.Forms.Button button1;
    private System.Windows.Forms.Label label21;
    private System.Windows.Forms.DateTimePicker FornHoraEmbarque;
    

    /// <summary>
    /// Builds the helper objects and default field values first and calls InitializeComponent last.
    /// The fields therefore already hold their values when the designer-generated setup runs.
    /// </summary>
    public FormCorrentista() : base() {
        Classe = new ClasseBelvebex.ClasseBelvebex();
        ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        MeuEstilo = BelvebexConecta.Default.MeuEstilo;
        SCompras = new SCompras.SCompras();
        SControle = new SControle.SControle();
        SEngenharia = new SEngenharia.SEngenharia();

        // Captures the mouse cursor's screen position into X and Y, reading Cursor.Position once
        // for each coordinate.
        System.Drawing.Point tempPoint = System.Windows.Forms.Cursor.Position;
        X = tempPoint.X;
        System.Drawing.Point tempPoint2 = System.Windows.Forms.Cursor.Position;
        Y = tempPoint2.Y;

        // Defaults: no correntista type, codigoConsultar "-1", no selected code, an empty DataSet,
        // parametro292 "N" and an empty caller title.
        _tipoCorrentista = "";
        codigoConsultar = "-1";
        codigoSelecionado = "";
        ds = new DataSet();
        parametro292 = "N";
        tituloPrograma = "";
        //Esta chamada é necessária para o Windows Form Designer.
        InitializeComponent();
    }

    /// <summary>
    /// Returns the same form on every access until it closes. The first call, or the first call
    /// after a close, constructs a new FormCorrentista and attaches the close handler to it.
    /// </summary>
    public static FormCorrentista Default {
        get {
            if (defaultInstance == null) {
                defaultInstance = new FormCorrentista();
                // Subscribed once per created instance, so the static handler below runs when that
                // particular form closes.
                defaultInstance.FormClosed += new FormClosedEventHandler(defaultInstance_FormClosed);
            }

            return defaultInstance;
        }
    }

    /// <summary>
    /// Clearing the field makes the next Default access build a new form instead of returning the
    /// one that has just closed.
    /// </summary>
    private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e) {
        defaultInstance = null;
    }

    /// <summary>        Recebe por parametros o CpfCnpj e retorna com mascara XX.XXX.XXX/XXXX-XX</summary>
    public static string MascaraCnpjCpf(string pCnpjCpf) {
        // The result is chosen by length alone: 14 characters get the CNPJ mask, 11 get the CPF
        // mask, and anything else comes back unchanged. A null argument throws
        // NullReferenceException at the first Length read, and the characters are never checked to
        // be digits.
        string CpfCnpj = "";

        // Aplica máscaras
        if (pCnpjCpf.Length == 14) {
            // Each Insert shifts later positions, so the indices count the punctuation already
            // added. For example, "12345678901234" becomes "12.345678901234", then
            // "12.345.678901234", then "12.345.678/901234", and finally "12.345.678/9012-34".
            // Input must be bare digits, because an already masked CPF is also 14 characters long
            // and would take this branch.
            CpfCnpj = pCnpjCpf.Insert(2, ".").Insert(6, ".").Insert(10, "/").Insert(15, "-");
        }
        if (pCnpjCpf.Length == 11) {
            // Same shifting pattern for 11 characters: "12345678901" becomes "123.45678901", then
            // "123.456.78901", and finally "123.456.789-01".
            CpfCnpj = pCnpjCpf.Insert(3, ".").Insert(7, ".").Insert(11, "-");
        }
        // An empty string returns empty, and a 12-character string returns as given. This test is
        // independent of the two above, and exactly one of the three conditions holds for any
        // length.
        if (pCnpjCpf.Length != 11 && pCnpjCpf.Length != 14) {
            CpfCnpj = pCnpjCpf;
        }
        return CpfCnpj;
    }

    /// <summary> Verifica todas as tabelas que podem ter sido gravadas para definir se coloca a pergunta de gravação</summary>
    private void VerificaGravacao() {
        // Stays No unless the user is asked and answers Yes. The catch block relies on this, so an
        // exception before or during discarding never keeps the form open.
        DialogResult RetornoS = DialogResult.No;
        DataSet dsAlterado = null;

        // Faz a gravação dos dados que estão na grade. Caso o usuário feche a tela
        // sem passar o mouse na grade (clicar em outro control) os dados seriam perdidos.
        AtualizarGrade();

        // EndCurrentEdit pushes the value being typed in the current bound row into its DataTable,
        // so GetChanges below sees edits that have not yet left their control.
        cm.EndCurrentEdit();
        cmFornecedor.EndCurrentEdit();
        cmContador.EndCurrentEdit();
        cmRepresentante.EndCurrentEdit();

        try {
            // GetChanges returns null when no row in any table was added, modified or deleted. In
            // that case nothing is asked and the method ends without touching cancelaFechamento.
            dsAlterado = ds.GetChanges();
            if (dsAlterado != null) {
                // MessageBoxDefaultButton.Button1 makes Yes the answer when the user just presses
                // Enter.
                RetornoS = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (RetornoS == System.Windows.Forms.DialogResult.Yes) {
                    // A true result from ValidaErros means there are errors. The method returns
                    // before Gravar, so nothing is written, the changes stay pending in ds and the
                    // form stays open.
                    if (ValidaErros()) {
                        MessageBox.Show("Não é possível gravar, favor corrigir o(s) erro(s) no cadastro");
                        cancelaFechamento = true;
                        return;
                    } else {
                        Gravar();
                        // Gravar runs the validators again and refuses the save when they find an error.
                        cancelaFechamento = ValidaErros();
                    }
                } else {
                    // AnulaErros runs before any rows are discarded, on the path where the user
                    // chose not to save.
                    AnulaErros();
                    // Program 247 removes the account chosen in CbFornContaContabil, passing 279
                    // as the second argument. If SelectedValue is null, ToString throws, the empty
                    // catch swallows it, and the step is skipped silently, as is any failure
                    // inside ExcluiContaContabilNaoUsada.
                    if (codigoPrograma == 247) {
                        try // Caso estiver preenchido exclui a conta contabil que o fornecedor não usou.
                        {
                            if (CbFornContaContabil.SelectedValue.ToString().Length > 0) {
                                ExcluiContaContabilNaoUsada(CbFornContaContabil.SelectedValue.ToString(), 279);
                            }
                        } catch {
                        }
                    }
                    // Mirrors the 247 branch for program 233, using CbReprContaContabil and the
                    // same argument 279, with the same silent skip when nothing is selected or the
                    // removal fails.
                    if (codigoPrograma==233) {
                        try // Caso estiver preenchido exclui a conta contabil que representante não usou.
                        {
                            if (CbReprContaContabil.SelectedValue.ToString().Length > 0) {
                                ExcluiContaContabilNaoUsada(CbReprContaContabil.SelectedValue.ToString(), 279);
                            }
                        } catch {
                        }
                    }
                    // Retira Sinalização de que há alterações nas tabelas e retira a classificação de novo registro
                    ds.Tables["sist_correntista"].AcceptChanges();
                    // AcceptChanges turns every added or modified row into unchanged and drops
                    // deleted rows, so a later GetChanges on ds returns null. Each table is looked
                    // up by name, so a missing one yields null and throws. The outer catch then
                    // reports it, leaving the earlier tables accepted and the later ones still
                    // holding their changes.
                    ds.Tables["cpag_fornecedor"].AcceptChanges();
                    ds.Tables["sist_correntista_atividade"].AcceptChanges();
                    ds.Tables["cpag_fornecedor_veiculo"].AcceptChanges();
                    ds.Tables["cpag_fornecedor_baixa_credito"].AcceptChanges();
                    ds.Tables["coml_repres"].AcceptChanges();
                    ds.Tables["coml_repres_regiao"].AcceptChanges();
                }
            }
        } catch (Exception ex) {
            // A failed save keeps the form open; a failure while discarding does not.
            cancelaFechamento = RetornoS == DialogResult.Yes;
            // ex.ToString shows the exception type, message and stack trace, not just the message
            // text.
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
        }
    }

}
