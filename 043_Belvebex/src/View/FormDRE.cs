/*
 * Builds the DRE report in a C1FlexGrid from Oracle queries and lets the user export or print what
 * the grid shows. FormDRE_Load reads the company, branch and session from the BelvebexConecta
 * settings and fills the period-type and sector combos. The emit button's call to DRE_modelo1
 * needs that done first, since every query embeds _empresa and _filial and reads both combos.
 * DRE_modelo1 clears the grid and appends rows block by block, each block opening its own
 * connection through Classe, while local running totals feed the computed result rows. Export and
 * print work on the grid exactly as DRE_modelo1 left it.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Telerik.WinControls.UI;
using System.Data.OracleClient;
using Belvebex.My;
using ClasseBelvebex;
using Telerik.WinControls.Data;
using ComboBelvebex;
using C1.Win.C1FlexGrid;

namespace Belvebex.View
{
    public partial class FormDRE : Form
    {
        /// <summary>
        /// Helper behind every query in this form: it supplies connections, commands, readers and
        /// single-value lookups. FormDRE_Load copies the session into it before its first lookup.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        /// <summary>
        /// Company code read from settings in FormDRE_Load and concatenated straight into the text
        /// of each report query; until Load runs it holds 0.
        /// </summary>
        private int _empresa;
        /// <summary>
        /// Branch code, set alongside _empresa in FormDRE_Load. It goes into the second argument of
        /// every f_cust_valor_dre call and into the caption lookup.
        /// </summary>
        private int _filial;
        private readonly ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();

        private string ProgramaExecutar = "";
        
        public SControle.SControle SControle = new SControle.SControle();
        /// <summary>
        /// Session value copied from BelvebexConecta in FormDRE_Load and handed to Classe before
        /// any database call.
        /// </summary>
        private string Sessao = "";

        private string descricaoPrograma = "";

        /// <summary>
        /// The grid that holds the whole report. The instance created here is replaced in
        /// InicializaFlex, and only that replacement is placed in painelGrid, so every later method
        /// works on the replacement.
        /// </summary>
        C1.Win.C1FlexGrid.C1FlexGrid fg = new C1.Win.C1FlexGrid.C1FlexGrid();
        /// <summary>
        /// Scratch cell range reused by DRE_modelo1 to select the newest row and give it a named
        /// style. It spans columns 0 to 3 for the header and 0 to 4 elsewhere, and nothing reads it
        /// between rows.
        /// </summary>
        C1.Win.C1FlexGrid.CellRange rg;
        string pode_gerar_titulo = "N";
        string parametroCalculo = "N";
        /// <summary>
        /// Program description from Belvebex.Default, set in FormDRE_Load and used as the first
        /// part of the window caption.
        /// </summary>
        string tituloPrograma = "";
        /// <summary>
        /// Text of the header row, rebuilt from scratch at the start of each DRE_modelo1 run, so
        /// nothing carries over between runs.
        /// </summary>
        string cabecalho = "";
        /// <summary>
        /// CNPJ of the current company and branch, read from sist_empresa in FormDRE_Load; it stays
        /// empty until Load has run.
        /// </summary>
        public string cnpj_empresa = "";

        public FormDRE()
        {
            // Designer setup has to come first, because InicializaFlex adds the grid to
            // painelGrid, which InitializeComponent creates.
            InitializeComponent();
            InicializaFlex();
        }

        /// <summary>
        /// Builds the grid in code and docks it inside painelGrid. BeginInit/EndInit on the grid
        /// and SuspendLayout/ResumeLayout on the form bracket the property changes, so layout runs
        /// once at the end instead of after each setting.
        /// </summary>
        private void InicializaFlex()
        {
            fg = new C1.Win.C1FlexGrid.C1FlexGrid();

            ((System.ComponentModel.ISupportInitialize)fg).BeginInit();
            this.SuspendLayout();
            // 
            // fg
            // 
            fg.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            fg.BackColor = System.Drawing.SystemColors.Window;
            // The column count set here is temporary. FormDRE_Load cuts the grid to one hidden
            // column, and DRE_modelo1 then sets five.
            fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            fg.Location = new System.Drawing.Point(8, 32);
            fg.Name = "fg";
            fg.Size = new System.Drawing.Size(536, 280);
            // Tab-separated definitions of the grid's built-in styles (Fixed, Highlight, Frozen,
            // the subtotal levels and so on). DRE_modelo1 later adds its own named styles to this
            // same collection and looks them up by name.
            fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\t" +
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlig" +
            "ht;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWor" +
            "kspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor" +
            ":White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackCol" +
            "or:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeCol" +
            "or:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackC" +
            "olor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeC" +
            "olor:Black;}\t");
            fg.TabIndex = 0;
            // Dock Fill takes over from the Anchor, Location and Size set above, so the grid
            // always fills painelGrid, which itself fills the space above panel1 inside gpItens.
            fg.Dock = System.Windows.Forms.DockStyle.Fill;
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // Adding the grid to painelGrid is what puts it on screen; before this line it exists
            // only in memory.
            painelGrid.Controls.Add(fg);
            ((System.ComponentModel.ISupportInitialize)fg).EndInit();
            this.ResumeLayout(false);
        }

        private void AdicionaParametros(OracleCommand cmd, string vSql)
        {
            // Convert.ToString turns a null selection into an empty string instead of throwing.
            // FormDRE_Load preselects "1", so in normal use a code is present.
            cmd.Parameters.Add(new OracleParameter("tipo_periodo", Convert.ToString(cbTipoPeriodo.SelectedValue)));
            // Requires cbSetor to have a selection, because SelectedValue.ToString() is called on
            // it; FormDRE_Load preselects -1 for that reason.
            if (vSql.Contains(":setor"))
                cmd.Parameters.Add(new OracleParameter("setor", cbSetor.SelectedValue.ToString()));
        }

        /// <summary>
        /// Rebuilds the report from scratch using the current dates, period type and sector. For
        /// tipo_dre groups 1 to 7 it appends a gray summary row from a SUM query, then that group's
        /// detail accounts with nivel above 1 and a positive value. Group 8 gets detail rows only.
        /// Local totals produce the computed rows: RECEITA LÍQUIDA, LUCRO BRUTO, the result before
        /// IRPJ/CSLL and RESULTADO LÍQUIDO. The order of the blocks below is the order of rows in
        /// the grid.
        /// </summary>
        private void DRE_modelo1()
        {
            // Removes rows from the bottom up to index 1, so the index of each row still to be
            // removed stays valid. Row 0, the single row left by FormDRE_Load, is kept, and the
            // header lands in row 1 on every run.
            int vTotalRows = fg.Rows.Count - 1;
            for (int i = vTotalRows; i > 0; i--)
            {
                fg.RemoveItem(i);
            }
            //cria um estilo e aplica os atributos de formatação para linhas de grupo
            
            CellStyle csred = fg.Styles.Add("vermelho");
            // Named styles that later rows refer to by string: "cinza" for summary and total rows,
            // "laranja" for nivel 2 accounts, "amarelo" for nivel 3 accounts and "Centraliza" for
            // the header. They are added again on every run of this method.
            CellStyle csyellow = fg.Styles.Add("amarelo");
            CellStyle csgreen = fg.Styles.Add("verde");
            CellStyle csgray = fg.Styles.Add("cinza");
            CellStyle csbrow = fg.Styles.Add("laranja");
            CellStyle cs = fg.Styles.Add("Borda");
            CellStyle cs2 = fg.Styles.Add("Negrito");
            CellStyle cs3 = fg.Styles.Add("Centraliza");

            csred.ForeColor = System.Drawing.Color.Red;
            // "cinza" gets bold 8.25 pt sans-serif text, centered, on LightSteelBlue. Summary rows
            // repeat their label in columns 2 and 3 and merge them, so centering puts the label in
            // the middle of the merged cell.
            csgray.Font = new System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25F, (System.Drawing.FontStyle.Bold));
            csgray.TextAlign = TextAlignEnum.CenterCenter;

            csgray.BackColor = Color.LightSteelBlue;
            csbrow.BackColor = System.Drawing.Color.Bisque;
            csyellow.BackColor = Color.LightYellow;
            csgreen.ForeColor = Color.Green;

            cs2.Font = new System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25F, (System.Drawing.FontStyle.Bold));
            // "Centraliza" is bold and centered like "cinza" but keeps the default background;
            // only the header row uses it.
            cs3.Font = new System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25F, (System.Drawing.FontStyle.Bold));
            cs3.TextAlign = TextAlignEnum.CenterCenter;
            cs.Border.Style = BorderStyleEnum.Inset; 

            // Five columns are set next. Column 0 stays blank in every row because each row string
            // starts with a tab. Column 1 holds the sector, column 2 the account code, column 3
            // the title and column 4 the formatted value.
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            //Formata o grid
            fg.Cols.Count = 5;
            //Cria as celulas Mescladas do cabeçalho
            cabecalho = "\tSetor\tDRE - Demonstração do Resultado\tDRE - Demonstração do Resultado";

            // Repeats the title so that neighboring header cells hold identical text, which free
            // merging then draws as one wide cell beside "Setor".
            for (int i = 2; i <= 5; i++)
            {
                cabecalho = cabecalho + "\tDRE - Demonstração do Resultado";
            }

            fg.AddItem(cabecalho);
            fg.AllowMerging = AllowMergingEnum.Free;
            // With AllowMerging set to Free, neighboring cells of equal text merge only in rows
            // whose own AllowMerging is true. That is why each summary row turns it on right after
            // being added.
            fg.Rows[fg.Rows.Count - 1].AllowMerging = true;
            // Styles columns 0 to 3 of the header row; column 4 keeps its default look.
            rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 3);
            rg.Style = fg.Styles["Centraliza"];
            // After this no row is fixed, so the header scrolls with the data and takes its look
            // only from "Centraliza".
            fg.Rows.Fixed = 0;

            // Column 0 gets no width here, since it only ever holds empty text.
            fg.Cols[1].Width = 110;
            fg.Cols[2].Width = 110;
            fg.Cols[3].Width = 310;
            fg.Cols[4].Width = 140;

            
            // Columns 1 to 4 are read-only; the report is rebuilt from queries each time, never
            // edited in place.
            fg.Cols[1].AllowEditing = false;
            fg.Cols[2].AllowEditing = false;
            fg.Cols[3].AllowEditing = false;
            fg.Cols[4].AllowEditing = false;

            // Values are right-aligned, so amounts of different lengths line up by their last
            // digit.
            fg.Cols[4].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;

            string vSql = "";
            string vSqlSetor = "";
            if (cbSetor.SelectedValue.ToString() != "-1")
              vSqlSetor= vSqlSetor+ " and setor = :setor ";

            // Running totals, one per summary row: a is RECEITA BRUTA, a1 DEDUÇÕES, a2 RECEITA
            // LÍQUIDA, a3 CUSTO DE VENDAS and a4 LUCRO BRUTO, which is later overwritten with the
            // result before IRPJ/CSLL. a5, a6 and a7 hold the administrative, sales and financial
            // expenses, and a8 and a9 are declared further down. A group whose query fails or
            // returns NULL leaves its total at 0.
            double v_valor_total_a = 0;
            double v_valor_total_a1 = 0;
            double v_valor_total_a2 = 0;
            double v_valor_total_a3 = 0;
            double v_valor_total_a4 = 0;
            double v_valor_total_a5 = 0;
            double v_valor_total_a6 = 0;
            double v_valor_total_a7 = 0;
            //Cria a linha 1  
            vSql = "select  sum(f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   2,  -1)) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and nivel = 3 " +
                   " and tipo_dre = 1 " +
                   "";

            // Summary query for group 1. For all sectors it sums f_cust_valor_dre over nivel 3
            // accounts. With a sector chosen, the nivel test is replaced by setor = :setor, so
            // accounts of any nivel in that sector are summed. Dates go into the text as
            // dd/MM/yyyy literals, while the period type is bound. Here and in the group 1 detail
            // query the seventh function argument is 2; every later block passes 1.
            if (cbSetor.SelectedValue.ToString() != "-1")
            {
                vSql = "select  sum(f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   2,  -1)) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and setor = :setor" +
                   " and tipo_dre = 1 " +
                   "";
            }
               
            
            // Each block repeats this setup: a fresh connection from Classe, a command built from
            // the text, then the bound parameters. conn and cmd are released after the block and
            // reassigned for the next one.
            OracleConnection conn = Classe.ConexaoBanco();
            OracleCommand cmd = Classe.ConexaoComando(vSql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            AdicionaParametros(cmd, vSql);

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    double v_valor = 0;
                    try
                    {
                        // The value's text is parsed back with the current culture, the same
                        // culture that turned the Oracle decimal into text.
                        v_valor = Convert.ToDouble(dr["valor"].ToString());
                    }
                    catch { }

                    // Formats with the current culture, so 1234567.5 prints as "1,234,567.50"
                    // under en-US and "1.234.567,50" under pt-BR. The "0" before the decimal point
                    // keeps a leading zero, so 0.5 prints as "0.50".
                    string vValor = "R$ " + v_valor.ToString("###,###,##0.00");
                    v_valor_total_a = v_valor_total_a + v_valor;
                    string vGrid = "";
                    // Column 0 and the sector column are empty, and the label goes into both
                    // columns 2 and 3 so that merging shows it once across them.
                    vGrid = "\t\t" + "RECEITA BRUTA (+)" + "\t" + "RECEITA BRUTA (+)" + "\t" + vValor;
                    fg.AddItem(vGrid);
                    //formatar a ultima linha "Rows.Fixed - 1" na mão das celulas mesclada;
                    fg.AllowMerging = AllowMergingEnum.Free;
                    // Turns merging on for this summary row and styles the whole row, columns 0 to
                    // 4, gray.
                    fg.Rows[fg.Rows.Count - 1].AllowMerging = true;
                    rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                    rg.Style = fg.Styles["cinza"];
                }
            }
            catch (Exception exc)
            {
                // Shows the full exception text, then the method carries on with the next block.
                // The report still completes, with this group's rows missing and its total left
                // where it was.
                MessageBox.Show("Erro: " + exc);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            // Releases this block's command and connection on the normal path before the variables
            // are pointed at the next block's objects.
            cmd.Dispose();
            conn.Dispose();
            conn.Close();
            //Cria a linha 2

            vSql = "select  F_DESCRICAO_CUST_SETOR(empresa, setor) setor, codigo, nivel, titulo, tipo_dre, f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   2,  -1) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and nivel > 1 " +
                   " and tipo_dre = 1 " + vSqlSetor + " and f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   2,  -1) > 0" +
                   " order by to_char(codigo) " +
                   "";

            // Detail query for group 1: accounts with nivel above 1 whose function value is above
            // 0, so accounts at zero or below are left out. Ordering by to_char(codigo) sorts
            // codes as text, so "10" comes before "2". The sector clause comes from vSqlSetor.
            conn = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(vSql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            AdicionaParametros(cmd, vSql);

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    double v_valor = 0;
                    try
                    {
                        v_valor = Convert.ToDouble(dr["valor"].ToString());
                    }
                    catch { }

                    string vValor = "R$ " + v_valor.ToString("###,###,##0.00");
                    string vGrid = "";
                    // Detail rows fill all four visible columns: sector description, account code,
                    // title and formatted value.
                    vGrid = "\t" + dr["setor"] + "\t" + dr["codigo"] + "\t" + dr["titulo"] + "\t" + vValor;
                    fg.AddItem(vGrid);

                    // Colors rows by account level: nivel 2 gets Bisque ("laranja") and nivel 3
                    // gets LightYellow ("amarelo"); any other level keeps the default style. Both
                    // checks compare text, so the level must come back as "2" or "3".
                    if (dr["nivel"].ToString() == "2")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["laranja"];
                    }
                    if (dr["nivel"].ToString() == "3")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["amarelo"];
                    }

                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro: " + exc);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            cmd.Dispose();
            conn.Dispose();
            conn.Close();
            //Cria a linha 3
            vSql = "select  sum(f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1)) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and nivel = 3 " +
                   " and tipo_dre = 2 " +
                   "";

            // Group 2 summary (DEDUÇÕES), built like group 1 but with 1 as the seventh function
            // argument.
            if (cbSetor.SelectedValue.ToString() != "-1")
            {
                vSql = "select  sum(f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1)) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and setor = :setor" +
                   " and tipo_dre = 2 " +
                   "";
            }

            conn = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(vSql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            AdicionaParametros(cmd, vSql);

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    double v_valor = 0;
                    try
                    {
                        v_valor = Convert.ToDouble(dr["valor"].ToString());
                    }
                    catch { }

                    // The row prints the running total v_valor_total_a1 rather than vValor. With
                    // the single row a SUM returns, the two are equal.
                    string vValor = "R$ " + v_valor.ToString("###,###,##0.00");
                    v_valor_total_a1 = v_valor_total_a1 + v_valor;
                    string vGrid = "";
                    vGrid = "\t\t" + "DEDUÇÕES E ABATIMENTOS  (-)" + "\t" + "DEDUÇÕES E ABATIMENTOS  (-)" + "\t" + "R$ " + v_valor_total_a1.ToString("###,###,##0.00");
                    fg.AddItem(vGrid);

                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro: " + exc);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            cmd.Dispose();
            conn.Dispose();
            conn.Close();
            // Merging and the gray style are applied after the loop to whichever row is last.
            // Normally that is the DEDUÇÕES row, but if the query failed before AddItem it is the
            // last row of the previous block. Groups 4 to 7 follow the same pattern.
            fg.AllowMerging = AllowMergingEnum.Free;
            fg.Rows[fg.Rows.Count - 1].AllowMerging = true;
            rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
            rg.Style = fg.Styles["cinza"];
            //Cria a linha 4

            vSql = "select  F_DESCRICAO_CUST_SETOR(empresa, setor) setor, codigo, nivel, titulo, tipo_dre, f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1) valor " +
                  " from cust_plano_contas " +
                  " where empresa = " + _empresa + " and nivel > 1 " +
                  " and tipo_dre = 2 " + vSqlSetor + " and f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1) > 0" +
                  " order by to_char(codigo) " +
                   "";

            // Detail rows of group 2, with the same filter, order and coloring as group 1's detail
            // block.
            conn = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(vSql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            AdicionaParametros(cmd, vSql);

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    double v_valor = 0;
                    try
                    {
                        v_valor = Convert.ToDouble(dr["valor"].ToString());
                    }
                    catch { }

                    string vValor = "R$ " + v_valor.ToString("###,###,##0.00");
                    string vGrid = "";
                    vGrid = "\t" + dr["setor"] + "\t" + dr["codigo"] + "\t" + dr["titulo"] + "\t" + vValor;
                    fg.AddItem(vGrid);
                    if (dr["nivel"].ToString() == "2")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["laranja"];
                    }
                    if (dr["nivel"].ToString() == "3")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["amarelo"];
                    }

                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro: " + exc);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            cmd.Dispose();
            conn.Dispose();
            conn.Close();
            //Cria a linha 5 - RECEITA LÍQUIDA
            v_valor_total_a2 = v_valor_total_a - v_valor_total_a1;
            // RECEITA LÍQUIDA is computed rather than queried. With RECEITA BRUTA at 10,000.00 and
            // DEDUÇÕES at 1,500.00, v_valor_total_a2 is 8,500.00.
            string vGridTotal = "";
            vGridTotal = "\t\t" + "RECEITA LÍQUIDA (=)" + "\t" + "RECEITA LÍQUIDA (=)" + "\t" + "R$ " + v_valor_total_a2.ToString("###,###,##0.00");
            fg.AddItem(vGridTotal);
            //formatar a ultima linha "Rows.Fixed - 1" na mão das celulas mesclada;
            fg.AllowMerging = AllowMergingEnum.Free;
            fg.Rows[fg.Rows.Count - 1].AllowMerging = true;
            rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
            rg.Style = fg.Styles["cinza"];

            //Cria a linha 6
            vSql = "select  sum(f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1)) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and nivel = 3 " +
                   " and tipo_dre = 3 " +
                   "";

            // Group 3 summary (CUSTO DE VENDAS). Like group 1, it styles its row inside the loop
            // and prints vValor rather than the running total.
            if (cbSetor.SelectedValue.ToString() != "-1")
            {
                vSql = "select  sum(f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1)) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and setor = :setor" +
                   " and tipo_dre = 3 " +
                   "";
            }

            conn = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(vSql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            AdicionaParametros(cmd, vSql);

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    double v_valor = 0;
                    try
                    {
                        v_valor = Convert.ToDouble(dr["valor"].ToString());
                    }
                    catch { }

                    string vValor = "R$ " + v_valor.ToString("###,###,##0.00");
                    v_valor_total_a3 = v_valor_total_a3 + v_valor;
                    string vGrid = "";
                    vGrid = "\t\t" + "CUSTO DE VENDAS  (-)" + "\t" + "CUSTO DE VENDAS  (-)" + "\t" + vValor;
                    fg.AddItem(vGrid);
                    //formatar a ultima linha "Rows.Fixed - 1" na mão das celulas mesclada;
                    fg.AllowMerging = AllowMergingEnum.Free;
                    fg.Rows[fg.Rows.Count - 1].AllowMerging = true;
                    rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                    rg.Style = fg.Styles["cinza"];
                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro: " + exc);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            cmd.Dispose();
            conn.Dispose();
            conn.Close();
            //Cria a linha 7

            vSql = "select  F_DESCRICAO_CUST_SETOR(empresa, setor) setor, codigo, nivel, titulo, tipo_dre, f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1) valor " +
                  " from cust_plano_contas " +
                  " where empresa = " + _empresa + " and nivel > 1 " +
                  " and tipo_dre = 3 " + vSqlSetor + " and f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1) > 0" +
                  " order by to_char(codigo) " +
                   "";

            // Detail accounts of group 3, filtered, ordered and colored as in the earlier detail
            // blocks.
            conn = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(vSql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            AdicionaParametros(cmd, vSql);

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    double v_valor = 0;
                    try
                    {
                        v_valor = Convert.ToDouble(dr["valor"].ToString());
                    }
                    catch { }

                    string vValor = "R$ " + v_valor.ToString("###,###,##0.00");
                    string vGrid = "";
                    vGrid = "\t" + dr["setor"] + "\t" + dr["codigo"] + "\t" + dr["titulo"] + "\t" + vValor;
                    fg.AddItem(vGrid);
                    if (dr["nivel"].ToString() == "2")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["laranja"];
                    }
                    if (dr["nivel"].ToString() == "3")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["amarelo"];
                    }

                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro: " + exc);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            cmd.Dispose();
            conn.Dispose();
            conn.Close();

            //Cria a linha 8 - LUCRO BRUTO
            v_valor_total_a4 = v_valor_total_a2 - v_valor_total_a3;
            // LUCRO BRUTO = RECEITA LÍQUIDA − CUSTO DE VENDAS: 8,500.00 − 3,000.00 gives
            // v_valor_total_a4 = 5,500.00.
            vGridTotal = "";
            vGridTotal = "\t\t" + "LUCRO BRUTO ( Receita Líquida - Custo de vendas) (=)" + "\t" + "LUCRO BRUTO ( Receita Líquida - Custo de vendas) (=)" + "\t" + "R$ " + v_valor_total_a4.ToString("###,###,##0.00");
            fg.AddItem(vGridTotal);
            //formatar a ultima linha "Rows.Fixed - 1" na mão das celulas mesclada;
            fg.AllowMerging = AllowMergingEnum.Free;
            fg.Rows[fg.Rows.Count - 1].AllowMerging = true;
            rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
            rg.Style = fg.Styles["cinza"];

            //Cria a linha 9
            vSql = "select  sum(f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1)) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and nivel = 3 " +
                   " and tipo_dre = 4 " +
                   "";

            // Group 4 summary (DESPESAS ADMINISTRATIVAS), total kept in v_valor_total_a5. Its row
            // is styled after the loop, as for group 2.
            if (cbSetor.SelectedValue.ToString() != "-1")
            {
                vSql = "select  sum(f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1)) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and setor = :setor" +
                   " and tipo_dre = 4 " +
                   "";
            }

            conn = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(vSql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            AdicionaParametros(cmd, vSql);

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    double v_valor = 0;
                    try
                    {
                        v_valor = Convert.ToDouble(dr["valor"].ToString());
                    }
                    catch { }

                    string vValor = "R$ " + v_valor.ToString("###,###,##0.00");
                    v_valor_total_a5 = v_valor_total_a5 + v_valor;
                    string vGrid = "";
                    vGrid = "\t\t" + "DESPESAS ADMINISTRATIVAS (-)" + "\t" + "DESPESAS ADMINISTRATIVAS (-)" + "\t" + "R$ " + v_valor_total_a5.ToString("###,###,##0.00");
                    fg.AddItem(vGrid);
                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro: " + exc);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            cmd.Dispose();
            conn.Dispose();
            conn.Close();
            fg.AllowMerging = AllowMergingEnum.Free;
            fg.Rows[fg.Rows.Count - 1].AllowMerging = true;
            rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
            rg.Style = fg.Styles["cinza"];

            //Cria a linha 10

            vSql = "select  F_DESCRICAO_CUST_SETOR(empresa, setor) setor, codigo, nivel, titulo, tipo_dre, f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1) valor " +
                  " from cust_plano_contas " +
                  " where empresa = " + _empresa + " and nivel > 1 " + 
                  " and tipo_dre = 4 " + vSqlSetor + " and f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1) > 0" +
                  " order by to_char(codigo) " +
                   "";

            // Detail accounts of group 4, same filter, order and coloring as the other detail
            // blocks.
            conn = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(vSql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            AdicionaParametros(cmd, vSql);

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    double v_valor = 0;
                    try
                    {
                        v_valor = Convert.ToDouble(dr["valor"].ToString());
                    }
                    catch { }

                    string vValor = "R$ " + v_valor.ToString("###,###,##0.00");
                    string vGrid = "";
                    vGrid = "\t" + dr["setor"] + "\t" + dr["codigo"] + "\t" + dr["titulo"] + "\t" + vValor;
                    fg.AddItem(vGrid);

                    if (dr["nivel"].ToString() == "2")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["laranja"];
                    }
                    if (dr["nivel"].ToString() == "3")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["amarelo"];
                    }

                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro: " + exc);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            cmd.Dispose();
            conn.Dispose();
            conn.Close();
            //Cria a linha 11
            vSql = "select  sum(f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1)) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and nivel = 3 " +
                   " and tipo_dre = 5 " +
                   "";

            // Group 5 summary (DESPESAS COM AS VENDAS), total kept in v_valor_total_a6 and row
            // styled after the loop.
            if (cbSetor.SelectedValue.ToString() != "-1")
            {
                vSql = "select  sum(f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1)) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and setor = :setor" +
                   " and tipo_dre = 5 " +
                   "";
            }

            conn = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(vSql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            AdicionaParametros(cmd, vSql);

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    double v_valor = 0;
                    try
                    {
                        v_valor = Convert.ToDouble(dr["valor"].ToString());
                    }
                    catch { }

                    string vValor = "R$ " + v_valor.ToString("###,###,##0.00");
                    v_valor_total_a6 = v_valor_total_a6 + v_valor;
                    string vGrid = "";
                    vGrid = "\t\t" + "DESPESAS COM AS VENDAS (-)" + "\t" + "DESPESAS COM AS VENDAS (-)" + "\t" + "R$ " + v_valor_total_a6.ToString("###,###,##0.00");
                    fg.AddItem(vGrid);
                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro: " + exc);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            cmd.Dispose();
            conn.Dispose();
            conn.Close();
            fg.AllowMerging = AllowMergingEnum.Free;
            fg.Rows[fg.Rows.Count - 1].AllowMerging = true;
            rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
            rg.Style = fg.Styles["cinza"];
            //Cria a linha 12

            vSql = "select  F_DESCRICAO_CUST_SETOR(empresa, setor) setor, codigo, nivel, titulo, tipo_dre, f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1) valor " +
                  " from cust_plano_contas " +
                  " where empresa = " + _empresa + " and nivel > 1 " +
                  " and tipo_dre = 5 " + vSqlSetor + " and f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1) > 0" +
                  " order by to_char(codigo) " +
                   "";

            // Detail accounts of group 5.
            conn = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(vSql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            AdicionaParametros(cmd, vSql);

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    double v_valor = 0;
                    try
                    {
                        v_valor = Convert.ToDouble(dr["valor"].ToString());
                    }
                    catch { }

                    string vValor = "R$ " + v_valor.ToString("###,###,##0.00");
                    string vGrid = "";
                    vGrid = "\t" + dr["setor"] + "\t" + dr["codigo"] + "\t" + dr["titulo"] + "\t" + vValor;
                    fg.AddItem(vGrid);
                    if (dr["nivel"].ToString() == "2")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["laranja"];
                    }
                    if (dr["nivel"].ToString() == "3")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["amarelo"];
                    }

                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro: " + exc);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            cmd.Dispose();
            conn.Dispose();
            conn.Close();
            //Cria a linha 13
            vSql = "select  sum(f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1)) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and nivel = 3 " +
                   " and tipo_dre = 6 " +
                   "";

            // Group 6 summary (DESPESAS FINANCEIRO), total kept in v_valor_total_a7 and row styled
            // after the loop.
            if (cbSetor.SelectedValue.ToString() != "-1")
            {
                vSql = "select  sum(f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1)) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and setor = :setor" +
                   " and tipo_dre = 6 " +
                   "";
            }

            conn = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(vSql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            AdicionaParametros(cmd, vSql);

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    double v_valor = 0;
                    try
                    {
                        v_valor = Convert.ToDouble(dr["valor"].ToString());
                    }
                    catch { }

                    string vValor = "R$ " + v_valor.ToString("###,###,##0.00");
                    v_valor_total_a7 = v_valor_total_a7 + v_valor;
                    string vGrid = "";
                    vGrid = "\t\t" + "DESPESAS FINANCEIRO (-)" + "\t" + "DESPESAS FINANCEIRO (-)" + "\t" + "R$ " + v_valor_total_a7.ToString("###,###,##0.00");
                    fg.AddItem(vGrid);
                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro: " + exc);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            cmd.Dispose();
            conn.Dispose();
            conn.Close();
            fg.AllowMerging = AllowMergingEnum.Free;
            fg.Rows[fg.Rows.Count - 1].AllowMerging = true;
            rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
            rg.Style = fg.Styles["cinza"];
            //Cria a linha 14

            vSql = "select  F_DESCRICAO_CUST_SETOR(empresa, setor) setor, codigo, nivel, titulo, tipo_dre, f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1) valor " +
                  " from cust_plano_contas " +
                  " where empresa = " + _empresa + " and nivel > 1 " +
                  " and tipo_dre = 6 " + vSqlSetor + " and f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1) > 0" +
                  " order by to_char(codigo) " +
                   "";

            // Detail accounts of group 6.
            conn = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(vSql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            AdicionaParametros(cmd, vSql);

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    double v_valor = 0;
                    try
                    {
                        v_valor = Convert.ToDouble(dr["valor"].ToString());
                    }
                    catch { }

                    string vValor = "R$ " + v_valor.ToString("###,###,##0.00");
                    string vGrid = "";
                    vGrid = "\t" + dr["setor"] + "\t" + dr["codigo"] + "\t" + dr["titulo"] + "\t" + vValor;
                    fg.AddItem(vGrid);
                    if (dr["nivel"].ToString() == "2")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["laranja"];
                    }
                    if (dr["nivel"].ToString() == "3")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["amarelo"];
                    }

                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro: " + exc);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            cmd.Dispose();
            conn.Dispose();
            conn.Close();
            //Cria a linha 15 - RESULTADO ANTES IRPJ E DA CSL
            v_valor_total_a4 = v_valor_total_a4 - v_valor_total_a5 - v_valor_total_a6 - v_valor_total_a7;
            // v_valor_total_a4 was reassigned just above and now holds the result before
            // IRPJ/CSLL, no longer LUCRO BRUTO. Example: 5,500.00 − 1,200.00 − 800.00 − 300.00 =
            // 3,200.00. Code that needs LUCRO BRUTO must read it before that reassignment.
            vGridTotal = "";
            vGridTotal = "\t\t" + "RESULTADO ANTES IRPJ E DA CSLL (=)" + "\t" + "RESULTADO ANTES IRPJ E DA CSLL (=)" + "\t" + "R$ " + v_valor_total_a4.ToString("###,###,##0.00");
            fg.AddItem(vGridTotal);
            //formatar a ultima linha "Rows.Fixed - 1" na mão das celulas mesclada;
            fg.AllowMerging = AllowMergingEnum.Free;
            fg.Rows[fg.Rows.Count - 1].AllowMerging = true;
            rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
            rg.Style = fg.Styles["cinza"];

            //Cria a linha 16
            double v_valor_total_a8 = 0;
            // Group 7 summary (ABATIMENTOS DO IRRPJ E DA CSLL), kept in v_valor_total_a8, which is
            // declared just above because only the last two computed rows use it.
            vSql = "select  sum(f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1)) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and nivel = 3 " +
                   " and tipo_dre = 7 " +
                   "";

            if (cbSetor.SelectedValue.ToString() != "-1")
            {
                vSql = "select  sum(f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1)) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and setor = :setor" +
                   " and tipo_dre = 7 " +
                   "";
            }

            conn = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(vSql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            AdicionaParametros(cmd, vSql);

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    double v_valor = 0;
                    try
                    {
                        v_valor = Convert.ToDouble(dr["valor"].ToString());
                    }
                    catch { }

                    string vValor = "R$ " + v_valor.ToString("###,###,##0.00");
                    v_valor_total_a8 = v_valor_total_a8 + v_valor;
                    string vGrid = "";
                    vGrid = "\t\t" + "ABATIMENTOS DO IRRPJ E DA CSLL (-)" + "\t" + "ABATIMENTOS DO IRRPJ E DA CSLL (-)" + "\t" + "R$ " + v_valor_total_a8.ToString("###,###,##0.00");
                    fg.AddItem(vGrid);
                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro: " + exc);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            cmd.Dispose();
            conn.Dispose();
            conn.Close();
            fg.AllowMerging = AllowMergingEnum.Free;
            fg.Rows[fg.Rows.Count - 1].AllowMerging = true;
            rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
            rg.Style = fg.Styles["cinza"];
            //Cria a linha 17

            vSql = "select  F_DESCRICAO_CUST_SETOR(empresa, setor) setor, codigo, nivel, titulo, tipo_dre, f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1) valor " +
                  " from cust_plano_contas " +
                  " where empresa = " + _empresa + " and nivel > 1 " +
                  " and tipo_dre = 7 " + vSqlSetor + " and f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1) > 0" +
                  " order by to_char(codigo) " +
                   "";

            // Detail accounts of group 7.
            conn = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(vSql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            AdicionaParametros(cmd, vSql);

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    double v_valor = 0;
                    try
                    {
                        v_valor = Convert.ToDouble(dr["valor"].ToString());
                    }
                    catch { }

                    string vValor = "R$ " + v_valor.ToString("###,###,##0.00");
                    string vGrid = "";
                    vGrid = "\t" + dr["setor"] + "\t" + dr["codigo"] + "\t" + dr["titulo"] + "\t" + vValor;
                    fg.AddItem(vGrid);
                    if (dr["nivel"].ToString() == "2")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["laranja"];
                    }
                    if (dr["nivel"].ToString() == "3")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["amarelo"];
                    }

                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro: " + exc);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            cmd.Dispose();
            conn.Dispose();
            conn.Close();

            //Cria a linha 18 - RESULTADO LIQUIDO
            double v_valor_total_a9 = v_valor_total_a4 - v_valor_total_a8;
            // RESULTADO LÍQUIDO = result before IRPJ/CSLL − group 7: 3,200.00 − 400.00 gives
            // 2,800.00.
            vGridTotal = "";
            vGridTotal = "\t\t" + "RESULTADO LÍQUIDO (=)" + "\t" + "RESULTADO LÍQUIDO (=)" + "\t" + "R$ " + v_valor_total_a9.ToString("###,###,##0.00");
            fg.AddItem(vGridTotal);
            //formatar a ultima linha "Rows.Fixed - 1" na mão das celulas mesclada;
            fg.AllowMerging = AllowMergingEnum.Free;
            fg.Rows[fg.Rows.Count - 1].AllowMerging = true;
            rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
            rg.Style = fg.Styles["cinza"];

            //Cria a linha 19
            vSql = "select  F_DESCRICAO_CUST_SETOR(empresa, setor) setor, codigo, nivel, titulo, tipo_dre, f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1) valor " +
                   " from cust_plano_contas " +
                   " where empresa = " + _empresa + " and nivel > 1 " +
                   " and tipo_dre = 8 " + vSqlSetor + " and f_cust_valor_dre(" + _empresa + ", " + _filial + ", '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "', '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "',  codigo, :tipo_periodo,   1,  -1) > 0" +
                   " order by to_char(codigo) " +
                   "";

            // Group 8 has detail rows only, placed after RESULTADO LÍQUIDO. No summary row is
            // added for it and no total includes it.
            conn = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(vSql);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            AdicionaParametros(cmd, vSql);

            try
            {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    double v_valor = 0;
                    try
                    {
                        v_valor = Convert.ToDouble(dr["valor"].ToString());
                    }
                    catch { }

                    string vValor = "R$ " + v_valor.ToString("###,###,##0.00");
                    string vGrid = "";
                    vGrid = "\t" + dr["setor"] + "\t" + dr["codigo"] + "\t" + dr["titulo"] + "\t" + vValor;
                    fg.AddItem(vGrid);
                    if (dr["nivel"].ToString() == "2")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["laranja"];
                    }
                    if (dr["nivel"].ToString() == "3")
                    {
                        rg = fg.GetCellRange(fg.Rows.Count - 1, 0, fg.Rows.Count - 1, 4);
                        rg.Style = fg.Styles["amarelo"];
                    }

                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Erro: " + exc);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            cmd.Dispose();
            conn.Dispose();
            conn.Close();

            //formatação final do grid

            fg.Styles.Normal.Border.Style = BorderStyleEnum.Dotted;
            // Sets the final look after all rows exist: a 3-D outer border, plus dotted borders
            // and left-centered text on the Normal style, the base style every cell starts from.
            fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Fixed3D;

            fg.Styles.Normal.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter;
        }

        private void DRE_modelo2()
        {
            
        }

        /// <summary>
        /// Each click rebuilds the whole report from the current filters; nothing from a previous
        /// run is kept except grid row 0.
        /// </summary>
        private void btTitulosEmitidos_Click(object sender, EventArgs e)
        {
            DRE_modelo1();
        }

        /// <summary>
        /// Prepares the form once when it is shown. It reads the company, branch and session,
        /// titles the window, resets the grid and fills both combos with default selections, all of
        /// which DRE_modelo1 depends on.
        /// </summary>
        private void FormDRE_Load(object sender, EventArgs e)
        {
            // The session goes into Classe before the DBRetornaValor lookups below, which run
            // through it.
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;

            String SQL = "";
            pode_gerar_titulo = "N";
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            // Resets the grid to one hidden column and one row, so it shows nothing until the
            // first report. DRE_modelo1 relies on row 0 existing when it clears rows down to index
            // 1.
            fg.Cols.Count = 1;
            fg.Cols[0].Visible = false;
            fg.Rows.Count = 1;
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            descricaoPrograma = Belvebex.Default.DescricaoPrograma;
            ProgramaExecutar = Belvebex.Default.PathPrograma;

            // The highlighted selection is blue with white text, stays visible even when the grid
            // lacks focus, and always covers a whole row.
            fg.Styles.Highlight.BackColor = Color.Blue;
            fg.Styles.Highlight.ForeColor = Color.White;
            fg.HighLight = HighLightEnum.Always;
            fg.SelectionMode = SelectionModeEnum.Row;

            fg.Enabled = true;
            tituloPrograma = Belvebex.Default.DescricaoPrograma;
            // The caption reads the description, a dash, then fantasia(empresa/filial), the name
            // and codes joined by Oracle's || operator.
            this.Text = tituloPrograma+" - "+Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = "+_empresa+" and filial = "+_filial);
            cnpj_empresa = Classe.DBRetornaValor("Select cnpj from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
            // Fixed list of period types built from dual. The codes '1' to '6' are strings and
            // become the :tipo_periodo value. "order by 2" sorts by display name, so "Data de
            // Baixa" comes first and "Vencimento" last.
            SQL = "select '1' codigo, 'Vencimento' nome from dual "+
                  " union all "+
                  " select '2' codigo, 'Emissão' nome from dual "+
                  " union all " +
                  " select '3' codigo, 'Data de Cadastro' nome from dual " +
                  " union all " +
                  " select '4' codigo, 'Data de Entrada Nota' nome from dual " +
                  " union all " +
                  " select '5' codigo, 'Data de Custo' nome from dual " +
                  " union all " +
                  " select '6' codigo, 'Data de Baixa' nome from dual " +
                  " order by 2";
            Belvebex.Default.PreencherCbo(cbTipoPeriodo, "codigo", "nome", SQL);
            // Selects by the string code, matching the string column above, so Vencimento is the
            // default.
            cbTipoPeriodo.SelectedValue = "1";
            SQL = "select -1 codigo, 'Todos os Setores' nome from dual " +
                  " union all "+
                  " select setor codigo, descricao nome from cust_plano_contas_setor Where empresa = " + _empresa + " order by 2";
            Belvebex.Default.PreencherCbo(cbSetor, "codigo", "nome", SQL);
            // The codigo column is numeric, so the default is given as a decimal -1 to match the
            // items' value type. DRE_modelo1 then compares its ToString() with "-1".
            cbSetor.SelectedValue = -1M;
        }

        private void BtExportarExcel_1_Click(object sender, EventArgs e)
        {
            // AsDisplayed writes cell text as it appears on screen, and SaveMergedRanges keeps the
            // merged header and summary cells merged in the sheet.
            C1.Win.C1FlexGrid.FileFlags flags = FileFlags.AsDisplayed | FileFlags.SaveMergedRanges;

            try
            {
                // Offers a default file name and an .xls-only filter; SaveExcel writes to whatever
                // name the dialog returns.
                DialogoBox.FileName = "DRE_Custos.xls";
                DialogoBox.Filter = "Arquivos de Excel |*.xls";

                // Cancel leaves everything unchanged, and the length check skips an empty file
                // name.
                if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                {

                    fg.SaveExcel(DialogoBox.FileName, flags);
                    MessageBox.Show("Planilha exportada com sucesso");
                }
            }
            catch (Exception)
            {
                // Any failure, whatever its cause, shows the same folder-permission message.
                MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
            }
        }

        private void btImprimir_Click(object sender, EventArgs e)
        {
            // FitToPageWidth scales the columns to the page width, and ShowPreviewDialog opens a
            // preview from which the user prints.
            PrintGridFlags flags = PrintGridFlags.FitToPageWidth|PrintGridFlags.ShowPreviewDialog;
            fg.PrintParameters.HeaderFont = new Font("Arial Narrow", 7, FontStyle.Bold);
            fg.PrintParameters.FooterFont = new Font("Arial Narrow", 7, FontStyle.Italic);
            string cabecalho_impressao = "";
            // The company line is looked up again from the settings instead of from _empresa and
            // _filial, which FormDRE_Load set from the same settings.
            cabecalho_impressao = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and filial = " + BelvebexConecta.Default.CodigoFilial);
            // The header repeats the filters as the user sees them: the dates are re-read from the
            // pickers' text, and both combos contribute their display text rather than their
            // codes, followed by the current date and time.
            fg.PrintGrid("2542", flags, cabecalho_impressao + "   \n" + "DRE Custos no período de: " + Convert.ToDateTime(pdBaixaIni.Text).ToShortDateString()+" à "+Convert.ToDateTime(pdBaixaFin.Text).ToShortDateString()+"\n" + "Filtro tipo Data: " + cbTipoPeriodo.Text + "    Filtro Setor: " + cbSetor.Text + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\tPágina {0} de {1}\tBelvebex Sistemas");
        }
    }
}
