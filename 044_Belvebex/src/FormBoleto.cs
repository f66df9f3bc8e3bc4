/*
 * Runs a Windows Forms screen that pulls received NFe and CTe documents from a remote REST API
 * into the Oracle table nfe_compras and lists the pending ones in a grid. From the grid the user
 * can manifest on a key, open its PDF, discard it or launch an entry program for it.
 * FormBoleto_Load parses the command line and loads the company parameters and the API token
 * through Classe and the NFE_SERVER package. It then either runs an unattended ciência pass and
 * exits, or builds the empty grid. btConsultaNSU_Click2 queries the API, replaces the stored rows
 * per key and version, then refills the grid from the table; clicking a key copies it into
 * tbChaveManifesta, which the manifest, PDF and discard buttons read as their shared input. Most
 * table access is scoped by _empresa and _filial, while the discard flag is read and set by key
 * alone.
 */
#pragma warning disable 1591
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OracleClient;  // Para conexao com oracle
using System.IO;
using System.Net;  // Para Internet
using System.Net.Http; // Para Comunicao com HTTP
using System.Net.Http.Headers; // Para Comunicao com HTTP
using System.Windows.Forms;
using C1.Win.C1Command;
using C1.Win.C1Input;
using C1.Win.C1FlexGrid;  // Grid
using Newtonsoft.Json;
using System.Linq;

namespace Belvebex
{
    /// <summary>
    /// Default returns a lazily created instance that is cleared when the form closes. The fields
    /// below hold values read once at load (session, company, branch, token, API base) and reused
    /// by every button handler, so the handlers depend on FormBoleto_Load having run first.
    /// </summary>
    public class FormBoleto : System.Windows.Forms.Form
    {

        #region 1.0 Metodo Construtor e Destrutor

        /// <summary>
        /// Only builds the designer controls. Nothing is read from the database or the command line
        /// until the Load event, so an instance created here has empty session, token and company
        /// values.
        /// </summary>
        public FormBoleto()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Wraps an array of NfeRecebida under the property name Property1; the API responses
        /// handled here are deserialized straight into List&lt;NfeRecebida&gt; instead.
        /// </summary>
        public class Rootobject
        {
            public NfeRecebida[] Property1 { get; set; }
        }

        /// <summary>
        /// One received NFe as returned by the nfes_recebidas endpoint; Newtonsoft binds the JSON
        /// keys to these property names. The consultation copies key, emitter document and name,
        /// emission, value, manifest, situation and version into nfe_compras, and nfe_completa
        /// decides whether the XML column reads Completo or Parcial.
        /// </summary>
        public class NfeRecebida
        {
            public string nome_emitente { get; set; }
            public string documento_emitente { get; set; }
            public string chave_nfe { get; set; }
            /// <summary>
            /// Kept as text and parsed with the invariant culture only at insert time, so 1234.56
            /// becomes the number 1234.56, while a comma decimal fails that parse.
            /// </summary>
            public string valor_total { get; set; }
            public string data_emissao { get; set; }
            public string situacao { get; set; }
            public string manifestacao_destinatario { get; set; }
            /// <summary>
            /// True is stored as Completo and false as Parcial in nfe_compras.XML_DISPONIVEL; the
            /// grid click offers entry of an NFe only when that column reads Completo.
            /// </summary>
            public bool nfe_completa { get; set; }
            public string tipo_nfe { get; set; }
            /// <summary>
            /// Stored as nfe_compras.VERSAO. The consultation's delete removes stored rows at or
            /// below this value before inserting, and the next consultation starts from the highest
            /// stored one.
            /// </summary>
            public string versao { get; set; }
            public string digest_value { get; set; }
            public string numero_carta_correcao { get; set; }
            public string carta_correcao { get; set; }
            public DateTime data_carta_correcao { get; set; }
            public DateTime data_cancelamento { get; set; }
            public string justificativa_cancelamento { get; set; }
        }

        /// <summary>
        /// Same wrapper shape as Rootobject, for CteRecebido.
        /// </summary>
        public class Rootobject2
        {
            public CteRecebido[] Property1 { get; set; }
        }

        /// <summary>
        /// One received CTe from the ctes_recebidas endpoint. Unlike NfeRecebida, its key is in
        /// chave and it has no completeness flag, so stored CTe rows always get XML_DISPONIVEL
        /// Completo and an empty MANIFESTACAO.
        /// </summary>
        public class CteRecebido
        {
            public string nome_emitente { get; set; }
            public string documento_emitente { get; set; }
            public string chave { get; set; }
            public string valor_total { get; set; }
            public string data_emissao { get; set; }
            public string situacao { get; set; }
            public string tipo_cte { get; set; }
            public string versao { get; set; }
            public string digest_value { get; set; }
            public string numero_carta_correcao { get; set; }
            public DateTime data_carta_correcao { get; set; }
            public DateTime data_cancelamento { get; set; }
            public string justificativa_cancelamento { get; set; }
        }


        /// <summary>
        /// Request body for a manifest that carries a reason, serialized as
        /// {"tipo":...,"justificativa":...}; btManifesta_Click uses it only for the nao_realizada
        /// choice.
        /// </summary>
        public class Nfe
        {
            public string tipo { get; set; }
            public string justificativa { get; set; }
        }

        /// <summary>
        /// Request body carrying just the manifest type, serialized for example as
        /// {"tipo":"ciencia"}, and posted to nfes_recebidas/{key}/manifesto.
        /// </summary>
        public class Manifesto
        {
            public string tipo { get; set; }
        }

        #endregion

        #region 2.0 Declaração de Variaveis

        /// <summary>
        /// Helper through which every database call here goes: it supplies connections, commands,
        /// readers, single-value queries and the Oracle credentials. Load assigns its Sessao before
        /// calling ConexaoString and VariaveisAmbiente.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        public decimal MeuEstilo = 1;
        /// <summary>
        /// Filled from the -s command-line argument, and Load reports a parameter violation when it
        /// is empty. Classe.Sessao, copied from it, is passed in double quotes as p_sessao to the
        /// launched entry program.
        /// </summary>
        public string Sessao = "";
        /// <summary>
        /// Oracle connect string in user/password@database form, for example u/p@db, built in Load
        /// from Classe's credential fields.
        /// </summary>
        public string StringConexao = "";
        /// <summary>
        /// Company and branch codes from the -e and -f arguments; they default to 0 when not
        /// passed. They are concatenated as numbers into most SQL text here and into the entry
        /// program's arguments.
        /// </summary>
        public int _empresa = 0;  // Empresa
        public int _filial  = 0;  // Filial
        /// <summary>
        /// User code from the -u argument. It is required at load and is bound as :codigo when
        /// checking which programs the user's profile may open.
        /// </summary>
        public string _codigoUsuario = ""; // Codigo do Usuario

        /// <summary>
        /// Prefix of the window title, which IniciaVariaveis combines with the company name.
        /// </summary>
        public string tituloPrograma = "";

        C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;
        C1.Win.C1FlexGrid.C1FlexGrid _gridResumo2;
        C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridTitulo;
   
        int ide_mode = 55;        
        string ide_verProc = "1.10";
        int ide_nNF;
        int ide_serie;

        private string pathArquivo = "";
        /// <summary>
        /// CNPJ read from the NFE_SERVER cursor and sent as the cnpj query parameter of every list
        /// request to the API.
        /// </summary>
        string _CNPJEmpresaPrestadora = "";

        string _StringConexao = "";

        string _codigoseguranca = "Belvebex";
        string _empresaAmbiente = "";
        string _filialAmbiente = "";

        string _licenca_biblioteca = "";
        string _modeloNFE = "";

        string _motivoCancelamento = "";

        string _nomeCertificadoEmpresa = "";

        /// <summary>
        /// Local folder for downloaded PDFs. After AlimentaParametroNFe it always ends in a
        /// backslash, so file names can be appended directly.
        /// </summary>
        string _pastaNFE = "";

        string _proxy = "";

        string _senha = "";

        string _sessaoAmbiente = "";

        /// <summary>
        /// Load clears it before reading the cursor, so it stays empty when the cursor returns no
        /// row.
        /// </summary>
        string _siglaUF = "SC";

        string _siglaWS = "SVRS";

        /// <summary>
        /// Replaced by nfe_tipo_ambiente from the cursor; the value 2 makes Load append a TESTES
        /// notice to the title.
        /// </summary>
        int _tipoAmbiente = 2;

        string _titularCertificado = string.Empty;

        string _usuario = "";

        string _usuarioAmbiente = "";

        OracleDataAdapter adapter;
        
        ClasseBelvebex.BancoDados _db;

        /// <summary>
        /// API credential from sist_empresa.token_focus. Each HTTP call sends its ASCII bytes,
        /// Base64-encoded, in a Basic Authorization header, and GrtUrl uses it as the user name of
        /// a NetworkCredential. The consultation and manifest buttons refuse to run while it is
        /// empty.
        /// </summary>
        string token = "";
        // The API's address; the setting UrlFocusNFe of BelvebexCompras.exe.config points it elsewhere.
        string url_focus = System.Configuration.ConfigurationManager.AppSettings["UrlFocusNFe"] ?? "https://api.focusnfe.com.br/v2/";
        /// <summary>
        /// Holds the current request URL. Each method sets it right before its request, so after a
        /// call it only reflects the last URL built.
        /// </summary>
        string url_envio = "";
        /// <summary>
        /// The value "1" (from -m) makes Load run the unattended ciência pass and exit; any other
        /// value, including the default "0", opens the form normally.
        /// </summary>
        string minimizado = "";

        #endregion

        #region 3.0 Metodos de Eventos

        // ---------------- Inicializacao do Form --------------------------------------------------------------------------------
        #region 000 Form_Load() 

        private void AlimentaParametroNFe()
        {

            // Reads this company and branch's pasta_xml_nfe into _pastaNFE, falling back to a
            // fixed default folder when the query returns an empty text, then ensures a trailing
            // backslash. For example, c:\dados becomes c:\dados\. It must run after _empresa and
            // _filial are parsed.
            string strSql;

            strSql = "select pasta_xml_nfe from sist_empresa where empresa = " + _empresa + " and filial = " + _filial;
            _pastaNFE = Classe.DBRetornaValor(strSql);

            if (_pastaNFE.Length < 1)
            {
                _pastaNFE = @"c:\Belvebex\NFe\";
            }

            // Only the last character is inspected, so a path that already ends in a backslash is
            // left alone and the separator is never doubled.
            if (_pastaNFE.Substring(_pastaNFE.Length - 1, 1) != @"\")
            {
                _pastaNFE = _pastaNFE + @"\";
            }

        }

        private void FormBoleto_Load(object sender, System.EventArgs e)
        {

            // Default value; only a -m argument can change it.
            minimizado = "0";

            // Declaracoes para toda aplicacao
            // ********************************************************
            string[] param = Environment.GetCommandLineArgs();   // Le Linha de comando passada 

            try
            {
                // Each argument is matched on its first two characters and the rest becomes the
                // value, so -s4711 gives Sessao 4711 and -e3 gives _empresa 3. Element 0, the
                // program's file name, is tested like the others. An argument shorter than two
                // characters, or a non-numeric -e or -f value, throws, and the empty catch then
                // ends parsing, so any later arguments are ignored.
                for (int i = 0; i < param.Length; i++)
                {
                    if (param[i].Substring(0, 2) == "-s")
                    {
                        Sessao = param[i].Substring(2, param[i].Length - 2);
                    }
                    else if (param[i].Substring(0, 2) == "-u")
                    {
                        _codigoUsuario = param[i].Substring(2, param[i].Length - 2);
                    }
                    else if (param[i].Substring(0, 2) == "-e")
                    {
                        _empresa = Convert.ToInt32(param[i].Substring(2, param[i].Length - 2));
                    }
                    else if (param[i].Substring(0, 2) == "-f")
                    {
                        _filial = Convert.ToInt32(param[i].Substring(2, param[i].Length - 2));
                    }
                    else if (param[i].Substring(0, 2) == "-m")
                    {
                        minimizado = param[i].Substring(2, param[i].Length - 2);
                    }
                    

                }
            }
            catch
            {
            }


            // Se a sessão não foi passada como parametro
            if (Sessao.Length < 1 || _codigoUsuario.Length < 1)
            {
                // Session and user are both required; without either, the user is told of a
                // parameter violation and the application is asked to exit.
                MessageBox.Show("Houve Violação nos Parâmetros.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                Dispose();
                Application.Exit();
            }


            // Classe.Sessao is assigned before each of the two calls. StringConexao below reads
            // Classe.DBUsuario, DBSenha and DBBanco only after both calls have run.
            Classe.Sessao = Sessao;
            Classe.ConexaoString();
            Classe.Sessao = Sessao;
            Classe.VariaveisAmbiente();

            StringConexao = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;


            // Sets the window title from the company name. It runs before the test-environment
            // suffix is appended, so that suffix lands at the end of the title.
            IniciaVariaveis();

            OracleConnection DBA = Classe.ConexaoBanco();

            // Fills _pastaNFE before any PDF download can use it.
            AlimentaParametroNFe();

            // The stored procedure pkgNFE.NFE_SERVER takes company and branch and returns its
            // parameters through the output ref cursor cur_nfe, which ExecuteReader exposes as the
            // result set.
            OracleCommand cmm = Classe.ConexaoComando("pkgNFE.NFE_SERVER");
            cmm.Connection = DBA;
            cmm.CommandType = System.Data.CommandType.StoredProcedure;

            // Number parameters declared with size 5 carry the parsed company and branch codes.
            cmm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
            cmm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;

            cmm.Parameters.Add("cur_nfe", OracleType.Cursor).Direction = ParameterDirection.Output;

            // Cleared so that an empty cursor leaves it empty instead of keeping the SC default.
            _siglaUF = "";

            try
            {

                DBA.Open();
                // The reader from Classe.DBReader is replaced at once by the command's own reader.
                OracleDataReader OracleReader1 = Classe.DBReader();
                OracleReader1 = cmm.ExecuteReader();

                // Every row overwrites the same fields, so with several rows the last one wins. A
                // failure anywhere, such as a non-numeric nfe_tipo_ambiente, jumps to the message
                // below and leaves the remaining fields at their earlier values.
                while (OracleReader1.Read())
                {

                    _tipoAmbiente = Convert.ToInt32(OracleReader1["nfe_tipo_ambiente"].ToString());
                    _nomeCertificadoEmpresa = OracleReader1["nfe_certificado"].ToString();
                    _siglaWS = OracleReader1["nfe_sigla_ws"].ToString();
                    _siglaUF = OracleReader1["nfe_estado"].ToString();
                    _proxy = OracleReader1["nfe_proxy"].ToString();
                    _usuario = OracleReader1["nfe_usuario_proxy"].ToString();
                    _senha = OracleReader1["nfe_senha_proxy"].ToString();

                    _licenca_biblioteca = OracleReader1["nfe_licenca_biblioteca"].ToString();

                    _CNPJEmpresaPrestadora = OracleReader1["cnpj_empresa_prestadora"].ToString();

                    string vtituloSistema = OracleReader1["VERSAO_LICENCA"].ToString();


                    string strSql;
                    // The token comes from a separate single-value query per cursor row, on the
                    // same sist_empresa row that holds the XML folder.
                    strSql = "select token_focus from sist_empresa where empresa = " + _empresa + " and filial = " + _filial;
                    token = Classe.DBRetornaValor(strSql);

                }

                // The value 2 identifies the test environment, so the title gains a TESTES notice.
                if (_tipoAmbiente == 2) //Homolog
                {
                    this.Text = this.Text + "     Ambiente: TESTES.";
                }
            }
            catch (Exception ex)
            {
                // Only this message reports the failure. Load then carries on filling the combo
                // and the grid, and the token stays empty if its query was never reached.
                MessageBox.Show("Não foi possível realizar a leitura dos parâmetros.\n\n" + ex.Message, "Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }

            string sql;
            // Builds the four manifest types from dual, with codes as values. Order by 1 sorts by
            // code, giving ciencia, confirmacao, desconhecimento and nao_realizada in the combo.
            // btManifesta_Click posts the selected code and treats nao_realizada specially.
            sql = "select 'confirmacao' codigo , 'Confirmação da Operação' nome from dual union all " +
                        "select 'ciencia' codigo, 'Ciência da Operação' nome from dual  union all " +
                        "select 'desconhecimento' codigo, 'Desconhecimento da Operação' nome from dual  union all " +
                        "select 'nao_realizada' codigo, 'Registro da Operação não Realizada' nome from dual  " +
                        "order by 1";
            PreencherCbo(cbTipoManifesta, "codigo", "nome", sql);


            // Unattended mode: the form is hidden from view and the taskbar, and ciencia() posts
            // ciência for every pending NFe, then disposes the form and calls Application.Exit.
            if (minimizado == "1")
            {
                this.WindowState = FormWindowState.Minimized;
                this.ShowInTaskbar = false;
                ciencia();
            }


            // Normal mode shows the form maximized, since the designer starts it minimized, and
            // creates the empty grid so the panel shows its headers before any consultation.
            this.WindowState = FormWindowState.Maximized;
            montaGradeResumo();

        }


        /// <summary>
        /// Unattended ciência pass. One GET lists the NFe still pending ciência for
        /// _CNPJEmpresaPrestadora, then each listed key gets a POST to
        /// nfes_recebidas/{key}/manifesto with the body {"tipo":"ciencia"}. Every call blocks on
        /// .Result, and the form is disposed and the application exited once the loop ends.
        /// </summary>
        private void ciencia()
        {

            url_envio = url_focus + "nfes_recebidas?cnpj=" + _CNPJEmpresaPrestadora + "&pendente_ciencia";

            // The Basic credential here is Base64 of the token's ASCII bytes alone; for example,
            // the token abc is sent as Basic YWJj.
            var webRequest = System.Text.Encoding.ASCII.GetBytes(token);

            using (var client = new HttpClient())
            {
                // ServicePointManager.SecurityProtocol is a process-wide static, so this affects
                // every later HTTP connection in the process, not only this client. Each request
                // path here sets it again before use.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;  // Suporta todos protocolos TLS
                client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Basic", Convert.ToBase64String(webRequest));

                var response = client.GetAsync(url_envio);

                string conteudo = response.Result.Content.ReadAsStringAsync().Result;
                // Expects a JSON array; each element's keys map onto NfeRecebida properties.
                var info = JsonConvert.DeserializeObject<List<NfeRecebida>>(conteudo);


                var listPedidos = info;

                foreach (var x in listPedidos)
                {

                    string chave;
                    chave = x.chave_nfe;                    

                    url_envio = url_focus + "nfes_recebidas/" + chave + "/manifesto";

                    var nfe = new Manifesto();
                    nfe.tipo = "ciencia";

                    var json2 = JsonConvert.SerializeObject(nfe);
                    var content2 = new System.Net.Http.StringContent(json2, System.Text.Encoding.UTF8, "application/json");


                    byte[] webRequest2 = System.Text.Encoding.ASCII.GetBytes(token);

                    // A separate client per key carries the JSON Accept header and the same Basic
                    // token.
                    using (var client2 = new HttpClient())
                    {
                        
                            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;  // Suporta todos protocolos TLS
                            client2.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                            client2.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Basic", Convert.ToBase64String(webRequest2));

                            var result2 = client2.PostAsync(url_envio, content2).Result;

                    }

                }
            }


            // Reached once the loop finishes; disposing and exiting is what ends unattended mode.
            Dispose();
            Application.Exit();

        }

        /// <summary>
        /// Rebuilds the grid from scratch on each call. The earlier grid is disposed, and a new
        /// C1FlexGrid with ten read-only, fixed-width columns is docked into panelResumoNSU and
        /// wired to the click handler. The column order is a contract: the consultation's AddItem
        /// strings put values in this order, and the click and PDF handlers read the key at 0, the
        /// XML status at 8 and the type at 9.
        /// </summary>
        private void montaGradeResumo()
        {

            // On the first call _gridResumo2 is still null and the resulting exception is
            // swallowed. Later calls dispose the earlier grid, which also takes it out of the
            // panel.
            try
            {
                _gridResumo2.Dispose();
            }
            catch
            {
            }

            _gridResumo2 = new C1.Win.C1FlexGrid.C1FlexGrid();
          
            _gridResumo2.Size = new System.Drawing.Size(400, 200);
            // Docking fills panelResumoNSU, so the 400 by 200 size only holds until the grid is
            // placed.
            _gridResumo2.Dock = System.Windows.Forms.DockStyle.Fill;
            _gridResumo2.Styles.Alternate.BackColor = System.Windows.Forms.ProfessionalColors.ToolStripGradientMiddle;
            _gridResumo2.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid;

            // The single row is the header row that shows the captions. Cols.Fixed 0 makes the key
            // column an ordinary, clickable data column.
            _gridResumo2.Cols.Count = 10;
            _gridResumo2.Rows.Count = 1;
            _gridResumo2.Cols.Fixed = 0;

            _gridResumo2.Location = new System.Drawing.Point(0, 0);
            _gridResumo2.Cols[0].AllowEditing = false;
            _gridResumo2.Cols[0].AllowDragging = false;
            _gridResumo2.Cols[0].Width = 300;

            _gridResumo2.Cols[1].AllowEditing = false;
            _gridResumo2.Cols[1].AllowDragging = false;
            _gridResumo2.Cols[1].Width = 150;

            _gridResumo2.Cols[2].AllowEditing = false;
            _gridResumo2.Cols[2].AllowDragging = false;
            _gridResumo2.Cols[2].Width = 150;

            _gridResumo2.Cols[3].AllowEditing = false;
            _gridResumo2.Cols[3].AllowDragging = false;
            _gridResumo2.Cols[3].Width = 250;

            _gridResumo2.Cols[4].AllowEditing = false;
            _gridResumo2.Cols[4].AllowDragging = false;
            _gridResumo2.Cols[4].Width = 150;

            _gridResumo2.Cols[5].AllowEditing = false;
            _gridResumo2.Cols[5].AllowDragging = false;
            _gridResumo2.Cols[5].Width = 100;

            _gridResumo2.Cols[6].AllowEditing = false;
            _gridResumo2.Cols[6].AllowDragging = false;
            _gridResumo2.Cols[6].Width = 200;

            _gridResumo2.Cols[7].AllowEditing = false;
            _gridResumo2.Cols[7].AllowDragging = false;
            _gridResumo2.Cols[7].Width = 100;

            _gridResumo2.Cols[8].AllowEditing = false;
            _gridResumo2.Cols[8].AllowDragging = false;
            _gridResumo2.Cols[8].Width = 100;

            _gridResumo2.Cols[9].AllowEditing = false;
            _gridResumo2.Cols[9].AllowDragging = false;
            _gridResumo2.Cols[9].Width = 100;

            // labels
            _gridResumo2.Cols[0].Caption = "Chave NFe";
            // Filled with a number cut from the access key, not with a separate field.
            _gridResumo2.Cols[1].Caption = "Nota Fiscal / Conhecimento";
            _gridResumo2.Cols[2].Caption = "CNPJ";
            _gridResumo2.Cols[3].Caption = "Fornecedor";
            _gridResumo2.Cols[4].Caption = "Data Emissão";
            _gridResumo2.Cols[5].Caption = "Valor NFe";
            _gridResumo2.Cols[6].Caption = "Manifestação";
            _gridResumo2.Cols[7].Caption = "Situação";
            // Shows Completo or Parcial as stored in nfe_compras.XML_DISPONIVEL.
            _gridResumo2.Cols[8].Caption = "XML Disponível";
            // Shows NFE or CTE; the click and PDF handlers branch on it.
            _gridResumo2.Cols[9].Caption = "Tipo";


            _gridResumo2.Select(0, 0);
            // Subscribed on every new grid; since the old grid is disposed, only the current one
            // raises clicks.
            _gridResumo2.Click += new System.EventHandler(_gridResumo2_Click);

            panelResumoNSU.Controls.Add(_gridResumo2);
        }

        /// <summary>
        /// Acts only when the click lands in column 0, the key. It copies the key into
        /// tbChaveManifesta for the manual buttons, then branches on the type in column 9. An NFe
        /// with a partial XML gets a ciência offer, and one with a complete XML gets an offer to
        /// launch the entry program named in tbPrograma. Any other type is handled as a CTe, which
        /// needs a complete XML and always launches program 900.
        /// </summary>
        private void _gridResumo2_Click(object sender, EventArgs e)
        {
            DialogResult result = DialogResult.No;

            if (_gridResumo2.Col == 0)
            {

                // Reads the selected row's key; an empty key ends the handler with nothing
                // changed.
                string chave = (string)_gridResumo2.GetData(_gridResumo2.RowSel, _gridResumo2.ColSel);
                

                if (chave.Length == 0)
                {
                    return;
                }


                tbChaveManifesta.Text = chave;

                // Column 9 holds the TIPO value loaded from nfe_compras; only the exact text NFE
                // takes the NFe branch.
                string tipoDoc = (string)_gridResumo2.GetData(_gridResumo2.RowSel, 9);


                if (tipoDoc == "NFE")
                {


                    string xmlDisponivel;
                    xmlDisponivel = (string)_gridResumo2.GetData(_gridResumo2.RowSel, 8);

                    // Anything but Completo, Parcial included, means the full XML is not
                    // downloadable yet. The user is offered a ciência manifest and told to consult
                    // again later.
                    if (xmlDisponivel != "Completo")
                    {

                        result = MessageBox.Show("Efetivar a manifestação de Ciência da operação?\nAguarde alguns minutos e realize nova consulta", "XML incompleto para download", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                        if (result == DialogResult.Yes)
                        {

                            // Same request as the unattended pass but for one key; the API's
                            // response body is shown with the key so the user can read the
                            // outcome.
                            url_envio = url_focus + "nfes_recebidas/" + chave + "/manifesto";

                            var nfe = new Manifesto();
                            nfe.tipo = "ciencia";

                            var json2 = JsonConvert.SerializeObject(nfe);
                            var content2 = new System.Net.Http.StringContent(json2, System.Text.Encoding.UTF8, "application/json");


                            byte[] webRequest2 = System.Text.Encoding.ASCII.GetBytes(token);

                            using (var client2 = new HttpClient())
                            {
                                
                                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;  // Suporta todos protocolos TLS
                                    client2.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                                    client2.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Basic", Convert.ToBase64String(webRequest2));

                                    var result2 = client2.PostAsync(url_envio, content2);
                                    string conteudo = result2.Result.Content.ReadAsStringAsync().Result;

                                    MessageBox.Show(chave + "\n" + conteudo);
                                
                            }
                        }
                    }
                    else
                    {
                        // A complete NFe XML allows entry, and the launch happens only after Yes.
                        result = MessageBox.Show("Lançar nota fiscal de entrada? ", "Nota Fiscal de Entrada", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);

                        if (result == DialogResult.Yes)
                        {
                            try
                            {

                                string programa = "";
                                string Caminho = "";
                                string Parametros = "";
                                string StringConexao = "";


                                // Local string that shadows the field, built the same
                                // user/password@database way. It is passed as the entry program's
                                // argument right after the form file.
                                StringConexao = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;

                                // Program code typed by the user, 832 by default; it is bound as
                                // :programa and sent as P_PROGRAMA.
                                string prog = tbPrograma.Text;

                                // Checks that the user's access profile includes this program.
                                // sist_usuario supplies perfil_acesso for :codigo,
                                // sist_perfil_programas must list the program for that profile,
                                // and the program's modulo_05 must exist in sist_consulti_modulos.
                                string SqlProg = "SELECT b.path, b.titulo, to_char(b.tipo_programa) " +
                                                 " from sist_perfil_programas a, sist_programas b, sist_consulti_modulos c, sist_usuario d where a.programa = :programa " +
                                                 " and a.perfil = d.perfil_acesso " +
                                                 " and d.codigo = :codigo " +
                                                 " and a.programa = b.codigo " +                                                 
                                                 " and b.modulo_05 = c.modulo ";

                                #region Abre Programa
                                OracleConnection DBA = Classe.ConexaoBanco();

                                OracleCommand cmm = Classe.ConexaoComando(SqlProg);
                                cmm.Connection = DBA;
                                cmm.CommandType = System.Data.CommandType.Text;
                                cmm.Parameters.Add("programa", OracleType.VarChar).Value = ValorParametro(prog);
                                cmm.Parameters.Add("codigo", OracleType.VarChar).Value = ValorParametro(_codigoUsuario);

                                try
                                {

                                    DBA.Open();

                                    OracleDataReader OracleReader1 = Classe.DBReader();
                                    OracleReader1 = cmm.ExecuteReader();

                                    // Only an exception returns early. A query with no rows still
                                    // goes on to the launch below, and with several rows the last
                                    // row's values remain.
                                    while (OracleReader1.Read())
                                    {
                                        programa = OracleReader1.GetString(0);
                                        Caminho = OracleReader1.GetString(1);
                                        string tipoPrograma = OracleReader1.GetString(2);

                                        // The program code is left-padded to four digits, so 832
                                        // becomes [0832].
                                        Caminho = Caminho + " [" + prog.PadLeft(4, '0') + "]";
                                    };


                                }
                                catch (Exception ex)
                                {
                                    cmm.Dispose();
                                    DBA.Close();
                                    DBA.Dispose();
                                    MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                                    return;
                                }
                                finally
                                {
                                    cmm.Dispose();
                                    DBA.Close();
                                    DBA.Dispose();
                                }


                                cmm.Dispose();
                                DBA.Close();
                                DBA.Dispose();


                                // Starts ifrun60.exe on form_transicao.fmx under the path from
                                // Classe.PathBelvebex. It passes the connect string, IP, machine
                                // name, program, company, branch, login, key and session as
                                // name=value pairs; Convert.ToChar(34) puts double quotes around
                                // the session.
                                string rtn = "ifrun60.exe";
                                programa = "form_transicao.fmx";

                                Parametros = Classe.PathBelvebex() + programa + " " + StringConexao +
                                    " p_ip='" + Classe.EnderecoIP() +
                                    "' p_terminal='" + Environment.MachineName +
                                    "' P_PROGRAMA=" + prog +
                                    " p_empresa=" + _empresa +
                                    " p_filial=" + _filial +
                                    " p_login=" + _codigoUsuario +
                                    " p_chave=" + chave +
                                    " p_sessao=" + Convert.ToChar(34) + Classe.Sessao + Convert.ToChar(34);


                                // Starts the process and returns at once, without waiting for it
                                // to finish.
                                System.Diagnostics.Process.Start(rtn, Parametros);
                                #endregion

                            }
                            catch (Exception ex)
                            {
                                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                            }

                        }
                    }


                }
                else
                {


                    // For a CTe, the confirmation comes first and the XML status is checked only
                    // after Yes.
                    result = MessageBox.Show("Lançar Cte? ", "CTE", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);

                    if (result == DialogResult.Yes)
                    {

                        string xmlDisponivel;
                        xmlDisponivel = (string)_gridResumo2.GetData(_gridResumo2.RowSel, 8);

                        // A CTe without a complete XML is not entered; the user is told to
                        // manifest and consult again, and nothing is launched.
                        if (xmlDisponivel != "Completo")
                        {

                            MessageBox.Show("XML incompleto para download.\nEfetive a manifestação, aguarde alguns minutos e realize nova consulta.");

                            return;

                        }
                        else
                        {

                            try
                            {

                                string programa = "";
                                string Caminho = "";
                                string Parametros = "";
                                string StringConexao = "";


                                StringConexao = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;

                                // The entry program is fixed at 900, both in the permission query
                                // and in P_PROGRAMA. Here tbPrograma only supplies the four-digit
                                // code appended to the title text.
                                string prog = tbPrograma.Text;

                                // Same permission check as for an NFe, but with program 900
                                // written into the SQL, so only :codigo is bound.
                                string SqlProg = "SELECT b.path, b.titulo, to_char(b.tipo_programa) " +
                                                 " from sist_perfil_programas a, sist_programas b, sist_consulti_modulos c, sist_usuario d where a.programa = 900 " +
                                                 " and a.perfil = d.perfil_acesso " +
                                                 " and d.codigo = :codigo " +
                                                 " and a.programa = b.codigo " +                                                 
                                                 " and b.modulo_05 = c.modulo ";

                                #region Abre Programa
                                OracleConnection DBA = Classe.ConexaoBanco();

                                OracleCommand cmm = Classe.ConexaoComando(SqlProg);
                                cmm.Connection = DBA;
                                cmm.CommandType = System.Data.CommandType.Text;
                                cmm.Parameters.Add("codigo", OracleType.VarChar).Value = ValorParametro(_codigoUsuario);

                                try
                                {

                                    DBA.Open();

                                    OracleDataReader OracleReader1 = Classe.DBReader();
                                    OracleReader1 = cmm.ExecuteReader();

                                    while (OracleReader1.Read())
                                    {
                                        programa = OracleReader1.GetString(0);
                                        Caminho = OracleReader1.GetString(1);
                                        string tipoPrograma = OracleReader1.GetString(2);

                                        Caminho = Caminho + " [" + prog.PadLeft(4, '0') + "]";
                                    };


                                }
                                catch (Exception ex)
                                {
                                    cmm.Dispose();
                                    DBA.Close();
                                    DBA.Dispose();
                                    MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                                    return;
                                }
                                finally
                                {
                                    cmm.Dispose();
                                    DBA.Close();
                                    DBA.Dispose();
                                }


                                cmm.Dispose();
                                DBA.Close();
                                DBA.Dispose();


                                string rtn = "ifrun60.exe";
                                programa = "form_transicao.fmx";

                                Parametros = Classe.PathBelvebex() + programa + " " + StringConexao +
                                    " p_ip='" + Classe.EnderecoIP() +
                                    "' p_terminal='" + Environment.MachineName +
                                    "' P_PROGRAMA=900" + 
                                    " p_empresa=" + _empresa +
                                    " p_filial=" + _filial +
                                    " p_login=" + _codigoUsuario +
                                    " p_chave=" + chave +
                                    " p_sessao=" + Convert.ToChar(34) + Classe.Sessao + Convert.ToChar(34);


                                System.Diagnostics.Process.Start(rtn, Parametros);
                                #endregion

                            }
                            catch (Exception ex)
                            {
                                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                            }


                        }

                    }

                }

                

            }


        }


        /// <summary>
        /// Loads a two-column query into a C1Combo: column 0 becomes the hidden value and column 1
        /// the visible name. Connection and command are released in finally. The layout lines after
        /// it run even when loading failed, and they index columns 0 and 1, so the query must
        /// return at least two columns.
        /// </summary>
        public void PreencherC1Combo(C1.Win.C1List.C1Combo pCombo, string pChave, string pDescricao, string StrSql)
        {
            Classe.Sessao = Sessao;

            OracleConnection DBA = Classe.ConexaoBanco();

            OracleCommand cmm = Classe.ConexaoComando(StrSql);
            cmm.Connection = DBA;
            cmm.CommandType = System.Data.CommandType.Text;
            try
            {
                DBA.Open();
                OracleDataAdapter adapter = Classe.DBDataAdapter(cmm);
                DataTable dtGrBairros = new DataTable();
                adapter.Fill(dtGrBairros);

                pCombo.ValueMember = pChave;
                pCombo.DisplayMember = pDescricao;
                pCombo.DataSource = dtGrBairros;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }
            finally
            {
                DBA.Close();
                DBA.Dispose();
                cmm.Dispose();
            }

            // Table Style    
            pCombo.Splits[0].DisplayColumns[0].Width = 80;
            // The code column stays bound as ValueMember but is hidden, so the dropdown shows only
            // the 350-pixel name column.
            pCombo.Splits[0].DisplayColumns[0].Visible = false; ;
            pCombo.Splits[0].DisplayColumns[1].Width = 350;
            pCombo.Columns[0].Caption = "Código";
            pCombo.Columns[1].Caption = "Nome";
            pCombo.DropDownWidth = 450;
            pCombo.DropdownPosition = default(C1.Win.C1List.DropdownPositionEnum);
            pCombo.ExtendRightColumn = true;
            pCombo.MaxDropDownItems = 15;
        }




        /// <summary>
        /// Sets the window title to the fixed program prefix plus the company's fantasia, followed
        /// by company and branch in parentheses. For example, fantasia Loja with company 1 and
        /// branch 2 gives Loja(1/2). It depends on _empresa and _filial already being parsed.
        /// </summary>
        public void IniciaVariaveis()
        {

            Classe.Sessao = Sessao;

            tituloPrograma = "RalneZa - Notas de Entrada ";
            string nomeEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);

            this.Text = tituloPrograma + " - " + nomeEmpresa;

        }

        /// <summary>
        /// Doubles every single quote so a value can sit inside a quoted SQL literal; for example,
        /// d'agua becomes d''agua. Null becomes an empty string, so the literal is '' instead of a
        /// failure.
        /// </summary>
        private static string EscapaSql(string valor)
        {
            return valor == null ? "" : valor.Replace("'", "''");
        }

        /// <summary>
        /// Turns null into DBNull.Value, because ADO.NET expects DBNull.Value, not null, to send a
        /// SQL NULL. Any other string passes through unchanged.
        /// </summary>
        private static object ValorParametro(string valor)
        {
            return (object)valor ?? DBNull.Value;
        }

        #endregion
        // ---------------- Command btConsultaNSU_Click() ------------------------------------------------------------------------------
        #region 200 btConsultaNSU_Click()
        

        private void btConsultaNSU_Click2(object sender, EventArgs e)
        {
            
            // Full consultation. It rebuilds the grid and asks whether to post ciência for pending
            // NFe. It then fetches NFe twice, first by the highest stored version and then by that
            // version plus 100, storing each result in nfe_compras, lists the eligible NFe, and
            // repeats fetch, store and list for CTe. For each fetched key, the stored rows are
            // deleted up to its version and the key is reinserted unless it was discarded. Rows
            // found in admm_aviso or admm_conhecto_frete are deleted instead of listed.
            montaGradeResumo();
            panelResumoNSU.Controls.Add(_gridResumo2);

            string chave = "";
            string documento = "";
            string emitente = "";
            string emissao = "";
            string valor = "";
            string manifestacao = "";
            string situacao = "";
            string sversao = "";
            string vXML_Disponivel = "";
            string tipoDoc = "";

            string sql;
            OracleConnection DBA;
            OracleCommand cmm;
            

            // Without the token no API call can authenticate, so the consultation stops before
            // touching the table.
            if (token.Length == 0)
            {
                MessageBox.Show("Informe o Token no cadastro da empresa", "Token não Informado");
                return;
            }

            string strSql;

            // nvl and "- 0" make the query return the text "0" when no NFE row exists; otherwise
            // it returns the highest stored NFE version for this company and branch.
            strSql = "select to_char(nvl(max(versao),0) - 0) from nfe_compras where TIPO = 'NFE' AND empresa = " + _empresa + " and filial = " + _filial;

            string versao = Classe.DBRetornaValor(strSql);

            if (versao.Length == 0)
            {
                versao = "0";
            }
            
            // The second fetch starts 100 versions beyond the stored maximum: a maximum of 4520
            // gives 4620, and an empty table gives 100. The clamp to 0 only takes effect when the
            // stored maximum is below -100.
            long VersaoConvertida = Convert.ToInt64(versao) + 100;

            if(VersaoConvertida < 0)
            {
                VersaoConvertida = 0;
            }


            // These token bytes are reused for the Basic header of every list request in this
            // handler.
            var webRequest2 = System.Text.Encoding.ASCII.GetBytes(token);

            #region MyRegion

           


            string efetivarManifestar = "N";

            DialogResult result = DialogResult.No;
            // The answer stays in result and is checked again at the end to decide whether a
            // success message is shown.
            result = MessageBox.Show("Efetivar a manifestação de Ciência da operação das notas parciais?\nDepois aguarde alguns minutos e realize nova consulta", "XML parcial para download", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (result == DialogResult.Yes)
            {
                efetivarManifestar = "S";
            }
            else
            {
                efetivarManifestar = "N";
            }


            // Same pending-ciência pass as ciencia(), but without exiting; it runs before any
            // version fetch.
            if (efetivarManifestar == "S")
            {


                url_envio = url_focus + "nfes_recebidas?cnpj=" + _CNPJEmpresaPrestadora + "&pendente_ciencia";

                using (var client = new HttpClient())
                {

                   
                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;  // Suporta todos protocolos TLS
                        client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Basic", Convert.ToBase64String(webRequest2));

                        var response = client.GetAsync(url_envio);

                        string conteudo = response.Result.Content.ReadAsStringAsync().Result;
                        var info = JsonConvert.DeserializeObject<List<NfeRecebida>>(conteudo);


                        var listPedidos = info;

                        foreach (var x in listPedidos)
                        {

                           
                                chave = x.chave_nfe;

                                url_envio = url_focus + "nfes_recebidas/" + chave + "/manifesto";

                                var nfe = new Manifesto();
                                nfe.tipo = "ciencia";

                                var json2 = JsonConvert.SerializeObject(nfe);
                                var content2 = new System.Net.Http.StringContent(json2, System.Text.Encoding.UTF8, "application/json");


                                byte[] webRequest3 = System.Text.Encoding.ASCII.GetBytes(token);

                                using (var client2 = new HttpClient())
                                {
                                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;  // Suporta todos protocolos TLS
                                    client2.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                                    client2.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Basic", Convert.ToBase64String(webRequest3));
                                    var result2 = client2.PostAsync(url_envio, content2).Result;
                                }
                            
                        }


                }
            
            }

            #endregion


            // First fetch, from the highest stored version passed as text; each returned document
            // is stored through a delete followed by an insert.
            url_envio = url_focus + "nfes_recebidas?cnpj=" + _CNPJEmpresaPrestadora + "&versao=" + versao;

            using (var client = new HttpClient())
            {

                
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;  // Suporta todos protocolos TLS
                    client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Basic", Convert.ToBase64String(webRequest2));
                    var response = client.GetAsync(url_envio);
                    string conteudo = response.Result.Content.ReadAsStringAsync().Result;
                    var info = JsonConvert.DeserializeObject<List<NfeRecebida>>(conteudo);

                

                var listPedidos = info;

                foreach (var x in listPedidos)
                {
                    chave = x.chave_nfe;
                    documento = x.documento_emitente;
                    emitente = x.nome_emitente;
                    emissao = x.data_emissao;
                    valor = x.valor_total;
                    manifestacao = x.manifestacao_destinatario;
                    situacao = x.situacao;                    
                    sversao = x.versao;

                    if (x.nfe_completa == true)
                    {
                        vXML_Disponivel = "Completo";
                    }
                    else
                    {
                        vXML_Disponivel = "Parcial";
                    }

                    // The discard flag is looked up by key alone, across all companies and
                    // branches. A missing row gives an empty text, which is treated as N.
                    sql = "select nvl(descartado, 'N') from nfe_compras " +
                            " where chave = '" + EscapaSql(chave) + "' ";

                    string descartado = Classe.DBRetornaValor(sql);

                    if (descartado.Length == 0)
                    {
                        descartado = "N";
                    }

                    // Removes earlier stored copies of this key for this company and branch that
                    // are at or below the incoming version and not discarded, so the insert below
                    // leaves one current row. A discarded row is never removed here.
                    sql = " delete from nfe_compras " +
                           " where chave = :chave " +
                           " and empresa = " + _empresa +
                           " and filial = " + _filial +
                           " and versao <= :versao " +
                           " and nvl(descartado, 'N') = 'N'";

                    // Each statement opens its own connection from Classe and closes it after
                    // ExecuteNonQuery.
                    DBA = Classe.ConexaoBanco();
                    cmm = Classe.ConexaoComando(sql);
                    

                    try
                    {
                        cmm.Connection = DBA;
                        cmm.CommandType = CommandType.Text;
                        cmm.Parameters.Add("chave", OracleType.VarChar).Value = ValorParametro(chave);
                        cmm.Parameters.Add("versao", OracleType.VarChar).Value = ValorParametro(sversao);

                        DBA.Open();
                        cmm.ExecuteNonQuery();
                        DBA.Close();
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show("Erro: " + ex);
                        cmm.Dispose();
                        DBA.Dispose();
                        DBA.Close();
                    }

                    cmm.Dispose();
                    DBA.Dispose();
                    DBA.Close();


                    // A discarded key keeps its old row and gets no new one, so a discard survives
                    // later consultations.
                    if (descartado == "N")
                    {

                        // Company, branch and the type NFE are written as literals and the rest is
                        // bound: :valor as a number, the others as text.
                        sql = " INSERT INTO NFE_COMPRAS " +
                                 " (EMPRESA, FILIAL, CHAVE, " +
                                 " CNPJ, EMITENTE, EMISSAO,  " +
                                 " VALOR, MANIFESTACAO, SITUACAO,  " +
                                 " VERSAO, XML_DISPONIVEL, TIPO " +
                                 " ) VALUES (" +
                                     _empresa + ", " + _filial + ", :chave, :cnpj, :emitente, :emissao, " +
                                     ":valor, :manifestacao, :situacao, :versao, :xml_disponivel, 'NFE' )";

                       
                        
                        DBA = Classe.ConexaoBanco();
                        cmm = Classe.ConexaoComando(sql);
                        

                        try
                        {
                            cmm.Connection = DBA;
                            cmm.CommandType = CommandType.Text;
                            cmm.Parameters.Add("chave", OracleType.VarChar).Value = ValorParametro(chave);
                            cmm.Parameters.Add("cnpj", OracleType.VarChar).Value = ValorParametro(documento);
                            cmm.Parameters.Add("emitente", OracleType.VarChar).Value = ValorParametro(emitente);
                            cmm.Parameters.Add("emissao", OracleType.VarChar).Value = ValorParametro(emissao);
                            // Parsed with the invariant culture, so a dot is the decimal separator
                            // and 1234.56 becomes 1234.56. A value the parse rejects throws, and
                            // the catch below skips this insert without a message.
                            cmm.Parameters.Add("valor", OracleType.Number).Value = decimal.Parse(valor, System.Globalization.CultureInfo.InvariantCulture);
                            cmm.Parameters.Add("manifestacao", OracleType.VarChar).Value = ValorParametro(manifestacao);
                            cmm.Parameters.Add("situacao", OracleType.VarChar).Value = ValorParametro(situacao);
                            cmm.Parameters.Add("versao", OracleType.VarChar).Value = ValorParametro(sversao);
                            cmm.Parameters.Add("xml_disponivel", OracleType.VarChar).Value = ValorParametro(vXML_Disponivel);

                            DBA.Open();
                            cmm.ExecuteNonQuery();
                            DBA.Close();
                        }
                        catch (Exception ex)
                        {
                            cmm.Dispose();
                            DBA.Dispose();
                            DBA.Close();
                        }

                        cmm.Dispose();
                        DBA.Dispose();
                        DBA.Close();

                    }

                }

            }

            // ********************************** IMPORTAÇÃO NFE - VERSÃO SEGUINTE *****************************************************************
            url_envio = url_focus + "nfes_recebidas?cnpj=" + _CNPJEmpresaPrestadora + "&versao=" + VersaoConvertida;

            // Second fetch, from VersaoConvertida, handled the same way as the first; keys
            // returned by both fetches are deleted and reinserted a second time.
            using (var client = new HttpClient())
            {

                
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;  // Suporta todos protocolos TLS
                    client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Basic", Convert.ToBase64String(webRequest2));
                    var response = client.GetAsync(url_envio);
                    string conteudo = response.Result.Content.ReadAsStringAsync().Result;
                    var info = JsonConvert.DeserializeObject<List<NfeRecebida>>(conteudo);

                

                var listPedidos = info;

                foreach (var x in listPedidos)
                {
                    chave = x.chave_nfe;
                    documento = x.documento_emitente;
                    emitente = x.nome_emitente;
                    emissao = x.data_emissao;
                    valor = x.valor_total;
                    manifestacao = x.manifestacao_destinatario;
                    situacao = x.situacao;                    
                    sversao = x.versao;

                    if (x.nfe_completa == true)
                    {
                        vXML_Disponivel = "Completo";
                    }
                    else
                    {
                        vXML_Disponivel = "Parcial";
                    }

                    sql = "select nvl(descartado, 'N') from nfe_compras " +
                            " where chave = '" + EscapaSql(chave) + "' ";

                    string descartado = Classe.DBRetornaValor(sql);

                    if (descartado.Length == 0)
                    {
                        descartado = "N";
                    }


                    sql = " delete from nfe_compras " +
                           " where chave = :chave " +
                           " and empresa = " + _empresa +
                           " and filial = " + _filial +
                           " and versao <= :versao " +
                           " and nvl(descartado, 'N') = 'N'";

                            DBA = Classe.ConexaoBanco();
                            cmm = Classe.ConexaoComando(sql);
                            

                            try
                            {
                                cmm.Connection = DBA;
                                cmm.CommandType = CommandType.Text;
                                cmm.Parameters.Add("chave", OracleType.VarChar).Value = ValorParametro(chave);
                                cmm.Parameters.Add("versao", OracleType.VarChar).Value = ValorParametro(sversao);

                                DBA.Open();
                                cmm.ExecuteNonQuery();
                                DBA.Close();
                            }
                            catch (Exception ex)
                            {
                                MessageBox.Show("Erro: " + ex);
                                cmm.Dispose();
                                DBA.Dispose();
                                DBA.Close();
                            }

                            cmm.Dispose();
                            DBA.Dispose();
                            DBA.Close();

                            if (descartado == "N")
                            {

                                sql = " INSERT INTO NFE_COMPRAS " +
                                         " (EMPRESA, FILIAL, CHAVE, " +
                                         " CNPJ, EMITENTE, EMISSAO,  " +
                                         " VALOR, MANIFESTACAO, SITUACAO,  " +
                                         " VERSAO, XML_DISPONIVEL, TIPO " +
                                         " ) VALUES (" +
                                         _empresa + ", " + _filial + ", :chave, :cnpj, :emitente, :emissao, " +
                                         ":valor, :manifestacao, :situacao, :versao, :xml_disponivel, 'NFE' )";

                                        
                                DBA = Classe.ConexaoBanco();
                                cmm = Classe.ConexaoComando(sql);
                                

                                try
                                {
                                    cmm.Connection = DBA;
                                    cmm.CommandType = CommandType.Text;
                                    cmm.Parameters.Add("chave", OracleType.VarChar).Value = ValorParametro(chave);
                                    cmm.Parameters.Add("cnpj", OracleType.VarChar).Value = ValorParametro(documento);
                                    cmm.Parameters.Add("emitente", OracleType.VarChar).Value = ValorParametro(emitente);
                                    cmm.Parameters.Add("emissao", OracleType.VarChar).Value = ValorParametro(emissao);
                                    cmm.Parameters.Add("valor", OracleType.Number).Value = decimal.Parse(valor, System.Globalization.CultureInfo.InvariantCulture);
                                    cmm.Parameters.Add("manifestacao", OracleType.VarChar).Value = ValorParametro(manifestacao);
                                    cmm.Parameters.Add("situacao", OracleType.VarChar).Value = ValorParametro(situacao);
                                    cmm.Parameters.Add("versao", OracleType.VarChar).Value = ValorParametro(sversao);
                                    cmm.Parameters.Add("xml_disponivel", OracleType.VarChar).Value = ValorParametro(vXML_Disponivel);

                                    DBA.Open();
                                    cmm.ExecuteNonQuery();
                                    DBA.Close();
                                }
                                catch (Exception ex)
                                {
                                    cmm.Dispose();
                                    DBA.Dispose();
                                    DBA.Close();
                                }

                                cmm.Dispose();
                                DBA.Dispose();
                                DBA.Close();

                            }

                }
            }


           // ******************************** CARREGA GRID ***********************************************

            sql = "select EMPRESA, FILIAL, CHAVE, " +
                    " CNPJ, EMITENTE, EMISSAO,  " +
                    " rtrim(ltrim(TO_CHAR(VALOR, '999G999D99'))) VALOR, MANIFESTACAO, SITUACAO, " +
                    " VERSAO, XML_DISPONIVEL, tipo " +
                    " from nfe_compras " +
                    "  where empresa = " + _empresa +
                    " and filial = " + _filial +
                    " and situacao = 'autorizada' " +
                    " AND (TIPO = 'NFE' or tipo is null) " +
                    " and to_date(substr(emissao,9,2)||substr(emissao,6,2)||substr(emissao,0,4)) > sysdate - 90 " +
                    " and nvl(descartado, 'N') = 'N' " +
                    " and nvl(descartado, 'N') = 'N' " +
                    " order by emissao desc";


                            // Lists NFe rows for this company and branch that are autorizada, of
                            // type NFE or null, not discarded, and issued within the last 90 days.
                            // The emission text is rebuilt from its yyyy-mm-dd prefix as ddmmyyyy
                            // and handed to to_date with no format mask, so the session's default
                            // date format must read it. VALOR arrives formatted by the 999G999D99
                            // mask with the session's separators.
                            OracleConnection DBA2 = Classe.ConexaoBanco();
                            OracleCommand cmm2 = Classe.ConexaoComando(sql);
                            cmm2.Connection = DBA2;
                            cmm2.CommandType = CommandType.Text;

                            try
                            {

                                DBA2.Open();

                                OracleDataReader OracleReader1 = Classe.DBReader();
                                OracleReader1 = cmm2.ExecuteReader();

                                while (OracleReader1.Read())
                                {
                                    chave = OracleReader1["chave"].ToString();
                                    documento = OracleReader1["cnpj"].ToString();

                                    string cnpj;

                                    // The CNPJ is reformatted by F_SIST_MASCARA_CPF_CNPJ through
                                    // one extra query per row.
                                    cnpj = "select F_SIST_MASCARA_CPF_CNPJ('" + EscapaSql(documento) + "') from dual";
                                    documento = Classe.DBRetornaValor(cnpj);

                                    emitente = OracleReader1["emitente"].ToString();
                                    emissao = OracleReader1["emissao"].ToString();
                                    valor = OracleReader1["valor"].ToString();
                                    manifestacao = OracleReader1["manifestacao"].ToString();
                                    situacao = OracleReader1["situacao"].ToString();

                                    sversao = OracleReader1["versao"].ToString();
                                    vXML_Disponivel = OracleReader1["xml_disponivel"].ToString();
                                    tipoDoc = OracleReader1["tipo"].ToString();


                                    string AuxNota;

                                    // Looks for the key in admm_aviso; only a key with no match
                                    // there is shown.
                                    AuxNota = "select to_char(nvl(aviso,0)) from admm_aviso where chave_nfe = '"
                                      + EscapaSql(chave) + "'";

                                    string AuxNota2 = Classe.DBRetornaValor(AuxNota);
                                    AuxNota2 = AuxNota2 + Classe.DBRetornaValor(AuxNota);


                                    // AddItem splits on tabs, so the ten values must follow the
                                    // column order set in montaGradeResumo. Column 1 takes the
                                    // nine characters at index 25 of the 44-digit key as a number,
                                    // so 000001234 shows as 1234. A shorter key throws here, and
                                    // the outer catch ends the listing.
                                    if (AuxNota2.Length == 0)
                                    {
                                        _gridResumo2.AddItem(chave + "\t" + Convert.ToInt64(chave.Substring(25, 9)) + "\t" + documento + "\t" + emitente + "\t" + emissao + "\t" + valor + "\t" + manifestacao +
                                            "\t" + situacao + "\t" + vXML_Disponivel + "\t" + tipoDoc);
                                    }
                                    else
                                    {

                                        // A key found in admm_aviso is removed from nfe_compras
                                        // for its exact stored version, so it drops out of the
                                        // pending list.
                                        sql = " delete from nfe_compras " +
                                               " where chave = :chave " +
                                               " and empresa = " + _empresa +
                                               " and filial = " + _filial +
                                               " and versao = :versao";

                                        // Opens another connection while the listing reader is
                                        // still open on DBA2.
                                        DBA = Classe.ConexaoBanco();
                                        cmm = Classe.ConexaoComando(sql);

                                        try
                                        {
                                            cmm.Connection = DBA;
                                            cmm.CommandType = CommandType.Text;
                                            cmm.Parameters.Add("chave", OracleType.VarChar).Value = ValorParametro(chave);
                                            cmm.Parameters.Add("versao", OracleType.VarChar).Value = ValorParametro(sversao);

                                            DBA.Open();

                                            cmm.ExecuteNonQuery();
                                            DBA.Close();
                                        }
                                        catch (Exception ex)
                                        {
                                            MessageBox.Show("Erro: " + ex);
                                            cmm.Dispose();
                                            DBA.Dispose();
                                            DBA.Close();
                                        }

                                        cmm.Dispose();
                                        DBA.Dispose();
                                        DBA.Close();
                                    }


                                };

                            }
                            catch (Exception ex)
                            {
                                MessageBox.Show("Erro: " + ex);
                                cmm2.Dispose();
                                DBA2.Dispose();
                                DBA2.Close();
                            }

            cmm2.Dispose();
            DBA2.Dispose();
            DBA2.Close();


            // There is no nvl here, so with no CTE row the query can yield an empty text, and the
            // request then goes out with versao= and nothing after it.
            strSql = "select to_char(max(versao)) from nfe_compras where TIPO = 'CTE' AND empresa = " + _empresa + " and filial = " + _filial;

            versao = Classe.DBRetornaValor(strSql);
            
          
            url_envio = url_focus + "ctes_recebidas?cnpj=" + _CNPJEmpresaPrestadora + "&versao=" + versao;

            // Everything for CTe (fetch, storage and listing) sits inside this try, whose catch is
            // empty. Any failure therefore ends the CTe part silently, while the NFe rows already
            // listed stay in the grid.
            try
            {

                using (var client = new HttpClient())
                {

                    
                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;  // Suporta todos protocolos TLS
                        client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Basic", Convert.ToBase64String(webRequest2));
                        var response = client.GetAsync(url_envio);

                        string conteudo = response.Result.Content.ReadAsStringAsync().Result;
                        // CTe responses deserialize into CteRecebido, whose key field is chave.
                        var info = JsonConvert.DeserializeObject<List<CteRecebido>>(conteudo);


                        var listPedidos = info;

                        foreach (var x in listPedidos)
                        {
                            chave = x.chave;
                            documento = x.documento_emitente;
                            emitente = x.nome_emitente;
                            emissao = x.data_emissao;
                            valor = x.valor_total;
                            situacao = x.situacao;
                            sversao = x.versao;



                            sql = "select nvl(descartado, 'N') from nfe_compras " +
                                    " where chave = '" + EscapaSql(chave) + "' ";

                            string descartado = Classe.DBRetornaValor(sql);

                            if (descartado.Length == 0)
                            {
                                descartado = "N";
                            }


                            sql = " delete from nfe_compras " +
                                   " where chave = :chave " +
                                   " and empresa = " + _empresa +
                                   " and filial = " + _filial +
                                   " and versao <= :versao " +
                                   " and nvl(descartado, 'N') = 'N'";

                                    DBA = Classe.ConexaoBanco();
                                    cmm = Classe.ConexaoComando(sql);
                                    

                                    try
                                    {
                                        cmm.Connection = DBA;
                                        cmm.CommandType = CommandType.Text;
                                        cmm.Parameters.Add("chave", OracleType.VarChar).Value = ValorParametro(chave);
                                        cmm.Parameters.Add("versao", OracleType.VarChar).Value = ValorParametro(sversao);

                                        DBA.Open();
                                        cmm.ExecuteNonQuery();
                                        DBA.Close();
                                    }
                                    catch (Exception ex)
                                    {
                                        MessageBox.Show("Erro: " + ex);
                                        cmm.Dispose();
                                        DBA.Dispose();
                                        DBA.Close();
                                    }

                                    cmm.Dispose();
                                    DBA.Dispose();
                                    DBA.Close();


                                    if (descartado == "N")
                                    {

                                        // CTe rows get an empty MANIFESTACAO, XML_DISPONIVEL
                                        // Completo and the type CTE, so the click handler always
                                        // finds a complete XML for them.
                                        sql = " INSERT INTO NFE_COMPRAS " +
                                                 " (EMPRESA, FILIAL, CHAVE, " +
                                                 " CNPJ, EMITENTE, EMISSAO,  " +
                                                 " VALOR, MANIFESTACAO, SITUACAO,  " +
                                                 " VERSAO, XML_DISPONIVEL, TIPO " +
                                                 " ) VALUES (" +
                                                 _empresa + ", " + _filial + ", :chave, :cnpj, :emitente, :emissao, " +
                                                 ":valor, '', :situacao, :versao, 'Completo', 'CTE' )";

                                        
                                        DBA = Classe.ConexaoBanco();
                                        cmm = Classe.ConexaoComando(sql);

                                        

                                        try
                                        {
                                            cmm.Connection = DBA;
                                            cmm.CommandType = CommandType.Text;
                                            cmm.Parameters.Add("chave", OracleType.VarChar).Value = ValorParametro(chave);
                                            cmm.Parameters.Add("cnpj", OracleType.VarChar).Value = ValorParametro(documento);
                                            cmm.Parameters.Add("emitente", OracleType.VarChar).Value = ValorParametro(emitente);
                                            cmm.Parameters.Add("emissao", OracleType.VarChar).Value = ValorParametro(emissao);
                                            cmm.Parameters.Add("valor", OracleType.Number).Value = decimal.Parse(valor, System.Globalization.CultureInfo.InvariantCulture);
                                            cmm.Parameters.Add("situacao", OracleType.VarChar).Value = ValorParametro(situacao);
                                            cmm.Parameters.Add("versao", OracleType.VarChar).Value = ValorParametro(sversao);

                                            DBA.Open();
                                            cmm.ExecuteNonQuery();
                                            DBA.Close();
                                        }
                                        catch (Exception ex)
                                        {
                                            // Unlike the NFe inserts, a failed CTe insert shows
                                            // the SQL text with the error.
                                            MessageBox.Show(sql + " Erro: " + ex);
                                            cmm.Dispose();
                                            DBA.Dispose();
                                            DBA.Close();
                                        }

                                        cmm.Dispose();
                                        DBA.Dispose();
                                        DBA.Close();

                                    }
                                
                        }


                        // ******************************** CARREGA GRID ***********************************************

                        sql = "select EMPRESA, FILIAL, CHAVE, " +
                        " CNPJ, EMITENTE, EMISSAO,  " +
                        " rtrim(ltrim(TO_CHAR(VALOR, '999G999D99'))) VALOR, MANIFESTACAO, SITUACAO, " +
                        " VERSAO, XML_DISPONIVEL, tipo " +
                        " from nfe_compras " +
                        "  where empresa = " + _empresa +
                        " and filial = " + _filial +
                        " and situacao = 'autorizado' " +
                        " and tipo = 'CTE' " +
                        " and to_date(substr(emissao,9,2)||substr(emissao,6,2)||substr(emissao,0,4)) > sysdate - 90 " +
                        " and nvl(descartado, 'N') = 'N' " +
                        " order by emissao desc";

                        // Lists CTe rows with situacao autorizado and type CTE, under the same
                        // 90-day and discard rules as the NFe listing.
                        DBA2 = Classe.ConexaoBanco();
                        cmm2 = Classe.ConexaoComando(sql);
                        cmm2.Connection = DBA2;
                        cmm2.CommandType = CommandType.Text;

                        try
                        {
                            DBA2.Open();

                            OracleDataReader OracleReader1 = Classe.DBReader();
                            OracleReader1 = cmm2.ExecuteReader();

                            while (OracleReader1.Read())
                            {
                                chave = OracleReader1["chave"].ToString();
                                documento = OracleReader1["cnpj"].ToString();

                                string cnpj;

                                cnpj = "select F_SIST_MASCARA_CPF_CNPJ('" + EscapaSql(documento) + "') from dual";
                                documento = Classe.DBRetornaValor(cnpj);

                                emitente = OracleReader1["emitente"].ToString();
                                emissao = OracleReader1["emissao"].ToString();
                                valor = OracleReader1["valor"].ToString();
                                manifestacao = OracleReader1["manifestacao"].ToString();
                                situacao = OracleReader1["situacao"].ToString();

                                sversao = OracleReader1["versao"].ToString();
                                vXML_Disponivel = OracleReader1["xml_disponivel"].ToString();
                                tipoDoc = OracleReader1["tipo"].ToString();


                                string AuxNota;

                                // Looks for the key in admm_conhecto_frete; a match removes the
                                // stored row instead of listing it.
                                AuxNota = "select to_char(nvl(sequencial,0)) from admm_conhecto_frete where chave_cte = '"
                                  + EscapaSql(chave) + "'";

                                string AuxNota2 = Classe.DBRetornaValor(AuxNota);


                                // Same ten-column layout as the NFe rows, with the number cut from
                                // the CTe key at the same offset.
                                if (AuxNota2.Length == 0)
                                {
                                    _gridResumo2.AddItem(chave + "\t" + Convert.ToInt64(chave.Substring(25, 9)) + "\t" + documento + "\t" + emitente + "\t" + emissao + "\t" + valor + "\t" + manifestacao +
                                        "\t" + situacao + "\t" + vXML_Disponivel + "\t" + tipoDoc);

                                }
                                else
                                {

                                    sql = " delete from nfe_compras " +
                                           " where chave = :chave " +
                                           " and empresa = " + _empresa +
                                           " and filial = " + _filial +
                                           " and versao = :versao";

                                    DBA = Classe.ConexaoBanco();
                                    cmm = Classe.ConexaoComando(sql);

                                    try
                                    {
                                        cmm.Connection = DBA;
                                        cmm.CommandType = CommandType.Text;
                                        cmm.Parameters.Add("chave", OracleType.VarChar).Value = ValorParametro(chave);
                                        cmm.Parameters.Add("versao", OracleType.VarChar).Value = ValorParametro(sversao);

                                        DBA.Open();

                                        cmm.ExecuteNonQuery();
                                        DBA.Close();
                                    }
                                    catch (Exception ex)
                                    {
                                        MessageBox.Show("Erro: " + ex);
                                        cmm.Dispose();
                                        DBA.Dispose();
                                        DBA.Close();
                                    }

                                    cmm.Dispose();
                                    DBA.Dispose();
                                    DBA.Close();
                                }
                            };

                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show("Erro: " + ex);
                            cmm2.Dispose();
                            DBA2.Dispose();
                            DBA2.Close();
                        }

                        cmm2.Dispose();
                        DBA2.Dispose();
                        DBA2.Close();

                    
                }
            }
            catch
            {

            }


            // The success message appears only when the user accepted the ciência question at the
            // start.
            if (result == DialogResult.Yes)
            {
                MessageBox.Show("Consulta e manifestação de ciencia realizados com sucesso!");
            }

        }

        #endregion        

        /// <summary>
        /// Posts a manual manifest for the key in tbChaveManifesta, whether typed or copied from
        /// the grid, using the type chosen in cbTipoManifesta. It needs a non-empty key, a token
        /// and a Yes to the confirmation. The API response body is shown next to the key whatever
        /// its status.
        /// </summary>
        private void btManifesta_Click(object sender, EventArgs e)
        {

            DialogResult result = DialogResult.No;
            string chave = tbChaveManifesta.Text;

            if (chave.Length == 0)
            {
                MessageBox.Show("Informe uma chave.");
                return;
            }


            if (token.Length == 0)
            {
                MessageBox.Show("Informe o Token no cadastro da empresa", "Token não Informado");
                return;
            }


            result = MessageBox.Show("Realizar a manifestação? ", "Manifestação do Destinatário", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);

            if (result == DialogResult.Yes)
            {

                url_envio = url_focus + "nfes_recebidas/" + chave + "/manifesto";
              
                // nao_realizada is the one type sent with a reason, so it goes through the Nfe
                // body with a fixed justificativa. Every other code is sent as {"tipo":code}.
                if (!"nao_realizada".Equals(cbTipoManifesta.SelectedValue))
                {

                    var nfe = new Manifesto();
                    nfe.tipo = cbTipoManifesta.SelectedValue.ToString();

                    var json = JsonConvert.SerializeObject(nfe);


                    var content = new System.Net.Http.StringContent(json, System.Text.Encoding.UTF8, "application/json");

                    byte[] webRequest = System.Text.Encoding.ASCII.GetBytes(token);

                    using (var client = new HttpClient())
                    {
                        
                            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;  // Suporta todos protocolos TLS
                            client.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                            client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Basic", Convert.ToBase64String(webRequest));

                            // The POST blocks through .Result, and the response is read as text
                            // whatever status the API returns.
                            var result2 = client.PostAsync(url_envio, content);
                            string conteudo = result2.Result.Content.ReadAsStringAsync().Result;

                            MessageBox.Show(chave + "\n" + conteudo);
                    }

                }
                else
                {
                    Nfe nfe = new Nfe();
                    nfe.tipo = cbTipoManifesta.SelectedValue.ToString();
                    // The same fixed reason text goes with every nao_realizada manifest.
                    nfe.justificativa = "Desconhecemos a emissão da nota fiscal eletronica";



                    var json = JsonConvert.SerializeObject(nfe);

                    var content = new System.Net.Http.StringContent(json, System.Text.Encoding.UTF8, "application/json");
                    byte[] webRequest = System.Text.Encoding.ASCII.GetBytes(token);

                    using (var client = new HttpClient())
                    {
                        
                            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;  // Suporta todos protocolos TLS
                            client.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                            client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Basic", Convert.ToBase64String(webRequest));
                            



                            var result2 = client.PostAsync(url_envio, content);
                            string conteudo = result2.Result.Content.ReadAsStringAsync().Result;

                            MessageBox.Show(chave + "\n" + conteudo);
                        
                    }
                }




            }

        }


        /// <summary>
        /// Same loading as PreencherC1Combo, but for a standard ComboBox: the pChave column becomes
        /// the value and pDescricao the text, and errors show only the message. Load uses it for
        /// the manifest types.
        /// </summary>
        public void PreencherCbo(System.Windows.Forms.ComboBox pCombo, string pChave, string pDescricao, string StrSql)
        {


            OracleConnection DBA = Classe.ConexaoBanco();

            OracleCommand cmm = Classe.ConexaoComando(StrSql);
            cmm.Connection = DBA;
            cmm.CommandType = System.Data.CommandType.Text;
            try
            {
                DBA.Open();
                OracleDataAdapter adapter = Classe.DBDataAdapter(cmm);
                DataTable dtGrBairros = new DataTable();
                adapter.Fill(dtGrBairros);

                pCombo.ValueMember = pChave;
                pCombo.DisplayMember = pDescricao;
                pCombo.DataSource = dtGrBairros;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }
            finally
            {
                DBA.Close();
                DBA.Dispose();
                cmm.Dispose();
            }
        }


        /// <summary>
        /// Downloads the PDF of the key in tbChaveManifesta into _pastaNFE and opens it with the
        /// shell. The endpoint, nfes_recebidas or ctes_recebidas, depends on the type in column 9
        /// of the grid's selected row, which must belong to the same key as the text box. Any
        /// failure in resolving, downloading or opening shows a not-found message.
        /// </summary>
        private void btDanfe_Click(object sender, EventArgs e)
        {

            if (tbChaveManifesta.Text.Length == 0)
            {
                MessageBox.Show("Selecione uma nota para emitir o Danfe", "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return;
            }


            string xmlDisponivel;
            // xmlDisponivel here receives the type from column 9, NFE or CTE; only NFE selects the
            // NFe endpoint.
            xmlDisponivel = (string)_gridResumo2.GetData(_gridResumo2.RowSel, 9);

            if (xmlDisponivel == "NFE")
            {

                string cChaveAcesso = tbChaveManifesta.Text;
                url_envio = url_focus + "nfes_recebidas/" + cChaveAcesso + ".pdf";

                string path;
                path = _pastaNFE + cChaveAcesso + ".pdf";

                // An older local copy is removed first, so the file opened is the one just
                // downloaded.
                if (File.Exists(path))
                {
                    File.Delete(path);
                }



                try
                {
                    // GrtUrl follows the redirects with authenticated HEAD requests and returns
                    // the final address, which a new WebClient with no credentials set then
                    // downloads.
                    string tempDownLoad = GrtUrl(url_envio, 3, token);

                    WebClient webClient = new WebClient();
                    webClient.DownloadFile(tempDownLoad, path);
                    // Process.Start on a file path opens it with whatever program this machine
                    // associates with .pdf.
                    System.Diagnostics.Process.Start(path);
                }
                catch
                {
                    MessageBox.Show("Arquivo não encontrado no servidor", "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                }
            }
            else
            {

                string cChaveAcesso = tbChaveManifesta.Text;
                url_envio = url_focus + "ctes_recebidas/" + cChaveAcesso + ".pdf";

                string path;
                // Both types save under the same name, the key plus .pdf, in _pastaNFE.
                path = _pastaNFE + cChaveAcesso + ".pdf";

                if (File.Exists(path))
                {
                    File.Delete(path);
                }



                try
                {
                    string tempDownLoad = GrtUrl(url_envio, 3, token);

                    WebClient webClient = new WebClient();
                    webClient.DownloadFile(tempDownLoad, path);
                    System.Diagnostics.Process.Start(path);
                }
                catch
                {
                    MessageBox.Show("Arquivo não encontrado no servidor", "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                }

            }



        }

        // ---------------- Function GrtUrl() Valida HTTP --------------------------
        #region 9998 Function GrtUrl()

        public static string GrtUrl(string url, int counter, string token)
        {

            // Resolves a redirect chain by hand, using a HEAD request with auto-redirect off, the
            // token as the NetworkCredential user name, and a 10-second timeout. A 3xx answer's
            // Location header becomes the next URL and the method calls itself. It returns when
            // Location equals the current URL or when an answer is not 3xx, so a 302 to X followed
            // by 200 at X returns X. A 4xx or 5xx answer makes GetResponse throw, and the
            // exception reaches the caller.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

            string newUrl = url;
            HttpWebRequest webRequest = (HttpWebRequest)WebRequest.Create(url);

            webRequest.AllowAutoRedirect = false;
            byte[] webRequest2 = System.Text.Encoding.ASCII.GetBytes(token);



            // With PreAuthenticate, the credential is sent up front on later requests once the
            // first challenge has been answered.
            webRequest.Credentials = new NetworkCredential(token, "");
            webRequest.PreAuthenticate = true;


            webRequest.Timeout = 10000;
            webRequest.Method = "HEAD";


            using (HttpWebResponse webResponse = (HttpWebResponse)webRequest.GetResponse())
            {
                // Only status codes 300 through 399 count as a redirect.
                if ((int)webResponse.StatusCode >= 300 && (int)webResponse.StatusCode <= 399)
                {
                    string uriString = webResponse.Headers["Location"];



                    newUrl = uriString;

                    // A Location equal to the current URL ends the chain instead of requesting the
                    // same address again.
                    if (newUrl == url)
                    {
                        webResponse.Close();
                        return newUrl;
                    }

                    webResponse.Close();
                    if (counter > 50)
                        return newUrl;

                    return GrtUrl(newUrl, counter++, token);
                }
            }
            return newUrl;
        }


        /// <summary>
        /// Writes registro plus a newline into path + nomeArquivo, creating the folder first. The
        /// two are joined with no separator, so path must end in a backslash, as _pastaNFE does.
        /// Returns true on success; on an error outside the inner delete it shows the message and
        /// returns false.
        /// </summary>
        private bool GravaArquivo(string path, string nomeArquivo, string registro)
        {
            bool commit = true;

            try
            {
                if (!Directory.Exists(path))
                {
                    Directory.CreateDirectory(path);
                }

                // FileMode.Append creates the file when it is absent and positions the stream at
                // its end.
                FileStream file = new FileStream(path + nomeArquivo, FileMode.Append);
                StreamWriter escreve = new StreamWriter(file);

                try
                {
                    // This delete is attempted while the stream holds the file open; any exception
                    // from it is swallowed and writing goes on through the append-mode stream.
                    File.Delete(path + nomeArquivo);

                }
                catch
                {
                    // Não faz nada
                }

                escreve.Write(registro + "\n");
                escreve.Flush();
                escreve.Close();
                file.Close();
            }
            catch (Exception ex)
            {
                commit = false;

                MessageBox.Show("Erro ao gravar no arquivo: " + nomeArquivo + " Mensagem do erro: " + ex);
            }

            return commit;
        }

        #endregion


        /// <summary>
        /// After confirmation, marks the key in tbChaveManifesta as discarded by setting descartado
        /// to S in every nfe_compras row with that key, for any company or branch. Later
        /// consultations skip inserting that key, their deletes leave its row alone and both
        /// listings hide it; the grid itself changes only at the next consultation.
        /// </summary>
        private void btDescartar_Click(object sender, EventArgs e)
        {

            if (tbChaveManifesta.Text.Length == 0)
            {
                MessageBox.Show("Selecione uma nota para descarte do XML", "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return;
            }

            string chave = tbChaveManifesta.Text;

            DialogResult result = DialogResult.No;
            result = MessageBox.Show("Deseja descartar o XML da chave: " + chave,
                "Descartar XML", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);

            if (result == DialogResult.Yes)
            {

                string sql;

                sql = " update nfe_compras " +
                      " set descartado = 'S' " +
                       " where chave = :chave ";

                OracleConnection DBA = Classe.ConexaoBanco();
                OracleCommand cmm = Classe.ConexaoComando(sql);

                try
                {
                    cmm.Connection = DBA;
                    cmm.CommandType = CommandType.Text;
                    cmm.Parameters.Add("chave", OracleType.VarChar).Value = ValorParametro(chave);

                    DBA.Open();
                    cmm.ExecuteNonQuery();
                    DBA.Close();
                }
                catch (Exception ex)
                {
                    cmm.Dispose();
                    DBA.Dispose();
                    DBA.Close();
                }

                cmm.Dispose();
                DBA.Dispose();
                DBA.Close();

                MessageBox.Show("XML Descartado com sucesso.", "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }

        }


        #endregion


        /// <summary>
        /// Releases the designer's component container, which owns the tooltip, before the base
        /// form disposes its controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.
        // Do not modify it using the code editor.

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormBoleto));
            this.Dica = new System.Windows.Forms.ToolTip(this.components);
            this.GuiaNFe = new C1.Win.C1Command.C1DockingTab();
            this.guiaAssinatura = new C1.Win.C1Command.C1DockingTabPage();
            this.btDescartar = new C1.Win.C1Input.C1Button();
            this.btDanfe = new C1.Win.C1Input.C1Button();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.label2 = new System.Windows.Forms.Label();
            this.btManifesta = new C1.Win.C1Input.C1Button();
            this.cbTipoManifesta = new System.Windows.Forms.ComboBox();
            this.label1 = new System.Windows.Forms.Label();
            this.tbChaveManifesta = new System.Windows.Forms.TextBox();
            this.tbPrograma = new System.Windows.Forms.TextBox();
            this.label7 = new System.Windows.Forms.Label();
            this.groupBox5 = new System.Windows.Forms.GroupBox();
            this.panelResumoNSU = new System.Windows.Forms.Panel();
            this.btConsultaNSU = new C1.Win.C1Input.C1Button();
            this.GuiaNFe.BeginInit();
            this.GuiaNFe.SuspendLayout();
            this.guiaAssinatura.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.groupBox5.SuspendLayout();
            this.SuspendLayout();
            // 
            // Dica
            // 
            this.Dica.AutomaticDelay = 1000;
            this.Dica.ShowAlways = true;
            // 
            // GuiaNFe
            // 
            this.GuiaNFe.Controls.Add(this.guiaAssinatura);
            this.GuiaNFe.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GuiaNFe.Location = new System.Drawing.Point(0, 0);
            this.GuiaNFe.Name = "GuiaNFe";
            this.GuiaNFe.Size = new System.Drawing.Size(1440, 743);
            this.GuiaNFe.TabIndex = 51;
            this.GuiaNFe.TabsSpacing = 5;
            this.GuiaNFe.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007;
            this.GuiaNFe.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue;
            this.GuiaNFe.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue;
            // 
            // guiaAssinatura
            // 
            this.guiaAssinatura.BackColor = System.Drawing.Color.White;
            this.guiaAssinatura.Controls.Add(this.btDescartar);
            this.guiaAssinatura.Controls.Add(this.btDanfe);
            this.guiaAssinatura.Controls.Add(this.groupBox1);
            this.guiaAssinatura.Controls.Add(this.tbPrograma);
            this.guiaAssinatura.Controls.Add(this.label7);
            this.guiaAssinatura.Controls.Add(this.groupBox5);
            this.guiaAssinatura.Controls.Add(this.btConsultaNSU);
            this.guiaAssinatura.Location = new System.Drawing.Point(1, 24);
            this.guiaAssinatura.Name = "guiaAssinatura";
            this.guiaAssinatura.Size = new System.Drawing.Size(1438, 718);
            this.guiaAssinatura.TabBackColor = System.Drawing.Color.White;
            this.guiaAssinatura.TabBackColorSelected = System.Drawing.Color.LightSteelBlue;
            this.guiaAssinatura.TabIndex = 3;
            this.guiaAssinatura.Text = "Utilidades NFe";
            // 
            // btDescartar
            // 
            this.btDescartar.Location = new System.Drawing.Point(941, 3);
            this.btDescartar.Name = "btDescartar";
            this.btDescartar.Size = new System.Drawing.Size(108, 30);
            this.btDescartar.TabIndex = 56;
            this.btDescartar.Text = "Descartar XML";
            this.btDescartar.UseVisualStyleBackColor = true;
            this.btDescartar.Click += new System.EventHandler(this.btDescartar_Click);
            // 
            // btDanfe
            // 
            this.btDanfe.Location = new System.Drawing.Point(941, 39);
            this.btDanfe.Name = "btDanfe";
            this.btDanfe.Size = new System.Drawing.Size(108, 30);
            this.btDanfe.TabIndex = 55;
            this.btDanfe.Text = "Abrir Danfe";
            this.btDanfe.UseVisualStyleBackColor = true;
            this.btDanfe.Click += new System.EventHandler(this.btDanfe_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.btManifesta);
            this.groupBox1.Controls.Add(this.cbTipoManifesta);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.tbChaveManifesta);
            this.groupBox1.Location = new System.Drawing.Point(243, 3);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(692, 60);
            this.groupBox1.TabIndex = 51;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Manifestação do Destinatário - Manual";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(352, 17);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(78, 13);
            this.label2.TabIndex = 54;
            this.label2.Text = "Tipo Operação";
            // 
            // btManifesta
            // 
            this.btManifesta.Location = new System.Drawing.Point(574, 24);
            this.btManifesta.Name = "btManifesta";
            this.btManifesta.Size = new System.Drawing.Size(108, 30);
            this.btManifesta.TabIndex = 52;
            this.btManifesta.Text = "Efetivar Manifesto";
            this.btManifesta.UseVisualStyleBackColor = true;
            this.btManifesta.Click += new System.EventHandler(this.btManifesta_Click);
            // 
            // cbTipoManifesta
            // 
            this.cbTipoManifesta.FormattingEnabled = true;
            this.cbTipoManifesta.Location = new System.Drawing.Point(355, 33);
            this.cbTipoManifesta.Name = "cbTipoManifesta";
            this.cbTipoManifesta.Size = new System.Drawing.Size(213, 21);
            this.cbTipoManifesta.TabIndex = 53;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(6, 18);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(61, 13);
            this.label1.TabIndex = 52;
            this.label1.Text = "Chave NFe";
            // 
            // tbChaveManifesta
            // 
            this.tbChaveManifesta.Location = new System.Drawing.Point(6, 34);
            this.tbChaveManifesta.Name = "tbChaveManifesta";
            this.tbChaveManifesta.Size = new System.Drawing.Size(343, 20);
            this.tbChaveManifesta.TabIndex = 51;
            // 
            // tbPrograma
            // 
            this.tbPrograma.Location = new System.Drawing.Point(127, 37);
            this.tbPrograma.Name = "tbPrograma";
            this.tbPrograma.Size = new System.Drawing.Size(50, 20);
            this.tbPrograma.TabIndex = 50;
            this.tbPrograma.Text = "832";
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(124, 21);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(115, 13);
            this.label7.TabIndex = 42;
            this.label7.Text = "Programa para entrada";
            // 
            // groupBox5
            // 
            this.groupBox5.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox5.Controls.Add(this.panelResumoNSU);
            this.groupBox5.Location = new System.Drawing.Point(11, 69);
            this.groupBox5.Name = "groupBox5";
            this.groupBox5.Size = new System.Drawing.Size(1424, 638);
            this.groupBox5.TabIndex = 40;
            this.groupBox5.TabStop = false;
            this.groupBox5.Text = "Notas Fiscais Pendentes de Entrada no Sistema - Clique na chave desejada para dar " +
                "entrada";
            // 
            // panelResumoNSU
            // 
            this.panelResumoNSU.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelResumoNSU.Location = new System.Drawing.Point(6, 32);
            this.panelResumoNSU.Name = "panelResumoNSU";
            this.panelResumoNSU.Size = new System.Drawing.Size(1410, 600);
            this.panelResumoNSU.TabIndex = 40;
            // 
            // btConsultaNSU
            // 
            this.btConsultaNSU.Location = new System.Drawing.Point(11, 23);
            this.btConsultaNSU.Name = "btConsultaNSU";
            this.btConsultaNSU.Size = new System.Drawing.Size(108, 34);
            this.btConsultaNSU.TabIndex = 38;
            this.btConsultaNSU.Text = "Consulta Notas";
            this.btConsultaNSU.UseVisualStyleBackColor = true;
            this.btConsultaNSU.Click += new System.EventHandler(this.btConsultaNSU_Click2);
            // 
            // FormBoleto
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1440, 743);
            this.Controls.Add(this.GuiaNFe);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "FormBoleto";
            this.WindowState = System.Windows.Forms.FormWindowState.Minimized;
            this.Load += new System.EventHandler(this.FormBoleto_Load);
            this.GuiaNFe.EndInit();
            this.GuiaNFe.ResumeLayout(false);
            this.guiaAssinatura.ResumeLayout(false);
            this.guiaAssinatura.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBox5.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #region 4.0 Declaração de Controles
        private System.ComponentModel.IContainer components;
        internal System.Windows.Forms.ToolTip Dica;
        private C1.Win.C1Command.C1DockingTab GuiaNFe;
        private C1.Win.C1Command.C1DockingTabPage guiaAssinatura;
        

        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.GroupBox groupBox5;
        /// <summary>
        /// Host panel for the grid that montaGradeResumo recreates on each call.
        /// </summary>
        private System.Windows.Forms.Panel panelResumoNSU;
        private C1.Win.C1Input.C1Button btConsultaNSU;
        /// <summary>
        /// Program code for NFe entry, 832 from the designer; CTe entry always uses 900.
        /// </summary>
        private System.Windows.Forms.TextBox tbPrograma;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Label label2;
        private C1.Win.C1Input.C1Button btManifesta;
        /// <summary>
        /// Bound to the four manifest codes in Load; its SelectedValue is the code posted by
        /// btManifesta_Click.
        /// </summary>
        private System.Windows.Forms.ComboBox cbTipoManifesta;
        private System.Windows.Forms.Label label1;
        /// <summary>
        /// Key shared by the manifest, PDF and discard buttons, filled by a grid click or typed by
        /// hand.
        /// </summary>
        private System.Windows.Forms.TextBox tbChaveManifesta;
        private C1.Win.C1Input.C1Button btDanfe;
        private C1.Win.C1Input.C1Button btDescartar;


        #endregion

        /// <summary>
        /// Backing field for Default; it is null until first access and again after the form
        /// closes.
        /// </summary>
        private static FormBoleto defaultInstance;
        
        /// <summary>
        /// Lazily creates one instance and hooks FormClosed, so the first access after a close
        /// builds a fresh form instead of returning the closed one.
        /// </summary>
        public static FormBoleto Default {
			get {
				if (defaultInstance == null) {
					defaultInstance = new FormBoleto();
					defaultInstance.FormClosed += new FormClosedEventHandler(defaultInstance_FormClosed);
				}
				return defaultInstance;
			}
		}

        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
		{
			defaultInstance = null;
		}
	}
}
