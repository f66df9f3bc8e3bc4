/*
 * Builds the cash-flow window: two spreadsheet-style reports of bank movements for a date range,
 * and a tab for editing opening balances and forecast entries. Load fills the filter combos,
 * creates the two C1FlexGrid reports in code, runs model 1 once, and binds two C1TrueDBGrid
 * editors to tables in the shared DataSet ds. Model 1 (ExecutaFluxoModelo_1) lists one row per
 * movement with a running balance. Model 2 (BTFluxo_Click with InsereLinha) lists one row per due
 * date, with that day's movements spread across columns. Both report routines reuse the same
 * row-building fields, so each resets them before it starts.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Data.OracleClient;
using C1.Win.C1FlexGrid;
using System.Drawing.Drawing2D;

namespace Belvebex
{
    public partial class FormFluxoCaixa : Form
    {
        /// <summary>
        /// Lazily created shared instance handed out by Default; cleared when that form closes.
        /// </summary>
        private static FormFluxoCaixa defaultInstance;

        public FormFluxoCaixa()
        {
            InitializeComponent();
        }
        /// <summary>
        /// Returns the shared form, creating it on first use or after the previous one closed. The
        /// FormClosed hook sets the field back to null, so the next call builds a new form instead
        /// of returning a disposed one.
        /// </summary>
        public static FormFluxoCaixa Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormFluxoCaixa();
                    defaultInstance.FormClosed += new FormClosedEventHandler(defaultInstance_FormClosed);
                }

                return defaultInstance;
            }
        }
        /// <summary>
        /// Runs only for the instance built by Default, because only that one subscribes this
        /// handler.
        /// </summary>
        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        /// <summary>
        /// Model 2 grid, created in Load and placed in painelFluxo on the "Fluxo modelo 2" tab.
        /// </summary>
        private C1FlexGrid _flex;
        /// <summary>
        /// Model 1 grid, created in Load and placed in painelFluxo_2 on the "Fluxo modelo 1" tab.
        /// </summary>
        private C1FlexGrid _fluxo;
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        public SControle.SControle SControle = new SControle.SControle();
        public SFinanceiro.SFinanceiro SFinanceiro = new SFinanceiro.SFinanceiro();
        /// <summary>
        /// Holds four tables: cont_conta_banco, cont_conta_banco_previsao, fluxo_saldo and
        /// fluxo_previsao. The grids and dropdowns bind to them by those names, so the names must
        /// match the ones used in Preenche.
        /// </summary>
        private readonly DataSet ds = new DataSet();
        /// <summary>
        /// Company and branch of the logged-in session, copied in Load. They limit the account
        /// lists, the balance and forecast tables, and the defaults for new forecast rows.
        /// </summary>
        private int _empresa;
        private int _filial;
        private OracleDataAdapter adapterConta;
        private OracleDataAdapter adapterContaPrevisao;
        private OracleDataAdapter adapterPrevisao;
        private OracleDataAdapter adapterSaldo;
        /// <summary>
        /// Tab-separated header for model 2. The leading tab fills the hidden column 0, and
        /// BTFluxo_Click adds one "Movimentações" column per extra movement before "Saldo atual".
        /// </summary>
        private string cabecalho = "\tData\tSaldo anterior\tMovimentações";
        private string comentarioSaldo = "";
        private C1.Win.C1TrueDBGrid.C1TrueDBDropdown c1TDBDropDownConta;
        private C1.Win.C1TrueDBGrid.C1TrueDBDropdown c1TDBDropDownContaPrevisao;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridPrevisao;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridSaldo;
        private C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;
        /// <summary>
        /// tipo_conta of the current model 2 cursor row. It chooses how the cell note text is
        /// built.
        /// </summary>
        private int controle;
        private double credito;
        private double debito;
        public decimal MeuEstilo = 1;
        private bool marcou;
        /// <summary>
        /// Number of movement columns in model 2, taken from Fluxo_maximo_celulas.
        /// ExecutaFluxoModelo_1 also writes 10 here as its column count, so model 2 must reload it
        /// before each use.
        /// </summary>
        private int maxCelulas;
        private string linha = "";
        /// <summary>
        /// Scratch cell range, reused for every style and note assignment.
        /// </summary>
        private CellRange rg;
        /// <summary>
        /// Grid column the next model 2 movement goes into. Columns 0 to 2 hold the hidden column,
        /// the date and the previous balance, so movements start at 3.
        /// </summary>
        private int seqColuna = 1;
        /// <summary>
        /// Grid row being written. Row 0 is the header, so data starts at 1.
        /// </summary>
        private int seqLinha = 1;
        private int situacao = 1;
        private double saldo;
        private double saldoAtual;
        private double saldoInicial;
        /// <summary>
        /// Note text for each column of the model 2 row being built, indexed by grid column.
        /// InsereLinha attaches these texts to the cells and then clears them. With 500 entries,
        /// maxCelulas + 3 must stay below 500.
        /// </summary>
        private readonly string[] Nota = new string[500];
        /// <summary>
        /// Colour code for each column of the model 2 row being built: 1 gives blue text, 2 red, 3
        /// yellow background, and 0 no style. InsereLinha applies the codes and resets them to 0.
        /// </summary>
        private readonly int[] situacaolinha = new int[500];
        private string TextoNota = " ";
        private string tituloPrograma = "";
        private double valor; 
        
        /// <summary>
        /// 80x80 bitmap that both report routines paint with a blue edge gradient.
        /// </summary>
        private readonly Bitmap _bmp = new Bitmap(80, 80);
        /// <summary>
        /// Order matters here. The session values must be read before any query, the combos must
        /// exist before ExecutaFluxoModelo_1 reads their selections, and the adapters must be
        /// created before Preenche fills the tables the grids are then bound to.
        /// </summary>
        private void FormFluxoCaixa_Load(object sender, EventArgs e)
        {
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;
            // The window title ends with the branch's trade name followed by (empresa/filial).
            string c = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial + "");
            tituloPrograma = Belvebex.Default.DescricaoPrograma;
            Text = tituloPrograma + " - " + c;
            // Both date ranges default to the current month. The end date is the first day of next
            // month minus one day, so for a 30-day month it lands on the 30th.
            DataInicial_2.Value = new DateTime(DateTime.Now.Year, DateTime.Now.Month, (1));
            DataInicial_1.Value = DataInicial_2.Value;
            DataFinal_2.Value = new DateTime(DateTime.Now.Year, DateTime.Now.Month, 1).AddMonths(1).AddDays(-1);
            DataFinal_1.Value = DataFinal_2.Value;
            // Active bank accounts of the company, with a text label holding agency, account and
            // code. The union adds a row with codigo -1, "Todas as contas", and the order by nome
            // sorts it in with the real accounts.
            string sql = "select codigo codigo, nome||' Agência: '||agencia||'-'||digito_agencia||' Conta: '||conta_corrente||'-'||digito_conta||' Código: ('||codigo||')' nome from cont_conta_banco " +
                          " where data_inativo is null " +
                         " and empresa = " + _empresa + "" +
                         " union all " +
                         " select -1 codigo, 'Todas as contas' nome from dual " +
                         " order by nome";

            Belvebex.Default.PreencherCbo(cbConta, "codigo", "nome", sql);
            Belvebex.Default.PreencherCbo(cbConta_2, "codigo", "nome", sql);

            // Branches of this company that the current user is linked to, plus a -1 "Todas as
            // filiais" row. The value column is the branch number, not the company.
            sql = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, sist_empresa b " +
                         "where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = "+ BelvebexConecta.Default.CodigoUsuario+"" +
                         " and b.empresa = " + _empresa + "" +
                         " union all " +
                         " select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual " +
                         " order by 2";

            Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", sql);
            Belvebex.Default.PreencherCbo(cbFilial_2, "codigo_empresa", "nome_empresa", sql);

            // Selects the -1 "all" row in each combo. The literal is decimal because SelectedValue
            // matches by Equals on the bound values, which compares boxed types as well as values.
            // The selected values are later passed as the filial and conta parameters of the
            // stored procedures.
            cbConta.SelectedValue = -1M;
            cbFilial.SelectedValue = -1M;

            cbConta_2.SelectedValue = -1M;
            cbFilial_2.SelectedValue = -1M;

            // The model 2 grid is built in code. Editing, dragging, resizing and sorting are all
            // turned off because its layout is rebuilt from scratch on each query.
            _flex = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(_flex)).BeginInit();
            this.SuspendLayout();

            _flex.AllowDragging = AllowDraggingEnum.None;
            _flex.AllowEditing = false;
            _flex.ColumnInfo = "10,1,0,0,0,85,Columns:";
            _flex.Dock = DockStyle.Fill;

            _flex.Location = new System.Drawing.Point(0, 56);
            _flex.Name = "_flex";
            _flex.Rows.DefaultSize = 17;
            _flex.Size = new Size(724, 433);
            _flex.TabIndex = 4;
            _flex.VisualStyle = VisualStyle.Office2007Blue;

            _flex.AllowEditing = false;
            _flex.AllowDragging = AllowDraggingEnum.None;
            _flex.AllowResizing = AllowResizingEnum.None;
            _flex.AllowSorting = AllowSortingEnum.None;

            ((System.ComponentModel.ISupportInitialize)(_flex)).EndInit();
            this.ResumeLayout(false);

            // Docked to fill painelFluxo, under the PainelData filter bar and above the colour
            // legend.
            painelFluxo.Controls.Add(_flex);

            
            // The model 1 grid gets the same settings as _flex. Its double-click opens the detail
            // form for the movement in the selected row.
            _fluxo = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(_fluxo)).BeginInit();
            this.SuspendLayout();

            _fluxo.AllowDragging = AllowDraggingEnum.None;
            _fluxo.AllowEditing = false;
            _fluxo.ColumnInfo = "10,1,0,0,0,85,Columns:";
            _fluxo.Dock = DockStyle.Fill;

            _fluxo.Location = new System.Drawing.Point(0, 56);
            _fluxo.Name = "_fluxo";
            _fluxo.Rows.DefaultSize = 17;
            _fluxo.Size = new Size(724, 433);
            _fluxo.TabIndex = 4;
            _fluxo.VisualStyle = VisualStyle.Office2007Blue;

            _fluxo.AllowEditing = false;
            _fluxo.AllowDragging = AllowDraggingEnum.None;
            _fluxo.AllowResizing = AllowResizingEnum.None;
            _fluxo.AllowSorting = AllowSortingEnum.None;

            ((System.ComponentModel.ISupportInitialize)(_fluxo)).EndInit();
            this.ResumeLayout(false);

            painelFluxo_2.Controls.Add(_fluxo);
            _fluxo.BeforeDoubleClick += new BeforeMouseDownEventHandler(_fluxo_BeforeDoubleClick);
            

            // Runs model 1 at once with the default month and "all" filters, so its tab opens
            // already filled. Model 2 waits for its own button.
            ExecutaFluxoModelo_1();

            // The balance and forecast adapters come from SFinanceiro. They are filtered by the
            // session company and branch, not by the combos.
            adapterSaldo = SFinanceiro.FINC_FLUXO_CAIXA_SALDO_INICIAL(Classe.Sessao);
            adapterSaldo.SelectCommand.Parameters[":empresa"].Value = _empresa;
            adapterSaldo.SelectCommand.Parameters[":filial"].Value = _filial;

            adapterPrevisao = SFinanceiro.FINC_FLUXO_CAIXA_PREVISAO(Classe.Sessao);
            adapterPrevisao.SelectCommand.Parameters[":empresa"].Value = _empresa;
            adapterPrevisao.SelectCommand.Parameters[":filial"].Value = _filial;

            string sqlConta = "";

            // Account list for the dropdowns. chave joins company, branch and code padded to 3, 3
            // and 5 digits. For example, company 1, branch 2, code 15 gives 00100200015. The
            // columns come back in the order descricao(0), codigo(1), nome(2), filial(3),
            // chave(4), and the SelChange handlers read them by those indexes.
            sqlConta = "select" +
                    "       'Filial: '||filial||'-'||nome||' ('||codigo||')' descricao," +
                    "       codigo," +
                    "       nome," +
                    "       filial," +
                    "       lpad(empresa,3,'0')||lpad(filial,3,'0')||lpad(codigo,5,'0') chave " +
                    "  from cont_conta_banco" +
                    " where empresa = " + _empresa + "" +
                    "   and filial = " + _filial + "" +
                    "   and data_inativo is null" +
                    " order by filial, codigo ";
            adapterConta = SControle.SQL_CONSULTA(Classe.Sessao, sqlConta);

            sqlConta = "select" +
                       "       'Filial: '||filial||'-'||nome||' ('||codigo||')' descricao," +
                       "       codigo," +
                       "       nome," +
                       "       filial," +
                       "       lpad(empresa,3,'0')||lpad(filial,3,'0')||lpad(codigo,5,'0') chave " +
                       "  from cont_conta_banco" +
                       " where empresa = " + _empresa + "" +
                       "   and filial = " + _filial + "" +
                       "   and data_inativo is null" +
                       " order by filial, codigo ";


            // The same query goes to a second adapter so the forecast dropdown gets its own table,
            // cont_conta_banco_previsao.
            adapterContaPrevisao = SControle.SQL_CONSULTA(Classe.Sessao, sqlConta);

            c1TDBGridSaldo = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            c1TDBGridSaldo.Dock = DockStyle.Fill;
            painelSaldo.Controls.Add(c1TDBGridSaldo);

            c1TDBGridPrevisao = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            c1TDBGridPrevisao.Dock = DockStyle.Fill;
            painelPrevisao.Controls.Add(c1TDBGridPrevisao);

            // Must run before the SetDataBinding calls below, because the tables those calls name
            // only exist after a fill.
            Preenche();

            // The grid and the navigator bind to the same table name, so both follow one currency
            // position and moving in one moves the other.
            c1TDBGridSaldo.SetDataBinding(ds, "fluxo_saldo");
            NavSaldo.SetDataBinding(ds, "fluxo_saldo");

            // The "Conta" caption becomes "Código", and the "chave" column becomes the visible
            // account column. It shows the descricao text through the dropdown translation set
            // below.
            c1TDBGridSaldo.Columns["Conta"].Caption = "Código";
            c1TDBGridSaldo.Columns["chave"].Caption = "Conta";
            c1TDBGridSaldo.Columns["saldo"].Caption = "Saldo";
          

            Cols = c1TDBGridSaldo.Splits[0].DisplayColumns;
            Cols["conta"].Width = 70;
            Cols["chave"].Width = 400;
            Cols["saldo"].Width = 100;

            // Key and source columns stay in the table for updates but are hidden from the user.
            Cols["empresa"].Visible = false;
            Cols["filial"].Visible = false;
            Cols["descricao"].Visible = false;
            Cols["filial_origem"].Visible = false;
            Cols["conta_origem"].Visible = false;

            c1TDBGridSaldo.Columns["saldo"].NumberFormat = "##,###,###,##0.00";
            
            Cols["conta"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;
            Cols["conta"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;

            // Dropdown for the saldo grid's chave column. The stored value is chave and the text
            // shown is descricao, and ValueTranslate together with ValueItems.Translate make the
            // grid show that text in place of the key.
            c1TDBDropDownConta = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo);

            Controls.Add(c1TDBDropDownConta);
            c1TDBDropDownConta.DataSource = ds.Tables["cont_conta_banco"];
            c1TDBGridSaldo.Columns["chave"].DropDown = c1TDBDropDownConta;
            c1TDBDropDownConta.ValueMember = "chave";
            c1TDBDropDownConta.DisplayMember = "descricao";
            c1TDBGridSaldo.Columns["chave"].ValueItems.Translate = true;
            c1TDBDropDownConta.ValueTranslate = true;
            c1TDBDropDownConta.ExtendRightColumn = true;

            c1TDBDropDownConta.Columns["codigo"].Caption = "Código";
            c1TDBDropDownConta.Columns["Descricao"].Caption = "Descrição";

            // DisplayColumns follow the query order: index 0 is descricao (wide, centred) and
            // index 1 is codigo (right-aligned). The remaining columns are hidden by name.
            Cols = c1TDBDropDownConta.DisplayColumns;
            Cols[1].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
            Cols[1].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
            Cols[0].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;
            Cols[0].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;
            Cols[0].Width = 500;
            Cols[1].Width = 90;
            Cols["nome"].Visible = false;
            Cols["filial"].Visible = false;
            Cols["chave"].Visible = false;

            // Shows the dropdown button on every row, not only while the cell is being edited.
            c1TDBGridSaldo.Splits[0].DisplayColumns["chave"].ButtonAlways = true;
            // Picking an account also copies its key parts into the current saldo row.
            c1TDBDropDownConta.SelChange += c1TDBDropDownConta_SelChange;
            //previsoes

            c1TDBGridPrevisao.SetDataBinding(ds, "fluxo_previsao");
            // The forecast editor binds the same way as the saldo editor, but its dropdown uses
            // codigo as the value. The forecast row therefore stores the bare account code, not
            // the composite chave.
            NavPrevisao.SetDataBinding(ds, "fluxo_previsao");
            c1TDBGridPrevisao.Columns["Conta"].Caption = "Conta";
            c1TDBGridPrevisao.Columns["descricao"].Caption = "Descrição";
            c1TDBGridPrevisao.Columns["vencto"].Caption = "Vencto";
            c1TDBGridPrevisao.Columns["credito"].Caption = "Crédito";
            c1TDBGridPrevisao.Columns["debito"].Caption = "Débito";

            Cols = c1TDBGridPrevisao.Splits[0].DisplayColumns;
            Cols["conta"].Width = 250;
            Cols["descricao"].Width = 500;
            Cols["vencto"].Width = 70;
            Cols["credito"].Width = 70;
            Cols["debito"].Width = 70;

            // Company, branch and code are hidden. They are filled by OnAddNew and by the dropdown
            // handler instead of by typing.
            Cols["empresa"].Visible = false;
            Cols["filial"].Visible = false;
            Cols["codigo"].Visible = false;

            c1TDBGridPrevisao.Columns["credito"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridPrevisao.Columns["debito"].NumberFormat = "##,###,###,##0.00";
            
            Cols["conta"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;
            Cols["conta"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;

            c1TDBDropDownContaPrevisao = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo);

            Controls.Add(c1TDBDropDownContaPrevisao);
            c1TDBDropDownContaPrevisao.DataSource = ds.Tables["cont_conta_banco_previsao"];
            c1TDBGridPrevisao.Columns["conta"].DropDown = c1TDBDropDownContaPrevisao;
            c1TDBDropDownContaPrevisao.ValueMember = "codigo";
            c1TDBDropDownContaPrevisao.DisplayMember = "descricao";
            c1TDBGridPrevisao.Columns["conta"].ValueItems.Translate = true;
            c1TDBDropDownContaPrevisao.ValueTranslate = true;
            c1TDBDropDownContaPrevisao.ExtendRightColumn = true;

            c1TDBDropDownContaPrevisao.Columns["codigo"].Caption = "Código";
            c1TDBDropDownContaPrevisao.Columns["Descricao"].Caption = "Descrição";

            Cols = c1TDBDropDownContaPrevisao.DisplayColumns;
            Cols[1].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
            Cols[1].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
            Cols[0].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;
            Cols[0].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;
            Cols[0].Width = 500;
            Cols[1].Width = 90;
            Cols["nome"].Visible = false;
            Cols["filial"].Visible = false;
            Cols["chave"].Visible = false;

            c1TDBGridPrevisao.Splits[0].DisplayColumns["conta"].ButtonAlways = true;
            c1TDBDropDownContaPrevisao.SelChange += c1TDBDropDownContaPrevisao_SelChange;
            // Fills the hidden company and branch columns of each new forecast row.
            c1TDBGridPrevisao.OnAddNew += c1TDBGridPrevisao_OnAddNew;
        }

        /// <summary>
        /// Loads the four tables into ds, each in its own try so that one failing query still lets
        /// the others load. A failure only shows a message, and the missing table is then absent
        /// from ds.
        /// </summary>
        private void Preenche()
        {
            try
            {
                adapterConta.Fill(ds, "cont_conta_banco");
            }
            catch (Exception eeer)
            {
                MessageBox.Show("Problemas com a tabela cont_conta_banco." + " Por favor contacte o suporte." +
                                " Erro retornado: " + eeer);
            }
            try
            {
                adapterContaPrevisao.Fill(ds, "cont_conta_banco_previsao");
            }
            catch (Exception eeer)
            {
                MessageBox.Show("Problemas com a tabela cont_conta_banco_previsao." + " Por favor contacte o suporte." +
                                " Erro retornado: " + eeer);
            }
            try
            {
                adapterSaldo.Fill(ds, "fluxo_saldo");
            }
            catch (Exception eeer)
            {
                MessageBox.Show("Problemas com a tabela de saldos." + " Por favor contacte o suporte." + " Erro retornado: " + eeer);
            }

            try
            {
                adapterPrevisao.Fill(ds, "fluxo_previsao");
            }
            catch (Exception eeer)
            {
                MessageBox.Show("Problemas com a tabela de previsões." + " Por favor contacte o suporte." + " Erro retornado: " + eeer);
            }
        }

        /// <summary>
        /// Reloads every table. Fill adds the fetched rows to whatever a table already holds, so
        /// each table is cleared first to keep rows from doubling. All four tables must already
        /// exist in ds.
        /// </summary>
        private void Atualiza()
        {
            ds.Tables["fluxo_saldo"].Clear();
            ds.Tables["cont_conta_banco"].Clear();
            ds.Tables["fluxo_previsao"].Clear();
            ds.Tables["cont_conta_banco_previsao"].Clear();
            Preenche();
        }

        private void BtRefresh_Click(object sender, EventArgs e)
        {
            Atualiza();
        }

        /// <summary>
        /// Saves the balance and forecast edits after a Yes/No prompt whose default is No. Saldo is
        /// written before previsão, so an error in the first skips the second, and the catch shows
        /// the exception text.
        /// </summary>
        private void BtGravar_Click(object sender, EventArgs e)
        {
            try
            {
                DialogResult dlg;
                dlg = MessageBox.Show("Deseja gravar?", "Salvar Cadastro",
                                      MessageBoxButtons.YesNo,
                                      MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);

                if (dlg == DialogResult.Yes)
                {
                    // Update sends the table's inserted, changed and deleted rows through the
                    // adapter's commands. AcceptChanges then marks every row as unchanged.
                    adapterSaldo.Update(ds.Tables["fluxo_saldo"]);
                    ds.Tables["fluxo_saldo"].AcceptChanges();
                    adapterPrevisao.Update(ds.Tables["fluxo_previsao"]);
                    ds.Tables["fluxo_previsao"].AcceptChanges();
                    // Re-reads from the database so keys or values set there appear in the grids.
                    Atualiza();
                    MessageBox.Show("Cadastro salvo com sucesso");
                }
            }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                }
        }
 
        /// <summary>
        /// Copies the chosen account into the current saldo row by column index: 0 gets the session
        /// company, 1 gets the account's filial (dropdown index 3), 2 gets codigo (index 1), and 4
        /// gets descricao (index 0). These indexes rely on the column order of both the account
        /// query and the saldo table.
        /// </summary>
        void c1TDBDropDownConta_SelChange(object sender, System.ComponentModel.CancelEventArgs e)
        {
 
            c1TDBGridSaldo[c1TDBGridSaldo.Row, 0] = _empresa;
            c1TDBGridSaldo[c1TDBGridSaldo.Row, 1] = c1TDBDropDownConta.Columns[3].CellValue(c1TDBDropDownConta.Row);
            c1TDBGridSaldo[c1TDBGridSaldo.Row, 2] = c1TDBDropDownConta.Columns[1].CellValue(c1TDBDropDownConta.Row);
            c1TDBGridSaldo[c1TDBGridSaldo.Row, 4] = c1TDBDropDownConta.Columns[0].CellValue(c1TDBDropDownConta.Row);
        }

        /// <summary>
        /// Same as the saldo handler but for the forecast row, filling company, branch and account
        /// code. UpdateData then commits the cell values to the bound row at once.
        /// </summary>
        void c1TDBDropDownContaPrevisao_SelChange(object sender, System.ComponentModel.CancelEventArgs e)
        {


            c1TDBGridPrevisao[c1TDBGridPrevisao.Row, 0] = _empresa;
            c1TDBGridPrevisao[c1TDBGridPrevisao.Row, 1] = c1TDBDropDownContaPrevisao.Columns[3].CellValue(c1TDBDropDownContaPrevisao.Row);
            c1TDBGridPrevisao[c1TDBGridPrevisao.Row, 2] = c1TDBDropDownContaPrevisao.Columns[1].CellValue(c1TDBDropDownContaPrevisao.Row);
            c1TDBGridPrevisao.UpdateData();
        }

        /// <summary>
        /// New forecast rows take the form's company and branch, because those columns are hidden
        /// and cannot be typed in.
        /// </summary>
        private void c1TDBGridPrevisao_OnAddNew(object sender, EventArgs e)
        {
            c1TDBGridPrevisao.Columns["empresa"].Text = Convert.ToString(_empresa);
            c1TDBGridPrevisao.Columns["filial"].Text = Convert.ToString(_filial);
            c1TDBGridPrevisao.UpdateData();
        }

        /// <summary>
        /// Builds model 2: one row per due date, with the date, the balance carried in, one cell
        /// per movement of that day, and the balance after them. It calls three procedures in
        /// order: Fluxo_maximo_celulas to size the columns, Fluxo_Saldo_inicial for the starting
        /// balance, and Fluxo_caixa for the movements.
        /// </summary>
        private void BTFluxo_Click(object sender, EventArgs e)
        {
            // Resets the shared row state, because model 1 and earlier runs leave values in these
            // fields.
            saldoInicial = 0;
            saldoAtual = 0;
            Array.Clear(situacaolinha, 0, situacaolinha.Length);
            marcou = false;

            seqLinha = 1;
            linha = "";
            seqColuna = 0;
            situacao = 1;
            saldo = 0;
            cabecalho = "\tData\tSaldo anterior\tMovimentações";
            // Drops all rows before anything is queried, so an error or an empty period leaves the
            // grid blank.
            _flex.Cols.Fixed = 0;
            _flex.Rows.Count = 0;
            _flex.Rows.Fixed = 0;

            // Named styles that InsereLinha looks up through the situacaolinha codes: "verde" for
            // 1 (blue text), "vermelho" for 2 (red), "amarelo" for 3 (black text on yellow).
            CellStyle vermelho = _flex.Styles.Add("vermelho");
            CellStyle amarelo = _flex.Styles.Add("amarelo");
            CellStyle verde = _flex.Styles.Add("verde");
            CellStyle Borda = _flex.Styles.Add("Borda");
            CellStyle Negrito = _flex.Styles.Add("Negrito");
            CellStyle Centraliza = _flex.Styles.Add("Centraliza");
            vermelho.ForeColor = Color.Red;
            amarelo.ForeColor = Color.Black;
            amarelo.BackColor = Color.Yellow;
            verde.ForeColor = Color.Blue;
            Centraliza.Font = new Font(FontFamily.GenericSansSerif , 8.25F, FontStyle.Bold);
            Negrito.Font = new Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold); 
            Centraliza.TextAlign = TextAlignEnum.CenterCenter;
            Borda.Border.Style = BorderStyleEnum.Fillet;
            Borda.Border.Color = Color.Red;

            Classe.Sessao = BelvebexConecta.Default.Sessao;
            OracleConnection Conexao = Classe.ConexaoBanco();
            // Asks the database for the largest number of movements that fall on a single day in
            // the period. That number sets how many movement columns the grid has.
            OracleCommand Comando = Classe.ConexaoComando("pkgBelvebex.Fluxo_maximo_celulas");
            Comando.Connection = Conexao;
            Comando.CommandType = CommandType.StoredProcedure;
            Comando.Parameters.Add("p_empresa", OracleType.Number, 20).Value = _empresa;
            // The combo values go in as they are, so -1 passes the "all branches" or "all
            // accounts" choice on to the procedure.
            Comando.Parameters.Add("p_filial", OracleType.Number, 20).Value = cbFilial.SelectedValue;
            Comando.Parameters.Add("p_data_inicial", OracleType.DateTime).Value = DataInicial_2.Text;
            Comando.Parameters.Add("p_data_final", OracleType.DateTime).Value = DataFinal_2.Text;
            Comando.Parameters.Add("p_conta", OracleType.Number, 20).Value = cbConta.SelectedValue;
            Comando.Parameters.Add("cur_celulas", OracleType.Cursor).Direction = ParameterDirection.Output;
            try
            {
                Conexao.Open();
                OracleDataReader Reader = Classe.DBReader();
                Reader = Comando.ExecuteReader();
                while (Reader.Read())
                {
                    // Keeps the value of the last row read. If the cursor returns no row,
                    // maxCelulas keeps what an earlier run left in it. Convert.ToInt16 throws
                    // above 32767, and the catch reports that like any other error.
                    maxCelulas = Convert.ToInt16(Reader["celulas"].ToString());
                }
            }
            catch (Exception ex)
            {
                Comando.Dispose();
                Conexao.Close();
                Conexao.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }
            finally
            {
                Comando.Dispose();
                Conexao.Close();
                Conexao.Dispose();
            }
            
            // Zero means no movements in the period, so nothing more is queried and the grid stays
            // empty.
            if (maxCelulas == 0)
            {
                MessageBox.Show("Não existem lançamentos para o período");
                return;
            }
            Conexao = Classe.ConexaoBanco();
            // The balance before the first movement. It stays 0 if the cursor returns no row,
            // because the field was reset at the top.
            Comando = Classe.ConexaoComando("pkgBelvebex.Fluxo_Saldo_inicial");
            Comando.Connection = Conexao;
            Comando.CommandType = CommandType.StoredProcedure;
            Comando.Parameters.Add("p_empresa", OracleType.Number, 20).Value = _empresa;
            Comando.Parameters.Add("p_filial", OracleType.Number, 20).Value = cbFilial.SelectedValue;
            Comando.Parameters.Add("p_conta", OracleType.Number, 20).Value = cbConta.SelectedValue;
            Comando.Parameters.Add("cur_saldo", OracleType.Cursor).Direction = ParameterDirection.Output;
            try
            {
                Conexao.Open();
                OracleDataReader Reader = Classe.DBReader();
                Reader = Comando.ExecuteReader();
                while (Reader.Read())
                {
                    saldoInicial = Convert.ToDouble(Reader["saldo_inicial"].ToString());
                }
            }
            catch (Exception ex)
            {
                Comando.Dispose();
                Conexao.Close();
                Conexao.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }
            finally
            {
                Comando.Dispose();
                Conexao.Close();
                Conexao.Dispose();
            }
            // Adds a header cell for movement columns 2 to maxCelulas; the first one is already in
            // cabecalho. With maxCelulas 3, the header reads: hidden, Data, Saldo anterior, three
            // Movimentações, Saldo atual.
            for (int j = 2; j <= maxCelulas; j++)
            {
                cabecalho = cabecalho + "\tMovimentações";
            }
            cabecalho = cabecalho + "\tSaldo atual";
            // Column count is maxCelulas + 4: hidden column 0, the date, the previous balance, the
            // movement columns, and the final balance at index maxCelulas + 3.
            _flex.Cols.Count = maxCelulas + 4;
            _flex.AddItem(cabecalho);
            _flex.Rows.Fixed = 0;

            Classe.Sessao = BelvebexConecta.Default.Sessao;
            Comando = Classe.ConexaoComando("pkgBelvebex.Fluxo_caixa");
            Conexao = Classe.ConexaoBanco();
            Comando.Connection = Conexao;
            Comando.CommandType = CommandType.StoredProcedure;
            Comando.Parameters.Add("p_empresa", OracleType.Number, 20).Value = _empresa;
            // p_filial is the session branch and p_filial_escolhida is the combo choice (-1 for
            // all).
            Comando.Parameters.Add("p_filial", OracleType.Number, 20).Value = _filial;
            Comando.Parameters.Add("p_filial_escolhida", OracleType.Number, 20).Value = cbFilial.SelectedValue;
            Comando.Parameters.Add("p_data_inicial", OracleType.DateTime).Value = DataInicial_2.Text;
            Comando.Parameters.Add("p_data_final", OracleType.DateTime).Value = DataFinal_2.Text;
            Comando.Parameters.Add("p_conta", OracleType.Number, 20).Value = cbConta.SelectedValue;

            Comando.Parameters.Add("cur_fluxo", OracleType.Cursor).Direction = ParameterDirection.Output;
            // Running balance. Each movement adds its credit and subtracts its debit, so when a
            // date changes it holds the balance brought into the new day.
            saldo = saldoInicial;
            // Sentinel date meaning that no row has been started yet.
            DateTime controleData = Convert.ToDateTime("01/01/01");

            // Note for the first row's "Saldo anterior" cell, listing the accounts included in the
            // balance.
            comentarioSaldo = MontaOBSSaldo(_empresa, Convert.ToInt16(cbFilial.SelectedValue), Convert.ToInt16(cbConta.SelectedValue));

            try
            {
                Conexao.Open();
                OracleDataReader Reader = Classe.DBReader();
                Reader = Comando.ExecuteReader();
                while (Reader.Read())
                {
                    // 2 and 3 pick the receivable and payable note procedures. Any other value
                    // builds the note from the cursor's own columns.
                    controle = Convert.ToInt16(Reader["tipo_conta"].ToString());
                    DateTime data;
                    data = Convert.ToDateTime(Reader["vencto"].ToString());

                    // Handles the first movement. It opens the first row and puts the starting
                    // balance in column 2, colouring it red if below zero and blue if above; zero
                    // stays unstyled. Only this row gets the saldo note in Nota[2].
                    if (controleData == Convert.ToDateTime("01/01/01"))
                    {
                        controleData = data;
                        linha = "\t" + Convert.ToDateTime(Reader["vencto"].ToString()).ToShortDateString() + "\t" + saldo.ToString("###,###,##0.00");
                        Nota[2] = comentarioSaldo;
                        if (saldo < 0)
                        {
                            situacaolinha[2] = 2;
                        }
                        else if (saldo > 0)
                        {
                            situacaolinha[2] = 1;
                        }
                        seqColuna = 3;
                    }
                    else if (data != controleData)
                    {
                        // Handles a change of date. InsereLinha closes the previous row with the
                        // current saldo, and then a new row starts with that same saldo as its
                        // previous balance. Rows are split only when the date differs from the one
                        // before it, so the cursor must return movements ordered by date.
                        controleData = data;
                        InsereLinha();
                        seqLinha = seqLinha + 1;
                        linha = "\t" + Convert.ToDateTime(Reader["vencto"].ToString()).ToShortDateString() + "\t" + saldo.ToString("###,###,##0.00");
                        if (saldo < 0)
                        {
                            situacaolinha[2] = 2;
                        }
                        else if (saldo > 0)
                        {
                            situacaolinha[2] = 1;
                        }
                        seqColuna = 3;
                    }


                    // The balance is updated after the row check, so the balance shown in the
                    // closed row does not include this movement.
                    credito = Convert.ToDouble(Reader["credito"].ToString());
                    debito = Convert.ToDouble(Reader["debito"].ToString());
                    saldo = saldo + credito - debito;
                    // The cell shows the credit if there is one, otherwise the debit. If both are
                    // zero, valor and situacao keep the values from the previous movement.
                    if (credito > 0)
                    {
                        valor = credito;
                        situacao = 1;
                    }
                    else if (debito > 0)
                    {
                        valor = debito;
                        situacao = 2;
                    }
                    // A cheque number overrides the credit/debit colour with the yellow style,
                    // whatever the direction of the movement.
                    if (Reader["cod_cheque"].ToString() != "")
                    {
                        situacao = 3;
                    }


                    // Colour code and note are stored under the grid column this movement will
                    // occupy, and then the column moves one to the right.
                    situacaolinha[seqColuna] = situacao;
                    linha = linha + "\t" + valor.ToString("###,###,##0.00");
                    if (controle == 2)
                    {
                        TextoNota = MontaOBSReceber(Convert.ToInt16(Reader["empresa"].ToString()), Convert.ToInt16(Reader["filial"].ToString()), Convert.ToString(Reader["titulo"].ToString()));
                    }
                    else if (controle == 3)
                    {
                        TextoNota = MontaOBSPagar(Convert.ToInt16(Reader["empresa"].ToString()), Convert.ToInt16(Reader["filial"].ToString()), Convert.ToString(Reader["titulo"].ToString()));
                    }
                    else
                    {
                        // Note built from the cursor itself: description, account code and name,
                        // title, and branch name with its number.
                        TextoNota = Reader["descricao"].ToString() + 
                                    System.Environment.NewLine + "Conta: " + Reader["conta"].ToString()  + " - " + 
                                    Reader["desc_conta"].ToString()  +  System.Environment.NewLine 
                                    + "Título: " + Reader["titulo"].ToString() +
                                    System.Environment.NewLine + "Filial: " + Reader["fantasia"].ToString() + "(" + Reader["filial"].ToString() + ")" + System.Environment.NewLine;
                    }
                    Nota[seqColuna] = TextoNota;
                    seqColuna = seqColuna + 1;
                }
            }
            catch (Exception ex)
            {
                Comando.Dispose();
                Conexao.Close();
                Conexao.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }
            finally
            {
                Comando.Dispose();
                Conexao.Close();
                Conexao.Dispose();
            }

            // Writes the last date's row, which no later date change closed.
            InsereLinha();

            _flex.Styles.Normal.Border.Style = BorderStyleEnum.Dotted;
            _flex.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Fixed3D;
            _flex.Styles.Normal.TextAlign = TextAlignEnum.RightCenter;
            // Column 0 only absorbs the leading tab of every line, so it is hidden.
            _flex.Cols[0].Visible = false;
            _flex.Rows.MinSize = 12;

            for (int k = 1; k < _flex.Cols.Count; k++)
            {
                _flex.Cols[k].Width = 76;
            }
            // Free merging plus AllowMerging on row 0 lets adjacent equal header cells, such as
            // the repeated "Movimentações", merge into one.
            _flex.AllowMerging = AllowMergingEnum.Free;
            _flex.Rows[0].AllowMerging = true;
            // The header range covers columns 0 to maxCelulas + 3, the whole width, and is styled
            // bold and centred.
            rg = _flex.GetCellRange(0, 0, 0, maxCelulas + 3);
            rg.Style = _flex.Styles["Centraliza"];

            // Paints _bmp with a gradient that is transparent at the centre and blue at alpha 50
            // at the edges.
            var bounds = Rectangle.Empty;
            bounds.Size = _bmp.Size;

            using (var path = new GraphicsPath())
            {
                path.AddRectangle(bounds);
                using (var graphics = Graphics.FromImage(_bmp))
                {
                    using (var brush = new PathGradientBrush(path))
                    {
                        brush.CenterColor = System.Drawing.Color.Transparent;
                        brush.SurroundColors = new System.Drawing.Color[] { System.Drawing.Color.FromArgb(50, System.Drawing.Color.Blue) };
                        graphics.FillRectangle(brush, bounds);
                    }
                }
            }

            _flex.Focus();
            // Creates a CellNoteManager over the grid whose cells now hold CellNote objects in
            // UserData.
            CellNoteManager cnm = new CellNoteManager(_flex);
        }

        /// <summary>
        /// Finishes the current model 2 row. It pads the unused movement columns, appends the
        /// closing balance, adds the row at seqLinha, then applies the colour codes and notes and
        /// clears both buffers for the next row. It relies on seqColuna, linha, saldo and seqLinha
        /// as BTFluxo_Click leaves them.
        /// </summary>
        private void InsereLinha()
        {

            // Adds one tab for each movement column from seqColuna up to maxCelulas + 2, plus the
            // tab below, so the balance always lands in column maxCelulas + 3. For example, with
            // maxCelulas 3 and one movement, seqColuna is 4: the loop adds two tabs and the
            // balance goes to column 6.
            for (int i = seqColuna; i <= maxCelulas + 2; i++)
            {
                linha = linha + "\t";
            }
            linha = linha + "\t" + saldo.ToString("###,###,##0.00");

            // The closing balance colour follows the same rule as the opening one: red below zero,
            // blue above, none at exactly zero.
            if (saldo < 0)
            {
                situacaolinha[maxCelulas + 3] = 2;
            }
            else if (saldo > 0)
            {
                situacaolinha[maxCelulas + 3] = 1;
            }
            // AddItem splits linha on tabs into cells. Because the header was added first, this
            // row's index equals seqLinha.
            _flex.AddItem(linha);

            // Applies each column's style and resets its code to 0, so codes do not carry over
            // into the next date's row.
            for (int j = 1; j <= maxCelulas + 3; j++)
            {
                try
                {
                    rg = _flex.GetCellRange(seqLinha, j, seqLinha, j);
                    if (situacaolinha[j] == 2)
                    {
                        rg.Style = _flex.Styles["vermelho"];
                    }
                    else if (situacaolinha[j] == 3)
                    {
                        rg.Style = _flex.Styles["amarelo"];
                    }
                    else if (situacaolinha[j] == 1)
                    {
                        rg.Style = _flex.Styles["verde"];
                    }
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Erro: Linha/coluna:" + seqLinha + "/" + j + ex);
                }
                situacaolinha[j] = 0;
            }
            // Attaches each non-empty note from column 2 onward to its cell's UserData and blanks
            // it. Entries never assigned are null, so Length throws, and the empty catch skips
            // that column.
            for (int i = 2; i <= maxCelulas + 3; i++)
            {
                try
                {
                    if (Nota[i].Length > 1)
                    {
                        rg = _flex.GetCellRange(seqLinha, i, seqLinha, i);
                        CellNote myNoteInfo = new CellNote(Nota[i]);
                        rg.UserData = myNoteInfo;
                        Nota[i] = "";
                    }
                }
                catch (Exception)
                {

                }
            }
        }


        /// <summary>
        /// Returns "Saldo das contas:" followed by one "conta-desc_conta" line per account the
        /// procedure returns. On error it shows the message and returns the lines gathered so far.
        /// </summary>
        private string MontaOBSSaldo(int p_empresa, int p_filial, int p_conta)
        {
            string comentarioNota = "Saldo das contas: \r\n";
            OracleConnection Conexao = Classe.ConexaoBanco();
            OracleCommand Comando = Classe.ConexaoComando("pkgBelvebex.Fluxo_obs_saldo");
            Comando.Connection = Conexao;
            Comando.CommandType = CommandType.StoredProcedure;
            Comando.Parameters.Add("p_empresa", OracleType.Number, 20).Value = p_empresa;
            Comando.Parameters.Add("p_filial", OracleType.Number, 20).Value = p_filial;
            // The account goes in as VarChar here, while the other procedures take it as Number.
            Comando.Parameters.Add("p_conta", OracleType.VarChar).Value = p_conta;
            Comando.Parameters.Add("cur_saldo", OracleType.Cursor).Direction = ParameterDirection.Output;
            try
            {
                Conexao.Open();
                OracleDataReader Reader = Classe.DBReader();
                Reader = Comando.ExecuteReader();
                while (Reader.Read())
                {
                    comentarioNota = comentarioNota + Reader["conta"] + "-" + Reader["desc_conta"] + "\r\n";
                    
                }
            }
            catch (Exception ex)
            {
                Comando.Dispose();
                Conexao.Close();
                Conexao.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            finally
            {
                Comando.Dispose();
                Conexao.Close();
                Conexao.Dispose();
            }
            return comentarioNota;
        }

        /// <summary>
        /// Returns the receivable title's details as multi-line text. Each cursor row overwrites
        /// the text, so only the last row is kept, and no rows or an error give an empty string.
        /// Model 2 calls this once per movement, each time on a new connection.
        /// </summary>
        private string MontaOBSReceber(int p_empresa, int p_filial, string p_titulo)
        {
            string comentarioNota = "";
            OracleConnection Conexao = Classe.ConexaoBanco();
            OracleCommand Comando = Classe.ConexaoComando("pkgBelvebex.Fluxo_obs_receber");
            Comando.Connection = Conexao;
            Comando.CommandType = CommandType.StoredProcedure;
            Comando.Parameters.Add("p_empresa", OracleType.Number, 20).Value = p_empresa;
            Comando.Parameters.Add("p_filial", OracleType.Number, 20).Value = p_filial;
            Comando.Parameters.Add("p_titulo", OracleType.VarChar).Value = p_titulo;
            Comando.Parameters.Add("cur_obs_receber", OracleType.Cursor).Direction = ParameterDirection.Output;
            try
            {
                Conexao.Open();
                OracleDataReader Reader = Classe.DBReader();
                Reader = Comando.ExecuteReader();
                while (Reader.Read())
                {
                    comentarioNota = Reader["nome_cliente"] + "\r\nTítulo: " + Reader["titulo"] +
                                     "\r\nVencimento: " + Reader["vencto"] + "\r\nEmissão: " + Reader["emissao"] +
                                     "\r\nConta: " + Reader["desc_conta"] + "\r\nRepresentante: " + Reader["nome_repres"] + "\r\n" + Reader["nota_fiscal"] + "\r\n" + Reader["pedido"] + "\r\nEnvio a cartório: " + Reader["data_cartorio"] +
                                     "\r\nFilial: " + Reader["nome_filial"] + "\r\nOBS: " + Reader["obs"];
                }
            }
            catch (Exception ex)
            {
                Comando.Dispose();
                Conexao.Close();
                Conexao.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            finally
            {
                Comando.Dispose();
                Conexao.Close();
                Conexao.Dispose();
            }
            return comentarioNota;
        }

        /// <summary>
        /// Payable counterpart of MontaOBSReceber. It shows the supplier and notice fields instead
        /// of the customer, representative, order and notary-date fields, with the same
        /// last-row-wins and empty-on-failure behaviour.
        /// </summary>
        private string MontaOBSPagar(int p_empresa, int p_filial, string p_titulo)
        {
            string comentarioNota = "";
            OracleConnection Conexao = Classe.ConexaoBanco();
            OracleCommand Comando = Classe.ConexaoComando("pkgBelvebex.Fluxo_obs_pagar");
            Comando.Connection = Conexao;
            Comando.CommandType = CommandType.StoredProcedure;
            Comando.Parameters.Add("p_empresa", OracleType.Number, 20).Value = p_empresa;
            Comando.Parameters.Add("p_filial", OracleType.Number, 20).Value = p_filial;
            Comando.Parameters.Add("p_titulo", OracleType.VarChar).Value = p_titulo;
            Comando.Parameters.Add("cur_obs_pagar", OracleType.Cursor).Direction = ParameterDirection.Output;
            try
            {
                Conexao.Open();
                OracleDataReader Reader = Classe.DBReader();
                Reader = Comando.ExecuteReader();
                while (Reader.Read())
                {
                    comentarioNota = Reader["nome_fornecedor"] + "\r\nTítulo: " + Reader["titulo"] +
                                     "\r\nVencimento: " + Reader["vencto"] + "\r\nEmissão: " + Reader["emissao"] +
                                     "\r\nConta: " + Reader["desc_conta"] + "\r\n" + Reader["nota_fiscal"] + "\r\n" + Reader["aviso"] +
                                     "\r\nFilial: " + Reader["nome_filial"] + "\r\nOBS: " + Reader["obs"];
                }
            }
            catch (Exception ex)
            {
                Comando.Dispose();
                Conexao.Close();
                Conexao.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            finally
            {
                Comando.Dispose();
                Conexao.Close();
                Conexao.Dispose();
            }
            return comentarioNota;
        }

        /// <summary>
        /// Exports the model 2 grid. Any exception, including one from SaveExcel, gives the
        /// folder-permission message.
        /// </summary>
        private void BtExportar_Click(object sender, EventArgs e)
        {
            try
            {
                DialogoBox.FileName = "Fluxo.xls";
                DialogoBox.Filter = "Arquivos de Excel |*.xls";

                if (DialogoBox.ShowDialog() == DialogResult.OK)
                {
                    // The check on FileName length guards against an empty name even after OK.
                    if (DialogoBox.FileName.Length > 0)
                    {
                        // SaveExcel writes the grid's cells as they are laid out, including the
                        // hidden column 0.
                        _flex.SaveExcel(DialogoBox.FileName);
                        MessageBox.Show("Planilha exportada com sucesso");
                    }
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
            }
        }

        #region Fluxo 1

        private void BtGerarConsulta_1_Click(object sender, EventArgs e)
        {
            ExecutaFluxoModelo_1();
        }

        /// <summary>
        /// Builds model 1: a header, one row per movement from Fluxo_modelo_1 with a running
        /// balance, and a totals row. Columns: 0 hidden, 1 filial, 2 account name, 3 title, 4
        /// description, 5 due date, 6 credit, 7 debit, 8 balance, 9 tipo_conta (hidden, read on
        /// double-click).
        /// </summary>
        private void ExecutaFluxoModelo_1() 
        {
            seqLinha = 1;
            linha = "";
            saldo = 0;
            cabecalho = "\tFilial\tConta\tTítulo\tDescrição\tVencto\tCrédito\tDébito\tSaldo\tcontrole";
            // Sets the column count here. The shared field is overwritten, and model 2 reloads it
            // before use.
            maxCelulas = 10;
            _fluxo.Cols.Fixed = 0;
            _fluxo.Rows.Count = 0;
            _fluxo.Rows.Fixed = 0;

            CellStyle vermelho = _fluxo.Styles.Add("vermelho");
            CellStyle amarelo = _fluxo.Styles.Add("amarelo");
            CellStyle verde = _fluxo.Styles.Add("verde");
            CellStyle vermelhoHoje = _fluxo.Styles.Add("vermelhoHoje");
            CellStyle amareloHoje = _fluxo.Styles.Add("amareloHoje");
            CellStyle verdeHoje = _fluxo.Styles.Add("verdeHoje");
            CellStyle vendaCartao = _fluxo.Styles.Add("VendaCartao");
            CellStyle cheque = _fluxo.Styles.Add("cheque");
            CellStyle Borda = _fluxo.Styles.Add("Borda");
            CellStyle Centraliza = _fluxo.Styles.Add("Centraliza");
            CellStyle Negrito = _flex.Styles.Add("Negrito");
            vermelho.ForeColor = Color.Red;
            amarelo.ForeColor = Color.Black;
            amarelo.BackColor = Color.Yellow;
            verde.ForeColor = Color.Blue;
            vendaCartao.ForeColor = Color.Green;
            cheque.ForeColor = Color.Green;
            vermelhoHoje.ForeColor = Color.Red;
            amareloHoje.ForeColor = Color.Black;
            amareloHoje.BackColor = Color.Yellow;
            verdeHoje.ForeColor = Color.Blue;
            Centraliza.Font = new Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold);
            Centraliza.TextAlign = TextAlignEnum.CenterCenter;
            Negrito.Font = new Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold); 
            vermelhoHoje.Font = new Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold);
            amareloHoje.Font = new Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold);
            verdeHoje.Font = new Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold);
            vendaCartao.Font = new Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold);
            cheque.Font = new Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold);
            Borda.Border.Style = BorderStyleEnum.Fillet;
            Borda.Border.Color = Color.Red;

            // Ten columns, matching the ten tab-separated fields of the header and of every row.
            _fluxo.Cols.Count = maxCelulas;
            _fluxo.AddItem(cabecalho);
            _fluxo.Rows.Fixed = 0;

            _fluxo.Styles.Normal.Border.Style = BorderStyleEnum.Dotted;
            _fluxo.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Fixed3D;
            // Whole-row selection, so _fluxo.Row in the double-click handler names the clicked
            // movement.
            _fluxo.SelectionMode = SelectionModeEnum.Row;
            _fluxo.FocusRect = FocusRectEnum.None;
            _fluxo.DrawMode = DrawModeEnum.OwnerDraw;

            Classe.Sessao = BelvebexConecta.Default.Sessao;
            OracleConnection Conexao = Classe.ConexaoBanco();
            OracleCommand Comando = Classe.ConexaoComando("pkgBelvebex.Fluxo_modelo_1");
            Comando.Connection = Conexao;
            Comando.CommandType = CommandType.StoredProcedure;
            Comando.Parameters.Add("p_empresa", OracleType.Number, 20).Value = _empresa;
            Comando.Parameters.Add("p_filial", OracleType.Number, 20).Value = _filial;
            // Uses the model 1 tab's own combos and dates, so the two tabs filter independently.
            Comando.Parameters.Add("p_filial_escolhida", OracleType.Number, 20).Value = cbFilial_2.SelectedValue;
            Comando.Parameters.Add("p_data_inicial", OracleType.DateTime).Value = DataInicial_1.Text;
            Comando.Parameters.Add("p_data_final", OracleType.DateTime).Value = DataFinal_1.Text;
            Comando.Parameters.Add("p_conta", OracleType.Number, 20).Value = cbConta_2.SelectedValue;
            
            Comando.Parameters.Add("cur_fluxo", OracleType.Cursor).Direction = ParameterDirection.Output;
            // Unlike model 2, the running balance starts at zero with no opening balance. credito
            // and debito become the column totals for the final row.
            saldo = 0;
            credito = 0;
            debito = 0;
            string valorCred = "";
            string valorDeb = "";
            string dataVencto = "";
            string hoje = ""; 
            
            try
            {
                Conexao.Open();
                OracleDataReader Reader = Classe.DBReader();
                Reader = Comando.ExecuteReader();
                while (Reader.Read())
                {
                    // Today's date in the same short format as dataVencto, so the two can be
                    // compared as strings below.
                    hoje = DateTime.Now.ToShortDateString(); 
                    // Running balance after this movement. For example, credit 100 then debit 30
                    // shows 100 then 70 in column 8.
                    saldo = saldo + Convert.ToDouble(Reader["credito"].ToString()) - Convert.ToDouble(Reader["debito"].ToString());
                    // Zero amounts are left blank, so each row shows only the side that applies.
                    if (Convert.ToDouble(Reader["credito"].ToString()) == 0)
                    {
                        valorCred = "";
                    }
                    else
                    {
                        valorCred = Convert.ToDouble(Reader["credito"].ToString()).ToString("###,###,##0.00");
                    }
                    if (Convert.ToDouble(Reader["debito"].ToString()) == 0)
                    {
                        valorDeb = "";
                    }
                    else
                    {
                        valorDeb = Convert.ToDouble(Reader["debito"].ToString()).ToString("###,###,##0.00");
                    }
                    // An empty due date stays blank instead of being converted.
                    if (Reader["vencto"].ToString().Length == 0)
                    {
                        dataVencto = "";
                    }
                    else
                    {
                        dataVencto = Convert.ToDateTime(Reader["vencto"].ToString()).ToShortDateString();
                    }

                    // The leading tab fills hidden column 0, and tipo_conta goes last into hidden
                    // column 9.
                    linha = "\t" + Reader["filial"] + "\t" + Reader["desc_conta"] + "\t" + Reader["titulo"] + "\t" +
                            Reader["descricao"] + "\t" + dataVencto + "\t" + valorCred + "\t" + valorDeb + "\t" +
                            saldo.ToString("###,###,##0.00") +"\t" + Reader["tipo_conta"];

                    _fluxo.AddItem(linha);
                    // Rows due today are bold, with bold colour styles on credit, debit and
                    // balance. Other rows get the plain colours. In both cases the balance is red
                    // when negative and blue otherwise.
                    if (hoje == dataVencto)
                    {
                        rg = _fluxo.GetCellRange(seqLinha, 0, seqLinha, 9);
                        rg.Style = _flex.Styles["Negrito"];
                        rg = _fluxo.GetCellRange(seqLinha, 6, seqLinha, 6);
                        rg.Style = _fluxo.Styles["verdeHoje"];
                        rg = _fluxo.GetCellRange(seqLinha, 7, seqLinha, 7);
                        rg.Style = _fluxo.Styles["vermelhoHoje"];
                        rg = _fluxo.GetCellRange(seqLinha, 8, seqLinha, 8);
                        if (saldo < 0)
                        {
                            rg.Style = _fluxo.Styles["vermelhoHoje"];
                        }
                        else
                        {
                            rg.Style = _fluxo.Styles["verdeHoje"];
                        }
                    }
                    else
                    {
                        rg = _fluxo.GetCellRange(seqLinha, 6, seqLinha, 6);
                        rg.Style = _fluxo.Styles["verde"];
                        rg = _fluxo.GetCellRange(seqLinha, 7, seqLinha, 7);
                        rg.Style = _fluxo.Styles["vermelho"];
                        rg = _fluxo.GetCellRange(seqLinha, 8, seqLinha, 8);
                        if (saldo < 0)
                        {
                            rg.Style = _fluxo.Styles["vermelho"];
                        }
                        else
                        {
                            rg.Style = _fluxo.Styles["verde"];
                        }
                    }
                    // Types 4, 5 and 6 recolour the title and description cells: bold red, then
                    // bold green for both 5 and 6.
                    if (Reader["tipo_conta"].ToString() == "4")
                    {
                        rg = _fluxo.GetCellRange(seqLinha, 3, seqLinha, 4);
                        rg.Style = _fluxo.Styles["vermelhoHoje"];
                    }
                    else if (Reader["tipo_conta"].ToString() == "5")
                    {
                        rg = _fluxo.GetCellRange(seqLinha, 3, seqLinha, 4);
                        rg.Style = _fluxo.Styles["VendaCartao"];
                    }
                    else if (Reader["tipo_conta"].ToString() == "6")
                    {
                        rg = _fluxo.GetCellRange(seqLinha, 3, seqLinha, 4);
                        rg.Style = _fluxo.Styles["cheque"];
                    }

                    credito = credito + Convert.ToDouble(Reader["credito"].ToString());
                    debito = debito + Convert.ToDouble(Reader["debito"].ToString());
                    // Keeps seqLinha equal to the index of the next row AddItem will add.
                    seqLinha = seqLinha + 1;
                }
            }
            catch (Exception ex)
            {
                Comando.Dispose();
                Conexao.Close();
                Conexao.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }
            finally
            {
                Comando.Dispose();
                Conexao.Close();
                Conexao.Dispose();
            }
            // Totals row: "Total" in the description column, summed credits and debits in 6 and 7,
            // and the final balance in 8. Column 9 is empty, so double-clicking it opens nothing.
            linha = "\t\t\t\tTotal\t\t" + credito.ToString("###,###,##0.00") + "\t" + debito.ToString("###,###,##0.00") + "\t" +
                    saldo.ToString("###,###,##0.00") + "\t";
            _fluxo.AddItem(linha);
            rg = _fluxo.GetCellRange(seqLinha, 6, seqLinha, 6);
            rg.Style = _fluxo.Styles["verde"];
            rg = _fluxo.GetCellRange(seqLinha, 7, seqLinha, 7);
            rg.Style = _fluxo.Styles["vermelho"];
            rg = _fluxo.GetCellRange(seqLinha, 8, seqLinha, 8);
            if (saldo < 0)
            {
                rg.Style = _fluxo.Styles["vermelho"];
            }
            else
            {
                rg.Style = _fluxo.Styles["verde"];
            }
            
            _fluxo.Styles.Normal.Border.Style = BorderStyleEnum.Double;
            // Hides the padding column 0 and the tipo_conta column 9.
            _fluxo.Cols[0].Visible = false;
            _fluxo.Cols[9].Visible = false;
            _fluxo.Rows.MinSize = 12;
            _fluxo.Cols[1].Width = 40;
            _fluxo.Cols[2].Width = 200;
            _fluxo.Cols[3].Width = 90;
            _fluxo.Cols[4].Width = 700;
            _fluxo.Cols[5].Width = 70;
            _fluxo.Cols[6].Width = 76;
            _fluxo.Cols[7].Width = 76;
            _fluxo.Cols[8].Width = 76;
            // Styles the header row across all ten columns, bold and centred.
            rg = _fluxo.GetCellRange(0, 0, 0, 9);
            rg.Style = _fluxo.Styles["Centraliza"];
            var bounds = Rectangle.Empty;
            bounds.Size = _bmp.Size;

            using (var path = new GraphicsPath())
            {
                path.AddRectangle(bounds);
                using (var graphics = Graphics.FromImage(_bmp))
                {
                    using (var brush = new PathGradientBrush(path))
                    {
                        brush.CenterColor = System.Drawing.Color.Transparent;
                        brush.SurroundColors = new System.Drawing.Color[] { System.Drawing.Color.FromArgb(50, System.Drawing.Color.Blue) };
                        graphics.FillRectangle(brush, bounds);
                    }
                }
            }

            _fluxo.Focus();

        }


        /// <summary>
        /// Opens the detail form matching the clicked row's tipo_conta in hidden column 9. For
        /// types 3 and 2, the session company and the row's branch (column 1) and title (column 3)
        /// are put in the shared BelvebexConecta fields before the form is created. Other values,
        /// including the header and totals rows, do nothing.
        /// </summary>
        private void _fluxo_BeforeDoubleClick(object sender, BeforeMouseDownEventArgs e)
        {
            // Appending "" turns a cell value into text, with an empty string for null, before
            // comparing.
            if (_fluxo[_fluxo.Row, 9] + "" == "3")
            {
                BelvebexConecta.Default.empresaConsulta = _empresa;
                BelvebexConecta.Default.filialConsulta = Convert.ToInt32(_fluxo[_fluxo.Row, 1].ToString());
                BelvebexConecta.Default.tituloPagarConsulta = _fluxo[_fluxo.Row, 3].ToString();
                Belvebex.Default.CriaInstancia("FormConsultaTituloPagar");
            }
            else if(_fluxo[_fluxo.Row, 9] + "" == "5")
            {
                // Type 5 only sets the program description shown by the card control form, without
                // passing any row data.
                Belvebex.Default.DescricaoPrograma = "Controle de recebimentos cartão crédito/débito [0232]";
                Belvebex.Default.CriaInstancia("FormControleCartao");
            }
            else if (_fluxo[_fluxo.Row, 9] + "" == "2")
            {
                BelvebexConecta.Default.empresaConsulta = _empresa;
                BelvebexConecta.Default.filialConsulta = Convert.ToInt32(_fluxo[_fluxo.Row, 1].ToString());
                BelvebexConecta.Default.tituloPagarConsulta = _fluxo[_fluxo.Row, 3].ToString();
                Belvebex.Default.CriaInstancia("FormConsultaTituloReceber");
            }
        }

        #endregion Fluxo 1

        /// <summary>
        /// Model 1 counterpart of BtExportar_Click, writing _fluxo instead of _flex.
        /// </summary>
        private void BtExportarExcel_1_Click(object sender, EventArgs e)
        {
            try
            {
                DialogoBox.FileName = "Fluxo.xls";
                DialogoBox.Filter = "Arquivos de Excel |*.xls";

                if (DialogoBox.ShowDialog() == DialogResult.OK)
                {
                    if (DialogoBox.FileName.Length > 0)
                    {
                        _fluxo.SaveExcel(DialogoBox.FileName);
                        MessageBox.Show("Planilha exportada com sucesso");
                    }
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
            }
        }

        /// <summary>
        /// Prints model 1 fitted to the page width, with a preview first. The header gives the
        /// chosen date range and the print time, and PrintGrid fills {0} and {1} with the page
        /// number and page count.
        /// </summary>
        private void BtImprimir_1_Click(object sender, EventArgs e)
        {
            var aux = PrintGridFlags.FitToPageWidth | PrintGridFlags.ShowPreviewDialog;
            _fluxo.PrintGrid("Fluxo de caixa", aux, "Fluxo de caixa de: " + Convert.ToDateTime(DataInicial_1.Text).ToShortDateString() + " à " + Convert.ToDateTime(DataFinal_1.Text).ToShortDateString()
                             + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now) + " - Página {0} de {1}", "\t\tBelvebex Tecnologia");
        }

        /// <summary>
        /// Same print layout for model 2, using that tab's date pickers.
        /// </summary>
        private void BtImprimir_2_Click(object sender, EventArgs e)
        {
            var aux = PrintGridFlags.FitToPageWidth | PrintGridFlags.ShowPreviewDialog;
            _flex.PrintGrid("Fluxo de caixa", aux, "Fluxo de caixa de: " + Convert.ToDateTime(DataInicial_2.Text).ToShortDateString() + " à " + Convert.ToDateTime(DataFinal_2.Text).ToShortDateString()
                             + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now) + " - Página {0} de {1}", "\t\tBelvebex Tecnologia");
        }

        /// <summary>
        /// Releases the DataSet and the tables the grids are bound to.
        /// </summary>
        private void FormFluxoCaixa_FormClosing(object sender, FormClosingEventArgs e)
        {
            ds.Dispose();
        }

        /// <summary>
        /// Disposes the form itself once it has closed.
        /// </summary>
        private void FormFluxoCaixa_FormClosed(object sender, FormClosedEventArgs e)
        {
            Dispose();
        }

    }
}
