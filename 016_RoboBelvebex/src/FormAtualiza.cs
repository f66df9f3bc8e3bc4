/*
 * Runs a timed update client. Load reads the -s, -u and -e command-line arguments, then fills the
 * proxy settings, contract CNPJ, licence key and objects path from the local database. The Tempo
 * timer and the three buttons call CheckUpdate. CheckUpdate asks the update database for the
 * licence's pending files, downloads each one by type (dotnet zip, forms/reports zip or SQL
 * script), then unpacks and moves it or runs it, and reports the outcome through
 * GravarLogBelvebex. The atualizando flag blocks overlapping runs. codigoErroAtualizacao is shared
 * state: the steps set it, and GravarLogBelvebex reads it and then sets it back to 0.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Data;
using System.Data.OracleClient;
using ClasseBelvebex;
using Belvebex;
using QuavoVex;
using System.Net;
using System.Diagnostics;
using System.IO;
using System.Xml;
using Ionic.Zip;

namespace RoboBelvebex
{

    public partial class FormAtualiza : System.Windows.Forms.Form
	{


        #region "--------------DECLARAAES--------------"
        /// <summary>
        /// Registers the first instance built as defaultInstance, so Default hands back the form
        /// the application started with instead of creating a second one.
        /// </summary>
        public FormAtualiza()
        {
            InitializeComponent();
            // Only the first constructed form is stored. Later instances leave the static field
            // unchanged.
            if (defaultInstance == null)
            {
                defaultInstance = this;
            }

        }

        /// <summary>
        /// Shared single instance. The constructor or the Default getter sets it, and
        /// defaultInstance_FormClosed clears it. That handler is attached only to instances that
        /// Default itself creates.
        /// </summary>
        private static FormAtualiza defaultInstance;
        /// <summary>
        /// Providencia um acesso simples para instancia do Form FormAtualiza para sua criação.
        /// </summary>
        public static FormAtualiza Default
        {
            // Lazily creates the form and hooks FormClosed so that a closed form is replaced on
            // the next access. FormAtualiza_FormClosing cancels user closes, so FormClosed fires
            // only for other close reasons such as Application.Exit.
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormAtualiza();
                    defaultInstance.FormClosed += new FormClosedEventHandler(defaultInstance_FormClosed);
                }

                return defaultInstance;
            }
        }

        /// <summary>
        /// Clearing the field makes the next Default access build a fresh form instead of returning
        /// a disposed one.
        /// </summary>
        static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        private const string delExtension = ".delete";

        //File to update's names
        private string appFullName;
        /// <summary>
        /// Load sets appDirectory to StartupPath plus a trailing backslash. Paths built below as
        /// appDirectory + @"\baixados\" therefore contain a doubled separator, and other paths use
        /// appDirectory + "baixados" without one. Both forms point at the same folder.
        /// </summary>
        private string appName;
        /// <summary>
        /// Every downloaded file, the baixados working folders, ip.xml and Belvebex.log are located
        /// relative to this folder. Files ending in .exe, .dll or .xml are also placed directly in
        /// it.
        /// </summary>
        private string appDirectory;

        //update server and user/pass for downloading from server
        private string updateServer;
        /// <summary>
        /// Set as the user name of the NetworkCredential that CheckUpdate assigns to MyWebClient
        /// before any download.
        /// </summary>
        private string updateUserName = "atualiza";
        private string updatePassword = "SENHA_ATUALIZACAO";

        private string LocalArquivos;

        //File updating variables
        private System.Net.WebClient MyWebClient = new System.Net.WebClient();

        /// <summary>
        /// Path of the append-only log file. GravarLogArquivo opens it on every call, so Load sets
        /// it before the first log line is written, and CheckUpdate sets it again at the start of
        /// each run.
        /// </summary>
        private string ArquivoLog = "";  //arquivo de log

        /// <summary>
        /// Filled from Classe.PathBelvebex() in Load. CheckUpdate takes its first character as the
        /// drive letter. MoverArquivos uses it as the destination for files other than .exe, .dll
        /// and .xml. EliminarTemporarios scans it for backup copies.
        /// </summary>
        private string PathBelvebex = "";  //path do belvebex

        /// <summary>
        /// Read once in Load. If it comes back empty, Load logs the problem and stops before
        /// ControlaTempo. It is written into every atualizados row.
        /// </summary>
        private string CNPJContrato = "";

        /// <summary>
        /// Code of the row currently being processed. It is overwritten for each row and read by
        /// the log messages in MoverArquivos and by GravarLogBelvebex.
        /// </summary>
        private string codigo_arquivo = "";

        /// <summary>
        /// Date text of the current row, passed to GravarLogBelvebex together with codigo_arquivo.
        /// </summary>
        private string dataarquivo = "";

        //variavelassistente
        private ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        /// <summary>
        /// Kept only to read its ProductVersion. GravarLogBelvebex replaces this instance each time
        /// it reports.
        /// </summary>
        private Belvebex.Belvebex Belvebex = new Belvebex.Belvebex();

        /// <summary>
        /// Like Belvebex, this instance is used only for ProductVersion and is recreated in
        /// GravarLogBelvebex.
        /// </summary>
        private QuavoVex.FormEnvioNF QuavoVex = new QuavoVex.FormEnvioNF();

        /// <summary>
        /// Outcome code of the current file. It is set to 0 at each row, 1 on success, and 11 or
        /// higher on errors: 11 connect, 13 download, 17–19 folders, 20 script edit, 21 move, 22
        /// process start, 23 unpack or SQL step, 24 SQL not confirmed, 25 delete, 26 move to
        /// Atualizados. The pending query ignores atualizados records with codigo_erro above 10, so
        /// files that failed stay pending and are tried again on the next run.
        /// </summary>
        private int codigoErroAtualizacao = 0;

        //proxy
        private string addressProxy = "";
        /// <summary>
        /// Proxy settings come from LerInformacoesProxy. CheckUpdate configures a proxy only when
        /// userProxy is longer than one character, and it parses portProxy with int.Parse.
        /// </summary>
        private string portProxy = "";
        private string userProxy = "";
        private string senhaProxy = "";

        /// <summary>
        /// Value of the -e argument. Load refuses to continue without it, and LerInformacoesProxy
        /// uses it as the contato key.
        /// </summary>
        private string EmailContatoChat = "";

        /// <summary>
        /// Value of the -s argument, copied into Classe.Sessao in Load before any database read.
        /// </summary>
        private string sessaoAmbiente = "";

        /// <summary>
        /// Value of the -u argument. CheckUpdate does its work only when it equals "25" and
        /// otherwise exits the application. It is also converted to decimal for Classe.DBNomeLogin,
        /// which supplies the user name written to the update tables.
        /// </summary>
        private string usuarioAmbiente = "";

        /// <summary>
        /// Read in Load and read again at the start of each CheckUpdate run. It is bound as :chave
        /// in the pending-files query and stored in every atualizados row.
        /// </summary>
        private string chaveLicenca = "";

        /// <summary>
        /// Reentrancy guard. CheckUpdate calls Application.DoEvents while downloading and while
        /// waiting for the SQL process, so a timer tick or button click can reach CheckUpdate
        /// again. With this flag set, that second call does nothing.
        /// </summary>
        private bool atualizando = false;

        /// <summary>
        /// First character of PathBelvebex, bound as :unidade. In the pending query, when it is
        /// "H", a forms/reports file (tipo 4) recorded by any machine counts as done for the
        /// licence. Otherwise a tipo 4 file counts as done only once this machine has recorded it.
        /// </summary>
        private string unidadeDisco = "";

        /// <summary>
        /// codigo_licenca of the processed rows. It is the key, together with the machine name, of
        /// the clientes_maquina row written by GravarLogBelvebex.
        /// </summary>
        private int codigoLicenca = 0;

        /// <summary>
        /// Versions are read again in GravarLogBelvebex just before they are written to
        /// clientes_maquina.
        /// </summary>
        private string versaoBelvebex = "";

        private string versaoRoboBelvebex = "";

        private string versaoNfe = "";

        /// <summary>
        /// The licence's o_que_atualiza value, read from the first row of each run. The log labels
        /// are 0 all, 1 database, 2 forms/reports, 3 dotnet, 4 database and dotnet, 9 nothing. It
        /// decides which tipo_atualizacao values the loop processes. For example, with 2 only tipo
        /// 4 rows are downloaded, and 9 matches no branch.
        /// </summary>
        private int _o_que_atualiza = 0;

        /// <summary>
        /// Set to "S" only by button1_Click and to "N" by the other buttons. With "S", CheckUpdate
        /// swaps in a query for database scripts limited by dtInicial.
        /// </summary>
        private string atualiza_sql = "N"; //// variavel so usada no teste

        /// <summary>
        /// Set to "S" only by button2_Click. The objects query is assigned after the SQL one, so it
        /// would win if both flags were "S".
        /// </summary>
        private string atualiza_objetos = "N";// variavel so usada no teste

        #endregion

        /// <summary>
        /// Runs one full update pass in this order: guard checks, reload licence and server,
        /// prepare folders and log, configure WebClient and proxy, query pending files, then for
        /// each row download, install and report. It ends by clearing atualizando and re-enabling
        /// the timer. Any early return on proxy or connection failure also clears atualizando, so
        /// the next tick can retry.
        /// </summary>
        public void CheckUpdate()
		{
            // For any other user value the form is disposed and the application exits. Because
            // Tempo is enabled in the designer, the first tick ends the program when -u is not
            // "25".
            if (usuarioAmbiente == "25")
            {
                if (atualizando == false)
                {
                    // Makes the o_que_atualiza value be read and logged only for the first row of
                    // the run. Later rows reuse _o_que_atualiza.
                    bool oqeuatualiza = false;

                    atualizando = true;

                    chaveLicenca = RetornaChaveLicenca();

                    ArquivoLog = appDirectory + "Belvebex.log";

                    GravarLogArquivo("********** Iniciando atualizaçao em " + DateTime.Now.ToLongDateString() + " às " + DateTime.Now.ToShortTimeString());
                    GravarLogArquivo("Chave da licença: " + chaveLicenca);

                    // The server address comes from ip.xml. The same value is used for the
                    // download URL, the proxy test and Classe.ConexaoAtualiza.
                    updateServer = EnderecoFTP();

                    //Faz o link para para o update da empresa
                    LocalArquivos = "http://" + updateServer + "/robozenthi/";

                    // Must run before EliminarTemporarios and the downloads, because both use the
                    // baixados folders inside appDirectory.
                    CriarPastas();

                    this.Update();

                    //zera arquivo de log se passar de 3 mb
                    if (TamanhoDoArquivo(ArquivoLog) > 3000000)
                    {
                        GravarLogArquivo("Zerado arquivo de log, tamanho anterior: " + TamanhoDoArquivo(ArquivoLog));
                        File.Delete(ArquivoLog);
                    }

                    // Counts download attempts. It is incremented before each DownloadFile call,
                    // so failed downloads are counted as well, and it is shown in TotalArquivos
                    // after each row.
                    decimal TotalBaixado = 0;
                    appName = System.Windows.Forms.Application.ProductName.ToString();

                    //exclui os arquivos
                    EliminarTemporarios();

                    GravarLogArquivo("Sessão ambiente atualizada: " + sessaoAmbiente);
                    GravarLogArquivo("Usuário ambiente atualizado: " + Classe.DBNomeLogin(Convert.ToDecimal(usuarioAmbiente)));
                    GravarLogArquivo("Path dos objetos: " + PathBelvebex);

                    // The drive letter is taken before the try block below. For example, a
                    // PathBelvebex value starting with "H:" gives "H".
                    unidadeDisco = PathBelvebex.Substring(0, 1);

                    // Asks the server not to answer from a cache, so a file replaced on the server
                    // is downloaded fresh.
                    MyWebClient.Headers.Add("Cache-Control", "no-cache");

                    try
                    {
                        //server credentials
                        NetworkCredential NetCred = new NetworkCredential();
                        NetCred.UserName = updateUserName;
                        NetCred.Password = updatePassword;
                        MyWebClient.Credentials = NetCred;

                        // Proxy setup happens only when a proxy user longer than one character was
                        // loaded. If the proxy test fails, the run stops here with atualizando
                        // cleared and no report to the server.
                        if (userProxy.Length > 1)
                        {
                            try
                            {
                                System.Net.WebProxy webProxy = new System.Net.WebProxy(addressProxy, int.Parse(portProxy));
                                // Requests to local addresses skip the proxy.
                                webProxy.BypassProxyOnLocal = true;
                                System.Net.NetworkCredential nc1 = new System.Net.NetworkCredential(userProxy, senhaProxy);
                                webProxy.Credentials = nc1;
                                MyWebClient.Proxy = webProxy;

                                // The response body is discarded. The request only checks that the
                                // proxy accepts the credentials before the real downloads.
                                MyWebClient.DownloadString("http://" + updateServer);

                                GravarLogArquivo("Sucesso: Sua conexão proxy autenticou com sucesso.  Usuario proxy: " + userProxy + " Ip proxy: " + addressProxy + " Porta proxy: " + portProxy);
                            }
                            catch (Exception er)
                            {
                                GravarLogArquivo("Erro: Sua conexão proxy falhou. http://" + updateServer + " Usuario proxy: " + userProxy + " Senha proxy: ***** Ip proxy: " + addressProxy + " Porta proxy: " + portProxy + " " + er);
                                atualizando = false;
                                return;
                            }
                        }

                        string SQLUpdate = ""; //// SQL DE ATUALIZAO
                        // Default query: files in atualizacao.robozenthi dated inside the
                        // licence's atualizacao_apartir_de to atualizacao_ate_dia window, grouped
                        // by arquivo with max(data) and max(codigo). It excludes codes already in
                        // atualizados with codigo_erro up to 10. Such a record counts for tipo 1
                        // from any machine, for tipo 4 from any machine when :unidade is "H", and
                        // otherwise only when recorded by this machine. ORDER BY 1 sorts by date,
                        // so older files run first.
                        SQLUpdate = @"select max(a.data) data, max(a.codigo) codigo_arquivo, a.arquivo, a.tipo_atualizacao, b.codigo codigo_licenca,
                        b.o_que_atualiza
                        from atualizacao.robozenthi a, basesolrotec.sist_licenca_clientes b
                        where b.chave  = :chave
                        and trunc(a.data) >= trunc(b.atualizacao_apartir_de) 
                        and trunc(a.data) <= trunc(b.atualizacao_ate_dia) 
                        and not exists (select c.codigo_arquivo from atualizacao.atualizados c 
                           where c.codigo_arquivo = a.codigo 
                           and c.chave = b.chave 
                           AND ((a.tipo_atualizacao = 1) or (a.tipo_atualizacao = 4 and 'H' = :unidade) or (upper(c.maquina) = :maquina)) 
                           and c.codigo_erro <= 10)
                        group by a.arquivo, a.tipo_atualizacao, b.codigo, b.o_que_atualiza
                        ORDER BY 1 ";
                        //atualiza sql
                        if (atualiza_sql == "S")
                        {
                            // Reprocessing query for database scripts only (tipo 1), dated on or
                            // after :data_inicial within the licence window. It does not consult
                            // atualizados, so scripts that were already applied are returned and
                            // run again.
                            SQLUpdate = @"select max(a.data) data, max(a.codigo) codigo_arquivo, a.arquivo, a.tipo_atualizacao, b.codigo codigo_licenca,
                            b.o_que_atualiza
                            from atualizacao.robozenthi a, basesolrotec.sist_licenca_clientes b
                            where b.chave  = :chave
                            and trunc(a.data) >= trunc(b.atualizacao_apartir_de) 
                            and trunc(a.data) <= trunc(b.atualizacao_ate_dia) 
                            and (a.tipo_atualizacao = 1) 
                            and trunc(a.data) >= :data_inicial
                            group by a.arquivo, a.tipo_atualizacao, b.codigo, b.o_que_atualiza
                            ORDER BY 1 ";
                        }

                        //atualiza objetos
                        if (atualiza_objetos == "S")
                        {
                            // Reprocessing query for every type except database scripts, with the
                            // same date limits. Like the SQL variant, it ignores previous
                            // atualizados records.
                            SQLUpdate = @"select max(a.data) data, max(a.codigo) codigo_arquivo, a.arquivo, a.tipo_atualizacao, b.codigo codigo_licenca,
                            b.o_que_atualiza
                            from atualizacao.robozenthi a, basesolrotec.sist_licenca_clientes b
                            where b.chave  = :chave
                            and trunc(a.data) >= trunc(b.atualizacao_apartir_de) 
                            and trunc(a.data) <= trunc(b.atualizacao_ate_dia) 
                            and (a.tipo_atualizacao <> 1) 
                            and trunc(a.data) >= :data_inicial
                            group by a.arquivo, a.tipo_atualizacao, b.codigo, b.o_que_atualiza
                            ORDER BY 1 ";
                        }

                        DataSet DataArquivos = new DataSet();
                        // Connection to the update database on updateServer. The same server
                        // address is used for every report written by GravarLogBelvebex.
                        OracleConnection CarregarArquivo = Classe.ConexaoAtualiza(updateServer);
                        try
                        {
                            GravarLogArquivo("Conectando ao banco de dados de atualização no endereço: " + updateServer);
                            CarregarArquivo.Open();
                            OracleCommand CmdArquivo = new OracleCommand(SQLUpdate, CarregarArquivo);
                            // Parameters are bound by name, and each query text has its own set.
                            // The default query needs chave, unidade and maquina, while both
                            // reprocessing queries need chave and data_inicial. The branch below
                            // must match whichever text was chosen above.
                            CmdArquivo.Parameters.AddWithValue("chave", chaveLicenca);
                            if (atualiza_sql == "S" || atualiza_objetos == "S")
                            {
                                // The picker's short-format text is passed as a string and
                                // compared with trunc(a.data), so the database converts it to a
                                // date.
                                CmdArquivo.Parameters.AddWithValue("data_inicial", dtInicial.Text);
                            }
                            else
                            {
                                CmdArquivo.Parameters.AddWithValue("unidade", unidadeDisco);
                                CmdArquivo.Parameters.AddWithValue("maquina", Environment.MachineName.ToUpper());
                            }
                            OracleDataAdapter DaArquivo = new OracleDataAdapter(CmdArquivo);
                            // The result table is named OBJETOS but read below as Tables[0], the
                            // only table in this DataSet.
                            DaArquivo.Fill(DataArquivos, "OBJETOS");
                            CarregarArquivo.Close();
                            CarregarArquivo.Dispose();
                            GravarLogArquivo("Conexão ao banco de dados com sucesso");
                        }
                        catch (Exception er)
                        {
                            // Connection or query failure sets code 11 and ends the run. No file
                            // is reported to the server in this case.
                            CarregarArquivo.Close();
                            CarregarArquivo.Dispose();
                            GravarLogArquivo("ERRO: Não foi possível conectar ao banco de dados da Belvebex Tecnologia. Mensagem: " + er);
                            codigoErroAtualizacao = 11;
                            atualizando = false;
                            return;
                        }

                        GravarLogArquivo("CNPJ do cadastro: " + CNPJContrato);
                        try
                        {

                            // Maximum is row count plus 2 and Value starts at 1. Each row steps
                            // once and one more step follows the loop. For 3 rows: Maximum 5,
                            // Value 4 after the loop, 5 after the final step, then reset to 0.
                            BarraProgresso.Minimum = 0;
                            BarraProgresso.Maximum = DataArquivos.Tables[0].Rows.Count + 2;
                            BarraProgresso.Value = 1;
                            BarraProgresso.Step = 1;
                            this.Update();

                            for (int i = 0; i <= DataArquivos.Tables[0].Rows.Count - 1; i++)
                            {

                                // Each row starts from 0, so a code left by the previous row or by
                                // CriarPastas does not carry over.
                                codigoErroAtualizacao = 0;

                                if (oqeuatualiza == false)
                                {
                                    string OqueAtualiza = "";

                                    // Any row value that does not parse as an integer throws here,
                                    // and the catch around the loop ends the whole run.
                                    _o_que_atualiza = Convert.ToInt32(DataArquivos.Tables[0].Rows[i]["o_que_atualiza"].ToString().Trim());
                                    // The branches only choose the log label. Values other than
                                    // 0–4 and 9 are logged with an empty label.
                                    if (DataArquivos.Tables[0].Rows[i]["o_que_atualiza"].ToString().Trim() == "0")
                                    {
                                        OqueAtualiza = "Tudo";
                                    }
                                    else if (DataArquivos.Tables[0].Rows[i]["o_que_atualiza"].ToString().Trim() == "1")
                                    {
                                        OqueAtualiza = "Banco de dados";
                                    }
                                    else if (DataArquivos.Tables[0].Rows[i]["o_que_atualiza"].ToString().Trim() == "2")
                                    {
                                        OqueAtualiza = "Forms/Reports";
                                    }
                                    else if (DataArquivos.Tables[0].Rows[i]["o_que_atualiza"].ToString().Trim() == "3")
                                    {
                                        OqueAtualiza = "Dotnet";
                                    }
                                    else if (DataArquivos.Tables[0].Rows[i]["o_que_atualiza"].ToString().Trim() == "4")
                                    {
                                        OqueAtualiza = "Banco de dados e dotnet";
                                    }
                                    else if (DataArquivos.Tables[0].Rows[i]["o_que_atualiza"].ToString().Trim() == "9")
                                    {
                                        OqueAtualiza = "Nada";
                                    }
                                    GravarLogArquivo("O que atualiza: " + DataArquivos.Tables[0].Rows[i]["o_que_atualiza"].ToString().Trim() + "-" + OqueAtualiza);

                                    oqeuatualiza = true;
                                }


                                string sSourceNameArquivoServer;
                                string NomeArquivoServer;

                                //pega arquivos para atualizar
                                sSourceNameArquivoServer = DataArquivos.Tables[0].Rows[i]["arquivo"].ToString().Trim();
                                codigo_arquivo = DataArquivos.Tables[0].Rows[i]["codigo_arquivo"].ToString().Trim();
                                dataarquivo = DataArquivos.Tables[0].Rows[i]["data"].ToString().Trim();

                                // The licence code is taken from each row, so clientes_maquina is
                                // written with the value of the row just processed.
                                codigoLicenca = Convert.ToInt32(DataArquivos.Tables[0].Rows[i]["codigo_licenca"].ToString().Trim());

                                // Worked example: arquivo "forms/abc" gives the URL LocalArquivos
                                // + "forms/abc" and the local name "abc", taken after the last
                                // '/'. A value without '/' keeps its whole text, because
                                // LastIndexOf returns -1 and the substring starts at 0.
                                sSourceNameArquivoServer = LocalArquivos + sSourceNameArquivoServer;
                                NomeArquivoServer = DataArquivos.Tables[0].Rows[i]["arquivo"].ToString().Substring(DataArquivos.Tables[0].Rows[i]["arquivo"].ToString().LastIndexOf("/") + 1);
                                // The server date is logged and later written into the SQL
                                // script's closing procedure call.
                                DateTime dataAtualizadoFTP = Convert.ToDateTime(DataArquivos.Tables[0].Rows[i]["data"]);

                                GravarLogArquivo(NomeArquivoServer + " sendo avaliado. Data do ftp " + dataAtualizadoFTP);

                                // Lets the window repaint between rows. This is also where a timer
                                // tick or click can arrive, which atualizando turns away.
                                Application.DoEvents();


                                //dotnet
                                if (Convert.ToInt16(DataArquivos.Tables[0].Rows[i]["tipo_atualizacao"]) == 3)
                                {
                                    // Dotnet files (tipo 3) are processed when o_que_atualiza is
                                    // 0, 3 or 4. The server copy is the arquivo path plus ".zip",
                                    // saved as baixados\<name>.zip.
                                    if (_o_que_atualiza == 0 ||
                                         _o_que_atualiza == 3 ||
                                         _o_que_atualiza == 4)
                                    {

                                        GravarLogArquivo(NomeArquivoServer + " do tipo dotnet sendo preparado para baixar");

                                        NomeArquivo.Text = "Baixando: " + NomeArquivoServer;
                                        this.Update();
                                        try
                                        {
                                            // Counted before the download, so the total includes
                                            // failures.
                                            TotalBaixado = TotalBaixado + 1;
                                            MyWebClient.DownloadFile(sSourceNameArquivoServer.Trim() + ".zip", appDirectory + @"\baixados\" + NomeArquivoServer + ".zip");
                                            GravarLogArquivo(NomeArquivoServer + ", codigo do arquivo: " + codigo_arquivo + " baixado na pasta " + appDirectory + @"\baixados\");
                                            try
                                            {
                                                // MoverArquivos unpacks the zip and places its file.
                                                // It sets its own outcome code internally.
                                                MoverArquivos(NomeArquivoServer);
                                                codigoErroAtualizacao = 1;
                                                // GravarLogBelvebex records the result and resets
                                                // codigoErroAtualizacao to 0, so the check after the
                                                // type branches does not report this row a second
                                                // time.
                                                GravarLogBelvebex(NomeArquivoServer, codigo_arquivo, appDirectory + @"\baixados\", dataarquivo);
                                            }
                                            catch (Exception er)
                                            {
                                                // Reached only if MoverArquivos itself throws,
                                                // because most of its failures are caught inside it.
                                                // The row is then reported by the check after the
                                                // type branches, because GravarLogBelvebex was not
                                                // called.
                                                codigoErroAtualizacao = 21;
                                                GravarLogArquivo("ERRO: Arquivo " + NomeArquivoServer + ".zip não foi possível mover para a pasta " + appDirectory + ". Mensagem: " + er);
                                            }
                                        }
                                        catch (Exception er)
                                        {
                                            // Download failure. There is no report here; the code
                                            // 13 is reported by the check after the type branches.
                                            codigoErroAtualizacao = 13;
                                            GravarLogArquivo("ERRO: Arquivo " + NomeArquivoServer + ".zip não foi possível fazer download para a pasta " + appDirectory + @"\baixados\. Mensagem: " + er);
                                        }
                                    }
                                }

                                //forms e reports
                                if (Convert.ToInt16(DataArquivos.Tables[0].Rows[i]["tipo_atualizacao"]) == 4)
                                {
                                    // Forms/reports files (tipo 4) are processed only when
                                    // o_que_atualiza is 0 or 2, and follow the same zip download,
                                    // unpack and report path as dotnet files.
                                    if (_o_que_atualiza == 0 ||
                                         _o_que_atualiza == 2)
                                    {

                                        string sSourceNameArquivo = sSourceNameArquivoServer.Trim() + ".zip";
                                        GravarLogArquivo(NomeArquivoServer + " do tipo Forms/Reports sendo preparado para baixar");

                                        NomeArquivo.Text = "Baixando: " + NomeArquivoServer;
                                        this.Update();
                                        try
                                        {
                                            TotalBaixado = TotalBaixado + 1;
                                            MyWebClient.DownloadFile(sSourceNameArquivo, appDirectory + @"\baixados\" + NomeArquivoServer + ".zip");
                                            GravarLogArquivo(NomeArquivoServer + ".zip, codigo do arquivo: " + codigo_arquivo + " baixado na pasta " + appDirectory + @"\baixados\" + NomeArquivoServer + ".zip");
                                            try
                                            {
                                                MoverArquivos(NomeArquivoServer);
                                                codigoErroAtualizacao = 1;
                                                GravarLogBelvebex(NomeArquivoServer, codigo_arquivo, appDirectory + @"\baixados\", dataarquivo);
                                            }
                                            catch (Exception er)
                                            {
                                                codigoErroAtualizacao = 21;
                                                GravarLogArquivo("ERRO: Arquivo " + NomeArquivoServer + ".zip não foi possível mover para a pasta " + PathBelvebex + ". Mensagem: " + er);
                                            }
                                        }
                                        catch (Exception er)
                                        {
                                            codigoErroAtualizacao = 13;
                                            GravarLogArquivo("ERRO: Arquivo " + NomeArquivoServer + ".zip não foi possível fazer o download para a pasta " + appDirectory + @"\baixados\. Mensagem: " + er);
                                        }
                                    }
                                }


                                //BANCO DE DADOS
                                if (Convert.ToInt16(DataArquivos.Tables[0].Rows[i]["tipo_atualizacao"]) == 1)
                                {
                                    // Database scripts (tipo 1) are processed when o_que_atualiza
                                    // is 0, 1 or 4. They are downloaded as plain files without
                                    // ".zip" into baixados\SQL.
                                    if (_o_que_atualiza == 0 ||
                                         _o_que_atualiza == 1 ||
                                         _o_que_atualiza == 4)
                                    {

                                        GravarLogArquivo(NomeArquivoServer + " do tipo banco de dados sendo preparado para baixar");

                                        NomeArquivo.Text = "Baixando: " + NomeArquivoServer;
                                        this.Update();
                                        try
                                        {
                                            TotalBaixado = TotalBaixado + 1;
                                            MyWebClient.DownloadFile(sSourceNameArquivoServer, appDirectory + @"\baixados\SQL\" + NomeArquivoServer);
                                            GravarLogArquivo(NomeArquivoServer + " baixado na pasta " + appDirectory + @"\baixados\SQL\");

                                            // testa
                                            try
                                            {
                                                // Appends a "/" terminator, a commit, a call to
                                                // P_SIST_GRAVA_ATUALIZACAO with the lowercased file
                                                // name, server date, IP and machine, and finally
                                                // exit. The exit line lets the started process end,
                                                // so the wait loop below can finish.
                                                if (File.Exists(appDirectory + @"\baixados\SQL\" + NomeArquivoServer))
                                                {
                                                    System.IO.StreamWriter FEditaSQL = new System.IO.StreamWriter(appDirectory + @"\baixados\SQL\" + NomeArquivoServer, true);
                                                    FEditaSQL.WriteLine("\n/\ncommit;\n");

                                                    // TextoSql doubles single quotes in the name and
                                                    // machine. The date is inserted as DateTime text in
                                                    // the current culture's format.
                                                    string sqlgrava = "Execute P_SIST_GRAVA_ATUALIZACAO('" + TextoSql(NomeArquivoServer.ToLower()) + "', '" + dataAtualizadoFTP + "', '" + Classe.EnderecoIP().ToString() + "', '" + TextoSql(Environment.MachineName) + "');";
                                                    FEditaSQL.WriteLine("\n" + sqlgrava + "\n");
                                                    FEditaSQL.WriteLine("\nexit;\n");
                                                    FEditaSQL.Close();
                                                    GravarLogArquivo(NomeArquivoServer + " acrescentado procedimentos para atualizar no banco de dados ");
                                                }
                                            }
                                            catch (Exception er)
                                            {
                                                // Editing failure is recorded as 20, but the script
                                                // is still run below without the appended lines.
                                                codigoErroAtualizacao = 20;
                                                GravarLogArquivo("ERRO: Arquivo " + NomeArquivoServer + " não foi possível ser editado para procedimentos de atualização. Mensagem: " + er);
                                            }

                                            // Clears ORACLE_HOME for this process. The process
                                            // started below inherits this process's environment
                                            // variables.
                                            Environment.SetEnvironmentVariable("ORACLE_HOME", "");

                                            GravarLogArquivo("Processando arquivos SQL. Arquivo: " + NomeArquivoServer);

                                            try
                                            {
                                                NomeArquivo.Text = "Atualizando SQL: " + NomeArquivoServer;

                                                // The log line masks the password with *****, while
                                                // the real command below passes it in the argument
                                                // string.
                                                GravarLogArquivo("Chamando SQLPLUS: c:\\Belvebex\\oracle\\bin\\sqlplus.exe " + Classe.DBUsuario + @"/*****@" + Classe.DBBanco + " @" + appDirectory + "baixados\\SQL\\" + NomeArquivoServer);
                                                //Isso executará o arquivo sql
                                                try
                                                {
                                                    // Runs the script with "-silent
                                                    // user/password@database @script". Waiting 200 ms at
                                                    // a time and calling DoEvents keeps the window
                                                    // responsive until the process exits.
                                                    using (System.Diagnostics.Process processoSql = System.Diagnostics.Process.Start("c:\\Belvebex\\oracle\\bin\\plus80w.exe", "-silent " + Classe.DBUsuario + @"/" + Classe.DBSenha + "@" + Classe.DBBanco + " @" + appDirectory + "baixados\\SQL\\" + NomeArquivoServer))
                                                    {
                                                        while (!processoSql.WaitForExit(200))
                                                        {
                                                            Application.DoEvents();
                                                        }
                                                    }
                                                }
                                                catch
                                                {
                                                    // Any failure to start the process is recorded as
                                                    // 22. The flow continues to the verification step,
                                                    // which then decides the final code.
                                                    codigoErroAtualizacao = 22;
                                                    GravarLogArquivo("ERRO: Programa c:\\Belvebex\\oracle\\bin\\plus80w.exe não existe. Arquivo " + NomeArquivoServer + " nao atualizado");
                                                }
                                                //Testa antes de mover
                                                this.Refresh();
                                                bool TesteSQL = false;
                                                // Checks whether sist_log_atualizacao holds a row
                                                // for the lowercased file name. Only a true result
                                                // moves the script to Atualizados, and false sets
                                                // code 24.
                                                TesteSQL = VerificaAtualizacaoSQL(NomeArquivoServer.ToLower());
                                                GravarLogArquivo("Retorno do Teste se já foi executado o arquivo: " + NomeArquivoServer.ToLower() + ". Retorno: " + TesteSQL);
                                                if (TesteSQL == true)
                                                {

                                                    //testa e apaga antes de mover
                                                    if (File.Exists(appDirectory + @"baixados\SQL\Atualizados\" + NomeArquivoServer))
                                                    {
                                                        try
                                                        {
                                                            File.Delete(appDirectory + @"baixados\SQL\Atualizados\" + NomeArquivoServer);
                                                            GravarLogArquivo("Arquivo " + appDirectory + @"baixados\SQL\Atualizados\" + NomeArquivoServer + " para ser substituido por um novo, foi excluido com SUCESSO");
                                                        }
                                                        catch (Exception er)
                                                        {
                                                            codigoErroAtualizacao = 25;
                                                            GravarLogArquivo("ERRO: Arquivo " + NomeArquivoServer + " não foi possível ser excluido para substituir por um novo. " + er);
                                                        }
                                                    }
                                                    try
                                                    {
                                                        // Moving the script out of baixados\SQL marks it as
                                                        // applied locally, and success sets code 1.
                                                        File.Move(appDirectory + @"baixados\SQL\" + NomeArquivoServer, appDirectory + @"baixados\SQL\Atualizados\" + NomeArquivoServer);
                                                        codigoErroAtualizacao = 1;
                                                        GravarLogArquivo("Sucesso. Arquivo " + appDirectory + @"baixados\SQL\Atualizados\" + NomeArquivoServer + " foi atualizado e movido.");
                                                    }
                                                    catch (Exception er)
                                                    {
                                                        codigoErroAtualizacao = 26;
                                                        GravarLogArquivo("ERRO: Arquivo " + NomeArquivoServer + " não foi possível ser movido para a pasta sql\\atualizados. " + er);
                                                    }

                                                }
                                                else
                                                {
                                                    codigoErroAtualizacao = 24;
                                                }
                                                // The SQL row is always reported once verification
                                                // finishes, whatever the code. GravarLogBelvebex
                                                // then resets the code to 0, so the check after the
                                                // type branches does not report it again.
                                                GravarLogBelvebex(NomeArquivoServer, codigo_arquivo, appDirectory + @"baixados\SQL\", dataarquivo);
                                            }
                                            catch (Exception er)
                                            {
                                                // Any unexpected failure in the SQL step is recorded
                                                // as 23 and reported here.
                                                codigoErroAtualizacao = 23;
                                                GravarLogArquivo("ERRO: Arquivo " + NomeArquivoServer + " não foi possível ser atualizado " + er);
                                                GravarLogBelvebex(NomeArquivoServer, codigo_arquivo, appDirectory + @"baixados\SQL\", dataarquivo);
                                            }
                                        }
                                        catch (Exception er)
                                        {
                                            // Download failure, left to the check after the type
                                            // branches to report.
                                            codigoErroAtualizacao = 13;
                                            GravarLogArquivo("ERRO: Arquivo " + NomeArquivoServer + " não foi possível ser baixado. Mensagem: " + er);
                                        }
                                    }
                                }


                                // Reports rows that ended with an error but were not reported
                                // inside their branch. For example, a download failure leaves 13,
                                // which is reported here, while reported rows already hold 0 and
                                // are skipped.
                                if (codigoErroAtualizacao >= 10)
                                {
                                    GravarLogBelvebex(NomeArquivoServer, codigo_arquivo, appDirectory + @"\baixados\SQL\", dataarquivo);
                                }

                                TotalArquivos.Text = TotalBaixado.ToString();
                                BarraProgresso.PerformStep();
                                this.Update();

                            }
                        }
                        catch (Exception er)
                        {
                            // Any exception while reading rows ends the run: it is logged, shown
                            // in a message box, and the remaining rows are skipped.
                            GravarLogArquivo("ERRO: Não foi possível ler tabela de dados de arquivo. Mensagem: " + er);
                            MessageBox.Show(er.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                            atualizando = false;
                            return;

                        }
                        // Completes the progress bar, then clears the label and the bar for the
                        // next run.
                        BarraProgresso.PerformStep();
                        NomeArquivo.Text = "";
                        BarraProgresso.Value = 0;
                        Application.DoEvents();
                    }
                    catch (System.Exception Er)
                    {
                        // Catches failures in the proxy and WebClient setup and in the steps above
                        // that are not caught by their own handlers. The run then ends normally
                        // below.
                        GravarLogArquivo("ERRO: Houve um problema na atualização do sistema. Mensagem: " + Er);
                    }
                    GravarLogArquivo("=======================================================================================================");
                    // Clears the guard and restarts the 30-minute cycle.
                    atualizando = false;
                    Tempo.Enabled = true;
                    ControlaTempo();
                }
            }
            else
            {
                // Reached when -u is not "25". The form is disposed and the application exits
                // instead of running the update.
                base.Dispose();
                Application.Exit();
            }
        }
        private void FormAtualiza_Load(object sender, System.EventArgs e)
		{
            // Appends the running product version to the window title.
            this.Text = this.Text + " Versão " + System.Windows.Forms.Application.ProductVersion.Trim().ToString();

            Classe.VariaveisAmbiente();

            string[] oParametros = new string[] { };
            // The first element is the executable path. Prefixes "-s", "-u" and "-e" are matched
            // case-insensitively and the rest of the argument becomes the value, for example
            // "-u25" gives "25". An argument shorter than two characters throws in Substring, and
            // the empty catch then skips the remaining arguments.
            oParametros = Environment.GetCommandLineArgs();
            try
            {
                for (int i = 0; i < oParametros.Length; i++)
                {
                    if (oParametros[i].Substring(0, 2).ToLower() == "-s")
                    {
                        sessaoAmbiente = oParametros[i].Substring(2, oParametros[i].Length - 2);
                    }
                    if (oParametros[i].Substring(0, 2).ToLower() == "-u")
                    {
                        usuarioAmbiente = oParametros[i].Substring(2, oParametros[i].Length - 2);
                    }
                    if (oParametros[i].Substring(0, 2).ToLower() == "-e")
                    {
                        EmailContatoChat = oParametros[i].Substring(2, oParametros[i].Length - 2);
                    }
                }
            }
            catch
            {
            }

            // Each missing parameter shows its own message and calls Application.Exit, so several
            // messages can appear one after another.
            if (sessaoAmbiente.Length < 1)
            {

                MessageBox.Show("Favor informar a sessão com o parâmetro -s");
                base.Dispose();
                Application.Exit();
            }

            if (usuarioAmbiente.ToString().Length < 1)
            {
                MessageBox.Show("Favor informar o usuário com o parâmetro -u");
                base.Dispose();
                Application.Exit();
            }
            if (EmailContatoChat.ToString().Length < 1)
            {
                MessageBox.Show("Favor informar o e-mail de contato com o parâmetro -e");
                base.Dispose();
                Application.Exit();
            }
            versaoRoboBelvebex = System.Windows.Forms.Application.ProductVersion.Trim().ToString();
            versaoBelvebex = Belvebex.ProductVersion.Trim().ToString();
            versaoNfe = QuavoVex.ProductVersion.Trim().ToString();
            //busca path do executavel
            appFullName = System.Windows.Forms.Application.ExecutablePath.ToString();
            // StartupPath has no trailing separator, so one is added here. Paths elsewhere are
            // built by plain concatenation with this folder.
            appDirectory = System.Windows.Forms.Application.StartupPath.ToString() + "\\";
            ArquivoLog = appDirectory + "Belvebex.log";

            NomeArquivo.Text = "";
            this.Update();
            // The session is assigned to Classe before the database reads below.
            Classe.Sessao = sessaoAmbiente;
            // Must follow argument parsing, because the proxy lookup is keyed on EmailContatoChat.
            LerInformacoesProxy();

            // An empty CNPJ or licence key ends Load before PathBelvebex is read. The Tempo timer
            // is already enabled by the designer, so ticks still call CheckUpdate.
            CNPJContrato = RetornaCNPJContrato();
            if (CNPJContrato == "")
            {
                GravarLogArquivo("Erro: Não foi possível ler número do contrato");
                return;
            }

            chaveLicenca = RetornaChaveLicenca();
            if (chaveLicenca == "")
            {
                GravarLogArquivo("Erro: Não foi possível ler a chave da licença");
                return;
            }

            PathBelvebex = Classe.PathBelvebex();

            // Sets the timer interval to 30 minutes. The first automatic run happens one interval
            // after Load.
            ControlaTempo();
        }

        //dados endereco ftp
        private string EnderecoFTP()
        {
            // Reads ip.xml from appDirectory into a DataSet and returns the server address from
            // table Endereco. Any error shows a message box and returns whatever was found so far,
            // which is "" if nothing was read.
            string SerialDiscoC;
            DataSet Dados = new DataSet();

            string localArquivoXml = appDirectory + "ip.xml";
            SerialDiscoC = "";
            try
            {
                XmlReaderSettings configuracaoXml = new XmlReaderSettings();
                // Prohibiting DTDs makes the reader throw on a DOCTYPE. With no resolver, no
                // external resources are fetched while reading.
                configuracaoXml.DtdProcessing = DtdProcessing.Prohibit;
                configuracaoXml.XmlResolver = null;
                using (XmlReader leitorXml = XmlReader.Create(localArquivoXml, configuracaoXml))
                {
                    Dados.ReadXml(leitorXml);
                }

                // The loop keeps the last non-empty first column. For example, rows "a" and ""
                // return "a". The row count is taken from Tables[0] while the values are read from
                // the table named Endereco.
                for (int i = 0; i <= Dados.Tables[0].Rows.Count - 1; i++)
                {
                    if (Dados.Tables["Endereco"].Rows[i][0].ToString().Length > 0)
                    {
                        SerialDiscoC = Convert.ToString(Dados.Tables["Endereco"].Rows[i][0]);
                    }
                }
            }
            catch (Exception er)
            {
                MessageBox.Show(er.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }

            return SerialDiscoC;
        }
        private void BtAtualizar_Click(System.Object sender, System.EventArgs e)
        {
            // Normal mode clears both reprocessing flags, so CheckUpdate uses the pending-files
            // query.
            atualiza_sql = "N";
            atualiza_objetos = "N";
            CheckUpdate();
        }

        //verifica se o arquivo sql ja foi executado no banco de dados da empresa
        private bool VerificaAtualizacaoSQL(string Arquivo)
        {
            // Returns true when sist_log_atualizacao has any row whose lowercased objeto equals
            // the given name. A query or connection error is swallowed and gives false, which the
            // SQL step turns into code 24.
            bool AtualizouPelaUltimaVez = false;
            OracleConnection CN = Classe.ConexaoBanco();
            string sql = "";
            sql = "select objeto, data from sist_log_atualizacao " +
                " where lower(objeto) = :objeto";
            OracleCommand cmd = Classe.ConexaoComando(sql);
            cmd.Connection = CN;
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.AddWithValue("objeto", Arquivo.ToLower());
            try
            {
                CN.Open();
                OracleDataReader DBReader;

                DBReader = Classe.DBReader();
                DBReader = cmd.ExecuteReader();
                while (DBReader.Read())
                {
                    AtualizouPelaUltimaVez = true;
                    DateTime Data = DBReader.GetDateTime(1);
                    break;
                }
            }
            catch (System.Exception)
            {
                cmd.Dispose();
                CN.Close();
            }
            cmd.Dispose();
            CN.Close();
            return AtualizouPelaUltimaVez;
        }

        //controle do tempo de atualizacao
        private void ControlaTempo()
        {
            // 1,800,000 ms is 30 minutes. CheckUpdate calls this again at the end of each run,
            // together with re-enabling Tempo.
            Tempo.Interval = 1800000;
        }
        private void Tempo_Tick(object sender, System.EventArgs e)
        {
            // This line is logged on every tick, even when a run is already in progress and
            // CheckUpdate returns at once because of atualizando.
            GravarLogArquivo("Novo horario automatico sendo executado");
            CheckUpdate();
        }

        private void FormAtualiza_MouseDoubleClick(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            // Restores a minimized window and gives it focus.
            WindowState = System.Windows.Forms.FormWindowState.Normal;
            Focus();
        }

        //dados CNPJ CONTRATO
        private string RetornaCNPJContrato()
        {
            // Returns cnpj_contrato from the first sist_solrotec row. An empty table, a null value
            // or a connection error gives "", which makes Load stop before the timer is
            // configured.
            string CNPJ = "";

            OracleConnection CN = Classe.ConexaoBanco();
            string sql = "";
            sql = " select cnpj_contrato " +
                " from sist_solrotec " +
                " where rownum = 1 ";
            OracleCommand cmd = Classe.ConexaoComando(sql);
            cmd.Connection = CN;
            cmd.CommandType = CommandType.Text;
            try
            {
                CN.Open();
                OracleDataReader DBReader;

                DBReader = Classe.DBReader();
                DBReader = cmd.ExecuteReader();
                while (DBReader.Read())
                {
                    CNPJ = DBReader.GetString(0);
                    break;
                }
            }
            catch (System.Exception)
            {
                cmd.Dispose();
                CN.Close();
            }
            cmd.Dispose();
            CN.Close();

            return CNPJ;
        }

        //dados chave
        private string RetornaChaveLicenca()
        {
            // Same lookup as RetornaCNPJContrato but for the chave column. An empty result makes
            // Load stop, and CheckUpdate reads it again on every run.
            string ChaveLicenca = "";

            OracleConnection CN = Classe.ConexaoBanco();
            string sql = "";
            sql = " select chave " +
                " from sist_solrotec " +
                " where rownum = 1 ";
            OracleCommand cmd = Classe.ConexaoComando(sql);
            cmd.Connection = CN;
            cmd.CommandType = CommandType.Text;
            try
            {
                CN.Open();
                OracleDataReader DBReader;

                DBReader = Classe.DBReader();
                DBReader = cmd.ExecuteReader();
                while (DBReader.Read())
                {
                    ChaveLicenca = DBReader.GetString(0);
                    break;
                }
            }
            catch (System.Exception)
            {
                cmd.Dispose();
                CN.Close();
            }
            cmd.Dispose();
            CN.Close();

            return ChaveLicenca;
        }

        //dados servidor proxy
        private void LerInformacoesProxy()
        {
            // Loads proxy user, password, address and port for the contact given with -e. If
            // several rows match, the last row read wins.
            string sql = "SELECT usuario_proxy, senha_proxy, ip_proxy, porta_proxy "
            + " FROM SIST_CHAT_CONTATOS WHERE CONTATO = :contato";
            OracleConnection cnOracle = Classe.ConexaoBanco();

            OracleCommand cmdOracle = Classe.ConexaoComando(sql);

            cmdOracle.Connection = cnOracle;
            cmdOracle.CommandType = CommandType.Text;
            cmdOracle.Parameters.AddWithValue("contato", EmailContatoChat);
            try
            {
                cnOracle.Open();
                OracleDataReader DBReader;
                DBReader = Classe.DBReader();
                DBReader = cmdOracle.ExecuteReader();
                while (DBReader.Read())
                {
                    try
                    {
                        // Each column is read in its own try, so a null column leaves only that
                        // field at its previous value and the other columns are still read.
                        userProxy = DBReader.GetString(0);
                    }
                    catch (System.Exception)
                    {
                    }

                    try
                    {
                        senhaProxy = DBReader.GetString(1);
                    }
                    catch (System.Exception)
                    {
                    }

                    try
                    {
                        addressProxy = DBReader.GetString(2);
                    }
                    catch (System.Exception)
                    {
                    }

                    try
                    {
                        portProxy = DBReader.GetString(3);
                    }
                    catch (System.Exception)
                    {
                    }
                }
            }
            catch (System.Exception Er)
            {
                cmdOracle.Dispose();
                cnOracle.Close();
                cnOracle.Dispose();
                // Connection or query errors are shown in a message box, and Load then continues
                // without proxy settings.
                MessageBox.Show(Er.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }
            finally
            {
                cmdOracle.Dispose();
                cnOracle.Close();
                cnOracle.Dispose();
            }
        }

        //grava o log em arquivo
        private void GravarLogArquivo(string LogEscrever)
        {

            // Each call opens the log in append mode, writes one line and closes it, so the file
            // is not held open between messages. The line format is date, time, IP, machine, then
            // the message.
            System.IO.StreamWriter EscreveArquivo = new System.IO.StreamWriter(ArquivoLog, true);
            EscreveArquivo.WriteLine(System.DateTime.Now.ToShortDateString() + " " + System.DateTime.Now.ToShortTimeString() + " " + Classe.EnderecoIP().ToString() + " " + Environment.MachineName + " " + LogEscrever + "\r");
            EscreveArquivo.Close();
            // The same line is appended to the on-screen log box by rebuilding its whole text.
            rtbLog.Text = rtbLog.Text + DateTime.Now.ToShortDateString() + " " + DateTime.Now.ToShortTimeString() + " " + Classe.EnderecoIP().ToString() + " " + Environment.MachineName + " " + LogEscrever + "\r";
            this.Update();
        }

        //tamanho arquivo log
        private double TamanhoDoArquivo(string Arquivo)
        {
            // Returns the size in bytes. A missing or unreadable file gives 0, so the
            // 3,000,000-byte check in CheckUpdate simply does not trigger.
            try
            {
                FileInfo oInfo = new FileInfo(Arquivo);
                return oInfo.Length;
            }
            catch
            {
                return 0;
            }
        }

        private void FormAtualiza_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
        {

            // A user close hides the window and removes it from the taskbar instead of closing, so
            // the timer keeps running. Closes for other reasons, such as Application.Exit,
            // proceed.
            if (e.CloseReason == System.Windows.Forms.CloseReason.UserClosing)
            {
                e.Cancel = true;
                this.ShowInTaskbar = false;
                this.Visible = false;
                this.Hide();
            }
        }
        /// <summary>
        ///descompacta e move o arquivo baixado
        /// </summary>
        private void MoverArquivos(string arquivo)
        {
            // Unpacks baixados\<arquivo>.zip and moves the extracted file into place. The zip must
            // contain a root entry named exactly like the zip minus ".zip", for example
            // abc.dll.zip holding abc.dll. Otherwise the existence check fails with code 23.
            string Local;
            string LocalCompleto;
            string MoverArquivo;
            MoverArquivo = "";
            LocalCompleto = "";
            Local = "";
            this.Update();
            try
            {
                //descompactar arquivo
                string MoverArquivoServer = System.IO.Path.GetFileName(arquivo);
                NomeArquivo.Text = "Movendo: " + MoverArquivoServer;
                LocalCompleto = Decompress(arquivo + ".zip");
                if (!File.Exists(LocalCompleto))
                {
                    codigoErroAtualizacao = 23;
                    GravarLogArquivo("Erro: Não foi possível descompactar arquivo " + LocalCompleto +".");
                    return;
                }

                MoverArquivoServer = System.IO.Path.GetFileName(LocalCompleto);

                //substituindo arquivo nas extenssões. exe - dll - xml pro sistema roda no windows
                string extensao = System.IO.Path.GetExtension(LocalCompleto).ToLower();
                // Executables, libraries and .xml files go to the program folder, and everything
                // else goes to PathBelvebex. The folder is joined to the name by plain
                // concatenation, so PathBelvebex is expected to end with a separator, as
                // appDirectory does.
                if (extensao.Trim() == ".exe" ||
                    extensao.Trim() == ".dll" ||
                    extensao.Trim() == ".xml")
                {
                    Local = appDirectory;
                }
                else
                {
                    Local = PathBelvebex;
                }

                //Renomeia arquivo de destino se ele existe.
                if (File.Exists(Local + MoverArquivoServer))
                {
                    try
                    {
                        // An existing target is renamed to the first free numbered name, from .000
                        // to .998. For example, if abc.dll.000 exists, the first move fails and
                        // .001 is tried. The loop also stops when a move fails although the
                        // candidate name is free, as with a file in use. EliminarTemporarios
                        // removes these copies on the next run.
                        for (int i = 0; i < 999; i++)
                        {
                            try
                            {
                                MoverArquivo = Local + MoverArquivoServer + "." + i.ToString().PadLeft(3, '0');
                                File.Move(Local + MoverArquivoServer, MoverArquivo);
                                i = 999;
                            }
                            catch
                            {
                                if (!File.Exists(MoverArquivo))
                                {
                                    i = 999;
                                }
                            }
                        }

                    }
                    catch (Exception er1)
                    {
                        GravarLogArquivo("Erro: Não foi possível mover arquivo para " + LocalCompleto + " para extensão zerada. Msg estendida " + er1);
                    }
                }

                try
                {
                    // If the old file could not be renamed away, this move fails because the
                    // destination still exists, and code 21 is set.
                    File.Move(LocalCompleto, Local + MoverArquivoServer);
                    codigoErroAtualizacao = 1;
                    GravarLogArquivo("Sucesso: " + MoverArquivoServer + ", codigo do arquivo: " + codigo_arquivo + " movido para " + Local + MoverArquivoServer);
                }
                catch (Exception er)
                {
                    codigoErroAtualizacao = 21;
                    GravarLogArquivo("Erro: Não foi possível mover arquivo para " + Local + MoverArquivoServer + ", codigo do arquivo: " + codigo_arquivo + ".(Provavelmente em uso no momento). Msg estendida " + er);
                }

                //Deleta arquivo compactado.
                try
                {
                    // The downloaded zip is deleted whether or not the move succeeded.
                    File.Delete(appDirectory + "\\baixados\\" + arquivo + ".zip");
                }
                catch (Exception er)
                {
                    GravarLogArquivo("Erro: Não foi possível excluir arquivo " + appDirectory + "\\baixados\\" + arquivo + ".zip. Msg estendida " + er);

                }

            }
            catch (Exception Er)
            {
                codigoErroAtualizacao = 23;
                GravarLogArquivo("Erro: Não foi possível descompactar arquivo , codigo do arquivo: " + codigo_arquivo + arquivo + ". Mensagem estendida " + Er);
            }
        }

        public string Decompress(string arquivo)
        {
            // Extracts every entry of baixados\<arquivo> into baixados, overwriting files that
            // already exist. It returns the zip's full path without its last extension, for
            // example ...\baixados\abc.dll.zip gives ...\baixados\abc.dll. If the failure happens
            // before that path is computed, it returns "".
            string extractPath = "";
            try
            {
                // Opens the zip for reading with shared read access, so ZipFile.Read below can
                // open the same file again.
                FileStream fs = new FileStream(appDirectory + "\\baixados\\" + arquivo, FileMode.Open, FileAccess.Read, FileShare.Read);

                FileInfo infoFile = new FileInfo(appDirectory + "\\baixados\\" + arquivo);
                string extractDirectory = infoFile.FullName;

                extractPath = extractDirectory.Remove(extractDirectory.Length - infoFile.Extension.Length);
                using (ZipFile zip = ZipFile.Read(appDirectory + "\\baixados\\" + arquivo))
                {
                    foreach (ZipEntry e in zip)
                    {
                        e.Extract(appDirectory + "\\baixados\\", ExtractExistingFileAction.OverwriteSilently);
                    }
                }
                fs.Close();
                fs.Dispose();
            }
            catch (System.Exception er)
            {
                codigoErroAtualizacao = 23;
                GravarLogArquivo("Erro: Não foi possível descompactar arquivo " + arquivo + ". Msg estendida " + er);
            }
            return extractPath;
        }

        //duplica as aspas simples para uso do valor em texto sql
        private static string TextoSql(object valor)
        {
            // Makes a value usable inside a quoted SQL literal by doubling single quotes, for
            // example a'b becomes a''b. A null value becomes an empty string.
            return valor == null ? "" : valor.ToString().Replace("'", "''");
        }

        //belvebex online
        private void GravarLogBelvebex(string arquivo, string codigo_arquivo, string pathArquivo, string data)
        {
            // Records the current file's outcome on the update server. When the code is below 10,
            // it also marks as done (codigo_erro 2) every other robozenthi code with the same
            // arquivo that the pending query would still return. It then writes this machine's
            // versions and resets codigoErroAtualizacao to 0.
            string sql = "";
            try
            {
                sql = @"insert into atualizacao.atualizados(codigo_arquivo, cnpj, ip, maquina, 
                        data_atualizado, local_arquivo, codigo_erro, sessao_atualizada, 
                        usuario_atualizado, chave)
                        values ('" + TextoSql(codigo_arquivo) + @"', '" + TextoSql(CNPJContrato) + @"', '" + TextoSql(Classe.EnderecoIP()) + @"', '" + TextoSql(Environment.MachineName) + @"', sysdate,
                        '" + TextoSql(PathBelvebex) + @"', " + codigoErroAtualizacao + ",'" + TextoSql(sessaoAmbiente) + @"',
                        '" + TextoSql(Classe.DBNomeLogin(Convert.ToDecimal(usuarioAmbiente))) + @"', '" + TextoSql(chaveLicenca) + @"')";
                // Each statement opens its own connection through Classe.ConexaoAtualiza and
                // closes it right after.
                OracleConnection CN = Classe.ConexaoAtualiza(updateServer);
                Classe.ExecutaDML(CN, sql);
                CN.Close();
                CN.Dispose();

                if (codigoErroAtualizacao < 10)
                {
                    // The pending query groups by arquivo but checks each code separately, so
                    // older codes of a file would keep it pending. This insert fills them in using
                    // the same scope rule as the pending query: tipo 1 from any machine, tipo 4
                    // when the drive is H, otherwise this machine.
                    sql = @"insert into atualizacao.atualizados (codigo_arquivo, cnpj, ip, maquina, data_atualizado, local_arquivo, codigo_erro, 
                     usuario_atualizado, chave) 
                            select a.codigo, '" + TextoSql(CNPJContrato) + @"', '" + TextoSql(Classe.EnderecoIP()) + @"', '" + TextoSql(Environment.MachineName) + @"', 
                            sysdate, '" + TextoSql(PathBelvebex) + @"', 2, '" + TextoSql(Classe.DBNomeLogin(Convert.ToDecimal(usuarioAmbiente))) + @"', '" + TextoSql(chaveLicenca) + @"'
                            from atualizacao.robozenthi a 
                            where a.arquivo = '" + TextoSql(arquivo) + @"' 
                             and not exists (select c.codigo_arquivo from atualizacao.atualizados c 
                                where c.codigo_arquivo = a.codigo 
                                and c.chave = '" + TextoSql(chaveLicenca) + @"' 
                                AND ((a.tipo_atualizacao = 1) or (a.tipo_atualizacao = 4 and 'H' = '" + TextoSql(unidadeDisco) + @"') or (upper(c.maquina) = '" + TextoSql(Environment.MachineName) + @"')) 
                                and c.codigo_erro <= 10) ";
                    CN = Classe.ConexaoAtualiza(updateServer);
                    Classe.ExecutaDML(CN, sql);
                    CN.Close();
                    CN.Dispose();
                }
            }
            catch (Exception er)
            {
                GravarLogArquivo("Erro: Não foi possível gravar atualização na base Belvebex. Codigo arquivo " + codigo_arquivo + ".. Msg estendida " + er);
            }

            this.Update();

            //Grava versões
            Belvebex = new Belvebex.Belvebex();
            QuavoVex = new QuavoVex.FormEnvioNF();
            versaoRoboBelvebex = System.Windows.Forms.Application.ProductVersion.Trim().ToString();
            versaoBelvebex = Belvebex.ProductVersion.Trim().ToString();
            versaoNfe = QuavoVex.ProductVersion.Trim().ToString();

            try
            {
                sql = @"insert into atualizacao.clientes_maquina(codigo_licenca, maquina, usuario, versao_belvebex,
                    versao_robozenthi, versao_nfe, ultima_atualizacao)
                    values (" + codigoLicenca + @", '" + TextoSql(Environment.MachineName) + @"', '" + TextoSql(Classe.DBNomeLogin(Convert.ToDecimal(usuarioAmbiente))) + @"', '" + TextoSql(versaoBelvebex) + @"',
                    '" + TextoSql(versaoRoboBelvebex) + @"', '" + TextoSql(versaoNfe) + @"', sysdate)";
                OracleConnection CN1 = Classe.ConexaoAtualiza(updateServer);
                bool inseriu = Classe.ExecutaDML(CN1, sql);
                CN1.Close();
                CN1.Dispose();
                // Insert first. A false result from Classe.ExecutaDML leads to an update of the
                // existing row for this licence code and machine instead.
                if (!inseriu)
                {
                    sql = @"update atualizacao.clientes_maquina
                     set usuario = '" + TextoSql(Classe.DBNomeLogin(Convert.ToDecimal(usuarioAmbiente))) + @"', versao_belvebex = '" + TextoSql(versaoBelvebex) + @"',
                    versao_robozenthi = '" + TextoSql(versaoRoboBelvebex) + @"', versao_nfe = '" + TextoSql(versaoNfe) + @"', ultima_atualizacao = sysdate
                    where codigo_licenca = " + codigoLicenca + " and maquina = '" + TextoSql(Environment.MachineName) + @"'";
                    CN1 = Classe.ConexaoAtualiza(updateServer);
                    Classe.ExecutaDML(CN1, sql);
                    CN1.Close();
                    CN1.Dispose();
                }

            }
            catch (Exception er)
            {
                GravarLogArquivo("Erro: Não foi possível gravar versão da maquina na base Belvebex. . Msg estendida " + er);
            }
            this.Update();


            // The reset lets the check after the type branches in CheckUpdate see 0 and skip a
            // second report for this row.
            codigoErroAtualizacao = 0;
        }

        //cria pasta baixados e sql
        private void CriarPastas()
        {
            // Creates baixados, baixados\SQL and baixados\SQL\Atualizados under appDirectory when
            // they are missing. Each failure is logged with its own code (17, 18 or 19) and the
            // run continues.
            try
            {
                if (!Directory.Exists(appDirectory + "baixados"))
                {
                    Directory.CreateDirectory(appDirectory + "baixados");
                    GravarLogArquivo("Criado a pasta " + appDirectory + "baixados");
                }
            }
            catch (System.Exception)
            {
                GravarLogArquivo("ERRO: Criação da pasta " + appDirectory + "baixados");
                codigoErroAtualizacao = 17;
            }

            try
            {
                if (!Directory.Exists(appDirectory + @"\baixados\SQL"))
                {
                    Directory.CreateDirectory(appDirectory + @"\baixados\SQL");
                    GravarLogArquivo("Criado a pasta " + appDirectory + @"\baixados\SQL");
                }
            }
            catch (System.Exception)
            {
                GravarLogArquivo("ERRO: Criação da pasta " + appDirectory + @"\baixados\SQL");
                codigoErroAtualizacao = 18;
            }

            try
            {
                if (!Directory.Exists(appDirectory + @"\baixados\SQL\Atualizados"))
                {
                    Directory.CreateDirectory(appDirectory + @"\baixados\SQL\Atualizados");
                    GravarLogArquivo("Criado a pasta " + appDirectory + @"\baixados\SQL\Atualizados");
                }
            }
            catch (System.Exception)
            {
                GravarLogArquivo("ERRO: Criação da pasta " + appDirectory + @"\baixados\SQL\Atualizados");
                codigoErroAtualizacao = 19;
            }
        }

        private void EliminarTemporarios()
        {
            string[] Arquivos = new string[] { };
            // The pattern "*.0*" matches the numbered backups that MoverArquivos creates, such as
            // abc.dll.000. The same cleanup runs in PathBelvebex and appDirectory. In each folder,
            // a failed delete stops the rest of that folder's deletions but not the other folders.
            Arquivos = Directory.GetFiles(appDirectory + @"\baixados\", "*.0*");

            try
            {
                for (int i = 0; i <= Arquivos.Length - 1; i++)
                {
                    File.Delete(Arquivos[i]);
                }
            }
            catch (System.Exception)
            {
            }

            Arquivos = Directory.GetFiles(PathBelvebex, "*.0*");

            try
            {
                for (int i = 0; i <= Arquivos.Length - 1; i++)
                {
                    File.Delete(Arquivos[i]);
                }
            }
            catch (System.Exception)
            {
            }

            Arquivos = Directory.GetFiles(appDirectory, "*.0*");
            try
            {
                for (int i = 0; i <= Arquivos.Length - 1; i++)
                {
                    File.Delete(Arquivos[i]);
                }
            }
            catch (System.Exception)
            {
            }
        }

        private void button1_Click(System.Object sender, System.EventArgs e)
        {
            // Reprocess mode for database scripts from the date in dtInicial, including scripts
            // already applied.
            atualiza_sql = "S";
            atualiza_objetos = "N";
            CheckUpdate();
        }
        private void button2_Click(System.Object sender, System.EventArgs e)
        {
            // Reprocess mode for every non-SQL type from the date in dtInicial.
            atualiza_sql = "N";
            atualiza_objetos = "S";
            CheckUpdate();
        }


    }
}
