namespace webservice
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Data;
    using System.Diagnostics;
    using System.Drawing;
    using System.Globalization;
    using System.IO;
    using System.Net;
    using System.Net.Http;
    using System.Net.Http.Headers;
    using System.Text;
    using System.Threading;
    using System.Threading.Tasks;
    using System.Web.Services.Protocols;
    using System.Windows.Forms;
    using webservice.WebReference;
    using System.Data.OracleClient;
    using DataTable = System.Data.DataTable;
    using ClasseBelvebex;
    using pedido;
    using pedido_itens;
    using Clientes;

    /// <summary>
    /// The form is both the window and the worker. All database, file and HTTP work runs
    /// synchronously on the UI thread from timer ticks, button clicks and the Load event. A slow
    /// query, a Thread.Sleep or a blocking .Result call therefore freezes the window until it
    /// returns.
    /// </summary>
    public class Form1 : Form
    {
        /// <summary>
        /// Company code, parsed in Form1_Load from the -e switch or set to 1 by the defaults. It is
        /// concatenated into the where clause of almost every query and into the coupon and
        /// file-record inserts, so no database work should run before Load has set it.
        /// </summary>
        private int _empresa;
        /// <summary>
        /// Branch code from the -f switch, or 0 by default; Form1_Load refuses values of 500 and
        /// above. Every coml_arquivo_ecf maximum is filtered by company and branch, so each branch
        /// keeps its own REM, RET and KDX numbering.
        /// </summary>
        private int _filial;
        /// <summary>
        /// Overwritten in Form1_Load from the -u switch, or from the default 25 when the defaults
        /// apply. The inserts in this class write a literal 25 for login and user columns.
        /// </summary>
        private int _usuario = 25;
        /// <summary>
        /// Raw text of the -s, -u, -e, -f and -p switches. Form1_Load replaces the first four
        /// together with defaults when any of them is empty, then converts company, branch and user
        /// to integers.
        /// </summary>
        public string sessaoAmbiente = "";
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        public string programaAmbiente = "";
        /// <summary>
        /// Window title prefix; Form1_Load appends the company name and code read from sist_empresa
        /// and the product version.
        /// </summary>
        private string tituloPrograma = "";
        /// <summary>
        /// Session name copied into Classe.Sessao in Form1_Load and again at the start of each
        /// verifica_cupom pass, before any query goes through Classe.
        /// </summary>
        private string Sessao;
        /// <summary>
        /// Host read from parameter 959 by gerar_venda and gerar_prevenda; it is combined with port
        /// 8080 to build the SOAP proxy's Url before each call.
        /// </summary>
        private string ip_servidor = "";
        /// <summary>
        /// Order currently being processed. It is set by the -c switch or, for each row, by
        /// verifica_cupom. The generators embed it in their queries and write it into the pedido
        /// column of coml_arquivo_ecf, so it must hold the intended order before any generator is
        /// called.
        /// </summary>
        public string v_codigo_pedido = "";
        /// <summary>
        /// When it is S, gerar_venda appends a financeiro section with one parcel per title. It is
        /// set by -x at startup or from the FINANCEIRO column of each integration row, and
        /// gerar_prevenda sets it to N.
        /// </summary>
        public string v_financeiro = "S";
        /// <summary>
        /// When it is D, gerar_remessa adds the customer record of type 004. It is set by -y at
        /// startup or from the TIPO_CUPOM column of each integration row.
        /// </summary>
        public string v_tipo_cupom = "D";
        /// <summary>
        /// Six-digit REM number chosen by gerar_remessa. verificar_remessa builds the name of the
        /// answer file it reads from this value, so it only makes sense after gerar_remessa has
        /// run.
        /// </summary>
        private string v_cod_remessa = "";
        /// <summary>
        /// Eight-digit number of the last file written by gerar_prevenda_dalrorix or
        /// gerar_kardex_dalrorix. verifica_cupom binds it in its delete, and
        /// verificar_remessa_dalrorix derives the response file name from it. Both therefore depend
        /// on the pre-sale generator having just run for the same order.
        /// </summary>
        public string v_cod_arquivo = string.Empty;
        /// <summary>
        /// Converted to ASCII bytes and sent base64-encoded as the Basic credentials of the status
        /// PATCH in buscar_pedidos. The GET requests in this class send no authorization header.
        /// </summary>
        public string token = "YOUR_API_TOKEN";
        /// <summary>
        /// Base addresses of the REST object collections. buscar_pedidos and busca_cliente append
        /// either a URL-encoded constraints query or a record id to them.
        /// </summary>
        public string url_empresa = "https://vendas.example/version-test/api/1.1/obj/empresa/";
        public string url_clientes = "https://vendas.example/version-test/api/1.1/obj/clientes/";
        public string url_cidades = "https://vendas.example/version-test/api/1.1/obj/Cidades/";
        public string url_pedido = "https://vendas.example/version-test/api/1.1/obj/pedido/";
        public string url_pedido_itens = "https://vendas.example/version-test/api/1.1/obj/pedido_itens/";
        public string idEmpresa_retorno = "";
        /// <summary>
        /// Customer code of the REST order being imported. buscar_pedidos sets it from a lookup by
        /// document, and busca_cliente overwrites it with the newly inserted code, which is how the
        /// caller learns the code of a customer it just created.
        /// </summary>
        public string v_cod_cliente = "";
        /// <summary>
        /// SOAP proxy for the coupon service. Its Url is rebuilt from ip_servidor before each
        /// gravarDav or gravarPv call.
        /// </summary>
        private PrincipalService web = new PrincipalService();
        /// <summary>
        /// Helper that hands out connections, commands, readers and single-value queries. Callers
        /// treat an empty string from DBRetornaValor as no row or a NULL result and test Length ==
        /// 0 or string.Empty for it.
        /// </summary>
        private readonly ClasseBelvebex Classe = new ClasseBelvebex();

        /// <summary>
        /// Container for the notify icon and both timers, created in InitializeComponent. Dispose
        /// releases it, which stops the timers and removes the tray icon.
        /// </summary>
        private IContainer components;
        private TextBox tbNota;
        private Label label1;
        private TextBox tbXML;
        private Label label2;
        private Label label3;
        private Button btProdutos;
        private Button bt_cond_pagto;
        private NotifyIcon notifyIcon1;
        private System.Windows.Forms.Timer timer_venda;
        private System.Windows.Forms.Timer timer_retorno;
        private Button button1;
        private Button bt_teste_prevenda;
        private Button btFechaIntegrador;
        private ListBox listBox1;
        private Button btKardex;

        /// <summary>
        /// Builds the controls and wires the handlers. Arguments, company, session and the
        /// integrator restart are handled later in Form1_Load.
        /// </summary>
        public Form1()
        {
            this.InitializeComponent();
        }

        /// <summary>
        /// Maps null to DBNull.Value, the ADO.NET marker for a database NULL, so an absent JSON
        /// field binds as NULL in AddWithValue. Any other value passes through unchanged.
        /// </summary>
        private static object ValorParametro(object valor)
        {
            return valor ?? DBNull.Value;
        }

        /// <summary>
        /// Parses numbers from return files with the invariant culture, so the dot is the decimal
        /// separator whatever the Windows settings: " 12.50 " trims to "12.50" and gives 12.50m.
        /// NumberStyles.Float accepts a sign and an exponent but no thousands separator, so
        /// "1,250.00" or an empty field throws FormatException. Every caller here wraps the call in
        /// a try whose catch sets erro = true.
        /// </summary>
        private static decimal NumeroArquivo(string valor)
        {
            return decimal.Parse(valor.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// Loads the integrator's return files into the coupon tables. Files are taken oldest
        /// first, and a file is read only when the number in its name is above the highest RET code
        /// already recorded. After all its lines are applied, the file is recorded as RET under
        /// that number and deleted, unless a statement failed. The retorno timer stays off for the
        /// whole pass and is re-enabled in the finally block, so the next 80-second interval starts
        /// when the pass ends.
        /// </summary>
        private void gerar_retorno()
        {
            timer_retorno.Enabled = false;
            try
            {
            // Per-file failure flag, reset at the start of each file. Any failed query, parse or
            // statement sets it, and then the file is neither recorded in coml_arquivo_ecf nor
            // deleted.
            var erro = false;
            //caso do DALRORIX.
            var v_valor_titulo = string.Empty;
            var v_ecf = string.Empty;
            var ltxt = string.Empty;
            var cod_arq  = 0;
            var cod_busca  = 0;
            var cod_arq2 = string.Empty;

            // Export folder where the integrator leaves its return files with the .djm extension.
            var remessa = new DirectoryInfo(@"C:\DJSYSTEM\MONITOR\Exportar\");
            var remessas = remessa.GetFiles("*.djm");
            // Sorting by creation time keeps file numbers in order. The skip test compares each
            // file against the maximum recorded code, so if file 12 were loaded before file 11,
            // file 11 would then look already processed and stay unread.
            Array.Sort(remessas, (a, b) => DateTime.Compare(a.CreationTime, b.CreationTime));            

            foreach (var fna in remessas)
            {
                erro = false;
                // Highest RET code recorded for this company and branch, returned as text. nvl
                // turns an empty set into 0, so on a fresh database any file numbered 1 or more is
                // read.
                ltxt = " select to_char(nvl(max(codigo),0)) codigo " +
                       " from coml_arquivo_ecf " +
                       " where empresa = "+ _empresa +
                       " and filial = " + _filial +
                       " and tipo_arquivo = 'RET' "+
                       " and sequencia = 1";

                #region

                // Each statement in this class gets a fresh connection and command from Classe,
                // opened just before execution and released right after. No transaction spans the
                // statements of one file, so a failure part way leaves the earlier statements
                // applied.
                var v_conexao = Classe.ConexaoBanco();
                var v_comm = Classe.ConexaoComando(ltxt);
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;

                try
                {
                    // If opening or reading fails, cod_arq keeps the value from the previous file
                    // (0 for the first) and erro is set. The file is still compared and its lines
                    // applied, but it will be neither recorded nor deleted.
                    v_conexao.Open();
                    var dbReader = Classe.DBReader();
                    dbReader = v_comm.ExecuteReader();
                    while (dbReader.Read())
                    {
                        // The aggregate always yields one row, so the loop assigns once; the text
                        // is converted back to an int.
                        cod_arq = Convert.ToInt32(dbReader["codigo"].ToString());
                    }
                }
                catch (Exception)
                {
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                    erro = true;
                }

                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                #endregion

                // The number is the file name minus its first two characters and its last four,
                // the dot and extension. For example, XX000123.djm gives 000123.djm, then 000123,
                // then 123. A middle part that is not numeric throws FormatException, which leaves
                // the method after the finally block re-enables the timer.
                cod_arq2 = fna.Name.Substring(2 );
                cod_busca = Convert.ToInt32(cod_arq2.Substring(0, cod_arq2.Length - 4));
                // Files at or below the recorded maximum are skipped and stay in the folder, since
                // deletion happens only inside this branch.
                if (cod_busca > cod_arq)
                {
                    // The first ReadLine discards the header line, and the while loop reads the
                    // rest. Every line must have at least six pipe-separated fields, because
                    // dados[5] is read before the line type is tested.
                    var leitor = new StreamReader(fna.FullName);
                    var s = leitor.ReadLine();
                    while ((s = leitor.ReadLine()) != null)
                    {
                        var dados = s.Split('|');
                        // Field 0 selects the record type: DOC for a sale header, DIT for an item,
                        // DPG for a payment. Lines of other types are read but write nothing.
                        var tipo = dados[0];
                        var erro2 = dados[5];
                        // Only DOC lines whose field 5 is RV are loaded as sales; other DOC lines
                        // are passed over.
                        if (erro2 == ("RV") && tipo == "DOC")
                        {
                            // Field 4 serves as both the coupon number and the coupon sequence.
                            // Field 25 is the order, field 12 the customer and field 19 the sale
                            // total.
                            var nota = dados[4];
                            var v_nr_pedido = dados[25];
                            var codcliente = dados[12];
                            var valor_venda = dados[19];

                            var seq_ecf = dados[4];
                            var csccf = nota;
                            var ccro_ped = v_nr_pedido;

                            // A blank order field becomes the text 0. The three updates and the
                            // coupon insert then bind that 0 as the order.
                            ccro_ped = ccro_ped.Trim();
                            if (ccro_ped.Length == 0)
                                ccro_ped = "0";

                            var icod_cliente2 = 0;


                            // A non-numeric customer field leaves the code at 0 instead of
                            // stopping the line.
                            try
                            {
                                icod_cliente2 = Convert.ToInt32(codcliente);
                            }
                            catch (Exception)
                            {
                            }

                            try
                            {
                                Convert.ToDouble(valor_venda);
                            }
                            catch (Exception)
                            {
                            }

                            double icvi_troco = 0;
                            // Unlike the customer code, the sequence is converted without a guard.
                            // A non-numeric field 4 therefore throws and leaves the method after
                            // the finally block.
                            var sequencia_ecf = Convert.ToInt32(seq_ecf);
                            var cctn_status = 0;

                            // Writes the coupon number onto the order. The stored pedido passes
                            // through f_sist_tira_char before comparison, while the bound value is
                            // the order text from the file.
                            ltxt = " update coml_pedido set cupom_fiscal = :p_cupom" +
                                    " where empresa = " + _empresa +
                                    " and filial = " + _filial +
                                    " and f_sist_tira_char(pedido) = :p_pedido";

                            #region

                            v_conexao = Classe.ConexaoBanco();
                            v_comm = Classe.ConexaoComando(ltxt);
                            try
                            {
                                // NumeroArquivo turns the coupon text into a decimal, so 000123
                                // becomes 123. A parse failure is caught like a database error and
                                // sets erro.
                                v_comm.Parameters.AddWithValue("p_cupom", NumeroArquivo(csccf));
                                v_comm.Parameters.AddWithValue("p_pedido", ccro_ped);
                                v_comm.Connection = v_conexao;
                                v_comm.CommandType = CommandType.Text;
                                v_conexao.Open();
                                v_comm.ExecuteNonQuery();
                                v_conexao.Close();
                            }
                            catch (Exception)
                            {
                                v_comm.Dispose();
                                v_conexao.Dispose();
                                v_conexao.Close();
                                erro = true;
                            }

                            v_comm.Dispose();
                            v_conexao.Dispose();
                            v_conexao.Close();

                            #endregion

                            // The same coupon number goes onto coml_nota twice: once matching
                            // pedido after f_sist_tira_char, and once matching the raw column in
                            // the next statement. A row that matches both is updated twice with
                            // the same value.
                            ltxt = " update coml_nota set cupom_fiscal = :p_cupom" +
                                    " where empresa = " + _empresa +
                                    " and filial = " + _filial +
                                    " and f_sist_tira_char(pedido) = :p_pedido";

                            #region

                            v_conexao = Classe.ConexaoBanco();
                            v_comm = Classe.ConexaoComando(ltxt);
                            try
                            {
                                v_comm.Parameters.AddWithValue("p_cupom", NumeroArquivo(csccf));
                                v_comm.Parameters.AddWithValue("p_pedido", ccro_ped);
                                v_comm.Connection = v_conexao;
                                v_comm.CommandType = CommandType.Text;
                                v_conexao.Open();
                                v_comm.ExecuteNonQuery();
                                v_conexao.Close();
                            }
                            catch (Exception)
                            {
                                v_comm.Dispose();
                                v_conexao.Dispose();
                                v_conexao.Close();
                                erro = true;
                            }

                            v_comm.Dispose();
                            v_conexao.Dispose();
                            v_conexao.Close();

                            #endregion

                            ltxt = " update coml_nota set cupom_fiscal = :p_cupom" +
                                    " where empresa = " + _empresa +
                                    " and filial = " + _filial +
                                    " and pedido = :p_pedido";

                            #region

                            v_conexao = Classe.ConexaoBanco();
                            v_comm = Classe.ConexaoComando(ltxt);
                            try
                            {
                                v_comm.Parameters.AddWithValue("p_cupom", NumeroArquivo(csccf));
                                v_comm.Parameters.AddWithValue("p_pedido", ccro_ped);
                                v_comm.Connection = v_conexao;
                                v_comm.CommandType = CommandType.Text;
                                v_conexao.Open();
                                v_comm.ExecuteNonQuery();
                                v_conexao.Close();
                            }
                            catch (Exception)
                            {
                                v_comm.Dispose();
                                v_conexao.Dispose();
                                v_conexao.Close();
                                erro = true;
                            }

                            v_comm.Dispose();
                            v_conexao.Dispose();
                            v_conexao.Close();

                            #endregion

                            // Inserts the coupon header. By position, TROCO gets a literal 0,
                            // NOME_MAQUINA 'CAIXA', NUMERO_SERIE_IMPRESSORA '0', LOGIN 25,
                            // SITUACAO cctn_status (0), DESCONTO icvi_troco (0) and ACRESCIMO 0.
                            // VALOR_PAGAR and VALOR_PAGO both receive the sale total from field
                            // 19, and EMISSAO is the load time.
                            ltxt = "" +
                                   " insert into coml_cupom " +
                                   "(EMPRESA, FILIAL, SEQUENCIA, CLIENTE, VALOR_PAGAR,  VALOR_PAGO, TROCO, NOME_MAQUINA, NUMERO_SERIE_IMPRESSORA, NUMERO_CUPOM, " +
                                   " LOGIN, SITUACAO, DESCONTO, ACRESCIMO, EMISSAO,  PEDIDO, APRESENTACAO_CUPOM) " +
                                   " values(" + _empresa + "," + _filial + "," + sequencia_ecf + "," + icod_cliente2 + ", :p_valor_pagar, " +
                                   ":p_valor_pago, 0, 'CAIXA', " + "'0', :p_cupom, " +
                                   " 25, to_number(" + cctn_status + "), " + icvi_troco.ToString().Replace(",", ".") +
                                   ", 0," +
                                   " sysdate, :p_pedido, null)";

                            #region

                            v_conexao = Classe.ConexaoBanco();
                            v_comm = Classe.ConexaoComando(ltxt);
                            try
                            {
                                v_comm.Parameters.AddWithValue("p_valor_pagar", NumeroArquivo(valor_venda));
                                v_comm.Parameters.AddWithValue("p_valor_pago", NumeroArquivo(valor_venda));
                                v_comm.Parameters.AddWithValue("p_cupom", NumeroArquivo(csccf));
                                v_comm.Parameters.AddWithValue("p_pedido", ccro_ped);
                                v_comm.Connection = v_conexao;
                                v_comm.CommandType = CommandType.Text;
                                v_conexao.Open();
                                v_comm.ExecuteNonQuery();
                                v_conexao.Close();
                            }
                            catch (Exception)
                            {
                                v_comm.Dispose();
                                v_conexao.Dispose();
                                v_conexao.Close();
                                erro = true;
                            }

                            v_comm.Dispose();
                            v_conexao.Dispose();
                            v_conexao.Close();

                            #endregion
                        }

                        // Item line. Field 4 is the coupon sequence it belongs to, field 5 the
                        // item sequence, 7 the product, 8 the quantity, 9 the unit value, 10 the
                        // discount, 14 the blocked flag and 16 the item total. Both sequences are
                        // converted without a guard, so non-numeric text throws out of the method.
                        if (tipo == "DIT")
                        {
                            var sequencia_pro = Convert.ToInt32(dados[5]);
                            var i_seq = Convert.ToInt32(dados[4]);
                            var cctn_bloq = dados[14];
                            // Maps the flag into SITUACAO: S gives 1, and any other value, blank
                            // included, gives 0.
                            if (cctn_bloq == "S")
                                cctn_bloq = "1";
                            else
                                cctn_bloq = "0";

                            var cod_produto = dados[7];
                            cod_produto = cod_produto.Trim();
                            var valor_uni = dados[9];
                            var qt = dados[8].Trim();
                            var xvi_total = dados[16];
                            var cdesc = dados[10];

                            // The description comes from the product register, not from the file,
                            // and quotes in the product code are doubled for the SQL literal. No
                            // match gives an empty description. Single quotes are stripped from
                            // the description before it is bound.
                            var nova_desc = Classe.DBRetornaValor(" " +
                                                    "	select desc_produto from v_enge_produto_cadastro " +
                                                    "	where produto = '" + cod_produto.Replace("'", "''") + "' " +
                                                    "	and empresa = " + _empresa);
                            nova_desc = nova_desc.Trim();

                            ltxt = " insert into COML_CUPOM_ITENS" +
                                   "(EMPRESA, FILIAL, SEQUENCIA_CUPOM, PRODUTO, DESC_PRODUTO, " +
                                   " CODIGO_BARRA, QTDE, VALOR_UNITARIO, VALOR_ITEM, DESCONTO, " +
                                   " SEQUENCIA, SITUACAO, VALOR_DESCONTO) " +
                                   " values  (" + _empresa + "," + _filial + "," + i_seq + ", :p_produto, " +
                                   ":p_desc_produto, null, :p_qtde, :p_valor_unitario" +
                                   ", :p_valor_item, :p_desconto" +
                                   "," + sequencia_pro + ", to_number(" + cctn_bloq +
                                   "), 0)";

                            #region

                            v_conexao = Classe.ConexaoBanco();
                            v_comm = Classe.ConexaoComando(ltxt);
                            try
                            {
                                v_comm.Parameters.AddWithValue("p_produto", cod_produto);
                                v_comm.Parameters.AddWithValue("p_desc_produto", nova_desc.Replace("'", ""));
                                v_comm.Parameters.AddWithValue("p_qtde", NumeroArquivo(qt));
                                v_comm.Parameters.AddWithValue("p_valor_unitario", NumeroArquivo(valor_uni));
                                v_comm.Parameters.AddWithValue("p_valor_item", NumeroArquivo(xvi_total));
                                v_comm.Parameters.AddWithValue("p_desconto", NumeroArquivo(cdesc));
                                v_comm.Connection = v_conexao;
                                v_comm.CommandType = CommandType.Text;
                                v_conexao.Open();
                                v_comm.ExecuteNonQuery();
                                v_conexao.Close();
                            }
                            catch (Exception)
                            {
                                v_comm.Dispose();
                                v_conexao.Dispose();
                                v_conexao.Close();
                                erro = true;
                            }

                            v_comm.Dispose();
                            v_conexao.Dispose();
                            v_conexao.Close();

                            #endregion
                        }

                        // Payment line. Field 4 is the coupon sequence, 5 the payment sequence, 7
                        // the payment code and 8 the amount; both sequences are converted without
                        // a guard.
                        if (tipo == "DPG")
                        {
                            var i_cup = Convert.ToInt32(dados[4].Trim());
                            var finp = dados[8];
                            var i_seqpg = Convert.ToInt32(dados[5].Trim());
                            var codp = dados[7].Trim();
                            // Payment code DH becomes form 1, and any other code becomes form 2.
                            if (codp == "DH")
                                codp = "1";
                            else
                                codp = "2";

                            // VENCIMENTO is the load time from sysdate, not a date from the file.
                            ltxt = " insert into COML_CUPOM_FORMA_PAGTO" +
                                   "(EMPRESA, FILIAL , SEQUENCIA_CUPOM, FORMA_PAGTO, " +
                                   " VALOR_PAGO, SEQUENCIA, VENCIMENTO) " +
                                   " values  (" + _empresa + "," + _filial + "," + i_cup + "," + codp + ", :p_valor_pago" +
                                   "," + i_seqpg + ",sysdate)";

                            #region

                            v_conexao = Classe.ConexaoBanco();
                            v_comm = Classe.ConexaoComando(ltxt);
                            try
                            {
                                v_comm.Parameters.AddWithValue("p_valor_pago", NumeroArquivo(finp));
                                v_comm.Connection = v_conexao;
                                v_comm.CommandType = CommandType.Text;
                                v_conexao.Open();
                                v_comm.ExecuteNonQuery();
                                v_conexao.Close();
                            }
                            catch (Exception)
                            {
                                v_comm.Dispose();
                                v_conexao.Dispose();
                                v_conexao.Close();
                                erro = true;
                            }

                            v_comm.Dispose();
                            v_conexao.Dispose();
                            v_conexao.Close();

                            #endregion
                        }
                    }

                    // Closing the reader before recording and deleting releases the file handle;
                    // File.Delete on a file still open for reading would fail.
                    leitor.Close();



                    // Records the file under its own number, which becomes the new maximum for the
                    // skip test on later passes. The pedido column receives v_codigo_pedido as it
                    // stands at this moment.
                    ltxt = " insert into coml_arquivo_ecf " +
                           " (codigo, sequencia, arquivo, data_geracao, tipo_arquivo," +
                           "empresa, filial, pedido) " +
                           " values ("+ cod_busca +", 1, :p_arquivo, sysdate, " +
                           " 'RET', "+ _empresa +", " + _filial + ", :p_pedido)";

                    #region

                    v_conexao = Classe.ConexaoBanco();
                    v_comm = Classe.ConexaoComando(ltxt);
                    try
                    {
                        v_comm.Parameters.AddWithValue("p_arquivo", fna.Name);
                        v_comm.Parameters.AddWithValue("p_pedido", v_codigo_pedido);
                        v_comm.Connection = v_conexao;
                        v_comm.CommandType = CommandType.Text;
                        v_conexao.Open();
                        // A file with a failed line is not recorded, so the next pass reads it again.
                        if (!erro)
                            v_comm.ExecuteNonQuery();
                        v_conexao.Close();
                    }
                    catch (Exception)
                    {
                        v_comm.Dispose();
                        v_conexao.Dispose();
                        v_conexao.Close();
                        erro = true;
                    }

                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();

                    #endregion

                    cod_busca = 0;
                    // Deletion also needs erro to be clear. File.Exists guards against a file that
                    // was removed in the meantime.
                    if (!erro)
                    {
                        var arq = fna.FullName;
                        var arq_exists = File.Exists(arq);
                        if (arq_exists)
                            File.Delete(arq);
                    }
                }
            }
            }
            finally
            {
                // Runs even when a parse error escapes, so an exception does not leave the retorno
                // timer switched off.
                timer_retorno.Enabled = true;
            }
        }

        /// <summary>
        /// Checks the answer file RM&lt;number&gt;.L01 in the remessa folder for the last
        /// gerar_remessa file. The first 68 characters of the file's second line are kept as the
        /// error text. The third line must begin with STATUS; OK;, otherwise a message shows that
        /// text. Every line needs at least 11 characters, and the second line at least 68, or
        /// Substring throws; a missing file throws from ReadAllLines.
        /// </summary>
        private void verificar_remessa()
        {
            var linhaok = string.Empty;
             var cmd = string.Empty;
            var dados = string.Empty;
            var nlinha = 0;
            var ignore = string.Empty;
            var linhaerro = string.Empty;

            var LerArquivo = File.ReadAllLines("C:\\norvale\\Opaf\\monitora\\remessa\\RM"+ v_cod_remessa + ".L01");
            foreach (string l in LerArquivo ) 
            {
                nlinha++;
                var linhaerroini = l.Substring(0, 11);
                if (nlinha == 2)
                {
                    linhaerro = l.Substring(0, 68);
                }

                if (nlinha == 3)
                {
                    if (linhaerroini != "STATUS; OK;")
                    {
                        // A new TopMost form is the owner, so the box appears above other windows
                        // while this form sits hidden in the tray.
                        var Formulario = new Form() { TopMost = true };
                        var Mensagem = "Erro Remessa: " + linhaerro;
                        MessageBox.Show(Formulario, Mensagem);
                    }
                }
            }
        }

        /// <summary>
        /// Reads the integrator's response to the last pre-sale file, &lt;v_cod_arquivo&gt;.djr in
        /// the import folder. A line longer than 25 characters is shown as an error, and a line of
        /// 25 or fewer deletes the response file. ReadAllLines has already loaded every line, so
        /// deleting during the loop does not cut it short. A missing file throws
        /// FileNotFoundException, which verifica_cupom swallows.
        /// </summary>
        private void verificar_remessa_dalrorix()
        {
            var linhaok = string.Empty;
            var cmd = string.Empty;

            var nlinha = 0;
            var ignore = string.Empty;

            var LerArquivo = File.ReadAllLines(@"C:\DJSYSTEM\MONITOR\Importar\" + v_cod_arquivo + ".djr");
            foreach (string l in LerArquivo)
            {
                var linha = l.ToString();
                if (linha.Length > 25)
                {
                    var Formulario = new Form() { TopMost = true };
                    var Mensagem = "Erro Remessa: " + linha;
                    MessageBox.Show(Formulario, Mensagem);
                }
                if (linha.Length <= 25)
                {
                    var arq = @"C:\DJSYSTEM\MONITOR\Importar\" + v_cod_arquivo + ".djr";
                    var arq_exists = File.Exists(arq);
                    if (arq_exists)
                        File.Delete(arq);
                }
            }
        }

        /// <summary>
        /// Restarts the integrator once for every .djp file still waiting in the import folder, so
        /// three waiting files mean three kill-and-start cycles. An empty folder means no restart.
        /// </summary>
        private void verificar_integrador_parado()
        {
            var remessa = new DirectoryInfo(@"C:\DJSYSTEM\MONITOR\Importar\");
            var remessas = remessa.GetFiles("*.djp");
            Array.Sort(remessas, (a, b) => DateTime.Compare(a.CreationTime, b.CreationTime));

            foreach (var fna in remessas)
            {
                this.fechar_integrador(); 
            }   
        }
        /// <summary>
        /// Builds a fixed-width remessa file RM&lt;number&gt;.R for the current order. It holds a
        /// 001 header, a 003 seller record, a 004 customer record when v_tipo_cupom is D, one 005
        /// product record per non-service item, then one 006 price record per item, and a 099
        /// trailer. Afterwards the order is flagged gerado_arquivo_ecf = 'S' and the file is
        /// recorded as REM; a failed flag update returns before the record, so the number is not
        /// consumed.
        /// </summary>
        private void gerar_remessa()
        {
            var linha = string.Empty;
            var ret = string.Empty;
            var a1 = string.Empty;
            var auxNomeArquivo = 0;
            var qtde = string.Empty;
            var dgeracao = string.Empty;
            var cnpj = string.Empty;
            var hora = string.Empty;
            var lrepres = string.Empty;
            var cinativo = string.Empty;
            var aicms = string.Empty;
            OracleConnection v_conexao;
            OracleCommand v_comm;
            // Next REM number as six digits with leading zeros: with 41 as the highest recorded
            // code this gives 000042. gerar_produtos, gerar_cond_pagto and gerar_prevenda_dalrorix
            // read the same REM maximum, so all of them draw from one sequence.
            qtde = Classe.DBRetornaValor(@"	select lpad(to_char(nvl(max(codigo),0)+1),6,'0') from coml_arquivo_ecf " +
            "	where empresa = " + _empresa + " " +
            "	and filial = " + _filial + " " +
            "	and tipo_arquivo = 'REM' "+
            "	and sequencia = 1");
            // Saved for verificar_remessa, which builds the name of the answer file from it.
            v_cod_remessa = qtde;
            // Removes a .txt with the same number from the import folder. FileInfo.Delete does
            // nothing when the file is absent.
            var Srt = new FileInfo(@"C:\DJSYSTEM\MONITOR\Importar\" + qtde + ".txt");
            Srt.Delete();
            // Opened in append mode, so lines are added after any content already in a file of
            // that name.
            var auxFile = new StreamWriter(@"C:\Norvale\Opaf\Monitora\Remessa\RM" + qtde + ".R", true);

            try
            {
                lrepres = " select to_char(sysdate, 'ddmmyyyy') data_geracao, rpad(a.cnpj,14,' ') cnpj, " +
                        " to_char(sysdate, 'hhmmss') horario " +
                        " from sist_empresa a " +
                        " where a.empresa = " + _empresa +
                        " and a.filial = " + _filial;

                #region Data Geração e CNPJ

                v_conexao = Classe.ConexaoBanco();
                v_comm = Classe.ConexaoComando(lrepres);
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;

                try
                {
                    v_conexao.Open();
                    var dbReader = Classe.DBReader();
                    dbReader = v_comm.ExecuteReader();
                    while (dbReader.Read())
                    {
                        dgeracao = dbReader["data_geracao"].ToString();
                        cnpj = dbReader["cnpj"].ToString();
                        hora = dbReader["horario"].ToString();
                    }
                }
                catch (Exception)
                {
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                    auxFile.Close();
                }

                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                #endregion

                // Header record: 001, the 14-character CNPJ padded by rpad, REM, the 8-character
                // date, the 6-character horario text and the fixed 0000022. That is 41 characters
                // when the database values have their padded widths.
                a1 = "001" + cnpj + "REM" + dgeracao + hora + "0000022";

                auxFile.WriteLine(a1);

                // Seller record 003 for the order: the code padded to 10, the name passed through
                // f_sist_translate and padded to 30, then A.
                lrepres = " select rpad(a.repres,10,' ') repres, rpad(f_sist_translate(b.nome), 30, ' ') nome "+
                          " from coml_pedido a, v_coml_repres b " +
                          " where a.pedido = '"+ v_codigo_pedido + "' " +
                          " and a.empresa = "+ _empresa + " " +
                          " and a.filial = " + _filial + "  " +
                          " and b.codigo = a.repres";

                #region Repres

                v_conexao = Classe.ConexaoBanco();
                v_comm = Classe.ConexaoComando(lrepres);
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;

                try
                {
                    v_conexao.Open();
                    var dbReader = Classe.DBReader();
                    dbReader = v_comm.ExecuteReader();
                    while (dbReader.Read())
                    {
                        linha = "003" + dbReader["repres"].ToString() + dbReader["nome"].ToString()  +
                                "A";

                        // Counts detail lines only; the header is not counted, and the 099 trailer
                        // reports this total.
                        auxNomeArquivo = auxNomeArquivo + 1;
                        auxFile.WriteLine(linha);
                    }
                }
                catch (Exception)
                {
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                    auxFile.Close();
                }

                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                #endregion

                // The customer record 004 is written only for cupom type D; other types go
                // straight to the products.
                if (v_tipo_cupom == "D")
                {
                    lrepres = " select rpad(f_sist_translate(nome),60, ' ') nome, " +
                    " codigo, " +
                    " cpf_cnpj" +
                    " from v_coml_cliente " +
                    " where codigo = " +
                    " (select cliente from coml_pedido " +
                    " where pedido = '" + v_codigo_pedido + "' " +
                    " and empresa = " + _empresa + " " +
                    " and filial = " + _filial + ")";

                #region

                v_conexao = Classe.ConexaoBanco();
                    v_comm = Classe.ConexaoComando(lrepres);
                    v_comm.Connection = v_conexao;
                    v_comm.CommandType = CommandType.Text;

                    try
                    {
                        v_conexao.Open();
                        var dbReader = Classe.DBReader();
                        dbReader = v_comm.ExecuteReader();
                        var vazio = string.Empty;
                        while (dbReader.Read())
                        {
                            vazio = string.Empty;

                            // Record 004 layout: 004, code padded to 15, document to 14, the name
                            // (60 wide from rpad), 227 spaces, A, 159 spaces, 8 zeros, 386 spaces,
                            // 13 zeros and N, 887 characters in total. PadRight only pads, so a
                            // longer code or document pushes every later column to the right.
                            linha = "004" + dbReader["codigo"].ToString().PadRight(15, ' ') + dbReader["cpf_cnpj"].ToString().PadRight(14, ' ') + dbReader["nome"].ToString() + vazio.PadRight(227, ' ') +
                                    "A" + vazio.PadRight(159, ' ') + vazio.PadRight(8, '0') + vazio.PadRight(386, ' ') +
                                    vazio.PadRight(13, '0') + "N";

                            auxNomeArquivo = auxNomeArquivo + 1;
                            auxFile.WriteLine(linha);

                        }
                    }
                    catch (Exception)
                    {
                        v_comm.Dispose();
                        v_conexao.Dispose();
                        v_conexao.Close();
                        auxFile.Close();
                    }

                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();

                    #endregion
                }

                // Products of the order, services excluded. preco_unitario is the unit price plus
                // IPI per unit rounded to 2, plus the discount per unit, with the dot removed to
                // give cents. For price 10.00, IPI 2.00, discount 1.00 and quantity 4, this is
                // 10.50 + 0.25 = 10.75, formatted 10.75 and sent as 1075.
                lrepres = " select F_SIST_TIRA_ESPACO_BRANCO(a.produto) produto, " +
                " rpad(f_sist_translate(a.desc_produto), 40, ' ') desc_produto, " +
                " a.unidade_uso, " +
                " rpad(f_sist_translate(a.desc_complementar), 30, ' ') desc_complementar, " +
                " decode(a.data_inativo, null, 'A', 'I') inativo, " +
                " nvl(a.situacao_tributaria, 101) situacao_tributaria, " +
                " replace(ltrim(to_char(round(b.preco_unitario + (b.valor_ipi / b.qtde),'2') + (b.valor_desconto / b.qtde),'999999999.99')),'.','') preco_unitario, " +
                " f_sist_tira_char(a.classif_fiscal) ncm " +
                " from v_enge_produto_cadastro a, coml_pedido_itens b " +
                " where a.empresa = " + _empresa + " " +
                " and b.empresa = a.empresa " +
                " and b.filial = " + _filial + " " +
                " and b.pedido = '" + v_codigo_pedido + "' " +
                " and a.tipo_produto <> 'S' " +
                " and a.produto = b.produto ";

            #region

            v_conexao = Classe.ConexaoBanco();
                v_comm = Classe.ConexaoComando(lrepres);
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;

                try
                {
                    v_conexao.Open();
                    var dbReader = Classe.DBReader();
                    dbReader = v_comm.ExecuteReader();
                    while (dbReader.Read())
                    {
                        // Average cost from cust_produto_compra, truncated to 3 decimals with the
                        // dot removed: 5.1234 becomes 5.123 and then 5123. An empty result is
                        // padded to 13 zeros in the record.
                        var custo_medio = Classe.DBRetornaValor("" + 
                                " select  " +
                                " replace(ltrim(to_char(trunc(nvl(b.custo_medio,0),'3'),'999999999.999')),'.','') " +
                                " from cust_produto_compra b " +
                                " where b.produto = '" + dbReader["produto"].ToString() + "' " +
                                " and b.empresa = " + _empresa + " " +
                                " and b.filial = " + _filial + " " +
                                " and rownum = 1 " +
                                " order by ultima_atualizacao desc ");
                        cinativo = dbReader["inativo"].ToString();
                        var situacao_tributaria = dbReader["situacao_tributaria"].ToString();
                        var cicms = "N";
                        // Maps situacao_tributaria to an ICMS letter in two passes. The first
                        // handles two-digit codes: 0 and 20 give T, 10/30/60/70 give F, 40 gives
                        // I. The second overrides it for three-digit codes: 101/102/900 give T,
                        // 103/300 give I, 400 gives N, and 201/202/203/500 give F. Any other code,
                        // such as 41, keeps the default N; the nvl default 101 gives T.
                        if ((situacao_tributaria == "0") || (situacao_tributaria == "20"))
                        {
                            cicms = "T";
                        }
                        else
                            if ((situacao_tributaria == "10") || (situacao_tributaria == "30") ||
                                (situacao_tributaria == "60") || (situacao_tributaria == "70"))
                            cicms = "F";
                        else
                            if (situacao_tributaria == "40")
                            cicms = "I";

                        if ((situacao_tributaria == "101") || (situacao_tributaria == "102") ||
                            (situacao_tributaria == "900"))
                        {
                            cicms = "T";
                        }
                        else
                            if ((situacao_tributaria == "103") || (situacao_tributaria == "300"))
                            cicms = "I";
                        else
                            if (situacao_tributaria == "400")
                            cicms = "N";
                        else
                            if ((situacao_tributaria == "201") || (situacao_tributaria == "202") ||
                                (situacao_tributaria == "203") || (situacao_tributaria == "500"))
                            cicms = "F";

                        // Rate for taxed products as four characters padded on the right with
                        // zeros, so 17 becomes 1700 and 12 becomes 1200. nvl supplies 17 only when
                        // a row exists with a null rate. With no row the result is empty, and the
                        // state rate from F_SIST_ICMS_ESTADO is queried instead.
                        var perc_icms = Classe.DBRetornaValor("select rpad(to_char(nvl(perc_icms, 17)),4,'0') from fisc_classif_fiscal " +
                                    " where f_sist_tira_char(codigo) = '" + dbReader["ncm"].ToString() + "' " +
                                    " and rownum = 1");

                        // Only products with letter T carry a rate; every other letter sends 0000.
                        if (cicms == "T")
                        {
                            if (perc_icms.Length > 0)
                                aicms = perc_icms;
                            else
                            {
                                perc_icms = Classe.DBRetornaValor("select rpad(to_char(F_SIST_ICMS_ESTADO(f_sist_codigo_cidade_empresa(" + _empresa + ", " + _filial + "))),4,'0') from dual");
                                aicms = perc_icms;
                            }
                        }
                        else
                            aicms = "0000";


                        // Record 005 layout: 005, product 20, description 40, unit 3, complement
                        // 30, two blank fields of 30, A or I, tax code left-padded to 3 (0 becomes
                        // 000), the letter, the 4-character rate, T, cost 13, UF 0 N, NCM 10, 00S,
                        // then 13 zeros and 7 zeros. That is 218 characters when no value exceeds
                        // its width.
                        var fprod = dbReader["produto"].ToString().PadRight(20, ' ');
                        var fdesc = dbReader["desc_produto"].ToString().PadRight(40, ' ');
                        var fund = dbReader["unidade_uso"].ToString().PadRight(3, ' ');
                        var fdescc = dbReader["desc_complementar"].ToString().PadRight(30, ' ');
                        var fncm = dbReader["ncm"].ToString().PadRight(10, ' ');
                        var fvlabcf = custo_medio.ToString().PadLeft(13, '0');
                        var cinativo_liv = string.Empty;
                        linha = "005" + fprod + fdesc + fund + fdescc + cinativo_liv.PadRight(30, ' ') +
                                cinativo_liv.PadRight(30, ' ') + cinativo + situacao_tributaria.PadLeft(3, '0') +
                                cicms + aicms + "T" + fvlabcf + "UF 0 N" +
                                fncm + "00S" + cinativo_liv.PadRight(13, '0') + cinativo_liv.PadRight(7, '0');

                        auxNomeArquivo = auxNomeArquivo + 1;

                        auxFile.WriteLine(linha);
                    }
                }
                catch (Exception)
                {
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                    auxFile.Close();
                }

                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                #endregion

                // Runs the same product query a second time, so all 006 price records follow all
                // 005 product records, one 006 per product row.
                v_conexao = Classe.ConexaoBanco();
                v_comm = Classe.ConexaoComando(lrepres);
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;

                #region

                try
                {
                    v_conexao.Open();
                    var dbReader = Classe.DBReader();
                    dbReader = v_comm.ExecuteReader();
                    while (dbReader.Read())
                    {
                        var fprod_f = dbReader["produto"].ToString().PadRight(20, ' ');
                        var fpreco_totalf = dbReader["preco_unitario"].ToString().PadLeft(13, '0');
                        var flivro = string.Empty;

                        // Record 006: 006, product 20, 999, 7 spaces and the price in cents
                        // left-padded with zeros to 13. For example, 1075 becomes 0000000001075,
                        // giving a 46-character line.
                        linha = "006" + fprod_f + "999" + flivro.PadRight(7, ' ') +
                                fpreco_totalf;

                        auxNomeArquivo = auxNomeArquivo + 1;

                        auxFile.WriteLine(linha);
                    }
                }
                catch (Exception)
                {
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                    auxFile.Close();
                }

                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                #endregion
            }
            catch
            {   
                auxFile.Close();
            }

            // Trailer 099 followed by the detail count as ten digits: 7 detail lines give
            // 0990000000007.
            var tot_nomeArquivo = auxNomeArquivo.ToString("D10");
            a1 = "099" + tot_nomeArquivo;
            auxFile.WriteLine(a1);
            auxFile.Close();

            v_conexao = Classe.ConexaoBanco();
            v_comm = Classe.ConexaoComando(lrepres);

            // Flags the order as exported. On failure the method returns before recording the
            // file, so the REM number stays free and the next export reuses it.
            v_conexao = Classe.ConexaoBanco();
            v_comm = Classe.ConexaoComando(" " +
                     "update coml_pedido set gerado_arquivo_ecf = 'S' " +
                     "where empresa = " + _empresa + " " +
                     "and filial = " + _filial + " " +
                     "and pedido = '" + v_codigo_pedido + "'");


            #region

            try
            {
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;
                v_conexao.Open();
                v_comm.ExecuteNonQuery();
                v_conexao.Close();
            }
            catch (Exception)
            {
                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();
                return;
            }

            v_comm.Dispose();
            v_conexao.Dispose();
            v_conexao.Close();
            #endregion

            v_conexao = Classe.ConexaoBanco();
            v_comm = Classe.ConexaoComando(lrepres);

            v_conexao = Classe.ConexaoBanco();
            // Records the file. The six-digit text goes unquoted into the SQL, so 000042 is stored
            // as the number 42, and the next max(codigo)+1 turns that into 000043.
            v_comm = Classe.ConexaoComando("" +
                                           "insert into coml_arquivo_ecf " +
                                           "(codigo, sequencia, arquivo, data_geracao, tipo_arquivo," +
                                           "empresa, filial, pedido) " +
                                           " values ("+ qtde +", 1, 'RM" + qtde + ".R', sysdate, " +
                                           " 'REM', " + _empresa + ", " + _filial + ", '"+ v_codigo_pedido + "')");


            #region

            try
            {
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;
                v_conexao.Open();
                v_comm.ExecuteNonQuery();
                v_conexao.Close();
            }
            catch (Exception)
            {
                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();
                return;
            }

            v_comm.Dispose();
            v_conexao.Dispose();
            v_conexao.Close();
            #endregion
        }

        /// <summary>
        /// Builds a price-list remessa file RM&lt;number&gt;.R independent of any order. It holds
        /// one 005 record per product with a sale price in table 999 or no table and a fiscal
        /// classification, then one 006 price record per product, with header and 099 trailer as in
        /// gerar_remessa. The file of that number is deleted first so no earlier content remains;
        /// it is recorded as REM with the current v_codigo_pedido.
        /// </summary>
        private void gerar_produtos()
        {
            var linha = string.Empty;
            var ret = string.Empty;
            var a1 = string.Empty;
            var auxNomeArquivo = 0;
            var qtde = string.Empty;
            var dgeracao = string.Empty;
            var cnpj = string.Empty;
            var hora = string.Empty;
            var inativo = string.Empty;
            var aicms = string.Empty;
            OracleConnection v_conexao;
            OracleCommand v_comm;

            qtde = Classe.DBRetornaValor(@"	select lpad(to_char(nvl(max(codigo),0)+1),6,'0') from coml_arquivo_ecf " +
            "	where empresa = " + _empresa + " " +
            "	and filial = " + _filial + " " +
            "	and tipo_arquivo = 'REM' " +
            "	and sequencia = 1");

            var Srt = new FileInfo(@"C:\Norvale\Opaf\Monitora\Remessa\RM" + qtde + ".R");
            Srt.Delete();
            var auxFile = new StreamWriter(@"C:\Norvale\Opaf\Monitora\Remessa\RM" + qtde + ".R", true);

            try
            {
                inativo = " select to_char(sysdate, 'ddmmyyyy') data_geracao, rpad(a.cnpj,14,' ') cnpj, " +
                        " to_char(sysdate, 'hhmmss') horario " +
                        " from sist_empresa a " +
                        " where a.empresa = " + _empresa +
                        " and a.filial = " + _filial;

                #region DGeracao e o CNPJ

                v_conexao = Classe.ConexaoBanco();
                v_comm = Classe.ConexaoComando(inativo);
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;

                try
                {
                    v_conexao.Open();
                    var dbReader = Classe.DBReader();
                    dbReader = v_comm.ExecuteReader();
                    while (dbReader.Read())
                    {
                        dgeracao = dbReader["data_geracao"].ToString();
                        cnpj = dbReader["cnpj"].ToString();
                        hora = dbReader["horario"].ToString();
                    }
                }
                catch (Exception)
                {
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                    auxFile.Close();
                }

                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();
                a1 = "001" + cnpj + "REM" + dgeracao + hora + "0000022";
                auxFile.WriteLine(a1);

                #endregion

                // Prices come from cust_produto_venda; valor_liquido is used where preco_vista is
                // zero or null, and the dot is removed as in gerar_remessa.
                inativo = " select F_SIST_TIRA_ESPACO_BRANCO(a.produto) produto, " +
                " rpad(f_sist_translate(a.desc_produto), 40, ' ') desc_produto, " +
                " a.unidade_uso, " +
                " rpad(f_sist_translate(a.desc_complementar), 30, ' ') desc_complementar, " +
                " decode(a.data_inativo, null, 'A', 'I') inativo, " +
                " nvl(a.situacao_tributaria, 101) situacao_tributaria, " +
                " replace(ltrim(to_char(round(decode(nvl(b.preco_vista,0),0, b.valor_liquido),'2'),'999999999.99')),'.','') preco_unitario, " +
                " f_sist_tira_char(a.classif_fiscal) ncm " +
                " from v_enge_produto_cadastro a, cust_produto_venda b " +
                " where a.empresa = " + _empresa + " " +
                " and b.filial = " + _filial + " " +
                " and a.tipo_produto <> 'S' " +
                " and a.produto = b.produto " +
                " and b.empresa = a.empresa " +
                " and (b.preco_vista > 0 or b.valor_liquido > 0) " +
                " and (b.codigo_tabela = 999 or b.codigo_tabela is null) "+
                " and a.classif_fiscal is not null";

                #region 

                v_conexao = Classe.ConexaoBanco();
                v_comm = Classe.ConexaoComando(inativo);
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;

                try
                {
                    v_conexao.Open();
                    var dbReader = Classe.DBReader();
                    dbReader = v_comm.ExecuteReader();
                    while (dbReader.Read())
                    {
                        // This cost lookup applies F_SIST_TIRA_ESPACO_BRANCO to the stored product
                        // too, the same function used on the selected code, so both sides are
                        // compared in the same form.
                        var custo_medio = Classe.DBRetornaValor("" +
                                    "select  " +
                                    " replace(ltrim(to_char(trunc(nvl(b.custo_medio,0),'3'),'999999999.999')),'.','') " +
                                    "from cust_produto_compra b " +
                                    "where F_SIST_TIRA_ESPACO_BRANCO(b.produto) = '" + dbReader["produto"].ToString() + "' " +
                                    "and b.empresa = " + _empresa + " " +
                                    "and b.filial = " + _filial + " " +
                                    "and rownum = 1 " +
                                    "order by ultima_atualizacao desc ");

                        var cinativo = dbReader["inativo"].ToString();
                        var situacao_tributaria = dbReader["situacao_tributaria"].ToString();
                        var cicms = "N";
                        if ((situacao_tributaria == "0") || (situacao_tributaria == "20"))
                            cicms = "T";
                        else if ((situacao_tributaria == "10") || (situacao_tributaria == "30") || (situacao_tributaria == "60") || (situacao_tributaria == "70"))
                            cicms = "F";
                        else if (situacao_tributaria == "40")
                            cicms = "I";

                        if ((situacao_tributaria == "101") || (situacao_tributaria == "102") || (situacao_tributaria == "900"))
                            cicms = "T";
                        else if ((situacao_tributaria == "103") || (situacao_tributaria == "300"))
                            cicms = "I";
                        else if (situacao_tributaria == "400")
                            cicms = "N";
                        else if ((situacao_tributaria == "201") || (situacao_tributaria == "202") || (situacao_tributaria == "203") || (situacao_tributaria == "500"))
                            cicms = "F";

                        var perc_icms = Classe.DBRetornaValor("select rpad(to_char(nvl(perc_icms, 17)),4,'0') from fisc_classif_fiscal " +
                                   " where f_sist_tira_char(codigo) = '" + dbReader["ncm"].ToString() + "' " +
                                   " and rownum = 1");
                        if (cicms == "T")
                        {
                            if (perc_icms.Length > 0)
                                aicms = perc_icms;
                            else
                            {
                                perc_icms = Classe.DBRetornaValor("select rpad(to_char(F_SIST_ICMS_ESTADO(f_sist_codigo_cidade_empresa(" + _empresa + ", " + _filial + "))),4,'0') from dual");
                                aicms = perc_icms;
                            }
                        }
                        else
                            aicms = "0000";


                        var fprod = dbReader["produto"].ToString().PadRight(20, ' ');
                        var fdesc = dbReader["desc_produto"].ToString().PadRight(40, ' ');
                        var fund = dbReader["unidade_uso"].ToString().PadRight(3, ' ');
                        var fdescc = dbReader["desc_complementar"].ToString().PadRight(30, ' ');
                        var fncm = dbReader["ncm"].ToString().PadRight(10, ' ');
                        var fvlabcf = custo_medio.ToString().PadLeft(13, '0');
                        var finativo = string.Empty;
                        linha = "005" + fprod + fdesc + fund + fdescc + finativo.PadRight(30, ' ') +
                        finativo.PadRight(30, ' ') + cinativo + situacao_tributaria.PadLeft(3, '0') +
                        cicms + aicms + "T" + fvlabcf + "UF 0 N" +
                        fncm + "00S" + finativo.PadRight(13, '0') + finativo.PadRight(7, '0');


                        auxNomeArquivo = auxNomeArquivo + 1;

                        auxFile.WriteLine(linha);
                    }
                }
                catch (Exception)
                {
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                    auxFile.Close();
                }

                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                #endregion

                v_conexao = Classe.ConexaoBanco();
                v_comm = Classe.ConexaoComando(inativo);
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;

                #region

                try
                {
                    v_conexao.Open();
                    var dbReader = Classe.DBReader();
                    dbReader = v_comm.ExecuteReader();
                    while (dbReader.Read())
                    {
                        var fprod_f = dbReader["produto"].ToString().PadRight(20, ' ');
                        var fpreco_totalf = dbReader["preco_unitario"].ToString().PadLeft(13, '0');

                        var flivro = string.Empty;
                        linha = "006" + fprod_f + "999" + flivro.PadRight(7, ' ') +
                        fpreco_totalf;

                        auxNomeArquivo = auxNomeArquivo + 1;

                        auxFile.WriteLine(linha);
                    }
                }
                catch (Exception)
                {
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                    auxFile.Close();
                }

                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                #endregion
            }
            catch
            {
                auxFile.Close();
            }

            var tot_nomeArquivo = auxNomeArquivo.ToString("D10");
            a1 = "099" + tot_nomeArquivo;
            auxFile.WriteLine(a1);

            auxFile.Close();

            v_conexao = Classe.ConexaoBanco();
            v_comm = Classe.ConexaoComando(inativo);

            v_conexao = Classe.ConexaoBanco();
            v_comm = Classe.ConexaoComando("" +
                                           "insert into coml_arquivo_ecf " +
                                           "(codigo, sequencia, arquivo, data_geracao, tipo_arquivo," +
                                           "empresa, filial, pedido) " +
                                           " values (" + qtde + ", 1, 'RM" + qtde + ".R', sysdate, " +
                                           " 'REM', " + _empresa + ", " + _filial + ", '" + v_codigo_pedido + "')");


            #region

            try
            {
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;
                v_conexao.Open();
                v_comm.ExecuteNonQuery();
                v_conexao.Close();
            }
            catch (Exception)
            {
                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();
                return;
            }

            v_comm.Dispose();
            v_conexao.Dispose();
            v_conexao.Close();
            #endregion

            MessageBox.Show("Remessa de preços de produtos gerada com sucesso!");
        }

        /// <summary>
        /// Writes the product file read by the integrator, PRODUTO.TXT in the import folder. Rows
        /// go to PRODUTO.TMP, which is renamed only after the writer closes, so PRODUTO.TXT appears
        /// only as a complete file. Both names are deleted first because File.Move throws when the
        /// destination exists. On a database error the method returns and leaves PRODUTO.TMP
        /// without a PRODUTO.TXT; no coml_arquivo_ecf record is written for this file.
        /// </summary>
        private void gerar_produtos_dalrorix()
        {
            var linha = string.Empty;
            var ret = string.Empty;
            var a1 = string.Empty;
            var auxNomeArquivo = 0;
            var qtde = string.Empty;
            var inativo = string.Empty;
            var aicms = string.Empty;

            var Srt = new FileInfo(@"C:\DJSYSTEM\MONITOR\Importar\PRODUTO.TXT");
            Srt.Delete();
            Srt = new FileInfo(@"C:\DJSYSTEM\MONITOR\Importar\PRODUTO.TMP");
            Srt.Delete();
            var auxFile = new StreamWriter(@"C:\DJSYSTEM\MONITOR\Importar\PRODUTO.TMP", true);

            try
            {
                // Sale prices from table 1 or no table; both branches of the decode give
                // valor_liquido. The price keeps 3 decimals with the dot removed, so 12.5 becomes
                // 12.500 and then 12500. cod_barra falls back to the product code when there is no
                // master barcode, padded to 20.
                inativo = " select F_SIST_TIRA_ESPACO_BRANCO(a.produto) produto, " +
                " rpad(f_sist_translate(a.desc_produto), 40, ' ') desc_produto, " +
                " a.unidade_uso, " +
                " rpad(f_sist_translate(a.desc_complementar), 30, ' ') desc_complementar, " +
                " decode(a.data_inativo, null, 'A', 'I') inativo, " +
                " nvl(a.situacao_tributaria, 101) situacao_tributaria, " +
                " replace(ltrim(to_char(round(decode(nvl(b.preco_vista,0),0, b.valor_liquido, b.valor_liquido),'3'),'999999999.999')),'.','') preco_unitario, " +
                " f_sist_tira_char(a.classif_fiscal) ncm, " +
                " rpad(nvl(a.cod_barra_prod_mestre, a.produto), 20, ' ') cod_barra, " +
                " a.controla_estoque " +
                " from v_enge_produto_cadastro a, cust_produto_venda b " +
                " where a.empresa = " + _empresa + " " +
                " and b.filial = " + _filial + " " +
                " and a.tipo_produto <> 'S' " +
                " and a.produto = b.produto " +
                " and b.empresa = a.empresa " +
                " and (b.preco_vista > 0 or b.valor_liquido > 0) " +
                " and (b.codigo_tabela = 1 or b.codigo_tabela is null) " +
                " and a.classif_fiscal is not null";

                #region 

                var v_conexao = Classe.ConexaoBanco();
                var v_comm = Classe.ConexaoComando(inativo);
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;

                try
                {
                    v_conexao.Open();
                    var dbReader = Classe.DBReader();
                    dbReader = v_comm.ExecuteReader();
                    while (dbReader.Read())
                    {
                        dbReader["inativo"].ToString();
                        var situacao_tributaria = dbReader["situacao_tributaria"].ToString();
                        var cicms = "N";
                        if ((situacao_tributaria == "0") || (situacao_tributaria == "20"))
                            cicms = "T";
                        else if ((situacao_tributaria == "10") || (situacao_tributaria == "30") || (situacao_tributaria == "60") || (situacao_tributaria == "70"))
                            cicms = "F";
                        else if (situacao_tributaria == "40")
                            cicms = "I";

                        if ((situacao_tributaria == "101") || (situacao_tributaria == "102") || (situacao_tributaria == "900"))
                            cicms = "T";
                        else if ((situacao_tributaria == "103") || (situacao_tributaria == "300"))
                            cicms = "I";
                        else if (situacao_tributaria == "400")
                            cicms = "N";
                        else if ((situacao_tributaria == "201") || (situacao_tributaria == "202") || (situacao_tributaria == "203") || (situacao_tributaria == "500"))
                            cicms = "F";

                        var perc_icms = Classe.DBRetornaValor("select rpad(to_char(nvl(perc_icms, 17)),4,'0') from fisc_classif_fiscal " +
                                   " where f_sist_tira_char(codigo) = '" + dbReader["ncm"].ToString() + "' " +
                                   " and rownum = 1");
                        if (cicms == "T")
                        {
                            if (perc_icms.Length > 0)
                                aicms = perc_icms;
                            else
                            {
                                perc_icms = Classe.DBRetornaValor("select rpad(to_char(F_SIST_ICMS_ESTADO(f_sist_codigo_cidade_empresa(" + _empresa + ", " + _filial + "))),4,'0') from dual");
                                aicms = perc_icms;
                            }
                        }
                        else
                            aicms = "0000";

                        // When the state-rate fallback also returns nothing, 1700 is used.
                        if (aicms.Length == 0)
                            aicms = "1700";

                        var qtde_estoque = "";

                        // Stock from f_esto_qtde_x with 3 decimals and the dot removed,
                        // left-padded to 12. A stock of 5 becomes 5.000, then 5000, then
                        // 000000005000; a null becomes 0.
                        qtde_estoque = Classe.DBRetornaValor("select replace(ltrim(to_char(round(nvl(f_esto_qtde_x(" + _empresa + ", " + _filial + ", 1, '" +
                                                             dbReader["produto"].ToString() +"'), 0),'3'),'999999999.999')),'.','')" +
                                                             " from dual");
                        qtde_estoque = qtde_estoque.PadLeft(12, '0');

                        var fprod = dbReader["produto"].ToString().PadRight(20, ' ');
                        var fdesc = dbReader["desc_produto"].ToString().PadRight(40, ' ');

                        var foper = dbReader["desc_complementar"].ToString().PadRight(20, ' ');
                        var fund = dbReader["unidade_uso"].ToString().PadRight(4, ' ');
                        var fncm = dbReader["ncm"].ToString().PadRight(20, ' ');
                        var fpreco_totalf = dbReader["preco_unitario"].ToString().PadLeft(12, '0');
                        var fcod_barra = dbReader["cod_barra"].ToString().PadRight(20, ' ');

                        // One fixed-width line per product with no record-type prefix: product 20,
                        // barcode 20, description 40, complement, unit 4, price 12, 000000, the
                        // ICMS letter and 4-character rate. Fixed blanks, zero runs, flags and the
                        // placeholder names follow, then stock 12 and the controla_estoque flag.
                        // The complement is 30 wide, since rpad in SQL made it 30 and PadRight(20)
                        // never shortens.
                        linha =  fprod + fcod_barra +
                                fdesc + foper + fund +  
                                fpreco_totalf + "000000" + cicms + aicms + "" + 
                                "".PadRight(65, ' ')  + "NSNNN" + "".PadRight(6, ' ') + "Grupo" + "".PadRight(25, ' ') + //Grupo
                                "".PadRight(6, ' ') + "Dep" + "".PadRight(27, ' ') + //Departamento
                                "".PadRight(6, ' ') + "Marca" + "".PadRight(25, ' ') + //Marca
                                "".PadRight(6, ' ') + "V" + "".PadRight(29, ' ') + //Validade que não é realmente a validade
                                "000000000000" +
                                 fncm + "000000" + "".PadRight(20, ' ') + "".PadRight(20, ' ') + "".PadRight(20, ' ') +
                                "000000000000000000000000000000000000000000000000N" + 
                                qtde_estoque + "000       " +
                                dbReader["controla_estoque"].ToString()  +
                                "".PadRight(9, ' ') + " " + "".PadRight(5, ' ') + " " + "".PadRight(20, ' ') + "".PadRight(10, ' ') +
                                "000000000000000000000000000000000000 " + "".PadRight(4, ' ') + "000000000000000";

                        auxNomeArquivo = auxNomeArquivo + 1;

                        auxFile.WriteLine(linha);
                    }
                }
                catch (Exception)
                {
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                    auxFile.Close();
                    return;
                }

                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                #endregion
            }
            catch
            {
                auxFile.Close();
                return;
            }
            auxFile.Close();

            File.Move(@"C:\DJSYSTEM\MONITOR\Importar\PRODUTO.TMP", @"C:\DJSYSTEM\MONITOR\Importar\PRODUTO.TXT");

            MessageBox.Show("Remessa de preços de produtos gerada com sucesso!");
        }

        /// <summary>
        /// Writes a remessa file of payment conditions. It holds a 001 header, one 009 record per
        /// row of coml_cupom_cond_pagto, one 024 record per row of coml_cupom_cond_pagto_det, and a
        /// 099 trailer counting the 009 and 024 lines, and is then recorded as REM. The record
        /// bodies are assembled entirely in SQL and written as returned.
        /// </summary>
        private void gerar_cond_pagto()
        {
            var linha = string.Empty;
            var ret = string.Empty;
            var a1 = string.Empty;
            var auxNomeArquivo = 0;
            var qtde = string.Empty;
            var dgeracao = string.Empty;
            var cnpj = string.Empty;
            var hora = string.Empty;
            var lrepres = string.Empty;
            OracleConnection v_conexao;
            OracleCommand v_comm;

            qtde = Classe.DBRetornaValor(@"	select lpad(to_char(nvl(max(codigo),0)+1),6,'0') from coml_arquivo_ecf " +
            "	where empresa = " + _empresa + " " +
            "	and filial = " + _filial + " " +
            "	and tipo_arquivo = 'REM' "+
            "	and sequencia = 1");

            var Srt = new FileInfo(@"C:\Norvale\Opaf\Monitora\Remessa\RM" + qtde + ".R");
            Srt.Delete();
            var auxFile = new StreamWriter(@"C:\Norvale\Opaf\Monitora\Remessa\RM" + qtde + ".R", true);

            try
            {
                lrepres = " select to_char(sysdate, 'ddmmyyyy') data_geracao, rpad(a.cnpj,14,' ') cnpj, " +
                        " to_char(sysdate, 'hhmmss') horario " +
                        " from sist_empresa a " +
                        " where a.empresa = " + _empresa +
                        "  and a.filial = "+ _filial + "";

                #region Data Geração e CNPJ

                v_conexao = Classe.ConexaoBanco();
                v_comm = Classe.ConexaoComando(lrepres);
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;

                try {
                    v_conexao.Open();
                    var dbReader = Classe.DBReader();
                    dbReader = v_comm.ExecuteReader();
                    while (dbReader.Read())
                    {
                        dgeracao = dbReader["data_geracao"].ToString();
                        cnpj = dbReader["cnpj"].ToString();
                        hora = dbReader["horario"].ToString();
                    }
                }
                catch (Exception)
                {
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                    auxFile.Close();
                }

                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                #endregion

                a1 = "001" + cnpj + "REM" + dgeracao + hora + "0000022";

                auxFile.WriteLine(a1);

                // Record 009: code padded to 2, the description at 30 and again at 20, tipo,
                // vista_prazo, the digits 999, tipo_tef (blank when null) and ativo. Then come
                // limite_troco in cents padded to 13 (50.50 gives 0000000005050) and four
                // one-character flags.
                lrepres = "select '009'||" +
                          " lpad(to_char(codigo),2,'0') || " +
                          " rpad(descricao,30,' ')|| " +
                          " rpad(descricao,20,' ')|| " +
                          " rpad(tipo,1,' ')||" +
                          " rpad(vista_prazo,1,' ')||" +
                          " 999|| " +
                          " rpad(nvl(tipo_tef,' '),1,' ')||" +
                          " rpad(ativo,1,' ')||" +
                          " lpad(to_char(nvl(limite_troco*100,0)),13,'0')||" +
                          " rpad(valida_credito,1,' ')||" +
                          " rpad(cliente_vinculado,1,' ')||" +
                          " rpad(cliente_cadastrado,1,' ')||" +
                          " rpad(cliente_ativo,1,' ')  linha" +
                          " from coml_cupom_cond_pagto" +
                          " where empresa = "+ _empresa + " " +
                          " and filial = " + _filial + "";

                #region

                v_conexao = Classe.ConexaoBanco();
                v_comm = Classe.ConexaoComando(lrepres);
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;

                try
                {
                    v_conexao.Open();
                    var dbReader = Classe.DBReader();
                    dbReader = v_comm.ExecuteReader();
                    while (dbReader.Read())
                    {
                        linha = dbReader["linha"].ToString();
                        
                        auxNomeArquivo = auxNomeArquivo + 1;

                        auxFile.WriteLine(linha);
                    }
                }
                catch (Exception)
                {
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                    auxFile.Close();
                }

                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                #endregion

                // Record 024: code padded to 4, description 30, valor_minimo in cents to 13,
                // prazos to 200, and four percentages times 100 to 13 each (2.5 percent gives
                // 0000000000250). Then come limite_alter_dias to 3, the condition code to 2,
                // tipo_juros, status, and perc_desc_max_super at 13 a second time.
                lrepres = @"select 
                        '024'||
                        lpad(to_char(codigo),4,'0') ||
                        rpad(descricao,30,' ')|| 
                        lpad(to_char(nvl(valor_minimo*100,0)),13,'0')||                        
                        rpad(prazos,200,' ')|| 
                        lpad(to_char(nvl(perc_desc_padrao*100,0)),13,'0')||
                        lpad(to_char(nvl(perc_acresc_padrao*100,0)),13,'0')||
                        lpad(to_char(nvl(perc_desc_max_oper*100,0)),13,'0')||
                        lpad(to_char(nvl(perc_desc_max_super*100,0)),13,'0')||
                        lpad(to_char(limite_alter_dias),3,'0')||
                        lpad(to_char(codigo_cond_pagto),2,'0')||
                        tipo_juros||
                        status||
                        lpad(to_char(nvl(perc_desc_max_super*100,0)),13,'0') linha
                        from coml_cupom_cond_pagto_det
                        where empresa = " + _empresa + @"
                        and filial = " + _filial + @"";

                #region

                v_conexao = Classe.ConexaoBanco();
                v_comm = Classe.ConexaoComando(lrepres);
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;

                try
                {
                    v_conexao.Open();
                    var dbReader = Classe.DBReader();
                    dbReader = v_comm.ExecuteReader();
                    while (dbReader.Read())
                    {
                        linha = dbReader["linha"].ToString();

                        auxNomeArquivo = auxNomeArquivo + 1;

                        auxFile.WriteLine(linha);
                    }
                }
                catch (Exception)
                {
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                    auxFile.Close();
                }

                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                #endregion
            }
            catch
            {
                auxFile.Close();
            }

            var tot_nomeArquivo = auxNomeArquivo.ToString("D10");
            a1 = "099" + tot_nomeArquivo;
            // A catch above may already have closed the writer, in which case this write raises
            // ObjectDisposedException. Returning here also skips the REM record, so a failed
            // export leaves its number unused.
            try
            {
                auxFile.WriteLine(a1);
            }
            catch (ObjectDisposedException)
            {
                return;
            }

            auxFile.Close();

            v_conexao = Classe.ConexaoBanco();
            v_comm = Classe.ConexaoComando(lrepres);

            v_conexao = Classe.ConexaoBanco();
            v_comm = Classe.ConexaoComando("" +
                                           "insert into coml_arquivo_ecf " +
                                           "(codigo, sequencia, arquivo, data_geracao, tipo_arquivo," +
                                           "empresa, filial, pedido) " +
                                           " values ("+ qtde +", 1, 'RM" + qtde + ".R', sysdate, " +
                                           " 'REM', " + _empresa + ", " + _filial + ", '"+ v_codigo_pedido + "')");


            #region

            try
            {
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;
                v_conexao.Open();
                v_comm.ExecuteNonQuery();
                v_conexao.Close();
            }
            catch (Exception)
            {
                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();
                return;
            }

            v_comm.Dispose();
            v_conexao.Dispose();
            v_conexao.Close();
            #endregion

            MessageBox.Show("Remessa de condições de pagamento gerada com sucesso!");
        }

        /// <summary>
        /// Sends the current order to the SOAP service as a DAV through gravarDav, with the XML
        /// built by string concatenation. It holds the establishment CNPJ and version, then a dav
        /// element with the numeric order id, the total net of the order discount and the
        /// observation. One xml.ProdutoXml follows per non-service item, then customer, seller and,
        /// when v_financeiro is S, one xml.ParcelaXml per title. The XML goes to tbXML and the
        /// service's answer to tbNota and a message box.
        /// </summary>
        private void gerar_venda()
        {
            var retwebservice = string.Empty;

            ip_servidor = Classe.DBRetornaValor("select f_sist_valor_parametrodef(" + _empresa + "," + _filial + ", 959, '127.0.0.1') from dual");
            // The host comes from parameter 959 of this company and branch, with a local default
            // when the parameter is not set.
            web.Url = "http://" + ip_servidor + ":8080/WSOPaf?wsdl";
            var str = "";
            int iProduto = 0;
            var xm = "";
            str = "<xml.ArquivoXml><estabelecimento><cnpj>";

            var ltxt = " select to_char(a.cnpj)  from sist_empresa a " +
                        " where a.empresa = " + _empresa +
                        " and a.filial = " + _filial;

            var v_cnpj = Classe.DBRetornaValor(ltxt);
            str = str + v_cnpj + "</cnpj><versaoXml>022</versaoXml></estabelecimento>";
            var d1st = Convert.ToString(DateTime.Now);

            // Goods total: the sum of unit price rounded to 2 times quantity, plus the summed IPI,
            // truncated to 2 decimals, with services excluded. With no qualifying items the sum is
            // NULL and the text is empty.
            ltxt = " select ltrim(to_char(trunc(sum(round(b.preco_unitario,2) * b.qtde) + sum(valor_ipi),'2'),'999999999.99')) " +
                    " from coml_pedido_itens b, v_enge_produto_cadastro d " +
                    " where b.empresa = " + _empresa +
                    " and b.filial = " + _filial +
                    " and b.pedido = '" + v_codigo_pedido + "' " +
                    " and d.produto = b.produto " +
                    " and d.tipo_produto <> 'S' " +
                    " and d.empresa = b.empresa ";

            var vitenstotal = Classe.DBRetornaValor(ltxt);

            ltxt = " select ltrim(to_char(trunc(sum(e.desconto),'2'),'999999999.99'))" +
                    " from coml_pedido e" +
                    " where e.empresa = " + _empresa +
                    " and e.filial = " + _filial +
                    " and e.pedido = '" + v_codigo_pedido + "'";

            var vdesconto = Classe.DBRetornaValor(ltxt);

            // The Oracle format '999999999.99' prints zero as .00 after ltrim, so an empty or zero
            // discount is normalised to 0.00 before parsing.
            if (vdesconto == string.Empty)
                vdesconto = "0.00";
            if (vdesconto == ".00")
                vdesconto = "0.00";
            if (vdesconto == ",00")
                vdesconto = "0.00";

            if (vitenstotal == string.Empty)
            {
                MessageBox.Show("Pedido sem produtos para gerar cupom!");
                return;
            }

            double vitenstotal2 = Convert.ToDouble(vitenstotal.Replace(".", ","));
            double vdesconto2 = 0;
            try
            {
                vdesconto2 = Convert.ToDouble(vdesconto.Replace(".", ","));
            }
            catch (Exception)
            {
                vdesconto2 = 0;
            }

            vitenstotal2 = vitenstotal2 - vdesconto2;

            // Formats the net total back to dot-decimal text. In a comma-decimal culture, 1234.5
            // formats as 1.234,50; removing dots gives 1234,50, and swapping the comma gives
            // 1234.50.
            var aux = vitenstotal2.ToString("N2");

            aux = aux.Replace(".", "");

            aux = aux.Replace(",", ".");

            string vvendedor = "";
            string vcliente = "";
            ltxt = " select a.cliente, c.nome, c.cpf_cnpj, d.nome vendedor, a.repres, nvl(a.obs,'.') obs," +
                    " e.placa, e.km " +
                    " from coml_pedido a, v_coml_cliente c, v_coml_repres d, coml_nota e " +
                    " where a.empresa = " + _empresa +
                    " and a.filial = " + _filial +
                    " and a.pedido = '" + v_codigo_pedido + "' " +
                    " and c.codigo = a.cliente " +
                    " and d.codigo = a.repres" +
                    " and e.pedido(+) = A.PEDIDO" +
                    " and e.empresa(+) = A.EMPRESA" +
                    " and e.filial(+) = a.filial" +
                    " and rownum = 1";

            var v_conexao = Classe.ConexaoBanco();
            var v_comm = Classe.ConexaoComando(ltxt);
            v_comm.Connection = v_conexao;
            v_comm.CommandType = CommandType.Text;

            try
            {
                v_conexao.Open();
                var dbReader = Classe.DBReader();
                dbReader = v_comm.ExecuteReader();
                while (dbReader.Read())
                {
                    // onlyNumbers keeps just the digits of the order code, so PD-00123 is sent as
                    // 00123.
                    str = str + "<dav><idDocSg>" + onlyNumbers(v_codigo_pedido) +
                          "</idDocSg><titulo>PEDIDO</titulo><valor>" + aux + "</valor>";

                    str = str + "<tabelaPreco>999</tabelaPreco>";
                    str = str + "<observacao1>" + dbReader["obs"].ToString() + "</observacao1>" +
                          "<observacao2>.</observacao2>" +
                          "<observacao3>.</observacao3>" +
                          "<observacao4>.</observacao4>" +
                          "<observacao5>.</observacao5>";
                    str = str + "<tipo>D</tipo>";
                    vdesconto = vdesconto.Replace(",", ".");
                    str = str + "<desconto>" + vdesconto + "</desconto>";
                    str = str + "<operador>SUPORTE</operador>";
                    str = str + "<operadorAutorizouDesconto>SUPORTE</operadorAutorizouDesconto>";

                    // Seller and customer codes are kept for the vendedor and cliente elements
                    // written after the product list.
                    vvendedor = dbReader["repres"].ToString();
                    vcliente = dbReader["cliente"].ToString();
                }
            }
            catch (Exception)
            {
                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();
            }

            v_comm.Dispose();
            v_conexao.Dispose();
            v_conexao.Close();

            str = str + "<produtos>";
            ltxt = "select F_SIST_TIRA_ESPACO_BRANCO(b.produto) produto," +
                   "a.cliente, c.nome, ltrim(to_char(trunc(b.qtde,'3'),'999999999.999')) qtde," +
                    " ltrim(to_char(round(b.preco_unitario + (b.valor_ipi / b.qtde),'2') + (b.valor_desconto / b.qtde),'999999999.99')) preco," +
                    " c.cpf_cnpj," +
                    " ltrim(to_char(round(b.valor_desconto / b.qtde,'2'),'999999999.99')) desconto" +
                    " from coml_pedido a, coml_pedido_itens b, v_coml_cliente c, v_enge_produto_cadastro d" +
                    " where a.empresa = " + _empresa +
                    " and a.filial = " + _filial +
                    " and a.pedido = '" + v_codigo_pedido + "'" +
                    " and b.pedido = a.pedido" +
                    " and b.filial = a.filial" +
                    " and b.empresa = a.empresa" +
                    " and c.codigo = a.cliente" +
                    " and d.produto = b.produto" +
                    " and d.tipo_produto <> 'S'" +
                    " and d.empresa = b.empresa ";

            v_conexao = Classe.ConexaoBanco();
            v_comm = Classe.ConexaoComando(ltxt);
            v_comm.Connection = v_conexao;
            v_comm.CommandType = CommandType.Text;

            try
            {
                v_conexao.Open();
                var dbReader = Classe.DBReader();
                dbReader = v_comm.ExecuteReader();
                while (dbReader.Read())
                {
                    iProduto = iProduto + 1;
                    // The quantity gets a leading 0 because the Oracle format prints 0.5 as .500.
                    // The result is 0.500, and a quantity of 2 is sent as 02.000.
                    str = str + "<xml.ProdutoXml>" +
                          "<idProduto>" + dbReader["produto"].ToString() + "</idProduto>" +
                          "<ordem>" + iProduto + "</ordem>" +
                          "<quantidade>0" + dbReader["qtde"].ToString() + "</quantidade>" +
                          "<valor>" + dbReader["preco"].ToString() + "</valor>" +
                          "<status></status>" +
                          "<desconto>" + dbReader["desconto"].ToString() + "</desconto>" +
                          "<acrescimo>0.00</acrescimo></xml.ProdutoXml>";
                }
            }
            catch (Exception)
            {
                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();
            }
            v_comm.Dispose();
            v_conexao.Dispose();
            v_conexao.Close();

            str = str + "</produtos>";
            // The closing customer and seller elements use the codes read above; both are empty
            // when the order query returned no row.
            str = str + "<cliente><id>" + vcliente + "</id></cliente>";
            str = str + "<vendedor><id>" + vvendedor + "</id></vendedor>";

            if (v_financeiro == "S")
            {
                iProduto = 0;
                double dvalor_titulo = 0;
                str = str + "<financeiro>";

                // Number of titles of the order, used to split the net total evenly across
                // parcels.
                var v_qtde_pedido = Classe.DBRetornaValor("select to_char(count(*)) " +
                        "from coml_pedido a, coml_pedido_titulo b " +
                        "where a.empresa = " + _empresa + " " +
                        "and a.filial = " + _filial + " " +
                        "and a.pedido = '" + v_codigo_pedido + "' " +
                        "and b.pedido = a.pedido " +
                        "and b.empresa = a.empresa " +
                        "and b.filial = a.filial");

                // Titles in due-date order. condicao_pagto is 1 when the order's condition is 0,
                // the title's condition when the order's is null, and otherwise the order's own.
                ltxt = " select " +
                        " decode(a.condicao_pagto, 0, 1, null, b.condicao_pagto, a.condicao_pagto) condicao_pagto, " +
                        " b.valor_titulo, " +
                        " to_char(b.vencto, 'dd/mm/yyyy') data_vencto, " +
                        " b.vencto, " +
                        " a.data_sistema, " +
                        " decode(b.vencto, a.data_sistema, '01', '02') cond_pagto" +
                        " from coml_pedido a, coml_pedido_titulo b" +
                        " where a.empresa = " + _empresa +
                        " and a.filial = " + _filial +
                        " and a.pedido = '" + v_codigo_pedido + "'" +
                        " and b.pedido = a.pedido" +
                        " and b.empresa = a.empresa" +
                        " and b.filial = a.filial" +
                        " order by b.vencto asc";

                v_conexao = Classe.ConexaoBanco();
                v_comm = Classe.ConexaoComando(ltxt);
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;

                try
                {
                    v_conexao.Open();
                    var dbReader = Classe.DBReader();
                    dbReader = v_comm.ExecuteReader();
                    while (dbReader.Read())
                    {
                        // Maps the condition to the coupon payment form through cond_pagto_cupom,
                        // with 1 when that column is null.
                        var cond_pagto = Classe.DBRetornaValor("select to_char(nvl(cond_pagto_cupom, 1)) " +
                                    "from coml_condicoes_pagto " +
                                    "where empresa = " + _empresa + " " +
                                    "and codigo = " + dbReader["condicao_pagto"].ToString() + "");

                        iProduto = iProduto + 1;

                        str = str + "<xml.ParcelaXml>" + "<idForma>" + cond_pagto + "</idForma>" +
                                  "<ordem>" + iProduto + "</ordem>";

                        // dvalor is the gross goods total and vdesconto4 the order discount, both
                        // parsed again for each parcel with the same comma-culture conversion.
                        double dvalor = Convert.ToDouble(vitenstotal.Replace(".", ","));
                        double vdesconto4 = 0;

                        try
                        {
                            vdesconto4 = Convert.ToDouble(vdesconto.Replace(".", ","));
                        }
                        catch (Exception)
                        {
                            vdesconto4 = 0;
                        }

                        // Each parcel is (goods total minus discount) / title count, rounded to 2.
                        // When there are several, the last one takes the remainder so the parcels
                        // add up exactly: 100.00 over 3 titles gives 33.33, 33.33 and 100.00 -
                        // 66.66 = 33.34.
                        double v_qtde_pedido2 = Convert.ToInt16(v_qtde_pedido);
                        double dvalor_titulo_pedido = Math.Round((dvalor - vdesconto4) / v_qtde_pedido2, 2);

                        if (Convert.ToDouble(v_qtde_pedido) > 1)
                            if (iProduto == Convert.ToInt16(v_qtde_pedido))
                                dvalor_titulo_pedido = Math.Round((dvalor - vdesconto4) - dvalor_titulo, 2);

                        dvalor_titulo = dvalor_titulo + dvalor_titulo_pedido;

                        // Converted to dot-decimal text the same way as the order total.
                        var cvalor_titulo = dvalor_titulo_pedido.ToString("N2");
                        cvalor_titulo = cvalor_titulo.Replace(".", "");
                        cvalor_titulo = cvalor_titulo.Replace(",", ".");

                        str = str + "<valor>" + cvalor_titulo + "</valor>" +
                                    "<dataVencimento>" + dbReader["data_vencto"].ToString() + "</dataVencimento></xml.ParcelaXml>";
                    }
                }
                catch (Exception)
                {
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                }
                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                str = str + "</financeiro>";
            }

            str = str + "</dav></xml.ArquivoXml>";

            xm = str;

            tbXML.Text = str;
            // A failed call shows a connection message and leaves retwebservice empty; the empty
            // answer is still displayed and written to tbNota.
            try
            {
                retwebservice = web.gravarDav(xm);
            }
            catch (Exception)
            {
                MessageBox.Show(@"Erro ao conectar no servidor de Webservice!");
            }

            MessageBox.Show(new Form() { TopMost = true }, retwebservice, @"Resposta do Servidor:", MessageBoxButtons.OK, MessageBoxIcon.Information);

            tbNota.Text = retwebservice;
        }

        /// <summary>
        /// Writes the pre-sale file &lt;number&gt;.djp for the current order into the import
        /// folder. It holds a PRE header line with customer, totals, seller and address, then one
        /// PIT line per non-service item, all pipe-separated. The file is then recorded as REM with
        /// the same number, and verifica_cupom's delete takes effect only once that record exists.
        /// The number is the next REM code padded to eight digits and stays in v_cod_arquivo for
        /// verifica_cupom and verificar_remessa_dalrorix.
        /// </summary>
        private void gerar_prevenda_dalrorix()
        {
            //caso do DALRORIX.
            var v_valor_titulo = string.Empty;
            var v_ecf = string.Empty;
            var v_codigo = string.Empty;
            var icod_cliente = string.Empty;

            v_cod_arquivo = string.Empty;

            var linha = string.Empty;
            var a1 = string.Empty;
            var aicms = string.Empty;

            var iProduto = 0;
            var vcliente = string.Empty;
            string vitenstotal = string.Empty;

            // Eight-digit form of the next REM number, for example 00000042 after 41. It comes
            // from the same REM sequence as the six-digit RM files.
            v_cod_arquivo = Classe.DBRetornaValor(@"	select lpad(to_char(nvl(max(codigo),0)+1),8,'0') from coml_arquivo_ecf " +
            "	where empresa = " + _empresa + " " +
            "	and filial = " + _filial + " " +
            "	and tipo_arquivo = 'REM' " +
            "	and sequencia = 1");

            var Srt = new FileInfo(@"C:\DJSYSTEM\MONITOR\Importar\" + v_cod_arquivo + ".djp");

            // A leftover file with this number is removed first. If that fails, the method waits
            // seven seconds and retries once; on a second failure it returns without writing or
            // recording anything.
            try
            {
                Srt.Delete();
            }
            catch
            {
                Thread.Sleep(7000);
                try
                {
                    Srt.Delete();
                }
                catch
                {
                    return;
                }
            }

            // Append mode; the file of this name was just removed, so writing starts from an empty
            // file.
            var auxFile = new StreamWriter(@"C:\DJSYSTEM\MONITOR\Importar\" + v_cod_arquivo + ".djp", true);

            linha = "PRE";
            linha = linha + "|" + v_codigo_pedido;

            var d1st = Classe.DBRetornaValor("select trim(to_char(sysdate, 'ddmmyyyyhhmmss')) from dual");
            linha = linha + "|" + d1st;

            // Goods total: unit price times quantity summed with IPI and rounded to 2. Services
            // are excluded here and summed separately below.
            var  ltxt = " select ltrim(to_char(round(sum(b.preco_unitario * b.qtde) + sum(valor_ipi),2),'999999999.99')) " +
                    " from coml_pedido_itens b, v_enge_produto_cadastro d " +
                    " where b.empresa = " + _empresa +
                    " and b.filial = " + _filial +
                    " and b.pedido = '" + v_codigo_pedido + "' " +
                    " and d.produto = b.produto " +
                    " and d.tipo_produto <> 'S' " +
                    " and d.empresa = b.empresa ";

            var vitenstotal2 = Classe.DBRetornaValor(ltxt);

            var vdesconto = Classe.DBRetornaValor(" select ltrim(to_char(trunc(sum(e.desconto),'2'),'999999999.99'))" +
                    " from coml_pedido e" +
                    " where e.empresa = " + _empresa +
                    " and e.filial = " + _filial +
                    " and e.pedido = '" + v_codigo_pedido + "'");

            // Total quantity of the goods, with 3 decimals, sent in the PRE line.
            var vqde = Classe.DBRetornaValor(" select ltrim(to_char(sum(round(b.qtde,'3')),'999999999.999')) " +
                    " from coml_pedido_itens b, v_enge_produto_cadastro d " +
                    " where b.empresa = " + _empresa +
                    " and b.filial = " + _filial +
                    " and b.pedido = '" + v_codigo_pedido + "' " +
                    " and d.produto = b.produto " +
                    " and d.tipo_produto <> 'S' " +
                    " and d.empresa = b.empresa ");

            // Service total: the same formula restricted to tipo_produto = 'S', empty when the
            // order has no services.
            var vtotal2 = Classe.DBRetornaValor(" select ltrim(to_char(round(sum(b.preco_unitario * b.qtde) + sum(valor_ipi),2),'999999999.99')) " +
                    " from coml_pedido_itens b, v_enge_produto_cadastro d " +
                    " where b.empresa = " + _empresa +
                    " and b.filial = " + _filial +
                    " and b.pedido = '" + v_codigo_pedido + "' " +
                    " and d.produto = b.produto " +
                    " and d.tipo_produto = 'S' " +
                    " and d.empresa = b.empresa ");

            if (vdesconto == string.Empty)
                vdesconto = "0.00";
            if (vdesconto == ".00")
                vdesconto = "0.00";
            if (vdesconto == ",00")
                vdesconto = "0.00";

            // With no goods there is nothing to sell, so the message shows and the method returns
            // before any line or record is written.
            if (vitenstotal2 == string.Empty)
            {
                MessageBox.Show(vitenstotal2 + v_codigo_pedido + _empresa + _filial + "   Pedido sem produtos para gerar cupom!");
                auxFile.Close();
                return;
            }

            double d_vitenstotal2 = 0;
            double d_vtotal = 0;

            try
            {
                d_vtotal = Convert.ToDouble(vtotal2.Replace(".", ","));
            }
            catch
            {
                d_vtotal = 0;
            }


            // The parse relies on a comma-decimal culture, as in gerar_venda; a failed
            // service-total parse counts as 0.
            double d_vitenstotal = Convert.ToDouble(vitenstotal2.Replace(".", ","));
            d_vitenstotal2 = d_vitenstotal + d_vtotal;

            double vdesconto2 = 0;
            try
            {
                vdesconto2 = Convert.ToDouble(vdesconto.Replace(".", ","));
            }
            catch (Exception)
            {
                vdesconto2 = 0;
            }
            // When the order also has services, only the goods' share of the discount is sent. For
            // goods 80.00, services 20.00 and discount 10.00, this gives 10.00 × 80 / 100 = 8.00.
            if (d_vitenstotal2 > d_vitenstotal)
                vdesconto2 = Math.Round(vdesconto2 * (d_vitenstotal / d_vitenstotal2), 2);

            var aux = d_vitenstotal.ToString("N2");

            aux = aux.Replace(".", "");

            aux = aux.Replace(",", ".");

            // Tax regime of the company. The value 1 rewrites tax codes and zeroes the rate of
            // each item below.
            var v_regime = Classe.DBRetornaValor(" select to_char(regime_apuracao) from sist_empresa " +
                    " where empresa = " + _empresa +
                    " and filial = " + _filial + "");

            // The observation is cleaned in SQL so it fits one field. Control characters become
            // spaces, the text is upper-cased, slash, comma and hyphen become spaces, and &
            // becomes E. valida_cnpj decides whether the customer document is sent.
            ltxt = " select a.cliente, c.nome, c.cpf_cnpj, d.nome vendedor, a.repres," +
                    " TRIM(f_sist_remove_quebra_linha(translate(upper(f_sist_translate(regexp_replace(nvl(a.obs,'.'), " +
                    " '([[:cntrl:]])|(^\t)',' '))),'/,-&','   E'))) obs," +
                    " e.placa, e.km,decode(a.condicao_pagto, 0, 1, null, 1, a.condicao_pagto) condicao_pagto," +
                    " c.insc_estadual,  F_SIST_RETORNA_CIDADE2(c.cidade) cidade, " +
                    " F_SIST_RETORNA_SIGLA_ESTADO(c.cidade) uf, c.endereco, c.numero, c.complemento, " +
                    " c.bairro, c.cep,  F_SIST_VERIFICA_DOCUMENTO(c.cpf_cnpj) valida_cnpj, c.e_mail " +
                    " from coml_pedido a, v_coml_cliente c, v_coml_repres d, coml_nota e" +
                    " where a.empresa = " + _empresa +
                    " and a.filial = " + _filial +
                    " and a.pedido = '" + v_codigo_pedido + "' " +
                    " and c.codigo = a.cliente " +
                    " and d.codigo = a.repres" +
                    " and e.pedido(+) = A.PEDIDO" +
                    " and e.empresa(+) = A.EMPRESA" +
                    " and e.filial(+) = a.filial" +
                    " and rownum = 1";

            var v_conexao = Classe.ConexaoBanco();
            var v_comm = Classe.ConexaoComando(ltxt);
            v_comm.Connection = v_conexao;
            v_comm.CommandType = CommandType.Text;
            
            try
            {
                v_conexao.Open();
                var dbReader = Classe.DBReader();
                dbReader = v_comm.ExecuteReader();
                while (dbReader.Read())
                {
                    var cvalida_cnpj = dbReader["valida_cnpj"].ToString();

                    vcliente = dbReader["cliente"].ToString();

                    // PRE fields after the order and timestamp: customer code, name, and the
                    // document only when valida_cnpj is T. Then the fixed 1, goods total,
                    // proportional discount, 0, quantity, seller, and Pedido: with the order and
                    // observation. The state registration, address parts, city, UF and CEP follow,
                    // then the fixed 9, the e-mail and five empty fields.
                    linha = linha + "|" + vcliente;
                    linha = linha + "|" + dbReader["nome"].ToString();
                    if (cvalida_cnpj == "T")
                        linha = linha + "|" + dbReader["cpf_cnpj"].ToString();
                    else
                        linha = linha + "|";

                    linha = linha + "|1";
                    // The doubles are appended using the current culture, so 80.5 is written as
                    // 80,5 in a comma-decimal culture.
                    linha = linha + "|" + d_vitenstotal;
                    linha = linha + "|" + vdesconto2;
                    linha = linha + "|0";
                    linha = linha + "|" + vqde;
                    linha = linha + "|" + dbReader["repres"].ToString();
                    linha = linha + "|Pedido: " + v_codigo_pedido + " " + dbReader["obs"].ToString();
                    linha = linha + "|" + dbReader["insc_estadual"].ToString();
                    linha = linha + "|" + dbReader["endereco"].ToString();
                    linha = linha + "|" + dbReader["numero"].ToString();
                    linha = linha + "|" + dbReader["complemento"].ToString();
                    linha = linha + "|" + dbReader["bairro"].ToString();
                    linha = linha + "|" + dbReader["cidade"].ToString();
                    linha = linha + "|" + dbReader["uf"].ToString();
                    linha = linha + "|" + dbReader["cep"].ToString();
                    linha = linha + "|9";
                    linha = linha + "|" + dbReader["e_mail"].ToString();
                    linha = linha + "|||||";
                }
            }
            catch (Exception exc)
            {
                // Database errors here are shown with their full exception text, labelled Erro 3.
                MessageBox.Show("Erro 3: " + exc);
                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();
            }

            v_comm.Dispose();
            v_conexao.Dispose();
            v_conexao.Close();

            // The header line is written whether or not the customer query succeeded. With no row
            // it holds only PRE, the order and the timestamp.
            auxFile.WriteLine(linha);
            linha = string.Empty;

            // Here preco is the gross unit price, unit price plus IPI and discount per unit at 3
            // decimals. The item's whole discount and valor_item are sent as separate fields.
            ltxt = " select F_SIST_TIRA_ESPACO_BRANCO(b.produto) produto, a.cliente, c.nome, " +
                    " ltrim(to_char(trunc(b.qtde,'3'),'999999999.999')) qtde, " +
                    " ltrim(to_char(b.preco_unitario + (b.valor_ipi / b.qtde) + (b.valor_desconto / b.qtde),'999999999.999')) preco, " +
                    " c.cpf_cnpj, " +
                    " ltrim(to_char(round(b.valor_desconto,'2'),'999999999.99')) desconto, " +
                    " ltrim(to_char(round(b.valor_item,'2'),'999999999.99')) valor_item, " +
                    " f_sist_translate(d.desc_produto) desc_produto, " +
                    " d.unidade_uso, " +
                    " f_sist_translate(d.desc_complementar) desc_complementar, " +
                    " decode(d.data_inativo, null, 'A', 'I') inativo, " +
                    " nvl(d.situacao_tributaria, 101) situacao_tributaria, " +
                    " f_sist_tira_char(d.classif_fiscal) ncm, " +
                    " nvl(d.cod_barra_prod_mestre, b.produto) cod_barra,"+
                    " a.repres, d.controla_estoque"+
                    " from coml_pedido a, coml_pedido_itens b, v_coml_cliente c, v_enge_produto_cadastro d" +
                    " where a.empresa = " + _empresa +
                    " and a.filial = " + _filial +
                    " and a.pedido = '" + v_codigo_pedido + "'" +
                    " and b.pedido = a.pedido" +
                    " and b.filial = a.filial" +
                    " and b.empresa = a.empresa" +
                    " and c.codigo = a.cliente" +
                    " and d.produto = b.produto" +
                    " and d.tipo_produto <> 'S'" +
                    " and d.empresa = b.empresa ";

            v_conexao = Classe.ConexaoBanco();
            v_comm = Classe.ConexaoComando(ltxt);
            v_comm.Connection = v_conexao;
            v_comm.CommandType = CommandType.Text;

            // Items are numbered from 1 in the PIT lines, in the order the query returns them.
            iProduto = 1;

            try
            {
                v_conexao.Open();
                var dbReader = Classe.DBReader();
                dbReader = v_comm.ExecuteReader();
                while (dbReader.Read())
                {
                    linha = "PIT";
                    linha = linha + "|" + iProduto;
                    linha = linha + "|" + dbReader["produto"].ToString();
                    linha = linha + "|" + dbReader["qtde"].ToString();
                    linha = linha + "|" + dbReader["preco"].ToString();
                    linha = linha + "|" + dbReader["desconto"].ToString();
                    linha = linha + "|0";

                    linha = linha + "|" + dbReader["valor_item"].ToString();

                    dbReader["inativo"].ToString();
                    var situacao_tributaria = dbReader["situacao_tributaria"].ToString();
                    var cicms = "N";
                    if ((situacao_tributaria == "0") || (situacao_tributaria == "20"))
                        cicms = "T";
                    else if ((situacao_tributaria == "10") || (situacao_tributaria == "30") || (situacao_tributaria == "60") || (situacao_tributaria == "70"))
                        cicms = "F";
                    else if (situacao_tributaria == "40")
                        cicms = "I";

                    if (v_regime == "1")
                    {
                        if ((situacao_tributaria == "0") || (situacao_tributaria == "20"))
                            situacao_tributaria = "102";
                        else if ((situacao_tributaria == "10") || (situacao_tributaria == "30") || (situacao_tributaria == "60") || (situacao_tributaria == "70"))
                            situacao_tributaria = "900";
                        else if (situacao_tributaria == "40")
                            situacao_tributaria = "400";
                    }

                    if ((situacao_tributaria == "101") || (situacao_tributaria == "102") || (situacao_tributaria == "900"))
                        cicms = "T";
                    else if ((situacao_tributaria == "103") || (situacao_tributaria == "300"))
                        cicms = "I";
                    else if (situacao_tributaria == "400")
                        cicms = "N";
                    else if ((situacao_tributaria == "201") || (situacao_tributaria == "202") || (situacao_tributaria == "203") || (situacao_tributaria == "500"))
                        cicms = "F";

                    // This rate is decimal text, unlike the 4-digit form of the other exports: 17
                    // becomes 17.00. The state fallback is unformatted, an empty result becomes
                    // 25.00, and a zero rate printed as .00 becomes 0000.
                    var perc_icms = Classe.DBRetornaValor("select ltrim(to_char(round(nvl(perc_icms, 17),'2'),'999999999.99')) from fisc_classif_fiscal " +
                                   " where f_sist_tira_char(codigo) = '" + dbReader["ncm"].ToString() + "' " +
                                   " and rownum = 1");

                    if (cicms == "T")
                    {
                        if (perc_icms.Length > 0)
                            aicms = perc_icms;
                        else
                        {
                            perc_icms = Classe.DBRetornaValor("select to_char(F_SIST_ICMS_ESTADO(f_sist_codigo_cidade_empresa(" + _empresa + ", " + _filial + "))) from dual");
                            aicms = perc_icms;
                        }

                        if (aicms.Length == 0)
                            aicms = "25.00";

                        if (v_regime == "1")
                        {
                            cicms = "I";
                            aicms = "0000";
                        }
                    }
                    else
                    {
                        aicms = "0000";
                    }

                    if (aicms == ".00")
                        aicms = "0000";

                    dbReader["produto"].ToString().PadRight(20, ' ');
                    var fdesc = dbReader["desc_produto"].ToString().PadRight(40, ' ');
                    var foper = dbReader["desc_complementar"].ToString().PadRight(20, ' ');
                    var fund = dbReader["unidade_uso"].ToString().PadRight(4, ' ');
                    var fncm = dbReader["ncm"].ToString().PadRight(20, ' ');
                    var fcod_barra = dbReader["cod_barra"].ToString().PadRight(20, ' ');

                    // PIT fields after the item number, product, quantity, gross price, discount,
                    // 0 and item value: barcode 20, description 40, complement, unit 4, letter and
                    // rate. These are followed by fixed flags and zeros, the seller with the word
                    // Vendedor, the NCM padded to 20, and further fixed values that end in 099.
                    linha = linha + "|" + fcod_barra;
                    linha = linha + "|" + fdesc;
                    linha = linha + "|" + foper;
                    linha = linha + "|" + fund;
                    linha = linha + "|" + cicms;
                    linha = linha + "|" + aicms;
                    linha = linha + "|N";
                    linha = linha + "|S";
                    linha = linha + "|N";
                    linha = linha + "|N";
                    linha = linha + "|0";
                    linha = linha + "|0";
                    linha = linha + "|" + dbReader["repres"].ToString();
                    linha = linha + "|Vendedor";
                    linha = linha + "|";
                    linha = linha + "|";
                    linha = linha + "|";
                    linha = linha + "|0";
                    linha = linha + "|0";
                    linha = linha + "|0";
                    linha = linha + "|0";
                    linha = linha + "|0";
                    linha = linha + "|0";
                    linha = linha + "|0";
                    linha = linha + "|0";
                    linha = linha + "|" + fncm;
                    linha = linha + "|N";
                    linha = linha + "|";
                    linha = linha + "|0";
                    linha = linha + "|N";
                    linha = linha + "|0";
                    linha = linha + "|N";
                    linha = linha + "|0";
                    linha = linha + "|";
                    linha = linha + "|";
                    linha = linha + "|";
                    linha = linha + "|0";
                    linha = linha + "|0";
                    linha = linha + "|0";
                    linha = linha + "|0";
                    linha = linha + "|";
                    linha = linha + "|";
                    linha = linha + "|";
                    linha = linha + "|";
                    linha = linha + "|";
                    linha = linha + "099|";

                    iProduto = iProduto + 1;
                    auxFile.WriteLine(linha);
                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro 4: " + exc);
                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();
            }

            v_comm.Dispose();
            v_conexao.Dispose();
            v_conexao.Close();

            // The file is closed before the record is written, so it is complete on disk even if
            // recording fails.
            auxFile.Close();

            v_conexao = Classe.ConexaoBanco();
            v_comm = Classe.ConexaoComando(ltxt);

            // This is the record that verifica_cupom's delete checks for. Its code is the unquoted
            // eight-digit text, stored as a number, so 00000042 becomes 42.
            ltxt = " insert into coml_arquivo_ecf " +
                           " (codigo, sequencia, arquivo, data_geracao, tipo_arquivo," +
                           "empresa, filial, pedido) " +
                           " values ("+ v_cod_arquivo + ", 1, '"+ v_cod_arquivo + ".djp', sysdate, " +
                           " 'REM', "+ _empresa +", " + _filial + ", '"+ v_codigo_pedido + "')";

            v_conexao = Classe.ConexaoBanco();
            v_comm = Classe.ConexaoComando(ltxt);

            #region

            try
            {
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;
                v_conexao.Open();
                v_comm.ExecuteNonQuery();
                v_conexao.Close();
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro 5: " + exc);
                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();
                return;
            }

            v_comm.Dispose();
            v_conexao.Dispose();
            v_conexao.Close();

            #endregion
        }

        /// <summary>
        /// Writes a stock file covering products with stock control priced in table 1 or no table,
        /// one NUMDOC line per product. It goes to &lt;number&gt;.TMP in the import folder and is
        /// renamed to .kdx once closed, with the number drawn from a separate KDX sequence padded
        /// to 8 digits. The success message is modal, so the KDX record is inserted only after it
        /// is dismissed. On a query error the method returns and leaves the .TMP without a record.
        /// </summary>
        private void gerar_kardex_dalrorix()
        {
            var linha = string.Empty;

            var iProduto = 0;
            v_cod_arquivo = string.Empty;


            v_cod_arquivo = Classe.DBRetornaValor(@"	select lpad(to_char(nvl(max(codigo),0)+1),8,'0') from coml_arquivo_ecf " +
            "	where empresa = " + _empresa + " " +
            "	and filial = " + _filial + " " +
            "	and tipo_arquivo = 'KDX' " +
            "	and sequencia = 1");

            // Removes a leftover .TMP with this number; FileInfo.Delete ignores a missing file.
            var Srt = new FileInfo(@"C:\DJSYSTEM\MONITOR\Importar\" + v_cod_arquivo + ".TMP");
            Srt.Delete();

            var ltxt = string.Empty;
            var auxFile = new StreamWriter(@"C:\DJSYSTEM\MONITOR\Importar\"+ v_cod_arquivo + ".TMP", true);
            try
            {
                ltxt = " select F_SIST_TIRA_ESPACO_BRANCO(a.produto) produto, " +
                " rpad(f_sist_translate(a.desc_produto), 40, ' ') desc_produto, " +
                " a.unidade_uso, " +
                " rpad(f_sist_translate(a.desc_complementar), 30, ' ') desc_complementar, " +
                " decode(a.data_inativo, null, 'A', 'I') inativo, " +
                " nvl(a.situacao_tributaria, 101) situacao_tributaria, " +
                " replace(ltrim(to_char(round(decode(nvl(b.preco_vista,0),0, b.valor_liquido, b.valor_liquido),'3'),'999999999.999')),'.','') preco_unitario, " +
                " f_sist_tira_char(a.classif_fiscal) ncm, " +
                " rpad(nvl(a.cod_barra_prod_mestre, a.produto), 20, ' ') cod_barra " +
                " from v_enge_produto_cadastro a, cust_produto_venda b " +
                " where a.empresa = " + _empresa + " " +
                " and b.filial = " + _filial + " " +
                " and a.tipo_produto <> 'S' " +
                " and a.produto = b.produto " +
                " and b.empresa = a.empresa " +
                " and (b.preco_vista > 0 or b.valor_liquido > 0) " +
                " and (b.codigo_tabela = 1 or b.codigo_tabela is null) " +
                " and a.classif_fiscal is not null and a.controla_estoque = 'S'";

                #region 

                var v_conexao = Classe.ConexaoBanco();
                var v_comm = Classe.ConexaoComando(ltxt);
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;

                try
                {
                    v_conexao.Open();
                    var dbReader = Classe.DBReader();
                    dbReader = v_comm.ExecuteReader();
                    while (dbReader.Read())
                    {
                       
                        var qtde_estoque = "";

                        qtde_estoque = Classe.DBRetornaValor("select replace(ltrim(to_char(round(nvl(f_esto_qtde_x(" + _empresa + ", " + _filial + ", 1, '" +
                                                             dbReader["produto"].ToString() + "'), 0),'3'),'999999999.999')),'.','')" +
                                                             " from dual");
                        qtde_estoque = qtde_estoque.PadLeft(12, '0');

                        var fprod = dbReader["produto"].ToString().PadRight(20, ' ');

                        var fpreco_totalf = dbReader["preco_unitario"].ToString().PadLeft(12, '0');

                        var dtvalidade = string.Empty;
                       

                        // Line layout: NUMDOC, 14 spaces, product 20, price 12, stock 12, 14
                        // spaces, A, then 18 spaces and three runs of 12, 133 characters in all.
                        // Price and stock use the same dot-removed forms as
                        // gerar_produtos_dalrorix.
                        linha = "NUMDOC" + dtvalidade.PadRight(14, ' ') + fprod + fpreco_totalf + qtde_estoque + dtvalidade.PadRight(14, ' ') +
                               "A" + dtvalidade.PadRight(18, ' ') + dtvalidade.PadRight(12, ' ') + dtvalidade.PadRight(12, ' ') +
                               dtvalidade.PadRight(12, ' ');

                        iProduto = iProduto + 1;

                        auxFile.WriteLine(linha);

                    }
                }
                catch (Exception)
                {
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                    auxFile.Close();
                    return;
                }

                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                #endregion


            }
            catch
            {
                auxFile.Close();
                return;
            }

            auxFile.Close();
            // File.Move throws if the .kdx already exists; the method then stops before the
            // message and the record.
            File.Move(@"C:\DJSYSTEM\MONITOR\Importar\" + v_cod_arquivo + ".TMP", @"C:\DJSYSTEM\MONITOR\Importar\" + v_cod_arquivo + ".kdx");

            MessageBox.Show("Remessa de estoque de produtos gerada com sucesso!");


            
            var v_conexao2 = Classe.ConexaoBanco();
            var v_comm2 = Classe.ConexaoComando(ltxt);

            v_conexao2 = Classe.ConexaoBanco();
            v_comm2 = Classe.ConexaoComando("" +
                                           "insert into coml_arquivo_ecf " +
                                           "(codigo, sequencia, arquivo, data_geracao, tipo_arquivo," +
                                           "empresa, filial, pedido) " +
                                           " values (" + v_cod_arquivo + ", 1, '" + v_cod_arquivo + ".kdx', sysdate, " +
                                           " 'KDX', " + _empresa + ", " + _filial + ", '" + v_codigo_pedido + "')");


            #region

            try
            {
                v_comm2.Connection = v_conexao2;
                v_comm2.CommandType = CommandType.Text;
                v_conexao2.Open();
                v_comm2.ExecuteNonQuery();
                v_conexao2.Close();
            }
            catch (Exception)
            {
                v_comm2.Dispose();
                v_conexao2.Dispose();
                v_conexao2.Close();
                return;
            }

            v_comm2.Dispose();
            v_conexao2.Dispose();
            v_conexao2.Close();

            #endregion
        }

        /// <summary>
        /// Sends the order to the SOAP service as a pre-sale through gravarPv. The XML follows
        /// gerar_venda, except that the element is pv and carries an identificacao equal to the
        /// numeric order id and tipoPrevenda P. It has no cliente element and no financeiro
        /// section.
        /// </summary>
        private void gerar_prevenda()
        {
            var retwebservice = string.Empty;

            ip_servidor = Classe.DBRetornaValor("select f_sist_valor_parametrodef(" + _empresa + "," + _filial + ", 959, '127.0.0.1') from dual");
            web.Url = "http://" + ip_servidor + ":8080/WSOPaf?wsdl";
            var str = "";
            var iProduto = 0;
            var xm = "";
            str = "<xml.ArquivoXml><estabelecimento><cnpj>";

            var ltxt = " select to_char(a.cnpj)  from sist_empresa a " +
                        " where a.empresa = " + _empresa +
                        " and a.filial = " + _filial;

            var v_cnpj = Classe.DBRetornaValor(ltxt);
            str = str + v_cnpj + "</cnpj><versaoXml>022</versaoXml></estabelecimento>";
            var d1st = Convert.ToString(DateTime.Now);

            ltxt = " select ltrim(to_char(trunc(sum(round(b.preco_unitario,2) * b.qtde) + sum(valor_ipi),'2'),'999999999.99')) " +
                    " from coml_pedido_itens b, v_enge_produto_cadastro d " +
                    " where b.empresa = " + _empresa +
                    " and b.filial = " + _filial +
                    " and b.pedido = '" + v_codigo_pedido + "' " +
                    " and d.produto = b.produto " +
                    " and d.tipo_produto <> 'S' " +
                    " and d.empresa = b.empresa ";

            var vitenstotal = Classe.DBRetornaValor(ltxt);

            ltxt = " select ltrim(to_char(trunc(sum(e.desconto),'2'),'999999999.99'))" +
                    " from coml_pedido e" +
                    " where e.empresa = " + _empresa +
                    " and e.filial = " + _filial +
                    " and e.pedido = '" + v_codigo_pedido + "'";

            var vdesconto = Classe.DBRetornaValor(ltxt);

            if (vdesconto == string.Empty)
                vdesconto = "0.00";
            if (vdesconto == ".00")
                vdesconto = "0.00";
            if (vdesconto == ",00")
                vdesconto = "0.00";

            if (vitenstotal == string.Empty)
            {
                MessageBox.Show("Pedido sem produtos para gerar cupom!");
                return;
            }

            var vitenstotal2 = Convert.ToDouble(vitenstotal.Replace(".", ","));
            double vdesconto2 = 0;
            try
            {
                vdesconto2 = Convert.ToDouble(vdesconto.Replace(".", ","));
            }
            catch (Exception)
            {
                vdesconto2 = 0;
            }

            vitenstotal2 = vitenstotal2 - vdesconto2;

            var aux = vitenstotal2.ToString("N2");

            aux = aux.Replace(".", "");

            aux = aux.Replace(",", ".");

            string vvendedor = "";
            ltxt = " select a.cliente, c.nome, c.cpf_cnpj, d.nome vendedor, a.repres, nvl(a.obs,'.') obs," +
                    " e.placa, e.km " +
                    " from coml_pedido a, v_coml_cliente c, v_coml_repres d, coml_nota e " +
                    " where a.empresa = " + _empresa +
                    " and a.filial = " + _filial +
                    " and a.pedido = '" + v_codigo_pedido + "' " +
                    " and c.codigo = a.cliente " +
                    " and d.codigo = a.repres" +
                    " and e.pedido(+) = A.PEDIDO" +
                    " and e.empresa(+) = A.EMPRESA" +
                    " and e.filial(+) = a.filial" +
                    " and rownum = 1";

            var v_conexao = Classe.ConexaoBanco();
            var v_comm = Classe.ConexaoComando(ltxt);
            v_comm.Connection = v_conexao;
            v_comm.CommandType = CommandType.Text;

            try
            {
                v_conexao.Open();
                var dbReader = Classe.DBReader();
                dbReader = v_comm.ExecuteReader();
                while (dbReader.Read())
                {
                    str = str + "<pv><idDocSg>" + onlyNumbers(v_codigo_pedido) +
                          "</idDocSg><identificacao>" + onlyNumbers(v_codigo_pedido) + "</identificacao><valor>" + aux + "</valor>";

                    str = str + "<tabelaPreco>999</tabelaPreco>";
                    str = str + "<observacao1>" + dbReader["obs"].ToString() + "</observacao1>" +
                          "<observacao2>.</observacao2>" +
                          "<observacao3>.</observacao3>" +
                          "<observacao4>.</observacao4>" +
                          "<observacao5>.</observacao5>";
                    str = str + "<tipoPrevenda>P</tipoPrevenda>";
                    vdesconto = vdesconto.Replace(",", ".");
                    str = str + "<desconto>" + vdesconto + "</desconto>";
                    str = str + "<operador>SUPORTE</operador>";
                    str = str + "<operadorAutorizouDesconto>SUPORTE</operadorAutorizouDesconto>";

                    vvendedor = dbReader["repres"].ToString();
                    dbReader["cliente"].ToString();
                }
            }
            catch (Exception)
            {
                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();
            }

            v_comm.Dispose();
            v_conexao.Dispose();
            v_conexao.Close();

            str = str + "<produtos>";
            ltxt = "select F_SIST_TIRA_ESPACO_BRANCO(b.produto) produto," +
                   "a.cliente, c.nome, ltrim(to_char(trunc(b.qtde,'3'),'999999999.999')) qtde," +
                    " ltrim(to_char(round(b.preco_unitario + (b.valor_ipi / b.qtde),'2') + (b.valor_desconto / b.qtde),'999999999.99')) preco," +
                    " c.cpf_cnpj," +
                    " ltrim(to_char(round(b.valor_desconto / b.qtde,'2'),'999999999.99')) desconto" +
                    " from coml_pedido a, coml_pedido_itens b, v_coml_cliente c, v_enge_produto_cadastro d" +
                    " where a.empresa = " + _empresa +
                    " and a.filial = " + _filial +
                    " and a.pedido = '" + v_codigo_pedido + "'" +
                    " and b.pedido = a.pedido" +
                    " and b.filial = a.filial" +
                    " and b.empresa = a.empresa" +
                    " and c.codigo = a.cliente" +
                    " and d.produto = b.produto" +
                    " and d.tipo_produto <> 'S'" +
                    " and d.empresa = b.empresa ";

            v_conexao = Classe.ConexaoBanco();
            v_comm = Classe.ConexaoComando(ltxt);
            v_comm.Connection = v_conexao;
            v_comm.CommandType = CommandType.Text;

            try
            {
                v_conexao.Open();
                var dbReader = Classe.DBReader();
                dbReader = v_comm.ExecuteReader();
                while (dbReader.Read())
                {
                    iProduto = iProduto + 1;
                    str = str + "<xml.ProdutoXml>" +
                          "<idProduto>" + dbReader["produto"].ToString() + "</idProduto>" +
                          "<ordem>" + iProduto + "</ordem>" +
                          "<quantidade>0" + dbReader["qtde"].ToString() + "</quantidade>" +
                          "<valor>" + dbReader["preco"].ToString() + "</valor>" +
                          "<status></status>" +
                          "<desconto>" + dbReader["desconto"].ToString() + "</desconto>" +
                          "<acrescimo>0.00</acrescimo></xml.ProdutoXml>";
                }
            }
            catch (Exception)
            {
                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();
            }
            v_comm.Dispose();
            v_conexao.Dispose();
            v_conexao.Close();

            str = str + "</produtos>";
            str = str + "<vendedor><id>" + vvendedor + "</id></vendedor>";

            // Setting the shared flag to N keeps the financeiro section out of the pre-sale. The
            // value stays N for later readers until an integration row sets it again.
            v_financeiro = "N";
            if (v_financeiro == "S")
            {
                iProduto = 0;
                double dvalor_titulo = 0;
                str = str + "<financeiro>";

                var v_qtde_pedido = Classe.DBRetornaValor("select to_char(count(*)) " +
                        "from coml_pedido a, coml_pedido_titulo b " +
                        "where a.empresa = " + _empresa + " " +
                        "and a.filial = " + _filial + " " +
                        "and a.pedido = '" + v_codigo_pedido + "' " +
                        "and b.pedido = a.pedido " +
                        "and b.empresa = a.empresa " +
                        "and b.filial = a.filial");

                ltxt = " select " +
                        " decode(a.condicao_pagto, 0, 1, null, b.condicao_pagto, a.condicao_pagto) condicao_pagto, " +
                        " b.valor_titulo, " +
                        " to_char(b.vencto, 'dd/mm/yyyy') data_vencto, " +
                        " b.vencto, " +
                        " a.data_sistema, " +
                        " decode(b.vencto, a.data_sistema, '01', '02') cond_pagto" +
                        " from coml_pedido a, coml_pedido_titulo b" +
                        " where a.empresa = " + _empresa +
                        " and a.filial = " + _filial +
                        " and a.pedido = '" + v_codigo_pedido + "'" +
                        " and b.pedido = a.pedido" +
                        " and b.empresa = a.empresa" +
                        " and b.filial = a.filial" +
                        " order by b.vencto asc";

                v_conexao = Classe.ConexaoBanco();
                v_comm = Classe.ConexaoComando(ltxt);
                v_comm.Connection = v_conexao;
                v_comm.CommandType = CommandType.Text;

                try
                {
                    v_conexao.Open();
                    var dbReader = Classe.DBReader();
                    dbReader = v_comm.ExecuteReader();
                    while (dbReader.Read())
                    {
                        var cond_pagto = Classe.DBRetornaValor("select to_char(nvl(cond_pagto_cupom, 1)) " +
                                    "from coml_condicoes_pagto " +
                                    "where empresa = " + _empresa + " " +
                                    "and codigo = " + dbReader["condicao_pagto"].ToString() + "");

                        iProduto = iProduto + 1;

                        str = str + "<xml.ParcelaXml>" + "<idForma>" + cond_pagto + "</idForma>" +
                                  "<ordem>" + iProduto + "</ordem>";

                        double dvalor = Convert.ToDouble(vitenstotal.Replace(".", ","));
                        double vdesconto4 = 0;

                        try
                        {
                            vdesconto4 = Convert.ToDouble(vdesconto.Replace(".", ","));
                        }
                        catch (Exception)
                        {
                            vdesconto4 = 0;
                        }

                        double v_qtde_pedido2 = Convert.ToInt16(v_qtde_pedido);
                        double dvalor_titulo_pedido = Math.Round((dvalor - vdesconto4) / v_qtde_pedido2, 2);

                        if (Convert.ToDouble(v_qtde_pedido) > 1)
                            if (iProduto == Convert.ToInt16(v_qtde_pedido))
                                dvalor_titulo_pedido = Math.Round((dvalor - vdesconto4) - dvalor_titulo, 2);

                        dvalor_titulo = dvalor_titulo + dvalor_titulo_pedido;

                        var cvalor_titulo = dvalor_titulo_pedido.ToString("N2");
                        cvalor_titulo = cvalor_titulo.Replace(".", "");
                        cvalor_titulo = cvalor_titulo.Replace(",", ".");

                        str = str + "<valor>" + cvalor_titulo + "</valor>" +
                                    "<dataVencimento>" + dbReader["data_vencto"].ToString() + "</dataVencimento></xml.ParcelaXml>";
                    }
                }
                catch (Exception)
                {
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                }
                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                str = str + "</financeiro>";
            }

            str = str + "</pv></xml.ArquivoXml>";

            xm = str;

            tbXML.Text = str;
            try
            {
                retwebservice = web.gravarPv(xm);
            }
            catch (Exception)
            {
                MessageBox.Show(@"Erro ao conectar no servidor de Webservice!");
            }

            MessageBox.Show(new Form() { TopMost = true }, retwebservice, @"Resposta do Servidor:", MessageBoxButtons.OK, MessageBoxIcon.Information);

            tbNota.Text = retwebservice;
        }

        //Remover os caracteres estranhos do pedido para mandar para o servidor do cupom
        public static string onlyNumbers(string toNormalize)
        {
            // Keeps the ASCII digits in their original order and drops every other character, so
            // PD-0012/A becomes 0012. An empty input gives an empty string, and a null input
            // throws at toNormalize.Length.
            var chars = new List<char>("0123456789");
            var normalized = new StringBuilder(toNormalize.Length);
            foreach (var c in toNormalize)
                if (chars.Contains(c))
                    normalized.Append(c);
            return normalized.ToString();
        }

        /// <summary>
        /// The process list includes this instance, so a count above 1 means another copy with the
        /// same process name is running.
        /// </summary>
        public static bool VerificaProgramaEmExecucao()
        {
            var nomeProcesso = Process.GetCurrentProcess().ProcessName;

            var v_qtd = Process.GetProcessesByName(nomeProcesso).Length;

            return v_qtd > 1;
        }

        /// <summary>
        /// Startup sequence: single-instance check, argument parsing, defaults, integer conversion,
        /// branch check, session, title, hiding to the tray and an integrator restart. The session
        /// must be in Classe before the first query, so its assignment precedes the company-name
        /// lookup.
        /// </summary>
        private void Form1_Load(object sender, EventArgs e)
        {
            // Application.Exit asks the message loops to close but does not end this method, so
            // the remaining steps of Load still run.
            if (VerificaProgramaEmExecucao())
                Application.Exit();
            Classe.VariaveisAmbiente();
            var CommandLineArgs = Environment.GetCommandLineArgs();

            try
            {
                // Each argument, including the program path that comes first, is matched by its
                // first two characters, and the rest is its value: -c12345 sets the order to
                // 12345. An argument shorter than two characters makes Substring throw. The empty
                // catch then ends parsing and keeps the values already read.
                for (var i = 0; i < CommandLineArgs.Length; i++)
                {
                    if (CommandLineArgs[i].Substring(0, 2) == "-s")
                    {
                        sessaoAmbiente = CommandLineArgs[i].Substring(2, CommandLineArgs[i].Length - 2);
                    }
                    else if (CommandLineArgs[i].Substring(0, 2) == "-u")
                    {
                        usuarioAmbiente = CommandLineArgs[i].Substring(2, CommandLineArgs[i].Length - 2);
                    }
                    else if (CommandLineArgs[i].Substring(0, 2) == "-e")
                    {
                        empresaAmbiente = CommandLineArgs[i].Substring(2, CommandLineArgs[i].Length - 2);
                    }
                    else if (CommandLineArgs[i].Substring(0, 2) == "-f")
                    {
                        filialAmbiente = CommandLineArgs[i].Substring(2, CommandLineArgs[i].Length - 2);
                    }
                    else if (CommandLineArgs[i].Substring(0, 2) == "-p")
                    {
                        programaAmbiente = CommandLineArgs[i].Substring(2, CommandLineArgs[i].Length - 2);
                    }
                    else if (CommandLineArgs[i].Substring(0, 2) == "-c")
                    {
                        v_codigo_pedido = CommandLineArgs[i].Substring(2, CommandLineArgs[i].Length - 2);
                    }
                    else if (CommandLineArgs[i].Substring(0, 2) == "-x")
                    {
                        v_financeiro = CommandLineArgs[i].Substring(2, CommandLineArgs[i].Length - 2);
                    }
                    else if (CommandLineArgs[i].Substring(0, 2) == "-y")
                    {
                        v_tipo_cupom = CommandLineArgs[i].Substring(2, CommandLineArgs[i].Length - 2);
                    }
                }
            }
            catch
            {
            }

            // If any of session, user, company or branch is missing, all four are replaced
            // together with the defaults, discarding those that were given. The -p, -c, -x and -y
            // values are kept.
            if ((sessaoAmbiente.Length < 1) || (usuarioAmbiente.Length < 1) || (empresaAmbiente.Length < 1) || (filialAmbiente.Length < 1))
            {
                sessaoAmbiente = "Norvale";
                empresaAmbiente = "1";
                filialAmbiente = "0";
                usuarioAmbiente = "25";
            }

            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);

            _usuario = Convert.ToInt32(usuarioAmbiente);

            // Branches numbered 500 or above may not issue coupons; the form is disposed and the
            // application asked to exit.
            if (_filial >= 500)
            {
                MessageBox.Show("Filial não autorizada a usar Cupom Fiscal");
                Dispose();
                Application.Exit();
            }
            Sessao = sessaoAmbiente;
            // Classe needs the session before any query, the first being the company name just
            // below.
            Classe.Sessao = Sessao;

            var NomeEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa +
                      " and filial = " + _filial);

            tituloPrograma = "Cupom Fiscal - Web";

            Text = tituloPrograma + " - " + NomeEmpresa;
            Text = Text + ". Versão " + Application.ProductVersion.Trim();

            // The form starts hidden, with no taskbar button and minimized, reachable only through
            // the tray icon.
            Visible = false;

            ShowInTaskbar = false;
            WindowState = FormWindowState.Minimized;
            notifyIcon1.Visible = true;

            // Restarts the integrator on each launch that gets this far, killing any copy already
            // running.
            fechar_integrador();
        }

        /// <summary>
        /// One pass over the pending integrations of this company and branch. For each row with an
        /// order, it sets the shared order, financeiro and coupon-type fields and writes the
        /// pre-sale file. It then deletes the pending row only if coml_arquivo_ecf holds the REM
        /// record for that file number and order, and after seven seconds checks the response file.
        /// A row whose file was not recorded stays and is processed again on a later pass.
        /// </summary>
        private void verifica_cupom()
        {
            timer_venda.Enabled = false;

            Sessao = sessaoAmbiente;
            Classe.Sessao = Sessao;

            // There is no order or date filter, so every pending row of the branch is handled in
            // one pass, in whatever order Oracle returns them.
            var cmd = "SELECT EMPRESA, FILIAL, PEDIDO, FINANCEIRO, TIPO_CUPOM " +
                      "from  COML_CUPOM_INTEGRA " +
                      "where empresa = " + _empresa + " " +
                      "and filial = " + _filial;

            OracleConnection v_conexao = Classe.ConexaoBanco();
            try
            {
                OracleCommand v_comm = Classe.ConexaoComando(cmd);
                try
                {
                    v_comm.Connection = v_conexao;
                    v_comm.CommandType = CommandType.Text;
                    try
                    {
                        v_conexao.Open();
                        // The reader stays open while each row's file, delete and response check
                        // run on their own connections.
                        var dbreader = v_comm.ExecuteReader();
                        while (dbreader.Read())
                        {
                            // The generators read these shared fields rather than parameters, so
                            // they are assigned before gerar_prevenda_dalrorix runs.
                            v_codigo_pedido = dbreader["pedido"].ToString();
                            v_financeiro = dbreader["financeiro"].ToString();
                            v_tipo_cupom = dbreader["tipo_cupom"].ToString();
                            if (v_codigo_pedido.Length != 0)
                            {
                                // Writes and records the .djp for this order. It can return early
                                // without a record, and then the delete below matches nothing.
                                gerar_prevenda_dalrorix();

                                OracleConnection v_conexao2 = Classe.ConexaoBanco();
                                OracleCommand v_comm2 = Classe.ConexaoComando(cmd);

                                v_conexao2 = Classe.ConexaoBanco();
                                // The exists condition ties the delete to the file record:
                                // to_number turns 00000042 into 42 to match codigo, and the order
                                // must match as well. If gerar_prevenda_dalrorix returned before
                                // recording, nothing is deleted and the row comes back next pass.
                                v_comm2 = Classe.ConexaoComando(" " +
                                                                "delete from coml_cupom_integra " +
                                                                "where empresa = " + _empresa + " " +
                                                                "and filial = " + _filial + " " +
                                                                "and pedido = '" + v_codigo_pedido + "' " +
                                                                "and exists (select 1 from coml_arquivo_ecf " +
                                                                "where empresa = :p_empresa " +
                                                                "and filial = :p_filial " +
                                                                "and tipo_arquivo = 'REM' " +
                                                                "and sequencia = 1 " +
                                                                "and codigo = to_number(:p_arquivo) " +
                                                                "and pedido = :p_pedido)");

                                #region

                                try
                                {
                                    // Bound values for the exists subquery; the outer condition
                                    // has the same company and branch concatenated.
                                    v_comm2.Parameters.AddWithValue("p_empresa", _empresa);
                                    v_comm2.Parameters.AddWithValue("p_filial", _filial);
                                    v_comm2.Parameters.AddWithValue("p_arquivo", v_cod_arquivo);
                                    v_comm2.Parameters.AddWithValue("p_pedido", v_codigo_pedido);
                                    v_comm2.Connection = v_conexao2;
                                    v_comm2.CommandType = CommandType.Text;
                                    v_conexao2.Open();
                                    v_comm2.ExecuteNonQuery();
                                    v_conexao2.Close();
                                }
                                catch (Exception exc)
                                {
                                    MessageBox.Show("Erro 1: " + exc);
                                    v_comm2.Dispose();
                                    v_conexao2.Dispose();
                                    v_conexao2.Close();
                                }

                                v_comm2.Dispose();
                                v_conexao2.Dispose();
                                v_conexao2.Close();

                                #endregion

                                // Blocks the UI thread for seven seconds per order before reading
                                // the response file, and the window does not respond meanwhile.
                                Thread.Sleep(7000);

                                // A missing or unreadable response file is ignored; the pending
                                // row is already gone when its file was recorded.
                                try
                                {
                                 verificar_remessa_dalrorix();
                                }
                                catch
                                {
                                }
                            }
                        }
                    }
                    catch (Exception)
                    {
                        v_comm.Dispose();
                        v_conexao.Dispose();
                        v_conexao.Close();
                    }
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                }
                finally
                {
                    // The outer finally blocks release the command and connection whatever happens
                    // during the pass.
                    v_comm?.Dispose();
                }
            }
            finally
            {
                v_conexao?.Dispose();
            }

            // Re-enabled only after the pass, so the ten-second interval counts from here.
            timer_venda.Enabled = true;
        }

        /// <summary>
        /// The Produtos button runs gerar_produtos_dalrorix, which writes PRODUTO.TXT for the
        /// integrator, not the RM file of gerar_produtos.
        /// </summary>
        private void btProdutos_Click(object sender, EventArgs e)
        {
            gerar_produtos_dalrorix();
        }

        /// <summary>
        /// The payment-conditions button writes and records an RM file with the 009 and 024
        /// records.
        /// </summary>
        private void bt_cond_pagto_Click(object sender, EventArgs e)
        {
            gerar_cond_pagto();
        }

        /// <summary>
        /// Restores the window from the tray and hides the tray icon; Form1_Resize reverses this at
        /// the next minimize.
        /// </summary>
        private void notifyIcon1_DoubleClick(object sender, EventArgs e)
        {
            Visible = true;
            WindowState = FormWindowState.Normal;
            ShowInTaskbar = true;
            notifyIcon1.Visible = false;
        }

        /// <summary>
        /// Minimizing hides the form and shows the tray icon again, so a minimized window leaves
        /// the taskbar.
        /// </summary>
        private void Form1_Resize(object sender, EventArgs e)
        {
            if (WindowState == FormWindowState.Minimized)
            {
                Visible = false;
                WindowState = FormWindowState.Minimized;
                notifyIcon1.Visible = true;
            }
        }

        /// <summary>
        /// Fires every 10 seconds; verifica_cupom switches this timer off while it works.
        /// </summary>
        private void timer_venda_Tick(object sender, EventArgs e)
        {
            verifica_cupom();
        }


        /// <summary>
        /// Fires every 80 seconds; gerar_retorno switches this timer off while it works.
        /// </summary>
        private void timer_retorno_Tick(object sender, EventArgs e)
        {
            gerar_retorno();
        }

        /// <summary>
        /// Manual run of the same return load. When it finishes it also restarts the retorno
        /// timer's interval.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            gerar_retorno();
        }

        /// <summary>
        /// The Pre-Venda button runs a full pending-integration pass, the same as a venda timer
        /// tick.
        /// </summary>
        private void bt_teste_prevenda_Click(object sender, EventArgs e)
        {
            verifica_cupom();
        }

        private void btFechaIntegrador_Click(object sender, EventArgs e)
        {
            fechar_integrador();
        }

        /// <summary>
        /// Kills every process with the integrator's name and starts the executable from the
        /// monitor folder again. If the start fails, for example when the executable is missing, a
        /// message shows, the form is disposed and the application is asked to exit.
        /// </summary>
        private void fechar_integrador()
        {

            var processes = Process.GetProcessesByName("DJIntegracao");
            foreach (var process in processes)
                process.Kill();

            try
            {
                // UseShellExecute false starts the executable directly rather than through the
                // shell.
                Process.Start(new ProcessStartInfo(@"C:\DJSYSTEM\MONITOR\DJIntegracao.exe") { UseShellExecute = false });
            }
            catch
            {
                MessageBox.Show("PDV não instalado, o aplicativo será fechado!");
                Dispose();
                Application.Exit();
            }
        }

        private void btKardex_Click(object sender, EventArgs e)
        {
            gerar_kardex_dalrorix();
        }

        /// <summary>
        /// Imports open orders from the REST API into coml_pedido_online. It fetches orders whose
        /// docto_empresa is this company's CNPJ, with status 2 and gerar_cupom true. For each order
        /// it finds or creates the customer, finds or defaults the seller, and inserts a
        /// not-yet-imported order with its items before calling the stored procedure. The order is
        /// then PATCHed to Integrado, status 4. A missing customer or a failed procedure call ends
        /// the loop and leaves later orders untouched.
        /// </summary>
        public void buscar_pedidos(string cnpj)
        {
            string cmd;

            cmd = " select to_char(sysdate, 'ddmmyyyy') data_geracao, rpad(a.cnpj,14,' ') cnpj, " +
                        " to_char(sysdate, 'hhmmss') horario " +
                        " from sist_empresa a " +
                        " where a.empresa = " + _empresa +
                        " and a.filial = " + _filial;

            var v_conexao = Classe.ConexaoBanco();
            var v_comm = Classe.ConexaoComando(cmd);
            v_comm.Connection = v_conexao;
            v_comm.CommandType = CommandType.Text;

            try
            {
                v_conexao.Open();
                var dbReader = Classe.DBReader();
                dbReader = v_comm.ExecuteReader();
                while (dbReader.Read())
                {
                    // The parameter is overwritten here with the rpad'ed CNPJ from sist_empresa,
                    // so the value passed in by the caller is not the one queried.
                    cnpj = dbReader["cnpj"].ToString();
                }
            }
            catch (Exception)
            {
                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();
            }

            v_comm.Dispose();
            v_conexao.Dispose();
            v_conexao.Close();

            // The constraints query is assembled from fixed URL-encoded pieces around three key,
            // type and value triples, and every triple uses equals.
            var content = "?constraints=%5B%7B%22key%22%3A%22";
            var kkey = "";
            var constraint_type = "%22%2C%22constraint_type%22%3A%22";
            var coconstraint_type = "";
            var v_value = "%22%2C%22value%22%3A%22";
            var vvalue = "";
            var separador = "%22%7D%2C%7B%22key%22%3A%22";

            kkey = "docto_empresa";
            coconstraint_type = "equals";
            vvalue = cnpj;
            var kkey_status = "status";
            coconstraint_type = "equals";
            var vvalue_status = "2";
            var kkey_cupom = "gerar_cupom";
            coconstraint_type = "equals";
            var vvalue_cupom = "true";

            var end_content = "%22%7D%5D";

            content = content + kkey + constraint_type + coconstraint_type + v_value + vvalue + separador
                      + kkey_status + constraint_type + coconstraint_type + v_value + vvalue_status + separador
                      + kkey_cupom + constraint_type + coconstraint_type + v_value + vvalue_cupom + end_content;

            var content_pedido = url_pedido + content;

            var TextA = Encoding.ASCII.GetBytes(token);

            // On .NET Framework this process-wide setting governs HttpClient connections; it
            // allows TLS 1.0, 1.1 and 1.2 for the requests below.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

            var client1 = new HttpClient();
            Task<HttpResponseMessage> httpres1 = client1.GetAsync(content_pedido);

            // .Result blocks the UI thread until the response arrives. The body is then
            // deserialized into the pedido classes, and the loop walks response.results.
            var json1 = httpres1.Result.Content.ReadAsStringAsync().Result;
            pedido.Rootobject ped = Newtonsoft.Json.JsonConvert.DeserializeObject<pedido.Rootobject>(json1);
            var ret_ped1 = ped.response.results;
            foreach (var v_ped in ret_ped1)
            {
                v_cod_cliente = string.Empty;
                // Customer lookup by document, with quotes doubled. The first match is taken, and
                // an empty result means none.
                v_cod_cliente = Classe.DBRetornaValor(" " +
                                                      "select to_char(codigo) from v_coml_cliente " +
                                                      "where cpf_cnpj = '" + ("" + v_ped.docto_cliente).Replace("'", "''") + "' " +
                                                      "and rownum = 1");
                // busca_cliente looks the customer up by the order's cliente id and sets
                // v_cod_cliente when it inserts one, so the next check sees the new code.
                if (v_cod_cliente.Length == 0)
                {
                    busca_cliente(v_ped.docto_cliente, v_ped.cliente, "");

                }
                if (v_cod_cliente.Length > 0)
                {

                    var v_cod_reepres = "";
                    // Seller lookup by document. Without a match it uses parameter 355, whose
                    // default is 1, and 1 again if that is empty too.
                    v_cod_reepres = Classe.DBRetornaValor(" " +
                                                          "select to_char(codigo) from sist_correntista " +
                                                          "where cpf_cnpj = '" + ("" + v_ped.docto_repres).Replace("'", "''") + "' " +
                                                          "and rownum = 1");

                    if (v_cod_reepres.Length == 0)
                    {
                        v_cod_reepres = Classe.DBRetornaValor(" select f_sist_valor_parametrodef(" + _empresa + ", " + _filial + ", '355', '1') from dual");
                    }

                    if (v_cod_reepres.Length == 0)
                    {
                        v_cod_reepres = "1";
                    }

                    var cod_ped_online = v_ped.codigo;
                    var cod_consulta = "N";


                    // Returns the pedido_cliente when this REST code was already imported, or
                    // empty otherwise. Only a mismatch leads to a new import, so an order seen
                    // before is not inserted again but still gets the status PATCH below.
                    cod_consulta =  Classe.DBRetornaValor(" select nvl(pedido_cliente, 'N') from coml_pedido_online " +
                                                                "where pedido_cliente = '" + cod_ped_online + "' " +
                                                                " and empresa = " + _empresa + "");

                    if (cod_consulta != cod_ped_online.ToString())
                    {
                        // Next internal number for coml_pedido_online. On an empty table max is
                        // null and the text empty, so numbering starts at 1.
                        var v_num_pedido = Classe.DBRetornaValor("" +
                                " select to_char(max(nvl(pedido,0)) + 1) " +
                                " from coml_pedido_online " +
                                " where empresa = " + _empresa);

                        if (v_num_pedido.Length == 0)
                            v_num_pedido = "1";

                        // Header insert. Both dates are the emission date as ddMMyyyy text, and
                        // the fixed values are origin W, freight CIF, condition 1, user 25,
                        // situation 1, type 1 and item count 99. The REST code goes into both
                        // PEDIDO_CLIENTE and MESA, and _id into idsales.
                        cmd = "Insert into COML_PEDIDO_ONLINE(EMPRESA, PEDIDO, ORIGEM, REPRES, DATA_EMISSAO, " +
                              "DATA_CADASTRO, CODIGO_CLIENTE, RAZAO_SOCIAL, TIPO_FRETE, CONDICAO_PAGTO, USUARIO, " +
                              "SITUACAO, OBS, PEDIDO_CLIENTE, " +
                              " PRAZO, TIPO, NUMERO_ITENS_ONLINE, MESA, " +
                              "idsales) " +
                              " VALUES (" +
                              _empresa + ", " + v_num_pedido + " , 'W', " +
                              v_cod_reepres + ", " + "'" + v_ped.emissao.ToString("ddMMyyyy") + "' ," +
                              "'" + v_ped.emissao.ToString("ddMMyyyy") + "', " +
                              v_cod_cliente + ", 'Cliente Pedido Online', " +
                              " 'CIF', '1', 25, 1, :p_obs, '"+ cod_ped_online + "', " +
                              " :p_prazo, '1', 99, "+ cod_ped_online + ", "+
                              ":p_idsales)";
                        v_conexao = Classe.ConexaoBanco();
                        v_comm = Classe.ConexaoComando(cmd);
                        v_comm.Parameters.AddWithValue("p_obs", ValorParametro(v_ped.observacao));
                        v_comm.Parameters.AddWithValue("p_prazo", ValorParametro(v_ped.prazo_desc));
                        v_comm.Parameters.AddWithValue("p_idsales", ValorParametro(v_ped._id));
                        try
                        {
                            v_comm.Connection = v_conexao;
                            v_comm.CommandType = CommandType.Text;
                            v_conexao.Open();
                            v_comm.ExecuteNonQuery();
                            v_conexao.Close();
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show("Erro: 1" + ex);
                            v_comm.Dispose();
                            v_conexao.Dispose();
                            v_conexao.Close();

                        }

                        v_comm.Dispose();
                        v_conexao.Dispose();
                        v_conexao.Close();

                        // The items query reuses the variables in new roles: content now holds the
                        // key pedido, kkey the type equals, and vvalue the order's _id. Only this
                        // order's items are fetched.
                        content = "pedido";
                        kkey = "equals";
                        vvalue = v_ped._id;

                        var content2 = "?constraints=%5B%7B%22key%22%3A%22";
                        var content3 = content2 + content + constraint_type + kkey + v_value + vvalue + end_content;
                        var content_pedido_itens = url_pedido_itens + content3;
                        var TextA2 = Encoding.ASCII.GetBytes(token);

                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                        var client2 = new HttpClient();
                        // .Result blocks until the item list arrives; it is deserialized into the
                        // pedido_itens classes.
                        Task<HttpResponseMessage> httpres2 = client2.GetAsync(content_pedido_itens);

                        var json2 = httpres2.Result.Content.ReadAsStringAsync().Result;
                        pedido_itens.Rootobject ped_item = Newtonsoft.Json.JsonConvert.DeserializeObject<pedido_itens.Rootobject>(json2);
                        var ret_ped_item = ped_item.response.results;
                        foreach (var v_ped_item in ret_ped_item)
                        {

                            // Each item is inserted under the same internal order number.
                            // Quantity, prices and sequence go into the SQL as their ToString
                            // text, and the description joins desc_produto and descricao with a
                            // space.
                            cmd = "Insert into COML_PEDIDO_ONLINE_ITENS(EMPRESA, PEDIDO, PRODUTO," +
                                        "DESCRICAO_PRODUTO, NM_FANTASIA_PRODUTO, TAMANHO, COR_FUNDO," +
                                        "COR_IMPRESSAO, MODELO, QTDE, PRECO_UNITARIO, VALOR_ITEM, SEQUENCIA, PERC_DESCONTO) " +
                                        " VALUES (" + _empresa + ", " + v_num_pedido + " , :p_produto, :p_descricao, " +
                                        " '.', 'P', 'P', 'P', 'P', " + v_ped_item.qtde + ", " + v_ped_item.valor_unitario + " , " +
                                        " " + v_ped_item.valor_total + ", " + v_ped_item.sequencia + ", 0)";

                            v_conexao = Classe.ConexaoBanco();
                            v_comm = Classe.ConexaoComando(cmd);
                            v_comm.Parameters.AddWithValue("p_produto", ValorParametro(v_ped_item.codigo_produto));
                            v_comm.Parameters.AddWithValue("p_descricao", v_ped_item.desc_produto + " " + v_ped_item.descricao);
                            try
                            {
                                v_comm.Connection = v_conexao;
                                v_comm.CommandType = CommandType.Text;
                                v_conexao.Open();
                                v_comm.ExecuteNonQuery();
                                v_conexao.Close();
                            }
                            catch (Exception ex)
                            {
                                MessageBox.Show("Erro: 2" + ex);
                                v_comm.Dispose();
                                v_conexao.Dispose();
                                v_conexao.Close();
                            }

                            v_comm.Dispose();
                            v_conexao.Dispose();
                            v_conexao.Close();
                        }

                        var ws_retorno = "0";
                        v_conexao = Classe.ConexaoBanco();
                        // The procedure receives company, branch and the internal order number and
                        // reports back through p_retorno. 0 counts as success, and any other value
                        // is shown as an error.
                        v_comm = Classe.ConexaoComando("P_GERA_PEDIDO_BUBBLE");
                        v_comm.Connection = v_conexao;
                        v_comm.CommandType = CommandType.StoredProcedure;

                        v_comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;

                        v_comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;

                        v_comm.Parameters.Add("p_pedido_online", OracleType.VarChar, 10).Value = v_num_pedido;
                        v_comm.Parameters.Add("p_retorno", OracleType.Number, 2).Direction = ParameterDirection.Output;

                        try
                        {
                            v_conexao.Open();
                            v_comm.ExecuteNonQuery();
                            v_conexao.Close();

                            // Both strings hold the same output value; one is for the message, the
                            // other for the success test below.
                            var v_msg = v_comm.Parameters["p_retorno"].Value.ToString();
                            ws_retorno = v_comm.Parameters["p_retorno"].Value.ToString();
                            if (ws_retorno != "0")
                                MessageBox.Show("Erro: " + v_msg);
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show("Erro: " + ex);
                            v_comm.Dispose();
                            v_conexao.Dispose();
                            v_conexao.Close();
                            // A failed call ends the whole import loop, skipping the status update
                            // for this order and for all later ones.
                            break;
                        }
                        v_comm.Parameters.Clear();

                        if (ws_retorno == "0")
                            MessageBox.Show("Cálculo dos planos efetuado com sucesso!");
                        

                        v_comm.Dispose();
                        v_conexao.Dispose();
                        v_conexao.Close();
                    }
                }
                else
                {
                    MessageBox.Show("Cliente não encontrado.");
                    // Stops at the first order whose customer can be neither found nor created.
                    // That order and the ones after it keep their REST status.
                    break;
                }

                //Atualizar no bubble IDSales.
                var aux1 = url_pedido + v_ped._id;

                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                // Body of the PATCH: situacao Integrado and status 4, sent as JSON to the order's
                // own URL with the token as Basic credentials.
                var v_status = new pedido.Altera_Status();

                v_status.situacao = "Integrado";
                v_status.status = 4;
                var auxStatus = Newtonsoft.Json.JsonConvert.SerializeObject(v_status);
                var content_status = new StringContent(auxStatus, Encoding.UTF8, "application/json");

                using (var client_status = new HttpClient())
                {
                    client_status.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                    client_status.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Basic", Convert.ToBase64String(TextA));
                    var patch = new HttpRequestMessage(new HttpMethod("PATCH"), aux1)
                    {
                        Content = content_status
                    };

                    // The response body is read and discarded on success and on failure alike, so
                    // a rejected update is not reported.
                    var response = client_status.SendAsync(patch);
                    if (response.Result.IsSuccessStatusCode)
                    {
                        try
                        {
                            var json = response.Result.Content.ReadAsStringAsync().Result;
                        }
                        catch
                        {
                        }
                    }
                    else
                    {
                        try
                        {
                            var json = response.Result.Content.ReadAsStringAsync().Result;
                        }
                        catch
                        {
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Fetches the REST client with the given _id and inserts it into sist_correntista and
        /// coml_cliente under one new code, then stores that code in v_cod_cliente. Only the id is
        /// used in the query. House numbers, phones and mobiles are reduced to digits, with 0 when
        /// empty or missing.
        /// </summary>
        private  void busca_cliente(string cnpj, string id, string razao_social)
        {
            var contentCli = "?constraints=%5B%7B%22key%22%3A%22";
            var kkeyCli = "";
            var constraint_typeCli = "%22%2C%22constraint_type%22%3A%22";
            var coconstraint_typeCli = "";
            var v_valueCli = "%22%2C%22value%22%3A%22";
            var vvalueCli = "";

            kkeyCli = "_id";
            coconstraint_typeCli = "equals";
            vvalueCli = id;

            var end_contentCli = "%22%7D%5D";

            contentCli = contentCli + kkeyCli + constraint_typeCli + coconstraint_typeCli + v_valueCli + vvalueCli + end_contentCli;

            var content_pedidoCli = url_clientes + contentCli;

            var TextA = Encoding.ASCII.GetBytes(token);

            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

            var client2 = new HttpClient();
            Task<HttpResponseMessage> httpres2 = client2.GetAsync(content_pedidoCli);

            var json2 = httpres2.Result.Content.ReadAsStringAsync().Result;
            Clientes.Rootobject Cli = Newtonsoft.Json.JsonConvert.DeserializeObject<Clientes.Rootobject>(json2);
            var ret_cli = Cli.response.results;
            foreach (var v_cli in ret_cli)
            {
                
                // The new code is max(codigo)+1 of sist_correntista, read again for each result,
                // so it reflects the table at that moment.
                var vcod_cliente = Classe.DBRetornaValor(" " +
                                    "select to_char(max(codigo) + 1) " +
                                    "from sist_correntista ");

                var v_cidade = v_cli.cidade_ibge;
                var v_cidade_cod = Classe.DBRetornaValor(" " +
                                                  "select to_char(codigo) " +
                                                  "  from sist_cidade " +
                                                  "where ibge = '" + ("" + v_cidade).Replace("'", "''") + "'");
               
                // An unknown IBGE code shows a message and falls back to a fixed city code.
                if (v_cidade_cod.Length == 0)
                {
                    MessageBox.Show("cidade");

                    v_cidade_cod = "4213";
                }

                var v_numero = "0";
                try
                {
                    // A null numero makes ToString throw, and the catch keeps 0; phone and mobile
                    // are handled the same way.
                    v_numero = onlyNumbers(v_cli.numero.ToString());
                }
                catch
                {
                    // ignored
                }

                if (v_numero.Length == 0)
                    v_numero = "0";

                var v_tel = "0";
                try
                {
                    var aux = v_cli.fone;
                    v_tel = onlyNumbers(aux.ToString());
                    if (v_tel.Length == 0)
                        v_tel = "0";
                }
                catch
                {
                    // ignored
                }

                var v_cel = "0";
                try
                {
                    var aux = v_cli.celular;
                    v_cel = onlyNumbers(aux.ToString());
                    if (v_cel.Length == 0)
                        v_cel = "0";
                }
                catch
                {
                    // ignored
                }


                // Number, phone and mobile go into the SQL unquoted as digit strings. Name,
                // document, address, district, CEP, trade name and e-mail are bound, and
                // data_cadastro is sysdate.
                var cmd = "Insert into sist_correntista(codigo, nome, cpf_cnpj, endereco," +
                          "bairro, cidade, cep, numero," +
                          "nome_fantasia, fone, celular, e_mail,data_cadastro) " +
                          " VALUES (" + vcod_cliente + ", :p_nome, :p_cpf_cnpj," +
                          " :p_endereco, :p_bairro, " + v_cidade_cod + ", :p_cep, " + v_numero + "," +
                          " :p_fantasia, " + v_tel + ", " + v_cel + ", :p_email, sysdate)";

                var v_conexao = Classe.ConexaoBanco();
                var v_comm = Classe.ConexaoComando(cmd);
                v_comm.Parameters.AddWithValue("p_nome", ValorParametro(v_cli.razao_social));
                v_comm.Parameters.AddWithValue("p_cpf_cnpj", ValorParametro(v_cli.cpf_cnpj));
                v_comm.Parameters.AddWithValue("p_endereco", ValorParametro(v_cli.endereco));
                v_comm.Parameters.AddWithValue("p_bairro", ValorParametro(v_cli.bairro));
                v_comm.Parameters.AddWithValue("p_cep", ValorParametro(v_cli.cep));
                v_comm.Parameters.AddWithValue("p_fantasia", ValorParametro(v_cli.nome_fantasia));
                v_comm.Parameters.AddWithValue("p_email", ValorParametro(v_cli.email));
                try
                {
                    v_comm.Connection = v_conexao;
                    v_comm.CommandType = CommandType.Text;
                    v_conexao.Open();
                    v_comm.ExecuteNonQuery();
                    v_conexao.Close();
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Erro: 1" + ex);
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                }

                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                // The commercial row reuses the same code, address, district, city, CEP, number
                // and e-mail, with seller 1.
                cmd = "Insert into coml_cliente(codigo, ende_cob, bairro_cob, cidade_cob, cep_cob, numero_cob,repres, email_nfe) " +
                      " VALUES (" + vcod_cliente + ", :p_endereco, :p_bairro, " + v_cidade_cod + ", :p_cep, " + v_numero + ", 1, :p_email)";

                v_conexao = Classe.ConexaoBanco();
                v_comm = Classe.ConexaoComando(cmd);
                v_comm.Parameters.AddWithValue("p_endereco", ValorParametro(v_cli.endereco));
                v_comm.Parameters.AddWithValue("p_bairro", ValorParametro(v_cli.bairro));
                v_comm.Parameters.AddWithValue("p_cep", ValorParametro(v_cli.cep));
                v_comm.Parameters.AddWithValue("p_email", ValorParametro(v_cli.email));
                try
                {
                    v_comm.Connection = v_conexao;
                    v_comm.CommandType = CommandType.Text;
                    v_conexao.Open();
                    v_comm.ExecuteNonQuery();
                    v_conexao.Close();
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Erro: 1" + ex);
                    v_comm.Dispose();
                    v_conexao.Dispose();
                    v_conexao.Close();
                }

                v_comm.Dispose();
                v_conexao.Dispose();
                v_conexao.Close();

                // Set after both inserts, and this is how buscar_pedidos gets the code of the
                // customer created here.
                v_cod_cliente = vcod_cliente;
            }
        }

        /// <summary>
        /// Designer dispose. components holds the tray icon and both timers, so disposing it stops
        /// the ticks and removes the icon.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout: creates the controls and registers the handlers. Both timers are
        /// enabled here, venda at 10,000 ms and retorno at 80,000 ms, so ticks can arrive as soon
        /// as a message loop runs. The form starts minimized and TopMost.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new Container();
            var resources = new ComponentResourceManager(typeof(Form1));
            this.tbNota = new TextBox();
            this.label1 = new Label();
            this.tbXML = new TextBox();
            this.label2 = new Label();
            this.label3 = new Label();
            this.btProdutos = new Button();
            this.bt_cond_pagto = new Button();
            this.notifyIcon1 = new NotifyIcon(this.components);
            this.timer_venda = new System.Windows.Forms.Timer(this.components);
            this.timer_retorno = new System.Windows.Forms.Timer(this.components);
            this.button1 = new Button();
            this.bt_teste_prevenda = new Button();
            this.btFechaIntegrador = new Button();
            this.listBox1 = new ListBox();
            this.btKardex = new Button();
            this.SuspendLayout();
            // 
            // tbNota
            // 
            this.tbNota.Location = new System.Drawing.Point(30, 25);
            this.tbNota.Name = "tbNota";
            this.tbNota.Size = new System.Drawing.Size(196, 20);
            this.tbNota.TabIndex = 1;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(27, 54);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(32, 13);
            this.label1.TabIndex = 2;
            this.label1.Text = "XML:";
            // 
            // tbXML
            // 
            this.tbXML.Location = new System.Drawing.Point(30, 70);
            this.tbXML.Name = "tbXML";
            this.tbXML.Size = new System.Drawing.Size(196, 20);
            this.tbXML.TabIndex = 3;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(27, 9);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(48, 13);
            this.label2.TabIndex = 4;
            this.label2.Text = "Retorno:";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(268, 9);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(59, 13);
            this.label3.TabIndex = 5;
            this.label3.Text = "Remessas:";
            // 
            // btProdutos
            // 
            this.btProdutos.Location = new System.Drawing.Point(332, 12);
            this.btProdutos.Name = "btProdutos";
            this.btProdutos.Size = new System.Drawing.Size(111, 23);
            this.btProdutos.TabIndex = 6;
            this.btProdutos.Text = "Produtos";
            this.btProdutos.UseVisualStyleBackColor = true;
            this.btProdutos.Click += new EventHandler(this.btProdutos_Click);
            // 
            // bt_cond_pagto
            // 
            this.bt_cond_pagto.Location = new System.Drawing.Point(449, 44);
            this.bt_cond_pagto.Name = "bt_cond_pagto";
            this.bt_cond_pagto.Size = new System.Drawing.Size(111, 23);
            this.bt_cond_pagto.TabIndex = 7;
            this.bt_cond_pagto.Text = "Condições Pagto";
            this.bt_cond_pagto.UseVisualStyleBackColor = true;
            this.bt_cond_pagto.Click += new EventHandler(this.bt_cond_pagto_Click);
            // 
            // notifyIcon1
            // 
            this.notifyIcon1.BalloonTipIcon = ToolTipIcon.Info;
            this.notifyIcon1.BalloonTipText = "WebCupom Norvale";
            this.notifyIcon1.BalloonTipTitle = "Norvale";
            this.notifyIcon1.Icon = ((System.Drawing.Icon)(resources.GetObject("notifyIcon1.Icon")));
            this.notifyIcon1.Text = "WebCupom Norvale";
            this.notifyIcon1.Visible = true;
            this.notifyIcon1.DoubleClick += new EventHandler(this.notifyIcon1_DoubleClick);
            // 
            // timer_venda
            // 
            this.timer_venda.Enabled = true;
            this.timer_venda.Interval = 10000;
            this.timer_venda.Tick += new EventHandler(this.timer_venda_Tick);
            // 
            // timer_retorno
            // 
            this.timer_retorno.Enabled = true;
            this.timer_retorno.Interval = 80000;
            this.timer_retorno.Tick += new EventHandler(this.timer_retorno_Tick);
            // 
            // button1
            // 
            this.button1.Location = new System.Drawing.Point(332, 73);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(111, 23);
            this.button1.TabIndex = 8;
            this.button1.Text = "Gerar Retorno";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Click += new EventHandler(this.button1_Click);
            // 
            // bt_teste_prevenda
            // 
            this.bt_teste_prevenda.Location = new System.Drawing.Point(332, 44);
            this.bt_teste_prevenda.Name = "bt_teste_prevenda";
            this.bt_teste_prevenda.Size = new System.Drawing.Size(111, 23);
            this.bt_teste_prevenda.TabIndex = 9;
            this.bt_teste_prevenda.Text = "Pre-Venda";
            this.bt_teste_prevenda.UseVisualStyleBackColor = true;
            this.bt_teste_prevenda.Click += new EventHandler(this.bt_teste_prevenda_Click);
            // 
            // btFechaIntegrador
            // 
            this.btFechaIntegrador.Location = new System.Drawing.Point(614, 12);
            this.btFechaIntegrador.Name = "btFechaIntegrador";
            this.btFechaIntegrador.Size = new System.Drawing.Size(111, 49);
            this.btFechaIntegrador.TabIndex = 10;
            this.btFechaIntegrador.Text = "Reinicia DJIntegrador";
            this.btFechaIntegrador.UseVisualStyleBackColor = true;
            this.btFechaIntegrador.Click += new EventHandler(this.btFechaIntegrador_Click);
            // 
            // listBox1
            // 
            this.listBox1.FormattingEnabled = true;
            this.listBox1.Location = new System.Drawing.Point(12, 142);
            this.listBox1.Name = "listBox1";
            this.listBox1.Size = new System.Drawing.Size(120, 95);
            this.listBox1.TabIndex = 11;
            // 
            // btKardex
            // 
            this.btKardex.Location = new System.Drawing.Point(449, 12);
            this.btKardex.Name = "btKardex";
            this.btKardex.Size = new System.Drawing.Size(111, 23);
            this.btKardex.TabIndex = 12;
            this.btKardex.Text = "Kardex";
            this.btKardex.UseVisualStyleBackColor = true;
            this.btKardex.Click += new EventHandler(this.btKardex_Click);
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(735, 102);
            this.Controls.Add(this.btKardex);
            this.Controls.Add(this.listBox1);
            this.Controls.Add(this.btFechaIntegrador);
            this.Controls.Add(this.bt_teste_prevenda);
            this.Controls.Add(this.button1);
            this.Controls.Add(this.bt_cond_pagto);
            this.Controls.Add(this.btProdutos);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.tbXML);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.tbNota);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Form1";
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "Webservice Cupom";
            this.TopMost = true;
            this.WindowState = FormWindowState.Minimized;
            this.Load += new EventHandler(this.Form1_Load);
            this.Resize += new EventHandler(this.Form1_Resize);
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
