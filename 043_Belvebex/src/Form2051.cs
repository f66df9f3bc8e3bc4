/*
 * Exports a period's invoices to an XML file. The load handler sets the session, company and
 * branch, the folder button fills the target path, and the generate button queries Oracle and
 * writes the file line by line. The main reader walks the notes in the date range that have at
 * least one licensed product. For each note, further commands run on the same open connection for
 * items, receivables, client and representative, and a ROW element with nested children is
 * written. Single-value lookups go through ConsultaValor, which needs that connection already
 * open, and element order in the file follows the order of the writes.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Data.OracleClient;

namespace Belvebex
{
    public partial class Form2051 : Form
    {
        /// <summary>
        /// Database helper used for the connection, command creation and single-value queries; the
        /// load handler copies the session into it before the first query.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Session read from the connection settings on load and passed on to Classe.
        /// </summary>
        string Sessao = "";

        /// <summary>
        /// Program description from settings, kept for the window title.
        /// </summary>
        string tituloPrograma = "";


        /// <summary>
        /// Company and branch codes read on load. They are concatenated into the SQL text of every
        /// export query, so the generate button relies on the load handler having run first.
        /// </summary>
        int _empresa, _filial;

        /// <summary>
        /// Only builds the designer controls; settings and the title are read in the Load handler.
        /// </summary>
        public Form2051()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Wired to the form's Load event in the designer. It titles the window with the program
        /// description followed by the company label the query builds: fantasia, then company and
        /// branch in parentheses. For example, company 1 and branch 2 give Name(1/2).
        /// </summary>
        private void Form2050_Load(object sender, EventArgs e)
        {
            // The session is copied into Classe before the DBRetornaValor call below uses it.
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            // The || operators concatenate in the database, so one string comes back for the
            // title.
            string empresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
            tituloPrograma = Belvebex.Default.DescricaoPrograma;
            this.Text = tituloPrograma + " - " + empresa;
        }

        /// <summary>
        /// Lets the user pick the output folder. A cancelled dialog leaves the default folder in
        /// the text box, so after a cancel the box still holds a non-empty path.
        /// </summary>
        private void btDiretorio_Click(object sender, EventArgs e)
        {
            // Browsing starts at My Computer, and no new folder can be created from the dialog.
            folderBrowserDialog1.ShowNewFolderButton = false;
            folderBrowserDialog1.RootFolder = Environment.SpecialFolder.MyComputer;
            string diretorio = @"C:\Belvebex\";
            DialogResult dr = folderBrowserDialog1.ShowDialog();

            if (dr == DialogResult.OK)
            {
                diretorio = folderBrowserDialog1.SelectedPath;
                // An OK with an empty SelectedPath shows a warning, and the empty string still
                // reaches the box, where the generate button rejects it.
                if (diretorio.Length == 0)
                {
                    MessageBox.Show("Selecione um diretório para gerar o arquivo!", "Selecionar Diretório", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                }
            }
            tbDiretorio.Text = diretorio;
        }

        /// <summary>
        /// Builds the export file for the chosen period. Each note read produces one ROW whose
        /// children are products, receivables, note, discounts, client and representative, in that
        /// order.
        /// </summary>
        private void BtGerar_Click(object sender, EventArgs e)
        {


            // Stops before touching the file system when no folder is set.
            if (tbDiretorio.TextLength == 0)
            {
                MessageBox.Show("Selecione um diretório para gerar o arquivo!", "Selecionar Diretório", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }


            string _Grupo;
            _Grupo = string.Empty;

            string tag, sql;
            int c = 0;

            // Day, month and year are concatenated without padding or separators. Day 5 and month
            // 3 give 53, followed by the four-digit year and .xml.
            string nomeArquivo = "nota_galrovio" + DateTime.Today.Day + "" + DateTime.Today.Month + "" + DateTime.Today.Year + ".xml";
            FileInfo fi = new FileInfo(Path.Combine(tbDiretorio.Text, nomeArquivo));
            // Deleting any existing file first matters because the writer below opens in append
            // mode; without it a second export on the same day would be added after the first.
            // FileInfo.Delete does nothing when the file is missing.
            fi.Delete();

            // Because the file was just deleted, append mode starts an empty file. The writer is
            // closed at the end or in the catch handlers.
            StreamWriter wrt = new StreamWriter(Path.Combine(tbDiretorio.Text, nomeArquivo), true);

            try
            {

                // The root element is opened before any query; its closing tag is written only
                // after the main loop ends.
                tag = "<MILLENIUM_MX.FATURAMENTO.FATURAMENTO>";
                wrt.WriteLine(tag);
               
                
                // Selects the header of each note issued in the date range for this company and
                // branch. Only notes with at least one item whose product has a codigo_licenciado
                // in v_enge_produto_cadastro are kept. The subquery repeats the range, so it gets
                // its own pair of bind names, and nvl turns a null obs into the literal obs.
                sql = "select a.pedido, to_char(a.emissao, 'dd/mm/yyyy') emissao, a.nota_fiscal, a.valor_nota, a.valor_frete, " +
                      "            a.valor_seguro, a.peso_liquido, a.peso_bruto,  a.cliente, a.serie, nvl(a.obs,'obs') obs, a.repres, a.valor_item_produto " + 
                      "  from coml_nota a " +
                      "  where trunc(a.emissao) between :dt_ini1 and :dt_fim1 and a.empresa  = " + _empresa + " and a.filial = " + _filial +
                      "  and a.nota_fiscal in   " +
                      "(select a.nota_fiscal " +
                      " from coml_nota_itens a, v_enge_produto_cadastro b, coml_nota c " +
                      " where a.empresa = " + _empresa + " and trunc(c.emissao) between :dt_ini2 and :dt_fim2 and c.empresa  = a.empresa " +
                      "  and c.filial = " + _filial +
                      "  and b.produto = a.produto " +
                      "  and b.empresa = c.empresa " +
                      "  and a.empresa = c.empresa " +
                      "  and a.serie = c.serie " +
                      "  and a.filial = c.filial " +
                      "  and a.nota_fiscal = c.nota_fiscal " +
                      "  and b.codigo_licenciado is not null) ";




                // The command comes from Classe but is bound to this connection. The item,
                // receivables, client and representative commands and ConsultaValor reuse the same
                // connection.
                OracleConnection cn = Classe.ConexaoBanco();
                OracleCommand cd = Classe.ConexaoComando(sql);
                cd.Connection = cn;
                cd.CommandType = CommandType.Text;
                // The pickers' Short-format display text is bound as a string, not as a DateTime.
                // Both range pairs get the same two values.
                cd.Parameters.AddWithValue("dt_ini1", DataInicial_1.Text);
                cd.Parameters.AddWithValue("dt_fim1", DataFinal_1.Text);
                cd.Parameters.AddWithValue("dt_ini2", DataInicial_1.Text);
                cd.Parameters.AddWithValue("dt_fim2", DataFinal_1.Text);

                try
                {
                    
                    // Opened once here and kept open for the whole loop, because the nested
                    // commands and ConsultaValor run on it while the main reader is still reading.
                    cn.Open();

                    OracleDataReader dr;
                    dr = Classe.DBReader();
                    // The reader returned by ExecuteReader is the one iterated; it yields one row
                    // per qualifying note.
                    dr = cd.ExecuteReader();


                    while (dr.Read())
                    {
                        // ROW ID counter: the first note written gets 1, the next 2, and so on.
                        c = c + 1;
                        String nota_fiscal = dr["nota_fiscal"].ToString();
                        String serie = dr["serie"].ToString();

                        // Holds the emission date as dd/mm/yyyy from the query, and it is what the
                        // DATA attributes of ROW and NOTAS receive.
                        String pedido = dr["emissao"].ToString();
                        String cliente = dr["cliente"].ToString();
                        // _Grupo holds the note's repres code; it keys both the REPRESENTANTE
                        // lookup and the representative block further down.
                        _Grupo = dr["repres"].ToString();


                        String valor = Convert.ToString(String.Format("{0:0.00}", Convert.ToDouble(dr["valor_nota"].ToString())));
                        String vlr_subgrupo = Convert.ToString(String.Format("{0:0.00}", Convert.ToDouble(dr["valor_item_produto"].ToString())));
                        String peso_l = Convert.ToString(String.Format("{0:0.00}", Convert.ToDouble(dr["peso_liquido"].ToString())));
                        String peso_b = Convert.ToString(String.Format("{0:0.00}", Convert.ToDouble(dr["peso_bruto"].ToString())));
                        // The note's obs is encoded to base64 in the database by to_base64 on
                        // dual. Doubling single quotes keeps the text inside the SQL literal, so
                        // it's is sent as 'it''s'.
                        string sql2 = "select to_base64('" + dr["obs"].ToString().Replace("'", "''") + "') from dual ";
                        string obs = Classe.DBRetornaValor(sql2);
                        // Cabeçalho destinatário //
                        string destinatario_cnpj = Classe.DBRetornaValor("select F_SIST_MASCARA_CPF_CNPJ(a.cnpj)  from sist_empresa a  where a.empresa = " + _empresa + " and a.filial = 1");
                        // The supplier CNPJ just above is always read for filial 1 of the current
                        // company, whatever _filial is. The client document comes back masked by
                        // F_SIST_MASCARA_CPF_CNPJ, or as an empty string when there is no row or a
                        // null.
                        string cliente_cnpj = ConsultaValor(cn, "select F_SIST_MASCARA_CPF_CNPJ(a.CPF_cnpj)  from sist_correntista a  where codigo = :p0", cliente);

                        // Total quantity over all items of the note, licensed or not, turned into
                        // text by to_char. :p0 and :p1 bind to nota_fiscal and serie in that
                        // order.
                        String qtde = ConsultaValor(cn, "select to_char(SUM(QTDE)) from coml_nota_itens a"
                                                            +" where a.empresa = " + _empresa + " and a.filial = " + _filial +
                                                            " and a.nota_fiscal = :p0 and a.serie = :p1", nota_fiscal, serie);

                        // Sum of price times quantity over licensed items only, rounded to four
                        // places; items of 2 x 10.5 and 1 x 3 give 24. This feeds TOTAL, while
                        // VALOR_FINAL gets the note's valor_nota, so the two differ when a note
                        // also has unlicensed items.
                        String vlr_final = ConsultaValor(cn, "select to_char(round(sum(preco_unitario * qtde),4)) valor from coml_nota_itens a" +
                                                                 " where a.empresa = " + _empresa + " and a.filial = " + _filial +
                                                                 " and a.nota_fiscal = :p0 and a.serie = :p1" + 
                                                                 " and a.produto in (select b.produto from v_enge_produto_cadastro b where b.codigo_licenciado is not null)", nota_fiscal, serie);

                        // Representative document, masked the same way as the client's.
                        String repres = ConsultaValor(cn, "select F_SIST_MASCARA_CPF_CNPJ(CPF_cnpj) from sist_correntista " + 
                                                              " where codigo = :p0", _Grupo);

                        // ROW is left open here; its children follow, and it is closed at the end
                        // of the iteration.
                        tag = "  <ROW ID=\"" + c + "\" ROMANEIO=\"" + nota_fiscal + "\" DATA=\"" + pedido + "\" FORNECEDOR_BASE=\"" + destinatario_cnpj + "\" " +
                              "REPRESENTANTE=\"" + repres + "\" TOTAL=\"" + vlr_final + "\" PESO_L=\"" + peso_l + "\" PESO_B=\"" + peso_b + "\" " + "CLIENTE=\"" + cliente_cnpj + "\" " +
                              "QTDE=\"" + qtde + "\" VALOR_FINAL=\"" + valor + "\">";
                        wrt.WriteLine(tag);
                        // The base64 form of the note's obs fills this element.
                        tag = "    <OBS>" + obs + "</OBS>";
                        wrt.WriteLine(tag);

                        // Item lines for the note, limited to licensed products as in the header
                        // query. IPI, ICMS and ICMS-ST values are divided by qtde to give per-unit
                        // amounts, so valor_ipi 30 over qtde 3 gives 10. perc_ipi stays 0 when the
                        // stored rate is 0; otherwise it is rebuilt from value over base, so 15
                        // over 150 gives 10. The CFOP is split into its first digit and the next
                        // three.
                        sql = "select a.produto, a.qtde, a.preco_unitario, round((a.valor_ipi / a.qtde),4) valor_ipi, a.unidade, " +
                                       "round((a.valor_icms / a.qtde),4) valor_icms, substr(a.cfop,1,1) cfop1, substr(a.cfop,2,3) cfop2, a.base_icms_sub, round((a.valor_icms_sub / a.qtde),4) valor_icms_sub, " +
                                       "a.base_ipi, a.base_icms, decode(a.perc_ipi, 0, 0, round(((a.valor_ipi / a.base_ipi) * 100),4)) perc_ipi, a.perc_icms, a.perc_icms_sub " +
                                       "from coml_nota_itens a" +
                                       "  where a.empresa = " + _empresa + " and a.filial = " + _filial +
                                       " and a.nota_fiscal = :nota_fiscal and a.serie = :serie" +
                                       "  and a.produto in (select b.produto from v_enge_produto_cadastro b where b.codigo_licenciado is not null)"; 


                        // A separate command per note on the same connection; it is disposed after
                        // its read loop or in its catch.
                        OracleCommand cd2 = Classe.ConexaoComando(sql);
                        cd2.Connection = cn;
                        cd2.CommandType = CommandType.Text;
                        cd2.Parameters.AddWithValue("nota_fiscal", nota_fiscal);
                        cd2.Parameters.AddWithValue("serie", serie);

                        try
                        {

                            OracleDataReader dr2;
                            dr2 = Classe.DBReader();
                            dr2 = cd2.ExecuteReader();

                            while (dr2.Read())
                            {

                                String produto = dr2["produto"].ToString();
                                String qtde2 = dr2["qtde"].ToString();
                                // The unit price keeps four decimals, so 2.5 becomes 2.5000; the
                                // tax fields use two.
                                String preco_unitario = Convert.ToString(String.Format("{0:0.0000}", Convert.ToDouble(dr2["preco_unitario"].ToString())));
                                String v_base_ipi = Convert.ToString(String.Format("{0:0.00}", Convert.ToDouble(dr2["base_ipi"].ToString())));
                                String perc_ipi = Convert.ToString(String.Format("{0:0.00}", Convert.ToDouble(dr2["perc_ipi"].ToString())));
                                String v_base_icms = Convert.ToString(String.Format("{0:0.00}", Convert.ToDouble(dr2["base_icms"].ToString())));
                                String v_perc_icms= Convert.ToString(String.Format("{0:0.00}", Convert.ToDouble(dr2["perc_icms"].ToString())));
                                String v_valor_ipi = Convert.ToString(String.Format("{0:0.00}", Convert.ToDouble(dr2["valor_ipi"].ToString())));
                                String base_icms_sub = Convert.ToString(String.Format("{0:0.00}", Convert.ToDouble(dr2["base_icms_sub"].ToString())));
                                String perc_icms_sub = Convert.ToString(String.Format("{0:0.00}", Convert.ToDouble(dr2["perc_icms_sub"].ToString())));
                                String valor_icms_sub = Convert.ToString(String.Format("{0:0.00}", Convert.ToDouble(dr2["valor_icms_sub"].ToString())));
                                String pedidoo = dr["pedido"].ToString();
                                String unidade = dr2["unidade"].ToString();
                                String valor_icms = Convert.ToString(String.Format("{0:0.00}", Convert.ToDouble(dr2["valor_icms"].ToString())));

                                String cfop1 = dr2["cfop1"].ToString();
                                String cfop2 = dr2["cfop2"].ToString();


                                // COR, ESTAMPA and TAMANHO are fixed literals, and PRECO,
                                // PRECO_APLICADO, PRECO_FATURADO and PRECO_BRUTO all get the same
                                // unit price. The two CFOP parts are rejoined with a dot, so 5102
                                // becomes 5.102.
                                tag = "    <PRODUTOS PRODUTO=\"" + produto + "\" COR=\"" + "1" + "\" ESTAMPA=\"" + "000" + "\" TAMANHO=\"" + "TU" + "\" QUANTIDADE=\"" + qtde2 +
                                 "\" PRECO=\"" + preco_unitario + "\" UNIDADE=\"" + unidade + "\" NOTA=\"" + nota_fiscal +
                                "\" PRECO_APLICADO=\"" + preco_unitario + "\" PRECO_FATURADO=\"" + preco_unitario + "\" PRECO_BRUTO=\"" + preco_unitario + "\" BICM=\"" + v_base_icms +
                                "\" ICM=\"" + v_perc_icms + "\" BIPI=\"" + v_base_ipi + "\" IPI=\"" + perc_ipi + "\" V_IPI=\"" + v_valor_ipi + "\" BICMSUB=\"" + base_icms_sub +
                                "\" ICMSS=\"" + perc_icms_sub + "\" VICMSSUB=\"" + valor_icms_sub + "\" CFOP=\"" + cfop1 + "." + cfop2 +
                                "\" VICMS=\"" + valor_icms + "\" ROMANEIO=\"" + nota_fiscal + "\"/>";

                                wrt.WriteLine(tag);


                            }
                        }
                        catch (Exception ex)
                        {
                            // On a failure while reading items, the exception text is shown and
                            // the command, connection and writer are disposed or closed.
                            MessageBox.Show("Erro: " + ex);
                            cd2.Dispose();
                            cn.Dispose();
                            cn.Close();
                            wrt.Close();

                        }

                        // Each per-note command is disposed before the next one is created.
                        cd2.Dispose();

                        
                        /////////////////////////
                        ///Contas a Receber
                        ////////////////////////
                        sql = "select a.titulo, to_char(a.vencto, 'dd/mm/yyyy') data_vencto, a.valor from crec_titulo a " +
                                       " where a.empresa = " + _empresa + " and a.filial = " + _filial +
                                       " and a.nota_fiscal = :nota_fiscal and a.serie = :serie";

                        
                        // Receivable titles of the note, one LANCAMENTOS element per title, with
                        // the due date as dd/mm/yyyy and the value to two decimals.
                        OracleCommand cd3 = Classe.ConexaoComando(sql);
                        cd3.Connection = cn;
                        cd3.CommandType = CommandType.Text;
                        cd3.Parameters.AddWithValue("nota_fiscal", nota_fiscal);
                        cd3.Parameters.AddWithValue("serie", serie);

                        try
                        {

                            OracleDataReader dr3;
                            dr3 = Classe.DBReader();
                            dr3 = cd3.ExecuteReader();

                            while (dr3.Read())
                            {


                                String valor_inicial_crec = Convert.ToString(String.Format("{0:0.00}", Convert.ToDouble(dr3["valor"].ToString())));
                                String data_vencimento_crec = dr3["data_vencto"].ToString();
                                String titulo_crec = dr3["titulo"].ToString();

                                tag = "    <LANCAMENTOS DATA_VENCIMENTO=\"" + data_vencimento_crec + "\" VALOR_INICIAL=\"" + valor_inicial_crec + "\" DOCUMENTO=\"" + titulo_crec + "\"/>";
                                wrt.WriteLine(tag);
                                            
                            }
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show("Erro: " + ex);
                            cd3.Dispose();
                            cn.Dispose();
                            cn.Close();
                            wrt.Close();

                        }

                        cd3.Dispose();


                        // NOTAS repeats nota_fiscal as both NOTA and NUMERO_NOTA and takes VALOR
                        // from valor_nota. MODELO and the DESCONTOS element below are fixed
                        // literals.
                        tag = "    <NOTAS NOTA=\"" + nota_fiscal + "\" VALOR=\"" + valor + "\" NUMERO_NOTA=\"" + nota_fiscal + "\" SERIE=\"" + serie + "\" DATA=\"" + pedido + "\" MODELO=\"55\"/>";
                        wrt.WriteLine(tag);
                        tag = "    <DESCONTOS DESCRICAO=\"0\"/>";
                        wrt.WriteLine(tag);



                        /////////////////////////
                        ///Contas ao Cliente
                        ////////////////////////
                        
                        sql = "select substr(f_sist_translate(nome),1,60) nome, F_SIST_MASCARA_CPF_CNPJ(CPF_cnpj) CNPJ, optante_simples, endereco, bairro, F_SIST_RETORNA_CIDADE2(cidade) cidade, " +
                        "  F_SIST_RETORNA_SIGLA_ESTADO(cidade) estado, ddd_fone, f_sist_tira_char(fone) fone, ende_cob, bairro_cob, " +
                        "  F_SIST_RETORNA_CIDADE2(cidade_cob) cidade_cob, F_SIST_RETORNA_SIGLA_ESTADO(cidade_cob) estado_cob, " +
                        "  endereco_ent ende_ent, bairro_ent, F_SIST_RETORNA_CIDADE2(cidade_ent) cidade_ent, " +
                        "  F_SIST_RETORNA_SIGLA_ESTADO(cidade_ent) estado_ent, obs, nvl(insc_estadual,'ISENTO') insc_estadual " +
                        " from v_coml_cliente  where codigo = :cliente";

                        // Client data comes from v_coml_cliente by the note's client code. nome
                        // passes through f_sist_translate and is cut to 60 characters, and a null
                        // insc_estadual becomes ISENTO.
                        OracleCommand cd4 = Classe.ConexaoComando(sql);
                        cd4.Connection = cn;
                        cd4.CommandType = CommandType.Text;
                        cd4.Parameters.AddWithValue("cliente", cliente);

                        try
                        {

                            OracleDataReader dr4;
                            dr4 = Classe.DBReader();
                            dr4 = cd4.ExecuteReader();

                            while (dr4.Read())
                            {

                                string cli_nome = dr4["nome"].ToString();
                                string cli_cnpj = dr4["cnpj"].ToString();
                                string cli_simpl = dr4["optante_simples"].ToString(); 
                                // Same base64 encoding as the note's obs, through its own
                                // single-value query.
                                string sql3 = "select to_base64('" + dr4["obs"].ToString().Replace("'", "''") + "') from dual ";
                                string cli_obs = Classe.DBRetornaValor(sql3);
                                string cli_endereco = dr4["endereco"].ToString();
                                string cli_bairro = dr4["bairro"].ToString();
                                string cli_cidade = dr4["cidade"].ToString();
                                string cli_estado = dr4["estado"].ToString();
                                string cli_ddd = dr4["ddd_fone"].ToString();
                                string cli_fone = dr4["fone"].ToString();
                                string cli_endereco_cob = dr4["ende_cob"].ToString();
                                string cli_bairro_cob = dr4["bairro_cob"].ToString();
                                string cli_cidade_cob = dr4["cidade_cob"].ToString();
                                string cli_estado_cob = dr4["estado_cob"].ToString();
                                string cli_endereco_ent = dr4["ende_ent"].ToString();
                                string cli_bairro_ent = dr4["bairro_ent"].ToString();
                                string cli_cidade_ent = dr4["cidade_ent"].ToString();
                                string cli_estado_ent = dr4["estado_ent"].ToString();
                                string cli_insc_estadual = dr4["insc_estadual"].ToString();
                                

                                tag = "    <CAD_CLIENTE COD_CLIENTE=\"" + cliente + "\">";
                                wrt.WriteLine(tag);

                                // A masked document longer than 14 characters is written as CNPJ
                                // with PF_PJ set to PJ; anything else is written as CPF with PF.
                                // IE and UFIE follow either way.
                                if (cli_cnpj.Length > 14)
                                    tag = "      <GERADORES NOME=\"" + cli_nome + "\" CNPJ=\"" + cli_cnpj + "\" PF_PJ=\"PJ\" IE=\"" + cli_insc_estadual + "\" UFIE=\"" + cli_estado;
                                else
                                    tag = "      <GERADORES NOME=\"" + cli_nome + "\" CPF=\"" + cli_cnpj + "\" PF_PJ=\"PF\" IE=\"" + cli_insc_estadual + "\" UFIE=\"" + cli_estado;


                                // TIPO_EMPRESA is 3 whenever optante_simples is S, whatever the
                                // document length; otherwise it is 1 for the longer document and 0
                                // for the shorter. The attribute string has no closing quote until
                                // the next step adds it along with the closing bracket.
                                if (cli_simpl == "S")
                                    tag = tag + "\" TIPO_EMPRESA=\"3";
                                else
                                    if (cli_cnpj.Length > 14)
                                        tag = tag + "\" TIPO_EMPRESA=\"1";
                                    else
                                        tag = tag + "\" TIPO_EMPRESA=\"0";
                            
                                tag = tag + "\">";
                                
                                wrt.WriteLine(tag);

                                tag = "        <OBS>" + cli_obs + "</OBS>";
                                wrt.WriteLine(tag);

                                // The main address is written, with all three address-use flags
                                // set to TRUE.
                                tag = "        <ENDERECOS ENDERECO=\"0\" LOGRADOURO=\"" + cli_endereco + "\" BAIRRO=\"" + cli_bairro + "\" CIDADE=\"" + cli_cidade + "\" ESTADO=\"" + cli_estado
                                      + "\" DDD=\"" + cli_ddd + "\" FONE=\"" + cli_fone + "\" ENDERECO_ENTREGA=\"TRUE\" ENDERECO_NOTA=\"TRUE\" ENDERECO_COBRANCA=\"TRUE\"/>";

                                wrt.WriteLine(tag);

                                // GERADORES and CAD_CLIENTE are closed inside the loop, so each
                                // client row read gives one complete CAD_CLIENTE block.
                                tag = "      </GERADORES>";
                                wrt.WriteLine(tag);
                                tag = "    </CAD_CLIENTE>";
                                wrt.WriteLine(tag);
                               
                            }
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show("Erro: " + ex);
                            cd4.Dispose();
                            cn.Dispose();
                            cn.Close();
                            wrt.Close();

                        }

                        cd4.Dispose();
                        

                        /////////////////////////
                        ///Contas ao repres
                        ////////////////////////
                        sql = "select substr(f_sist_translate(nome),1,60) nome, F_SIST_MASCARA_CPF_CNPJ(CPF_cnpj) CNPJ, optante_simples, endereco, bairro, F_SIST_RETORNA_CIDADE2(cidade) cidade, " +
                        "  F_SIST_RETORNA_SIGLA_ESTADO(cidade) estado, ddd_fone, f_sist_tira_char(fone) fone, obs " + 
                        " from sist_correntista  where codigo = :repres";

                        // Representative data comes from sist_correntista, keyed by _Grupo, with
                        // the same name, document and city transformations as the client query.
                        OracleCommand cd5 = Classe.ConexaoComando(sql);
                        cd5.Connection = cn;
                        cd5.CommandType = CommandType.Text;
                        cd5.Parameters.AddWithValue("repres", _Grupo);

                        try
                        {

                            OracleDataReader dr5;
                            dr5 = Classe.DBReader();
                            dr5 = cd5.ExecuteReader();

                            while (dr5.Read())
                            {

                                string r_nome = dr5["nome"].ToString();
                                string r_cnpj = dr5["cnpj"].ToString();
                                string r_simpl = dr5["optante_simples"].ToString();
                                string sql3 = "select to_base64('" + dr5["obs"].ToString().Replace("'", "''") + "') from dual ";
                                // Same base64 encoding as the note's and the client's obs.
                                string r_obs = Classe.DBRetornaValor(sql3);
                                string r_endereco = dr5["endereco"].ToString();
                                string r_bairro = dr5["bairro"].ToString();
                                string r_cidade = dr5["cidade"].ToString();
                                string r_estado = dr5["estado"].ToString();
                                string r_ddd = dr5["ddd_fone"].ToString();
                                string r_fone = dr5["fone"].ToString();

                                if(Convert.ToDouble(r_ddd) == 0)
                                    r_ddd = "";
                                
                                if (Convert.ToDouble(r_fone) == 0)
                                    r_fone = "";

                                tag = "    <CAD_REPRESENTANTE " + "COD_REPRESENTANTE=\"" + _Grupo + "\">"; ;
                                wrt.WriteLine(tag);

                                // Same PJ/PF choice by masked-document length as for the client,
                                // but without IE or UFIE attributes.
                                if (r_cnpj.Length > 14)
                                    tag = "      <GERADORES NOME=\"" + r_nome + "\" CNPJ=\"" + r_cnpj + "\" PF_PJ=\"PJ";
                                else
                                    tag = "      <GERADORES NOME=\"" + r_nome + "\" CPF=\"" + r_cnpj + "\" PF_PJ=\"PF";


                                if (r_simpl == "S")
                                    tag = tag + "\" TIPO_EMPRESA=\"3";
                                else
                                    if (r_cnpj.Length > 14)
                                        tag = tag + "\" TIPO_EMPRESA=\"1";
                                    else
                                        tag = tag + "\" TIPO_EMPRESA=\"0";
                            
                                tag = tag + "\">";
                                
                                wrt.WriteLine(tag);

                                tag = "        <OBS>" + r_obs + "</OBS>";
                                wrt.WriteLine(tag);

                             
                                // Unlike the client block, no address-use flags are written for
                                // the representative.
                                tag = "        <ENDERECOS ENDERECO=\"0\" LOGRADOURO=\"" + r_endereco + "\" BAIRRO=\"" + r_bairro + "\" CIDADE=\"" + r_cidade + "\" ESTADO=\"" + r_estado
                                      + "\" DDD=\"" + r_ddd + "\" FONE=\"" + r_fone + "\"/>";

                                wrt.WriteLine(tag);

                                tag = "      </GERADORES>";
                                wrt.WriteLine(tag);
                                tag = "    </CAD_REPRESENTANTE>";
                                wrt.WriteLine(tag);
                               
                            }
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show("Erro: " + ex);
                            cd5.Dispose();
                            cn.Dispose();
                            cn.Close();
                            wrt.Close();

                        }

                        cd5.Dispose();



                        // Closes the ROW opened for this note, after all its children.
                        tag = "  </ROW>";
                        wrt.WriteLine(tag);



                    }
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Erro: " + ex);
                    cd.Dispose();
                    cn.Dispose();
                    cn.Close();
                    wrt.Close();

                }
                // After the main loop, the command and connection are released before the closing
                // root tag is written.
                cd.Dispose();
                



                cn.Dispose();
                cn.Close();

                // Written before the writer is closed, since a StreamWriter cannot write after
                // Close.
                tag = "</MILLENIUM_MX.FATURAMENTO.FATURAMENTO>";
                wrt.WriteLine(tag);

                wrt.Close();

                // The confirmation shows the full path, built the same way as the file's.
                MessageBox.Show("Arquivo Gerado: " + Path.Combine(tbDiretorio.Text, nomeArquivo));
            }
            catch
            {
                // Exceptions reaching this handler only close the writer; no message is shown.
                wrt.Close();
            }
    
        
        
        
        }

        /// <summary>
        /// Runs a single-value query on an already open connection and returns the result as text.
        /// Parameters are named p0, p1 and so on by position, matching :p0 and :p1 in the SQL; two
        /// values bind as p0 and p1. A missing row (null) and a database null both give an empty
        /// string.
        /// </summary>
        private static string ConsultaValor(OracleConnection cn, string sql, params object[] valores)
        {
            // The using block disposes the command even when ExecuteScalar throws; the exception
            // still reaches the caller.
            using (OracleCommand cmd = new OracleCommand(sql, cn))
            {
                for (int i = 0; i < valores.Length; i++)
                    cmd.Parameters.AddWithValue("p" + i, valores[i]);
                object resultado = cmd.ExecuteScalar();
                return (resultado == null || resultado == DBNull.Value) ? "" : resultado.ToString();
            }
    
        
        
        
        }        

    }
}
