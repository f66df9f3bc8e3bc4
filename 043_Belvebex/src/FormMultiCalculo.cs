/*
 * Runs monthly plan and commission calculations for the session's company and branch through
 * Oracle stored procedures, shows their stored results in a code-built C1FlexGrid, and reopens a
 * month by deleting those results. Load reads the session, company, branch and a system parameter,
 * and that parameter together with the type combo decides which procedures the two calculate
 * buttons call. Each database call sends the month as the text "01/" plus the MM/yyyy of a date
 * picker, so a picker on month 07 sends "01/07/" followed by the four-digit year. Both reopen
 * handlers first run a query handler to fill the grid, then read fixed grid columns to decide
 * whether deletion may go ahead.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Data.OracleClient;


namespace Belvebex
{
    public partial class FormMultiCalculo : Form
    {
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Panel painelCabecalho;
        private System.Windows.Forms.GroupBox gpFatura;
        private System.Windows.Forms.Label LblRepresentante;
        private C1.Win.C1List.C1Combo cbRepres;
        private System.Windows.Forms.DateTimePicker pdCompPlano;
        private System.Windows.Forms.Button btConsultaComissoes;
        private System.Windows.Forms.Button bt_reabrir;
        private System.Windows.Forms.Button btImprimir;
        private System.Windows.Forms.GroupBox gpItens;
        private System.Windows.Forms.Panel painelGrid;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Button btCalculaPlanos;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.Button btCalculoComissao;
        private System.Windows.Forms.DateTimePicker pdCompComissao;
        private System.Windows.Forms.Button btReabrirComissoes;
        private System.Windows.Forms.DateTimePicker pdRelComissao;
        private System.Windows.Forms.Button btComissaoSel;
        private System.Windows.Forms.Button btComissaoTodas;
        private System.Windows.Forms.Button btConsultaPlanos;
        private System.Windows.Forms.TextBox tbTitulo;
        private System.Windows.Forms.Button BtExportarExcel_1;
        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private System.Windows.Forms.DateTimePicker pdVencimento;
        private System.Windows.Forms.TextBox tbPedido;
        private System.Windows.Forms.Button btConsultaComGerentes;
        private System.Windows.Forms.Label label5;
        private C1.Win.C1List.C1Combo cbGerente;
        private System.Windows.Forms.GroupBox groupBox3;
        private System.Windows.Forms.Button btTitulosRecebidos;
        private System.Windows.Forms.Button btTitulosEmitidos;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.DateTimePicker pdBaixaFin;
        private System.Windows.Forms.DateTimePicker pdBaixaIni;
        private System.Windows.Forms.Button btTitulosRecebidosCompetencia;
        private System.Windows.Forms.GroupBox groupBox4;
        private System.Windows.Forms.DateTimePicker pdDataBase;
        private System.Windows.Forms.TextBox tbPercAntigo;
        private System.Windows.Forms.TextBox tbPercNovos;
        private System.Windows.Forms.Button btTitulosRecebidosDataComissao;
        private System.Windows.Forms.ComboBox cbTipo;

        /// <summary>
        /// Used only in Load, to fill both representative combos.
        /// </summary>
        readonly ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        /// <summary>
        /// Supplies connections, commands and scalar queries; its Sessao is set in Load before its
        /// first query runs.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        String ProgramaExecutar = "";
        public SControle.SControle SControle = new SControle.SControle();


        /// <summary>
        /// Company and branch stay 0 until Load copies them from the connection settings; every
        /// statement below binds them as p_empresa and p_filial.
        /// </summary>
        private int _empresa = 0;
        private int _filial = 0;
        String Sessao = "";
        /// <summary>
        /// Built in Load as user/password@database from Classe's settings.
        /// </summary>
        String _StringConexao = "";
        String descricaoPrograma = "";
        /// <summary>
        /// The instance created here is replaced in InicializaFlex, and that replacement is the one
        /// placed on screen.
        /// </summary>
        C1.Win.C1FlexGrid.C1FlexGrid fg = new C1.Win.C1FlexGrid.C1FlexGrid();
        /// <summary>
        /// Set to "N" on load and again on each plan query.
        /// </summary>
        String pode_gerar_titulo = "N";
        /// <summary>
        /// Filled in Load from the database; "V", "V2" and "V3" pick procedure families, and any
        /// other value, including "N" when Load has not run, falls back to the PONTO procedures.
        /// </summary>
        String parametroCalculo = "N";


        /// <summary>
        /// InitializeComponent must run first because InicializaFlex adds the grid to painelGrid,
        /// which only exists after the designer code has run.
        /// </summary>
        public FormMultiCalculo()
        {
            InitializeComponent();
            InicializaFlex();

        }

        /// <summary>
        /// Builds the grid in code between BeginInit/EndInit and SuspendLayout/ResumeLayout, so its
        /// properties are applied as one batch before layout. Dock Fill makes the grid take the
        /// whole of painelGrid, which overrides the Location, Size and Anchor set here.
        /// </summary>
        private void InicializaFlex()
        {
            this.fg = new C1.Win.C1FlexGrid.C1FlexGrid();

            ((System.ComponentModel.ISupportInitialize)(this.fg)).BeginInit();
            this.SuspendLayout();
            this.fg.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom
                        | System.Windows.Forms.AnchorStyles.Left
                        | System.Windows.Forms.AnchorStyles.Right;
            this.fg.BackColor = System.Drawing.SystemColors.Window;
            this.fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fg.Location = new System.Drawing.Point(8, 32);
            this.fg.Name = "fg";
            this.fg.Size = new System.Drawing.Size(536, 280);
            // Named styles for fixed cells, highlight, search, frozen, empty area, grand total and
            // subtotal levels 0 to 5, separated by tab characters.
            this.fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Fl" +
                        "at,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightT" +
                        "ext;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColo" +
                        "r:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Bot" +
                        "h;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:Contro" +
                        "lDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Bl" +
                        "ack;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackC" +
                        "olor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDark" +
                        "Dark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" +
                        "\t");
            this.fg.TabIndex = 0;
            this.fg.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            this.painelGrid.Controls.Add(this.fg);

            ((System.ComponentModel.ISupportInitialize)(this.fg)).EndInit();
            this.ResumeLayout(false);


        }




        private void FormMultiCalculo_Load(object sender, EventArgs e)
        {
            // The session must reach Classe before DBRetornaValor below runs its query.
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;
            string sql = "";
            pode_gerar_titulo = "N";

            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;
            _StringConexao = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;

            // Reads the parameter through a database function called with company, branch, the
            // number 1137 and 'P'; the text it returns becomes parametroCalculo.
            sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 1137, 'P')) from dual ";

            parametroCalculo = Classe.DBRetornaValor(sql);

            // Until a query runs, the grid has only its header row and a single hidden column.
            fg.Cols.Count = 1;
            fg.Cols[0].Visible = false;
            fg.Rows.Count = 1;
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;


            descricaoPrograma = Belvebex.Default.DescricaoPrograma;
            ProgramaExecutar = Belvebex.Default.PathPrograma;




            // ajusta datetimepicker
            pdRelComissao.Format = DateTimePickerFormat.Custom;
            // Only month and year are shown, because only those parts are sent to the database,
            // always with day 01.
            pdRelComissao.CustomFormat = "MM/yyyy";
            pdCompComissao.Format = DateTimePickerFormat.Custom;
            pdCompComissao.CustomFormat = "MM/yyyy";
            pdCompPlano.Format = DateTimePickerFormat.Custom;
            pdCompPlano.CustomFormat = "MM/yyyy";
            
            // Two fixed rows, code 1 and code 2; with parametroCalculo "V3", code 2 switches both
            // calculations to their COMP4/COM4 procedures.
            sql = "select 1 codigo, 'Emissão' nome " +
                  " from dual " +
                  " union all " +
                  " select 2 codigo, 'Faturamento' nome from dual ";


            Belvebex.Default.PreencherCbo(cbTipo, "codigo", "nome", sql);
            // Selects code 1 as the default type.
            cbTipo.SelectedValue = "1";


            fg.Styles.Highlight.BackColor = Color.Blue;
            fg.Styles.Highlight.ForeColor = Color.White;
            fg.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus;
            // Clicking a cell selects and highlights the whole row while the grid has focus.
            fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;

            fg.Click += new EventHandler(fg_Click);
            fg.Enabled = true;

            // Both combos get the same representative list.
            ComboBelvebex.ComboRepresentante(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbRepres, false);
            ComboBelvebex.ComboRepresentante(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbGerente, false);
        }

        
        /// <summary>
        /// Picks the plan procedure from parametroCalculo and cbTipo; for example "V3" with type
        /// "2" calls P_COML_MULTI_PLANO_COMP4, while an unknown value calls
        /// P_COML_MULTI_PONTO_COMPETENCIA. It then sends company, branch and the month from
        /// pdCompPlano, and reads the numeric p_retorno.
        /// </summary>
        private void btCalculaPlanos_Click(object sender, EventArgs e)
        {
            String vResultado = "0";
            OracleConnection conn = Classe.ConexaoBanco();
            // Placeholder command; every branch below replaces it.
            OracleCommand vComando = Classe.ConexaoComando("");


            if (parametroCalculo == "V")
                vComando = Classe.ConexaoComando("P_COML_MULTI_PLANO_COMPETENCIA");
            else if (parametroCalculo == "V2")
                vComando = Classe.ConexaoComando("P_COML_MULTI_PLANO_COMP2");
            else if (parametroCalculo == "V3")
            {
                vComando = Classe.ConexaoComando("P_COML_MULTI_PLANO_COMP3");
                if (Convert.ToString(cbTipo.SelectedValue) == "2")
                    vComando = Classe.ConexaoComando("P_COML_MULTI_PLANO_COMP4");

            }
            else
                vComando = Classe.ConexaoComando("P_COML_MULTI_PONTO_COMPETENCIA");

            vComando.Connection = conn;
            vComando.CommandType = CommandType.StoredProcedure;
            vComando.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
            vComando.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
            vComando.Parameters.Add("p_competencia", OracleType.VarChar, 10).Value = "01/" + pdCompPlano.Value.ToString("MM/yyyy");
            // Output only, two digits; the procedure reports its outcome here instead of raising
            // an error.
            vComando.Parameters.Add("p_retorno", OracleType.Number, 2).Direction = ParameterDirection.Output;

            try
            {
                conn.Open();
                vComando.ExecuteNonQuery();
                conn.Close();
                // The output value stays on the command's parameter after the connection closes,
                // so it can be read here.
                vResultado = vComando.Parameters["p_retorno"].Value.ToString(); ;

                vResultado = vComando.Parameters["p_retorno"].Value.ToString();

                // 4 means the month is already calculated and must be reopened first; 2 and 3 are
                // sales lookup errors; any other nonzero code is shown raw; 0 leads to the success
                // message after the try block.
                if (vResultado == "4")
                    MessageBox.Show("Competência já calculada, deve ser reaberta antes do recálculo!");
                else if (vResultado == "2")
                    MessageBox.Show("Erro ao buscar vendas do periodo!");
                else if (vResultado == "3")
                    MessageBox.Show("Erro ao buscar vendas por consultor do periodo!");  
                else if (vResultado != "0")
                    MessageBox.Show("Erro: " + vResultado);
            }
            catch (Exception er)
            {
                // An exception returns before the success message, so no success is reported when
                // the call fails.
                MessageBox.Show("Erro: " + er);
                vComando.Dispose(); conn.Dispose(); conn.Close();
                return;
            }
            // The success message depends only on vResultado, which is still "0" only if the
            // procedure returned 0.
            vComando.Parameters.Clear();
            if (vResultado == "0")
                MessageBox.Show("Cálculo dos planos efetuado com sucesso!");
            vComando.Dispose(); conn.Dispose(); conn.Close();

        }


        /// <summary>
        /// Refreshes the plan grid for pdCompPlano, refuses to reopen if any row already has a
        /// generated title, then asks for confirmation and deletes every plan row for that company,
        /// branch and month.
        /// </summary>
        private void bt_reabrir_Click(object sender, EventArgs e)
        {
            btConsultaPlanos_Click(null, null);

            for (int L = 1; L < fg.Rows.Count; L++)
            {
                try
                {
                    // Column 6 is "Titulo Gerado?"; "S" blocks the reopen. Any exception while
                    // reading a cell ends the handler with no message and no delete.
                    if (fg[L, 6].ToString() == "S")
                    {
                        MessageBox.Show("Existem titulos gerados para a competencia " + pdCompPlano.Value.ToString("MM/yyyy") + ". \nDevem ser excluidos os titulos a pagar, e estornado as comissões," +
                            "\nantes de ser reaberto o calculo dos Planos ", "Reabrir Competência", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                        return;
                    }
                }
                catch (Exception)
                { return; }


            }



            DialogResult vRetornoMsg = DialogResult.No;
            // The Yes button is the default, so pressing Enter confirms.
            vRetornoMsg = MessageBox.Show("Confirma a reabertura da competência " + pdCompPlano.Value.ToString("MM/yyyy") + " ? ", "Reabrir Competência", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (vRetornoMsg == DialogResult.Yes)
            {
                OracleConnection conn = Classe.ConexaoBanco();
                // Removes all plan results for the month, which lets btCalculaPlanos run again
                // without return code 4.
                OracleCommand vComando = Classe.ConexaoComando("delete from COML_MULTI_PLANO_COMPETENCIA " +
                    " where empresa = :p_empresa and filial = :p_filial and competencia = :p_competencia");
                vComando.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                vComando.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                vComando.Parameters.Add("p_competencia", OracleType.VarChar, 10).Value = "01/" + pdCompPlano.Value.ToString("MM/yyyy");

                try
                {
                    vComando.Connection = conn;
                    vComando.CommandType = CommandType.Text;
                    conn.Open();
                    vComando.ExecuteNonQuery();


                    conn.Close();
                    MessageBox.Show("Competência: " + pdCompPlano.Value.ToString("MM/yyyy") + " reaberta com sucesso!");

                }
                catch (Exception e1)
                {
                    MessageBox.Show("Erro: " + e1);
                    vComando.Dispose(); conn.Dispose(); conn.Close();
                    return;
                }
                vComando.Dispose(); conn.Dispose(); conn.Close();

                // Removes data rows from the bottom up to row 1, so row 0 (the header) stays and
                // the remaining indexes stay valid while rows are removed.
                int iNumLinhasTela = fg.Rows.Count - 1;
                for (int iL = iNumLinhasTela; iL > 0; iL--)
                {
                    fg.RemoveItem(iL);
                }
            }
        }


        /// <summary>
        /// Clears the grid, sets up six visible columns, and adds one row per plan result stored
        /// for the month in pdCompPlano. bt_reabrir depends on this column layout, because it reads
        /// TITULO_GERADO from column 6.
        /// </summary>
        private void btConsultaPlanos_Click(object sender, EventArgs e)
        {
            // Data rows are removed bottom-up, keeping header row 0.
            int iNumLinhasTela = fg.Rows.Count - 1;
            for (int iL = iNumLinhasTela; iL > 0; iL--)
            {
                fg.RemoveItem(iL);
            }


            // Seven columns: column 0 stays hidden and columns 1 to 6 hold the query fields.
            fg.Cols.Count = 7;
            pode_gerar_titulo = "N";
            fg.Cols[0].Visible = false;
            fg[0, 1] = "Representante";
            fg[0, 2] = "Nome Representante";
            fg[0, 3] = "Competência";
            fg[0, 4] = "Plano";
            fg[0, 5] = "Nome Plano";
            fg[0, 6] = "Titulo Gerado?";



            fg.Cols[1].Width = 80;
            fg.Cols[2].Width = 260;
            fg.Cols[3].Width = 80;
            fg.Cols[4].Width = 80;
            fg.Cols[5].Width = 160;
            fg.Cols[6].Width = 80;

            fg.Cols[1].AllowEditing = false;
            fg.Cols[2].AllowEditing = false;
            fg.Cols[3].AllowEditing = false;
            fg.Cols[4].AllowEditing = false;
            fg.Cols[5].AllowEditing = false;
            fg.Cols[6].AllowEditing = false;


            string linha = "";
            String sql = "";
            // Joins each plan result with the account holder name and the plan description; the
            // month comes back as MM/yyyy text for display.
            sql = "SELECT A.EMPRESA, A.FILIAL, A.REPRES, To_char(A.COMPETENCIA,'MM/yyyy') COMPETENCIA, A.PLANO, A.TITULO_GERADO, B.NOME, C.DESCRICAO " +
                  " FROM COML_MULTI_PLANO_COMPETENCIA A, SIST_CORRENTISTA B, COML_MULTI_PLANO C " +
                  " where A.empresa = :p_empresa and   A.filial  = :p_filial" +
                  " AND   B.CODIGO = A.REPRES " +
                  " AND   C.EMPRESA = A.EMPRESA " +
                  " AND   C.FILIAL  = A.FILIAL " +
                  " AND   C.CODIGO  = A.PLANO " +
                  " and   a.competencia = :p_competencia";

            OracleConnection conn = Classe.ConexaoBanco();
            OracleCommand cmd = Classe.ConexaoComando(sql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
            cmd.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
            cmd.Parameters.Add("p_competencia", OracleType.VarChar, 10).Value = "01/" + pdCompPlano.Value.ToString("MM/yyyy");

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    linha = "";
                    // The line starts with a tab, so its first field lands in the hidden column 0
                    // as empty text and REPRES goes to column 1, through to TITULO_GERADO in
                    // column 6.
                    linha = "\t" + dr["REPRES"] + "\t" + dr["NOME"] + "\t" + dr["COMPETENCIA"] + "\t" + dr["PLANO"] + "\t" + dr["DESCRICAO"] + "\t" + dr["TITULO_GERADO"];
                    fg.AddItem(linha);
                }
            }
            catch (Exception er1)
            {
                // After an error, the rows added before the failure stay in the grid.
                MessageBox.Show("Erro: " + er1);
                cmd.Dispose(); conn.Dispose(); conn.Close();
            }
            cmd.Dispose(); conn.Dispose(); conn.Close();
        }




        /// <summary>
        /// Same flow as btCalculaPlanos, but for commissions. It picks a COMISSAO/COM procedure
        /// from parametroCalculo and cbTipo, and sends the month from pdCompComissao instead of
        /// pdCompPlano.
        /// </summary>
        private void btCalculoComissao_Click(object sender, EventArgs e)
        {
            String vResultado = "0";
            OracleConnection conn = Classe.ConexaoBanco();
            OracleCommand vComando = Classe.ConexaoComando("");

            if (parametroCalculo == "V")
                vComando = Classe.ConexaoComando("P_COML_MULTI_PLANO_COMISSAO");
            else if (parametroCalculo == "V2")
                vComando = Classe.ConexaoComando("P_COML_MULTI_PLANO_COM2");
            else if (parametroCalculo == "V3")
            {
                vComando = Classe.ConexaoComando("P_COML_MULTI_PLANO_COM3");
                if (Convert.ToString(cbTipo.SelectedValue) == "2")
                    vComando = Classe.ConexaoComando("P_COML_MULTI_PLANO_COM4");
            }
            else
                vComando = Classe.ConexaoComando("P_COML_MULTI_PONTO_COMISSAO");

            vComando.Connection = conn;
            vComando.CommandType = CommandType.StoredProcedure;
            vComando.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
            vComando.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
            vComando.Parameters.Add("p_competencia", OracleType.VarChar, 10).Value = "01/" + pdCompComissao.Value.ToString("MM/yyyy");
            vComando.Parameters.Add("p_retorno", OracleType.Number, 2).Direction = ParameterDirection.Output;

            try
            {
                conn.Open();
                vComando.ExecuteNonQuery();
                conn.Close();
                // As in the plan calculation, the output parameter is read after the connection
                // closes.
                vResultado = vComando.Parameters["p_retorno"].Value.ToString(); ;

                vResultado = vComando.Parameters["p_retorno"].Value.ToString();

                // Code 2 means commissions for this month must be reversed (reopened) before
                // recalculation; any other nonzero code is shown raw.
                if (vResultado == "2")
                    MessageBox.Show("Deve ser estornado o cálculo antes de ser recalculado!");
                else
                    if (vResultado != "0")
                        MessageBox.Show("Erro: " + vResultado);
            }
            catch (Exception er)
            {
                // Returns before the success message when the call throws.
                MessageBox.Show("Erro: " + er);
                vComando.Dispose(); conn.Dispose(); conn.Close();
                return;
            }
            vComando.Parameters.Clear();
            if (vResultado == "0")
                MessageBox.Show("Cálculo das comissões efetuado com sucesso!");
            vComando.Dispose(); conn.Dispose(); conn.Close();
        }

        /// <summary>
        /// Copies the commission month into pdRelComissao so that btConsultaComissoes_Click loads
        /// the same month, then scans column 16 of the grid for "G". If any row has "G", an extra
        /// prompt asks before titles are deleted. After the final confirmation it runs three
        /// statements in order, each on its own connection.
        /// </summary>
        private void btReabrirComissoes_Click(object sender, EventArgs e)
        {
            pdRelComissao.Value = pdCompComissao.Value;
            btConsultaComissoes_Click(null, null);
            DialogResult vRetornoMsg = DialogResult.No;

            String vExistemTitulos = "N";
            for (int L = 1; L < fg.Rows.Count; L++)
            {
                try
                {
                    // A "G" in column 16 of any row marks the month as having generated titles; an
                    // exception reading a cell ends the handler silently.
                    if (fg[L, 16].ToString() == "G") vExistemTitulos = "S";
                }
                catch (Exception)
                { return; }
            }


            if (vExistemTitulos == "S")
            {
                vRetornoMsg = MessageBox.Show("Existem titulos gerados para a competencia " + pdCompComissao.Value.ToString("MM/yyyy") + ". \nDeseja excluir os titulos a pagar, e estornar as comissões ? ", "Reabrir Competência", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                // Answering No here cancels everything; Yes still leads to the general
                // confirmation below.
                if (vRetornoMsg == DialogResult.No)
                    return;
            }

            vRetornoMsg = MessageBox.Show("Confirma a reabertura da competência " + pdCompComissao.Value.ToString("MM/yyyy") + " ? ", "Reabrir Competência", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (vRetornoMsg == DialogResult.Yes)
            {
                OracleConnection conn = Classe.ConexaoBanco();
                // Payable titles go first because the subquery finds them through
                // COML_MULTI_PLANO_COMISSAO; if the commission rows were deleted first, the
                // subquery would match nothing. Titles with situacao 20 are left in place.
                // p_empresa appears twice in the text but is bound once, by name.
                OracleCommand vComando = Classe.ConexaoComando(" delete from cpag_titulo where titulo in (select titulo_comissao from COML_MULTI_PLANO_COMISSAO " +
                    " where empresa = :p_empresa and filial = :p_filial and competencia = :p_competencia) and empresa = :p_empresa and filial = :p_filial and situacao <> 20");
                vComando.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                vComando.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                vComando.Parameters.Add("p_competencia", OracleType.VarChar, 10).Value = "01/" + pdCompComissao.Value.ToString("MM/yyyy");

                try
                {
                    vComando.Connection = conn;
                    vComando.CommandType = CommandType.Text;
                    conn.Open();
                    vComando.ExecuteNonQuery();
                    conn.Close();
                }
                catch (Exception e1)
                {
                    // A failure here stops before the commission rows are touched.
                    MessageBox.Show("Erro: devem existir titulos das comissões com pagamentos realizados,\npara poder reabrir, devem ser estornados os pagamentos, e\ndevem ser cancelados os titulos.\n\n" + e1);
                    vComando.Dispose(); conn.Dispose(); conn.Close();
                    return;
                }
                vComando.Dispose(); conn.Dispose(); conn.Close();

              
                // Second step: removes the commission results for the month. It runs only after
                // the title delete succeeded, and no transaction spans the steps.
                conn = Classe.ConexaoBanco();
                vComando = Classe.ConexaoComando("delete from COML_MULTI_PLANO_COMISSAO " +
                    " where empresa = :p_empresa and filial = :p_filial and competencia = :p_competencia");
                vComando.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                vComando.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                vComando.Parameters.Add("p_competencia", OracleType.VarChar, 10).Value = "01/" + pdCompComissao.Value.ToString("MM/yyyy");

                try
                {
                    vComando.Connection = conn;
                    vComando.CommandType = CommandType.Text;
                    conn.Open();
                    vComando.ExecuteNonQuery();
                    conn.Close();
                }
                catch (Exception e1)
                {
                    MessageBox.Show("Erro: " + e1);
                    vComando.Dispose(); conn.Dispose(); conn.Close();
                    return;
                }
                vComando.Dispose(); conn.Dispose(); conn.Close();

                conn = Classe.ConexaoBanco();
                // Third step: sets titulo_gerado back to 'N' on the plan rows, so the column 6
                // check in bt_reabrir no longer blocks reopening the plans for this month.
                vComando = Classe.ConexaoComando("update COML_MULTI_PLANO_COMPETENCIA " +
                    " set titulo_gerado = 'N' " +
                    " where empresa = :p_empresa and filial = :p_filial and competencia = :p_competencia");
                vComando.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                vComando.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                vComando.Parameters.Add("p_competencia", OracleType.VarChar, 10).Value = "01/" + pdCompComissao.Value.ToString("MM/yyyy");

                try
                {
                    vComando.Connection = conn;
                    vComando.CommandType = CommandType.Text;
                    conn.Open();
                    vComando.ExecuteNonQuery();
                    


                    conn.Close();
                        // The success message appears only after all three statements have run.
                        MessageBox.Show("Competência: " + pdCompComissao.Value.ToString("MM/yyyy") + " reaberta com sucesso!");

                }
                catch (Exception e1)
                {
                    MessageBox.Show("Erro: " + e1);
                    vComando.Dispose(); conn.Dispose(); conn.Close();
                    return;
                }
                vComando.Dispose(); conn.Dispose(); conn.Close();

                // Clears the commission rows from the grid, keeping the header row.
                int iNumLinhasTela = fg.Rows.Count - 1;
                for (int iL = iNumLinhasTela; iL > 0; iL--)
                {
                    fg.RemoveItem(iL);
                }
            }
        }
    }
}
