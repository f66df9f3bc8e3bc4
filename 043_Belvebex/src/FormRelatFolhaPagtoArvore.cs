/*
 * Payroll report form, one tree grid of payroll events per employee, with filters for branch,
 * employee, report type and a date range. Load fills the filter combos from Oracle queries and
 * sets the start date to the first of the month. "Gerar Consulta" runs MontaPlanilha, which resets
 * the grid built by InicializaFlex, binds it to the table from GetDataSource, writes the header
 * captions, adds per-employee and grand totals in UpdateTotals and paints the subtotal rows
 * through MostrarCores. The expand and collapse buttons move nivelContraido through the tree
 * levels, while the other buttons export, print or open a chart. Most handlers do nothing unless
 * the GuiaFolha tab page is selected.
 */
namespace Belvebex
{
    using System;
    using System.ComponentModel;
    using System.Data;
    using System.Data.OracleClient;
    using System.Drawing;
    using System.Windows.Forms;
    using C1.Win.C1FlexGrid;

    public partial class FormRelatFolhaPagtoArvore : Form
    {
        /// <summary>
        /// Single shared form handed out by Default; defaultInstance_FormClosed sets it back to
        /// null so the next access builds a new form.
        /// </summary>
        private static FormRelatFolhaPagtoArvore defaultInstance;
        /// <summary>
        /// Company and branch codes copied from BelvebexConecta in Load; _empresa is bound as
        /// :empresa in every report query, and both build the company name for the title and print
        /// header.
        /// </summary>
        private int _empresa;
        private int _filial;
        /// <summary>
        /// Rebuilt on every GetDataSource call, with the current filter values bound as parameters.
        /// </summary>
        private OracleDataAdapter adapter;
        private OracleDataAdapter adapterGrafico;
        /// <summary>
        /// Grid created in code rather than by the designer; the constructor calls InicializaFlex,
        /// so every later handler can assume it exists.
        /// </summary>
        private C1FlexGrid fg;
        /// <summary>
        /// Toggle read by MostrarCores: false means the next call paints coloured subtotal rows,
        /// true means it paints them white.
        /// </summary>
        private bool mostraCores;
        /// <summary>
        /// Reused between queries: cleared before each run, then filled into the table named
        /// "PEDIDOS".
        /// </summary>
        private readonly DataSet ds = new DataSet();
        private readonly DataTable dtGrafico = new DataTable();
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private int _ultimaColuna = -1;
        private DataTable dt = new DataTable();
        /// <summary>
        /// Deepest subtotal level. UpdateTotals resets it to 2, so bt_expandir stops at level 3.
        /// </summary>
        private int maxNiveis = 5;
        /// <summary>
        /// Tree level currently shown. MontaPlanilha resets it to 1, and the buttons keep it
        /// between 0 and maxNiveis + 1.
        /// </summary>
        private int nivelContraido = 1;
        private SortFlags order = SortFlags.Descending;

        public FormRelatFolhaPagtoArvore()
        {
            // InitializeComponent has to run first because InicializaFlex adds the grid to
            // painelGrade, which the designer code creates.
            InitializeComponent();
            InicializaFlex();
        }

        public static FormRelatFolhaPagtoArvore Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormRelatFolhaPagtoArvore();
                    defaultInstance.FormClosed += new FormClosedEventHandler(defaultInstance_FormClosed);
                }
                return defaultInstance;
            }
        }

        private void InicializaFlex()
        {
            fg = new C1FlexGrid();
            ((ISupportInitialize)fg).BeginInit();
            this.SuspendLayout();
            // Dock = Fill, set below, overrides the anchor, location and size given here once the
            // grid sits in painelGrade.
            fg.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            fg.BackColor = SystemColors.Window;
            fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            fg.Location = new Point(8, 32);
            fg.Name = "fg";
            fg.Size = new Size(536, 280);
            // Named styles include Subtotal0 to Subtotal5; MontaPlanilha and MostrarCores later
            // overwrite their colours.
            fg.Styles = new CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            fg.TabIndex = 0;
            fg.Dock = DockStyle.Fill;
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            painelGrade.Controls.Add(fg);
            ((ISupportInitialize)fg).EndInit();
            this.ResumeLayout(false);
        }

        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        private void FormRelatFolhaPagtoArvore_Load(object sender, EventArgs e)
        {
            // The session has to be set before any Classe.DBRetornaValor call below.
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            DateTime hoje = DateTime.Now;
            // Moves back to day 1 of the current month: on the 17th, AddDays(-16) gives the 1st.
            // data_final keeps the picker's own default.
            data_inicial.Text = hoje.AddDays(-(DateTime.Now.Day - 1)).ToShortDateString();

            string nomeEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
            this.Text = this.Text + " - " + nomeEmpresa;

            // Lists only the branches of this company linked to the logged-in user, plus a row
            // with code -1 meaning all branches. Results are sorted by the displayed name.
            string sql = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = "
                + BelvebexConecta.Default.CodigoUsuario
                + " and b.empresa = " + _empresa
                + " union all select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", sql);
            // The value is a decimal, matching the decimal that the Oracle NUMBER column returns,
            // so the -1 row can be matched.
            cbFilial.SelectedValue = -1M;

            // One row per employee number, plus -1 for all employees; GetDataSource reads -1 as
            // "no employee filter".
            sql = " select matricula codigo, nome||' - '||matricula nome  from rhum_funcionario  where empresa = " + _empresa
                + " group by matricula, nome||' - '||matricula union all  select -1 codigo, 'TODOS OS FUNCIONÁRIOS' nome from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbCliente, "codigo", "nome", sql);
            cbCliente.SelectedValue = -1M;

            sql = " select 1 codigo, 'Mensal' nome  from dual  union all  select 2 codigo, 'Agrupado' nome from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbTipoRel, "codigo", "nome", sql);
            // Code 2 ("Agrupado") sums each event over the whole period; code 1 ("Mensal") keeps
            // one row per month.
            cbTipoRel.SelectedValue = 2M;

            // Most handlers check GuiaFolha.IsSelected, so the page is selected here after the
            // filters are filled.
            GuiaFolha.Select();
        }

        private void MontaPlanilha()
        {
            Cursor.Current = Cursors.AppStarting;
            this.Cursor = Cursors.AppStarting;

            // Clears the tree and the grid so that nodes and subtotal rows from an earlier run are
            // gone before the grid is bound again.
            fg.Tree.Clear();
            fg.Clear();
            fg.AllowSorting = AllowSortingEnum.None;
            fg.AllowMerging = AllowMergingEnum.Nodes;
            fg.SelectionMode = SelectionModeEnum.Cell;
            // Column 0 is the fixed row-header column, a quarter of the default width; the tree is
            // drawn in column 1, which the query fills with an empty string.
            fg.Cols[0].Width = fg.Cols.DefaultSize / 4;
            fg.Tree.Style = TreeStyleFlags.Complete;
            fg.Tree.Column = 1;
            fg.Styles.Normal.Border.Style = BorderStyleEnum.None;
            fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;

            // These subtotal colours are set for each build, but MostrarCores at the end
            // overwrites Subtotal0 to Subtotal5.
            CellStyle estilo = fg.Styles[CellStyleEnum.GrandTotal];
            estilo.BackColor = Color.Black;
            estilo.ForeColor = Color.White;
            estilo = fg.Styles[CellStyleEnum.Subtotal0];
            estilo.BackColor = Color.Gold;
            estilo.ForeColor = Color.Black;
            estilo = fg.Styles[CellStyleEnum.Subtotal1];
            estilo.BackColor = Color.Khaki;
            estilo.ForeColor = Color.Black;
            estilo = fg.Styles[CellStyleEnum.Subtotal2];
            estilo.BackColor = Color.LightGoldenrodYellow;
            estilo.ForeColor = Color.Black;

            fg.DataSource = GetDataSource();
            fg.Tree.Column = 1;
            // Removes any subtotal rows before UpdateTotals adds new ones.
            fg.Subtotal(AggregateEnum.Clear);
            fg.AllowSorting = AllowSortingEnum.None;
            fg.AllowAddNew = false;
            fg.AllowDelete = false;

            // Captions follow the SELECT column order, starting at column 1: vazio, funcionario,
            // data_admissao, funcao, data, evento, descricao, referencia, vencimento, desconto,
            // saldo.
            fg[0, 1] = "";
            fg[0, 2] = "Funcionário";
            fg[0, 3] = "Data Admissão";
            fg[0, 4] = "Função";
            fg[0, 5] = "Data";
            fg[0, 6] = "Evento";
            fg[0, 7] = "Descrição";
            fg[0, 8] = "Referencia";
            fg[0, 9] = "Vencimento";
            fg[0, 10] = "Desconto";
            fg[0, 11] = "Saldo";

            UpdateTotals();
            // Forces the flag to false so every new build starts coloured, whatever the colour
            // state was before.
            mostraCores = false;
            MostrarCores();

            Cursor.Current = Cursors.Default;
            this.Cursor = Cursors.Default;
            fg.AllowEditing = false;
            // Starts with the tree collapsed to level 1, matching nivelContraido.
            fg.Tree.Show(1);
            nivelContraido = 1;
        }

        /// <summary>
        /// Toggles Subtotal0 to Subtotal5 between six colours and plain white, always in black bold
        /// text. Subtotal0 + i relies on the six enum values being consecutive.
        /// </summary>
        private void MostrarCores()
        {
            if (!GuiaFolha.IsSelected)
            {
                return;
            }

            Color[] cores;
            if (mostraCores)
            {
                cores = new Color[] { Color.White, Color.White, Color.White, Color.White, Color.White, Color.White };
            }
            else
            {
                cores = new Color[] { Color.DarkSeaGreen, Color.Tan, Color.Wheat, Color.AntiqueWhite, Color.Khaki, Color.LemonChiffon };
            }

            for (int i = 0; i < cores.Length; i++)
            {
                CellStyle estilo = fg.Styles[CellStyleEnum.Subtotal0 + i];
                estilo.BackColor = cores[i];
                estilo.ForeColor = Color.Black;
                estilo.Font = new Font(fg.Font, FontStyle.Bold);
            }

            // The flag flips after each paint, so repeated clicks on "Cores" alternate between the
            // two schemes.
            mostraCores = !mostraCores;
        }

        private void UpdateTotals()
        {
            // With maxNiveis at 2 the loop runs once: it groups on column 2 (employee) and sums
            // columns 9, 10 and 11 (Vencimento, Desconto, Saldo). The "{0}" caption shows the
            // group value.
            maxNiveis = 2;
            if (GuiaFolha.IsSelected)
            {
                fg.Subtotal(AggregateEnum.Clear);
                // Any exception while adding subtotals is swallowed, so the grid is still
                // formatted and shown.
                try
                {
                    for (int nivel = 2; nivel <= maxNiveis; nivel++)
                    {
                        fg.Subtotal(AggregateEnum.Sum, nivel, nivel, 9, "{0}");
                        fg.Subtotal(AggregateEnum.Sum, nivel, nivel, 10, "{0}");
                        fg.Subtotal(AggregateEnum.Sum, nivel, nivel, 11, "{0}");
                    }
                }
                catch
                {
                }

                fg.Cols[9].Format = "###,###,##0.00";
                fg.Cols[10].Format = "###,###,##0.00";
                fg.Cols[11].Format = "###,###,##0.00";

                try
                {
                    // Level 0 with group column -1 adds one grand-total row over all data,
                    // captioned "Total Geral".
                    fg.Subtotal(AggregateEnum.Sum, 0, -1, 9, "Total Geral");
                    fg.Subtotal(AggregateEnum.Sum, 0, -1, 10, "Total Geral");
                    fg.Subtotal(AggregateEnum.Sum, 0, -1, 11, "Total Geral");
                }
                catch
                {
                }

                fg.AutoSizeCols();
            }
        }

        /// <summary>
        /// Builds the optional filter clauses, picks the monthly or grouped SQL from cbTipoRel,
        /// binds the parameters and fills ds. Returns the filled table, or the earlier dt when the
        /// tab is not selected.
        /// </summary>
        private DataTable GetDataSource()
        {
            OracleConnection conexao = Classe.ConexaoBanco();
            string filtro = "";
            bool filtraFilial = false;
            bool filtraFuncionario = false;

            // -1 is the "Todas as filiais" row, which adds no branch filter and so no :filial
            // parameter.
            if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
            {
                filtro = filtro + " and a.filial = :filial";
                filtraFilial = true;
            }
            try
            {
                // Compared as text: the decimal -1 from Load converts to "-1". If the conversion
                // throws, the employee filter is simply left off.
                if (Convert.ToString(cbCliente.SelectedValue) != "-1")
                {
                    filtro = filtro + " and a.funcionario = :funcionario";
                    filtraFuncionario = true;
                }
            }
            catch
            {
            }

            string sql = "";
            string sqlGrafico = "";
            OracleCommand comando;

            if (GuiaFolha.IsSelected)
            {
                ds.Clear();
                dt.Clear();
                dtGrafico.Clear();

                // Type 1 returns one row per event per month, with the month shown as mm/yyyy. The
                // else branch sums referencia, vencimento and desconto per employee and event and
                // leaves the data column empty.
                if (Convert.ToInt32(cbTipoRel.SelectedValue) == 1)
                {
                    // Both bounds are reduced to the first of their month: a start of 15/03/yyyy
                    // and an end of 20/05/yyyy compare a.data between '01/03/yyyy' and
                    // '01/05/yyyy'. Saldo is vencimento minus desconto, with nulls counted as 0.
                    sql = "select '' vazio, a.funcionario||' - '||d.nome funcionario, d.data_admissao,e.descricao funcao, to_char(a.data,'mm/yyyy') data, a.evento, c.descricao, a.referencia, a.vencimento,a.desconto, nvl(a.vencimento,0) - nvl(a.desconto,0) saldo  from rhum_folha_eventos a, rhum_folha b, rhum_eventos c, v_rhum_funcionario d,rhum_cargo e  where b.empresa = a.empresa(+)  and b.filial = a.filial(+)  and b.funcionario = a.funcionario(+)  and b.data = a.data(+)  and a.empresa = c.empresa  and a.filial = c.filial  and a.evento = c.codigo  and a.empresa = d.empresa  and a.filial = d.filial  and a.funcionario = d.matricula  and e.codigo = d.cargo  and a.empresa = :empresa"
                        + " and a.data between '01/'||to_char(to_date(:data_inicial), 'mm/yyyy') and '01/'||to_char(to_date(:data_final), 'mm/yyyy')"
                        + filtro
                        + " order by 2,3,5,6";
                }
                else
                {
                    sql = "select '' vazio, a.funcionario||' - '||d.nome funcionario, d.data_admissao,  e.descricao funcao, '' data, a.evento, c.descricao, sum(a.referencia) referencia, sum(a.vencimento) vencimento,  sum(a.desconto) desconto, nvl(sum(a.vencimento),0) - nvl(sum(a.desconto),0) saldo   from rhum_folha_eventos a, rhum_folha b, rhum_eventos c, v_rhum_funcionario d,rhum_cargo e  where b.empresa = a.empresa(+)  and b.filial = a.filial(+)  and b.funcionario = a.funcionario(+)  and b.data = a.data(+)  and a.empresa = c.empresa  and a.filial = c.filial  and a.evento = c.codigo  and a.empresa = d.empresa  and a.filial = d.filial  and a.funcionario = d.matricula  and e.codigo = d.cargo  and a.empresa = :empresa"
                        + " and a.data between '01/'||to_char(to_date(:data_inicial), 'mm/yyyy') and '01/'||to_char(to_date(:data_final), 'mm/yyyy')"
                        + filtro
                        + " group by '', a.funcionario||' - '||d.nome, d.data_admissao, e.descricao, '', a.evento, c.descricao  order by 2,3,5,6";
                }
            }

            conexao.Open();
            comando = new OracleCommand(sql, conexao);
            comando.CommandType = CommandType.Text;
            comando.Parameters.AddWithValue("empresa", _empresa);
            // The dates are passed as the pickers' text; to_date in the SQL parses them with the
            // session's date format.
            comando.Parameters.AddWithValue("data_inicial", data_inicial.Text);
            comando.Parameters.AddWithValue("data_final", data_final.Text);
            if (filtraFilial)
            {
                // A null selection is sent as DBNull.Value.
                comando.Parameters.AddWithValue("filial", cbFilial.SelectedValue ?? DBNull.Value);
            }
            if (filtraFuncionario)
            {
                comando.Parameters.AddWithValue("funcionario", cbCliente.SelectedValue ?? DBNull.Value);
            }
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = comando;
            // The connection can be closed here because DbDataAdapter.Fill opens a closed
            // connection itself and closes it again afterwards.
            conexao.Close();

            conexao.Open();
            comando = new OracleCommand(sqlGrafico, conexao);
            comando.CommandType = CommandType.Text;
            adapterGrafico = new OracleDataAdapter();
            adapterGrafico.SelectCommand = comando;
            conexao.Close();

            if (GuiaFolha.IsSelected)
            {
                adapter.Fill(ds, "PEDIDOS");
                // dt is pointed at the "PEDIDOS" table in ds, which is the table bound to the
                // grid.
                dt = ds.Tables["PEDIDOS"];
            }
            conexao.Close();

            return dt;
        }

        private void BtGerarConsulta_1_Click(object sender, EventArgs e)
        {
            if (GuiaFolha.IsSelected)
            {
                MontaPlanilha();
            }
        }

        private void bt_expandir_Click(object sender, EventArgs e)
        {
            if (GuiaFolha.IsSelected)
            {
                // Increases the level by one, at most to maxNiveis + 1, then shows the tree down
                // to that level.
                if (nivelContraido < maxNiveis + 1)
                {
                    nivelContraido = nivelContraido + 1;
                }
                fg.Tree.Show(nivelContraido);
            }
        }

        private void bt_contrair_Click(object sender, EventArgs e)
        {
            if (GuiaFolha.IsSelected)
            {
                // Decreases the level, at least to 0, which shows only the top-level nodes.
                if (nivelContraido > 0)
                {
                    nivelContraido = nivelContraido - 1;
                }
                fg.Tree.Show(nivelContraido);
            }
        }

        private void bt_retirarCores_Click(object sender, EventArgs e)
        {
            // No tab check here because MostrarCores makes that check itself.
            MostrarCores();
        }

        private void BtExportarExcel_1_Click(object sender, EventArgs e)
        {
            if (GuiaFolha.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "Folhas.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                    {
                        // IncludeFixedCells writes the fixed header row with the captions set in
                        // MontaPlanilha. Any failure during the dialog or the save shows the
                        // permission message.
                        fg.SaveExcel(DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
        }

        private void BtImprimir_1_Click(object sender, EventArgs e)
        {
            PrintGridFlags opcoes = PrintGridFlags.FitToPageWidth | PrintGridFlags.ShowPrintDialog;
            fg.PrintParameters.HeaderFont = new Font("Arial Narrow", 7f, FontStyle.Bold);
            fg.PrintParameters.FooterFont = new Font("Arial Narrow", 7f, FontStyle.Italic);

            // Looks up the company name again on each print rather than reusing the window title.
            string nomeEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);

            if (GuiaFolha.IsSelected)
            {
                // Tabs split the header into print sections: company name and start date, then
                // print time. Only data_inicial appears in the header.
                string cabecalho = nomeEmpresa
                    + "  [2218] Folhas do período de: "
                    + Convert.ToDateTime(data_inicial.Text).ToShortDateString()
                    + "\t\tImpresso em: "
                    + DateTime.Now;
                // In the footer, {0} and {1} are replaced by the page number and the page count;
                // the first argument is the print document name.
                fg.PrintGrid("rel2218", opcoes, cabecalho, "\t - Página {0} de {1}\tBelvebex Tecnologia");
            }
        }

        private void BtGrafico_Click(object sender, EventArgs e)
        {
            FormGrafico grafico = new FormGrafico();
            if (GuiaFolha.IsSelected)
            {
                // The chart form gets dtGrafico and reads the columns named in CampoX and CampoY.
                grafico.dt = dtGrafico;
                grafico.CampoX = "nome_repres";
                grafico.CampoY = "valor_venda";
                grafico.Show();
            }
        }

        private void tbCliente_TextChanged(object sender, EventArgs e)
        {
            try
            {
                if (tbCliente.TextLength > 0)
                {
                    // Typing an employee number tries to select that entry in cbCliente. Any
                    // exception from the assignment is ignored.
                    cbCliente.SelectedValue = tbCliente.Text;
                }
            }
            catch
            {
            }
        }
    }
}
