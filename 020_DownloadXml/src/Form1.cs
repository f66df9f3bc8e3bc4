/*
 * A WinForms window that does its work while loading and then closes. It reads the session, user,
 * company, branch and invoice access key from command-line switches. It loads the company's
 * settings through the Oracle connection that the helper class provides. It then uses a
 * token-authenticated HTTP API to confirm receipt of the incoming invoice for that key, show its
 * details and save its XML into the configured folder. Form1_Load runs these steps in order;
 * AlimentaParametroNFe fills the folder and model, and GravaArquivo writes the download, with
 * state passed between them through the form's private fields.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Net.Mail;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Windows.Forms;
using Microsoft.Win32.SafeHandles;
using NFe_Util_2G;
using Formatting = Newtonsoft.Json.Formatting;

namespace DownloadXml
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Helper object that supplies the session, the database connection, commands and
        /// single-value queries; Load sets its Sessao and calls ConexaoString() before asking it
        /// for a connection.
        /// </summary>
        readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        readonly NFe_Util_2G.Util util2G = new NFe_Util_2G.Util();

        private OracleDataAdapter adapter;

        //Variaveis para Envio de E-mail
        private MailMessage email = null;
        bool GerarPDF = false;

        /// <summary>
        /// Company and branch numbers parsed from the -e and -f switches; the stored procedure and
        /// every sist_empresa query filter on both.
        /// </summary>
        private int _empresa;
        private int _filial;
        private bool _flagErroNota = false;
        private int _idLote;
        private int _notaFinal;
        private int _notaIncial;

        private string RegistrosServicos = "";

        private string _CNPJEmpresaPrestadora = "";
        private string _StringConexao = "";
        /// <summary>
        /// Access key of the invoice taken from the -c switch; it is inserted verbatim into each
        /// request URL and into the local XML file name.
        /// </summary>
        private string _chaveNFE = string.Empty;
        private string _codigoMunicipioIBGE = "";
        private string _codigoseguranca = "Belvebex";
        /// <summary>
        /// Credential read from sist_empresa.token_focus for the current company and branch; an
        /// empty value stops Load before any request is sent.
        /// </summary>
        private string token = "";
        /// <summary>
        /// Raw text of the -s, -u, -e and -f switches; Load goes no further unless all four are
        /// non-empty.
        /// </summary>
        private string _empresaAmbiente = "";
        private string _filialAmbiente = "";
        private bool _flagSelecao = true;
        private string _inscricaoMunicipal = "";
        private string _licenca_bibl_servico = "";
        private string _licenca_biblioteca = "";
        /// <summary>
        /// Model text set by AlimentaParametroNFe and converted into ide_mode; it stays empty when
        /// that method returns early after failing to create the folder.
        /// </summary>
        private string _modeloNFE = "";
        private string _motivoCancelamento = "";
        private string _nomeCertificadoEmpresa = "";
        private string _numeroSerie = string.Empty;
        private string _numeroSerieServico = string.Empty;
        /// <summary>
        /// Folder for the downloaded XML, normalized to end in a backslash so the key and .xml can
        /// be appended directly.
        /// </summary>
        private string _pastaNFE = "";
        private string _permiteUsoBoleto3000 = "N";
        private string _proxy = "";
        private string _senha = "";

        private string _sessaoAmbiente = "";
        /// <summary>
        /// Cleared before the parameter query and filled from nfe_estado, so an empty value after
        /// the read means no row came back or the read failed.
        /// </summary>
        private string _siglaUF = "SC";

        private string _siglaWS = "SVRS";
        /// <summary>
        /// The value 2, whether read from the database or left as the default, adds the
        /// test-environment note to the window title.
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

        private int ide_cUF;

        /// <summary>
        /// Keeps 55 whenever the model text cannot be converted.
        /// </summary>
        private int ide_mode = 55;
        private int ide_nNF;

        private string ide_verProc = "1.10";
        private int ide_serie;

        public bool imprimiuPDF;
        private string loginEmail = string.Empty;
        private string nomeDestinatario = string.Empty;
        private string nomeFantasiaRemetente = string.Empty;

        private string nomeRazaoRemetente = string.Empty;
        private string pathArquivo = "";

        private string portaEmail = string.Empty;

        private string resumoEmail = string.Empty;
        private string segurancaEmail = string.Empty;
        private string senhaEmail = string.Empty;

        private bool houveErroServico = false;
        private int retornonfse = 1;

        private string tipo = "1";
        /// <summary>
        /// Rebuilt before each of the three requests: the manifest endpoint, the detail query and
        /// the .xml download, all under url_focus plus nfes_recebidas/ and the key.
        /// </summary>
        private string url_envio = "";
        // The API's address; the setting UrlFocusNFe of DownloadXml.exe.config points it elsewhere.
        private readonly string url_focus = System.Configuration.ConfigurationManager.AppSettings["UrlFocusNFe"] ?? "https://api.focusnfe.com.br/v2/";

        private double valorFaturado;

        public Form1()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Request body for the manifest POST; Json.NET writes the property under its own lowercase
        /// name, so the body becomes {"tipo":"confirmacao"}.
        /// </summary>
        public class Nfe
        {
            public string tipo { get; set; }
        }

        private void Form1_Load(object sender, EventArgs e)
        {
            
            string versaoNFE = string.Empty;
            // The product version is appended to the designer's title; the test-environment note
            // may be added after it later.
            Text = Text + "     Versão " + Application.ProductVersion.Trim();
            Classe.VariaveisAmbiente();
            var arguments = Environment.GetCommandLineArgs();



            try
            {
                // Each argument is matched by its first two characters and the rest becomes the
                // value, e.g. -e12 gives Substring(2, 4 - 2) = "12". An argument shorter than two
                // characters makes Substring throw, and the empty catch swallows it, so any
                // arguments after it are not read.
                for (int i = 0; i < arguments.Length; i++)
                {
                    if (arguments[i].Substring(0, 2) == "-s")
                    {
                        _sessaoAmbiente = arguments[i].Substring(2, arguments[i].Length - 2);
                    }
                    else if (arguments[i].Substring(0, 2) == "-u")
                    {
                        _usuarioAmbiente = arguments[i].Substring(2, arguments[i].Length - 2);
                    }
                    else if (arguments[i].Substring(0, 2) == "-e")
                    {
                        _empresaAmbiente = arguments[i].Substring(2, arguments[i].Length - 2);
                    }
                    else if (arguments[i].Substring(0, 2) == "-f")
                    {
                        _filialAmbiente = arguments[i].Substring(2, arguments[i].Length - 2);
                    }
                    else if (arguments[i].Substring(0, 2) == "-c")
                    {
                        _chaveNFE = arguments[i].Substring(2, arguments[i].Length - 2);
                    } else if (arguments[i].Substring(0, 2) == "-t")
                    {
                        tipo = arguments[i].Substring(2, arguments[i].Length - 2);
                    }
                }
            }
            catch
            {

            }





            try
            {



                // All four switches are required; if any is missing the user is warned, the form
                // is disposed and the application exits before any database access.
                if (_sessaoAmbiente.Length < 1 || _usuarioAmbiente.Length < 1 ||
                   _empresaAmbiente.Length < 1 || _filialAmbiente.Length < 1)
                {
                    MessageBox.Show("Houve Violação nos Parâmetros.", "NFe Belvebex",
                                    MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    Dispose();
                    Application.Exit();
                    return;
                }


                // A non-numeric company or branch makes Convert.ToInt32 throw, which the outer
                // catch reports before Load returns without sending any request.
                _empresa = Convert.ToInt32(_empresaAmbiente);
                _filial = Convert.ToInt32(_filialAmbiente);
                Classe.Sessao = _sessaoAmbiente;
                Classe.ConexaoString();
                // Connection text in user/password@database form, built from the helper's
                // properties after ConexaoString() has run.
                _StringConexao = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;
                OracleConnection conn = Classe.ConexaoBanco();
                // Must come after _empresa and _filial are set, because its queries filter on
                // them.
                AlimentaParametroNFe();
                // If the model text is empty or non-numeric the conversion throws and ide_mode
                // keeps its previous value of 55.
                try
                {
                    ide_mode = Convert.ToInt32(_modeloNFE);
                }catch{}
                // Stored procedure that takes company and branch as numbers and returns its rows
                // through the output cursor cur_nfe, which ExecuteReader exposes as the reader.
                OracleCommand cmdSelecao = Classe.ConexaoComando("pkgNFE.NFE_SERVER");
                cmdSelecao.Connection = conn;
                cmdSelecao.CommandType = CommandType.StoredProcedure;                
                cmdSelecao.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                cmdSelecao.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                cmdSelecao.Parameters.Add("cur_nfe", OracleType.Cursor).Direction = ParameterDirection.Output;
                _siglaUF = "";
                try
                {
                    conn.Open();
                    OracleDataReader dr = Classe.DBReader();
                    dr = cmdSelecao.ExecuteReader();
                    // Every row overwrites the same fields, so with several rows the last one
                    // wins, and the token query runs once per row.
                    while (dr.Read())
                    {
                        _tipoAmbiente = Convert.ToInt32(dr["nfe_tipo_ambiente"].ToString());
                        _tipoLayout = Convert.ToInt32(dr["nfe_tipo_layout"].ToString());
                        _nomeCertificadoEmpresa = dr["nfe_certificado"].ToString();
                        _siglaWS = dr["nfe_sigla_ws"].ToString();
                        _siglaUF = dr["nfe_estado"].ToString();
                        _proxy = dr["nfe_proxy"].ToString();
                        _usuario = dr["nfe_usuario_proxy"].ToString();
                        _senha = dr["nfe_senha_proxy"].ToString();
                        _licenca_biblioteca = dr["nfe_licenca_biblioteca"].ToString();
                        _licenca_bibl_servico = dr["NFE_LICENCA_NOTA_SERVICO"].ToString();
                        _numeroSerieServico = dr["SERIE_NF_SERVICO"].ToString();
                        _CNPJEmpresaPrestadora = dr["cnpj_empresa_prestadora"].ToString();
                        _inscricaoMunicipal = dr["insc_municipal"].ToString();
                        _tipoAmbienteServicos = Convert.ToInt32(dr["nfe_ambiente_servicos"].ToString());
                        ide_cUF = Convert.ToInt32(dr["CODIGO_IBGE_ESTADO"].ToString());
                        _codigoMunicipioIBGE = dr["CODIGO_IBGE_EMPRESA"].ToString();
                        string versaoLicenca = dr["VERSAO_LICENCA"].ToString();
                        versaoNFE = dr["VERSAO_NFE"].ToString();
                        string vId = "select token_focus from sist_empresa where empresa = " + _empresa + " and filial = " + _filial;
                        token = Classe.DBRetornaValor(vId);

                        //11-11-2010 - Nova versão de Layout. Alterando Versão do Layout aqui para que possamos 
                        //emitir sem precisar ficar atualizando manualmente nos cadastros
                        if (versaoLicenca == "2.00")
                        {
                            ide_verProc = versaoLicenca;
                        }
                    }
                    if (_tipoAmbiente == 2)
                    {
                        Text += "     Ambiente: TESTES.";
                    }
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Não foi possível realizar a leitura dos parâmetros.\n\n" + ex.Message,
                                    "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                }

                // An empty state code means no parameters were read, so the user is told to
                // register them and the application is asked to exit.
                if (_siglaUF.Length < 1)
                {
                    MessageBox.Show(
                        "Não foi possível ler os dados para a empresa " + _empresa.ToString() + "/" + _filial +
                        ". Utilize o programa 2 para cadastrar as informações para NFe", "NFe Belvebex",
                        MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    cmdSelecao.Dispose();
                    conn.Dispose();
                    conn.Close();

                    Application.Exit();
                }

                cmdSelecao.Dispose();
                conn.Dispose();
                conn.Close();
           
            }
            catch (Exception error)
            {
                // Failures outside the inner read, such as conversion errors or errors inside
                // AlimentaParametroNFe, end Load here without the requests and without Close().
                MessageBox.Show("Não foi possível executar o programa quavovex.exe\n\n" + error.Message,
                                "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return;
            }
            // Without a token no request can be authenticated, so Load stops here.
            if (token.Length == 0)
            {
                MessageBox.Show("Informe o Token no cadastro da empresa", "Token não Informado");
                return;
            }
            if (versaoNFE.Length < 2)
            {
                versaoNFE = "1.0.0.0";
            }
            if (_pastaNFE.Length < 1)
            {
                _pastaNFE = @"c:\Belvebex\NFe\";
            }
            // Ensures a trailing backslash, e.g. d:\xml becomes d:\xml\, so that _pastaNFE plus
            // the key plus .xml forms a path inside the folder.
            if (_pastaNFE.Substring(_pastaNFE.Length - 1, 1) != @"\")
            {
                _pastaNFE += @"\";
            }
            try
            {
                if (!Directory.Exists(_pastaNFE))
                {
                    Directory.CreateDirectory(_pastaNFE);
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível criar a pasta: " + _pastaNFE + ".\nFavor criar manualmente.",
                                "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }




            try
            {
            // First request: a POST to the key's manifesto endpoint with the JSON body registers a
            // confirmation for the invoice, and the response text is shown as it arrives.
            url_envio = url_focus + "nfes_recebidas/" + _chaveNFE + "/manifesto";
            Nfe nfe = new Nfe();
            nfe.tipo = "confirmacao";

            string json = Newtonsoft.Json.JsonConvert.SerializeObject(nfe);
            var content = new StringContent(json, Encoding.UTF8, "application/json");
            // The token alone, ASCII-encoded and then Base64-encoded, is the Basic credential for
            // all three requests.
            var byteArray = Encoding.ASCII.GetBytes(token);
            using (var client = new System.Net.Http.HttpClient())
            {
                // ServicePointManager.SecurityProtocol is process-wide; it is set before each
                // request so that TLS 1.0, 1.1 and 1.2 are all allowed.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;
                client.DefaultRequestHeaders.Accept.Add(new System.Net.Http.Headers.MediaTypeWithQualityHeaderValue("application/json"));
                client.DefaultRequestHeaders.Authorization = new System.Net.Http.Headers.AuthenticationHeaderValue("Basic",
                       Convert.ToBase64String(byteArray));
                // .Result blocks until the response arrives, and a failed request surfaces as an
                // AggregateException that the catch below unwraps.
                var stream = client.PostAsync(url_envio, content);
                var stream2 = stream.Result.Content.ReadAsStringAsync().Result;
                MessageBox.Show(_chaveNFE + "\n" + stream2);
            }



            // Second request: a GET on the key returns the invoice's details, which are only
            // displayed.
            url_envio = url_focus + "nfes_recebidas/" + _chaveNFE;
            using (var client = new System.Net.Http.HttpClient())
            {
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;
                client.DefaultRequestHeaders.Authorization = new System.Net.Http.Headers.AuthenticationHeaderValue("Basic",
                       Convert.ToBase64String(byteArray));
                var stream = client.GetAsync(url_envio);
                var stream2 = stream.Result.Content.ReadAsStringAsync().Result;
                MessageBox.Show(_chaveNFE + "\n" + stream2);
            }




            // Third request downloads the XML itself; the target file is the key plus .xml inside
            // _pastaNFE.
            url_envio = url_focus + "nfes_recebidas/" + _chaveNFE +".xml"; 
            var xmlRetorno = _pastaNFE + _chaveNFE + ".xml"; 

            using (var client = new System.Net.Http.HttpClient())
            {
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;
                client.DefaultRequestHeaders.Authorization = new System.Net.Http.Headers.AuthenticationHeaderValue("Basic",
                       Convert.ToBase64String(byteArray));
                var stream = client.GetAsync(url_envio);
                var stream2 = stream.Result.Content.ReadAsStringAsync().Result;
                // The body is read before the status is checked, so on a failure status that text
                // is shown instead of being saved.
                if (stream.Result.IsSuccessStatusCode)
                {
                    // GravaArquivo appends, so an earlier copy is deleted first, leaving the file
                    // with only this download followed by a newline.
                    if (File.Exists(xmlRetorno))
                    {
                        File.Delete(xmlRetorno);
                    }
                    GravaArquivo(_pastaNFE, _chaveNFE + ".xml", stream2);
                }
                else
                {
                    MessageBox.Show(_chaveNFE + "\n" + stream2);
                }
            }
            }
            catch (Exception ex)
            {
                // GetBaseException reports the innermost cause rather than the AggregateException
                // wrapper produced by .Result.
                MessageBox.Show("Não foi possível consultar o serviço.\n\n" + ex.GetBaseException().Message,
                                "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }



            // Reached after the requests whether they succeeded or not; closing this form, which
            // Program passes to Application.Run, ends the application.
            Close();
        }

        /// <summary>
        /// Appends registro plus a newline to path + nomeArquivo, creating the folder and file if
        /// absent, so path must end with a separator. Returns false after showing the error when
        /// any step throws, and true otherwise.
        /// </summary>
        private bool GravaArquivo(string path, string nomeArquivo, string registro)
        {
            bool gravaArquivo = true;
            try
            {
                if (!Directory.Exists(path))
                {
                    Directory.CreateDirectory(path);
                }
                FileStream file = new FileStream(path + nomeArquivo, FileMode.Append);
                StreamWriter sw = new StreamWriter(file);
                sw.Write(registro + "\n");
                sw.Flush();
                sw.Close();
                file.Close();
            }
            catch (Exception erroGravacao)
            {
                gravaArquivo = false;
                MessageBox.Show("Erro ao gravar no arquivo: " + nomeArquivo + " Mensagem do erro: " + erroGravacao);
            }
            return gravaArquivo;
        }

            
        /// <summary>
        /// Loads the XML folder and invoice model for the current company/branch from sist_empresa.
        /// The defaults are c:\Belvebex\NFe\ and "55".
        /// </summary>
        private void AlimentaParametroNFe()
        {
            // Both queries concatenate the company and branch numbers into the filter, so _empresa
            // and _filial must already hold the parsed switches.
            string sSQL = "select pasta_xml_nfe from sist_empresa where empresa = " + _empresa + " and filial = " + _filial;
            _pastaNFE = Classe.DBRetornaValor(sSQL);

            if (_pastaNFE.Length < 1)
            {
                _pastaNFE = @"c:\Belvebex\NFe\";
            }
            // Same trailing-backslash rule as in Load, so the folder check and later file paths
            // use a complete directory path.
            if (_pastaNFE.Substring(_pastaNFE.Length - 1, 1) != @"\")
            {
                _pastaNFE += @"\";
            }
            try
            {
                if (!Directory.Exists(_pastaNFE))
                {
                    Directory.CreateDirectory(_pastaNFE);
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível criar a pasta: " + _pastaNFE + ". Favor criar manualmente",
                                "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                // Returning here skips the model query, leaving _modeloNFE empty, so Load keeps
                // ide_mode at 55.
                return;
            }
            sSQL = "select modelo_nfe from sist_empresa where empresa = " + _empresa + " and filial = " + _filial;
            _modeloNFE = Classe.DBRetornaValor(sSQL);
            if (_modeloNFE.Length < 1)
            {
                _modeloNFE = "55";
            }
        }


    }
}
