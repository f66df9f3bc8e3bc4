using System;
using System.Linq;
using System.Drawing;
using System.Windows.Forms;
using System.Data.OracleClient;

namespace Belvebex
{
    /// <summary>
    /// The two report grids are not designer controls; they are built in code and placed into a
    /// panel of each tab.
    /// </summary>
    public class FormRelatorioGerencial_1 : Form
    {
        /// <summary>
        /// Company code copied from the connection settings in the Load handler; both report
        /// queries, the procedure parameters and the print header read it.
        /// </summary>
        int _empresa;

        // Inicializar campos somente de leitura
        readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Reused across stock queries: GetDataSource clears it and refills its ESTOQUE table on
        /// each run instead of creating a new one.
        /// </summary>
        readonly System.Data.DataSet ds = new System.Data.DataSet();

        // Datatable #1: Your local, client-side data source
        System.Data.DataTable dt = new System.Data.DataTable();
        /// <summary>
        /// Helper that loads the full supplier, customer, representative and family lists into the
        /// combos on demand.
        /// </summary>
        readonly ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        /// <summary>
        /// Grid of the financial tab: one row per day plus a final accumulated row, filled row by
        /// row with AddItem.
        /// </summary>
        private C1.Win.C1FlexGrid.C1FlexGrid _flex;
        /// <summary>
        /// Grid of the stock tab: bound to the ESTOQUE table and grouped by family with subtotal
        /// rows.
        /// </summary>
        private C1.Win.C1FlexGrid.C1FlexGrid fg;
        private OracleDataAdapter adapter;

        /// <summary>
        /// These four counts double as 'already loaded' flags: each Alimenta method runs its load
        /// only while its count is still zero.
        /// </summary>
        private decimal totalClientes;
        private decimal totalFamilia;
        private decimal totalFornecedores;
        private decimal totalRepresentantes;

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Panel painelParametros;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.DateTimePicker data_final;
        private System.Windows.Forms.DateTimePicker data_inicial;
        private System.Windows.Forms.Button BtImprimir_1;
        private System.Windows.Forms.Button BtGerarConsulta_1;
        private C1.Win.C1Input.C1TextBox TxtCodigoFornecedor;
        private System.Windows.Forms.Label LblFornecedor;
        private C1.Win.C1List.C1Combo cbFornecedor;
        private C1.Win.C1Input.C1TextBox TxtCodigoRepres;
        private System.Windows.Forms.Label LblRepresentante;
        private C1.Win.C1List.C1Combo cbRepresentante;
        private C1.Win.C1Input.C1TextBox TxtCodigoCliente;
        private System.Windows.Forms.Label LblCliente;
        private C1.Win.C1List.C1Combo cbCliente;
        private C1.Win.C1List.C1Combo cbFilial;
        private System.Windows.Forms.Label LblFilial;
        private System.Windows.Forms.Panel painelPlanilha;
        private C1.Win.C1InputPanel.InputDataNavigator Nav_coml_ambientes;
        private C1.Win.C1InputPanel.InputButton BtGravarAmbiente;
        private C1.Win.C1InputPanel.InputButton BtGrefreshAmbiente;
        private C1.Win.C1InputPanel.InputDataNavigator Nav_enge_grau_dificuldade;
        private C1.Win.C1InputPanel.InputButton BtGravarGrauDificuldade;
        private C1.Win.C1InputPanel.InputButton BtRefreshGrauDificuldade;
        private C1.Win.C1Command.C1DockingTab GuiasRelatorio;
        private C1.Win.C1Command.C1DockingTabPage GuiasGerencialFinanceiro;
        private System.Windows.Forms.Panel painelParametroFinanceiro;
        private System.Windows.Forms.Button BtExportarExcel_1;
        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private C1.Win.C1Command.C1DockingTabPage GuiaValorEstoqueVenda;
        private System.Windows.Forms.Panel painelParametroEstoqueVenda;
        private C1.Win.C1List.C1Combo cbFamiliaVenda;
        private System.Windows.Forms.Label LblFamiliaEstoqueVenda;
        private System.Windows.Forms.Panel painelAvaliaEstoque;
        private System.Windows.Forms.Panel painelGeral;

        /// <summary>
        /// InitializeComponent must run first, because InicializaFlex adds the grids to panels that
        /// it creates.
        /// </summary>
        public FormRelatorioGerencial_1()
        {
            InitializeComponent();
            InicializaFlex();
        }

        /// <summary>
        /// Creates both grids in code with the same settings, docking _flex in the financial tab's
        /// sheet panel and fg in the stock tab's panel. BeginInit/EndInit bracket each grid's
        /// setup, and the form layout stays suspended until both are added.
        /// </summary>
        private void InicializaFlex()
        {
            _flex = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(_flex)).BeginInit();
            SuspendLayout();
            // 
            // _flex
            // 
            _flex.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top
            | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            _flex.BackColor = System.Drawing.SystemColors.Window;
            _flex.ColumnInfo = "10,1,0,0,0,75,Columns:";
            _flex.Location = new System.Drawing.Point(8, 32);
            _flex.Name = "_flex";
            _flex.Size = new System.Drawing.Size(536, 280);
            _flex.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHig" +
            "hlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight" +
            ";ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWor" +
            "kspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColo" +
            "r:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{Back" +
            "Color:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;For" +
            "eColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{" +
            "BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark" +
            ";ForeColor:Black;}\t");
            _flex.TabIndex = 0;
            // Dock Fill sizes the grid to its panel, overriding the Location and Size set above.
            _flex.Dock = DockStyle.Fill;
            _flex.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            painelPlanilha.Controls.Add(_flex);
            ((System.ComponentModel.ISupportInitialize)(_flex)).EndInit();


            fg = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(fg)).BeginInit();
            // 
            // fg
            // 
            fg.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top
            | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            fg.BackColor = System.Drawing.SystemColors.Window;
            fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            fg.Location = new System.Drawing.Point(8, 32);
            fg.Name = "fg";
            fg.Size = new System.Drawing.Size(536, 280);
            fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHig" +
            "hlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight" +
            ";ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWor" +
            "kspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColo" +
            "r:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{Back" +
            "Color:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;For" +
            "eColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{" +
            "BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark" +
            ";ForeColor:Black;}\t");
            fg.TabIndex = 0;
            fg.Dock = DockStyle.Fill;
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            painelAvaliaEstoque.Controls.Add(fg);
            ((System.ComponentModel.ISupportInitialize)(fg)).EndInit();
            ResumeLayout(false);
        }

        /// <summary>
        /// Runs when the form loads: sets the session, the default period, the company and the
        /// combo defaults, then builds the financial grid so the window opens with data.
        /// </summary>
        private void FormRelatorioGerencial_1_Load(object sender, EventArgs e)
        {
            // The session must be set before any call through Classe opens a connection or runs a
            // query.
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            DateTime data_de;
            DateTime data_ate;
            string strSQL;

            // Pega a data do primeiro dia do mês
            data_de = new DateTime(DateTime.Now.Year, DateTime.Now.Month, 1);

            // Pega a data do último dia do mês
            data_ate = data_de.AddMonths(1).AddDays(-1);

            // The range runs from day 1 to day 1 plus one month minus one day; in a 30-day month
            // that is day 30. AddMonths handles the month ends, so 28-, 29- and 31-day months also
            // end on their last day.
            data_inicial.Value = data_de;
            data_final.Value   = data_ate;

            _empresa = BelvebexConecta.Default.CodigoEmpresa;

            // Preenche o combo das filiais da empresa
            strSQL = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa " +
                       "from sist_empresa_usuario a, sist_empresa b " +
                      "where(a.empresa = b.empresa) " +
                        "and a.filial = b.filial " +
                        "and a.usuario = " + BelvebexConecta.Default.CodigoUsuario +
                        " and b.empresa = " + _empresa +
                      " union all " +
                     "select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual " +
                     " order by 2";
            // Branch list: the user's branches of the current company plus a -1 'Todas as filiais'
            // row, sorted by the displayed name.
            Belvebex.Default.PreencherC1Combo(cbFilial, "codigo_empresa", "nome_empresa", strSQL);
            // Selected by value, so the -1 row must be in the list, which the union above ensures;
            // the report therefore starts across all branches.
            cbFilial.SelectedValue = -1;

            // Combo Fornecedor
            strSQL = "select -1 codigo, 'Todos' nome from dual  order by 2";
            Belvebex.Default.PreencherC1Combo(cbFornecedor, "codigo", "nome", strSQL);
            cbFornecedor.SelectedValue = -1;

            // Combo Cliente
            strSQL = "select -1 codigo, 'Todos' nome from dual  order by 2";
            Belvebex.Default.PreencherC1Combo(cbCliente, "codigo", "nome", strSQL);
            cbCliente.SelectedValue = -1;

            // Combo Representante
            strSQL = "select -1 codigo, 'Todos' nome from dual  order by 2";
            Belvebex.Default.PreencherC1Combo(cbRepresentante, "codigo", "nome", strSQL);
            cbRepresentante.SelectedValue = -1;

            // Combo Família do Produto
            strSQL = "select -1 codigo, 'Todos' nome from dual  order by 2";
            Belvebex.Default.PreencherC1Combo(cbFamiliaVenda, "codigo", "nome", strSQL);
            cbFamiliaVenda.SelectedValue = -1;

            Planilha();
        }

        /// <summary>
        /// Rebuilds the financial grid from the pkgBelvebex.relatorio_gerencial_1 cursor.
        /// Consecutive cursor rows with the same dia are summed into one grid row, and each
        /// finished day is added to the running totals. A last 'Acumulado mensal' row shows those
        /// totals in bold. The cursor must return rows of the same day next to each other;
        /// otherwise a day appears in several rows.
        /// </summary>
        private void Planilha()
        {
            // Assigns the same cursor to the form and to Cursor.Current while the query runs; both
            // are set back to Default at the end.
            Cursor = System.Windows.Forms.Cursor.Current = Cursors.AppStarting;

            OracleConnection conn = Classe.ConexaoBanco();
            string sItem = "";
            double wTotalPedidos = 0.0;
            double wTotalFatura = 0.0;
            double wTotalCompras = 0.0;
            double wTotalPagamentos = 0.0;
            double wTotalRecebimentos = 0.0;
            // wdia holds the day being accumulated; 0 means no day has been read yet, so the first
            // row starts a new group.
            int wdia = 0;
            double valFaturamento = 0.0;
            double valPedidos = 0.0;
            double valCompras = 0.0;
            double ValPagamentos = 0.0;
            double valRecebimentos = 0.0;
            double valServicos = 0.0;

            // Column 0 is the row header and columns 1 to 6 hold the day and the five amounts.
            // Resetting Rows.Count to 1 keeps only the header row, so a rerun replaces the
            // previous result instead of appending to it.
            _flex.Cols.Count = 7;
            _flex.Rows.Count = 1;
            // Criar as linhas que ficarão fixas na planilha
            _flex[0, 1] = "Dia";
            _flex[0, 2] = "Faturamento";
            _flex[0, 3] = "Pedidos";
            _flex[0, 4] = "Compras";
            _flex[0, 5] = "Pagamentos";
            _flex[0, 6] = "Recebimentos";

            conn.Open();
            OracleCommand command = Classe.ConexaoComando("pkgBelvebex.relatorio_gerencial_1");
            command.Connection = conn;
            command.CommandType = System.Data.CommandType.StoredProcedure;
            command.Parameters.Add("p_empresa", OracleType.Number, 20).Value = _empresa;
            command.Parameters.Add("p_filial", OracleType.Number, 20).Value = cbFilial.SelectedValue;
            command.Parameters.Add("p_cliente", OracleType.Number, 10).Value = cbCliente.SelectedValue;
            command.Parameters.Add("p_fornecedor", OracleType.Number, 10).Value = cbFornecedor.SelectedValue;
            command.Parameters.Add("p_representante", OracleType.Number, 10).Value = cbRepresentante.SelectedValue;
            // The dates are passed as the pickers' text, in their short date format.
            command.Parameters.Add("p_data_ini", OracleType.DateTime).Value = data_inicial.Text;
            command.Parameters.Add("p_data_fin", OracleType.DateTime).Value = data_final.Text;
            // The procedure returns its rows through this output cursor, which ExecuteReader
            // reads.
            command.Parameters.Add("cur_retorno", OracleType.Cursor).Direction = System.Data.ParameterDirection.Output;
            try
            {
                OracleDataReader dataReader = Classe.DBReader();
                dataReader = command.ExecuteReader();

                while (dataReader.Read() == true)
                {

                    // First row: zero the day accumulators and take this row's day, so the
                    // equality test below adds the row to the new group.
                    if (wdia == 0)
                    {
                        valFaturamento = 0.0;
                        valPedidos = 0.0;
                        valCompras = 0.0;
                        ValPagamentos = 0.0;
                        valRecebimentos = 0.0;
                        valServicos = 0.0;
                        // Convert.ToInt32 works on the text of dia. A null dia gives an empty
                        // string, which throws and ends the loop in the catch below.
                        wdia = System.Convert.ToInt32(dataReader["dia"].ToString());
                    }

                    if (wdia == System.Convert.ToInt32(dataReader["dia"].ToString()))
                    {
                        valFaturamento = valFaturamento + System.Convert.ToDouble(dataReader["valor_fatura"].ToString());
                        valPedidos = valPedidos + System.Convert.ToDouble(dataReader["valor_pedidos"].ToString());
                        valCompras = valCompras + System.Convert.ToDouble(dataReader["valor_compras"].ToString());
                        ValPagamentos = ValPagamentos + System.Convert.ToDouble(dataReader["valor_pagamentos"].ToString());
                        valRecebimentos = valRecebimentos + System.Convert.ToDouble(dataReader["valor_recebimentos"].ToString());
                        valServicos = valServicos + System.Convert.ToDouble(dataReader["valor_servicos"].ToString());
                    }
                    else
                    {
                        // Day changed: write the finished day as a tab-separated row, add it to
                        // the totals, then restart the accumulators with the current row. The
                        // leading tab leaves column 0 empty, so the day lands in column 1.
                        // Example: rows (day 1, 100), (day 1, 50), (day 2, 30) produce a day-1 row
                        // of 150.00 when the day-2 row arrives.
                        sItem = "\t" + wdia + "\t" + valFaturamento.ToString("###,###,##0.00") + "\t" + valPedidos.ToString("###,###,##0.00") + "\t" + valCompras.ToString("###,###,##0.00") + "\t" + ValPagamentos.ToString("###,###,##0.00") + "\t" + valRecebimentos.ToString("###,###,##0.00");
                        _flex.AddItem(sItem);
                        wTotalPedidos = wTotalPedidos + valPedidos;
                        wTotalFatura = wTotalFatura + valFaturamento;
                        wTotalCompras = wTotalCompras + valCompras;
                        wTotalPagamentos = wTotalPagamentos + ValPagamentos;
                        wTotalRecebimentos = wTotalRecebimentos + valRecebimentos;
                        valFaturamento = 0.0;
                        valPedidos = 0.0;
                        valCompras = 0.0;
                        ValPagamentos = 0.0;
                        valRecebimentos = 0.0;
                        valServicos = 0.0;
                        sItem = "";
                        wdia = System.Convert.ToInt32(dataReader["dia"].ToString());
                        valFaturamento = valFaturamento + System.Convert.ToDouble(dataReader["valor_fatura"].ToString());
                        valPedidos = valPedidos + System.Convert.ToDouble(dataReader["valor_pedidos"].ToString());
                        valCompras = valCompras + System.Convert.ToDouble(dataReader["valor_compras"].ToString());
                        ValPagamentos = ValPagamentos + System.Convert.ToDouble(dataReader["valor_pagamentos"].ToString());
                        valRecebimentos = valRecebimentos + System.Convert.ToDouble(dataReader["valor_recebimentos"].ToString());
                        valServicos = valServicos + System.Convert.ToDouble(dataReader["valor_servicos"].ToString());
                    }
                }
                // Atualiza o último dia
                sItem = "\t" + wdia + "\t" + valFaturamento.ToString("###,###,##0.00") + "\t" + valPedidos.ToString("###,###,##0.00") + "\t" + valCompras.ToString("###,###,##0.00") + "\t" + ValPagamentos.ToString("###,###,##0.00") + "\t" + valRecebimentos.ToString("###,###,##0.00");
                // The loop writes a day only when the next day begins, so the last group is
                // written here. Continuing the example, day 2 becomes a row of 30.00 and the
                // fatura total reaches 180.00. With an empty cursor this still adds one row for
                // day 0 with zero amounts.
                _flex.AddItem(sItem);
                wTotalPedidos = wTotalPedidos + valPedidos;
                wTotalFatura = wTotalFatura + valFaturamento;
                wTotalCompras = wTotalCompras + valCompras;
                wTotalPagamentos = wTotalPagamentos + ValPagamentos;
                wTotalRecebimentos = wTotalRecebimentos + valRecebimentos;

                // Atualiza o último registro
                sItem = "\tAcumulado mensal\t" + wTotalFatura.ToString("###,###,##0.00") + "\t" + wTotalPedidos.ToString("###,###,##0.00") + "\t" + wTotalCompras.ToString("###,###,##0.00") + "\t" + wTotalPagamentos.ToString("###,###,##0.00") + "\t" + wTotalRecebimentos.ToString("###,###,##0.00");
                // Totals row: the label goes in column 1 and each total sits under its daily
                // column, formatted with two decimals and the current culture's group separator.
                _flex.AddItem(sItem);


                //Colorir o último registro
                C1.Win.C1FlexGrid.CellStyle wstyle = _flex.Styles.Add("EstiloTotal");
                // Bold style that is applied below to the totals row.
                wstyle.Font = new System.Drawing.Font(_flex.Font, System.Drawing.FontStyle.Bold);

                //Colorir negativos com vermelho
                wstyle = _flex.Styles.Add("EstiloNegativo");
                wstyle.Font = new System.Drawing.Font(_flex.Font, System.Drawing.FontStyle.Bold);
                wstyle.ForeColor = System.Drawing.Color.Red;
                

                int linhaUltimoRegistro;
                linhaUltimoRegistro = _flex.Rows.Count - 1;

                // The totals row is the last row because it was the last AddItem.
                _flex.Rows[linhaUltimoRegistro].Style = _flex.Styles["EstiloTotal"];
            }

            catch (Exception vError)
            {
                // On failure the exception text is shown in a message box, and the grid keeps
                // whatever rows were added before the exception.
                command.Dispose();
                conn.Close();
                conn.Dispose();
                MessageBox.Show("Erro: " + vError);
            }
            finally
            {
                // Runs on both paths, so the command and connection are released once reading ends
                // or fails.
                command.Dispose();
                conn.Close();
                conn.Dispose();
            }

            // Mude as configurações da planilha

            _flex.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None;
            // Narrows the row-header column to a third of the default width.
            _flex.Cols[0].WidthDisplay = _flex.Cols.DefaultSize / 3;
            // Quando estiver usando agrupadores, então use a propriedade Tree do FlexGrid. O Tree traz automaticamente os sinais de + e - que quando desative a expansão de linhas se oculta os
            // dados da linha correspondente
            _flex.Tree.Column = 1;
            // Widths in pixels: a wider column 1 for the day and the 'Acumulado mensal' label, and
            // 90 for each amount column.
            _flex.Cols[1].Width = 110;
            _flex.Cols[2].Width = 90;
            _flex.Cols[3].Width = 90;
            _flex.Cols[4].Width = 90;
            _flex.Cols[5].Width = 90;
            _flex.Cols[6].Width = 90;
            _flex.Cols[2].Format = "###,###,##0.00";
            _flex.Cols[3].Format = "###,###,##0.00";
            _flex.Cols[4].Format = "###,###,##0.00";
            _flex.Cols[5].Format = "###,###,##0.00";
            _flex.Cols[6].Format = "###,###,##0.00";
            // Read-only result: no editing, sorting, adding or deleting, so the day order and the
            // totals row at the end stay in place.
            _flex.AllowEditing = false;
            _flex.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            _flex.AllowAddNew = false;
            _flex.AllowDelete = false;

            Cursor = System.Windows.Forms.Cursor.Current = Cursors.Default;
        }

        /// <summary>
        /// Runs the report of the selected tab; any tab other than the financial one runs the stock
        /// report.
        /// </summary>
        private void BtGerarConsulta_1_Click(object sender, System.EventArgs e)
        {
            if (GuiasGerencialFinanceiro.IsSelected == true)
            {
                Planilha();
            }
            else
            {
                PlanilhaGerencialEstoqueVenda();
            }
        }

        /// <summary>
        /// Rebuilds the stock grid. It clears the tree and contents, sets the outline and subtotal
        /// styles, binds the ESTOQUE table and renames the headers, then numbers the rows and adds
        /// family and grand totals.
        /// </summary>
        private void PlanilhaGerencialEstoqueVenda()
        {

            Cursor = System.Windows.Forms.Cursor.Current = Cursors.AppStarting;
            fg.Tree.Clear();
            fg.Clear();
            fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes;
            fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell;
            // The row-header column is narrowed to a quarter of the default width; it holds the
            // row numbers written later.
            fg.Cols[0].Width = fg.Cols.DefaultSize / 4;
            fg.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Symbols | C1.Win.C1FlexGrid.TreeStyleFlags.Lines;
            // The outline tree is drawn in column 1, which is the query's empty 'vazio' column, so
            // tree lines and symbols do not cover data.
            fg.Tree.Column = 1;
            fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Inset;
            fg.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;

            //header styles, using defaults
            C1.Win.C1FlexGrid.CellStyle style = fg.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2];
            style.BackColor = System.Drawing.Color.Lavender;
            style.ForeColor = System.Drawing.Color.Black;
            style.TextEffect = C1.Win.C1FlexGrid.TextEffectEnum.Flat;
            style.Font = new System.Drawing.Font(Font, FontStyle.Bold);

            //root node style
            style = fg.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0];
            style.BackColor = System.Drawing.Color.Blue;
            style.ForeColor = System.Drawing.Color.White;
            style.Font = new System.Drawing.Font(Font, FontStyle.Bold);

            //selected styles
            style = fg.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Highlight];
            style.BackColor = System.Drawing.Color.Blue;
            style.ForeColor = System.Drawing.Color.White;
            style.Font = new System.Drawing.Font(Font, FontStyle.Bold);

            style = fg.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal3];
            style.BackColor = System.Drawing.Color.Khaki;
            style.ForeColor = System.Drawing.Color.Black;
            style.Font = new System.Drawing.Font(Font, FontStyle.Bold);

            // Bind first: binding puts the field names in row 0, and the captions set below
            // replace them.
            fg.DataSource = GetDataSource();
            // Removes any subtotal rows before the grid is renumbered and totalled again.
            fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);

            // Columns follow the query's select list: 1 vazio, 2 familia, 3 filial, 4 produto, 5
            // desc_produto, 6 situacao, 7 qtde, 8 valor_liquido, 9 total.
            fg[0, 1] = "";
            fg[0, 2] = "Família";
            fg[0, 3] = "Filial";
            fg[0, 4] = "Produto";
            fg[0, 5] = "Descrição do produto";
            fg[0, 6] = "Situação";
            fg[0, 7] = "Qtde";
            fg[0, 8] = "Valor";
            fg[0, 9] = "Total";
            // The family column is only hidden, so UpdateTotals can still group on it.
            fg.Cols[2].Visible = false;


            fg.AllowEditing = false;
            fg.Tree.Show(0);

            // Numbering and totals run after binding, so they work on the bound rows.
            TotalizaLinhasCurvaProduto();

            Cursor = System.Windows.Forms.Cursor.Current = Cursors.Default;
        }

        /// <summary>
        /// Writes a sequence number in the row header of each row, then builds the totals. With
        /// nRows rows the loop runs nRows - 1 times, filling rows 1 to nRows - 1 and skipping
        /// header row 0; for example, 4 rows give numbers 1, 2 and 3. This runs before UpdateTotals
        /// inserts subtotal rows.
        /// </summary>
        private void TotalizaLinhasCurvaProduto()
        {
            int nRows;
            int i = 1;
            int r;
            // Numera as linhas

            nRows = fg.Rows.Count;
            for (r = 2; r < nRows + 1; r++)
            {
                fg[i, 0] = i.ToString();
                i = i + 1;
            }

            UpdateTotals();
            fg.AutoSizeCols();
        }

        /// <summary>
        /// Recomputes family subtotals and the grand total from scratch; Clear removes earlier
        /// subtotal rows so repeated calls do not stack them. Each level-1 call groups on column 2
        /// (family), sums one of columns 7, 8 and 9, and uses the family value as caption.
        /// Subtotals break on every change of the group value, so the rows must already be ordered
        /// by family, as the query's order by makes them.
        /// </summary>
        private void UpdateTotals()
        {
            fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);
            fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 2, 7, "{0}");
            fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 2, 8, "{0}");
            fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 2, 9, "{0}");

            // Two-decimal formatting for the quantity, price and total columns, in data rows and
            // subtotal rows alike.
            fg.Cols[7].Format = "###,###,##0.00";
            fg.Cols[8].Format = "###,###,##0.00";
            fg.Cols[9].Format = "###,###,##0.00";

            try
            {
                // Level 0 with group column -1 adds one grand-total row over the whole grid,
                // captioned 'Total Geral'. Exceptions here are ignored, and the family subtotals
                // stay in place.
                fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 7, "Total Geral");
                fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 8, "Total Geral");
                fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 9, "Total Geral");
            }
            catch
            {
            }
            fg.AutoSizeCols();
        }
        /// <summary>
        /// Runs the stock query and returns its result as a table, reusing ds and dt.
        /// </summary>
        private System.Data.DataTable GetDataSource()
        {
            OracleConnection conn = Classe.ConexaoBanco();
            string SelAnd = "";

            // Verifica parâmetro Família
            try
            {
                // The family filter is added only when a real family is chosen. If the selected
                // value cannot be converted to an integer, the exception is ignored and no filter
                // is applied.
                if (System.Convert.ToInt32(cbFamiliaVenda.SelectedValue) != -1)
                {
                    SelAnd = SelAnd + " and b.familia_produto = " + System.Convert.ToInt32(cbFamiliaVenda.SelectedValue);
                }
            }
            catch { }

            // The query selects stock rows with estoque = 1 and qtde > 0 for the company, joined
            // to the product, with price and family as outer joins (+). Testing c.codigo_tabela is
            // null after the outer join keeps stock rows that have no price row or a price row
            // with a null table code. Products without a family show as 'Sem família'. Total is
            // qtde times valor_liquido and is null when there is no price. Rows are ordered by
            // family, then description.
            string strSQL = "";

            // Cria a Tabela (Dataset) temporária que será megada no FlexGrid
            ds.Clear();
            // Both are cleared before refilling; otherwise Fill would add the new rows to those
            // already in the ESTOQUE table.
            dt.Clear();

            strSQL = "select '' vazio, " +
                     "       decode(d.nome,null,'Sem família',d.nome||' ('||b.familia_produto||')') familia,  " +
                     "        a.filial, a.produto, b.desc_produto, " +
                     " decode(b.data_inativo,null,'Ativo','Inativo') situacao, " +
                     "        a.qtde, c.valor_liquido, (a.qtde * c.valor_liquido) total " +
                     "  from esto_estoque a, v_enge_produto_cadastro b, cust_produto_venda c, admm_familia_produto d " +
                     " where a.empresa = " + _empresa +
                     "   and a.empresa = b.empresa " +
                     "   and a.produto = b.produto " +
                     "   and a.empresa = c.empresa(+) " +
                     "   and a.filial  = c.filial(+) " +
                     "   and a.produto = c.produto(+) " +
                     "   and b.empresa = d.empresa(+) " +
                     "   and b.familia_produto = d.codigo(+) " +
                     "   and c.codigo_tabela is null" +
                     "   and a.estoque = 1 " +
                     "   and a.qtde > 0 " + SelAnd +
                     "  order by 2, 5 ";

            conn.Open();

            OracleCommand oracleCommand = null;
            try
            {
                oracleCommand = new OracleCommand(strSQL, conn);
                oracleCommand.CommandType = System.Data.CommandType.Text;
                adapter = new OracleDataAdapter();
                adapter.SelectCommand = oracleCommand;
                // Fill adds the rows to the ESTOQUE table of ds and creates that table on the
                // first run.
                adapter.Fill(ds, "ESTOQUE");
                // dt now points at ds's ESTOQUE table, so both clears above act on the same rows
                // on the next run.
                dt = ds.Tables["ESTOQUE"];

                // Ordena o dataview
                dt.DefaultView.Sort = "familia, desc_produto";
            }
            finally
            {
                // The connection is closed whether or not Fill succeeds; an exception from the
                // query still reaches the caller.
                if (oracleCommand != null) oracleCommand.Dispose();
                conn.Close();
            }
            return dt;
        }

        /// <summary>
        /// Prints or previews the selected tab's grid, fitted to the page width, with the branch
        /// label in the header and page numbers in the footer.
        /// </summary>
        private void BtImprimir_1_Click(System.Object sender, System.EventArgs e)
        {

            // Imptime as informações da planilha Flex 

            C1.Win.C1FlexGrid.PrintGridFlags p = C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth | C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog;
            _flex.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 7, FontStyle.Bold);
            _flex.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 7, FontStyle.Italic);
            string drapelo;


            // Builds the branch label as fantasia(empresa/filial) for the current company and the
            // session's branch, not for the branch chosen in the combo.
            drapelo = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + BelvebexConecta.Default.CodigoFilial + "");

            // Tabs in the header and footer split them into left, center and right parts; {0} and
            // {1} become the page number and the page count.
            if (GuiasGerencialFinanceiro.IsSelected == true)
                _flex.PrintGrid("rel1957", p, drapelo + "   Gerencial [1957] do período: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(System.DateTime.Now), "\tPágina {0} de {1}" + "\tBelvebex Tecnologia");
            else
                fg.PrintGrid("rel1957", p, drapelo + "  Avaliação do estoque de venda [1957] \t\tImpresso em: " + Convert.ToDateTime(System.DateTime.Now), "\tPágina {0} de {1}" + "\tBelvebex Tecnologia");
        }
        /// <summary>
        /// Loads the full supplier list into cbFornecedor the first time it is needed. The count
        /// sizes the progress form and also marks the list as loaded, so if the count is zero the
        /// load runs again on every call. The bar and percentage are hidden and the label is moved,
        /// so the progress form acts as a wait message while ComboFornecedor runs. Afterwards -1 is
        /// selected again.
        /// </summary>
        private void AlimentaFornecedores()
        {
            if (totalFornecedores == 0)
            {
                string strSQL = "select count(*) from v_cpag_fornecedor ";
                totalFornecedores = Classe.RetornaNumero(strSQL);
                FormBarraProgresso.Default.MaximoBarra = Convert.ToInt32(totalFornecedores);
                FormBarraProgresso.Default.LblBarraProgresso.Text = "Alimentando tabela com " + totalFornecedores + " fornecedores...";
                FormBarraProgresso.Default.LblPercentual.Visible = false;
                FormBarraProgresso.Default.BarraProgresso.Visible = false;
                FormBarraProgresso.Default.LblBarraProgresso.Location = new System.Drawing.Point(FormBarraProgresso.Default.LblBarraProgresso.Location.X, 48);
                FormBarraProgresso.Default.Show();
                FormBarraProgresso.Default.Update();
                ComboBelvebex.ComboFornecedor(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbFornecedor, true);
                FormBarraProgresso.Default.Visible = false;
                FormBarraProgresso.Default.Hide();
                cbFornecedor.SelectedValue = "-1";
            }
        }

        /// <summary>
        /// Same pattern as AlimentaFornecedores, for product families in cbFamiliaVenda.
        /// </summary>
        private void AlimentaFamilia()
        {
            if (totalFamilia == 0)
            {
                string strSQL = "select count(*) from admm_familia_produto ";
                totalFamilia = Classe.RetornaNumero(strSQL);
                FormBarraProgresso.Default.MaximoBarra = Convert.ToInt32(totalFamilia);
                FormBarraProgresso.Default.LblBarraProgresso.Text = "Alimentando tabela com " + totalFamilia + " famílias...";
                FormBarraProgresso.Default.LblPercentual.Visible = false;
                FormBarraProgresso.Default.BarraProgresso.Visible = false;
                FormBarraProgresso.Default.LblBarraProgresso.Location = new System.Drawing.Point(FormBarraProgresso.Default.LblBarraProgresso.Location.X, 48);
                FormBarraProgresso.Default.Show();
                FormBarraProgresso.Default.Update();
                ComboBelvebex.ComboFamiliaProduto(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbFamiliaVenda);
                FormBarraProgresso.Default.Visible = false;
                FormBarraProgresso.Default.Hide();
                cbFamiliaVenda.SelectedValue = "-1";
            }
        }
        /// <summary>
        /// Same pattern as AlimentaFornecedores, for customers in cbCliente.
        /// </summary>
        private void AlimentaClientes()
        {
            if (totalClientes == 0)
            {
                string strSQL = "select count(*) from v_coml_cliente ";
                totalClientes = Classe.RetornaNumero(strSQL);
                FormBarraProgresso.Default.MaximoBarra = Convert.ToInt32(totalClientes);
                FormBarraProgresso.Default.LblBarraProgresso.Text = "Alimentando tabela com " + totalClientes + " clientes...";
                FormBarraProgresso.Default.LblPercentual.Visible = false;
                FormBarraProgresso.Default.BarraProgresso.Visible = false;
                FormBarraProgresso.Default.LblBarraProgresso.Location = new System.Drawing.Point(FormBarraProgresso.Default.LblBarraProgresso.Location.X, 48);
                FormBarraProgresso.Default.Show();
                FormBarraProgresso.Default.Update();
                ComboBelvebex.ComboCliente(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCliente, true);
                FormBarraProgresso.Default.Visible = false;
                FormBarraProgresso.Default.Hide();
                cbCliente.SelectedValue = "-1";
            }
        }
        /// <summary>
        /// Same pattern as AlimentaFornecedores, for representatives in cbRepresentante.
        /// </summary>
        private void AlimentaRepresentante()
        {
            if (totalRepresentantes == 0)
            {
                string strSQL = "select count(*) from v_coml_repres ";
                totalRepresentantes = Classe.RetornaNumero(strSQL);
                FormBarraProgresso.Default.MaximoBarra = Convert.ToInt32(totalRepresentantes);
                FormBarraProgresso.Default.LblBarraProgresso.Text = "Alimentando tabela com " + totalRepresentantes + " representantes...";
                FormBarraProgresso.Default.LblPercentual.Visible = false;
                FormBarraProgresso.Default.BarraProgresso.Visible = false;
                FormBarraProgresso.Default.LblBarraProgresso.Location = new System.Drawing.Point(FormBarraProgresso.Default.LblBarraProgresso.Location.X, 48);
                FormBarraProgresso.Default.Show();
                FormBarraProgresso.Default.Update();
                ComboBelvebex.ComboRepresentante(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbRepresentante, true);
                FormBarraProgresso.Default.Visible = false;
                FormBarraProgresso.Default.Hide();
                cbRepresentante.SelectedValue = "-1";
            }
        }

        /// <summary>
        /// Loads the list just before the dropdown opens, so the form can open without waiting for
        /// the full list.
        /// </summary>
        private void cbFornecedor_BeforeOpen(object sender, System.ComponentModel.CancelEventArgs e)
        {
            AlimentaFornecedores();
        }

        private void cbCliente_BeforeOpen(object sender, System.ComponentModel.CancelEventArgs e)
        {
            AlimentaClientes();
        }

        private void TxtCodigoFornecedor_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            AlimentaFornecedores();
            try
            {
                if (TxtCodigoFornecedor.Text.Length > 0)
                {
                    cbFornecedor.SelectedValue = TxtCodigoFornecedor.Text;
                    if ((cbFornecedor).Text.Length == 0)
                    {
                        MessageBox.Show("Código de fornecedor não existe.");
                        cbFornecedor.SelectedValue = "-1";
                        TxtCodigoFornecedor.Text = "";
                    }
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Same check as TxtCodigoFornecedor_Validating, for customer codes.
        /// </summary>
        private void TxtCodigoCliente_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            AlimentaClientes();
            try
            {
                if (TxtCodigoCliente.Text.Length > 0)
                {
                    cbCliente.SelectedValue = TxtCodigoCliente.Text;
                    if ((cbCliente).Text.Length == 0)
                    {
                        MessageBox.Show("Código de cliente não existe.");
                        cbCliente.SelectedValue = "-1";
                        TxtCodigoCliente.Text = "";
                    }
                }
            }
            catch
            {
            }

        }

        /// <summary>
        /// Same check as TxtCodigoFornecedor_Validating, for representative codes.
        /// </summary>
        private void TxtCodigoRepres_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            AlimentaRepresentante();
            try
            {
                if (TxtCodigoRepres.Text.Length > 0)
                {
                    cbRepresentante.SelectedValue = TxtCodigoRepres.Text;
                    if ((cbRepresentante).Text.Length == 0)
                    {
                        MessageBox.Show("Código de representante não existe.");
                        cbRepresentante.SelectedValue = "-1";
                        TxtCodigoRepres.Text = "";
                    }
                }
            }
            catch
            {
            }
        }

        private void cbRepresentante_BeforeOpen(object sender, System.ComponentModel.CancelEventArgs e)
        {
            AlimentaRepresentante();
        }

        /// <summary>
        /// With KeyPreview on, Enter anywhere in the form moves focus to the next tab stop,
        /// including nested controls, and wraps after the last one.
        /// </summary>
        private void FormRelatorioGerencial_1_KeyDown(object sender, KeyEventArgs e)
        {
            Form frm = (Form)sender;
            if (e.KeyCode == Keys.Enter)
            {
                SelectNextControl(frm.ActiveControl, true, false, true, true);
            }
        }

        /// <summary>
        /// Exports the selected tab's grid to an .xls file chosen by the user; any exception during
        /// the dialog or the save shows the permission message.
        /// </summary>
        private void BtExportarExcel_1_Click(object sender, EventArgs e)
        {

            if (GuiasGerencialFinanceiro.IsSelected == true)
            {
                try
                {
                    DialogoBox.FileName = "GerencialFinanceiro.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                    {
                        if (DialogoBox.FileName.Length > 0)
                        {
                            _flex.SaveExcel(DialogoBox.FileName);
                            MessageBox.Show("Relatório exportado com sucesso");
                        }
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else
            {
                try
                {
                    DialogoBox.FileName = "AvaliacaoEstoque.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                    {
                        if (DialogoBox.FileName.Length > 0)
                        {
                            fg.SaveExcel(DialogoBox.FileName);
                            MessageBox.Show("Relatório exportado com sucesso");
                        }
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }

            }
        }

        private void cbFamiliaVenda_BeforeOpen(object sender, System.ComponentModel.CancelEventArgs e)
        {
            AlimentaFamilia();
        }

        /// <summary>
        /// Disposes the designer components; the grids are child controls of the panels, so they
        /// are disposed with the form's controls.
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
        /// Designer layout: a top bar with branch, period and buttons over two tabs. The financial
        /// tab holds the supplier, customer and representative filters, and the stock tab holds the
        /// family filter. It also wires the Load, KeyDown, button, BeforeOpen and Validating
        /// handlers used above.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormRelatorioGerencial_1));
            painelParametros = new System.Windows.Forms.Panel();
            BtExportarExcel_1 = new System.Windows.Forms.Button();
            cbFilial = new C1.Win.C1List.C1Combo();
            LblFilial = new System.Windows.Forms.Label();
            label2 = new System.Windows.Forms.Label();
            label3 = new System.Windows.Forms.Label();
            data_final = new System.Windows.Forms.DateTimePicker();
            data_inicial = new System.Windows.Forms.DateTimePicker();
            BtImprimir_1 = new System.Windows.Forms.Button();
            BtGerarConsulta_1 = new System.Windows.Forms.Button();
            TxtCodigoRepres = new C1.Win.C1Input.C1TextBox();
            LblRepresentante = new System.Windows.Forms.Label();
            cbRepresentante = new C1.Win.C1List.C1Combo();
            TxtCodigoCliente = new C1.Win.C1Input.C1TextBox();
            LblCliente = new System.Windows.Forms.Label();
            cbCliente = new C1.Win.C1List.C1Combo();
            TxtCodigoFornecedor = new C1.Win.C1Input.C1TextBox();
            LblFornecedor = new System.Windows.Forms.Label();
            cbFornecedor = new C1.Win.C1List.C1Combo();
            painelPlanilha = new System.Windows.Forms.Panel();
            Nav_coml_ambientes = new C1.Win.C1InputPanel.InputDataNavigator();
            BtGravarAmbiente = new C1.Win.C1InputPanel.InputButton();
            BtGrefreshAmbiente = new C1.Win.C1InputPanel.InputButton();
            Nav_enge_grau_dificuldade = new C1.Win.C1InputPanel.InputDataNavigator();
            BtGravarGrauDificuldade = new C1.Win.C1InputPanel.InputButton();
            BtRefreshGrauDificuldade = new C1.Win.C1InputPanel.InputButton();
            GuiasRelatorio = new C1.Win.C1Command.C1DockingTab();
            GuiasGerencialFinanceiro = new C1.Win.C1Command.C1DockingTabPage();
            painelParametroFinanceiro = new System.Windows.Forms.Panel();
            GuiaValorEstoqueVenda = new C1.Win.C1Command.C1DockingTabPage();
            painelAvaliaEstoque = new System.Windows.Forms.Panel();
            painelParametroEstoqueVenda = new System.Windows.Forms.Panel();
            cbFamiliaVenda = new C1.Win.C1List.C1Combo();
            LblFamiliaEstoqueVenda = new System.Windows.Forms.Label();
            DialogoBox = new System.Windows.Forms.SaveFileDialog();
            painelGeral = new System.Windows.Forms.Panel();
            painelParametros.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(cbFilial)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(TxtCodigoRepres)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(cbRepresentante)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(TxtCodigoCliente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(cbCliente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(TxtCodigoFornecedor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(cbFornecedor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(GuiasRelatorio)).BeginInit();
            GuiasRelatorio.SuspendLayout();
            GuiasGerencialFinanceiro.SuspendLayout();
            painelParametroFinanceiro.SuspendLayout();
            GuiaValorEstoqueVenda.SuspendLayout();
            painelParametroEstoqueVenda.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(cbFamiliaVenda)).BeginInit();
            painelGeral.SuspendLayout();
            SuspendLayout();
            // 
            // painelParametros
            // 
            painelParametros.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            painelParametros.BackColor = System.Drawing.Color.White;
            painelParametros.Controls.Add(BtExportarExcel_1);
            painelParametros.Controls.Add(cbFilial);
            painelParametros.Controls.Add(LblFilial);
            painelParametros.Controls.Add(label2);
            painelParametros.Controls.Add(label3);
            painelParametros.Controls.Add(data_final);
            painelParametros.Controls.Add(data_inicial);
            painelParametros.Controls.Add(BtImprimir_1);
            painelParametros.Controls.Add(BtGerarConsulta_1);
            painelParametros.Dock = System.Windows.Forms.DockStyle.Top;
            painelParametros.Location = new System.Drawing.Point(0, 0);
            painelParametros.Name = "painelParametros";
            painelParametros.Size = new System.Drawing.Size(829, 38);
            painelParametros.TabIndex = 21;
            // 
            // BtExportarExcel_1
            // 
            BtExportarExcel_1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            BtExportarExcel_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            BtExportarExcel_1.Image = ((System.Drawing.Image)(resources.GetObject("BtExportarExcel_1.Image")));
            BtExportarExcel_1.Location = new System.Drawing.Point(702, 4);
            BtExportarExcel_1.Name = "BtExportarExcel_1";
            BtExportarExcel_1.Size = new System.Drawing.Size(44, 29);
            BtExportarExcel_1.TabIndex = 156;
            BtExportarExcel_1.UseVisualStyleBackColor = true;
            BtExportarExcel_1.Click += new System.EventHandler(BtExportarExcel_1_Click);
            // 
            // cbFilial
            // 
            cbFilial.AddItemSeparator = ';';
            cbFilial.AutoCompletion = true;
            cbFilial.AutoDropDown = true;
            cbFilial.AutoSelect = true;
            cbFilial.AutoSize = false;
            cbFilial.Caption = "";
            cbFilial.CaptionHeight = 14;
            cbFilial.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            cbFilial.ColumnCaptionHeight = 14;
            cbFilial.ColumnFooterHeight = 14;
            cbFilial.ContentHeight = 12;
            cbFilial.DeadAreaBackColor = System.Drawing.Color.Empty;
            cbFilial.EditorBackColor = System.Drawing.SystemColors.Window;
            cbFilial.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            cbFilial.EditorForeColor = System.Drawing.SystemColors.WindowText;
            cbFilial.EditorHeight = 12;
            cbFilial.Images.Add(((System.Drawing.Image)(resources.GetObject("cbFilial.Images"))));
            cbFilial.ItemHeight = 15;
            cbFilial.Location = new System.Drawing.Point(38, 10);
            cbFilial.MatchEntryTimeout = 2000;
            cbFilial.MaxDropDownItems = 5;
            cbFilial.MaxLength = 32767;
            cbFilial.MouseCursor = System.Windows.Forms.Cursors.Default;
            cbFilial.Name = "cbFilial";
            cbFilial.RowDivider.Color = System.Drawing.Color.DarkGray;
            cbFilial.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            cbFilial.RowSubDividerColor = System.Drawing.Color.DarkGray;
            cbFilial.Size = new System.Drawing.Size(268, 18);
            cbFilial.TabIndex = 0;
            cbFilial.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            cbFilial.PropBag = resources.GetString("cbFilial.PropBag");
            // 
            // LblFilial
            // 
            LblFilial.AutoSize = true;
            LblFilial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            LblFilial.Location = new System.Drawing.Point(7, 13);
            LblFilial.Name = "LblFilial";
            LblFilial.Size = new System.Drawing.Size(27, 13);
            LblFilial.TabIndex = 155;
            LblFilial.Text = "Filial";
            // 
            // label2
            // 
            label2.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            label2.AutoSize = true;
            label2.BackColor = System.Drawing.Color.White;
            label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            label2.Location = new System.Drawing.Point(475, 12);
            label2.Name = "label2";
            label2.Size = new System.Drawing.Size(14, 13);
            label2.TabIndex = 29;
            label2.Text = "à";
            // 
            // label3
            // 
            label3.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            label3.AutoSize = true;
            label3.BackColor = System.Drawing.Color.White;
            label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            label3.Location = new System.Drawing.Point(314, 12);
            label3.Name = "label3";
            label3.Size = new System.Drawing.Size(52, 13);
            label3.TabIndex = 28;
            label3.Text = "Período";
            // 
            // data_final
            // 
            data_final.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            data_final.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            data_final.Location = new System.Drawing.Point(491, 9);
            data_final.Name = "data_final";
            data_final.Size = new System.Drawing.Size(104, 20);
            data_final.TabIndex = 0;
            // 
            // data_inicial
            // 
            data_inicial.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            data_inicial.Location = new System.Drawing.Point(367, 9);
            data_inicial.Name = "data_inicial";
            data_inicial.Size = new System.Drawing.Size(104, 20);
            data_inicial.TabIndex = 0;
            // 
            // BtImprimir_1
            // 
            BtImprimir_1.AllowDrop = true;
            BtImprimir_1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            BtImprimir_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            BtImprimir_1.Image = ((System.Drawing.Image)(resources.GetObject("BtImprimir_1.Image")));
            BtImprimir_1.Location = new System.Drawing.Point(749, 4);
            BtImprimir_1.Name = "BtImprimir_1";
            BtImprimir_1.Size = new System.Drawing.Size(44, 29);
            BtImprimir_1.TabIndex = 22;
            BtImprimir_1.UseVisualStyleBackColor = true;
            BtImprimir_1.Click += new System.EventHandler(BtImprimir_1_Click);
            // 
            // BtGerarConsulta_1
            // 
            BtGerarConsulta_1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            BtGerarConsulta_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            BtGerarConsulta_1.Location = new System.Drawing.Point(599, 4);
            BtGerarConsulta_1.Name = "BtGerarConsulta_1";
            BtGerarConsulta_1.Size = new System.Drawing.Size(100, 29);
            BtGerarConsulta_1.TabIndex = 7;
            BtGerarConsulta_1.Text = "Gerar Consulta";
            BtGerarConsulta_1.UseVisualStyleBackColor = true;
            BtGerarConsulta_1.Click += new System.EventHandler(BtGerarConsulta_1_Click);
            // 
            // TxtCodigoRepres
            // 
            TxtCodigoRepres.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            TxtCodigoRepres.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            TxtCodigoRepres.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            TxtCodigoRepres.Location = new System.Drawing.Point(84, 48);
            TxtCodigoRepres.MaxLength = 10;
            TxtCodigoRepres.Name = "TxtCodigoRepres";
            TxtCodigoRepres.Size = new System.Drawing.Size(64, 18);
            TxtCodigoRepres.TabIndex = 5;
            TxtCodigoRepres.Tag = null;
            TxtCodigoRepres.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            TxtCodigoRepres.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            TxtCodigoRepres.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            TxtCodigoRepres.Validating += new System.ComponentModel.CancelEventHandler(TxtCodigoRepres_Validating);
            // 
            // LblRepresentante
            // 
            LblRepresentante.AutoSize = true;
            LblRepresentante.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            LblRepresentante.Location = new System.Drawing.Point(8, 50);
            LblRepresentante.Name = "LblRepresentante";
            LblRepresentante.Size = new System.Drawing.Size(77, 13);
            LblRepresentante.TabIndex = 162;
            LblRepresentante.Text = "Representante";
            // 
            // cbRepresentante
            // 
            cbRepresentante.AddItemSeparator = ';';
            cbRepresentante.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            cbRepresentante.AutoCompletion = true;
            cbRepresentante.AutoDropDown = true;
            cbRepresentante.AutoSelect = true;
            cbRepresentante.AutoSize = false;
            cbRepresentante.Caption = "";
            cbRepresentante.CaptionHeight = 14;
            cbRepresentante.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            cbRepresentante.ColumnCaptionHeight = 14;
            cbRepresentante.ColumnFooterHeight = 14;
            cbRepresentante.ContentHeight = 12;
            cbRepresentante.DeadAreaBackColor = System.Drawing.Color.Empty;
            cbRepresentante.EditorBackColor = System.Drawing.SystemColors.Window;
            cbRepresentante.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            cbRepresentante.EditorForeColor = System.Drawing.SystemColors.WindowText;
            cbRepresentante.EditorHeight = 12;
            cbRepresentante.Images.Add(((System.Drawing.Image)(resources.GetObject("cbRepresentante.Images"))));
            cbRepresentante.ItemHeight = 15;
            cbRepresentante.Location = new System.Drawing.Point(151, 48);
            cbRepresentante.MatchEntryTimeout = 2000;
            cbRepresentante.MaxDropDownItems = 5;
            cbRepresentante.MaxLength = 32767;
            cbRepresentante.MouseCursor = System.Windows.Forms.Cursors.Default;
            cbRepresentante.Name = "cbRepresentante";
            cbRepresentante.RowDivider.Color = System.Drawing.Color.DarkGray;
            cbRepresentante.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            cbRepresentante.RowSubDividerColor = System.Drawing.Color.DarkGray;
            cbRepresentante.Size = new System.Drawing.Size(397, 18);
            cbRepresentante.TabIndex = 6;
            cbRepresentante.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            cbRepresentante.BeforeOpen += new System.ComponentModel.CancelEventHandler(cbRepresentante_BeforeOpen);
            cbRepresentante.PropBag = resources.GetString("cbRepresentante.PropBag");
            // 
            // TxtCodigoCliente
            // 
            TxtCodigoCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            TxtCodigoCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            TxtCodigoCliente.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            TxtCodigoCliente.Location = new System.Drawing.Point(84, 27);
            TxtCodigoCliente.MaxLength = 10;
            TxtCodigoCliente.Name = "TxtCodigoCliente";
            TxtCodigoCliente.Size = new System.Drawing.Size(64, 18);
            TxtCodigoCliente.TabIndex = 3;
            TxtCodigoCliente.Tag = null;
            TxtCodigoCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            TxtCodigoCliente.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            TxtCodigoCliente.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            TxtCodigoCliente.Validating += new System.ComponentModel.CancelEventHandler(TxtCodigoCliente_Validating);
            // 
            // LblCliente
            // 
            LblCliente.AutoSize = true;
            LblCliente.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            LblCliente.Location = new System.Drawing.Point(41, 29);
            LblCliente.Name = "LblCliente";
            LblCliente.Size = new System.Drawing.Size(39, 13);
            LblCliente.TabIndex = 159;
            LblCliente.Text = "Cliente";
            // 
            // cbCliente
            // 
            cbCliente.AddItemSeparator = ';';
            cbCliente.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            cbCliente.AutoCompletion = true;
            cbCliente.AutoDropDown = true;
            cbCliente.AutoSelect = true;
            cbCliente.AutoSize = false;
            cbCliente.Caption = "";
            cbCliente.CaptionHeight = 14;
            cbCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            cbCliente.ColumnCaptionHeight = 14;
            cbCliente.ColumnFooterHeight = 14;
            cbCliente.ContentHeight = 12;
            cbCliente.DeadAreaBackColor = System.Drawing.Color.Empty;
            cbCliente.EditorBackColor = System.Drawing.SystemColors.Window;
            cbCliente.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            cbCliente.EditorForeColor = System.Drawing.SystemColors.WindowText;
            cbCliente.EditorHeight = 12;
            cbCliente.Images.Add(((System.Drawing.Image)(resources.GetObject("cbCliente.Images"))));
            cbCliente.ItemHeight = 15;
            cbCliente.Location = new System.Drawing.Point(151, 27);
            cbCliente.MatchEntryTimeout = 2000;
            cbCliente.MaxDropDownItems = 5;
            cbCliente.MaxLength = 32767;
            cbCliente.MouseCursor = System.Windows.Forms.Cursors.Default;
            cbCliente.Name = "cbCliente";
            cbCliente.RowDivider.Color = System.Drawing.Color.DarkGray;
            cbCliente.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            cbCliente.RowSubDividerColor = System.Drawing.Color.DarkGray;
            cbCliente.Size = new System.Drawing.Size(397, 18);
            cbCliente.TabIndex = 4;
            cbCliente.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            cbCliente.BeforeOpen += new System.ComponentModel.CancelEventHandler(cbCliente_BeforeOpen);
            cbCliente.PropBag = resources.GetString("cbCliente.PropBag");
            // 
            // TxtCodigoFornecedor
            // 
            TxtCodigoFornecedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            TxtCodigoFornecedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            TxtCodigoFornecedor.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            TxtCodigoFornecedor.Location = new System.Drawing.Point(84, 7);
            TxtCodigoFornecedor.MaxLength = 10;
            TxtCodigoFornecedor.Name = "TxtCodigoFornecedor";
            TxtCodigoFornecedor.Size = new System.Drawing.Size(64, 18);
            TxtCodigoFornecedor.TabIndex = 1;
            TxtCodigoFornecedor.Tag = null;
            TxtCodigoFornecedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            TxtCodigoFornecedor.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            TxtCodigoFornecedor.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            TxtCodigoFornecedor.Validating += new System.ComponentModel.CancelEventHandler(TxtCodigoFornecedor_Validating);
            // 
            // LblFornecedor
            // 
            LblFornecedor.AutoSize = true;
            LblFornecedor.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            LblFornecedor.Location = new System.Drawing.Point(19, 9);
            LblFornecedor.Name = "LblFornecedor";
            LblFornecedor.Size = new System.Drawing.Size(61, 13);
            LblFornecedor.TabIndex = 152;
            LblFornecedor.Text = "Fornecedor";
            // 
            // cbFornecedor
            // 
            cbFornecedor.AddItemSeparator = ';';
            cbFornecedor.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            cbFornecedor.AutoCompletion = true;
            cbFornecedor.AutoDropDown = true;
            cbFornecedor.AutoSelect = true;
            cbFornecedor.AutoSize = false;
            cbFornecedor.Caption = "";
            cbFornecedor.CaptionHeight = 14;
            cbFornecedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            cbFornecedor.ColumnCaptionHeight = 14;
            cbFornecedor.ColumnFooterHeight = 14;
            cbFornecedor.ContentHeight = 12;
            cbFornecedor.DeadAreaBackColor = System.Drawing.Color.Empty;
            cbFornecedor.EditorBackColor = System.Drawing.SystemColors.Window;
            cbFornecedor.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            cbFornecedor.EditorForeColor = System.Drawing.SystemColors.WindowText;
            cbFornecedor.EditorHeight = 12;
            cbFornecedor.Images.Add(((System.Drawing.Image)(resources.GetObject("cbFornecedor.Images"))));
            cbFornecedor.ItemHeight = 15;
            cbFornecedor.Location = new System.Drawing.Point(151, 7);
            cbFornecedor.MatchEntryTimeout = 2000;
            cbFornecedor.MaxDropDownItems = 5;
            cbFornecedor.MaxLength = 32767;
            cbFornecedor.MouseCursor = System.Windows.Forms.Cursors.Default;
            cbFornecedor.Name = "cbFornecedor";
            cbFornecedor.RowDivider.Color = System.Drawing.Color.DarkGray;
            cbFornecedor.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            cbFornecedor.RowSubDividerColor = System.Drawing.Color.DarkGray;
            cbFornecedor.Size = new System.Drawing.Size(397, 18);
            cbFornecedor.TabIndex = 2;
            cbFornecedor.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            cbFornecedor.BeforeOpen += new System.ComponentModel.CancelEventHandler(cbFornecedor_BeforeOpen);
            cbFornecedor.PropBag = resources.GetString("cbFornecedor.PropBag");
            // 
            // painelPlanilha
            // 
            painelPlanilha.BackColor = System.Drawing.Color.White;
            painelPlanilha.Dock = System.Windows.Forms.DockStyle.Fill;
            painelPlanilha.Location = new System.Drawing.Point(0, 73);
            painelPlanilha.Name = "painelPlanilha";
            painelPlanilha.Size = new System.Drawing.Size(827, 579);
            painelPlanilha.TabIndex = 23;
            // 
            // Nav_coml_ambientes
            // 
            Nav_coml_ambientes.AddNewImage = ((System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.AddNewImage")));
            Nav_coml_ambientes.AddNewToolTip = "Novo";
            Nav_coml_ambientes.ApplyImage = ((System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.ApplyImage")));
            Nav_coml_ambientes.ApplyToolTip = "Aplicar alterações";
            Nav_coml_ambientes.Break = C1.Win.C1InputPanel.BreakType.None;
            Nav_coml_ambientes.CancelImage = ((System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.CancelImage")));
            Nav_coml_ambientes.CancelToolTip = "Cancelar alterações";
            Nav_coml_ambientes.CountLabelFormat = "de {0}";
            Nav_coml_ambientes.DeleteImage = ((System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.DeleteImage")));
            Nav_coml_ambientes.DeleteToolTip = "Excluir";
            Nav_coml_ambientes.Height = 35;
            Nav_coml_ambientes.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.MoveFirstImage")));
            Nav_coml_ambientes.MoveFirstToolTip = "Primeiro";
            Nav_coml_ambientes.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.MoveLastImage")));
            Nav_coml_ambientes.MoveLastToolTip = "Último";
            Nav_coml_ambientes.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.MoveNextImage")));
            Nav_coml_ambientes.MoveNextToolTip = "Próximo";
            Nav_coml_ambientes.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.MovePreviousImage")));
            Nav_coml_ambientes.MovePreviousToolTip = "Anterior";
            Nav_coml_ambientes.Name = "Nav_coml_ambientes";
            Nav_coml_ambientes.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.MoveFirst | C1.Win.C1InputPanel.InputNavigatorItems.MovePrevious | C1.Win.C1InputPanel.InputNavigatorItems.Position | C1.Win.C1InputPanel.InputNavigatorItems.MoveNext | C1.Win.C1InputPanel.InputNavigatorItems.MoveLast | C1.Win.C1InputPanel.InputNavigatorItems.AddNew | C1.Win.C1InputPanel.InputNavigatorItems.Apply;
            Nav_coml_ambientes.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtGravarAmbiente
            // 
            BtGravarAmbiente.Break = C1.Win.C1InputPanel.BreakType.None;
            BtGravarAmbiente.Image = ((System.Drawing.Image)(resources.GetObject("BtGravarAmbiente.Image")));
            BtGravarAmbiente.Name = "BtGravarAmbiente";
            BtGravarAmbiente.Text = "Gravar";
            // 
            // BtGrefreshAmbiente
            // 
            BtGrefreshAmbiente.Image = ((System.Drawing.Image)(resources.GetObject("BtGrefreshAmbiente.Image")));
            BtGrefreshAmbiente.Name = "BtGrefreshAmbiente";
            BtGrefreshAmbiente.Text = "Refresh";
            // 
            // Nav_enge_grau_dificuldade
            // 
            Nav_enge_grau_dificuldade.AddNewImage = ((System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.AddNewImage")));
            Nav_enge_grau_dificuldade.AddNewToolTip = "Novo";
            Nav_enge_grau_dificuldade.ApplyImage = ((System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.ApplyImage")));
            Nav_enge_grau_dificuldade.ApplyToolTip = "Aplicar alterações";
            Nav_enge_grau_dificuldade.Break = C1.Win.C1InputPanel.BreakType.None;
            Nav_enge_grau_dificuldade.CancelImage = ((System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.CancelImage")));
            Nav_enge_grau_dificuldade.CancelToolTip = "Cancelar alterações";
            Nav_enge_grau_dificuldade.CountLabelFormat = "de {0}";
            Nav_enge_grau_dificuldade.DeleteImage = ((System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.DeleteImage")));
            Nav_enge_grau_dificuldade.DeleteToolTip = "Excluir";
            Nav_enge_grau_dificuldade.Height = 35;
            Nav_enge_grau_dificuldade.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.MoveFirstImage")));
            Nav_enge_grau_dificuldade.MoveFirstToolTip = "Primeiro";
            Nav_enge_grau_dificuldade.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.MoveLastImage")));
            Nav_enge_grau_dificuldade.MoveLastToolTip = "Último";
            Nav_enge_grau_dificuldade.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.MoveNextImage")));
            Nav_enge_grau_dificuldade.MoveNextToolTip = "Próximo";
            Nav_enge_grau_dificuldade.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.MovePreviousImage")));
            Nav_enge_grau_dificuldade.MovePreviousToolTip = "Anterior";
            Nav_enge_grau_dificuldade.Name = "Nav_enge_grau_dificuldade";
            Nav_enge_grau_dificuldade.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.MoveFirst | C1.Win.C1InputPanel.InputNavigatorItems.MovePrevious | C1.Win.C1InputPanel.InputNavigatorItems.Position | C1.Win.C1InputPanel.InputNavigatorItems.MoveNext | C1.Win.C1InputPanel.InputNavigatorItems.MoveLast | C1.Win.C1InputPanel.InputNavigatorItems.AddNew | C1.Win.C1InputPanel.InputNavigatorItems.Apply;
            Nav_enge_grau_dificuldade.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtGravarGrauDificuldade
            // 
            BtGravarGrauDificuldade.Break = C1.Win.C1InputPanel.BreakType.None;
            BtGravarGrauDificuldade.Image = ((System.Drawing.Image)(resources.GetObject("BtGravarGrauDificuldade.Image")));
            BtGravarGrauDificuldade.Name = "BtGravarGrauDificuldade";
            BtGravarGrauDificuldade.Text = "Gravar";
            // 
            // BtRefreshGrauDificuldade
            // 
            BtRefreshGrauDificuldade.Image = ((System.Drawing.Image)(resources.GetObject("BtRefreshGrauDificuldade.Image")));
            BtRefreshGrauDificuldade.Name = "BtRefreshGrauDificuldade";
            BtRefreshGrauDificuldade.Text = "Refresh";
            // 
            // GuiasRelatorio
            // 
            GuiasRelatorio.Controls.Add(GuiasGerencialFinanceiro);
            GuiasRelatorio.Controls.Add(GuiaValorEstoqueVenda);
            GuiasRelatorio.Dock = System.Windows.Forms.DockStyle.Fill;
            GuiasRelatorio.Location = new System.Drawing.Point(0, 38);
            GuiasRelatorio.Name = "GuiasRelatorio";
            GuiasRelatorio.Size = new System.Drawing.Size(829, 677);
            GuiasRelatorio.TabIndex = 0;
            GuiasRelatorio.TabsSpacing = 5;
            GuiasRelatorio.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007;
            GuiasRelatorio.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue;
            GuiasRelatorio.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue;
            // 
            // GuiasGerencialFinanceiro
            // 
            GuiasGerencialFinanceiro.CaptionText = "Controle financeiro";
            GuiasGerencialFinanceiro.Controls.Add(painelPlanilha);
            GuiasGerencialFinanceiro.Controls.Add(painelParametroFinanceiro);
            GuiasGerencialFinanceiro.Location = new System.Drawing.Point(1, 24);
            GuiasGerencialFinanceiro.Name = "GuiasGerencialFinanceiro";
            GuiasGerencialFinanceiro.Size = new System.Drawing.Size(827, 652);
            GuiasGerencialFinanceiro.TabIndex = 0;
            GuiasGerencialFinanceiro.Text = "Controle Financeiro";
            // 
            // painelParametroFinanceiro
            // 
            painelParametroFinanceiro.BackColor = System.Drawing.Color.White;
            painelParametroFinanceiro.Controls.Add(TxtCodigoRepres);
            painelParametroFinanceiro.Controls.Add(cbRepresentante);
            painelParametroFinanceiro.Controls.Add(LblRepresentante);
            painelParametroFinanceiro.Controls.Add(cbFornecedor);
            painelParametroFinanceiro.Controls.Add(LblFornecedor);
            painelParametroFinanceiro.Controls.Add(TxtCodigoCliente);
            painelParametroFinanceiro.Controls.Add(TxtCodigoFornecedor);
            painelParametroFinanceiro.Controls.Add(LblCliente);
            painelParametroFinanceiro.Controls.Add(cbCliente);
            painelParametroFinanceiro.Dock = System.Windows.Forms.DockStyle.Top;
            painelParametroFinanceiro.Location = new System.Drawing.Point(0, 0);
            painelParametroFinanceiro.Name = "painelParametroFinanceiro";
            painelParametroFinanceiro.Size = new System.Drawing.Size(827, 73);
            painelParametroFinanceiro.TabIndex = 24;
            // 
            // GuiaValorEstoqueVenda
            // 
            GuiaValorEstoqueVenda.Controls.Add(painelAvaliaEstoque);
            GuiaValorEstoqueVenda.Controls.Add(painelParametroEstoqueVenda);
            GuiaValorEstoqueVenda.Location = new System.Drawing.Point(1, 24);
            GuiaValorEstoqueVenda.Name = "GuiaValorEstoqueVenda";
            GuiaValorEstoqueVenda.Size = new System.Drawing.Size(827, 652);
            GuiaValorEstoqueVenda.TabIndex = 1;
            GuiaValorEstoqueVenda.Text = "Avaliação do estoque venda";
            // 
            // painelAvaliaEstoque
            // 
            painelAvaliaEstoque.AllowDrop = true;
            painelAvaliaEstoque.BackColor = System.Drawing.Color.White;
            painelAvaliaEstoque.Dock = System.Windows.Forms.DockStyle.Fill;
            painelAvaliaEstoque.Location = new System.Drawing.Point(0, 34);
            painelAvaliaEstoque.Name = "painelAvaliaEstoque";
            painelAvaliaEstoque.Size = new System.Drawing.Size(827, 618);
            painelAvaliaEstoque.TabIndex = 24;
            // 
            // painelParametroEstoqueVenda
            // 
            painelParametroEstoqueVenda.BackColor = System.Drawing.Color.White;
            painelParametroEstoqueVenda.Controls.Add(cbFamiliaVenda);
            painelParametroEstoqueVenda.Controls.Add(LblFamiliaEstoqueVenda);
            painelParametroEstoqueVenda.Dock = System.Windows.Forms.DockStyle.Top;
            painelParametroEstoqueVenda.Location = new System.Drawing.Point(0, 0);
            painelParametroEstoqueVenda.Name = "painelParametroEstoqueVenda";
            painelParametroEstoqueVenda.Size = new System.Drawing.Size(827, 34);
            painelParametroEstoqueVenda.TabIndex = 0;
            // 
            // cbFamiliaVenda
            // 
            cbFamiliaVenda.AddItemSeparator = ';';
            cbFamiliaVenda.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            cbFamiliaVenda.AutoCompletion = true;
            cbFamiliaVenda.AutoDropDown = true;
            cbFamiliaVenda.AutoSelect = true;
            cbFamiliaVenda.AutoSize = false;
            cbFamiliaVenda.Caption = "";
            cbFamiliaVenda.CaptionHeight = 14;
            cbFamiliaVenda.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            cbFamiliaVenda.ColumnCaptionHeight = 14;
            cbFamiliaVenda.ColumnFooterHeight = 14;
            cbFamiliaVenda.ContentHeight = 12;
            cbFamiliaVenda.DeadAreaBackColor = System.Drawing.Color.Empty;
            cbFamiliaVenda.EditorBackColor = System.Drawing.SystemColors.Window;
            cbFamiliaVenda.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            cbFamiliaVenda.EditorForeColor = System.Drawing.SystemColors.WindowText;
            cbFamiliaVenda.EditorHeight = 12;
            cbFamiliaVenda.Images.Add(((System.Drawing.Image)(resources.GetObject("cbFamiliaVenda.Images"))));
            cbFamiliaVenda.ItemHeight = 15;
            cbFamiliaVenda.Location = new System.Drawing.Point(113, 7);
            cbFamiliaVenda.MatchEntryTimeout = 2000;
            cbFamiliaVenda.MaxDropDownItems = 5;
            cbFamiliaVenda.MaxLength = 32767;
            cbFamiliaVenda.MouseCursor = System.Windows.Forms.Cursors.Default;
            cbFamiliaVenda.Name = "cbFamiliaVenda";
            cbFamiliaVenda.RowDivider.Color = System.Drawing.Color.DarkGray;
            cbFamiliaVenda.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            cbFamiliaVenda.RowSubDividerColor = System.Drawing.Color.DarkGray;
            cbFamiliaVenda.Size = new System.Drawing.Size(397, 18);
            cbFamiliaVenda.TabIndex = 164;
            cbFamiliaVenda.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            cbFamiliaVenda.BeforeOpen += new System.ComponentModel.CancelEventHandler(cbFamiliaVenda_BeforeOpen);
            cbFamiliaVenda.PropBag = resources.GetString("cbFamiliaVenda.PropBag");
            // 
            // LblFamiliaEstoqueVenda
            // 
            LblFamiliaEstoqueVenda.AutoSize = true;
            LblFamiliaEstoqueVenda.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            LblFamiliaEstoqueVenda.Location = new System.Drawing.Point(68, 10);
            LblFamiliaEstoqueVenda.Name = "LblFamiliaEstoqueVenda";
            LblFamiliaEstoqueVenda.Size = new System.Drawing.Size(41, 13);
            LblFamiliaEstoqueVenda.TabIndex = 165;
            LblFamiliaEstoqueVenda.Text = "Família";
            // 
            // painelGeral
            // 
            painelGeral.BackColor = System.Drawing.Color.White;
            painelGeral.Controls.Add(GuiasRelatorio);
            painelGeral.Controls.Add(painelParametros);
            painelGeral.Dock = System.Windows.Forms.DockStyle.Fill;
            painelGeral.Location = new System.Drawing.Point(0, 0);
            painelGeral.Name = "painelGeral";
            painelGeral.Size = new System.Drawing.Size(829, 715);
            painelGeral.TabIndex = 22;
            // 
            // FormRelatorioGerencial_1
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(829, 715);
            Controls.Add(painelGeral);
            Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            KeyPreview = true;
            Name = "FormRelatorioGerencial_1";
            Text = "Relatório Gerencial";
            WindowState = System.Windows.Forms.FormWindowState.Maximized;
            Load += new System.EventHandler(FormRelatorioGerencial_1_Load);
            KeyDown += new System.Windows.Forms.KeyEventHandler(FormRelatorioGerencial_1_KeyDown);
            painelParametros.ResumeLayout(false);
            painelParametros.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(cbFilial)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(TxtCodigoRepres)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(cbRepresentante)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(TxtCodigoCliente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(cbCliente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(TxtCodigoFornecedor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(cbFornecedor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(GuiasRelatorio)).EndInit();
            GuiasRelatorio.ResumeLayout(false);
            GuiasGerencialFinanceiro.ResumeLayout(false);
            painelParametroFinanceiro.ResumeLayout(false);
            painelParametroFinanceiro.PerformLayout();
            GuiaValorEstoqueVenda.ResumeLayout(false);
            painelParametroEstoqueVenda.ResumeLayout(false);
            painelParametroEstoqueVenda.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(cbFamiliaVenda)).EndInit();
            painelGeral.ResumeLayout(false);
            ResumeLayout(false);
        }
    }
}
