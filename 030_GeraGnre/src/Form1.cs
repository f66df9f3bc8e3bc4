/*
 * Generates a GNRE payment guide for one fiscal note when this hidden, minimized form loads, and
 * then closes the form. Load reads the session, user, company, branch, note and series from
 * command-line switches. It loads company settings through the stored procedures pkgNFE.NFE_SERVER
 * and pkgNFE.NFE, and for each returned row builds a TLote_GNRE XML string whose layout depends on
 * the recipient's state. The XML goes out through EnviaGNRE and the result is polled with
 * BuscaGNRE; on success the returned XML and the base64 PDF inside it are written to the output
 * folder and the PDF is opened. nomeCertificado checks the certificate against the issuer CNPJ
 * before sending.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Net.Mail;
using System.Threading;
using System.Windows.Forms;
using System.Xml.Linq;
using ClasseBelvebex;
using NFe_Util_2G;

namespace GeraGnre {
    public class Form1 : Form {
        /// <summary>
        /// Library object that does all certificate, send and fetch work; one instance serves the
        /// whole load sequence and nomeCertificado.
        /// </summary>
        private readonly Util util2G = new Util();
        private string _StringConexao = "";
        private string _chaveNFE = string.Empty;
        private string _codigoMunicipioIBGE = "";
        private string _codigoseguranca = "Belvebex";
        private string _empresaAmbiente = "";
        private string _filialAmbiente = "";
        private string _licenca_biblioteca = "";
        private string _modeloNFE = "";
        private string _motivoCancelamento = "";
        /// <summary>
        /// Certificate name read from the settings and note procedures, then replaced by whatever
        /// nomeCertificado returns just before sending.
        /// </summary>
        private string _nomeCertificadoEmpresa = "";
        /// <summary>
        /// Series taken from the -o switch; used as a procedure parameter, converted to an int for
        /// ide_serie, and embedded in the output file names.
        /// </summary>
        private string _numeroSerie = string.Empty;
        /// <summary>
        /// Output folder for the GNRE XML and PDF, set in AlimentaParametroNFe; file names are
        /// appended directly, so it must end with a backslash.
        /// </summary>
        private string _pastaNFE = "";
        private string _permiteUsoBoleto3000 = "N";
        private string _proxy = "";
        private string _senha = "";
        private string _sessaoAmbiente = "";
        /// <summary>
        /// Reset to empty before the settings procedure runs; if it is still empty afterwards, no
        /// settings row was read and the program exits.
        /// </summary>
        private string _siglaUF = "SC";
        private string _siglaWS = "SVRS";
        /// <summary>
        /// Read from the database and shown as a test marker in the title when 2, but forced to 1
        /// before the send and fetch calls.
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
        /// Defaults to 55 and keeps that value if the model read from sist_empresa cannot be
        /// converted to an int.
        /// </summary>
        private int ide_mode = 55;
        /// <summary>
        /// Overwritten with "2.00" for every settings row read, and passed as the version argument
        /// to EnviaGNRE.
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

        #region variaveis
        private int retornonfse = 1;
        private string NfeRepresSelecionado = string.Empty;
        private string NfeTranspSelecionado = string.Empty;
        private string obsemail = string.Empty;
        /// <summary>
        /// Company and branch numbers converted from the -e and -f switches; every query and
        /// procedure call is scoped by this pair.
        /// </summary>
        private int _empresa;
        private int _filial;
        private int _notaFinal;
        private int _notaIncial;
        /// <summary>
        /// Filled from EMISSAO_310 for each note row; each row overwrites the previous value.
        /// </summary>
        private string ide_dEmi310 = string.Empty;
        OracleDataAdapter adapter;
        private string _selecionarconta = "N";
        private string tipo_emissor_nfse = "1";
        private string token = "";
        private MailMessage email;
        private bool houveErroServico;
        private int ide_cUF;
        private string ide_nNF;
        private int ide_serie;
        public bool imprimiuPDF;
        private double valorFaturado;
        private BancoDados _db;
        private int rps_consulta;
        private IContainer components;
        #endregion variaveis

        /// <summary>
        /// Passed as the URL arguments to EnviaGNRE and to both BuscaGNRE calls; this form does not
        /// assign them.
        /// </summary>
        private string url_envio = "";
        private string url_retorno = "";
        private string url_cancelamento = "";

        #region declaracoes classes
        /// <summary>
        /// Shared helper that holds the session, builds connections and commands, and runs
        /// single-value queries and DML; Sessao must be set before ConexaoString or ConexaoBanco is
        /// called.
        /// </summary>
        private readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        #endregion declaracoes classes
        private string _CNPJEmpresaPrestadora = "";
        /// <summary>
        /// Note number from the -n switch; sent as the numeric p_nota_fiscal parameter, used as the
        /// origin document for MG and PR, and part of the file names.
        /// </summary>
        private string pNotaFiscal = "";

        /// <summary>
        /// All work happens in Form1_Load, which InitializeComponent attaches to the Load event.
        /// </summary>
        public Form1() {
            InitializeComponent();
        }

        /// <summary>
        /// Prepares the output folder and reads the note model for the current company and branch;
        /// _empresa and _filial must already be set.
        /// </summary>
        private void AlimentaParametroNFe() {
            string sql;

            // Fixed folder; both the GNRE XML and PDF are written under it.
            _pastaNFE = "c:\\Belvebex\\GNRE\\";

            try {
                // Creates the folder only when it is missing.
                if (Directory.Exists(_pastaNFE)) {
                } else {
                    Directory.CreateDirectory(_pastaNFE);
                }
            } catch {
                // When creation fails, the method returns before reading the model, so _modeloNFE
                // stays empty, the later conversion fails, and ide_mode keeps 55.
                MessageBox.Show("Não foi possível criar a pasta: " + _pastaNFE + ". Favor criar manualmente", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }

            // Company and branch are concatenated into the SQL text as numbers.
            sql = @"select modelo_nfe from sist_empresa where empresa = " + _empresa + " and filial = " + _filial + "";
            _modeloNFE = Classe.DBRetornaValor(sql);

            // A missing or empty model value falls back to "55".
            if (_modeloNFE.Length < 1) {
                _modeloNFE = "55";
            }
        }

        /// <summary>
        /// Runs the whole job once: parse switches, load settings, read the note, build and send
        /// the GNRE, fetch and save the result, then close. Nothing else in the form triggers this
        /// work.
        /// </summary>
        private void Form1_Load(object sender, EventArgs e) {
            const string aux3 = "Não foi possível realizar a leitura dos parâmetros.\n\n";
            const string principal = "NFe Belvebex";

            // Loads environment settings into Classe before the session is assigned and
            // connections are built.
            Classe.VariaveisAmbiente();

            // Element 0 is the executable path, which falls through the prefix tests unless it
            // happens to start with one of them.
            var args = Environment.GetCommandLineArgs();
            try {
                for (var i = 0; i < args.Length; i++) {
                    // Each switch is a two-character prefix followed directly by its value, e.g.
                    // "-n123" gives pNotaFiscal "123". An argument shorter than two characters
                    // throws, and the empty catch ends parsing of any remaining arguments.
                    if (args[i].Substring(0, 2) == "-s") {
                        _sessaoAmbiente = args[i].Substring(2, args[i].Length - 2);
                    } else if (args[i].Substring(0, 2) == "-u") {
                        _usuarioAmbiente = args[i].Substring(2, args[i].Length - 2);
                    } else if (args[i].Substring(0, 2) == "-e") {
                        _empresaAmbiente = args[i].Substring(2, args[i].Length - 2);
                    } else if (args[i].Substring(0, 2) == "-f") {
                        _filialAmbiente = args[i].Substring(2, args[i].Length - 2);
                    } else if (args[i].Substring(0, 2) == "-n") {
                        pNotaFiscal = args[i].Substring(2, args[i].Length - 2);
                    } else if (args[i].Substring(0, 2) == "-o") {
                        _numeroSerie = args[i].Substring(2, args[i].Length - 2);
                    }
                }
            } catch { }

            try {
                // Session, user, company and branch are required; the note and series switches are
                // not checked here.
                if (_sessaoAmbiente.Length < 1 || _usuarioAmbiente.Length < 1 || _empresaAmbiente.Length < 1 || _filialAmbiente.Length < 1) {
                    MessageBox.Show("Houve Violação nos Parâmetros.", principal, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    Dispose();
                    Application.Exit();
                }

                // A non-numeric company or branch throws here, and the outer catch shows the
                // message and returns without processing any note.
                _empresa = Convert.ToInt32(_empresaAmbiente);
                _filial = Convert.ToInt32(_filialAmbiente);

                // The session must be assigned before ConexaoString so the connection data is
                // resolved for it.
                Classe.Sessao = _sessaoAmbiente;
                Classe.ConexaoString();
                // Builds the user/password@database form from the values ConexaoString loaded into
                // Classe.
                _StringConexao = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;
                _db = new BancoDados(Classe.ConexaoString());

                int codigoUsuario;
                // A non-numeric user switch leaves codigoUsuario at 0, so the title query then
                // matches user code 0.
                int.TryParse(_usuarioAmbiente, out codigoUsuario);
                // Returns one text value combining the company's trade name and the user login,
                // which is appended to the window title.
                var sqlLogin = "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN from sist_empresa e, sist_usuario u " +
                               " where e.empresa = " + _empresa + " and e.filial = " + _filial + " and U.CODIGO = " + codigoUsuario;
                var varLogin = Classe.DBRetornaValor(sqlLogin);
                Text += varLogin;

                var conBH = Classe.ConexaoBanco();

                // Must run before the conversion below, because it fills _modeloNFE.
                AlimentaParametroNFe();

                try {
                    // Conversion failure is ignored, and ide_mode keeps its default of 55.
                    ide_mode = Convert.ToInt32(_modeloNFE);
                } catch { }

                // Stored procedure returning the company's settings through the cur_nfe output
                // cursor, scoped by company and branch.
                var cmdNFESERVER = Classe.ConexaoComando("pkgNFE.NFE_SERVER");
                cmdNFESERVER.Connection = conBH;
                cmdNFESERVER.CommandType = CommandType.StoredProcedure;
                cmdNFESERVER.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                cmdNFESERVER.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                cmdNFESERVER.Parameters.Add("cur_nfe", OracleType.Cursor).Direction = ParameterDirection.Output;
                // Cleared so that an empty value after the read means no settings row came back.
                _siglaUF = "";

                try {
                    conBH.Open();
                    Classe.DBReader();
                    var srreadNFE = cmdNFESERVER.ExecuteReader();
                    while (srreadNFE.Read()) {
                        // Each row overwrites the same fields, so the last row wins. An empty or
                        // non-numeric numeric column throws, and the catch below shows the message
                        // while keeping any fields already read.
                        _tipoAmbiente = Convert.ToInt32(srreadNFE["nfe_tipo_ambiente"].ToString());
                        _tipoLayout = Convert.ToInt32(srreadNFE["nfe_tipo_layout"].ToString());
                        _nomeCertificadoEmpresa = srreadNFE["nfe_certificado"].ToString();
                        _siglaWS = srreadNFE["nfe_sigla_ws"].ToString();
                        _siglaUF = srreadNFE["nfe_estado"].ToString();
                        _proxy = srreadNFE["nfe_proxy"].ToString();
                        _usuario = srreadNFE["nfe_usuario_proxy"].ToString();
                        _senha = srreadNFE["nfe_senha_proxy"].ToString();
                        _licenca_biblioteca = srreadNFE["nfe_licenca_biblioteca"].ToString();
                        _CNPJEmpresaPrestadora = srreadNFE["cnpj_empresa_prestadora"].ToString();
                        _tipoAmbienteServicos = Convert.ToInt32(srreadNFE["nfe_ambiente_servicos"].ToString());
                        ide_cUF = Convert.ToInt32(srreadNFE["CODIGO_IBGE_ESTADO"].ToString());
                        _codigoMunicipioIBGE = srreadNFE["CODIGO_IBGE_EMPRESA"].ToString();
                        obsemail = srreadNFE["obs_email"].ToString();
                        var versLicenca = srreadNFE["VERSAO_LICENCA"].ToString();
                        ide_verProc = "2.00";
                    }
                    // Environment 2 marks the title as a test run; this check uses the value read
                    // from the database, before it is forced to 1 later.
                    if (_tipoAmbiente == 2) {
                        Text += "     Ambiente: TESTES.";
                    }
                } catch (Exception ex) {
                    MessageBox.Show(aux3 + ex.Message, principal, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                }

                // Exits when no settings row set the state, telling the user which company and
                // branch lack data.
                if (_siglaUF.Length < 1) {
                    MessageBox.Show(@"Não foi possível ler os dados para a empresa " + _empresa + "/" + _filial + ". Utilize o programa 2 para cadastrar as informações para NFe", principal, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    cmdNFESERVER.Dispose();
                    conBH.Dispose();
                    conBH.Close();
                    Application.Exit();
                    return;
                }

                cmdNFESERVER.Dispose();
                conBH.Dispose();
                conBH.Close();
            } catch (Exception ex) {
                // Reached when any step above throws, including the company/branch conversion; the
                // method returns without building a GNRE.
                MessageBox.Show(@"Não foi possível executar o programa quavovex.exe" + "\n\n" + ex.Message, principal, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }
            var chave = "";
            var cpf = "";
            var cnpj = "";

            // A fresh connection is opened for the note procedure, because the settings connection
            // was disposed above.
            Classe.Sessao = _sessaoAmbiente;
            var con = Classe.ConexaoBanco();
            // Stored procedure returning the note's issuer, recipient, addresses and ICMS values
            // through cur_nfe, for the given company, branch, note and series.
            var cmdNFE = Classe.ConexaoComando("pkgNFE.NFE");
            cmdNFE.Connection = con;
            cmdNFE.CommandType = CommandType.StoredProcedure;
            cmdNFE.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
            cmdNFE.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
            // The note number is passed as the switch text into a numeric parameter, and an empty
            // switch goes in as an empty string.
            cmdNFE.Parameters.Add("p_nota_fiscal", OracleType.Number, 10).Value = pNotaFiscal;
            cmdNFE.Parameters.Add("p_serie", OracleType.VarChar, 5).Value = _numeroSerie;
            cmdNFE.Parameters.Add("cur_nfe", OracleType.Cursor).Direction = ParameterDirection.Output;

            try {
                con.Open();
                Classe.DBReader();
                var srreadNFE = cmdNFE.ExecuteReader();
                // Each returned row produces its own GNRE request. Every row reuses the same file
                // names, so a later row's files replace an earlier row's.
                while (srreadNFE.Read()) {
                    chave = srreadNFE["chave_nfe"].ToString();
                    var nfeAutorizada = srreadNFE["nfe_autorizada"].ToString();
                    var situacao = srreadNFE["situacao"].ToString();
                    _motivoCancelamento = srreadNFE["motivo_canc"].ToString();
                    // These settings columns override what the settings procedure set, for this
                    // note's processing.
                    _tipoAmbiente = Convert.ToInt32(srreadNFE["nfe_tipo_ambiente"].ToString());
                    _tipoLayout = Convert.ToInt32(srreadNFE["nfe_tipo_layout"].ToString());
                    _nomeCertificadoEmpresa = srreadNFE["nfe_certificado"].ToString();
                    _siglaWS = srreadNFE["nfe_sigla_ws"].ToString();
                    _siglaUF = srreadNFE["nfe_estado"].ToString();
                    _proxy = srreadNFE["nfe_proxy"].ToString();
                    _usuario = srreadNFE["nfe_usuario_proxy"].ToString();
                    _senha = srreadNFE["nfe_senha_proxy"].ToString();
                    _licenca_biblioteca = srreadNFE["nfe_licenca_biblioteca"].ToString();
                    var entradaSaida = Convert.ToInt32(srreadNFE["entrada_saida"].ToString());
                    ide_cUF = Convert.ToInt32(srreadNFE["CODIGO_IBGE_ESTADO"].ToString());
                    emi_CNPJ = srreadNFE["cnpj"].ToString();
                    obsemail = srreadNFE["obs_email"].ToString();
                    // A non-numeric series throws here, and the outer catch shows the message and
                    // stops processing.
                    ide_serie = Convert.ToInt32(_numeroSerie);
                    ide_nNF = pNotaFiscal;
                    var tamanhoCNPJ = emi_CNPJ.Length;
                    // Free-text fields placed in the XML have & replaced by &amp; so the
                    // concatenated string stays well-formed for that character.
                    var emi_xNome = srreadNFE["NOME_EMPRESA"].ToString().Replace("&", "&amp;");
                    var emi_xFant = srreadNFE["FANTASIA"].ToString().Replace("&", "&amp;");
                    var emi_xLgr = srreadNFE["ENDERECO_EMPRESA"].ToString().Replace("&", "&amp;");
                    var emi_nro = srreadNFE["NUMERO_EMPRESA"].ToString();
                    var emi_xCpl = srreadNFE["COMPLEMENTO_EMPRESA"].ToString().Replace("&", "&amp;");
                    var emi_xBairro = srreadNFE["BAIRRO_EMPRESA"].ToString().Replace("&", "&amp;");
                    var emi_cMun = srreadNFE["CODIGO_IBGE_EMPRESA"].ToString();
                    var emi_xMun = srreadNFE["DESC_CIDADE_EMPRESA"].ToString();
                    var emi_uf = srreadNFE["ESTADO_EMPRESA"].ToString();
                    var emi_cepEmitente = srreadNFE["CEP_EMPRESA"].ToString();
                    var emi_foneEmitente = srreadNFE["FONE_EMPRESA"].ToString();
                    var emi_inscricaoEstadualEmitente = srreadNFE["IE_EMPRESA"].ToString();
                    var emi_inscricaoEstEmitente = srreadNFE["IEST"].ToString();
                    var emi_inscricaoMunEmitente = srreadNFE["INSC_MUNICIPAL_EMPRESA"].ToString();
                    var emi_codigoCNAE = srreadNFE["CNAE"].ToString();
                    var emi_tipoRegimeTributario = srreadNFE["REGIME_APURACAO"].ToString();
                    var obs = srreadNFE["OBS"].ToString();
                    var codObs = srreadNFE["COD_OBS"].ToString();
                    var descCodObs = srreadNFE["DESC_COD_OBS"].ToString().Trim();
                    var endereco_entrega = srreadNFE["ENDERECO_ENT"].ToString();
                    var bairro_entrega = srreadNFE["BAIRRO_ENT"].ToString();
                    var cod_cidade_entrega = srreadNFE["CODIGO_IBGE_CIDADE_ENT"].ToString();
                    var cep_Entrega = srreadNFE["CEP_ENT"].ToString();
                    var desc_cidade_Entrega = srreadNFE["DESC_CIDADE_ENT"].ToString().Trim();
                    var sigla_estado_entrega = srreadNFE["SIGLA_ESTADO_ENTREGA"].ToString();
                    var obsSemcortes = srreadNFE["OBSSEMCORTES"].ToString();

                    // Converted with the current culture; a null column gives an empty string and
                    // the conversion throws.
                    var valorTotalNota = Convert.ToDouble(srreadNFE["valor_nota"].ToString());
                    var datEmissao = Convert.ToDateTime(srreadNFE["EMISSAO"].ToString());
                    var datSaida = Convert.ToDateTime(srreadNFE["DATA_SAIDA_NFE"].ToString());
                    ide_dEmi310 = srreadNFE["EMISSAO_310"].ToString();
                    var DatSaida310 = srreadNFE["DATA_SAIDA_NFE_310"].ToString();
                    cpf = "";
                    cnpj = "";
                    // Fewer than 14 characters is taken as a CPF, otherwise a CNPJ: an 11-digit
                    // value fills cpf and a 14-digit one fills cnpj, and the other stays empty.
                    if (srreadNFE["CPF_CNPJ_DESTINATARIO"].ToString().Length < 14) {
                        cpf = srreadNFE["CPF_CNPJ_DESTINATARIO"].ToString();
                    } else {
                        cnpj = srreadNFE["CPF_CNPJ_DESTINATARIO"].ToString();
                    }
                    var dest_xNome = srreadNFE["NOME_CLI"].ToString().Replace("&", "&amp;");
                    var dest_xFant = srreadNFE["FANTASIA_CLI"].ToString().Replace("&", "&amp;");
                    var dest_xLgr = srreadNFE["ENDERECO_CLI"].ToString().Replace("&", "&amp;");
                    var dest_nro = srreadNFE["NUMERO_CLI"].ToString();
                    var dest_xCpl = srreadNFE["COMPLEMENTO_CLI"].ToString().Replace("&", "&amp;");
                    var dest_xBairro = srreadNFE["BAIRRO_CLI"].ToString().Replace("&", "&amp;");
                    var dest_cMun = srreadNFE["CODIGO_IBGE_CLIENTE"].ToString();
                    var dest_xMun = srreadNFE["CIDADE_CLI"].ToString().Replace("&", "&amp;");
                    var dest_uf = srreadNFE["UF_CLI"].ToString();
                    var dest_cepDestinatario = srreadNFE["CEP_CLI"].ToString();
                    var codigoPaisDestinatario = srreadNFE["codigo_pais"].ToString();
                    var nomePaisDestinatario = srreadNFE["nome_pais"].ToString();
                    var dest_foneDestinatario = srreadNFE["FONE_CLI"].ToString();
                    var dest_inscricaoEstadualDestinatario = srreadNFE["INSC_ESTADUAL_CLI"].ToString();
                    // An exempt recipient gets no IE element in the XML, because the templates add
                    // it only when non-empty.
                    if (dest_inscricaoEstadualDestinatario == "ISENTO") {
                        dest_inscricaoEstadualDestinatario = "";
                    }
                    var dest_emailDestinatario = srreadNFE["E_MAIL"].ToString();
                    var dest_Rg = srreadNFE["rg_cliente"].ToString();
                    var tipoInsc_Est = srreadNFE["TIPO_INSC_ESTADUAL"].ToString();
                    var F_TOTAL_FCPST = 0d;
                    var F_TOTAL_ICMS_SUBST = 0d;
                    // ST and FCP-ST amounts from the note; the RJ layout also sends the FCP part
                    // and uses their sum as the guide total.
                    F_TOTAL_ICMS_SUBST = Convert.ToDouble(srreadNFE["valor_icms_substituto"].ToString());
                    F_TOTAL_FCPST = Convert.ToDouble(srreadNFE["valor_icms_substituto_fcp"].ToString());
                    // Example: ST 10.00 and FCP-ST 2.50 give a total of 12.50.
                    var ValorTotalGare = F_TOTAL_ICMS_SUBST + F_TOTAL_FCPST;

                    // "F2" uses the current culture, which may give a comma separator; the replace
                    // turns "12,50" into "12.50" for the XML.
                    var vst = F_TOTAL_ICMS_SUBST.ToString("F2");
                    vst = vst.Replace(",", ".");

                    var vfcpst = F_TOTAL_FCPST.ToString("F2");
                    vfcpst = vfcpst.Replace(",", ".");

                    var vTotalGare = ValorTotalGare.ToString("F2");
                    vTotalGare = vTotalGare.Replace(",", ".");

                    // Today's date, as four-digit year, month and day joined by hyphens, is used
                    // as due date, payment date and, for RJ, campoExtra 117; MG also takes the
                    // month and year from it.
                    var Data = DateTime.Now;
                    var dataDePagamento = Data.ToString("yyyy-MM-dd");
                    // The recipient's state is the favored state, and it alone chooses which XML
                    // layout is built below.
                    var FavorecidoEMS = dest_uf;


                    // Keeps the five characters after the first two of each IBGE code, e.g.
                    // "4205407" gives "05407". A code shorter than seven characters throws and
                    // ends processing.
                    emi_cMun = emi_cMun.Substring(2, 5);
                    dest_cMun = dest_cMun.Substring(2, 5);
                    var xml = "";

                    // RJ layout: the origin document is the access key (tipo 24), it sends both
                    // the ST (tipo 11) and FCP-ST (tipo 12) values, adds recipient data and
                    // campoExtra 117, and its valorGNRE is the ST plus FCP-ST total.
                    if (FavorecidoEMS == "RJ") {
                        xml = " <TLote_GNRE xmlns=\"http://www.gnre.pe.gov.br\" versao=\"2.00\">" +
                              "  <guias>" +
                              "  <TDadosGNRE versao=\"2.00\">" +
                              "  <ufFavorecida>" + FavorecidoEMS + "</ufFavorecida>" +
                              "  <tipoGnre>0</tipoGnre>" +
                              "  <contribuinteEmitente>" +
                              "  <identificacao>" +
                              "  <CNPJ>" + emi_CNPJ + "</CNPJ>" +
                              "  </identificacao>" +
                              "  <razaoSocial>" + emi_xNome + "</razaoSocial>" +
                              "  <endereco>" + emi_xLgr + " " + emi_nro + "</endereco>" +
                              "  <municipio>" + emi_cMun + "</municipio>" +
                              "  <uf>" + emi_uf + "</uf>" +
                              "  </contribuinteEmitente>" +
                              "  <itensGNRE>" +
                              "  <item>" +
                              "  <receita>100099</receita>" +
                              "  <documentoOrigem tipo=\"24\">" + chave + "</documentoOrigem>" +
                              "  <dataVencimento>" + dataDePagamento + "</dataVencimento>" +
                              "  <valor tipo=\"11\">" + vst + "</valor>" +
                              "  <valor tipo=\"12\">" + vfcpst + "</valor>" +
                              "  <contribuinteDestinatario>" +
                              "  <identificacao> ";

                        // For RJ the recipient is identified by CNPJ when one was read above,
                        // and by CPF otherwise.
                        if (cnpj.Length > 0) {
                            xml = xml + " <CNPJ>" + cnpj + "</CNPJ> ";
                        } else {
                            xml = xml + " <CPF>" + cpf + "</CPF> ";
                        }

                        if (dest_inscricaoEstadualDestinatario.Length > 0) {
                            xml = xml + " <IE>" + dest_inscricaoEstadualDestinatario + "</IE>";
                        }

                        xml = xml + " </identificacao>" +
                                    "  <razaoSocial>" + dest_xNome + "</razaoSocial>" +
                                    "  <municipio>" + dest_cMun + "</municipio>" +
                                    "  </contribuinteDestinatario>" +
                                    "  <camposExtras>" +
                                    "  <campoExtra>" +
                                    "  <codigo>117</codigo>" +
                                    "  <valor>" + dataDePagamento + "</valor>" +
                                    "  </campoExtra>" +
                                    "  </camposExtras>" +
                                    "  </item>" +
                                    "  </itensGNRE>" +
                                    "  <valorGNRE>" + vTotalGare + "</valorGNRE>" +
                                    "  <dataPagamento>" + dataDePagamento + "</dataPagamento>" +
                                    "  </TDadosGNRE>" +
                                    "  </guias>" +
                                    "  </TLote_GNRE>";

                    } else if (FavorecidoEMS == "MG") {
                        // MG layout: the origin document is the note number (tipo 10), it adds a
                        // reference month and year from today's date, sends only the ST value, and
                        // its valorGNRE is the ST amount.
                        xml = " <TLote_GNRE xmlns=\"http://www.gnre.pe.gov.br\" versao=\"2.00\">" +
                              "  <guias>" +
                              "  <TDadosGNRE versao=\"2.00\">" +
                              "  <ufFavorecida>" + FavorecidoEMS + "</ufFavorecida>" +
                              "  <tipoGnre>0</tipoGnre>" +
                              "  <contribuinteEmitente>" +
                              "  <identificacao>" +
                              "  <CNPJ>" + emi_CNPJ + "</CNPJ>" +
                              "  </identificacao>" +
                              "  <razaoSocial>" + emi_xNome + "</razaoSocial>" +
                              "  <endereco>" + emi_xLgr + " " + emi_nro + "</endereco>" +
                              "  <municipio>" + emi_cMun + "</municipio>" +
                              "  <uf>" + emi_uf + "</uf>" +
                              "  </contribuinteEmitente>" +
                              "  <itensGNRE>" +
                              "  <item>" +
                              "  <receita>100099</receita>" +
                              "  <documentoOrigem tipo=\"10\">" + pNotaFiscal + "</documentoOrigem>" +
                              "  <referencia>" +
                              "      <mes>" + Data.ToString("MM") + "</mes>" +
                              "      <ano>" + Data.ToString("yyyy") + "</ano>" +
                              "  </referencia>" +
                              "  <dataVencimento>" + dataDePagamento + "</dataVencimento>" +
                              "  <valor tipo=\"11\">" + vst + "</valor>" +
                              "  <contribuinteDestinatario>" +
                              "  <identificacao>" +
                              (cnpj.Length > 0 ? "  <CNPJ>" + cnpj + "</CNPJ> " : "  <CPF>" + cpf + "</CPF> ");
                        // IE is added only when the recipient has one, after the CNPJ or CPF
                        // element inside identificacao.
                        if (dest_inscricaoEstadualDestinatario.Length > 0) {
                            xml = xml + " <IE>" + dest_inscricaoEstadualDestinatario + "</IE>";
                        }

                        xml = xml + " </identificacao>" +
                                    "  <razaoSocial>" + dest_xNome + "</razaoSocial>" +
                                    "  <municipio>" + dest_cMun + "</municipio>" +
                                    "  </contribuinteDestinatario>" +
                                    "  </item>" +
                                    "  </itensGNRE>" +
                                    "  <valorGNRE>" + vst + "</valorGNRE>" +
                                    "  <dataPagamento>" + dataDePagamento + "</dataPagamento>" +
                                    "  </TDadosGNRE>" +
                                    "  </guias>" +
                                    "  </TLote_GNRE>";
                    } else if (FavorecidoEMS == "PR") {
                        // PR layout: like MG but without the reference block; the origin document
                        // is the note number, and the ST value is the only amount.
                        xml = " <TLote_GNRE xmlns=\"http://www.gnre.pe.gov.br\" versao=\"2.00\">" +
                              "  <guias>" +
                              "  <TDadosGNRE versao=\"2.00\">" +
                              "  <ufFavorecida>" + FavorecidoEMS + "</ufFavorecida>" +
                              "  <tipoGnre>0</tipoGnre>" +
                              "  <contribuinteEmitente>" +
                              "  <identificacao>" +
                              "  <CNPJ>" + emi_CNPJ + "</CNPJ>" +
                              "  </identificacao>" +
                              "  <razaoSocial>" + emi_xNome + "</razaoSocial>" +
                              "  <endereco>" + emi_xLgr + " " + emi_nro + "</endereco>" +
                              "  <municipio>" + emi_cMun + "</municipio>" +
                              "  <uf>" + emi_uf + "</uf>" +
                              "  </contribuinteEmitente>" +
                              "  <itensGNRE>" +
                              "  <item>" +
                              "  <receita>100099</receita>" +
                              "  <documentoOrigem tipo=\"10\">" + pNotaFiscal + "</documentoOrigem>" +
                              "  <dataVencimento>" + dataDePagamento + "</dataVencimento>" +
                              "  <valor tipo=\"11\">" + vst + "</valor>" +
                              "  <contribuinteDestinatario>" +
                              "  <identificacao>" +
                              (cnpj.Length > 0 ? "  <CNPJ>" + cnpj + "</CNPJ> " : "  <CPF>" + cpf + "</CPF> ");
                        if (dest_inscricaoEstadualDestinatario.Length > 0) {
                            xml = xml + " <IE>" + dest_inscricaoEstadualDestinatario + "</IE>";
                        }

                        xml = xml + " </identificacao>" +
                                    "  <razaoSocial>" + dest_xNome + "</razaoSocial>" +
                                    "  <municipio>" + dest_cMun + "</municipio>" +
                                    "  </contribuinteDestinatario>" +
                                    "  </item>" +
                                    "  </itensGNRE>" +
                                    "  <valorGNRE>" + vst + "</valorGNRE>" +
                                    "  <dataPagamento>" + dataDePagamento + "</dataPagamento>" +
                                    "  </TDadosGNRE>" +
                                    "  </guias>" +
                                    "  </TLote_GNRE>";
                    } else if (FavorecidoEMS == "ES") {
                        // ES layout: the origin document is the access key, and there is no
                        // recipient block; only the ST value is sent and used as the total.
                        xml = " <TLote_GNRE xmlns=\"http://www.gnre.pe.gov.br\" versao=\"2.00\">" +
                              "  <guias>" +
                              "  <TDadosGNRE versao=\"2.00\">" +
                              "  <ufFavorecida>" + FavorecidoEMS + "</ufFavorecida>" +
                              "  <tipoGnre>0</tipoGnre>" +
                              "  <contribuinteEmitente>" +
                              "  <identificacao>" +
                              "  <CNPJ>" + emi_CNPJ + "</CNPJ>" +
                              "  </identificacao>" +
                              "  <razaoSocial>" + emi_xNome + "</razaoSocial>" +
                              "  <endereco>" + emi_xLgr + " " + emi_nro + "</endereco>" +
                              "  <municipio>" + emi_cMun + "</municipio>" +
                              "  <uf>" + emi_uf + "</uf>" +
                              "  </contribuinteEmitente>" +
                              "  <itensGNRE>" +
                              "  <item>" +
                              "  <receita>100099</receita>" +
                              "  <documentoOrigem tipo=\"24\">" + chave + "</documentoOrigem>" +
                              "  <dataVencimento>" + dataDePagamento + "</dataVencimento>" +
                              "  <valor tipo=\"11\">" + vst + "</valor>" +
                              "  </item>" +
                                   "  </itensGNRE>" +
                                    "  <valorGNRE>" + vst + "</valorGNRE>" +
                                    "  <dataPagamento>" + dataDePagamento + "</dataPagamento>" +
                                    "  </TDadosGNRE>" +
                                    "  </guias>" +
                                    "  </TLote_GNRE>";
                    } else {
                        // Any other state uses the same structure as ES: access key as the origin
                        // document, no recipient block, and the ST value as the total.
                        xml = " <TLote_GNRE xmlns=\"http://www.gnre.pe.gov.br\" versao=\"2.00\">" +
                              "  <guias>" +
                              "  <TDadosGNRE versao=\"2.00\">" +
                              "  <ufFavorecida>" + FavorecidoEMS + "</ufFavorecida>" +
                              "  <tipoGnre>0</tipoGnre>" +
                              "  <contribuinteEmitente>" +
                              "  <identificacao>" +
                              "  <CNPJ>" + emi_CNPJ + "</CNPJ>" +
                              "  </identificacao>" +
                              "  <razaoSocial>" + emi_xNome + "</razaoSocial>" +
                              "  <endereco>" + emi_xLgr + " " + emi_nro + "</endereco>" +
                              "  <municipio>" + emi_cMun + "</municipio>" +
                              "  <uf>" + emi_uf + "</uf>" +
                              "  </contribuinteEmitente>" +
                              "  <itensGNRE>" +
                              "  <item>" +
                              "  <receita>100099</receita>" +
                              "  <documentoOrigem tipo=\"24\">" + chave + "</documentoOrigem>" +
                              "  <dataVencimento>" + dataDePagamento + "</dataVencimento>" +
                              "  <valor tipo=\"11\">" + vst + "</valor>" +
                              "  </item>" +
                                   "  </itensGNRE>" +
                                    "  <valorGNRE>" + vst + "</valorGNRE>" +
                                    "  <dataPagamento>" + dataDePagamento + "</dataPagamento>" +
                                    "  </TDadosGNRE>" +
                                    "  </guias>" +
                                    "  </TLote_GNRE>";
                    }


                    // Forces environment 1 for the send and fetch calls, whatever value was read
                    // from the database.
                    _tipoAmbiente = 1;
                    var vRetornoWS = "";
                    var vResultado = "";
                    var vProtocolo = "";
                    var vMotivoSefaz = "";
                    var vRetorno = "";
                    var vCodRetorno = 0;
                    // May prompt for another certificate; an empty name comes back when the user
                    // declines after a mismatch or error.
                    _nomeCertificadoEmpresa = nomeCertificado(_nomeCertificadoEmpresa, emi_CNPJ);
                    // Enables TLS 1.0, 1.1 and 1.2 for outgoing connections in this process before
                    // the web service calls.
                    System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls |
                        System.Net.SecurityProtocolType.Tls11 |
                        System.Net.SecurityProtocolType.Tls12;
                    // The XML is passed by reference, and the call fills the protocol, return
                    // texts and SEFAZ reason. Only a return of 100 leads to fetching the guide,
                    // and any other value shows the send error with the issuer, note, ST amount
                    // and status.
                    var sRetAutorizacao = util2G.EnviaGNRE(_tipoAmbiente, _nomeCertificadoEmpresa, ide_verProc, ref xml, ref vRetornoWS, ref vResultado, ref vProtocolo, ref vMotivoSefaz, ref vRetorno, "", url_envio, "");
                    if (sRetAutorizacao == 100) {
                        //Aguarde segundos e busca GNRE
                        Thread.Sleep(5000);
                        var vDados = "";
                        // Fetches the result for the protocol returned by the send, asking for the
                        // "2.00PDF" format; the code, XML response and result text come back by
                        // reference.
                        util2G.BuscaGNRE(_tipoAmbiente, _nomeCertificadoEmpresa, "2.00PDF", ref vDados, ref vRetornoWS, vProtocolo, ref vCodRetorno, ref vResultado, "", url_retorno, "");
                        if (vCodRetorno == 401) {
                            // Keeps polling at five-second intervals for as long as the returned
                            // code stays 401, blocking the UI thread meanwhile.
                            while (vCodRetorno == 401) {
                                //Aguarde segundos e busca GNRE se ainda estiver em processamento
                                Thread.Sleep(5000);
                                util2G.BuscaGNRE(_tipoAmbiente, _nomeCertificadoEmpresa, "2.00PDF", ref vDados, ref vRetornoWS, vProtocolo, ref vCodRetorno, ref vResultado, "", url_retorno, "");
                            }
                        }
                        // Only 402 leads to writing files; any other final code shows the code,
                        // the response and the result text.
                        if (vCodRetorno == 402) {
                            //Buscou pdf com sucesso, gravar arquivo
                            //Gravar Arquivos da GNRE - .xml
                            if (File.Exists(_pastaNFE + pNotaFiscal + "_" + _numeroSerie + "GNRE.xml")) {
                                File.Delete(_pastaNFE + pNotaFiscal + "_" + _numeroSerie + "GNRE.xml");
                            }

                            // The raw response is saved first, and the PDF is then read back out
                            // of this saved file.
                            var grava = new StreamWriter(_pastaNFE + pNotaFiscal + "_" + _numeroSerie + "GNRE.xml");
                            grava.WriteLine(vRetornoWS);
                            grava.Close();

                            //Buscando PDF da GNRE
                            var caminho = _pastaNFE + pNotaFiscal + "_" + _numeroSerie + "GNRE.xml";
                            var doc = XDocument.Load(caminho);
                            XNamespace ns = "http://www.gnre.pe.gov.br";
                            // The guide PDF is the text of the first pdfGuias element in the GNRE
                            // namespace; when none is present, nothing more is written or shown.
                            var element = doc.Descendants(ns + "pdfGuias").FirstOrDefault();
                            if (element != null) {
                                var vcPDF6 = element.Value;
                                var vcPDF5 = vcPDF6;
                                // The element holds the PDF as base64, and invalid base64 throws,
                                // which the outer catch reports.
                                var pdf3 = Convert.FromBase64String(vcPDF5);
                                // FileMode.CreateNew below throws if the file exists, so any
                                // earlier PDF for the same note and series is deleted first.
                                if (File.Exists(_pastaNFE + pNotaFiscal + "_" + _numeroSerie + "GNRE.pdf")) {
                                    File.Delete(_pastaNFE + pNotaFiscal + "_" + _numeroSerie + "GNRE.pdf");
                                }
                                using (var writer = new FileStream(_pastaNFE + pNotaFiscal + "_" + _numeroSerie + "GNRE.pdf", FileMode.CreateNew)) {
                                    writer.Write(pdf3, 0, pdf3.Length);
                                }
                                MessageBox.Show(@"Arquivo: " + _pastaNFE + pNotaFiscal + "_" + _numeroSerie + "GNRE.pdf \nGravado com sucesso!");
                                // Opens the PDF with whatever program the system associates with
                                // the file type.
                                System.Diagnostics.Process.Start(_pastaNFE + pNotaFiscal + "_" + _numeroSerie + "GNRE.pdf");
                            }
                        } else {
                            MessageBox.Show(@"Erro Busca GNRE:" + "\n" + vCodRetorno + " " + "\n" + vRetornoWS + " " + "\n" + vResultado);
                        }
                    } else {
                        MessageBox.Show(@"Erro Envia GNRE:" + "\n" + emi_xNome + " nota " + pNotaFiscal +
                            "\nst " + F_TOTAL_ICMS_SUBST +
                            "\nstatus " + sRetAutorizacao +
                            "\nretorno " + vResultado);
                    }
                }
            } catch (Exception ex) {
                // The finally block below also runs after this catch, releasing the command and
                // connection whether or not an exception occurred.
                cmdNFE.Dispose();
                con.Close();
                con.Dispose();
                MessageBox.Show(ex.Message);
            } finally {
                cmdNFE.Dispose();
                con.Close();
                con.Dispose();
            }
            // Closing the form ends the single pass; no other path reuses it.
            Close();
        }

        #region NOMES_CERTIFICADOS

        /// <summary>
        /// Validates the named certificate and returns the name to use. If the library reports a
        /// status of 6004 or more, or the first eight characters of the certificate CNPJ differ
        /// from the issuer's (e.g. "12345678000199" against "12345678000280" passes), the user is
        /// asked whether to pick another. Answering Yes repeats the check with an empty name, and
        /// No leaves the name empty. An accepted name is saved to sist_empresa, and the certificate
        /// holder goes to _titularCertificado.
        /// </summary>
        private string nomeCertificado(string pNome, string pCNPJ) {
            var mStatus = string.Empty;
            var mNome = string.Empty;
            var mCNPJ = string.Empty;
            var mDataInicio = string.Empty;
            var mDataFim = string.Empty;
            var mhashCert = string.Empty;
            var mNSerie = string.Empty;
            var permanece = true;
            DialogResult resultado;
            do {
                resultado = DialogResult.No;
                // The name goes by reference, so the library can replace it, and the value it
                // leaves is what gets saved and returned.
                var retorno = util2G.PegaDadosCertificado(ref pNome, ref mStatus, ref mNome, ref mCNPJ, ref mDataInicio, ref mDataFim, ref mhashCert, ref mNSerie);
                if (retorno >= 6004) {
                    resultado = MessageBox.Show(mStatus + "\nDeseja selecionar um novo Certificado?", "NFe Belvebex", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
                    permanece = false;
                    pNome = string.Empty;
                } else {
                    //TROCA DE CNPJ
                    if (mCNPJ.Substring(0, 8) != pCNPJ.Substring(0, 8)) {
                        resultado = MessageBox.Show(@"Este Certificado não pertence a esta empresa." + "\n" + @"Deseja selecionar um novo Certificado?", "NFe Belvebex", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
                        permanece = false;
                        pNome = string.Empty;
                    } else {
                        permanece = true;
                    }
                }
            } while (resultado == DialogResult.Yes);

            // Saving happens only when the last check succeeded, because every failure path sets
            // permanece to false.
            if (permanece) {
                var con = Classe.ConexaoBanco();
                // Single quotes in the name are doubled for the SQL literal, e.g. O'Neil becomes
                // O''Neil; a null name is stored as empty.
                var strSQL = @"UPDATE sist_empresa SET nfe_certificado = '" + (pNome ?? string.Empty).Replace("'", "''") + "' WHERE empresa = " + _empresa + " AND filial = " + _filial;
                var retorno = Classe.ExecutaDML(con, strSQL);
                if (!retorno) {
                    MessageBox.Show(@"Não foi possível realizar a atualização do Certificado no Banco de Dados da Empresa: " + strSQL, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }
            // Set even when the certificate was rejected, in which case it holds whatever holder
            // name the last library call returned.
            _titularCertificado = mNome;
            return pNome;
        }

        #endregion NOMES_CERTIFICADOS
        #region Codigo gerado pelo Designer

        /// <summary>
        /// Disposes designer components only on an explicit dispose, then lets the base form
        /// release its own resources.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if (disposing && components != null) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds a tiny, minimized form hidden from the taskbar, so the run shows only message
        /// boxes and the opened PDF; attaching Load here is what starts the whole job.
        /// </summary>
        private void InitializeComponent() {
            var resources = new ComponentResourceManager(typeof(Form1));
            SuspendLayout();
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(203, 18);
            Icon = ((Icon)(resources.GetObject("$this.Icon")));
            Name = "Form1";
            ShowInTaskbar = false;
            Text = "GeraGnre";
            WindowState = FormWindowState.Minimized;
            Load += new EventHandler(Form1_Load);
            ResumeLayout(false);
        }

        #endregion Codigo gerado pelo Designer
    }
}
