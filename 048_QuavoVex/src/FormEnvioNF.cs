/*
 * A window for sending electronic invoices, opened with session, user, company and branch passed
 * as command-line arguments. On load it reads those arguments and builds the Oracle connection
 * string through the shared helper object. It then fills the company list, loads the invoice
 * parameters from a stored procedure's cursor into the form's fields, and resolves and creates the
 * XML folder. It compares the program version with the version stored for the company, and finally
 * computes the invoice number range. The load steps must run in this order, because each one reads
 * fields that the earlier steps filled.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.IO.Compression;
using System.Net.Mail;
using System.Net.Mime;
using System.Windows.Forms;
using System.Xml.Schema;
using ClasseBelvebex;
using ICSharpCode.SharpZipLib.Zip;
using ICSharpCode.SharpZipLib.Zip.Compression.Streams;
using C1.Win.C1FlexGrid;
using Belvebex;
using C1.Win.C1Input;
using QuavoVex.Properties;

namespace QuavoVex
{
    public partial class FormEnvioNF : Form
    {
        #region Variáveis e Objetos Globais

        /// <summary>
        /// Shared database helper: Load sets its Sessao and calls ConexaoString before reading
        /// DBUsuario, DBSenha and DBBanco, so those values are empty until then.
        /// </summary>
        private readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private readonly FormBoleto FormBoleto = new FormBoleto();
        private readonly FormGrade FormGrade = new FormGrade();
        private readonly NFSe_Util.Util NFServicoUtil = new NFSe_Util.Util();
        private readonly DataSet dsServico = new DataSet();
        private readonly SmtpClient smtp = new SmtpClient();
        private readonly NFe_Util_2G.Util util2G = new NFe_Util_2G.Util();
        /// <summary>
        /// Accumulates service-invoice records; starts empty.
        /// </summary>
        private string RegistrosServicos = "";
        private string _CNPJEmpresaPrestadora = "";
        private string _StringConexao = "";
        private string _chaveNFE = string.Empty;
        private string _codigoMunicipioIBGE = "";
        private string _codigoseguranca = "Belvebex";
        private string _empresaAmbiente = "";
        private string _filialAmbiente = "";
        private bool _flagSelecao = true;
        private string _inscricaoMunicipal = "";
        private string _licenca_bibl_servico = "";
        private string _licenca_biblioteca = "";
        private string _modeloNFE = "";
        private string _motivoCancelamento = "";
        private string _nomeCertificadoEmpresa = "";
        private string _numeroSerie = string.Empty;
        private string _numeroSerieServico = string.Empty;
        /// <summary>
        /// Briefly holds the SQL text, then the folder path that the query returns; after
        /// normalization it always ends with a backslash.
        /// </summary>
        private string _pastaNFE = "";
        /// <summary>
        /// Starts as "N", but Load overwrites it with parameter 921 and uses "S" when that
        /// parameter has no value.
        /// </summary>
        private string _permiteUsoBoleto3000 = "N";
        private string _proxy = "";
        private string _senha = "";
        private string _sessaoAmbiente = "";
        /// <summary>
        /// The "SC" default never survives Load, which clears this before reading the cursor so
        /// that an empty cursor can be detected.
        /// </summary>
        private string _siglaUF = "SC";
        private string _siglaWS = "SVRS";
        /// <summary>
        /// Overwritten from the cursor; when it equals 2, Load appends the testing-environment
        /// label to the title.
        /// </summary>
        private int _tipoAmbiente = 2;
        private int _tipoAmbienteServicos = 2;
        private int _tipoLayout = 1;
        private string _titularCertificado = string.Empty;
        private string _usuario = "";
        private string _usuarioAmbiente = "";
        private string chaveDestinatario = string.Empty;
        private string cnpjDestinatario = string.Empty;
        private string cnpjEmpresaRemetente = string.Empty;
        private string emailDestinatario = string.Empty;
        private string emailRemetente = string.Empty;
        private string emi_CNPJ = "";
        private string foneEmpresaRemetente = string.Empty;
        private string hostEmail = string.Empty;
        /// <summary>
        /// Starts at 55 and is replaced by the configured model when that converts to an integer;
        /// otherwise the previous value stays.
        /// </summary>
        private int ide_mode = 55;
        /// <summary>
        /// Replaced only when the cursor's VERSAO_LICENCA is exactly "2.00".
        /// </summary>
        private string ide_verProc = "1.10";
        private string loginEmail = string.Empty;
        private string nomeDestinatario = string.Empty;
        private string nomeFantasiaRemetente = string.Empty;
        private string nomeRazaoRemetente = string.Empty;
        private string pathArquivo = "";
        private string portaEmail = string.Empty;
        private string resumoEmail = string.Empty;
        private string segurancaEmail = string.Empty;
        private string senhaEmail = string.Empty;
        private bool GerarPDF = false;
        /// <summary>
        /// Company and branch codes parsed from the -e and -f arguments; every query in Load
        /// filters by them.
        /// </summary>
        private int _empresa = 0;
        private int _filial = 0;
        private bool _flagErroNota = false;
        private FormErroNF _formErroNF;
        /// <summary>
        /// Rebuilt by each call to Resumo.
        /// </summary>
        private C1FlexGrid _gridResumo;
        private int _idLote;
        private int _notaFinal = 0;
        private int _notaIncial = 0;
        private OracleDataAdapter adapter;
        private MailMessage email;
        private C1FlexGrid gridEmail;
        private bool houveErroServico = false;
        private int ide_cUF = 0;
        private int ide_nNF = 0;
        private int ide_serie = 0;
        public bool imprimiuPDF = false;
        private double valorFaturado = 0;
        #endregion

        #region Controles

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private C1.Win.C1Command.C1DockingTab GuiaNFe;
        private C1.Win.C1Command.C1DockingTabPage GuiaXml;
        private System.Windows.Forms.Panel painelBackupXML;
        internal System.Windows.Forms.Label LblPeriodoFinal;
        public System.Windows.Forms.ProgressBar BarraProgresso;
        private C1.Win.C1Command.C1DockingTabPage guiaNFeLote;
        private System.Windows.Forms.Panel painelResumoNFeLote;
        private System.Windows.Forms.Panel painelMenuNFeLote;
        private System.Windows.Forms.GroupBox gbNFeLote;
        private System.Windows.Forms.Label lbSerieLote;
        private System.Windows.Forms.Label lbNFfinal;
        private System.Windows.Forms.Label lbNFinicial;
        private System.Windows.Forms.ComboBox cbTpEmissao;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.GroupBox gbLotesSemValidacao;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.ToolTip toolTipLote;
        private System.Windows.Forms.ComboBox cbConsultaLote;
        private C1.Win.C1BarCode.C1BarCode codBarraLote;
        private System.Windows.Forms.PictureBox ImgBarra;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.Button btProcessar;
        internal System.Windows.Forms.Label LblPeriodo;
        private System.Windows.Forms.DateTimePicker DataFinal_1;
        private System.Windows.Forms.DateTimePicker DataInicial_1;
        internal System.Windows.Forms.Label LblEmpresa;
        internal System.Windows.Forms.ComboBox CbEmpresa;
        private System.Windows.Forms.GroupBox groupBox3;
        internal System.Windows.Forms.Label label1;
        private System.Windows.Forms.Button btGerarLoteBackup;
        private System.Windows.Forms.TextBox txtNotaFinal;
        private System.Windows.Forms.TextBox txtNotaInicial;
        private System.Windows.Forms.FolderBrowserDialog folderDialog;
        private C1.Win.C1Ribbon.C1StatusBar c1StatusBar1;
        private C1.Win.C1Ribbon.RibbonLabel lbMensagemStatus;
        private System.Windows.Forms.Panel panelResumoEmail;
        private System.Windows.Forms.TableLayoutPanel tlResumoEmail;
        private C1.Win.C1Command.C1DockingTabPage guiaAssinatura;
        private System.Windows.Forms.GroupBox groupBox4;
        private C1.Win.C1Input.C1TextBox txtSerieAssinatura;
        private C1.Win.C1Input.C1TextBox txtNFassinatura;
        private C1.Win.C1Input.C1Button btAssinar;
        private C1.Win.C1Input.C1Button btCriarProtNFe;
        private C1.Win.C1Ribbon.RibbonButton btVerificarCon;
        private C1.Win.C1Ribbon.RibbonButton btVersaoBib;
        private C1.Win.C1Input.C1Button btBuscarNFautorizadas;
        private C1.Win.C1Input.C1Button btEnviarEmail;
        private C1.Win.C1Input.C1Button btGerarPDFlote;
        private C1.Win.C1Input.C1Button btXMLDanfe;
        private C1.Win.C1Input.C1Button btImprimir;
        private C1.Win.C1Input.C1Button btNovoLote;
        private C1.Win.C1Input.C1Button btGerarNFeLote;
        private C1.Win.C1Input.C1TextBox txtNFfinal;
        private C1.Win.C1Input.C1TextBox txtSerieLote;
        private C1.Win.C1Input.C1TextBox txtNFinicial;
        private C1.Win.C1Input.C1Button btConsultaLote;
        private System.Windows.Forms.ToolStrip toolStrip1;
        private System.Windows.Forms.ToolStripLabel toolStripLabel1;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
        private System.Windows.Forms.ToolStripButton btSalvarResumoEmail;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator2;
        private System.Windows.Forms.ToolStripButton btFecharResumoEmail;
        private C1.Win.C1Ribbon.RibbonButton btCertificadoDigital;
        private System.Windows.Forms.TextBox tbCliente;
        internal System.Windows.Forms.Label label5;
        private System.Windows.Forms.GroupBox groupBox5;
        private C1.Win.C1Input.C1TextBox tbInativaIni;
        private C1.Win.C1Input.C1TextBox tbInativaSerie;
        private C1.Win.C1Input.C1TextBox tbInativaFin;
        private C1.Win.C1Input.C1Button btInativar;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Label label9;
        #endregion

        public FormEnvioNF()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Backing field for Default; reset to null when that instance closes.
        /// </summary>
        private static FormEnvioNF defaultInstance;

        /// <summary>
        /// Lazily creates a single shared form; after it is closed the handler clears the field, so
        /// the next access builds a fresh form instead of returning a disposed one.
        /// </summary>
        public static FormEnvioNF Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormEnvioNF();
                    defaultInstance.FormClosed += defaultInstance_FormClosed;
                }

                return defaultInstance;
            }
        }

        /// <summary>
        /// Runs on FormClosed of the shared instance only, because it is attached in Default.
        /// </summary>
        static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        /// <summary>
        /// Retorna informações da imagem
        /// </summary>
        /// <param name="mimeType">Tipo de imagem a ser retornada</param>
        /// <history>15/03/2013    1.13.03	  Criação</history>
        private static ImageCodecInfo GetEncoderInfo(string mimeType)
        {
            // Linear scan over the installed encoders comparing MimeType with ordinal,
            // case-sensitive equality; "image/jpeg" matches but "IMAGE/JPEG" does not.
            var encoders = ImageCodecInfo.GetImageEncoders();
            for (int j = 0; j < encoders.Length; ++j)
            {
                if (encoders[j].MimeType == mimeType)
                    return encoders[j];
            }
            // Returned when no encoder matches, so callers must check for null before using the
            // result.
            return null;
        }

        /// <summary>
        /// Alimenta parametros da nota eletrônica dos campos de configurações do sistema
        /// </summary>
        private void AlimentaParametroNFe()
        {
            // The query text is stored in the same field and then replaced by the value the helper
            // returns.
            _pastaNFE =
                "select pasta_xml_nfe from sist_empresa where empresa = " + _empresa +
                " and filial = " + _filial;
            _pastaNFE = Classe.DBRetornaValor(_pastaNFE);

            // An empty configured folder falls back to the default path.
            if (_pastaNFE.Length < 1)
                _pastaNFE = "c:\\Belvebex\\NFe\\";

            // Guarantees a trailing backslash so that later concatenations such as "ErroXML"
            // produce a path inside the folder.
            if (_pastaNFE.Substring(_pastaNFE.Length - 1, 1) != @"\")
                _pastaNFE += @"\";

            try
            {
                // If the folder cannot be created, a warning is shown and the method returns
                // before the model lookup, leaving _modeloNFE unchanged.
                if (!Directory.Exists(_pastaNFE))
                    Directory.CreateDirectory(_pastaNFE);
            }
            catch
            {
                MessageBox.Show("Não foi possível criar a pasta: " + _pastaNFE + ". Favor criar manualmente",
                                "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }

            // Looks up the invoice model; an empty result falls back to "55".
            _modeloNFE =
                "select modelo_nfe from sist_empresa where empresa = " + _empresa +
                " and filial = " + _filial;
            _modeloNFE = Classe.DBRetornaValor(_modeloNFE);

            if (_modeloNFE.Length < 1)
                _modeloNFE = "55";
        }

        /// <summary>
        /// Evento de carregamento do form.
        /// </summary>
        private void FormEnvioNF_Load(object sender, EventArgs e)
        {
            ((Control)btImprimir).Enabled = false;
            ((Control)btXMLDanfe).Enabled = false;
            ((Control)btGerarPDFlote).Enabled = false;
            ((Control)btEnviarEmail).Enabled = false;

            // Filled only from the cursor's VERSAO_NFE; stays empty if the procedure returns no
            // rows.
            string strSql = string.Empty;
            string versaoNFe = string.Empty;

            // Selects the fourth entry of the emission-type list, so that list must have at least
            // four items at this point.
            cbTpEmissao.SelectedIndex = 3;
            //Seleciona guia de geração de nota como aberta
            GuiaNFe.SelectedTab = guiaNFeLote;

            // Appends the product version; the company/user text and the testing label are added
            // after it.
            Text += "     Versão " + Application.ProductVersion.Trim();

            Classe.VariaveisAmbiente();

            // The first element is the executable path; each argument is read as a two-character
            // prefix followed by its value.
            String[] vStringPrincipal = Environment.GetCommandLineArgs();
            var vInteiro = 0;

            // retorna as variaveis de ambiente do disconnected

            try
            {
                // For example "-e12" yields "12" for the company. A repeated prefix keeps the last
                // value. An argument shorter than two characters makes Substring throw, and the
                // empty catch ends the loop there, so later arguments are not read.
                for (vInteiro = 0; vInteiro < vStringPrincipal.Length; vInteiro++)
                {
                    if (vStringPrincipal[vInteiro].Substring(0, 2) == "-s")
                        _sessaoAmbiente = vStringPrincipal[vInteiro].Substring(2, vStringPrincipal[vInteiro].Length - 2);
                    else if (vStringPrincipal[vInteiro].Substring(0, 2) == "-u")
                        _usuarioAmbiente = vStringPrincipal[vInteiro].Substring(2,
                                                                                vStringPrincipal[vInteiro].Length - 2);
                    else if (vStringPrincipal[vInteiro].Substring(0, 2) == "-e")
                        _empresaAmbiente = vStringPrincipal[vInteiro].Substring(2,
                                                                                vStringPrincipal[vInteiro].Length - 2);
                    else if (vStringPrincipal[vInteiro].Substring(0, 2) == "-f")
                        _filialAmbiente = vStringPrincipal[vInteiro].Substring(2, vStringPrincipal[vInteiro].Length - 2);
                }
            }
            catch
            {
            }

            try
            {
                // All four values are required; if any is missing, the form is disposed and the
                // application exits.
                if (_sessaoAmbiente.Length < 1 || _usuarioAmbiente.Length < 1 || _empresaAmbiente.Length < 1 ||
                    _filialAmbiente.Length < 1)
                {
                    MessageBox.Show("Houve Violação nos Parâmetros.", "NFe Belvebex", MessageBoxButtons.OK,
                                    MessageBoxIcon.Error);
                    Dispose();
                    Application.Exit();
                    return;
                }

                // Non-numeric company or branch values throw here and land in the outer catch,
                // which shows a message and returns without exiting.
                _empresa = Convert.ToInt32(_empresaAmbiente);
                _filial = Convert.ToInt32(_filialAmbiente);

                // For any user code other than "25", the signature tab's caption is blanked and
                // the tab disabled.
                if (_usuarioAmbiente != "25")
                {
                    ((Control)guiaAssinatura).Text = "";
                    ((Control)guiaAssinatura).Enabled = false;
                }

                // The session must be set before ConexaoString, which fills the credentials
                // combined on the next lines in the user/password@database form.
                Classe.Sessao = _sessaoAmbiente;

                Classe.ConexaoString();
                _StringConexao = Classe.DBUsuario + @"/" + Classe.DBSenha + @"@" + Classe.DBBanco;

                // A non-numeric user code leaves codigoUsuario at 0.
                long codigoUsuario;
                long.TryParse(_usuarioAmbiente, out codigoUsuario);

                // The key is company and branch each left-padded to three digits (company 1,
                // branch 2 gives "001002"). An extra "TODAS" row is added, and the rows are
                // ordered by display name.
                strSql =
                    "select lpad(b.empresa,3,'0')" +
                    "||lpad(b.filial,3,'0') codigo_empresa, " +
                    "b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa " +
                    "from sist_empresa_usuario a, sist_empresa b " +
                    "where(a.empresa = b.empresa) and a.filial = b.filial " +
                    "and a.usuario = " +
                    codigoUsuario +
                    " union all select 'TODAS' codigo_empresa, 'Todas empresas' nome_empresa from dual " +
                    " order by 2";

                PreencherCbo(CbEmpresa, "codigo_empresa", "nome_empresa", strSql);

                // Builds the title suffix showing the company's trade name and the user's login.
                strSql =
                    "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN from sist_empresa e, sist_usuario u"
                    + "  where e.empresa = " + _empresa +
                    " and e.filial = " + _filial +
                    " and U.CODIGO = " + codigoUsuario;

                //Atribuição da Empresa e Usuário ao Titulo do formulário gerar NFe
                var empresaUsuario = Classe.DBRetornaValor(strSql);

                //Adiciona parâmetros empresa e usuário ao título do formulário
                Text += empresaUsuario;

                // Buscando sistema selecionado e retornando datas
                // inicial e final do mês atual para serem apresentados default na tela
                DataInicial_1.Text = (DateTime.Now.AddDays(-(DateTime.Now.Day - 1))).ToShortDateString();
                // First day of the current month: on 17 March, subtracting 16 days gives 1 March.
                var dataDiaUtil = DateTime.Now.AddDays(-(DateTime.Now.Day - 1));
                // Adding a month gives 1 April; subtracting one day gives 31 March. This gives the
                // correct last day for months of any length, February included.
                dataDiaUtil = dataDiaUtil.AddMonths(1);
                var dataFinalMesAtual = dataDiaUtil.AddDays(-1);
                DataFinal_1.Text = dataFinalMesAtual.ToShortDateString();

                // The connection is opened only inside the inner try, just before the reader is
                // executed.
                var conexao = Classe.ConexaoBanco();
                
                // Must run before the conversion below, because it fills _modeloNFE.
                AlimentaParametroNFe();

                try
                {
                    // A failed conversion is ignored, so ide_mode keeps its previous value.
                    ide_mode = Convert.ToInt32(_modeloNFE);
                }
                catch
                {
                }

                // Stored procedure taking company and branch and returning the parameter row
                // through the output cursor cur_nfe.
                var cmdPesquisa = Classe.ConexaoComando("pkgNFE.NFE_SERVER");

                // Abrindo Recordset para pesquisar parâmetros NFe
                cmdPesquisa.Connection = conexao;
                cmdPesquisa.CommandType = CommandType.StoredProcedure;

                // Criando os Parâmetros do comando curEmpresa
                cmdPesquisa.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                cmdPesquisa.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                cmdPesquisa.Parameters.Add("cur_nfe", OracleType.Cursor).Direction = ParameterDirection.Output;

                // Cleared so that a cursor with no rows leaves it empty, which triggers the exit
                // path below.
                _siglaUF = "";
                OracleDataReader dtrPesquisa;

                try
                {
                    conexao.Open();
                    // The reader from the helper is immediately replaced by the one from
                    // ExecuteReader.
                    dtrPesquisa = Classe.DBReader();
                    dtrPesquisa = cmdPesquisa.ExecuteReader();

                    // If the cursor returns several rows, the values from the last row remain.
                    while (dtrPesquisa.Read())
                    {
                        // A null column becomes "" and makes Convert.ToInt32 throw. Fields read
                        // after that point keep their old values, and the inner catch reports the
                        // error.
                        _tipoAmbiente = Convert.ToInt32(dtrPesquisa["nfe_tipo_ambiente"].ToString());
                        _tipoLayout = Convert.ToInt32(dtrPesquisa["nfe_tipo_layout"].ToString());
                        _nomeCertificadoEmpresa = dtrPesquisa["nfe_certificado"].ToString();
                        _siglaWS = dtrPesquisa["nfe_sigla_ws"].ToString();
                        _siglaUF = dtrPesquisa["nfe_estado"].ToString();
                        _proxy = dtrPesquisa["nfe_proxy"].ToString();
                        _usuario = dtrPesquisa["nfe_usuario_proxy"].ToString();
                        _senha = dtrPesquisa["nfe_senha_proxy"].ToString();
                        _licenca_biblioteca = dtrPesquisa["nfe_licenca_biblioteca"].ToString();
                        _licenca_bibl_servico = dtrPesquisa["NFE_LICENCA_NOTA_SERVICO"].ToString();
                        _numeroSerieServico = dtrPesquisa["SERIE_NF_SERVICO"].ToString();
                        _CNPJEmpresaPrestadora = dtrPesquisa["cnpj_empresa_prestadora"].ToString();
                        _inscricaoMunicipal = dtrPesquisa["insc_municipal"].ToString();
                        _tipoAmbienteServicos = Convert.ToInt32(dtrPesquisa["nfe_ambiente_servicos"].ToString());
                        ide_cUF = Convert.ToInt32(dtrPesquisa["CODIGO_IBGE_ESTADO"].ToString());
                        _codigoMunicipioIBGE = dtrPesquisa["CODIGO_IBGE_EMPRESA"].ToString();

                        var versao_lincenca = dtrPesquisa["VERSAO_LICENCA"].ToString();
                        versaoNFe = dtrPesquisa["VERSAO_NFE"].ToString();
                        if (versao_lincenca == "2.00")
                        {
                            ide_verProc = versao_lincenca;
                        }
                    }

                    // The service-invoice range is loaded only when a service-invoice license is
                    // configured.
                    if (_licenca_bibl_servico.Length != 0)
                    {
                        //Busca os ultimos dados que foram preenchidos para montar o intervalo de notas
                        NotasServicoIntervalo();
                    }

                    if (_tipoAmbiente == 2)
                        Text += "     Ambiente: TESTES.";
                }
                catch (Exception erro)
                {
                    MessageBox.Show("Não foi possível realizar a leitura dos parâmetros.\n\n" + erro.Message,
                                    "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }

                // An empty state code means no usable parameter row was read, so resources are
                // released and the application exits.
                if (_siglaUF.Length < 1)
                {
                    MessageBox.Show(
                        "Não foi possível ler os dados para a empresa " + _empresa.ToString() + @"/" +
                        _filial.ToString() + ". Utilize o programa 2 para cadastrar as informações para NFe",
                        "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    cmdPesquisa.Dispose();
                    conexao.Dispose();
                    conexao.Close();
                    Application.Exit();
                    return;
                }

                cmdPesquisa.Dispose();
                conexao.Dispose();
                conexao.Close();
            }
            catch (Exception e1)
            {
                // Any other failure is shown, and Load returns before the folder, version and
                // number-range steps run.
                MessageBox.Show("Não foi possível executar o programa quavovex.exe\n\n" + e1.Message, "NFe Belvebex",
                                MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            
            // Reads the folder again after the parameter load; it is normalized again below before
            // use.
            _pastaNFE =
                "select pasta_xml_nfe from sist_empresa where empresa = " + _empresa +
                " and filial = " + _filial;
            _pastaNFE = Classe.DBRetornaValor(_pastaNFE);

            // Parameter 921 for the company and branch; when it has no value, "S" is used.
            _permiteUsoBoleto3000 = "select valor from sist_parametro_item where empresa = " + _empresa +
                                    " and filial = " + _filial + " and campo = 921";
            _permiteUsoBoleto3000 = Classe.DBRetornaValor(_permiteUsoBoleto3000);
            if (_permiteUsoBoleto3000.Length == 0)
                _permiteUsoBoleto3000 = "S";

            // Verificando versão do NFe registrada na empresa
            if (versaoNFe.Length < 2)
                versaoNFe = "1.0.0.0";

            var v_VersaoBD = new Version(versaoNFe);

            var v_VersaoPrograma__ = new Version(Application.ProductVersion.Trim());
            if (v_VersaoPrograma__ > v_VersaoBD)
            {
                var conAtualiza = Classe.ConexaoBanco();
                // Records the newer program version for the company, so a copy with a lower
                // version is stopped by the branch below.
                var vSQLAtualiza =
                    "UPDATE sist_empresa SET versao_nfe = " +
                    "'" + v_VersaoPrograma__ + "'" +
                    " WHERE empresa = " + _empresa +
                    " AND filial = " + _filial;
                var atualiza = Classe.ExecutaDML(conAtualiza, vSQLAtualiza);
                // If the update fails, the application is asked to exit.
                if (atualiza == false)
                {
                    MessageBox.Show("Não foi possível registrar a nova versão do programa NFe Belvebex.",
                                    "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    Application.Exit();
                }
            }
            else if (v_VersaoPrograma__ < v_VersaoBD)
            {
                // The running program is older than the recorded version: the download page is
                // opened and the application closes.
                MessageBox.Show(
                    "Esta versão do NFe Belvebex está desatualizada.\nO NFe Belvebex encontra-se na versão " +
                    versaoNFe + ".\n" +
                    "Para realizar o envio de Notas Fiscais é necessário atualizar o programa.", "NFe Belvebex",
                    MessageBoxButtons.OK, MessageBoxIcon.Information);
                Process.Start("http://www.fornecedor.example/download/");
                Dispose();
                Application.Exit();
                return;
            }

            // Same normalization as in AlimentaParametroNFe: default folder and trailing
            // backslash.
            if (_pastaNFE.Length < 1)
                _pastaNFE = "c:\\Belvebex\\NFe\\";

            if (_pastaNFE.Substring(_pastaNFE.Length - 1, 1) != @"\")
                _pastaNFE += @"\";
            try
            {
                // Creates the ErroXML subfolder; on failure the user is informed and Load returns
                // before intervaloNotas runs.
                if (!Directory.Exists(_pastaNFE + "\\ErroXML"))
                    Directory.CreateDirectory(_pastaNFE + "\\ErroXML");
            }
            catch
            {
                MessageBox.Show(
                    "Não foi possível criar a pasta: " + _pastaNFE + "." +
                    "\nFavor criar manualmente.",
                    "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }

            // Runs last because it depends on the company, branch and parameters loaded above.
            intervaloNotas();
        }

        public void PreencherCbo(ComboBox pCombo, string pChave, string pDescricao, string StrSql)
        {
            // Opens a new connection for each call; the finally block closes and disposes it
            // whether or not the fill succeeds.
            var conexao = Classe.ConexaoBanco();
            var cmdPesquisa = Classe.ConexaoComando(StrSql);

            cmdPesquisa.Connection = conexao;
            cmdPesquisa.CommandType = CommandType.Text;
            try
            {
                conexao.Open();
                var adapter = Classe.DBDataAdapter(cmdPesquisa);
                var ds = new DataTable();
                adapter.Fill(ds);
                // ValueMember and DisplayMember are set before DataSource so that binding uses the
                // requested columns.
                pCombo.ValueMember = pChave;
                pCombo.DisplayMember = pDescricao;
                pCombo.DataSource = ds;
            }
            catch (Exception erro)
            {
                // On failure the combo keeps whatever data source it had before.
                MessageBox.Show(erro.Message, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                conexao.Close();
                conexao.Dispose();
                cmdPesquisa.Dispose();
            }
        }

        private void FormEnvioNF_FormClosed(object sender, FormClosedEventArgs e)
        {
            // Disposes the form once it has closed.
            Dispose();
        }

        private void FormEnvioNF_KeyDown(object sender, KeyEventArgs e)
        {
            // The sender is the form itself, so its active control is where focus moves from.
            var localForm = (Form)sender;
            // Enter moves focus forward in tab order, including controls without TabStop,
            // searching nested containers and wrapping after the last control.
            if (e.KeyCode == Keys.Return)
                SelectNextControl(localForm.ActiveControl, true, false, true, true);
        }

        /// <summary>
        /// Grid que exibe resumo de notas emitidas no lote. 
        /// </summary>
        private void Resumo()
        {
            // Each call creates a new grid and replaces the previous reference; the new grid is
            // not added to any container here.
            _gridResumo = new C1FlexGrid();

            _gridResumo.Size = new Size(400, 200);
            _gridResumo.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            _gridResumo.Cols.Count = 6;
            // One row, used as the caption row for the six columns.
            _gridResumo.Rows.Count = 1;
            _gridResumo.Cols.Fixed = 0;
            _gridResumo.Dock = DockStyle.Fill;
            _gridResumo.Location = new Point(9, 36);
            // Overrides the earlier size; with Dock set to Fill, the parent's layout determines
            // the final size once the grid is placed.
            _gridResumo.Size = new Size(724, 433);
            _gridResumo.Cols[0].Width = 60;
            _gridResumo.Cols[0].AllowEditing = false;
            _gridResumo.Cols[1].Width = 200;
            _gridResumo.Cols[1].AllowEditing = false;
            _gridResumo.Cols[2].Width = 70;
            _gridResumo.Cols[2].AllowEditing = false;
            _gridResumo.Cols[3].Width = 280;
            _gridResumo.Cols[3].AllowEditing = false;
            _gridResumo.Cols[4].Width = 400;
            _gridResumo.Cols[4].AllowEditing = false;
            _gridResumo.Cols[5].Width = 80;
            // Only the "Impressa" column is editable, and sorting is disabled on it.
            _gridResumo.Cols[5].AllowEditing = true;
            _gridResumo.Cols[5].AllowSorting = false;

            // Atribuindo Captions
            _gridResumo.Cols[0].Caption = "Nota/Série";
            _gridResumo.Cols[1].Caption = "Cliente";
            _gridResumo.Cols[2].Caption = "Data Emissão";
            _gridResumo.Cols[3].Caption = "Chave NFe";
            _gridResumo.Cols[4].Caption = "Observações";
            _gridResumo.Cols[5].Caption = "Impressa";
            _gridResumo.Select(0, 0);

            // Attached to the new grid only; a grid replaced by a later call keeps its own
            // handler.
            _gridResumo.Click += _gridResumo_Click;
        }
    }
}
