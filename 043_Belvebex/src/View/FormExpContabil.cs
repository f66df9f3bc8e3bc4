/*
 * Shows a form that queries payments, receipts or bank movements from an Oracle database for a
 * date range and branch, fills a grid with one row per entry, and saves that grid as an Excel
 * file. On load, the form reads the session's company and branch, sets the default dates and fills
 * both combo boxes. The Consultar button picks one of three query methods from the type combo.
 * Each query method clears the grid, sets the column count, runs its SQL and adds the reader's
 * rows as tab-separated strings. The export button writes whatever the grid currently holds, so a
 * query has to run first to get any data rows.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using C1.Win.C1Command;
using Belvebex.View;

namespace Belvebex.View
{
    public class FormExpContabil : Form
    {
        /// <summary>
        /// Company code read from the session on load; each query pastes it straight into its SQL
        /// text as the company filter.
        /// </summary>
        private int _empresa;
        /// <summary>
        /// Branch code from the session, used on load only to build the window title and the branch
        /// list query.
        /// </summary>
        private int _filial;
        private readonly DataSet ds = new DataSet();
        /// <summary>
        /// Database helper that supplies the connection and command objects and the single-value
        /// and combo-filling queries used here.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        private DataTable dt = new DataTable();

        private System.Data.OracleClient.OracleDataAdapter adapter;
        /// <summary>
        /// Grid built in code by InicializaFlex rather than by the designer; every query method and
        /// the Excel export work on it.
        /// </summary>
        private C1.Win.C1FlexGrid.C1FlexGrid fg;

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Label LblTipoPedido;
        private System.Windows.Forms.ComboBox cbTipoLancamentos;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.ComboBox cbFilial;
        private System.Windows.Forms.DateTimePicker data_final;
        private System.Windows.Forms.DateTimePicker data_inicial;
        private System.Windows.Forms.Button BtExportarExcel_1;
        private System.Windows.Forms.Button BtGerarConsulta_1;
        private C1.Win.C1Command.C1DockingTab c1DockingTab1;
        private C1.Win.C1Command.C1DockingTabPage GuiaLancamentos;
        private System.Windows.Forms.Panel painelGrade;
        private System.Windows.Forms.SaveFileDialog DialogoBox;

        public FormExpContabil()
        {
            // InitializeComponent has to run first, because InicializaFlex adds the grid to
            // painelGrade, which only exists once the designer code has created it.
            InitializeComponent();
            InicializaFlex();
        }

        /// <summary>
        /// Creates the grid, sets its cell styles and look, and docks it inside painelGrade.
        /// </summary>
        private void InicializaFlex()
        {
            fg = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(fg)).BeginInit();
            // Layout is suspended while the grid is set up and resumed at the end, so the form is
            // not laid out once per property change.
            this.SuspendLayout();
            // fg
            fg.Anchor = ((AnchorStyles)((((AnchorStyles.Top | AnchorStyles.Bottom)
                        | AnchorStyles.Left)
                        | AnchorStyles.Right)));
            fg.BackColor = System.Drawing.SystemColors.Window;
            fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            fg.Location = new System.Drawing.Point(8, 32);
            fg.Name = "fg";
            fg.Size = new System.Drawing.Size(536, 280);
            fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{" +
                    "BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeCo" +
                    "lor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Bo" +
                    "rder:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}" +
                    "\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:Contro" +
                    "lDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black" +
                    ";}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:Contr" +
                    "olDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Blac" +
                    "k;}\t");
            fg.TabIndex = 0;
            // Fill docking overrides the Location and Size set above, so the grid always takes the
            // whole panel.
            fg.Dock = DockStyle.Fill;
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // The grid goes into the designer's panel, not straight onto the form, so it sits
            // inside the Movimentações tab page.
            painelGrade.Controls.Add(fg);
            ((System.ComponentModel.ISupportInitialize)(fg)).EndInit();
            this.ResumeLayout(false);
        }

        /// <summary>
        /// Clears the grid and its tree, then sets it up as an unsortable outline: tree symbols and
        /// lines in column 1, node merging, no borders, ellipsis trimming, and a quarter-width
        /// column 0.
        /// </summary>
        private void MontaPlanilha()
        {
            Cursor = Cursor.Current = Cursors.AppStarting;
            fg.Tree.Clear();
            fg.Clear();
            fg.Refresh();

            fg.AllowSorting = AllowSortingEnum.None;
            // Node merging joins neighbouring cells with equal content, but only in outline node
            // rows.
            fg.AllowMerging = AllowMergingEnum.Nodes;
            fg.SelectionMode = SelectionModeEnum.Cell;
            // Da largura do campo
            fg.Cols[0].Width = fg.Cols.DefaultSize/4;

            fg.Tree.Style =  TreeStyleFlags.Symbols | TreeStyleFlags.Lines;
            fg.Tree.Column = 1;
            fg.Styles.Normal.Border.Style = BorderStyleEnum.None;
            fg.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;

            // add custom color styles:

            CellStyle cs = fg.Styles[CellStyleEnum.Subtotal0];
            // Each subtotal level gets its own colour, running from black with white text at level
            // 0 to light yellow at level 3.
            cs.BackColor = Color.Black;
            cs.ForeColor = Color.White;

            cs = fg.Styles[CellStyleEnum.Subtotal1];
            cs.BackColor = Color.Gold;
            cs.ForeColor = Color.Black;

            cs = fg.Styles[CellStyleEnum.Subtotal2];
            cs.BackColor = Color.Khaki;
            cs.ForeColor = Color.Black;

            cs = fg.Styles[CellStyleEnum.Subtotal3];
            cs.BackColor = Color.LightGoldenrodYellow;
            cs.ForeColor = Color.Black;

        }

        /// <summary>
        /// Fills the grid with paid supplier titles whose payment type is marked for accounting
        /// ('S'), for the chosen dates and branch, with 9 columns.
        /// </summary>
        private void pagamentos()
        {
            //Define numero de linhas
            int numeroLinhas = fg.Rows.Count - 1;
            // Removes rows from the last one down to row 1, so the header row 0 is kept. Going
            // downward keeps every remaining index valid while rows are removed.
            for (int mi = numeroLinhas; mi > 0; mi--)
            {
                fg.RemoveItem(mi);
            }
            //Quantidade de colunas
            fg.Cols.Count = 9;
            //Oculta a primeira coluna
            fg.Cols[0].Visible = false;
            //desabilita edição
            fg.Cols[1].AllowEditing = false;
            // Every data column is read-only; the grid is only shown and exported.
            fg.Cols[2].AllowEditing = false;
            fg.Cols[3].AllowEditing = false;
            fg.Cols[4].AllowEditing = false;
            fg.Cols[5].AllowEditing = false;
            fg.Cols[6].AllowEditing = false;
            fg.Cols[7].AllowEditing = false;
            fg.Cols[8].AllowEditing = false;

            var cmdSQL = "";
            var @where = "";
            // Branch -1 is the "Todas as filiais" entry, so it adds no branch filter. Any other
            // value adds a bind parameter named filial.
            if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
            {
                @where += " and a.filial = :filial";
            }
            // Document is the invoice number, or the title number when the invoice is null. The
            // formula column's letters follow the order of the selected columns (A date, B
            // supplier, C bank, D document, E name, F amount, G the ';' column). For each row it
            // joins the date, supplier, bank, document, name and the amount with two decimals,
            // using G as the separator. Unlike the other two queries, this one keeps payments
            // dated today, because it uses <= trunc(sysdate).
            cmdSQL = "select to_char(a.data_baixa, 'dd/mm/yyyy') data_baixa, " +
                     "       b.codigo fornecedor, " +
                     "       a.conta banco, " +
                     "       decode(d.nota_fiscal, null, a.titulo, d.nota_fiscal) documento, " +
                     "       b.nome, " +
                     "       a.valor_pago, " +
                     "       ';' sinal, " +
                     " '=CONCATENAR(TEXTO(A'||rownum||';\"DD/MM/AAAA\");G'||rownum||';B'||rownum||';G'||rownum||';C'||rownum||';G'||rownum||';D'||rownum||';\"|\";E'||rownum||';\"|\";G'||rownum||';TEXTO(F'||rownum||';\"0,00\");G'||rownum||')' formula " +
                     "  from cpag_titulo_pagto     a, " +
                     "       v_cpag_fornecedor     b, " +
                     "       cont_conta_banco      c, " +
                     "       cpag_titulo           d, " +
                     "       crec_tipo_baixa       e " +
                     " where a.empresa = d.empresa " +
                     "   and a.filial = d.filial " +
                     "   and a.titulo = d.titulo " +
                     "   and a.empresa = "+_empresa+
                     "   and a.empresa   = c.empresa " +
                     "   and a.filial_conta    = c.filial " +
                     "   and a.conta  = c.codigo " +
                     "   and a.fornecedor = b.codigo " +
                     "   and trunc(a.data_baixa) between :data_inicial "+
                     "   and :data_final "+
                     "   and trunc(a.data_baixa) <= trunc(sysdate)" +
                     "   and e.codigo = a.tipo_baixa " +
                     "   and e.contabiliza = 'S' " +
                     @where +
                     " order by rownum asc";

            // The connection and command come from the helper. The command is tied to this
            // connection before the parameters are added.
            var conn = Classe.ConexaoBanco();
            var cmd = Classe.ConexaoComando(cmdSQL);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            // Only the date part of each picker is passed, which matches the trunc() on the
            // column. This makes the range inclusive on both ends by whole day.
            cmd.Parameters.Add("data_inicial", OracleType.DateTime).Value = data_inicial.Value.Date;
            cmd.Parameters.Add("data_final", OracleType.DateTime).Value = data_final.Value.Date;
            // The filial parameter is bound only when the filter text above added :filial, so the
            // parameter list always matches the placeholders in the SQL.
            if (@where.Length > 0)
            {
                cmd.Parameters.Add("filial", OracleType.Int32).Value = Convert.ToInt32(cbFilial.SelectedValue);
            }

            try
            {
                conn.Open();
                Classe.DBReader();
                var dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    var itemOrigem1 = "";
                    // The leading tab leaves the hidden column 0 empty, so the eight values land
                    // in columns 1 to 8. A null field adds an empty string, which keeps later
                    // values in their columns.
                    itemOrigem1 = "\t" +dr["data_baixa"]+ "\t" +
                                       dr["fornecedor"] + "\t" +
                                       dr["banco"] + "\t" +
                                       dr["documento"] + "\t" +
                                       dr["nome"] + "\t" +
                                       dr["valor_pago"] + "\t" +
                                       dr["sinal"] + "\t" +
                                       dr["formula"];
                    // AddItem splits the string on tabs and adds one row below the existing rows.
                    fg.AddItem(itemOrigem1);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: " + ex);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }
            cmd.Dispose();
            conn.Dispose();
            conn.Close();
        }

        /// <summary>
        /// Fills the grid with customer receipts that have a paid amount above zero and a payment
        /// type marked for accounting, by accounting date, using 11 columns.
        /// </summary>
        private void recebimentos()
        {
            //Define numero de linhas
            int numeroLinhas = fg.Rows.Count - 1;
            for (int mi = numeroLinhas; mi > 0; mi--)
            {
                fg.RemoveItem(mi);
            }
            //Quantidade de colunas
            fg.Cols.Count = 11;
            //Oculta a primeira coluna
            fg.Cols[0].Visible = false;
            //desabilita edição
            fg.Cols[1].AllowEditing = false;
            fg.Cols[2].AllowEditing = false;
            fg.Cols[3].AllowEditing = false;
            fg.Cols[4].AllowEditing = false;
            fg.Cols[5].AllowEditing = false;
            fg.Cols[6].AllowEditing = false;
            fg.Cols[7].AllowEditing = false;
            fg.Cols[8].AllowEditing = false;
            fg.Cols[9].AllowEditing = false;

            var cmdSQL = "";
            var @where = "";
            if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
            {
                @where += " and a.filial = :filial";
            }
            cmdSQL = "select to_char(a.data_contabil, 'dd/mm/yyyy') data_baixa, " +
                     "       b.cpf_cnpj, " +
                     "       d.nota_fiscal, " +
                     "       b.nome, " +
                     "       a.valor_titulo, " +
                     "       a.descontos, " +
                     "       a.juros, " +
                     "       '1' fixo1, " +
                     "       ';' fixo2, " +
                     " '=CONCATENAR(TEXTO(A'||rownum||';\"DD/MM/AAAA\");I'||rownum||';B'||rownum||';I'||rownum||';C'||rownum||';\"|\";D'||rownum||';\"|\";I'||rownum||';TEXTO(E'||rownum||';\"0,00\");I'||rownum||';TEXTO(F'||rownum||';\"0,00\");I'||rownum||';TEXTO(G'||rownum||';\"0,00\");I'||rownum||')' formula " +
                     "  from crec_titulo_pagto a, " +
                     "       v_coml_cliente    b, " +
                     "       cont_conta_banco  c, " +
                     "       crec_titulo       d, " +
                     "       crec_tipo_baixa   e " +
                     " where a.empresa = " + _empresa +
                     "   and a.empresa = c.empresa " +
                     "   and a.filial_conta = c.filial " +
                     "   and a.conta = c.codigo " +
                     "   and a.empresa = d.empresa " +
                     "   and a.filial = d.filial " +
                     "   and a.titulo = d.titulo " +
                     "   and a.cliente = b.codigo " +
                     "   and a.tipo_baixa = e.codigo " +
                     "   and e.contabiliza = 'S' " +
                     "   and trunc(a.data_contabil) between :data_inicial " +
                     "   and :data_final " +
                     "   and trunc(a.data_contabil) < trunc(sysdate) " +
                     "   and a.valor_pago > 0 " +
                     @where +
                     " order by rownum asc";

            var conn = Classe.ConexaoBanco();
            var cmd = Classe.ConexaoComando(cmdSQL);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("data_inicial", OracleType.DateTime).Value = data_inicial.Value.Date;
            cmd.Parameters.Add("data_final", OracleType.DateTime).Value = data_final.Value.Date;
            if (@where.Length > 0)
            {
                cmd.Parameters.Add("filial", OracleType.Int32).Value = Convert.ToInt32(cbFilial.SelectedValue);
            }

            try
            {
                conn.Open();
                Classe.DBReader();
                var dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    var itemOrigem1 = "";
                    // The leading tab keeps column 0 empty; the ten values fill columns 1 to 10.
                    itemOrigem1 = "\t" + dr["data_baixa"] + "\t" +
                                       dr["cpf_cnpj"] + "\t" +
                                       dr["nota_fiscal"] + "\t" +
                                       dr["nome"] + "\t" +
                                       dr["valor_titulo"] + "\t" +
                                       dr["descontos"] + "\t" +
                                       dr["juros"] + "\t" +
                                       dr["fixo1"] + "\t" +
                                       dr["fixo2"] + "\t" +
                                       dr["formula"];
                    fg.AddItem(itemOrigem1);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: " + ex);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }
            cmd.Dispose();
            conn.Dispose();
            conn.Close();
        }

        /// <summary>
        /// Fills the grid with bank account movements that are not tied to a title, are not
        /// reversals and are not zero, by issue date, using 10 columns.
        /// </summary>
        private void movimentacao()
        {
            //Define numero de linhas
            int numeroLinhas = fg.Rows.Count - 1;
            for (int mi = numeroLinhas; mi > 0; mi--)
            {
                fg.RemoveItem(mi);
            }
            //Quantidade de colunas
            fg.Cols.Count = 10;
            //Oculta a primeira coluna
            fg.Cols[0].Visible = false;
            //desabilita edição
            fg.Cols[1].AllowEditing = false;
            fg.Cols[2].AllowEditing = false;
            fg.Cols[3].AllowEditing = false;
            fg.Cols[4].AllowEditing = false;
            fg.Cols[5].AllowEditing = false;
            fg.Cols[6].AllowEditing = false;
            fg.Cols[7].AllowEditing = false;
            fg.Cols[8].AllowEditing = false;
            fg.Cols[8].AllowEditing = false;
            fg.Cols[9].AllowEditing = false;

            var cmdSQL = "";
            var @where = "";
            if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
            {
                @where += " and a.filial = :filial";
            }
            // The sign of valor picks the side. If valor is negative, the movement's account is
            // debited and the bank's account is credited; if positive, the other way round. The
            // amount is always shown as a positive number: for example, -150 gives debit =
            // movement account, credit = bank account, valor = 150. The formula uses column H
            // (';') as the separator and shows G with two decimals. The outer join (+) keeps
            // movements that have no matching movement type.
            cmdSQL = "select to_char(a.emissao, 'dd/mm/yyyy') emissao, " +
                     " case " +
                     "   when (a.valor < 0) then a.conta_contabil " +
                     "  else c.conta_contabil " +
                     " end debito, " +
                     "   case " +
                     "   when (a.valor > 0) then a.conta_contabil " +
                     "  else c.conta_contabil " +
                     " end credito, " +
                     "'' codhist, " +
                     "a.historico compl1, " +
                     "'' compl2, " +
                     " case " +
                     "   when (a.valor < 0) then a.valor * -1 " +
                     "  else a.valor " +
                     " end valor, " +
                     "       ';' fixo, " +
                     " '=CONCATENAR(TEXTO(A'||rownum||';\"DD/MM/AAAA\");H'||rownum||';B'||rownum||';H'||rownum||';C'||rownum||';H'||rownum||';D'||rownum||';H'||rownum||';E'||rownum||';\"|\";F'||rownum||';\"|\";H'||rownum||';TEXTO(G'||rownum||';\"0,00\");H'||rownum||')' formula " +
                     "  from cpag_movto_conta a, cpag_tipo_movto_conta b, cont_conta_banco c " +
                     " where a.empresa = " + _empresa +
                     " and A.TIPO_MOVTO = b.codigo(+) " +
                     "   and a.empresa = c.empresa " +
                     "   and a.filial = c.filial " +
                     "   and A.CONTA = C.CODIGO " +
                     "   and trunc(a.emissao) between :data_inicial " +
                     "   and :data_final " +
                     "   and trunc(a.emissao) < trunc(sysdate) " +
                     "   and a.titulo is null " +
                     "   and a.estorno is null " +
                     "   and a.valor <> 0 " +
                     @where +
                     " order by rownum asc";

            var conn = Classe.ConexaoBanco();
            var cmd = Classe.ConexaoComando(cmdSQL);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("data_inicial", OracleType.DateTime).Value = data_inicial.Value.Date;
            cmd.Parameters.Add("data_final", OracleType.DateTime).Value = data_final.Value.Date;
            if (@where.Length > 0)
            {
                cmd.Parameters.Add("filial", OracleType.Int32).Value = Convert.ToInt32(cbFilial.SelectedValue);
            }

            try
            {
                conn.Open();
                Classe.DBReader();
                var dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    var itemOrigem1 = "";
                    // The leading tab keeps hidden column 0 empty; the nine values fill columns 1
                    // to 9.
                    itemOrigem1 = "\t" + dr["emissao"] + "\t" +
                                       dr["debito"] + "\t" +
                                       dr["credito"] + "\t" +
                                       dr["codhist"] + "\t" +
                                       dr["compl1"] + "\t" +
                                       dr["compl2"] + "\t" +
                                       dr["valor"] + "\t" +
                                       dr["fixo"] + "\t" +
                                       dr["formula"];
                    fg.AddItem(itemOrigem1);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: " + ex);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }
            cmd.Dispose();
            conn.Dispose();
            conn.Close();
        }

        /// <summary>
        /// Runs the query that matches the type code: '0' for payments, '1' for receipts, '2' for
        /// bank movements. The codes are compared as strings because the type list returns them as
        /// text.
        /// </summary>
        private void BtGerarConsulta_1_Click(object sender, EventArgs e)
        {
            if (cbTipoLancamentos.SelectedValue.ToString() == "0")
            {
                pagamentos();
            }
            if (cbTipoLancamentos.SelectedValue.ToString() == "1")
            {
                recebimentos();
            }
            if (cbTipoLancamentos.SelectedValue.ToString() == "2")
            {
                movimentacao();
            }
            // Resets the cursor after the query, whichever branch ran.
            Cursor = Cursor.Current = Cursors.Default;
        }

        /// <summary>
        /// Saves the grid as it now stands to an .xls file chosen by the user. Any failure, such as
        /// a folder that cannot be written to, is shown as a permission message.
        /// </summary>
        private void BtExportarExcel_1_Click(object sender, EventArgs e)
        {
            try
            {
                DialogoBox.FileName = "Lancamentos.xls";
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

        /// <summary>
        /// Loads the session values first, because the title and branch queries below depend on
        /// _empresa, _filial and the user code.
        /// </summary>
        private void FormExpContabil_Load(object sender, EventArgs e)
        {
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            // Sets the range to the current month. For example, on day 17 of a 30-day month,
            // subtracting 16 days gives day 1; adding one month and subtracting one day gives day
            // 30.
            data_inicial.Text = DateTime.Now.AddDays(-(DateTime.Now.Day - 1)).ToShortDateString();
            data_final.Text = DateTime.Now.AddDays(-(DateTime.Now.Day - 1)).AddMonths(1).AddDays(-1).ToShortDateString();

            // Adds the session branch's trade name with its company/branch pair to the window
            // title.
            var dbQueryStr = "Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " +
                             _empresa + " and filial = " + _filial + "";
            var result = Classe.DBRetornaValor(dbQueryStr);
            Text = Text + " - " + result;

            // Lists only the branches this user is linked to in the current company, plus a -1
            // entry for all branches. The list is sorted by display name.
            dbQueryStr =
                "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa "+
                "from sist_empresa_usuario a, sist_empresa b "+
                "where(a.empresa = b.empresa) "+
                "and a.filial = b.filial "+
                "and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + _empresa +" "+
                "union all "+
                "select -1 codigo_empresa, 'Todas as filiais' nome_empresa "+
                "from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", dbQueryStr);
            // The -1 is given as a decimal so it matches the numeric value the query returns; this
            // selects "Todas as filiais" by default.
            cbFilial.SelectedValue = -1M;

            // The type codes are fixed text values. Sorting by name changes only the order they
            // are shown in, not the codes the Consultar button checks.
            dbQueryStr = "select '0' codigo, 'Pagamentos' nome from dual  "+
                "union all select '1' codigo, 'Recebimentos' nome from dual "+
                "union all select '2' codigo, 'Movimentação Bancária' nome from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbTipoLancamentos, "codigo", "nome", dbQueryStr);
            // Payments is preselected, so Consultar works without the user choosing a type.
            cbTipoLancamentos.SelectedValue = "0";

        }

        /// <summary>
        /// Disposes the designer's component container along with the form.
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
        /// Designer layout: a white filter panel docked at the top holds the branch, type and date
        /// fields and the two buttons. Below it, a tab control fills the rest of the form, and its
        /// single page holds painelGrade, where the grid is added later.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormExpContabil));
            this.panel1 = new System.Windows.Forms.Panel();
            this.LblTipoPedido = new System.Windows.Forms.Label();
            this.cbTipoLancamentos = new System.Windows.Forms.ComboBox();
            this.label1 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.cbFilial = new System.Windows.Forms.ComboBox();
            this.data_final = new System.Windows.Forms.DateTimePicker();
            this.data_inicial = new System.Windows.Forms.DateTimePicker();
            this.BtExportarExcel_1 = new System.Windows.Forms.Button();
            this.BtGerarConsulta_1 = new System.Windows.Forms.Button();
            this.c1DockingTab1 = new C1.Win.C1Command.C1DockingTab();
            this.GuiaLancamentos = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGrade = new System.Windows.Forms.Panel();
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).BeginInit();
            this.c1DockingTab1.SuspendLayout();
            this.GuiaLancamentos.SuspendLayout();
            this.SuspendLayout();
            // panel1
            this.panel1.BackColor = System.Drawing.Color.White;
            this.panel1.Controls.Add(this.LblTipoPedido);
            this.panel1.Controls.Add(this.cbTipoLancamentos);
            this.panel1.Controls.Add(this.label1);
            this.panel1.Controls.Add(this.label2);
            this.panel1.Controls.Add(this.label3);
            this.panel1.Controls.Add(this.cbFilial);
            this.panel1.Controls.Add(this.data_final);
            this.panel1.Controls.Add(this.data_inicial);
            this.panel1.Controls.Add(this.BtExportarExcel_1);
            this.panel1.Controls.Add(this.BtGerarConsulta_1);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(1025, 79);
            this.panel1.TabIndex = 0;
            // LblTipoPedido
            this.LblTipoPedido.AutoSize = true;
            this.LblTipoPedido.BackColor = System.Drawing.Color.White;
            this.LblTipoPedido.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblTipoPedido.Location = new System.Drawing.Point(31, 42);
            this.LblTipoPedido.Name = "LblTipoPedido";
            this.LblTipoPedido.Size = new System.Drawing.Size(32, 13);
            this.LblTipoPedido.TabIndex = 48;
            this.LblTipoPedido.Text = "Tipo";
            // cbTipoLancamentos
            this.cbTipoLancamentos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbTipoLancamentos.FormattingEnabled = true;
            this.cbTipoLancamentos.Location = new System.Drawing.Point(69, 39);
            this.cbTipoLancamentos.Name = "cbTipoLancamentos";
            this.cbTipoLancamentos.Size = new System.Drawing.Size(277, 21);
            this.cbTipoLancamentos.TabIndex = 47;
            // label1
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.White;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(30, 15);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(33, 13);
            this.label1.TabIndex = 46;
            this.label1.Text = "Filial";
            // label2
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.White;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(611, 11);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(14, 13);
            this.label2.TabIndex = 45;
            this.label2.Text = "à";
            // label3
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.White;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(375, 12);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(119, 13);
            this.label3.TabIndex = 44;
            this.label3.Text = "Período de emissão";
            // cbFilial
            this.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbFilial.FormattingEnabled = true;
            this.cbFilial.Location = new System.Drawing.Point(70, 12);
            this.cbFilial.Name = "cbFilial";
            this.cbFilial.Size = new System.Drawing.Size(277, 21);
            this.cbFilial.TabIndex = 41;
            // data_final
            this.data_final.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_final.Location = new System.Drawing.Point(632, 9);
            this.data_final.Name = "data_final";
            this.data_final.Size = new System.Drawing.Size(104, 20);
            this.data_final.TabIndex = 43;
            // data_inicial
            this.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_inicial.Location = new System.Drawing.Point(500, 9);
            this.data_inicial.Name = "data_inicial";
            this.data_inicial.Size = new System.Drawing.Size(104, 20);
            this.data_inicial.TabIndex = 42;
            // BtExportarExcel_1
            this.BtExportarExcel_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtExportarExcel_1.Image = ((System.Drawing.Image)(resources.GetObject("BtExportarExcel_1.Image")));
            this.BtExportarExcel_1.Location = new System.Drawing.Point(692, 35);
            this.BtExportarExcel_1.Name = "BtExportarExcel_1";
            this.BtExportarExcel_1.Size = new System.Drawing.Size(44, 29);
            this.BtExportarExcel_1.TabIndex = 40;
            this.BtExportarExcel_1.UseVisualStyleBackColor = true;
            this.BtExportarExcel_1.Click += new System.EventHandler(this.BtExportarExcel_1_Click);
            // BtGerarConsulta_1
            this.BtGerarConsulta_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtGerarConsulta_1.Location = new System.Drawing.Point(612, 35);
            this.BtGerarConsulta_1.Name = "BtGerarConsulta_1";
            this.BtGerarConsulta_1.Size = new System.Drawing.Size(74, 29);
            this.BtGerarConsulta_1.TabIndex = 39;
            this.BtGerarConsulta_1.Text = "Consultar";
            this.BtGerarConsulta_1.UseVisualStyleBackColor = true;
            this.BtGerarConsulta_1.Click += new System.EventHandler(this.BtGerarConsulta_1_Click);
            // c1DockingTab1
            this.c1DockingTab1.Controls.Add(this.GuiaLancamentos);
            this.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1DockingTab1.Indent = 0;
            this.c1DockingTab1.Location = new System.Drawing.Point(0, 79);
            this.c1DockingTab1.MultiLine = true;
            this.c1DockingTab1.Name = "c1DockingTab1";
            this.c1DockingTab1.SelectedIndex = 18;
            this.c1DockingTab1.Size = new System.Drawing.Size(1025, 497);
            this.c1DockingTab1.TabIndex = 24;
            this.c1DockingTab1.TabsSpacing = 5;
            this.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007;
            this.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue;
            this.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue;
            // GuiaLancamentos
            this.GuiaLancamentos.Controls.Add(this.painelGrade);
            this.GuiaLancamentos.Location = new System.Drawing.Point(1, 24);
            this.GuiaLancamentos.Name = "GuiaLancamentos";
            this.GuiaLancamentos.Size = new System.Drawing.Size(1023, 472);
            this.GuiaLancamentos.TabIndex = 1;
            this.GuiaLancamentos.Text = "Movimentações";
            // painelGrade
            this.painelGrade.BackColor = System.Drawing.Color.White;
            this.painelGrade.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGrade.Location = new System.Drawing.Point(0, 0);
            this.painelGrade.Name = "painelGrade";
            this.painelGrade.Size = new System.Drawing.Size(1023, 472);
            this.painelGrade.TabIndex = 22;
            // FormExpContabil
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1025, 576);
            this.Controls.Add(this.c1DockingTab1);
            this.Controls.Add(this.panel1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormExpContabil";
            this.Text = "Exportação de Movimentações para a Contabilidade - ";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormExpContabil_Load);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).EndInit();
            this.c1DockingTab1.ResumeLayout(false);
            this.GuiaLancamentos.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }

}
