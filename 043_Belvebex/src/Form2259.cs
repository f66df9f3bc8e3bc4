/*
 * Loads printer meter readings from text files into a grid, saves them to a load table, and later
 * turns saved load rows into contract readings. Importing reads every file in a folder taken from
 * a system parameter, keeps only lines for the month chosen in the picker, matches each serial to
 * an active rental contract item, and shows the rows in the shared grid fg. Saving writes those
 * rows to COML_CONTRATO_LEITURA_CARGA. Searching lists saved load rows for the month, and the
 * other save button writes them into COML_CONTRATO_LEITURA. Import and search lay out fg with
 * different column sets and set the flag somente_pesquisa, and each save button checks that flag
 * so it only reads the layout it expects.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Data.OleDb;
using System.IO;
using ClasseBelvebex;
using SControle;
using ComboBelvebex;
using System.Data.OracleClient;


namespace Belvebex
{
    public partial class Form2259 : Form
    {
        private readonly ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        /// <summary>
        /// Supplies the Oracle connections, commands, readers and single-value queries used by
        /// every handler; Form2259_Load hands it the session before any query runs.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Set in Form2259_Load from the PathPrograma setting; the handlers in this form do not
        /// read it.
        /// </summary>
        private string ProgramaExecutar = "";
        public SControle.SControle SControle = new SControle.SControle();
        /// <summary>
        /// Session text copied from the connection settings in Form2259_Load and passed on to
        /// Classe.
        /// </summary>
        string Sessao = "";
        /// <summary>
        /// Company code from the connection settings, set in Form2259_Load and concatenated into
        /// every query and insert below; it stays 0 until Load has run.
        /// </summary>
        private int _empresa;
        /// <summary>
        /// Branch code, loaded and used the same way as _empresa.
        /// </summary>
        private int _filial;
        /// <summary>
        /// Set from the program settings in Form2259_Load; the handlers in this form do not read
        /// it.
        /// </summary>
        private string descricaoPrograma = "";
        /// <summary>
        /// The single grid shown by the form. InicializaFlex replaces this initial instance with
        /// the one it adds to painelGrid, so every handler works on that replacement.
        /// </summary>
        private C1.Win.C1FlexGrid.C1FlexGrid fg = new C1.Win.C1FlexGrid.C1FlexGrid();

        /// <summary>
        /// InitializeComponent must run first, because InicializaFlex adds the grid to painelGrid,
        /// which only exists after the designer code has built it.
        /// </summary>
        public Form2259()
        {
            InitializeComponent();
            InicializaFlex();
        }


        /// <summary>
        /// Builds the grid in code and docks it inside painelGrid, which fills the items group
        /// above the bottom strip panel1. BeginInit and EndInit bracket the property setup so the
        /// grid applies the settings together.
        /// </summary>
        void InicializaFlex()
        {
            // Discards the instance created by the field initializer; later references to fg reach
            // this one.
            this.fg = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(this.fg)).BeginInit();
            // Paired with ResumeLayout(false) at the end so adding the grid does not trigger
            // layout on every property change.
            this.SuspendLayout();
            // 
            // fg
            // 
            this.fg.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.fg.BackColor = System.Drawing.SystemColors.Window;
            // Serialized column layout in the grid's own format. Form2259_Load then cuts the
            // column count to 1, and import or search set their own column layouts, so this
            // starting layout does not survive.
            this.fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fg.Location = new System.Drawing.Point(8, 32);
            this.fg.Name = "fg";
            this.fg.Size = new System.Drawing.Size(536, 280);
            // Tab-separated named style definitions in the grid's own format. Form2259_Load later
            // overrides the Highlight colours set here.
            this.fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;" +
        "}	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highli" +
        "ght;ForeColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColo" +
        "r:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;F" +
        "oreColor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subtota" +
        "l1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" +
        "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	Sub" +
        "total4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" +
        "arkDark;ForeColor:Black;}	");
            this.fg.TabIndex = 0;
            // With Dock set to Fill the parent panel decides the grid's bounds, so the Anchor,
            // Location and Size above have no lasting effect.
            this.fg.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;

            // Without this line the grid would exist but never be shown, since the designer code
            // does not know about it.
            this.painelGrid.Controls.Add(this.fg);
            ((System.ComponentModel.ISupportInitialize)(this.fg)).EndInit();
            this.ResumeLayout(false);
        }

        /// <summary>
        /// Copies session, company and branch from the connection settings, then leaves the grid
        /// with a single hidden column and only the header row. Nothing is displayed until import
        /// or search sets a column layout.
        /// </summary>
        private void Form2259_Load(object sender, EventArgs e)
        {
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            // Column 0 stays hidden in both layouts. Every row string built below begins with a
            // tab, so this column holds an empty field and the data starts at column 1.
            fg.Cols.Count = 1;
            fg.Cols[0].Visible = false;
            // Row 0 is the header row that import and search fill with titles; data rows start at
            // index 1, which is why the loops below start at 1.
            fg.Rows.Count = 1;
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            descricaoPrograma = Belvebex.Default.DescricaoPrograma;
            ProgramaExecutar = Belvebex.Default.PathPrograma;

            // The picker only chooses a month. The code compares and stores it through
            // ToString("MM/yyyy"), so the day part of its value is never used.
            pdCompPlano.Format = DateTimePickerFormat.Custom;
            pdCompPlano.CustomFormat = "MM/yyyy";

            fg.Styles.Highlight.BackColor = Color.Blue;
            fg.Styles.Highlight.ForeColor = Color.White;
            // Keeps the selected row highlighted even when the grid loses focus, and selecting a
            // cell selects its whole row.
            fg.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always;
            fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            fg.Enabled = true;

        }

        /// <summary>
        /// Runs a single-value query on a new connection and turns the answer into an int. The
        /// callers pass "select 1 ..." existence queries, so the result is 1 when a matching row
        /// exists and 0 when none does. For example, no match makes ExecuteScalar return null,
        /// which maps to 0. The finally block disposes both the command and the connection even
        /// when the query throws, and the exception then reaches the caller's per-row catch. A
        /// command passed in cannot be used again afterwards.
        /// </summary>
        private int ExecutaEscalar(OracleCommand comando)
        {
            OracleConnection conexao = Classe.ConexaoBanco();
            try
            {
                comando.Connection = conexao;
                comando.CommandType = CommandType.Text;
                conexao.Open();
                object resultado = comando.ExecuteScalar();
                // A null result means no rows, and DBNull means a row holding NULL; both count as
                // 0 so callers can compare the result with 1.
                return (resultado == null || resultado == DBNull.Value) ? 0 : Convert.ToInt32(resultado);
            }
            finally
            {
                comando.Dispose();
                conexao.Dispose();
            }
        }

        /// <summary>
        /// Saves the imported rows to COML_CONTRATO_LEITURA_CARGA, reading each grid row by the
        /// 27-column import layout. For each serial it checks whether a load row already exists for
        /// the contract and month. If so, it asks before deleting and rewriting it. Rows lacking a
        /// contract or support only produce a message.
        /// </summary>
        private void btGravaArquivos_Click(object sender, EventArgs e)
        {
            DialogResult RESULT = DialogResult.No;
            // A grid filled by the search button uses a different column order, so reading it by
            // the import indexes would store the wrong fields; the save is refused instead.
            if(somente_pesquisa == "S")
            {
                MessageBox.Show("Importe arquivos de carga para posterior gravação!");
                return;
            }

            // Starts at 1 to skip the header row. Each row is handled on its own, and the next row
            // only starts after the previous row's statements have finished.
            for (int i = 1; i < fg.Rows.Count; i++)
            {
                // Any parse or database error for a row shows the exception and ends the whole
                // save. Rows already inserted stay in the table, and the grid is not cleared.
                try
                {
                    // Column 1 holds the file's first field, which the insert below stores in
                    // DATA_CARGA after parsing it as DD/MM/YYYY.
                    string DATA_IMPORTACAO = fg[i, 1 ].ToString();
                    string DATA_INICIAL = fg[i,2].ToString();
                    string serie = fg[i, 6].ToString();
                    string CONTRATO = fg[i, 4].ToString();
                    string sequencial = fg[i, 19].ToString();
                    string PRODUTO = fg[i, 20].ToString();
                    string setor = fg[i, 21].ToString();
                    string suporte = fg[i, 5].ToString();
                    // Columns 11 and 12 (mono) and 8 and 9 (colour) are editable after import. A
                    // value typed there that is not a whole number fails int.Parse, and the catch
                    // then stops the save at this row.
                    int LEITURA_ANTERIOR_PT = int.Parse(fg[i, 10].ToString());
                    int LEITURA_ATUAL_PT = int.Parse(fg[i, 11].ToString());
                    int CONTADOR_PT = int.Parse(fg[i, 12].ToString());
                    int LEITURA_ANTERIOR_COLOR = int.Parse(fg[i, 7].ToString());
                    int LEITURA_ATUAL_COLOR = int.Parse(fg[i, 8].ToString());
                    int CONTADOR_COLOR = int.Parse(fg[i, 9].ToString());
                    string unificar_contrato = fg[i, 22].ToString();
                    string contrato_unificado = fg[i, 23].ToString();
                    // For a serial with no matching contract item, import leaves 0 here and an
                    // empty contract, so such rows end in the "not informed" message rather than
                    // an insert.
                    int CLIENTE = int.Parse(fg[i, 24].ToString());
                    int cliente_faturar = int.Parse(fg[i, 25].ToString());
                    string nome_fantasia = fg[i, 26].ToString();

                    // The picker is read at save time. If it is changed after importing, the
                    // existence check, the delete and the stored REFERENCIA all follow the new
                    // month, not the month the rows were imported for.
                    DateTime DataPlano = pdCompPlano.Value;

                    String ReferenciaCargaFiltro = DataPlano.ToString("MM/yyyy");
                    int existe = 0;
                    string Buscacarga = "";
                    // The existence check runs when either value is filled, but the branch below
                    // only acts on it when both are filled.
                    if ((CONTRATO != "") || (suporte != ""))
                    {
                        // Matches on contract, serial, company, branch and month, the same key the
                        // delete below uses. The query therefore finds, and the delete removes,
                        // every load row of this serial for the month.
                        Buscacarga = "select 1 from coml_contrato_leitura_carga " +
                                              " where contrato = :contrato" +
                                              " and empresa = " + _empresa +
                                              " and filial = " + _filial +
                                              " and serie = :serie" +
                                              " and to_char(referencia, 'MM/yyyy') = '" + ReferenciaCargaFiltro + "'";

                        OracleCommand comandoBuscaCarga = Classe.ConexaoComando(Buscacarga);
                        comandoBuscaCarga.Parameters.AddWithValue("contrato", CONTRATO);
                        comandoBuscaCarga.Parameters.AddWithValue("serie", serie);
                        existe = ExecutaEscalar(comandoBuscaCarga);
                    }

                    // A row missing either value is reported and skipped; the loop goes on to the
                    // next row.
                    if((CONTRATO == "") || (suporte == ""))
                    {
                        MessageBox.Show("Contrato ou suporte não informado para o Serial: " + serie, "Buscar Contrato");
                    }
                    else if (existe == 1)
                    {
                        // A load row already exists for this serial and month. Answering No keeps
                        // the stored row and skips the insert for this serial only.
                        RESULT = MessageBox.Show("Confirma a exclusão das importações da competência " +
                            DataPlano.ToString("MM/yyyy") + " Serie " + serie + " ? ", "Excluir Competência",
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);

                        if (RESULT == DialogResult.Yes)
                        {
                            OracleConnection conexaoExclusao = Classe.ConexaoBanco();
                            // Deletes with exactly the key of the existence query, so the insert
                            // that follows leaves one fresh row in place of the old ones.
                            OracleCommand deletar = Classe.ConexaoComando("delete from coml_contrato_leitura_carga " +
                                              " where contrato = :contrato" +
                                              " and empresa = " + _empresa +
                                              " and filial = " + _filial +
                                              " and serie = :serie" +
                                              " and to_char(referencia, 'MM/yyyy') = '" + ReferenciaCargaFiltro + "'");
                            deletar.Parameters.AddWithValue("contrato", CONTRATO);
                            deletar.Parameters.AddWithValue("serie", serie);

                            try
                            {
                                deletar.Connection = conexaoExclusao;
                                deletar.CommandType = CommandType.Text;
                                conexaoExclusao.Open();
                                deletar.ExecuteNonQuery();
                                conexaoExclusao.Close();
                            }
                            catch (Exception ex)
                            {
                                // Shows the error and leaves the handler, so no later row is saved
                                // and the grid keeps its rows.
                                MessageBox.Show("Erro: " + ex);
                                deletar.Dispose();
                                conexaoExclusao.Dispose();
                                conexaoExclusao.Close();
                                return;
                            }
                            deletar.Dispose();
                            conexaoExclusao.Dispose();
                            conexaoExclusao.Close();

                            // Takes the next code as the highest stored code plus one. An empty
                            // table gives MAX NULL, and NVL turns NULL+1 into 0. For example, a
                            // highest code of 41 gives 42.
                            Buscacarga = "SELECT NVL(MAX(CODIGO)+1,0) FROM COML_CONTRATO_LEITURA_CARGA";
                            int Codigo_item = Convert.ToInt32(Classe.RetornaNumero(Buscacarga));
                      
                            // REFERENCIA becomes the first day of the picker month by prefixing
                            // "01/" to the MM/yyyy text. DATA_CARGA receives grid column 1 (held
                            // in DATA_IMPORTACAO), DATA_IMPORTACAO receives sysdate, and FATURADO
                            // starts as 'N'. Text values go in as named parameters, while the
                            // numbers are concatenated.
                            String comandoAbastecimentoProdutoOs = "INSERT INTO COML_CONTRATO_LEITURA_CARGA" +
                                " (CODIGO, EMPRESA, FILIAL, REFERENCIA, SERIE, SUPORTE, SEQUENCIAL, CONTRATO, " +
                                " CLIENTE, CLIENTE_FATURAR, PRODUTO, DATA_CARGA, " +
                                " DATA_IMPORTACAO, LEITURA_ANTERIOR_PT, LEITURA_ATUAL_PT, " +
                                " CONTADOR_PT, LEITURA_ANTERIOR_COLOR, LEITURA_ATUAL_COLOR, CONTADOR_COLOR, " +
                                " FATURADO, " +
                                " UNIFICAR_CONTRATO, CONTRATO_UNIFICADO, SETOR, USUARIO)" +
                                " VALUES(" + Codigo_item + "," + _empresa + "," + _filial + "," +
                                "TO_DATE('01/" + ReferenciaCargaFiltro + "','DD/MM/YYYY HH24:MI:SS')," +
                                ":serie, :suporte, :sequencial, " +
                                ":contrato," + CLIENTE  + "," + cliente_faturar + ", :produto, " +
                                "TO_DATE(:data_importacao, 'DD/MM/YYYY HH24:MI:SS'), " +
                                "sysdate," + LEITURA_ANTERIOR_PT +
                                "," + LEITURA_ATUAL_PT + "," + CONTADOR_PT + "," + LEITURA_ANTERIOR_COLOR +
                                "," + LEITURA_ATUAL_COLOR + "," + CONTADOR_COLOR +
                                ", 'N', :unificar_contrato, :contrato_unificado, :setor," + BelvebexConecta.Default.CodigoUsuario + ")";

                            // Each insert opens its own connection. The parameter names added
                            // below must match the colon placeholders in the statement text.
                            OracleConnection conexaoAbastecimentoOs = Classe.ConexaoBanco();
                            OracleCommand executarComandoAbastecimentoProdutoOs = Classe.ConexaoComando(comandoAbastecimentoProdutoOs);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("serie", serie);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("suporte", suporte);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("sequencial", sequencial);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("contrato", CONTRATO);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("produto", PRODUTO);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("data_importacao", DATA_IMPORTACAO);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("unificar_contrato", unificar_contrato);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("contrato_unificado", contrato_unificado);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("setor", setor);
                            try
                            {
                                executarComandoAbastecimentoProdutoOs.Connection = conexaoAbastecimentoOs;
                                executarComandoAbastecimentoProdutoOs.CommandType = CommandType.Text;
                                conexaoAbastecimentoOs.Open();
                                executarComandoAbastecimentoProdutoOs.ExecuteNonQuery();
                                conexaoAbastecimentoOs.Close();
                            }
                            catch (Exception ex)
                            {
                                // Shows the error and stops the whole save, as in the delete step
                                // above.
                                MessageBox.Show("Erro: " + ex);
                                executarComandoAbastecimentoProdutoOs.Dispose();
                                conexaoAbastecimentoOs.Dispose();
                                conexaoAbastecimentoOs.Close();
                                return;
                            }
                            executarComandoAbastecimentoProdutoOs.Dispose();
                            conexaoAbastecimentoOs.Dispose();
                            conexaoAbastecimentoOs.Close();

                                                        
                        }

                    }
                    else
                    {
                        // No stored row exists for this serial and month, so the row is inserted
                        // directly with the same statement and parameters as the confirmed-replace
                        // branch.
                        Buscacarga = "SELECT NVL(MAX(CODIGO)+1,0) FROM COML_CONTRATO_LEITURA_CARGA";
                        int Codigo_item = Convert.ToInt32(Classe.RetornaNumero(Buscacarga));

                        String comandoAbastecimentoProdutoOs = "INSERT INTO COML_CONTRATO_LEITURA_CARGA" +
                            " (CODIGO, EMPRESA, FILIAL, REFERENCIA, SERIE, SUPORTE, SEQUENCIAL, CONTRATO, " +
                            " CLIENTE, CLIENTE_FATURAR, PRODUTO, DATA_CARGA, " +
                            " DATA_IMPORTACAO, LEITURA_ANTERIOR_PT, LEITURA_ATUAL_PT, " +
                            " CONTADOR_PT, LEITURA_ANTERIOR_COLOR, LEITURA_ATUAL_COLOR, CONTADOR_COLOR, " +
                            " FATURADO, " +
                            " UNIFICAR_CONTRATO, CONTRATO_UNIFICADO, SETOR, USUARIO)" +
                            " VALUES(" + Codigo_item + "," + _empresa + "," + _filial + "," +
                            "TO_DATE('01/" + ReferenciaCargaFiltro + "','DD/MM/YYYY HH24:MI:SS')," +
                            ":serie, :suporte, :sequencial, " +
                            ":contrato," + CLIENTE + "," + cliente_faturar + ", :produto, " +
                            "TO_DATE(:data_importacao, 'DD/MM/YYYY HH24:MI:SS'), " +
                            "sysdate," + LEITURA_ANTERIOR_PT +
                            "," + LEITURA_ATUAL_PT + "," + CONTADOR_PT + "," + LEITURA_ANTERIOR_COLOR +
                            "," + LEITURA_ATUAL_COLOR + "," + CONTADOR_COLOR +
                            ", 'N', :unificar_contrato, :contrato_unificado, :setor," + BelvebexConecta.Default.CodigoUsuario + ")";

                        OracleConnection conexaoAbastecimentoOs = Classe.ConexaoBanco();
                        OracleCommand executarComandoAbastecimentoProdutoOs = Classe.ConexaoComando(comandoAbastecimentoProdutoOs);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("serie", serie);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("suporte", suporte);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("sequencial", sequencial);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("contrato", CONTRATO);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("produto", PRODUTO);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("data_importacao", DATA_IMPORTACAO);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("unificar_contrato", unificar_contrato);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("contrato_unificado", contrato_unificado);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("setor", setor);
                        try
                        {
                            executarComandoAbastecimentoProdutoOs.Connection = conexaoAbastecimentoOs;
                            executarComandoAbastecimentoProdutoOs.CommandType = CommandType.Text;
                            conexaoAbastecimentoOs.Open();
                            executarComandoAbastecimentoProdutoOs.ExecuteNonQuery();
                            conexaoAbastecimentoOs.Close();
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show("Erro: " + ex);
                            executarComandoAbastecimentoProdutoOs.Dispose();
                            conexaoAbastecimentoOs.Dispose();
                            conexaoAbastecimentoOs.Close();
                            return;
                        }
                        executarComandoAbastecimentoProdutoOs.Dispose();
                        conexaoAbastecimentoOs.Dispose();
                        conexaoAbastecimentoOs.Close();

                    }
                }
                catch (Exception ex)
                {

                    // Catches parse errors from the cell reads above as well as errors from
                    // ExecutaEscalar, and ends the save at this row.
                    MessageBox.Show("Erro: " + ex);
                    return;
                }


            }
            // Reached when the loop ends without an error, including when rows were skipped for
            // missing data or a declined confirmation, so the message does not mean every row was
            // stored.
            MessageBox.Show("Dados Gravados com sucesso!");

            // Removes rows from the bottom up so the indexes still to be removed do not shift; row
            // 0 with the headers is kept. somente_pesquisa stays "N", so pressing save again loops
            // over no rows.
            int y = fg.Rows.Count - 1;
            for (int id = y; id > 0; id--)
            {
                fg.RemoveItem(id);
            }

        }

        /// <summary>
        /// Holds the line last read during import; the read loop uses this field as its current
        /// line.
        /// </summary>
        string line = "";
        /// <summary>
        /// "S" after a search and "N" after an import. Each save button checks it so it only reads
        /// the grid layout it expects. It starts as "N", so the search-save button is refused until
        /// a search has run.
        /// </summary>
        string somente_pesquisa = "N";
        /// <summary>
        /// Clears the grid, sets the 27-column import layout, and reads every file in the folder
        /// named by a system parameter. Each line that parses and belongs to the picker month
        /// becomes a grid row, enriched with contract data looked up by serial. Nothing is written
        /// to the database here.
        /// </summary>
        private void btImportaArquivos_Click(object sender, EventArgs e)
        {
            // Clears data rows from the bottom up before the new layout is applied; the header row
            // stays.
            int count = fg.Rows.Count - 1;
            for (int id = count; id > 0; id--)
            {
                fg.RemoveItem(id);
            }
            somente_pesquisa = "N";
            // Column 0 is hidden, and columns 1 to 26 receive the 26 tab-separated fields of the
            // row string built below. Column 13 holds file field 12 and is hidden in this layout.
            fg.Cols.Count = 27;
            fg.Cols[0].Visible = false;
            fg.Cols[13].Visible = false;
            fg[0, 1] = "Data Final";
            fg[0, 2] = "Data Inicial";
            fg[0, 3] = "Empresa";
            fg[0, 4] = "Contrato";
            fg[0, 5] = "Suporte";
            fg[0, 6] = "Serial";
            fg[0, 7] = "Color Anterior";
            fg[0, 8] = "Color Atual";
            fg[0, 9] = "Color";
            fg[0, 10] = "Mono Anterior";
            fg[0, 11] = "Mono Atual";
            fg[0, 12] = "Mono";
            fg[0, 13] = "Total";
            fg[0, 14] = "Cliente";
            fg[0, 15] = "PDC";
            fg[0, 16] = "Local";
            fg[0, 17] = "Modelo";
            fg[0, 18] = "Apelido";

            fg[0, 19] = "Sequencial";
            fg[0, 20] = "Produto";
            fg[0, 21] = "Setor";
            fg[0, 22] = "Unificar Contrato";
            fg[0, 23] = "Contrato Unificado";
            fg[0, 24] = "Cliente";
            fg[0, 25] = "Cliente Faturar";
            fg[0, 26] = "Nome Fantasia";

            fg.Cols[22].Width = 110;
            fg.Cols[23].Width = 110;
            fg.Cols[25].Width = 110;
            fg.Cols[26].Width = 110;

            // Only columns 8, 9, 11 and 12, the current and count values, are made editable.
            // Changing one of them does not recompute the other, and the save stores both as they
            // stand. Columns 19 to 26 are not set here.
            fg.Cols[0].AllowEditing = false;
            fg.Cols[1].AllowEditing = false;
            fg.Cols[2].AllowEditing = false;
            fg.Cols[3].AllowEditing = false;
            fg.Cols[4].AllowEditing = false;
            fg.Cols[5].AllowEditing = false;
            fg.Cols[6].AllowEditing = false;
            fg.Cols[7].AllowEditing = false;
            fg.Cols[8].AllowEditing = true;
            fg.Cols[9].AllowEditing = true;
            fg.Cols[10].AllowEditing = false;
            fg.Cols[11].AllowEditing = true;
            fg.Cols[12].AllowEditing = true;
            fg.Cols[13].AllowEditing = false;
            fg.Cols[14].AllowEditing = false;
            fg.Cols[15].AllowEditing = false;
            fg.Cols[16].AllowEditing = false;
            fg.Cols[17].AllowEditing = false;
            fg.Cols[18].AllowEditing = false;


            // Reads a system parameter for this company and branch, passing a default folder as
            // the last argument, and converts the result to text.
            string query = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 1057,'c:\\belvebex\\impressao\\')) from dual ";

            string path1 = Classe.DBRetornaValor(query);

            // The pattern matches every file name, and GetFiles searches only the top folder, not
            // subfolders.
            string path = "*";

            string[] lnileInsidechar = System.IO.Directory.GetFiles(path1.ToString(), path);

            foreach (string file in lnileInsidechar)
            {
                // Each file is read line by line with its own reader, which is closed after its
                // last line.
                StreamReader sr = new StreamReader(file);

                while ((line = sr.ReadLine()) != null)
                {
                    // Each data line needs at least 18 ';'-separated fields, since indexes 0 to 17
                    // are read.
                    string[] arrValores = line.Split(';');
                    // Header lines contain "Final;", and shorter lines (a blank one among them) hold
                    // no reading; both are skipped before any field is used.
                    if (line.Contains("Final;") || arrValores.Length < 18)
                    {
                        continue;
                    }

                    string Competenciax = arrValores[1];
                    // Field 1 must start with a dd/MM/yyyy date. Substring(3, 7) takes characters
                    // 3 to 9, so "dd/MM/yyyy" yields "MM/yyyy", the same form as the picker. A
                    // field shorter than 10 characters is no such date, and its line is skipped.
                    if (Competenciax.Length < 10)
                    {
                        continue;
                    }
                    Competenciax = Competenciax.Substring(3, 7);
                    // Both sides of the comparison below are MM/yyyy text, so a line matches when
                    // its field 1 falls in the picker month, whatever the day.
                    DateTime DataPlano = pdCompPlano.Value;
                    string Competenciac = DataPlano.ToString("MM/yyyy");


                    // These defaults are what a row shows when no contract item matches its
                    // serial: empty text and zeros.
                    string contrato = "";
                    string sequencial = "", produto = "", setor = "", suporteLocal = "";
                    int cont_pt = 0, cont_color = 0;
                    string unificar_contrato = "", contrato_unificado = "";
                    int cliente = 0, cliente_faturar = 0;
                    string nome_fantasia = "";
                    // Lines from other months are dropped without any message.
                    if (Competenciac == Competenciax)
                    {
                        // Joins the contract item, its contract and the client, keeping only items
                        // of the listed type codes with situation 0 whose serial equals field 5.
                        // Company and branch are concatenated, while the serial is a parameter.
                        string busca1 = "select a.contrato, " +
                            "a.sequencial, " +
                            "a.produto, " +
                            "a.setor," +
                            "a.suporte,  " +
                            "a.cont_pt LEITURA_ANTERIOR_PT , " +
                            "a.cont_color LEITURA_ANTERIOR_COLOR, " +
                            "b.unificar_contrato, " +
                            "b.contrato_unificado,  " +
                            "b.cliente, " +
                            "b.cliente_faturar, " +
                            "e.NOME_FANTASIA " +
                            " from coml_contrato_locacao_itens a, " +
                            " coml_contrato_locacao b, " +
                            " V_COML_CLIENTE e " +
                            " where a.empresa = b.empresa " +
                            " and a.filial = b.filial " +
                            " and b.cliente = e.codigo " +
                            " and a.contrato = b.codigo " +
                            " and a.tipo_contrato in " +
                            " (0,3,4) " +
                            " and a.situacao = 0 " +
                            " and A.SERIE = :serie " +
                            " and a.empresa = " + _empresa + " and a.filial = " + _filial;

                        OracleConnection conexBuscaSimples = Classe.ConexaoBanco();
                        OracleCommand executarComandoBuscaSimples = Classe.ConexaoComando(busca1);
                        executarComandoBuscaSimples.Connection = conexBuscaSimples;
                        executarComandoBuscaSimples.CommandType = CommandType.Text;
                        executarComandoBuscaSimples.Parameters.AddWithValue("serie", arrValores[5]);
                        try
                        {
                            conexBuscaSimples.Open();
                            // The reader from DBReader is replaced at once by the one
                            // ExecuteReader returns.
                            OracleDataReader sqlReadSimples = Classe.DBReader();
                            sqlReadSimples = executarComandoBuscaSimples.ExecuteReader();
                            // If several rows share the serial, each one overwrites the values, so
                            // the last row read wins. With no rows, the defaults above remain.
                            while (sqlReadSimples.Read())
                            {
                                contrato = sqlReadSimples["contrato"].ToString();
                                sequencial = sqlReadSimples["sequencial"].ToString();
                                produto = sqlReadSimples["produto"].ToString();
                                setor = sqlReadSimples["setor"].ToString();
                                suporteLocal = sqlReadSimples["suporte"].ToString();
                                // A NULL counter or client column reads as empty text, which makes
                                // int.Parse throw. The catch below shows the error but does not
                                // skip the line, so the row is still added with the values read up
                                // to that point.
                                cont_pt = int.Parse(sqlReadSimples["LEITURA_ANTERIOR_PT"].ToString());
                                cont_color = int.Parse(sqlReadSimples["LEITURA_ANTERIOR_COLOR"].ToString());
                                unificar_contrato = sqlReadSimples["unificar_contrato"].ToString();
                                contrato_unificado = sqlReadSimples["contrato_unificado"].ToString();
                                cliente = int.Parse(sqlReadSimples["cliente"].ToString());
                                cliente_faturar = int.Parse(sqlReadSimples["cliente_faturar"].ToString());
                                nome_fantasia = sqlReadSimples["NOME_FANTASIA"].ToString();


                            }

                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show("Erro: " + ex);
                            executarComandoBuscaSimples.Dispose();
                            conexBuscaSimples.Dispose();
                            conexBuscaSimples.Close();
                        }
                        // Disposal also runs after the catch above, because the catch does not
                        // leave the loop.
                        executarComandoBuscaSimples.Dispose();
                        conexBuscaSimples.Dispose();
                        conexBuscaSimples.Close();

                        // The file's counts are increments, not meter values. Previous counter
                        // from the contract item plus file field 11 gives the current mono
                        // reading; for example, 1000 + 250 = 1250. Field 8 gives the colour
                        // reading the same way. An unmatched serial keeps previous 0, so current
                        // equals the file count. A line whose counts are not whole numbers is
                        // skipped.
                        int cont_pt_final_int = 0;
                        int color_final_int;
                        int cont_color_interger;
                        // color_final_int takes field 11 and feeds the mono columns.
                        // cont_color_interger takes field 8 and feeds the colour columns.
                        if (!int.TryParse(arrValores[11].ToString(), out color_final_int) ||
                            !int.TryParse(arrValores[8].ToString(), out cont_color_interger))
                        {
                            continue;
                        }
                        cont_pt_final_int = cont_pt + color_final_int;

                        int cont_color_final_int = 0;
                        cont_color_final_int = cont_color + cont_color_interger;

                        // Each tab moves to the next grid column, and the leading tab leaves
                        // hidden column 0 empty. This field order must match the headers set above
                        // and the column indexes read by btGravaArquivos_Click, so a change in one
                        // place needs the same change in the others.
                        string yourString = "\t" +
                                                arrValores[0] + "\t" +
                                                arrValores[1] + "\t" +
                                                arrValores[2] + "\t" +
                                                contrato + "\t" + //contrato
                                                suporteLocal + "\t" +//suporte leitura local
                                                arrValores[5] + "\t" +//serial produto
                                                cont_color.ToString() + "\t" + //cont anterior cor
                                                cont_color_final_int.ToString() + "\t" + //color total
                                                cont_color_interger.ToString() + "\t" + //color final
                                                cont_pt + "\t" + //cont. pt anterior
                                                cont_pt_final_int.ToString() + "\t" + //mono total
                                                color_final_int + "\t" + //mono final
                                                arrValores[12] + "\t" +
                                                arrValores[13] + "\t" +
                                                arrValores[14] + "\t" +
                                                arrValores[15] + "\t" +
                                                arrValores[16] + "\t" +
                                                arrValores[17] + "\t" +
                                                sequencial + "\t" +
                                                produto + "\t" +
                                                setor + "\t" +
                                                unificar_contrato + "\t" +
                                                contrato_unificado + "\t" +
                                                cliente + "\t" +
                                                cliente_faturar + "\t" +
                                                nome_fantasia;

                        // AddItem splits the string on tabs and appends it as a new row after the
                        // existing ones.
                        fg.AddItem(yourString);
                    }
                }
                sr.Close();
            }
        }
        /// <summary>
        /// Clears the grid, sets the 25-column search layout, and lists every load row stored for
        /// the picker month, company and branch. When the reading text box is filled, it lists only
        /// rows whose DATA_IMPORTACAO falls on that day.
        /// </summary>
        private void btPesquisarCargas_Click(object sender, EventArgs e)
        {
            int count = fg.Rows.Count - 1;
            for (int id = count; id > 0; id--)
            {
                fg.RemoveItem(id); 

            }
            // Marks the grid as search results, so btGravarLeituras_Click accepts it and
            // btGravaArquivos_Click refuses it.
            somente_pesquisa = "S";
            // Columns 1 to 24 receive the 24 fields read below, and column 13, hidden in the
            // import layout, is shown again here.
            fg.Cols.Count = 25;
            fg.Cols[0].Visible = false;
            fg.Cols[13].Visible = true;
            fg[0, 1] = "Codigo";
            fg[0, 2] = "Empresa";
            fg[0, 3] = "Filial";
            fg[0, 4] = "Competência";
            fg[0, 5] = "Serial";
            fg[0, 6] = "Suporte";
            fg[0, 7] = "Sequencial";
            fg[0, 8] = "Contrato";
            fg[0, 9] = "Cliente";
            fg[0, 10] = "Cliente Faturar";
            fg[0, 11] = "Produto";
            fg[0, 12] = "Data Carga";

            fg[0, 13] = "Data Importação";
            fg[0, 14] = "Leitura Anterior PT";
            fg[0, 15] = "Leitura Atual PT";
            fg[0, 16] = "Contador PT";
            fg[0, 17] = "Leitura Anterior Color";
            fg[0, 18] = "Leitura Atual Color";
            fg[0, 19] = "Contador Color";
            fg[0, 20] = "Faturado";

            fg[0, 21] = "Unificar Contrato";
            fg[0, 22] = "Contrato Unificado";
            fg[0, 23] = "Setor";
            fg[0, 24] = "Usuario";

            fg.Cols[5].Width = 120;
            fg.Cols[13].Width = 110;
            fg.Cols[14].Width = 110;
            fg.Cols[15].Width = 110;
            fg.Cols[17].Width = 120;
            fg.Cols[18].Width = 110;
            fg.Cols[19].Width = 110;
            fg.Cols[21].Width = 110;
            fg.Cols[22].Width = 110;

            // Columns 0 to 18 are read-only in this layout; columns 19 to 24 are not set here.
            fg.Cols[0].AllowEditing = false;
            fg.Cols[1].AllowEditing = false;
            fg.Cols[2].AllowEditing = false;
            fg.Cols[3].AllowEditing = false;
            fg.Cols[4].AllowEditing = false;
            fg.Cols[5].AllowEditing = false;
            fg.Cols[6].AllowEditing = false;
            fg.Cols[7].AllowEditing = false;
            fg.Cols[8].AllowEditing = false;
            fg.Cols[9].AllowEditing = false;
            fg.Cols[10].AllowEditing = false;
            fg.Cols[11].AllowEditing = false;
            fg.Cols[12].AllowEditing = false;
            fg.Cols[13].AllowEditing = false;
            fg.Cols[14].AllowEditing = false;
            fg.Cols[15].AllowEditing = false;
            fg.Cols[16].AllowEditing = false;
            fg.Cols[17].AllowEditing = false;
            fg.Cols[18].AllowEditing = false;

            DateTime DataPlano = pdCompPlano.Value;

            String ReferenciaCargaFiltro = DataPlano.ToString("MM/yyyy");

            string yourString = "";
            string filtro = "";

            // btGravaArquivos_Click writes sysdate into DATA_IMPORTACAO, so this filter matches
            // the day the rows were saved. The text must equal the dd/MM/yyyy form exactly, with
            // two-digit day and month.
            if (tbLeitura.TextLength > 0)
            {
                filtro += " and to_char(DATA_IMPORTACAO, 'dd/MM/yyyy') = :leitura";
            }

            // Every date is converted with to_char so the grid receives text. The values are read
            // by column name below, so the select order does not matter, but the order in which
            // they are joined into the row string does.
            string BuscaCarga = "select CODIGO," + //0
                    "EMPRESA, " +
                    "FILIAL, " +
                    "to_char(REFERENCIA, 'dd/MM/yyyy') REFERENCIA, " +
                    "SERIE, " +
                    "SUPORTE, " +
                    "SEQUENCIAL, " +
                    "CONTRATO,  " +
                    "CLIENTE, " +
                    "CLIENTE_FATURAR, " +
                    "PRODUTO, " +
                    "to_char(DATA_CARGA, 'dd/MM/yyyy') DATA_CARGA,  " +
                    "to_char(DATA_IMPORTACAO, 'dd/MM/yyyy') DATA_IMPORTACAO, " +
                    "LEITURA_ANTERIOR_PT, " +
                    "LEITURA_ATUAL_PT, " +
                    "CONTADOR_PT, " +
                    "LEITURA_ANTERIOR_COLOR, " +
                    "LEITURA_ATUAL_COLOR, " +
                    "CONTADOR_COLOR, " +
                    "FATURADO,  " +
                    "UNIFICAR_CONTRATO, " +
                    "CONTRATO_UNIFICADO, " +
                    "SETOR, " +
                    "USUARIO " +
                     " from COML_CONTRATO_LEITURA_CARGA " +
                     " where empresa = " + _empresa + " and filial = " + _filial + " and to_char(referencia, 'MM/yyyy') = '" + ReferenciaCargaFiltro + "' " + filtro;

            OracleConnection conexBusca = Classe.ConexaoBanco();
            OracleCommand executarComandoBusca = Classe.ConexaoComando(BuscaCarga);
            executarComandoBusca.Connection = conexBusca;
            executarComandoBusca.CommandType = CommandType.Text;
            // The parameter is added only when the filter text, with its :leitura placeholder, was
            // appended above, so placeholders and parameters stay in step.
            if (tbLeitura.TextLength > 0)
            {
                executarComandoBusca.Parameters.AddWithValue("leitura", tbLeitura.Text);
            }
            try
            {
                conexBusca.Open();
                OracleDataReader sqlRead = Classe.DBReader();
                sqlRead = executarComandoBusca.ExecuteReader();
                while (sqlRead.Read())
                {
                    // Fills columns 1 to 24 in the order of the headers. Column 4 holds REFERENCIA
                    // as dd/MM/yyyy, and column 12 holds DATA_CARGA, which btGravarLeituras_Click
                    // stores as the reading date.
                    yourString = "\t" + sqlRead["CODIGO"].ToString() +
                        "\t" + sqlRead["EMPRESA"].ToString() +
                        "\t" + sqlRead["FILIAL"].ToString() +
                        "\t" + sqlRead["REFERENCIA"].ToString() +
                        "\t" + sqlRead["SERIE"].ToString() +
                        "\t" + sqlRead["SUPORTE"].ToString() +
                        "\t" + sqlRead["SEQUENCIAL"].ToString() +
                        "\t" + sqlRead["Contrato"].ToString() +
                        "\t" + sqlRead["CLIENTE"].ToString() +
                        "\t" + sqlRead["CLIENTE_FATURAR"].ToString() +
                        "\t" + sqlRead["PRODUTO"].ToString() +
                        "\t" + sqlRead["DATA_CARGA"].ToString() +
                        "\t" + sqlRead["DATA_IMPORTACAO"].ToString() +
                        "\t" + sqlRead["LEITURA_ANTERIOR_PT"].ToString() +
                        "\t" + sqlRead["LEITURA_ATUAL_PT"].ToString() +
                        "\t" + sqlRead["CONTADOR_PT"].ToString() +
                        "\t" + sqlRead["LEITURA_ANTERIOR_COLOR"].ToString() +
                        "\t" + sqlRead["LEITURA_ATUAL_COLOR"].ToString() +
                        "\t" + sqlRead["CONTADOR_COLOR"].ToString() +
                        "\t" + sqlRead["FATURADO"].ToString() +
                        "\t" + sqlRead["UNIFICAR_CONTRATO"].ToString() +
                        "\t" + sqlRead["CONTRATO_UNIFICADO"].ToString() +
                        "\t" + sqlRead["SETOR"].ToString() +
                        "\t" + sqlRead["USUARIO"].ToString();

                    fg.AddItem(yourString);
                }
            }
            catch (Exception ex)
            {
                // After the error, execution continues to the disposal below, so the rows read
                // before the failure stay in the grid.
                MessageBox.Show("Erro: " + ex);
                executarComandoBusca.Dispose();
                conexBusca.Dispose();
                conexBusca.Close();
            }
            executarComandoBusca.Dispose();
            conexBusca.Dispose();
            conexBusca.Close();
        }

        /// <summary>
        /// Writes each searched load row into COML_CONTRATO_LEITURA, keyed by contract, support and
        /// the picker month. A month already billed for that contract and support is refused. An
        /// existing unbilled reading is replaced only after confirmation, and other rows are
        /// inserted directly.
        /// </summary>
        private void btGravarLeituras_Click(object sender, EventArgs e)
        {
            DialogResult RESULT = DialogResult.No;

            // The import layout puts different fields at these indexes, so only a grid filled by
            // the search button is accepted.
            if(somente_pesquisa == "N")
            {
                MessageBox.Show("Pesquise pela competencia para posterior gravação!");
                return;
            }

            for (int i = 1; i < fg.Rows.Count; i++)
            {
                try
                {
                    // Column 12 is the stored DATA_CARGA, and it becomes DATA_LEITURA in the
                    // insert below.
                    string DATA_INICIAL = fg[i, 12].ToString();
                    string nSerie = fg[i, 5].ToString();
                    string CONTRATO = fg[i, 8].ToString();
                    string sequencial = fg[i, 7].ToString();
                    string PRODUTO = fg[i, 11].ToString();
                    string setor = fg[i, 23].ToString();
                    string suporte = fg[i, 6].ToString();
                    // These columns come from stored numbers, so int.Parse fails mainly on an
                    // empty cell, and the catch below then stops the save at this row.
                    int LEITURA_ANTERIOR_PT = int.Parse(fg[i, 14].ToString());
                    int LEITURA_ATUAL_PT = int.Parse(fg[i, 15].ToString());
                    int CONTADOR_PT = int.Parse(fg[i, 16].ToString());
                    int LEITURA_ANTERIOR_COLOR = int.Parse(fg[i, 17].ToString());
                    int LEITURA_ATUAL_COLOR = int.Parse(fg[i, 18].ToString());
                    int CONTADOR_COLOR = int.Parse(fg[i, 19].ToString());
                    string unificar_contrato = fg[i, 21].ToString();
                    string contrato_unificado = fg[i, 22].ToString();
                    int cliente = int.Parse(fg[i, 9].ToString());
                    int cliente_faturar = int.Parse(fg[i, 10].ToString());

                    // The picker is read again here, so changing it after the search makes the
                    // checks and the stored REFERENCIA follow the new month.
                    DateTime DataPlano = pdCompPlano.Value;

                    String ReferenciaCargaFiltro = DataPlano.ToString("MM/yyyy");
                    int existe = 0;
                    string ExisteLeitura = "";
                    if ((CONTRATO != "") || (suporte != ""))
                    {
                        // Unlike the load table, readings are matched on contract and support, not
                        // on serial.
                        ExisteLeitura = "select 1 from coml_contrato_leitura " +
                                              " where contrato = :contrato" +
                                              " and empresa = " + _empresa +
                                              " and filial = " + _filial +
                                              " and suporte = :suporte" +
                                              " and to_char(referencia, 'MM/yyyy') = '" + ReferenciaCargaFiltro + "'";

                        OracleCommand comandoExisteLeitura = Classe.ConexaoComando(ExisteLeitura);
                        comandoExisteLeitura.Parameters.AddWithValue("contrato", CONTRATO);
                        comandoExisteLeitura.Parameters.AddWithValue("suporte", suporte);
                        existe = ExecutaEscalar(comandoExisteLeitura);
                    }

                    int fatur = 0;
                    // Matches the same key as the existence check, limited to readings marked
                    // faturado = 'S'.
                    string Buscarref = "select 1 from coml_contrato_leitura " +
                                                  " where contrato = :contrato" +
                                                  " and empresa = " + _empresa +
                                                  " and filial = " + _filial +
                                                  " and suporte = :suporte" +
                                                  " and to_char(referencia, 'MM/yyyy') = '" + ReferenciaCargaFiltro + "' and faturado = 'S'";

                    if ((CONTRATO != "") || (suporte != ""))
                    {
                        OracleCommand comandoBuscarref = Classe.ConexaoComando(Buscarref);
                        comandoBuscarref.Parameters.AddWithValue("contrato", CONTRATO);
                        comandoBuscarref.Parameters.AddWithValue("suporte", suporte);
                        fatur = ExecutaEscalar(comandoBuscarref);
                    }

                    if ((CONTRATO == "") || (suporte == ""))
                    {
                        // Checked first, so a row missing either value is reported whatever the
                        // two queries returned.
                        MessageBox.Show("Contrato ou suporte não informado para o Serial: " + nSerie, "Buscar Contrato");
                    }
                    else if(fatur == 1)
                    {
                        // A billed reading is kept as it is. This test comes before the replace
                        // branch, so a billed month is never deleted here.
                        MessageBox.Show("Serial / Suporte: " + nSerie + " já faturado para esta competencia!", "Buscar Contrato");
                    }
                    else if (existe == 1)
                    {
                        // Answering No keeps the stored reading and skips the insert for this row
                        // only.
                        RESULT = MessageBox.Show("Confirma a exclusão das leituras da competência " +
                            DataPlano.ToString("MM/yyyy") + " Serie " + nSerie + " ? ", "Excluir Competência",
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);

                        if (RESULT == DialogResult.Yes)
                        {
                            OracleConnection conexaoExclusao = Classe.ConexaoBanco();
                            // Uses the same key as the existence check, so every reading of this
                            // contract and support for the month is removed before the new one is
                            // inserted.
                            OracleCommand deletar = Classe.ConexaoComando("delete from coml_contrato_leitura " +
                                                  " where contrato = :contrato" +
                                                  " and empresa = " + _empresa +
                                                  " and filial = " + _filial +
                                                  " and suporte = :suporte" +
                                                  " and to_char(referencia, 'MM/yyyy') = '" + ReferenciaCargaFiltro + "'");
                            deletar.Parameters.AddWithValue("contrato", CONTRATO);
                            deletar.Parameters.AddWithValue("suporte", suporte);

                            try
                            {
                                deletar.Connection = conexaoExclusao;
                                deletar.CommandType = CommandType.Text;
                                conexaoExclusao.Open();
                                deletar.ExecuteNonQuery();
                                conexaoExclusao.Close();
                            }
                            catch (Exception ex)
                            {
                                MessageBox.Show("Erro: " + ex);
                                deletar.Dispose();
                                conexaoExclusao.Dispose();
                                conexaoExclusao.Close();
                                return;
                            }
                            deletar.Dispose();
                            conexaoExclusao.Dispose();
                            conexaoExclusao.Close();

                            // Same next-code rule as the load table: highest code plus one, or 0
                            // when the table is empty.
                            ExisteLeitura = "SELECT NVL(MAX(CODIGO)+1,0) FROM COML_CONTRATO_LEITURA";
                            int Codigo_item = Convert.ToInt32(Classe.RetornaNumero(ExisteLeitura));
                            // REFERENCIA is the first day of the picker month. FATURADO starts as
                            // 'N', and DESCONTO, DESCONTO_TOTAL and ACRESCIMO start at 0. The
                            // meter values and client codes come from the grid row unchanged.
                            String comandoAbastecimentoProdutoOs = "INSERT INTO COML_CONTRATO_LEITURA" +
                                "(CODIGO, EMPRESA, FILIAL, CONTRATO, " +
                                "CLIENTE," +
                                "PRODUTO, REFERENCIA, " +
                                "DATA_LEITURA," +
                                " LEITURA_ANTERIOR_PT, LEITURA_ATUAL_PT, " +
                                " CONTADOR_PT, " +
                                " LEITURA_ANTERIOR_COLOR, LEITURA_ATUAL_COLOR, " +
                                " CONTADOR_COLOR, " +
                                " FATURADO, " +
                                " SEQUENCIAL, " +
                                " SUPORTE, " +
                                " DESCONTO, " +
                                " DESCONTO_TOTAL, " +
                                " CLIENTE_FATURAR, " +
                                " UNIFICAR_CONTRATO, " +
                                " CONTRATO_UNIFICADO, " +
                                " ACRESCIMO, " +
                                " SETOR) " +
                                " VALUES(" + Codigo_item + "," + _empresa + "," + _filial + ", :contrato," + cliente + ", " +
                          ":produto, TO_DATE('01/" + ReferenciaCargaFiltro + "','DD/MM/YYYY HH24:MI:SS')," +
                          "TO_DATE(:data_leitura, 'DD/MM/YYYY HH24:MI:SS'), " +
                          LEITURA_ANTERIOR_PT + "," + LEITURA_ATUAL_PT + "," + CONTADOR_PT + "," +
                          LEITURA_ANTERIOR_COLOR + "," + LEITURA_ATUAL_COLOR + "," + CONTADOR_COLOR + ", 'N'," +
                          ":sequencial, :suporte, 0, 0, " + cliente_faturar + ", " +
                          ":unificar_contrato, :contrato_unificado, 0, :setor)";
                            // A separate connection for the insert. The parameter names must match
                            // the colon placeholders above.
                            OracleConnection conexaoAbastecimentoOs = Classe.ConexaoBanco();
                            OracleCommand executarComandoAbastecimentoProdutoOs = Classe.ConexaoComando(comandoAbastecimentoProdutoOs);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("contrato", CONTRATO);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("produto", PRODUTO);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("data_leitura", DATA_INICIAL);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("sequencial", sequencial);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("suporte", suporte);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("unificar_contrato", unificar_contrato);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("contrato_unificado", contrato_unificado);
                            executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("setor", setor);
                            try
                            {
                                executarComandoAbastecimentoProdutoOs.Connection = conexaoAbastecimentoOs;
                                executarComandoAbastecimentoProdutoOs.CommandType = CommandType.Text;
                                conexaoAbastecimentoOs.Open();
                                executarComandoAbastecimentoProdutoOs.ExecuteNonQuery();
                                conexaoAbastecimentoOs.Close();
                            }
                            catch (Exception ex)
                            {
                                MessageBox.Show("Erro: " + ex);
                                executarComandoAbastecimentoProdutoOs.Dispose();
                                conexaoAbastecimentoOs.Dispose();
                                conexaoAbastecimentoOs.Close();
                                return;
                            }
                            executarComandoAbastecimentoProdutoOs.Dispose();
                            conexaoAbastecimentoOs.Dispose();
                            conexaoAbastecimentoOs.Close();


                        }

                    }
                    else
                    {
                        // No reading exists for this contract, support and month, so the row is
                        // inserted with the same statement as the confirmed-replace branch.
                        ExisteLeitura = "SELECT NVL(MAX(CODIGO)+1,0) FROM COML_CONTRATO_LEITURA";
                        int Codigo_item = Convert.ToInt32(Classe.RetornaNumero(ExisteLeitura));
                        String comandoAbastecimentoProdutoOs = "INSERT INTO COML_CONTRATO_LEITURA" +
                            "(CODIGO, EMPRESA, FILIAL, CONTRATO, " +
                            "CLIENTE," +
                            "PRODUTO, REFERENCIA, " +
                            "DATA_LEITURA," +
                            " LEITURA_ANTERIOR_PT, LEITURA_ATUAL_PT, " +
                            " CONTADOR_PT, " +
                            " LEITURA_ANTERIOR_COLOR, LEITURA_ATUAL_COLOR, " +
                            " CONTADOR_COLOR, " +
                            " FATURADO, " +
                            " SEQUENCIAL, " +
                            " SUPORTE, " +
                            " DESCONTO, " +
                            " DESCONTO_TOTAL, " +
                            " CLIENTE_FATURAR, " +
                            " UNIFICAR_CONTRATO, " +
                            " CONTRATO_UNIFICADO, " +
                            " ACRESCIMO, " +
                            " SETOR) " +
                            " VALUES(" + Codigo_item + "," + _empresa + "," + _filial + ", :contrato," + cliente + ", " +
                      ":produto, TO_DATE('01/" + ReferenciaCargaFiltro + "','DD/MM/YYYY HH24:MI:SS')," +
                      "TO_DATE(:data_leitura, 'DD/MM/YYYY HH24:MI:SS'), " +
                      LEITURA_ANTERIOR_PT + "," + LEITURA_ATUAL_PT + "," + CONTADOR_PT + "," +
                      LEITURA_ANTERIOR_COLOR + "," + LEITURA_ATUAL_COLOR + "," + CONTADOR_COLOR + ", 'N'," +
                      ":sequencial, :suporte, 0, 0, " + cliente_faturar + ", " +
                      ":unificar_contrato, :contrato_unificado, 0, :setor)";
                        OracleConnection conexaoAbastecimentoOs = Classe.ConexaoBanco();
                        OracleCommand executarComandoAbastecimentoProdutoOs = Classe.ConexaoComando(comandoAbastecimentoProdutoOs);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("contrato", CONTRATO);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("produto", PRODUTO);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("data_leitura", DATA_INICIAL);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("sequencial", sequencial);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("suporte", suporte);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("unificar_contrato", unificar_contrato);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("contrato_unificado", contrato_unificado);
                        executarComandoAbastecimentoProdutoOs.Parameters.AddWithValue("setor", setor);
                        try
                        {
                            executarComandoAbastecimentoProdutoOs.Connection = conexaoAbastecimentoOs;
                            executarComandoAbastecimentoProdutoOs.CommandType = CommandType.Text;
                            conexaoAbastecimentoOs.Open();
                            executarComandoAbastecimentoProdutoOs.ExecuteNonQuery();
                            conexaoAbastecimentoOs.Close();
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show("Erro: " + ex);
                            executarComandoAbastecimentoProdutoOs.Dispose();
                            conexaoAbastecimentoOs.Dispose();
                            conexaoAbastecimentoOs.Close();
                            return;
                        }
                        executarComandoAbastecimentoProdutoOs.Dispose();
                        conexaoAbastecimentoOs.Dispose();
                        conexaoAbastecimentoOs.Close();
                    }
                }
                catch (Exception ex)
                {

                    // Ends the save at this row; readings inserted for earlier rows remain, and
                    // the grid is not cleared.
                    MessageBox.Show("Erro: " + ex);
                    return;
                }


            }
            // Also shown when rows were skipped for missing data, billing or a declined
            // confirmation.
            MessageBox.Show("Dados Gravados com sucesso!");

            // Clears the data rows from the bottom up. somente_pesquisa stays "S", so pressing
            // save again loops over no rows.
            int y = fg.Rows.Count - 1;
            for (int id = y; id > 0; id--)
            {
                fg.RemoveItem(id);
            }
        }
    }
}
