/*
 * Reads command-line switches into identity, account and file-path fields, hides the window and
 * imports one OFX bank statement into CPAG_LEITURA_OFX. Form1_Load fills the fields, falls back to
 * defaults when any of session, user, company or branch is missing, and titles the window from a
 * company lookup before it calls gerar_leitura. gerar_leitura parses the file and uses the
 * header's server date as the file identifier. It counts rows that already exist for that company,
 * branch, identifier and account, and stops if there are any; otherwise it inserts one row per
 * transaction. Every path through gerar_leitura ends with Application.Exit. The button separately
 * lists the transactions of a fixed file in message boxes.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;





namespace WindowsFormsApplication2
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Company and branch codes, parsed from the -e and -f switches in Form1_Load and
        /// concatenated as integers into the SQL text.
        /// </summary>
        int _empresa;
        int _filial;
        int _usuario = 25;
        string Sessao;
        string tituloPrograma = "";
        /// <summary>
        /// Step marker advanced as gerar_leitura proceeds; the outer catch shows it so the failing
        /// stage can be told apart, for example 2 for parsing and 8–12 for reading a transaction
        /// field.
        /// </summary>
        int v_erro;
        /// <summary>
        /// Statement path taken from the -x switch; when it is empty, no import is attempted.
        /// </summary>
        string v_nome_arquivo = "";
        /// <summary>
        /// Account taken from the -c switch and bound as :conta in both the duplicate check and
        /// each insert.
        /// </summary>
        string v_conta = "";



        /// <summary>
        /// Supplies the connections, commands and environment setup, and runs single-value queries;
        /// its Sessao must be set before DBRetornaValor is called.
        /// </summary>
        readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        /// <summary>
        /// Filled from the -s, -u, -e, -f and -p switches.
        /// </summary>
        public string sessaoAmbiente = "";
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        public string programaAmbiente = "";


        public Form1()
        {
            InitializeComponent();
        }
        void gerar_leitura()
        {
            string comando_insert = string.Empty;


            try
            {
                // An empty name only shows this message; the block below is skipped and control
                // reaches the closing "Arquivo importado." message and exit.
                if (v_nome_arquivo == string.Empty)
                {
                    MessageBox.Show("Não encontrado arquivo: " + v_nome_arquivo);
                }
                v_erro = 1;

                if (v_nome_arquivo != string.Empty)
                {


                    v_erro = 2;

                    // A parse exception escapes to the outer catch while v_erro is 2.
                    OFXParser.Entities.Extract resos = OFXParser.Parser.GetExtract(v_nome_arquivo, new OFXParser.ParserSettings());
                    v_erro = 3;

                    // This text identifies the file in the duplicate check and in every inserted
                    // row, so two files with the same server date count as the same file.
                    string v_s_id_arquivo = resos.Header.ServerDate.ToString();
                    v_erro = 4;

                    int qtdArquivoRegcnab = 0;

                    string looksql;

                    // Company and branch are written into the text, while the identifier and
                    // account are bound as parameters.
                    looksql = "Select nvl(count(*), 0) count from CPAG_LEITURA_OFX where empresa = " + _empresa +
                                                                                  " and filial = " + _filial +
                                                                                  " and ID_ARQUIVO = :id_arquivo" +
                                                                                  " and conta = :conta";


                    v_erro = 5;


                    var dbConnect = Classe.ConexaoBanco();
 
                    var dbCommand = Classe.ConexaoComando(looksql);
                    dbCommand.Connection = dbConnect;
                    dbCommand.CommandType = CommandType.Text;
                    dbCommand.Parameters.AddWithValue("id_arquivo", v_s_id_arquivo);
                    dbCommand.Parameters.AddWithValue("conta", v_conta);

                    try
                    {
                        dbConnect.Open();

                        v_erro = 6;


                        // The object from Classe is replaced by the reader that ExecuteReader
                        // returns.
                        var dbReader =        Classe.DBReader();

                        dbReader = dbCommand.ExecuteReader();

                        // The count query yields one row; if there were several, the last one's
                        // value would win.
                        while (dbReader.Read())
                        {
                             
                            qtdArquivoRegcnab = Convert.ToInt32(dbReader["count"].ToString());
                        }
                    }
                    
                    catch (Exception ex)
                    {
                        // After a failed query the count stays 0, so the inserts below still run.
                        MessageBox.Show("Erro: " + ex);
                        dbCommand.Dispose();
                        dbConnect.Dispose();
                        dbConnect.Close();
                    }
                    // Reached after both success and the catch.
                    dbCommand.Dispose();
                    dbConnect.Dispose();
                    dbConnect.Close();


                    v_erro = 7;
                    // A previous import shows a warning and ends the run without inserting
                    // anything.
                    if (qtdArquivoRegcnab > 0)
                    {
                        MessageBox.Show("Este arquivo já foi importado.", "Importação Arquivo", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        // Nothing has been inserted at this point; the run ends here.
                        Application.Exit();
                        return;
                    }





                    if (resos != null)
                    {
                        foreach (OFXParser.Entities.Transaction sa in resos.Transactions)
                        {
                            v_erro = 8;
                            string id_operacao = sa.Id;

                            v_erro = 9;
                            string des_despesa = sa.Description;

                            v_erro = 10;
                            string debcred = sa.Type;

                            v_erro = 11;
                            DateTime dat_cred = sa.Date;

                            v_erro = 12;
                            double val_credit = sa.TransactionValue;




                            v_erro = 13;

                            // The value goes in as a literal with commas turned into dots, so
                            // 1234,56 under a comma-decimal culture becomes 1234.56. The date is
                            // bound as text for to_date, so dat_cred.ToString() must produce the
                            // day/month/year hour:minute:second layout. OPERACAO is null, ATIVO is
                            // 'S' and CONCILIADO is 'N'.
                            comando_insert = " INSERT INTO CPAG_LEITURA_OFX (EMPRESA, FILIAL, ID_ARQUIVO, ID_LANCAMENTO, DATA, VALOR, DEBITO_CREDITO, OPERACAO, ATIVO, DESC_DESPESA, CONTA, CONCILIADO )  values("
                                + _empresa + ","
                                + _filial + ", "
                                + ":id_arquivo, "
                                + ":id_lancamento, to_date("
                                + ":data, 'dd/mm/yyyy hh24:mi:ss'),"
                                + val_credit.ToString().Replace(",", ".") + ", "
                                + ":debito_credito, null, 'S', "
                                + ":desc_despesa, "
                                + ":conta, 'N')";

                            v_erro = 14;

                            // Each transaction gets its own connection, which is opened and closed
                            // around its single insert.
                            var dbConnect1 = Classe.ConexaoBanco();
                            var dbCommand1 = Classe.ConexaoComando(comando_insert);
                            try
                            {
                                dbCommand1.Connection = dbConnect1;
                                dbCommand1.CommandType = CommandType.Text;
                                dbCommand1.Parameters.AddWithValue("id_arquivo", v_s_id_arquivo);
                                // A null Id, Type or Description is sent as DBNull, so the
                                // parameter still exists.
                                dbCommand1.Parameters.AddWithValue("id_lancamento", (object)id_operacao ?? DBNull.Value);
                                dbCommand1.Parameters.AddWithValue("data", dat_cred.ToString());
                                dbCommand1.Parameters.AddWithValue("debito_credito", (object)debcred ?? DBNull.Value);
                                dbCommand1.Parameters.AddWithValue("desc_despesa", (object)des_despesa ?? DBNull.Value);
                                dbCommand1.Parameters.AddWithValue("conta", v_conta);
                                dbConnect1.Open();

                                dbCommand1.ExecuteNonQuery();

                                dbConnect1.Close();
                            }

                            catch (Exception ex)
                            {
                                // A failed insert is reported and the loop moves on to the next
                                // transaction; rows already inserted remain.
                                MessageBox.Show("Erro: 1" + ex);
                                dbCommand1.Dispose();
                                dbConnect1.Dispose();
                                dbConnect1.Close();
                            }
                            dbCommand1.Dispose();
                            dbConnect1.Dispose();
                            dbConnect1.Close();

                        }
                    }
                }
            }
            catch
            {
                MessageBox.Show("Erro no arquivo: " + v_nome_arquivo + " Erro: " + v_erro);
                Application.Exit();
                return;
            }

            // Reached even after single insert failures;
            // the application then closes in every case.
            MessageBox.Show("Arquivo importado.", "Importação Arquivo", MessageBoxButtons.OK, MessageBoxIcon.Information);
            Application.Exit();
        }

        /// <summary>
        /// Reads a fixed path and shows each transaction's id, description, type, date (dd/MM/yyyy)
        /// and value; it writes nothing to the database.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
             
            #region ofx
            OFXParser.Entities.Extract resos = OFXParser.Parser.GetExtract(@"c:\temp\extrato.ofx", new OFXParser.ParserSettings());

            if (resos != null)
            {
                foreach (OFXParser.Entities.Transaction sa in resos.Transactions)
                {
                    string id_operacao = sa.Id;
                    string des_despesa = sa.Description;
                    string debcred = sa.Type;
                    DateTime dat_cred = sa.Date;
                    double val_credit = sa.TransactionValue;


                    MessageBox.Show(id_operacao + "\n " + des_despesa + "\n " + debcred + "\n " + dat_cred.ToString("dd/MM/yyyy") + "\n " + val_credit.ToString());
                }
             
            }
            #endregion

        }

        private void Form1_Load(object sender, EventArgs e)
        {
            // Environment setup on Classe runs before the arguments are read.
            Classe.VariaveisAmbiente();


            // Element 0 is the executable path, and it goes through the same prefix tests. An
            // argument shorter than two characters makes Substring throw; the empty catch then
            // ends the loop, so later arguments are not read.
            string[] strCommandParameters = Environment.GetCommandLineArgs();
            //Permite pegar os parâmetros passados na linha de comando        
            try
            {
                for (int c = 0; c < strCommandParameters.Length; c++)
                {
                    // A switch is two characters followed directly by its value, so "-e3" sets
                    // empresaAmbiente to "3" and "-xextrato.ofx" sets the file name.
                    if (strCommandParameters[c].Substring(0, 2) == "-s")
                        sessaoAmbiente = strCommandParameters[c].Substring(2, strCommandParameters[c].Length - 2);
                    else
                        if (strCommandParameters[c].Substring(0, 2) == "-u")
                            usuarioAmbiente = strCommandParameters[c].Substring(2, strCommandParameters[c].Length - 2);
                        else
                            if (strCommandParameters[c].Substring(0, 2) == "-e")
                                empresaAmbiente = strCommandParameters[c].Substring(2, strCommandParameters[c].Length - 2);
                            else
                                if (strCommandParameters[c].Substring(0, 2) == "-f")
                                    filialAmbiente = strCommandParameters[c].Substring(2, strCommandParameters[c].Length - 2);
                                else
                                    if (strCommandParameters[c].Substring(0, 2) == "-p")
                                        programaAmbiente = strCommandParameters[c].Substring(2, strCommandParameters[c].Length - 2);
                                    else
                                            if (strCommandParameters[c].Substring(0, 2) == "-c")
                                            v_conta = strCommandParameters[c].Substring(2, strCommandParameters[c].Length - 2);
                                        else
                                            if (strCommandParameters[c].Substring(0, 2) == "-x")
                                            v_nome_arquivo = strCommandParameters[c].Substring(2, strCommandParameters[c].Length - 2);
                }

            }
            catch
            {
            }

            // If any one of the four values is missing, all four are replaced together; the -p, -c
            // and -x values are kept.
            if (sessaoAmbiente.Length < 1 || usuarioAmbiente.Length < 1 || empresaAmbiente.Length < 1 || filialAmbiente.Length < 1)
            {
                sessaoAmbiente = "Belvebex";
                empresaAmbiente = "1";
                filialAmbiente = "0";
                usuarioAmbiente = "25";

            }

            // These conversions sit outside the try, so a non-numeric value throws here and the
            // import is never reached.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);

            _usuario = Convert.ToInt32(usuarioAmbiente);

             
            Sessao = sessaoAmbiente;

            Classe.Sessao = Sessao;

           // The result reads as the trade name followed by (company/branch) and is appended to
           // the window title.
           string nome_fantasia=  Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);


            tituloPrograma = "Leitura OFX";
            this.Text = tituloPrograma + " - " + nome_fantasia;

            //Carregar versao
            this.Text = this.Text + ". Versão " + Application.ProductVersion.Trim().ToString();

            // esconder programa
            this.Visible = false;
            // The window is hidden, left out of the taskbar and minimized, because the import runs
            // straight from Load.
            this.ShowInTaskbar = false;
            this.WindowState = FormWindowState.Minimized;

            // gerar_leitura closes the application on every path.
            gerar_leitura();

        }
    }
}
