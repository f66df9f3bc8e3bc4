/*
 * Writes fixed-width text files for IPI registers R13, R11, R12 and R21, built from Oracle queries
 * over a date range for the current company and branch. FormPerdComp_Load fills the session,
 * company and branch fields that every query uses, and btDiretorio_Click fills tbDiretorio. Each
 * generate handler then refuses to run while tbDiretorio is empty, deletes any old file at
 * tbDiretorio plus a fixed name, and opens a StreamWriter on that path. It runs a query bound to
 * the two date pickers' text and the company and branch codes, writes one line per qualifying row
 * and reports the path. The R21 handler also runs two more queries for each month row, on a second
 * connection, to get that month's entry and exit IPI totals.
 */
using System;
using System.Data;
using System.Windows.Forms;
using ClasseBelvebex;
using System.IO;
using System.Data.OracleClient;
using System.Data.Sql;
using System.Data.SqlClient;

namespace Belvebex
{
    public partial class FormPerdComp : Form
    {

        /// <summary>
        /// Shared helper that every handler uses for connections, commands, readers and
        /// single-value lookups; its Sessao is set in FormPerdComp_Load before any query runs.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        string Sessao = "";
        string tituloPrograma = "";
        /// <summary>
        /// Company and branch codes read once at load; every generate query binds them as :empresa
        /// and :filial.
        /// </summary>
        private int _empresa;
        private int _filial;
    
        public FormPerdComp()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Runs before any button can be clicked, so the fields below are filled before the
        /// generate handlers read them.
        /// </summary>
        private void FormPerdComp_Load(object sender, EventArgs e)
        {
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;

            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            // Returns the trade name followed by "(empresa/filial)", for example the name plus
            // "(1/2)" for company 1 and branch 2; here the codes are concatenated into the SQL
            // text rather than bound as parameters.
            string retornoEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial + "");

            tituloPrograma = Belvebex.Default.DescricaoPrograma;
            // The window title becomes the program description, a dash, and the lookup result
            // above.
            this.Text = tituloPrograma + " - " + retornoEmpresa;
        }

        /// <summary>
        /// Fills tbDiretorio with a folder path ending in a backslash, because every handler
        /// appends its file name directly to that text.
        /// </summary>
        private void btDiretorio_Click(object sender, EventArgs e)
        {
            folderBrowserDialog1.ShowNewFolderButton = false;
            folderBrowserDialog1.RootFolder = Environment.SpecialFolder.MyComputer;
            // Used as-is when the dialog is not confirmed, so cancelling still leaves this default
            // path in the text box.
            string root = @"C:\Belvebex\";

            DialogResult result = folderBrowserDialog1.ShowDialog();
            if (result == DialogResult.OK)
            {
                root = folderBrowserDialog1.SelectedPath;
                // With an empty selection, root stays empty and tbDiretorio is cleared below, so
                // the generate handlers will refuse to run.
                if (root.Length == 0)
                {
                    MessageBox.Show("Selecione um diretório para gerar o arquivo!", "Selecionar Diretório", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    
                }
                else if (!root.EndsWith(@"\"))
                {
                    // A chosen folder such as D:\Saida becomes D:\Saida\, so the R13 path becomes
                    // D:\Saida\DCPREG13ENT.txt instead of D:\SaidaDCPREG13ENT.txt.
                    root = root + @"\";
                }

                
            }

            // Runs on OK and on cancel alike, overwriting anything the user typed into the box.
            tbDiretorio.Text = root;

        }

        /// <summary>
        /// Builds register R13: one line per entry document in the period that has IPI. The only
        /// check on the directory is that the text is non-empty, so a typed path without a trailing
        /// backslash gets the file name glued straight onto it.
        /// </summary>
        private void BtGerar_Click(object sender, EventArgs e)
        {

/////////////////////// REGISTRO 13

            if (tbDiretorio.TextLength == 0)
            {

                MessageBox.Show("Selecione um diretório para gerar o arquivo!", "Selecionar Diretório", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;

            }

            string query = string.Empty;
            string texto;
            int cont = 0;

            // The file name is fixed, so each run replaces the previous output in the chosen
            // folder.
            string arquivo_txt = "DCPREG13ENT.txt";





            // FileInfo.Delete does nothing when the file does not exist; deleting first means the
            // append-mode writer below always starts an empty file.
            FileInfo fi = new FileInfo(tbDiretorio.Text + arquivo_txt);
            fi.Delete();

            // Opened outside both try blocks, so a bad directory throws here and leaves the
            // handler before any query runs.
            StreamWriter arquivo = new StreamWriter(tbDiretorio.Text + arquivo_txt, true);

            try
            {



                // Selects entry rows (tipo_operacao 'E') with situacao 0, limited to documents
                // that have at least one row with valor_ipi > 0 in the same period. It groups them
                // into one row per document, with valor_contabil and valor_ipi returned as text
                // left-padded with zeros to 14 characters.
                query = " select a.empresa, a.filial, a.documento, decode(a.tipo_operacao,'E','0','1') tipo_operacao, decode(a.emitente, null, a.destinatario, a.emitente) correntista, d.cpf_cnpj, "
                      + " lpad(nvl(a.modelo,1), 2, '0') modelo, decode(a.situacao, 0, '00', 1, decode(a.nfe_denegada, 'S', '04','02')) situacao, a.serie, "
                      + " a.chave_nfe, to_char(a.data_docto,'ddmmyyyy') data_docto, to_char(a.data_movto,'ddmmyyyy') data_movto, b.cnpj cnpj_empresa, "
                      + " decode(a.frete, 'CIF', '2', 'FOB', '1', '0') tipo_frete, emissao_propria, nf_complementar, "
                      + " lpad(F_SIST_RETORNA_NUMERO(to_char(nvl(sum(a.valor_contabil),0), '999999990D99')), 14,'0') valor_contabil, nvl(sum(a.valor_mercadoria),0) valor_mercadoria, "
                      + " nvl(sum(a.valor_seguro),0) valor_seguro, nvl(sum(a.valor_desconto),0) valor_desconto, "
                      + " nvl(sum(a.valor_frete),0) valor_frete, nvl(sum(a.valor_outras_despesas),0) valor_outras_despesas, "
                      + " nvl(sum(a.base_icms),0) base_icms, nvl(sum(a.base_ipi),0) base_ipi, nvl(sum(a.base_icms_subst),0) base_icms_st, "
                      + " nvl(sum(a.valor_icms),0) valor_icms, lpad(F_SIST_RETORNA_NUMERO(to_char(nvl(sum(a.valor_ipi),0), '999999990D99')), 14,'0') valor_ipi, "
                      + " nvl(sum(a.valor_icms_subst),0) valor_icms_st, nvl(sum(a.retencao_pis),0) valor_pis, nvl(sum(a.retencao_cofins),0) valor_cofins, min(a.nat_operacao) nat_operacao, min(A.NAT_OPERACAO_SEQ) NAT_OPERACAO_SEQ "
                      + " from fisc_entrada_saida a, "
                      + " sist_correntista d, "
                      + " sist_empresa b "
                      + " where a.empresa = b.empresa "
                      + " and a.filial = b.filial "
                      + " and decode(a.emitente, null, a.destinatario, a.emitente) = d.codigo "
                      + " and a.empresa = :empresa"
                      + " and a.filial = :filial"
                      + " and trunc(a.data_movto) between :dataInicial and :dataFinal"
                      + " and a.tipo_operacao = 'E' "
                      + "  and a.situacao = 0 "
                      + " and a.documento in (select documento  from fisc_entrada_saida "
                      + " where empresa = :empresa"
                      + " and filial = :filial"
                      + " and trunc(data_movto) between :dataInicial and :dataFinal"
                      + "  and tipo_operacao = 'E'  and situacao = 0 "
                      + " and valor_ipi > 0)"
                      + " group by a.empresa, a.filial, a.documento, decode(a.tipo_operacao,'E','0','1'), decode(a.emitente, null, a.destinatario, a.emitente), d.cpf_cnpj, "
                      + " lpad(nvl(a.modelo,1), 2, '0'), decode(a.situacao, 0, '00', 1, decode(a.nfe_denegada, 'S', '04','02')), a.serie, "
                      + " a.chave_nfe, to_char(a.data_docto,'ddmmyyyy'), to_char(a.data_movto,'ddmmyyyy'), b.cnpj, "
                      + " decode(a.frete, 'CIF', '2', 'FOB', '1', '0'), emissao_propria, nf_complementar";



                OracleConnection cnn;
                OracleCommand comm;
                OracleDataReader leitor;


                string retornoDoc;
                string retornoSerie;
                string retornoData_docto;
                string retornoData_movto;
                string retornoNatureza;
                string retornoValorContabil;
                string retorrnoValor_ipi;
                string retornoCnpj;
                string retornoCPF;
                double valor_ipiComp;


                // Parameters are bound by name, so :empresa, :filial and the two date
                // placeholders, each used twice in the query, are bound only once. The dates are
                // passed as the pickers' short-format text, not as DateTime values.
                cnn = Classe.ConexaoBanco();
                comm = Classe.ConexaoComando(query);
                comm.Connection = cnn;
                comm.CommandType = CommandType.Text;
                comm.Parameters.AddWithValue("empresa", _empresa);
                comm.Parameters.AddWithValue("filial", _filial);
                comm.Parameters.AddWithValue("dataInicial", DataInicial_1.Text);
                comm.Parameters.AddWithValue("dataFinal", DataFinal_1.Text);



                try
                {

                    // Only the reader from ExecuteReader is iterated; the value taken from
                    // Classe.DBReader is replaced immediately.
                    cnn.Open();
                    leitor = Classe.DBReader();
                    leitor = comm.ExecuteReader();
                    while (leitor.Read())
                    {
                        cont = cont + 1;
                        // Document numbers are zero-padded to 9 characters (1234 becomes
                        // 000001234) and series space-padded to 3 ("1" becomes "  1"); PadLeft
                        // never shortens longer values.
                        retornoDoc = leitor["documento"].ToString().PadLeft(9,'0');
                        retornoSerie = leitor["serie"].ToString().PadLeft(3,' ');
                        retornoData_docto = leitor["data_docto"].ToString();
                        retornoData_movto = leitor["data_movto"].ToString();
                        retornoNatureza = leitor["nat_operacao"].ToString();
                        retornoValorContabil = leitor["valor_contabil"].ToString();
                        retorrnoValor_ipi = leitor["valor_ipi"].ToString();
                        retornoCnpj = leitor["cnpj_empresa"].ToString();
                        retornoCPF = leitor["cpf_cnpj"].ToString();

                        // Parses the zero-padded IPI text; leading zeros do not change the value,
                        // and a field of all zeros parses to 0, so that document is skipped below.
                        valor_ipiComp = Convert.ToDouble(retorrnoValor_ipi);


                        if (valor_ipiComp > 0 )
                        { 

                        // Line layout: "R13", company CNPJ, 14 spaces, company CNPJ again, the
                        // counterpart's CPF/CNPJ, document, series, issue and movement dates as
                        // ddmmyyyy, nature of operation, accounting value, then the IPI value
                        // twice. CNPJ and nature are not padded here, so line widths follow the
                        // data.
                        texto = ("R13" + retornoCnpj + "              " + retornoCnpj + retornoCPF + retornoDoc + retornoSerie + retornoData_docto + retornoData_movto + retornoNatureza + retornoValorContabil + retorrnoValor_ipi + retorrnoValor_ipi);
                        arquivo.WriteLine(texto);

                        }

                    }
                }
                catch (Exception ex)
                {
                    // After the message and the close calls, control falls through to the close
                    // calls below and the "Arquivo Gerado" message.
                    MessageBox.Show("Erro: " + ex);

                    comm.Dispose();
                    cnn.Dispose();
                    cnn.Close();
                    arquivo.Close();


                }

                // Closing the writer flushes buffered lines to disk; the file is only complete
                // after this call.
                comm.Dispose();
                cnn.Dispose();
                cnn.Close();
                arquivo.Close();

                
                MessageBox.Show("Arquivo Gerado: " + tbDiretorio.Text + arquivo_txt);
     

            }
            catch
            {

                // Any exception outside the inner try, such as while building the command, only
                // closes the writer, with no message.
                arquivo.Close();


            }

        }

        /// <summary>
        /// Builds register R11 from entry rows (tipo_operacao 'E'): one line per nature of
        /// operation and month, summarising the IPI amounts.
        /// </summary>
        private void BtGerar11_Click(object sender, EventArgs e)
        {
            ////////////REGISTRO 11
            if (tbDiretorio.TextLength == 0)
            {

                MessageBox.Show("Selecione um diretório para gerar o arquivo!", "Selecionar Diretório", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;

            }

            string query = string.Empty;
            string texto;
            int cont = 0;

            // Same delete-then-append pattern as the R13 handler, using this register's own fixed
            // file name.
            string arquivo_txt = "DCPREG11RAIPIENT.txt";





            FileInfo fi = new FileInfo(tbDiretorio.Text + arquivo_txt);
            fi.Delete();

            StreamWriter arquivo = new StreamWriter(tbDiretorio.Text + arquivo_txt, true);



            try
            {


                // Groups by nat_operacao, month, year and the company CNPJ, ordered by
                // nat_operacao, so a range spanning two months gives two rows per nature. Each
                // amount comes back as 14-character zero-padded text; there is no IPI filter in
                // SQL, because the loop filters rows instead.
                query = " select a.nat_operacao codigo_fiscal, lpad(F_SIST_RETORNA_NUMERO(to_char(sum(a.valor_contabil), '999999990D99')), 14,'0') valor_contabil, lpad(F_SIST_RETORNA_NUMERO(to_char(sum(a.base_ipi), '999999990D99')), 14,'0') base_ipi, lpad(F_SIST_RETORNA_NUMERO(to_char(sum(a.valor_ipi), '999999990D99')), 14,'0') valor_ipi,"
                      + "lpad(F_SIST_RETORNA_NUMERO(to_char(sum(a.isentas_ipi), '999999990D99')), 14,'0') isenta_ipi, lpad(F_SIST_RETORNA_NUMERO(to_char(sum(a.outras_ipi), '999999990D99')), 14,'0') outras_ipi, "
                      + "to_char(a.data_movto,'mm') mes, to_char(a.data_movto,'yyyy') ano,f_sist_retorna_cnpj_empresa(a.empresa, a.filial) cnpj "
                      + "from fisc_entrada_saida a where  trunc(a.data_movto) between :dataInicial and :dataFinal and a.empresa = :empresa and a.filial = :filial"
                      + " and a.tipo_operacao = 'E' "
                      + "  group by a.nat_operacao, to_char(a.data_movto,'mm'), to_char(a.data_movto,'yyyy'), f_sist_retorna_cnpj_empresa(a.empresa, a.filial) "
                      + "order by a.nat_operacao ";



                OracleConnection cnn;
                OracleCommand comm;
                OracleDataReader leitor;


                string retornoCnpj;
                string retornoData_movto;
                double valor_ipiComp;

                string retornoCodigoFiscal;
                string retornoBaseIpi;
                string retornoValorIpi;
                string retornoIsentoIpi;
                string retornoOutrosIpi;

                cnn = Classe.ConexaoBanco();
                comm = Classe.ConexaoComando(query);
                comm.Connection = cnn;
                comm.CommandType = CommandType.Text;
                // The parameters are added in a different order than the placeholders appear,
                // which works because binding is by name.
                comm.Parameters.AddWithValue("dataInicial", DataInicial_1.Text);
                comm.Parameters.AddWithValue("dataFinal", DataFinal_1.Text);
                comm.Parameters.AddWithValue("empresa", _empresa);
                comm.Parameters.AddWithValue("filial", _filial);



                try
                {

                    cnn.Open();
                    leitor = Classe.DBReader();
                    leitor = comm.ExecuteReader();
                    while (leitor.Read())
                    {
                        cont = cont + 1;

                        retornoCnpj = leitor["cnpj"].ToString();
                        // Year then month gives a six-character yyyymm value, because to_char with
                        // 'mm' always yields two digits.
                        retornoData_movto = (leitor["ano"].ToString() + leitor["mes"].ToString());
                        retornoCodigoFiscal = leitor["codigo_fiscal"].ToString();
                        retornoBaseIpi = leitor["base_ipi"].ToString();
                        retornoValorIpi = leitor["valor_ipi"].ToString();
                        retornoIsentoIpi = leitor["isenta_ipi"].ToString();
                        retornoOutrosIpi = leitor["outras_ipi"].ToString();

                        

                        // Adds the four parsed IPI amounts; a group where all four are zero is
                        // left out of the file, while any positive amount (for example base 100,
                        // the rest 0) keeps it.
                        valor_ipiComp = (Convert.ToDouble(retornoBaseIpi) + Convert.ToDouble(retornoValorIpi) + Convert.ToDouble(retornoIsentoIpi) + Convert.ToDouble(retornoOutrosIpi));


                        if (valor_ipiComp > 0)
                        {

                            // Line layout: "R11", CNPJ, 14 spaces, CNPJ again, yyyymm, a literal
                            // "0", the nature code, then base, IPI, exempt and other amounts as
                            // 14-character fields.
                            texto = ("R11" + retornoCnpj + "              " + retornoCnpj + retornoData_movto + "0" + retornoCodigoFiscal + retornoBaseIpi + retornoValorIpi + retornoIsentoIpi + retornoOutrosIpi);
                            arquivo.WriteLine(texto);

                        }

                    }
                }
                catch (Exception ex)
                {
                    // Shows the full exception text; the code below still runs and reports the
                    // file as generated.
                    MessageBox.Show("Erro: " + ex);

                    comm.Dispose();
                    cnn.Dispose();
                    cnn.Close();
                    arquivo.Close();


                }

                comm.Dispose();
                cnn.Dispose();
                cnn.Close();
                arquivo.Close();


                MessageBox.Show("Arquivo Gerado: " + tbDiretorio.Text + arquivo_txt);


            }
            catch
            {

                arquivo.Close();


            }

        }

        /// <summary>
        /// Builds register R12; it matches the R11 handler except that it reads exit rows
        /// (tipo_operacao 'S'), writes the "R12" prefix and uses its own file name, so layout
        /// changes need to be made in both.
        /// </summary>
        private void btGerar12_Click(object sender, EventArgs e)
        {
            ////////////REGISTRO 12
            if (tbDiretorio.TextLength == 0)
            {

                MessageBox.Show("Selecione um diretório para gerar o arquivo!", "Selecionar Diretório", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;

            }

            string query = string.Empty;
            string texto;
            int cont = 0;

            string arquivo_txt = "DCPREG12RAIPISAI.txt";





            // Removes the previous output so the append-mode writer starts empty.
            FileInfo fi = new FileInfo(tbDiretorio.Text + arquivo_txt);
            fi.Delete();

            StreamWriter arquivo = new StreamWriter(tbDiretorio.Text + arquivo_txt, true);



            try
            {

                // Same grouping and 14-character formatting as the R11 query, but filtered to
                // tipo_operacao 'S'.
                query = " select a.nat_operacao codigo_fiscal, lpad(F_SIST_RETORNA_NUMERO(to_char(sum(a.valor_contabil), '999999990D99')), 14,'0') valor_contabil, lpad(F_SIST_RETORNA_NUMERO(to_char(sum(a.base_ipi), '999999990D99')), 14,'0') base_ipi, lpad(F_SIST_RETORNA_NUMERO(to_char(sum(a.valor_ipi), '999999990D99')), 14,'0') valor_ipi,"
                      + "lpad(F_SIST_RETORNA_NUMERO(to_char(sum(a.isentas_ipi), '999999990D99')), 14,'0') isenta_ipi, lpad(F_SIST_RETORNA_NUMERO(to_char(sum(a.outras_ipi), '999999990D99')), 14,'0') outras_ipi, "
                      + "to_char(a.data_movto,'mm') mes, to_char(a.data_movto,'yyyy') ano,f_sist_retorna_cnpj_empresa(a.empresa, a.filial) cnpj "
                      + "from fisc_entrada_saida a where  trunc(a.data_movto) between :dataInicial and :dataFinal and a.empresa = :empresa and a.filial = :filial"
                      + " and a.tipo_operacao = 'S' "
                      + "  group by a.nat_operacao, to_char(a.data_movto,'mm'), to_char(a.data_movto,'yyyy'), f_sist_retorna_cnpj_empresa(a.empresa, a.filial) "
                      + "order by a.nat_operacao ";



                OracleConnection cnn;
                OracleCommand comm;
                OracleDataReader leitor;


                string retornoCnpj;
                string retornoData_movto;
                double valor_ipiComp;

                string retornoCodigoFiscal;
                string retornoBaseIpi;
                string retornoValorIpi;
                string retornoIsentoIpi;
                string retornoOutrosIpi;

                cnn = Classe.ConexaoBanco();
                comm = Classe.ConexaoComando(query);
                comm.Connection = cnn;
                comm.CommandType = CommandType.Text;
                // The date pickers' text and the company and branch codes are bound by name to the
                // placeholders above.
                comm.Parameters.AddWithValue("dataInicial", DataInicial_1.Text);
                comm.Parameters.AddWithValue("dataFinal", DataFinal_1.Text);
                comm.Parameters.AddWithValue("empresa", _empresa);
                comm.Parameters.AddWithValue("filial", _filial);



                try
                {

                    cnn.Open();
                    leitor = Classe.DBReader();
                    leitor = comm.ExecuteReader();
                    while (leitor.Read())
                    {
                        cont = cont + 1;

                        retornoCnpj = leitor["cnpj"].ToString();
                        // Builds yyyymm from the year and month columns, the same as in R11.
                        retornoData_movto = (leitor["ano"].ToString() + leitor["mes"].ToString());
                        retornoCodigoFiscal = leitor["codigo_fiscal"].ToString();
                        retornoBaseIpi = leitor["base_ipi"].ToString();
                        retornoValorIpi = leitor["valor_ipi"].ToString();
                        retornoIsentoIpi = leitor["isenta_ipi"].ToString();
                        retornoOutrosIpi = leitor["outras_ipi"].ToString();



                        // Rows whose four IPI amounts sum to zero or less are not written.
                        valor_ipiComp = (Convert.ToDouble(retornoBaseIpi) + Convert.ToDouble(retornoValorIpi) + Convert.ToDouble(retornoIsentoIpi) + Convert.ToDouble(retornoOutrosIpi));


                        if (valor_ipiComp > 0)
                        {

                            // Same field order as the R11 line, after the "R12" tag.
                            texto = ("R12" + retornoCnpj + "              " + retornoCnpj + retornoData_movto + "0" + retornoCodigoFiscal + retornoBaseIpi + retornoValorIpi + retornoIsentoIpi + retornoOutrosIpi);
                            arquivo.WriteLine(texto);

                        }

                    }
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Erro: " + ex);

                    comm.Dispose();
                    cnn.Dispose();
                    cnn.Close();
                    arquivo.Close();


                }

                // Closing the writer here flushes the lines; the success message follows even
                // after an error in the loop.
                comm.Dispose();
                cnn.Dispose();
                cnn.Close();
                arquivo.Close();


                MessageBox.Show("Arquivo Gerado: " + tbDiretorio.Text + arquivo_txt);


            }
            catch
            {

                arquivo.Close();


            }

        }

        /// <summary>
        /// Builds register R21: one line per month row in fisc_compl_ipi, combining that month's
        /// adjustment totals with the entry and exit IPI totals from fisc_entrada_saida.
        /// </summary>
        private void btGerar21_Click(object sender, EventArgs e)
        {
            if (tbDiretorio.TextLength == 0)
            {

                MessageBox.Show("Selecione um diretório para gerar o arquivo!", "Selecionar Diretório", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;

            }


    /////////////REGISTRO 21

            string query = string.Empty;
            string texto;
            int cont = 0;

            // Fixed output name; any earlier file with this name is deleted just below.
            string arquivo_txt = "DCPREG21.txt";





            FileInfo fi = new FileInfo(tbDiretorio.Text + arquivo_txt);
            fi.Delete();

            StreamWriter arquivo = new StreamWriter(tbDiretorio.Text + arquivo_txt, true);


            // Declared outside the loop, so these hold values across months; retornoCnpj is only
            // set by the inner queries and keeps the previous month's value, or stays empty on the
            // first, when a month has no movement rows.
            string retornoCnpj = "";
            string retornoData_movto = "";
            string retornoOutrosDebitos = "";
            string retornoEstornoCreditos = "";
            string retornoOutrosCreditos = "";
            string retornoEstornoDebitos = "";
            string retornoCreditoPresumido = "";
            string retornoCreditoExtemp = "";
            string retornoCreditoRessar = "";
            string retornoInicioMes = "";
            string retornoFinalMes = "";
            string retornoSaldoEntrada = "";
            string retornoSaldoSaida = "";


            try
            {



                // Each adjustment category is the sum of its _1_DEC, _2_DEC and _3_DEC columns,
                // formatted as 14 zero-padded characters. mes_ano is also returned as dd/mm/yyyy
                // together with last_day of that month, to serve as the range for the inner
                // queries. The month list comes only from fisc_compl_ipi, so a range with no rows
                // there yields an empty file.
                query = "select to_char(MES_ANO,'mm') mes, to_char(MES_ANO,'yyyy') ano, to_char(mes_ano, 'dd/mm/yyyy') mes_ano, to_char(last_day(mes_ano),'dd/mm/yyyy') final_mes_ano "
                      + "  ,lpad(F_SIST_RETORNA_NUMERO(to_char(sum(OUTROS_DEBITOS_1_DEC + OUTROS_DEBITOS_2_DEC + OUTROS_DEBITOS_3_DEC), '999999990D99')), 14,'0') OUTROS_DEBITOS"
                      + "  ,lpad(F_SIST_RETORNA_NUMERO(to_char(sum(ESTORNO_CREDITOS_1_DEC + ESTORNO_CREDITOS_2_DEC + ESTORNO_CREDITOS_3_DEC), '999999990D99')), 14,'0') ESTORNO_CREDITOS"
                      + "  ,lpad(F_SIST_RETORNA_NUMERO(to_char(sum(OUTROS_CREDITOS_1_DEC + OUTROS_CREDITOS_2_DEC + OUTROS_CREDITOS_3_DEC), '999999990D99')), 14,'0') OUTROS_CREDITOS"
                      + ",lpad(F_SIST_RETORNA_NUMERO(to_char(sum(ESTORNO_DEBITOS_1_DEC + ESTORNO_DEBITOS_2_DEC + ESTORNO_DEBITOS_3_DEC), '999999990D99')), 14,'0') ESTORNO_DEBITOS "
                      + ",lpad(F_SIST_RETORNA_NUMERO(to_char(sum(DEDUCOES_1_DEC + DEDUCOES_2_DEC + DEDUCOES_3_DEC), '999999990D99')), 14,'0') DEDUCOES "
                      + ",lpad(F_SIST_RETORNA_NUMERO(to_char(sum(credito_presumido_1_DEC + credito_presumido_2_DEC + credito_presumido_3_DEC), '999999990D99')), 14,'0') credito_presumido "
                      + ",lpad(F_SIST_RETORNA_NUMERO(to_char(sum(credito_extemp_1_DEC + credito_extemp_2_DEC + credito_extemp_3_DEC), '999999990D99')), 14,'0') credito_extemp "
                      + ",lpad(F_SIST_RETORNA_NUMERO(to_char(sum(credito_ressarc_1_DEC + credito_ressarc_2_DEC + credito_ressarc_3_DEC), '999999990D99')), 14,'0') credito_ressarc "
                      + " from fisc_compl_ipi "
                      + " where trunc(mes_ano) between :dataInicial and :dataFinal and empresa = :empresa and filial = :filial group by to_char(MES_ANO,'mm'), to_char(MES_ANO,'yyyy'), mes_ano, last_day(mes_ano)";

                



                OracleConnection cnn;
                OracleCommand comm;
                OracleDataReader leitor;

                OracleConnection cnn2;
                OracleCommand comm2;
                OracleDataReader leitor2;
                OracleDataReader leitor3;



                double valor_ipiComp;

                

                cnn = Classe.ConexaoBanco();
                comm = Classe.ConexaoComando(query);
                comm.Connection = cnn;
                comm.CommandType = CommandType.Text;
                // The outer month query is bound by name to the pickers' text and the company and
                // branch codes.
                comm.Parameters.AddWithValue("dataInicial", DataInicial_1.Text);
                comm.Parameters.AddWithValue("dataFinal", DataFinal_1.Text);
                comm.Parameters.AddWithValue("empresa", _empresa);
                comm.Parameters.AddWithValue("filial", _filial);



                try
                {

                    cnn.Open();
                    leitor = Classe.DBReader();
                    leitor = comm.ExecuteReader();
                    while (leitor.Read())
                    {   
                        

                        // yyyymm for this month, taken from the outer row.
                        retornoData_movto = (leitor["ano"].ToString() + leitor["mes"].ToString());
                        // The start and end of this month as dd/mm/yyyy text, passed below as
                        // :inicioMes and :finalMes.
                        retornoInicioMes = (leitor["mes_ano"].ToString());
                        retornoFinalMes = (leitor["final_mes_ano"].ToString());
                        retornoEstornoDebitos = leitor["ESTORNO_DEBITOS"].ToString();
                        retornoCreditoPresumido = leitor["credito_presumido"].ToString();
                        retornoCreditoExtemp = leitor["credito_extemp"].ToString();
                        retornoOutrosCreditos = leitor["OUTROS_CREDITOS"].ToString();
                        retornoEstornoCreditos = leitor["ESTORNO_CREDITOS"].ToString();
                        retornoCreditoRessar = leitor["credito_ressarc"].ToString();
                        retornoOutrosDebitos = leitor["OUTROS_DEBITOS"].ToString();
                        // Both totals are reset to 14 zeros for each month, so a month without
                        // entry or exit rows writes zeros in those fields.
                        retornoSaldoEntrada = "00000000000000" ;
                        retornoSaldoSaida = "00000000000000";
                        

                    // Total IPI on entry rows between the first and last day of this month.
                    query = "select   lpad(F_SIST_RETORNA_NUMERO(to_char(sum(a.valor_ipi), '999999990D99')), 14,'0') valor_ipi,  to_char(a.data_movto,'mm') mes, to_char(a.data_movto,'yyyy') ano,  f_sist_retorna_cnpj_empresa(a.empresa, a.filial) cnpj  from fisc_entrada_saida a where  trunc(a.data_movto) between :inicioMes and :finalMes and a.empresa = :empresa and a.filial = :filial"
                      + " and a.tipo_operacao = 'E' "
                      + "  group by to_char(a.data_movto,'mm'), to_char(a.data_movto,'yyyy'), f_sist_retorna_cnpj_empresa(a.empresa, a.filial) ";

                    // A second connection is opened while the outer reader is still open on cnn.
                    cnn2 = Classe.ConexaoBanco();
                    comm2 = Classe.ConexaoComando(query);
                    comm2.Connection = cnn2;
                    comm2.CommandType = CommandType.Text;
                    comm2.Parameters.AddWithValue("inicioMes", retornoInicioMes);
                    comm2.Parameters.AddWithValue("finalMes", retornoFinalMes);
                    comm2.Parameters.AddWithValue("empresa", _empresa);
                    comm2.Parameters.AddWithValue("filial", _filial);

                    
                    try
                    {
                        cnn2.Open();
                        leitor2 = Classe.DBReader();
                        leitor2 = comm2.ExecuteReader();
                        // If the query returns more than one row, the last row read sets the CNPJ
                        // and entry total.
                        while (leitor2.Read())
                        {
                            cont = cont + 1;
                            
                            retornoCnpj = leitor2["cnpj"].ToString();
                            retornoSaldoEntrada = leitor2["valor_ipi"].ToString();

                        }
                    }
                    catch (Exception ex)
                    {
                        // This catch also closes the outer connection and the writer, yet the
                        // outer loop continues afterwards.
                        MessageBox.Show("Erro: " + ex);

                        comm2.Dispose();
                        cnn2.Dispose();
                        cnn2.Close();
                        comm.Dispose();
                        cnn.Dispose();
                        cnn.Close();
                        arquivo.Close();

                    }

                    // The inner command and connection are released before the next query reuses
                    // the same variables.
                    comm2.Dispose();
                    cnn2.Dispose();
                    cnn2.Close();



                    // Same query as the entry total above, but for exit rows (tipo_operacao 'S').
                    query = "select   lpad(F_SIST_RETORNA_NUMERO(to_char(sum(a.valor_ipi), '999999990D99')), 14,'0') valor_ipi,  to_char(a.data_movto,'mm') mes, to_char(a.data_movto,'yyyy') ano,  f_sist_retorna_cnpj_empresa(a.empresa, a.filial) cnpj  from fisc_entrada_saida a where  trunc(a.data_movto) between :inicioMes and :finalMes and a.empresa = :empresa and a.filial = :filial"
                      + " and a.tipo_operacao = 'S' "
                      + "  group by to_char(a.data_movto,'mm'), to_char(a.data_movto,'yyyy'), f_sist_retorna_cnpj_empresa(a.empresa, a.filial) ";

                    cnn2 = Classe.ConexaoBanco();
                    comm2 = Classe.ConexaoComando(query);
                    comm2.Connection = cnn2;
                    comm2.CommandType = CommandType.Text;
                    comm2.Parameters.AddWithValue("inicioMes", retornoInicioMes);
                    comm2.Parameters.AddWithValue("finalMes", retornoFinalMes);
                    comm2.Parameters.AddWithValue("empresa", _empresa);
                    comm2.Parameters.AddWithValue("filial", _filial);


                    try
                    {
                        // Opens the re-created second connection for the exit query; the outer
                        // reader on cnn stays open.
                        cnn2.Open();
                        leitor3 = Classe.DBReader();
                        leitor3 = comm2.ExecuteReader();
                        while (leitor3.Read())
                        {
                            cont = cont + 1;

                            // As with entries, the last row read sets the CNPJ and the exit total.
                            retornoCnpj = leitor3["cnpj"].ToString();
                            retornoSaldoSaida = leitor3["valor_ipi"].ToString();


                        }
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show("Erro: " + ex);

                        comm2.Dispose();
                        cnn2.Dispose();
                        cnn2.Close();
                        comm.Dispose();
                        cnn.Dispose();
                        cnn.Close();
                        arquivo.Close();

                    }

                    // Releases the second connection before the month's line is assembled.
                    comm2.Dispose();
                    cnn2.Dispose();
                    cnn2.Close();


                    // Parses and adds this month's formatted totals; the month is written only
                    // when this sum is above zero.
                    valor_ipiComp = (Convert.ToDouble(retornoSaldoEntrada) + Convert.ToDouble(retornoSaldoSaida) + Convert.ToDouble(retornoEstornoDebitos) + Convert.ToDouble(retornoCreditoPresumido) + Convert.ToDouble(retornoCreditoExtemp)
                                    + Convert.ToDouble(retornoOutrosCreditos) + Convert.ToDouble(retornoSaldoSaida) + Convert.ToDouble(retornoEstornoCreditos) + Convert.ToDouble(retornoCreditoRessar) + Convert.ToDouble(retornoOutrosDebitos));


                        if (valor_ipiComp > 0)
                        {

                            // Line layout: "R21", CNPJ, 14 spaces, CNPJ again, yyyymm, "02", entry
                            // IPI, a 14-zero field, reversed debits, presumed credit, late credit,
                            // other credits, exit IPI, reversed credits, reimbursement credit,
                            // then other debits.
                            texto = ("R21" + retornoCnpj + "              " + retornoCnpj + retornoData_movto + "02" + retornoSaldoEntrada + "00000000000000" + retornoEstornoDebitos + retornoCreditoPresumido + retornoCreditoExtemp + retornoOutrosCreditos + retornoSaldoSaida + retornoEstornoCreditos + retornoCreditoRessar + retornoOutrosDebitos);
                            arquivo.WriteLine(texto);

                        }

                    }


                }
                catch (Exception ex)
                {
                    MessageBox.Show("Erro: " + ex);

                    comm.Dispose();
                    cnn.Dispose();
                    cnn.Close();
                    arquivo.Close();


                }

                // Releases the outer command and connection and closes the writer, which flushes
                // every written month.
                comm.Dispose();
                cnn.Dispose();
                cnn.Close();
                arquivo.Close();


                // Shown after the loop even when one of the catch blocks above has run.
                MessageBox.Show("Arquivo Gerado: " + tbDiretorio.Text + arquivo_txt);


            }
            catch
            {

                // Any exception outside the inner blocks only closes the writer, with no message.
                arquivo.Close();


            }
        }
        
    }
}
