/*
 * Builds a report of receivable and payable settlements ("baixas") for the logged-in company. It
 * shows them in a C1FlexGrid created in code, which can be printed or exported to Excel. The Load
 * handler reads the session's company and branch, titles the window, and fills the branch combo.
 * Each of the two report buttons clears the grid, sets up the same 20-column layout, and runs a
 * detail query. It then runs a totals query with the same date and branch parameters and appends
 * the totals as a final "TOTAIS" row. Both reports share one grid, so whichever button was pressed
 * last decides what printing and export output.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;

using System.Windows.Forms;

using System.Data.OracleClient;
using C1.Win.C1FlexGrid;
using ClasseBelvebex;
using ComboBelvebex;
using SControle;

using System.Drawing.Printing;
using Microsoft.VisualBasic;
using C1.Win.C1TrueDBGrid;
using System.Data.OleDb;
using C1.Win.C1Command;

using Microsoft.VisualBasic.CompilerServices;
namespace Belvebex
{
    public partial class FormRecPag : Form
    {

        /// <summary>
        /// The grid is built after InitializeComponent, because it is added to painelGrid, which
        /// must already exist.
        /// </summary>
        public FormRecPag()
        {
            InitializeComponent();
            InicializaFlex();

        }

        /// <summary>
        /// Creates the report grid in code rather than in the designer file and docks it to fill
        /// painelGrid, so it resizes with the form. This replaces the instance created by the field
        /// initializer, because field initializers run before the constructor body.
        /// </summary>
        private void InicializaFlex()
        {
            this.fg = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(this.fg)).BeginInit();
            this.SuspendLayout();
            // 
            // fg
            // 
            this.fg.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.fg.BackColor = System.Drawing.SystemColors.Window;
            // The column layout is replaced on each report button click (Cols.Count is reset to 20
            // there), so this initial layout only matters until a report is loaded.
            this.fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fg.Location = new System.Drawing.Point(8, 32);
            this.fg.Name = "fg";
            this.fg.Size = new System.Drawing.Size(536, 280);
            // Named cell styles: colours for fixed cells, highlight, search, frozen cells, empty
            // area, grand total and subtotal levels 0 to 5, separated by tabs.
            this.fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\t" +
        "Highlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlig" +
        "ht;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWo" +
        "rkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeCol" +
        "or:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{Back" +
        "Color:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;For" +
        "eColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4" +
        "{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDar" +
        "k;ForeColor:Black;}\t");
            this.fg.TabIndex = 0;
            // Dock Fill overrides the Anchor, Location and Size set above once the grid is inside
            // painelGrid.
            this.fg.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // The Click handler is not attached here; FormRecPag_Load attaches it after this grid
            // exists.
            this.painelGrid.Controls.Add(this.fg);
            ((System.ComponentModel.ISupportInitialize)(this.fg)).EndInit();
            this.ResumeLayout(false);

        }

        /// <summary>
        /// Database helper used for the window title query, connection and command creation, and
        /// reading single values; its Sessao is set in Load before any query runs.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private string ProgramaExecutar = "";
        public SControle.SControle SControle = new SControle.SControle();
        private readonly ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        private string Sessao = "";
        /// <summary>
        /// Company and branch codes copied from the session settings in Load. _empresa is bound as
        /// the :empresa parameter of every report query.
        /// </summary>
        private int _empresa;
        private int _filial;
        private string descricaoPrograma="";
        private C1.Win.C1FlexGrid.C1FlexGrid fg = new C1.Win.C1FlexGrid.C1FlexGrid();


        private string pode_gerar_titulo = "N";
        private string parametroCalculo = "N";


        /// <summary>
        /// Runs once when the form opens. It must finish before either report button is used,
        /// because it sets _empresa and fills cbFilial, and both report handlers read these.
        /// </summary>
        private void FormRecPag_Load(object sender, EventArgs e)
        {
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;
            String sql="";

            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            // The title value is the trade name followed by company/branch in parentheses, for
            // example "fantasia(1/2)" for company 1, branch 2.
            String titulo = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
            this.Text = this.Text + " - " + titulo;
            
            // Leaves only the hidden column 0 and the header row, so the grid shows empty until a
            // report button is pressed.
            fg.Cols.Count = 1;
            fg.Cols[0].Visible = false;

            fg.Rows.Count = 1;

            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            descricaoPrograma= Belvebex.Default.DescricaoPrograma;
            ProgramaExecutar = Belvebex.Default.PathPrograma;

            // Lists only the branches of the current company that the user is linked to in
            // sist_empresa_usuario. A UNION adds a row with code -1, "Todas as filiais", meaning
            // no branch filter. Sorting by the name column places that row among the others
            // alphabetically.
            sql = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + _empresa + " union all select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual  order by 2";
            
            Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", sql);

            // -1M is a decimal literal. OracleClient reads NUMBER columns as decimal, and
            // SelectedValue matching compares values with Equals, so an int -1 would not select
            // the "Todas as filiais" row.
            cbFilial.SelectedValue=-1M;


            fg.Styles.Highlight.BackColor = Color.Blue;
            fg.Styles.Highlight.ForeColor = Color.White;
            // With row selection and WithFocus, the whole clicked row is painted in the blue/white
            // highlight while the grid has focus.
            fg.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus;
            fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            

            // Wired here instead of in the designer because fg is created by InicializaFlex, not
            // by InitializeComponent.
            this.fg.Click +=
new System.EventHandler(this.fg_Click);
            Boolean AllowEdit = true;
            
            
            fg.Enabled = AllowEdit;

        }
        /// <summary>
        /// Prints whatever report is currently in the grid, scaled to the page width and shown
        /// first in a preview dialog.
        /// </summary>
        private void btImprimir_Click(object sender, EventArgs e)
        {
            PrintGridFlags opcoesImpressao = PrintGridFlags.FitToPageWidth |
       PrintGridFlags.ShowPreviewDialog;

            fg.PrintParameters.HeaderFont = new Font("Arial Narrow", 7, FontStyle.Bold);
            fg.PrintParameters.FooterFont = new Font("Arial Narrow", 7, FontStyle.Italic);

            String titulo = "";
            // Same company title as the window caption, queried again with the branch from the
            // session settings.
            titulo = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + BelvebexConecta.Default.CodigoFilial);

            // The header period is the month of the Recebidos start date, pdBaixaIni, for both
            // reports. In the footer, tabs split the text into sections, and {0} and {1} receive
            // the page number and the page count.
            fg.PrintGrid("rel2524", opcoesImpressao, titulo + "   Relatorio 2524 Periodo Inicial: " + pdBaixaIni.Value.ToString("MM/yyyy") + "\t\tImpresso em: " + System.Convert.ToDateTime(System.DateTime.Now) + "", "\tPágina {0} de {1}\tBelvebex Tecnologia");
      
        }

        /// <summary>
        /// Exports the current grid contents to an .xls file the user picks.
        /// </summary>
        private void BtExportarExcel_1_Click(object sender, EventArgs e)
        {
            try
            {
                DialogoBox.FileName = "rel2524.xls";
                DialogoBox.Filter = "Arquivos de Excel |*.xls";
                if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                {

                    // IncludeFixedCells writes the header row (row 0) as well. Any exception, not
                    // only a permission error, ends in the permission message below.
                    fg.SaveExcel(DialogoBox.FileName, FileFlags.IncludeFixedCells);
                    MessageBox.Show("Relatório exportado com sucesso");

                }
            }
            catch 
            {
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
            }
            
        }

        /// <summary>
        /// Re-applies the row highlight settings on every click. When the clicked cell is in column
        /// 15, it toggles column 16 of that row between "O" and "X" and swaps the image in column
        /// 15. Values other than "O" or "X" are left unchanged, and any exception, such as a null
        /// cell, is swallowed silently.
        /// </summary>
        private void fg_Click(object sender, System.EventArgs e)
        {

            try
            {



                fg.Styles.Highlight.BackColor = Color.Blue;
                fg.Styles.Highlight.ForeColor = Color.White;
                fg.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus;
                fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;

                if (  fg.Col == 15)
                {
                    //Clicou em Marcar ou Desmarcar
                    if (fg[fg.Row, 16].ToString() == ("O"))
                    {
                        fg[fg.Row, 16] = ("X");
                        fg.SetCellImage(fg.Row, 15, global::My.Resources.Resources.add_small);

                    }
                    else
                    {
                        if (fg[fg.Row, 16].ToString() == ("X"))
                        {
                            fg[fg.Row, 16] = ("O");
                            fg.SetCellImage(fg.Row, 15, global::My.Resources.Resources.exclui);
                        
                        }
                    }
                }



            }
            catch { }
        }

        /// <summary>
        /// Binds the parameters shared by the detail and totals queries. Only the date part of each
        /// picker is used, so with the SQL's trunc(a.data_baixa) the range covers whole days. For
        /// example, 01/03 to 31/03 includes a settlement at 18:00 on 31/03.
        /// </summary>
        private void AdicionaParametros(OracleCommand command, DateTime inicio, DateTime fim, String filial)
        {
            command.Parameters.Add("data_ini", OracleType.DateTime).Value = inicio.Date;
            command.Parameters.Add("data_fin", OracleType.DateTime).Value = fim.Date;
            command.Parameters.Add("empresa", OracleType.Int32).Value = _empresa;
            // The filial argument is the SQL fragment built by the caller, used here only as a
            // flag. The :filial parameter is added only when that fragment is non-empty, so the
            // bound parameters match the placeholders in the query. Its value comes from cbFilial.
            if (filial != "")
                command.Parameters.Add("filial", OracleType.Int32).Value = Convert.ToInt32(cbFilial.SelectedValue);
        }

        /// <summary>
        /// Loads the receivables report: one row per settlement whose settlement date falls within
        /// pdBaixaIni to pdBaixaFin, followed by a totals row.
        /// </summary>
        private void btTitulosRecebidos_Click(object sender, EventArgs e)
        {

            Int32 i = 0;
            // Removes data rows from the bottom up to row 1, so the remaining indexes stay valid
            // and the header row 0 is kept.
            for (i = (fg.Rows.Count - 1); i >= 1; i--)
                fg.RemoveItem(i);

            // Column 0 stays hidden from Load. Columns 1 to 19 follow the order of the fields in
            // the tab-separated row strings built below.
            fg.Cols.Count = 20;
            fg[0, 1] = "Título";
            fg[0, 2] = "Emissão";
            fg[0, 3] = "Data Baixa";
            fg[0, 4] = "Valor Titulo";
            fg[0, 5] = "Valor Recebido";
            fg[0, 6] = "Cliente";
            fg[0, 7] = "Nome Cliente";
            fg[0, 8] = "Representante";
            fg[0, 9] = "Pedido";
            fg[0, 10] = "Nota Fiscal";
            fg[0, 11] = "Juros";
            fg[0, 12] = "Descontos";
            fg[0, 13] = "Despesas";
            fg[0, 14] = "CPF / CNPJ";
            fg[0, 15] = "Conta";
            fg[0, 16] = "Nome Conta";
            fg[0, 17] = "Data Contábil";
            fg[0, 18] = "Tipo Baixa";
            fg[0, 19] = "Desc Tipo Baixa";

            // Representative and order columns are hidden by the payables report and must be made
            // visible again here, because both reports share the grid.
            fg.Cols[8].Visible = true;
            fg.Cols[9].Visible = true;

            fg.Cols[1].Width = 80;
            fg.Cols[2].Width = 80;
            fg.Cols[3].Width = 90;
            fg.Cols[4].Width = 90;
            fg.Cols[5].Width = 90;
            fg.Cols[6].Width = 90;
            fg.Cols[7].Width = 220;
            fg.Cols[8].Width = 220;
            fg.Cols[9].Width = 80;
            fg.Cols[10].Width = 80;
            fg.Cols[11].Width = 90;
            fg.Cols[12].Width = 90;
            fg.Cols[13].Width = 90;
            fg.Cols[14].Width = 110;
            fg.Cols[15].Width = 90;
            fg.Cols[16].Width = 150;
            fg.Cols[17].Width = 90;
            fg.Cols[18].Width = 90;
            fg.Cols[19].Width = 150;
   

            

            // Every data column is read-only; the grid is used only for display, printing and
            // export.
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
            fg.Cols[19].AllowEditing = false;
            


            String sql = "";

            String filial;


            // -1 is the "Todas as filiais" entry from Load: no branch filter. Any other branch
            // filters on the bank account's branch (a.filial_conta), not on the title's branch.
            if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
            {
                filial = " and a.filial_conta = :filial";
            }
            else
            { filial = ""; }


           

            // Joins each payment to its title, representative, customer, bank account and
            // settlement type. Rows are sorted by settlement date, then customer. Interest plus
            // fine and notary fees plus expenses are each summed in SQL into one column.
            sql = "select a.titulo, to_char(c.emissao,'dd/MM/yyyy') emissao, to_char(a.data_baixa,'dd/MM/yyyy') data_baixa," +
                "c.valor, a.valor_pago, a.cliente,  e.nome nome_cliente,d.nome||' - '||a.repres representante, c.pedido, c.nota_fiscal, a.juros + a.multa juros, a.descontos,a.cartorio + a.despesas despesas, e.cpf_cnpj,"+
                  " a.conta, F.NOME,to_char(a.data_contabil,'dd/MM/yyyy') data_contabil, g.codigo tipo_baixa, g.descricao desc_tipo_baixa from crec_titulo_pagto a, crec_titulo c, v_coml_repres d, "+
                    "    v_coml_cliente e, cont_conta_banco f , crec_tipo_baixa g where trunc(a.data_baixa) between :data_ini and :data_fin " +
                    " and a.empresa = :empresa and c.empresa = a.empresa " +
                     " and c.filial = a.filial " +
                     " and c.titulo = a.titulo " +
                     " and d.codigo = a.repres " +
                     " and f.empresa = a.empresa " +
                     " and f.filial = a.filial_conta " +
                     " and f.codigo = a.conta " +
                     " and e.codigo = a.cliente " +
                     " and g.codigo = a.tipo_baixa " + filial +
                     " order by a.data_baixa asc, a.cliente asc ";



            OracleConnection conn = new OracleConnection();
            OracleCommand command = new OracleCommand();
            OracleDataReader reader;
            Double L;
            String v1, v2, v3;
            String conteudo;

            // The connection and command come from the shared Classe helper. The command is then
            // attached to this connection explicitly before the parameters are bound.
            conn = Classe.ConexaoBanco();
            command = Classe.ConexaoComando(sql);
            command.Connection = conn;
            command.CommandType = CommandType.Text;
            AdicionaParametros(command, pdBaixaIni.Value, pdBaixaFin.Value, filial);

            
            try
            {
                conn.Open();
                reader = Classe.DBReader();
                reader = command.ExecuteReader();

                while (reader.Read()) {
                    // Values are parsed and formatted with the current culture. For example,
                    // 1234.5 becomes "1,234.50" in a culture using comma grouping and a period
                    // decimal point. A null value gives empty text, which throws and goes to the
                    // error message below.
                    L = Convert.ToDouble(reader["valor"].ToString());
                    v1 = L.ToString("###,###,##0.00");
                    L = Convert.ToDouble(reader["valor_pago"].ToString());
                    v2 = L.ToString("###,###,##0.00");

                    conteudo = "";

                    // The leading tab leaves hidden column 0 empty, so the title lands in column
                    // 1. Each following tab moves to the next column, in the header order set
                    // above.
                    conteudo = "\t" + reader["titulo"] +
                        "\t" + reader["emissao"] +
                        "\t" + reader["data_baixa"] +
                        "\t" + v1 +
                        "\t" + v2 +
                        "\t" + reader["cliente"] +
                        "\t" + reader["nome_cliente"] +
                        "\t" + reader["representante"] +
                        "\t" + reader["pedido"] +
                        "\t" + reader["nota_fiscal"] +
                        "\t" + reader["juros"] +
                        "\t" + reader["descontos"] +
                        "\t" + reader["despesas"] +
                        "\t" + reader["cpf_cnpj"] +
                        "\t" + reader["conta"] +
                        "\t" + reader["nome"] +
                        "\t" + reader["data_contabil"] +
                        "\t" + reader["tipo_baixa"] +
                        "\t" + reader["desc_tipo_baixa"];


                    fg.AddItem(conteudo);
                    
                }
            }
            catch (Exception ex)
            {
                // On any error, the rows already added stay in the grid. The totals query below
                // still runs.
                MessageBox.Show("Erro: " + ex);
                command.Dispose();
                conn.Dispose();
                conn.Close();
            }

            command.Dispose();
            conn.Dispose();
            conn.Close();

             // Totals use the same date range, company and branch filter as the detail query,
             // through the same parameter binding.
             sql = "select sum(c.valor) valor, sum(a.valor_pago) valor_pago, sum(c.saldo) saldo from crec_titulo_pagto a, crec_titulo c, v_coml_repres d,  "+
                   "   v_coml_cliente e where trunc(a.data_baixa) between :data_ini and :data_fin " +
                    " and a.empresa = :empresa and c.empresa = a.empresa " +
                     " and c.filial = a.filial " +
                     " and c.titulo = a.titulo " +
                     " and d.codigo = a.repres " +
                     " and e.codigo = a.cliente " + filial ;
                    
        

            conn = Classe.ConexaoBanco();
            command = Classe.ConexaoComando(sql);
            command.Connection = conn;
            command.CommandType = CommandType.Text;
            AdicionaParametros(command, pdBaixaIni.Value, pdBaixaFin.Value, filial);

            try
            {

                conn.Open();

                OracleDataReader reader2;

                reader2 = Classe.DBReader();
                reader2 = command.ExecuteReader();

                while (reader2.Read())
                {

                    // With no matching settlements, the sums come back null and converting the
                    // empty text throws. The exception is swallowed, so L stays 0 and the row
                    // shows 0.00.
                    L = 0;
                    try {L = Convert.ToDouble(reader2["valor"].ToString());} catch{}
                    v1 = L.ToString("###,###,##0.00");

                    try { L = Convert.ToDouble(reader2["valor_pago"].ToString()); } catch { }
                    v2 = L.ToString("###,###,##0.00");

                    try { L = Convert.ToDouble(reader2["saldo"].ToString()); }catch{}
                    v3 = L.ToString("###,###,##0.00");

                    conteudo = "";

                    // The totals row fills only the first columns: the label in column 1 and the
                    // title and received sums under "Valor Titulo" and "Valor Recebido". The
                    // remaining columns are left empty.
                    conteudo = "\t" + "TOTAIS" +
                        "\t" + "" +
                        "\t" + "" +
                        "\t" + v1 +
                        "\t" + v2 +
                        "\t" + "" +
                        "\t" + "" +
                        "\t" + "" +
                        "\t" + "" +
                        "\t" + "";


                    fg.AddItem(conteudo);





                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: " + ex);
                command.Dispose();
                conn.Dispose();
                conn.Close();
            }

            command.Dispose();
            conn.Dispose();
            conn.Close();




        }

        /// <summary>
        /// Loads the payables report for pdBaixaIni2 to pdBaixaFin2. It uses the same grid layout
        /// and the same flow as the receivables report, but reads supplier payments.
        /// </summary>
        private void btTitulosPagos_Click(object sender, EventArgs e)
        {

            Int32 i = 0;
            for (i = (fg.Rows.Count - 1); i >= 1; i--)
                fg.RemoveItem(i);

            fg.Cols.Count = 20;
            fg[0, 1] = "Título";
            fg[0, 2] = "Emissão";
            fg[0, 3] = "Data Baixa";
            fg[0, 4] = "Valor Titulo";
            fg[0, 5] = "Valor Pago";
            fg[0, 6] = "Fornecedor";
            fg[0, 7] = "Nome Fornecedor";
            fg[0, 8] = "Representante";
            fg[0, 9] = "Pedido";
            fg[0, 10] = "Nota Fiscal";
            fg[0, 11] = "Juros";
            fg[0, 12] = "Descontos";
            fg[0, 13] = "Despesas";
            fg[0, 14] = "CPF / CNPJ";
            fg[0, 15] = "Conta";
            fg[0, 16] = "Nome Conta";
            fg[0, 17] = "Data Contábil";
            fg[0, 18] = "Tipo Baixa";
            fg[0, 19] = "Desc Tipo Baixa";

            // Payables have no representative or order, so these columns are hidden. The
            // receivables report shows them again.
            fg.Cols[8].Visible = false;
            fg.Cols[9].Visible = false;

            fg.Cols[1].Width = 80;
            fg.Cols[2].Width = 80;
            fg.Cols[3].Width = 90;
            fg.Cols[4].Width = 90;
            fg.Cols[5].Width = 90;
            fg.Cols[6].Width = 90;
            fg.Cols[7].Width = 220;
            fg.Cols[8].Width = 220;
            fg.Cols[9].Width = 80;
            fg.Cols[10].Width = 80;
            fg.Cols[11].Width = 90;
            fg.Cols[12].Width = 90;
            fg.Cols[13].Width = 90;
            fg.Cols[14].Width = 110;
            fg.Cols[15].Width = 90;
            fg.Cols[16].Width = 150;
            fg.Cols[17].Width = 90;
            fg.Cols[18].Width = 90;
            fg.Cols[19].Width = 150;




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
            fg.Cols[19].AllowEditing = false;


            String sql = "";

            String filial;


            if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
            {
                filial = " and a.filial_conta = :filial";
            }
            else
            { filial = ""; }




            // Supplier columns are aliased as cliente and nome_cliente, so the row-building code
            // can use the same field names as the receivables report. Representative and order are
            // the constant 0, and the accounting date is the settlement date. Settlement types are
            // still read from crec_tipo_baixa.
            sql = @"select a.titulo, to_char(c.emissao,'dd/MM/yyyy') emissao, to_char(a.data_baixa,'dd/MM/yyyy') data_baixa,
                    c.valor, a.valor_pago, a.fornecedor cliente,  
                    e.nome nome_cliente,
                    0 representante, 
                    0 pedido, c.nota_fiscal, 
                    a.juros + a.multa juros, 
                    a.descontos,
                    a.cartorio + a.despesas despesas,
                    e.cpf_cnpj, a.conta, F.NOME,  
                    to_char(a.data_baixa,'dd/MM/yyyy') data_contabil, g.codigo tipo_baixa, g.descricao desc_tipo_baixa 
                    from cpag_titulo_pagto a, cpag_titulo c, 
                         v_cpag_fornecedor e, cont_conta_banco f, crec_tipo_baixa g  where trunc(a.data_baixa) between :data_ini and :data_fin " +
                    " and a.empresa = :empresa and c.empresa = a.empresa " +
                     " and c.filial = a.filial " +
                     " and c.titulo = a.titulo " +
                     " and e.codigo = a.fornecedor " +
                     " and f.empresa = a.empresa " +
                     " and f.filial = a.filial_conta " +
                     " and f.codigo = a.conta " +
                     " and g.codigo = a.tipo_baixa " + filial +
                     " order by a.data_baixa asc, a.fornecedor asc ";



            OracleConnection conn = new OracleConnection();
            OracleCommand command = new OracleCommand();
            OracleDataReader reader;
            Double L;
            String v1, v2, v3;
            String conteudo;

            conn = Classe.ConexaoBanco();
            command = Classe.ConexaoComando(sql);
            command.Connection = conn;
            command.CommandType = CommandType.Text;
            // Unlike the receivables report, the dates come from the second pair of pickers, in
            // the "Titulos Pagos" group.
            AdicionaParametros(command, pdBaixaIni2.Value, pdBaixaFin2.Value, filial);


            try
            {
                conn.Open();
                reader = Classe.DBReader();
                reader = command.ExecuteReader();

                while (reader.Read())
                {
                    L = Convert.ToDouble(reader["valor"].ToString());
                    v1 = L.ToString("###,###,##0.00");
                    L = Convert.ToDouble(reader["valor_pago"].ToString());
                    v2 = L.ToString("###,###,##0.00");

                    conteudo = "";

                    conteudo = "\t" + reader["titulo"] +
                        "\t" + reader["emissao"] +
                        "\t" + reader["data_baixa"] +
                        "\t" + v1 +
                        "\t" + v2 +
                        "\t" + reader["cliente"] +
                        "\t" + reader["nome_cliente"] +
                        "\t" + reader["representante"] +
                        "\t" + reader["pedido"] +
                        "\t" + reader["nota_fiscal"] +
                        "\t" + reader["juros"] +
                        "\t" + reader["descontos"] +
                        "\t" + reader["despesas"] +
                        "\t" + reader["cpf_cnpj"] +
                        "\t" + reader["conta"] +
                        "\t" + reader["nome"] +
                        "\t" + reader["data_contabil"] +
                        "\t" + reader["tipo_baixa"] +
                        "\t" + reader["desc_tipo_baixa"];


                    fg.AddItem(conteudo);

                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: " + ex);
                command.Dispose();
                conn.Dispose();
                conn.Close();
            }

            command.Dispose();
            conn.Dispose();
            conn.Close();

            // Totals over supplier payments, filtered by the same date, company and branch
            // parameters as the detail query above.
            sql = @"select sum(c.valor) valor, sum(a.valor_pago) valor_pago, sum(c.saldo) saldo 
                    from cpag_titulo_pagto a, cpag_titulo c,
                               v_cpag_fornecedor e where trunc(a.data_baixa) between :data_ini and :data_fin " +
                    " and a.empresa = :empresa and c.empresa = a.empresa " +
                     " and c.filial = a.filial " +
                     " and c.titulo = a.titulo " +
                     " and e.codigo = a.fornecedor " + filial;



            conn = Classe.ConexaoBanco();
            command = Classe.ConexaoComando(sql);
            command.Connection = conn;
            command.CommandType = CommandType.Text;
            AdicionaParametros(command, pdBaixaIni2.Value, pdBaixaFin2.Value, filial);

            try
            {

                conn.Open();

                OracleDataReader reader2;

                reader2 = Classe.DBReader();
                reader2 = command.ExecuteReader();

                while (reader2.Read())
                {

                    // L starts at 0, so that an empty sum (no payments in the period) displays as
                    // 0.00 instead of failing.
                    L = 0;
                    try { L = Convert.ToDouble(reader2["valor"].ToString()); } catch { }
                    v1 = L.ToString("###,###,##0.00");

                    try { L = Convert.ToDouble(reader2["valor_pago"].ToString()); } catch { }
                    v2 = L.ToString("###,###,##0.00");

                    try { L = Convert.ToDouble(reader2["saldo"].ToString()); } catch { }
                    v3 = L.ToString("###,###,##0.00");

                    conteudo = "";

                    // The same totals row layout as the receivables report. Here column 5 is
                    // headed "Valor Pago".
                    conteudo = "\t" + "TOTAIS" +
                        "\t" + "" +
                        "\t" + "" +
                        "\t" + v1 +
                        "\t" + v2 +
                        "\t" + "" +
                        "\t" + "" +
                        "\t" + "" +
                        "\t" + "" +
                        "\t" + "";


                    fg.AddItem(conteudo);





                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: " + ex);
                command.Dispose();
                conn.Dispose();
                conn.Close();
            }

            command.Dispose();
            conn.Dispose();
            conn.Close();

        }
    }
}
